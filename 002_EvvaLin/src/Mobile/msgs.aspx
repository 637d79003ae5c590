<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.msgs" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<mobile:Label id="Label1" runat="server" Text="Messages:" /><br />
<mobile:Panel id="pnMsgs" runat="server" />
<mobile:Command id="Command1" runat="server" Text="Clear" />
</mobile:Form></body></html>
