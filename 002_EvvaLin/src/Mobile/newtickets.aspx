<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.NewTickets" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<mobile:Label id="Label1" runat="server" Text="New tickets:" /><br />
<mobile:Panel id="pnTickets" runat="server" />
</mobile:Form></body></html>
