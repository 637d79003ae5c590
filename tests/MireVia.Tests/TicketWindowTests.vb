Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Tickets, the ticket queue, timers, the time sheet and parts and quotes, behind the licence
''' check, opened from the main window as a technician limited to a client of the test's own.
''' </summary>
Public Class TicketWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Eight hex characters of a new GUID go into every name, subject and email the test writes.
    ''' Rows from other tests or earlier runs in the shared database then never match this test's
    ''' lookups.
    ''' </summary>
    Private ReadOnly strTag As String = Guid.NewGuid.ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Ids of the rows Start inserts. NewTicket and the assertions build their expected values from
    ''' them, for example "4:" &amp; intOther for an assignment.
    ''' </summary>
    Private intClient, intComputer, intUser, intOther As Integer
    Private strUser As String

    ''' <summary>
    ''' xUnit makes one instance per test and disposes it afterwards, so this runs after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The windows' threads that clear the combo boxes' selection wait 100 ms.
        Threading.Thread.Sleep(250)
        ' Lets queued window messages run before the main window and its children are closed.
        Application.DoEvents()
        Behind.CloseMain()
    End Sub

    ''' <summary>
    ''' A client with a computer, a technician limited to it at ticket level 1 (no supervisor, no
    ''' router) and a second technician; set up as the first.
    ''' </summary>
    Private Sub Start()
        ' Each insert uses the id returned by the one before: the location needs the client, and
        ' the computer needs both.
        intClient = Insert("Insert Into clients (Name) Values(@n)", P("@n", "Client " & strTag))
        Dim intLocation As Integer = Insert("Insert Into locations (ClientID,Name) Values(@c,'Office')", P("@c", intClient))
        intComputer = Insert("Insert Into computers (ClientID,LocationID,Name,LastContact) Values(@c,@l,@n,NOW())", P("@c", intClient), P("@l", intLocation), P("@n", "PC-" & strTag))
        strUser = "T" & strTag
        ' ClientID is the client's id followed by a comma, for example "42,", which is what limits
        ' this technician to the client. Permissions is a hundred F characters. The second
        ' technician gets ClientID "0," and is not tied to this client.
        intUser = Insert("Insert Into users (Name,Email,ClientID,Secondary,Permissions,TicketLevel,Last_Date) Values(@n,@e,@c,'',REPEAT('F',100),1,'2000-01-01')", P("@n", strUser), P("@e", strTag & "@tech.example"), P("@c", intClient & ","))
        intOther = Insert("Insert Into users (Name,ClientID,Secondary,Permissions,TicketLevel,Last_Date) Values(@n,'0,','',REPEAT('F',100),1,'2000-01-01')", P("@n", "O" & strTag))
        ' Setup receives the new technician's name, and only after that row exists.
        Behind.SetUp(strUser)
    End Sub

    ''' <summary>A ticket of the test's client and computer at level 1, with its first item.</summary>
    Private Function NewTicket(ByVal Subject As String, ByVal Status As Integer, ByVal Owner As Integer) As Integer
        ' Owner 0 leaves the ticket unassigned. Every ticket is at level 1, the technician's own
        ' level, so level 1 views show it until it is elevated.
        Dim intTicket As Integer = Insert("Insert Into tickets (ClientID,ComputerID,Subject,Status,UserID,Level,RequestorEmail) Values(@c,@pc,@s,@st,@u,1,'jane@client.example')",
                                          P("@c", intClient), P("@pc", intComputer), P("@s", Subject & " " & strTag), P("@st", Status), P("@u", Owner))
        ' This is the DataType 1 first item. Items skips it, so only items added by the windows
        ' appear there.
        Sql("Insert Into ticketdata (TicketID,DataType,Data) Values(@t,1,'First')", P("@t", intTicket))
        Return intTicket
    End Function

    ''' <summary>Clicks a toolbar button as the mouse does.</summary>
    Private Shared Sub Push(ByVal Bar As ToolBar, ByVal Text As String)
        ' First throws when no button has exactly this text, so a renamed button fails the test
        ' here.
        Dim btn As ToolBarButton = Bar.Buttons.Cast(Of ToolBarButton).First(Function(b) b.Text = Text)
        ' ToolBarButton has no PerformClick, so the protected OnButtonClick is invoked by
        ' reflection. It raises ButtonClick with that button, as a mouse click would.
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Bar, {New ToolBarButtonClickEventArgs(btn)})
    End Sub

    Private Shared Sub Raise(ByVal ctl As Control, ByVal Method As String, ByVal args As EventArgs)
        ' The protected method is looked up by name and by the exact runtime type of args. A
        ' MouseEventArgs therefore resolves OnMouseUp(MouseEventArgs), and a KeyEventArgs resolves
        ' OnKeyUp(KeyEventArgs).
        ctl.GetType.GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(ctl, {args})
    End Sub

    ''' <summary>
    ''' Answers Yes to the questions that Action asks (else OK), hands other forms to Reply;
    ''' returns the questions' texts.
    ''' </summary>
    Private Shared Function SayYes(ByVal Action As Action, Optional ByVal Reply As Action(Of Form) = Nothing) As List(Of String)
        Return Answer(Action, Sub(f)
                                  ' Any form that is not a message box goes to Reply. If Action
                                  ' opens such a form and no Reply was passed, the call fails on
                                  ' Nothing.
                                  If f.GetType.Name <> "MessageBoxForm" Then
                                      Reply(f)
                                  Else
                                      ' Ampersands are removed first, so a button captioned "&Yes"
                                      ' counts as Yes. A box without Yes, such as a notice, gets
                                      ' OK.
                                      Behind.Press(f, If(f.Controls.OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Yes"), "Yes", "OK"))
                                  End If
                              End Sub)
    End Function

    Private Function Items(ByVal Ticket As Integer) As String
        ' Yields added items as DataType:UserID in insert order, for example "5:12,4:13" when user
        ' 12 opens the ticket and it is then assigned to user 13. The first item, type 1, is left
        ' out.
        Return CStr(Sql("Select GROUP_CONCAT(CONCAT(DataType,':',UserID) Order By TicketDataID) From ticketdata Where TicketID=@t And DataType<>1", P("@t", Ticket)))
    End Function

    Private Shared Function Listed(ByVal lst As ListView) As Integer()
        ' Sorting the tags makes comparisons ignore list order: rows tagged 9 then 4 give {4, 9}.
        Return lst.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag)).OrderBy(Function(i) i).ToArray
    End Function

    <Fact>
    Public Sub ANewTicketIsSavedWithItsFirstItem()
        Start()
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Tickets")
        ' Windows are found in g_OpenWindows by a key of kind and title, here "Tickets\Tickets".
        ' The new-ticket window is found the same way as "Ticket\New Ticket".
        Push(CType(g_OpenWindows.List("Tickets\Tickets"), frmTickets).ToolBar1, "Create Ticket")
        Dim frm As frmTicket = CType(g_OpenWindows.List("Ticket\New Ticket"), frmTicket)
        ' The window setting saved as Tickets makes ticket windows children of the main window.
        Assert.Same(frmMain, frm.MdiParent)

        ' With no subject or client chosen, Save shows exactly this one message. Nothing is saved,
        ' so the Select below can only find the later save.
        Assert.Equal({"Please Fill in a Requestor and Subject"}, Answer(Sub() Push(frm.ToolBar1, "Save")))
        frm.txtSubject.Text = "New " & strTag
        ' Combo items are a name, ChrW(0) and an id, so the item is found by that whole string.
        ' IndexOf returns -1 if the client is missing.
        frm.cbxClients.SelectedIndex = frm.cbxClients.Items.IndexOf("Client " & strTag & ChrW(0) & intClient)
        ' Choosing the client loads its computers.
        frm.cbxComputer.SelectedIndex = frm.cbxComputer.Items.IndexOf("PC-" & strTag & ChrW(0) & intComputer)
        frm.txtData.Text = "It broke"
        Answer(Sub() Push(frm.ToolBar1, "Save"))

        Dim intTicket As Integer = CInt(Sql("Select TicketID From tickets Where Subject=@s", P("@s", "New " & strTag)))
        ' Expected values: Status 1, UserID 0, the chosen client and computer, level 1, and the
        ' technician's email as requestor. The ticket is saved new and unassigned.
        Assert.Equal(String.Join("|", 1, 0, intClient, intComputer, 1, strTag & "@tech.example"),
                     Sql("Select CONCAT_WS('|',Status,UserID,ClientID,ComputerID,Level,RequestorEmail) From tickets Where TicketID=@t", P("@t", intTicket)))
        ' The typed text becomes the DataType 1 item, stamped with the logged-in technician's id.
        Assert.Equal("1|It broke|" & intUser, Sql("Select CONCAT_WS('|',DataType,Data,UserID) From ticketdata Where TicketID=@t", P("@t", intTicket)))
        ' After saving, the window title begins with the new ticket's number.
        Assert.StartsWith("Ticket #" & intTicket & " - ", frm.Text)
    End Sub

    <Fact>
    Public Sub EachItemTypeIsStoredWithItsTypeAndTimeSlip()
        Start()
        Behind.OpenMain()
        Dim intTicket As Integer = NewTicket("Items", 2, intUser)
        ' Opened directly through the main window instead of the queue, then found under the key
        ' "Ticket\Ticket#" plus its id.
        objFrmMain.OpenWindow_Ticket(intTicket, Nothing)
        Dim frm As frmTicket = CType(g_OpenWindows.List("Ticket\Ticket#" & intTicket), frmTicket)
        ' Each item is made by choosing its kind, typing text and minutes, and saving; any message
        ' shown on saving is answered.
        Dim Add As Action(Of Action, String) = Sub(Compose, Mins)
                                                   Compose()
                                                   frm.txtData.Text = "Item"
                                                   frm.txtMins.Text = Mins
                                                   Answer(Sub() Push(frm.ToolBar1, "Save"))
                                               End Sub
        Add(Sub() Push(frm.ToolBar1, "Respond"), "15")
        Add(Sub() Push(frm.ToolBar1, "Comment"), "0")
        ' MenuItem7 adds a work item. Its 70 minutes are stored below as 1 hour 10 minutes.
        Add(Sub() frm.MenuItem7.PerformClick(), "70")
        ' For Each gives each pass its own mni, so each lambda clicks the item of its own pass.
        For Each mni As MenuItem In {frm.MenuItem9, frm.MenuItem10, frm.MenuItem11, frm.MenuItem12, frm.MenuItem8}
            Add(Sub() mni.PerformClick(), "0")
        Next
        Add(Sub() Push(frm.ToolBar1, "Finish"), "5")

        ' Response, comment, work, equipment taken and returned, parts, quote, appointment, finish.
        Assert.Equal(String.Join(",", {2, 3, 9, 12, 13, 15, 17, 7, 6}.Select(Function(t) t & ":" & intUser)), Items(intTicket))
        ' Only items saved with minutes above zero write a slip. The 15, 70 and 5 minutes give
        ' 0:15, 1:10 and 0:5; the six zero-minute items give none.
        Assert.Equal("0:15,1:10,0:5", Sql("Select GROUP_CONCAT(CONCAT(Hours,':',Mins) Order By TimeSlipID) From timeslips Where TicketID=@t", P("@t", intTicket)))
        ' The appointment item's data ends with the time chosen in cbxAptTime, then a colon and
        ' the typed text.
        Assert.EndsWith(" " & frm.cbxAptTime.Text & ":Item", CStr(Sql("Select Data From ticketdata Where TicketID=@t And DataType=7", P("@t", intTicket))))
        ' Finish leaves the ticket at Status 4, the status the Completed view lists.
        Assert.Equal(4, CInt(Sql("Select Status From tickets Where TicketID=@t", P("@t", intTicket))))
    End Sub

    <Fact>
    Public Sub ATicketIsOpenedAssignedAndStolen()
        Start()
        Behind.OpenMain()
        ' Status 1 with owner 0 is an unassigned new ticket, so the take button reads Assign once
        ' the ticket is opened.
        Dim intTicket As Integer = NewTicket("Take", 1, 0)
        objFrmMain.OpenWindow_Ticket(intTicket, Nothing)
        Dim frm As frmTicket = CType(g_OpenWindows.List("Ticket\Ticket#" & intTicket), frmTicket)

        Push(frm.ToolBar1, "Open")
        Assert.Equal("Assign", frm.tbbTake.Text)
        ' Entries in the users menu use the same name, ChrW(0) and id form as the combo boxes.
        Dim mniOther As MenuItem = frm.cmnuUsers.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "O" & strTag & ChrW(0) & intOther)
        Assert.Equal({"Assign Ticket #" & intTicket & "?"}, SayYes(Sub() mniOther.PerformClick()))
        ' Once assigned to someone else, the button turns back to Take. Pressing it now asks to
        ' steal the ticket.
        Assert.Equal("Take", frm.tbbTake.Text)
        Assert.Equal({"Steal Ticket #" & intTicket & "?"}, SayYes(Sub() Push(frm.ToolBar1, "Take")))

        ' Three items are expected: the open (5) by the technician, the assignment (4) to the
        ' other, and the steal (4) by the technician.
        Assert.Equal("5:" & intUser & ",4:" & intOther & ",4:" & intUser, Items(intTicket))
        ' The steal item's text names the former owner and then the technician who took it.
        Assert.Equal("O" & strTag & " by " & strUser, Sql("Select Data From ticketdata Where TicketID=@t Order By TicketDataID Desc Limit 1", P("@t", intTicket)))
        ' The ticket ends at status 2 and is owned by the technician.
        Assert.Equal("2|" & intUser, Sql("Select CONCAT(Status,'|',UserID) From tickets Where TicketID=@t", P("@t", intTicket)))
    End Sub

    <Fact>
    Public Sub TheQueuesViewsSelectTheirStatuses()
        Start()
        Dim intNew As Integer = NewTicket("New", 1, 0)
        Dim intMine As Integer = NewTicket("Mine", 2, intUser)
        Dim intTheirs As Integer = NewTicket("Theirs", 2, intOther)
        Dim intStalled As Integer = NewTicket("Stalled", 3, intUser)
        Dim intDone As Integer = NewTicket("Done", 4, intUser)
        ' A new ticket of the client without a computer counts; one of another client doesn't.
        Dim intNoPC As Integer = NewTicket("No PC", 1, 0)
        ' With ComputerID 0 the ticket has no computer, yet it still lists under the technician's
        ' client.
        Sql("Update tickets Set ComputerID=0 Where TicketID=@t", P("@t", intNoPC))
        ' Client 1 is not the technician's client, so this ticket is in none of the expected
        ' lists, not even All.
        Insert("Insert Into tickets (ClientID,ComputerID,Subject,Status,Level) Values(1,0,@s,1,1)", P("@s", "Elsewhere " & strTag))
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Tickets")
        Dim frm As frmTickets = CType(g_OpenWindows.List("Tickets\Tickets"), frmTickets)

        ' The queue opens listing only the technician's own status 2 ticket.
        Assert.Equal({intMine}, Listed(frm.lstTickets))
        ' Expected lists per view. New is status 1, Open is status 2 for any owner, Stalled is 3
        ' and Completed is 4. All has every status, and My Tickets has status 2 owned by the
        ' technician.
        Dim Views As New Dictionary(Of String, Integer()) From {{"New Tickets", {intNew, intNoPC}}, {"Open Tickets", {intMine, intTheirs}}, {"Stalled", {intStalled}},
                                                                  {"Completed", {intDone}}, {"All", {intNew, intMine, intTheirs, intStalled, intDone, intNoPC}}, {"My Tickets", {intMine}}}
        For Each kv In Views
            Push(frm.ToolBar1, kv.Key)
            Assert.Equal(kv.Value, Listed(frm.lstTickets))
        Next
        ' The filter by ticket number.
        Push(frm.ToolBar1, "All")
        ' The number filter narrows the All view to the one ticket typed.
        frm.txtTicketNo.Text = intStalled.ToString
        frm.bntFilter.PerformClick()
        Assert.Equal({intStalled}, Listed(frm.lstTickets))
    End Sub

    <Fact>
    Public Sub TheQueueShowsFiftyTicketsAPage()
        Start()
        ' Fifty-one open tickets are one more than a page holds.
        For i As Integer = 1 To 51
            NewTicket("Page " & i, 2, intOther)
        Next
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Tickets")
        Dim frm As frmTickets = CType(g_OpenWindows.List("Tickets\Tickets"), frmTickets)
        Push(frm.ToolBar1, "Open Tickets")
        Assert.Equal(50, frm.lstTickets.Items.Count)
        ' 51 tickets at 50 a page make 2 pages, so the second page holds only the 51st ticket.
        Assert.Equal("2", frm.lblPageCount.Text)
        frm.btnForward.PerformClick()
        Assert.Equal(1, frm.lstTickets.Items.Count)
        Assert.Equal("2", frm.txtCurPage.Text)
    End Sub

    <Fact>
    Public Sub TheQueueTakesElevatesAndStalls()
        Start()
        Dim intNew As Integer = NewTicket("Take", 1, 0)
        Dim intUp As Integer = NewTicket("Elevate", 2, intOther)
        Dim intStall As Integer = NewTicket("Stall", 2, intOther)
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Tickets")
        Dim frm As frmTickets = CType(g_OpenWindows.List("Tickets\Tickets"), frmTickets)
        ' Each action switches the view, selects the ticket's row by its tag, and clicks the queue
        ' menu item with that text.
        Dim Act As Action(Of String, Integer, String) = Sub(View, Ticket, Menu)
                                                            Push(frm.ToolBar1, View)
                                                            frm.lstTickets.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = Ticket).Selected = True
                                                            frm.mnuTickets.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = Menu).PerformClick()
                                                        End Sub
        ' An unassigned ticket is taken without a question.
        Act("New Tickets", intNew, "Take")
        ' Taking writes an item of type 5, like the ticket window's Open, and the ticket becomes
        ' status 2 owned by the technician.
        Assert.Equal("5:" & intUser, Items(intNew))
        Assert.Equal("2|" & intUser, Sql("Select CONCAT(Status,'|',UserID) From tickets Where TicketID=@t", P("@t", intNew)))
        ' Elevating raises the ticket's level into the next technicians' queue.
        Act("Open Tickets", intUp, "Elevate")
        ' Elevating writes a type 10 item and raises the level from 1 to 2. The technician is at
        ' level 1, so the ticket leaves the Open view.
        Assert.Equal("10:" & intUser, Items(intUp))
        Assert.Equal(2, CInt(Sql("Select Level From tickets Where TicketID=@t", P("@t", intUp))))
        Assert.DoesNotContain(intUp, Listed(frm.lstTickets))
        Act("Open Tickets", intStall, "Stall")
        ' Stall sets Status 3, and the Stalled view then lists only this ticket.
        Assert.Equal(3, CInt(Sql("Select Status From tickets Where TicketID=@t", P("@t", intStall))))
        Push(frm.ToolBar1, "Stalled")
        Assert.Equal({intStall}, Listed(frm.lstTickets))
    End Sub

    <Fact>
    Public Sub TheQueueRepliesAssignsAndDeletes()
        Start()
        Dim intReply As Integer = NewTicket("Reply", 2, intUser)
        Dim intA As Integer = NewTicket("Assign A", 1, 0)
        Dim intB As Integer = NewTicket("Assign B", 1, 0)
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Tickets")
        Dim frm As frmTickets = CType(g_OpenWindows.List("Tickets\Tickets"), frmTickets)
        Dim Menu As Func(Of String, MenuItem) = Function(Text) frm.mnuTickets.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = Text)

        ' Reply: the item dialog quotes the first item, sends with its minutes.
        frm.lstTickets.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intReply).Selected = True
        ' The dialog's editor quotes the first item after "->". Sending it writes the reply and a
        ' slip for its minutes.
        Answer(Sub() Menu("Reply").PerformClick(),
               Sub(f)
                   Dim dlg As frmTicketData = CType(f, frmTicketData)
                   Assert.Contains("->First", dlg.Editor.Text)
                   dlg.Editor.Text = "Replied"
                   dlg.txtMins.Text = "25"
                   Push(dlg.tbControl, "Send")
               End Sub)
        ' The reply is stored as a type 2 item by the technician, and its 25 minutes as one slip.
        Assert.Equal("2:" & intUser, Items(intReply))
        Assert.Equal(25, CInt(Sql("Select Mins From timeslips Where TicketID=@t", P("@t", intReply))))
        ' A ticket with time on it is not deleted.
        frm.lstTickets.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intReply).Selected = True
        ' The ticket now has a slip, so Delete answers with this message and the ticket remains.
        Assert.Equal({"Delete all Projects, Timers and TimeSlips that are associated with this Ticket first."}, SayYes(Sub() Menu("Delete").PerformClick()))
        Assert.Equal(1L, CLng(Sql("Select Count(*) From tickets Where TicketID=@t", P("@t", intReply))))

        ' The bulk dialog on the new tickets: assigned to the other technician, then deleted.
        Dim Bulk As Action(Of Action(Of frmTicketDialog)) = Sub(Act)
                                                                Push(frm.ToolBar1, "New Tickets")
                                                                For Each lvi As ListViewItem In frm.lstTickets.Items
                                                                    lvi.Selected = True
                                                                Next
                                                                SayYes(Sub() Menu("Assign").PerformClick(), Sub(dlg) Act(CType(dlg, frmTicketDialog)))
                                                            End Sub
        Bulk(Sub(dlg)
                 ' A second "Leave as is" would set every ticket's computer to none.
                 Assert.Single(dlg.cbxComputers.Items.Cast(Of Object).Where(Function(i) CStr(i) = "Leave as is"))
                 dlg.cbxUsers.SelectedIndex = dlg.cbxUsers.Items.IndexOf("O" & strTag & ChrW(0) & intOther)
                 dlg.btnUpdate.PerformClick()
             End Sub)
        ' A bulk assignment writes a type 4 item with the chosen technician and sets status 2
        ' owned by them.
        Assert.Equal("4:" & intOther, Items(intA))
        Assert.Equal("2|" & intOther, Sql("Select CONCAT(Status,'|',UserID) From tickets Where TicketID=@t", P("@t", intB)))
        ' Two further new tickets are made for the bulk delete, since the first two now have
        ' status 2 and are out of the New view.
        Dim intC As Integer = NewTicket("Delete C", 1, 0)
        Dim intD As Integer = NewTicket("Delete D", 1, 0)
        ' Its question comes once this reply has returned.
        Bulk(Sub(dlg) dlg.BeginInvoke(New Action(AddressOf dlg.btnDelete.PerformClick)))
        ' Deleting removes the tickets and every ticketdata row of theirs.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From tickets Where TicketID In (@c,@d)", P("@c", intC), P("@d", intD))))
        Assert.Equal(0L, CLng(Sql("Select Count(*) From ticketdata Where TicketID In (@c,@d)", P("@c", intC), P("@d", intD))))
    End Sub

    <Fact>
    Public Sub ATimerFinishingItsTicketWritesTheSlipAndCompletesIt()
        Start()
        Dim intTicket As Integer = NewTicket("Timer", 2, intUser)
        ' A stopped timer that began two days ago with 12 minutes on it; those minutes become the
        ' slip when it is finished.
        Dim intTimer As Integer = Insert("Insert Into timers (UserID,TicketID,StartTime,Running,TimerStart,Minutes,Notes) Values(@u,@t,NOW(),0,DATE_ADD(NOW(),INTERVAL -2 DAY),12,'')", P("@u", intUser), P("@t", intTicket))
        Dim frm As frmMain = Behind.OpenMain()
        ' A timer started more than a day ago has to be finished before a new one.
        Assert.Equal({"You must complete your timeslips from yesterday before starting new ones"}, Answer(Sub() frm.mniTimers.MenuItems(0).PerformClick()))

        ' The timer's menu entry is the ticket subject, ChrW(0) and the timer id.
        Dim mniTimer As MenuItem = frm.mniTimers.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "Timer " & strTag & ChrW(0) & intTimer)
        Answer(Sub() mniTimer.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text.StartsWith("Finish")).PerformClick(),
               Sub(f)
                   Dim dlg As frmTimerDialog = CType(f, frmTimerDialog)
                   dlg.txtNotes.Text = "Timed"
                   ' With Finish ticket checked, saving writes a type 6 item holding the notes and
                   ' a 12 minute slip. It also sets the ticket to status 4 and removes the timer
                   ' row.
                   dlg.chkFinishTicket.Checked = True
                   dlg.btnSave.PerformClick()
               End Sub)

        Assert.Equal("6|Timed", Sql("Select CONCAT(DataType,'|',Data) From ticketdata Where TicketID=@t Order By TicketDataID Desc Limit 1", P("@t", intTicket)))
        Assert.Equal(12, CInt(Sql("Select Mins From timeslips Where TicketID=@t", P("@t", intTicket))))
        Assert.Equal(4, CInt(Sql("Select Status From tickets Where TicketID=@t", P("@t", intTicket))))
        Assert.Null(Sql("Select TimerID From timers Where TimerID=@id", P("@id", intTimer)))
    End Sub

    <Fact>
    Public Sub TheTimeSheetListsThePeriodMarksBilledAndKeepsSlips()
        Start()
        Dim intTicket As Integer = NewTicket("Sheet", 2, intUser)
        ' Every slip is 2 hours 30 minutes; Moment is SQL text placed straight into the statement
        ' as the date.
        Dim Slip As Func(Of String, Integer, Integer) = Function(Moment, Billed) Insert("Insert Into timeslips (UserID,TicketID,ClientID,Hours,Mins,Date,Description,Billed) Values(@u,@t,@c,2,30," & Moment & ",'Slip',@b)",
                                                                                    P("@u", intUser), P("@t", intTicket), P("@c", intClient), P("@b", Billed))
        Dim intWeek As Integer = Slip("NOW()", 0)
        Dim intOld As Integer = Slip("DATE_ADD(NOW(),INTERVAL -40 DAY)", 0)
        Dim intBilled As Integer = Slip("NOW()", 1)
        Dim frmMain As frmMain = Behind.OpenMain()
        Push(frmMain.barTools, "Time Sheet")
        Dim frm As frmTimeSheet = CType(g_OpenWindows.List("TimeSheet\" & strUser & " TimeSheet"), frmTimeSheet)

        ' By default the sheet lists only recent unbilled slips: the one dated now, not the
        ' 40-day-old one and not the billed one.
        Assert.Equal({intWeek}, Listed(frm.lstTimeSheet))
        Assert.Equal({"2", "30"}, {frm.lstTimeSheet.Items(0).SubItems(2).Text, frm.lstTimeSheet.Items(0).SubItems(3).Text})
        ' All adds the old unbilled slip, while Billed shows only the billed one.
        Push(frm.ToolBar1, "All")
        Assert.Equal({intWeek, intOld}, Listed(frm.lstTimeSheet))
        Push(frm.ToolBar1, "Billed")
        Assert.Equal({intBilled}, Listed(frm.lstTimeSheet))
        Push(frm.ToolBar1, "Billed")

        ' A new slip needs notes; saved, it goes on the ticket as a work item.
        frm.cbxClients.SelectedIndex = frm.cbxClients.Items.IndexOf("Sheet " & strTag & ChrW(0) & intTicket)
        frm.txtHours.Text = "1"
        frm.txtMins.Text = "15"
        ' Saving with hours and minutes but no notes is refused with this one message.
        Assert.Equal({"Notes can not be empty"}, Answer(Sub() Push(frm.ToolBar1, "Save")))
        frm.txtDesc.Text = "Sheet work"
        Answer(Sub() Push(frm.ToolBar1, "Save"))
        Dim intNew As Integer = CInt(Sql("Select TimeSlipID From timeslips Where TicketID=@t And Description='Sheet work'", P("@t", intTicket)))
        Assert.Equal("1:15", Sql("Select CONCAT(Hours,':',Mins) From timeslips Where TimeSlipID=@id", P("@id", intNew)))
        ' Saving a slip against a ticket also adds a work item (type 9) to that ticket.
        Assert.Equal("9:" & intUser, Items(intTicket))

        ' Edited: opened with a double click, its minutes changed, its date kept.
        Dim dtmDate As Date = CDate(Sql("Select Date From timeslips Where TimeSlipID=@id", P("@id", intNew)))
        frm.lstTimeSheet.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intNew).Selected = True
        ' OnDoubleClick is protected, so it is raised by reflection; it loads the selected slip
        ' into the fields.
        Raise(frm.lstTimeSheet, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Sheet work", frm.txtDesc.Text)
        frm.txtMins.Text = "45"
        Answer(Sub() Push(frm.ToolBar1, "Save"))
        Assert.Equal("1:45", Sql("Select CONCAT(Hours,':',Mins) From timeslips Where TimeSlipID=@id", P("@id", intNew)))
        ' Saving the edit changes only the minutes; the date read before the edit is kept.
        Assert.Equal(dtmDate, CDate(Sql("Select Date From timeslips Where TimeSlipID=@id", P("@id", intNew))))

        ' A slip without a ticket opens whole, not over the one shown before.
        Dim intLoose As Integer = Insert("Insert Into timeslips (UserID,TicketID,ClientID,Hours,Mins,Date,Description) Values(@u,0,@c,0,5,NOW(),'Loose slip')", P("@u", intUser), P("@c", intClient))
        Push(frm.ToolBar1, "Refresh")
        frm.lstTimeSheet.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intLoose).Selected = True
        Raise(frm.lstTimeSheet, "OnDoubleClick", EventArgs.Empty)
        ' A slip with ticket 0 shows the "Select Ticket" entry, whose id is 0, and its own text
        ' and minutes rather than the previous slip's.
        Assert.Equal({"Loose slip", "5", "Select Ticket" & Chr(0) & "0"}, {frm.txtDesc.Text, frm.txtMins.Text, frm.cbxClients.Text})

        frm.lstTimeSheet.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intNew).Selected = True
        ' MenuItem1 deletes the selected slip once its question is answered Yes.
        SayYes(Sub() frm.MenuItem1.PerformClick())
        Assert.Equal(0L, CLng(Sql("Select Count(*) From timeslips Where TimeSlipID=@id", P("@id", intNew))))
    End Sub

    <Fact>
    Public Sub PartsAndQuotesChangeStatusAndAddTheirItems()
        Start()
        Dim intTicket As Integer = NewTicket("Parts", 2, intUser)
        ' The part (type 15) and quote (type 17) items are inserted directly. Their ticketdata ids
        ' are the tags on the list rows and the keys in orderparts and quotes.
        Dim intPart As Integer = Insert("Insert Into ticketdata (TicketID,DataType,Data,UserID) Values(@t,15,@d,@u)", P("@t", intTicket), P("@d", "Cable " & strTag), P("@u", intUser))
        Dim intQuote As Integer = Insert("Insert Into ticketdata (TicketID,DataType,Data,UserID) Values(@t,17,@d,@u)", P("@t", intTicket), P("@d", "Screen " & strTag), P("@u", intUser))
        Dim frmMain As frmMain = Behind.OpenMain()
        frmMain.MenuItem52.PerformClick()
        Dim frmParts As frmQuoteParts = CType(g_OpenWindows.List("Parts\Parts"), frmQuoteParts)
        frmMain.MenuItem51.PerformClick()
        Dim frmQuotes As frmQuoteParts = CType(g_OpenWindows.List("Quotes\Quotes"), frmQuoteParts)
        Assert.Equal("Parts On Order", frmParts.Text)
        Assert.Contains(intPart, Listed(frmParts.lstPartQuotes))
        Assert.DoesNotContain(intQuote, Listed(frmParts.lstPartQuotes))
        Assert.Contains(intQuote, Listed(frmQuotes.lstPartQuotes))

        ' The order number is edited in place: a click in its column, the value, Enter.
        Dim lvi As ListViewItem = frmParts.lstPartQuotes.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intPart)
        lvi.Selected = True
        ' The click point lies 2 pixels inside the fourth column, after the summed widths of the
        ' first three, and 2 pixels below the top of the row.
        Dim intX As Integer = frmParts.lstPartQuotes.Columns.Cast(Of ColumnHeader).Take(3).Sum(Function(c) c.Width) + 2
        Raise(frmParts.lstPartQuotes, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, intX, lvi.Bounds.Y + 2, 0))
        Assert.True(frmParts.txtEditField.Visible)
        frmParts.txtEditField.Text = "PO-" & strTag
        ' Enter saves the typed order number, and the part's status becomes 1.
        Raise(frmParts.txtEditField, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("PO-" & strTag & "|1", Sql("Select CONCAT(OrderNo,'|',Status) From orderparts Where OrderPartID=@id", P("@id", intPart)))

        frmParts.lstPartQuotes.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intPart).Selected = True
        ' MenuItem1 and then MenuItem2 move the part to status 2 and then 3; at 3 it leaves the
        ' Parts On Order list.
        frmParts.MenuItem1.PerformClick()
        Assert.Equal(2, CInt(Sql("Select Status From orderparts Where OrderPartID=@id", P("@id", intPart))))
        frmParts.lstPartQuotes.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intPart).Selected = True
        frmParts.MenuItem2.PerformClick()
        Assert.Equal(3, CInt(Sql("Select Status From orderparts Where OrderPartID=@id", P("@id", intPart))))
        Assert.DoesNotContain(intPart, Listed(frmParts.lstPartQuotes))
        frmQuotes.lstPartQuotes.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intQuote).Selected = True
        ' MenuItem4 sets the quote to status 3.
        frmQuotes.MenuItem4.PerformClick()
        Assert.Equal(3, CInt(Sql("Select Status From quotes Where QuoteID=@id", P("@id", intQuote))))
        ' Arrived and approved items copy the request's text.
        Assert.Equal("16|Cable " & strTag & ",19|Screen " & strTag,
                     Sql("Select GROUP_CONCAT(CONCAT(DataType,'|',Data) Order By TicketDataID) From ticketdata Where TicketID=@t And DataType In (16,19)", P("@t", intTicket)))
    End Sub

End Class
