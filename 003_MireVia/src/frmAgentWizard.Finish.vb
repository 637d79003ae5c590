Option Strict Off

Partial Public Class frmAgentWizard
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the wizard's choices to the database on one of three paths, chosen by AgentType. Type
    ''' 1 schedules a command. Type 4, and type 3 with chkEvtLocal unchecked, add one agents row
    ''' whose columns hold SQL over server tables. Every other type adds one agents row per targeted
    ''' computer.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        If AgentType = 1 Then
            lblSummary.Text = "Creating Scheduled Task" & vbCrLf
        Else
            lblSummary.Text = "Creating Agents" & vbCrLf
            ' The name box is hidden here, but its Text is still read below for the agents rows.
            txtAgentName.Visible = False
        End If

        lblSummary.Text &= "------------------------------------------" & vbCrLf

        If AgentType = 1 Then
            ' Values are appended in exactly this column order. The second argument of each
            ' CheckString call is the text that follows its value.
            Dim strSql As String = "Insert Into scheduledcommands (ClientID,LocationID,ComputerID,GroupID,Command,Parameters,NextRun,`Interval`,`Repeat`) Values("
            ' The client, location, computer and group IDs come from the combo selections. They
            ' are turned into strings so they pass through CheckString like the text values.
            strSql &= CheckString(GetIDFromCombo(cbxClients).ToString, ",")
            strSql &= CheckString(GetIDFromCombo(cbxLocations).ToString, ",")
            strSql &= CheckString(GetIDFromCombo(cbxComputers).ToString, ",")
            strSql &= CheckString(GetIDFromCombo(cbxAgentGroup).ToString, ",")
            ' Each task name maps to a command number followed by its Parameters value. Tasks
            ' without a parameter still append an empty value, so NextRun lands in its own column.
            Select Case cbxMaintTask.Text
                Case "Defragment Drive"
                    strSql &= "86,"
                    ' A bare drive letter gets its colon, so "C" becomes "C:". The text box itself
                    ' is changed, and text already ending in a colon is left as it is.
                    If Not txtParam.Text.EndsWith(":") Then txtParam.Text += ":"
                    strSql &= CheckString(txtParam.Text, ",")
                Case "Scan Drive"
                    strSql &= "87,"
                    If Not txtParam.Text.EndsWith(":") Then txtParam.Text += ":"
                    strSql &= CheckString(txtParam.Text, ",")
                Case "Run Command"
                    strSql &= "2,"
                    ' The typed command is wrapped in double quotes after the CMD!!!/C prefix, so
                    ' dir c:\ is stored as CMD!!!/C "dir c:\".
                    strSql &= CheckString("CMD!!!/C " & Chr(34) & txtParam.Text & Chr(34), ",")
                Case "Restart Service"
                    strSql &= "58,"
                    ' The service name is stored with a trailing bar, so Spooler becomes Spooler|.
                    strSql &= CheckString(txtParam.Text & "|", ",")
                Case "Clean Temp Files"
                    strSql &= "204,"
                    strSql &= CheckString("", ",")
                Case "Reboot Server"
                    strSql &= "68,"
                    strSql &= CheckString("", ",")
                Case "Logoff User"
                    strSql &= "67,"
                    strSql &= CheckString("", ",")
                Case "Update Event Logs"
                    strSql &= "16,"
                    strSql &= CheckString("", ",")
                Case "Update Processes"
                    strSql &= "18,"
                    strSql &= CheckString("", ",")
                Case "Update Services"
                    strSql &= "83,"
                    strSql &= CheckString("", ",")
                Case "Run Software Inventory"
                    strSql &= "21,"
                    strSql &= CheckString("", ",")
                Case "Run Hardware Inventory"
                    strSql &= "17,"
                    strSql &= CheckString("", ",")
                Case "Run Windows Update"
                    strSql &= "83,"
                    strSql &= CheckString("", ",")
            End Select


            ' The first run is now plus the interval in seconds. Val reads the leading number, so
            ' "3600" schedules an hour ahead, while non-numeric text gives 0, which means now.
            strSql &= "DATE_ADD(NOW(),INTERVAL " & Val(TxtInterval.Text) & " SECOND),"
            ' Interval keeps the box's text as typed, whereas NextRun above used its Val.
            strSql &= CheckString(TxtInterval.Text, ",")
            ' Repeat is the last column, so its literal also carries the closing parenthesis and
            ' the statement end.
            strSql &= "true);"

            objDB.Execute(strSql)
            lblSummary.Text &= "Success."

        ElseIf AgentType = 4 Or (AgentType = 3 And chkEvtLocal.Checked = False) Then
            ' Values follow this column list one by one. The last CheckString call in each case
            ' passes ")" to close the list.
            Dim strRealSQL As String = "Insert INTO agents (Name,ComputerID,LocID,ClientID,DriveID,CheckAction,AlertAction,AlertMessage,ContactID,`interval`,AlertStyle,`Where`,`What`,DataOut,Comparor,DataIn,IDField) VALUES("
            Dim strWhere As String
            strRealSQL &= CheckString(txtAgentName.Text, ",")
            ' Unlike on the scheduled path, these IDs are appended bare, without CheckString. The
            ' group ID fills the DriveID column on this path.
            strRealSQL &= GetIDFromCombo(cbxComputers) & ","
            strRealSQL &= GetIDFromCombo(cbxLocations) & ","
            strRealSQL &= GetIDFromCombo(cbxClients) & ","
            strRealSQL &= GetIDFromCombo(cbxAgentGroup) & ","
            ' CheckAction is 0 here. On the per-computer path it holds the kind of check.
            strRealSQL &= "0,"
            strRealSQL &= GetAlertActions() & ","
            strRealSQL &= CheckString(txtMessage.Text, ",")
            strRealSQL &= GetIDFromCombo(cbxContacts) & ","
            ' The interval here is the Val of the box, so an empty or non-numeric box stores 0.
            strRealSQL &= Val(TxtInterval.Text) & ","
            ' AlertStyle stores the combo position, which is -1 when nothing is selected.
            strRealSQL &= cbxAlertStyle.SelectedIndex & ","
            ' " 1 " is always true, so strWhere can be ANDed into every filter below even when no
            ' day limit applies.
            strWhere = " 1 "
            ' Day limits apply only when the interval is exactly "86400" seconds and at least one
            ' day box is unchecked. chkDayN stands for MySQL DAYOFWEEK value N (1 Sunday through 7
            ' Saturday).
            If TxtInterval.Text = "86400" And Not (chkDay1.Checked And chkDay2.Checked And chkDay3.Checked And chkDay4.Checked And chkDay5.Checked And chkDay6.Checked And chkDay7.Checked) Then
                strWhere = " DAYOFWEEK(NOW()) NOT IN ("
                If chkDay1.Checked = False Then strWhere &= "1,"
                If chkDay2.Checked = False Then strWhere &= "2,"
                If chkDay3.Checked = False Then strWhere &= "3,"
                If chkDay4.Checked = False Then strWhere &= "4,"
                If chkDay5.Checked = False Then strWhere &= "5,"
                If chkDay6.Checked = False Then strWhere &= "6,"
                If chkDay7.Checked = False Then strWhere &= "7,"
                ' TrimEnd drops the last comma before the list is closed. With chkDay1 and chkDay7
                ' cleared, the result is " DAYOFWEEK(NOW()) NOT IN (1,7)", and NOW() is evaluated
                ' whenever the stored filter runs.
                strWhere = strWhere.TrimEnd(",") & ")"
            End If


            If AgentType = 3 Then
                'EventLogs
                strRealSQL &= CheckString("eventlogs", ",")
                ' The What column is EventType, which is compared further down with the chosen
                ' event type.
                strRealSQL &= CheckString("EventType", ",")
                Dim strEventWhere As String
                strEventWhere = ""
                ' Only filled-in fields add a condition, and they are joined by AND with single
                ' quotes stripped. Source Disk with ID 7 gives eventlogs.Source='Disk' AND
                ' eventlogs.EventID='7'.
                If txtEvtSource.Text.Length > 0 Then strEventWhere = "eventlogs.Source='" & txtEvtSource.Text.Replace("'", "") & "'"
                If txtEventID.Text.Length > 0 Then
                    If strEventWhere.Length > 0 Then strEventWhere &= " AND "
                    strEventWhere &= "eventlogs.EventID='" & txtEventID.Text.Replace("'", "") & "'"
                End If
                If cbxEvtLogFile.Text.Length > 0 Then
                    If strEventWhere.Length > 0 Then strEventWhere &= " AND "
                    strEventWhere &= "eventlogs.LogName='" & cbxEvtLogFile.Text.Replace("'", "") & "'"
                End If
                If txtEventMsg.Text.Length > 0 Then
                    If strEventWhere.Length > 0 Then strEventWhere &= " AND "
                    ' In the message box, * works as a wildcard and becomes SQL %, so *timeout*
                    ' becomes LIKE '%timeout%'.
                    strEventWhere &= "eventlogs.Message Like '" & txtEventMsg.Text.Replace("'", "").Replace("*", "%") & "'"
                End If
                ' The filter ends with a time window. TimeGen is text in month/day/year time form,
                ' parsed by STR_TO_DATE, and a row counts only if it is newer than interval
                ' seconds ago; 3600, for example, means the last hour.
                strRealSQL &= CheckString(strEventWhere & " and " & strWhere & " and STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND)", ",")
                strRealSQL &= "1,"
                ' DataIn is the chosen event type as its combo position plus 1, so the first entry
                ' stores 1. IDField eventlogs.Message then closes the list.
                strRealSQL &= CheckString(cbxEvtType.SelectedIndex + 1, ",")
                strRealSQL &= CheckString("eventlogs.Message", ")")
            Else
                ' System Info
                Select Case cbxSystemInfo.Text
                    ' Each check fills the same six columns: Where table, What column, DataOut
                    ' filter ending in strWhere, Comparor code, DataIn and IDField label. DataIn
                    ' can be SQL text such as (Drives.Size*.10), a tenth of each drive's size,
                    ' which is 50 for a size of 500.
                    Case "Drive Free Space"
                        strRealSQL &= CheckString("drives", ",")
                        strRealSQL &= CheckString("Free", ",")
                        ' Drives of size 0 or with a CDFS or UNKFS file system are left out before
                        ' free space is compared with a tenth of the size.
                        strRealSQL &= CheckString("Drives.Size > 0 and Drives.FileSystem not in ('CDFS','UNKFS') and " & strWhere, ",")
                        ' These Comparor codes are the same numbers that the comparison combo
                        ' yields as SelectedIndex + 1 on the per-computer path.
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString("(Drives.Size*.10)", ",")
                        strRealSQL &= CheckString("letter", ")")
                    Case "Drive Fragmentation"
                        strRealSQL &= CheckString("v_defragmentation", ",")
                        strRealSQL &= CheckString("TotalFrag", ",")
                        strRealSQL &= CheckString(strWhere, ",")
                        strRealSQL &= "3,"
                        strRealSQL &= CheckString("15", ",")
                        strRealSQL &= CheckString("letter", ")")
                    Case "Drive Smart Failure"
                        strRealSQL &= CheckString("v_smartattributes", ",")
                        strRealSQL &= CheckString("Worst", ",")
                        strRealSQL &= CheckString("Threshold>0 and " & strWhere, ",")
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString("Threshold", ",")
                        ' The label joins the attribute name and the drive letter, so attribute X
                        ' on drive C reads "X on C: is ".
                        strRealSQL &= CheckString("CONCAT(v_smartattributes.name,' on ',letter,': is ')", ")")
                    Case "Drive Errors in EventLogs"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        strRealSQL &= CheckString("eventlogs.Source='Disk' and eventlogs.EventID=7 and STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Drive MFT Fragmentation"
                        strRealSQL &= CheckString("v_defragmentation", ",")
                        strRealSQL &= CheckString("MFTFrag", ",")
                        strRealSQL &= CheckString("MFTSize>0 and " & strWhere, ",")
                        strRealSQL &= "3,"
                        strRealSQL &= CheckString("15", ",")
                        strRealSQL &= CheckString("letter", ")")
                    Case "Less Than 10% Memory Free"
                        strRealSQL &= CheckString("computers", ",")
                        strRealSQL &= CheckString("MemoryAvail", ",")
                        ' Only computers whose TotalMemory is above 16 are checked. Their
                        ' MemoryAvail is compared with a tenth of the total.
                        strRealSQL &= CheckString("TotalMemory>16 and " & strWhere, ",")
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString("(TotalMemory*.10)", ",")
                        strRealSQL &= CheckString("computers.name", ")")
                    Case "Over %90 Avg CPU Use"
                        strRealSQL &= CheckString("computers", ",")
                        strRealSQL &= CheckString("CPUUsage", ",")
                        strRealSQL &= CheckString(strWhere, ",")
                        strRealSQL &= "3,"
                        strRealSQL &= CheckString("95", ",")
                        strRealSQL &= CheckString("computers.name", ")")
                    Case "Antivirus Software Missing "
                        strRealSQL &= CheckString("computers", ",")
                        strRealSQL &= CheckString("VirusScanner", ",")
                        strRealSQL &= CheckString("Computers.VirusScanner <> '' and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("0", ",")
                        strRealSQL &= CheckString("computers.name", ")")
                    Case "Antivirus Software Out of Date"
                        strRealSQL &= CheckString("computers", ",")
                        strRealSQL &= CheckString("VirusScanner", ",")
                        ' VirusDefs is read as yyyymmdd text. LENGTH > 7 keeps values of at least
                        ' eight characters, which are then tested for being older than 30 days.
                        strRealSQL &= CheckString("LENGTH(Computers.VirusDefs) >7  AND STR_TO_DATE(Computers.VirusDefs,'%Y%m%d') < DATE_SUB(now(),INTERVAL 30 DAY ) and " & strWhere, ",")
                        strRealSQL &= "3,"
                        strRealSQL &= CheckString("0", ",")
                        strRealSQL &= CheckString("computers.name", ")")
                    Case "Windows Update"
                        strRealSQL &= CheckString("computers", ",")
                        strRealSQL &= CheckString("WindowsUpdate", ",")
                        ' WindowsUpdate holds month/day/year time text, and computers whose value
                        ' is more than two days old match.
                        strRealSQL &= CheckString("STR_TO_DATE(Computers.WindowsUpdate,'%m/%d/%Y %H:%i:%S') < DATE_ADD(now(),INTERVAL -2 DAY ) and " & strWhere, ",")
                        strRealSQL &= "2,"
                        strRealSQL &= CheckString("''", ",")
                        strRealSQL &= CheckString("computers.name", ")")
                    Case "Auto Services Not Running"
                        strRealSQL &= CheckString("services", ",")
                        strRealSQL &= CheckString("State", ",")
                        ' Auto-start services are compared with 'Stopped', except the seven names
                        ' listed, which this agent never checks.
                        strRealSQL &= CheckString("services.Startup='Auto' and services.Name not in ('WZCSVC','Fax','SysmonLog','winvnc','wscsvc','srservice','Browser') and " & strWhere, ",")
                        strRealSQL &= "1,"
                        ' Here DataIn carries its own SQL quotes, unlike numeric values such as
                        ' "15".
                        strRealSQL &= CheckString("'Stopped'", ",")
                        strRealSQL &= CheckString("services.Name", ")")
                    Case "NTFRS Errors in EventLogs"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        strRealSQL &= CheckString("eventlogs.Source='NtFrs' and STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "NTBackup Failed"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        ' Matches NTBackup events 8019 or 8017 and SmallBusinessServer events 5633
                        ' or 5634 inside the time window. The parentheses keep the OR inside the
                        ' surrounding AND conditions.
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and ((eventlogs.Source='NTBackup' and eventlogs.EventID in (8019,8017)) or (eventlogs.Source='SmallBusinessServer' and eventlogs.EventID in (5633,5634))) and " & strWhere, ",")
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString("3", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Veritas Backup Failed"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventID", ",")
                        ' Here the filter is only the time window plus strWhere. Event ID 57745
                        ' goes into DataIn and is compared with the EventID column.
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("57745", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "SQL Server Agent Failures"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("Source", ",")
                        ' Event 208 rows are matched on their ID, and their Source is compared
                        ' with 'SQLSERVERAGENT'.
                        strRealSQL &= CheckString("eventlogs.EventID=208 and STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("'SQLSERVERAGENT'", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Time Syncronization Errors"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='W32Time' and eventlogs.EventType=1 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("29", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "NTDS Replication Errors"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='NTDS Replication' and eventlogs.EventType=2 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("2089", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Volume Shadow Copy Service Errors"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='VSS' and eventlogs.EventID in (7001,6013) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Hardware Raid Failures"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        ' Three sources, each with its own event IDs, are grouped inside one
                        ' parenthesised OR.
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and ((eventlogs.Source='ServeRAID Manager Agent' and eventlogs.EventID in (104,503,509)) or (eventlogs.Source='PercPro' and eventlogs.EventID in (500,503,509)) or (eventlogs.Source='Adaptec Storage Manager Agent' and eventlogs.EventID=338)) and " & strWhere, ",")
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString("3", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Microsoft Software Raid Failues"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("EventType", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='ftdisk' and eventlogs.EventID in (1,2,3,4,6,7,8,9,10,11,12,13,14,23,24,25,26) and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Chassis Intrusion Alerts"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='Server Administrator' and eventlogs.EventType=1 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1254", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Unexpected Shutdown"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='Eventlog' and eventlogs.EventType=1 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("6008", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Exchange Activesync Errors"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='Server Activesync' and eventlogs.EventType=1 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("3005", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                    Case "Application Crash"
                        strRealSQL &= CheckString("eventlogs", ",")
                        strRealSQL &= CheckString("eventid", ",")
                        strRealSQL &= CheckString("STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -" & Val(TxtInterval.Text) & " SECOND) and eventlogs.Source='Application Hang' and eventlogs.EventType=1 and " & strWhere, ",")
                        strRealSQL &= "1,"
                        strRealSQL &= CheckString("1002", ",")
                        strRealSQL &= CheckString("eventlogs.Message", ")")
                End Select
            End If
            ' This path inserts one row, however many computers the selection covers; the
            ' per-computer loop below is not used.
            objDB.Execute(strRealSQL)
        Else
            ' Name and ComputerID are the last columns, so the prefix built here can be completed
            ' once for each computer.
            Dim strRealSQL As String = "Insert INTO agents (DriveID,AlertAction,AlertMessage,ContactID,AlertStyle,`interval`,CheckAction,`Where`,`What`,DataOut,Comparor,DataIn,Name,ComputerID) VALUES("
            ' Keyed by ComputerID, so each computer is kept once, and the loop visits them in
            ' ascending ID order.
            Dim ht As New SortedList

            ' DriveID is 0, then come the alert settings. AlertStyle comes before interval here,
            ' matching this column list rather than the one above.
            strRealSQL &= "0,"
            strRealSQL &= GetAlertActions() & ","
            strRealSQL &= CheckString(txtMessage.Text, ",")
            strRealSQL &= GetIDFromCombo(cbxContacts) & ","
            strRealSQL &= cbxAlertStyle.SelectedIndex & ","
            strRealSQL &= Val(TxtInterval.Text) & ","

            Select Case AgentType
                Case 2
                    ' ProtoType selects CheckAction 1 to 4, and the Where column is the host typed
                    ' in txtNetHost.
                    Select Case ProtoType
                        Case 1
                            ' ProtoType 1 uses only the host: What 0, an empty DataOut, Comparor 5
                            ' and an empty DataIn.
                            strRealSQL &= "1,"
                            strRealSQL &= CheckString(txtNetHost.Text, ",")
                            strRealSQL &= "0,"
                            strRealSQL &= CheckString("", ",")
                            strRealSQL &= "5,"
                            strRealSQL &= CheckString("", ",")
                        Case 2
                            strRealSQL &= "2,"
                            strRealSQL &= CheckString(txtNetHost.Text, ",")
                            ' ProtoTypes 2 and 3 differ only in the CheckAction number. Both put
                            ' the port in What, txtDataOut in DataOut, the combo comparison, and
                            ' txtDataIn in DataIn.
                            strRealSQL &= CheckString(cbxPort.Text, ",")
                            strRealSQL &= CheckString(txtDataOut.Text, ",")
                            strRealSQL &= cbxComparor.SelectedIndex + 1 & ","
                            strRealSQL &= CheckString(txtDataIn.Text, ",")
                        Case 3
                            strRealSQL &= "3,"
                            strRealSQL &= CheckString(txtNetHost.Text, ",")
                            strRealSQL &= CheckString(cbxPort.Text, ",")
                            strRealSQL &= CheckString(txtDataOut.Text, ",")
                            strRealSQL &= cbxComparor.SelectedIndex + 1 & ","
                            strRealSQL &= CheckString(txtDataIn.Text, ",")
                        Case 4
                            strRealSQL &= "4,"
                            strRealSQL &= CheckString(txtNetHost.Text, ",")
                            ' What holds the community's length, which marks where the community
                            ' ends inside DataOut. Community public with OID 1.3.6.1.2.1.1.1.0
                            ' gives What 6 and DataOut public1.3.6.1.2.1.1.1.0.
                            strRealSQL &= CheckString(txtNetCommunity.Text.Length.ToString, ",")
                            strRealSQL &= CheckString(txtNetCommunity.Text & txtNetOID.Text, ",")
                            strRealSQL &= cbxComparor.SelectedIndex + 1 & ","
                            strRealSQL &= CheckString(txtDataIn.Text, ",")
                    End Select
                Case 3
                    ' Event Log
                    strRealSQL &= "6,"
                    strRealSQL &= CheckString("127.0.0.1", ",")
                    strRealSQL &= CheckString("6", ",")
                    ' The fields are joined with |||, and empty boxes leave empty fields. Log
                    ' System, the second type, source Disk and no ID give System|||2|||Disk|||.
                    strRealSQL &= CheckString(cbxEvtLogFile.Text & "|||" & cbxEvtType.SelectedIndex + 1 & "|||" & txtEvtSource.Text & "|||" & txtEventID.Text, ",")
                    strRealSQL &= "1,"
                    ' Comparor 1 with the quoted literal '1' as DataIn.
                    strRealSQL &= CheckString("'1'", ",")

                Case 5
                    ' Perf Counter
                    strRealSQL &= "5,"
                    strRealSQL &= CheckString("127.0.0.1", ",")
                    strRealSQL &= CheckString("0", ",")
                    ' Object, counter and instance are joined with |||. The comparison comes from
                    ' the combo and the value from txtDataIn.
                    strRealSQL &= CheckString(cbxPerfObject.Text & "|||" & cbxPerfCounter.Text & "|||" & cbxPerfInstance.Text, ",")
                    strRealSQL &= cbxComparor.SelectedIndex + 1 & ","
                    strRealSQL &= CheckString(txtDataIn.Text, ",")
                Case 6
                    strRealSQL &= "6,"
                    strRealSQL &= CheckString("127.0.0.1", ",")
                    ' What is 2 when the first entry of cbxSvcProcess is selected, and 5 for any
                    ' other entry.
                    If cbxSvcProcess.SelectedIndex = 0 Then
                        strRealSQL &= CheckString("2", ",")
                    Else
                        strRealSQL &= CheckString("5", ",")
                    End If
                    strRealSQL &= CheckString(cbxSrvProcName.Text, ",")
                    strRealSQL &= "1,"
                    ' DataIn is '1' or '0' from the checkbox. It is written with its own trailing
                    ' comma because it bypasses CheckString.
                    If ChkSrvProcType.Checked Then
                        strRealSQL &= "'1',"
                    Else
                        strRealSQL &= "'0',"
                    End If
                Case 7
                    strRealSQL &= "6,"
                    strRealSQL &= CheckString("127.0.0.1", ",")
                    strRealSQL &= CheckString("1", ",")
                    strRealSQL &= CheckString(txtFileDir.Text, ",")
                    ' Exactly one test is stored. If chkFileDirExists is checked, it is Comparor 2
                    ' with '-1'. Otherwise, if txtFileDirSizeG is exactly "0", it is Comparor 4
                    ' with txtFileDirSizeL; if not, Comparor 3 with txtFileDirSizeG, and
                    ' txtFileDirSizeL is ignored.
                    If chkFileDirExists.Checked = True Then
                        strRealSQL &= "2,"
                        strRealSQL &= "'-1',"
                    ElseIf txtFileDirSizeG.Text = "0" Then
                        strRealSQL &= "4,"
                        strRealSQL &= CheckString(txtFileDirSizeL.Text, ",")
                    Else
                        strRealSQL &= "3,"
                        strRealSQL &= CheckString(txtFileDirSizeG.Text, ",")
                    End If
            End Select

            Dim strSQL As String
            Dim intComputer As Integer
            Dim strInsertSQL As String
            Dim dsComputers As DataSet
            Dim drComputer As DataRow

            ' Targets narrow from client to location to computer, and each level is read only when
            ' the one above is chosen. Client 3 with location 5 and no computer gives (ClientID=3
            ' and LocationID=5).
            strSQL = "Select ComputerID,Name From Computers Where "
            intComputer = GetIDFromCombo(cbxClients)
            If intComputer > 0 Then
                strSQL &= " (ClientID=" & intComputer
                intComputer = GetIDFromCombo(cbxLocations)
                If intComputer > 0 Then
                    strSQL &= " and LocationID=" & intComputer
                    intComputer = GetIDFromCombo(cbxComputers)
                    If intComputer > 0 Then
                        strSQL &= " and ComputerID=" & intComputer
                    End If
                End If
                strSQL &= ")"
            Else
                ' All clients: every computer, or only the group's when a group is chosen.
                strSQL &= If(GetIDFromCombo(cbxAgentGroup) > 0, "0", "1")
            End If
            ' A chosen group adds its computers with OR, so client 3 plus group 4 targets both
            ' sets together. With no client and no group the condition is 1, which selects every
            ' computer.
            intComputer = GetIDFromCombo(cbxAgentGroup)
            If intComputer > 0 Then
                strSQL &= " or ComputerID in (Select ComputerID from AgentGroups Where GroupID=" & intComputer & ")"
            End If

            ' ExecuteDataTable returns a DataSet here, and only its first table is read. A Nothing
            ' result or zero rows means no agents are inserted.
            dsComputers = objDB.ExecuteDataTable(strSQL)
            If Not dsComputers Is Nothing Then
                If dsComputers.Tables(0).Rows.Count > 0 Then
                    For Each drComputer In dsComputers.Tables(0).Rows
                        ' SortedList.Add throws on a key that is already present. The ContainsKey
                        ' test keeps a repeated ComputerID from aborting the loop, and only the
                        ' first name seen is kept.
                        If ht.ContainsKey(CType(drComputer(0), Integer)) = False Then ht.Add(CType(drComputer(0), Integer), drComputer(1).ToString)
                    Next
                End If
            End If
            dsComputers = Nothing
            ' intComputer is reused as the loop variable, and each key is a ComputerID.
            For Each intComputer In ht.Keys
                lblSummary.Text &= "Installing Agent on " & ht(intComputer).ToString & vbCrLf
                ' The shared prefix is completed with Name and ComputerID. Agent name Disk on
                ' computer 42 gives Name Disk-42 and ComputerID 42, followed by ");".
                strInsertSQL = strRealSQL & CheckString(txtAgentName.Text & "-" & intComputer, ",") & intComputer & ");"
                objDB.Execute(strInsertSQL)
            Next
            ht = Nothing

        End If
        ' The form closes on every path once that path's inserts have run. If Execute throws, this
        ' line is not reached.
        Me.Close()
    End Sub


End Class
