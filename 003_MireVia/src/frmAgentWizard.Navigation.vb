' Runs a tabbed wizard for building an agent. Each Back or Next handler checks the fields on the
' current tab, moves TabControl1 to another tab index, and sometimes calls a loader to fill the
' next tab. The main tab's radio buttons set AgentType, which picks the first branch tab and is
' read again at the Where, Often and Finish steps to require or skip steps. PrevTab and PrevTab2
' record which tab led into the shared Where tab (12) and Compare tab (11), so their Back buttons
' return along the same path. SQLAgent is cleared on the main tab and set again by some branches.
Partial Public Class frmAgentWizard
    Inherits System.Windows.Forms.Form

#Region "Load Contact"

    ''' <summary>
    ''' Refills the contact list only when nothing is selected, so coming back to this tab keeps an
    ''' earlier choice. A client index above 0 narrows the list to rows with clientid 0 plus rows of
    ''' the selected client's ID. Index 0 or no selection lists every contact. Each item is the
    ''' name, a CHAR(0) separator and the ContactID.
    ''' </summary>
    Private Sub LoadContact()

        If cbxContacts.SelectedIndex = -1 Then
            ' BeginUpdate and EndUpdate stop the combo redrawing while it is cleared and refilled.
            cbxContacts.BeginUpdate()
            cbxContacts.Items.Clear()
            If cbxClients.SelectedIndex > 0 Then
                cbxContacts.Items.AddRange(objDB.GetValues("select concat(LastName,' ',FirstName,CHAR(0),ContactID) from Contacts where clientid=0 or clientid=" & GetIDFromCombo(cbxClients) & " order by LastName,FirstName").ToArray)
            Else
                cbxContacts.Items.AddRange(objDB.GetValues("select concat(LastName,' ',FirstName,CHAR(0),ContactID) from Contacts order by LastName,FirstName").ToArray)
            End If
            cbxContacts.EndUpdate()
        End If

    End Sub

