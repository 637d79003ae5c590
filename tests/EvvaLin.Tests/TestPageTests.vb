Imports System.Collections.Specialized
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' The web reporting page Test.aspx over HTTP, as the seeded Admin: each test posts what the page's
''' own forms and onNavClick post, on rows of its own.
''' </summary>
Public Class TestPageTests
    ''' <summary>
    ''' Every request, the login post included, goes to this one page address.
    ''' </summary>
    Private Const Url As String = "http://127.0.0.1:8080/EvvaLin/Test.aspx"
    ''' <summary>
    ''' The config's share path is read once for each test instance; the report paths the tests
    ''' expect are built from it.
    ''' </summary>
    Private ReadOnly Share As String = Agent.Scalar("Select LocalLTshare From config") & "\Reports\"

    ''' <summary>A browser session on the page: keeps the session cookie.</summary>
    Private Class Browser
        Inherits WebClient
        ''' <summary>
        ''' One container per Browser, given to every request by GetWebRequest, so the session
        ''' cookie from the login post carries through all later posts and downloads.
        ''' </summary>
        Private ReadOnly Cookies As New CookieContainer

        ''' <summary>
        ''' Password comes first so that Browser.LogIn("wrong") tries a bad password for Admin; the
        ''' page after the login post is kept in Page.
        ''' </summary>
        Friend Shared Function LogIn(Optional ByVal Password As String = "admin", Optional ByVal UserName As String = "Admin") As Browser
            Dim result As New Browser
            result.Page = result.Post("UserName", UserName, "Password", Password)
            Return result
        End Function

        ''' <summary>
        ''' Holds the body of the last Post, which Report and the assertions read; DownloadData
        ''' calls do not change it.
        ''' </summary>
        Friend Page As String

        Protected Overrides Function GetWebRequest(ByVal Address As Uri) As WebRequest
            Dim request As HttpWebRequest = CType(MyBase.GetWebRequest(Address), HttpWebRequest)
            request.CookieContainer = Cookies
            Return request
        End Function

        ''' <summary>Posts Fields (name, value, name, value...) to the page; returns the page.</summary>
        Friend Function Post(ParamArray Fields() As String) As String
            Dim form As New NameValueCollection
            ' Fields alternate name and value, so an odd count throws when Fields(n + 1) runs past
            ' the end; a repeated name adds a second value to the form.
            For n As Integer = 0 To Fields.Length - 1 Step 2
                form.Add(Fields(n), Fields(n + 1))
            Next
            ' UploadValues sends the form as a URL-encoded POST, and the reply bytes are decoded
            ' as UTF-8.
            Page = Encoding.UTF8.GetString(UploadValues(Url, form))
            Return Page
        End Function

        ''' <summary>What the tree's onNavClick(State, LocationID, ClientID, ComputerID) posts.</summary>
        Friend Function Nav(ByVal State As Integer, ByVal LocationID As Integer, ByVal ClientID As Integer, ByVal ComputerID As Integer) As String
            ' The integer arguments go into the String ParamArray as their decimal text, and
            ' "Tree" = "True" marks the post as a tree click.
            Return Post("Tree", "True", "State", State, "LocationID", LocationID, "ClientID", ClientID, "ComputerID", ComputerID)
        End Function

        ''' <summary>The report viewer's text: "report file|selection formula", "" when it shows none.</summary>
        Friend Function Report() As String
            ' Only a viewer div with display:block counts; when the page has no such div, the
            ' group is empty and Report returns "".
            Dim viewer As String = Regex.Match(Page, "<div id=""rptViewer"" style=""display:block;"">(.*?)</div>", RegexOptions.Singleline).Groups(1).Value
            ' For example, "Report: X.rpt<br />Selection: {A}=5" becomes "X.rpt|{A}=5", and an
            ' empty selection leaves "X.rpt|".
            Return HttpUtility.HtmlDecode(viewer.Replace("Report: ", "").Replace("<br />Selection: ", "|").Trim)
        End Function
    End Class

    Private Shared Function NewTicket(ByVal pc As Agent, ByVal UserID As Integer, ByVal Status As Integer) As Integer
        ' The subject is "Web " plus a new GUID, so tests can find this ticket's text apart from
        ' every other ticket.
        Return Agent.Insert("Insert Into tickets (ClientID,ComputerID,UserID,Status,Subject,Priority,RequestorEmail) Values(@0,@1,@2,@3,@4,10,'jane@example.com')", _
                            pc.ClientID, pc.ComputerID, UserID, Status, "Web " & Guid.NewGuid.ToString)
    End Function

    <Fact>
    Public Sub LogInShowsTheTreeAndTheSummaryAndAWrongPasswordTheMessage()
        Dim wrong As Browser = Browser.LogIn("wrong")
        Assert.Contains("<font color=red>Login failed.</font>", wrong.Page)
        Assert.DoesNotContain("id=NavForm", wrong.Page)
        Dim web As Browser = Browser.LogIn()
        Assert.Contains("id=NavForm", web.Page)
        Assert.DoesNotContain("id=LoginForm", web.Page)
        Assert.Equal(Share & "MiniStatus.rpt|", web.Report)
    End Sub

    <Fact>
    Public Sub TreeLeadsDownToAComputer()
        Dim pc As New Agent
        Dim web As Browser = Browser.LogIn()
        ' The tree link for the computer carries state 3 and the location, client and computer
        ' IDs, the same order Nav uses.
        Assert.Contains(String.Format("onNavClick(3,{0},{1},{2})'><span class=navcomputer>TEST-PC</span>", pc.LocationID, pc.ClientID, pc.ComputerID), web.Page)
        web.Nav(1, 0, pc.ClientID, 0)
        Assert.Equal(Share & "MiniStatus.rpt|{Clients.ClientID}=" & pc.ClientID, web.Report)
        web.Nav(3, pc.LocationID, pc.ClientID, 0)
        Assert.Equal(Share & "Status.rpt|{Locations.LocationID}=" & pc.LocationID, web.Report)
        web.Nav(3, pc.LocationID, pc.ClientID, pc.ComputerID)
        Assert.Equal(Share & "Status.rpt|{Computers.ComputerID}=" & pc.ComputerID, web.Report)
        Assert.Contains(String.Format("onNavClick(16,{0},{1},{2})'><span class=navcomputer>Inventory</span>", pc.LocationID, pc.ClientID, pc.ComputerID), web.Page)
    End Sub

    <Fact>
    Public Sub EachReportStateLoadsItsReportWithItsSelection()
        Dim pc As New Agent
        Dim web As Browser = Browser.LogIn()
        ' The array is indexed by state: entry 0 is never used, and "" marks a state whose viewer
        ' must show nothing.
        Dim files As String() = {"", "MiniStatus", "MiniStatus", "Status", "Inventory", "EventLogs", "HistoryCommands", "HistoryDrives", _
            "HistoryHardware", "HistoryProcess", "HistorySoftware", "Alerts", "CPU", "Drives", "Status", "", "Inventory", "Networking", _
            "Printers", "Processes", "StartupList", "Software", "Monitors", "MiniStatus", "Usage", "OfflineComputers", "OutdatedComputers", _
            "ScheduledCommands", "Services"}
        For state As Integer = 1 To files.Length - 1
            web.Nav(state, pc.LocationID, pc.ClientID, pc.ComputerID)
            Assert.Equal(If(files(state) = "", "", Share & files(state) & ".rpt|{Computers.ComputerID}=" & pc.ComputerID), web.Report)
        Next
        ' The three start dates are today, the Saturday before this week (DayOfWeek is 0 on
        ' Sunday, so on a Wednesday it goes back 3 + 1 = 4 days), and the first of last month.
        Dim since As Date() = {Today, Today.AddDays(-(Today.DayOfWeek + 1)), New Date(Today.AddMonths(-1).Year, Today.AddMonths(-1).Month, 1)}
        For state As Integer = 29 To 31
            ' States 29 to 31 are posted as navigation, not tree clicks, and state - 29 picks the
            ' matching start date.
            web.Post("Navigation", "True", "State", state)
            Assert.Equal(Share & "TimeSheet.rpt|{timeslips.UserID}=1 and {timeslips.Date} > #" & since(state - 29).ToString("yyyy-MM-dd HH:mm:ss") & "#", web.Report)
        Next
        web.Post("Navigation", "True", "State", 32)
        Assert.Equal("", web.Report)
    End Sub

    <Fact>
    Public Sub TimeSheetFormSavesATimeSlip()
        Dim pc As New Agent
        Dim web As Browser = Browser.LogIn()
        Assert.Contains("<option  value=29>TimeSheet</option>", web.Page)
        ' Post returns the page, so the TimeForm check reads the reply to state 29 directly.
        Assert.Contains("<form id=TimeForm", web.Post("Navigation", "True", "State", 29))
        Dim task As String = "Task " & Guid.NewGuid.ToString
        ' Duration "2:05" must be stored as Hours 2 and Mins 5, and the start time is joined to
        ' the date, giving 08:30:00 on today.
        web.Post("timesheet", "True", "TClientID", pc.ClientID, "TDate", Today.ToString("yyyy-MM-dd"), "TDuration", "2:05", "TStart", "08:30", _
                 "TTask", task, "TOnSite", "1", "TDescription", "Printer set up")
        Assert.Contains("Time Slip Posted Successfully.", web.Page)
        Assert.Equal(String.Format("1|{0}|2|5|1|1|{1:yyyy-MM-dd} 08:30:00|Printer set up", pc.ClientID, Today), _
                     Agent.Scalar("Select CONCAT_WS('|',UserID,ClientID,Hours,Mins,OnSite,Done,Date,Description) From timeslips Where Task=@0", task))
    End Sub

    <Fact>
    Public Sub TimeSlipWithBadFieldsIsRefusedWithTheReasons()
        Dim web As Browser = Browser.LogIn()
        web.Post("Navigation", "True", "State", 29)
        Dim task As String = "Task " & Guid.NewGuid.ToString
        ' The date, duration, start time and description are each in a form the page refuses; the
        ' client ID of 0 does not show up among the expected reasons.
        web.Post("timesheet", "True", "TClientID", "0", "TDate", "someday", "TDuration", "2", "TStart", "0830", "TTask", task, "TDescription", "")
        Assert.Contains("Date is not valid.<br>Duration is not valid.<br>Start Time is not valid.<br>Description can not be empty.<br>", web.Page)
        ' Searching by the unique task text shows that nothing was saved.
        Assert.Equal("0", Agent.Scalar("Select Count(*) From timeslips Where Task=@0", task))
    End Sub

    <Fact>
    Public Sub TicketListDetailAndEdit()
        Dim pc As New Agent
        Dim ticket As Integer = NewTicket(pc, 1, 2)
        Dim web As Browser = Browser.LogIn()
        web.Nav(15, 0, pc.ClientID, 0)
        ' The ticket list row opens state 32 with the ticket ID in the ComputerID slot, and Nav is
        ' called the same way.
        Assert.Contains("<tr onclick='onNavClick(32,0,0," & ticket & ")'", web.Page)
        web.Nav(32, 0, 0, ticket)
        Assert.Contains("Name='tiksubject' Value='" & Agent.Scalar("Select Subject From tickets Where TicketID=@0", ticket) & "'", web.Page)
        Assert.Contains("<a onclick='TicketForm.submit();' class='nonhreflinks'>", web.Page)
        ' The subject holds an apostrophe, and the page shows it in a single-quoted attribute, so
        ' the page must encode it as &#39;.
        web.Post("ticket", "True", "tikpriority", "3", "tikduedate", "2031-02-03 10:00", "tiksubject", "It's fixed", "tikemail", "joe@example.com", "tikCC", "boss@example.com")
        Assert.Equal("3|2031-02-03 10:00:00|It's fixed|joe@example.com|boss@example.com", _
                     Agent.Scalar("Select CONCAT_WS('|',Priority,DueDate,Subject,RequestorEmail,CCEmail) From tickets Where TicketID=@0", ticket))
        Assert.Contains("Value='It&#39;s fixed'", web.Page)
    End Sub

    <Fact>
    Public Sub TicketItemFormAddsTheItemWithItsMinutes()
        Dim pc As New Agent
        Dim ticket As Integer = NewTicket(pc, 1, 2)
        ' With ComputerID 0, the ticket page must show an empty computer cell.
        Agent.Insert("Update tickets Set ComputerID=0 Where TicketID=@0", ticket)
        Dim web As Browser = Browser.LogIn()
        ' -2 in the LocationID slot is what brings up the ticket item form checked below.
        web.Nav(32, -2, 0, ticket)
        Assert.Contains("<td>Computer: </td><td></td>", web.Page)
        Assert.Contains("<form id=TicketDataForm", web.Page)
        Assert.Contains("<th align=left><a onclick='TicketDataForm.submit();'", web.Page)
        ' The data is stored as posted, HTML included, and shown encoded; 7 minutes also make a
        ' time slip of 0 hours 7 minutes for the client.
        web.Post("ticketdata", "True", "ClientID", pc.ClientID, "datatype", "3", "txtMins", "7", "tikData", "Checked the <b>queue</b>")
        Assert.Equal("3|Checked the <b>queue</b>|1", Agent.Scalar("Select CONCAT_WS('|',DataType,Data,UserID) From ticketdata Where TicketID=@0", ticket))
        Assert.Equal(pc.ClientID & "|0|7", Agent.Scalar("Select CONCAT_WS('|',ClientID,Hours,Mins) From timeslips Where TicketID=@0", ticket))
        Assert.Contains("Checked the &lt;b&gt;queue&lt;/b&gt;", web.Page)
        ' Empty minutes must still add the item; only the item count is checked.
        web.Post("ticketdata", "True", "ClientID", pc.ClientID, "datatype", "3", "txtMins", "", "tikData", "No time taken")
        Assert.Equal("1", Agent.Scalar("Select Count(*) From ticketdata Where TicketID=@0 And Data='No time taken'", ticket))
    End Sub

    <Fact>
    Public Sub AUserLimitedToSomeClientsSeesReportsAndChangesTicketsOfThoseAlone()
        Dim mine As New Agent, other As New Agent
        Dim name As String = "R" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The list holds an ID that ends in the other client's, as 11 ends in 1.
        Dim allowed As String = mine.ClientID & ",9" & other.ClientID
        ' With IDs 10 and 11, allowed is "10,911", so a check that matched "11" as a substring of
        ' the list would wrongly let the other client through.
        Agent.NewTechnician(name, allowed & ",")
        Dim web As Browser = Browser.LogIn("pw", name)
        Assert.Contains("onNavClick(1,0," & mine.ClientID & ",0)", web.Page)
        Assert.DoesNotContain("onNavClick(1,0," & other.ClientID & ",0)", web.Page)
        web.Nav(1, 0, other.ClientID, 0)
        ' The other client's report still loads, but its selection is limited by the allowed list,
        ' so it can show no rows outside that list.
        Assert.Equal(Share & "MiniStatus.rpt|{Clients.ClientID}=" & other.ClientID & " and {Computers.ClientID} in [" & allowed & "]", web.Report)
        Dim ticket As Integer = NewTicket(other, 1, 2)
        Dim subject As String = Agent.Scalar("Select Subject From tickets Where TicketID=@0", ticket)
        web.Nav(32, 0, 0, ticket)
        web.Post("ticket", "True", "tikpriority", "3", "tikduedate", "2031-02-03 10:00", "tiksubject", "Changed", "tikemail", "joe@example.com", "tikCC", "")
        ' The edit post must not change a ticket of a client outside the list; the subject must
        ' stay the same.
        Assert.Equal(subject, Agent.Scalar("Select Subject From tickets Where TicketID=@0", ticket))
    End Sub

    <Fact>
    Public Sub OpenTakesANewTicket()
        Dim pc As New Agent
        ' An unassigned ticket (UserID 0, status 1) is what offers the -5 link checked on the next
        ' line.
        Dim ticket As Integer = NewTicket(pc, 0, 1)
        Dim web As Browser = Browser.LogIn()
        Assert.Contains("onNavClick(32,-5,0," & ticket & ")", web.Nav(32, 0, 0, ticket))
        web.Nav(32, -5, 0, ticket)
        ' Taking the ticket sets the user to Admin (1) and the status to 2, and adds an item of
        ' DataType 5 holding the user name.
        Assert.Equal("1|2", Agent.Scalar("Select CONCAT_WS('|',UserID,Status) From tickets Where TicketID=@0", ticket))
        Assert.Equal("5|Admin", Agent.Scalar("Select CONCAT_WS('|',DataType,Data) From ticketdata Where TicketID=@0", ticket))
    End Sub

    <Fact>
    Public Sub AttachmentOfATicketItemDownloads()
        Dim pc As New Agent
        Dim ticket As Integer = NewTicket(pc, 1, 2)
        Dim file As Byte() = {0, 1, 2, 255, 10, 13}
        ' The item text gives the file name on the line after the "<-Attachment->" marker, and the
        ' page uses that line as the link text.
        Dim item As Integer = Agent.Insert("Insert Into ticketdata (TicketID,DataType,Data,Attachment,UserID) Values(@0,1,@1,@2,1)", _
                                           ticket, "See the log" & vbCrLf & "<-Attachment->" & vbCrLf & "error log.txt" & vbCrLf, file)
        Dim web As Browser = Browser.LogIn()
        ' The item ID travels in the LocationID slot of the tree post.
        web.Nav(32, item, 0, ticket)
        Assert.Contains("<a href='Test.aspx?Attach=True'>error log.txt</a>", web.Page)
        ' The download address carries no item ID, so the file must come from the session that the
        ' preceding Nav set up; this works because the shared cookie container sends the same
        ' session.
        Assert.Equal(file, web.DownloadData(Url & "?Attach=True"))
        Assert.Equal("attachment; filename=error log.txt", web.ResponseHeaders("content-disposition"))
    End Sub

    <Fact>
    Public Sub ExportDownloadsTheReportAlone()
        Dim pc As New Agent
        Dim web As Browser = Browser.LogIn()
        web.Nav(3, pc.LocationID, pc.ClientID, pc.ComputerID)
        Dim form As New List(Of String)
        ' Collects the page's hidden "__" fields with their values so that the post reads to the
        ' page as a postback from its own form.
        For Each m As Match In Regex.Matches(web.Page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form.AddRange({m.Groups(1).Value, m.Groups(2).Value})
        Next
        ' An image button posts its click point as name.x and name.y, so these fields press
        ' ImageButton1.
        form.AddRange({"ImageButton1.x", "1", "ImageButton1.y", "1"})
        ' The export reply is the report path and its selection on two lines, and the file name
        ' comes from the computer's name.
        Assert.Equal(Share & "Status.rpt" & vbCrLf & "{Computers.ComputerID}=" & pc.ComputerID, web.Post(form.ToArray))
        Assert.Equal("attachment; filename=TEST-PC.xls", web.ResponseHeaders("content-disposition"))
    End Sub

    <Fact>
    Public Sub LogOutEndsTheSession()
        Dim web As Browser = Browser.LogIn()
        ' State 99 logs out; after that a tree post must show the login form and no report.
        web.Post("Navigation", "True", "State", 99)
        Assert.Contains("id=LoginForm", web.Page)
        Assert.DoesNotContain("id=NavForm", web.Page)
        web.Nav(3, 1, 1, 1)
        Assert.Contains("id=LoginForm", web.Page)
        Assert.Equal("", web.Report)
    End Sub
End Class
