' Turns mouse clicks and drag-and-drop on the main tree view into actions: opening child windows,
' launching links, and moving computers between locations. The mouse-up handler reads the node
' saved in modMain.m_SaVedNode and splits its full path into a root name and a depth. It then
' picks an OpenWindow_ method from the root, the depth and the node's text or position, and most
' branches first check g_Permissions. The drag handlers select the drop target in DragOver and
' read that selection back in DragDrop. All OpenWindow_ methods share g_OpenWindows.List, keyed by
' a string, so a key that is already open focuses the existing form instead of creating a second
' one.
Imports MireVia.modMain
Imports MireVia.modMainHelper
Imports MireVia.modEnums

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


    ''' <summary>
    ''' Acts on the node stored in modMain.m_SaVedNode rather than the tree's SelectedNode. A left
    ''' click goes on only when its node text equals TreeLeftClick. Otherwise the text is stored and
    ''' the handler exits, so the first click on a node only arms it and the next click with the
    ''' same text opens the window. Because text is compared rather than the node itself, two nodes
    ''' with equal text count as the same target.
    ''' </summary>
    Private Sub treeMain_MouseUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseUp
        Dim intDepth As Integer
        Dim tmpKey As String
        Dim tmpNode As Windows.Forms.TreeNode
        Dim TreeView1 As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
        Dim nodes() As String
        Dim strRootName As String


        ''Get the node we right clicked on and not the Last Selected Node
        tmpNode = modMain.m_SaVedNode

        ' FullPath joins node texts from the root down, so for a node under Clients the path might
        ' be "Clients\ClientA\Office" and nodes(0) is "Clients". Splitting on "\" matches the
        ' tree's default path separator.
        tmpKey = tmpNode.FullPath
        nodes = Split(tmpKey, "\")
        ' The root name and this depth together choose every branch below.
        intDepth = NodeDepth(tmpKey)

        strRootName = nodes(0)

        ' Only the left button is handled; any other button leaves the handler without doing
        ' anything.
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                ' LastClick is stamped on every left click, including the arming click that exits
                ' early.
                LastClick = Now()
                If Not tmpNode Is Nothing Then
                    ' Same text as the armed click: fall through and act. New text: arm it and
                    ' stop.
                    If tmpNode.Text = TreeLeftClick Then
                    Else
                        TreeLeftClick = tmpNode.Text
                        Exit Sub
                    End If
                    Select Case strRootName
                        Case "EvvaLin Control Center"
                            Select Case intDepth
                                Case 1
                                Case 2
                                    Select Case tmpNode.Text
                                        ' Children of the first root are recognised by comparing
                                        ' against the text of its children at fixed positions, so
                                        ' reordering those children changes which window opens.
                                        ' The case expressions are evaluated in order, so a later
                                        ' index is read only when the earlier ones did not match.
                                        ' Position 2 has no case and opens nothing here.
                                        Case TreeView1.Nodes(0).Nodes(0).Text
                                            'User Configurations
                                            Call OpenWindow_Options(tmpKey)
                                        Case TreeView1.Nodes(0).Nodes(1).Text
                                            'Help
                                            Call Openwindow_Help(tmpKey)
                                        ' The node text becomes the window key, and
                                        ' OpenWindow_Config maps it to a config type.
                                        Case TreeView1.Nodes(0).Nodes(3).Text
                                            'Config Window
                                            Call OpenWindow_Config(tmpNode.Text)
                                        Case TreeView1.Nodes(0).Nodes(4).Text
                                            'Search Window
                                            Call OpenWindow_Search()
                                        Case TreeView1.Nodes(0).Nodes(5).Text
                                            'Open Parts Window
                                            Call OpenWindow_Parts(sender, e)
                                        Case TreeView1.Nodes(0).Nodes(6).Text
                                            'Open Quote Window
                                            Call OpenWindow_Quotes(sender, e)
                                        Case TreeView1.Nodes(0).Nodes(7).Text
                                            'Export Dialog
                                            Call OpenWindow_Export()
                                    End Select
                                Case 3
                                    'Open a new Window to the Current node clicked
                                    'This submenu will allow several options to open in different windows
                                    Select Case tmpNode.Parent.Text
                                        Case "Links"
                                            ' A node under Links keeps its target in Tag. That
                                            ' value goes into lpFile, and the shell opens it with
                                            ' whatever handler is registered for it.
                                            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = tmpNode.Tag})
                                    End Select
                                Case 4
                                    ' Depth 4 covers link nodes one level further down, so they
                                    ' are matched by their grandparent's text.
                                    Select Case tmpNode.Parent.Parent.Text 'should be links
                                        Case "Links"
                                            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = tmpNode.Tag})
                                    End Select
                            End Select
                        Case "Admin"
                            Select Case intDepth
                                Case 1

                                Case 2
                                    Select Case tmpNode.Text
                                        Case "Users and Groups"

                                        Case "Schedules"
                                            If g_Permissions.AccessAll(Permissions.Schedule) Then
                                                Dim strTmpKey As String = tmpNode.FullPath
                                            End If
                                    End Select
                                Case 3
                                    ' Admin items at depth 3 are matched by their parent's
                                    ' position among its siblings, not by its text. Positions 0
                                    ' and 2 have no action here, and positions 1, 3, 4 and 5 each
                                    ' need read permission on their own area. Without that
                                    ' permission the handler exits silently.
                                    Select Case tmpNode.Parent.Index 'tmpKey 
                                        Case 0
                                            'Email Configuration
                                        Case 1
                                            If Not g_Permissions.AccessRead(Permissions.AvailableApps) Then Exit Sub

                                            Dim strTmpKey As String = tmpNode.FullPath
                                            Call OpenWindow_DistributedApps(sender, e)
                                        Case 3
                                            If Not g_Permissions.AccessRead(Permissions.Schedule) Then Exit Sub

                                            Dim strTmpKey As String = tmpNode.FullPath
                                            Call OpenWindow_Schedules(sender, e)
                                        Case 4
                                            If Not g_Permissions.AccessRead(Permissions.Reports) Then Exit Sub

                                            Dim strTmpKey As String = tmpNode.FullPath
                                            Call OpenWindow_Reports(sender, e)
                                        Case 5
                                            If Not g_Permissions.AccessRead(Permissions.Agents) Then Exit Sub

                                            Dim strTmpKey As String = tmpNode.FullPath
                                            Call OpenWindow_CustomCommands(sender, e)
                                        Case 6
                                            ' Position 6 passes the node text to
                                            ' OpenWindow_Config, which applies its own permission
                                            ' checks for the names it knows.
                                            Call OpenWindow_Config(tmpNode.Text)
                                    End Select
                                Case 4
                                    ' At depth 4 the grandparent's position decides: position 0
                                    ' needs Users read access and position 2 needs Contacts read
                                    ' access.
                                    Select Case tmpNode.Parent.Parent.Index
                                        Case 0
                                            If g_Permissions.AccessRead(Permissions.Users) Then
                                                Dim strTmpKey As String = tmpNode.FullPath
                                                Call OpenWindow_Users(sender, e)
                                            End If
                                        Case 2
                                            If g_Permissions.AccessRead(Permissions.Contacts) Then
                                                Dim strTmpKey As String = tmpNode.FullPath
                                                Call OpenWindow_Contacts(sender, e)
                                            End If
                                    End Select
                            End Select
                        Case "Alerts"
                            Select Case intDepth
                                Case 1
                                    ' The Alerts root itself opens the alerts window; its deeper
                                    ' nodes do nothing here.
                                    If Not g_Permissions.AccessRead(Permissions.Alerts) Then Exit Sub

                                    Call OpenWindow_Alerts(sender, e)
                                Case 2

                                Case 3

                            End Select
                        Case "Scheduled Commands"
                            Select Case intDepth
                                Case 1
                                    If g_Permissions.AccessRead(Permissions.Scheduledcommands) Then
                                        Dim strTmpKey As String = tmpNode.FullPath
                                        ' The full path is the window key, so only one
                                        ' scheduled-commands window can exist for this node.
                                        Call OpenWindow_ScheduledCommands(strTmpKey)
                                    End If
                            End Select
                        Case "Agents"
                            Select Case intDepth
                                Case 3
                                    ' Agent nodes at depth 3 open a window only when they sit
                                    ' directly under a node named "Database".
                                    If tmpNode.Parent.Text <> "Database" Then Exit Sub

                                    Dim strTmpKey As String = tmpNode.FullPath
                                    Call OpenWindow_DAgent(sender, e)
                                Case 4

                                Case 5
                                    Dim strTmpKey As String = tmpNode.FullPath
                                    Call OpenWindow_Agent(sender, e)

                            End Select
                        Case "Clients"
                            'Open a new Window to the Current node clicked

                            If Not tmpNode.Parent Is Nothing Then
                                ' Under Clients the depth selects the window: 2 opens a client, 3
                                ' a location, 4 a computer and 5 a network device. A depth-4 node
                                ' whose text starts with "Network" opens nothing. A depth-5 node
                                ' opens the device window only when its parent's text starts with
                                ' "Network".
                                Select Case intDepth
                                    Case 2
                                        Dim strTmpKey As String = tmpNode.FullPath
                                        Call OpenWindow_Clients(sender, e, 0)
                                    Case 3
                                        Dim strTmpKey As String = tmpNode.FullPath
                                        Call OpenWindow_Location(sender, e, 0)
                                    Case 4
                                        If tmpNode.Text.StartsWith("Network") Then

                                        Else
                                            Dim strTmpKey As String = tmpNode.FullPath
                                            Call OpenWindow_Computer(sender, e)
                                        End If
                                    Case 5
                                        If tmpNode.Parent.Text.StartsWith("Network") Then
                                            Call OpenWindow_NetDevice(sender, e)
                                        End If
                                End Select
                            End If
                        Case "History"
                            Select Case intDepth
                                Case 4
                                    Dim strTmpKey As String = tmpNode.FullPath

                                    ' History entries at depth 4 pass both their path, used as the
                                    ' window key, and their Tag to the history window.
                                    Call OpenWindow_History(strTmpKey, tmpNode.Tag)
                            End Select
                    End Select
                End If

        End Select

    End Sub

    'Drag and drop on treeview nodes
    Private Sub treeMain_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeMain.ItemDrag
        ' Set the drag node and initiate the DragDrop
        'drop the selected node into the current node
        Dim TreeView1 As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
        Dim tmpKey As String
        Dim tmpNode As Windows.Forms.TreeNode
        ' e.Item is the node the user started dragging. The tree's current selection is used only
        ' when e.Item is not a TreeNode.
        tmpNode = TryCast(e.Item, Windows.Forms.TreeNode)
        If tmpNode Is Nothing Then
            tmpNode = TreeView1.SelectedNode
        End If

        tmpKey = tmpNode.FullPath
        Dim nodes() As String = Split(tmpKey, "\")
        ' Only Clients nodes at depth 4 can start a drag, and only those whose parent is not named
        ' "Network".
        Dim intDepth As Integer = modMainHelper.NodeDepth(tmpKey)

        Dim strRootName As String = nodes(0)

        Select Case strRootName
            Case "Clients"
                ' Only depth-4 Clients nodes whose parent is not "Network" can be dragged.
                ' These tests read the dragged node, e.Item, which is also the data dragged.
                Select Case intDepth
                    Case 4
                        'drag location networks only
                        If tmpNode.Parent.Text <> "Network" Then
                            ' A drag starts only with the right mouse button, so left-button drags
                            ' on the tree do nothing.
                            Select Case e.Button
                                Case System.Windows.Forms.MouseButtons.Right
                                    ' Control.DoDragDrop wraps e.Item in a data object. The other
                                    ' drag handlers fetch it by the format name
                                    ' "System.Windows.Forms.TreeNode". Copy is the only effect
                                    ' offered, and the drop handler itself removes and re-adds the
                                    ' node.
                                    DoDragDrop(e.Item, DragDropEffects.Copy)
                            End Select
                        End If

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Gives a copy cursor on entry only when the drag carries a TreeNode; passing True lets data
    ''' convertible to that format count too.
    ''' </summary>
    Private Sub treeMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMain.DragEnter
        ' See if there is a TreeNode being dragged
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub treeMain_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeMain.DragLeave

    End Sub

    Private Sub treeMain_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMain.DragOver
        'Check that there is a TreeNode being dragged 
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        '<<Get the TreeView raising this event>>
        Dim TreeView1 As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)

        '<<The position mouse>>
        Dim pos As Point

        '<<Get the node at the current mouse position>>
        Dim MyNodeAtPos As Windows.Forms.TreeNode
        ' e.X and e.Y are screen coordinates, so they are turned into tree-client coordinates
        ' before GetNodeAt looks up the node under the cursor.
        pos = CType(sender, System.Windows.Forms.TreeView).PointToClient(New Point(e.X, e.Y))
        MyNodeAtPos = TreeView1.GetNodeAt(pos)
        ' Over empty tree space nothing can be dropped.
        If MyNodeAtPos Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        'Now you can access your node without clicking on it
        MyNodeAtPos.EnsureVisible()
        'Also scroll visible tree area so that user can see the previous/next available node.
        If Not MyNodeAtPos.Parent Is Nothing Then
            ' Scrolls one step ahead of the hovered node so the node above it stays in view. On a
            ' first child, the parent is shown if the parent is a root or the parent's own first
            ' child. Otherwise the parent's previous sibling is shown. On any other child, its
            ' previous sibling is shown.
            If MyNodeAtPos.Index = 0 Then
                If MyNodeAtPos.Parent.Parent Is Nothing OrElse MyNodeAtPos.Parent.Index = 0 Then
                    MyNodeAtPos.Parent.EnsureVisible()
                Else
                    Dim tmpParent As Windows.Forms.TreeNode
                    tmpParent = MyNodeAtPos.Parent
                    MyNodeAtPos.Parent.Parent.Nodes(tmpParent.Index - 1).EnsureVisible()
                End If
            Else
                MyNodeAtPos.Parent.Nodes(MyNodeAtPos.Index - 1).EnsureVisible()
            End If
        End If

        '<<Make sure user is not trying to paste a node on itself>>
        '<<,a node with the same parent, or children into its children>>
        If Not TreeView1.SelectedNode Is MyNodeAtPos Then
            ' Selecting the hovered node is how the drop target reaches treeMain_DragDrop, which
            ' reads SelectedNode as the target.
            TreeView1.SelectedNode = MyNodeAtPos
            Dim tmpNode As Windows.Forms.TreeNode
            tmpNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"),  _
           Windows.Forms.TreeNode)
            ' Walks from the hovered node up to the root. If the dragged node appears on that
            ' path, the target is the dragged node itself or one of its descendants, and the drop
            ' is refused. This check runs only when the hovered node differs from the current
            ' selection.
            Do Until MyNodeAtPos Is Nothing
                If MyNodeAtPos Is tmpNode Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
                MyNodeAtPos = MyNodeAtPos.Parent
            Loop
        End If


        ' The final effect rests only on the selected node's depth. Only depth-3 nodes not named
        ' "Network" accept the drop, which in the Clients tree are the locations.
        Dim strFullPath As String = TreeView1.SelectedNode.FullPath
        Dim intDepth As Integer = modMainHelper.NodeDepth(strFullPath)
        Dim nodes() As String = SplitString(strFullPath, "\")
        Dim strRootName As String = nodes(0)

        'if depth is 3 then it is a location
        'drag nodes into everything but the network node
        Select Case intDepth
            Case 3
                If TreeView1.SelectedNode.Text <> "Network" Then
                    'Set the copy cursor.
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
            Case Else
                e.Effect = DragDropEffects.None
        End Select

    End Sub

    ''' <summary>
    ''' Finishes a drop after the user confirms it. The dragged node is moved in the tree, and then
    ''' the computer's new client and location are written to the database.
    ''' </summary>
    Private Sub treeMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMain.DragDrop
        'Check that there is a TreeNode being dragged 
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub
        'Get the TreeView Raising this event
        Dim TreeView1 As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
        'Get the TreeNode being dragged
        Dim MovingNode As Windows.Forms.TreeNode
        MovingNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"),  _
       Windows.Forms.TreeNode)
        'The target node should be selected from the DragOver event
        Dim TargetNode As Windows.Forms.TreeNode
        ' DragOver left the node under the cursor selected, so that node is the drop target. If
        ' nothing is selected the drop is ignored.
        TargetNode = TreeView1.SelectedNode
        If Not TargetNode Is Nothing Then
            ' Cancelling the box leaves both the tree and the database unchanged.
            Dim drMove As MsgBoxResult = MsgBox("Move " & MovingNode.Text & " to " & TargetNode.Text & "?", MsgBoxStyle.OkCancel, "Move Computer")
            If drMove = MsgBoxResult.Ok Then
                ''move things around
                MovingNode.Remove()
                TargetNode.Nodes.Add(MovingNode)
                'update db
                objDB.SQLString = "update computers set ClientID=" & CInt(TargetNode.Parent.Tag) & ", LocationID=" & CInt(TargetNode.Tag) & " where ComputerID=" & CInt(MovingNode.Tag)
                objDB.Execute(objDB.SQLString)
                'insert command record
                objDB.SQLString = "insert into commands (command,parameters,computerid) values(24,'HKLM\\SOFTWARE\\EvvaLin\\Service:ClientID:" & CInt(TargetNode.Parent.Tag) & "' ," & CInt(MovingNode.Tag) & ");"
                objDB.Execute(objDB.SQLString)
                objDB.SQLString = "insert into commands (command,parameters,computerid) values(24,'HKLM\\SOFTWARE\\EvvaLin\\Service:LocationID:" & CInt(TargetNode.Tag) & "' ," & CInt(MovingNode.Tag) & ");"
                objDB.Execute(objDB.SQLString)
                'focus new node
                MovingNode.EnsureVisible()
                ' The moved node becomes the selection so it is highlighted where it now sits.
                TreeView1.SelectedNode = MovingNode
            End If

        End If
    End Sub

    ''' <summary>
    ''' Searches only the direct members of the given collection, or of the tree's roots when none
    ''' is passed, without descending. A member matches only when it has no children, its Text
    ''' equals name and its Tag converts to id. AndAlso means Tag is converted only after the text
    ''' matches. No match returns Nothing.
    ''' </summary>
    Friend Function getNodeByNameID(ByVal tree As System.Windows.Forms.TreeView, ByVal name As String, ByVal id As Integer, Optional ByVal node As System.Windows.Forms.TreeNodeCollection = Nothing) As System.Windows.Forms.TreeNode
        If node Is Nothing Then node = tree.Nodes
        ' Enumerate through all TreeNodes in theTreeNodeCollection argument
        For Each foundNode As System.Windows.Forms.TreeNode In node
            If foundNode.GetNodeCount(False) = 0 Then
                If foundNode.Text = name AndAlso CInt(foundNode.Tag) = id Then
                    Return foundNode
                End If
            End If
        Next foundNode
    End Function
    ''' <summary>
    ''' Works out which tree node an event refers to, based on the sender. For a context-menu item
    ''' on a tree, the saved node wins when it belongs to a tree with the same Name, and the tree's
    ''' selection is used otherwise. For a tree, its selection is returned. For a list view, the
    ''' first selected row's name and id are looked up with getNodeByNameID. Any other sender, or
    ''' any exception, returns Nothing.
    ''' </summary>
    Friend Function getSelectedNode(ByVal sender As System.Object, ByVal e As System.EventArgs) As Windows.Forms.TreeNode
        Dim foundNode As Windows.Forms.TreeNode
        Dim listView1 As System.Windows.Forms.ListView
        If TypeOf (sender) Is System.Windows.Forms.MenuItem Then
            Dim menuItem1 As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem)
            Try
                If TypeOf (menuItem1.GetContextMenu.SourceControl) Is System.Windows.Forms.TreeView Then
                    ' Define a variable to hold the tree view.
                    Dim tree As System.Windows.Forms.TreeView = CType(menuItem1.GetContextMenu.SourceControl, System.Windows.Forms.TreeView)

                    ' If m_SaVedNode is Nothing this line throws, the empty Catch swallows it, and
                    ' the function returns Nothing.
                    If tree.Name = modMain.m_SaVedNode.TreeView.Name Then
                        foundNode = modMain.m_SaVedNode
                    End If

                    ' Exit Try jumps past End Try to the final Return, which hands back the saved
                    ' node.
                    If Not foundNode Is Nothing Then Exit Try


                    foundNode = tree.SelectedNode
                    Return foundNode
                ElseIf TypeOf (menuItem1.GetContextMenu.SourceControl) Is System.Windows.Forms.Button Then
                End If
            Catch ex As Exception
            End Try

        ElseIf TypeOf (sender) Is System.Windows.Forms.TreeView Then
            Try
                Dim tree As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
                If foundNode Is Nothing Then foundNode = tree.SelectedNode
            Catch
            End Try
        ElseIf TypeOf (sender) Is ListView Then
            Try
                listView1 = CType(sender, System.Windows.Forms.ListView)
                Dim text As String
                Dim id As Integer
                ' Column 1 holds the node text and column 0 its numeric id. With no selected row,
                ' Item(0) throws and the function returns Nothing.
                text = listView1.SelectedItems.Item(0).SubItems(1).Text
                id = CInt(listView1.SelectedItems.Item(0).SubItems(0).Text)
                foundNode = getNodeByNameID(treeMain, text, id, treeMain.Nodes)
            Catch
            End Try
        Else
            Exit Function
        End If
        ' Returns the foundNode or null
        Return foundNode
    End Function

