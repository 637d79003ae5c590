Imports System.ComponentModel

''' <summary>
''' The computer window's Load and Closing, its context menus (at the item positions the code
''' indexes) and the handlers of its toolbar, contact boxes, command list and CMD prompt.
''' </summary>
Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The position in m_LastCommands that Up and Down have reached in the CMD prompt.
    ''' </summary>
    Private m_intLastCommand As Integer
    Private m_bAskedFastTalk As Boolean

    Private Sub frmOutput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        KeyPreview = True
        m_LastCommands = New ArrayList
        createMenus()
        refreshToolTips()
        setButtons()
        ' frmHistory loads the computer before it shows the window.
        If computersHash.Count = 0 Then displayData(m_intComputerID)
        filldisplay()
    End Sub

    Private Sub frmOutput_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Closing the main window can raise this again for a window already closed.
        If objDB.Conn Is Nothing Then Exit Sub
        If tmrStatus IsNot Nothing Then tmrStatus.Dispose()
        tmrStatus = Nothing
        m_ssWatcher = Nothing
        Settings.setObjectBounds(Me)
        objDB.Close()
        objDBTimer.Close()
        g_OpenWindows.Close(sender, e)
    End Sub

#Region "Menus"
    ''' <summary>
    ''' A "Cross Reference" item whose scopes CrossReference serves.
    ''' </summary>
    Private Function newCrossRef() As MenuItem
        Return New MenuItem("Cross Reference", New MenuItem() {New MenuItem("This Location", AddressOf CrossReference), _
            New MenuItem("This Client", AddressOf CrossReference), New MenuItem("All Clients", AddressOf CrossReference)})
    End Function

    Private Sub createMenus()
        mnuScreenshot = New ContextMenu(New MenuItem() {New MenuItem("Refresh", AddressOf RefreshSS), New MenuItem("Save As Bitmap", AddressOf saveScreenShot), _
            New MenuItem("View Full Size", AddressOf ViewScreenShot)})
        ' doPostEvents enables them once the computer is loaded.
        For Each mi As MenuItem In mnuScreenshot.MenuItems
            mi.Enabled = False
        Next
        pbxScreenShot.ContextMenu = mnuScreenshot

        mnuCrossRef = newCrossRef()
        mnuProcess = New ContextMenu(New MenuItem() {New MenuItem("Copy Details", AddressOf Copy2Clip), mnuCrossRef, _
            New MenuItem("Update Processes", AddressOf AgentMenuClick), New MenuItem("Lock Down", AddressOf AgentMenuClick), _
            New MenuItem("Release Lock Down", AddressOf AgentMenuClick), New MenuItem("-"), New MenuItem("Process Filter", AddressOf AgentMenuClick)})
        lstProcesses.ContextMenu = mnuProcess

        mnuEventLogs = New ContextMenu(New MenuItem() {New MenuItem("Update Event Logs", AddressOf AgentMenuClick), New MenuItem("Event Filter", AddressOf AgentMenuClick)})
        For Each lst As ListView In New ListView() {lstLogsApps, lstLogsSystem, lstLogsSecurity, lstLogsUpdate, lstLogsSyslog, lstLogsOther}
            lst.ContextMenu = mnuEventLogs
        Next

        mnuServices = New ContextMenu(New MenuItem() {New MenuItem("Restart Service", AddressOf AgentMenuClick), New MenuItem("Update Services", AddressOf AgentMenuClick), _
            New MenuItem("Copy Details", AddressOf Copy2Clip)})
        mnuServices.MenuItems(0).Enabled = False
        lstServices.ContextMenu = mnuServices

        ' Items 3 to 8 remove the selected startup item in the ways lstStartup_SelectedIndexChanged
        ' offers for its remove method.
        mnuSoftware = New ContextMenu(New MenuItem() {New MenuItem("Copy Details", AddressOf Copy2Clip), newCrossRef(), New MenuItem("-"), _
            New MenuItem("Remove Entry", AddressOf RemoveStartup), New MenuItem("Remove Entry and File", AddressOf RemoveStartup), _
            New MenuItem("End Process, Remove Entry and File", AddressOf RemoveStartup), New MenuItem("End Process, Remove Entry, File and Folder", AddressOf RemoveStartup), _
            New MenuItem("Delete File at Next Boot", AddressOf RemoveStartup), New MenuItem("Remove Entry, Delete File at Next Boot", AddressOf RemoveStartup)})
        For i As Integer = 3 To 8
            mnuSoftware.MenuItems(i).Enabled = False
        Next
        lstStartup.ContextMenu = mnuSoftware

        mnuDrives = New ContextMenu(New MenuItem() {New MenuItem("Defragment Drive", AddressOf AgentMenuClick), New MenuItem("Scan Drive", AddressOf AgentMenuClick), _
            New MenuItem("Refresh", AddressOf AgentMenuClick), New MenuItem("Copy Details", AddressOf Copy2Clip)})
        lstDrives.ContextMenu = mnuDrives

        mnuPendingCommands = New ContextMenu(New MenuItem() {New MenuItem("Cancel Command", AddressOf AgentMenuClick), New MenuItem("Refresh", AddressOf AgentMenuClick)})
        lstCommands.ContextMenu = mnuPendingCommands

        mnuMapDrive = New ContextMenu(New MenuItem() {New MenuItem("Map Drive", AddressOf AgentMenuClick)})

        ' The Begin button's menu: the toolbar's buttons shown or hidden (MenuHandler), the run
        ' dialog and the redirected applications (fillReDirectorMenu).
        mnuCommand = New ContextMenu
        For Each strButton As String In New String() {"Refresh", "FastTalk", "History", "Inventory", "Browsers", "Network", "ReDirectors"}
            mnuCommand.MenuItems.Add(New MenuItem(strButton, AddressOf MenuHandler) With {.Checked = True})
        Next
        mnuRunCMD = New MenuItem("Run Command...", AddressOf RunCommandClick)
        mnuReDirectors = New MenuItem("Redirected Apps")
        mnuCommand.MenuItems.AddRange(New MenuItem() {New MenuItem("-"), mnuRunCMD, mnuReDirectors})
    End Sub

    Private Sub ViewScreenShot(ByVal sender As Object, ByVal e As System.EventArgs)
        pbxScreenShot_MouseUp(pbxScreenShot, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Asks the agent to set one of its settings (HKLM\SOFTWARE\EvvaLin\Service), as FastTalk
    ''' does.
    ''' </summary>
    Private Function setAgentSetting(ByVal Name As String, ByVal Value As Boolean) As Integer
        Return sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.SetRegistry, "HKLM\SOFTWARE\EvvaLin\Service:" & Name & ":" & If(Value, "1", "0"), -1, m_bFastTalk, 0, "")
    End Function

    ''' <summary>
    ''' The menu items that queue a command for the agent or act on the command list; the list
    ''' of commands then shows what was queued.
    ''' </summary>
    Private Sub AgentMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mi As MenuItem = CType(sender, MenuItem)
        Select Case mi.Text
            Case "Update Processes"
                sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.UpdateProcesses, "", -1, m_bFastTalk, 0, "")
            Case "Lock Down", "Release Lock Down"
                setAgentSetting("LockDown", mi.Text = "Lock Down")
            Case "Process Filter", "Event Filter"
                setAgentSetting(mi.Text.Replace(" ", ""), Not mi.Checked)
            Case "Update Event Logs"
                sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.UpdateEventLogs, "", -1, m_bFastTalk, 0, "")
            Case "Restart Service"
                If lstServices.SelectedItems.Count = 0 Then Exit Sub
                sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.RestartService, lstServices.SelectedItems(0).Text & "|", -1, m_bFastTalk, 0, "")
            Case "Update Services"
                sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.UpdateServices, "", -1, m_bFastTalk, 0, "")
            Case "Defragment Drive", "Scan Drive"
                If lstDrives.SelectedItems.Count = 0 OrElse lstDrives.SelectedItems(0).SubItems(1).Text = "" Then Exit Sub
                sendCommand(m_intComputerID, If(mi.Text = "Scan Drive", modEnums.RemoteCommandIDs.ScanDrive, modEnums.RemoteCommandIDs.Defragment), lstDrives.SelectedItems(0).SubItems(1).Text, -1, m_bFastTalk, 0, "")
            Case "Refresh"
                If mi.GetContextMenu Is mnuDrives Then
                    fillDrives()
                    Exit Sub
                End If
            Case "Cancel Command"
                If lstCommands.SelectedItems.Count = 0 Then Exit Sub
                objDB.Execute("Delete From commands Where CmdID=@cmd And Status=0", New MySql.Data.MySqlClient.MySqlParameter("@cmd", CInt(lstCommands.SelectedItems(0).Tag)))
            Case "Map Drive"
                ' A share is the third level: domain, computer, share.
                Dim tnShare As TreeNode = treeBrowseList.SelectedNode
                If tnShare Is Nothing OrElse tnShare.Parent Is Nothing Then Exit Sub
                sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.Execute, "CMD!!!/C net use * " & Chr(34) & "\\" & tnShare.Parent.Text & "\" & tnShare.Text & Chr(34), -1, m_bFastTalk, 0, "")
        End Select
        fillPendingCommands()
    End Sub

    ''' <summary>
    ''' Removes the selected startup item on the agent: menu items 3 to 6 call AutoStartupDelete
    ''' in modes 1 to 4 ("Mode|path"), item 7 deletes the item's file at the next boot, item 8 does
    ''' both with mode 1.
    ''' </summary>
    Private Sub RemoveStartup(ByVal sender As Object, ByVal e As System.EventArgs)
        If lstStartup.SelectedItems.Count = 0 Then Exit Sub
        Dim intItem As Integer = CType(sender, MenuItem).Index
        Dim objStartup As clsStartup = CType(startupHash(lstStartup.SelectedItems(0).Tag), clsStartup)
        If intItem <> 7 Then
            sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.RemoveStartupItem, If(intItem = 8, 1, intItem - 2) & "|" & startupPath(objStartup), -1, m_bFastTalk, 0, "")
        End If
        If intItem >= 7 Then
            sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.DeleteStartupFileAtBoot, objStartup.Filename, -1, m_bFastTalk, 0, "")
        End If
        fillPendingCommands()
        barStatus.Text = "Queued the removal of " & objStartup.Name
    End Sub

    ''' <summary>
    ''' Where the agent finds a startup item, in the form its AutoStartupDelete takes: the file
    ''' of a startup folder (LType 4), the "inifile|section|key" of an ini entry (5), or the
    ''' registry value under its hive (HKUU for each user's hive (1), HKCU (2), HKLM (3, 6)). The
    ''' registry key is the definition's Location up to its last "\"; the item's Name is the value,
    ''' after "hive-|-" for each user's hive.
    ''' </summary>
    Friend Shared Function startupPath(ByVal objStartup As clsStartup) As String
        Dim strLocation As String = objStartup.Location.Split("|"c)(0)
        If strLocation.IndexOf("\") > -1 Then strLocation = strLocation.Substring(0, strLocation.LastIndexOf("\"))
        Select Case objStartup.Type
            Case 1
                Return "HKUU\" & objStartup.Name.Replace("-|-", "\" & strLocation & "\")
            Case 2
                Return "HKCU\" & strLocation & "\" & objStartup.Name
            Case 4
                Return objStartup.Value
            Case 5
                Return objStartup.Location
            Case Else
                Return "HKLM\" & strLocation & "\" & objStartup.Name
        End Select
    End Function

    Private Sub RunCommandClick(ByVal sender As Object, ByVal e As System.EventArgs)
        objFrmRun = New frmRun
        If objFrmRun.ShowDialog(Me) = DialogResult.OK Then runRemote(objFrmRun.txtCommand.Text)
        objFrmRun.Dispose()
    End Sub

    ''' <summary>
    ''' Queues a command line for the agent's command prompt, as the agent wizard's "Run Command"
    ''' does; m_LastCmdID keeps it for the CMD prompt's output.
    ''' </summary>
    Private Function runRemote(ByVal CommandLine As String) As Integer
        m_LastCmdID = sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.Execute, "CMD!!!/C " & Chr(34) & CommandLine & Chr(34), -1, m_bFastTalk, 0, "")
        fillPendingCommands()
        Return m_LastCmdID
    End Function

    ''' <summary>
    ''' Called by the status timer: refreshes the command list while commands are on their way
    ''' and shows the CMD prompt's last command's output once the agent has answered.
    ''' </summary>
    Private Sub checkCommands()
        If m_PendingCommands.Count + m_ActiveCommands.Count = 0 Then Exit Sub
        fillPendingCommands()
        If m_LastCmdID > 0 AndAlso Not m_PendingCommands.ContainsKey(m_LastCmdID) AndAlso Not m_ActiveCommands.ContainsKey(m_LastCmdID) Then
            For Each li As ListViewItem In lstCommands.Items
                If CInt(li.Tag) = m_LastCmdID Then txtOutput.AppendText(li.SubItems(1).Text & ": " & li.SubItems(2).Text & vbCrLf)
            Next
            m_LastCmdID = 0
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The status timer's callback: runs Update_Status on the window's thread while the window
    ''' is open.
    ''' </summary>
    Private Sub statusTick(ByVal state As Object)
        Try
            If IsHandleCreated AndAlso Not IsDisposed Then BeginInvoke(New Threading.TimerCallback(AddressOf Update_Status), state)
        Catch
        End Try
    End Sub

