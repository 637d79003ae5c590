<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.Location" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<b><mobile:Label id="lblName" runat="server" /></b><br />
<mobile:Label id="lblAddress" runat="server" /><br />
<mobile:Label id="lblCityStZip" runat="server" /><br />
<mobile:Label id="lblPhone" runat="server" /><br />
<mobile:Label id="lblIP" runat="server" /><br />
<mobile:Label id="Label1" runat="server" Text="Computers:" /><br />
<mobile:Panel id="pnPCs" runat="server" />
</mobile:Form></body></html>
