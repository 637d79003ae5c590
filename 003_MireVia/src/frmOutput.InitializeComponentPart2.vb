Option Strict Off
Option Explicit On

Partial Public Class frmOutput
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()

        Me.lblSystemDrive.Location = New System.Drawing.Point(12, 17)
        Me.lblSystemDrive.Name = "lblSystemDrive"
        Me.lblSystemDrive.Size = New System.Drawing.Size(132, 15)
        Me.lblSystemDrive.TabIndex = 6
        Me.lblSystemDrive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblModel.Location = New System.Drawing.Point(60, 38)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(210, 15)
        Me.lblModel.TabIndex = 7
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFileSystem.BackColor = System.Drawing.Color.Gray
        Me.lblFileSystem.Location = New System.Drawing.Point(215, 17)
        Me.lblFileSystem.Name = "lblFileSystem"
        Me.lblFileSystem.Size = New System.Drawing.Size(54, 15)
        Me.lblFileSystem.TabIndex = 7
        Me.lblFileSystem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFreeGB.Location = New System.Drawing.Point(104, 160)
        Me.lblFreeGB.Name = "lblFreeGB"
        Me.lblFreeGB.Size = New System.Drawing.Size(57, 11)
        Me.lblFreeGB.TabIndex = 9
        Me.lblFreeGB.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCapacityGB.Location = New System.Drawing.Point(148, 18)
        Me.lblCapacityGB.Name = "lblCapacityGB"
        Me.lblCapacityGB.Size = New System.Drawing.Size(57, 12)
        Me.lblCapacityGB.TabIndex = 9
        Me.lblCapacityGB.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.keyUsedSpace.Caption = "Used Space"
        Me.keyUsedSpace.FillColor = System.Drawing.Color.Maroon
        Me.keyUsedSpace.Location = New System.Drawing.Point(9, 144)
        Me.keyUsedSpace.Name = "keyUsedSpace"
        Me.keyUsedSpace.Size = New System.Drawing.Size(84, 11)
        Me.keyUsedSpace.TabIndex = 13
        Me.lblType.Location = New System.Drawing.Point(12, 38)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(66, 15)
        Me.lblType.TabIndex = 8
        Me.lblType.Text = "Model"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boxFlags.BackColor = System.Drawing.Color.Gray
        Me.boxFlags.Controls.Add(Me.chkMaster)
        Me.boxFlags.Controls.Add(Me.chkEventFilter)
        Me.boxFlags.Controls.Add(Me.chkProcessFilter)
        Me.boxFlags.Controls.Add(Me.chkFastTalk)
        Me.boxFlags.Controls.Add(Me.chkBetaUpdate)
        Me.boxFlags.Controls.Add(Me.chkPropagate)
        Me.boxFlags.Controls.Add(Me.chkMonitorEnabled)
        Me.boxFlags.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxFlags.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxFlags.ForeColor = System.Drawing.Color.Black
        Me.boxFlags.Location = New System.Drawing.Point(5, 237)
        Me.boxFlags.Name = "boxFlags"
        Me.boxFlags.Size = New System.Drawing.Size(284, 51)
        Me.boxFlags.TabIndex = 9
        Me.boxFlags.TabStop = False
        Me.chkMaster.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMaster.ForeColor = System.Drawing.Color.Black
        Me.chkMaster.Location = New System.Drawing.Point(145, 32)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Size = New System.Drawing.Size(118, 14)
        Me.chkMaster.TabIndex = 3
        Me.chkMaster.Text = "Master Computer"
        Me.chkMaster.ThreeState = True
        Me.chkEventFilter.BackColor = System.Drawing.Color.Gray
        Me.chkEventFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEventFilter.Location = New System.Drawing.Point(190, 12)
        Me.chkEventFilter.Name = "chkEventFilter"
        Me.chkEventFilter.Size = New System.Drawing.Size(74, 18)
        Me.chkEventFilter.TabIndex = 2
        Me.chkEventFilter.Tag = ""
        Me.chkEventFilter.Text = "EventFilter"
        Me.chkProcessFilter.BackColor = System.Drawing.Color.Gray
        Me.chkProcessFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkProcessFilter.Location = New System.Drawing.Point(86, 12)
        Me.chkProcessFilter.Name = "chkProcessFilter"
        Me.chkProcessFilter.Size = New System.Drawing.Size(112, 18)
        Me.chkProcessFilter.TabIndex = 2
        Me.chkProcessFilter.Tag = ""
        Me.chkProcessFilter.Text = "Process Filter"
        Me.chkFastTalk.BackColor = System.Drawing.Color.Gray
        Me.chkFastTalk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFastTalk.Location = New System.Drawing.Point(7, 12)
        Me.chkFastTalk.Name = "chkFastTalk"
        Me.chkFastTalk.Size = New System.Drawing.Size(112, 18)
        Me.chkFastTalk.TabIndex = 1
        Me.chkFastTalk.Tag = ""
        Me.chkFastTalk.Text = "Fast Talk"
        Me.chkBetaUpdate.BackColor = System.Drawing.Color.Gray
        Me.chkBetaUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBetaUpdate.Location = New System.Drawing.Point(10, 53)
        Me.chkBetaUpdate.Name = "chkBetaUpdate"
        Me.chkBetaUpdate.Size = New System.Drawing.Size(112, 18)
        Me.chkBetaUpdate.TabIndex = 2
        Me.chkBetaUpdate.Tag = ""
        Me.chkBetaUpdate.Text = "Beta Update"
        Me.chkBetaUpdate.Visible = False
        Me.chkPropagate.BackColor = System.Drawing.Color.Gray
        Me.chkPropagate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPropagate.Location = New System.Drawing.Point(129, 53)
        Me.chkPropagate.Name = "chkPropagate"
        Me.chkPropagate.Size = New System.Drawing.Size(112, 18)
        Me.chkPropagate.TabIndex = 2
        Me.chkPropagate.Tag = ""
        Me.chkPropagate.Text = "Propagate"
        Me.chkPropagate.Visible = False
        Me.chkMonitorEnabled.BackColor = System.Drawing.Color.Gray
        Me.chkMonitorEnabled.Enabled = False
        Me.chkMonitorEnabled.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMonitorEnabled.Location = New System.Drawing.Point(7, 28)
        Me.chkMonitorEnabled.Name = "chkMonitorEnabled"
        Me.chkMonitorEnabled.Size = New System.Drawing.Size(112, 18)
        Me.chkMonitorEnabled.TabIndex = 2
        Me.chkMonitorEnabled.Tag = ""
        Me.chkMonitorEnabled.Text = "Monitoring Enabled"
        Me.boxIPs.Controls.Add(Me.pnlIPs_txts)
        Me.boxIPs.Controls.Add(Me.pnlIPs_lbls)
        Me.boxIPs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxIPs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxIPs.Location = New System.Drawing.Point(5, 288)
        Me.boxIPs.Name = "boxIPs"
        Me.boxIPs.Size = New System.Drawing.Size(284, 57)
        Me.boxIPs.TabIndex = 5
        Me.boxIPs.TabStop = False
        Me.pnlIPs_txts.Controls.Add(Me.txtRouterAddress)
        Me.pnlIPs_txts.Controls.Add(Me.lblRouterAddress)
        Me.pnlIPs_txts.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIPs_txts.DockPadding.All = 2
        Me.pnlIPs_txts.Location = New System.Drawing.Point(3, 33)
        Me.pnlIPs_txts.Name = "pnlIPs_txts"
        Me.pnlIPs_txts.Size = New System.Drawing.Size(278, 17)
        Me.pnlIPs_txts.TabIndex = 1
        Me.txtRouterAddress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRouterAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRouterAddress.Location = New System.Drawing.Point(92, 2)
        Me.txtRouterAddress.Name = "txtRouterAddress"
        Me.txtRouterAddress.ReadOnly = True
        Me.txtRouterAddress.Size = New System.Drawing.Size(184, 13)
        Me.txtRouterAddress.TabIndex = 0
        Me.txtRouterAddress.Text = "255.255.255.255"
        Me.lblRouterAddress.ContextMenu = Me.DAgentMnu
        Me.lblRouterAddress.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblRouterAddress.Location = New System.Drawing.Point(2, 2)
        Me.lblRouterAddress.Name = "lblRouterAddress"
        Me.lblRouterAddress.Size = New System.Drawing.Size(90, 13)
        Me.lblRouterAddress.TabIndex = 4
        Me.lblRouterAddress.Tag = "computers|RouterAddress|%RVF%||Computers.Name|txtRouterAddress|1"
        Me.lblRouterAddress.Text = "Router Address"
        Me.lblRouterAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlIPs_lbls.Controls.Add(Me.txtLocalAddress)
        Me.pnlIPs_lbls.Controls.Add(Me.lblLocalAddress)
        Me.pnlIPs_lbls.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIPs_lbls.DockPadding.All = 2
        Me.pnlIPs_lbls.Location = New System.Drawing.Point(3, 16)
        Me.pnlIPs_lbls.Name = "pnlIPs_lbls"
        Me.pnlIPs_lbls.Size = New System.Drawing.Size(278, 17)
        Me.pnlIPs_lbls.TabIndex = 0
        Me.txtLocalAddress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalAddress.Location = New System.Drawing.Point(92, 2)
        Me.txtLocalAddress.Name = "txtLocalAddress"
        Me.txtLocalAddress.ReadOnly = True
        Me.txtLocalAddress.Size = New System.Drawing.Size(184, 13)
        Me.txtLocalAddress.TabIndex = 0
        Me.txtLocalAddress.Text = "255.255.255.255"
        Me.lblLocalAddress.ContextMenu = Me.DAgentMnu
        Me.lblLocalAddress.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocalAddress.Location = New System.Drawing.Point(2, 2)
        Me.lblLocalAddress.Name = "lblLocalAddress"
        Me.lblLocalAddress.Size = New System.Drawing.Size(90, 13)
        Me.lblLocalAddress.TabIndex = 4
        Me.lblLocalAddress.Tag = "computers|LocalAddress|%RVF%||Computers.Name|txtLocalAddress|1"
        Me.lblLocalAddress.Text = "Local Address"
        Me.lblLocalAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boxLogin.BackColor = System.Drawing.Color.Gray
        Me.boxLogin.Controls.Add(Me.pnlUser)
        Me.boxLogin.Controls.Add(Me.pnlDomain)
        Me.boxLogin.Controls.Add(Me.pnlName)
        Me.boxLogin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxLogin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxLogin.Location = New System.Drawing.Point(5, 345)
        Me.boxLogin.Name = "boxLogin"
        Me.boxLogin.Size = New System.Drawing.Size(284, 77)
        Me.boxLogin.TabIndex = 14
        Me.boxLogin.TabStop = False
        Me.boxLogin.Text = "Pc Login Info"
        Me.pnlUser.Controls.Add(Me.cbxUserName)
        Me.pnlUser.Controls.Add(Me.lblUserName)
        Me.pnlUser.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUser.DockPadding.All = 2
        Me.pnlUser.Location = New System.Drawing.Point(3, 50)
        Me.pnlUser.Name = "pnlUser"
        Me.pnlUser.Size = New System.Drawing.Size(278, 26)
        Me.pnlUser.TabIndex = 15
        Me.cbxUserName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxUserName.IntegralHeight = False
        Me.cbxUserName.ItemHeight = 13
        Me.cbxUserName.Location = New System.Drawing.Point(90, 2)
        Me.cbxUserName.Name = "cbxUserName"
        Me.cbxUserName.Size = New System.Drawing.Size(186, 21)
        Me.cbxUserName.TabIndex = 4
        Me.lblUserName.ContextMenu = Me.DAgentMnu
        Me.lblUserName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUserName.Location = New System.Drawing.Point(2, 2)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(88, 22)
        Me.lblUserName.TabIndex = 4
        Me.lblUserName.Tag = "computers|Username|||Computers.Name||1"
        Me.lblUserName.Text = "User"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlDomain.Controls.Add(Me.txtDomain)
        Me.pnlDomain.Controls.Add(Me.lblDomain)
        Me.pnlDomain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDomain.DockPadding.All = 2
        Me.pnlDomain.Location = New System.Drawing.Point(3, 33)
        Me.pnlDomain.Name = "pnlDomain"
        Me.pnlDomain.Size = New System.Drawing.Size(278, 17)
        Me.pnlDomain.TabIndex = 15
        Me.txtDomain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDomain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDomain.Location = New System.Drawing.Point(92, 2)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.ReadOnly = True
        Me.txtDomain.Size = New System.Drawing.Size(184, 13)
        Me.txtDomain.TabIndex = 3
        Me.txtDomain.Text = ""
        Me.lblDomain.ContextMenu = Me.DAgentMnu
        Me.lblDomain.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDomain.Location = New System.Drawing.Point(2, 2)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(90, 13)
        Me.lblDomain.TabIndex = 2
        Me.lblDomain.Tag = "computers|Domain|%RVF%||Computers.Name|txtDomain|1"
        Me.lblDomain.Text = "Domain"
        Me.lblDomain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlName.Controls.Add(Me.txtName)
        Me.pnlName.Controls.Add(Me.lblName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.DockPadding.All = 2
        Me.pnlName.Location = New System.Drawing.Point(3, 16)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(278, 17)
        Me.pnlName.TabIndex = 15
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(92, 2)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(184, 13)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        Me.lblName.ContextMenu = Me.DAgentMnu
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(2, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(90, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Tag = "computers|Name|%RVF%||Computers.Name|txtName|1"
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boxVirusScanner.Controls.Add(Me.pnlVirusScanner)
        Me.boxVirusScanner.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxVirusScanner.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxVirusScanner.Location = New System.Drawing.Point(0, 422)
        Me.boxVirusScanner.Name = "boxVirusScanner"
        Me.boxVirusScanner.Size = New System.Drawing.Size(711, 40)
        Me.boxVirusScanner.TabIndex = 16
        Me.boxVirusScanner.TabStop = False
        Me.pnlVirusScanner.Controls.Add(Me.txtVirusScannerDate)
        Me.pnlVirusScanner.Controls.Add(Me.lblVirusScannerDate)
        Me.pnlVirusScanner.Controls.Add(Me.IND_VirusScanner)
        Me.pnlVirusScanner.Controls.Add(Me.txtVirusScanner)
        Me.pnlVirusScanner.Controls.Add(Me.lblVirusScanner)
        Me.pnlVirusScanner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVirusScanner.DockPadding.All = 2
        Me.pnlVirusScanner.Location = New System.Drawing.Point(3, 16)
        Me.pnlVirusScanner.Name = "pnlVirusScanner"
        Me.pnlVirusScanner.Size = New System.Drawing.Size(705, 21)
        Me.pnlVirusScanner.TabIndex = 1
        Me.txtVirusScannerDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVirusScannerDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVirusScannerDate.Location = New System.Drawing.Point(375, 2)
        Me.txtVirusScannerDate.Name = "txtVirusScannerDate"
        Me.txtVirusScannerDate.ReadOnly = True
        Me.txtVirusScannerDate.Size = New System.Drawing.Size(328, 13)
        Me.txtVirusScannerDate.TabIndex = 3
        Me.txtVirusScannerDate.Text = ""
        Me.lblVirusScannerDate.ContextMenu = Me.DAgentMnu
        Me.lblVirusScannerDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVirusScannerDate.Location = New System.Drawing.Point(285, 2)
        Me.lblVirusScannerDate.Name = "lblVirusScannerDate"
        Me.lblVirusScannerDate.Size = New System.Drawing.Size(90, 17)
        Me.lblVirusScannerDate.TabIndex = 2
        Me.lblVirusScannerDate.Tag = "computers|STR_TO_DATE(Computers.VirusDefs,'%Y%m%d')|DATE_ADD(Now(),INTERVAL -7 DA" & _
            "Y)|LENGTH(Computers.VirusDefs) >7 |Computers.Name||1"
        Me.lblVirusScannerDate.Text = " Definition Date"
        Me.IND_VirusScanner.BackColor = System.Drawing.SystemColors.ControlDark
        Me.IND_VirusScanner.Dock = System.Windows.Forms.DockStyle.Left
        Me.IND_VirusScanner.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IND_VirusScanner.Hatch = System.Drawing.Drawing2D.HatchStyle.LightDownwardDiagonal
        Me.IND_VirusScanner.isON = False
        Me.IND_VirusScanner.Location = New System.Drawing.Point(223, 2)
        Me.IND_VirusScanner.Name = "IND_VirusScanner"
        Me.IND_VirusScanner.offColor = System.Drawing.Color.Red
        Me.IND_VirusScanner.onColor = System.Drawing.Color.LimeGreen
        Me.IND_VirusScanner.Size = New System.Drawing.Size(62, 17)
        Me.IND_VirusScanner.TabIndex = 4
        Me.txtVirusScanner.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVirusScanner.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtVirusScanner.Location = New System.Drawing.Point(92, 2)
        Me.txtVirusScanner.Name = "txtVirusScanner"
        Me.txtVirusScanner.ReadOnly = True
        Me.txtVirusScanner.Size = New System.Drawing.Size(131, 13)
        Me.txtVirusScanner.TabIndex = 1
        Me.txtVirusScanner.Text = ""
        Me.lblVirusScanner.ContextMenu = Me.DAgentMnu
        Me.lblVirusScanner.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblVirusScanner.Location = New System.Drawing.Point(2, 2)
        Me.lblVirusScanner.Name = "lblVirusScanner"
        Me.lblVirusScanner.Size = New System.Drawing.Size(90, 17)
        Me.lblVirusScanner.TabIndex = 0
        Me.lblVirusScanner.Tag = "computers|VirusScanner|0||Computers.Name|txtVirusScanner|1"
        Me.lblVirusScanner.Text = "Virus Scanner"
        Me.tabInfo.BackColor = System.Drawing.Color.Gray
        Me.tabInfo.Controls.Add(Me.grpExtraData)
        Me.tabInfo.Controls.Add(Me.Splitter19)
        Me.tabInfo.Controls.Add(Me.Panel21)
        Me.tabInfo.DockPadding.All = 5
        Me.tabInfo.Location = New System.Drawing.Point(4, 40)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(711, 462)
        Me.tabInfo.TabIndex = 20
        Me.tabInfo.Text = "Info"
        Me.grpExtraData.BackColor = System.Drawing.Color.Gray
        Me.grpExtraData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpExtraData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpExtraData.Location = New System.Drawing.Point(291, 5)
        Me.grpExtraData.Name = "grpExtraData"
        Me.grpExtraData.Size = New System.Drawing.Size(415, 452)
        Me.grpExtraData.TabIndex = 21
        Me.grpExtraData.TabStop = False
        Me.grpExtraData.Text = "Extra Data"
        Me.Splitter19.Location = New System.Drawing.Point(288, 5)
        Me.Splitter19.Name = "Splitter19"
        Me.Splitter19.Size = New System.Drawing.Size(3, 452)
        Me.Splitter19.TabIndex = 24
        Me.Splitter19.TabStop = False
        Me.Panel21.Controls.Add(Me.boxComments)
        Me.Panel21.Controls.Add(Me.GroupBox3)
        Me.Panel21.Controls.Add(Me.boxID)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(5, 5)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(283, 452)
        Me.Panel21.TabIndex = 23
        Me.boxComments.BackColor = System.Drawing.Color.Gray
        Me.boxComments.ContextMenu = Me.DAgentMnu
        Me.boxComments.Controls.Add(Me.pnlComments)
        Me.boxComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxComments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxComments.Location = New System.Drawing.Point(0, 216)
        Me.boxComments.Name = "boxComments"
        Me.boxComments.Size = New System.Drawing.Size(283, 236)
        Me.boxComments.TabIndex = 22
        Me.boxComments.TabStop = False
        Me.boxComments.Text = "Comments"
        Me.pnlComments.Controls.Add(Me.txtComment)
        Me.pnlComments.Controls.Add(Me.Panel3)
        Me.pnlComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlComments.DockPadding.All = 5
        Me.pnlComments.Location = New System.Drawing.Point(3, 16)
        Me.pnlComments.Name = "pnlComments"
        Me.pnlComments.Size = New System.Drawing.Size(277, 217)
        Me.pnlComments.TabIndex = 20
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(5, 5)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(243, 207)
        Me.txtComment.TabIndex = 0
        Me.txtComment.Text = ""
        Me.Panel3.Controls.Add(Me.btnComments)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.DockPadding.Left = 5
        Me.Panel3.Location = New System.Drawing.Point(248, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(24, 207)
        Me.Panel3.TabIndex = 20
        Me.btnComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnComments.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnComments.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComments.Location = New System.Drawing.Point(5, 0)
        Me.btnComments.Name = "btnComments"
        Me.btnComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnComments.Size = New System.Drawing.Size(19, 207)
        Me.btnComments.TabIndex = 1
        Me.btnComments.Text = "Save"
        Me.btnComments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Controls.Add(Me.Panel16)
        Me.GroupBox3.Controls.Add(Me.Panel15)
        Me.GroupBox3.Controls.Add(Me.Panel14)
        Me.GroupBox3.Controls.Add(Me.Panel13)
        Me.GroupBox3.Controls.Add(Me.Panel12)
        Me.GroupBox3.Controls.Add(Me.Panel11)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(0, 96)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 120)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contact Info"
        Me.Panel16.Controls.Add(Me.txtCEmail)
        Me.Panel16.Controls.Add(Me.Label11)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.DockPadding.All = 2
        Me.Panel16.Location = New System.Drawing.Point(3, 101)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(277, 17)
        Me.Panel16.TabIndex = 22
        Me.txtCEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCEmail.Location = New System.Drawing.Point(92, 2)
        Me.txtCEmail.Name = "txtCEmail"
        Me.txtCEmail.ReadOnly = True
        Me.txtCEmail.Size = New System.Drawing.Size(183, 13)
        Me.txtCEmail.TabIndex = 5
        Me.txtCEmail.Text = ""
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Location = New System.Drawing.Point(2, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label11.Text = "Email"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel15.Controls.Add(Me.txtCFax)
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.DockPadding.All = 2
        Me.Panel15.Location = New System.Drawing.Point(3, 84)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(277, 17)
        Me.Panel15.TabIndex = 21
        Me.txtCFax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCFax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCFax.Location = New System.Drawing.Point(92, 2)
        Me.txtCFax.Name = "txtCFax"
        Me.txtCFax.ReadOnly = True
        Me.txtCFax.Size = New System.Drawing.Size(183, 13)
        Me.txtCFax.TabIndex = 5
        Me.txtCFax.Text = ""
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Location = New System.Drawing.Point(2, 2)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label10.Text = "Fax"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel14.Controls.Add(Me.txtCCell)
        Me.Panel14.Controls.Add(Me.Label9)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.DockPadding.All = 2
        Me.Panel14.Location = New System.Drawing.Point(3, 67)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(277, 17)
        Me.Panel14.TabIndex = 20
        Me.txtCCell.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCCell.Location = New System.Drawing.Point(92, 2)
        Me.txtCCell.Name = "txtCCell"
        Me.txtCCell.ReadOnly = True
        Me.txtCCell.Size = New System.Drawing.Size(183, 13)
        Me.txtCCell.TabIndex = 5
        Me.txtCCell.Text = ""
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Location = New System.Drawing.Point(2, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label9.Text = "Cell"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel13.Controls.Add(Me.txtCPhone)
        Me.Panel13.Controls.Add(Me.Label8)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.DockPadding.All = 2
        Me.Panel13.Location = New System.Drawing.Point(3, 50)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(277, 17)
        Me.Panel13.TabIndex = 19
        Me.txtCPhone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCPhone.Location = New System.Drawing.Point(92, 2)
        Me.txtCPhone.Name = "txtCPhone"
        Me.txtCPhone.ReadOnly = True
        Me.txtCPhone.Size = New System.Drawing.Size(183, 13)
        Me.txtCPhone.TabIndex = 5
        Me.txtCPhone.Text = ""
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label8.Location = New System.Drawing.Point(2, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label8.Text = "Phone"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel12.Controls.Add(Me.txtCLN)
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.DockPadding.All = 2
        Me.Panel12.Location = New System.Drawing.Point(3, 33)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(277, 17)
        Me.Panel12.TabIndex = 18
        Me.txtCLN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCLN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCLN.Location = New System.Drawing.Point(92, 2)
        Me.txtCLN.Name = "txtCLN"
        Me.txtCLN.ReadOnly = True
        Me.txtCLN.Size = New System.Drawing.Size(183, 13)
        Me.txtCLN.TabIndex = 5
        Me.txtCLN.Text = ""
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(2, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label7.Text = "Last Name"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel11.Controls.Add(Me.txtCFN)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.DockPadding.All = 2
        Me.Panel11.Location = New System.Drawing.Point(3, 16)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(277, 17)
        Me.Panel11.TabIndex = 17
        Me.txtCFN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCFN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCFN.Location = New System.Drawing.Point(92, 2)
        Me.txtCFN.Name = "txtCFN"
        Me.txtCFN.ReadOnly = True
        Me.txtCFN.Size = New System.Drawing.Size(183, 13)
        Me.txtCFN.TabIndex = 5
        Me.txtCFN.Text = ""
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(2, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.Label6.Text = "First Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.boxID.BackColor = System.Drawing.Color.Gray
        Me.boxID.Controls.Add(Me.Panel6)
        Me.boxID.Controls.Add(Me.Panel10)
        Me.boxID.Controls.Add(Me.pnlLocationID)
        Me.boxID.Controls.Add(Me.pnlClientID)
        Me.boxID.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxID.Location = New System.Drawing.Point(0, 0)
        Me.boxID.Name = "boxID"
        Me.boxID.Size = New System.Drawing.Size(283, 96)
        Me.boxID.TabIndex = 14
        Me.boxID.TabStop = False
        Me.boxID.Text = "Identification"
        Me.Panel6.Controls.Add(Me.txtAssetTag)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.DockPadding.All = 2
        Me.Panel6.Location = New System.Drawing.Point(3, 71)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(277, 24)
        Me.Panel6.TabIndex = 17
        Me.txtAssetTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssetTag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAssetTag.Location = New System.Drawing.Point(92, 2)
        Me.txtAssetTag.Name = "txtAssetTag"
        Me.txtAssetTag.Size = New System.Drawing.Size(183, 20)
        Me.txtAssetTag.TabIndex = 5
        Me.txtAssetTag.Text = ""
        Me.Label3.ContextMenu = Me.DAgentMnu
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "computers|AssetTag|||Computers.Name|txtAssetTag|1"
        Me.Label3.Text = "Asset Tag"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel10.Controls.Add(Me.cbxContacts)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.DockPadding.All = 2
        Me.Panel10.Location = New System.Drawing.Point(3, 49)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(277, 22)
        Me.Panel10.TabIndex = 18
        Me.cbxContacts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxContacts.Location = New System.Drawing.Point(92, 2)
        Me.cbxContacts.Name = "cbxContacts"
        Me.cbxContacts.Size = New System.Drawing.Size(183, 21)
        Me.cbxContacts.TabIndex = 5
        Me.Label5.ContextMenu = Me.DAgentMnu
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(2, 2)
        Me.Label5.Name = "Label5"
	End Sub
#End Region
End Class
