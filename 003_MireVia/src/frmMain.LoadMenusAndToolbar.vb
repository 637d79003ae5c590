Imports MySql.Data.MySqlClient

''' <summary>
''' The main window's start and close, its menu bar, toolbar, navigation panel and task bar, and
''' the menus of the tree.
''' </summary>
Partial Public Class frmMain

    ''' <summary>
    ''' Order matters here: the db objects come first because getCommands uses objDB, buildTreeMenus
    ''' must run before mnuTreeMain is assigned to the tree, and the root node must be added before
    ''' refreshNodes. The Links node that fillLinkNodes fills is Nodes(0).Nodes(2) of this root.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Two separate db objects are made here, and frmMain_Closing closes both.
        objDB = New db
        objDBTmr = New db
        g_Timers = New clsTimers(mniTimers)
        ' Needs objDB from the line above to be already created.
        g_Commands = getCommands(objDB)
        ' Trim covers only the text in parentheses, so TITLE_PREFIX is never cut. With an empty
        ' branding title, for example, that text would begin with a space, and Trim drops it.
        Me.Text = TITLE_PREFIX & (CStr(Settings.Branding(brndTitle)) & " " & g_SiteName & " " & m_CurrentVersion).Trim
        ' Restores the bounds that frmMain_Closing saves with setObjectBounds.
        Settings.getObjectBounds(Me)
        ' The panel's visibility is saved back to the same key when the window closes, and the
        ' splitter is always made to follow the panel.
        pnlTree.Visible = CBool(g_configWindows("Navigation_Visible"))
        NavSplitter.Visible = pnlTree.Visible
        buildTreeMenus()
        ' Root 0 holds the items treeMain_MouseUP reads by position: 0 options, 1 help, 2 links,
        ' 3 the routers table, 4 search, 5 parts, 6 quotes, 7 export. The fills add the others.
        treeMain.Nodes.Add(New TreeNode("EvvaLin Control Center", 0, 0, New TreeNode() {New TreeNode("User Configurations", 43, 43), _
            New TreeNode("Help", 6, 6), New TreeNode("Links", 48, 48), New TreeNode("Routers", 26, 26), New TreeNode("Search", 2, 2), _
            New TreeNode("Parts", 30, 30), New TreeNode("Quotes", 30, 30), New TreeNode("Export", 30, 30)}))
        ' mnuTreeMain exists only after buildTreeMenus has run above.
        treeMain.ContextMenu = mnuTreeMain
        refreshNodes()
        ' The loading window is hidden only once the tree has been filled.
        objFrmLoading.Hide()
        ' Sensors_Visible is written in frmMain_Closing, so the sensors window reopens when it was
        ' open at the last close.
        If CBool(g_configWindows("Sensors_Visible")) Then OpenWindow_Sensors()
        ' ShowTips defaults to False when the value is missing, and the tips then show as a modal
        ' dialog over this window.
        If CBool(modMain.RegTech.GetValue("ShowTips", False)) Then MenuItem39_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Saves the window's bounds, the window settings and the expanded nodes. modMain logs out once
    ''' the window is gone.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Both timers are stopped first, so no further tick runs while the settings are saved and
        ' the connections are closed below.
        tmrStatus.Enabled = False
        tmrTreeClick.Enabled = False
        Settings.setObjectBounds(Me)
        g_configWindows("Navigation_Visible") = pnlTree.Visible
        ' True only when the sensors window was created and has not been disposed, that is, when
        ' it is still open.
        g_configWindows("Sensors_Visible") = objFrmSensors IsNot Nothing AndAlso Not objFrmSensors.IsDisposed
        Settings.setConfigWindows()
        ' Passing Nothing as the second argument saves the expanded state of the whole tree.
        Settings.setExpandedNodes(treeMain, Nothing)
        objDB.Close()
        objDBTmr.Close()
        ' Also set by the Exit item (MenuItem4), so closing by either path flags the program to
        ' end.
        g_bExit = True
    End Sub

#Region " Tree menus "
    ''' <summary>
    ''' The menus that treeMain_MouseDown puts together on a right-click. Items keep the positions
    ''' it enables them by.
    ''' </summary>
    Private Sub buildTreeMenus()
        ' DeleteItem recognises these menus by reference through mnuItem.Parent. Each Delete item
        ' must therefore stay a direct child of its own menu, and these fields must keep pointing
        ' at the same instances.
        mnuUsers = New MenuItem("Users", New MenuItem() {New MenuItem("New User", AddressOf OpenWindow_Users), New MenuItem("Edit User", AddressOf OpenWindow_Users), _
            New MenuItem("Delete User", AddressOf DeleteItem), New MenuItem("Time Sheet", AddressOf OpenWindow_TimeSheet), New MenuItem("Tickets", AddressOf OpenWindow_Tickets)})
        mnuGroups = New MenuItem("Groups", New MenuItem() {New MenuItem("New Group", AddressOf OpenWindow_Groups), New MenuItem("Delete Group", AddressOf DeleteItem)})
        mnuApps = New MenuItem("Distributed Apps", New MenuItem() {New MenuItem("New App", AddressOf OpenWindow_DistributedApps), New MenuItem("Edit App", AddressOf OpenWindow_DistributedApps), New MenuItem("Delete App", AddressOf DeleteItem)})
        mnuContacts = New MenuItem("Contacts", New MenuItem() {New MenuItem("New Contact", AddressOf OpenWindow_Contacts), New MenuItem("Open Contact", AddressOf OpenWindow_Contacts), New MenuItem("Send E-mail", AddressOf OpenWindow_Contacts)})
        mnuSchedules = New MenuItem("Schedules", New MenuItem() {New MenuItem("New Schedule", AddressOf OpenWindow_Schedules), New MenuItem("Edit Schedule", AddressOf OpenWindow_Schedules), New MenuItem("Delete Schedule", AddressOf DeleteItem)})
        mnuReports = New MenuItem("Reports", New MenuItem() {New MenuItem("New Report", AddressOf OpenWindow_Reports), New MenuItem("Edit Report", AddressOf OpenWindow_Reports), New MenuItem("Delete Report", AddressOf DeleteItem)})
        mnuCMDs = New MenuItem("Custom Commands", New MenuItem() {New MenuItem("New Command", AddressOf OpenWindow_CustomCommands), New MenuItem("Edit Command", AddressOf OpenWindow_CustomCommands), New MenuItem("Delete Command", AddressOf DeleteItem)})
        mnuServerPass = New MenuItem("Server Passwords")
        ' The Admin menu only nests the branch menus built above, so it has no handler of its own.
        mnuAdmin = New MenuItem("Admin", New MenuItem() {mnuUsers, mnuGroups, mnuApps, mnuContacts, mnuSchedules, mnuReports, mnuCMDs})
        mnuAgents = New MenuItem("Agents", New MenuItem() {New MenuItem("New Agent", AddressOf OpenWindow_Agent), New MenuItem("New Database Agent", AddressOf OpenWindow_DAgent), _
            New MenuItem("Edit Agent", AddressOf OpenWindow_Agent), New MenuItem("Active Agents", AddressOf OpenWindow_ViewAgents), New MenuItem("Agents List", AddressOf OpenWindow_ViewAgentsList)})
        ' OpenWindow_Clients and OpenWindow_Location tell new from edit by the item's position;
        ' item 3 of the client menu is a new location of that client.
        mnuClients = New MenuItem("Client", New MenuItem() {New MenuItem("New Client", AddressOf OpenWindow_Clients), New MenuItem("Edit Client", AddressOf OpenWindow_Clients), _
            New MenuItem("Active Agents", AddressOf OpenWindow_ViewAgents), New MenuItem("New Location", AddressOf OpenWindow_Location)})
        mnuLocations = New MenuItem("Location", New MenuItem() {New MenuItem("New Location", AddressOf OpenWindow_Location), New MenuItem("Edit Location", AddressOf OpenWindow_Location), New MenuItem("Active Agents", AddressOf OpenWindow_ViewAgents)})
        ' DeleteItem tells this item apart by reference, not by its parent, because it lives in
        ' mnuCommands rather than under one of the branch menus.
        mnuPCDelete = New MenuItem("Delete Computer", AddressOf DeleteItem)
        mnuCommands.MenuItems.Add(mnuPCDelete)
        ' No handler is passed here. mnuRouterConfig_Click is bound through Handles, which in VB
        ' follows the WithEvents field when a new MenuItem is assigned to it. The same holds for
        ' mnuRequestSS.
        mnuRouterConfig = New MenuItem("Configure Router")
        mnuRequestSS = New MenuItem("Request Screenshot")
        mnuBlank01 = New MenuItem("-")
        mnuBlank02 = New MenuItem("-")
        mnuBlank03 = New MenuItem("-")
        ' The first right-click disables the menu's last item, here the separator.
        mnuTreeMain = New ContextMenu(New MenuItem() {mnuAdmin, mnuAgents, mnuClients, mnuLocations, mnuBlank01})
    End Sub

    ''' <summary>
    ''' The Delete items: after a confirmation the row of the selected node goes from the table of
    ''' its branch, and the tree is filled again.
    ''' </summary>
    Private Sub DeleteItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast fails if the sender is not a MenuItem; every Delete item built above is one.
        Dim mnuItem As MenuItem = CType(sender, MenuItem)
        Dim node As TreeNode = getSelectedNode(sender, e)
        If node Is Nothing Then Exit Sub
        ' Depth 3 is the default for branches whose items sit directly under the branch node.
        ' Users and computers use 4, one level deeper, which keeps a group node on the same branch
        ' from matching a user delete.
        Dim strBranch As String, intDepth As Integer = 3, strSQL As String
        If mnuItem Is mnuPCDelete Then
            strBranch = "Clients" : intDepth = 4 : strSQL = "Delete From computers Where ComputerID=@id"
        ElseIf mnuItem.Parent Is mnuUsers Then
            strBranch = "Admin\Users and Groups" : intDepth = 4 : strSQL = "Delete From users Where UserID=@id"
        ElseIf mnuItem.Parent Is mnuGroups Then
            ' Groups are matched by name, because fillGroupNodes tags them with their Permissions
            ' string rather than an ID and shows underscores as spaces. A stored name Help_Desk
            ' shows as Help Desk, and REPLACE turns the stored name into the same text so it
            ' matches node.Text.
            strBranch = "Admin\Users and Groups" : strSQL = "Delete From `groups` Where REPLACE(Name,'_',' ')=@name"
        ElseIf mnuItem.Parent Is mnuApps Then
            strBranch = "Admin\Distributed Apps" : strSQL = "Delete From availableapps Where AppID=@id"
        ElseIf mnuItem.Parent Is mnuSchedules Then
            strBranch = "Admin\Schedules" : strSQL = "Delete From schedule Where ScheduleID=@id"
        ElseIf mnuItem.Parent Is mnuReports Then
            strBranch = "Admin\Reports" : strSQL = "Delete From reports Where ReportID=@id"
        Else
            ' Any Delete item not matched above ends here; among the menus built in
            ' buildTreeMenus, only the one under mnuCMDs does.
            strBranch = "Admin\Custom Commands" : strSQL = "Delete From customcommands Where ID=@id"
        End If
        ' Both checks must pass, so a Delete item chosen while a node of another branch or level
        ' is selected does nothing at all.
        If Not node.FullPath.StartsWith(strBranch & "\") OrElse modMainHelper.NodeDepth(node.FullPath) <> intDepth Then Exit Sub
        If MsgBox("Delete " & node.Text & "?", MsgBoxStyle.OkCancel, mnuItem.Text) <> MsgBoxResult.Ok Then Exit Sub
        ' Both parameters are always passed, and each statement uses only the one it names. Val
        ' turns a tag such as "42" into 42, whether the tag was stored as a string (user IDs) or
        ' as an integer (apps). Group tags are Permissions strings, but the group statement never
        ' reads @id.
        objDB.Execute(strSQL, New MySqlParameter("@id", CInt(Val(CStr(node.Tag)))), New MySqlParameter("@name", node.Text))
        refreshNodes()
    End Sub

    ''' <summary>
    ''' Opens the router's page: the location's outside address (its computers' RouterAddress) at the
    ''' location's RouterPort.
    ''' </summary>
    Private Sub mnuRouterConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRouterConfig.Click
        Dim node As TreeNode = getSelectedNode(sender, e)
        ' Depth 3 is the level this handler accepts; the tag of that node is read as the
        ' LocationID.
        If node Is Nothing OrElse modMainHelper.NodeDepth(node.FullPath) <> 3 Then Exit Sub
        Dim prmID As New MySqlParameter("@id", CInt(node.Tag))
        ' Limit 1 without Order By takes whichever matching computer the server returns first, so
        ' when the computers of a location report different router addresses, the one chosen is
        ' not fixed.
        Dim strAddress As String = objDB.GetValue("Select RouterAddress From computers Where LocationID=@id And RouterAddress<>'' Limit 1", "", prmID)
        Dim strPort As String = objDB.GetValue("Select RouterPort From locations Where LocationID=@id", "80", New MySqlParameter("@id", CInt(node.Tag)))
        If strAddress = "" Then
            MsgBox("No address is known for the router at " & node.Text & ".", MsgBoxStyle.Information)
        Else
            ' Only lpFile is set, so the shell opens the http URL with its default handler.
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://" & strAddress & ":" & strPort & "/"})
        End If
    End Sub

    ''' <summary>
    ''' The tray leaves the screen shot where the computer's window shows it.
    ''' </summary>
    Private Sub mnuRequestSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRequestSS.Click
        Dim node As TreeNode = getSelectedNode(sender, e)
        ' Only a node four levels deep under Clients passes, the same level mnuPCDelete treats as
        ' a computer.
        If node Is Nothing OrElse Not node.FullPath.StartsWith("Clients\") OrElse modMainHelper.NodeDepth(node.FullPath) <> 4 Then Exit Sub
        OpenWindow_Computer(sender, e)
    End Sub
#End Region

#Region " Menu bar "
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        refreshNodes()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' g_bExit is set before Close so it is already set when the Closing handler runs, which
        ' sets it too.
        g_bExit = True
        Close()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        OpenWindow_Clients(sender, e)
    End Sub

    ''' <summary>
    ''' A new location of the client selected in the tree, if any.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim node As TreeNode = treeMain.SelectedNode
        Dim ClientID As Integer = 0
        ' When the Clients root itself is selected, its path has no backslash, so ClientID stays 0
        ' and the new location has no client.
        If node IsNot Nothing AndAlso node.FullPath.StartsWith("Clients\") Then
            ' From a location or computer node under a client, this climbs until Level 1, the
            ' client node whose tag holds the ClientID.
            Do While node.Level > 1
                node = node.Parent
            Loop
            ClientID = CInt(node.Tag)
        End If
        ' The second argument 0 is passed to frmLocation together with the ClientID found above.
        ShowWindow("New Location\New Location", Function() New frmLocation(Me, ClientID, 0), "Locations")
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ShowWindow("New Contact\New Contact", Function() New frmContacts(), "Contacts")
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        OpenWindow_Users(sender, e)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ShowWindow("Groups\Groups", Function() New frmGroups(Me))
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        OpenWindow_Agent(sender, e)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        OpenWindow_DAgent(sender, e)
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        OpenWindow_Ticket(Nothing, e)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        pnlTree.Visible = Not pnlTree.Visible
        NavSplitter.Visible = pnlTree.Visible
        g_configWindows("Navigation_Visible") = pnlTree.Visible
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        OpenWindow_Sensors()
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        barTools.Visible = Not barTools.Visible
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        pnlTaskBar.Visible = Not pnlTaskBar.Visible
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        barStatus.Visible = Not barStatus.Visible
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' fillContactNodes adds the contact ID in parentheses while this flag is set. refreshNodes
        ' is called so the tree is drawn again with the new setting.
        bShowIDs = Not bShowIDs
        MenuItem17.Checked = bShowIDs
        refreshNodes()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        OpenWindow_Alerts(sender, e)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        OpenWindow_Tickets(sender, e)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        OpenWindow_UserDash()
    End Sub

    Private Sub mnuViewReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuViewReports.Click
        OpenWindow_Reports(sender, e)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        OpenWindow_ViewAgents(sender, e)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        OpenWindow_ViewAgentsList(sender, e)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        OpenWindow_ScheduledCommands("Scheduled Commands")
    End Sub

    Private Sub mnuScripting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScripting.Click
        OpenWindow_Console()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        OpenWindow_CustomCommands(sender, e)
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        OpenWindow_DistributedApps(sender, e)
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        ' refreshNodes is called after LinkStartup, so whatever it changed shows up in the tree.
        LinkStartup(objDB)
        refreshNodes()
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        OpenWindow_Schedules(sender, e)
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        ShowWindow("Network Map\Network Map", Function() New frmImageViewer(DrawNetwork()))
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        ' Nodes(0).Nodes(0) is the User Configurations node in the root layout built in
        ' frmMain_Load; MenuItem38 passes the Help node, Nodes(0).Nodes(1), the same way.
        OpenWindow_Options(treeMain.Nodes(0).Nodes(0).FullPath)
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        g_OpenWindows.CloseAll()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Openwindow_Help(treeMain.Nodes(0).Nodes(1).FullPath)
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim frmTip As New frmTips
        ' ShowDialog blocks until the tips window closes, and a form shown modally is not disposed
        ' when it closes, hence the Dispose call after it.
        frmTip.ShowDialog(Me)
        frmTip.Dispose()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        ' The version comes from the running assembly, not from m_CurrentVersion, which goes into
        ' the window title.
        MsgBox(Me.Text & vbCrLf & "Version " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf & Settings.WelcomeMessage, MsgBoxStyle.Information, "About")
    End Sub

    ''' <summary>
    ''' Status IN (1) or BUSY (2), at no client; OUT is OutOfOfficeClick.
    ''' </summary>
    Private Sub MenuItem61_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem61.Click, MenuItem62.Click
        ' One handler serves both items: MenuItem61 sets status 1, and any other sender, that is
        ' MenuItem62, sets 2.
        Dim intStatus As Integer = If(sender Is MenuItem61, 1, 2)
        ' ClientID is set to 0 with the status, so neither IN nor BUSY keeps the technician at a
        ' client.
        objDB.Execute("Update Users_Extend Set Status=@status, ClientID=0 Where UserID=@user", New MySqlParameter("@status", intStatus), New MySqlParameter("@user", g_Permissions.UserID))
        barStatus.Panels(0).Text = If(intStatus = 1, "IN", "BUSY")
    End Sub
#End Region

#Region " Toolbar, navigation panel, task bar "
    Private Sub barTools_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles barTools.ButtonClick
        ' Buttons are matched by reference, and a button not listed here does nothing.
        If e.Button Is toolRefresh Then
            refreshNodes()
        ElseIf e.Button Is toolSearch Then
            OpenWindow_Search()
        ElseIf e.Button Is toolTimeSheet Then
            OpenWindow_TimeSheet(sender, e)
        ElseIf e.Button Is toolTickets Then
            OpenWindow_Tickets(sender, e)
        ElseIf e.Button Is toolAlerts Then
            OpenWindow_Alerts(sender, e)
        ElseIf e.Button Is toolDashBoard Then
            OpenWindow_DashBoard(sender, e)
        ElseIf e.Button Is toolAgents Then
            OpenWindow_ViewAgents(sender, e)
        ElseIf e.Button Is toolSensor Then
            OpenWindow_Sensors()
        ElseIf e.Button Is toolNetMap Then
            ' The network map button reuses the menu handler, so both always open the same window.
            MenuItem31_Click(sender, e)
        ElseIf e.Button Is toolUserDash Then
            OpenWindow_UserDash()
        End If
    End Sub

    Private Sub btnTreeClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeClose.Click
        ' Unlike MenuItem15, which toggles the panel, this only hides it, and it also saves the
        ' hidden state for the next start.
        pnlTree.Hide()
        NavSplitter.Hide()
        g_configWindows("Navigation_Visible") = False
    End Sub

    Private Sub pnlTaskBar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTaskBar.Resize
        ' The task buttons are laid out again on every resize, so they follow the panel's current
        ' size.
        layoutTaskButtons(pnlTaskBar)
    End Sub

    ''' <summary>
    ''' clsTimers refreshes the dashboard kept under this key.
    ''' </summary>
    Friend Sub OpenWindow_UserDash()
        ' Both the menu item MenuItem20 and the toolbar button toolUserDash come here.
        ShowWindow("AgentWizard\AgentWizard", Function() New frmUserDash)
    End Sub

    Friend Sub OpenWindow_Sensors()
        ' Keeps a single sensors window. A new one is made only when none exists yet or the old
        ' one was disposed after closing; otherwise the open one gets focus.
        If objFrmSensors Is Nothing OrElse objFrmSensors.IsDisposed Then
            objFrmSensors = New frmStatus
            ' The Sensors key decides whether the window lives inside this MDI window or floats on
            ' its own. It is a different key from Sensors_Visible, which only controls reopening
            ' at start.
            If CBool(g_configWindows("Sensors")) Then objFrmSensors.MdiParent = Me
            objFrmSensors.Show()
        Else
            objFrmSensors.Focus()
        End If
    End Sub
#End Region

End Class
