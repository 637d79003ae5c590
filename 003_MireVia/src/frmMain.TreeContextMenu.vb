' Builds the tree view's right-click menu on the fly from the node under the pointer. A mouse-down
' first finds the target node (the node at the pointer, else the current selection), stores it in
' m_SaVedNode, and reads its root text and depth from its full path. On a right click it switches
' off the main menus, then rebuilds mnuTreeMain's item list in an order that depends on the root
' section. It then enables sub-items from the node's depth, its place in the tree and the insert,
' update, delete and read rights in g_Permissions. A closing pass enables the parent menus and add
' items shared by every section, so it must stay after the section logic.
Option Strict Off
Option Explicit On

Imports MireVia.modConstants
Imports MireVia.modEnums
Imports MireVia.modINIFile
Imports MireVia.modMain
Imports MireVia.modMainHelper
Imports MireVia.modMysql
Imports Microsoft.Vbe.Interop
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations - Private Context Menu Mains"
    ''' <summary>
    ''' The same MenuItem instances are moved in and out of mnuTreeMain on each right click rather
    ''' than recreated, so an item's Enabled state carries over from one click to the next unless
    ''' the handler sets it again.
    ''' </summary>
    Private WithEvents mnuTreeMain As ContextMenu
    Private WithEvents mnuAgents As MenuItem
    Private WithEvents mnuAdmin As MenuItem
    Private WithEvents mnuApps As MenuItem
    Private WithEvents mnuCMDs As MenuItem
    Private WithEvents mnuContacts As MenuItem
    Private WithEvents mnuUsers As MenuItem
    Private WithEvents mnuGroups As MenuItem
    Private WithEvents mnuSchedules As MenuItem
    Private WithEvents mnuReports As MenuItem
    Private WithEvents mnuServerPass As MenuItem
    Private WithEvents mnuPCDelete As MenuItem
    Private WithEvents mnuClients As MenuItem
    Private WithEvents mnuLocations As MenuItem
    Private WithEvents mnuRouterConfig As MenuItem
    Private WithEvents mnuRequestSS As MenuItem
    ''' <summary>
    ''' Used as separators: the handler sets their Text to "-" before adding them, and mnuBlank03 is
    ''' replaced by a new MenuItem at Depth 3 under Clients.
    ''' </summary>
    Private WithEvents mnuBlank01 As MenuItem
    Private WithEvents mnuBlank02 As MenuItem
    Private WithEvents mnuBlank03 As MenuItem
#End Region

    ''' <summary>
    ''' Runs for every mouse button, so the saved node changes on left clicks too, while the menu is
    ''' rebuilt only for the right button. The MenuItems(n) indexes used below depend on the order
    ''' of each submenu's items, so moving a submenu item changes which permission governs it.
    ''' </summary>
    Private Sub treeMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseDown
        Dim t As TreeView = DirectCast(sender, TreeView)
        Dim MousePosition As Point = New Point(e.X, e.Y)
        ' MouseEventArgs already gives client coordinates, which GetNodeAt expects; a click on
        ' empty space returns Nothing, so the current selection is used instead.
        Dim SelectedNode As TreeNode = t.GetNodeAt(MousePosition)
        If SelectedNode Is Nothing Then : SelectedNode = t.SelectedNode : End If
        ' Written before the null check, so a click on empty space with nothing selected leaves
        ' m_SaVedNode as Nothing.
        m_SaVedNode = SelectedNode
        If SelectedNode Is Nothing Then : Exit Sub : End If
        ' FullPath joins node texts with the tree's path separator, and splitting on a backslash
        ' matches the default TreeView separator. Example: a node at Agents\Database\X gives
        ' Sep(0) = "Agents" and Sep(1) = "Database".
        Dim Sep() As String = Split(SelectedNode.FullPath, "\")
        Dim Depth As Integer = NodeDepth(SelectedNode.FullPath)
        Dim Path0 As String = Sep(0)
        Select Case e.Button
            Case MouseButtons.Right
                ' A right click does not change a TreeView's selection by itself, so the clicked
                ' node is made the selection here.
                t.SelectedNode = SelectedNode
                disableMenu(mnuUsers)
                disableMenu(mnuAgents)
                disableMenu(mnuAdmin)
                disableMenu(mnuClients)
                disableMenu(mnuLocations)
                mnuInstallApp.Enabled = False
                mnuReportGen.Enabled = False
                mnuCommands.Enabled = False
                ' Disables whatever item is last at this moment, which is left over from the
                ' previous build of the menu; sections that rebuild the list then settle their own
                ' last item.
                mnuTreeMain.MenuItems(mnuTreeMain.MenuItems.Count - 1).Enabled = False
                Select Case Path0
                    ' This root, Alerts and Case Else do not touch mnuTreeMain's items, so the
                    ' menu keeps the list from the previous right click, with the disabling above
                    ' and the closing pass below applied.
                    Case "EvvaLin Control Center"
                    Case "Admin"
                        ' Clear followed by re-adding puts the node's own section first; the same
                        ' instances appear in every rebuild, and only their order differs.
                        mnuTreeMain.MenuItems.Clear() : mnuTreeMain.MenuItems.Add(mnuAdmin)
                        mnuTreeMain.MenuItems.Add(mnuAgents) : mnuTreeMain.MenuItems.Add(mnuClients)
                        mnuTreeMain.MenuItems.Add(mnuLocations) : mnuTreeMain.MenuItems.Add(mnuCommands) : mnuBlank01.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank01) : mnuTreeMain.MenuItems.Add(mnuInstallApp) : mnuTreeMain.MenuItems.Add(mnuReportGen) : mnuBlank02.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank02) : mnuTreeMain.MenuItems.Add(mnuRequestSS)
                        ' Only switches the item on; without the right, the item keeps whatever
                        ' state it already had.
                        If g_Permissions.AccessUpdate(Permissions.Commands) = True Then
                            mnuServerPass.Enabled = True
                        End If
                        Select Case Depth
                            Case 2
                            Case 3
                                ' The category comes from the parent's position among its
                                ' siblings, following the labels: 0 Groups, 1 Apps, 3 Scheduler, 4
                                ' Report, 5 Agents, while 2 (Commands) sets nothing. Reordering
                                ' those tree nodes changes which permission set applies.
                                Select Case SelectedNode.Parent.Index
                                    Case 0 '## Groups
                                        ' Group items map to fixed positions: 0 follows insert
                                        ' rights and 1 follows delete rights.
                                        If g_Permissions.AccessInsert(Permissions.Groups) = True Then : mnuGroups.MenuItems(0).Enabled = True
                                        Else : mnuGroups.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Groups) = True Then : mnuGroups.MenuItems(1).Enabled = True
                                        Else : mnuGroups.MenuItems(1).Enabled = False : End If
                                    Case 1 '## Apps
                                        ' Items 0, 1 and 2 follow insert, update and delete on
                                        ' AvailableApps; the Scheduler, Report and Agents cases
                                        ' repeat this pattern for their own menus and rights.
                                        If g_Permissions.AccessInsert(Permissions.AvailableApps) = True Then : mnuApps.MenuItems(0).Enabled = True
                                        Else : mnuApps.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.AvailableApps) = True Then : mnuApps.MenuItems(1).Enabled = True
                                        Else : mnuApps.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.AvailableApps) = True Then : mnuApps.MenuItems(2).Enabled = True
                                        Else : mnuApps.MenuItems(2).Enabled = False : End If
                                    Case 2 '## Commands
                                    Case 3 '## Scheduler
                                        If g_Permissions.AccessInsert(Permissions.Schedule) = True Then : mnuSchedules.MenuItems(0).Enabled = True
                                        Else : mnuSchedules.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.Schedule) = True Then : mnuSchedules.MenuItems(1).Enabled = True
                                        Else : mnuSchedules.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Schedule) = True Then : mnuSchedules.MenuItems(2).Enabled = True
                                        Else : mnuSchedules.MenuItems(2).Enabled = False : End If
                                    Case 4 '## Report
                                        If g_Permissions.AccessInsert(Permissions.Reports) = True Then : mnuReports.MenuItems(0).Enabled = True
                                        Else : mnuReports.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.Reports) = True Then : mnuReports.MenuItems(1).Enabled = True
                                        Else : mnuReports.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Reports) = True Then : mnuReports.MenuItems(2).Enabled = True
                                        Else : mnuReports.MenuItems(2).Enabled = False : End If
                                    Case 5 '## Agents
                                        If g_Permissions.AccessInsert(Permissions.Agents) = True Then : mnuCMDs.MenuItems(0).Enabled = True
                                        Else : mnuCMDs.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.Agents) = True Then : mnuCMDs.MenuItems(1).Enabled = True
                                        Else : mnuCMDs.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Agents) = True Then : mnuCMDs.MenuItems(2).Enabled = True
                                        Else : mnuCMDs.MenuItems(2).Enabled = False : End If
                                End Select
                            Case 4
                                ' At Depth 4 the grandparent's index picks the category: 0 Users,
                                ' 2 Contacts; any other index sets nothing here.
                                Select Case SelectedNode.Parent.Parent.Index
                                    Case 0 '## Users
                                        If g_Permissions.AccessInsert(Permissions.Users) = True Then : mnuUsers.MenuItems(0).Enabled = True
                                        Else : mnuUsers.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.Users) = True Then : mnuUsers.MenuItems(1).Enabled = True
                                        Else : mnuUsers.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Users) = True Then : mnuUsers.MenuItems(2).Enabled = True
                                        Else : mnuUsers.MenuItems(2).Enabled = False : End If
                                        ' The timeslip and ticket items are only switched on when
                                        ' read access exists; there is no Else branch for them.
                                        If g_Permissions.AccessRead(Permissions.Timeslips) = True Then : mnuUsers.MenuItems(3).Enabled = True : End If
                                        If g_Permissions.AccessRead(Permissions.Tickets) = True Then : mnuUsers.MenuItems(4).Enabled = True : End If
                                    Case 2  '## Contacts 
                                        If g_Permissions.AccessInsert(Permissions.Contacts) = True Then : mnuContacts.MenuItems(0).Enabled = True
                                        Else : mnuContacts.MenuItems(0).Enabled = False : End If
                                        If g_Permissions.AccessUpdate(Permissions.Contacts) = True Then : mnuContacts.MenuItems(1).Enabled = True
                                        Else : mnuContacts.MenuItems(1).Enabled = False : End If
                                        If g_Permissions.AccessDelete(Permissions.Contacts) = True Then : mnuContacts.MenuItems(2).Enabled = True
                                        Else : mnuContacts.MenuItems(2).Enabled = False : End If
                                End Select
                        End Select
                    Case "Alerts"
                    Case "Agents"
                        mnuTreeMain.MenuItems.Clear() : mnuTreeMain.MenuItems.Add(mnuAgents) : mnuTreeMain.MenuItems.Add(mnuAdmin)
                        mnuTreeMain.MenuItems.Add(mnuClients) : mnuTreeMain.MenuItems.Add(mnuLocations) : mnuTreeMain.MenuItems.Add(mnuCommands) : mnuBlank01.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank01) : mnuTreeMain.MenuItems.Add(mnuInstallApp) : mnuTreeMain.MenuItems.Add(mnuReportGen) : mnuBlank02.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank02) : mnuTreeMain.MenuItems.Add(mnuRequestSS)
                        ' Depth decides which of mnuAgents' items open up. Example: a Depth 3 node
                        ' whose second path part is Database enables items 1 to 4, while a Depth 3
                        ' node elsewhere enables none here, although the closing pass still
                        ' enables items 0 and 1.
                        Select Case Depth
                            Case 2 '## Enable Add DB
                                If Sep(1) = "Database" Then : mnuAgents.MenuItems(4).Enabled = True : mnuAgents.MenuItems(1).Enabled = True : End If
                            Case 3 '## Enable Add DB, Connect and Connect NM and UnAss
                                If Sep(1) = "Database" Then : mnuAgents.MenuItems(1).Enabled = True : mnuAgents.MenuItems(2).Enabled = True : mnuAgents.MenuItems(3).Enabled = True : mnuAgents.MenuItems(4).Enabled = True : End If
                            Case 4 '## Enable Get Patches, Assign DB and UnAss
                                ' Depths 4 and 5 do not look at Sep(1); every node that deep gets
                                ' the listed items.
                                mnuAgents.MenuItems(0).Enabled = True : mnuAgents.MenuItems(1).Enabled = True : mnuAgents.MenuItems(2).Enabled = True : mnuAgents.MenuItems(4).Enabled = True
                            Case 5 '## Enable All!!
                                mnuAgents.MenuItems(0).Enabled = True : mnuAgents.MenuItems(1).Enabled = True : mnuAgents.MenuItems(2).Enabled = True : mnuAgents.MenuItems(3).Enabled = True : mnuAgents.MenuItems(4).Enabled = True
                        End Select
                    Case "Clients"
                        ' Clients puts mnuCommands first and, unlike the other sections, enables
                        ' its command, install and report items itself.
                        mnuTreeMain.MenuItems.Clear() : mnuTreeMain.MenuItems.Add(mnuCommands) : mnuTreeMain.MenuItems.Add(mnuClients) : mnuTreeMain.MenuItems.Add(mnuLocations)
                        mnuTreeMain.MenuItems.Add(mnuAdmin) : mnuTreeMain.MenuItems.Add(mnuAgents) : mnuBlank01.Text = "-" : mnuTreeMain.MenuItems.Add(mnuBlank01)
                        mnuTreeMain.MenuItems.Add(mnuInstallApp) : mnuTreeMain.MenuItems.Add(mnuReportGen)
                        ' The screenshot request is offered only for a computer whose ID is in
                        ' g_RunningTray. Without it, the report item is last and is the one
                        ' enabled below.
                        If Depth = 4 AndAlso g_RunningTray.Contains(CStr(SelectedNode.Tag)) Then
                            mnuBlank02.Text = "-" : mnuTreeMain.MenuItems.Add(mnuBlank02) : mnuTreeMain.MenuItems.Add(mnuRequestSS)
                        End If
                        mnuCommands.Enabled = True : mnuInstallApp.Enabled = True : mnuReportGen.Enabled = True : mnuCCommands.Enabled = True
                        mnuTreeMain.MenuItems(mnuTreeMain.MenuItems.Count - 1).Enabled = True
                        ' Deleting a computer needs delete rights on Computers and no entry in
                        ' g_OpenWindows.List keyed by this node's full path; the lookup uses the
                        ' exact path string.
                        If g_Permissions.AccessDelete(Permissions.Computers) = True Then
                            If g_OpenWindows.List.ContainsKey(SelectedNode.FullPath) = True Then : mnuPCDelete.Enabled = False
                            Else : mnuPCDelete.Enabled = True : End If
                        Else : mnuPCDelete.Enabled = False : End If
                        ' The root Clients node has no parent, so it gets only the items above.
                        If SelectedNode.Parent IsNot Nothing Then
                            Select Case Depth
                                Case 1
                                Case 2
                                    ' The Set Techs Location item carries the node's Tag inside
                                    ' its text, after a null character, because nothing else ties
                                    ' the tag to the item. The items created here stay in the menu
                                    ' until a section that rebuilds the list calls Clear.
                                    mnuLocations.MenuItems(0).Enabled = True : mnuClients.MenuItems(1).Enabled = True : mnuClients.MenuItems(2).Enabled = True : mnuClients.MenuItems(3).Enabled = True : mnuTreeMain.MenuItems.Add(New MenuItem("-")) : mnuTreeMain.MenuItems.Add(New MenuItem("Set Techs Location" & vbNullChar & SelectedNode.Tag, AddressOf OutOfOfficeClick)) : mnuTreeMain.MenuItems.Add(New MenuItem("Create Ticket", AddressOf OpenWindow_Ticket))
                                Case 3
                                    ' A new separator is created each time, while mnuRouterConfig
                                    ' is the reused instance and is enabled again on every visit.
                                    mnuLocations.MenuItems(1).Enabled = True : mnuLocations.MenuItems(2).Enabled = True : mnuBlank03 = New MenuItem("-") : mnuTreeMain.MenuItems.Add(mnuBlank03) : mnuTreeMain.MenuItems.Add(mnuRouterConfig) : mnuRouterConfig.Enabled = True : mnuTreeMain.MenuItems.Add(New MenuItem("Create Ticket", AddressOf OpenWindow_Ticket))
                                Case 4
                                    mnuTreeMain.MenuItems.Add(New MenuItem("Create Ticket", AddressOf OpenWindow_Ticket))
                            End Select
                        End If
                    Case "History"
                        ' History uses the Admin ordering but does no per-node enabling.
                        mnuTreeMain.MenuItems.Clear() : mnuTreeMain.MenuItems.Add(mnuAdmin) : mnuTreeMain.MenuItems.Add(mnuAgents) : mnuTreeMain.MenuItems.Add(mnuClients) : mnuTreeMain.MenuItems.Add(mnuLocations) : mnuTreeMain.MenuItems.Add(mnuCommands) : mnuBlank01.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank01) : mnuTreeMain.MenuItems.Add(mnuInstallApp) : mnuTreeMain.MenuItems.Add(mnuReportGen) : mnuBlank02.Text = "-"
                        mnuTreeMain.MenuItems.Add(mnuBlank02) : mnuTreeMain.MenuItems.Add(mnuRequestSS)
                    Case Else
                End Select
                ' Closing pass for every right click, whatever the root: it runs after the section
                ' logic and only sets Enabled to True, so it can switch on items the steps above
                ' left off but never switches anything off.
                mnuApps.Enabled = True
                If g_Permissions.AccessInsert(Permissions.AvailableApps) = True Then : mnuApps.MenuItems(0).Enabled = True : End If
                ' Agents items 0 and 1, and Clients item 0 below, are enabled with no permission
                ' check.
                mnuAgents.MenuItems(0).Enabled = True : mnuAgents.MenuItems(1).Enabled = True : mnuUsers.Enabled = True : mnuGroups.Enabled = True
                If g_Permissions.AccessInsert(Permissions.Groups) = True Then : mnuGroups.MenuItems(0).Enabled = True : End If
                If g_Permissions.AccessInsert(Permissions.Users) = True Then : mnuUsers.MenuItems(0).Enabled = True : End If
                mnuCMDs.Enabled = True : If g_Permissions.AccessInsert(Permissions.Agents) = True Then : mnuCMDs.MenuItems(0).Enabled = True : End If
                mnuContacts.Enabled = True : If g_Permissions.AccessInsert(Permissions.Contacts) = True Then : mnuContacts.MenuItems(0).Enabled = True : End If
                mnuSchedules.Enabled = True : If g_Permissions.AccessInsert(Permissions.Schedule) = True Then : mnuSchedules.MenuItems(0).Enabled = True : End If
                mnuReports.Enabled = True : If g_Permissions.AccessInsert(Permissions.Reports) = True Then : mnuReports.MenuItems(0).Enabled = True : End If
                mnuClients.MenuItems(0).Enabled = True
        End Select
    End Sub

End Class
