' Opens and tracks the application's child windows and keeps a task bar of buttons for them. Most
' OpenWindow_ handlers work out a string key from their sender (a tree node's full path, a list's
' selected row, a combo box, a menu item or a passed ID) and look it up in g_OpenWindows.List. A
' window already stored under the key is focused, and some are also reloaded. Otherwise a new form
' is built, stored under the key, given the key as its Tag, made an MDI child when the matching
' g_configWindows setting says so, and shown. ShowWindow gathers this pattern for the simpler
' handlers, and getItemNode and getAgentID find the tree node or agent a command refers to.
' add_TaskButton and del_TaskButton keep m_Buttons and the task bar panel in step through each
' window's Tag, so the Tag must be set before a button is added.
Imports MireVia.modMain
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

#Region " Open Window commands "
    ''' <summary>
    ''' The sender must be a ListView whose own Tag holds the work order ID and whose rows carry
    ''' project IDs in their Tags. With no row selected the key is "Project\Project" and ProjectID
    ''' is 0, so only one such window can be open at a time. A failed conversion or cast inside the
    ''' Try returns without opening anything.
    ''' </summary>
    Friend Sub OpenWindow_Project(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim WorkOrderID As Integer
        Dim lvMain As ListView = CType(sender, ListView)
        Try
            WorkOrderID = lvMain.Tag
            Dim WinName As String, ListItem As ListViewItem, ProjectID As Integer

            If lvMain.SelectedItems.Count = 0 Then
                ProjectID = 0
                WinName = "Project\Project"
            Else
                ' Only the first selected row is used when several are selected.
                ListItem = lvMain.Items(lvMain.SelectedIndices(0))
                ProjectID = ListItem.Tag
                WinName = "Project\Project#" & ProjectID
            End If
            Dim frmpr As frmProjects
            ' An open project window is only focused here, not reloaded.
            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                frmpr = CType(g_OpenWindows.List.Item(WinName), frmProjects)
                frmpr.Focus()
            Else

                ' The owner passed in is the list's form cast to frmClients; if the list sits on
                ' another kind of form the cast throws and the Catch returns with nothing added.
                g_OpenWindows.List.Add(WinName, New frmProjects(WorkOrderID, ProjectID, CType(lvMain.FindForm(), frmClients)))
                frmpr = CType(g_OpenWindows.List.Item(WinName), frmProjects)
                ' The Tag keeps the key, so the window can be found under it again.
                frmpr.Tag = WinName

                If CType(g_configWindows("Projects"), Boolean) Then
                    frmpr.MdiParent = Me
                End If

                ' A window placed past the main window's width or height is pulled back to 20. For
                ' example, Left 1500 with a main width of 1200 becomes 20.
                If frmpr.Left > Me.Width Then
                    frmpr.Left = 20
                End If
                If frmpr.Top > Me.Height Then
                    frmpr.Top = 20
                End If

                frmpr.Show()
            End If
        Catch
            Return 'Do Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The sender takes four shapes: an Integer ticket ID, Nothing for a new ticket, a ListView
    ''' whose selected row holds the ticket ID, or any other control resolved to a tree node.
    ''' </summary>
    Friend Sub OpenWindow_Ticket(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim WinName As String, TicketID As Integer = 0, intUserID As Integer = 0

        TicketID = 0
        Try
            If TypeOf sender Is Integer Then
                ' Checked before the Nothing case; an Integer sender is unboxed straight into the
                ' ticket ID and gets its own key.
                TicketID = sender
                WinName = "Ticket\Ticket#" & TicketID
                intUserID = g_Permissions.UserID
            ElseIf sender Is Nothing Then
                intUserID = g_Permissions.UserID
                TicketID = 0
                WinName = "Ticket\New Ticket"
            ElseIf TypeOf sender Is ListView Then
                Dim ListView As ListView = CType(sender, ListView)
                Dim obLV As ListViewItem
                If ListView.SelectedItems.Count > 0 Then
                    obLV = ListView.Items(ListView.SelectedIndices(0))
                    intUserID = g_Permissions.UserID
                    TicketID = obLV.Tag
                    WinName = "Ticket\Ticket#" & obLV.Tag
                Else
                    ' A list with no selection opens nothing.
                    Exit Sub
                End If
            Else
                ' For a tree node, TicketID carries the node's Tag rather than a ticket ID, and
                ' intUserID marks which kind. It is -1 with a computer node's Tag, or -2 with the
                ' client's Tag, which a location node takes from its parent. At any other depth,
                ' or with no node, both stay 0.
                Dim selectedNode As TreeNode = getSelectedNode(sender, e)
                If Not selectedNode Is Nothing Then
                    Select Case NodeDepth(selectedNode.FullPath)
                        Case 4  'Computer
                            intUserID = -1
                            TicketID = selectedNode.Tag
                        Case 3 'Location
                            intUserID = -2
                            TicketID = selectedNode.Parent.Tag
                        Case 2 'Client
                            intUserID = -2
                            TicketID = selectedNode.Tag
                    End Select
                End If
                ' Every ticket started from the tree shares this key with the Nothing case. A
                ' second request, even from another node, focuses the new-ticket window already
                ' open instead of making another.
                WinName = "Ticket\New Ticket"
            End If

            Dim frmTicket As frmTicket
            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                frmTicket = CType(g_OpenWindows.List.Item(WinName), frmTicket)
                frmTicket.Focus()
            Else

                ' Unlike the other windows here, ticket and project windows get no task button in
                ' this code.
                g_OpenWindows.List.Add(WinName, New frmTicket(TicketID, intUserID))
                frmTicket = CType(g_OpenWindows.List.Item(WinName), frmTicket)
                frmTicket.Tag = WinName
                If CType(g_configWindows("Tickets"), Boolean) Then
                    frmTicket.MdiParent = Me
                End If

                If frmTicket.Left > Me.Width Then
                    frmTicket.Left = 20
                End If
                If frmTicket.Top > Me.Height Then
                    frmTicket.Top = 20
                End If

                frmTicket.Show()
            End If
        Catch
            Return 'Do Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Builds a report filter and a caption, then hands both to RunReport with a report file named
    ''' after the menu text. The sender must be a MenuItem, because the cast on the next lines runs
    ''' outside any Try. With no tree node, the menu's source form decides the filter: a frmDataMine
    ''' list or a frmOutput computer.
    ''' </summary>
    Friend Sub OpenWindow_ReportGen(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Dim theControl As MenuItem = CType(sender, MenuItem)
        Dim filter As String = ""
        Dim ReportName As String
        Dim display As String = ""

        If selectedNode Is Nothing Then ' this is from a searchform double click
            If TypeOf (theControl.GetContextMenu.SourceControl.FindForm) Is frmDataMine Then
                Dim LV As ListView = CType(theControl.GetContextMenu.SourceControl.FindForm, frmDataMine).lvMain
                ' With no rows, the filter would close as "in []", so the call stops first.
                If LV.Items.Count = 0 Then Exit Sub
                ' Each row's Tag is appended with a comma, then the last comma is trimmed. For
                ' example, Tags 3, 7 and 9 give "{computers.ComputerID} in [3,7,9,", which becomes
                ' "{computers.ComputerID} in [3,7,9]".
                filter = "{computers.ComputerID} in ["
                For Each TheItem As ListViewItem In LV.Items
                    filter &= TheItem.Tag.ToString & ","
                Next
                filter = filter.TrimEnd(","c) & "]"
                display = "Search Results"
                ' Spaces in the menu text become underscores, so "Disk Usage" gives
                ' "\Reports\Disk_Usage.rpt".
                ReportName = "\Reports\" & theControl.Text.Replace(" ", "_") & ".rpt"
            Else  'default to computer filter
                Try
                    ' Any other form is treated as a frmOutput; if the cast fails the Catch ends
                    ' the call with no report.
                    filter = "{computers.ComputerID}=" & CType(theControl.GetContextMenu.SourceControl.FindForm, frmOutput).m_intComputerID
                    display = "Computer: " & modDBaseHelper.getComputerName(CType(theControl.GetContextMenu.SourceControl.FindForm, frmOutput).m_intComputerID)
                    ReportName = "\Reports\" & theControl.Text.Replace(" ", "_") & ".rpt"
                Catch ex As Exception
                    Exit Sub
                End Try
            End If
            RunReport(ReportName, filter, display, Nothing)
            Exit Sub
        End If
        Dim fullpath As String = selectedNode.FullPath

        Dim s() As String, depth As Integer
        s = Split(fullpath, "\")
        ' Depth is the number of backslashes plus one, so "Clients\North\Office 2" has depth 3, a
        ' location.
        depth = System.Text.RegularExpressions.Regex.Matches(fullpath, "\\").Count + 1

        Select Case s(0)
            Case "Clients"
                Select Case depth
                    ' At the root "Clients" node, filter and display stay empty.
                    Case 1
                    Case 2
                        filter = "{clients.ClientID}=" & selectedNode.Tag
                        display = "Client: " & selectedNode.Text
                    Case 3
                        filter = "{locations.LocationID}=" & selectedNode.Tag
                        display = "Location: " & selectedNode.Text
                    Case 4
                        filter = "{computers.ComputerID}=" & selectedNode.Tag
                        display = "Computer: " & selectedNode.Text

                End Select
                ReportName = "\Reports\" & theControl.Text.Replace(" ", "_") & ".rpt"
            Case "Admin"
                Select Case depth
                    ' Admin reports are named by the node's own text, not the menu text, and only
                    ' at depth 3.
                    Case 3
                        ReportName = "\Reports\" & selectedNode.Text.Replace(" ", "_") & ".rpt"

                End Select
        End Select

        RunReport(ReportName, filter, display, Nothing)
    End Sub


    ''' <summary>
    ''' ContactID starts at -1 and keeps that value for the new-contact key. AdID is set to 1, 2 or
    ''' 3 by the node's depth under "Clients" (client, location, computer) and is passed only by the
    ''' first menu item.
    ''' </summary>
    Friend Sub OpenWindow_Contacts(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Dim ContactID As Integer = -1, AdID As Integer = 0
        Dim WinName As String


        Try

            If Not selectedNode Is Nothing Then
                Dim fullpath As String = selectedNode.FullPath

                Dim s() As String, depth As Integer
                s = Split(fullpath, "\")
                depth = System.Text.RegularExpressions.Regex.Matches(fullpath, "\\").Count + 1

                Select Case s(0)
                    Case "Clients"
                        Select Case depth
                            Case 2
                                AdID = 1
                            Case 3
                                AdID = 2
                            Case 4
                                AdID = 3
                        End Select
                End Select
                ' A Tag that is not numeric throws here, and the empty Catch ends the call with no
                ' window.
                ContactID = CInt(selectedNode.Tag)
                WinName = "Contact\" & ContactID

            ElseIf TypeOf sender Is ComboBox Then
                Dim TheCombo As ComboBox = CType(sender, ComboBox)
                ' The combo box's selected position is mapped through objContacts.GetKey to the
                ' contact ID.
                ContactID = CInt(objContacts.GetKey(TheCombo.SelectedIndex))
                WinName = "Contact\" & ContactID
            Else
                ' Any sender that is neither a tree node nor a combo box asks for a new contact.
                WinName = "New Contact\New Contact"
            End If

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim frmOpen As frmContacts = CType(g_OpenWindows.List.Item(WinName), frmContacts)
                frmOpen.Focus()
            Else
                ' For a tree context menu, item 0 passes AdID along with the ID, item 1 passes
                ' only the ID, and item 2 calls sendCommand instead of building a window.
                If TypeOf sender Is MenuItem Then       'generic
                    Dim tmp As MenuItem = CType(sender, MenuItem)
                    If TypeOf tmp.GetContextMenu.SourceControl Is TreeView Then
                        If tmp.Index = 0 Then       'new contact in adress book specified by ad id
                            g_OpenWindows.List.Add(WinName, New frmContacts(ContactID, AdID))
                        ElseIf tmp.Index = 1 Then
                            g_OpenWindows.List.Add(WinName, New frmContacts(ContactID))
                        ElseIf tmp.Index = 2 Then       'send email
                            sendCommand(sender, e)
                        End If
                    Else
                        g_OpenWindows.List.Add(WinName, New frmContacts(ContactID))
                    End If
                Else
                    g_OpenWindows.List.Add(WinName, New frmContacts(ContactID))
                End If
                Dim frmCont As frmContacts = CType(g_OpenWindows.List.Item(WinName), frmContacts)
                frmCont.Tag = WinName
                ' Added after the Tag is set, because add_TaskButton takes its key and caption
                ' from the Tag.
                add_TaskButton(frmCont, pnlTaskBar)

                If CType(g_configWindows("Contacts"), Boolean) Then
                    frmCont.MdiParent = Me
                End If

                If frmCont.Left > Me.Width Then
                    frmCont.Left = 20
                End If
                If frmCont.Top > Me.Height Then
                    frmCont.Top = 20
                End If

                frmCont.Show()
            End If

        Catch    'not a valid window request
        End Try

    End Sub

    ''' <summary>
    ''' A tree node, or failing that a location ID above 0, selects the location; with neither the
    ''' call ends.
    ''' </summary>
    Friend Sub OpenWindow_Location(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal ID As Integer = 0)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Dim WinName As String


        Try
            If Not selectedNode Is Nothing Then
                ' A computer node is replaced by its parent, so the location window opens for the
                ' computer's location.
                If NodeDepth(selectedNode.FullPath) = 4 Then       'is a computer
                    selectedNode = selectedNode.Parent
                End If

                ID = CInt(selectedNode.Tag)
                WinName = selectedNode.FullPath
            ElseIf ID > 0 Then
                ' The key is rebuilt from the database as "Clients\<client>\<location>". This is
                ' the same shape as the tree path, so a window opened by ID and one opened from
                ' the tree share a key.
                WinName = "Clients\" & objDB.GetValue("Select CONCAT(Clients.name,'\',Locations.Name) from Clients,Locations where Clients.ClientID=Locations.ClientID and LocationID=" & CType(ID, String), "-9999")
            Else
                Exit Sub
            End If

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim frmLoc As frmLocation = CType(g_OpenWindows.List.Item(WinName), frmLocation)
                ' An open location window is reloaded with the ID before it is focused.
                frmLoc.LoadData(ID)
                frmLoc.Focus()
            Else
                If TypeOf sender Is MenuItem Then
                    Dim tmp As MenuItem = CType(sender, MenuItem)
                    ' Menu items 0 and 3 pass the ID in the second constructor position, item 1 in
                    ' the third. Item 2 adds no window, and the lookup that follows then runs
                    ' inside the Try.
                    If tmp.Index = 0 Then
                        g_OpenWindows.List.Add(WinName, New frmLocation(Me, ID, 0))
                    ElseIf tmp.Index = 1 Then
                        g_OpenWindows.List.Add(WinName, New frmLocation(Me, 0, ID))
                    ElseIf tmp.Index = 2 Then
                    ElseIf tmp.Index = 3 Then
                        g_OpenWindows.List.Add(WinName, New frmLocation(Me, ID, 0))
                    End If
                ElseIf ID > 0 Then
                    ' Opening by ID alone uses the same argument position as menu item 1.
                    g_OpenWindows.List.Add(WinName, New frmLocation(Me, 0, ID))
                Else
                    Exit Sub
                End If

                Dim frmLoc As frmLocation = CType(g_OpenWindows.List.Item(WinName), frmLocation)
                frmLoc.Tag = WinName
                If CType(g_configWindows("Locations"), Boolean) Then
                    frmLoc.MdiParent = Me
                End If
                add_TaskButton(frmLoc, pnlTaskBar)
                frmLoc.Show()

            End If
        Catch
            Exit Sub         'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' From a list, the first selected row's Tag is the computer ID, except in "lstAlerts", where
    ''' the Tag is an AlertID looked up in the Alerts table. From a tree node, the node's full path
    ''' is the key.
    ''' </summary>
    Friend Sub OpenWindow_Computer(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Dim ComputerID As Integer
        Dim WinName As String = ""
        If TypeOf (sender) Is ListView Then
            Dim lv As ListView = CType(sender, ListView)
            Dim dbLookup As New db
            Try
            If lv.SelectedItems.Count = 0 Then Exit Sub
            ComputerID = CType(lv.SelectedItems(0).Tag, Integer)
            If lv.Name = "lstAlerts" Then      'ticket alerts form
                Dim AlertID As Integer
                ' A row Tag that is not a whole number ends the call before any query is built.
                If Not Integer.TryParse(lv.SelectedItems(0).Tag.ToString, AlertID) Then Exit Sub
                ComputerID = CType(dbLookup.GetValue("Select ComputerID from Alerts Where AlertID=" & CType(AlertID, String), "-9999"), Integer)
                ' The "-9999" passed as GetValue's second argument is what is tested for here;
                ' matching it ends the call.
                If ComputerID = -9999 Then
                    Exit Sub
                End If
            End If
            ' The key comes from getnodekey through the same db object. It must run before the
            ' Finally closes that object.
            WinName = getnodekey(ComputerID, dbLookup)
            Finally
                dbLookup.Close()
            End Try
        ElseIf Not selectedNode Is Nothing Then
            WinName = selectedNode.FullPath
            ComputerID = CType(selectedNode.Tag, Integer)
        End If    'Get the computer key
        ' An empty key means neither a list nor a node supplied a computer, so nothing opens.
        If WinName = "" Then Exit Sub

        If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
            Dim frmOut As frmOutput = CType(g_OpenWindows.List.Item(WinName), frmOutput)
            frmOut.Focus()
        Else
            g_OpenWindows.List.Add(WinName, New frmOutput(ComputerID))
            Dim frmOut As frmOutput = CType(g_OpenWindows.List.Item(WinName), frmOutput)
            frmOut.Tag = WinName
            add_TaskButton(frmOut, pnlTaskBar)

            If CType(g_configWindows("Computers"), Boolean) Then
                frmOut.MdiParent = Me
            End If
            ' Here the window is shown before its position is corrected, unlike the project and
            ' ticket windows.
            frmOut.Show()

            If frmOut.Left > Me.Width Then
                frmOut.Left = 20
            End If
            If frmOut.Top > Me.Height Then
                frmOut.Top = 20
            End If

        End If

    End Sub

    ''' <summary>
    ''' The tree path climbs to the client node: a computer goes up two levels and a location one.
    ''' The key is that client node's full path.
    ''' </summary>
    Friend Sub OpenWindow_Clients(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal ClientID As Integer = 0)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Dim WinName As String

        Try
            If Not selectedNode Is Nothing Then   'from treeview
                If NodeDepth(selectedNode.FullPath) = 4 Then     'computer selected
                    selectedNode = selectedNode.Parent.Parent
                ElseIf NodeDepth(selectedNode.FullPath) = 3 Then ' location selected
                    selectedNode = selectedNode.Parent
                End If
                ClientID = CInt(selectedNode.Tag)
                WinName = selectedNode.FullPath
            ElseIf ClientID > 0 Then      'from edit from location
                ' The "Clients\<name>" key has the same form as a client node's tree path, so both
                ' routes find the same window.
                WinName = "Clients\" & objDB.GetValue("Select Name from Clients where ClientID=" & CType(ClientID, String), "-9999")
            Else                    'must be a new client
                WinName = "New Client\New Client"
            End If

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim frmClient As frmClients = CType(g_OpenWindows.List.Item(WinName), frmClients)
                ' An open client window is reloaded with ClientID, which is 0 when the request was
                ' for a new client.
                frmClient.LoadData(ClientID)
                frmClient.Focus()
            Else
                If TypeOf sender Is MenuItem Then
                    Dim tmp As MenuItem = CType(sender, MenuItem)
                    ' Menu item 0 always builds an empty client form, even when a tree node
                    ' supplied the key; item 1 opens the selected client.
                    If tmp.Index = 0 Then
                        g_OpenWindows.List.Add(WinName, New frmClients(0))
                    ElseIf tmp.Index = 1 Then
                        g_OpenWindows.List.Add(WinName, New frmClients(ClientID))
                    End If
                ElseIf ClientID > 0 Then
                    g_OpenWindows.List.Add(WinName, New frmClients(ClientID))
                Else
                    ' A sender that is not a menu item, with no ClientID, opens nothing.
                    Exit Sub
                End If
                Dim frmClient As frmClients = CType(g_OpenWindows.List.Item(WinName), frmClients)
                frmClient.Tag = WinName
                add_TaskButton(frmClient, pnlTaskBar)

                If CType(g_configWindows("Clients"), Boolean) Then
                    frmClient.MdiParent = Me
                End If

                frmClient.Show()

                If frmClient.Left > Me.Width Then
                    frmClient.Left = 20
                End If
                If frmClient.Top > Me.Height Then
                    frmClient.Top = 20
                End If
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' One console at most: objFrmConsole keeps the instance stored under "CONSOLE\Console", and
    ''' the focus branch relies on that field still pointing to it.
    ''' </summary>
    Friend Sub OpenWindow_Console()

        Dim strWinName As String = "CONSOLE\Console"

        If g_OpenWindows.List.ContainsKey(strWinName) Then   'Then bring this ID to the front
            objFrmConsole.Focus()
        Else
            objFrmConsole = New frmConsole(Me)
            g_OpenWindows.List.Add(strWinName, objFrmConsole)
            objFrmConsole.Tag = strWinName
            add_TaskButton(objFrmConsole, pnlTaskBar)
            ' Docked at the bottom of the main window as a sizable tool window.
            objFrmConsole.Dock = DockStyle.Bottom
            objFrmConsole.FormBorderStyle = FormBorderStyle.SizableToolWindow
            objFrmConsole.Show()
        End If
    End Sub

    ''' <summary>
    ''' One shared agents window whose filter follows the selected node's depth. Only one of the
    ''' three IDs is set, and a depth-5 sensor node uses its parent computer's Tag. With no node,
    ''' all three stay 0.
    ''' </summary>
    Friend Sub OpenWindow_ViewAgents(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e), WinName As String
        Dim ClientID As Integer = 0, LocationID As Integer = 0, ComputerID As Integer = 0
        Try
            If Not selectedNode Is Nothing Then
                Select Case NodeDepth(selectedNode.FullPath)
                    Case 2 ' Client Level
                        ClientID = CType(selectedNode.Tag, Integer)
                    Case 3 ' Location Level
                        LocationID = CType(selectedNode.Tag, Integer)
                    Case 4 ' Computer Level
                        ComputerID = CType(selectedNode.Tag, Integer)
                    Case 5  'if the sensor was selected
                        ComputerID = CType(selectedNode.Parent.Tag, Integer)
                End Select
                WinName = "Active Agents\Active Agents"
            Else
                WinName = "Active Agents\Active Agents"
            End If

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim FrmBrowser As frmAgentsBrowser = CType(g_OpenWindows.List.Item(WinName), frmAgentsBrowser)
                ' Each request reloads the open window with the new filter before focusing it.
                FrmBrowser.LoadData(ClientID, LocationID, ComputerID)
                FrmBrowser.Focus()
            Else
                g_OpenWindows.List.Add(WinName, New frmAgentsBrowser(ClientID, LocationID, ComputerID))
                Dim FrmBrowser As frmAgentsBrowser = CType(g_OpenWindows.List.Item(WinName), frmAgentsBrowser)
                FrmBrowser.Tag = WinName
                ' This window is always an MDI child, whatever g_configWindows holds.
                FrmBrowser.MdiParent = Me
                add_TaskButton(FrmBrowser, pnlTaskBar)
                FrmBrowser.Show()
            End If
        Catch
        End Try

    End Sub

    Friend Sub OpenWindow_ViewAgentsList(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Try
            Dim WinName As String = "AgentsList\AgentsList"

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim FrmAgents As frmAgentsList = CType(g_OpenWindows.List.Item(WinName), frmAgentsList)
                FrmAgents.Focus()
            Else
                ' Both the agents list and the info window follow the "Sensors" window setting.
                g_OpenWindows.List.Add(WinName, New frmAgentsList)
                Dim FrmAgents As frmAgentsList = CType(g_OpenWindows.List.Item(WinName), frmAgentsList)
                FrmAgents.Tag = WinName
                If CType(g_configWindows("Sensors"), Boolean) Then
                    FrmAgents.MdiParent = Me
                End If
                add_TaskButton(FrmAgents, pnlTaskBar)
                FrmAgents.Show()
            End If
        Catch
        End Try
    End Sub

    Friend Sub OpenWindow_ViewInfo(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        Try
            Dim WinName As String = "INFO\Info"

            If g_OpenWindows.List.ContainsKey(WinName) Then   'Then bring this ID to the front
                Dim frmInfo As frmInfo = CType(g_OpenWindows.List.Item(WinName), frmInfo)
                frmInfo.Focus()
            Else
                g_OpenWindows.List.Add(WinName, New frmInfo)
                Dim frmInfo As frmInfo = CType(g_OpenWindows.List.Item(WinName), frmInfo)
                frmInfo.Tag = WinName
                If CType(g_configWindows("Sensors"), Boolean) Then

                    frmInfo.MdiParent = Me
                End If
                add_TaskButton(frmInfo, pnlTaskBar)
                frmInfo.Show()
            End If
        Catch
        End Try
    End Sub

    Friend Sub OpenWindow_Options(ByVal NodeKey As String)
        ' The caller supplies the key, so one window exists for each distinct key passed.
        ShowWindow(NodeKey, Function() New frmOptions(Me))
    End Sub

    Friend Sub Openwindow_Help(ByVal NodeKey As String)
        ShowWindow(NodeKey, Function() New frmHelp(Me))
    End Sub

    Friend Sub OpenWindow_Search()
        ShowWindow("Search\Search", Function() New frmDataMine)
    End Sub

    Friend Sub OpenWindow_Parts(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Parts and Quotes use the same form class with a True or False flag. They are kept under
        ' separate keys, so both can be open, and both follow the "Tickets" setting.
        ShowWindow("Parts\Parts", Function() New frmQuoteParts(True), "Tickets")
    End Sub

    Friend Sub OpenWindow_Quotes(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowWindow("Quotes\Quotes", Function() New frmQuoteParts(False), "Tickets")
    End Sub

    Friend Sub OpenWindow_Export()
        ShowWindow("Export\Export", Function() New frmExport)
    End Sub

    Friend Sub OpenWindow_DistributedApps(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An app node lies at depth 3 under "Admin\Distributed Apps"; anything else opens the
        ' single new-app window.
        Dim selectedNode As TreeNode = getItemNode(sender, e, "Admin\Distributed Apps", 3)
        If selectedNode Is Nothing Then
            ShowWindow("Distributed Apps\New App", Function() New frmDistributedApps(Me))
        Else
            ShowWindow(selectedNode.FullPath, Function() New frmDistributedApps(Me, CInt(selectedNode.Tag)))
        End If
    End Sub

    ''' <summary>
    ''' No window edits schedules, so the schedule table opens in the SQL result window.
    ''' </summary>
    Friend Sub OpenWindow_Schedules(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenWindow_Config("Select * From Schedule")
    End Sub

    Friend Sub OpenWindow_Reports(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tree shows report names with spaces for underscores.
        Dim selectedNode As TreeNode = getItemNode(sender, e, "Admin\Reports", 3)
        Dim strReport As String = ""
        If selectedNode IsNot Nothing Then strReport = selectedNode.Text.Replace(" ", "_")
        ' The report name reaches frmReports only when the window is first made; an open Reports
        ' window is focused without it.
        ShowWindow("Reports\Reports", Function() New frmReports(Me, strReport), "Reports")
    End Sub

    Friend Sub OpenWindow_CustomCommands(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getItemNode(sender, e, "Admin\Custom Commands", 3)
        If selectedNode Is Nothing Then
            ShowWindow("Custom Commands\New Command", Function() New frmCustomCommands(Me))
        Else
            ShowWindow(selectedNode.FullPath, Function() New frmCustomCommands(Me, CInt(selectedNode.Tag)))
        End If
    End Sub

    Friend Sub OpenWindow_Users(ByVal sender As Object, ByVal e As System.EventArgs)
        ' User nodes sit one level deeper, at depth 4, than the other admin items.
        Dim selectedNode As TreeNode = getItemNode(sender, e, "Admin\Users and Groups", 4)
        If selectedNode Is Nothing Then
            ShowWindow("Users\New User", Function() New frmUsers(0), "Users")
        Else
            ShowWindow(selectedNode.FullPath, Function() New frmUsers(CInt(selectedNode.Tag)), "Users")
        End If
    End Sub

    Friend Sub OpenWindow_Alerts(ByVal sender As Object, ByVal e As System.EventArgs)
        ' objFrmAlerts holds whatever ShowWindow returns, which is the same stored instance on
        ' every later call.
        objFrmAlerts = CType(ShowWindow("Alerts\Alerts", Function() New frmAlerts), frmAlerts)
    End Sub

    ''' <summary>
    ''' An agent that exists opens in the agent editor. Anything else, such as "Create Agent" on a
    ''' device's port, starts the agent wizard.
    ''' </summary>
    Friend Sub OpenWindow_Agent(ByVal sender As Object, ByVal e As System.EventArgs)
        If getAgentID(sender, e) > 0 Then
            OpenWindow_DAgent(sender, e)
        Else
            ShowWindow("Agent\New Agent", Function() New frmAgentWizard, "Agents")
        End If
    End Sub

    Friend Sub OpenWindow_DAgent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An existing agent is keyed by its ID as "DAgent\<id>". AgentID 0 uses the single
        ' "DAgent\New Agent" key.
        Dim AgentID As Integer = getAgentID(sender, e)
        Dim ComputerID As Integer = 0
        Dim WinName As String = "DAgent\" & AgentID
        If AgentID = 0 Then
            ' A new agent starts on the computer selected in the tree, if any.
            Dim selectedNode As TreeNode = getSelectedNode(sender, e)
            ' The new agent starts on the selected computer node, but not on a depth-4 node whose
            ' text starts with "Network".
            If selectedNode IsNot Nothing AndAlso NodeDepth(selectedNode.FullPath) = 4 AndAlso Not selectedNode.Text.StartsWith("Network") Then
                ComputerID = CInt(selectedNode.Tag)
            End If
            WinName = "DAgent\New Agent"
        End If
        ' Read before ShowWindow, because ShowWindow adds the key. Only a window that was already
        ' open is reloaded, since a new one was just built with this AgentID.
        Dim bOpen As Boolean = g_OpenWindows.List.ContainsKey(WinName)
        Dim frmAgent As frmDAgents = CType(ShowWindow(WinName, Function() New frmDAgents(ComputerID, AgentID), "Agents"), frmDAgents)
        If bOpen And AgentID > 0 Then frmAgent.LoadData(AgentID)
    End Sub

    Friend Sub OpenWindow_NetDevice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        If selectedNode Is Nothing Then Exit Sub
        ' Each device gets its own window keyed by its node path; these follow the "Locations"
        ' setting.
        ShowWindow(selectedNode.FullPath, Function() New frmNetDevice(CInt(selectedNode.Tag)), "Locations")
    End Sub

    Friend Sub OpenWindow_History(ByVal NodeKey As String, ByVal ComputerID As Object)
        ' ComputerID is converted only inside the factory, so the conversion runs only when no
        ' window exists under NodeKey.
        ShowWindow(NodeKey, Function() New frmHistory(CInt(ComputerID)), "History")
    End Sub

    ''' <summary>
    ''' Focuses the window kept under WinName, or makes one with NewWindow, keeps it under that
    ''' name, gives it a task button and shows it. It opens inside this window when the window
    ''' setting ConfigKey is on, or always when ConfigKey is "".
    ''' </summary>
    Private Function ShowWindow(ByVal WinName As String, ByVal NewWindow As Func(Of Form), Optional ByVal ConfigKey As String = "") As Form
        Dim frmWindow As Form
        If g_OpenWindows.List.ContainsKey(WinName) Then
            frmWindow = CType(g_OpenWindows.List.Item(WinName), Form)
            frmWindow.Focus()
        Else
            ' The factory runs only when no window has the key, so constructor arguments and the
            ' conversions inside them are evaluated only then.
            frmWindow = NewWindow()
            g_OpenWindows.List.Add(WinName, frmWindow)
            ' Tag is set before add_TaskButton, which skips a window with no Tag.
            frmWindow.Tag = WinName
            add_TaskButton(frmWindow, pnlTaskBar)
            If ConfigKey = "" OrElse CBool(g_configWindows(ConfigKey)) Then frmWindow.MdiParent = Me
            frmWindow.Show()
        End If
        ' The caller gets the stored window in either case, existing or new.
        Return frmWindow
    End Function

    ''' <summary>
    ''' The node of an existing item: the selected node when it lies at Depth under BranchPath.
    ''' Nothing asks for a new item, as does the first ("new") item of a menu.
    ''' </summary>
    Private Function getItemNode(ByVal sender As Object, ByVal e As System.EventArgs, ByVal BranchPath As String, ByVal Depth As Integer) As TreeNode
        ' The first menu item is a "new" command regardless of the selected node.
        If TypeOf sender Is MenuItem AndAlso CType(sender, MenuItem).Index = 0 Then Return Nothing
        Dim selectedNode As TreeNode = getSelectedNode(sender, e)
        ' With "Admin\Reports" and 3, "Admin\Reports\Daily" is returned. The branch node
        ' "Admin\Reports" fails the StartsWith test because of the added backslash, and a deeper
        ' node fails the depth test.
        If selectedNode IsNot Nothing AndAlso selectedNode.FullPath.StartsWith(BranchPath & "\") AndAlso NodeDepth(selectedNode.FullPath) = Depth Then
            Return selectedNode
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The AgentID that sender names: a list row's Tag, the Tag of a list's selected row, or an
    ''' agent node of the tree (a computer's agent at depth 5, a database agent at depth 3). 0
    ''' when there is none.
    ''' </summary>
    Private Function getAgentID(ByVal sender As Object, ByVal e As System.EventArgs) As Integer
        Try
            ' A ListViewItem sender carries the ID in its own Tag.
            If TypeOf sender Is ListViewItem Then Return CInt(CType(sender, ListViewItem).Tag)
            ' A list with no selected row throws here, and the Catch turns that into 0.
            If TypeOf sender Is ListView Then Return CInt(CType(sender, ListView).SelectedItems(0).Tag)
            Dim selectedNode As TreeNode = getSelectedNode(sender, e)
            If selectedNode IsNot Nothing AndAlso selectedNode.FullPath.StartsWith("Agents\") Then
                Dim intDepth As Integer = NodeDepth(selectedNode.FullPath)
                ' For example, "Agents\Database\Backup" is depth 3 with parent text "Database", so
                ' its Tag is returned. Other depth-3 nodes return 0.
                If intDepth = 5 OrElse (intDepth = 3 AndAlso selectedNode.Parent.Text = "Database") Then Return CInt(selectedNode.Tag)
            End If
        Catch
        End Try
        Return 0
    End Function

#End Region

#Region " Task Bar "
    ''' <summary>
    ''' Each open window gets a button on the task bar, kept in m_Buttons under the window's key
    ''' (its Tag). A click brings the window back; the caption follows the window's title.
    ''' </summary>
    Friend Sub add_TaskButton(ByVal frmWindow As Form, ByVal pnl As Panel)
        ' The key is the window's Tag, so a window without a Tag, or with a key that already has a
        ' button, gets no second button.
        If frmWindow.Tag Is Nothing OrElse m_Buttons.ContainsKey(CStr(frmWindow.Tag)) Then Exit Sub
        Dim strKey As String = CStr(frmWindow.Tag)
        Dim btnTask As New Button
        ' The caption is the text after the last backslash, so "Clients\North\Office 2" gives
        ' "Office 2"; a key with no backslash is used whole.
        btnTask.Text = strKey.Substring(strKey.LastIndexOf("\") + 1)
        ' The button keeps the window itself, which TaskButton_Click reads back.
        btnTask.Tag = frmWindow
        btnTask.FlatStyle = FlatStyle.Flat
        btnTask.TextAlign = ContentAlignment.MiddleLeft
        btnTask.Dock = DockStyle.Left
        AddHandler btnTask.Click, AddressOf TaskButton_Click
        ' The TextChanged handler lets the caption follow the window's title from then on.
        AddHandler frmWindow.TextChanged, AddressOf TaskWindow_TextChanged
        m_Buttons.Add(strKey, btnTask)
        pnl.Controls.Add(btnTask)
        ' The newest button docks last, so it stands right of the others.
        btnTask.BringToFront()
        ' Every button is resized, since one more now shares the panel.
        layoutTaskButtons(pnl)
    End Sub

    ''' <summary>
    ''' A window that has no button (such as the dashboard) is left alone.
    ''' </summary>
    Friend Sub del_TaskButton(ByVal frmWindow As Form, ByVal pnl As Panel)
        If frmWindow.Tag Is Nothing OrElse Not m_Buttons.ContainsKey(CStr(frmWindow.Tag)) Then Exit Sub
        Dim btnTask As Button = CType(m_Buttons.Item(CStr(frmWindow.Tag)), Button)
        ' Unhooked so a title change after removal no longer reaches TaskWindow_TextChanged.
        RemoveHandler frmWindow.TextChanged, AddressOf TaskWindow_TextChanged
        m_Buttons.Remove(CStr(frmWindow.Tag))
        pnl.Controls.Remove(btnTask)
        btnTask.Dispose()
        ' The remaining buttons are widened to fill the space.
        layoutTaskButtons(pnl)
    End Sub

    ''' <summary>
    ''' Shares the panel's width among the buttons, at most 150 pixels each.
    ''' </summary>
    Private Sub layoutTaskButtons(ByVal pnl As Panel)
        ' Stops on an empty list before the division below by the button count.
        If m_Buttons.Count = 0 Then Exit Sub
        ' Integer division, then a cap of 150. For example, a 600-pixel panel with 3 buttons gives
        ' 200, capped to 150; with 10 buttons each gets 60.
        Dim intWidth As Integer = Math.Min(150, pnl.Width \ m_Buttons.Count)
        For Each btnTask As Button In m_Buttons.Values
            btnTask.Width = intWidth
        Next
    End Sub

    Private Sub TaskButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmWindow As Form = CType(CType(sender, Button).Tag, Form)
        ' A minimized window is restored first, because Activate alone leaves it minimized.
        If frmWindow.WindowState = FormWindowState.Minimized Then frmWindow.WindowState = FormWindowState.Normal
        frmWindow.Activate()
    End Sub

    Private Sub TaskWindow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmWindow As Form = CType(sender, Form)
        ' An empty title leaves the last caption in place, and a window whose button was removed
        ' is skipped.
        If frmWindow.Text <> "" AndAlso m_Buttons.ContainsKey(CStr(frmWindow.Tag)) Then
            CType(m_Buttons.Item(CStr(frmWindow.Tag)), Button).Text = frmWindow.Text
        End If
    End Sub
#End Region


End Class
