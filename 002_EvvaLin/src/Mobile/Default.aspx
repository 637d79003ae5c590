<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin._Default" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="Label1" runat="server" Text="Log in" /><br />
User: <mobile:TextBox id="txtUser" runat="server" /><br />
Password: <mobile:TextBox id="txtPass" runat="server" TextMode="Password" /><br />
<mobile:Command id="Command1" runat="server" Text="Log in" />
</mobile:Form></body></html>
