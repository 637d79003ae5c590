' Loads one computer's data into the output form and keeps a status line that counts down to that
' computer's next expected check-in. displayData fetches the computer, printer and startup tables
' and the screenshot. filldisplay then fills each section in a fixed order and ends with
' doPostEvents, which reads computersHash to build the title, decode the flag bits, start a
' one-second threading timer and watch the screenshot folder. Update_Status pauses the timer held
' in its clsTimerState, works out the countdown from txtLastContact, re-reads the flags at set
' second marks, and then restarts the timer. Two context menu handlers copy a list detail or open
' a cross-reference window.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO
Imports MireVia.modMain
Imports MireVia.modAPIWrapper
Imports MireVia.modWMI
Imports Microsoft.Win32
Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

#Region "Backup of Menu Item Handler"
    ''' <summary>
    ''' Maps the menu caption to its toolbar button and splitter. Only the seven captions listed are
    ''' matched.
    ''' </summary>
    Private Sub MenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim b As Button
        Dim c As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem)
        Dim s As Splitter
        Dim strGroup As String
        strGroup = c.Text
        Select Case strGroup
            Case "Refresh"
                b = btnRefresh
                s = splitBar_Refresh
            Case "FastTalk"
                b = btnFastTalk
                s = splitBar_FastTalk
            Case "History"
                b = btnShowHistory
                s = splitBar_History
            Case "Inventory"
                b = btnInventory
                s = splitBar_Inventory
            Case "Browsers"
                b = btnBrowsers
                s = splitBar_Browsers
            Case "Network"
                b = btnNetwork
                s = splitBar_Network
            Case "ReDirectors"
                b = btnRedirectors
                s = splitBar_Redirectors
        End Select
        ' The check mark is read from the button's Visible after toggleButtons runs, so it follows
        ' whatever state that call leaves.
        toggleButtons(b, s)
        c.Checked = b.Visible
    End Sub
