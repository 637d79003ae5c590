' Builds and refreshes the main navigation tree and handles many of the main form's menu commands.
' refreshNodes drives a full rebuild: it saves the expanded nodes and scroll position, reloads
' permissions, refreshes the offline and tray lists, then calls the fill routines in a fixed order
' because each one finds its root node by a hard-coded index. The fills place Admin at root 1,
' Alerts, Scheduled Commands and Agents at roots 2 to 4, and Clients and History at roots 5 and 6.
' Between rebuilds, tmrStatus_Tick reports new alerts and messages and recolours computer nodes in
' place, using the same lists and the same image rules as FillNodes. The Out of Office menus that
' FillNodes builds, and other link menus, carry a target after a ChrW(0) in their text, which the
' click handlers split off.
Imports System.DirectoryServices
Imports System.Runtime.InteropServices
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' The update check runs only when branding flag 8 is false. A response header newer than
    ''' either the running assembly's minor version or the Config table's MinorVersion shows the
    ''' "updates available" message; 64 is the information icon style.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        If CBool(Settings.Branding(8)) = False Then
            Try
                ' The URL comes from the VersionURL app setting, and the built-in address is used
                ' only when that setting is absent.
                Dim WebReq As System.Net.WebRequest = System.Net.WebRequest.Create(If(System.Configuration.ConfigurationManager.AppSettings("VersionURL"), "http://www.vendor.example/Version/version.asp"))
                Dim WebResp As System.Net.WebResponse = WebReq.GetResponse
                ' Example: a WKSVersion header of 12 against an assembly minor version of 11
                ' reports updates, whatever SVCVersion says. A missing header or a failed request
                ' lands in the empty Catch, so the user sees nothing at all.
                If (CInt(WebResp.Headers("WKSVersion")) > Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor _
                   Or CInt(WebResp.Headers("SVCVersion")) > CInt(objDB.GetValue("Select MinorVersion From Config", "-9999"))) Then
                    MsgBox("System Updates available. Download at www.vendor.example", 64)
                Else
                    MsgBox("System is current no updates are available.", 64)
                End If
                ' The response is closed only on the success path; an exception between
                ' GetResponse and here skips this line.
                WebResp.Close()
            Catch
            End Try
        End If
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        OpenWindow_Quotes(sender, e)
    End Sub

    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        OpenWindow_Parts(sender, e)
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        OpenWindow_Search()
    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        OpenWindow_Export()
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem53_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim frmServerStatus As New frmServerStatus
        frmServerStatus.Show()
    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        ' The guide document is opened by the shell from the WksInstall folder under the LTShare
        ' path in g_LTConfig, so whichever program the system associates with .doc files opens it.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = g_LTConfig("LTShare").ToString & "\WksInstall\SystemGuide.doc"})
    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        OpenWindow_DashBoard(sender, e)

    End Sub

    Private Sub MenuLink_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim objMenu As MenuItem
        objMenu = CType(sender, MenuItem)
        ' The menu text holds the caption, ChrW(0), then the target passed to the shell. For
        ' "Manual" & ChrW(0) & "C:\x.pdf" the target is "C:\x.pdf". Without a ChrW(0), IndexOf
        ' returns -1, the start becomes 0, and the whole caption is used as the target.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = objMenu.Text.Substring(objMenu.Text.IndexOf(ChrW(0)) + 1)})
    End Sub

    ''' <summary>
    ''' Items of the report menu run their report. Items of the install menu queue the install of
    ''' that distributed app on the computers selected in the list or the tree.
    ''' </summary>
    Private Sub MenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As MenuItem = CType(sender, MenuItem)
        If mnuItem.Parent Is mnuReportGen Then
            OpenWindow_ReportGen(sender, e)
        ElseIf mnuItem.Parent Is mnuInstallApp Then
            ' AppID stays 0 when no available app has a Name equal to the menu caption. If several
            ' apps share that name, the last one in the hashtable's enumeration order wins.
            Dim AppID As Integer = 0
            For Each objEntry As DictionaryEntry In g_AvailableApps
                Dim objTable As Hashtable = CType(objEntry.Value, Hashtable)
                If objTable("Name").ToString = mnuItem.Text Then AppID = CInt(objTable("AppID"))
            Next
            Dim lstComputers As New ArrayList
            Dim ctxMenu As ContextMenu = mnuItem.GetContextMenu
            ' When the menu was opened over a ListView, every selected row's Tag is taken as a
            ' computer ID. Otherwise only the tree's selected node counts.
            If ctxMenu IsNot Nothing AndAlso TypeOf ctxMenu.SourceControl Is ListView Then
                For Each lvItem As ListViewItem In CType(ctxMenu.SourceControl, ListView).SelectedItems
                    lstComputers.Add(CInt(lvItem.Tag))
                Next
            Else
                Dim selectedNode As TreeNode = getSelectedNode(sender, e)
                ' A tree node is used only if it lies under the Clients root at the depth
                ' NodeDepth reports as 4, the level where FillNodes puts computer nodes. Any other
                ' selection leaves the list empty, and no command is sent.
                If selectedNode IsNot Nothing AndAlso selectedNode.FullPath.StartsWith("Clients\") AndAlso NodeDepth(selectedNode.FullPath) = 4 Then
                    lstComputers.Add(CInt(selectedNode.Tag))
                End If
            End If
            For Each ComputerID As Integer In lstComputers
                ' One command is queued per computer, with the app ID sent as text in the
                ' command's parameter string.
                sendCommand(ComputerID, modEnums.RemoteCommandIDs.RemoteControl, CStr(AppID), -1, False, 0, "")
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Out of Office menus and "Set Techs Location" carry the text, ChrW(0) and a ClientID: the
    ''' technician is marked OUT (status 3) at that client, or at none for an item without one.
    ''' </summary>
    Private Sub OutOfOfficeClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniOUTOffice.Click, MenuItem63.Click
        Dim strText As String = CType(sender, MenuItem).Text
        Dim ClientID As Integer = 0
        ' Example: a caption of "Acme" & ChrW(0) & "17" gives ClientID 17. A caption with no
        ' ChrW(0) keeps 0, which is stored as the client and shows plain "OUT" below.
        If strText.IndexOf(ChrW(0)) > -1 Then ClientID = CInt(strText.Substring(strText.IndexOf(ChrW(0)) + 1))
        objDB.Execute("Update Users_Extend Set Status=3, ClientID=@client Where UserID=@user", New MySql.Data.MySqlClient.MySqlParameter("@client", ClientID), New MySql.Data.MySqlClient.MySqlParameter("@user", g_Permissions.UserID))
        If ClientID > 0 Then
            barStatus.Panels(0).Text = "OUT at " & getClientName(ClientID, objDB)
        Else
            barStatus.Panels(0).Text = "OUT"
        End If
    End Sub

    Private Sub MenuItem28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        OpenWindow_TimeSheet(sender, e)
    End Sub
    ''' <summary>
    ''' The pending tree click is forgotten when the pointer leaves the tree, as it is when
    ''' tmrTreeClick fires.
    ''' </summary>
    Private Sub treeMain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeMain.MouseLeave
        TreeLeftClick = ""
    End Sub

    Private Sub treeMain_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeMain.BeforeExpand

    End Sub

    Private Sub treeMain_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeMain.BeforeCollapse

    End Sub

    Private Sub tmrTreeClick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTreeClick.Tick
        If Not TreeLeftClick Is Nothing AndAlso TreeLeftClick.Length > 0 Then
            Dim Secondsdiff As TimeSpan = Now.Subtract(LastClick)
            ' Only the Seconds component of the elapsed span is tested, so the click is cleared
            ' once that component reaches 2. For example, 2.3 s elapsed clears it, while 1.9 s
            ' does not.
            If Secondsdiff.Seconds > 1 Then
                TreeLeftClick = ""
            End If
        End If
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        OpenWindow_ViewInfo(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the database. The status timer is switched off for the duration
    ''' so that its tick cannot walk the tree while nodes are being cleared and re-added.
    ''' </summary>
    Friend Sub refreshNodes()
        Dim SI As ScrollInfoStruct
        Me.Cursor = Cursors.AppStarting
        tmrStatus.Enabled = False
        Try

            ' The expanded state is saved before the fills clear the child nodes, and it is
            ' restored by path once they are re-added below.
            Settings.setExpandedNodes(Me.treeMain, Nothing)
            Try
                'See if date in last login (permissions change)
                Dim cnt As Long = DateDiff(DateInterval.Second, CDate(objDB.GetValue("Select Last_Date from Users where Name='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(g_UserName, "")) & "'", "-9999")), Now())
                ' Permissions are reloaded only when the user's Last_Date is more than 45 seconds
                ' old. Example: at 30 seconds the user is told to wait 15 more seconds, and the
                ' old permissions stay in force for this fill.
                If cnt > 45 Then
                    g_Permissions = New clsPermissions(g_UserName, objDB)
                Else
                    MsgBox("Permissions haven't taken effect yet. Please wait " & 45 - cnt & "secs and refresh.")
                End If
            Catch
                ' Any failure to read or convert Last_Date falls back to reloading permissions at
                ' once.
                g_Permissions = New clsPermissions(g_UserName, objDB)
            End Try
            ' The vertical scroll position is read through the Win32 scroll info call. cbSize must
            ' be set to the structure size, and SIF_POS asks for the position only. The position
            ' is kept in Scroll until the tree is rebuilt.
            SI.fMask = ScrollInfoMask.SIF_POS
            SI.cbSize = Marshal.SizeOf(SI)
            LibWrap.GetScrollInfo(treeMain.Handle, ScrollBarDirection.SB_VERT, SI)
            Scroll = SI.nPos
            SI = Nothing

            ' BeginUpdate stops the tree from repainting during the many adds, and every path
            ' through the Try reaches EndUpdate.
            treeMain.BeginUpdate()
            g_Timers.RefreshMenus(objDB)
            ' These refill g_OfflinePCs and g_RunningTray, which FillNodes reads when it picks
            ' each computer's colour and image, so they must run before FillNodes.
            getOfflinePCs(objDB)
            getRunningTrays(objDB)
            'Fill Admin First
            barStatus.Panels(0).Text = "Filling Admin"
            ' The order of these calls matters. FillAdminNodes creates root 1, FillAgentNodes
            ' creates roots 2 to 4 and FillNodes creates roots 5 and 6, each only when the tree
            ' has too few roots, so a different order would put nodes at the wrong indices.
            FillAdminNodes()
            fillCCommands(objDB)
            If (g_Permissions.AccessRead(Permissions.AvailableApps)) Then
                barStatus.Panels(0).Text = "Filling Links"
                fillAppsNodes(objDB)
            End If
            'Fill Agents Second
            barStatus.Panels(0).Text = "Filling Agents"
            FillAgentNodes(objDB)
            If (g_Permissions.AccessRead(Permissions.Groups)) Then
                barStatus.Panels(0).Text = "Filling Groups"
                fillGroupNodes(objDB)
            End If
            If (g_Permissions.AccessRead(Permissions.Users) And g_Permissions.AccessRead(Permissions.Groups)) Then
                barStatus.Panels(0).Text = "Filling Users"
                fillUserNodes(objDB)
            End If
            If (g_Permissions.AccessRead(Permissions.Contacts)) Then
                barStatus.Panels(0).Text = "Filling Contacts"
                fillContactNodes(objDB)
            End If

            barStatus.Panels(0).Text = "Filling Computers"
            FillNodes(objDB)
            If g_Permissions.AccessRead(Permissions.Schedule) Then
                barStatus.Panels(0).Text = "Filling Schedule"
                fillScheduleNodes(objDB)
            End If
            If g_Permissions.AccessRead(Permissions.Reports) Then
                barStatus.Panels(0).Text = "Filling Reports"
                fillReportNodes(objDB)
            End If
            If g_Permissions.AccessRead(Permissions.Links) Then
                barStatus.Panels(0).Text = "Filling Links"
                fillLinkNodes(objDB)
            End If
            ' The expanded nodes are restored before EndUpdate so that the tree repaints once in
            ' its final shape.
            Settings.getExpandedNodes(Me.treeMain, Nothing)
            treeMain.EndUpdate()

            ' SI was reset to its default value after the read, so the mask and size are set again
            ' before the saved position is written back.
            SI.fMask = ScrollInfoMask.SIF_POS
            SI.nPos = Scroll
            SI.cbSize = Marshal.SizeOf(SI)
            LibWrap.SetScrollInfo(treeMain.Handle, ScrollBarDirection.SB_VERT, SI, True)
            SI = Nothing
        Catch ex As Exception
            ' On failure the scroll position is not restored, and the tree keeps whatever the
            ' fills added before the exception.
            treeMain.EndUpdate()
            MsgBox("Unable to fill the tree. " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        setStatus()
        ' With UpdateStatus on, the timer resumes periodic checks. Otherwise one check runs at
        ' once, so the alert count and colours still reflect this refresh.
        If CBool(g_configWindows("UpdateStatus")) Then
            tmrStatus.Enabled = True
        Else
            tmrStatus_Tick(Me, Nothing)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The counts are the ones FillNodes kept for the clients the user is allowed to see.
    ''' </summary>
    Private Sub setStatus()
        barStatus.Panels(0).Text = m_ClientCount & " Clients, " & m_LocationCount & " Locations, " & m_ComputerCount & " Computers"
    End Sub

    ''' <summary>
    ''' Between tree fills: tells of alerts newer than lastalert and of messages for this user,
    ''' refreshes an open alerts window, and recolours the computers that went offline or whose
    ''' tray started or stopped, as FillNodes colours them.
    ''' </summary>
    Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick
        Try
            Dim intAlerts As Integer = 0, intMessages As Integer = 0
            ' Alerts are counted only when they are newer than lastalert, on the timer's own
            ' connection objDBTmr rather than the one used by the fills.
            Dim dsAlerts As DataSet = objDBTmr.ExecuteDataTable("Select Count(*), DATE_FORMAT(Max(AlertDate),'%Y-%m-%d %H:%i:%s') From Alerts Where AlertDate > @last", New MySql.Data.MySqlClient.MySqlParameter("@last", lastalert))
            If dsAlerts IsNot Nothing AndAlso CInt(dsAlerts.Tables(0).Rows(0)(0)) > 0 Then
                intAlerts = CInt(dsAlerts.Tables(0).Rows(0)(0))
                ' lastalert moves to the newest alert date in the same text format, so the next
                ' tick counts only alerts that arrived after it. It stays unchanged when the count
                ' is 0.
                lastalert = dsAlerts.Tables(0).Rows(0)(1).ToString
            End If
            ' Messages are "userID~date~text" pieces separated by "|".
            For Each strMessage As String In objDBTmr.GetValue("Select Messages From Users_Extend Where UserID=@user", "", New MySql.Data.MySqlClient.MySqlParameter("@user", g_Permissions.UserID)).Split("|"c)
                If strMessage.IndexOf("~") > -1 Then intMessages += 1
            Next
            ' The status bar is overwritten only when something new was found; otherwise it keeps
            ' the client counts set by setStatus.
            If intAlerts > 0 Or intMessages > 0 Then
                barStatus.Panels(0).Text = intAlerts & " New Alerts, " & intMessages & " Messages"
                If objFrmAlerts IsNot Nothing AndAlso Not objFrmAlerts.IsDisposed Then objFrmAlerts.displayData()
            End If

            ' The lists are re-read on the timer connection, so the recolouring below matches the
            ' database at this tick.
            getOfflinePCs(objDBTmr)
            getRunningTrays(objDBTmr)
            ' The walk runs only when root 5 (Clients) exists. It goes through client, location
            ' and location-child levels, so device nodes, which sit one level deeper under the
            ' network node, are never visited.
            If treeMain.GetNodeCount(False) > 5 Then
                For Each nodeClient As TreeNode In treeMain.Nodes(5).Nodes
                    For Each nodeLocation As TreeNode In nodeClient.Nodes
                        For Each nodeComputer As TreeNode In nodeLocation.Nodes
                            ' Computer nodes have image 11 or 40; the network node has 64.
                            If nodeComputer.ImageIndex = 11 Or nodeComputer.ImageIndex = 40 Then
                                If g_OfflinePCs.Contains(CStr(nodeComputer.Tag)) Then
                                    nodeComputer.ForeColor = Color.FromArgb(CInt(g_configColors("NavOffline")))
                                Else
                                    nodeComputer.ForeColor = Color.Black
                                End If
                                If g_RunningTray.Contains(CStr(nodeComputer.Tag)) Then
                                    nodeComputer.ImageIndex = 40
                                Else
                                    nodeComputer.ImageIndex = 11
                                End If
                                nodeComputer.SelectedImageIndex = nodeComputer.ImageIndex
                            End If
                        Next
                    Next
                Next
            End If
        Catch ex As Exception
            g_Logger.LogEvent("Status Timer " & ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the Clients tree at root 5 and a parallel History tree at root 6 from a single sorted
    ''' query, and rebuilds the four Out of Office menus. Clients and locations are added to both
    ''' trees at the same child positions, so currentClientNode and currentLocationNode index either
    ''' tree.
    ''' </summary>
    Private Sub FillNodes(ByRef dbConn As db)
        Dim CurrentLocation As Integer
        Dim CurrentClient As Integer
        Dim currentClientNode As Integer
        Dim ClientNodeIdx As Integer = 5
        Dim currentLocationNode As Integer
        Dim currentComputerNode As Integer
        Dim FavNodeIdx As Integer = 6
        Dim strTreeValue As String
        Dim rsData As Data.DataSet
        Dim C As Integer

        ' The two roots are added only on the first fill, and they land at 5 and 6 only if roots 0
        ' to 4 already exist.
        If treeMain.GetNodeCount(False) <= ClientNodeIdx Then
            treeMain.Nodes.Add("Clients")
            treeMain.Nodes.Add("History")
            treeMain.Nodes(ClientNodeIdx).ImageIndex = 14
            treeMain.Nodes(ClientNodeIdx).SelectedImageIndex = 14
            treeMain.Nodes(FavNodeIdx).ImageIndex = 17
            treeMain.Nodes(FavNodeIdx).SelectedImageIndex = 17
        End If
        ' A second connection is used for the per-location device queries, because dbConn's result
        ' is still being walked. It is closed at the end of the method.
        Dim objTempDB As New db

        ' The union returns one row per computer, one row with computerID 0 for each location that
        ' has no computers, and one row with locationID 0 for each client that has no locations.
        ' The rows are ordered so that each client's rows, and within them each location's rows,
        ' come together.
        Dim sbFill As New System.Text.StringBuilder
        'get Reader
        sbFill.Append("select distinct clients.Name as Client, locations.Name as Location, computers.Name as Computer, ")
        sbFill.Append(" clients.clientID, locations.locationID, computers.computerID, computers.RouterAddress From Clients, Locations, ")
        sbFill.Append(" computers where computers.clientID = clients.clientID ")
        sbFill.Append(" and locations.clientID = clients.clientID and computers.locationID = locations.locationID ")

        sbFill.Append("union ")
        sbFill.Append("select distinct clients.Name as Client, locations.Name as Location, ' ' as Computer, ")
        sbFill.Append(" clients.clientID, locations.locationID, 0 as computerID, ' ' as RouterAddress From Clients, Locations where ")
        sbFill.Append(" locations.clientID = clients.clientID ")
        sbFill.Append(" and locations.LocationID NOT in (SELECT distinct locationid from computers) ")
        sbFill.Append("union ")
        sbFill.Append("select distinct clients.Name as Client, ' ' as Location, ' ' as Computer, ")
        sbFill.Append(" clients.clientID, 0 as locationID, 0 as computerID, ' ' as RouterAddress From Clients where ")
        sbFill.Append(" clients.clientID NOT in (SELECT distinct clientid from locations) ")

        sbFill.Append(" order by  client, location, computer ")
        dbConn.SQLString = sbFill.ToString
        sbFill.Remove(0, sbFill.Length)
        rsData = dbConn.ExecuteDataTable(dbConn.SQLString)

        ' Both trees and the menus are cleared and refilled in full on every call, so nothing from
        ' an earlier fill survives.
        treeMain.Nodes(ClientNodeIdx).Nodes.Clear()
        treeMain.Nodes(FavNodeIdx).Nodes.Clear()

        mniOUTOfficeAF.MenuItems.Clear()
        mniOUTOfficeGM.MenuItems.Clear()
        mniOUTOfficeNS.MenuItems.Clear()
        mniOUTOfficeTZ.MenuItems.Clear()

        strTreeValue = ""
        m_ComputerCount = 0
        m_ClientCount = 0
        m_LocationCount = 0
        ' -1 means no node yet, so the first increment points at child 0.
        currentClientNode = -1
        currentLocationNode = -1

        ' CurrentClient and CurrentLocation start at 0 and then hold the IDs from the previous
        ' kept row. A change from that value starts a new node, and ID 0 never starts one.
        For Each r As DataRow In rsData.Tables(0).Rows
            ' A client is skipped unless its ID is one of the comma lists Clients and SecClients,
            ' or Clients is "0" after trailing commas are trimmed, which admits every client.
            If InStr("," & g_Permissions.Clients & "," & g_Permissions.SecClients & ",", "," & r("clientID").ToString & ",") <= 0 Then
                If g_Permissions.Clients.TrimEnd(","c) <> "0" Then
                    Continue For
                End If
            End If
            ' A new client is detected only by comparison with the previous row. This relies on
            ' the ORDER BY grouping all of a client's rows together.
            If CInt(r("clientID")) <> CurrentClient AndAlso CInt(r("clientID")) <> 0 Then
                currentClientNode += 1
                If bShowIDs Then
                    strTreeValue = r("Client").ToString & " (" & r("clientID").ToString & ")"
                Else
                    strTreeValue = r("Client").ToString
                End If
                ' The same caption and Tag go to Clients and to History, which keeps the two
                ' subtrees at matching indices.
                With treeMain.Nodes(ClientNodeIdx).Nodes.Add(strTreeValue)
                    .Tag = r("clientID")
                    .ImageIndex = 15
                    .SelectedImageIndex = 15
                End With
                With treeMain.Nodes(FavNodeIdx).Nodes.Add(strTreeValue)
                    .Tag = r("clientID")
                    .ImageIndex = 15
                    .SelectedImageIndex = 15
                    'favorites
                End With
                ' The client's first letter, lowercased, picks the menu by character code: up to
                ' 102 ("f") goes to A-F, 103 to 109 to G-M, 110 to 115 to N-S, and the rest to
                ' T-Z. Digits and other low symbols therefore fall into A-F, and "Zeta" (122)
                ' falls into T-Z. An empty name would make Substring throw.
                C = Asc(r("Client").ToString.Substring(0, 1).ToLower)
                If C <= 102 Then
                    ' The caption is built as name, ChrW(0), ID, which is the format
                    ' OutOfOfficeClick splits.
                    mniOUTOfficeAF.MenuItems.Add(r("Client").ToString & ChrW(0) & r("clientID").ToString, AddressOf OutOfOfficeClick)
                ElseIf C >= 103 And C <= 109 Then
                    mniOUTOfficeGM.MenuItems.Add(r("Client").ToString & ChrW(0) & r("clientID").ToString, AddressOf OutOfOfficeClick)
                ElseIf C >= 110 And C <= 115 Then
                    mniOUTOfficeNS.MenuItems.Add(r("Client").ToString & ChrW(0) & r("clientID").ToString, AddressOf OutOfOfficeClick)
                Else
                    mniOUTOfficeTZ.MenuItems.Add(r("Client").ToString & ChrW(0) & r("clientID").ToString, AddressOf OutOfOfficeClick)
                End If
                m_ClientCount += 1
                ' Location numbering restarts for each client, so the next location becomes child
                ' 0 of the new client node.
                currentLocationNode = -1
            End If

            ' A location row that arrives under a client row skipped by the permission filter
            ' would index a client node that does not exist. Rows with locationID 0 add no
            ' location.
            If CInt(r("locationID")) <> CurrentLocation AndAlso CInt(r("locationID")) <> 0 Then
                currentLocationNode += 1
                If bShowIDs Then
                    strTreeValue = r("Location").ToString & " (" & r("locationID").ToString & ")"
                Else
                    strTreeValue = r("Location").ToString
                End If
                With treeMain.Nodes(ClientNodeIdx).Nodes(currentClientNode).Nodes.Add(strTreeValue)
                    .Tag = r("locationID")
                    .ImageIndex = 16
                    .SelectedImageIndex = 16
                End With
                With treeMain.Nodes(FavNodeIdx).Nodes(currentClientNode).Nodes.Add(strTreeValue)
                    .Tag = r("locationID")
                    .ImageIndex = 16
                    .SelectedImageIndex = 16
                End With
                ' With NetworkDevices read access, each location's first child is a network node.
                ' It lists the NetworkDevices rows and the IPs of that location's computers, in
                ' numeric IP order through INET_ATON.
                If g_Permissions.AccessRead(Permissions.NetworkDevices) Then
                    Try
                        With treeMain.Nodes(ClientNodeIdx).Nodes(currentClientNode).Nodes(currentLocationNode).Nodes.Add("Network - " & r("RouterAddress").ToString)
                            .Tag = 0
                            .ImageIndex = 64
                            .SelectedImageIndex = 64
                            ' The device rows for one location are fetched per location on
                            ' objTempDB, and the location ID is inserted as an integer.
                            Dim rsTmp As Data.DataSet = objTempDB.ExecuteDataTable("(Select Name,Ipaddress,DeviceID,DeviceType from NetworkDevices Where LocationID=" & CInt(r("locationID")).ToString & ") UNION DISTINCT (Select Computers.Name,Network.IP,0,5 From Network Left join Computers on Computers.Computerid=Network.ComputerID Where Computers.LocationID=" & CInt(r("locationID")).ToString & ") Order By INET_ATON(IPAddress);")
                            Dim txt As String
                            For Each l As Data.DataRow In rsTmp.Tables(0).Rows
                                ' Rows whose address reads "-9999" get no node.
                                If l("Ipaddress").ToString <> "-9999" Then
                                    If l("Name").ToString = l("Ipaddress").ToString Then
                                        txt = l("Ipaddress").ToString
                                    Else
                                        txt = l("Ipaddress").ToString & " - " & l("Name").ToString
                                    End If
                                    With .Nodes.Add(txt)
                                        .Tag = l("DeviceID")
                                        ' DeviceType picks the icon. Type 5 is the value the query
                                        ' gives to computers found through the Network table, and
                                        ' any unlisted type uses image 2.
                                        Select Case CInt(l("DeviceType"))
                                            Case 1
                                                .ImageIndex = 57
                                                .SelectedImageIndex = 57
                                            Case 2
                                                .ImageIndex = 58
                                                .SelectedImageIndex = 58
                                            Case 3
                                                .ImageIndex = 59
                                                .SelectedImageIndex = 59
                                            Case 4
                                                .ImageIndex = 60
                                                .SelectedImageIndex = 60
                                            Case 5
                                                .ImageIndex = 26
                                                .SelectedImageIndex = 26
                                            Case 6
                                                .ImageIndex = 69
                                                .SelectedImageIndex = 69
                                            Case Else
                                                .ImageIndex = 2
                                                .SelectedImageIndex = 2
                                        End Select
                                    End With
                                End If
                            Next
                            rsTmp = Nothing
                        End With
                    Catch ex As Exception
                    End Try
                End If
                ' Any failure in the device listing is swallowed, and the location is still
                ' counted with its node kept.
                m_LocationCount += 1
                currentComputerNode = 0
            End If
            ' Placeholder rows carry computerID 0 and add no computer.
            If CInt(r("ComputerID")) <> 0 Then
                Dim i As Integer = 0
                Dim bFontColor As Color = Color.Black
                Dim strComputer As String = r("Computer").ToString
                i = 11
                bFontColor = Color.Black
                ' Images 11 and 40 and the NavOffline colour follow the same rules that
                ' tmrStatus_Tick later applies. Tags hold the computer ID, so CStr(Tag) matches
                ' the ID strings in both lists.
                If g_RunningTray.Contains(CStr(r("ComputerID"))) Then
                    i = 40
                End If
                If g_OfflinePCs.Contains(CStr(r("ComputerID"))) Then
                    bFontColor = Color.FromArgb(CInt(g_configColors("NavOffline")))

                End If
                If bShowIDs Then
                    strTreeValue = r("Computer").ToString & " (" & r("computerID").ToString & ")"
                Else
                    strTreeValue = r("Computer").ToString
                End If
                ' The Clients copy needs Computers read access and the History copy needs
                ' ComputersHistory, so either tree can lack a computer that the other shows.
                If g_Permissions.AccessRead(Permissions.Computers) Then
                    With treeMain.Nodes(ClientNodeIdx).Nodes(currentClientNode).Nodes(currentLocationNode).Nodes.Add(strTreeValue)
                        .Tag = r("computerID")
                        .ForeColor = bFontColor
                        .ImageIndex = i
                        .SelectedImageIndex = i
                    End With
                End If
                If g_Permissions.AccessRead(Permissions.ComputersHistory) Then
                    With treeMain.Nodes(FavNodeIdx).Nodes(currentClientNode).Nodes(currentLocationNode).Nodes.Add(strTreeValue)
                        .Tag = r("computerID")
                        .ImageIndex = 17
                        .SelectedImageIndex = 17
                    End With
                End If
                ' The computer is counted even when neither permission let it be shown.
                m_ComputerCount += 1
                currentComputerNode += 1
            End If
            'Save Last value to compare to
            CurrentClient = CInt(r("clientID"))
            CurrentLocation = CInt(r("locationID"))
        Next
        rsData = Nothing
        ' setStatus shows the counts gathered during this fill.
        objTempDB.Close()
        setStatus()
    End Sub
    'take the database query results and list the agents
    Private Sub FillAgentNodes(ByRef dbConn As db)
        Dim nodeAgent As TreeNode
        ' currentClientNode here is the root index of the Alerts node, and Agents is the root
        ' index of the Agents node. Both are fixed by the order in which the roots are added
        ' below.
        Dim currentClientNode As Integer = 2
        Dim Agents As Integer = 4

        Dim nodeAutomatedAgents As TreeNode
        Dim AutomatedNodeIdx As Integer = 3
        Dim intAgent, i As Integer

        Dim currentLocationNode As Integer
        Dim currentComputerNode As Integer

        ' The Alerts, Scheduled Commands and Agents roots are added only when the tree has no more
        ' than two roots, so they land at indices 2 to 4 after Admin.
        If treeMain.GetNodeCount(False) <= currentClientNode Then
            With treeMain.Nodes.Add("Alerts")
                .ImageIndex = 80
                .SelectedImageIndex = 80
            End With
            With treeMain.Nodes.Add("Scheduled Commands")
                .ImageIndex = 34
                .SelectedImageIndex = 34
            End With
            nodeAgent = treeMain.Nodes.Add("Agents")
            With nodeAgent
                .ImageIndex = 70
                .SelectedImageIndex = 70
            End With
        End If

        ' Without insert, update or delete rights on Agents, the subtrees are neither cleared nor
        ' refilled, so they keep any nodes they already had.
        If g_Permissions.AccessInsert(Permissions.Agents) Or _
            g_Permissions.AccessDelete(Permissions.Agents) Or _
            g_Permissions.AccessUpdate(Permissions.Agents) Then

            Dim sbAgents As New System.Text.StringBuilder

            'get Reader
            sbAgents.Append("select clients.Name as Client, locations.Name as Location, ")
            sbAgents.Append("computers.Name as Computer, agents.Name as AgentName, ")
            sbAgents.Append("clients.clientID, locations.locationID, computers.computerID, agents.AgentID,agents.CheckAction ")
            sbAgents.Append("From Clients, Locations, computers, agents ")
            sbAgents.Append("where computers.clientID = clients.clientID ")
            sbAgents.Append("and computers.locationID = locations.locationID ")
            sbAgents.Append("and agents.computerID = computers.computerID ")
            sbAgents.Append("and agents.ComputerID > 0 and agents.CheckAction>0 ")

            ' The second query part gives each agent with CheckAction 0 a row with all IDs 0, and
            ' the loop files those rows under the Database node.
            sbAgents.Append("UNION select agents.Name as Client, agents.Name as Location, ")
            sbAgents.Append("agents.Name as Computer, agents.Name as AgentName, ")
            sbAgents.Append("0 as clientID, 0 as locationID, 0 as computerID, agents.AgentID,agents.CheckAction ")
            sbAgents.Append("From agents Where agents.CheckAction=0 ")
            sbAgents.Append("order BY client, location, computer, AgentName")
            dbConn.SQLString = sbAgents.ToString
            sbAgents.Remove(0, sbAgents.Length)
            ' The reader stays open on dbConn until the loop ends, and it is closed only on the
            ' normal path.
            Dim rsData As MySql.Data.MySqlClient.MySqlDataReader = dbConn.ExecuteReader(dbConn.SQLString)
            ' Clears the children of root 2 (Alerts) as well as Agents.
            treeMain.Nodes(currentClientNode).Nodes.Clear()
            treeMain.Nodes(Agents).Nodes.Clear()
            ' "Database" is always child 0 of Agents, so client nodes start at child 1.
            nodeAutomatedAgents = treeMain.Nodes(Agents).Nodes.Add("Database")
            With nodeAutomatedAgents
                .ImageIndex = 53
                .SelectedImageIndex = 53
            End With

            ' intAgent is raised before each client node is added, so it equals that node's index.
            ' The first client goes to 1, after Database at 0.
            intAgent = 0
            Dim lngCurrentClient As Integer
            Dim lngCurrentLocation As Integer
            Dim lngCurrentComputer As Integer
            currentLocationNode = -1
            currentComputerNode = -1
            While rsData.Read
                ' Only rows with CheckAction above 0 are placed in the client, location and
                ' computer hierarchy.
                If CInt(rsData("CheckAction")) > 0 Then
                    ' This filter reads only the Clients list, with "0" admitting every client.
                    If InStr("," & g_Permissions.Clients & ",", "," & rsData("clientID").ToString & ",") <= 0 Then
                        If g_Permissions.Clients.TrimEnd(","c) <> "0" Then
                            Continue While
                        End If
                    End If
                    ' The first row's client is compared against 0, which is the starting value of
                    ' lngCurrentClient.
                    If CInt(rsData("clientID")) <> lngCurrentClient Then
                        intAgent += 1
                        With treeMain.Nodes(Agents).Nodes.Add(rsData("Client").ToString)
                            .Tag = rsData("clientID")
                            .ImageIndex = 15
                            .SelectedImageIndex = 15
                        End With

                        currentLocationNode = -1
                    End If
                    ' A new client resets currentLocationNode to -1, so its first location becomes
                    ' child 0. The same reset happens for computers when the location changes.
                    If CInt(rsData("locationID")) <> lngCurrentLocation Then
                        currentLocationNode += 1
                        With treeMain.Nodes(Agents).Nodes(intAgent).Nodes.Add(rsData("Location").ToString)
                            .Tag = rsData("locationID")
                            .ImageIndex = 16
                            .SelectedImageIndex = 16
                        End With

                        i = 0
                        currentComputerNode = -1
                    End If
                    ' A change of computer alone does not reset the location, so several computers
                    ' share one location node.
                    If CInt(rsData("computerID")) <> lngCurrentComputer Then
                        currentComputerNode += 1
                        With treeMain.Nodes(Agents).Nodes(intAgent).Nodes(currentLocationNode).Nodes.Add(rsData("Computer").ToString)
                            .Tag = rsData("computerID")
                            .ImageIndex = 11
                            .SelectedImageIndex = 11
                        End With

                        i = 0
                    End If
                    ' Each row adds one agent under the computer node found by the three running
                    ' indices.
                    With treeMain.Nodes(Agents).Nodes(intAgent).Nodes(currentLocationNode).Nodes(currentComputerNode).Nodes.Add(rsData("AgentName").ToString)
                        .Tag = rsData("AgentID")
                        .ImageIndex = 54
                        .SelectedImageIndex = 54
                    End With
                    lngCurrentClient = CInt(rsData("clientID"))
                    lngCurrentLocation = CInt(rsData("locationID"))
                    lngCurrentComputer = CInt(rsData("computerID"))

                    i += 1
                Else
                    ' Agents with CheckAction 0 are listed flat under Database, with no client,
                    ' location or computer level.
                    With nodeAutomatedAgents.Nodes.Add(rsData("AgentName").ToString)
                        .Tag = rsData("AgentID")
                        .ImageIndex = 52
                        .SelectedImageIndex = 52
                    End With
                End If
            End While
            ' The reader is closed here to free dbConn for the fills that follow.
            rsData.Close()

        End If
    End Sub

    Private Sub FillAdminNodes()
        Dim cAdmin As Integer = 1
        Dim UsersAndGroupsNode As TreeNode
        Dim ContactsNode As TreeNode
        Dim SchedulesNode As TreeNode
        Dim CustomCommandsNode As TreeNode
        Dim ReportsNode As TreeNode
        ' The Admin branch is static. It is built only when the tree has no more than one root, so
        ' later refreshes leave it untouched, and it lands at index 1 only if a root 0 already
        ' exists.
        If treeMain.GetNodeCount(False) <= cAdmin Then
            With treeMain.Nodes.Add("Admin")
                .ImageIndex = 23
                .SelectedImageIndex = 23
            End With
            UsersAndGroupsNode = treeMain.Nodes(cAdmin).Nodes.Add("Users and Groups")
            With UsersAndGroupsNode
                .ImageIndex = 32
                .SelectedImageIndex = 32
            End With
            Dim DistAppsNode As TreeNode = treeMain.Nodes(cAdmin).Nodes.Add("Distributed Apps")
            With DistAppsNode
                .ImageIndex = 25
                .SelectedImageIndex = 25
            End With
            ContactsNode = treeMain.Nodes(cAdmin).Nodes.Add("Contacts")
            With ContactsNode
                .ImageIndex = 25
                .SelectedImageIndex = 25
            End With
            SchedulesNode = treeMain.Nodes(cAdmin).Nodes.Add("Schedules")
            With SchedulesNode
                .ImageIndex = 29
                .SelectedImageIndex = 29
            End With
            ReportsNode = treeMain.Nodes(cAdmin).Nodes.Add("Reports")
            With ReportsNode
                .ImageIndex = 30
                .SelectedImageIndex = 30
            End With
            CustomCommandsNode = treeMain.Nodes(cAdmin).Nodes.Add("Custom Commands")
            With CustomCommandsNode
                .ImageIndex = 45
                .SelectedImageIndex = 45
            End With
            ' Each TreeNode here takes text, an image index, a selected image index and, for
            ' Config, an array of child nodes, so the whole subtree is attached in a single Add.
            treeMain.Nodes(cAdmin).Nodes.Add(New TreeNode("Config", 43, 43, New TreeNode() {New TreeNode("System", 44, 44), _
                                                                                            New TreeNode("AutoStartup", 46, 46), _
                                                                                            New TreeNode("Virus Scanners", 45, 45), _
                                                                                           New TreeNode("Smart Attributes", 6, 6), _
                                                                                           New TreeNode("Links", 48, 48), _
                                                                                           New TreeNode("Redirection Apps", 2, 2), _
                                                                                            New TreeNode("Auto Fix Actions", 37, 37), _
                                                                                            New TreeNode("Process List", 37, 37), _
                                                                                            New TreeNode("Time Categories", 6, 6), _
                                                                                            New TreeNode("Extra Fields", 43, 43), _
                                                                                            New TreeNode("Custom Commands", 44, 44)}))
        End If
    End Sub

End Class
