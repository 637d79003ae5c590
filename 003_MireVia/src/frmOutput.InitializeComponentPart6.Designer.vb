Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOutput))
        Me.btnNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNetwork.ForeColor = System.Drawing.Color.White
        Me.btnNetwork.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNetwork.ImageIndex = 12
        Me.btnNetwork.ImageList = Me.imgListMenu
        Me.btnNetwork.Location = New System.Drawing.Point(230, 0)
        Me.btnNetwork.Name = "btnNetwork"
        Me.btnNetwork.Size = New System.Drawing.Size(24, 23)
        Me.btnNetwork.TabIndex = 15
        Me.btnNetwork.TabStop = False
        Me.btnNetwork.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_Inventory.Location = New System.Drawing.Point(225, 0)
        Me.splitBar_Inventory.Name = "splitBar_Inventory"
        Me.splitBar_Inventory.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Inventory.TabIndex = 8
        Me.splitBar_Inventory.TabStop = False
        Me.btnInventory.BackColor = System.Drawing.Color.Transparent
        Me.btnInventory.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnInventory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInventory.ForeColor = System.Drawing.Color.White
        Me.btnInventory.Image = CType(resources.GetObject("btnInventory.Image"), System.Drawing.Image)
        Me.btnInventory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInventory.Location = New System.Drawing.Point(203, 0)
        Me.btnInventory.Name = "btnInventory"
        Me.btnInventory.Size = New System.Drawing.Size(22, 23)
        Me.btnInventory.TabIndex = 7
        Me.btnInventory.TabStop = False
        Me.btnInventory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_History.Location = New System.Drawing.Point(198, 0)
        Me.splitBar_History.Name = "splitBar_History"
        Me.splitBar_History.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_History.TabIndex = 2
        Me.splitBar_History.TabStop = False
        Me.splitBar_Dock.Dock = System.Windows.Forms.DockStyle.Right
        Me.splitBar_Dock.Location = New System.Drawing.Point(685, 0)
        Me.splitBar_Dock.Name = "splitBar_Dock"
        Me.splitBar_Dock.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Dock.TabIndex = 12
        Me.splitBar_Dock.TabStop = False
        Me.btnDockWindow.BackColor = System.Drawing.Color.Transparent
        Me.btnDockWindow.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDockWindow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDockWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDockWindow.ForeColor = System.Drawing.Color.White
        Me.btnDockWindow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDockWindow.ImageIndex = 4
        Me.btnDockWindow.ImageList = Me.imgButtons
        Me.btnDockWindow.Location = New System.Drawing.Point(690, 0)
        Me.btnDockWindow.Name = "btnDockWindow"
        Me.btnDockWindow.Size = New System.Drawing.Size(28, 23)
        Me.btnDockWindow.TabIndex = 11
        Me.btnDockWindow.TabStop = False
        Me.btnDockWindow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_LabVNC.Location = New System.Drawing.Point(165, 0)
        Me.splitBar_LabVNC.Name = "splitBar_LabVNC"
        Me.splitBar_LabVNC.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_LabVNC.TabIndex = 20
        Me.splitBar_LabVNC.TabStop = False
        Me.btnLabVNC.BackColor = System.Drawing.Color.Transparent
        Me.btnLabVNC.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnLabVNC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLabVNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLabVNC.ForeColor = System.Drawing.Color.White
        Me.btnLabVNC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLabVNC.ImageIndex = 20
        Me.btnLabVNC.ImageList = Me.imgListMenu
        Me.btnLabVNC.Location = New System.Drawing.Point(137, 0)
        Me.btnLabVNC.Name = "btnLabVNC"
        Me.btnLabVNC.Size = New System.Drawing.Size(28, 23)
        Me.btnLabVNC.TabIndex = 19
        Me.btnLabVNC.TabStop = False
        Me.btnLabVNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_FastTalk.Location = New System.Drawing.Point(132, 0)
        Me.splitBar_FastTalk.Name = "splitBar_FastTalk"
        Me.splitBar_FastTalk.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_FastTalk.TabIndex = 3
        Me.splitBar_FastTalk.TabStop = False
        Me.btnFastTalk.BackColor = System.Drawing.Color.Transparent
        Me.btnFastTalk.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFastTalk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFastTalk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFastTalk.ForeColor = System.Drawing.Color.White
        Me.btnFastTalk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFastTalk.ImageIndex = 0
        Me.btnFastTalk.ImageList = Me.imgFastTalk
        Me.btnFastTalk.Location = New System.Drawing.Point(104, 0)
        Me.btnFastTalk.Name = "btnFastTalk"
        Me.btnFastTalk.Size = New System.Drawing.Size(28, 23)
        Me.btnFastTalk.TabIndex = 1
        Me.btnFastTalk.TabStop = False
        Me.btnFastTalk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imgFastTalk.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgFastTalk.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgFastTalk.ImageStream = CType(resources.GetObject("imgFastTalk.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgFastTalk.TransparentColor = System.Drawing.Color.Transparent
        Me.splitBar_Refresh.Location = New System.Drawing.Point(99, 0)
        Me.splitBar_Refresh.Name = "splitBar_Refresh"
        Me.splitBar_Refresh.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Refresh.TabIndex = 6
        Me.splitBar_Refresh.TabStop = False
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.White
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.ImageIndex = 1
        Me.btnRefresh.ImageList = Me.imgButtons
        Me.btnRefresh.Location = New System.Drawing.Point(71, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(28, 23)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.TabStop = False
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_Begin.Location = New System.Drawing.Point(66, 0)
        Me.splitBar_Begin.Name = "splitBar_Begin"
        Me.splitBar_Begin.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Begin.TabIndex = 10
        Me.splitBar_Begin.TabStop = False
        Me.btnBegin.BackColor = System.Drawing.Color.Transparent
        Me.btnBegin.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnBegin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBegin.ForeColor = System.Drawing.Color.White
        Me.btnBegin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBegin.ImageIndex = 3
        Me.btnBegin.ImageList = Me.imgButtons
        Me.btnBegin.Location = New System.Drawing.Point(1, 0)
        Me.btnBegin.Name = "btnBegin"
        Me.btnBegin.Size = New System.Drawing.Size(65, 23)
        Me.btnBegin.TabIndex = 9
        Me.btnBegin.TabStop = False
        Me.btnBegin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtOldPass.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldPass.Location = New System.Drawing.Point(85, 5)
        Me.txtOldPass.Name = "txtOldPass"
        Me.txtOldPass.ReadOnly = True
        Me.txtOldPass.Size = New System.Drawing.Size(218, 20)
        Me.txtOldPass.TabIndex = 3
        Me.txtOldPass.Text = ""
        Me.lblOldPass.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblOldPass.Location = New System.Drawing.Point(5, 5)
        Me.lblOldPass.Name = "lblOldPass"
        Me.lblOldPass.Size = New System.Drawing.Size(80, 21)
        Me.lblOldPass.TabIndex = 6
        Me.lblOldPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPassword.Location = New System.Drawing.Point(85, 5)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(218, 20)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.Text = ""
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPassword.Location = New System.Drawing.Point(5, 5)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(80, 21)
        Me.lblPassword.TabIndex = 5
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(85, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(208, 20)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = ""
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(5, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(298, 31)
        Me.Panel2.TabIndex = 6
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(85, 5)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(208, 20)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = ""
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 5
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlPassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPassword.DockPadding.All = 5
        Me.pnlPassword.Location = New System.Drawing.Point(5, 5)
        Me.pnlPassword.Name = "pnlPassword"
        Me.pnlPassword.Size = New System.Drawing.Size(298, 31)
        Me.pnlPassword.TabIndex = 0
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(719, 545)
        Me.Controls.Add(Me.tabClients)
        Me.Controls.Add(Me.barCommon)
        Me.Controls.Add(Me.barStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOutput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.tabClients.ResumeLayout(False)
        Me.tabWelcome.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.boxServiceInfo.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnlServiceVersion.ResumeLayout(False)
        Me.pnlLastContact.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.boxSystem.ResumeLayout(False)
        Me.boxFlags.ResumeLayout(False)
        Me.boxIPs.ResumeLayout(False)
        Me.pnlIPs_txts.ResumeLayout(False)
        Me.pnlIPs_lbls.ResumeLayout(False)
        Me.boxLogin.ResumeLayout(False)
        Me.pnlUser.ResumeLayout(False)
        Me.pnlDomain.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.boxVirusScanner.ResumeLayout(False)
        Me.pnlVirusScanner.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.boxComments.ResumeLayout(False)
        Me.pnlComments.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.boxID.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.pnlLocationID.ResumeLayout(False)
        Me.pnlClientID.ResumeLayout(False)
        Me.tabHardWare.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.boxCPU.ResumeLayout(False)
        Me.pnlProcessors.ResumeLayout(False)
        Me.pnlOsBios.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.boxCOMPorts.ResumeLayout(False)
        Me.boxDMA.ResumeLayout(False)
        Me.boxAddress.ResumeLayout(False)
        Me.boxIRQ.ResumeLayout(False)
        Me.boxMemory.ResumeLayout(False)
        Me.boxOS.ResumeLayout(False)
        Me.pnlBios_txts.ResumeLayout(False)
        Me.pnlBios_lbls.ResumeLayout(False)
        Me.tabDevices.ResumeLayout(False)
        Me.tabDevices_Sub.ResumeLayout(False)
        Me.tabDevice_Video.ResumeLayout(False)
        Me.pnlVideo.ResumeLayout(False)
        Me.boxVideo.ResumeLayout(False)
        Me.tabDevice_SCSI.ResumeLayout(False)
        Me.pnlSCSI.ResumeLayout(False)
        Me.boxSCSI.ResumeLayout(False)
        Me.tabDevice_Tape.ResumeLayout(False)
        Me.pnlTapes.ResumeLayout(False)
        Me.boxTapes.ResumeLayout(False)
        Me.tabDevice_USB.ResumeLayout(False)
        Me.pnlUSB.ResumeLayout(False)
        Me.boxUSB.ResumeLayout(False)
        Me.tabDevice_Audio.ResumeLayout(False)
        Me.pnlSound.ResumeLayout(False)
        Me.boxSound.ResumeLayout(False)
        Me.tabDevice_Modem.ResumeLayout(False)
        Me.pnlModems.ResumeLayout(False)
        Me.boxModems.ResumeLayout(False)
        Me.tabDrives.ResumeLayout(False)
        Me.pnlDriveInfo.ResumeLayout(False)
        Me.boxDefragDisplay.ResumeLayout(False)
        Me.tabPrinters.ResumeLayout(False)
        Me.pnlPrinterAttribs.ResumeLayout(False)
        Me.tabNetwork.ResumeLayout(False)
        Me.pnlDNS.ResumeLayout(False)
        Me.boxLAN.ResumeLayout(False)
        Me.pnlBrowseList.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.boxLocalShares.ResumeLayout(False)
        Me.pnlShares.ResumeLayout(False)
        Me.boxNicIPs.ResumeLayout(False)
        Me.pnl_NicIps.ResumeLayout(False)
        Me.boxPorts.ResumeLayout(False)
        Me.pnlPorts.ResumeLayout(False)
        Me.pnlNic.ResumeLayout(False)
        Me.boxNIC.ResumeLayout(False)
        Me.tabProcesses.ResumeLayout(False)
        Me.tabServices.ResumeLayout(False)
        Me.tabSoftware.ResumeLayout(False)
        Me.tabLogs.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.tabSpyware.ResumeLayout(False)
        Me.tabDistributedApps.ResumeLayout(False)
        Me.tabIncidents.ResumeLayout(False)
        Me.tabCommands.ResumeLayout(False)
        Me.tabCMD.ResumeLayout(False)
        Me.barCommon.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub

End Class