#End Region

    Private Sub btnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel1.Click
        Me.Close()
    End Sub

    Private Sub btnMainNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMainNext.Click
        ' Cleared on every pass through the main tab so a value set by an earlier branch does not
        ' carry over; branches that need it set it again.
        SQLAgent = False
        ' For every option the target tab index equals the AgentType value, e.g. rbMML gives tab 3
        ' and type 3. Types 3, 5 and 6 also fill their tab first. With no radio checked nothing
        ' changes.
        If rbMSM.Checked = True Then
            Me.TabControl1.SelectedIndex = 1
            AgentType = 1
        ElseIf rbMMN.Checked = True Then
            Me.TabControl1.SelectedIndex = 2
            AgentType = 2
        ElseIf rbMML.Checked = True Then
            Me.TabControl1.SelectedIndex = 3
            AgentType = 3
            LoadEvent()
        ElseIf rbMMSI.Checked = True Then
            Me.TabControl1.SelectedIndex = 4
            AgentType = 4
        ElseIf rbMMPC.Checked = True Then
            Me.TabControl1.SelectedIndex = 5
            AgentType = 5
            LoadPerf()
        ElseIf rbMMS.Checked = True Then
            Me.TabControl1.SelectedIndex = 6
            AgentType = 6
            LoadSVC()
        ElseIf rbMMF.Checked = True Then
            Me.TabControl1.SelectedIndex = 7
            AgentType = 7
        End If
    End Sub

    Private Sub btnTaskBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTaskBack.Click
        ' Every branch tab reached straight from the main tab goes back to tab 0.
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnTaskNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTaskNext.Click
        If cbxMaintTask.SelectedIndex > -1 Then
            ' Tasks at indexes 0 to 3 need a parameter. If txtParam is empty the click does
            ' nothing and shows no message.
            If cbxMaintTask.SelectedIndex < 4 And txtParam.Text.Length < 1 Then
                Exit Sub
            Else
                ' PrevTab tells the Where tab's Back button to return to this task tab.
                PrevTab = 1
                SQLAgent = True
                Me.TabControl1.SelectedIndex = 12
                LoadWhere()
            End If
        Else
            MsgBox("Select a Task to Perform.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnProtoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProtoBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' All four protocols share host tab 8. ProtoType keeps the choice (1 to 4) for the host tab's
    ''' Next to branch on.
    ''' </summary>
    Private Sub btnProtoNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProtoNext.Click
        If rbPPing.Checked = True Then
            Me.TabControl1.SelectedIndex = 8
            ProtoType = 1
        ElseIf rbPTCP.Checked = True Then
            Me.TabControl1.SelectedIndex = 8
            ProtoType = 2
        ElseIf rbPUDP.Checked = True Then
            Me.TabControl1.SelectedIndex = 8
            ProtoType = 3
        ElseIf rbPSNMP.Checked = True Then
            Me.TabControl1.SelectedIndex = 8
            ProtoType = 4
        End If
    End Sub

    Private Sub btnEventBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEventBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnEventNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEventNext.Click
        ' Source and event ID are needed only when chkEvtLocal is checked, and then each needs at
        ' least two characters. For example, a checked box with source "A" fails. The log file
        ' also needs two or more characters and a type must be selected.
        If (chkEvtLocal.Checked = False Or (txtEvtSource.Text.Length > 1 And txtEventID.Text.Length > 1)) And cbxEvtLogFile.Text.Length > 1 And cbxEvtType.SelectedIndex > -1 Then
            Me.TabControl1.SelectedIndex = 12
            PrevTab = 3
            ' SQLAgent becomes True only for a non-local event check. A local one keeps the False
            ' set on the main tab.
            If chkEvtLocal.Checked = False Then
                SQLAgent = True
            End If
            LoadWhere()
        Else
            MsgBox("Please Fillin the Required Fields.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub btnSysNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSysNext.Click
        If cbxSystemInfo.SelectedIndex > -1 Then
            Me.TabControl1.SelectedIndex = 12
            PrevTab = 4
            SQLAgent = True
            LoadWhere()
        Else
            MsgBox("Select a System Check to Perform.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub btnSysBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSysBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnPerfBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPerfBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnPerfNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPerfNext.Click

        ' Performance counters go to the Compare tab (11) rather than straight to Where. PrevTab2
        ' = 5 lets Compare's Back return here.
        If cbxPerfObject.Text.Length > 0 And cbxPerfCounter.Text.Length > 0 Then
            Me.TabControl1.SelectedIndex = 11
            LoadWhere()
            PrevTab2 = 5
        Else
            MsgBox("Select an Object and Counter.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnSvcBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSvcBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnSvcNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSvcNext.Click
        ' The service and file branches leave SQLAgent as the main tab set it.
        If cbxSrvProcName.Text.Length > 0 Then
            Me.TabControl1.SelectedIndex = 12
            LoadWhere()
            PrevTab = 6
        Else
            MsgBox("Please select a Service or Process.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnFileBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileBack.Click
        Me.TabControl1.SelectedIndex = 0
    End Sub

    Private Sub btnFileNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileNext.Click
        If txtFileDir.Text.Length > 0 Then
            Me.TabControl1.SelectedIndex = 12
            LoadWhere()
            PrevTab = 7
        Else
            MsgBox("Select a File or Directory to Check.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnHostBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHostBack.Click
        ' Returns to the protocol tab, the only tab that leads here.
        Me.TabControl1.SelectedIndex = 2
    End Sub

    Private Sub btnHostNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHostNext.Click
        ' PrevTab is set before branching, but only the Ping path reaches Where directly. TCP and
        ' UDP share port tab 9 after LoadTCP fills it, and SNMP goes to tab 10. Those paths reach
        ' Where through Compare, which sets PrevTab to 11.
        If txtNetHost.Text.Length > 1 Then
            PrevTab = 8
            If ProtoType = 1 Then
                Me.TabControl1.SelectedIndex = 12
                LoadWhere()
            ElseIf ProtoType = 2 Then
                Me.TabControl1.SelectedIndex = 9
                LoadTCP()
            ElseIf ProtoType = 3 Then
                Me.TabControl1.SelectedIndex = 9
                LoadTCP()
            ElseIf ProtoType = 4 Then
                Me.TabControl1.SelectedIndex = 10
            End If
        Else
            MsgBox("Please fill in a Hostname or IP Address to Check.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnTCPNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTCPNext.Click
        ' The port must be non-empty and pass IsNumeric, e.g. "80" passes and "http" fails.
        If cbxPort.Text.Length > 0 And IsNumeric(cbxPort.Text) Then
            PrevTab2 = 9
            Me.TabControl1.SelectedIndex = 11
        Else
            MsgBox("Select a Port to check.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnTCPBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTCPBack.Click
        Me.TabControl1.SelectedIndex = 8
    End Sub

    Private Sub btnSNMPBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSNMPBack.Click
        Me.TabControl1.SelectedIndex = 8
    End Sub

    Private Sub btnSNMPNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSNMPNext.Click
        ' Community and OID each need at least two characters.
        If txtNetCommunity.Text.Length > 1 And txtNetOID.Text.Length > 1 Then
            PrevTab2 = 10
            Me.TabControl1.SelectedIndex = 11
        Else
            MsgBox("Please Fill in the Community and OID fields.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnCompareBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompareBack.Click
        ' Returns to whichever tab opened Compare: 5 for performance, 9 for TCP/UDP, 10 for SNMP.
        Me.TabControl1.SelectedIndex = PrevTab2
    End Sub

    Private Sub btnCompareNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompareNext.Click
        If cbxComparor.SelectedIndex > -1 Then
            Me.TabControl1.SelectedIndex = 12
            ' Every path through Compare leaves SQLAgent False and makes Where's Back return to
            ' Compare.
            PrevTab = 11
            SQLAgent = False
            LoadWhere()
        Else
            MsgBox("Select a how to compare the results.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnWhereBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWhereBack.Click
        Me.TabControl1.SelectedIndex = PrevTab
    End Sub

    Private Sub btnWhereNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWhereNext.Click
        ' Sets a default interval choice each time, replacing any earlier one: index 2 for most
        ' agents, index 4 for network agents. Network agents (type 2) also need a computer at
        ' index above 0.
        If AgentType <> 2 Then
            cbxInterval.SelectedIndex = 2
            Me.TabControl1.SelectedIndex = 13
        Else
            If cbxComputers.SelectedIndex > 0 Then
                cbxInterval.SelectedIndex = 4
                Me.TabControl1.SelectedIndex = 13
            Else
                MsgBox("Network Agents are setup per computer so you must select a computer.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    Private Sub btnOftenBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOftenBack.Click
        Me.TabControl1.SelectedIndex = 12
    End Sub

    Private Sub btnOftenNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOftenNext.Click
        ' The interval must be numeric. Agent type 1 skips the contact and message tabs and goes
        ' straight to the finish tab (16), which LoadFinish fills. Other types go to the contact
        ' tab.
        If IsNumeric(TxtInterval.Text) And TxtInterval.Text.Length > 0 Then
            If AgentType = 1 Then
                Me.TabControl1.SelectedIndex = 16
                LoadFinish()
            Else
                Me.TabControl1.SelectedIndex = 14
                LoadContact()
            End If
        Else
            MsgBox("Select an Interval for this Action.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnContactBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContactBack.Click
        Me.TabControl1.SelectedIndex = 13
    End Sub

    Private Sub btnContactNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContactNext.Click
        ' Needs a contact plus at least one selected alert action before the message tab.
        If cbxContacts.SelectedIndex > -1 And lbxAlertAction.SelectedItems.Count > 0 Then
            Me.TabControl1.SelectedIndex = 15
        Else
            MsgBox("Select a Contact and Alert Action.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub btnMessageBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageBack.Click
        Me.TabControl1.SelectedIndex = 14
    End Sub

    Private Sub btnMessageNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMessageNext.Click
        ' An alert message of one character or less is refused.
        If txtMessage.Text.Length > 1 Then
            Me.TabControl1.SelectedIndex = 16
            LoadFinish()
        Else
            MsgBox("Please Enter an Alert Message.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btnFinishBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinishBack.Click
        ' Mirrors the forward path: type 1 came from the interval tab (13), all others from the
        ' message tab (15).
        If AgentType = 1 Then
            Me.TabControl1.SelectedIndex = 13
        Else
            Me.TabControl1.SelectedIndex = 15
        End If
    End Sub

End Class
