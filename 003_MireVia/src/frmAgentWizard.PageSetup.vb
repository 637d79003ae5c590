' Collects the settings for a new agent or scheduled task across tab pages, then builds a
' plain-text summary before the agent is named. Event handlers keep dependent controls consistent:
' client → location → computer lists, file/directory and size/exists toggles, interval presets and
' per-port probe defaults. The Load* routines fill each page's lists on first visit and keep the
' user's choices on later visits. They read the form-wide AgentType, ProtoType and SQLAgent
' values. objDB is opened in Load and closed in Closing, so every database lookup here runs
' between those two events.
Imports System.Management
Partial Public Class frmAgentWizard
    Inherits System.Windows.Forms.Form

    
    ''' <summary>
    ''' Fills the comparison, alert-action and alert-style lists with the enum names, in value
    ''' order. That way a list index lines up with the enum's declaration order, which LoadFinish
    ''' relies on when it reads lbxAlertAction by index.
    ''' </summary>
    Private Sub frmAgentWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c As Object
        Dim eC As Object
        Dim eF As Object
        TabControl1.SelectedIndex = 0
        'Comparor Items
        For Each c In System.Enum.GetValues(GetType(modEnums.Comparors))
            cbxComparor.Items.Add(System.Enum.GetName(GetType(modEnums.Comparors), c))
        Next
        cbxComparor.SelectedIndex = 0
        'Alert Actions
        For Each eC In System.Enum.GetValues(GetType(modEnums.AlertAction))
            lbxAlertAction.Items.Add(System.Enum.GetName(GetType(modEnums.AlertAction), eC))
        Next
        'Alert Styles
        For Each eF In System.Enum.GetValues(GetType(modEnums.AlertStyles))
            cbxAlertStyle.Items.Add(System.Enum.GetName(GetType(modEnums.AlertStyles), eF))
        Next
        cbxAlertStyle.SelectedIndex = 0
        'End Alert Styles
        objDB = New db()
    End Sub
    Private Sub frmAgentWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        objDB.Close()
        g_OpenWindows.Close(sender, e)
    End Sub
    ''' <summary>
    ''' Leaves the third tab page as the only visible one.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TabControl1.TabPages(0).Visible = False
        TabControl1.TabPages(1).Visible = False
        TabControl1.TabPages(2).Visible = True
        TabControl1.TabPages(3).Visible = False
        TabControl1.TabPages(4).Visible = False
    End Sub
    Private Sub rbMSM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMSM.Click
        ' Clears every radio button in the set and then re-checks the sender, so at most one of
        ' them ends up checked.
        If DirectCast(sender, RadioButton).Checked Then
            rbMSM.Checked = False
            rbMMN.Checked = False
            rbMML.Checked = False
            rbMMSI.Checked = False
            rbMMPC.Checked = False
            rbMMS.Checked = False
            rbMMF.Checked = False
            DirectCast(sender, RadioButton).Checked = True
        End If
    End Sub
    Private Sub cbxMaintTask_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMaintTask.SelectedIndexChanged
        ' The environment menu is removed first, so only the command-line task (index 2) keeps it
        ' after a change.
        txtParam.ContextMenu = Nothing
        ' Indices 0–3 take a parameter, and LoadFinish uses the same "< 4" test to decide whether
        ' to print it.
        Select Case cbxMaintTask.SelectedIndex
            Case 0, 1
                lblParam.Visible = True
                txtParam.Visible = True
                lblParam.Text = "Drive Letter"
            Case 2
                lblParam.Visible = True
                txtParam.Visible = True
                lblParam.Text = "Command Line"
                txtParam.ContextMenu = mnuEnvironment
            Case 3
                lblParam.Visible = True
                txtParam.Visible = True
                lblParam.Text = "Service Name"
            Case Else
                lblParam.Visible = False
                txtParam.Visible = False
        End Select
    End Sub
    Private Sub cbxClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        ' Each entry is a name and an ID joined by a null character. The leading sentinel entry
        ' carries ID 0, and the SQL concat builds the same shape.
        cbxLocations.Items.Clear()
        If SQLAgent = True Then
            cbxLocations.Items.Add("All Locations" & Chr(0) & "0")
        Else
            cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")
        End If
        ' Index 0 is the sentinel, so locations are only queried once a real client is chosen.
        If cbxClients.SelectedIndex > 0 Then
            cbxLocations.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" & GetIDFromCombo(cbxClients) & " order by Name").ToArray)
        End If
        ' Setting index 0 after Clear raises cbxLocations_SelectedIndexChanged, which rebuilds the
        ' computers list. The list is then cleared and reset to the sentinel again below.
        cbxLocations.SelectedIndex = 0
        cbxComputers.Items.Clear()
        If SQLAgent = True Then
            cbxComputers.Items.Add("All Computers" & Chr(0) & "0")
        Else
            cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
        End If
        cbxComputers.SelectedIndex = 0
    End Sub
    Private Sub cbxLocations_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLocations.SelectedIndexChanged
        cbxComputers.Items.Clear()
        If SQLAgent = True Then
            cbxComputers.Items.Add("All Computers" & Chr(0) & "0")
        Else
            cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
        End If
        ' Computers are loaded only for a real location, not for the index-0 sentinel.
        If cbxLocations.SelectedIndex > 0 Then
            cbxComputers.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ComputerID) from computers where locationid=" & GetIDFromCombo(cbxLocations) & " order by Name").ToArray)
        End If
        cbxComputers.SelectedIndex = 0
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a fixed web page through the shell, and any failure is ignored.
        Try
            LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.mibdepot.com/cgi-bin/xsearch_index3.cgi"})
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkEvtLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEvtLocal.CheckedChanged
        ' A local event check hides the message field, and LoadFinish then leaves the message out
        ' of the summary.
        If chkEvtLocal.Checked Then
            txtEventMsg.Visible = False
            lblEvtMsg.Visible = False
            lblEvtMsgI.Visible = False
        Else
            txtEventMsg.Visible = True
            lblEvtMsg.Visible = True
            lblEvtMsgI.Visible = True
        End If
    End Sub
    Private Sub cbxPerfObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPerfObject.SelectedIndexChanged
        cbxPerfCounter.Items.Clear()
        cbxPerfInstance.Items.Clear()
        Try
            If PerformanceCounterCategory.Exists(cbxPerfObject.Text) Then
                Dim c As New PerformanceCounterCategory(cbxPerfObject.Text)
                ' For a category with instances, the counter names are read from its first
                ' instance, and every instance name is offered. Any exception leaves both lists
                ' empty.
                If c.GetInstanceNames.Length > 0 Then
                    Dim ctr As PerformanceCounter
                    For Each ctr In c.GetCounters(c.GetInstanceNames()(0))
                        cbxPerfCounter.Items.Add(ctr.CounterName)
                    Next
                    Dim inst1 As String
                    For Each inst1 In c.GetInstanceNames()
                        cbxPerfInstance.Items.Add(inst1)
                    Next

                Else
                    Dim ctr As PerformanceCounter
                    For Each ctr In c.GetCounters
                        cbxPerfCounter.Items.Add(ctr.CounterName)
                    Next
                End If
            End If
        Catch ex1 As Exception
        End Try
    End Sub
    Private Sub cbxSvcProcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxSvcProcess.SelectedIndexChanged
        Dim p As Process
        Dim objMC As ManagementClass
        Dim objMOC As ManagementObjectCollection
        Dim objMO As ManagementObject
        cbxSrvProcName.Items.Clear()
        ' Index 0 lists service names read through WMI's Win32_Service class. Any other index
        ' lists running process names, where a name repeats once per process.
        If cbxSvcProcess.SelectedIndex = 0 Then
            objMC = New Management.ManagementClass("Win32_Service")
            objMOC = objMC.GetInstances()
            For Each objMO In objMOC
                cbxSrvProcName.Items.Add(CStr(objMO.Item("Name")))
            Next
            objMOC.Dispose()
            objMC.Dispose()
            lblSrvProcName.Text = "Service Name"
        Else
            For Each p In Process.GetProcesses
                cbxSrvProcName.Items.Add(p.ProcessName)
            Next
            lblSrvProcName.Text = "Process Name"
        End If
    End Sub
    Private Sub chkFileDirectory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFileDirectory.CheckedChanged
        If chkFileDirectory.Checked Then
            ' Directory mode keeps a trailing backslash, for example "C:\logs" becomes "C:\logs\".
            ' File mode strips every trailing backslash.
            If txtFileDir.Text.EndsWith("\") = False Then txtFileDir.Text += "\"
            chkFileDirExists.Text = "Check if Directory Exists"
            ChkFileSize.Text = "Check Number Of Files"
            lblFileDirSizeG.Text = "File Count Greater than"
            lblFileDirSizeL.Text = "File Count Less than"
        Else
            If txtFileDir.Text.EndsWith("\") = True Then txtFileDir.Text = txtFileDir.Text.TrimEnd(New Char() {"\"c})
            chkFileDirExists.Text = "Check if File Exists"
            ChkFileSize.Text = "Check File Size"
            lblFileDirSizeG.Text = "File Size Greater than"
            lblFileDirSizeL.Text = "File Size Less than"
        End If
    End Sub
    Private Sub ChkFileSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkFileSize.CheckedChanged
        ' This box and chkFileDirExists are kept opposite. Setting the other box raises its
        ' handler, which then writes back the value this one already holds, so the exchange stops
        ' after one round.
        If ChkFileSize.Checked Then
            gbxFDSize.Visible = True
            chkFileDirExists.Checked = False
        Else
            gbxFDSize.Visible = False
            chkFileDirExists.Checked = True
        End If
    End Sub
    Private Sub chkFileDirExists_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFileDirExists.CheckedChanged
        If chkFileDirExists.Checked Then
            ChkFileSize.Checked = False
        Else
            ChkFileSize.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' True only while one size handler is writing "0" into the other box. Without it, typing "5"
    ''' in the greater-than box would zero the less-than box, and that box's handler would then
    ''' write "0" back over the "5".
    ''' </summary>
    Private m_SizeSync As Boolean
    ''' <summary>
    ''' A non-numeric entry, including an empty box, is replaced with "0". A numeric entry sets the
    ''' opposite bound to "0", and that change raises the other box's TextChanged, which then
    ''' leaves this box as it is.
    ''' </summary>
    Private Sub txtFileDirSizeG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileDirSizeG.TextChanged
        If IsNumeric(txtFileDirSizeG.Text) Then
            If Not m_SizeSync Then
                m_SizeSync = True
                txtFileDirSizeL.Text = "0"
                m_SizeSync = False
            End If
        Else
            txtFileDirSizeG.Text = "0"
        End If
    End Sub
    Private Sub txtFileDirSizeL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileDirSizeL.TextChanged
        ' This mirrors txtFileDirSizeG_TextChanged and uses the same shared guard.
        If IsNumeric(txtFileDirSizeL.Text) Then
            If Not m_SizeSync Then
                m_SizeSync = True
                txtFileDirSizeG.Text = "0"
                m_SizeSync = False
            End If
        Else
            txtFileDirSizeL.Text = "0"
        End If
    End Sub
    Private Sub cbxInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxInterval.SelectedIndexChanged
        ' The custom field is hidden first and is shown again only for index 7. The preset cases
        ' write the interval in seconds, for example Daily = 24 × 3600 = 86400 and Monthly = 28 ×
        ' 86400 = 2419200.
        lblSeconds.Visible = False
        TxtInterval.Visible = False
        gbxDaysOfWeek.Visible = False
        Select Case cbxInterval.SelectedIndex
            Case 0 'Monthy
                TxtInterval.Text = "2419200"
            Case 1 'Weekly
                TxtInterval.Text = "604800"
            Case 2 'Daily
                TxtInterval.Text = "86400"
                ' The days-of-week choice is offered only for a daily SQL agent that is not a
                ' scheduled task.
                If SQLAgent And AgentType > 1 Then
                    gbxDaysOfWeek.Visible = True
                End If
            Case 3 'Hourly
                TxtInterval.Text = "3600"
            Case 4 '5 Minutes
                TxtInterval.Text = "300"
            Case 5 '1 Minutes
                TxtInterval.Text = "60"
            Case 6 '30 Seconds
                TxtInterval.Text = "30"
            Case 7 'custom
                lblSeconds.Visible = True
                TxtInterval.Visible = True
        End Select
    End Sub
    Private Sub cbxPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPort.SelectedIndexChanged
        ' Picking a listed port fills in default send text, comparison method and expected reply.
        ' Ports not listed leave those fields unchanged. VB string literals have no escapes, so
        ' the backslash sequences are stored as typed.
        Select Case cbxPort.Text
            Case "21" 'FTP
                txtDataOut.Text = "quit\n"
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "220"
            Case "23" 'Telnet
                txtDataOut.Text = ""
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "\xFF\xFB"
            Case "25" 'SMTP
                txtDataOut.Text = "\n"
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "220"
            Case "53" 'DNS UDP?
                txtDataOut.Text = "\0\0\x10\0\0\0\0\0\0\0\0\0"
                cbxComparor.SelectedIndex = 5
                txtDataIn.Text = ""
            Case "80" 'HTTP
                ' The host name is copied in when the port is chosen, so a later edit to
                ' txtNetHost does not update this text.
                txtDataOut.Text = "GET / HTTP/1.1\n" & "Host: " & txtNetHost.Text & "\n\n"
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "HTTP"
            Case "110" 'Post Office
                txtDataOut.Text = "\n"
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "+OK"
            Case "119" 'NNTP
                txtDataOut.Text = "\n"
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "200"
            Case "143" 'IMAP
                txtDataOut.Text = ""
                cbxComparor.SelectedIndex = 0
                txtDataIn.Text = "* OK"
            Case "1433" 'SQL
                txtDataOut.Text = ""
                cbxComparor.SelectedIndex = 5
                txtDataIn.Text = ""
            Case "1645" 'Radius
                txtDataOut.Text = "\x01D\x00\x29%RND16%\x01\x03T\x02\x12%RND16%"
                cbxComparor.SelectedIndex = 4
                txtDataIn.Text = "\x3\x44"
        End Select
    End Sub
    ''' <summary>
    ''' Builds the summary from the current control values, without validating them.
    ''' </summary>
    Private Sub LoadFinish()
        ' AgentType 1 is treated as a scheduled task, and every other type is an agent that needs
        ' a name.
        If AgentType = 1 Then
            lblSummary.Text = "New Scheduled Task" & vbCrLf
        Else
            lblSummary.Text = "Name and Finish Agent" & vbCrLf
            txtAgentName.Visible = True
        End If
        lblSummary.Text += "------------------------------------------" & vbCrLf
        Select Case AgentType
            Case 1
                lblSummary.Text += "Task To Perform: " & vbTab & cbxMaintTask.Text & vbCrLf
                If cbxMaintTask.SelectedIndex < 4 Then
                    lblSummary.Text += "Parameters: " & vbTab & txtParam.Text & vbCrLf
                End If
            Case 2
                lblSummary.Text += "HostName: " & vbTab & txtNetHost.Text & vbCrLf
                ' ProtoType 1 is a ping, 2 and 3 are send-and-compare checks, and 4 is an SNMP
                ' query.
                Select Case ProtoType
                    Case 1
                        lblSummary.Text += "Port: " & vbTab & vbTab & "Ping" & vbTab & vbCrLf
                    Case 2
                        lblSummary.Text += "Port: " & vbTab & vbTab & cbxPort.Text & vbCrLf
                        lblSummary.Text += "Send: " & vbTab & vbTab & txtDataOut.Text & vbCrLf
                        lblSummary.Text += "Compare Method: " & vbTab & cbxComparor.Text & vbCrLf
                        lblSummary.Text += "Compare with: " & vbTab & txtDataIn.Text & vbCrLf
                    Case 3
                        lblSummary.Text += "Port: " & vbTab & vbTab & cbxPort.Text & vbCrLf
                        lblSummary.Text += "Send: " & vbTab & vbTab & txtDataOut.Text & vbCrLf
                        lblSummary.Text += "Compare Method: " & vbTab & cbxComparor.Text & vbCrLf
                        lblSummary.Text += "Compare with: " & vbTab & txtDataIn.Text & vbCrLf
                    Case 4
                        lblSummary.Text += "Port: " & vbTab & "SNMP" & vbCrLf
                        lblSummary.Text += "Community: " & vbTab & txtNetCommunity.Text & vbCrLf
                        lblSummary.Text += "OID: " & vbTab & vbTab & txtNetOID.Text & vbCrLf
                        lblSummary.Text += "Compare Method: " & vbTab & cbxComparor.Text & vbCrLf
                        lblSummary.Text += "Compare with: " & vbTab & txtDataIn.Text & vbCrLf
                End Select
            Case 3
                If chkEvtLocal.Checked Then
                    lblSummary.Text += "Log File: " & vbTab & vbTab & cbxEvtLogFile.Text & vbCrLf
                    lblSummary.Text += "Event Type: " & vbTab & cbxEvtType.Text & vbCrLf
                    lblSummary.Text += "Event Source: " & vbTab & txtEvtSource.Text & vbCrLf
                    lblSummary.Text += "Event ID: " & vbTab & txtEventID.Text & vbCrLf
                Else
                    lblSummary.Text += "Log File: " & vbTab & vbTab & cbxEvtLogFile.Text & vbCrLf
                    lblSummary.Text += "Event Type: " & vbTab & cbxEvtType.Text & vbCrLf
                    lblSummary.Text += "Event Source: " & vbTab & txtEvtSource.Text & vbCrLf
                    lblSummary.Text += "Event ID: " & vbTab & txtEventID.Text & vbCrLf
                    lblSummary.Text += "Event Message: " & txtEventMsg.Text & vbCrLf
                End If
            Case 4
                lblSummary.Text += "System Check: " & vbTab & cbxSystemInfo.Text & vbCrLf
            Case 5
                lblSummary.Text += "Perf Object: " & vbTab & cbxPerfObject.Text & vbCrLf
                lblSummary.Text += "Perf Counter: " & vbTab & cbxPerfCounter.Text & vbCrLf
                lblSummary.Text += "Perf Instance: " & vbTab & cbxPerfInstance.Text & vbCrLf
                lblSummary.Text += "Compare Method: " & vbTab & cbxComparor.Text & vbCrLf
                lblSummary.Text += "Compare with: " & vbTab & txtDataIn.Text & vbCrLf
            Case 6
                If cbxSvcProcess.SelectedIndex = 0 Then
                    lblSummary.Text += "Service: " & vbTab & vbTab & cbxSrvProcName.Text & vbCrLf
                Else
                    lblSummary.Text += "Process: " & vbTab & vbTab & cbxSrvProcName.Text & vbCrLf
                End If
                If ChkSrvProcType.Checked = True Then
                    lblSummary.Text += "Action: " & vbTab & vbTab & "Alert when not running" & vbCrLf
                Else
                    lblSummary.Text += "Action: " & vbTab & vbTab & "Alert if found running" & vbCrLf
                End If
            Case 7
                If chkFileDirectory.Checked Then
                    lblSummary.Text += "Directory: " & vbTab & txtFileDir.Text & vbCrLf
                    If chkFileDirExists.Checked Then
                        lblSummary.Text += "Action: " & vbTab & vbTab & "Check Directory Exists" & vbCrLf
                    Else
                        lblSummary.Text += "Action: " & vbTab & vbTab & "Check Count of Files" & vbCrLf
                    End If
                Else
                    lblSummary.Text += "File Name: " & vbTab & txtFileDir.Text & vbCrLf
                    If chkFileDirExists.Checked Then
                        lblSummary.Text += "Action: " & vbTab & vbTab & "Check File Exists" & vbCrLf
                    Else
                        lblSummary.Text += "Action: " & vbTab & vbTab & "Check Size of File" & vbCrLf
                    End If
                End If
        End Select
        If AgentType = 1 Then
            ' Index 7 is the custom interval, so the typed seconds are shown instead of the preset
            ' name.
            If cbxInterval.SelectedIndex = 7 Then
                lblSummary.Text += "Frequency: " & vbTab & TxtInterval.Text & " Seconds" & vbCrLf
            Else
                lblSummary.Text += "Frequency: " & vbTab & cbxInterval.Text & vbCrLf
            End If
        Else
            If cbxInterval.SelectedIndex = 7 Then
                lblSummary.Text += "Check Interval: " & vbTab & TxtInterval.Text & " Seconds" & vbCrLf
            Else
                lblSummary.Text += "Check Interval: " & vbTab & cbxInterval.Text & vbCrLf
            End If
        End If
        ' Type 2 shows only the computer, while every other type also shows client, location and
        ' group.
        If AgentType <> 2 Then
            lblSummary.Text += "Client: " & vbTab & vbTab & cbxClients.Text & vbCrLf
            lblSummary.Text += "Location: " & vbTab & vbTab & cbxLocations.Text & vbCrLf
            lblSummary.Text += "Computer: " & vbTab & cbxComputers.Text & vbCrLf
            lblSummary.Text += "Group: " & vbTab & vbTab & cbxAgentGroup.Text & vbCrLf
        Else
            lblSummary.Text += "Computer: " & vbTab & cbxComputers.Text & vbCrLf
        End If
        If AgentType > 1 Then
            lblSummary.Text += "Contact: " & vbTab & vbTab & cbxContacts.Text & vbCrLf
            lblSummary.Text += "Alert Style: " & vbTab & cbxAlertStyle.Text & vbCrLf
            Dim contactID As Integer = GetIDFromCombo(cbxContacts)
            ' Selected indices follow the AlertAction enum order set in Load. Indices 1–4 add the
            ' contact's Email, Pager, Phone or Fax column in that order, and any other action
            ' shows only its name.
            For Each I As Integer In lbxAlertAction.SelectedIndices
                Select Case I
                    Case 1
                        lblSummary.Text += "Alert Action: " & vbTab & CStr(lbxAlertAction.Items(I)) & " - " & objDB.GetValue("Select Email From Contacts Where Contactid=" & contactID, "-9999") & vbCrLf
                    Case 2
                        lblSummary.Text += "Alert Action: " & vbTab & CStr(lbxAlertAction.Items(I)) & " - " & objDB.GetValue("Select Pager From Contacts Where Contactid=" & contactID, "-9999") & vbCrLf
                    Case 3
                        lblSummary.Text += "Alert Action: " & vbTab & CStr(lbxAlertAction.Items(I)) & " - " & objDB.GetValue("Select Phone From Contacts Where Contactid=" & contactID, "-9999") & vbCrLf
                    Case 4
                        lblSummary.Text += "Alert Action: " & vbTab & CStr(lbxAlertAction.Items(I)) & " - " & objDB.GetValue("Select Fax From Contacts Where Contactid=" & contactID, "-9999") & vbCrLf
                    Case Else
                        lblSummary.Text += "Alert Action: " & vbTab & CStr(lbxAlertAction.Items(I)) & vbCrLf
                End Select
            Next
            lblSummary.Text += "Alert Message: " & vbTab & txtMessage.Text & vbCrLf
        End If
    End Sub
    Private Sub LoadWhere()
        Select Case AgentType
            ' The group picker is revealed for every type except 2, and then only while the
            ' local-event box is unchecked.
            Case 1, 3, 4, 5, 6, 7
                If chkEvtLocal.Checked = False Then
                    cbxAgentGroup.Visible = True
                    lblGroups.Visible = True
                End If
        End Select
        ' The lists are filled only while neither clients nor groups has a selection, so a later
        ' visit keeps the earlier choices. Selecting index 0 of cbxClients raises its handler,
        ' which resets locations and computers to their sentinels.
        If cbxClients.SelectedIndex = -1 And cbxAgentGroup.SelectedIndex = -1 Then
            cbxClients.Items.Clear()
            cbxClients.Items.Add("All Clients" & Chr(0) & "0")
            cbxClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients order by clientid").ToArray)
            cbxClients.SelectedIndex = 0
            cbxComputers.Items.Clear()
            cbxComputers.Items.Add(CStr(IIf(SQLAgent = True, "All Computers", "Not Specified")) & Chr(0) & "0")
            cbxComputers.SelectedIndex = 0
            cbxLocations.Items.Clear()
            cbxLocations.Items.Add(CStr(IIf(SQLAgent = True, "All Locations", "Not Specified")) & Chr(0) & "0")
            cbxLocations.SelectedIndex = 0
            cbxAgentGroup.Items.Clear()
            cbxAgentGroup.Items.Add("Not Specified" & Chr(0) & "0")
            cbxAgentGroup.Items.AddRange(objDB.GetValues("select distinct concat(Name,CHAR(0),GroupID) from AgentGroups order by Name").ToArray)
            cbxAgentGroup.SelectedIndex = 0
        End If
    End Sub
    Private Sub LoadEvent()
        ' The log list is built only while the box is empty. Setting index 0 expects at least one
        ' event log to be found.
        If cbxEvtLogFile.Text.Length < 1 Then
            Dim logsOnComputer As EventLog()
            logsOnComputer = EventLog.GetEventLogs()
            cbxEvtLogFile.Items.Clear()
            Dim l As EventLog
            For Each l In logsOnComputer
                cbxEvtLogFile.Items.Add(l.LogDisplayName)
            Next
            cbxEvtLogFile.SelectedIndex = 0
        End If
    End Sub
    Private Sub LoadPerf()
        If cbxPerfObject.Text.Length < 1 Then
            cbxPerfObject.Items.Clear()
            Dim icount As Integer = 0
            Try
                Dim c As PerformanceCounterCategory
                For Each c In PerformanceCounterCategory.GetCategories
                    cbxPerfObject.Items.Add(c.CategoryName)
                    icount += 1
                    ' UI messages are pumped after every 21 categories added, so the form can
                    ' repaint during a long enumeration. An exception ends the loop and keeps the
                    ' categories already added.
                    If icount > 20 Then
                        icount = 0
                        Application.DoEvents()
                    End If
                Next
            Catch
            End Try
        End If
    End Sub
    Private Sub LoadSVC()
        ' On the first visit this selects services (index 0), which raises
        ' cbxSvcProcess_SelectedIndexChanged to fill the names list.
        If cbxSvcProcess.SelectedIndex = -1 Then cbxSvcProcess.SelectedIndex = 0
    End Sub
    Private Sub LoadTCP()
        ' The preset list is rebuilt only while the port text is shorter than two characters or
        ' the list holds the other protocol's presets, so an entered port survives a revisit.
        ' TCP and UDP get different presets.
        If cbxPort.Text.Length < 2 OrElse cbxPort.Items.Contains("21") <> rbPTCP.Checked Then
            cbxPort.Items.Clear()
            If rbPTCP.Checked Then
                cbxPort.Items.AddRange(New Object() {"21", "23", "25", "80", "110", "119", "143", "1433"})
            Else
                cbxPort.Items.AddRange(New Object() {"53", "1645"})
            End If
        End If
        ' ProtoType 2 is titled as TCP, and any other value is titled as UDP.
        If ProtoType = 2 Then
            lblTCPTitle.Text = "Configure TCP Check..."
        Else
            lblTCPTitle.Text = "Configure UDP Check..."
        End If
    End Sub
End Class
