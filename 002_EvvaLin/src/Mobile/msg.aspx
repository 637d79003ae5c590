<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.msg" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
From: <mobile:Label id="lblFrom" runat="server" /><br />
When: <mobile:Label id="lblWhen" runat="server" /><br />
<mobile:TextView id="txtMSG" runat="server" /><br />
<mobile:Link id="lnkReply" runat="server" Text="Reply" />
<mobile:TextBox id="txtNewMSG" runat="server" /> <mobile:Command id="btnSend" runat="server" Text="Send" />
</mobile:Form></body></html>
