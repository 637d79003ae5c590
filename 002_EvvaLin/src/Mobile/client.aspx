<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.client" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<b><mobile:Label id="lblName" runat="server" /></b><br />
<mobile:Label id="lblOwner" runat="server" /><br />
<mobile:Link id="lnkAddress" runat="server" />
<mobile:Label id="lblCityStZip" runat="server" /><br />
<mobile:Label id="lblPhone" runat="server" /><br />
<mobile:Label id="lblFax" runat="server" /><br />
<mobile:Label id="lblSupportMins" runat="server" /><br />
<mobile:Label id="Label1" runat="server" Text="Locations:" /><br />
<mobile:Panel id="pnLocations" runat="server" />
Passwords: <mobile:SelectionList id="lstPasswords" runat="server" /> <mobile:Command id="Command2" runat="server" Text="View" /><br />
Documents: <mobile:SelectionList id="lstDocs" runat="server" /> <mobile:Command id="Command1" runat="server" Text="Open" />
</mobile:Form></body></html>
