Imports System.Reflection
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

''' <summary>
''' The users, groups, options, configuration, agents and alerts windows, opened from the main
''' window behind the licence check, with rows each test makes for itself.
''' </summary>
Public Class ManagementWindowTests
    Implements IDisposable

    ''' <summary>
    ''' As in the main window tests, a tag from a new GUID on every inserted name keeps each test's
    ''' rows apart from all others.
    ''' </summary>
    Private ReadOnly strTag As String = Guid.NewGuid.ToString("N").Substring(0, 8)

    ''' <summary>
    ''' Runs after each test, so the main window that Open opened is closed before the next test
    ''' sets up again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Behind.CloseMain()
    End Sub

    ''' <summary>A computer of its own client and location; returns its ID, and the client's.</summary>
    Private Function NewComputer(ByRef ClientID As Integer) As Integer
        ClientID = Insert("Insert Into clients (Name) Values(@n)", P("@n", "Mgmt " & strTag))
        Dim intLocation As Integer = Insert("Insert Into locations (ClientID,Name) Values(@c,'Office')", P("@c", ClientID))
        Return Insert("Insert Into computers (ClientID,LocationID,Name,LastContact) Values(@c,@l,@n,NOW())", P("@c", ClientID), P("@l", intLocation), P("@n", "PC-" & strTag))
    End Function

    ''' <summary>Sets up behind the licence check, opens the main window and clicks MenuItem.</summary>
    Private Function Open(Of T As Form)(ByVal Menu As Func(Of frmMain, MenuItem), ByVal WinName As String) As T
        Behind.SetUp()
        Dim frm As frmMain = Behind.OpenMain()
        Answer(Sub() Menu(frm).PerformClick(), AddressOf SayYes)
        Return CType(g_OpenWindows.List(WinName), T)
    End Function

    ''' <summary>Answers a question with Yes, a message with OK.</summary>
    Private Shared Sub SayYes(ByVal frm As Form)
        ' Forms other than a message box are left for the caller. Yes and OK are both pressed so
        ' that a question and a plain message are each closed.
        If frm.GetType.Name <> "MessageBoxForm" Then Exit Sub
        Press(frm, "Yes")
        Press(frm, "OK")
    End Sub

    Private Shared Sub Raise(ByVal ctl As Control, ByVal Method As String, ByVal args As EventArgs)
        ' The OnXxx methods of Control are Protected, so reflection runs them and the control's
        ' own handlers see the event as if it came from Windows.
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {args})
    End Sub

    ''' <summary>
    ''' Clicks a permissions grid (frmUsers, frmGroups) in the row of Permission, in Column 1 read,
    ''' 2 update, 3 insert or 4 delete.
    ''' </summary>
    Private Shared Sub ClickPermission(ByVal lv As ListView, ByVal Permission As String, ByVal Column As Integer)
        Dim itm As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = Permission)
        ' X is the left edge of column Column plus 2 pixels: with widths 120, 60 and 60 and Column
        ' 2, 120 + 60 + 2 = 182 lands in the update column. Y is the middle of the permission's
        ' row, and First fails if no row has that text.
        Dim intX As Integer = Enumerable.Range(0, Column).Sum(Function(c) lv.Columns(c).Width) + 2
        Raise(lv, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, intX, itm.Bounds.Top + itm.Bounds.Height \ 2, 0))
    End Sub

    ''' <summary>Clicks the item Text of the list's context menu, as shown over the list.</summary>
    Private Shared Sub ClickMenu(ByVal lv As ListView, ByVal Text As String)
        ' Sets the non-public field that records which control the menu was shown over, as if it
        ' had popped up on lv, so a handler that asks the menu for its source control gets the
        ' list.
        GetType(ContextMenu).GetField("src_control", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(lv.ContextMenu, lv)
        lv.ContextMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = Text).PerformClick()
    End Sub

    Private Shared Function ComboIndex(ByVal cbx As ComboBox, ByVal ID As Integer) As Integer
        ' Items end in a NUL character and the ID. With ID 42, an item ending in NUL & "42"
        ' matches but one ending in NUL & "142" does not, since the NUL must come right before the
        ' digits. Gives -1 when nothing matches; Ordinal keeps culture rules away from the NUL.
        Return cbx.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith(Chr(0) & ID, StringComparison.Ordinal))
    End Function

    <Fact>
    Public Sub AUserAddedWithPermissionsAndClientsIsReadBackAndLogsIn()
        Dim intClient As Integer
        ' Only the client ID is needed here, so the new user can be given that one client.
        NewComputer(intClient)
        Dim frm As frmUsers = Open(Of frmUsers)(Function(m) m.MenuItem11, "Users\New User")
        Dim strName As String = "U" & strTag
        frm.txtUserName.Text = strName
        frm.txtPassword.Text = "pw" & strTag
        frm.txtConfirm.Text = "pw" & strTag
        frm.txtEmail.Text = strName & "@localhost"
        ' The new user starts from the Users group (read everything, tickets and time slips); an
        ' administrator adds deleting agents and gives him one client.
        ClickPermission(frm.lstPermissions, "Agents", 4)
        ' The client list shows items ending in a NUL character and the client ID; btnAdd puts the
        ' selected one among the user's clients.
        frm.lbxClients.SelectedItem = frm.lbxClients.Items.Cast(Of String).First(Function(s) s.EndsWith(Chr(0) & intClient, StringComparison.Ordinal))
        frm.btnAdd.PerformClick()
        ' Answer takes whatever messages the save shows, so the click does not wait on a dialog.
        Answer(Sub() frm.btnOK.PerformClick())

        ' Reading the user back through clsPermissions by name checks what the permissions grid
        ' and client list saved.
        Dim perm As New clsPermissions(strName, New db)
        Assert.True(perm.UserID > 0)
        ' The Users group grants read on agents but not update; the click in column 4 added delete
        ' and nothing else.
        Assert.True(perm.AccessDelete(modEnums.Permissions.Agents) And perm.AccessRead(modEnums.Permissions.Agents) And Not perm.AccessUpdate(modEnums.Permissions.Agents))
        Assert.True(perm.AccessAll(modEnums.Permissions.Tickets) And perm.AccessRead(modEnums.Permissions.Users) And Not perm.AccessInsert(modEnums.Permissions.Users))
        ' The user's client list is stored with a comma after each ID.
        Assert.Equal(intClient & ",", perm.Clients)
        ' The Password column decrypts, with the row's own UserID as key, to the typed password.
        Assert.Equal("pw" & strTag, Text.Encoding.UTF8.GetString(CType(Sql("Select AES_DECRYPT(Password,UserID) From users Where Name=@n", P("@n", strName)), Byte())))
        ' He logs in as frmLogIn does: with his own database account.
        Try
            ' Saving also created a database account of that name and password, and that account
            ' can read its own users row.
            Using conn As New MySqlConnection("Server=127.0.0.1;Database=evvalin;User Id=" & strName & ";Password=pw" & strTag)
                conn.Open()
                Assert.Equal(strName, MySqlHelper.ExecuteScalar(conn, "Select Name From users Where Name=@n", P("@n", strName)))
            End Using
        Finally
            ' The account belongs to the server, not to a table, so it is dropped in Finally even
            ' when an assertion fails.
            Sql("Drop User If Exists @n", P("@n", strName))
        End Try
    End Sub

    <Fact>
    Public Sub ReservedNamesAndMismatchedPasswordsAreRefused()
        Dim frm As frmUsers = Open(Of frmUsers)(Function(m) m.MenuItem11, "Users\New User")
        frm.txtEmail.Text = "x@localhost"
        frm.txtUserName.Text = "aspagent"
        frm.txtPassword.Text = "a"
        frm.txtConfirm.Text = "a"
        ' The reserved name is refused with exactly one message and cleared from the box.
        Assert.Equal({"We're sorry, You cannot have a user named aspagent."}, Answer(Sub() frm.btnOK.PerformClick()))
        Assert.Equal("", frm.txtUserName.Text)
        frm.txtUserName.Text = "V" & strTag
        frm.txtConfirm.Text = "b"
        ' A password mismatch is refused the same way; the window stays open and no user row
        ' exists.
        Assert.Equal({"Passwords do not match."}, Answer(Sub() frm.btnOK.PerformClick()))
        Assert.False(frm.IsDisposed)
        Assert.Equal(0L, Sql("Select Count(*) From users Where Name=@n", P("@n", "V" & strTag)))
    End Sub

    <Fact>
    Public Sub AGroupIsAddedAndSaved()
        Dim frm As frmGroups = Open(Of frmGroups)(Function(m) m.MenuItem12, "Groups\Groups")
        Dim strName As String = "Grp " & strTag
        ' The combo's text is taken as the name of the group to add.
        frm.cbxReportID.Text = strName
        ClickPermission(frm.lstPermissions, "Tickets", 1)
        frm.btnAddSave.PerformClick()
        Assert.Equal(New String("0"c, 22) & "1000", Sql("Select Permissions From `groups` Where Name=@n", P("@n", strName)))
        ' The group is now known, so the button saves it.
        Assert.Equal("Save", frm.btnAddSave.Text)
        ClickPermission(frm.lstPermissions, "Tickets", 2)
        ClickPermission(frm.lstPermissions, "Agents", 4)
        frm.btnAddSave.PerformClick()
        ' Adding update to Tickets turns its 1 into 3, and delete on Agents puts 8 in the first
        ' character. Each clicked column adds its value to the permission's character: read 1,
        ' update 2, delete 8.
        Assert.Equal("8" & New String("0"c, 21) & "3000", Sql("Select Permissions From `groups` Where Name=@n", P("@n", strName)))
        ' The second click updated the row rather than inserting another.
        Assert.Equal(1L, Sql("Select Count(*) From `groups` Where Name=@n", P("@n", strName)))
    End Sub

    <Fact>
    Public Sub TheOptionsAreSavedAndReadBack()
        ' Database and registry values are read first so Finally can put them back whatever the
        ' assertions do.
        Dim strFooter As String = CStr(Sql("Select MessageFooter From config")), strCRM As String = CStr(Sql("Select CRMURL From configoutlook Limit 1"))
        Dim intHost As Object = Sql("Select RedirectorHost From config")
        Dim regWindows As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\EvvaLin\Client\Admin\Config\Windows")
        Dim objHistory As Object = regWindows.GetValue("History")
        Try
            Dim frm As frmOptions = Open(Of frmOptions)(Function(m) m.MenuItem32, "EvvaLin Control Center\User Configurations")
            Dim blnHistory As Boolean = frm.chkHistory.Checked
            ' OnClick lets the check box toggle itself and run its click handler, as a user's
            ' click would.
            Raise(frm.chkHistory, "OnClick", EventArgs.Empty)
            frm.tabOptions.SelectedTab = frm.tabOptions_Tickets
            frm.txtMessageFooter.Text = "Footer " & strTag
            frm.Button1.PerformClick()
            frm.tabOptions.SelectedTab = frm.TabOptions_Config
            frm.txtCRMURL.Text = "http://crm/" & strTag & "?id="
            frm.txtRHostname.Text = "relay" & strTag
            frm.chkShowInterface.Checked = Not frm.chkShowInterface.Checked
            Dim blnShow As Boolean = frm.chkShowInterface.Checked
            frm.Button2.PerformClick()
            frm.Close()
            ' History is kept in the user's registry key, not in the database.
            Assert.Equal(Not blnHistory, CBool(regWindows.GetValue("History")))
            ' The saved CRM URL is also the last of the 11 entries of g_configOutlook held in
            ' memory.
            Assert.Equal("http://crm/" & strTag & "?id=", g_configOutlook(10))
            Assert.Equal(11, g_configOutlook.Count)

            ' Opening the window again reads every field back from where it was saved.
            frm = Open(Of frmOptions)(Function(m) m.MenuItem32, "EvvaLin Control Center\User Configurations")
            Assert.Equal(Not blnHistory, frm.chkHistory.Checked)
            Assert.Equal("Footer " & strTag, frm.txtMessageFooter.Text)
            Assert.Equal("http://crm/" & strTag & "?id=", frm.txtCRMURL.Text)
            Assert.Equal("relay" & strTag, frm.txtRHostname.Text)
            Assert.Equal(blnShow, frm.chkShowInterface.Checked)
            Assert.Equal(CStr(Sql("Select SiteName From config")), frm.txtSitename.Text)
            ' Alert3 is held in g_configColors as an ARGB integer, and the label's FillColor shows
            ' that colour.
            Assert.Equal(Color.FromArgb(CInt(g_configColors("Alert3"))), frm.lblAlert3.FillColor)
            ' The interface check box is turned back and saved through the window, since Finally
            ' restores only the footer, redirector host, CRM URL and History.
            frm.chkShowInterface.Checked = Not blnShow
            frm.tabOptions.SelectedTab = frm.TabOptions_Config
            frm.Button2.PerformClick()
        Finally
            Sql("Update config Set MessageFooter=@f,RedirectorHost=@h", P("@f", strFooter), P("@h", intHost))
            Sql("Update configoutlook Set CRMURL=@c", P("@c", strCRM))
            ' History is deleted if it had no value at the start, so the key ends as it began.
            If objHistory Is Nothing Then regWindows.DeleteValue("History", False) Else regWindows.SetValue("History", objHistory)
        End Try
    End Sub

    <Fact>
    Public Sub AConfigurationRowIsEditedInPlace()
        Dim intID As Integer = Insert("Insert Into timecategory (Name) Values(@n)", P("@n", "Cat " & strTag))
        Behind.SetUp()
        ' The configuration window is listed under the same name given to OpenWindow_Config.
        Behind.OpenMain().OpenWindow_Config("Time Categories")
        Dim frm As frmConfig = CType(g_OpenWindows.List("Time Categories"), frmConfig)
        Dim itm As ListViewItem = frm.lstTickets.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Cat " & strTag)
        itm.Selected = True
        ' A mouse-up on the selected item, 5 pixels in, shows the edit box over it.
        Raise(frm.lstTickets, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, itm.Bounds.Top + 2, 0))
        Assert.True(frm.txtEditField.Visible)
        frm.txtEditField.Text = "Cat's " & strTag
        ' Releasing Enter in the edit box writes the value; the apostrophe in it must come back
        ' unchanged from the database.
        Raise(frm.txtEditField, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Cat's " & strTag, Sql("Select Name From timecategory Where ID=@id", P("@id", intID)))
        Assert.Contains(frm.lstTickets.Items.Cast(Of ListViewItem), Function(i) i.Text = "Cat's " & strTag)
    End Sub

    <Fact>
    Public Sub TheWizardWritesAFileAgentForEachComputerOfTheGroup()
        Dim intClient As Integer
        ' Two calls make two clients. Only intComputer, of the first, goes into the agent group,
        ' so the second computer gets no agent.
        Dim intComputer As Integer = NewComputer(intClient)
        NewComputer(intClient)
        ' GroupID is given here as one above the highest, or 1 on an empty table.
        Dim intGroup As Integer = CInt(Sql("Select IFNULL(MAX(GroupID),0)+1 From agentgroups"))
        Sql("Insert Into agentgroups (GroupID,Name,ComputerID) Values(@g,@n,@c)", P("@g", intGroup), P("@n", "AG " & strTag), P("@c", intComputer))
        Dim frm As frmAgentWizard = Open(Of frmAgentWizard)(Function(m) m.MenuItem13, "Agent\New Agent")
        frm.rbMMF.Checked = True
        frm.btnMainNext.PerformClick()
        frm.txtFileDir.Text = "C:\boot.ini"
        frm.chkFileDirExists.Checked = True
        frm.btnFileNext.PerformClick()
        ' The File page leads to tab 12, where the agent group is chosen.
        Assert.Equal(12, frm.TabControl1.SelectedIndex)
        frm.cbxAgentGroup.SelectedIndex = ComboIndex(frm.cbxAgentGroup, intGroup)
        frm.btnWhereNext.PerformClick()
        frm.btnOftenNext.PerformClick()
        frm.cbxContacts.SelectedIndex = 0
        frm.lbxAlertAction.SetSelected(0, True)
        frm.btnContactNext.PerformClick()
        frm.txtMessage.Text = "%NAME% %STATUS%"
        frm.btnMessageNext.PerformClick()
        ' After the message page the wizard is on tab 16, where the name is given.
        Assert.Equal(16, frm.TabControl1.SelectedIndex)
        frm.txtAgentName.Text = "File " & strTag
        frm.btnFinish.PerformClick()

        ' A dataset over a separate connection; each column is turned to text with ToString, so
        ' one array comparison checks them all.
        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password",
            "Select Name,ComputerID,CheckAction,`Where`,`What`,DataOut,Comparor,DataIn,`interval`,AlertAction From agents Where Name Like @n", P("@n", "File " & strTag & "%")).Tables(0).Rows
        Assert.Equal(1, rows.Count)
        ' The group's single agent is named with "-" and the computer ID appended, and the checked
        ' path is stored in DataOut.
        Assert.Equal({"File " & strTag & "-" & intComputer, CStr(intComputer), "6", "127.0.0.1", "1", "C:\boot.ini", "2", "-1", "86400", "1"}, rows(0).ItemArray.Select(Function(v) v.ToString).ToArray)
        ' Finish closes the wizard.
        Assert.True(frm.IsDisposed)
    End Sub

    ''' <summary>From the wizard's Where page: the client's first computer, then on to Finish as Name.</summary>
    Private Shared Sub FinishForComputer(ByVal frm As frmAgentWizard, ByVal ClientID As Integer, ByVal Name As String)
        ' The client is chosen by ID through ComboIndex, whatever its place in the list.
        frm.cbxClients.SelectedIndex = ComboIndex(frm.cbxClients, ClientID)
        frm.cbxLocations.SelectedIndex = 1
        frm.cbxComputers.SelectedIndex = 1
        frm.btnWhereNext.PerformClick()
        frm.btnOftenNext.PerformClick()
        frm.cbxContacts.SelectedIndex = 0
        frm.lbxAlertAction.SetSelected(0, True)
        frm.btnContactNext.PerformClick()
        ' The message page is left as the wizard filled it.
        frm.btnMessageNext.PerformClick()
        frm.txtAgentName.Text = Name
        frm.btnFinish.PerformClick()
    End Sub

    <Fact>
    Public Sub TheWizardWritesAnEventLogAndAServiceAgentForAComputer()
        Dim intClient As Integer
        Dim intComputer As Integer = NewComputer(intClient)
        Insert("Insert Into contacts (ClientID,FirstName,LastName) Values(@c,'Ann','Lee')", P("@c", intClient))
        Dim frm As frmAgentWizard = Open(Of frmAgentWizard)(Function(m) m.MenuItem13, "Agent\New Agent")
        frm.rbMML.Checked = True
        frm.btnMainNext.PerformClick()
        ' The wizard offers exactly the Application and System logs; sorting makes their order
        ' irrelevant.
        Assert.Equal({"Application", "System"}, frm.cbxEvtLogFile.Items.Cast(Of String).OrderBy(Function(s) s).ToArray)
        frm.cbxEvtLogFile.SelectedItem = "System"
        frm.cbxEvtType.SelectedIndex = 0
        frm.btnEventNext.PerformClick()
        FinishForComputer(frm, intClient, "Event " & strTag)

        ' Finish closed the wizard, so the menu opens a new one under the same key.
        objFrmMain.MenuItem13.PerformClick()
        frm = CType(g_OpenWindows.List("Agent\New Agent"), frmAgentWizard)
        frm.rbMMS.Checked = True
        frm.btnMainNext.PerformClick()
        Assert.Contains("nginx", frm.cbxSrvProcName.Items.Cast(Of String))
        frm.cbxSrvProcName.SelectedItem = "nginx"
        frm.btnSvcNext.PerformClick()
        FinishForComputer(frm, intClient, "Service " & strTag)

        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password",
            "Select Name,ComputerID,CheckAction,`What`,SUBSTRING_INDEX(DataOut,' and',1) From agents Where Name Like @n Order By AgentID", P("@n", "%" & strTag & "%")).Tables(0).Rows
        Assert.Equal(2, rows.Count)
        ' The event log agent keeps its name as given, while the service agent gets "-" and the
        ' computer ID; both belong to the one computer.
        Assert.Equal({"Event " & strTag, CStr(intComputer), "0", "EventType", "eventlogs.LogName='System'"}, rows(0).ItemArray.Select(Function(v) v.ToString).ToArray)
        Assert.Equal({"Service " & strTag & "-" & intComputer, CStr(intComputer), "6", "2", "nginx"}, rows(1).ItemArray.Select(Function(v) v.ToString).ToArray)

        ' A backup check takes only events of its interval, from either source.
        objFrmMain.MenuItem13.PerformClick()
        frm = CType(g_OpenWindows.List("Agent\New Agent"), frmAgentWizard)
        frm.rbMMSI.Checked = True
        frm.btnMainNext.PerformClick()
        frm.cbxSystemInfo.SelectedItem = "NTBackup Failed"
        frm.btnSysNext.PerformClick()
        FinishForComputer(frm, intClient, "Backup " & strTag)
        ' An old backup event, dated well outside the agent's interval.
        Sql("Insert Into eventlogs (ComputerID,Source,EventID,TimeGen) Values(@c,'SmallBusinessServer',5633,'01/05/2024 10:00:00')", P("@c", intComputer))
        Dim strWhere As String = CStr(Sql("Select DataOut From agents Where Name Like @n", P("@n", "Backup " & strTag & "%")))
        ' The agent's DataOut is a SQL condition on eventlogs, placed here into the Where clause
        ' as it stands; it must count none of the old event.
        Assert.Equal(0L, CLng(Sql("Select Count(*) From eventlogs Where ComputerID=@c And " & strWhere, P("@c", intComputer))))
    End Sub

    <Fact>
    Public Sub ACustomCommandWhoseAppIsGoneOpensWithItsFieldAndIsSaved()
        Behind.SetUp()
        Dim intApp As Integer = Insert("Insert Into availableapps (Name) Values(@n)", P("@n", "App " & strTag))
        Dim intField As Integer = Insert("Insert Into extrafield (Name,Form) Values(@n,1)", P("@n", "Field " & strTag))
        Dim intCommand As Integer = Insert("Insert Into customcommands (Name,Command,AppID,ExtraField) Values(@n,'wmic',@a,@f)", P("@n", "Cmd " & strTag), P("@a", intApp), P("@f", intField))
        ' Deleting the app leaves the command pointing to an AppID that no longer exists.
        Sql("Delete From availableapps Where AppID=@a", P("@a", intApp))
        Dim frmMain As frmMain = Behind.OpenMain()
        ' Top-level node 1 has a "Custom Commands" child whose nodes carry the command IDs in Tag.
        Dim node As TreeNode = frmMain.treeMain.Nodes(1).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Custom Commands").Nodes.Cast(Of TreeNode).First(Function(n) CInt(n.Tag) = intCommand)
        frmMain.treeMain.SelectedNode = node
        ' The tree is passed as sender; the window opens for its selected node and is listed under
        ' that node's FullPath.
        Answer(Sub() frmMain.OpenWindow_CustomCommands(frmMain.treeMain, EventArgs.Empty))
        Dim frm As frmCustomCommands = CType(g_OpenWindows.List(node.FullPath), frmCustomCommands)
        ' The missing app shows as "None Required", while the extra field still shows by name.
        Assert.Equal({"None Required", "Field " & strTag}, {frm.cbxAppid.Text, frm.cbxExtraField.Text})
        frm.btnAddNew.PerformClick()
        ' Saving writes AppID 0 for the missing app and keeps the field's ID.
        Assert.Equal("0 " & intField, Sql("Select CONCAT(AppID,' ',ExtraField) From customcommands Where ID=@id", P("@id", intCommand)))
    End Sub

    <Fact>
    Public Sub TheAgentsBrowserListsAnAgentWithoutAnIntervalWithoutItsNextCheck()
        Dim intClient As Integer
        Dim intComputer As Integer = NewComputer(intClient)
        For Each intInterval As Integer In {0, 300}
            Insert("Insert Into agents (Name,ComputerID,CheckAction,`Where`,`What`,`interval`) Values(@n,@c,0,'drives','Free',@i)",
                   P("@n", "Every " & intInterval & " " & strTag), P("@c", intComputer), P("@i", intInterval))
        Next
        ' A service agent lists first; the database agents after it show no service of theirs.
        Insert("Insert Into agents (Name,ComputerID,CheckAction,`Where`,`What`,DataOut,`interval`) Values(@n,@c,6,'127.0.0.1','2','nginx',300)", P("@n", "Web " & strTag), P("@c", intComputer))
        Dim frm As frmAgentsBrowser = Open(Of frmAgentsBrowser)(Function(m) m.MenuItem22, "Active Agents\Active Agents")
        ' Only this test's agents (those whose name in column 1 ends in the tag), ordered by that
        ' name.
        Dim rows = frm.lstAgentDisplay.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text.EndsWith(strTag)).OrderBy(Function(i) i.SubItems(1).Text).ToArray
        Assert.Equal({"Every 0 " & strTag, "Every 300 " & strTag, "Web " & strTag}, rows.Select(Function(i) i.SubItems(1).Text).ToArray)
        ' Column 3 shows a service only for the service agent.
        Assert.Equal({"", "", "nginx"}, rows.Select(Function(i) i.SubItems(3).Text).ToArray)
        ' With interval 0 the agent has no next check, so columns 6 and 7 are blank.
        Assert.Equal({"", ""}, {rows(0).SubItems(6).Text, rows(0).SubItems(7).Text})
        ' With 300 the time to the next check is under 6 minutes, shown as hours, minutes and
        ' seconds.
        Assert.Matches("^0h [0-5]m \d+s$", rows(1).SubItems(7).Text)
    End Sub

    <Fact>
    Public Sub ADatabaseAgentIsSavedWithItsSqlAndKeepsItsContact()
        Dim intClient As Integer
        Dim intComputer As Integer = NewComputer(intClient)
        ' A drive with 50 free, below the 100 the agent compares against, so the query must find
        ' it.
        Sql("Insert Into drives (ComputerID,Letter,Size,Free,FileSystem) Values(@c,'C',1000,50,'NTFS')", P("@c", intComputer))
        Dim intContact As Integer = Insert("Insert Into contacts (ClientID,FirstName,LastName) Values(@c,'Ann',@l)", P("@c", intClient), P("@l", "Lee" & strTag))
        Dim frm As frmDAgents = Open(Of frmDAgents)(Function(m) m.MenuItem14, "DAgent\New Agent")
        frm.txtName.Text = "Low " & strTag
        frm.txtWhere.SelectedItem = "drives"
        frm.txtWhat.SelectedItem = "Free"
        ' Index 3 of the comparison list is saved as Comparor 4 and written as "<" in the query
        ' below.
        frm.cbxComparor.SelectedIndex = 3
        frm.txtDataIN.Text = "100"
        frm.txtIDField.Text = "Letter"
        frm.cbxClients.SelectedIndex = ComboIndex(frm.cbxClients, intClient)
        frm.cbxContacts.SelectedItem = "Ann Lee" & strTag
        ' The form builds this query from the fields set above, limiting the drives to the chosen
        ' client.
        Dim strSQL As String = "SELECT computers.ComputerID,computers.Name,drives.Letter,drives.Free FROM drives JOIN computers ON computers.ComputerID=drives.ComputerID WHERE drives.Free<100 AND computers.ClientID=" & intClient
        Assert.Equal(strSQL, frm.txtSQL.Text)
        ' View Query Results shows what the agent finds.
        frm.btnTest.PerformClick()
        ' The result window is listed under the query text itself.
        Dim frmResult As frmConfig = CType(g_OpenWindows.List(strSQL), frmConfig)
        Assert.Equal({CStr(intComputer), "PC-" & strTag, "C", "50"}, frmResult.lstTickets.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text).ToArray)
        frm.btnSave.PerformClick()
        Dim intAgent As Integer = CInt(Sql("Select AgentID From agents Where Name=@n", P("@n", "Low " & strTag)))
        Assert.Equal({CStr(intClient), CStr(intContact), "drives", "Free", "4", "100", "Letter", "0"},
            MySqlHelper.ExecuteDataRow("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password", "Select ClientID,ContactID,`Where`,`What`,Comparor,DataIn,IDField,CheckAction From agents Where AgentID=" & intAgent).ItemArray.Select(Function(v) v.ToString).ToArray)

        ' Opened again from a list and saved, it keeps its contact.
        objFrmMain.OpenWindow_DAgent(New ListViewItem With {.Tag = intAgent}, EventArgs.Empty)
        frm = CType(g_OpenWindows.List("DAgent\" & intAgent), frmDAgents)
        Assert.Equal("Ann Lee" & strTag, frm.cbxContacts.Text)
        ' Opened for a known agent, the query also leaves out the computers listed in agentignore
        ' for it.
        Assert.Equal(strSQL & " AND computers.ComputerID NOT IN (SELECT ComputerID FROM agentignore WHERE AgentID=" & intAgent & ")", frm.txtSQL.Text)
        frm.txtDataIN.Text = "200"
        frm.btnSave.PerformClick()
        ' The second save changes DataIn and keeps the contact.
        Assert.Equal({CStr(intContact), "200"}, MySqlHelper.ExecuteDataRow("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password", "Select ContactID,DataIn From agents Where AgentID=" & intAgent).ItemArray.Select(Function(v) v.ToString).ToArray)
    End Sub

    <Fact>
    Public Sub AnAlertIsTurnedIntoATicket()
        Dim intClient As Integer
        Dim intComputer As Integer = NewComputer(intClient)
        ' Its Source becomes the start of the ticket subject below.
        Dim intAlert As Integer = Insert("Insert Into alerts (AlertDate,Source,Message,Severity,ComputerID) Values(NOW(),@s,'Drive C: is full',3,@c)", P("@s", "Disk " & strTag), P("@c", intComputer))
        Dim frm As frmAlerts = Open(Of frmAlerts)(Function(m) m.MenuItem18, "Alerts\Alerts")
        Dim itm As ListViewItem = frm.lstAlerts.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = intAlert)
        ' The list shows client and computer joined by a backslash, then the source.
        Assert.Equal({"Mgmt " & strTag & "\PC-" & strTag, "Disk " & strTag}, {itm.Text, itm.SubItems(1).Text})
        itm.Selected = True
        ' The alert is selected first, since the menu item acts on the selected alert.
        ClickMenu(frm.lstAlerts, "Create Ticket")

        Dim row As DataRow = MySqlHelper.ExecuteDataRow("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password",
            "Select TicketID,ClientID,Status,Subject From tickets Where ComputerID=" & intComputer)
        ' The ticket gets the alert's client and Status 1, and its subject joins source and
        ' message with a colon and space.
        Assert.Equal({CStr(intClient), "1", "Disk " & strTag & ": Drive C: is full"}, row.ItemArray.Skip(1).Select(Function(v) v.ToString).ToArray)
        ' The alert's message is also stored as the ticket's DataType 1 entry.
        Assert.Equal("Drive C: is full", Sql("Select Data From ticketdata Where TicketID=@t And DataType=1", P("@t", row(0))))
    End Sub

End Class
