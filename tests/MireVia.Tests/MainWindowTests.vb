Imports System.Reflection
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

''' <summary>
''' The main window behind the licence check, with rows each test makes for itself.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Eight hex characters from a new GUID are added to every name a test inserts. Rows of one
    ''' test are then found by name and don't clash with rows left by other tests or earlier runs.
    ''' xUnit makes a new instance for each test, so each test gets its own tag.
    ''' </summary>
    Private ReadOnly strTag As String = Guid.NewGuid.ToString("N").Substring(0, 8)

    ''' <summary>
    ''' xUnit calls this after each test, passed or failed, so the main window given out by
    ''' Behind.OpenMain goes back to Behind.CloseMain before the next test sets up.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Behind.CloseMain()
    End Sub

    ''' <summary>
    ''' Insert returns the ID of the new row, which callers pass on as the ClientID of locations and
    ''' computers.
    ''' </summary>
    Private Function NewClient(ByVal Name As String) As Integer
        Return Insert("Insert Into clients (Name) Values(@n)", New MySqlParameter("@n", Name))
    End Function

    Private Function NewLocation(ByVal ClientID As Integer, ByVal Name As String) As Integer
        Return Insert("Insert Into locations (ClientID,Name) Values(@c,@n)", New MySqlParameter("@c", ClientID), New MySqlParameter("@n", Name))
    End Function

    Private Function NewComputer(ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal Name As String) As Integer
        Return Insert("Insert Into computers (ClientID,LocationID,Name,LastContact) Values(@c,@l,@n,NOW())", New MySqlParameter("@c", ClientID), New MySqlParameter("@l", LocationID), New MySqlParameter("@n", Name))
    End Function

    ''' <summary>A technician with every permission, limited to Clients ("0," is all).</summary>
    Private Function NewUser(ByVal Clients As String) As String
        ' The name rests on strTag alone, so one test instance has one such user; the returned
        ' name is what Behind.SetUp receives and what SQL lookups match on.
        Dim strName As String = "T" & strTag
        Insert("Insert Into users (Name,ClientID,Secondary,Permissions,Last_Date) Values(@n,@c,'',REPEAT('F',100),'2000-01-01')", New MySqlParameter("@n", strName), New MySqlParameter("@c", Clients))
        Return strName
    End Function

    ''' <summary>
    ''' Top-level node 5 is Clients, as the first test's last assertion checks. FirstOrDefault gives
    ''' Nothing when no client node has the text, which lets a test assert that a client is hidden.
    ''' </summary>
    Private Function ClientNode(ByVal frm As frmMain, ByVal Name As String) As TreeNode
        Return frm.treeMain.Nodes(5).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = Name)
    End Function

    ''' <summary>
    ''' The OnXxx methods of Control are Protected, so reflection calls them to run the tree's own
    ''' handlers as if the event had come from Windows. Method must name a non-public instance
    ''' method of Control taking one argument, or GetMethod returns Nothing and Invoke fails.
    ''' </summary>
    Private Shared Sub Raise(ByVal tree As TreeView, ByVal Method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, {args})
    End Sub

    <Fact>
    Public Sub TheTreeShowsOnlyTheClientsOfALimitedTechnician()
        Dim intMine As Integer = NewClient("Mine " & strTag)
        NewComputer(intMine, NewLocation(intMine, "Office"), "PC-" & strTag)
        Dim intOther As Integer = NewClient("Other " & strTag)
        NewComputer(intOther, NewLocation(intOther, "Office"), "PC2-" & strTag)
        ' Whole IDs count: Other's ID is part of the (unknown) second ID of the list.
        Behind.SetUp(NewUser(intMine & "," & intOther & "0000,"))
        Dim frm As frmMain = Behind.OpenMain()

        ' With intMine = 7 and intOther = 8, the user's list is "7,80000,". Here 8 occurs inside
        ' 80000 but not as an entry of its own, so the Other client must stay out of the tree.
        Dim nodeMine As TreeNode = ClientNode(frm, "Mine " & strTag)
        Assert.NotNull(nodeMine)
        ' The computer is the second child of the client's only location node.
        Assert.Equal("PC-" & strTag, nodeMine.Nodes(0).Nodes(1).Text)
        Assert.Null(ClientNode(frm, "Other " & strTag))
        Assert.Equal({"EvvaLin Control Center", "Admin", "Alerts", "Scheduled Commands", "Agents", "Clients", "History"}, frm.treeMain.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Take(7).ToArray)
    End Sub

    <Fact>
    Public Sub ASecondClickOnANodeOpensItsWindow()
        Behind.SetUp()
        Dim frm As frmMain = Behind.OpenMain()
        Dim node As TreeNode = frm.treeMain.Nodes(0).Nodes(4)
        ' EnsureVisible makes node.Bounds real coordinates inside the tree; the mouse arguments
        ' below aim 2 pixels into them.
        node.EnsureVisible()
        ' A click selects the node, then the tree's MouseDown and MouseUp run; the second opens.
        frm.treeMain.SelectedNode = node
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)
        Raise(frm.treeMain, "OnMouseDown", args)
        Raise(frm.treeMain, "OnMouseUp", args)
        ' After one press and release the node is only selected, so no window is listed yet.
        Assert.False(g_OpenWindows.List.ContainsKey("Search\Search"))
        Raise(frm.treeMain, "OnMouseDown", args)
        Raise(frm.treeMain, "OnMouseUp", args)
        ' The window is listed in g_OpenWindows under "Search\Search", and the main window keeps a
        ' button under the same key.
        Assert.IsType(Of frmDataMine)(g_OpenWindows.List("Search\Search"))
        Assert.True(frm.m_Buttons.ContainsKey("Search\Search"))
    End Sub

    <Fact>
    Public Sub DroppingAComputerOnALocationMovesItAndQueuesItsCommands()
        Dim intClient As Integer = NewClient("Drag " & strTag)
        Dim intFrom As Integer = NewLocation(intClient, "From")
        Dim intTo As Integer = NewLocation(intClient, "To")
        Dim intComputer As Integer = NewComputer(intClient, intFrom, "PC-" & strTag)
        Behind.SetUp()
        Dim frm As frmMain = Behind.OpenMain()
        Dim node As TreeNode = ClientNode(frm, "Drag " & strTag)
        ' The drop is raised at 0,0, so the target location comes from the selected node; Nodes(1)
        ' of the client is the location "To".
        frm.treeMain.SelectedNode = node.Nodes(1)
        ' The dragged data is the computer node, the second child of "From". Answer runs the drop
        ' and returns the texts of the messages it answered, here the one confirmation question.
        Dim lstTexts As List(Of String) = Answer(Sub() Raise(frm.treeMain, "OnDragDrop", New DragEventArgs(New DataObject(node.Nodes(0).Nodes(1)), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))

        Assert.Equal({"Move PC-" & strTag & " to To?"}, lstTexts)
        Assert.Equal(intTo, CInt(Sql("Select LocationID From computers Where ComputerID=@id", New MySqlParameter("@id", intComputer))))
        ' One command 24 is queued per value the computer must change, each as key path, value
        ' name and new value joined by colons. With intClient = 12 and intTo = 40, the parameters
        ' end in ":ClientID:12" and ":LocationID:40".
        Assert.Equal(2L, CLng(Sql("Select Count(*) From commands Where Command=24 And ComputerID=@id And Parameters In (@c,@l)", New MySqlParameter("@id", intComputer),
            New MySqlParameter("@c", "HKLM\SOFTWARE\EvvaLin\Service:ClientID:" & intClient), New MySqlParameter("@l", "HKLM\SOFTWARE\EvvaLin\Service:LocationID:" & intTo))))
    End Sub

    <Fact>
    Public Sub ImportFavoritesStoresTheLinksByFileAndFolderName()
        ' A new folder under the temp path; the registry value below makes it the current user's
        ' Favorites folder, where the import looks.
        Dim strFavorites As String = IO.Path.Combine(IO.Path.GetTempPath, "fav-" & strTag)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders").SetValue("Favorites", strFavorites)
        ' The folder as LinkStartup names it, and a subfolder.
        Dim strSub As String = IO.Directory.CreateDirectory(IO.Path.Combine(strFavorites & "\EvvaLin", "Sub " & strTag)).FullName
        IO.File.WriteAllText(IO.Path.Combine(strFavorites & "\EvvaLin", "Home " & strTag & ".url"), "[InternetShortcut]" & vbLf & "URL=http://example.com/home" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(strSub, "News " & strTag & ".url"), "[InternetShortcut]" & vbLf & "URL=http://example.com/news" & vbLf)
        Behind.SetUp()
        Dim frm As frmMain = Behind.OpenMain()
        frm.MenuItem29.PerformClick()

        ' GROUP_CONCAT orders by Name, so Home comes before News. The category is the folder that
        ' holds each file: the import folder itself for Home, the subfolder for News. Like "%" &
        ' strTag matches names ending in the tag.
        Assert.Equal("Home " & strTag & "|http://example.com/home|EvvaLin,News " & strTag & "|http://example.com/news|Sub " & strTag,
                     Sql("Select GROUP_CONCAT(CONCAT_WS('|',Name,URL,Category) Order By Name) From links Where Name Like @n", New MySqlParameter("@n", "%" & strTag)))
        ' Child 2 of the first top-level node holds the links; a subfolder becomes a node of its
        ' own with its links beneath it.
        Dim nodeLinks As TreeNode = frm.treeMain.Nodes(0).Nodes(2)
        Assert.Contains(nodeLinks.Nodes.Cast(Of TreeNode), Function(n) n.Text = "Home " & strTag)
        Assert.Equal("News " & strTag, nodeLinks.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Sub " & strTag).Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub ATimerStartedAndFinishedWritesItsTimeSlipAndTicketItem()
        Dim strUser As String = NewUser("0,")
        ' A subject that begins as an action of the menu does.
        Dim strSubject As String = "Delete " & strTag
        Dim intTicket As Integer = Insert("Insert Into tickets (ClientID,Subject,Status,UserID) Values(1,@s,2,(Select UserID From users Where Name=@u))", New MySqlParameter("@s", strSubject), New MySqlParameter("@u", strUser))
        Behind.SetUp(strUser)
        Dim frm As frmMain = Behind.OpenMain()

        ' Add New Timer: the ticket, 5 minutes, started.
        Answer(Sub() frm.mniTimers.MenuItems(0).PerformClick(),
               Sub(f)
                   Dim dlg As frmTimerDialog = CType(f, frmTimerDialog)
                   ' Each ticket in the combo is its subject, a NUL character and its ID, so
                   ' IndexOf finds this ticket by its exact text; a missing item gives -1 and no
                   ' selection.
                   dlg.cbxTicket.SelectedIndex = dlg.cbxTicket.Items.IndexOf(strSubject & ChrW(0) & intTicket)
                   dlg.txtMinutes.Text = "5"
                   dlg.btnOK.PerformClick()
               End Sub)
        ' The dialog's OK leaves a running timer row for the ticket, whose ID names its menu item
        ' below.
        Dim intTimer As Integer = CInt(Sql("Select TimerID From timers Where TicketID=@t And Running=1", New MySqlParameter("@t", intTicket)))
        ' A click on the running timer stops it; its Finish writes the slip.
        Dim Slip As Func(Of MenuItem) = Function() frm.mniTimers.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = strSubject & ChrW(0) & intTimer)
        Assert.True(Slip().Checked)
        Slip().PerformClick()
        ' Item 2 of the timer's submenu finishes it; the dialog's notes and Save write the slip.
        Answer(Sub() Slip().MenuItems(2).PerformClick(),
               Sub(f)
                   CType(f, frmTimerDialog).txtNotes.Text = "Finished " & strTag
                   CType(f, frmTimerDialog).btnSave.PerformClick()
               End Sub)

        Assert.Equal("Finished " & strTag, Sql("Select Data From ticketdata Where TicketID=@t Order By TicketDataID Desc Limit 1", New MySqlParameter("@t", intTicket)))
        ' The slip keeps the 5 minutes given when the timer was added.
        Assert.Equal(5, CInt(Sql("Select Mins From timeslips Where TicketID=@t", New MySqlParameter("@t", intTicket))))
        ' Finishing deletes the timer row, so the lookup finds nothing.
        Assert.Null(Sql("Select TimerID From timers Where TimerID=@id", New MySqlParameter("@id", intTimer)))
        Assert.False(frm.mniTimers.MenuItems.Cast(Of MenuItem).Any(Function(m) m.Text.StartsWith(strSubject)))
    End Sub

End Class
