Imports MySql.Data.MySqlClient
Imports System.Web
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


''' <summary>
''' Serves a session-driven web reporting page over MySQL and Crystal Reports. Session State picks
''' the view, and Session ClientID, LocationID and ComputerID pick its scope. Page_Load opens a
''' per-request connection from the session, then applies logout, login and whatever form was posted
''' (navigation, tree, ticket edits, ticket items, time slips, attachment download). It then loads
''' the report file that matches the state. The HTML helpers write the menus, tree, login form and
''' ticket or time sheet panels straight to Response, and their forms post hidden fields that
''' Page_Load reads on the next request. SqlConn and Report are shared by every helper and released
''' in Page_Unload.
''' </summary>
Public Class Test
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Crystal viewer that LoadReport fills; Page_Load hides it on every request and shows it only
    ''' after a report file has been loaded.
    ''' </summary>
    Protected WithEvents rptViewer As CrystalDecisions.Web.CrystalReportViewer
#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    ''' <summary>
    ''' Hidden and shown together with rptViewer by Page_Load, so the form around the viewer appears
    ''' only when a report is loaded.
    ''' </summary>
    Protected WithEvents Form3 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents CrystalReportViewer1 As CrystalDecisions.Web.CrystalReportViewer
    Protected WithEvents Button3 As System.Web.UI.WebControls.Button

    'NOTE: The following placeholder declaration is required by the Web Form Designer.
    'Do not delete or move it.
    Private designerPlaceholderDeclaration As System.Object

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub
#End Region
    ''' <summary>
    ''' Connection opened in Page_Load from Session ConnString and used by every query in the page,
    ''' including the rendering helpers; it stays Nothing when the session has no connection string
    ''' and no login succeeds, and Page_Unload closes it.
    ''' </summary>
    Public SqlConn As MySql.Data.MySqlClient.MySqlConnection
    ''' <summary>
    ''' Report document shared by LoadReport, which fills it and binds it to the viewer, and
    ''' ExportReport, which streams it; Page_Unload closes it at the end of each request.
    ''' </summary>
    Public Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument

    ''' <summary>
    ''' Fixed union query of state number and label pairs covering the menu entries with no
    ''' permission checks; GetMenuString assembles a permission-filtered query in the same shape.
    ''' </summary>
    Public Const MenuString As String = "select 99,'Log-Out' union select 29,'TimeSheet' union select 1,'Summary' union select 3,'Status' union select 16,'Inventory' union select 12,'CPU' union select 13,'Drives' union select 17,'Networking' union select 18,'Printers' union select 19,'Processes' " & _
    " union select 28,'Services' " & _
    " union select 21,'Software'  " & _
    " union select 5,'Event Logs'" & _
    " union select 20,'Startup List'" & _
    " union select 6,'Commands History'" & _
    " union select 7,'Drive History'" & _
    " union select 8,'Hardware History' " & _
    " union select 9,'Process History'" & _
    " union select 10,'Software History'" & _
    " union select 11,'Alerts Report'" & _
    " union select 15,'Support Tickets'" & _
    " union select 22,'Remote Monitors'" & _
    " union select 24,'Technician Usage'" & _
    " union select 25,'Offline Computers'" & _
    " union select 26,'Outdated Computers'" & _
    " union select 27,'Scheduled Commands'"
    ''' <summary>
    ''' Runs the request's state machine in a fixed order: open the connection, apply navigation or
    ''' tree posts, then logout, then login, then any posted form, and finally pick a report file.
    ''' The order matters: logout runs before login so a State of 99 drops to 0 in the same request,
    ''' and the form handlers need the connection opened first. Any exception ends the method and is
    ''' logged with the report path chosen so far.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strReportFile As String = ""
        Dim SQL, FileName As String
        Dim SqlDataReader As MySqlDataReader
        Dim FileData As Byte()
        ' RecordCount, RecordCounter and LocationID are reused below for unrelated values: posted
        ' minutes, insert row counts and the result of creating a ticket item.
        Dim RecordCount, LocationID, RecordCounter As Integer
        Try
            ' Buffered and expired at once, so the browser fetches the page again instead of
            ' showing a cached view after a post.
            Response.Buffer = True
            Response.Expires = 0
            Response.ExpiresAbsolute = Now()
            ' A missing session value compares equal to an empty string in Visual Basic, so a
            ' fresh session takes the Else branch and is forced to State 0, the logged-out view.
            If HttpContext.Current.Session.Item("ConnString") <> "" Then
                Me.SqlConn = New MySql.Data.MySqlClient.MySqlConnection(CType(HttpContext.Current.Session.Item("ConnString"), String))
                Me.SqlConn.Open()
                ' Clears the message that LoginForm and ReportHeader display, so each connected
                ' request starts with no errors; the time sheet checks below append to it.
                Session("MSG") = ""
            Else
                HttpContext.Current.Session.Item("State") = 0
            End If
            ' Navigation posts come from DoNavHeader's quick-links list and change only State;
            ' tree posts from DoNav also carry the selection IDs. Both are ignored while logged
            ' out (State 0).
            If CBool(Request.Form("Navigation") = "True") And Session("State") > 0 Then
                Session("State") = Request.Form("State")
            ElseIf CBool(Request.Form("Tree") = "True") And Session("State") > 0 Then
                ' Val turns a blank or non-numeric field into 0, which the report filters treat as
                ' no restriction at that level.
                Session("ClientID") = Val(Request.Form("ClientID"))
                Session("LocationID") = Val(Request.Form("LocationID"))
                Session("ComputerID") = Val(Request.Form("ComputerID"))
                Session("State") = Request.Form("State")
            End If
            ' Hidden by default; only the report step at the end of Page_Load makes the viewer and
            ' its form visible again.
            rptViewer.Style("display") = "none"
            Me.Form3.Style("display") = "none"
            '''''LOGOUT
            If Session("State") = 99 Then
                ' State 99 is the Log-Out menu entry; every session field the page uses is reset,
                ' so the next render shows the login form.
                Session("State") = 0
                Session("LoggedIN") = "False"
                Session("ConnString") = ""
                Session("UserName") = ""
                Session("Password") = ""
                Session("ClientID") = 0
                Session("LocationID") = 0
                Session("ComputerID") = 0
                Session("MSG") = ""
            End If
            'LOGIN
            If Session("State") = 0 AndAlso (Not Request.Form("UserName") Is Nothing And Not Request.Form("Password") Is Nothing) Then
                ' Runs only when both LoginForm fields were posted. After a true result, the code
                ' opens a connection from Session ConnString, so a successful LoginWebUser call is
                ' expected to have stored that string in the session.
                If (LoginWebUser(Request.Form("UserName"), Request.Form("Password"))) Then
                    Me.SqlConn = New MySql.Data.MySqlClient.MySqlConnection(CType(Session("ConnString"), String))
                    Me.SqlConn.Open()
                End If
            End If
            ' Everything below needs a logged-in state; at State 0 only the login form is left to
            ' render.
            If Session("State") > 0 Then
                ' Attachment download: ReportHeader's attachment link returns to this page with
                ' Attach=True in the query string, which Request.Item also reads. Session
                ' LocationID holds the selected TicketDataID here, so nothing is sent unless an
                ' item has been selected (LocationID above 0).
                If CBool(Request.Item("Attach") = "True") And Session("LocationID") > 0 Then
                    SqlDataReader = ExecuteSQLRR("Select Attachment,length(Attachment),Data from ticketdata where TicketDataID=" & Session("LocationID"), Me.SqlConn)
                    If SqlDataReader.Read Then
                        ' The file name sits after the marker in the Data text. Adding 16 to the
                        ' marker's start skips the 14-character marker plus two more characters,
                        ' and the name runs to the next CRLF. For example, the marker, two
                        ' characters, then 'log.txt' and CRLF gives 'log.txt'.
                        FileName = SqlDataReader.GetString(2).Substring(SqlDataReader.GetString(2).IndexOf("<-Attachment->") + 16)
                        FileName = FileName.Substring(0, FileName.IndexOf(vbCrLf))
                        ' The buffer is sized from the length column of the same query; ReDim with
                        ' an upper bound of length minus 1 gives exactly length bytes, so GetBytes
                        ' copies the whole blob in one call.
                        ReDim FileData(SqlDataReader.GetInt32(1) - 1)
                        SqlDataReader.GetBytes(0, 0, FileData, 0, FileData.Length)
                        Response.ContentType = GetMIMEType(FileName)
                        Response.AddHeader("content-disposition", "attachment; filename=" & FileName)
                        Response.BinaryWrite(FileData)
                    End If
                    SqlDataReader.Close()
                    Me.SqlConn.Close()
                    ' Ends the response right after the file bytes, so no page HTML is appended to
                    ' the download.
                    Response.End()
                End If

                ' LocationID -5 is the code passed by the Open link in ReportHeader's ticket view.
                ' It creates a ticket item of data type 5, with the user name as its text and the
                ' posted minutes, on the ticket whose ID is held in Session ComputerID.
                If Session("LocationID") = -5 Then
                    ' CInt requires the posted txtMins to be numeric; a non-numeric value throws
                    ' into the handler at the end of Page_Load.
                    RecordCount = CInt(Request.Form("txtMins"))
                    RecordCounter = CreateTicketItem(Session("ComputerID"), 5, Session("UserName"), "", Session("UserID"), CInt(Request.Form("ClientID")), RecordCount, Me.SqlConn, Nothing, "", "", 1)
                    ' Reset so the next request does not create the item again, and so
                    ' ReportHeader shows the ticket's items instead of an entry form.
                    Session("LocationID") = 0
                End If
                ' Saves edits from TicketForm in ReportHeader's ticket view. The posted due date
                ' must parse with CDate, or the exception handler skips the whole update. Text
                ' fields go through SqlText, and Session TicketWhere is appended after the ticket
                ' ID. Request.Form lookups ignore case, so the posted 'tikcc' field is found as
                ' tikCC.
                If CBool(Request.Form("ticket") = "True") Then
                    SQL = "Update Tickets set Priority=" & Val(Request.Form("tikpriority")) & ","
                    SQL &= "DueDate='" & CDate(Request.Form("tikduedate")).ToString("yyyy-MM-dd HH:mm:ss") & "',"
                    SQL &= "Subject='" & SqlText(Request.Form("tiksubject")) & "',RequestorEmail='" & SqlText(Request.Form("tikemail")) & "',"
                    SQL &= "CCEmail='" & SqlText(Request.Form("tikCC")) & "' where TicketID=" & Session("ComputerID") & " " & Session("TicketWhere")
                    ExecuteSQL(SQL, Me.SqlConn)
                End If
                If CBool(Request.Form("ticketdata") = "True") Then
                    ' Posted by TicketDataForm: DataType comes from the hidden field chosen by the
                    ' action code, and ClientID from the hidden field holding the ticket's client.
                    ' Val lets a blank minutes box count as 0, where CInt alone would throw.
                    LocationID = CreateTicketItem(Session("ComputerID"), CInt(Request.Form("DataType")), Request.Form("tikdata"), "", Session("UserID"), CInt(Request.Form("ClientID")), CInt(Val(Request.Form("txtMins"))), Me.SqlConn, Nothing, "", "", 1)
                    Session("LocationID") = 0
                End If
                ' Time slip from ReportHeader's TimeForm. Each failed check appends a line to MSG,
                ' and the insert runs only when MSG is still empty, so MSG doubles as the error
                ' list. ReportHeader then shows it and refills the fields from the post.
                If CBool(Request.Form("timesheet") = "True") Then
                    If Not IsDate(Request.Form("TDate")) Then
                        Session("MSG") &= "Date is not valid.<br>"
                    End If
                    ' Only the colon is checked for duration and start time; non-numeric parts
                    ' make the CInt calls below throw into the outer handler.
                    If Request.Form("TDuration").IndexOf(":") = -1 Then
                        Session("MSG") &= "Duration is not valid.<br>"
                    End If
                    If Request.Form("TStart").IndexOf(":") = -1 Then
                        Session("MSG") &= "Start Time is not valid.<br>"
                    End If
                    If Request.Form("TTask").Length < 1 Then
                        Session("MSG") &= "Task can not be empty.<br>"
                    End If
                    If Request.Form("TDescription").Length < 1 Then
                        Session("MSG") &= "Description can not be empty.<br>"
                    End If
                    If Session("MSG") = "" Then
                        SQL = "Insert into timeslips (UserID,ClientID,Hours,Mins,OnSite,Done,Date,Description,Task) Values("
                        SQL &= Session("UserID") & ","
                        SQL &= Val(Request.Form("TClientID")) & ","
                        ' Splits the duration at its colon: '1:45' gives 1 hour and 45 minutes.
                        ' Val reads leading digits only, so '1:45m' still gives 45.
                        SQL &= Val(Request.Form("TDuration").Substring(0, Request.Form("TDuration").IndexOf(":"))) & ","
                        SQL &= Val(Request.Form("TDuration").Substring(Request.Form("TDuration").IndexOf(":") + 1)) & ","
                        ' Checkbox value: a checked box posts '1', giving '01', which converts to
                        ' 1; an unchecked box posts nothing, giving '0'. The literal 1 that
                        ' follows fills the Done column.
                        SQL &= CInt("0" & Request.Form("TOnSite")) & ",1,"
                        ' Builds the slip time from the date part of TDate and the hour and minute
                        ' of TStart; for example, TStart '9:05' gives 09:05:00 on that day,
                        ' formatted as MySQL datetime text. The second CheckString argument
                        ' supplies the separator after each value, and ');' closes the statement.
                        SQL &= CheckString(New DateTime(CDate(Request.Form("TDate")).Year, CDate(Request.Form("TDate")).Month, CDate(Request.Form("TDate")).Day, _
                                                CInt(Request.Form("TStart").Substring(0, Request.Form("TStart").IndexOf(":"))), CInt(Request.Form("TStart").Substring(Request.Form("TStart").IndexOf(":") + 1)), 0).ToString("yyyy-MM-dd HH:mm:ss"), ",", True)
                        SQL &= CheckString(Request.Form("TDescription"), ",", True)
                        SQL &= CheckString(Request.Form("TTask"), ");", True)
                        ' ExecuteSQLL's result is treated as a row count; above zero counts as
                        ' posted, and the success line replaces the MSG text.
                        RecordCounter = ExecuteSQLL(SQL, Me.SqlConn)
                        If RecordCounter > 0 Then
                            Session("MSG") = "Time Slip Posted Successfully.<br>"
                        Else
                            Session("MSG") = "Time Slip Was not posted.<br>"
                        End If
                    End If
                End If
                ' Maps the state number to a report file in the Reports folder under the
                ' LocalLTshare path read from the config table. Several numbers share a file (3
                ' and 14, 4 and 16, 1, 2 and 23, and 29 to 31). GetRecordSelectionFormula and
                ' GetRecordTitle then narrow the report per state and selection.
                Select Case Session("State")
                    Case 5
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\EventLogs.rpt"
                    Case 6
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\HistoryCommands.rpt"
                    Case 7
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\HistoryDrives.rpt"
                    Case 8
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\HistoryHardware.rpt"
                    Case 9
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\HistoryProcess.rpt"
                    Case 10
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\HistorySoftware.rpt"
                    Case 11
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Alerts.rpt"
                    Case 12
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\CPU.rpt"
                    Case 13
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Drives.rpt"
                    Case 14, 3
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Status.rpt"
                    ' State 15 is the ticket list that ReportHeader draws itself; returning here
                    ' skips the report step, so the viewer stays hidden.
                    Case 15 'Tickets
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Tickets.rpt"
                        Exit Sub
                    Case 16, 4
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Inventory.rpt"
                    Case 17
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Networking.rpt"
                    Case 18
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Printers.rpt"
                    Case 19
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Processes.rpt"
                    Case 20
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\StartupList.rpt"
                    Case 21
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Software.rpt"
                    Case 22
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Monitors.rpt"
                    Case 23, 1, 2
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\MiniStatus.rpt"
                    Case 24 'Technician Usage Report
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Usage.rpt"
                    Case 25 'Offline Computers
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\OfflineComputers.rpt"
                    Case 26 'Outdated Computers
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\OutdatedComputers.rpt"
                    Case 27 'Scheduled Commands
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\ScheduledCommands.rpt"
                    Case 28 'Windows Services
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\Services.rpt"
                    ' The three time sheet states share one report; GetRecordSelectionFormula
                    ' gives each its own date cutoff.
                    Case 29 'TimeSheet
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\TimeSheet.rpt"
                    Case 30 'TimeSheet
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\TimeSheet.rpt"
                    Case 31 'TimeSheet
                        strReportFile = GetSQL("Select LocalLTshare from config", Me.SqlConn) & "\Reports\TimeSheet.rpt"
                    ' The single-ticket states are rendered only by ReportHeader and load no
                    ' report.
                    Case 32, 33
                        Exit Sub
                End Select
                ' Only a path set by one of the cases contains a backslash; unlisted states leave
                ' an empty string and load no report, so the viewer stays hidden.
                If strReportFile.IndexOf("\"c) > -1 Then
                    ' The viewer is made visible only after LoadReport returns; if LoadReport
                    ' throws, the handler logs the path and both display styles stay none.
                    LoadReport(strReportFile)
                    rptViewer.Style("display") = "block"
                    Me.Form3.Style("display") = "block"
                End If
            End If

        Catch ex As Exception
            ' The report path is logged with the message so that a failing report file can be
            ' traced; nothing is shown to the user.
            LogEvent(ex.Message & " " & strReportFile)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the top bar for logged-in users: a Support Tickets link and a quick-links list whose
    ''' change event posts Navigation=True and the chosen State back to Page_Load. It relies on the
    ''' connection opened by Page_Load, since it runs two queries.
    ''' </summary>
    Sub DoNavHeader()
        Try
            If HttpContext.Current.Session.Item("State") > 0 Then
                Response.Write("<form id='NavHeaderForm' method='post' class=NavHeaderForm><INPUT TYPE=Hidden Name=Navigation Value=True>" & _
                               "<a class='nonhreflinks' onclick='onNavClick(15,0,0,0)'")
                ' The link turns white when any status-1 ticket exists within the Session
                ' TicketWhere restriction; otherwise it keeps its stylesheet color.
                If CInt(GetSQL("Select Count(*) From Tickets Where Status=1 " & Session("TicketWhere"), Me.SqlConn)) > 0 Then
                    Response.Write(" Style='Color:White;'")
                End If
                Response.Write("><b><u>Support Tickets</u></b></a>" & _
                               " &nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;Quick Links " & _
                               "<SELECT ID=State Name=State onchange='NavHeaderForm.submit()'>")
                ' Passes the current State as the selected value, so the list shows where the user
                ' is; State 16, for example, marks the Inventory row.
                Me.OptionGroup(GetMenuString, Session("State"))
                Response.Write("</SELECT></form>")
            End If
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the client, location and computer tree as nested lists inside a form whose hidden
    ''' fields carry the current selection. Each link's onNavClick call passes a state number and
    ''' the IDs it targets. It relies on Session WhereClause and Permissions being set and on the
    ''' open SqlConn.
    ''' </summary>
    Sub DoNav()
        Dim Menutext As String
        Dim RecordCount, RecordCountData, RecordCounter, ClientID, LocationID As Integer
        Dim ds As DataSet
        Dim SQL As New Text.StringBuilder
        Try
            If HttpContext.Current.Session.Item("State") > 0 Then
                ' A three-part union: computers with their location and client, locations without
                ' computers (computerID 0), and clients without locations (locationID 0). Ordering
                ' by client, location and computer lets the loop below open and close list levels
                ' by comparing each row's IDs with the previous row's.
                SQL.Append("select distinct clients.Name as Client, locations.Name as Location, computers.Name as Computer, ")
                SQL.Append(" clients.clientID, locations.locationID, computers.computerID From Clients, Locations, ")
                SQL.Append(" computers where computers.clientID = clients.clientID ")
                SQL.Append(" and locations.clientID = clients.clientID and computers.locationID = locations.locationID ")
                SQL.Append("union ")
                SQL.Append("select distinct clients.Name as Client, locations.Name as Location, ' ' as Computer, ")
                SQL.Append(" clients.clientID, locations.locationID, 0 as computerID From Clients, Locations where ")
                SQL.Append(" locations.clientID = clients.clientID ")
                SQL.Append(" and locations.LocationID NOT in (SELECT distinct locationid from computers) ")
                SQL.Append("union ")
                SQL.Append("select distinct clients.Name as Client, ' ' as Location, ' ' as Computer, ")
                SQL.Append(" clients.clientID, 0 as locationID, 0 as computerID From Clients where ")
                SQL.Append(" clients.clientID NOT in (SELECT distinct clientid from locations) ")
                SQL.Append(" order by  clientid, locationid, computerid ")
                ds = ExecuteDataTable(SQL.ToString, Me.SqlConn)
                ' RecordCount counts the clients opened so far, and RecordCounter counts the
                ' locations opened under the current client; -1 means none. ClientID and
                ' LocationID start at 0 and hold the previous row's IDs.
                RecordCount = -1
                RecordCounter = -1
                Response.Write("<form id=NavForm method=post Class=NavTreeForm>" & _
                               "<INPUT TYPE=Hidden Name=Tree Value=True>" & _
                               "<input type=hidden name=ComputerID value=" & Session("ComputerID") & ">" & _
                               "<input type=hidden name=State value=" & Session("State") & ">" & _
                               "<input type=hidden name=LocationID value=" & Session("LocationID") & ">" & _
                               "<input type=hidden name=ClientID value=" & Session("ClientID") & ">")
                Response.Write("<div id=NavTree class=NavTree><table cellpadding=0 cellspacing=0 border=0 class=NavTreeTable width=100%><tr class=NavTreeTableRow><td class=NavTreeTableData>" & _
                        "<ul id='treemenu1' class='treeview' style='margin-left:5;margin-top:5;' rel=""open"">")
                ' The root item links to state 1 with no IDs; every client item is nested inside
                ' its list.
                Response.Write("<LI rel=""open""><img class=treepic align=left src=/evvalin/icons/clients.gif><a onclick='onNavClick(1,0,0,0)'><span  class=navclient>All Clients</span></a><UL rel=""open"">")
                Menutext = ""

                For Each drCol As DataRow In ds.Tables(0).Rows
                    ' WhereClause is a comma-separated list of client IDs ending in a comma, and a
                    ' blank list shows every client. Prefixing a comma makes the match exact: for
                    ' '3,17,' the test string is ',3,17,', which contains ',17,' but not ',7,'.
                    If ("," & Session("WhereClause").ToString).IndexOf("," & drCol("clientID").ToString & ",") > -1 Or Session("WhereClause").ToString.Trim = "" Then
                        ' A new client closes the previous client's open location list. After the
                        ' first client, it also writes that client's saved Menutext links and
                        ' closes its list before opening the next one.
                        If CInt(drCol("clientID")) <> ClientID AndAlso CInt(drCol("clientID")) <> 0 Then
                            RecordCount += 1
                            If RecordCounter > -1 Then
                                Response.Write("</UL></LI>")
                            End If
                            If RecordCount > 0 Then
                                Response.Write(Menutext & "</UL></LI>")
                            End If
                            Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/client.gif><a onclick='onNavClick(1,0," & drCol("clientID") & ",0)'><span  class=navclient>" & drCol("Client").ToString & "</span></a><UL>" _
                            )
                            ' Menutext collects this client's own links; they are written only
                            ' when the client is closed, so they appear after its locations.
                            Menutext = ""

                            ' Permissions is read as a string of hex digits, and a link is shown
                            ' when the digit at the given index has its low bit set. For example,
                            ' 'B' (11) at index 8 passes and '4' fails.
                            If (CInt("&H" & Session("Permissions").Substring(8, 1)) And 1) = 1 Then
                                Menutext &= "<LI><img class=treepic src=/evvalin/icons/changes.gif><a onclick='onNavClick(22,0," & drCol("clientID") & ",0)'><span class=navcomputer>Remote Monitors</span></a></LI>"
                            End If
                            If (CInt("&H" & Session("Permissions").Substring(29, 1)) And 1) = 1 Then
                                Menutext &= "<LI><img class=treepic src=/evvalin/icons/changes.gif><a onclick='onNavClick(27,0," & drCol("clientID") & ",0)'><span class=navcomputer>Scheduled Commands</span></a></LI>"
                            End If
                            If (CInt("&H" & Session("Permissions").Substring(46, 1)) And 1) = 1 Then
                                Menutext &= "<LI><img class=treepic src=/evvalin/icons/changes.gif><a onclick='onNavClick(15,0," & drCol("clientID") & ",0)'><span class=navcomputer>Support Tickets</span></a></LI>"
                            End If
                            RecordCounter = -1
                        End If
                        ' A new non-zero location under the current client closes the previous
                        ' location's list, except for the client's first location, where
                        ' RecordCounter goes from -1 to 0.
                        If CInt(drCol("locationID")) <> LocationID AndAlso CInt(drCol("locationID")) <> 0 Then
                            RecordCounter += 1
                            If RecordCounter > 0 Then
                                Response.Write("</UL></LI>")
                            End If
                            ' The location link posts state 3 with the location and client IDs and
                            ' no computer.
                            Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/loc.gif><a onclick='onNavClick(3," & drCol("LocationID") & "," & drCol("clientID") & ",0)'><span class=navlocation>" & drCol("Location").ToString & "</span></a><UL>" _
                            )
                            RecordCountData = 0
                        End If
                        ' Rows with computerID 0 stand for empty locations or clients and produce
                        ' no computer entry.
                        If CInt(drCol("ComputerID")) <> 0 Then
                            Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/comp.gif><a onclick='onNavClick(3," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>" & drCol("Computer").ToString & "</span></a><UL>" _
                            )
                            ' History entries sit in their own sub-list, which is closed before
                            ' the report links are added to the computer's list.
                            Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/changes.gif><span class=navcomputer>History</span><UL>")

                            ' Each link passes its state number followed by the row's location,
                            ' client and computer IDs. The state numbers are the ones Page_Load's
                            ' Select Case maps to report files; 8, for example, maps to
                            ' HistoryHardware.rpt.
                            If (CInt("&H" & Session("Permissions").Substring(3, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepic src=/evvalin/icons/changes.gif><a onclick='onNavClick(8," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Hardware</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(1, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/changes.gif><a onclick='onNavClick(10," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Software</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(2, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/changes.gif><a onclick='onNavClick(6," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Commands</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(4, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/changes.gif><a onclick='onNavClick(7," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Drives</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(5, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepic align=left src=/evvalin/icons/changes.gif><a onclick='onNavClick(9," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Processes</span></a></LI>")
                            End If
                            Response.Write("</UL></LI>")

                            If (CInt("&H" & Session("Permissions").Substring(13, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(16," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Inventory</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(17, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(13," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Drives</span></a></LI>")
                            End If
                            If (CInt("&H" & Session("Permissions").Substring(13, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(17," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Networking</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(32, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(28," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Services</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(27, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(19," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Process</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(31, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(21," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Software</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(26, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(18," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Printers</span></a></LI>")
                            End If
                            If (CInt("&H" & Session("Permissions").Substring(24, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(5," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Event Logs</span></a></LI>")
                            End If

                            If (CInt("&H" & Session("Permissions").Substring(38, 1)) And 1) = 1 Then
                                Response.Write("<LI><img class=treepicR align=left src=/evvalin/icons/reports.gif><a onclick='onNavClick(20," & drCol("LocationID") & "," & drCol("clientID") & "," & drCol("ComputerID") & ")'><span class=navcomputer>Startup List</span></a></LI>")
                            End If
                            ' Closes the computer's own list, opened with its link above.
                            Response.Write("</UL></LI>")
                            RecordCountData += 1


                        End If

                        ' Remembered for the next row's comparisons; rows removed by the client
                        ' filter never reach this point, so they never change the open levels.
                        ClientID = CInt(drCol("clientID"))
                        LocationID = CInt(drCol("locationID"))
                        Response.Write("" & vbCrLf)
                    End If
                Next
                ' After the last row: closes an open location, writes the last client's Menutext,
                ' and closes that client, the All Clients item and the outer list. It then asks
                ' the client-side tree script to build the tree from the list with id treemenu1.
                If RecordCounter > -1 Then
                    Response.Write("</UL></LI>")
                End If
                Response.Write(Menutext & "</ul></li></UL></LI></ul>" _
                        & "<script type='text/javascript'>ddtreemenu.createTree('treemenu1', true);</script>" _
                        & "</td></tr></table></div></form>")
            Else
                Response.Write("")
            End If
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the quick-links query as unions of state and label pairs. Log-Out (99), Summary (1)
    ''' and Status (3) are always included, plus each entry whose Permissions hex digit has its low
    ''' bit set. OptionGroup runs the text as SQL, so each appended entry keeps the 'union select
    ''' number,label' form with a trailing space.
    ''' </summary>
    Private Function GetMenuString() As String
        Dim MenuText As String
        MenuText = "select 99,'Log-Out'" & _
            "union select 1,'Summary' " & _
            "union select 3,'Status' "
        ' The digit positions read here belong to this list; DoNav reads its own positions for
        ' similarly named entries, so changing one does not change the other.
        If (CInt("&H" & Session("Permissions").Substring(46, 1)) And 1) = 1 Then
            MenuText &= "union select 32,'Tickets' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(14, 1)) And 1) = 1 Then
            MenuText &= "union select 16,'Inventory' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(14, 1)) And 1) = 1 Then
            MenuText &= "union select 12,'CPU' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(18, 1)) And 1) = 1 Then
            MenuText &= "union select 13,'Drives' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(14, 1)) And 1) = 1 Then
            MenuText &= "union select 17,'Networking' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(27, 1)) And 1) = 1 Then
            MenuText &= "union select 18,'Printers' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(28, 1)) And 1) = 1 Then
            MenuText &= "union select 19,'Processes' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(33, 1)) And 1) = 1 Then
            MenuText &= "union select 28,'Services' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(32, 1)) And 1) = 1 Then
            MenuText &= "union select 21,'Software' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(25, 1)) And 1) = 1 Then
            MenuText &= "union select 5,'Event Logs' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(39, 1)) And 1) = 1 Then
            MenuText &= "union select 20,'Startup List' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(3, 1)) And 1) = 1 Then
            MenuText &= "union select 6,'Commands History' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(5, 1)) And 1) = 1 Then
            MenuText &= "union select 7,'Drive History' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(4, 1)) And 1) = 1 Then
            MenuText &= "union select 8,'Hardware History' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(6, 1)) And 1) = 1 Then
            MenuText &= "union select 9,'Process History' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(7, 1)) And 1) = 1 Then
            MenuText &= "union select 10,'Software History' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(11, 1)) And 1) = 1 Then
            MenuText &= "union select 11,'Alerts Report' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(47, 1)) And 1) = 1 Then
            MenuText &= "union select 15,'Support Tickets' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(9, 1)) And 1) = 1 Then
            MenuText &= "union select 22,'Remote Monitors' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(14, 1)) And 1) = 1 Then
            MenuText &= "union select 25,'Offline Computers' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(14, 1)) And 1) = 1 Then
            MenuText &= "union select 26,'Outdated Computers' "
        End If
        If (CInt("&H" & Session("Permissions").Substring(30, 1)) And 1) = 1 Then
            MenuText &= "union select 27,'Scheduled Commands' "
        End If
        Return MenuText
    End Function

    ''' <summary>
    ''' Runs after rendering, so the connection stays open for every helper that writes the page. It
    ''' closes the per-request connection when one was opened and releases the report document.
    ''' </summary>
    Private Sub Page_Unload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Unload
        If Not Me.SqlConn Is Nothing Then
            Me.SqlConn.Close()
        End If
        Report.Close()
    End Sub

    ''' <summary>
    ''' Shown only in State 0; its UserName and Password fields are what Page_Load's login branch
    ''' reads on the next post, and MSG shows any message left in the session.
    ''' </summary>
    Sub LoginForm()

        If Session("State") = 0 Then
            Response.Write("<p>&nbsp;</p>" & "<form id=LoginForm method=post class=LoginForm>" & _
                           "<table class=LoginFormTable width=80% cellSpacing=0 cellPadding=0 border=0>")

            Response.Write("<tr class=LoginFormTablerow><TH class=LoginFormTableData align=center><b>Web Reporting</b></TD></tr>")
            Response.Write("<tr class=LoginFormTablerow><TD class=LoginFormTableData align=center><font color=red>" & Session("MSG") & "</font></TD></tr>")
            Response.Write("<tr class=LoginFormTablerow><TD class=LoginFormTableData Align=left><label for=UserName> Username </label><INPUT type=text Name=UserName></TD></tr>")
            Response.Write("<tr class=LoginFormTablerow><TD class=LoginFormTableData Align=left><label for=Password> Password </label><INPUT type=password Name=Password></TD></tr>")
            Response.Write("<tr class=LoginFormTablerow><TD class=LoginFormTableData Align=left><INPUT type=submit id=Submit Value=Login ></TD></tr>")
            Response.Write("</table></form>")
        End If

    End Sub
    ''' <summary>
    ''' Writes the panel above the viewer for the states that have one: the time sheet form (29 to
    ''' 31), the ticket list (15) and a single ticket (32); other states write nothing. Every query
    ''' uses SqlConn, and an exception stops the panel where it is and is logged.
    ''' </summary>
    Sub ReportHeader()
        Dim RecordCount As Integer
        Dim Menutext, FileName As String
        Dim SqlDataReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim RowClass As String
        Try
            Select Case Session("State")
                Case 29, 30, 31
                    ' Requires bit value 4 of the hex digit at index 46 of Permissions; for
                    ' example, 'C' (12) passes and '3' fails. Without it, the time sheet states
                    ' show only the report.
                    If (CInt("&H" & Session("Permissions").Substring(46, 1)) And 4) = 4 Then
                        Me.rptViewer.DisplayToolbar = False
                        Response.Write("<form id=TimeForm method=post class=TimeForm>" & _
                        "<input type=hidden name='timesheet' value='True'>" & _
                        "<table class=TimeFormTable width=100% cellSpacing=0 cellPadding=0 border=0>")
                        ' Each view link posts its own state; the current view's label is white
                        ' and the others are black.
                        Response.Write("<tr class=TimeFormTablerow><TH class=TimeFormTableData align=center colspan=2>&nbsp;&nbsp;&nbsp;&nbsp;" & _
                                       "<a class=nonhreflinks onclick='onNavClick(29,0,0,0);'><b><font Color=" & IIf(Session("State") = 29, "White", "Black") & ">Daily</font></b></a>" & _
                                "&nbsp;&nbsp;-&nbsp;&nbsp;" & _
                                       "<a class=nonhreflinks onclick='onNavClick(30,0,0,0);'><b><font Color=" & IIf(Session("State") = 30, "White", "Black") & ">Weekly</font></b></a>" & _
                                "&nbsp;&nbsp;-&nbsp;&nbsp;" & _
                                       "<a  class=nonhreflinks onclick='onNavClick(31,0,0,0);'><b><font Color=" & IIf(Session("State") = 31, "White", "Black") & ">Monthly</font></b></a></TH></tr>")
                        'Form
                        Response.Write("<tr class=TimeFormTablerow><TD colspan=2 align=center><font color=red><b>" & Session("MSG") & "</b></font></TD></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName>Client:</TD><TD class=TimeFormTableData><Select Name=TClientID>")
                        ' The client list is limited to the IDs in WhereClause unless WhereClause
                        ' is a single space; TrimEnd removes the trailing comma, so '3,17,'
                        ' becomes 'in (3,17)'. The posted TClientID is selected again after a
                        ' rejected submit.
                        Me.OptionGroup("Select 0,'UnSpecified' Union Select ClientID,Name From Clients" & _
                                       IIf(Session("WhereClause") <> " ", " where ClientID in (" & Session("WhereClause").TrimEnd(","c) & ");", ""), Request.Form("TClientID"))
                        ' Each field is refilled from the post through HtmlText, whose apostrophe
                        ' encoding keeps the value inside the single-quoted attribute.
                        Response.Write("</select></td></tr><tr class=TimeFormTablerow><TD class=TimeFormTableName>Date:</TD><TD class=TimeFormTableData><input type=text name=TDate value='" + HtmlText(Request.Form("TDate")) + "'><input type=button value='Today' onclick='SetToday();'></td></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName>Duration:</TD><TD class=TimeFormTableData><input type=text name=TDuration value='" + HtmlText(Request.Form("TDuration")) + "'>HH:MM</td></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName>Time Start:</TD><TD class=TimeFormTableData><input type=text name=TStart value='" + HtmlText(Request.Form("TStart")) + "' >HH:MM</td></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName>Task:</TD><TD class=TimeFormTableData><input type=text name=TTask cols=50 value='" + HtmlText(Request.Form("TTask")) + "'><input type=checkbox name=TOnSite Value=1>On Site</td></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName>Description:</td>")
                        Response.Write("<TD class=TimeFormTableData><textarea name=TDescription cols=50 rows=5>" + HtmlText(Request.Form("TDescription")) + "</textarea></TD></tr>")
                        Response.Write("<tr class=TimeFormTablerow><TD class=TimeFormTableName></td><TD class=TimeFormTableData><input type=submit name='Submit' Value='Add Slip'></td></tr>")
                        Response.Write("</table></form>")
                    End If
                Case 15
                    RowClass = "White"
                    ' Lists tickets with status 1, plus status 2 tickets owned by the current
                    ' user, narrowed to the selected client when ClientID is above 0 and by
                    ' TicketWhere. The column indexes used below follow this select list: 3
                    ' priority, 5 started, 7 due, 8 contact, 9 update, 11 status.
                    SqlDataReader = ExecuteSQLRR("select tickets.TicketID,clients.name,tickets.subject,tickets.priority,tickets.requestoremail,tickets.StartedDate,users.Name,tickets.DueDate,tickets.ContactDate,tickets.UpdateDate,tickets.UserID,tickets.Status" & _
                                                 " from (((Tickets LEFT JOIN clients ON Clients.ClientID=Tickets.clientid) LEFT JOIN Projects ON Projects.ProjectID=Tickets.Projectid) LEFT JOIN Computers ON Computers.ComputerID=Tickets.ComputerID) LEFT JOIN Users ON Users.UserID=Tickets.UserID" & _
                                                 " Where (Tickets.status=1 or (Tickets.status=2 and Tickets.userID=" & Session("UserID") & "))  " & IIf(Session("ClientID") > 0, "AND Tickets.ClientID=" & Session("ClientID"), "") & Session("TicketWhere"), Me.SqlConn)
                    Response.Write("<Div Style='Padding:5;'><table cellspacing=0 cellpadding=4 border=0>")
                    Response.Write("<TR style='Background-Color:Gray;Font-Weight:Bold;Border:solid 1 black;'><TH>Ticket</th><th width=100>Client</th><th width=150>Subject</th><th align=center>Priority</th><th>Email</th><th width=150>Recieved</th></tr>")
                    While SqlDataReader.Read
                        ' Status 1 rows are bold. Every row posts state 32 with the ticket ID as
                        ' its last argument, and the ticket view looks the ticket up by Session
                        ' ComputerID.
                        If SqlDataReader.GetInt32(11) = 1 Then
                            Response.Write("<tr onclick='onNavClick(32,0,0," & SqlDataReader.GetString(0) & ")' class='nonhreflinks' style='Font-weight:bold;background-color:")
                        Else
                            Response.Write("<tr onclick='onNavClick(32,0,0," & SqlDataReader.GetString(0) & ")' class='nonhreflinks' style='background-color:")
                        End If
                        ' The stripe color flips before the row's color is picked, so the first
                        ' row is '#DDDDDD', and the striping keeps alternating even on rows shown
                        ' in a highlight color.
                        If RowClass = "White" Then
                            RowClass = "#DDDDDD"
                        Else
                            RowClass = "White"
                        End If

                        ' Red wins when the due date is after the start and its day is before
                        ' today. Otherwise green when the contact date is later than the update
                        ' date, otherwise blue when priority exceeds 15, otherwise the stripe
                        ' color. Exit Try stops at the first match, and a read failure such as a
                        ' NULL date falls back to the stripe color.
                        Try

                            If (SqlDataReader.GetDateTime(7) > SqlDataReader.GetDateTime(5)) Then
                                If (SqlDataReader.GetDateTime(7).Date < Now().Date) Then
                                    Response.Write("red")
                                    Exit Try
                                End If
                            End If
                            If SqlDataReader.GetDateTime(8) > SqlDataReader.GetDateTime(9) Then
                                Response.Write("Green")
                                Exit Try
                            ElseIf SqlDataReader.GetInt32(3) > 15 Then
                                Response.Write("Blue")
                                Exit Try
                            Else
                                Response.Write(RowClass)
                            End If

                        Catch
                            Response.Write(RowClass)
                        End Try



                        ' Each cell checks for NULL before reading, so a ticket with missing
                        ' fields still renders a complete row.
                        If SqlDataReader.IsDBNull(0) Then
                            Response.Write(";'><td > #0</td>")
                        Else
                            Response.Write(";'><td > #" & SqlDataReader.GetString(0) & "</td>")
                        End If
                        If SqlDataReader.IsDBNull(1) Then
                            Response.Write("<td><nobr></nobr></td><td><nobr>")
                        Else
                            Response.Write("<td><nobr>" & SqlDataReader.GetString(1) & "</nobr></td><td><nobr>")
                        End If
                        If SqlDataReader.IsDBNull(2) Then
                            Response.Write("</nobr></td><td align=center>")
                        Else
                            Response.Write(HtmlText(SqlDataReader.GetString(2)) & "</nobr></td><td align=center>")
                        End If
                        If SqlDataReader.IsDBNull(3) Then
                            Response.Write("</td><td>")
                        Else
                            Response.Write(SqlDataReader.GetInt32(3) & "</td><td>")
                        End If

                        If SqlDataReader.IsDBNull(4) Then
                            Response.Write("</td><td><nobr>")
                        Else
                            Response.Write(SqlDataReader.GetString(4) & "</td><td><nobr>")
                        End If

                        If SqlDataReader.IsDBNull(5) Then
                            Response.Write("</nobr></td>")
                        Else
                            Response.Write(SqlDataReader.GetString(5) & "</nobr></td>")
                        End If
                        Response.Write("</tr>")


                    End While
                    SqlDataReader.Close()
                    Response.Write("</table></div>")

                ' Single-ticket view for the ticket ID in Session ComputerID. It shows an editable
                ' header that posts back as the ticket form, then either an entry form for a new
                ' item (negative LocationID) or the selected item, then the ticket's full item
                ' list.
                Case 32
                    RowClass = "White"
                    Response.Write("<Div Style='Padding:5;'><form id=TicketForm method=post class=TimeForm>" & _
                                    "<input type=hidden name='ticket' value='True'> " & _
                                    "<table width='95%' cellpadding=4 cellspacing=0 border=0>")

                    SqlDataReader = ExecuteSQLRR("select tickets.TicketID,clients.name,tickets.ClientID,Computers.Name,Tickets.Computerid,tickets.status,tickets.subject,tickets.time,tickets.priority,users.name,tickets.userid,tickets.DueDate,tickets.StartedDate,tickets.ContactDate,tickets.UpdateDate,tickets.requestoremail,tickets.CCEmail,ticketstatus.ticketstatus,tickets.ProjectID,Projects.Name" & _
                                                 " from ((((Tickets LEFT JOIN clients ON Clients.ClientID=Tickets.clientid) LEFT JOIN Computers ON Computers.ComputerID=Tickets.ComputerID) LEFT JOIN Projects ON Projects.ProjectID=Tickets.ProjectID) " & _
                                                 " LEFT JOIN Users ON Users.UserID=Tickets.UserID) LEFT JOIN ticketstatus ON ticketstatus.ticketstatusID=tickets.Status" & _
                                                 " Where Tickets.TicketID=" & Session("ComputerID"), Me.SqlConn)
                    If SqlDataReader.Read Then
                        ' The ticket's ClientID is kept in RecordCount and later written into the
                        ' entry form's hidden ClientID, which Page_Load passes to
                        ' CreateTicketItem.
                        RecordCount = SqlDataReader.GetInt32(2)
                        Response.Write("<tr><td><nobr><b>Owner: ")
                        If SqlDataReader.GetInt32(10) > 0 Then
                            Response.Write(SqlDataReader.GetString(9))
                        Else
                            Response.Write("None")
                        End If
                        Response.Write("</b><br>Status: " & SqlDataReader.GetString(17) & "<br>Last Contact: <br><font size=-1>" & SqlDataReader.GetDateTime(13).ToString & "</font><br>Last Update: <br><font size=-1>" & SqlDataReader.GetDateTime(14).ToString & "</font></nobr></td><td>")


                        Response.Write("<Table><tr><td>Priority: </td><td><Input type=text size=2 Name='tikpriority' Value='" & SqlDataReader.GetInt32(8) & "'></td>")
                        ' The edited due date posts back as tikduedate and must parse with CDate
                        ' in Page_Load, or the save is dropped by its exception handler.
                        Response.Write("<td>DueDate: </td><td><Input type=text Name='tikduedate' Value='" + SqlDataReader.GetString(11) + "'></td></tr>")
                        Response.Write("<tr><td>Email: </td><td><Input type=text Name='tikemail' Value='" + SqlDataReader.GetString(15) + "'></td>")
                        Response.Write("<td>CC: </td><td><Input type=text size='30' Name='tikcc' Value='" + SqlDataReader.GetString(16) + "'></td></tr>")
                        Response.Write("<tr><td>Subject: </td><td colspan=3><Input size='68' type=text Name='tiksubject' Value='" + HtmlText(SqlDataReader.GetString(6)) + "'></td></tr>")
                        Response.Write("<tr><td>Client: </td><td>" & SqlDataReader.GetString(1) & "</td><td>Computer: </td><td>" & If(SqlDataReader.IsDBNull(3), "", SqlDataReader.GetString(3)) & "</td></tr>")

                        Response.Write("</table></td><td valign=top>")
                        ' Owned tickets get Save and the item actions; each action passes a
                        ' negative code that arrives as Session LocationID and selects the entry
                        ' form below. Tickets with no owner offer only Open (-5), which Page_Load
                        ' turns into a ticket item.
                        If SqlDataReader.GetInt32(10) > 0 Then
                            Response.Write("<a onclick='TicketForm.submit();' class='nonhreflinks'><b><font size=+2><u>Save</u></font></b></a><BR><BR><a onclick='onNavClick(32,-1," & Session("LocationID") & "," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Respond</u></b></a><br><br><a onclick='onNavClick(32,-2,0," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Comment</u></b></a><br><br><a onclick='onNavClick(32,-4,0," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Finish</u><b></a>")

                            Response.Write("</td></tr><tr><td Colspan=3><table width='100%'><tr><td><a onclick='onNavClick(32,-6," & Session("LocationID") & "," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Work Item</u></b></a></td><td><a onclick='onNavClick(32,-7," & Session("LocationID") & "," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Apointment</u></b></a></td><td><a onclick='onNavClick(32,-8," & Session("LocationID") & "," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>New Quote</u></b></a></td><td><a onclick='onNavClick(32,-9," & Session("LocationID") & "," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Parts Order</u></b></a></td><td><a onclick='onNavClick(32,-3,0," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Elevate</u><b></a></td></tr></table></td></tr></table></form>")
                        Else
                            Response.Write("<a onclick='onNavClick(32,-5,0," & Session("ComputerID") & ")' class='nonhreflinks'><b><u>Open</u><b></a><br>")
                            Response.Write("</td></tr><tr><td Colspan=3></td></tr></table></form>")
                        End If
                    End If
                    ' Closed before the item queries below reuse the same connection.
                    SqlDataReader.Close()
                    ' A negative LocationID means an action link was used. The hidden datatype
                    ' field tells Page_Load which item type to create: -1 gives 2, -2 gives 3, -3
                    ' gives 10, -4 gives 6, -6 gives 9, -7 gives 7, -8 gives 17 and -9 gives 15.
                    If Session("LocationID") < 0 Then
                        Response.Write("<form id=TicketDataForm method=post class=TimeForm><input type=hidden name='ticketdata' value='True'><input type=hidden name='ClientID' value='" & RecordCount & "'>  " & _
                             "<table  width='95%' cellpadding=4 cellspacing=0 border=0 style='Border:solid 1 black;'><tr style='Background-Color:Gray;Font-Weight:Bold;Border:solid 1 black;'><th align=left><a onclick='TicketDataForm.submit();' class='nonhreflinks'><b><u>Save</u></b></a></th><th colspan=2>Ticket Item</th></tr>")
                        Response.Write("<tr><td><nobr><b>")
                        Select Case Session("LocationID")
                            Case -1
                                Response.Write("<input type=hidden name=datatype value=2>New Correspondence</b></nobr></td><td>" & Session("UserName") & "</td><td align=right>Time: <input type=text size=3 name=txtMins value=0>mins</td></tr>")
                                ' Respond fills the text with an earlier item's Data: the item
                                ' whose ID is in Session ClientID when above 0, otherwise from the
                                ' ticket's items ordered by TicketDataID. The text is cut before
                                ' the message-headers marker. The other actions leave Menutext
                                ' empty, so their text box starts blank.
                                Menutext = GetSQL("select Data from Ticketdata WHERE TicketData.TicketID=" & Session("ComputerID") & IIf(Session("ClientID") > 0, " AND TicketData.TicketDataID=" & Session("ClientID"), "") & " Order By TicketDataID", Me.SqlConn)
                                If Menutext.IndexOf("<-Message Headers->") > -1 Then
                                    Menutext = Menutext.Substring(0, Menutext.IndexOf("<-Message Headers->"))
                                End If
                            Case -2
                                Response.Write("<input type=hidden name=datatype value=3>New Comment</b></nobr></td><td>" & Session("UserName") & "</td><td align=right>Time: <input type=text size=3 name=txtMins value=0>mins</td></tr>")
                            Case -3
                                Response.Write("<input type=hidden name=datatype value=10>Elevate Ticket</b></nobr></td><td>" & Session("UserName") & "</td><td align=right></td></tr>")
                            Case -4
                                Response.Write("<input type=hidden name=datatype value=6>Finish Ticket</b></nobr></td><td>" & Session("UserName") & "</td><td align=right>Time: <input type=text size=3 name=txtMins value=0>mins</td></tr>")
                            Case -6
                                Response.Write("<input type=hidden name=datatype value=9>New Work Item</b></nobr></td><td>" & Session("UserName") & "</td><td align=right>Time: <input type=text size=3 name=txtMins value=0>mins</td></tr>")
                            Case -7
                                Response.Write("<input type=hidden name=datatype value=7>New Apointment</b></nobr></td><td>" & Session("UserName") & "</td><td align=right>Date: <input type=text size=13 name=txtDue value='" & Now() & "'></td></tr>")
                            Case -8
                                Response.Write("<input type=hidden name=datatype value=17>New Quote</b></nobr></td><td>" & Session("UserName") & "</td><td align=right></td></tr>")
                            Case -9
                                Response.Write("<input type=hidden name=datatype value=15>Parts Order</b></nobr></td><td>" & Session("UserName") & "</td><td align=right></td></tr>")
                        End Select
                        ' The text box content posts as tikData, which Page_Load passes to
                        ' CreateTicketItem.
                        Response.Write("<tr><td colspan=3><textArea rows=5 cols=80 Name=tikData>" & HtmlText(Menutext) & "</textarea></td></tr>")
                        Response.Write("</form></table><br>")
                    Else
                        Response.Write("<table width='95%' cellpadding=4 cellspacing=0 border=0 style='Border:solid 1 black;'><tr><th colspan=3 style='Background-Color:Gray;Font-Weight:Bold;Border:solid 1 black;'>Ticket Item</th></tr>")
                        ' Shows one item: the item in Session LocationID when above 0, otherwise
                        ' the ticket's first item by TicketDataID. The author is the user's name
                        ' when a user is linked, otherwise the stored address as a mailto link.
                        SqlDataReader = ExecuteSQLRR("select TicketData.TicketDataID,TicketID,DataType,TicketDataTypes.TicketDataType,Data,LENGTH(Attachment),Address,TicketData.userid,users.name,TicketData.TicketDataDate" & _
                                                 " from (Ticketdata LEFT JOIN users ON users.UserID=Ticketdata.Userid) LEFT JOIN TicketDataTypes ON TicketData.DataType=TicketDataTypes.TicketDataID" & _
                                                 " WHERE TicketData.TicketID=" & Session("ComputerID") & IIf(Session("LocationID") > 0, " AND TicketData.TicketDataID=" & Session("LocationID"), "") & " Order By TicketDataID", Me.SqlConn)
                        If SqlDataReader.Read Then
                            Response.Write("<tr><td><nobr><b>" & SqlDataReader.GetString(3) & "</b></nobr></td><td>")
                            If SqlDataReader.GetInt32(7) > 0 Then
                                Response.Write(SqlDataReader.GetString(8))
                            Else
                                Response.Write("<a href='mailto:" & SqlDataReader.GetString(6) & "'>" & SqlDataReader.GetString(6) & "</a>")
                            End If
                            Response.Write("</td><td align=right>")
                            ' The attachment link appears only when a CRLF ends the name. It
                            ' returns to this page with Attach=True, and Page_Load then streams
                            ' the item whose ID is in Session LocationID.
                            If SqlDataReader.GetString(4).IndexOf("<-Attachment->") > -1 Then
                                FileName = SqlDataReader.GetString(4).Substring(SqlDataReader.GetString(4).IndexOf("<-Attachment->") + 16)
                                If FileName.IndexOf(vbCrLf) > -1 Then
                                    FileName = FileName.Substring(0, FileName.IndexOf(vbCrLf))
                                    Response.Write("<a href='Test.aspx?Attach=True'>" & FileName & "</a>")
                                End If
                            End If

                            Response.Write("</td></tr>")
                            Response.Write("<tr><td colspan=3><textArea rows=5 cols=80 Name=tikData>")
                            Menutext = SqlDataReader.GetString(4)
                            If Menutext.IndexOf("<-Message Headers->") > -1 Then
                                Menutext = Menutext.Substring(0, Menutext.IndexOf("<-Message Headers->"))
                            End If
                            Response.Write(HtmlText(Menutext) & "</textarea></td></tr>")
                        End If
                        SqlDataReader.Close()
                        Response.Write("</table><br>")
                    End If
                    ' Full item list ordered by date; clicking a row posts state 32 with the item
                    ' ID and the ticket ID, so the item shown above switches to the clicked one.
                    SqlDataReader = ExecuteSQLRR("select TicketData.TicketDataID,TicketID,DataType,TicketDataTypes.TicketDataType,Data,LENGTH(Attachment),Address,TicketData.userid,users.name,TicketData.TicketDataDate" & _
                                                 " from (Ticketdata LEFT JOIN users ON users.UserID=Ticketdata.Userid) LEFT JOIN TicketDataTypes ON TicketData.DataType=TicketDataTypes.TicketDataID" & _
                                                 " Where TicketID=" & Session("ComputerID") & " ORDER BY TicketDataDate", Me.SqlConn)
                    Response.Write("<table  width='95%' cellpadding=4 cellspacing=0 border=0 style='Border:solid 1 black;'>")
                    Response.Write("<TR style='Background-Color:Gray;Font-Weight:Bold;Border:solid 1 black;'><TH>Contact</th><th>Type</th><th>Summary</th><th>Date</th></tr>")
                    While SqlDataReader.Read
                        Response.Write("<tr onclick='onNavClick(32," & SqlDataReader.GetString(0) & ",0," & SqlDataReader.GetString(1) & ")' class='nonhreflinks' style='Font-weight:bold;background-color:")

                        If RowClass = "White" Then
                            RowClass = "#DDDDDD"
                        Else
                            RowClass = "White"
                        End If
                        Response.Write(RowClass & ";'><td >")
                        If SqlDataReader.IsDBNull(8) Then
                            Response.Write("<a href='mailto:" & SqlDataReader.GetString(6) & "'>" & SqlDataReader.GetString(6) & "</a>")
                        Else
                            Response.Write(SqlDataReader.GetString(8))
                        End If
                        Response.Write("</td><td><nobr>" & SqlDataReader.GetString(3) & "</nobr></td><td><nobr>")
                        ' Summary text: line breaks and tabs are removed, everything from the
                        ' message-headers marker on is dropped, and at most 40 characters are
                        ' kept; a 12-character text stays whole because of Math.Min.
                        Menutext = SqlDataReader.GetString(4).Replace(vbLf, "").Replace(vbCr, "").Replace(Chr(9), "")
                        If Menutext.IndexOf("<-Message Headers->") > -1 Then
                            Menutext = Menutext.Substring(0, Menutext.IndexOf("<-Message Headers->"))
                        End If
                        Response.Write(HtmlText(Menutext.Substring(0, Math.Min(Menutext.Length, 40))) & "</nobr></td><td ><nobr>" & SqlDataReader.GetString(9) & "</nobr></td>")
                        Response.Write("</tr>")

                    End While
                    SqlDataReader.Close()
                    Response.Write("</table></div>")
            End Select
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a two-column query and writes one option per row, with column 0 as the value and column
    ''' 1 as the label; the row whose value text equals ID is marked Selected. The reader is closed
    ''' before returning because a MySqlConnection allows only one open reader at a time, and the
    ''' callers run more queries on it.
    ''' </summary>
    Overloads Sub OptionGroup(ByVal SQL As String, ByVal ID As String)
        Dim SqlDataReader As MySqlDataReader
        Dim sqlCmd As MySqlCommand
        sqlCmd = New MySqlCommand(SQL, Me.SqlConn)
        SqlDataReader = sqlCmd.ExecuteReader()
        While SqlDataReader.Read
            Response.Write("<option " & IIf(SqlDataReader.GetString(0) = ID, "Selected", "") & " value=" & SqlDataReader.GetString(0) & ">" & SqlDataReader.GetString(1) & "</option>")
        End While
        SqlDataReader.Close()
        sqlCmd.Dispose()
    End Sub


    ''' <summary>
    ''' Builds the Crystal record selection formula that LoadReport applies. Time sheet states
    ''' filter timeslips by the current user and a start cutoff; other states filter by the deepest
    ''' selected level and then by the allowed client list.
    ''' </summary>
    Function GetRecordSelectionFormula() As String
        Dim rvalue As String
        rvalue = ""
        Select Case Session("State")
            Case 29
                ' Midnight today, so the daily view keeps slips after 00:00:00 of the current day.
                Dim YESTERDAY As DateTime = New DateTime(Now.Year, Now.Month, Now.Day)
                rvalue = "{timeslips.UserID}=" & Session("UserID") & " and {timeslips.Date} > #" & YESTERDAY.ToString("yyyy-MM-dd HH:mm:ss") & "#"
            Case 30
                ' Goes back DayOfWeek + 1 days, then truncates to midnight, which always lands on
                ' the previous Saturday: on a Wednesday (3) it steps back 4 days, on a Sunday (0)
                ' 1 day.
                Dim WeekStart As DateTime = DateAdd(DateInterval.Day, 0 - (Now.DayOfWeek + 1), Now)
                Dim LASTSUNDAY As DateTime = New DateTime(WeekStart.Year, WeekStart.Month, WeekStart.Day)
                rvalue = "{timeslips.UserID}=" & Session("UserID") & " and {timeslips.Date} > #" & LASTSUNDAY.ToString("yyyy-MM-dd HH:mm:ss") & "#"
            Case 31
                ' The same day one month back, truncated to day 1, so the cutoff is midnight on
                ' the first of the previous month and the view can span up to two months.
                Dim LastMonth As DateTime = DateAdd(DateInterval.Month, -1, Now)
                Dim LASTMONDAY As DateTime = New DateTime(LastMonth.Year, LastMonth.Month, 1)
                rvalue = "{timeslips.UserID}=" & Session("UserID") & " and {timeslips.Date} > #" & LASTMONDAY.ToString("yyyy-MM-dd HH:mm:ss") & "#"
            Case Else
                ' Later tests overwrite earlier ones, so the deepest selection wins: ClientID 4
                ' with ComputerID 9 gives {Computers.ComputerID}=9. The client list is then joined
                ' with 'and'; for example, WhereClause '3,7,' adds {Computers.ClientID} in [3,7],
                ' and a WhereClause of exactly one space adds nothing.
                If Session("ClientID") > 0 Then rvalue = "{Clients.ClientID}=" & Session("ClientID")
                If Session("LocationID") > 0 Then rvalue = "{Locations.LocationID}=" & Session("LocationID")
                If Session("ComputerID") > 0 Then rvalue = "{Computers.ComputerID}=" & Session("ComputerID")
                If Session("WhereClause") <> " " Then rvalue = IIf(rvalue = "", "", rvalue & " and ") & "{Computers.ClientID} in [" & Session("WhereClause").TrimEnd(","c) & "]"
        End Select
        Return rvalue
    End Function

    ''' <summary>
    ''' Title text for the report and the export file name: the user's name with the view for time
    ''' sheets, otherwise the name of the deepest selected client, location or computer, with 'All
    ''' Clients and Computers' when nothing is selected.
    ''' </summary>
    Function GetRecordTitle() As String
        Dim rvalue As String
        rvalue = "All Clients and Computers"
        Select Case Session("State")
            Case 29
                rvalue = Session("UserName") & " (Daily View)"
            Case 30
                rvalue = Session("UserName") & " (Weekly View)"
            Case 31
                rvalue = Session("UserName") & " (Monthly View)"
            Case Else
                If Session("ClientID") > 0 Then rvalue = GetSQL("Select Company from Clients Where ClientID=" & Session("ClientID"), Me.SqlConn)
                If Session("LocationID") > 0 Then rvalue = GetSQL("Select Name from Locations Where LocationID=" & Session("LocationID"), Me.SqlConn)
                If Session("ComputerID") > 0 Then rvalue = GetSQL("Select Name from Computers Where ComputerID=" & Session("ComputerID"), Me.SqlConn)
        End Select
        Return rvalue
    End Function


    ''' <summary>
    ''' Loads the report file, sets the main report's logon from the session user name and password,
    ''' applies the selection formula, and walks every object in every section. Each subreport's
    ''' tables get the same logon, and each text object whose text is exactly 'Every Client,
    ''' Location and Computer' is replaced with the title. It then sets up the viewer and binds the
    ''' report. The session must still hold UserName and Password, which logout clears.
    ''' </summary>
    Sub LoadReport(ByVal ReportFile As String)
        Report.Load(ReportFile)
        Report.SetDatabaseLogon(Session("UserName"), Session("Password"))
        Dim crtableLogoninfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim II, TableIndex, RecordCounter As Integer
        Dim Cr2 As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        crtableLogoninfo.ConnectionInfo.UserID = Session("UserName")
        crtableLogoninfo.ConnectionInfo.Password = Session("Password")
        crtableLogoninfo.ConnectionInfo.ServerName = "evvalin"
        crtableLogoninfo.ConnectionInfo.DatabaseName = "evvalin"
        Dim SubReportSO As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim ro As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim ps As String
        ps = GetRecordTitle()

        Report.RecordSelectionFormula = GetRecordSelectionFormula()
        For II = 0 To CInt(Report.ReportDefinition.Sections.Count) - 1
            For TableIndex = 0 To CInt(Report.ReportDefinition.Sections(II).ReportObjects.Count) - 1
                With Report.ReportDefinition.Sections(II)

                    If .ReportObjects(TableIndex).Kind = ReportObjectKind.SubreportObject Then
                        SubReportSO = .ReportObjects(TableIndex)
                        ' Each subreport is opened from its object, and each of its tables
                        ' receives the TableLogOnInfo built above.
                        Cr2 = SubReportSO.OpenSubreport(SubReportSO.SubreportName)
                        For RecordCounter = 0 To CInt(Cr2.Database.Tables.Count) - 1
                            Cr2.Database.Tables(RecordCounter).ApplyLogOnInfo(crtableLogoninfo)
                            Cr2.Database.Tables(RecordCounter).ApplyLogOnInfo(crtableLogoninfo)
                        Next
                    End If
                End With
                ' A blank title leaves the placeholder text in place.
                If ps <> "" Then
                    With Report.ReportDefinition.Sections(II)
                        If .ReportObjects(TableIndex).Kind = ReportObjectKind.TextObject Then
                            ro = .ReportObjects(TableIndex)
                            If ro.Text = "Every Client, Location and Computer" Then
                                ro.Text = ps
                            End If
                        End If
                    End With
                End If
            Next
        Next
        rptViewer.DisplayGroupTree = False
        ' SeparatePages is off only when SinglePage is '2', which the toggle handlers below set;
        ' an unset value or '1' keeps the report in separate pages.
        rptViewer.SeparatePages = IIf(Session("SinglePage") = "2", False, True)
        rptViewer.ReportSource = Report
    End Sub

    ''' <summary>
    ''' Streams the loaded Report as a download named after GetRecordTitle, with an extension chosen
    ''' by type. It depends on Page_Load having loaded the report earlier in the same request, which
    ''' holds for the image button clicks because postback events run after Load.
    ''' </summary>
    Sub ExportReport(ByVal Outputtype As String)
        Dim FileName As String
        Dim Stream As New System.IO.MemoryStream
        FileName = GetRecordTitle()
        Select Case Outputtype
            Case "RTF"
                ' RTF and DOC both use the Word export format and differ only in extension and
                ' content type.
                Stream = Report.ExportToStream(ExportFormatType.WordForWindows)
                FileName &= ".rtf"
                With Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/rtf"
                End With
            Case "PDF"
                Stream = Report.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)
                FileName &= ".pdf"
                With Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/pdf"
                End With
            Case "DOC"
                Stream = Report.ExportToStream(ExportFormatType.WordForWindows)
                FileName &= ".doc"
                With Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/doc"
                End With
            Case "XLS"
                Stream = Report.ExportToStream(ExportFormatType.Excel)
                FileName &= ".xls"
                With Response
                    .Clear()
                    .Buffer = True
                    .ContentType = "application/vnd.ms-excel"
                End With
        End Select
        Try
            With Response
                ' Response.End stops the request by raising ThreadAbortException; the first Catch
                ' takes it so that the general Catch does not write it into the page as an error.
                .AddHeader("content-disposition", "attachment; filename=" & FileName)
                .BinaryWrite(Stream.ToArray())
                .End()
            End With
        Catch ex As Threading.ThreadAbortException
        Catch ex As Exception
            Response.Write("< BR >")
            Response.Write(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current state, login flag and selection IDs into the page as a small table.
    ''' </summary>
    Sub PrintDebug()
        Response.Write("<TABLE ><TR ><TD>")
        Response.Write("Debuging Info<br>")
        Response.Write(Session("State") & "<br>")
        Response.Write(Session("LoggedIN") & "<br>")
        Response.Write(Session("ClientID") & "<br>")
        Response.Write(Session("LocationID") & "<br>")
        Response.Write(Session("ComputerID") & "<br>")
        Response.Write("</TD></TR></TABLE>")
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal: backslashes are doubled first, then
    ''' apostrophes, so it's becomes it''s and a\b becomes a\\b. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' HTML-encodes text and also turns apostrophes into &amp;#39;, since ReportHeader puts values
    ''' inside single-quoted attributes; Nothing becomes an empty string.
    ''' </summary>
    Private Function HtmlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return HttpUtility.HtmlEncode(Value).Replace("'", "&#39;")
    End Function

    ''' <summary>
    ''' Toggles SinglePage between '1' and '2'; any other value, including an unset one, becomes
    ''' '1'. LoadReport reads it, and '2' turns off separate pages.
    ''' </summary>
    Private Sub btnSPage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Session("SinglePage") = "1" Then
            Session("SinglePage") = "2"
        Else
            Session("SinglePage") = "1"
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as btnSPage_CheckedChanged, with the same effect on LoadReport's page setting.
    ''' </summary>
    Protected Sub Button3_ServerClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Session("SinglePage") = "1" Then
            Session("SinglePage") = "2"
        Else
            Session("SinglePage") = "1"
        End If
    End Sub
    Protected WithEvents Imagebutton3 As System.Web.UI.WebControls.ImageButton

    ''' <summary>
    ''' Exports the report loaded by Page_Load during this postback as a Word download.
    ''' </summary>
    Private Sub Imagebutton3_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Imagebutton3.Click
        ExportReport("DOC")
    End Sub
    Protected WithEvents ImageButton1 As System.Web.UI.WebControls.ImageButton

    ''' <summary>
    ''' Exports the loaded report as an Excel download.
    ''' </summary>
    Private Sub ImageButton1_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton1.Click
        ExportReport("XLS")
    End Sub
    Protected WithEvents Imagebutton2 As System.Web.UI.WebControls.ImageButton

    ''' <summary>
    ''' Exports the loaded report as a PDF download.
    ''' </summary>
    Private Sub Imagebutton2_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Imagebutton2.Click
        ExportReport("PDF")
    End Sub
End Class