#Region " Open Window Methods "
    ''' <summary>
    ''' The node's full path is the key, so clicking the same node again only refocuses its window.
    ''' A new form is added to the shared list and tagged with its key. It also gets a button in
    ''' pnlTaskBar and is always shown as an MDI child of this form.
    ''' </summary>
    Friend Sub OpenWindow_ScheduledCommands(ByVal nodeKey As String)
        Dim tmpForm As frmScheduledCommands

        If g_OpenWindows.List.ContainsKey(nodeKey) Then
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Focus()
        Else
            g_OpenWindows.List.Add(nodeKey, New frmScheduledCommands)
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Tag = nodeKey
            Call add_TaskButton(tmpForm, pnlTaskBar)
            tmpForm.MdiParent = Me
            tmpForm.Show()
        End If

    End Sub

    'Admin
    Friend Sub OpenWindow_Groups(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpForm As frmGroups
        ' The node from getSelectedNode supplies the key, so these callers need a node to be
        ' found. This window is never made an MDI child.
        Dim oNode As Windows.Forms.TreeNode = getSelectedNode(sender, e)

        Dim nodeKey As String = oNode.FullPath

        If g_OpenWindows.List.ContainsKey(nodeKey) Then
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Focus()
        Else
            g_OpenWindows.List.Add(nodeKey, New frmGroups(Me))
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Tag = nodeKey
            Call add_TaskButton(tmpForm, pnlTaskBar)
            tmpForm.Show()
        End If

    End Sub
    'Dashboard
    Friend Sub OpenWindow_DashBoard(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpForm As frmDashBoard
        ' A fixed key allows one dashboard at a time. It gets no task button and becomes an MDI
        ' child only when the "Sensors" entry in g_configWindows is true.
        Dim nodeKey As String = "DASHBOARD"

        If g_OpenWindows.List.ContainsKey(nodeKey) Then
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Focus()
        Else
            g_OpenWindows.List.Add(nodeKey, New frmDashBoard)
            tmpForm = g_OpenWindows.List.Item(nodeKey)
            tmpForm.Tag = nodeKey
            If CBool(g_configWindows.Item("Sensors")) Then tmpForm.MdiParent = Me
            tmpForm.Show()
        End If

    End Sub

    ''' <summary>
    ''' A user with delete access on time slips opens the timesheet of the user whose id is in the
    ''' clicked node's Tag. Everyone else, or any call without a node, gets their own timesheet. Any
    ''' exception is swallowed, so a failure simply opens nothing.
    ''' </summary>
    Friend Sub OpenWindow_TimeSheet(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpForm As frmTimeSheet
        Dim intUserID As Integer
        Dim oNode As Windows.Forms.TreeNode = getSelectedNode(sender, e)
        Dim nodeKey As String

        Try
            If Not oNode Is Nothing Then
                If g_Permissions.AccessDelete(Permissions.Timeslips) Then
                    intUserID = CInt(oNode.Tag)
                Else
                    intUserID = g_Permissions.UserID
                End If
            Else
                intUserID = g_Permissions.UserID
            End If

            ' The key combines the user's name from the Users table with a suffix, for example
            ' "TimeSheet\<name> TimeSheet", so there is one window per user.
            nodeKey = "TimeSheet\" & objDB.GetValue("Select Name From Users where UserID=" & intUserID, "-9999") & " TimeSheet"

            If g_OpenWindows.List.ContainsKey(nodeKey) Then
                tmpForm = g_OpenWindows.List.Item(nodeKey)
                tmpForm.Focus()
            Else
                g_OpenWindows.List.Add(nodeKey, New frmTimeSheet(intUserID))
                tmpForm = g_OpenWindows.List.Item(nodeKey)
                tmpForm.Tag = nodeKey
                Call add_TaskButton(tmpForm, pnlTaskBar)
                If CBool(g_configWindows.Item("Timesheet")) Then tmpForm.MdiParent = Me
                ' A form whose Left or Top lies beyond the main form's Width or Height is moved
                ' back to 20 so it stays reachable.
                If tmpForm.Left > Width Then tmpForm.Left = 20
                If tmpForm.Top > Height Then tmpForm.Top = 20
                tmpForm.Show()
            End If
        Catch
        End Try

    End Sub
    'Config
    Friend Sub OpenWindow_Config(ByVal NodeKey As String)
        Dim intType As Integer
        Dim tmpForm As frmConfig = Nothing

        Select Case NodeKey
            Case "System"
                intType = 1
                ' The permission check comes before the open-window lookup, so a user without
                ' access cannot even refocus an existing window.
                If Not g_Permissions.AccessRead(Permissions.Config) Then Exit Sub
            Case "AutoStartup"
                intType = 2
                If Not g_Permissions.AccessRead(Permissions.Config) Then Exit Sub
            Case "Virus Scanners"
                intType = 3
                If Not g_Permissions.AccessRead(Permissions.Config) Then Exit Sub
            Case "Routers"
                intType = 4
                If Not g_Permissions.AccessRead(Permissions.Routers) Then Exit Sub
            Case "Links"
                intType = 5
                If Not g_Permissions.AccessRead(Permissions.Links) Then Exit Sub
            Case "Smart Attributes"
                intType = 6
                If Not g_Permissions.AccessRead(Permissions.Smartattributenames) Then Exit Sub
            Case "Redirection Apps"
                intType = 7
            Case "Auto Fix Actions"
                intType = 8
            Case "Process List"
                intType = 9
            Case "Extra Fields"
                intType = 10
            Case "Extra Fields"
                intType = 10
            Case "Time Categories"
                intType = 11
            Case "Custom Commands"
                intType = 12
            Case Else
                intType = 99
        End Select

        If g_OpenWindows.List.ContainsKey(NodeKey) Then
            tmpForm = g_OpenWindows.List.Item(NodeKey)
            tmpForm.Focus()
        Else
            If intType = 99 Then
                g_OpenWindows.List.Add(NodeKey, New frmConfig(NodeKey))
            Else
                g_OpenWindows.List.Add(NodeKey, New frmConfig(intType))
            End If
            tmpForm = g_OpenWindows.List.Item(NodeKey)
            tmpForm.Tag = NodeKey
            Call add_TaskButton(tmpForm, pnlTaskBar)
            If CBool(g_configWindows.Item("Config")) And Not intType = 99 Then tmpForm.MdiParent = Me
            tmpForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' A leaf node's Tag is taken as the user id, and otherwise the current user's id is used. The
    ''' key is fixed, so only one tickets window exists, and while it is open a later call just
    ''' focuses it whatever user id was requested.
    ''' </summary>
    Friend Sub OpenWindow_Tickets(ByVal sender As Object, ByVal e As EventArgs)
        Dim tmpForm As frmTickets
        Dim intUserID As Integer
        Dim oNode As Windows.Forms.TreeNode = getSelectedNode(sender, e)
        Dim nodeKey As String

        Try
            If Not oNode Is Nothing Then
                Dim IsLeaf As Boolean = oNode.GetNodeCount(False) = 0
                If IsLeaf Then
                    intUserID = CInt(oNode.Tag)
                Else
                    intUserID = g_Permissions.UserID
                End If
            Else
                intUserID = g_Permissions.UserID
            End If

            nodeKey = "Tickets\Tickets"

            If g_OpenWindows.List.ContainsKey(nodeKey) Then
                tmpForm = g_OpenWindows.List.Item(nodeKey)
                tmpForm.Focus()
            Else
                g_OpenWindows.List.Add(nodeKey, New frmTickets(intUserID))
                tmpForm = g_OpenWindows.List.Item(nodeKey)
                tmpForm.Tag = nodeKey
                Call add_TaskButton(tmpForm, pnlTaskBar)
                ' The window becomes an MDI child only when the "Tickets" entry in g_configWindows
                ' is true.
                If CBool(g_configWindows.Item("Tickets")) Then tmpForm.MdiParent = Me
                If tmpForm.Left > Width Then tmpForm.Left = 20
                If tmpForm.Top > Height Then tmpForm.Top = 20
                tmpForm.Show()
            End If
        Catch
        End Try

    End Sub


#End Region

End Class