#End Region


    ''' <summary>
    ''' Handles only the "Copy Details" caption. The list is found through the context menu's
    ''' SourceControl, so one handler serves every ListView that shares the menu.
    ''' </summary>
    Private Sub Copy2Clip(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mi As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem), c As System.Windows.Forms.Control
        Dim lv As ListView
        Dim strText As String
        Select Case mi.Text
            Case "Copy Details"
                c = mi.GetContextMenu.SourceControl
                'where it came from
                If TypeOf c Is ListView Then
                    lv = CType(c, ListView)
                    If lv.SelectedItems.Count > 0 Then
                        ' Only the first selected row is copied, even if several are selected.
                        ' SubItems(1) is the first column after the item text.
                        strText = lv.SelectedItems.Item(0).SubItems(1).Text
                        Clipboard.SetDataObject(strText)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens a frmCrossRef for the list that raised the context menu. The list's name chooses the
    ''' data type, and the menu caption chooses the scope.
    ''' </summary>
    Private Sub CrossReference(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mi As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem), c As System.Windows.Forms.Control
        Dim lv As ListView
        Dim strType As String
        Dim xF As frmCrossRef
        c = mi.GetContextMenu.SourceControl
        'where it came from
        If TypeOf c Is ListView Then
            lv = CType(c, ListView)
            xF = New frmCrossRef(objFrmMain)

            ' Only these three list names set strType; any other list leaves it Nothing when it is
            ' passed to displayData.
            Select Case c.Name
                Case "lstStartup"
                    strType = "autostartup"
                Case "lstProcesses"
                    strType = "processes"
                Case "lstPorts"
                    strType = "computers"
            End Select
            ' The scope argument is 0 for this location, 1 for this client and 2 for all clients.
            ' The current m_intComputerID is passed in every case.
            Select Case mi.Text
                Case "This Location"
                    xF.displayData(lv, m_intComputerID, strType, 0)
                Case "This Client"
                    xF.displayData(lv, m_intComputerID, strType, 1)
                Case "All Clients"
                    xF.displayData(lv, m_intComputerID, strType, 2)
            End Select

            xF.Show()

        End If
    End Sub


    Private Sub Update_Status(ByVal state As Object)
        Dim tState As clsTimerState = CType(state, clsTimerState)
        Dim ts As System.TimeSpan
        Dim lUpdateInSeconds As Long
        Dim intUpdateInterval As Integer
        Dim curtime As String
        Dim dt As Date
        Dim dtNext As Date
        Try
            ' Stops the timer while this pass runs, so a slow database read cannot overlap the
            ' next tick. Every path, including the OFFLINE jump and the Catch, reaches the restart
            ' at bottom.
            tState.myTimer.Change(Timeout.Infinite, Timeout.Infinite)
        Catch
        End Try
        Dim tHash As Hashtable
        Try
            'get the time difference since the pc has checked in.
            curtime = Me.txtLastContact.Text
            ' If the last contact text is not a date, the countdown is skipped and only the timer
            ' restart runs.
            If IsDate(curtime) Then
                'we only want to do this if we have something there
                dt = DateTime.Parse(curtime)
                ' The interval is in seconds. FastTalk wins over master, giving 5, then master
                ' gives 30, else m_intUpdateInterval minutes times 60.
                If m_bFastTalk = True Then
                    intUpdateInterval = 5
                Else
                    If m_bMaster Then
                        intUpdateInterval = 30
                    Else
                        intUpdateInterval = m_intUpdateInterval * 60
                    End If
                End If
                ' Example: last contact 10:00:00, interval 300, now 10:03:20. dtNext is 10:05:00
                ' and ts is 100 seconds.
                dtNext = dt.AddSeconds(intUpdateInterval)
                ts = dtNext.Subtract(Now)

                ' TotalSeconds is a Double, and assigning it to the Long rounds it to a whole
                ' number of seconds.
                lUpdateInSeconds = ts.TotalSeconds
                ' Seconds and minutes are kept as text. Mod keeps the sign and \ truncates toward
                ' zero. So 100 gives minutes 1 and seconds "40", while -75 gives minutes -1 and
                ' seconds "-15".
                m_NextUpdateSeconds = Int64.Parse(lUpdateInSeconds Mod 60).ToString
                m_NextUpdateMinutes = CInt(lUpdateInSeconds) \ 60
                ' Minutes below -16 means at least 1020 seconds overdue. The jump then skips the
                ' re-query and status text, so "OFFLINE" stays shown until a later tick clears it.
                If CType(m_NextUpdateMinutes, Integer) < -16 Then
                    m_bOffline = True
                    Me.barStatus.Text = "OFFLINE"
                    GoTo bottom 'it has missed several updates, stop doing anything. PC is not talking ,
                Else
                    m_bOffline = False
                End If
                ' Re-reads the database when the countdown is exactly 0:00, or when the seconds
                ' part hits one of the listed marks. The marks match whatever the minutes are, so
                ' while counting down this fires about every 15 seconds, for example at 75 seconds
                ' left (seconds "15").
                If (m_NextUpdateMinutes = "0" AndAlso m_NextUpdateSeconds = "0") _
                    OrElse (m_NextUpdateSeconds = "1" OrElse m_NextUpdateSeconds = "-1" OrElse m_NextUpdateSeconds = "-5" OrElse m_NextUpdateSeconds = "-15" OrElse m_NextUpdateSeconds = "15" OrElse m_NextUpdateSeconds = "30" OrElse m_NextUpdateSeconds = "45") Then
                    ' The fresh LastContact is written back to txtLastContact, so after a check-in
                    ' the next tick counts from the new time.
                    tHash = objDBTimer.GetValuesTable("select LastContact,Flags from computers where computerID = '" & m_intComputerID & "'")
                    Me.txtLastContact.Text = tHash.Item("LastContact").ToString
                    computersHash.Item("Flags") = CInt(tHash.Item("Flags"))
                    ' Flag bits match doPostEvents: 4 is lockdown, 1 is FastTalk and 16 is master.
                    ' For example, Flags 21 (16+4+1) sets all three.
                    m_bLockDown = CBool(CInt(tHash.Item("Flags")) And 4)
                    m_bFastTalk = CBool(CInt(tHash.Item("Flags")) And 1)
                    m_bMaster = CBool(CInt(tHash.Item("Flags")) And 16)
                    checkCommands()
                End If
                barStatus.Text = "Next Update " & m_NextUpdateMinutes & " minute(s) : " & addZero(m_NextUpdateSeconds) & " seconds"
                ' Overdue by 1 to 59 seconds gives minutes 0 with negative seconds and shows the
                ' leeway text. At 60 seconds or more, minutes go negative; -75 gives -1 and -15
                ' and shows the problem text.
                If CType(m_NextUpdateMinutes, Integer) = 0 And CType(m_NextUpdateSeconds, Integer) < 0 Then
                    barStatus.Text = "45 Second Leeway " & m_NextUpdateMinutes & " minute(s) : " & addZero(m_NextUpdateSeconds) & " seconds"

                ElseIf CType(m_NextUpdateMinutes, Integer) < 0 And CType(m_NextUpdateSeconds, Integer) <= 0 Then
                    barStatus.Text = "Possible Communication Problem " & m_NextUpdateMinutes & " minute(s) : " & addZero(m_NextUpdateSeconds) & " seconds"
                End If
                ' In FastTalk the button image is cycled every tick, and m_FastTalkInterval counts
                ' 5 down to 0 and then wraps back to 5.
                If m_bFastTalk = True Then
                    cycleFastTalkIMG()
                    m_FastTalkInterval -= 1
                    If m_FastTalkInterval = 0 Then
                        'now we need to flop back
                        m_FastTalkInterval = 5
                    End If
                Else
                    ' Outside FastTalk the image index and counter are reset, so the next FastTalk
                    ' period starts from the first image and a full count.
                    m_FastTalkIMG = 0
                    m_FastTalkInterval = 5 'so when we cancel we can reset the timer
                    ' The image count is used as a Boolean, so the first image is set only when
                    ' the list has at least one image.
                    If Me.imgFastTalk.Images.Count Then
                        Me.btnFastTalk.Image = Me.imgFastTalk.Images(m_FastTalkIMG)
                    End If
                End If
                ' The title is rebuilt each tick from m_strTitle, which doPostEvents sets, so the
                ' lockdown marker follows the latest flags.
                If m_bLockDown = True Then
                    Me.Text = m_strTitle & "     [ L O C K E D   D O W N ] "
                Else
                    Me.Text = m_strTitle
                End If
                ' Forces the screenshot box to repaint on every pass.
                Me.pbxScreenShot.Invalidate()

            End If

        Catch er As Exception
            'so it wont change the time if there is no date 
            barStatus.Text = "Last ContactDate Missing, Computer has yet to report in."
            ' Any failure in the countdown, such as a missing hash key or a bad cast, is logged,
            ' and control still falls through to the restart.
            g_Logger.LogEvent("OutPut Timer " & er.Message, Nothing)
        End Try

