<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.ticket" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<b><mobile:Label id="lblSubject" runat="server" /></b><br />
<mobile:Label id="lblTicketStatus" runat="server" /><br />
<mobile:Label id="lblContact" runat="server" /><br />
<mobile:Label id="lblRequest" runat="server" /><br />
<mobile:Panel id="pnItems" runat="server" />
<mobile:Command id="Command1" runat="server" Text="Add Item" />
</mobile:Form></body></html>
