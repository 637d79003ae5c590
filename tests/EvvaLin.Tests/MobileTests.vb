Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The technicians' mobile pages, each job as a browser goes through the served site. Every test
''' has a client of its own (with a location, a computer and an open ticket of Admin's with a timer).
''' </summary>
Public Class MobileTests
    ''' <summary>
    ''' The tag is "M" plus the first eight hex digits of a new GUID, so the rows each test writes,
    ''' and the names it searches the pages for, belong to that test alone; xUnit builds a new
    ''' instance for every test, so every test gets a tag of its own.
    ''' </summary>
    Private ReadOnly Tag As String = "M" & Guid.NewGuid.ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Set once in the constructor and only read afterwards; the tests compare page text and
    ''' database rows against these IDs.
    ''' </summary>
    Private ReadOnly ClientID, LocationID, ComputerID, TicketID, TimerID As Integer

    ''' <summary>
    ''' The inserts run in this order because each one needs an ID from an earlier one: location and
    ''' computer need the client, the ticket needs the client, and the timer needs the ticket.
    ''' </summary>
    Public Sub New()
        ClientID = Agent.Insert("Insert Into clients (Name,Company) Values(@0,@1)", Tag & " client", Tag & " Ltd")
        LocationID = Agent.Insert("Insert Into locations (ClientID,Name,City) Values(@0,@1,'Springfield')", ClientID, Tag & " office")
        ComputerID = Agent.Insert("Insert Into computers (ClientID,LocationID,Name,LastContact) Values(@0,@1,@2,NOW())", ClientID, LocationID, Tag & "-PC")
        ' The ticket belongs to user 1, the seeded Admin, with status 2; the menu lists the tests
        ' search by the tag depend on these values.
        TicketID = Agent.Insert("Insert Into tickets (ClientID,UserID,Status,Subject) Values(@0,1,2,@1)", ClientID, Tag & " ticket")
        ' The timer is stopped (Running 0) and holds 10 minutes; the timer tests build on that
        ' value, as 10 + 30 = 40 after a run and value="10" in the timer form.
        TimerID = Agent.Insert("Insert Into timers (UserID,TicketID,StartTime,Running,TimerStart,Minutes) Values(1,@0,NOW(),0,NOW(),10)", TicketID)
    End Sub

    ''' <summary>
    ''' Asserting the landing page here makes a failed login fail at once, with a clear message,
    ''' instead of a later lookup failing on the wrong page.
    ''' </summary>
    Private Function AdminAtMenu() As MobileBrowser
        Dim browser As MobileBrowser = MobileBrowser.LogIn("Admin", "admin")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        Return browser
    End Function

    Private Function AdminAtClient() As MobileBrowser
        Dim browser As MobileBrowser = AdminAtMenu()
        ' Index looks up the value of the lstClients option whose text holds the tag, and the post
        ' sends that value with the View button, as the form would.
        browser.Post("lstClients", browser.Index("lstClients", Tag), "btnClient", "View")
        Assert.EndsWith("/Mobile/client.aspx", browser.Url)
        Return browser
    End Function

    <Fact>
    Public Sub WrongPasswordStaysOnTheLoginPage()
        Dim browser As MobileBrowser = MobileBrowser.LogIn("Admin", "wrong")
        Assert.EndsWith("/Mobile/Default.aspx", browser.Url)
        Assert.Contains("name=""txtPass""", browser.Html)
    End Sub

    <Fact>
    Public Sub LogInOpensTheMenuAndItsSavedCookiesLogInAgain()
        Dim browser As MobileBrowser = AdminAtMenu()
        Assert.Contains("EvvaLin Mobile - Admin", browser.Html)
        ' A fresh browser gets only the Username and Password cookies, so no session cookie comes
        ' along and reaching the menu proves the saved cookies alone log in again.
        Dim saved As New MobileBrowser
        For Each cookie As Cookie In browser.Cookies.GetCookies(New Uri(MobileBrowser.Site))
            If cookie.Name = "Username" Or cookie.Name = "Password" Then saved.Cookies.Add(cookie)
        Next
        saved.Get("Default.aspx")
        Assert.EndsWith("/Mobile/main.aspx", saved.Url)
    End Sub

    <Fact>
    Public Sub MainMenuListsTheTechniciansTicketsAndTimersAndOnlyTheirClients()
        ' The technician's client list is this client's ID followed by a comma, so only this
        ' client should be offered.
        Dim userID As Integer = Agent.NewTechnician(Tag, ClientID & ",")
        Dim ownTicket As Integer = Agent.Insert("Insert Into tickets (ClientID,UserID,Status,Subject) Values(@0,@1,2,@2)", ClientID, userID, Tag & " own")
        Agent.Insert("Insert Into timers (UserID,TicketID,StartTime,Running,Minutes) Values(@0,@1,NOW(),0,0)", userID, ownTicket)
        Dim browser As MobileBrowser = MobileBrowser.LogIn(Tag, "pw")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        ' The tagged client must be option "0", the first entry, and the next assertion requires
        ' it to be the only option in the select.
        Assert.Equal("0", browser.Index("lstClients", Tag))
        ' The regex takes the whole lstClients select, non-greedy and across lines, and then
        ' counts its option tags.
        Assert.Single(Regex.Matches(Regex.Match(browser.Html, "<select name=""lstClients"".*?</select>", RegexOptions.Singleline).Value, "<option"))
        ' Index is called only for its own check here; the technician's own ticket must appear in
        ' each of the five lists.
        For Each list As String In {"lstTickets", "lstFTickets", "lstNewTimers", "lstTimers", "lstStartTimers"}
            browser.Index(list, Tag & " own")
        Next
        Assert.Contains("newtickets.aspx", browser.Html)
        Assert.DoesNotContain("msgs.aspx", browser.Html)
        ' Each load gives its connection back to the pool, so more loads open no more.
        For n As Integer = 1 To 3
            browser.Get("main.aspx")
        Next
        ' Only PROCESSLIST rows for the user named by the tag are counted, and zero or one is
        ' allowed after the three extra loads.
        Assert.InRange(CInt(Agent.Scalar("Select Count(*) From information_schema.PROCESSLIST Where User=@0", Tag)), 0, 1)
    End Sub

    <Fact>
    Public Sub ClientShowsItsDetailsLocationsPasswordsAndDocuments()
        Agent.Insert("Insert Into passwords (ClientID,Title) Values(@0,'Router')", ClientID)
        Agent.Insert("Insert Into documents (ClientID,FileName) Values(@0,'plan.txt')", ClientID)
        Dim browser As MobileBrowser = AdminAtClient()
        Assert.Contains(Tag & " Ltd", browser.Html)
        ' The closing quote is part of the expected text, so a link to a location whose ID only
        ' starts with this one does not match.
        Assert.Contains("Location.aspx?LocationID=" & LocationID & """", browser.Html)
        browser.Index("lstPasswords", "Router")
        browser.Index("lstDocs", "plan.txt")
    End Sub

    <Fact>
    Public Sub LocationListsItsComputers()
        Dim browser As MobileBrowser = AdminAtClient()
        browser.Follow(Tag & " office")
        Assert.Contains("EvvaLin Mobile - " & Tag & " office", browser.Html)
        browser.Follow(Tag & "-PC")
        Assert.EndsWith("/Mobile/Computer.aspx?ComputerID=" & ComputerID, browser.Url)
    End Sub

    <Fact>
    Public Sub ComputerShowsItselfAndSavesItsAssetTag()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Get("Computer.aspx?ComputerID=" & ComputerID)
        Assert.Contains("EvvaLin Mobile - " & Tag & "-PC", browser.Html)
        browser.Post("txtAssetTag", "A-" & Tag, "txtComment", "Bob's desk", "btnSave", "Save")
        Assert.EndsWith("/Mobile/Computer.aspx", browser.Url)
        Assert.Contains("value=""A-" & Tag & """", browser.Html)
        ' CONCAT joins the two saved columns with a bar, so a single scalar checks both the asset
        ' tag and the comment.
        Assert.Equal("A-" & Tag & "|Bob's desk", Agent.Scalar("Select CONCAT(AssetTag,'|',Comment) From computers Where ComputerID=@0", ComputerID))
    End Sub

    <Fact>
    Public Sub DocumentDownloadsAsAnAttachment()
        ' The bytes include 0, 255 and a line feed, so the download must carry the raw bytes for
        ' the array comparison at the end to hold.
        Dim data() As Byte = {0, 200, 65, 10, 255}
        Agent.Insert("Insert Into documents (ClientID,FileName,Data) Values(@0,'scan.bin',@1)", ClientID, data)
        Dim browser As MobileBrowser = AdminAtClient()
        browser.Post("lstDocs", browser.Index("lstDocs", "scan.bin"), "Command1", "Open")
        Assert.EndsWith("/Mobile/Docs.aspx", browser.Url)
        ' The header name is written in lower case; the header lookup matches it in any case.
        Assert.Equal("attachment; filename=scan.bin", browser.Headers("content-disposition"))
        Assert.Equal(data, browser.Data)
    End Sub

    <Fact>
    Public Sub PasswordShowsTheStoredPassword()
        ' The password is stored encrypted with a key made from a space and ClientID + 1, so for
        ' client 41 it is SHA(' 42'); the page shows the plain text only if it decrypts with that
        ' same key.
        Agent.Insert("Insert Into passwords (ClientID,Title,UserName,Password) Values(@0,'Router','root',AES_ENCRYPT(@1,SHA(CONCAT(' ',@0+1))))", ClientID, "pw-" & Tag)
        Dim browser As MobileBrowser = AdminAtClient()
        browser.Post("lstPasswords", browser.Index("lstPasswords", "Router"), "Command2", "View")
        Assert.EndsWith("/Mobile/password.aspx", browser.Url)
        Assert.Contains("Pass: pw-" & Tag, browser.Html)
    End Sub

    <Fact>
    Public Sub TicketShowsItsItems()
        ' The text before the "<-Message Headers->" marker is what the test expects the item page
        ' to show, while the marker and the header text after it are not part of the asserted
        ' paragraph.
        Agent.Insert("Insert Into ticketdata (TicketID,DataType,Data,UserID) Values(@0,1,@1,0)", TicketID, "Paper jam " & Tag & "<-Message Headers->From: x")
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("lstTickets", browser.Index("lstTickets", Tag), "btnTicket", "View")
        Assert.Contains("EvvaLin Mobile - Ticket #" & TicketID, browser.Html)
        browser.Follow("Paper jam")
        Assert.Contains("Original", browser.Html)
        ' The angle brackets on both sides make the displayed text end exactly after the tag, so
        ' nothing from the header part may follow it in the same element.
        Assert.Contains(">Paper jam " & Tag & "<", browser.Html)
    End Sub

    <Fact>
    Public Sub AddedTicketItemGoesToTheTicket()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Get("ticket.aspx?TicketID=" & TicketID)
        browser.Post("Command1", "Add Item")
        Assert.EndsWith("/Mobile/ticketdata.aspx", browser.Url)
        ' The minutes field is posted empty; the item must still be saved, as a Comment with
        ' DataType 3.
        browser.Post("lstType", browser.Index("lstType", "Comment"), "txtNewData", "Called back " & Tag, "txtMins", "", "btnAdd", "Add")
        Assert.EndsWith("/Mobile/ticket.aspx", browser.Url)
        Assert.Contains("Called back " & Tag, browser.Html)
        Assert.Equal("3", Agent.Scalar("Select DataType From ticketdata Where TicketID=@0 And UserID=1 And Data=@1", TicketID, "Called back " & Tag))
    End Sub

    <Fact>
    Public Sub FinishFromTheMenuAddsTheFinishItemAndCompletesTheTicket()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("lstFTickets", browser.Index("lstFTickets", Tag), "btnFTicket", "Go")
        browser.Post("Command1", "Add Item")
        Assert.Contains("Finish Ticket", browser.Html)
        ' The Finished type is chosen from the same item form that the Go button led to; the
        ' "Finish Ticket" text checked above shows that the form came from the finish list.
        browser.Post("lstType", browser.Index("lstType", "Finished"), "txtNewData", "Fixed " & Tag, "txtMins", "0", "btnAdd", "Add")
        ' CONCAT_WS over the join checks the item's DataType and the ticket's Status in one query;
        ' the expected values are 6 and 4.
        Assert.Equal("6|4", Agent.Scalar("Select CONCAT_WS('|',DataType,Status) From ticketdata Join tickets Using (TicketID) Where TicketID=@0 And Data=@1", TicketID, "Fixed " & Tag))
    End Sub

    <Fact>
    Public Sub AtAClientThenInOfficeIsSaved()
        Dim browser As MobileBrowser = AdminAtMenu()
        ' Choosing the tagged client saves its ClientID for user 1, and choosing "In Office"
        ' afterwards saves 0.
        browser.Post("lstAtClients", browser.Index("lstAtClients", Tag), "btnAtClient", "Set")
        Assert.Equal(CStr(ClientID), Agent.Scalar("Select ClientID From users_extend Where UserID=1"))
        browser.Post("lstAtClients", browser.Index("lstAtClients", "In Office"), "btnAtClient", "Set")
        Assert.Equal("0", Agent.Scalar("Select ClientID From users_extend Where UserID=1"))
    End Sub

    <Fact>
    Public Sub TimerStartsAndStopsAddingTheMinutesRun()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("lstStartTimers", browser.Index("lstStartTimers", Tag), "btnStartTimer", "Start")
        Assert.Equal("1", Agent.Scalar("Select Running From timers Where TimerID=@0", TimerID))
        ' Moving TimerStart 30 minutes into the past stands in for a half-hour run, so stopping
        ' must add 30 to the 10 stored minutes, giving 40.
        Agent.Insert("Update timers Set TimerStart=NOW()-INTERVAL 30 MINUTE Where TimerID=@0", TimerID)
        browser.Post("lstStopTimers", browser.Index("lstStopTimers", Tag), "btnStopTimer", "Stop")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        Assert.Equal("0 40", Agent.Scalar("Select CONCAT(Running,' ',Minutes) From timers Where TimerID=@0", TimerID))
    End Sub

    <Fact>
    Public Sub TimerSavesThenFinishesIntoATimeSlipAndATicketItem()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("lstTimers", browser.Index("lstTimers", Tag), "btnTimers", "View")
        Assert.Contains("value=""10""", browser.Html)
        ' The form posts 25 minutes and notes; Save must overwrite the stored 10 minutes.
        browser.Post("txtMins", "25", "tvNotes", "Saved " & Tag, "btnSave", "Save")
        Assert.Equal("25 Saved " & Tag, Agent.Scalar("Select CONCAT(Minutes,' ',Notes) From timers Where TimerID=@0", TimerID))
        browser.Post("lstTimers", browser.Index("lstTimers", Tag), "btnTimers", "View")
        ' Finishing with 70 minutes must delete the timer and write a time slip of 1 hour 10
        ' minutes (70 = 60 + 10), plus a ticket item of DataType 9 holding the notes.
        browser.Post("txtMins", "70", "tvNotes", "Done " & Tag, "btnFinish", "Finish")
        Assert.Equal("0", Agent.Scalar("Select Count(*) From timers Where TimerID=@0", TimerID))
        Assert.Equal("1 10 Done " & Tag, Agent.Scalar("Select CONCAT(Hours,' ',Mins,' ',Description) From timeslips Where TicketID=@0", TicketID))
        Assert.Equal("9", Agent.Scalar("Select DataType From ticketdata Where TicketID=@0 And Data=@1", TicketID, "Done " & Tag))
    End Sub

    <Fact>
    Public Sub NewTimerIsAddedForTheTicket()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("lstNewTimers", browser.Index("lstNewTimers", Tag), "btnTimeslip", "New")
        Assert.Contains(Tag & " ticket", browser.Html)
        browser.Post("txtMins", "5", "tvNotes", "New " & Tag, "btnAdd", "Add")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        ' The new timer must hold the 5 posted minutes and must not be running.
        Assert.Equal("5 0", Agent.Scalar("Select CONCAT(Minutes,' ',Running) From timers Where TicketID=@0 And Notes=@1", TicketID, "New " & Tag))
    End Sub

    <Fact>
    Public Sub MessagesAreListedReadAnsweredAndCleared()
        Dim userID As Integer = Agent.NewTechnician(Tag, "0,")
        ' Each message is written as "|", then the user ID, "~", the date and "~", then the text,
        ' so two messages are stored here back to back.
        Agent.Insert("Update users_extend Set Messages=@0 Where UserID=@1", "|" & userID & "~1/1/2026~first " & Tag & "|" & userID & "~1/2/2026~second " & Tag, userID)
        Dim browser As MobileBrowser = MobileBrowser.LogIn(Tag, "pw")
        browser.Follow("Messages")
        browser.Follow("second")
        Assert.Contains(">second " & Tag & "<", browser.Html)
        Assert.Contains(">1/2/2026<", browser.Html)
        browser.Follow("Reply")
        browser.Post("txtNewMSG", "Thanks " & Tag, "btnSend", "Send")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        ' A reply must land at the end of the Messages field, so the stored text ends with "~" and
        ' the reply.
        Assert.EndsWith("~Thanks " & Tag, Agent.Scalar("Select Messages From users_extend Where UserID=@0", userID))
        browser.Get("msgs.aspx")
        browser.Post("Command1", "Clear")
        Assert.EndsWith("/Mobile/main.aspx", browser.Url)
        ' Clear must leave Messages as the empty string.
        Assert.Equal("", Agent.Scalar("Select Messages From users_extend Where UserID=@0", userID))
    End Sub

    <Fact>
    Public Sub NewTicketsAreListedAndOpen()
        ' The ticket has no UserID and status 1, which is how it is expected to show up under "New
        ' Tickets".
        Dim newTicket As Integer = Agent.Insert("Insert Into tickets (ClientID,Status,Subject) Values(@0,1,@1)", ClientID, Tag & " new")
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Follow("New Tickets")
        browser.Follow(Tag & " new")
        Assert.Contains("EvvaLin Mobile - Ticket #" & newTicket, browser.Html)
    End Sub

    <Fact>
    Public Sub LogOutEndsTheSessionAndTheSavedLogin()
        Dim browser As MobileBrowser = AdminAtMenu()
        browser.Post("Command1", "Log out")
        Assert.EndsWith("/Mobile/Default.aspx", browser.Url)
        Dim saved As Cookie = browser.Cookies.GetCookies(New Uri(MobileBrowser.Site))("Username")
        ' Log out either removes the Username cookie or empties it; both pass.
        Assert.True(saved Is Nothing OrElse saved.Value = "")
        ' The main page must send a logged-out browser back to the login page.
        browser.Get("main.aspx")
        Assert.EndsWith("/Mobile/Default.aspx", browser.Url)
    End Sub
End Class