bottom:
        Try
            ' Restarts with a one-second due time and a one-second period.
            tState.myTimer.Change(1000, 1000)
        Catch
        End Try

    End Sub
    Friend Sub displayData(ByVal computerID As Integer)
        Me.Cursor = Cursors.AppStarting
        ' The stored ID is set only on the first call. The queries below use m_intComputerID,
        ' while the screenshot uses the computerID argument.
        If m_intComputerID = 0 Then m_intComputerID = computerID
        If Not computerID.ToString = "" Or Not computerID = 0 Then
            ' Each table is cleared and then replaced by the new result, so other holders of the
            ' old table object see it emptied.
            computersHash.Clear()
            barStatus.Text = "Generating Computer Data"
            'this fills the comuters Hashtable
            computersHash = objDB.GetValuesTable("select * from computers where computers.computerID = '" & m_intComputerID & "'")
            'get the printers
            printersHash.Clear()
            barStatus.Text = "Getting Printers"
            printersHash = getPrinters()
            startupHash.Clear()
            barStatus.Text = "Getting Auto Startup Values"
            startupHash = getStartup()


        End If

        ' The picture box carries the computer ID in its Tag, and its old image is dropped before
        ' the new screenshot is requested.
        Me.pbxScreenShot.Tag = computerID
        Me.pbxScreenShot.Image = Nothing
        barStatus.Text = "Getting ScreenShot"
        getScreenShot(computerID, 0)
        Me.Cursor = Cursors.Default
    End Sub

    Friend Sub filldisplay()

        ' Each section sits in its own Try with an empty Catch, so one failing section does not
        ' stop the ones after it. A step's status text for the next section is set only after that
        ' step's fill succeeds. After a failure, the bar keeps showing the failed step's label
        ' until a later step succeeds.
        Try
            Me.Cursor = Cursors.AppStarting
            barStatus.Text = "Filling Comments"
        Catch
        End Try
        Try
            fillComments()
            barStatus.Text = "Filling LT Identification"
        Catch
        End Try
        Try
            fillPCID()
            barStatus.Text = "Filling Login Information"
        Catch
        End Try
        Try
            fillPCLogin()
            barStatus.Text = "Filling Usage Info"
        Catch
        End Try
        Try
            fillUsage()
            barStatus.Text = "Filling System Information"
        Catch
        End Try
        Try
            fillSysInfo()
            barStatus.Text = "Filling Device Information"
        Catch
        End Try
        Try
            fillDevices()
            barStatus.Text = "Filling Network Information"
        Catch
        End Try
        Try
            fillNetwork()
            barStatus.Text = "Filling Hardware Information"
        Catch
        End Try
        Try
            fillHardware()
            barStatus.Text = "Filling LT Options"
        Catch
        End Try
        Try
            fillLTOptions()
            barStatus.Text = "Filling Processess"
        Catch
        End Try
        Try
            fillProcesses()
            barStatus.Text = "Filling Software History"
        Catch
        End Try
        Try
            fillSoftware()
            barStatus.Text = "Filling Disk Information"
        Catch
        End Try
        Try
            fillDrives()
            barStatus.Text = "Filling Printers"
        Catch
        End Try
        Try
            fillPrinters()
            barStatus.Text = "Filling Auto Startup"
        Catch
        End Try
        Try
            fillStartup()
            barStatus.Text = "Filling Services"
        Catch
        End Try
        Try
            fillServices()
            barStatus.Text = "Filling Event Logs"
        Catch
        End Try
        Try
            fillLogs()
            barStatus.Text = "Filling Incidents"
        Catch
        End Try
        Try
            fillIncidents()
            barStatus.Text = "Filling Available Apps"
        Catch
        End Try
        Try
            fillAvailableApps()
            barStatus.Text = "Filling Redirector Menu"
        Catch
        End Try
        Try
            fillReDirectorMenu()
            barStatus.Text = "Filling Pending Commands List"
        Catch

        End Try
        Try
            fillPendingCommands()
            ' Column widths are set after the pending commands are filled, so they fit the rows
            ' just loaded.
            setColumnWidth(Me.lstCommands)
        Catch
        End Try
        Try
            fillVirusScanner()
            ' The Master value is cast straight to CheckState, and a missing row defaults to "0"
            ' (Unchecked). A stored 2 shows as the greyed Indeterminate state.
            chkMaster.CheckState = CType(objDB.GetValue("Select Master From AgentComputerData where computerid=" & m_intComputerID, "0"), CheckState)
        Catch
        End Try
        ' Runs outside any Try, after every section has had its turn.
        doPostEvents()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This must run after filldisplay. It reads the comment box and the "Name", "ClientID",
    ''' "LocationID" and "Flags" entries of computersHash, which displayData filled.
    ''' </summary>
    Private Sub doPostEvents()
        ' Shown before the Try, so if the block fails, this text is replaced by the error text.
        barStatus.Text = "Base Data Load Complete, Starting Timer"
        ' A failure anywhere in this block skips the rest of it, including the timer start and
        ' the file watcher; the error is logged and shown in the status bar.
        Try
            strComments = Me.txtComment.Text
            m_strComputerName = computersHash.Item("Name").ToString
            m_intClientID = computersHash.Item("ClientID")
            ' Title layout is client name, computer name and ID, then the location phone. "-9999"
            ' is shown when the location has no phone row.
            m_strTitle = getClientName(m_intClientID, objDB) & " \ " & m_strComputerName & " ( " & m_intComputerID & " )                Phone: " & objDB.GetValue("Select Phone From Locations where LocationID=" & CStr(CInt(computersHash.Item("LocationID"))), "-9999")
            Me.Text = m_strTitle

            ' Same bit layout as the per-tick re-read in Update_Status, so the first tick starts
            ' from these values.
            m_bLockDown = CType(CInt(computersHash.Item("Flags")) And 4, Boolean)
            m_bFastTalk = CType(CInt(computersHash.Item("Flags")) And 1, Boolean)
            m_bMaster = CType(CInt(computersHash.Item("Flags")) And 16, Boolean)
            ' The timer is created only once, so a refresh that calls filldisplay again does not
            ' start a second one.
            If tmrStatus Is Nothing Then
                barStatus.Text = "Starting Timer"
                Dim tState As New clsTimerState
                ' The timer ticks on a pool thread; the status is shown on the window's thread.
                Dim timerDelegate As New System.Threading.TimerCallback(AddressOf statusTick)

                ' The first tick comes 1000 ms after creation and repeats every 1000 ms.
                tmrStatus = New System.Threading.Timer(timerDelegate, tState, 1000, 1000)
                ' The state object gets the timer reference so the callback can pause and restart
                ' this same timer.
                tState.MyTimer = tmrStatus

            End If
            Dim strPath As String = IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots")
            ' The combined path is built again here. The watcher is created once but Watch is
            ' called on every load, with a "*.jpg" filter.
            If Directory.Exists(IO.Path.Combine(g_LTConfig.Item("LTShare").ToString, "ScreenShots")) Then
                Try
                    ' A watcher failure is swallowed here, so it does not show as a timer error.
                    If m_ssWatcher Is Nothing Then m_ssWatcher = New clsFileWatcher
                    m_ssWatcher.Watch(strPath, "*.jpg")
                Catch
                End Try
            End If
        Catch er As Exception
            barStatus.Text = "Error Starting Timer: " & er.Message
            g_Logger.LogEvent("OutPut PostEvents " & er.Message, Nothing)
        End Try

        ' The three screenshot menu items are enabled outside the Try, so they are enabled even
        ' when the block above failed.
        CType(mnuScreenshot.MenuItems.Item(0), System.Windows.Forms.MenuItem).Enabled = True
        CType(mnuScreenshot.MenuItems.Item(1), System.Windows.Forms.MenuItem).Enabled = True
        CType(mnuScreenshot.MenuItems.Item(2), System.Windows.Forms.MenuItem).Enabled = True

    End Sub

    Private Sub refreshToolTips()
        ' Each call replaces tTip with a new ToolTip, and all tips are registered again on the new
        ' instance.
        tTip = New ToolTip
        tTip.SetToolTip(Me.btnBegin, "Click here to start")
        tTip.SetToolTip(Me.btnRefresh, "F5 - Click to Refresh this Computers Output.")
        tTip.SetToolTip(Me.btnFastTalk, "F6 - Click to Enable or Disable FastTalk.")
        tTip.SetToolTip(Me.btnLabVNC, "Click to start a Remote Network Connection.")
        tTip.SetToolTip(Me.btnShowHistory, "F7 - Click to Show the History Window for this PC.")
        tTip.SetToolTip(Me.btnDockWindow, "F8 - Click to Dock or UnDock this Output Window.")
        tTip.SetToolTip(Me.btnInventory, "Get Inventory Data.")
        ' Long texts go through modUtil.Justify with 30 as its second argument; short ones are set
        ' directly.
        tTip.SetToolTip(Me.btnBrowsers, modUtil.Justify("Connect to Remote PC via LTRegedit, LTFile Browser or have the remote PC browse to a specified URL.", 30))
        tTip.SetToolTip(Me.btnNetwork, "Network Utilities, Scanners, Pingers .. etc.")
        tTip.SetToolTip(Me.btnRedirectors, "Redirected Applications.")
        ' One shared text serves all the device lists that support double-click driver search.
        Dim tip As String = "Double Click the Device to Search for Newer Drivers"
        tTip.SetToolTip(Me.lstModems, tip)
        tTip.SetToolTip(Me.lstNic, tip)
        tTip.SetToolTip(Me.lstSCSI, tip)
        tTip.SetToolTip(Me.lstSound, tip)
        tTip.SetToolTip(Me.lstTapes, tip)
        tTip.SetToolTip(Me.lstVideo, tip)
        tTip.SetToolTip(Me.lstUSB, tip)
        tTip.SetToolTip(Me.txtBiosMFG, "Double Click to Search for an Updated BIOS")
        ' Every toolbar splitter gets the same expand or collapse hint.
        Dim tip2 As String = "Double Click to Expand or Collapse the Button"
        tTip.SetToolTip(Me.splitBar_Begin, tip2)
        tTip.SetToolTip(Me.splitBar_Refresh, tip2)
        tTip.SetToolTip(Me.splitBar_FastTalk, tip2)
        tTip.SetToolTip(Me.splitBar_LabVNC, tip2)
        tTip.SetToolTip(Me.splitBar_History, tip2)
        tTip.SetToolTip(Me.splitBar_Inventory, tip2)
        tTip.SetToolTip(Me.splitBar_Browsers, tip2)
        tTip.SetToolTip(Me.splitBar_Network, tip2)
        tTip.SetToolTip(Me.splitBar_Redirectors, tip2)
        tTip.SetToolTip(Me.splitBar_Dock, tip2)
        ' The With block only shortens the control references; tTip is still the instance created
        ' at the top of this method.
        With Me
            tTip.SetToolTip(.txtClientID, modUtil.Justify("Double click to Open Client Window", 30))
            tTip.SetToolTip(.txtLocationID, modUtil.Justify("Double click to Open Location Window", 30))
            tTip.SetToolTip(.txtAssetTag, modUtil.Justify("Tag is read from Asset String in bios, Override by entering new value and pressing enter. This does not save the value into the bios.", 30))
            tTip.SetToolTip(.txtWindowsUpdate, modUtil.Justify("Last time window update was ran, Consult the logs if it was successfull", 30))
            tTip.SetToolTip(.txtVirusScanner, modUtil.Justify("The Virus scanner that is installed on the machine.", 30))
            tTip.SetToolTip(.txtVirusScannerDate, modUtil.Justify("The Date of the virus definitions.", 30))
            tTip.SetToolTip(.IND_VirusScanner, modUtil.Justify("Indicates if the autoprotect process is running.", 30))
            tTip.SetToolTip(.chkMaster, modUtil.Justify("This is used in determining what computer to use to run a location based command. If this is checked then the computer is preferred and if it is greyed out then this computer will never be used. This also increases the speed at which the computer updates, Status will be every 30secs and schedules will be cut in half. If the Text is White then the computer has become a master PC.", 30))
            tTip.SetToolTip(.txtDomain, modUtil.Justify("The windows domain that this comuter belongs to. If the value starts with DC: then the computer is a domain controller.", 30))
            tTip.SetToolTip(.chkFastTalk, modUtil.Justify("Is fasttalk enabled on this computer, Toggle this with the toolbar.", 30))
            tTip.SetToolTip(.chkProcessFilter, modUtil.Justify("Is the Process Filter in Effect on this computer, Toggle on the Proccess Tab.", 30))
            tTip.SetToolTip(.chkEventFilter, modUtil.Justify("Is the Event Filter in Effect on this computer, Toggle on the Logs Tab.", 30))
            tTip.SetToolTip(.chkMonitorEnabled, modUtil.Justify("Are there any Network Monitors Running on this Machine, Add them under Agents.", 30))
            tTip.SetToolTip(.pbxScreenShot, modUtil.Justify("Double click to view large screen shot, The Screen Shown Depends on the user selected.", 30))
            tTip.SetToolTip(.cbxUserName, modUtil.Justify("Select the user to apply all user related commands to.", 30))
            tTip.SetToolTip(.barMeter, modUtil.Justify("Shows the Average CPU Used", 30))
            tTip.SetToolTip(.barMemory, modUtil.Justify("Shows the Average amount of Memory in use", 30))

            tTip.SetToolTip(.txtPCDate, modUtil.Justify("The date on the computer at the time of the last scan. Date is captured very close to the time the scan is reported so time difference should be very small between the Last Update and PCDate.", 30))
            tTip.SetToolTip(.txtBiosFlash, modUtil.Justify("The Value after sn: Is the Bios System Tag, For dell PC's this is the service tag.", 30))
            tTip.SetToolTip(.lstUsers, modUtil.Justify("IF this computer is a domain controller then this list is domain users, Otherwise this is a list of the local accounts on the computer. Right-Click to change the password.", 30))

            tTip.SetToolTip(.txtComment, modUtil.Justify("Add any notes here and click save when done. ", 30))
            tTip.SetToolTip(.btnComments, modUtil.Justify("Only saves the comments, nothing else.", 30))
            tTip.SetToolTip(.treeBrowseList, modUtil.Justify("The network as it is seen from this computer. Map Drives and printers to the selected users session by right clicking on the share.", 30))
            tTip.SetToolTip(.lstShares, modUtil.Justify("The Shares on this computer, right click to delete or add them.", 30))
            tTip.SetToolTip(.lstNicIps, modUtil.Justify("Ip addresses of the selected Network Card.", 30))
            tTip.SetToolTip(.lstNicGateways, modUtil.Justify("Gateway addresses of the selected Network Card.", 30))
            tTip.SetToolTip(.lstPorts, modUtil.Justify("The TCP Ports that are currently listening.", 30))
            tTip.SetToolTip(.lstProcessDetails, modUtil.Justify("Shows loaded Modules attached to the selected process. Double Click to Search for more information on the Module.", 30))
            tTip.SetToolTip(.lstProcesses, modUtil.Justify("The check boxes determine what processes to allow to run while in LOCKDOWN. LockDown will shutdown any process that is not in the list and keep new process from starting, Great for virus removal. The count column shows how many other computers have this exe running.  Double Click on a process to search for more information.", 30))
            ' The four event log lists share the same double-click hint; the update and syslog
            ' lists get their own texts.
            tTip.SetToolTip(.lstLogsApps, modUtil.Justify("Double Click on the event description to search google for that error message, or double click anywhere else to search for the event ID.", 30))
            tTip.SetToolTip(.lstLogsSystem, modUtil.Justify("Double Click on the event description to search google for that error message, or double click anywhere else to search for the event ID.", 30))
            tTip.SetToolTip(.lstLogsSecurity, modUtil.Justify("Double Click on the event description to search google for that error message, or double click anywhere else to search for the event ID.", 30))
            tTip.SetToolTip(.lstLogsOther, modUtil.Justify("Double Click on the event description to search google for that error message, or double click anywhere else to search for the event ID.", 30))
            tTip.SetToolTip(.lstLogsUpdate, modUtil.Justify("These logs are obtained from the windowsupdate.log in the systemroot directory.", 30))
            tTip.SetToolTip(.lstLogsSyslog, modUtil.Justify("The results from the local Syslog Daemon running in the System Monitor. Just point routers to one of your system monitors and the logs will be shown here.", 30))

        End With

    End Sub

End Class