#Region "Toolbar"
    Private Sub btnBegin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBegin.Click
        mnuCommand.Show(btnBegin, New Point(0, btnBegin.Height))
    End Sub

    ''' <summary>
    ''' A toolbar button shows its caption when it is wider than its picture.
    ''' </summary>
    Private Sub btnToolbar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBegin.Resize, btnDockWindow.Resize, btnInventory.Resize, _
        btnRefresh.Resize, btnFastTalk.Resize, btnLabVNC.Resize, btnShowHistory.Resize, btnBrowsers.Resize, btnNetwork.Resize, btnRedirectors.Resize, btnEvvalin.Resize
        Dim btn As Button = CType(sender, Button)
        If btn.Width > 28 Then
            btn.Text = getObjNameForDisplay(btn)
        Else
            btn.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Asks the agent for its hardware and software inventory.
    ''' </summary>
    Private Sub btnInventory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInventory.Click
        sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.HardwareInventory, "", -1, m_bFastTalk, 0, "")
        sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.SoftwareInventory, "", -1, m_bFastTalk, 0, "")
        fillPendingCommands()
    End Sub

    Private Sub btnRedirectors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRedirectors.Click
        Dim mnuApps As New ContextMenu
        mnuApps.MergeMenu(mnuReDirectors)
        mnuApps.Show(btnRedirectors, New Point(0, btnRedirectors.Height))
    End Sub
