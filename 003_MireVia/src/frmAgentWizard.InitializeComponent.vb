Partial Public Class frmAgentWizard
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAgentWizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabStart = New System.Windows.Forms.TabPage
        Me.btnCancel1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnMainNext = New System.Windows.Forms.Button
        Me.rbMMSI = New System.Windows.Forms.RadioButton
        Me.rbMML = New System.Windows.Forms.RadioButton
        Me.rbMMN = New System.Windows.Forms.RadioButton
        Me.rbMSM = New System.Windows.Forms.RadioButton
        Me.rbMMF = New System.Windows.Forms.RadioButton
        Me.rbMMS = New System.Windows.Forms.RadioButton
        Me.rbMMPC = New System.Windows.Forms.RadioButton
        Me.TabMaint = New System.Windows.Forms.TabPage
        Me.Label43 = New System.Windows.Forms.Label
        Me.btnTaskBack = New System.Windows.Forms.Button
        Me.lblParam = New System.Windows.Forms.Label
        Me.txtParam = New System.Windows.Forms.TextBox
        Me.btnTaskNext = New System.Windows.Forms.Button
        Me.cbxMaintTask = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabNet = New System.Windows.Forms.TabPage
        Me.btnProtoBack = New System.Windows.Forms.Button
        Me.btnProtoNext = New System.Windows.Forms.Button
        Me.rbPSNMP = New System.Windows.Forms.RadioButton
        Me.rbPUDP = New System.Windows.Forms.RadioButton
        Me.rbPTCP = New System.Windows.Forms.RadioButton
        Me.rbPPing = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabEvent = New System.Windows.Forms.TabPage
        Me.btnEventBack = New System.Windows.Forms.Button
        Me.cbxEvtLogFile = New System.Windows.Forms.ComboBox
        Me.cbxEvtType = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.btnEventNext = New System.Windows.Forms.Button
        Me.lblEvtMsgI = New System.Windows.Forms.Label
        Me.txtEventMsg = New System.Windows.Forms.TextBox
        Me.txtEventID = New System.Windows.Forms.TextBox
        Me.txtEvtSource = New System.Windows.Forms.TextBox
        Me.lblEvtMsg = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkEvtLocal = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabSystemInfo = New System.Windows.Forms.TabPage
        Me.cbxSystemInfo = New System.Windows.Forms.ComboBox
        Me.btnSysBack = New System.Windows.Forms.Button
        Me.btnSysNext = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabPerf = New System.Windows.Forms.TabPage
        Me.btnPerfBack = New System.Windows.Forms.Button
        Me.btnPerfNext = New System.Windows.Forms.Button
        Me.cbxPerfInstance = New System.Windows.Forms.ComboBox
        Me.cbxPerfCounter = New System.Windows.Forms.ComboBox
        Me.cbxPerfObject = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabServices = New System.Windows.Forms.TabPage
        Me.btnSvcBack = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.btnSvcNext = New System.Windows.Forms.Button
        Me.ChkSrvProcType = New System.Windows.Forms.CheckBox
        Me.cbxSrvProcName = New System.Windows.Forms.ComboBox
        Me.lblSrvProcName = New System.Windows.Forms.Label
        Me.cbxSvcProcess = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TabFiles = New System.Windows.Forms.TabPage
        Me.Label12 = New System.Windows.Forms.Label
        Me.gbxFDSize = New System.Windows.Forms.GroupBox
        Me.txtFileDirSizeG = New System.Windows.Forms.TextBox
        Me.lblFileDirSizeG = New System.Windows.Forms.Label
        Me.txtFileDirSizeL = New System.Windows.Forms.TextBox
        Me.lblFileDirSizeL = New System.Windows.Forms.Label
        Me.ChkFileSize = New System.Windows.Forms.CheckBox
        Me.btnFileBack = New System.Windows.Forms.Button
        Me.chkFileDirExists = New System.Windows.Forms.CheckBox
        Me.chkFileDirectory = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtFileDir = New System.Windows.Forms.TextBox
        Me.mnuEnvironment = New System.Windows.Forms.ContextMenu
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.btnFileNext = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabHost = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnHostBack = New System.Windows.Forms.Button
        Me.btnHostNext = New System.Windows.Forms.Button
        Me.txtNetHost = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabTCPUDP = New System.Windows.Forms.TabPage
        Me.txtDataOut = New System.Windows.Forms.TextBox
        Me.mnuReplacements = New System.Windows.Forms.ContextMenu
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.btnTCPBack = New System.Windows.Forms.Button
        Me.btnTCPNext = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.cbxPort = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblTCPTitle = New System.Windows.Forms.Label
        Me.TabSNMP = New System.Windows.Forms.TabPage
        Me.txtNetOID = New System.Windows.Forms.TextBox
        Me.txtNetCommunity = New System.Windows.Forms.TextBox
        Me.btnSNMPBack = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnSNMPNext = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TabCompare = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnCompareBack = New System.Windows.Forms.Button
        Me.btnCompareNext = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtDataIn = New System.Windows.Forms.TextBox
        Me.cbxComparor = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabWhere = New System.Windows.Forms.TabPage
        Me.btnGroupEd = New System.Windows.Forms.Button
        Me.btnWhereBack = New System.Windows.Forms.Button
        Me.btnWhereNext = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxAgentGroup = New System.Windows.Forms.ComboBox
        Me.lblGroups = New System.Windows.Forms.Label
        Me.cbxComputers = New System.Windows.Forms.ComboBox
        Me.lblComputer = New System.Windows.Forms.Label
        Me.cbxLocations = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxClients = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabOften = New System.Windows.Forms.TabPage
        Me.TxtInterval = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnOftenBack = New System.Windows.Forms.Button
        Me.btnOftenNext = New System.Windows.Forms.Button
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.gbxDaysOfWeek = New System.Windows.Forms.GroupBox
        Me.chkDay7 = New System.Windows.Forms.CheckBox
        Me.chkDay6 = New System.Windows.Forms.CheckBox
        Me.chkDay5 = New System.Windows.Forms.CheckBox
        Me.chkDay4 = New System.Windows.Forms.CheckBox
        Me.chkDay3 = New System.Windows.Forms.CheckBox
        Me.chkDay2 = New System.Windows.Forms.CheckBox
        Me.chkDay1 = New System.Windows.Forms.CheckBox
        Me.cbxInterval = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TabContact = New System.Windows.Forms.TabPage
        Me.Label16 = New System.Windows.Forms.Label
        Me.cbxAlertStyle = New System.Windows.Forms.ComboBox
        Me.lblAlertStyle = New System.Windows.Forms.Label
        Me.btnContactBack = New System.Windows.Forms.Button
        Me.btnContactNext = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.lbxAlertAction = New System.Windows.Forms.ListBox
        Me.lblAlertAction = New System.Windows.Forms.Label
        Me.cbxContacts = New System.Windows.Forms.ComboBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.TabMessage = New System.Windows.Forms.TabPage
        Me.btnMessageBack = New System.Windows.Forms.Button
        Me.btnMessageNext = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.mnuMessage = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.Label41 = New System.Windows.Forms.Label
        Me.TabFinish = New System.Windows.Forms.TabPage
        Me.txtAgentName = New System.Windows.Forms.TextBox
        Me.lblSummary = New System.Windows.Forms.TextBox
        Me.btnFinishBack = New System.Windows.Forms.Button
        Me.lblFinishMessage = New System.Windows.Forms.Label
        Me.btnFinish = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabStart.SuspendLayout()
        Me.TabMaint.SuspendLayout()
        Me.TabNet.SuspendLayout()
        Me.TabEvent.SuspendLayout()
        Me.TabSystemInfo.SuspendLayout()
        Me.TabPerf.SuspendLayout()
        Me.TabServices.SuspendLayout()
        Me.TabFiles.SuspendLayout()
        Me.gbxFDSize.SuspendLayout()
        Me.TabHost.SuspendLayout()
        Me.TabTCPUDP.SuspendLayout()
        Me.TabSNMP.SuspendLayout()
        Me.TabCompare.SuspendLayout()
        Me.TabWhere.SuspendLayout()
        Me.TabOften.SuspendLayout()
        Me.gbxDaysOfWeek.SuspendLayout()
        Me.TabContact.SuspendLayout()
        Me.TabMessage.SuspendLayout()
        Me.TabFinish.SuspendLayout()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabStart)
        Me.TabControl1.Controls.Add(Me.TabMaint)
        Me.TabControl1.Controls.Add(Me.TabNet)
        Me.TabControl1.Controls.Add(Me.TabEvent)
        Me.TabControl1.Controls.Add(Me.TabSystemInfo)
        Me.TabControl1.Controls.Add(Me.TabPerf)
        Me.TabControl1.Controls.Add(Me.TabServices)
        Me.TabControl1.Controls.Add(Me.TabFiles)
        Me.TabControl1.Controls.Add(Me.TabHost)
        Me.TabControl1.Controls.Add(Me.TabTCPUDP)
        Me.TabControl1.Controls.Add(Me.TabSNMP)
        Me.TabControl1.Controls.Add(Me.TabCompare)
        Me.TabControl1.Controls.Add(Me.TabWhere)
        Me.TabControl1.Controls.Add(Me.TabOften)
        Me.TabControl1.Controls.Add(Me.TabContact)
        Me.TabControl1.Controls.Add(Me.TabMessage)
        Me.TabControl1.Controls.Add(Me.TabFinish)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, -21)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(492, 354)
        Me.TabControl1.TabIndex = 0
        'TabStart
        Me.TabStart.Controls.Add(Me.btnCancel1)
        Me.TabStart.Controls.Add(Me.Label1)
        Me.TabStart.Controls.Add(Me.btnMainNext)
        Me.TabStart.Controls.Add(Me.rbMMSI)
        Me.TabStart.Controls.Add(Me.rbMML)
        Me.TabStart.Controls.Add(Me.rbMMN)
        Me.TabStart.Controls.Add(Me.rbMSM)
        Me.TabStart.Controls.Add(Me.rbMMF)
        Me.TabStart.Controls.Add(Me.rbMMS)
        Me.TabStart.Controls.Add(Me.rbMMPC)
        Me.TabStart.Location = New System.Drawing.Point(4, 22)
        Me.TabStart.Name = "TabStart"
        Me.TabStart.Size = New System.Drawing.Size(484, 328)
        Me.TabStart.TabIndex = 0
        Me.TabStart.Text = "Start"
        'btnCancel1
        Me.btnCancel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel1.Location = New System.Drawing.Point(303, 273)
        Me.btnCancel1.Name = "btnCancel1"
        Me.btnCancel1.Size = New System.Drawing.Size(77, 23)
        Me.btnCancel1.TabIndex = 9
        Me.btnCancel1.Text = "Cancel"
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "What would you like to do..."
        'btnMainNext
        Me.btnMainNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMainNext.Location = New System.Drawing.Point(387, 273)
        Me.btnMainNext.Name = "btnMainNext"
        Me.btnMainNext.Size = New System.Drawing.Size(77, 23)
        Me.btnMainNext.TabIndex = 0
        Me.btnMainNext.Text = "Next"
        'rbMMSI
        Me.rbMMSI.Location = New System.Drawing.Point(149, 134)
        Me.rbMMSI.Name = "rbMMSI"
        Me.rbMMSI.Size = New System.Drawing.Size(297, 24)
        Me.rbMMSI.TabIndex = 6
        Me.rbMMSI.Text = "Monitor System Information"
        'rbMML
        Me.rbMML.Location = New System.Drawing.Point(149, 110)
        Me.rbMML.Name = "rbMML"
        Me.rbMML.Size = New System.Drawing.Size(297, 24)
        Me.rbMML.TabIndex = 5
        Me.rbMML.Text = "Monitor Event Logs"
        'rbMMN
        Me.rbMMN.Location = New System.Drawing.Point(149, 86)
        Me.rbMMN.Name = "rbMMN"
        Me.rbMMN.Size = New System.Drawing.Size(297, 24)
        Me.rbMMN.TabIndex = 3
        Me.rbMMN.Text = "Monitor the Network"
        'rbMSM
        Me.rbMSM.Checked = True
        Me.rbMSM.Location = New System.Drawing.Point(149, 62)
        Me.rbMSM.Name = "rbMSM"
        Me.rbMSM.Size = New System.Drawing.Size(297, 24)
        Me.rbMSM.TabIndex = 2
        Me.rbMSM.TabStop = True
        Me.rbMSM.Text = "Scheduled Maintenance"
        'rbMMF
        Me.rbMMF.Location = New System.Drawing.Point(149, 206)
        Me.rbMMF.Name = "rbMMF"
        Me.rbMMF.Size = New System.Drawing.Size(297, 24)
        Me.rbMMF.TabIndex = 4
        Me.rbMMF.Text = "Monitor Files or Directories"
        'rbMMS
        Me.rbMMS.Location = New System.Drawing.Point(149, 182)
        Me.rbMMS.Name = "rbMMS"
        Me.rbMMS.Size = New System.Drawing.Size(297, 24)
        Me.rbMMS.TabIndex = 8
        Me.rbMMS.Text = "Monitor Services and Processes"
        'rbMMPC
        Me.rbMMPC.Location = New System.Drawing.Point(149, 158)
        Me.rbMMPC.Name = "rbMMPC"
        Me.rbMMPC.Size = New System.Drawing.Size(297, 24)
        Me.rbMMPC.TabIndex = 7
        Me.rbMMPC.Text = "Monitor Performance Counters"
        'TabMaint
        Me.TabMaint.Controls.Add(Me.Label43)
        Me.TabMaint.Controls.Add(Me.btnTaskBack)
        Me.TabMaint.Controls.Add(Me.lblParam)
        Me.TabMaint.Controls.Add(Me.txtParam)
        Me.TabMaint.Controls.Add(Me.btnTaskNext)
        Me.TabMaint.Controls.Add(Me.cbxMaintTask)
        Me.TabMaint.Controls.Add(Me.Label2)
        Me.TabMaint.Location = New System.Drawing.Point(4, 22)
        Me.TabMaint.Name = "TabMaint"
        Me.TabMaint.Size = New System.Drawing.Size(484, 328)
        Me.TabMaint.TabIndex = 1
        Me.TabMaint.Text = "Task"
        'Label43
        Me.Label43.Location = New System.Drawing.Point(128, 64)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 14)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "Task"
        'btnTaskBack
        Me.btnTaskBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTaskBack.Location = New System.Drawing.Point(303, 273)
        Me.btnTaskBack.Name = "btnTaskBack"
        Me.btnTaskBack.Size = New System.Drawing.Size(77, 23)
        Me.btnTaskBack.TabIndex = 10
        Me.btnTaskBack.Text = "Back"
        'lblParam
        Me.lblParam.Location = New System.Drawing.Point(128, 120)
        Me.lblParam.Name = "lblParam"
        Me.lblParam.Size = New System.Drawing.Size(136, 15)
        Me.lblParam.TabIndex = 6
        Me.lblParam.Text = "Drive Letter"
        Me.lblParam.Visible = False
        'txtParam
        Me.txtParam.Location = New System.Drawing.Point(128, 136)
        Me.txtParam.Name = "txtParam"
        Me.txtParam.Size = New System.Drawing.Size(229, 20)
        Me.txtParam.TabIndex = 5
        Me.txtParam.Text = ""
        Me.txtParam.Visible = False
        'btnTaskNext
        Me.btnTaskNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTaskNext.Location = New System.Drawing.Point(387, 273)
        Me.btnTaskNext.Name = "btnTaskNext"
        Me.btnTaskNext.Size = New System.Drawing.Size(77, 23)
        Me.btnTaskNext.TabIndex = 4
        Me.btnTaskNext.Text = "Next"
        'cbxMaintTask
        Me.cbxMaintTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMaintTask.Items.AddRange(New Object() {"Defragment Drive", "Scan Drive", "Run Command", "Restart Service", "Clean Temp Files", "Reboot Server", "Logoff User", "Update Event Logs", "Update Processes", "Update Services", "Run Software Inventory", "Run Hardware Inventory", "Run Windows Update"})
        Me.cbxMaintTask.Location = New System.Drawing.Point(128, 80)
        Me.cbxMaintTask.Name = "cbxMaintTask"
        Me.cbxMaintTask.Size = New System.Drawing.Size(231, 21)
        Me.cbxMaintTask.TabIndex = 3
        'Label2
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(245, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select the task to preform..."
        'TabNet
        Me.TabNet.Controls.Add(Me.btnProtoBack)
        Me.TabNet.Controls.Add(Me.btnProtoNext)
        Me.TabNet.Controls.Add(Me.rbPSNMP)
        Me.TabNet.Controls.Add(Me.rbPUDP)
        Me.TabNet.Controls.Add(Me.rbPTCP)
        Me.TabNet.Controls.Add(Me.rbPPing)
        Me.TabNet.Controls.Add(Me.Label3)
        Me.TabNet.Location = New System.Drawing.Point(4, 22)
        Me.TabNet.Name = "TabNet"
        Me.TabNet.Size = New System.Drawing.Size(484, 328)
        Me.TabNet.TabIndex = 5
        Me.TabNet.Text = "Net"
        'btnProtoBack
        Me.btnProtoBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnProtoBack.Location = New System.Drawing.Point(303, 273)
        Me.btnProtoBack.Name = "btnProtoBack"
        Me.btnProtoBack.Size = New System.Drawing.Size(77, 23)
        Me.btnProtoBack.TabIndex = 11
        Me.btnProtoBack.Text = "Back"
        'btnProtoNext
        Me.btnProtoNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnProtoNext.Location = New System.Drawing.Point(387, 273)
        Me.btnProtoNext.Name = "btnProtoNext"
        Me.btnProtoNext.Size = New System.Drawing.Size(77, 23)
        Me.btnProtoNext.TabIndex = 8
        Me.btnProtoNext.Text = "Next"
        'rbPSNMP
        Me.rbPSNMP.Location = New System.Drawing.Point(112, 142)
        Me.rbPSNMP.Name = "rbPSNMP"
        Me.rbPSNMP.Size = New System.Drawing.Size(276, 24)
        Me.rbPSNMP.TabIndex = 7
        Me.rbPSNMP.Text = "SNMP  -  Simple Network Management Protocol"
        'rbPUDP
        Me.rbPUDP.Location = New System.Drawing.Point(112, 118)
        Me.rbPUDP.Name = "rbPUDP"
        Me.rbPUDP.Size = New System.Drawing.Size(276, 24)
        Me.rbPUDP.TabIndex = 6
        Me.rbPUDP.Text = "UDP  -  Radius, DNS and others."
        'rbPTCP
        Me.rbPTCP.Location = New System.Drawing.Point(112, 94)
        Me.rbPTCP.Name = "rbPTCP"
        Me.rbPTCP.Size = New System.Drawing.Size(276, 24)
        Me.rbPTCP.TabIndex = 5
        Me.rbPTCP.Text = "TCP  -  POP,SMTP,HTTP and others."
        'rbPPing
        Me.rbPPing.Checked = True
        Me.rbPPing.Location = New System.Drawing.Point(112, 70)
        Me.rbPPing.Name = "rbPPing"
        Me.rbPPing.Size = New System.Drawing.Size(276, 24)
        Me.rbPPing.TabIndex = 4
        Me.rbPPing.TabStop = True
        Me.rbPPing.Text = "Ping"
        'Label3
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 22)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Select the protocol..."
        'TabEvent
        Me.TabEvent.Controls.Add(Me.btnEventBack)
        Me.TabEvent.Controls.Add(Me.cbxEvtLogFile)
        Me.TabEvent.Controls.Add(Me.cbxEvtType)
        Me.TabEvent.Controls.Add(Me.Label25)
        Me.TabEvent.Controls.Add(Me.Label26)
        Me.TabEvent.Controls.Add(Me.btnEventNext)
        Me.TabEvent.Controls.Add(Me.lblEvtMsgI)
        Me.TabEvent.Controls.Add(Me.txtEventMsg)
        Me.TabEvent.Controls.Add(Me.txtEventID)
        Me.TabEvent.Controls.Add(Me.txtEvtSource)
        Me.TabEvent.Controls.Add(Me.lblEvtMsg)
        Me.TabEvent.Controls.Add(Me.Label11)
        Me.TabEvent.Controls.Add(Me.Label10)
        Me.TabEvent.Controls.Add(Me.Label9)
        Me.TabEvent.Controls.Add(Me.chkEvtLocal)
        Me.TabEvent.Controls.Add(Me.Label8)
        Me.TabEvent.Location = New System.Drawing.Point(4, 22)
        Me.TabEvent.Name = "TabEvent"
        Me.TabEvent.Size = New System.Drawing.Size(484, 328)
        Me.TabEvent.TabIndex = 2
        Me.TabEvent.Text = "Event"
        'btnEventBack
        Me.btnEventBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEventBack.Location = New System.Drawing.Point(303, 273)
        Me.btnEventBack.Name = "btnEventBack"
        Me.btnEventBack.Size = New System.Drawing.Size(77, 23)
        Me.btnEventBack.TabIndex = 44
        Me.btnEventBack.Text = "Back"
        'cbxEvtLogFile
        Me.cbxEvtLogFile.Location = New System.Drawing.Point(152, 72)
        Me.cbxEvtLogFile.Name = "cbxEvtLogFile"
        Me.cbxEvtLogFile.Size = New System.Drawing.Size(167, 21)
        Me.cbxEvtLogFile.TabIndex = 43
        'cbxEvtType
        Me.cbxEvtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEvtType.Items.AddRange(New Object() {"Error", "Warning", "Information", "Security Audit Success", "Security Audit Failure"})
        Me.cbxEvtType.Location = New System.Drawing.Point(152, 96)
        Me.cbxEvtType.Name = "cbxEvtType"
        Me.cbxEvtType.Size = New System.Drawing.Size(166, 21)
        Me.cbxEvtType.TabIndex = 42
        'Label25
        Me.Label25.Location = New System.Drawing.Point(64, 96)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "EventType"
        'Label26
        Me.Label26.Location = New System.Drawing.Point(64, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 23)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "LogFile"
        'btnEventNext
        Me.btnEventNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEventNext.Location = New System.Drawing.Point(387, 273)
        Me.btnEventNext.Name = "btnEventNext"
        Me.btnEventNext.Size = New System.Drawing.Size(77, 23)
        Me.btnEventNext.TabIndex = 37
        Me.btnEventNext.Text = "Next"
        'lblEvtMsgI
        Me.lblEvtMsgI.Location = New System.Drawing.Point(152, 191)
        Me.lblEvtMsgI.Name = "lblEvtMsgI"
        Me.lblEvtMsgI.Size = New System.Drawing.Size(286, 17)
        Me.lblEvtMsgI.TabIndex = 36
        Me.lblEvtMsgI.Text = "The check will match if the message contains this text."
        'txtEventMsg
        Me.txtEventMsg.Location = New System.Drawing.Point(152, 168)
        Me.txtEventMsg.Name = "txtEventMsg"
        Me.txtEventMsg.Size = New System.Drawing.Size(260, 20)
        Me.txtEventMsg.TabIndex = 35
        Me.txtEventMsg.Text = ""
        'txtEventID
        Me.txtEventID.Location = New System.Drawing.Point(152, 144)
        Me.txtEventID.Name = "txtEventID"
        Me.txtEventID.TabIndex = 34
        Me.txtEventID.Text = ""
        'txtEvtSource
        Me.txtEvtSource.Location = New System.Drawing.Point(152, 120)
        Me.txtEvtSource.Name = "txtEvtSource"
        Me.txtEvtSource.Size = New System.Drawing.Size(168, 20)
        Me.txtEvtSource.TabIndex = 33
        Me.txtEvtSource.Text = ""
        'lblEvtMsg
        Me.lblEvtMsg.Location = New System.Drawing.Point(64, 168)
        Me.lblEvtMsg.Name = "lblEvtMsg"
        Me.lblEvtMsg.TabIndex = 32
        Me.lblEvtMsg.Text = "Event Message"
        'Label11
        Me.Label11.Location = New System.Drawing.Point(64, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Event Source"
        'Label10
        Me.Label10.Location = New System.Drawing.Point(64, 144)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 23)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Event ID"
        'Label9
        Me.Label9.Location = New System.Drawing.Point(60, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(203, 30)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "This will add load to the monitored server but increase response time."
        'chkEvtLocal
        Me.chkEvtLocal.Location = New System.Drawing.Point(63, 240)
        Me.chkEvtLocal.Name = "chkEvtLocal"
        Me.chkEvtLocal.TabIndex = 28
        Me.chkEvtLocal.Text = "Monitor Locally"
        'Label8
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(245, 22)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Choose the log event..."
        'TabSystemInfo
        Me.TabSystemInfo.Controls.Add(Me.cbxSystemInfo)
        Me.TabSystemInfo.Controls.Add(Me.btnSysBack)
        Me.TabSystemInfo.Controls.Add(Me.btnSysNext)
        Me.TabSystemInfo.Controls.Add(Me.Label15)
        Me.TabSystemInfo.Controls.Add(Me.Label14)
        Me.TabSystemInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabSystemInfo.Name = "TabSystemInfo"
        Me.TabSystemInfo.Size = New System.Drawing.Size(484, 328)
        Me.TabSystemInfo.TabIndex = 3
        Me.TabSystemInfo.Text = "System"
        'cbxSystemInfo
        Me.cbxSystemInfo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSystemInfo.Items.AddRange(New Object() {"Drive Free Space", "Drive Fragmentation", "Drive MFT Fragmentation", "Drive Errors in EventLogs", "Drive Smart Failure", "Over %90 Avg CPU Use", "Less Than 10% Memory Free", "Antivirus Software Missing ", "Antivirus Software Out of Date", "Windows Update", "Auto Services Not Running", "NTFRS Errors in EventLogs", "NTBackup Failed", "Veritas Backup Failed", "SQL Server Agent Failures", "Time Syncronization Errors", "NTDS Replication Errors", "Volume Shadow Copy Service Errors", "Hardware Raid Failures", "Microsoft Software Raid Failues", "Chassis Intrusion Alerts", "Unexpected Shutdown", "Exchange Activesync Errors", "Application Crash"})
        Me.cbxSystemInfo.Location = New System.Drawing.Point(159, 89)
        Me.cbxSystemInfo.Name = "cbxSystemInfo"
        Me.cbxSystemInfo.Size = New System.Drawing.Size(237, 21)
        Me.cbxSystemInfo.TabIndex = 4
        'btnSysBack
        Me.btnSysBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSysBack.Location = New System.Drawing.Point(303, 273)
        Me.btnSysBack.Name = "btnSysBack"
        Me.btnSysBack.Size = New System.Drawing.Size(77, 23)
        Me.btnSysBack.TabIndex = 11
        Me.btnSysBack.Text = "Back"
        'btnSysNext
        Me.btnSysNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSysNext.Location = New System.Drawing.Point(387, 273)
        Me.btnSysNext.Name = "btnSysNext"
        Me.btnSysNext.Size = New System.Drawing.Size(77, 23)
        Me.btnSysNext.TabIndex = 9
        Me.btnSysNext.Text = "Next"
        'Label15
        Me.Label15.Location = New System.Drawing.Point(67, 94)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "System Checks"
        'Label14
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(245, 22)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Choose the Information to Monitor..."
        'TabPerf
        Me.TabPerf.Controls.Add(Me.btnPerfBack)
        Me.TabPerf.Controls.Add(Me.btnPerfNext)
        Me.TabPerf.Controls.Add(Me.cbxPerfInstance)
        Me.TabPerf.Controls.Add(Me.cbxPerfCounter)
        Me.TabPerf.Controls.Add(Me.cbxPerfObject)
        Me.TabPerf.Controls.Add(Me.Label20)
        Me.TabPerf.Controls.Add(Me.Label19)
        Me.TabPerf.Controls.Add(Me.Label18)
        Me.TabPerf.Controls.Add(Me.Label17)
        Me.TabPerf.Location = New System.Drawing.Point(4, 22)
        Me.TabPerf.Name = "TabPerf"
        Me.TabPerf.Size = New System.Drawing.Size(484, 328)
        Me.TabPerf.TabIndex = 4
        Me.TabPerf.Text = "Perf"
        'btnPerfBack
        Me.btnPerfBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPerfBack.Location = New System.Drawing.Point(303, 273)
        Me.btnPerfBack.Name = "btnPerfBack"
        Me.btnPerfBack.Size = New System.Drawing.Size(77, 23)
        Me.btnPerfBack.TabIndex = 12
        Me.btnPerfBack.Text = "Back"
        'btnPerfNext
        Me.btnPerfNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPerfNext.Location = New System.Drawing.Point(387, 273)
        Me.btnPerfNext.Name = "btnPerfNext"
        Me.btnPerfNext.Size = New System.Drawing.Size(77, 23)
        Me.btnPerfNext.TabIndex = 11
        Me.btnPerfNext.Text = "Next"
        'cbxPerfInstance
        Me.cbxPerfInstance.Location = New System.Drawing.Point(195, 154)
        Me.cbxPerfInstance.Name = "cbxPerfInstance"
        Me.cbxPerfInstance.Size = New System.Drawing.Size(190, 21)
        Me.cbxPerfInstance.TabIndex = 10
        'cbxPerfCounter
        Me.cbxPerfCounter.Location = New System.Drawing.Point(195, 122)
        Me.cbxPerfCounter.Name = "cbxPerfCounter"
        Me.cbxPerfCounter.Size = New System.Drawing.Size(188, 21)
        Me.cbxPerfCounter.TabIndex = 9
        'cbxPerfObject
        Me.cbxPerfObject.Location = New System.Drawing.Point(195, 90)
        Me.cbxPerfObject.Name = "cbxPerfObject"
        Me.cbxPerfObject.Size = New System.Drawing.Size(188, 21)
        Me.cbxPerfObject.TabIndex = 8
        'Label20
        Me.Label20.Location = New System.Drawing.Point(83, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 23)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Instance"
        'Label19
        Me.Label19.Location = New System.Drawing.Point(83, 122)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 23)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Performance Counter"
        'Label18
        Me.Label18.Location = New System.Drawing.Point(83, 90)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(132, 23)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Performance Object"
        'Label17
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(20, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(306, 22)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Choose the Performance Counter  to Monitor..."
        'TabServices
        Me.TabServices.Controls.Add(Me.btnSvcBack)
        Me.TabServices.Controls.Add(Me.Label22)
        Me.TabServices.Controls.Add(Me.btnSvcNext)
        Me.TabServices.Controls.Add(Me.ChkSrvProcType)
        Me.TabServices.Controls.Add(Me.cbxSrvProcName)
        Me.TabServices.Controls.Add(Me.lblSrvProcName)
        Me.TabServices.Controls.Add(Me.cbxSvcProcess)
        Me.TabServices.Controls.Add(Me.Label21)
        Me.TabServices.Location = New System.Drawing.Point(4, 22)
        Me.TabServices.Name = "TabServices"
        Me.TabServices.Size = New System.Drawing.Size(484, 328)
        Me.TabServices.TabIndex = 6
        Me.TabServices.Text = "SVC"
        'btnSvcBack
        Me.btnSvcBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSvcBack.Location = New System.Drawing.Point(303, 273)
        Me.btnSvcBack.Name = "btnSvcBack"
        Me.btnSvcBack.Size = New System.Drawing.Size(77, 23)
        Me.btnSvcBack.TabIndex = 12
        Me.btnSvcBack.Text = "Back"
        'Label22
        Me.Label22.Location = New System.Drawing.Point(104, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Type"
        'btnSvcNext
        Me.btnSvcNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSvcNext.Location = New System.Drawing.Point(387, 273)
        Me.btnSvcNext.Name = "btnSvcNext"
        Me.btnSvcNext.Size = New System.Drawing.Size(77, 23)
        Me.btnSvcNext.TabIndex = 10
        Me.btnSvcNext.Text = "Next"
        'ChkSrvProcType
        Me.ChkSrvProcType.Checked = True
        Me.ChkSrvProcType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSrvProcType.Location = New System.Drawing.Point(221, 128)
        Me.ChkSrvProcType.Name = "ChkSrvProcType"
        Me.ChkSrvProcType.Size = New System.Drawing.Size(156, 24)
        Me.ChkSrvProcType.TabIndex = 9
        Me.ChkSrvProcType.Text = "Alert When Not Running"
        'cbxSrvProcName
        Me.cbxSrvProcName.Location = New System.Drawing.Point(208, 104)
        Me.cbxSrvProcName.Name = "cbxSrvProcName"
        Me.cbxSrvProcName.Size = New System.Drawing.Size(162, 21)
        Me.cbxSrvProcName.TabIndex = 8
        'lblSrvProcName
        Me.lblSrvProcName.Location = New System.Drawing.Point(104, 104)
        Me.lblSrvProcName.Name = "lblSrvProcName"
        Me.lblSrvProcName.Size = New System.Drawing.Size(98, 23)
        Me.lblSrvProcName.TabIndex = 7
        Me.lblSrvProcName.Text = "Name"
        'cbxSvcProcess
        Me.cbxSvcProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSvcProcess.Items.AddRange(New Object() {"Services", "Processes"})
        Me.cbxSvcProcess.Location = New System.Drawing.Point(208, 72)
        Me.cbxSvcProcess.Name = "cbxSvcProcess"
        Me.cbxSvcProcess.Size = New System.Drawing.Size(163, 21)
        Me.cbxSvcProcess.TabIndex = 6
        'Label21
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(20, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(272, 22)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Choose Service or Process to Monitor..."
        'TabFiles
        Me.TabFiles.Controls.Add(Me.Label12)
        Me.TabFiles.Controls.Add(Me.gbxFDSize)
        Me.TabFiles.Controls.Add(Me.ChkFileSize)
        Me.TabFiles.Controls.Add(Me.btnFileBack)
        Me.TabFiles.Controls.Add(Me.chkFileDirExists)
        Me.TabFiles.Controls.Add(Me.chkFileDirectory)
        Me.TabFiles.Controls.Add(Me.Label24)
        Me.TabFiles.Controls.Add(Me.txtFileDir)
        Me.TabFiles.Controls.Add(Me.btnFileNext)
        Me.TabFiles.Controls.Add(Me.Label23)
        Me.TabFiles.Location = New System.Drawing.Point(4, 22)
        Me.TabFiles.Name = "TabFiles"
        Me.TabFiles.Size = New System.Drawing.Size(484, 328)
        Me.TabFiles.TabIndex = 7
        Me.TabFiles.Text = "Files"
        'Label12
        Me.Label12.Location = New System.Drawing.Point(99, 239)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(312, 25)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "The system will generate an alert if this is True."
        'gbxFDSize
        Me.gbxFDSize.Controls.Add(Me.txtFileDirSizeG)
        Me.gbxFDSize.Controls.Add(Me.lblFileDirSizeG)
        Me.gbxFDSize.Controls.Add(Me.txtFileDirSizeL)
        Me.gbxFDSize.Controls.Add(Me.lblFileDirSizeL)
        Me.gbxFDSize.Location = New System.Drawing.Point(197, 138)
        Me.gbxFDSize.Name = "gbxFDSize"
        Me.gbxFDSize.Size = New System.Drawing.Size(254, 83)
        Me.gbxFDSize.TabIndex = 22
        Me.gbxFDSize.TabStop = False
        Me.gbxFDSize.Visible = False
        'txtFileDirSizeG
        Me.txtFileDirSizeG.Location = New System.Drawing.Point(152, 25)
        Me.txtFileDirSizeG.Name = "txtFileDirSizeG"
        Me.txtFileDirSizeG.Size = New System.Drawing.Size(74, 20)
        Me.txtFileDirSizeG.TabIndex = 17
        Me.txtFileDirSizeG.Text = "0"
        Me.txtFileDirSizeG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblFileDirSizeG
        Me.lblFileDirSizeG.Location = New System.Drawing.Point(8, 22)
        Me.lblFileDirSizeG.Name = "lblFileDirSizeG"
        Me.lblFileDirSizeG.Size = New System.Drawing.Size(139, 23)
        Me.lblFileDirSizeG.TabIndex = 15
        Me.lblFileDirSizeG.Text = "File Size Greater than"
        'txtFileDirSizeL
        Me.txtFileDirSizeL.Location = New System.Drawing.Point(152, 53)
        Me.txtFileDirSizeL.Name = "txtFileDirSizeL"
        Me.txtFileDirSizeL.Size = New System.Drawing.Size(74, 20)
        Me.txtFileDirSizeL.TabIndex = 21
        Me.txtFileDirSizeL.Text = "0"
        Me.txtFileDirSizeL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblFileDirSizeL
        Me.lblFileDirSizeL.Location = New System.Drawing.Point(8, 50)
        Me.lblFileDirSizeL.Name = "lblFileDirSizeL"
        Me.lblFileDirSizeL.Size = New System.Drawing.Size(138, 23)
        Me.lblFileDirSizeL.TabIndex = 20
        Me.lblFileDirSizeL.Text = "File Size Less than"
        'ChkFileSize
        Me.ChkFileSize.Location = New System.Drawing.Point(32, 190)
        Me.ChkFileSize.Name = "ChkFileSize"
        Me.ChkFileSize.Size = New System.Drawing.Size(157, 24)
        Me.ChkFileSize.TabIndex = 19
        Me.ChkFileSize.Text = "Check File Size"
        'btnFileBack
        Me.btnFileBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFileBack.Location = New System.Drawing.Point(303, 273)
        Me.btnFileBack.Name = "btnFileBack"
        Me.btnFileBack.Size = New System.Drawing.Size(77, 23)
        Me.btnFileBack.TabIndex = 18
        Me.btnFileBack.Text = "Back"
        'chkFileDirExists
        Me.chkFileDirExists.Location = New System.Drawing.Point(32, 166)
        Me.chkFileDirExists.Name = "chkFileDirExists"
        Me.chkFileDirExists.Size = New System.Drawing.Size(157, 24)
        Me.chkFileDirExists.TabIndex = 16
        Me.chkFileDirExists.Text = "Check if File Exists"
        'chkFileDirectory
        Me.chkFileDirectory.Location = New System.Drawing.Point(32, 142)
        Me.chkFileDirectory.Name = "chkFileDirectory"
        Me.chkFileDirectory.Size = New System.Drawing.Size(160, 24)
        Me.chkFileDirectory.TabIndex = 14
        Me.chkFileDirectory.Text = "Is Directory"
        'Label24
        Me.Label24.Location = New System.Drawing.Point(30, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 17)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Path"
        'txtFileDir
        Me.txtFileDir.ContextMenu = Me.mnuEnvironment
        Me.txtFileDir.Location = New System.Drawing.Point(26, 104)
        Me.txtFileDir.Name = "txtFileDir"
        Me.txtFileDir.Size = New System.Drawing.Size(424, 20)
        Me.txtFileDir.TabIndex = 12
        Me.txtFileDir.Text = ""
        'mnuEnvironment
        Me.mnuEnvironment.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem15, Me.MenuItem16, Me.MenuItem14, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        'MenuItem10
        Me.MenuItem10.Index = 0
        Me.MenuItem10.Text = "%ALLUSERSPROFILE%"
        'MenuItem11
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "%APPDATA%"
        'MenuItem12
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "%HOMEDRIVE%"
        'MenuItem13
        Me.MenuItem13.Index = 3
        Me.MenuItem13.Text = "%HOMEPATH%"
        'MenuItem15
        Me.MenuItem15.Index = 4
        Me.MenuItem15.Text = "%WINDIR%"
        'MenuItem16
        Me.MenuItem16.Index = 5
        Me.MenuItem16.Text = "%TEMP%"
        'MenuItem14
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "%SYSTEMDRIVE%"
        'MenuItem17
        Me.MenuItem17.Index = 7
        Me.MenuItem17.Text = "%SYSTEMROOT%"
        'MenuItem18
        Me.MenuItem18.Index = 8
        Me.MenuItem18.Text = "%PROGRAMFILES%"
        'MenuItem19
        Me.MenuItem19.Index = 9
        Me.MenuItem19.Text = "%COMMONPROGRAMFILES%"
        'btnFileNext
        Me.btnFileNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFileNext.Location = New System.Drawing.Point(387, 273)
        Me.btnFileNext.Name = "btnFileNext"
        Me.btnFileNext.Size = New System.Drawing.Size(77, 23)
        Me.btnFileNext.TabIndex = 11
        Me.btnFileNext.Text = "Next"
        'Label23
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(20, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(272, 22)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Choose File or Directory to Monitor..."
        'TabHost
        Me.TabHost.Controls.Add(Me.Label6)
        Me.TabHost.Controls.Add(Me.btnHostBack)
        Me.TabHost.Controls.Add(Me.btnHostNext)
        Me.TabHost.Controls.Add(Me.txtNetHost)
        Me.TabHost.Controls.Add(Me.Label28)
        Me.TabHost.Controls.Add(Me.Label27)
        Me.TabHost.Location = New System.Drawing.Point(4, 22)
        Me.TabHost.Name = "TabHost"
        Me.TabHost.Size = New System.Drawing.Size(484, 328)
        Me.TabHost.TabIndex = 9
        Me.TabHost.Text = "Host"
        'Label6
        Me.Label6.Location = New System.Drawing.Point(91, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(287, 37)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "The hostname will be resolved on every check so that dynamic IP addresses are res" & _
            "olved correctly."
        'btnHostBack
        Me.btnHostBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHostBack.Location = New System.Drawing.Point(303, 273)
        Me.btnHostBack.Name = "btnHostBack"
        Me.btnHostBack.Size = New System.Drawing.Size(77, 23)
        Me.btnHostBack.TabIndex = 13
        Me.btnHostBack.Text = "Back"
        'btnHostNext
        Me.btnHostNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHostNext.Location = New System.Drawing.Point(387, 273)
        Me.btnHostNext.Name = "btnHostNext"
        Me.btnHostNext.Size = New System.Drawing.Size(77, 23)
        Me.btnHostNext.TabIndex = 12
        Me.btnHostNext.Text = "Next"
        'txtNetHost
        Me.txtNetHost.Location = New System.Drawing.Point(111, 103)
        Me.txtNetHost.Name = "txtNetHost"
        Me.txtNetHost.Size = New System.Drawing.Size(250, 20)
        Me.txtNetHost.TabIndex = 9
        Me.txtNetHost.Text = ""
        'Label28
        Me.Label28.Location = New System.Drawing.Point(114, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(173, 16)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Hostname or IP Address"
        'Label27
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(20, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(272, 22)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Select Host to Check..."
        'TabTCPUDP
        Me.TabTCPUDP.Controls.Add(Me.txtDataOut)
        Me.TabTCPUDP.Controls.Add(Me.btnTCPBack)
        Me.TabTCPUDP.Controls.Add(Me.btnTCPNext)
        Me.TabTCPUDP.Controls.Add(Me.Label34)
        Me.TabTCPUDP.Controls.Add(Me.cbxPort)
        Me.TabTCPUDP.Controls.Add(Me.Label31)
        Me.TabTCPUDP.Controls.Add(Me.lblTCPTitle)
        Me.TabTCPUDP.Location = New System.Drawing.Point(4, 22)
        Me.TabTCPUDP.Name = "TabTCPUDP"
        Me.TabTCPUDP.Size = New System.Drawing.Size(484, 328)
        Me.TabTCPUDP.TabIndex = 11
        Me.TabTCPUDP.Text = "TCP/UDP"
        'txtDataOut
        Me.txtDataOut.ContextMenu = Me.mnuReplacements
        Me.txtDataOut.Location = New System.Drawing.Point(64, 112)
        Me.txtDataOut.Multiline = True
        Me.txtDataOut.Name = "txtDataOut"
        Me.txtDataOut.Size = New System.Drawing.Size(377, 117)
        Me.txtDataOut.TabIndex = 13
        Me.txtDataOut.Text = ""
        'mnuReplacements
        Me.mnuReplacements.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem26, Me.MenuItem22, Me.MenuItem27, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem20, Me.MenuItem21, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34})
        'MenuItem26
        Me.MenuItem26.Index = 0
        Me.MenuItem26.Text = "\r - Return"
        'MenuItem22
        Me.MenuItem22.Index = 1
        Me.MenuItem22.Text = "\n - Linefeed"
        'MenuItem27
        Me.MenuItem27.Index = 2
        Me.MenuItem27.Text = "\s - Space "
        'MenuItem23
        Me.MenuItem23.Index = 3
        Me.MenuItem23.Text = "\T - Tab"
        'MenuItem24
        Me.MenuItem24.Index = 4
        Me.MenuItem24.Text = "\v - Vertical Tab"
        'MenuItem25
        Me.MenuItem25.Index = 5
        Me.MenuItem25.Text = "\b - Bell"
        'MenuItem28
        Me.MenuItem28.Index = 6
        Me.MenuItem28.Text = "\? - Question Mark"
        'MenuItem29
        Me.MenuItem29.Index = 7
        Me.MenuItem29.Text = "\' - Single Quote"
        'MenuItem30
        Me.MenuItem30.Index = 8
        Me.MenuItem30.Text = "\"" - Double Quote"
        'MenuItem31
        Me.MenuItem31.Index = 9
        Me.MenuItem31.Text = "\0 - Null String"
        'MenuItem20
        Me.MenuItem20.Index = 10
        Me.MenuItem20.Text = "\xFF - Hex Character"
        'MenuItem21
        Me.MenuItem21.Index = 11
        Me.MenuItem21.Text = "\o777 - Octal Character"
        'MenuItem32
        Me.MenuItem32.Index = 12
        Me.MenuItem32.Text = "%RND8%  - Random String"
        'MenuItem33
        Me.MenuItem33.Index = 13
        Me.MenuItem33.Text = "%RND16%  - Random String"
        'MenuItem34
        Me.MenuItem34.Index = 14
        Me.MenuItem34.Text = "%RND32%  - Random String"
        'btnTCPBack
        Me.btnTCPBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTCPBack.Location = New System.Drawing.Point(303, 273)
        Me.btnTCPBack.Name = "btnTCPBack"
        Me.btnTCPBack.Size = New System.Drawing.Size(77, 23)
        Me.btnTCPBack.TabIndex = 17
        Me.btnTCPBack.Text = "Back"
        'btnTCPNext
        Me.btnTCPNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTCPNext.Location = New System.Drawing.Point(387, 273)
        Me.btnTCPNext.Name = "btnTCPNext"
        Me.btnTCPNext.Size = New System.Drawing.Size(77, 23)
        Me.btnTCPNext.TabIndex = 16
        Me.btnTCPNext.Text = "Next"
        'Label34
        Me.Label34.Location = New System.Drawing.Point(64, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(134, 23)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Text To Send on Connect"
        'cbxPort
        Me.cbxPort.Location = New System.Drawing.Point(101, 56)
        Me.cbxPort.Name = "cbxPort"
        Me.cbxPort.Size = New System.Drawing.Size(140, 21)
        Me.cbxPort.TabIndex = 14
        'Label31
        Me.Label31.Location = New System.Drawing.Point(64, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "Port"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblTCPTitle
        Me.lblTCPTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTCPTitle.Location = New System.Drawing.Point(20, 21)
        Me.lblTCPTitle.Name = "lblTCPTitle"
        Me.lblTCPTitle.Size = New System.Drawing.Size(272, 22)
        Me.lblTCPTitle.TabIndex = 8
        Me.lblTCPTitle.Text = "Configure TCP/UDP Check..."
        'TabSNMP
        Me.TabSNMP.Controls.Add(Me.txtNetOID)
        Me.TabSNMP.Controls.Add(Me.txtNetCommunity)
        Me.TabSNMP.Controls.Add(Me.btnSNMPBack)
        Me.TabSNMP.Controls.Add(Me.Label37)
        Me.TabSNMP.Controls.Add(Me.Label36)
        Me.TabSNMP.Controls.Add(Me.btnSNMPNext)
        Me.TabSNMP.Controls.Add(Me.Label35)
        Me.TabSNMP.Controls.Add(Me.LinkLabel1)
        Me.TabSNMP.Location = New System.Drawing.Point(4, 22)
        Me.TabSNMP.Name = "TabSNMP"
        Me.TabSNMP.Size = New System.Drawing.Size(484, 328)
        Me.TabSNMP.TabIndex = 15
        Me.TabSNMP.Text = "SNMP"
        'txtNetOID
        Me.txtNetOID.Location = New System.Drawing.Point(37, 135)
        Me.txtNetOID.Name = "txtNetOID"
        Me.txtNetOID.Size = New System.Drawing.Size(406, 20)
        Me.txtNetOID.TabIndex = 1
        Me.txtNetOID.Text = ""
        'txtNetCommunity
        Me.txtNetCommunity.Location = New System.Drawing.Point(136, 93)
        Me.txtNetCommunity.Name = "txtNetCommunity"
        Me.txtNetCommunity.Size = New System.Drawing.Size(155, 20)
        Me.txtNetCommunity.TabIndex = 0
        Me.txtNetCommunity.Text = "public"
        'btnSNMPBack
        Me.btnSNMPBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSNMPBack.Location = New System.Drawing.Point(303, 273)
        Me.btnSNMPBack.Name = "btnSNMPBack"
        Me.btnSNMPBack.Size = New System.Drawing.Size(77, 23)
        Me.btnSNMPBack.TabIndex = 16
        Me.btnSNMPBack.Text = "Back"
        'Label37
        Me.Label37.Location = New System.Drawing.Point(40, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 17)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "OID"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label36
        Me.Label36.Location = New System.Drawing.Point(40, 96)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 17)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Community String"
        'btnSNMPNext
        Me.btnSNMPNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSNMPNext.Location = New System.Drawing.Point(387, 273)
        Me.btnSNMPNext.Name = "btnSNMPNext"
        Me.btnSNMPNext.Size = New System.Drawing.Size(77, 23)
        Me.btnSNMPNext.TabIndex = 12
        Me.btnSNMPNext.Text = "Next"
        'Label35
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(20, 21)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(272, 22)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Select Object ID  to Check..."
        'LinkLabel1
        Me.LinkLabel1.Location = New System.Drawing.Point(375, 118)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(68, 16)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "OID Lookup"
        'TabCompare
        Me.TabCompare.Controls.Add(Me.Label30)
        Me.TabCompare.Controls.Add(Me.btnCompareBack)
        Me.TabCompare.Controls.Add(Me.btnCompareNext)
        Me.TabCompare.Controls.Add(Me.Label32)
        Me.TabCompare.Controls.Add(Me.txtDataIn)
        Me.TabCompare.Controls.Add(Me.cbxComparor)
        Me.TabCompare.Controls.Add(Me.Label29)
        Me.TabCompare.Controls.Add(Me.Label33)
        Me.TabCompare.Location = New System.Drawing.Point(4, 22)
        Me.TabCompare.Name = "TabCompare"
        Me.TabCompare.Size = New System.Drawing.Size(484, 328)
        Me.TabCompare.TabIndex = 10
        Me.TabCompare.Text = "Compare"
        'Label30
        Me.Label30.Location = New System.Drawing.Point(64, 234)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(276, 21)
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "Equals will match the first part of the result string."
        'btnCompareBack
        Me.btnCompareBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCompareBack.Location = New System.Drawing.Point(303, 273)
        Me.btnCompareBack.Name = "btnCompareBack"
        Me.btnCompareBack.Size = New System.Drawing.Size(77, 23)
        Me.btnCompareBack.TabIndex = 14
        Me.btnCompareBack.Text = "Back"
        'btnCompareNext
        Me.btnCompareNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCompareNext.Location = New System.Drawing.Point(387, 273)
        Me.btnCompareNext.Name = "btnCompareNext"
        Me.btnCompareNext.Size = New System.Drawing.Size(77, 23)
        Me.btnCompareNext.TabIndex = 13
        Me.btnCompareNext.Text = "Next"
        'Label32
        Me.Label32.Location = New System.Drawing.Point(66, 56)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 11
        Me.Label32.Text = "How to Compare"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'txtDataIn
        Me.txtDataIn.ContextMenu = Me.mnuReplacements
        Me.txtDataIn.Location = New System.Drawing.Point(64, 112)
        Me.txtDataIn.Multiline = True
        Me.txtDataIn.Name = "txtDataIn"
        Me.txtDataIn.Size = New System.Drawing.Size(377, 117)
        Me.txtDataIn.TabIndex = 10
        Me.txtDataIn.Text = ""
        'cbxComparor
        Me.cbxComparor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComparor.Location = New System.Drawing.Point(176, 56)
        Me.cbxComparor.Name = "cbxComparor"
        Me.cbxComparor.Size = New System.Drawing.Size(121, 21)
        Me.cbxComparor.TabIndex = 9
        'Label29
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(272, 22)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Select How to Compare..."
        'Label33
        Me.Label33.Location = New System.Drawing.Point(64, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(130, 23)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "Text to Compare with"
        'TabWhere
        Me.TabWhere.Controls.Add(Me.btnGroupEd)
        Me.TabWhere.Controls.Add(Me.btnWhereBack)
        Me.TabWhere.Controls.Add(Me.btnWhereNext)
        Me.TabWhere.Controls.Add(Me.Label7)
        Me.TabWhere.Controls.Add(Me.cbxAgentGroup)
        Me.TabWhere.Controls.Add(Me.lblGroups)
        Me.TabWhere.Controls.Add(Me.cbxComputers)
        Me.TabWhere.Controls.Add(Me.lblComputer)
        Me.TabWhere.Controls.Add(Me.cbxLocations)
        Me.TabWhere.Controls.Add(Me.Label4)
        Me.TabWhere.Controls.Add(Me.cbxClients)
        Me.TabWhere.Controls.Add(Me.Label5)
        Me.TabWhere.Location = New System.Drawing.Point(4, 22)
        Me.TabWhere.Name = "TabWhere"
        Me.TabWhere.Size = New System.Drawing.Size(484, 328)
        Me.TabWhere.TabIndex = 8
        Me.TabWhere.Text = "Where"
        'btnGroupEd
        Me.btnGroupEd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGroupEd.Location = New System.Drawing.Point(369, 69)
        Me.btnGroupEd.Name = "btnGroupEd"
        Me.btnGroupEd.Size = New System.Drawing.Size(49, 32)
        Me.btnGroupEd.TabIndex = 29
        Me.btnGroupEd.Text = "Group Editor"
        'btnWhereBack
        Me.btnWhereBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWhereBack.Location = New System.Drawing.Point(303, 273)
        Me.btnWhereBack.Name = "btnWhereBack"
        Me.btnWhereBack.Size = New System.Drawing.Size(77, 23)
        Me.btnWhereBack.TabIndex = 28
        Me.btnWhereBack.Text = "Back"
        'btnWhereNext
        Me.btnWhereNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWhereNext.Location = New System.Drawing.Point(387, 273)
        Me.btnWhereNext.Name = "btnWhereNext"
        Me.btnWhereNext.Size = New System.Drawing.Size(77, 23)
        Me.btnWhereNext.TabIndex = 27
        Me.btnWhereNext.Text = "Next"
        'Label7
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(20, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(354, 22)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Select where you would like to run this..."
        'cbxAgentGroup
        Me.cbxAgentGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAgentGroup.Location = New System.Drawing.Point(91, 64)
        Me.cbxAgentGroup.Name = "cbxAgentGroup"
        Me.cbxAgentGroup.Size = New System.Drawing.Size(229, 21)
        Me.cbxAgentGroup.TabIndex = 25
        'lblGroups
        Me.lblGroups.Location = New System.Drawing.Point(88, 48)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(229, 20)
        Me.lblGroups.TabIndex = 24
        Me.lblGroups.Text = "Group"
        Me.lblGroups.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cbxComputers
        Me.cbxComputers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComputers.Location = New System.Drawing.Point(92, 184)
        Me.cbxComputers.Name = "cbxComputers"
        Me.cbxComputers.Size = New System.Drawing.Size(229, 21)
        Me.cbxComputers.TabIndex = 19
        'lblComputer
        Me.lblComputer.Location = New System.Drawing.Point(88, 168)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(229, 20)
        Me.lblComputer.TabIndex = 18
        Me.lblComputer.Text = "Computer"
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cbxLocations
        Me.cbxLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLocations.Location = New System.Drawing.Point(92, 144)
        Me.cbxLocations.Name = "cbxLocations"
        Me.cbxLocations.Size = New System.Drawing.Size(229, 21)
        Me.cbxLocations.TabIndex = 21
        'Label4
        Me.Label4.Location = New System.Drawing.Point(88, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(229, 20)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Location"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cbxClients
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(92, 104)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(229, 21)
        Me.cbxClients.TabIndex = 23
        'Label5
        Me.Label5.Location = New System.Drawing.Point(88, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(229, 20)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Client"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabOften
        Me.TabOften.Controls.Add(Me.TxtInterval)
        Me.TabOften.Controls.Add(Me.Label13)
        Me.TabOften.Controls.Add(Me.btnOftenBack)
        Me.TabOften.Controls.Add(Me.btnOftenNext)
        Me.TabOften.Controls.Add(Me.lblSeconds)
        Me.TabOften.Controls.Add(Me.gbxDaysOfWeek)
        Me.TabOften.Controls.Add(Me.cbxInterval)
        Me.TabOften.Controls.Add(Me.Label38)
        Me.TabOften.Location = New System.Drawing.Point(4, 22)
        Me.TabOften.Name = "TabOften"
        Me.TabOften.Size = New System.Drawing.Size(484, 328)
        Me.TabOften.TabIndex = 12
        Me.TabOften.Text = "Often"
        'TxtInterval
        Me.TxtInterval.Location = New System.Drawing.Point(176, 112)
        Me.TxtInterval.Name = "TxtInterval"
        Me.TxtInterval.TabIndex = 29
        Me.TxtInterval.Text = ""
        Me.TxtInterval.Visible = False
        'Label13
        Me.Label13.Location = New System.Drawing.Point(40, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Frequency"
        'btnOftenBack
        Me.btnOftenBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOftenBack.Location = New System.Drawing.Point(303, 273)
        Me.btnOftenBack.Name = "btnOftenBack"
        Me.btnOftenBack.Size = New System.Drawing.Size(77, 23)
        Me.btnOftenBack.TabIndex = 33
        Me.btnOftenBack.Text = "Back"
        'btnOftenNext
        Me.btnOftenNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOftenNext.Location = New System.Drawing.Point(387, 273)
        Me.btnOftenNext.Name = "btnOftenNext"
        Me.btnOftenNext.Size = New System.Drawing.Size(77, 23)
        Me.btnOftenNext.TabIndex = 32
        Me.btnOftenNext.Text = "Next"
        'lblSeconds
        Me.lblSeconds.Location = New System.Drawing.Point(40, 112)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(141, 23)
        Me.lblSeconds.TabIndex = 31
        Me.lblSeconds.Text = "Seconds between Checks"
        Me.lblSeconds.Visible = False
        'gbxDaysOfWeek
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay7)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay6)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay5)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay4)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay3)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay2)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay1)
        Me.gbxDaysOfWeek.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxDaysOfWeek.Location = New System.Drawing.Point(319, 62)
        Me.gbxDaysOfWeek.Name = "gbxDaysOfWeek"
        Me.gbxDaysOfWeek.Size = New System.Drawing.Size(123, 174)
        Me.gbxDaysOfWeek.TabIndex = 30
        Me.gbxDaysOfWeek.TabStop = False
        Me.gbxDaysOfWeek.Text = "Days To Run"
        Me.gbxDaysOfWeek.Visible = False
        'chkDay7
        Me.chkDay7.Checked = True
        Me.chkDay7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay7.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay7.Location = New System.Drawing.Point(3, 148)
        Me.chkDay7.Name = "chkDay7"
        Me.chkDay7.Size = New System.Drawing.Size(117, 22)
        Me.chkDay7.TabIndex = 6
        Me.chkDay7.Text = "Saturday"
        'chkDay6
        Me.chkDay6.Checked = True
        Me.chkDay6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay6.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay6.Location = New System.Drawing.Point(3, 126)
        Me.chkDay6.Name = "chkDay6"
        Me.chkDay6.Size = New System.Drawing.Size(117, 22)
        Me.chkDay6.TabIndex = 5
        Me.chkDay6.Text = "Friday"
        'chkDay5
        Me.chkDay5.Checked = True
        Me.chkDay5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay5.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay5.Location = New System.Drawing.Point(3, 104)
        Me.chkDay5.Name = "chkDay5"
        Me.chkDay5.Size = New System.Drawing.Size(117, 22)
        Me.chkDay5.TabIndex = 4
        Me.chkDay5.Text = "Thursday"
        'chkDay4
        Me.chkDay4.Checked = True
        Me.chkDay4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay4.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay4.Location = New System.Drawing.Point(3, 82)
        Me.chkDay4.Name = "chkDay4"
        Me.chkDay4.Size = New System.Drawing.Size(117, 22)
        Me.chkDay4.TabIndex = 3
        Me.chkDay4.Text = "Wednesday"
        'chkDay3
        Me.chkDay3.Checked = True
        Me.chkDay3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay3.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay3.Location = New System.Drawing.Point(3, 60)
        Me.chkDay3.Name = "chkDay3"
        Me.chkDay3.Size = New System.Drawing.Size(117, 22)
        Me.chkDay3.TabIndex = 2
        Me.chkDay3.Text = "Tuesday"
        'chkDay2
        Me.chkDay2.Checked = True
        Me.chkDay2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay2.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay2.Location = New System.Drawing.Point(3, 38)
        Me.chkDay2.Name = "chkDay2"
        Me.chkDay2.Size = New System.Drawing.Size(117, 22)
        Me.chkDay2.TabIndex = 0
        Me.chkDay2.Text = "Monday"
        'chkDay1
        Me.chkDay1.Checked = True
        Me.chkDay1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay1.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay1.Location = New System.Drawing.Point(3, 16)
        Me.chkDay1.Name = "chkDay1"
        Me.chkDay1.Size = New System.Drawing.Size(117, 22)
        Me.chkDay1.TabIndex = 1
        Me.chkDay1.Text = "Sunday"
        'cbxInterval
        Me.cbxInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxInterval.Items.AddRange(New Object() {"Monthly", "Weekly", "Daily", "Hourly", "5 Minutes", "1 Minute", "30 Seconds", "Custom"})
        Me.cbxInterval.Location = New System.Drawing.Point(155, 80)
        Me.cbxInterval.Name = "cbxInterval"
        Me.cbxInterval.Size = New System.Drawing.Size(136, 21)
        Me.cbxInterval.TabIndex = 28
        'Label38
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(20, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(303, 22)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "Select how often you would like this to run..."
        'TabContact
        Me.TabContact.Controls.Add(Me.Label16)
        Me.TabContact.Controls.Add(Me.cbxAlertStyle)
        Me.TabContact.Controls.Add(Me.lblAlertStyle)
        Me.TabContact.Controls.Add(Me.btnContactBack)
        Me.TabContact.Controls.Add(Me.btnContactNext)
        Me.TabContact.Controls.Add(Me.Label40)
        Me.TabContact.Controls.Add(Me.lbxAlertAction)
        Me.TabContact.Controls.Add(Me.lblAlertAction)
        Me.TabContact.Controls.Add(Me.cbxContacts)
        Me.TabContact.Controls.Add(Me.lblContact)
        Me.TabContact.Location = New System.Drawing.Point(4, 22)
        Me.TabContact.Name = "TabContact"
        Me.TabContact.Size = New System.Drawing.Size(484, 328)
        Me.TabContact.TabIndex = 13
        Me.TabContact.Text = "Contact"
        'Label16
        Me.Label16.Location = New System.Drawing.Point(287, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 14)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "When to send Fails"
        'cbxAlertStyle
        Me.cbxAlertStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAlertStyle.Location = New System.Drawing.Point(152, 88)
        Me.cbxAlertStyle.Name = "cbxAlertStyle"
        Me.cbxAlertStyle.Size = New System.Drawing.Size(129, 21)
        Me.cbxAlertStyle.TabIndex = 31
        'lblAlertStyle
        Me.lblAlertStyle.Location = New System.Drawing.Point(57, 88)
        Me.lblAlertStyle.Name = "lblAlertStyle"
        Me.lblAlertStyle.Size = New System.Drawing.Size(160, 20)
        Me.lblAlertStyle.TabIndex = 30
        Me.lblAlertStyle.Text = "Alert Style"
        Me.lblAlertStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnContactBack
        Me.btnContactBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContactBack.Location = New System.Drawing.Point(303, 273)
        Me.btnContactBack.Name = "btnContactBack"
        Me.btnContactBack.Size = New System.Drawing.Size(77, 23)
        Me.btnContactBack.TabIndex = 29
        Me.btnContactBack.Text = "Back"
        'btnContactNext
        Me.btnContactNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContactNext.Location = New System.Drawing.Point(387, 273)
        Me.btnContactNext.Name = "btnContactNext"
        Me.btnContactNext.Size = New System.Drawing.Size(77, 23)
        Me.btnContactNext.TabIndex = 28
        Me.btnContactNext.Text = "Next"
        'Label40
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(20, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(303, 22)
        Me.Label40.TabIndex = 27
        Me.Label40.Text = "Select who to contact and how..."
        'lbxAlertAction
        Me.lbxAlertAction.Location = New System.Drawing.Point(57, 131)
        Me.lbxAlertAction.MultiColumn = True
        Me.lbxAlertAction.Name = "lbxAlertAction"
        Me.lbxAlertAction.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbxAlertAction.Size = New System.Drawing.Size(329, 108)
        Me.lbxAlertAction.TabIndex = 7
        'lblAlertAction
        Me.lblAlertAction.Location = New System.Drawing.Point(57, 111)
        Me.lblAlertAction.Name = "lblAlertAction"
        Me.lblAlertAction.Size = New System.Drawing.Size(329, 20)
        Me.lblAlertAction.TabIndex = 6
        Me.lblAlertAction.Text = "Alert Action"
        Me.lblAlertAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'cbxContacts
        Me.cbxContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxContacts.Location = New System.Drawing.Point(152, 64)
        Me.cbxContacts.Name = "cbxContacts"
        Me.cbxContacts.Size = New System.Drawing.Size(239, 21)
        Me.cbxContacts.TabIndex = 5
        'lblContact
        Me.lblContact.Location = New System.Drawing.Point(56, 64)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(104, 20)
        Me.lblContact.TabIndex = 4
        Me.lblContact.Text = "Alert Contact"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TabMessage
        Me.TabMessage.Controls.Add(Me.btnMessageBack)
        Me.TabMessage.Controls.Add(Me.btnMessageNext)
        Me.TabMessage.Controls.Add(Me.Label42)
        Me.TabMessage.Controls.Add(Me.txtMessage)
        Me.TabMessage.Controls.Add(Me.Label41)
        Me.TabMessage.Location = New System.Drawing.Point(4, 22)
        Me.TabMessage.Name = "TabMessage"
        Me.TabMessage.Size = New System.Drawing.Size(484, 328)
        Me.TabMessage.TabIndex = 14
        Me.TabMessage.Text = "Message"
        'btnMessageBack
        Me.btnMessageBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMessageBack.Location = New System.Drawing.Point(303, 273)
        Me.btnMessageBack.Name = "btnMessageBack"
        Me.btnMessageBack.Size = New System.Drawing.Size(77, 23)
        Me.btnMessageBack.TabIndex = 32
        Me.btnMessageBack.Text = "Back"
        'btnMessageNext
        Me.btnMessageNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMessageNext.Location = New System.Drawing.Point(387, 273)
        Me.btnMessageNext.Name = "btnMessageNext"
        Me.btnMessageNext.Size = New System.Drawing.Size(77, 23)
        Me.btnMessageNext.TabIndex = 31
        Me.btnMessageNext.Text = "Next"
        'Label42
        Me.Label42.Location = New System.Drawing.Point(16, 252)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(329, 18)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "Right click to insert custom replacement fields"
        'txtMessage
        Me.txtMessage.ContextMenu = Me.mnuMessage
        Me.txtMessage.Location = New System.Drawing.Point(13, 48)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(454, 199)
        Me.txtMessage.TabIndex = 29
        Me.txtMessage.Text = "%NAME% %STATUS% on %CLIENTNAME%\%COMPUTERNAME% at %LOCATIONNAME% for %FIELDNAME%" & _
            " result %RESULT%."
        'mnuMessage
        Me.mnuMessage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9})
        'MenuItem1
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "%NAME% - Agent Name"
        'MenuItem2
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "%CHECKACTION% - Check Action"
        'MenuItem3
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "%ALERTACTION% - Alert Action"
        'MenuItem4
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "%INTERVAL% - Interval in seconds"
        'MenuItem5
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "%WHEN% - The current Date and Time"
        'MenuItem6
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "%STATUS% - Failed or Success"
        'MenuItem7
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "%RESULT% - The returned data from the check"
        'MenuItem8
        Me.MenuItem8.Index = 7
        Me.MenuItem8.Text = "%SRESULT% - Result shortened to 20 chars"
        'MenuItem9
        Me.MenuItem9.Index = 8
        Me.MenuItem9.Text = "%FIELDNAME% - Drive letter,Process Name, etc"
        'Label41
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(20, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(303, 22)
        Me.Label41.TabIndex = 28
        Me.Label41.Text = "Create your Alert Message"
        'TabFinish
        Me.TabFinish.Controls.Add(Me.txtAgentName)
        Me.TabFinish.Controls.Add(Me.lblSummary)
        Me.TabFinish.Controls.Add(Me.btnFinishBack)
        Me.TabFinish.Controls.Add(Me.lblFinishMessage)
        Me.TabFinish.Controls.Add(Me.btnFinish)
        Me.TabFinish.Location = New System.Drawing.Point(4, 22)
        Me.TabFinish.Name = "TabFinish"
        Me.TabFinish.Size = New System.Drawing.Size(484, 328)
        Me.TabFinish.TabIndex = 16
        Me.TabFinish.Text = "Finish"
        'txtAgentName
        Me.txtAgentName.Location = New System.Drawing.Point(16, 40)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.Size = New System.Drawing.Size(448, 20)
        Me.txtAgentName.TabIndex = 34
        Me.txtAgentName.Text = "AgentName"
        'lblSummary
        Me.lblSummary.Location = New System.Drawing.Point(16, 64)
        Me.lblSummary.Multiline = True
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.ReadOnly = True
        Me.lblSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblSummary.Size = New System.Drawing.Size(448, 200)
        Me.lblSummary.TabIndex = 33
        Me.lblSummary.Text = ""
        'btnFinishBack
        Me.btnFinishBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFinishBack.Location = New System.Drawing.Point(303, 273)
        Me.btnFinishBack.Name = "btnFinishBack"
        Me.btnFinishBack.Size = New System.Drawing.Size(77, 23)
        Me.btnFinishBack.TabIndex = 32
        Me.btnFinishBack.Text = "Back"
        'lblFinishMessage
        Me.lblFinishMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishMessage.Location = New System.Drawing.Point(20, 21)
        Me.lblFinishMessage.Name = "lblFinishMessage"
        Me.lblFinishMessage.Size = New System.Drawing.Size(196, 22)
        Me.lblFinishMessage.TabIndex = 31
        Me.lblFinishMessage.Text = "Finish New Agent"
        'btnFinish
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFinish.Location = New System.Drawing.Point(387, 273)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(77, 23)
        Me.btnFinish.TabIndex = 29
        Me.btnFinish.Text = "Finish"
        'frmAgentWizard
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(492, 333)
        Me.Controls.Add(Me.TabControl1)
        Me.DockPadding.Top = -21
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgentWizard"
        Me.Text = "Agent and Maintenance Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabStart.ResumeLayout(False)
        Me.TabMaint.ResumeLayout(False)
        Me.TabNet.ResumeLayout(False)
        Me.TabEvent.ResumeLayout(False)
        Me.TabSystemInfo.ResumeLayout(False)
        Me.TabPerf.ResumeLayout(False)
        Me.TabServices.ResumeLayout(False)
        Me.TabFiles.ResumeLayout(False)
        Me.gbxFDSize.ResumeLayout(False)
        Me.TabHost.ResumeLayout(False)
        Me.TabTCPUDP.ResumeLayout(False)
        Me.TabSNMP.ResumeLayout(False)
        Me.TabCompare.ResumeLayout(False)
        Me.TabWhere.ResumeLayout(False)
        Me.TabOften.ResumeLayout(False)
        Me.gbxDaysOfWeek.ResumeLayout(False)
        Me.TabContact.ResumeLayout(False)
        Me.TabMessage.ResumeLayout(False)
        Me.TabFinish.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
