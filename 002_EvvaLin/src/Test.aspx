<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.Test" ValidateRequest="false" %>
<%@ Register TagPrefix="CR" Namespace="CrystalDecisions.Web" Assembly="CrystalReports" %>
<%-- Web reporting (class Test): the code writes the login form, the header, the navigation tree and
     the report headers; the server form holds the report viewer and its export buttons. --%>
<script runat="server">
// Under Mono a Catch now and then keeps Response.End's abort from going on, and the page would be
// written after a download or an export: a response that is no longer HTML stays as it is.
protected override void Render(HtmlTextWriter writer) { if (Response.ContentType == "text/html") base.Render(writer); }
</script>
<html>
<head>
<title>Web Reporting</title>
<style type="text/css">
body { font-family: Arial, sans-serif; font-size: 10pt; margin: 0; }
.Header, .NavHeaderForm, .TimeFormTable th, .LoginFormTable th { background-color: Gray; color: Black; }
.NavHeaderForm { display: inline-block; margin: 0; padding: 4px 12px 4px 4px; }
.NavCell { width: 220px; border-right: solid 1px Gray; }
.NavTree a, .nonhreflinks, .treeview li.submenu > img { cursor: pointer; }
.treeview, .treeview ul { list-style: none; padding-left: 14px; margin: 0; }
.treeview li { clear: left; }
.treepic, .treepicR { width: 16px; height: 16px; margin-right: 3px; }
.navclient { font-weight: bold; }
.LoginFormTable { margin: auto; border: solid 1px Gray; }
.LoginFormTableData, .TimeFormTableData, .TimeFormTableName { padding: 4px; }
.TimeFormTableName { text-align: right; font-weight: bold; }
</style>
<script type="text/javascript">
// Posts the navigation tree's form with the state and the client, location and computer asked for.
function onNavClick(state, loc, client, comp) {
    var f = document.getElementById('NavForm');
    f.elements['State'].value = state;
    f.elements['LocationID'].value = loc;
    f.elements['ClientID'].value = client;
    f.elements['ComputerID'].value = comp;
    f.submit();
}

// Puts today's date in the time-slip form.
function SetToday() {
    var d = new Date();
    var pad = function (n) { return ('0' + n).slice(-2); };
    document.getElementById('TimeForm').elements['TDate'].value = d.getFullYear() + '-' + pad(d.getMonth() + 1) + '-' + pad(d.getDate());
}

// The tree menu: a list item's own list folds away unless its rel is "open"; a click on the item
// folds or unfolds it, a click on its link unfolds it. With persist the open items are remembered
// for the session.
var ddtreemenu = {
    createTree: function (treeid, persist) {
        var key = 'ddtreemenu-' + treeid;
        var items = document.getElementById(treeid).getElementsByTagName('li');
        var open = persist ? (sessionStorage.getItem(key) || '').split(',') : [];
        var save = function () {
            var list = [];
            for (var i = 0; i < items.length; i++) {
                if (items[i].sub && items[i].sub.style.display != 'none') list.push(i);
            }
            if (persist) sessionStorage.setItem(key, list.join(','));
        };
        for (var i = 0; i < items.length; i++) {
            var li = items[i];
            li.sub = li.getElementsByTagName('ul')[0];
            if (!li.sub) continue;
            li.className += ' submenu';
            if (li.sub.getAttribute('rel') != 'open' && open.indexOf(String(i)) < 0) li.sub.style.display = 'none';
            li.onclick = function (e) {
                if (e.target.closest('li') != this) return;
                this.sub.style.display = (e.target.closest('a') || this.sub.style.display == 'none') ? 'block' : 'none';
                save();
            };
        }
    }
};
</script>
</head>
<body>
<table width="100%" cellpadding="0" cellspacing="0" border="0">
<tr><td colspan="2" class="Header"><% DoNavHeader(); %>
<% if (!Equals(Convert.ToString(Session["State"]), "0")) { %><form method="post" class="NavHeaderForm"><input type="hidden" name="Navigation" value="True">Reports <select name="State" onchange="this.form.submit()"><% OptionGroup(MenuString, Convert.ToString(Session["State"])); %></select></form><% } %></td></tr>
<tr><td valign="top" class="NavCell"><% DoNav(); %></td>
<td valign="top">
<% LoginForm(); %>
<% ReportHeader(); %>
<form id="Form3" runat="server">
<asp:ImageButton ID="Imagebutton3" runat="server" AlternateText="DOC" ToolTip="Export to Word" />
<asp:ImageButton ID="ImageButton1" runat="server" AlternateText="XLS" ToolTip="Export to Excel" />
<asp:ImageButton ID="Imagebutton2" runat="server" AlternateText="PDF" ToolTip="Export to PDF" />
<asp:Button ID="Button3" runat="server" Text="Single Page" OnClick="Button3_ServerClick" />
<CR:CrystalReportViewer ID="rptViewer" runat="server" />
<CR:CrystalReportViewer ID="CrystalReportViewer1" runat="server" />
</form>
</td></tr>
</table>
</body>
</html>
