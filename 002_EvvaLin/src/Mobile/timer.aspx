<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.timer" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="Form1" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<b><mobile:Label id="lblSubject" runat="server" /></b><br />
<mobile:Label id="Label1" runat="server" Text="Minutes:" /> <mobile:TextBox id="txtMins" runat="server" /><mobile:Label id="lblMins" runat="server" /><br />
<mobile:Label id="Label2" runat="server" Text="Notes:" /> <mobile:TextBox id="tvNotes" runat="server" /><br />
<mobile:Command id="btnSave" runat="server" Text="Save" /> <mobile:Command id="btnFinish" runat="server" Text="Finish" /> <mobile:Command id="btnAdd" runat="server" Text="Add" Visible="false" />
</mobile:Form></body></html>