#End Region

    ''' <summary>
    ''' The screen shot shown and watched is the selected user's (ltss-computer-user.jpg, users
    ''' numbered in the order they are listed).
    ''' </summary>
    Private Sub cbxUserName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxUserName.SelectedIndexChanged
        m_ActiveUser = Math.Max(cbxUserName.SelectedIndex, 0)
        getScreenShot(m_intComputerID, m_ActiveUser)
    End Sub

    Private Sub cbxContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxContacts.SelectedIndexChanged
        If cbxContacts.SelectedIndex > -1 Then fillContact(GetIDFromCombo(cbxContacts))
    End Sub

    Private Sub txtCPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCPhone.DoubleClick, txtCCell.DoubleClick
        Try
            PlaceCall(CType(sender, TextBox).Text)
        Catch
        End Try
    End Sub

    Private Sub txtCEmail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCEmail.DoubleClick
        If txtCEmail.Text.Trim = "" Then Exit Sub
        Try
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "mailto:" & txtCEmail.Text.Trim})
        Catch ex As Exception
            MsgBox("Unable to start a new mail to " & txtCEmail.Text & ". " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub lstCommands_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.DoubleClick
        If lstCommands.SelectedItems.Count = 0 Then Exit Sub
        With lstCommands.SelectedItems(0)
            MsgBox(.SubItems(colCMD_Ouput.Index).Text, MsgBoxStyle.Information, .Text & " (" & .SubItems(1).Text & ")")
        End With
    End Sub

    Private Sub lstCommands_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommands.SelectedIndexChanged
        If mFillingCommands OrElse lstCommands.SelectedItems.Count = 0 Then Exit Sub
        With lstCommands.SelectedItems(0)
            ttMain.SetToolTip(lstCommands, Justify("Parameters: " & .SubItems(colCMD_Parameters.Index).Text & vbCrLf & "Output: " & .SubItems(colCMD_Ouput.Index).Text, 60))
        End With
    End Sub

#Region "CMD Prompt"
    ''' <summary>
    ''' Enter sends the line to the agent's command prompt; Up and Down bring back the lines sent
    ''' before.
    ''' </summary>
    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                If txtInput.Text.Trim = "" Then Exit Sub
                txtOutput.AppendText("> " & txtInput.Text & vbCrLf)
                m_LastCommands.Add(txtInput.Text)
                m_intLastCommand = m_LastCommands.Count
                If runRemote(txtInput.Text) = 0 Then txtOutput.AppendText("Not sent." & vbCrLf)
                txtInput.Clear()
            Case Keys.Up, Keys.Down
                e.SuppressKeyPress = True
                If m_LastCommands.Count = 0 Then Exit Sub
                m_intLastCommand = Math.Min(Math.Max(m_intLastCommand + If(e.KeyCode = Keys.Up, -1, 1), 0), m_LastCommands.Count)
                If m_intLastCommand < m_LastCommands.Count Then txtInput.Text = CStr(m_LastCommands(m_intLastCommand)) Else txtInput.Clear()
                txtInput.SelectionStart = txtInput.Text.Length
        End Select
    End Sub

    ''' <summary>
    ''' While FastTalk is off, the first click in the prompt offers to turn it on.
    ''' </summary>
    Private Sub txtInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.Click
        If m_bFastTalk OrElse m_bAskedFastTalk Then Exit Sub
        m_bAskedFastTalk = True
        If MsgBox("FastTalk is off, so the agent answers only at its next update. Turn FastTalk on?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            btnFastTalk_Click(btnFastTalk, e)
        End If
    End Sub

    Private Sub txtOutput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutput.TextChanged
        txtOutput.SelectionStart = txtOutput.Text.Length
        txtOutput.ScrollToCaret()
    End Sub
#End Region

End Class
