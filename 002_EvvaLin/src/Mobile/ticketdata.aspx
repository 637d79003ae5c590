<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.ticketdata" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<mobile:Label id="lblType" runat="server" /><mobile:SelectionList id="lstType" runat="server" Visible="false" /><br />
<mobile:Label id="lblFrom" runat="server" /><br />
<mobile:TextView id="txtData" runat="server" />
<mobile:Label id="lblMsg" runat="server" Text="Text:" Visible="false" /><br />
<mobile:TextBox id="txtNewData" runat="server" Visible="false" /><br />
<mobile:Label id="lblmins" runat="server" Text="Minutes:" Visible="false" /> <mobile:TextBox id="txtMins" runat="server" Visible="false" /><br />
<mobile:Command id="btnAdd" runat="server" Text="Add" Visible="false" />
</mobile:Form></body></html>
