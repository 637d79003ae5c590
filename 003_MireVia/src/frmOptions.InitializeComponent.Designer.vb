Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.boxColors = New System.Windows.Forms.GroupBox
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.Panel50 = New System.Windows.Forms.Panel
        Me.lblTechCenterWaste = New MireVia.Legend
        Me.Panel51 = New System.Windows.Forms.Panel
        Me.lblTechCenterWork = New MireVia.Legend
        Me.Panel52 = New System.Windows.Forms.Panel
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel43 = New System.Windows.Forms.Panel
        Me.lblUsedBar = New MireVia.Legend
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.lblFreeBar = New MireVia.Legend
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.lblMEMBar = New MireVia.Legend
        Me.Panel40 = New System.Windows.Forms.Panel
        Me.lblCPUBar = New MireVia.Legend
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.lblNavOffline = New MireVia.Legend
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel35 = New System.Windows.Forms.Panel
        Me.Panel53 = New System.Windows.Forms.Panel
        Me.lblTimerActive = New MireVia.Legend
        Me.Panel48 = New System.Windows.Forms.Panel
        Me.lblTicketOld = New MireVia.Legend
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.lblTicketUpdated = New MireVia.Legend
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lblHighPriority = New MireVia.Legend
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lblTicketOverDue = New MireVia.Legend
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlAgentFail = New System.Windows.Forms.Panel
        Me.lblAgentFail = New MireVia.Legend
        Me.pnlAgentOK = New System.Windows.Forms.Panel
        Me.lblAgentOK = New MireVia.Legend
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblAlert4 = New MireVia.Legend
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblAlert3 = New MireVia.Legend
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblAlert2 = New MireVia.Legend
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblAlert1 = New MireVia.Legend
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblAlerts = New System.Windows.Forms.Label
        Me.pnlMissingDrive = New System.Windows.Forms.Panel
        Me.lblMissingDrive = New MireVia.Legend
        Me.pnlDrivesLabel = New System.Windows.Forms.Panel
        Me.lblDrivesInfo = New System.Windows.Forms.Label
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tabOptions_GUI = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.tabOptions_Windows = New System.Windows.Forms.TabPage
        Me.boxWindows = New System.Windows.Forms.GroupBox
        Me.pnlWinChecks = New System.Windows.Forms.Panel
        Me.chkAgentWizard = New System.Windows.Forms.CheckBox
        Me.chkTechCenter = New System.Windows.Forms.CheckBox
        Me.chkProjects = New System.Windows.Forms.CheckBox
        Me.chkTimesheet = New System.Windows.Forms.CheckBox
        Me.chkTickets = New System.Windows.Forms.CheckBox
        Me.chkConfig = New System.Windows.Forms.CheckBox
        Me.chkSensors = New System.Windows.Forms.CheckBox
        Me.chkReport = New System.Windows.Forms.CheckBox
        Me.chkHistory = New System.Windows.Forms.CheckBox
        Me.chkComputer = New System.Windows.Forms.CheckBox
        Me.chkUser = New System.Windows.Forms.CheckBox
        Me.chkContacts = New System.Windows.Forms.CheckBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.chkLocation = New System.Windows.Forms.CheckBox
        Me.chkClients = New System.Windows.Forms.CheckBox
        Me.chkAgents = New System.Windows.Forms.CheckBox
        Me.chkAlerts = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.pnlWinHeader = New System.Windows.Forms.Panel
        Me.lblWindow = New System.Windows.Forms.Label
        Me.tabOptions_Options = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.chkLoadWord = New System.Windows.Forms.CheckBox
        Me.boxWarning = New System.Windows.Forms.GroupBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.chkOpenTicket = New System.Windows.Forms.CheckBox
        Me.chkUpdateStatus = New System.Windows.Forms.CheckBox
        Me.chkShowToolTips = New System.Windows.Forms.CheckBox
        Me.chkShowPasswords = New System.Windows.Forms.CheckBox
        Me.chkAutoFastTalk = New System.Windows.Forms.CheckBox
        Me.chkShowFastTalk = New System.Windows.Forms.CheckBox
        Me.TabOptions_Config = New System.Windows.Forms.TabPage
        Me.Label28 = New System.Windows.Forms.Label
        Me.gbxCRM = New System.Windows.Forms.GroupBox
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.txtCRMURL = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.gbxOutlook = New System.Windows.Forms.GroupBox
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.chkShowInterface = New System.Windows.Forms.CheckBox
        Me.chkAppSystem = New System.Windows.Forms.CheckBox
        Me.txtSysMailbox = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkTaskSystem = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.chkTaskFinPri = New System.Windows.Forms.CheckBox
        Me.chkTaskFinDue = New System.Windows.Forms.CheckBox
        Me.chkTaskFinEvery = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkTaskOpenPri = New System.Windows.Forms.CheckBox
        Me.chkTaskOpenDue = New System.Windows.Forms.CheckBox
        Me.chkTaskOpenEvery = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.txtLTshare = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.txtLLTshare = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.txtRPass = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.txtRPort = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.txtRHostname = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.tabOptions_Tickets = New System.Windows.Forms.TabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.gbxMail = New System.Windows.Forms.GroupBox
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.txtSitename = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.txtSubjectFilter = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.txtMessageFooter = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.txtSupportFinish = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.txtSupportMSG = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.txtMailPass = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.txtMailUser = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.txtMailServer = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.txtMailEmail = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.boxColors.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlAgentFail.SuspendLayout()
        Me.pnlAgentOK.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlMissingDrive.SuspendLayout()
        Me.pnlDrivesLabel.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.tabOptions_GUI.SuspendLayout()
        Me.tabOptions_Windows.SuspendLayout()
        Me.boxWindows.SuspendLayout()
        Me.pnlWinChecks.SuspendLayout()
        Me.pnlWinHeader.SuspendLayout()
        Me.tabOptions_Options.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.boxWarning.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabOptions_Config.SuspendLayout()
        Me.gbxCRM.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.gbxOutlook.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.tabOptions_Tickets.SuspendLayout()
        Me.gbxMail.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.SuspendLayout()
        '
        'boxColors
        '
        Me.boxColors.Controls.Add(Me.Panel34)
        Me.boxColors.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxColors.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxColors.Location = New System.Drawing.Point(2, 2)
        Me.boxColors.Name = "boxColors"
        Me.boxColors.Size = New System.Drawing.Size(336, 458)
        Me.boxColors.TabIndex = 1
        Me.boxColors.TabStop = False
        Me.boxColors.Text = "Colors"
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Panel36)
        Me.Panel34.Controls.Add(Me.Panel35)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel34.Location = New System.Drawing.Point(3, 16)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(330, 439)
        Me.Panel34.TabIndex = 17
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.Panel50)
        Me.Panel36.Controls.Add(Me.Panel51)
        Me.Panel36.Controls.Add(Me.Panel52)
        Me.Panel36.Controls.Add(Me.Panel43)
        Me.Panel36.Controls.Add(Me.Panel38)
        Me.Panel36.Controls.Add(Me.Panel39)
        Me.Panel36.Controls.Add(Me.Panel40)
        Me.Panel36.Controls.Add(Me.Panel37)
        Me.Panel36.Controls.Add(Me.Panel13)
        Me.Panel36.Controls.Add(Me.Panel12)
        Me.Panel36.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel36.Location = New System.Drawing.Point(168, 0)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(166, 439)
        Me.Panel36.TabIndex = 1
        '
        'Panel50
        '
        Me.Panel50.Controls.Add(Me.lblTechCenterWaste)
        Me.Panel50.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel50.DockPadding.All = 5
        Me.Panel50.Location = New System.Drawing.Point(0, 234)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(166, 25)
        Me.Panel50.TabIndex = 42
        '
        'lblTechCenterWaste
        '
        Me.lblTechCenterWaste.Caption = "   Unrecorded Hours"
        Me.lblTechCenterWaste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTechCenterWaste.FillColor = System.Drawing.Color.Yellow
        Me.lblTechCenterWaste.Location = New System.Drawing.Point(5, 5)
        Me.lblTechCenterWaste.Name = "lblTechCenterWaste"
        Me.lblTechCenterWaste.Size = New System.Drawing.Size(156, 15)
        Me.lblTechCenterWaste.TabIndex = 0
        Me.lblTechCenterWaste.Tag = "TechCenterWaste"
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.lblTechCenterWork)
        Me.Panel51.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel51.DockPadding.All = 5
        Me.Panel51.Location = New System.Drawing.Point(0, 209)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(166, 25)
        Me.Panel51.TabIndex = 41
        '
        'lblTechCenterWork
        '
        Me.lblTechCenterWork.Caption = "   Work Hours"
        Me.lblTechCenterWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTechCenterWork.FillColor = System.Drawing.Color.RoyalBlue
        Me.lblTechCenterWork.Location = New System.Drawing.Point(5, 5)
        Me.lblTechCenterWork.Name = "lblTechCenterWork"
        Me.lblTechCenterWork.Size = New System.Drawing.Size(156, 15)
        Me.lblTechCenterWork.TabIndex = 0
        Me.lblTechCenterWork.Tag = "TechCenterWork"
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.SystemColors.Control
        Me.Panel52.Controls.Add(Me.Label25)
        Me.Panel52.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel52.DockPadding.All = 5
        Me.Panel52.Location = New System.Drawing.Point(0, 181)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(166, 28)
        Me.Panel52.TabIndex = 40
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Info
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Location = New System.Drawing.Point(5, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(156, 18)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Tech Center"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.lblUsedBar)
        Me.Panel43.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel43.DockPadding.All = 5
        Me.Panel43.Location = New System.Drawing.Point(0, 156)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(166, 25)
        Me.Panel43.TabIndex = 39
        '
        'lblUsedBar
        '
        Me.lblUsedBar.Caption = "   Drive Used Space"
        Me.lblUsedBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUsedBar.FillColor = System.Drawing.Color.Red
        Me.lblUsedBar.Location = New System.Drawing.Point(5, 5)
        Me.lblUsedBar.Name = "lblUsedBar"
        Me.lblUsedBar.Size = New System.Drawing.Size(156, 15)
        Me.lblUsedBar.TabIndex = 0
        Me.lblUsedBar.Tag = "DriveUsed"
        '
        'Panel38
        '
        Me.Panel38.Controls.Add(Me.lblFreeBar)
        Me.Panel38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel38.DockPadding.All = 5
        Me.Panel38.Location = New System.Drawing.Point(0, 131)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(166, 25)
        Me.Panel38.TabIndex = 38
        '
        'lblFreeBar
        '
        Me.lblFreeBar.Caption = "   Drive Free Space"
        Me.lblFreeBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreeBar.FillColor = System.Drawing.Color.Green
        Me.lblFreeBar.Location = New System.Drawing.Point(5, 5)
        Me.lblFreeBar.Name = "lblFreeBar"
        Me.lblFreeBar.Size = New System.Drawing.Size(156, 15)
        Me.lblFreeBar.TabIndex = 0
        Me.lblFreeBar.Tag = "DriveFree"
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.lblMEMBar)
        Me.Panel39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel39.DockPadding.All = 5
        Me.Panel39.Location = New System.Drawing.Point(0, 106)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(166, 25)
        Me.Panel39.TabIndex = 37
        '
        'lblMEMBar
        '
        Me.lblMEMBar.Caption = "   Memory Usage Bar"
        Me.lblMEMBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMEMBar.FillColor = System.Drawing.Color.Blue
        Me.lblMEMBar.Location = New System.Drawing.Point(5, 5)
        Me.lblMEMBar.Name = "lblMEMBar"
        Me.lblMEMBar.Size = New System.Drawing.Size(156, 15)
        Me.lblMEMBar.TabIndex = 0
        Me.lblMEMBar.Tag = "MEMBar"
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.lblCPUBar)
        Me.Panel40.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel40.DockPadding.All = 5
        Me.Panel40.Location = New System.Drawing.Point(0, 81)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(166, 25)
        Me.Panel40.TabIndex = 36
        '
        'lblCPUBar
        '
        Me.lblCPUBar.Caption = "   CPU Usage Bar"
        Me.lblCPUBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCPUBar.FillColor = System.Drawing.Color.Red
        Me.lblCPUBar.Location = New System.Drawing.Point(5, 5)
        Me.lblCPUBar.Name = "lblCPUBar"
        Me.lblCPUBar.Size = New System.Drawing.Size(156, 15)
        Me.lblCPUBar.TabIndex = 0
        Me.lblCPUBar.Tag = "CPUBar"
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.SystemColors.Control
        Me.Panel37.Controls.Add(Me.Label22)
        Me.Panel37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel37.DockPadding.All = 5
        Me.Panel37.Location = New System.Drawing.Point(0, 53)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(166, 28)
        Me.Panel37.TabIndex = 35
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Info
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(5, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(156, 18)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Computer Display"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.lblNavOffline)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.DockPadding.All = 5
        Me.Panel13.Location = New System.Drawing.Point(0, 28)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(166, 25)
        Me.Panel13.TabIndex = 34
        '
        'lblNavOffline
        '
        Me.lblNavOffline.Caption = "   Offline Computers"
        Me.lblNavOffline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNavOffline.FillColor = System.Drawing.Color.Green
        Me.lblNavOffline.Location = New System.Drawing.Point(5, 5)
        Me.lblNavOffline.Name = "lblNavOffline"
        Me.lblNavOffline.Size = New System.Drawing.Size(156, 15)
        Me.lblNavOffline.TabIndex = 0
        Me.lblNavOffline.Tag = "NavOffline"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Control
        Me.Panel12.Controls.Add(Me.Label3)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.DockPadding.All = 5
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(166, 28)
        Me.Panel12.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(156, 18)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Navigation Window"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.Panel53)
        Me.Panel35.Controls.Add(Me.Panel48)
        Me.Panel35.Controls.Add(Me.Panel11)
        Me.Panel35.Controls.Add(Me.Panel8)
        Me.Panel35.Controls.Add(Me.Panel9)
        Me.Panel35.Controls.Add(Me.Panel10)
        Me.Panel35.Controls.Add(Me.pnlAgentFail)
        Me.Panel35.Controls.Add(Me.pnlAgentOK)
        Me.Panel35.Controls.Add(Me.Panel6)
        Me.Panel35.Controls.Add(Me.Panel4)
        Me.Panel35.Controls.Add(Me.Panel3)
        Me.Panel35.Controls.Add(Me.Panel2)
        Me.Panel35.Controls.Add(Me.Panel1)
        Me.Panel35.Controls.Add(Me.Panel5)
        Me.Panel35.Controls.Add(Me.pnlMissingDrive)
        Me.Panel35.Controls.Add(Me.pnlDrivesLabel)
        Me.Panel35.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel35.Location = New System.Drawing.Point(0, 0)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(168, 439)
        Me.Panel35.TabIndex = 0
        '
        'Panel53
        '
        Me.Panel53.Controls.Add(Me.lblTimerActive)
        Me.Panel53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel53.DockPadding.All = 5
        Me.Panel53.Location = New System.Drawing.Point(0, 387)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(168, 25)
        Me.Panel53.TabIndex = 32
        '
        'lblTimerActive
        '
        Me.lblTimerActive.Caption = "   Active Timeslips"
        Me.lblTimerActive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTimerActive.FillColor = System.Drawing.Color.PaleGreen
        Me.lblTimerActive.Location = New System.Drawing.Point(5, 5)
        Me.lblTimerActive.Name = "lblTimerActive"
        Me.lblTimerActive.Size = New System.Drawing.Size(158, 15)
        Me.lblTimerActive.TabIndex = 0
        Me.lblTimerActive.Tag = "TimerActive"
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.lblTicketOld)
        Me.Panel48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel48.DockPadding.All = 5
        Me.Panel48.Location = New System.Drawing.Point(0, 362)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(168, 25)
        Me.Panel48.TabIndex = 31
        '
        'lblTicketOld
        '
        Me.lblTicketOld.Caption = "   Ticket Old and Unopened"
        Me.lblTicketOld.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTicketOld.FillColor = System.Drawing.Color.Chartreuse
        Me.lblTicketOld.Location = New System.Drawing.Point(5, 5)
        Me.lblTicketOld.Name = "lblTicketOld"
        Me.lblTicketOld.Size = New System.Drawing.Size(158, 15)
        Me.lblTicketOld.TabIndex = 0
        Me.lblTicketOld.Tag = "TicketOld"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.lblTicketUpdated)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.DockPadding.All = 5
        Me.Panel11.Location = New System.Drawing.Point(0, 337)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(168, 25)
        Me.Panel11.TabIndex = 30
        '
        'lblTicketUpdated
        '
        Me.lblTicketUpdated.Caption = "   Ticket Updated"
        Me.lblTicketUpdated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTicketUpdated.FillColor = System.Drawing.Color.Green
        Me.lblTicketUpdated.Location = New System.Drawing.Point(5, 5)
        Me.lblTicketUpdated.Name = "lblTicketUpdated"
        Me.lblTicketUpdated.Size = New System.Drawing.Size(158, 15)
        Me.lblTicketUpdated.TabIndex = 0
        Me.lblTicketUpdated.Tag = "TicketUpdated"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblHighPriority)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.DockPadding.All = 5
        Me.Panel8.Location = New System.Drawing.Point(0, 312)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(168, 25)
        Me.Panel8.TabIndex = 29
        '
        'lblHighPriority
        '
        Me.lblHighPriority.Caption = "   High Priority"
        Me.lblHighPriority.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHighPriority.FillColor = System.Drawing.Color.Blue
        Me.lblHighPriority.Location = New System.Drawing.Point(5, 5)
        Me.lblHighPriority.Name = "lblHighPriority"
        Me.lblHighPriority.Size = New System.Drawing.Size(158, 15)
        Me.lblHighPriority.TabIndex = 0
        Me.lblHighPriority.Tag = "HighPriority"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblTicketOverDue)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.DockPadding.All = 5
        Me.Panel9.Location = New System.Drawing.Point(0, 287)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(168, 25)
        Me.Panel9.TabIndex = 28
        '
        'lblTicketOverDue
        '
        Me.lblTicketOverDue.Caption = "   Ticket OverDue"
        Me.lblTicketOverDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTicketOverDue.FillColor = System.Drawing.Color.Red
        Me.lblTicketOverDue.Location = New System.Drawing.Point(5, 5)
        Me.lblTicketOverDue.Name = "lblTicketOverDue"
        Me.lblTicketOverDue.Size = New System.Drawing.Size(158, 15)
        Me.lblTicketOverDue.TabIndex = 0
        Me.lblTicketOverDue.Tag = "TicketOverDue"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.SystemColors.Control
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.DockPadding.All = 5
        Me.Panel10.Location = New System.Drawing.Point(0, 259)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(168, 28)
        Me.Panel10.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Tickets"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAgentFail
        '
        Me.pnlAgentFail.Controls.Add(Me.lblAgentFail)
        Me.pnlAgentFail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAgentFail.DockPadding.All = 5
        Me.pnlAgentFail.Location = New System.Drawing.Point(0, 234)
        Me.pnlAgentFail.Name = "pnlAgentFail"
        Me.pnlAgentFail.Size = New System.Drawing.Size(168, 25)
        Me.pnlAgentFail.TabIndex = 25
        '
        'lblAgentFail
        '
        Me.lblAgentFail.Caption = "   Agent Fail"
        Me.lblAgentFail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAgentFail.FillColor = System.Drawing.Color.Blue
        Me.lblAgentFail.Location = New System.Drawing.Point(5, 5)
        Me.lblAgentFail.Name = "lblAgentFail"
        Me.lblAgentFail.Size = New System.Drawing.Size(158, 15)
        Me.lblAgentFail.TabIndex = 0
        Me.lblAgentFail.Tag = "AgentFail"
        '
        'pnlAgentOK
        '
        Me.pnlAgentOK.Controls.Add(Me.lblAgentOK)
        Me.pnlAgentOK.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAgentOK.DockPadding.All = 5
        Me.pnlAgentOK.Location = New System.Drawing.Point(0, 209)
        Me.pnlAgentOK.Name = "pnlAgentOK"
        Me.pnlAgentOK.Size = New System.Drawing.Size(168, 25)
        Me.pnlAgentOK.TabIndex = 24
        '
        'lblAgentOK
        '
        Me.lblAgentOK.Caption = "   Agent OK"
        Me.lblAgentOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAgentOK.FillColor = System.Drawing.Color.Blue
        Me.lblAgentOK.Location = New System.Drawing.Point(5, 5)
        Me.lblAgentOK.Name = "lblAgentOK"
        Me.lblAgentOK.Size = New System.Drawing.Size(158, 15)
        Me.lblAgentOK.TabIndex = 0
        Me.lblAgentOK.Tag = "AgentOK"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.DockPadding.All = 5
        Me.Panel6.Location = New System.Drawing.Point(0, 181)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(168, 28)
        Me.Panel6.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Agents"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblAlert4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.DockPadding.All = 5
        Me.Panel4.Location = New System.Drawing.Point(0, 156)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(168, 25)
        Me.Panel4.TabIndex = 21
        '
        'lblAlert4
        '
        Me.lblAlert4.Caption = "   Alert 4"
        Me.lblAlert4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlert4.FillColor = System.Drawing.Color.Blue
        Me.lblAlert4.Location = New System.Drawing.Point(5, 5)
        Me.lblAlert4.Name = "lblAlert4"
        Me.lblAlert4.Size = New System.Drawing.Size(158, 15)
        Me.lblAlert4.TabIndex = 0
        Me.lblAlert4.Tag = "Alert4"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblAlert3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.DockPadding.All = 5
        Me.Panel3.Location = New System.Drawing.Point(0, 131)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(168, 25)
        Me.Panel3.TabIndex = 20
        '
        'lblAlert3
        '
        Me.lblAlert3.Caption = "   Alert 3"
        Me.lblAlert3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlert3.FillColor = System.Drawing.Color.Blue
        Me.lblAlert3.Location = New System.Drawing.Point(5, 5)
        Me.lblAlert3.Name = "lblAlert3"
        Me.lblAlert3.Size = New System.Drawing.Size(158, 15)
        Me.lblAlert3.TabIndex = 0
        Me.lblAlert3.Tag = "Alert3"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblAlert2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(0, 106)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(168, 25)
        Me.Panel2.TabIndex = 19
        '
        'lblAlert2
        '
        Me.lblAlert2.Caption = "   Alert 2"
        Me.lblAlert2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlert2.FillColor = System.Drawing.Color.Blue
        Me.lblAlert2.Location = New System.Drawing.Point(5, 5)
        Me.lblAlert2.Name = "lblAlert2"
        Me.lblAlert2.Size = New System.Drawing.Size(158, 15)
        Me.lblAlert2.TabIndex = 0
        Me.lblAlert2.Tag = "Alert2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblAlert1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.All = 5
        Me.Panel1.Location = New System.Drawing.Point(0, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(168, 25)
        Me.Panel1.TabIndex = 18
        '
        'lblAlert1
        '
        Me.lblAlert1.Caption = "   Alert 1"
        Me.lblAlert1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlert1.FillColor = System.Drawing.Color.Blue
        Me.lblAlert1.Location = New System.Drawing.Point(5, 5)
        Me.lblAlert1.Name = "lblAlert1"
        Me.lblAlert1.Size = New System.Drawing.Size(158, 15)
        Me.lblAlert1.TabIndex = 0
        Me.lblAlert1.Tag = "Alert1"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Controls.Add(Me.lblAlerts)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.DockPadding.All = 5
        Me.Panel5.Location = New System.Drawing.Point(0, 53)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(168, 28)
        Me.Panel5.TabIndex = 22
        '
        'lblAlerts
        '
        Me.lblAlerts.BackColor = System.Drawing.Color.LightYellow
        Me.lblAlerts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAlerts.Location = New System.Drawing.Point(5, 5)
        Me.lblAlerts.Name = "lblAlerts"
        Me.lblAlerts.Size = New System.Drawing.Size(158, 18)
        Me.lblAlerts.TabIndex = 1
        Me.lblAlerts.Text = "Alerts"
        Me.lblAlerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMissingDrive
        '
        Me.pnlMissingDrive.Controls.Add(Me.lblMissingDrive)
        Me.pnlMissingDrive.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMissingDrive.DockPadding.All = 5
        Me.pnlMissingDrive.Location = New System.Drawing.Point(0, 28)
        Me.pnlMissingDrive.Name = "pnlMissingDrive"
        Me.pnlMissingDrive.Size = New System.Drawing.Size(168, 25)
        Me.pnlMissingDrive.TabIndex = 17
        '
        'lblMissingDrive
        '
        Me.lblMissingDrive.Caption = "   Missing Drive"
        Me.lblMissingDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMissingDrive.FillColor = System.Drawing.Color.Blue
        Me.lblMissingDrive.Location = New System.Drawing.Point(5, 5)
        Me.lblMissingDrive.Name = "lblMissingDrive"
        Me.lblMissingDrive.Size = New System.Drawing.Size(158, 15)
        Me.lblMissingDrive.TabIndex = 0
        Me.lblMissingDrive.Tag = "MissingDrive"
        '
        'pnlDrivesLabel
        '
        Me.pnlDrivesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.pnlDrivesLabel.Controls.Add(Me.lblDrivesInfo)
        Me.pnlDrivesLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDrivesLabel.DockPadding.All = 5
        Me.pnlDrivesLabel.Location = New System.Drawing.Point(0, 0)
        Me.pnlDrivesLabel.Name = "pnlDrivesLabel"
        Me.pnlDrivesLabel.Size = New System.Drawing.Size(168, 28)
        Me.pnlDrivesLabel.TabIndex = 26
        '
        'lblDrivesInfo
        '
        Me.lblDrivesInfo.BackColor = System.Drawing.Color.LightYellow
        Me.lblDrivesInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDrivesInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDrivesInfo.Location = New System.Drawing.Point(5, 5)
        Me.lblDrivesInfo.Name = "lblDrivesInfo"
        Me.lblDrivesInfo.Size = New System.Drawing.Size(158, 18)
        Me.lblDrivesInfo.TabIndex = 0
        Me.lblDrivesInfo.Text = "Drives"
        Me.lblDrivesInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tabOptions_GUI)
        Me.tabOptions.Controls.Add(Me.TabOptions_Config)
        Me.tabOptions.Controls.Add(Me.tabOptions_Windows)
        Me.tabOptions.Controls.Add(Me.tabOptions_Options)
        Me.tabOptions.Controls.Add(Me.tabOptions_Tickets)
        Me.tabOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabOptions.Location = New System.Drawing.Point(0, 0)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(348, 531)
        Me.tabOptions.TabIndex = 5
        '
        'tabOptions_GUI
        '
        Me.tabOptions_GUI.AutoScroll = True
        Me.tabOptions_GUI.Controls.Add(Me.Label24)
        Me.tabOptions_GUI.Controls.Add(Me.boxColors)
        Me.tabOptions_GUI.DockPadding.All = 2
        Me.tabOptions_GUI.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions_GUI.Name = "tabOptions_GUI"
        Me.tabOptions_GUI.Size = New System.Drawing.Size(340, 505)
        Me.tabOptions_GUI.TabIndex = 0
        Me.tabOptions_GUI.Text = "User Interface"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(18, 472)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(304, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "The settings apply to the local user only."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabOptions_Windows
        '
        Me.tabOptions_Windows.Controls.Add(Me.boxWindows)
        Me.tabOptions_Windows.DockPadding.All = 2
        Me.tabOptions_Windows.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions_Windows.Name = "tabOptions_Windows"
        Me.tabOptions_Windows.Size = New System.Drawing.Size(340, 505)
        Me.tabOptions_Windows.TabIndex = 3
        Me.tabOptions_Windows.Text = "Windows"
        '
        'boxWindows
        '
        Me.boxWindows.Controls.Add(Me.pnlWinChecks)
        Me.boxWindows.Controls.Add(Me.pnlWinHeader)
        Me.boxWindows.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxWindows.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxWindows.Location = New System.Drawing.Point(2, 2)
        Me.boxWindows.Name = "boxWindows"
        Me.boxWindows.Size = New System.Drawing.Size(336, 478)
        Me.boxWindows.TabIndex = 3
        Me.boxWindows.TabStop = False
        Me.boxWindows.Text = "MDI Window Control"
        '
        'pnlWinChecks
        '
        Me.pnlWinChecks.Controls.Add(Me.chkAgentWizard)
        Me.pnlWinChecks.Controls.Add(Me.chkTechCenter)
        Me.pnlWinChecks.Controls.Add(Me.chkProjects)
        Me.pnlWinChecks.Controls.Add(Me.chkTimesheet)
        Me.pnlWinChecks.Controls.Add(Me.chkTickets)
        Me.pnlWinChecks.Controls.Add(Me.chkConfig)
        Me.pnlWinChecks.Controls.Add(Me.chkSensors)
        Me.pnlWinChecks.Controls.Add(Me.chkReport)
        Me.pnlWinChecks.Controls.Add(Me.chkHistory)
        Me.pnlWinChecks.Controls.Add(Me.chkComputer)
        Me.pnlWinChecks.Controls.Add(Me.chkUser)
        Me.pnlWinChecks.Controls.Add(Me.chkContacts)
        Me.pnlWinChecks.Controls.Add(Me.btnClear)
        Me.pnlWinChecks.Controls.Add(Me.chkLocation)
        Me.pnlWinChecks.Controls.Add(Me.chkClients)
        Me.pnlWinChecks.Controls.Add(Me.chkAgents)
        Me.pnlWinChecks.Controls.Add(Me.chkAlerts)
        Me.pnlWinChecks.Controls.Add(Me.Label23)
        Me.pnlWinChecks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWinChecks.DockPadding.All = 10
        Me.pnlWinChecks.Location = New System.Drawing.Point(3, 68)
        Me.pnlWinChecks.Name = "pnlWinChecks"
        Me.pnlWinChecks.Size = New System.Drawing.Size(330, 407)
        Me.pnlWinChecks.TabIndex = 1
        '
        'chkAgentWizard
        '
        Me.chkAgentWizard.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAgentWizard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAgentWizard.Location = New System.Drawing.Point(10, 325)
        Me.chkAgentWizard.Name = "chkAgentWizard"
        Me.chkAgentWizard.Size = New System.Drawing.Size(310, 21)
        Me.chkAgentWizard.TabIndex = 11
        Me.chkAgentWizard.Tag = "AgentWizard"
        Me.chkAgentWizard.Text = "     Agent Wizard"
        '
        'chkTechCenter
        '
        Me.chkTechCenter.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTechCenter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTechCenter.Location = New System.Drawing.Point(10, 304)
        Me.chkTechCenter.Name = "chkTechCenter"
        Me.chkTechCenter.Size = New System.Drawing.Size(310, 21)
        Me.chkTechCenter.TabIndex = 10
        Me.chkTechCenter.Tag = "TechCenter"
        Me.chkTechCenter.Text = "     Tech Center"
        '
        'chkProjects
        '
        Me.chkProjects.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkProjects.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkProjects.Location = New System.Drawing.Point(10, 283)
        Me.chkProjects.Name = "chkProjects"
        Me.chkProjects.Size = New System.Drawing.Size(310, 21)
        Me.chkProjects.TabIndex = 9
        Me.chkProjects.Tag = "Projects"
        Me.chkProjects.Text = "     Projects"
        '
        'chkTimesheet
        '
        Me.chkTimesheet.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTimesheet.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTimesheet.Location = New System.Drawing.Point(10, 262)
        Me.chkTimesheet.Name = "chkTimesheet"
        Me.chkTimesheet.Size = New System.Drawing.Size(310, 21)
        Me.chkTimesheet.TabIndex = 6
        Me.chkTimesheet.Tag = "Timesheet"
        Me.chkTimesheet.Text = "     Timesheet"
        '
        'chkTickets
        '
        Me.chkTickets.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTickets.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTickets.Location = New System.Drawing.Point(10, 241)
        Me.chkTickets.Name = "chkTickets"
        Me.chkTickets.Size = New System.Drawing.Size(310, 21)
        Me.chkTickets.TabIndex = 5
        Me.chkTickets.Tag = "Tickets"
        Me.chkTickets.Text = "     Tickets"
        '
        'chkConfig
        '
        Me.chkConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkConfig.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkConfig.Location = New System.Drawing.Point(10, 220)
        Me.chkConfig.Name = "chkConfig"
        Me.chkConfig.Size = New System.Drawing.Size(310, 21)
        Me.chkConfig.TabIndex = 4
        Me.chkConfig.Tag = "Config"
        Me.chkConfig.Text = "     Config"
        '
        'chkSensors
        '
        Me.chkSensors.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSensors.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSensors.Location = New System.Drawing.Point(10, 199)
        Me.chkSensors.Name = "chkSensors"
        Me.chkSensors.Size = New System.Drawing.Size(310, 21)
        Me.chkSensors.TabIndex = 3
        Me.chkSensors.Tag = "Sensors"
        Me.chkSensors.Text = "     Dashboard"
        '
        'chkReport
        '
        Me.chkReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkReport.Location = New System.Drawing.Point(10, 178)
        Me.chkReport.Name = "chkReport"
        Me.chkReport.Size = New System.Drawing.Size(310, 21)
        Me.chkReport.TabIndex = 0
        Me.chkReport.Tag = "Reports"
        Me.chkReport.Text = "     Report Output"
        '
        'chkHistory
        '
        Me.chkHistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkHistory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkHistory.Location = New System.Drawing.Point(10, 157)
        Me.chkHistory.Name = "chkHistory"
        Me.chkHistory.Size = New System.Drawing.Size(310, 21)
        Me.chkHistory.TabIndex = 2
        Me.chkHistory.Tag = "History"
        Me.chkHistory.Text = "     History Output"
        '
        'chkComputer
        '
        Me.chkComputer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkComputer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkComputer.Location = New System.Drawing.Point(10, 136)
        Me.chkComputer.Name = "chkComputer"
        Me.chkComputer.Size = New System.Drawing.Size(310, 21)
        Me.chkComputer.TabIndex = 0
        Me.chkComputer.Tag = "Computers"
        Me.chkComputer.Text = "     Computer Output"
        '
        'chkUser
        '
        Me.chkUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUser.Location = New System.Drawing.Point(10, 115)
        Me.chkUser.Name = "chkUser"
        Me.chkUser.Size = New System.Drawing.Size(310, 21)
        Me.chkUser.TabIndex = 0
        Me.chkUser.Tag = "Users"
        Me.chkUser.Text = "     User Manager"
        '
        'chkContacts
        '
        Me.chkContacts.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkContacts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkContacts.Location = New System.Drawing.Point(10, 94)
        Me.chkContacts.Name = "chkContacts"
        Me.chkContacts.Size = New System.Drawing.Size(310, 21)
        Me.chkContacts.TabIndex = 0
        Me.chkContacts.Tag = "Contacts"
        Me.chkContacts.Text = "     Contact Manager"
        '
        'btnClear
        '
        Me.btnClear.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(10, 378)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(310, 19)
        Me.btnClear.TabIndex = 7
        Me.btnClear.Text = "Clear Window Positions"
        '
        'chkLocation
        '
        Me.chkLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkLocation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLocation.Location = New System.Drawing.Point(10, 73)
        Me.chkLocation.Name = "chkLocation"
        Me.chkLocation.Size = New System.Drawing.Size(310, 21)
        Me.chkLocation.TabIndex = 8
        Me.chkLocation.Tag = "Locations"
        Me.chkLocation.Text = "     Location Magager"
        '
        'chkClients
        '
        Me.chkClients.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkClients.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkClients.Location = New System.Drawing.Point(10, 52)
        Me.chkClients.Name = "chkClients"
        Me.chkClients.Size = New System.Drawing.Size(310, 21)
        Me.chkClients.TabIndex = 0
        Me.chkClients.Tag = "Clients"
        Me.chkClients.Text = "     Client Magager"
        '
        'chkAgents
        '
        Me.chkAgents.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAgents.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAgents.Location = New System.Drawing.Point(10, 31)
        Me.chkAgents.Name = "chkAgents"
        Me.chkAgents.Size = New System.Drawing.Size(310, 21)
        Me.chkAgents.TabIndex = 0
        Me.chkAgents.Tag = "Agents"
        Me.chkAgents.Text = "     Agent Manager"
        '
        'chkAlerts
        '
        Me.chkAlerts.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAlerts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAlerts.Location = New System.Drawing.Point(10, 10)
        Me.chkAlerts.Name = "chkAlerts"
        Me.chkAlerts.Size = New System.Drawing.Size(310, 21)
        Me.chkAlerts.TabIndex = 1
        Me.chkAlerts.Tag = "Alerts"
        Me.chkAlerts.Text = "     Alerts Window"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 352)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(304, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "The settings apply to the local user only."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWinHeader
        '
        Me.pnlWinHeader.Controls.Add(Me.lblWindow)
        Me.pnlWinHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlWinHeader.DockPadding.All = 5
        Me.pnlWinHeader.Location = New System.Drawing.Point(3, 16)
        Me.pnlWinHeader.Name = "pnlWinHeader"
        Me.pnlWinHeader.Size = New System.Drawing.Size(330, 52)
        Me.pnlWinHeader.TabIndex = 0
        '
        'lblWindow
        '
        Me.lblWindow.BackColor = System.Drawing.Color.LightYellow
        Me.lblWindow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWindow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWindow.Location = New System.Drawing.Point(5, 5)
        Me.lblWindow.Name = "lblWindow"
        Me.lblWindow.Size = New System.Drawing.Size(320, 42)
        Me.lblWindow.TabIndex = 0
        Me.lblWindow.Text = "Check the boxes if you want the windows to open inside the EvvaLin Client Window."
        Me.lblWindow.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'tabOptions_Options
        '
        Me.tabOptions_Options.Controls.Add(Me.Label26)
        Me.tabOptions_Options.Controls.Add(Me.GroupBox11)
        Me.tabOptions_Options.Controls.Add(Me.boxWarning)
        Me.tabOptions_Options.DockPadding.All = 2
        Me.tabOptions_Options.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions_Options.Name = "tabOptions_Options"
        Me.tabOptions_Options.Size = New System.Drawing.Size(340, 505)
        Me.tabOptions_Options.TabIndex = 4
        Me.tabOptions_Options.Text = "Options"
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Location = New System.Drawing.Point(2, 208)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(336, 16)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "The settings apply to the local user only."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Panel33)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox11.Location = New System.Drawing.Point(2, 160)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(336, 48)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Microsoft® Office Word®"
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.chkLoadWord)
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel33.DockPadding.All = 5
        Me.Panel33.Location = New System.Drawing.Point(3, 16)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(330, 29)
        Me.Panel33.TabIndex = 8
        '
        'chkLoadWord
        '
        Me.chkLoadWord.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkLoadWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLoadWord.Location = New System.Drawing.Point(5, 5)
        Me.chkLoadWord.Name = "chkLoadWord"
        Me.chkLoadWord.Size = New System.Drawing.Size(320, 21)
        Me.chkLoadWord.TabIndex = 8
        Me.chkLoadWord.Tag = "LoadWord"
        Me.chkLoadWord.Text = "     Enable Spellcheck"
        '
        'boxWarning
        '
        Me.boxWarning.Controls.Add(Me.Panel7)
        Me.boxWarning.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxWarning.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxWarning.Location = New System.Drawing.Point(2, 2)
        Me.boxWarning.Name = "boxWarning"
        Me.boxWarning.Size = New System.Drawing.Size(336, 158)
        Me.boxWarning.TabIndex = 5
        Me.boxWarning.TabStop = False
        Me.boxWarning.Text = "System Options"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.chkOpenTicket)
        Me.Panel7.Controls.Add(Me.chkUpdateStatus)
        Me.Panel7.Controls.Add(Me.chkShowToolTips)
        Me.Panel7.Controls.Add(Me.chkShowPasswords)
        Me.Panel7.Controls.Add(Me.chkAutoFastTalk)
        Me.Panel7.Controls.Add(Me.chkShowFastTalk)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.DockPadding.All = 5
        Me.Panel7.Location = New System.Drawing.Point(3, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(330, 139)
        Me.Panel7.TabIndex = 0
        '
        'chkOpenTicket
        '
        Me.chkOpenTicket.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkOpenTicket.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkOpenTicket.Location = New System.Drawing.Point(5, 110)
        Me.chkOpenTicket.Name = "chkOpenTicket"
        Me.chkOpenTicket.Size = New System.Drawing.Size(320, 24)
        Me.chkOpenTicket.TabIndex = 8
        Me.chkOpenTicket.Tag = "OpenTicket"
        Me.chkOpenTicket.Text = "     Open Ticket when created from alerts."
        '
        'chkUpdateStatus
        '
        Me.chkUpdateStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkUpdateStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUpdateStatus.Location = New System.Drawing.Point(5, 89)
        Me.chkUpdateStatus.Name = "chkUpdateStatus"
        Me.chkUpdateStatus.Size = New System.Drawing.Size(320, 21)
        Me.chkUpdateStatus.TabIndex = 6
        Me.chkUpdateStatus.Tag = "UpdateStatus"
        Me.chkUpdateStatus.Text = "     Auto Update Status Bars"
        '
        'chkShowToolTips
        '
        Me.chkShowToolTips.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkShowToolTips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowToolTips.Location = New System.Drawing.Point(5, 68)
        Me.chkShowToolTips.Name = "chkShowToolTips"
        Me.chkShowToolTips.Size = New System.Drawing.Size(320, 21)
        Me.chkShowToolTips.TabIndex = 4
        Me.chkShowToolTips.Tag = "ShowToolTips"
        Me.chkShowToolTips.Text = "     Show Tool Tips"
        '
        'chkShowPasswords
        '
        Me.chkShowPasswords.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkShowPasswords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowPasswords.Location = New System.Drawing.Point(5, 47)
        Me.chkShowPasswords.Name = "chkShowPasswords"
        Me.chkShowPasswords.Size = New System.Drawing.Size(320, 21)
        Me.chkShowPasswords.TabIndex = 5
        Me.chkShowPasswords.Tag = "ShowPasswords"
        Me.chkShowPasswords.Text = "     Show Passwords"
        '
        'chkAutoFastTalk
        '
        Me.chkAutoFastTalk.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAutoFastTalk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoFastTalk.Location = New System.Drawing.Point(5, 26)
        Me.chkAutoFastTalk.Name = "chkAutoFastTalk"
        Me.chkAutoFastTalk.Size = New System.Drawing.Size(320, 21)
        Me.chkAutoFastTalk.TabIndex = 7
        Me.chkAutoFastTalk.Tag = "AutoFastTalk"
        Me.chkAutoFastTalk.Text = "     Auto Issue FastTalk on Window Open"
        '
        'chkShowFastTalk
        '
        Me.chkShowFastTalk.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkShowFastTalk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowFastTalk.Location = New System.Drawing.Point(5, 5)
        Me.chkShowFastTalk.Name = "chkShowFastTalk"
        Me.chkShowFastTalk.Size = New System.Drawing.Size(320, 21)
        Me.chkShowFastTalk.TabIndex = 3
        Me.chkShowFastTalk.Tag = "ShowFastTalk"
        Me.chkShowFastTalk.Text = "     Show FastTalk"
        '
        'TabOptions_Config
        '
        Me.TabOptions_Config.Controls.Add(Me.Label28)
        Me.TabOptions_Config.Controls.Add(Me.gbxCRM)
        Me.TabOptions_Config.Controls.Add(Me.gbxOutlook)
        Me.TabOptions_Config.Controls.Add(Me.GroupBox3)
        Me.TabOptions_Config.Controls.Add(Me.GroupBox2)
        Me.TabOptions_Config.Controls.Add(Me.Button2)
        Me.TabOptions_Config.DockPadding.All = 2
        Me.TabOptions_Config.Location = New System.Drawing.Point(4, 22)
        Me.TabOptions_Config.Name = "TabOptions_Config"
        Me.TabOptions_Config.Size = New System.Drawing.Size(340, 505)
        Me.TabOptions_Config.TabIndex = 2
        Me.TabOptions_Config.Text = "Config"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(9, 480)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(230, 16)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "The settings are system wide."
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbxCRM
        '
        Me.gbxCRM.Controls.Add(Me.Panel32)
        Me.gbxCRM.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCRM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxCRM.Location = New System.Drawing.Point(2, 429)
        Me.gbxCRM.Name = "gbxCRM"
        Me.gbxCRM.Size = New System.Drawing.Size(336, 43)
        Me.gbxCRM.TabIndex = 11
        Me.gbxCRM.TabStop = False
        Me.gbxCRM.Text = "Microsoft® CRM"
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.txtCRMURL)
        Me.Panel32.Controls.Add(Me.Label21)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel32.Location = New System.Drawing.Point(3, 16)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(330, 22)
        Me.Panel32.TabIndex = 4
        '
        'txtCRMURL
        '
        Me.txtCRMURL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCRMURL.Location = New System.Drawing.Point(100, 0)
        Me.txtCRMURL.Name = "txtCRMURL"
        Me.txtCRMURL.Size = New System.Drawing.Size(230, 20)
        Me.txtCRMURL.TabIndex = 1
        Me.txtCRMURL.Text = ""
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 22)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "URL"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxOutlook
        '
        Me.gbxOutlook.Controls.Add(Me.Panel29)
        Me.gbxOutlook.Controls.Add(Me.GroupBox6)
        Me.gbxOutlook.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxOutlook.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxOutlook.Location = New System.Drawing.Point(2, 226)
        Me.gbxOutlook.Name = "gbxOutlook"
        Me.gbxOutlook.Size = New System.Drawing.Size(336, 203)
        Me.gbxOutlook.TabIndex = 10
        Me.gbxOutlook.TabStop = False
        Me.gbxOutlook.Text = "Microsoft® Office Outlook®"
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.GroupBox9)
        Me.Panel29.Controls.Add(Me.txtSysMailbox)
        Me.Panel29.Controls.Add(Me.Label18)
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel29.Location = New System.Drawing.Point(3, 16)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(159, 184)
        Me.Panel29.TabIndex = 3
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkShowInterface)
        Me.GroupBox9.Controls.Add(Me.chkAppSystem)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox9.Location = New System.Drawing.Point(0, 48)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(159, 66)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Appointments"
        '
        'chkShowInterface
        '
        Me.chkShowInterface.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkShowInterface.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowInterface.Location = New System.Drawing.Point(3, 40)
        Me.chkShowInterface.Name = "chkShowInterface"
        Me.chkShowInterface.Size = New System.Drawing.Size(153, 24)
        Me.chkShowInterface.TabIndex = 1
        Me.chkShowInterface.Text = "Show Interface"
        '
        'chkAppSystem
        '
        Me.chkAppSystem.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAppSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAppSystem.Location = New System.Drawing.Point(3, 16)
        Me.chkAppSystem.Name = "chkAppSystem"
        Me.chkAppSystem.Size = New System.Drawing.Size(153, 24)
        Me.chkAppSystem.TabIndex = 0
        Me.chkAppSystem.Text = "Create in System Mailbox"
        '
        'txtSysMailbox
        '
        Me.txtSysMailbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSysMailbox.Location = New System.Drawing.Point(0, 28)
        Me.txtSysMailbox.Name = "txtSysMailbox"
        Me.txtSysMailbox.Size = New System.Drawing.Size(159, 20)
        Me.txtSysMailbox.TabIndex = 2
        Me.txtSysMailbox.Text = ""
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(159, 28)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "System Mailbox"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkTaskSystem)
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox6.Location = New System.Drawing.Point(170, 16)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(163, 184)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Create Tasks"
        '
        'chkTaskSystem
        '
        Me.chkTaskSystem.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskSystem.Location = New System.Drawing.Point(3, 162)
        Me.chkTaskSystem.Name = "chkTaskSystem"
        Me.chkTaskSystem.Size = New System.Drawing.Size(157, 24)
        Me.chkTaskSystem.TabIndex = 0
        Me.chkTaskSystem.Text = "Create in System Mailbox"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkTaskFinPri)
        Me.GroupBox8.Controls.Add(Me.chkTaskFinDue)
        Me.GroupBox8.Controls.Add(Me.chkTaskFinEvery)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox8.Location = New System.Drawing.Point(3, 90)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(157, 72)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Finish Ticket FollowUP"
        '
        'chkTaskFinPri
        '
        Me.chkTaskFinPri.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskFinPri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskFinPri.Location = New System.Drawing.Point(3, 51)
        Me.chkTaskFinPri.Name = "chkTaskFinPri"
        Me.chkTaskFinPri.Size = New System.Drawing.Size(151, 19)
        Me.chkTaskFinPri.TabIndex = 4
        Me.chkTaskFinPri.Text = "High Priority Tickets"
        '
        'chkTaskFinDue
        '
        Me.chkTaskFinDue.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskFinDue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskFinDue.Location = New System.Drawing.Point(3, 32)
        Me.chkTaskFinDue.Name = "chkTaskFinDue"
        Me.chkTaskFinDue.Size = New System.Drawing.Size(151, 19)
        Me.chkTaskFinDue.TabIndex = 3
        Me.chkTaskFinDue.Text = "Tickets With Duedates"
        '
        'chkTaskFinEvery
        '
        Me.chkTaskFinEvery.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskFinEvery.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskFinEvery.Location = New System.Drawing.Point(3, 16)
        Me.chkTaskFinEvery.Name = "chkTaskFinEvery"
        Me.chkTaskFinEvery.Size = New System.Drawing.Size(151, 16)
        Me.chkTaskFinEvery.TabIndex = 2
        Me.chkTaskFinEvery.Text = "All Tickets."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkTaskOpenPri)
        Me.GroupBox7.Controls.Add(Me.chkTaskOpenDue)
        Me.GroupBox7.Controls.Add(Me.chkTaskOpenEvery)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(157, 74)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Open Ticket"
        '
        'chkTaskOpenPri
        '
        Me.chkTaskOpenPri.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskOpenPri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskOpenPri.Location = New System.Drawing.Point(3, 50)
        Me.chkTaskOpenPri.Name = "chkTaskOpenPri"
        Me.chkTaskOpenPri.Size = New System.Drawing.Size(151, 19)
        Me.chkTaskOpenPri.TabIndex = 5
        Me.chkTaskOpenPri.Text = "High Priority Tickets"
        '
        'chkTaskOpenDue
        '
        Me.chkTaskOpenDue.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskOpenDue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskOpenDue.Location = New System.Drawing.Point(3, 36)
        Me.chkTaskOpenDue.Name = "chkTaskOpenDue"
        Me.chkTaskOpenDue.Size = New System.Drawing.Size(151, 14)
        Me.chkTaskOpenDue.TabIndex = 1
        Me.chkTaskOpenDue.Text = "Tickets With Duedates"
        '
        'chkTaskOpenEvery
        '
        Me.chkTaskOpenEvery.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkTaskOpenEvery.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTaskOpenEvery.Location = New System.Drawing.Point(3, 16)
        Me.chkTaskOpenEvery.Name = "chkTaskOpenEvery"
        Me.chkTaskOpenEvery.Size = New System.Drawing.Size(151, 20)
        Me.chkTaskOpenEvery.TabIndex = 0
        Me.chkTaskOpenEvery.Text = "Every Ticket"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel25)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(2, 118)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(336, 108)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "LTShare"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Label17)
        Me.Panel25.Controls.Add(Me.Panel30)
        Me.Panel25.Controls.Add(Me.Panel31)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(3, 16)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(330, 89)
        Me.Panel25.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Location = New System.Drawing.Point(0, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(330, 45)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "The server the path is accessed by the IIS Server. The remote path is accessed fr" & _
            "om the Control Center. Both Paths must point to the same folder."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.txtLTshare)
        Me.Panel30.Controls.Add(Me.Label19)
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel30.Location = New System.Drawing.Point(0, 22)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(330, 22)
        Me.Panel30.TabIndex = 3
        '
        'txtLTshare
        '
        Me.txtLTshare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLTshare.Location = New System.Drawing.Point(100, 0)
        Me.txtLTshare.Name = "txtLTshare"
        Me.txtLTshare.Size = New System.Drawing.Size(230, 20)
        Me.txtLTshare.TabIndex = 1
        Me.txtLTshare.Text = ""
        '
        'Label19
        '
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 22)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Remote Path"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.txtLLTshare)
        Me.Panel31.Controls.Add(Me.Label20)
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel31.Location = New System.Drawing.Point(0, 0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(330, 22)
        Me.Panel31.TabIndex = 2
        '
        'txtLLTshare
        '
        Me.txtLLTshare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLLTshare.Location = New System.Drawing.Point(100, 0)
        Me.txtLLTshare.Name = "txtLLTshare"
        Me.txtLLTshare.Size = New System.Drawing.Size(230, 20)
        Me.txtLLTshare.TabIndex = 1
        Me.txtLLTshare.Text = ""
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 22)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Server Local Path"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel24)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(336, 116)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Redirector"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Label13)
        Me.Panel24.Controls.Add(Me.Panel26)
        Me.Panel24.Controls.Add(Me.Panel27)
        Me.Panel24.Controls.Add(Me.Panel28)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(3, 16)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(330, 97)
        Me.Panel24.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Location = New System.Drawing.Point(0, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(330, 23)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Hostname will be resolved from the remote machine."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.txtRPass)
        Me.Panel26.Controls.Add(Me.Label14)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 44)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(330, 22)
        Me.Panel26.TabIndex = 4
        '
        'txtRPass
        '
        Me.txtRPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRPass.Location = New System.Drawing.Point(100, 0)
        Me.txtRPass.Name = "txtRPass"
        Me.txtRPass.Size = New System.Drawing.Size(230, 20)
        Me.txtRPass.TabIndex = 1
        Me.txtRPass.Text = ""
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 22)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Passcode"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.txtRPort)
        Me.Panel27.Controls.Add(Me.Label15)
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel27.Location = New System.Drawing.Point(0, 22)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(330, 22)
        Me.Panel27.TabIndex = 3
        '
        'txtRPort
        '
        Me.txtRPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRPort.Location = New System.Drawing.Point(100, 0)
        Me.txtRPort.Name = "txtRPort"
        Me.txtRPort.Size = New System.Drawing.Size(230, 20)
        Me.txtRPort.TabIndex = 1
        Me.txtRPort.Text = ""
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 22)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Port"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.txtRHostname)
        Me.Panel28.Controls.Add(Me.Label16)
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel28.Location = New System.Drawing.Point(0, 0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(330, 22)
        Me.Panel28.TabIndex = 2
        '
        'txtRHostname
        '
        Me.txtRHostname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRHostname.Location = New System.Drawing.Point(100, 0)
        Me.txtRHostname.Name = "txtRHostname"
        Me.txtRHostname.Size = New System.Drawing.Size(230, 20)
        Me.txtRHostname.TabIndex = 1
        Me.txtRHostname.Text = ""
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 22)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Hostname"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(264, 480)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Save"
        '
        'tabOptions_Tickets
        '
        Me.tabOptions_Tickets.Controls.Add(Me.Label27)
        Me.tabOptions_Tickets.Controls.Add(Me.gbxMail)
        Me.tabOptions_Tickets.Controls.Add(Me.GroupBox1)
        Me.tabOptions_Tickets.Controls.Add(Me.GroupBox4)
        Me.tabOptions_Tickets.Controls.Add(Me.Button1)
        Me.tabOptions_Tickets.DockPadding.All = 2
        Me.tabOptions_Tickets.Location = New System.Drawing.Point(4, 22)
        Me.tabOptions_Tickets.Name = "tabOptions_Tickets"
        Me.tabOptions_Tickets.Size = New System.Drawing.Size(340, 505)
        Me.tabOptions_Tickets.TabIndex = 1
        Me.tabOptions_Tickets.Text = "Ticketing"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(16, 420)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(304, 16)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "The settings are system wide."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbxMail
        '
        Me.gbxMail.Controls.Add(Me.Panel22)
        Me.gbxMail.Controls.Add(Me.Panel21)
        Me.gbxMail.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxMail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxMail.Location = New System.Drawing.Point(2, 342)
        Me.gbxMail.Name = "gbxMail"
        Me.gbxMail.Size = New System.Drawing.Size(336, 71)
        Me.gbxMail.TabIndex = 0
        Me.gbxMail.TabStop = False
        Me.gbxMail.Text = "Configuration"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.txtSitename)
        Me.Panel22.Controls.Add(Me.Label11)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel22.Location = New System.Drawing.Point(3, 38)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(330, 22)
        Me.Panel22.TabIndex = 6
        '
        'txtSitename
        '
        Me.txtSitename.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSitename.Location = New System.Drawing.Point(100, 0)
        Me.txtSitename.Name = "txtSitename"
        Me.txtSitename.Size = New System.Drawing.Size(230, 20)
        Me.txtSitename.TabIndex = 1
        Me.txtSitename.Text = ""
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 22)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Sitename"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.txtSubjectFilter)
        Me.Panel21.Controls.Add(Me.Label10)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel21.Location = New System.Drawing.Point(3, 16)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(330, 22)
        Me.Panel21.TabIndex = 5
        '
        'txtSubjectFilter
        '
        Me.txtSubjectFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubjectFilter.Location = New System.Drawing.Point(100, 0)
        Me.txtSubjectFilter.Name = "txtSubjectFilter"
        Me.txtSubjectFilter.Size = New System.Drawing.Size(230, 20)
        Me.txtSubjectFilter.TabIndex = 1
        Me.txtSubjectFilter.Text = ""
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 22)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Subject Filter"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel23)
        Me.GroupBox1.Controls.Add(Me.Panel20)
        Me.GroupBox1.Controls.Add(Me.Panel19)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(2, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 232)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Messages"
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.txtMessageFooter)
        Me.Panel23.Controls.Add(Me.Label12)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel23.Location = New System.Drawing.Point(3, 172)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(330, 54)
        Me.Panel23.TabIndex = 7
        '
        'txtMessageFooter
        '
        Me.txtMessageFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessageFooter.Location = New System.Drawing.Point(51, 0)
        Me.txtMessageFooter.Multiline = True
        Me.txtMessageFooter.Name = "txtMessageFooter"
        Me.txtMessageFooter.Size = New System.Drawing.Size(279, 54)
        Me.txtMessageFooter.TabIndex = 1
        Me.txtMessageFooter.Text = ""
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 54)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Footer"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.txtSupportFinish)
        Me.Panel20.Controls.Add(Me.Label9)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel20.Location = New System.Drawing.Point(3, 103)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(330, 69)
        Me.Panel20.TabIndex = 6
        '
        'txtSupportFinish
        '
        Me.txtSupportFinish.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSupportFinish.Location = New System.Drawing.Point(51, 0)
        Me.txtSupportFinish.Multiline = True
        Me.txtSupportFinish.Name = "txtSupportFinish"
        Me.txtSupportFinish.Size = New System.Drawing.Size(279, 69)
        Me.txtSupportFinish.TabIndex = 1
        Me.txtSupportFinish.Text = ""
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 69)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Finish"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.txtSupportMSG)
        Me.Panel19.Controls.Add(Me.Label8)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel19.Location = New System.Drawing.Point(3, 16)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(330, 87)
        Me.Panel19.TabIndex = 5
        '
        'txtSupportMSG
        '
        Me.txtSupportMSG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSupportMSG.Location = New System.Drawing.Point(51, 0)
        Me.txtSupportMSG.Multiline = True
        Me.txtSupportMSG.Name = "txtSupportMSG"
        Me.txtSupportMSG.Size = New System.Drawing.Size(279, 87)
        Me.txtSupportMSG.TabIndex = 1
        Me.txtSupportMSG.Text = ""
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 87)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Start"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel18)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(336, 108)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Mail Setup"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Panel17)
        Me.Panel18.Controls.Add(Me.Panel16)
        Me.Panel18.Controls.Add(Me.Panel15)
        Me.Panel18.Controls.Add(Me.Panel14)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(3, 16)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(330, 89)
        Me.Panel18.TabIndex = 6
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.txtMailPass)
        Me.Panel17.Controls.Add(Me.Label7)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 66)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(330, 22)
        Me.Panel17.TabIndex = 5
        '
        'txtMailPass
        '
        Me.txtMailPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailPass.Location = New System.Drawing.Point(100, 0)
        Me.txtMailPass.Name = "txtMailPass"
        Me.txtMailPass.Size = New System.Drawing.Size(230, 20)
        Me.txtMailPass.TabIndex = 1
        Me.txtMailPass.Text = ""
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 22)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Password"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.txtMailUser)
        Me.Panel16.Controls.Add(Me.Label6)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(0, 44)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(330, 22)
        Me.Panel16.TabIndex = 4
        '
        'txtMailUser
        '
        Me.txtMailUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailUser.Location = New System.Drawing.Point(100, 0)
        Me.txtMailUser.Name = "txtMailUser"
        Me.txtMailUser.Size = New System.Drawing.Size(230, 20)
        Me.txtMailUser.TabIndex = 1
        Me.txtMailUser.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Username"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.txtMailServer)
        Me.Panel15.Controls.Add(Me.Label5)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.Location = New System.Drawing.Point(0, 22)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(330, 22)
        Me.Panel15.TabIndex = 3
        '
        'txtMailServer
        '
        Me.txtMailServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailServer.Location = New System.Drawing.Point(100, 0)
        Me.txtMailServer.Name = "txtMailServer"
        Me.txtMailServer.Size = New System.Drawing.Size(230, 20)
        Me.txtMailServer.TabIndex = 1
        Me.txtMailServer.Text = ""
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Server Address"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.txtMailEmail)
        Me.Panel14.Controls.Add(Me.Label4)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(330, 22)
        Me.Panel14.TabIndex = 2
        '
        'txtMailEmail
        '
        Me.txtMailEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMailEmail.Location = New System.Drawing.Point(100, 0)
        Me.txtMailEmail.Name = "txtMailEmail"
        Me.txtMailEmail.Size = New System.Drawing.Size(230, 20)
        Me.txtMailEmail.TabIndex = 1
        Me.txtMailEmail.Text = ""
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Support Email"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(264, 480)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Save"
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(348, 531)
        Me.Controls.Add(Me.tabOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Text = "Options"
        Me.boxColors.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel50.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.pnlAgentFail.ResumeLayout(False)
        Me.pnlAgentOK.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.pnlMissingDrive.ResumeLayout(False)
        Me.pnlDrivesLabel.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.tabOptions_GUI.ResumeLayout(False)
        Me.tabOptions_Windows.ResumeLayout(False)
        Me.boxWindows.ResumeLayout(False)
        Me.pnlWinChecks.ResumeLayout(False)
        Me.pnlWinHeader.ResumeLayout(False)
        Me.tabOptions_Options.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.boxWarning.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TabOptions_Config.ResumeLayout(False)
        Me.gbxCRM.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.gbxOutlook.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.tabOptions_Tickets.ResumeLayout(False)
        Me.gbxMail.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
