' Handles the user's actions on a computer's window: toolbar buttons and function keys, list
' selections that turn context menu items on or off, double-clicks that open a web search or
' another window, tab cycling with the mouse wheel, and showing the screenshot. Most handlers read
' the selected ListView item's subitems and the context menu's items by fixed index, so those
' orders must match the designer's layout. Shared state lives in form fields such as
' computersHash, m_intComputerID, m_ActiveUser and logclick. F5 to F8 call the same click handlers
' as the matching toolbar buttons, and the screenshot watcher's events end in getScreenShot.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Web

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

#Region " Private Functions & Subs "

#Region "UI/Toolbar"

    ''' <summary>
    ''' Only Buttons directly inside barCommon.Controls get the flat style; a button nested inside
    ''' another container on the bar is not reached by this loop.
    ''' </summary>
    Private Sub setButtons()
        Dim ctl As Control, objButton As Button
        For Each ctl In barCommon.Controls
            If TypeOf (ctl) Is Button Then
                objButton = ctl
                objButton.FlatStyle = FlatStyle.Flat
            End If
        Next
    End Sub
    Private Sub txtflags_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The flags are reread from computersHash, not from the text box, so what was typed is not
        ' itself parsed here.
        getFlags()
    End Sub
    Private Sub getFlags()
        ' Flags bits: 1 FastTalk, 2 ProcessFilter, 4 lock-down (as Update_Status reads it), 8
        ' EventFilter, 16 Propagate, 32 MonitorEnabled. Example: 21 = 1+4+16 checks FastTalk and
        ' Propagate, disables process menu item 3 (Lock Down), enables item 4 and sets
        ' m_bMaster. An empty value changes nothing.
        If computersHash.Item("Flags").ToString <> "" Then
            Dim intFlags As Integer
            ' The string is assigned to an Integer by implicit conversion, so the stored Flags
            ' value must be numeric text.
            intFlags = computersHash.Item("Flags").ToString
            ' Each check box only mirrors a reported bit and is then disabled, so the user cannot
            ' change it here; chkBetaUpdate is disabled but takes no bit.
            chkFastTalk.Checked = CBool(intFlags And 1)
            chkFastTalk.Enabled = False
            chkProcessFilter.Checked = CBool(intFlags And 2)
            chkProcessFilter.Enabled = False
            chkBetaUpdate.Enabled = False
            chkEventFilter.Checked = CBool(intFlags And 8)
            chkEventFilter.Enabled = False
            chkPropagate.Checked = CBool(intFlags And 16)
            chkPropagate.Enabled = False
            chkMonitorEnabled.Checked = CBool(intFlags And 32)
            chkMonitorEnabled.Enabled = False
            ' Menu checks mirror bits 8 and 2 at fixed positions: item 1 of the event log menu and
            ' item 6 of the process menu.
            If CBool(intFlags And 8) = True Then
                mnuEventLogs.MenuItems(1).Checked = True
            Else
                mnuEventLogs.MenuItems(1).Checked = False
            End If
            If CBool(intFlags And 2) = True Then
                mnuProcess.MenuItems(6).Checked = True
            Else
                mnuProcess.MenuItems(6).Checked = False
            End If

            ' Items 3 and 4 are always set to opposite states, so exactly one of the pair is
            ' available.
            If CBool(intFlags And 4) Then
                mnuProcess.MenuItems(3).Enabled = False
                mnuProcess.MenuItems(4).Enabled = True
            Else
                mnuProcess.MenuItems(3).Enabled = True
                mnuProcess.MenuItems(4).Enabled = False
            End If

            ' Only chkMaster's text colour changes; its Checked state is left as it is.
            If CBool(intFlags And 16) Then
                chkMaster.ForeColor = Color.White
                m_bMaster = True
            Else
                chkMaster.ForeColor = Color.Black
                m_bMaster = False
            End If
        End If
    End Sub
    Private Sub btnComments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnComments.Click
        ' Writes only when the text differs from strComments. Backslashes and single quotes are
        ' each doubled before the text goes inside the quoted SQL literal, so it's a\b is stored
        ' through the literal it''s a\\b.
        If txtComment.Text <> strComments Then
            objDB.SQLString = "update computers set comment = '" & Replace(Replace(txtComment.Text, "\", "\\"), "'", "''") & "' where computerID = " & m_intComputerID
            objDB.Execute(objDB.SQLString)
        End If
    End Sub
    Private Sub txtClientID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientID.DoubleClick
        ' The client id comes from the Tag, not the shown text, and goes in as the third argument
        ' with the first two left at their defaults.
        objFrmMain.OpenWindow_Clients(, , txtClientID.Tag)
    End Sub
    Private Sub txtLocationID_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationID.DoubleClick
        objFrmMain.OpenWindow_Location(, , txtLocationID.Tag)
    End Sub
    Private Sub txtRouterAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRouterAddress.DoubleClick
        ' Opens the router's page through the shell as http, host, colon, port, the port being the
        ' location's RouterPort; -9999 is passed as GetValue's second argument. Val turns an empty
        ' or non-numeric LocationID into 0, so the query still runs.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://" & txtRouterAddress.Text & ":" & objDB.GetValue("Select RouterPort from locations where LocationID=" & CLng(Val(computersHash.Item("LocationID").ToString)), "-9999")})
    End Sub
    Private Sub lst_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstUSB.ColumnClick, lstSound.ColumnClick, lstSCSI.ColumnClick, lstSmart.ColumnClick, lstModems.ColumnClick, lstCommands.ColumnClick, lstLogsApps.ColumnClick, lstLogsOther.ColumnClick, lstLogsUpdate.ColumnClick, lstLogsSyslog.ColumnClick, lstLogsSystem.ColumnClick, lstLogsSecurity.ColumnClick
        ' One handler serves many lists; the sorter takes the clicked column from e.
        modUtil.SetListViewSorter(sender, e)
    End Sub
    Private Sub lstServices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstServices.SelectedIndexChanged
        ' The first item is disabled on every change, so it is on only while the first selected
        ' service's third column reads exactly Running.
        lstServices.ContextMenu.MenuItems(0).Enabled = False
        If lstServices.SelectedItems.Count > 0 Then
            If lstServices.SelectedItems(0).SubItems(2).Text = "Running" Then
                lstServices.ContextMenu.MenuItems(0).Enabled = True
            End If
        End If
    End Sub
    Private Sub lstStartup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStartup.SelectedIndexChanged
        Try
            ' With nothing selected the menu keeps the state the previous selection left.
            If lstStartup.SelectedIndices.Count > 0 Then
                Dim i As Integer, objStartup As clsStartup
                ' Items 5 to 8 are reset first; 5, 6 and 8 come back only for RemoveMethod 2 to 5,
                ' and 7 only for RemoveMethod 4.
                For i = 5 To 8
                    lstStartup.ContextMenu.MenuItems(i).Enabled = False
                Next
                ' The row's Tag is the key into startupHash; a key not in the table yields
                ' Nothing, and the next property read throws into the empty Catch.
                objStartup = CType(startupHash.Item(lstStartup.SelectedItems(0).Tag), clsStartup)
                If objStartup.Type = 4 Then 'strategy 
                    lstStartup.ContextMenu.MenuItems(3).Enabled = False
                    lstStartup.ContextMenu.MenuItems(4).Enabled = False
                Else
                    lstStartup.ContextMenu.MenuItems(3).Enabled = True
                    lstStartup.ContextMenu.MenuItems(4).Enabled = True
                End If
                ' Example: RemoveMethod 4 enables 5, 6 and 8 here and 7 below, and makes 7 the
                ' default; RemoveMethod 1 or 6 leaves 5 to 8 disabled.
                If objStartup.RemoveMethod > 1 And objStartup.RemoveMethod < 6 Then
                    lstStartup.ContextMenu.MenuItems(5).Enabled = True
                    lstStartup.ContextMenu.MenuItems(6).Enabled = True
                    lstStartup.ContextMenu.MenuItems(8).Enabled = True
                End If

                Select Case objStartup.RemoveMethod
                    Case 1
                        'shell
                        lstStartup.ContextMenu.MenuItems(4).DefaultItem = True
                    Case 2
                        'batch file has some removal abilities .msi or some registry files
                        lstStartup.ContextMenu.MenuItems(5).DefaultItem = True
                    Case 3
                        'regsvr32 has some removal abilities .msi or some registry files
                        lstStartup.ContextMenu.MenuItems(5).DefaultItem = True
                    Case 4
                        'vbs file
                        lstStartup.ContextMenu.MenuItems(7).DefaultItem = True
                        lstStartup.ContextMenu.MenuItems(7).Enabled = True
                    Case 5
                        'registry
                        lstStartup.ContextMenu.MenuItems(8).DefaultItem = True
                    Case 6
                        ' Method 6 makes item 3 the default and disables item 4 again, even when
                        ' the Type test above enabled it.
                        lstStartup.ContextMenu.MenuItems(3).DefaultItem = True
                        lstStartup.ContextMenu.MenuItems(4).Enabled = False
                End Select
            End If
        Catch

        End Try


    End Sub
    Private Sub lstStartup_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStartup.DoubleClick
        ' The local variable hides the form's field of the same name, so the handler works on the
        ' sender; the third column's text is URL-encoded as the search query.
        Dim lstStartup As ListView = CType(sender, ListView)
        If lstStartup.SelectedItems.Count > 0 Then
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/custom?q=" & HttpUtility.UrlEncode(lstStartup.SelectedItems(0).SubItems(2).Text)})
        End If
    End Sub
    Private Sub lstDrives_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDrives.SelectedIndexChanged
        Try
            Dim lst As ListView = CType(sender, ListView)
            ' Only the first column, the drive name, is passed on; when the selection empties the
            ' index throws and the empty Catch leaves the details as they were.
            fillDrivesInfo(lst.SelectedItems(0).SubItems(0).Text)
        Catch

        End Try
    End Sub
    Private Sub frmOutput_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        ' Each function key passes the matching button as sender, so keyboard and toolbar take the
        ' same path.
        Select Case e.KeyCode
            Case Keys.F5
                btnRefresh_Click(btnRefresh, e)
            Case Keys.F6
                btnFastTalk_Click(btnFastTalk, e)

            Case Keys.F7
                btnShowHistory_Click(btnShowHistory, e)

            Case Keys.F8
                btnDockWindow_Click(btnDockWindow, e)

        End Select
    End Sub
    ''' <summary>
    ''' Reloads the computer's data into every tab; a click while a reload runs is ignored.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If m_Refreshing Then Exit Sub
        m_Refreshing = True
        Try
            displayData(m_intComputerID)
            filldisplay()
        Finally
            ' Being in Finally, the flag is cleared even when a reload throws, so later clicks are
            ' not locked out.
            m_Refreshing = False
        End Try
    End Sub
    ''' <summary>
    ''' Asks the agent, through its registry setting, to start or stop FastTalk; the command is
    ''' itself sent FastTalk. The Flags the agent reports then show the new state.
    ''' </summary>
    Private Sub btnFastTalk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFastTalk.Click
        ' m_bFastTalk picks the direction: while on, 0 is asked for, otherwise 1. The setting
        ' joins key, value name and value with colons, and the status bar changes only when
        ' sendCommand returns more than 0.
        Dim strOn As String = "1"
        If m_bFastTalk Then strOn = "0"
        If sendCommand(m_intComputerID, modEnums.RemoteCommandIDs.SetRegistry, "HKLM\SOFTWARE\EvvaLin\Service:FastTalk:" & strOn, -1, True, 0, "") > 0 Then
            barStatus.Text = "FastTalk " & If(strOn = "1", "requested", "stop requested")
        End If
    End Sub
    Private Sub btnShowHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowHistory.Click
        ' The history node has the computer node's path, with History for Clients.
        Dim strKey As String = getnodekey(m_intComputerID, objDB)
        If strKey = "" Then Exit Sub
        ' Substring starts at the first backslash and keeps it: a key Clients\A\B opens
        ' History\A\B. A key with no backslash gives IndexOf -1 and Substring throws.
        objFrmMain.OpenWindow_History("History" & strKey.Substring(strKey.IndexOf("\")), m_intComputerID)
    End Sub
    ''' <summary>
    ''' Moves the window into the main window or out of it: a window that is shown cannot change
    ''' its MdiParent under Mono, so the computer's window opens again, docked or not, on the same
    ''' tab and under the same key, and this one closes.
    ''' </summary>
    Private Sub btnDockWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDockWindow.Click
        ' The new window is built, and the tab and window key are read, before this one closes, so
        ' nothing is taken from a closed form.
        Dim frmMoved As New frmOutput(m_intComputerID)
        If MdiParent Is Nothing Then frmMoved.MdiParent = objFrmMain
        Dim strTab As String = CStr(tabClients.SelectedTab.Tag)
        Dim objKey As Object = Tag
        ' After closing, the same key in g_OpenWindows is pointed at the new window; only a window
        ' that had a key gets a task button.
        Close()
        If objKey IsNot Nothing Then
            frmMoved.Tag = objKey
            g_OpenWindows.List(objKey) = frmMoved
            objFrmMain.add_TaskButton(frmMoved, objFrmMain.pnlTaskBar)
        End If
        frmMoved.Show()
        ' selectTab finds the page by its Tag text, so the same tab is shown again in the new
        ' window.
        frmMoved.selectTab(strTab)
    End Sub
    ''' <summary>
    ''' Shows the next picture of the FastTalk animation on its button.
    ''' </summary>
    Private Sub cycleFastTalkIMG()
        ' With no images the Mod below would divide by zero, so the button is left alone.
        If imgFastTalk.Images.Count = 0 Then Exit Sub
        ' Mod wraps the index: with 4 images, index 3 goes back to 0.
        m_FastTalkIMG = (m_FastTalkIMG + 1) Mod imgFastTalk.Images.Count
        btnFastTalk.Image = imgFastTalk.Images(m_FastTalkIMG)
    End Sub
    ''' <summary>
    ''' Shows the tab whose Tag is TabName (Welcome, Processes, System, Software, Drives ...).
    ''' </summary>
    Friend Sub selectTab(ByVal TabName As String)
        For Each tabPage As TabPage In tabClients.TabPages
            ' With no page whose Tag matches, the current tab stays selected.
            If CStr(tabPage.Tag) = TabName Then
                tabClients.SelectedTab = tabPage
                Exit Sub
            End If
        Next
    End Sub
#End Region
    Private Sub lstPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPrinters.SelectedIndexChanged
        fillPrinterAttribs()
    End Sub
    Private Sub lstVideo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstVideo.SelectedIndexChanged
        fillDevices_VideoDetails()
    End Sub
    Private Sub lstNic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNic.SelectedIndexChanged
        fillNicIps(sender, e)
    End Sub
    Private Sub lstProcesses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProcesses.SelectedIndexChanged
        Dim lst As ListView = CType(sender, ListView)
        Dim strPathing As String
        Dim intPathingTotal As String()
        ' The details list is cleared first, so emptying the selection also empties it.
        lstProcessDetails.Items.Clear()
        If lst.SelectedItems.Count > 0 Then
            Try
                ' The Tag holds a colon-separated list and each non-empty part becomes one row:
                ' a.dll:b.dll: gives two rows. A Tag with no colon shows no rows.
                If InStr(CType(lst.SelectedItems(0).Tag, String), ":") <> 0 Then
                    intPathingTotal = modUtil.SplitString(CType(lst.SelectedItems(0).Tag, String), ":")

                    For Each strPathing In intPathingTotal
                        If strPathing <> "" Then
                            lstProcessDetails.Items.Add(strPathing)
                        End If
                    Next
                End If
            Catch
            End Try
        End If
    End Sub
    Private Sub lstProcesses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProcesses.DoubleClick
        Dim lst As ListView = CType(sender, ListView)
        If lst.SelectedItems.Count > 0 Then
            ' Searches the web for the process name in the first column, URL-encoded.
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://search.freefind.com/find.html?pageid=r&id=6940792&mode=ALL&n=0&query=" & HttpUtility.UrlEncode(lst.SelectedItems(0).Text)})
        End If
    End Sub
    Private Sub lstProcessDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProcessDetails.DoubleClick
        Dim lst As ListView = CType(sender, ListView)
        If lst.SelectedItems.Count > 0 Then
            ' Searches one web site for the selected module name.
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/custom?domains=windll.com&q=" & HttpUtility.UrlEncode(lst.SelectedItems(0).Text) & "&sitesearch=windll.com"})
        End If
    End Sub
    Private Sub lstDrives_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstDrives.MouseDown
        Dim lst As ListView = CType(sender, ListView)
        Dim it As ListViewItem = lst.GetItemAt(e.X, e.Y) ' Get the item clicked
        Dim btn As MouseButtons = e.Button ' Get the button 

        ' On a right click over a row, a fifth column containing CD enables only item 2, any other
        ' enables items 0 and 1, and item 3 is enabled for both; a click on empty space leaves the
        ' menu unchanged.
        If btn = MouseButtons.Right Then
            If Not (it) Is Nothing Then
                If InStr(it.SubItems(4).Text, "CD") <> 0 Then
                    lst.ContextMenu.MenuItems(0).Enabled = False
                    lst.ContextMenu.MenuItems(1).Enabled = False
                    lst.ContextMenu.MenuItems(2).Enabled = True
                Else
                    lst.ContextMenu.MenuItems(0).Enabled = True
                    lst.ContextMenu.MenuItems(1).Enabled = True
                    lst.ContextMenu.MenuItems(2).Enabled = False
                End If
                lst.ContextMenu.MenuItems(3).Enabled = True
            End If
        End If
    End Sub
    Private Sub lstCommands_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstCommands.MouseDown
        Dim lst As ListView = CType(sender, ListView)
        Dim it As ListViewItem = lst.GetItemAt(e.X, e.Y) ' Get the item clicked
        Dim btn As MouseButtons = e.Button ' Get the button 

        If btn = MouseButtons.Right Then
            If Not (it) Is Nothing Then
                ' Only a command whose second column reads exactly Pending gets item 0 enabled.
                If it.SubItems(1).Text = "Pending" Then
                    lst.ContextMenu.MenuItems(0).Enabled = True
                Else
                    lst.ContextMenu.MenuItems(0).Enabled = False
                End If
            End If
        End If
    End Sub
    Private Sub txtBiosMFG_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiosMFG.DoubleClick
        Dim bioMfg As TextBox = CType(sender, TextBox)
        ' The plus in +BIOS is sent as %2B so it reaches the search as a literal plus, not a
        ' space.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/search?q=" & HttpUtility.UrlEncode(bioMfg.Text) & "+%2BBIOS"})
    End Sub
    Private Sub txtBiosMFG_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiosMFG.MouseEnter
        Dim bioMfg As TextBox = CType(sender, TextBox)
        ' The hand cursor shows that the box can be double-clicked for a search.
        bioMfg.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
    Private Sub txtBiosMFG_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiosMFG.MouseLeave
        Dim bioMfg As TextBox = CType(sender, TextBox)
        bioMfg.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub lstModems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstUSB.DoubleClick, lstSound.DoubleClick, lstSCSI.DoubleClick, lstTapes.DoubleClick, lstVideo.DoubleClick, lstNic.DoubleClick, lstModems.DoubleClick
        Dim lst As ListView = CType(sender, ListView)
        If lst.SelectedItems.Count > 0 Then
            ' Network cards use their second column and every other list its first; either is
            ' searched with +DRIVER appended.
            Select Case lst.Name
                Case "lstNic"
                    LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/search?q=" & HttpUtility.UrlEncode(lst.SelectedItems(0).SubItems(1).Text) & "+%2BDRIVER"})
                Case Else
                    LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/search?q=" & HttpUtility.UrlEncode(lst.SelectedItems(0).SubItems(0).Text) & "+%2BDRIVER"})
            End Select
        End If
    End Sub
    Private Sub frmOutput_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        Dim objTabs As TabControl, intDelta As Integer
        objTabs = tabClients
        intDelta = e.Delta
        ' A negative Delta, wheel down, goes to the next tab and a positive one to the previous,
        ' wrapping at both ends: with 6 tabs at index 5, wheel down goes to 0. Delta 0 does
        ' nothing.
        If intDelta < 0 Then
            If objTabs.SelectedIndex = objTabs.TabCount - 1 Then
                objTabs.SelectedIndex = 0
            Else
                objTabs.SelectedIndex += 1
            End If
        ElseIf intDelta > 0 Then
            If objTabs.SelectedIndex = 0 Then
                objTabs.SelectedIndex = objTabs.TabCount - 1
            Else
                objTabs.SelectedIndex -= 1
            End If
        End If
    End Sub
    Private Sub lstLogs_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLogsApps.MouseLeave, lstLogsOther.MouseLeave, lstLogsUpdate.MouseLeave, lstLogsSyslog.MouseLeave, lstLogsSystem.MouseLeave, lstLogsSecurity.MouseLeave
        ' Leaving the list forgets the remembered row, so the next click counts as a first click.
        logclick = -1
    End Sub
    Private Sub lstLogs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstLogsApps.MouseUp, lstLogsOther.MouseUp, lstLogsUpdate.MouseUp, lstLogsSyslog.MouseUp, lstLogsSystem.MouseUp, lstLogsSecurity.MouseUp
        Dim btn As MouseButtons = e.Button
        If btn = MouseButtons.Left Then
            Dim lst As ListView = CType(sender, ListView)
            If lst.SelectedItems.Count > 0 Then
                ' A second left click on the same row counts as a double-click; logclick holds the
                ' row from the first click, or -1 when there is none.
                If logclick = lst.SelectedItems(0).Index Then
                    'double clicked
                    Dim scrollInfo As New ScrollInfoStruct
                    scrollInfo.fMask = &H17
                    ' cbSize must hold the structure's size before GetScrollInfo fills it; nPos is
                    ' added to the click's x so scrolled-off width counts.
                    scrollInfo.cbSize = Marshal.SizeOf(scrollInfo)
                    LibWrap.GetScrollInfo(lst.Handle, 0, scrollInfo)

                    'loop though all column widths until width matches click location
                    Dim intWidth As Integer = 0
                    Dim oCol As ColumnHeader
                    ' Column widths are added up until the total passes the click: widths 100, 150
                    ' and 200 with a click at 180 and no scroll stop at the second column, total
                    ' 250.
                    For Each oCol In lst.Columns
                        intWidth += oCol.Width
                        If e.X + scrollInfo.nPos < intWidth Then Exit For
                    Next

                    ' A click to the right of the last column ends the handler with logclick still
                    ' set.
                    If e.X + scrollInfo.nPos > intWidth Then
                        scrollInfo = New ScrollInfoStruct
                        Exit Sub
                    End If

                    Dim intColumnIndex As Integer = oCol.Index

                    'find offset for coloumn start
                    intWidth -= (oCol.Width + scrollInfo.nPos)

                    scrollInfo = New ScrollInfoStruct

                    ' A click in the fourth column searches that column's text; any other column
                    ' looks the event up with the fifth column as id and the second as source.
                    If intColumnIndex = 3 Then
                        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.google.com/search?q=" & HttpUtility.UrlEncode(lst.SelectedItems(0).SubItems(3).Text)})
                    Else
                        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.eventid.net/display.asp?eventid=" & HttpUtility.UrlEncode(lst.SelectedItems(0).SubItems(4).Text) & "&source=" & HttpUtility.UrlEncode(lst.SelectedItems(0).SubItems(1).Text)})
                    End If
                    ' Reset after handling, so a third click starts a new pair.
                    logclick = -1
                Else 'single click
                    logclick = lst.SelectedItems(0).Index
                End If
            End If


        End If
    End Sub
    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstProcesses.ColumnClick, lstServices.ColumnClick, lstSoftware.ColumnClick, lstStartup.ColumnClick, lstDrives.ColumnClick, lstPrinters.ColumnClick, lstIncidents.ColumnClick, lstVideo.ColumnClick, lstProcessors.ColumnClick, lstTapes.ColumnClick, lstNic.ColumnClick, lstAvailableApps.ColumnClick
        modUtil.SetListViewSorter(sender, e)
    End Sub
    Private Sub lstTickets_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstIncidents.DoubleClick
        ' The main window opens the ticket, receiving the incident list as sender.
        objFrmMain.OpenWindow_Ticket(sender, e)

    End Sub
    Private Sub treeBrowseList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeBrowseList.MouseDown
        Dim tvTree As TreeView = CType(sender, TreeView)
        Dim pntLoc As New Point(e.X, e.Y)
        Dim pntLOC2 As Point = pntLoc
        Dim intpathingNum As Integer
        Dim tnNode As TreeNode = tvTree.GetNodeAt(pntLOC2)
        ' With no node under the pointer, the selected node is used instead.
        If tnNode Is Nothing Then
            tnNode = tvTree.SelectedNode 'select the node right click instead
        End If
        If tnNode Is Nothing Then Exit Sub
        Dim strPath As String = tnNode.FullPath
        Dim strPathing As String() = Split(strPath, "\")
        ' Depth is the number of backslashes in FullPath plus one: A\B\C has two, depth 3. Only a
        ' right click at depth 3 shows the map-drive menu at the pointer.
        intpathingNum = Regex.Matches(strPath, "\\").Count + 1
        Dim strParent As String = strPathing(0)
        tvTree.SelectedNode = tnNode
        Dim btn As MouseButtons = e.Button
        If btn = MouseButtons.Right Then
            Select Case intpathingNum
                Case 3

                    mnuMapDrive.Show(tvTree, pntLOC2)

            End Select
        End If
    End Sub


#Region "Screen Shots"
    Private Sub pbxScreenShot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxScreenShot.Paint
        ' Every caption is drawn twice, white and then red one pixel up and to the left, as a
        ' shadow; any drawing error ends in the empty Catch.
        Try
            Dim fntLabel As Font = New Font("Courier New", 12, FontStyle.Bold)
            Dim fntSub As Font = New Font("Courier New", 8, FontStyle.Bold)
            ' The requesting text appears only while m_bRequestingSS is set, near the vertical
            ' middle of the box.
            If m_bRequestingSS Then
                e.Graphics.DrawString("Requesting ScreenShot", New Font("Corier New", 12, FontStyle.Bold), Brushes.White, 20, CSng(pbxScreenShot.Height / 2 - 12))
                e.Graphics.DrawString("Requesting ScreenShot", New Font("Corier New", 12, FontStyle.Bold), Brushes.Red, 19, CSng(pbxScreenShot.Height / 2 - 11))
            End If
            e.Graphics.DrawString("Current ScreenShot", fntLabel, Brushes.White, 26, 6)
            e.Graphics.DrawString("Current ScreenShot", fntLabel, Brushes.Red, 25, 5)

            e.Graphics.DrawString("Click to Enlarge", fntLabel, Brushes.White, 36, pbxScreenShot.Height - 24)
            e.Graphics.DrawString("Click to Enlarge", fntLabel, Brushes.Red, 35, pbxScreenShot.Height - 25)

            ' The frame is drawn inside the box, 2 pixels from the top left and shorter by 10 in
            ' each direction.
            e.Graphics.DrawRectangle(Pens.Red, 2, 2, pbxScreenShot.Width - 10, pbxScreenShot.Height - 10)
        Catch
        End Try

    End Sub
    Private Sub pbxScreenShot_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxScreenShot.MouseUp
        Dim btn As MouseButtons = e.Button
        If btn = MouseButtons.Left Then
            ' A left click opens a viewer on the current image, titled like this window.
            Dim frmViewer As New frmImageViewer(pbxScreenShot.Image)
            frmViewer.Text = Me.Text
            frmViewer.Show()
        End If
    End Sub
    Private Sub m_sswatcher_OnNewFile(ByVal fullFileName As String) Handles m_ssWatcher.OnNewFile
        ' Only the file named for this computer and active user under the share's ScreenShots
        ' folder starts a reload, by exact string match: computer 12 and user 3 give
        ' ltss-12-3.jpg.
        Dim strSStobeWatched As String = IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots", "ltss-" & m_intComputerID & "-" & m_ActiveUser & ".jpg")
        If strSStobeWatched = fullFileName Then
            ' The watcher raises this on its own thread; the picture box is changed on the window's.
            BeginInvoke(New Action(Sub() getScreenShot(m_intComputerID, m_ActiveUser)))
        End If
    End Sub
    Private Sub m_sswatcher_OnFileChange(ByVal fullFileName As String) Handles m_ssWatcher.OnFileChange
        ' The same path test as OnNewFile, for changes to a file that already exists.
        Dim strSStobeWatched As String = IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots", "ltss-" & m_intComputerID & "-" & m_ActiveUser & ".jpg")
        If strSStobeWatched = fullFileName Then
            ' The watcher raises this on its own thread; the picture box is changed on the window's.
            BeginInvoke(New Action(Sub() getScreenShot(m_intComputerID, m_ActiveUser)))
        End If
    End Sub
    Private Sub RefreshSS(ByVal sender As Object, ByVal e As System.EventArgs)
        getScreenShot(m_intComputerID, m_ActiveUser)
    End Sub
    Private Sub getScreenShot(ByVal computerID As Integer, Optional ByVal userID As Integer = 0)

        ' The name must match the one the watcher handlers compare; when the file is missing the
        ' current picture stays.
        Dim strScreenShot As String = IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots", "ltss-" & computerID & "-" & userID & ".jpg")
        Dim strScreenShotTemp As String = IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots", "ltss-" & computerID & "-" & userID & "-TEMP.jpg")
        Dim bmpFS As Bitmap
        Try
            If System.IO.File.Exists(strScreenShot) Then
                ' FileShare.ReadWrite lets the file be opened while another process still has
                ' it open for writing.
                ' The file is read into memory and closed; the picture keeps its own format.
                Dim msScreenShot As New MemoryStream
                Using fsScreenShot As FileStream = System.IO.File.Open(strScreenShot, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    fsScreenShot.CopyTo(msScreenShot)
                End Using
                ' A Bitmap read from a stream needs that stream for its lifetime, so a clone is
                ' kept and the stream-bound bitmap disposed.
                bmpFS = New Bitmap(msScreenShot)
                m_ScreenShot = CType(bmpFS.Clone(), Bitmap)
                bmpFS.Dispose()
                pbxScreenShot.Image = m_ScreenShot
            End If
        Catch
        End Try
    End Sub
    Private Sub saveScreenShot(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With no screenshot loaded there is nothing to save.
        If pbxScreenShot.Image Is Nothing Then Exit Sub
        ' An empty return means no file was chosen, and nothing is saved.
        Dim strImageToBSaved As String = modUtil.saveFile("Windows Bitmap(*.bmp)|*.bmp")
        If strImageToBSaved <> "" Then pbxScreenShot.Image.Save(strImageToBSaved)
    End Sub
    Private Sub toggleButtons(ByVal b As Button, ByVal sp As Splitter)
        ' The button and its splitter are always hidden or shown together.
        If b.Visible Then
            b.Hide() : sp.Hide()
        Else
            b.Show() : sp.Show()
        End If

    End Sub
#End Region

#Region "Resize Functions"
    Private Sub SplitBar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles splitBar_Dock.DoubleClick, splitBar_Begin.DoubleClick, splitBar_Inventory.DoubleClick, splitBar_Browsers.DoubleClick, splitBar_Refresh.DoubleClick, splitBar_FastTalk.DoubleClick, splitBar_LabVNC.DoubleClick, splitBar_History.DoubleClick, splitBar_Network.DoubleClick, splitBar_Redirectors.DoubleClick
        Dim sp As Splitter = CType(sender, Splitter)
        Dim btnToggle As Button
        ' 28 is the collapsed width. A button at exactly 28 widens to its caption's text width
        ' plus 28, so a caption 60 wide gives 88; any other width collapses back to 28.
        Dim intButtonWidth As Integer = 28
        ' The splitter's Name picks the button; splitBar_ViewAgents and splitBar_Inventory both
        ' map to btnInventory.
        Select Case sp.Name
            Case "splitBar_History"
                btnToggle = btnShowHistory
            Case "splitBar_FastTalk"
                btnToggle = btnFastTalk
            Case "splitBar_Refresh"
                btnToggle = btnRefresh
            Case "splitBar_LabVNC"
                btnToggle = btnLabVNC
            Case "splitBar_ViewAgents"
                btnToggle = btnInventory
            Case "splitBar_Begin"
                btnToggle = btnBegin
            Case "splitBar_Inventory"
                btnToggle = btnInventory
            Case "splitBar_Browsers"
                btnToggle = btnBrowsers
            Case "splitBar_Network"
                btnToggle = btnNetwork
            Case "splitBar_Redirectors"
                btnToggle = btnRedirectors
            Case "splitBar_Dock"
                btnToggle = btnDockWindow
        End Select
        If btnToggle.Width = intButtonWidth Then
            btnToggle.Width = getStringWidth(getObjNameForDisplay(btnToggle), btnToggle.Font) + intButtonWidth
        Else
            btnToggle.Width = intButtonWidth
        End If
    End Sub
#End Region
#End Region

End Class
