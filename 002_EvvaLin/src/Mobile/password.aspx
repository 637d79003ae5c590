<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.password" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<b><mobile:Label id="LblTitle" runat="server" /></b><br />
<mobile:Label id="lblUser" runat="server" /><br />
<mobile:Label id="lblPassword" runat="server" /><br />
<mobile:Label id="lblURL" runat="server" /><br />
<mobile:TextView id="lblnotes" runat="server" />
</mobile:Form></body></html>
