Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form


   
#Region " Windows Form Designer generated code "
    
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOutput))
        '
        'boxSCSI
        '
        Me.boxSCSI.Location = New System.Drawing.Point(5, 5)
        Me.boxSCSI.Name = "boxSCSI"
        Me.boxSCSI.Size = New System.Drawing.Size(693, 425)
        Me.boxSCSI.TabIndex = 2
        Me.boxSCSI.TabStop = False
        Me.boxSCSI.Tag = "v_scsicontrollers||||Computers.Name||1"
        Me.boxSCSI.Text = "SCSI Controllers"
        '
        'lstSCSI
        '
        Me.lstSCSI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lstSCSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSCSI.FullRowSelect = True
        Me.lstSCSI.Location = New System.Drawing.Point(3, 16)
        Me.lstSCSI.Name = "lstSCSI"
        Me.lstSCSI.Size = New System.Drawing.Size(687, 406)
        Me.lstSCSI.SmallImageList = Me.imgHardware
        Me.lstSCSI.TabIndex = 1
        Me.lstSCSI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Name"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Driver Name"
        Me.ColumnHeader9.Width = 87
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Driver Version"
        Me.ColumnHeader10.Width = 99
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Driver Date"
        Me.ColumnHeader11.Width = 84
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "OS Driver Version"
        Me.ColumnHeader12.Width = 93
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Manufacturer"
        Me.ColumnHeader13.Width = 87
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Hardware ID"
        Me.ColumnHeader14.Width = 72
        '
        'tabDevice_Tape
        '
        Me.tabDevice_Tape.Controls.Add(Me.pnlTapes)
        Me.tabDevice_Tape.ImageIndex = 19
        Me.tabDevice_Tape.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_Tape.Name = "tabDevice_Tape"
        Me.tabDevice_Tape.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_Tape.TabIndex = 2
        Me.tabDevice_Tape.Tag = "Tape"
        Me.tabDevice_Tape.Text = "Tape Drives"
        '
        'pnlTapes
        '
        Me.pnlTapes.Controls.Add(Me.boxTapes)
        Me.pnlTapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTapes.DockPadding.All = 5
        Me.pnlTapes.Location = New System.Drawing.Point(0, 0)
        Me.pnlTapes.Name = "pnlTapes"
        Me.pnlTapes.Size = New System.Drawing.Size(703, 435)
        Me.pnlTapes.TabIndex = 12
        '
        'boxTapes
        '
        Me.boxTapes.ContextMenu = Me.DAgentMnu
        Me.boxTapes.Controls.Add(Me.lstTapes)
        Me.boxTapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxTapes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxTapes.Location = New System.Drawing.Point(5, 5)
        Me.boxTapes.Name = "boxTapes"
        Me.boxTapes.Size = New System.Drawing.Size(693, 425)
        Me.boxTapes.TabIndex = 6
        Me.boxTapes.TabStop = False
        Me.boxTapes.Tag = "v_tapedrives||||Computers.Name||1"
        Me.boxTapes.Text = "Tape Drives"
        '
        'lstTapes
        '
        Me.lstTapes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28})
        Me.lstTapes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTapes.FullRowSelect = True
        Me.lstTapes.Location = New System.Drawing.Point(3, 16)
        Me.lstTapes.Name = "lstTapes"
        Me.lstTapes.Size = New System.Drawing.Size(687, 406)
        Me.lstTapes.SmallImageList = Me.imgHardware
        Me.lstTapes.TabIndex = 1
        Me.lstTapes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Name"
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Driver Name"
        Me.ColumnHeader23.Width = 87
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Driver Version"
        Me.ColumnHeader24.Width = 99
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Driver Date"
        Me.ColumnHeader25.Width = 84
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "OS Driver Version"
        Me.ColumnHeader26.Width = 93
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Manufacturer"
        Me.ColumnHeader27.Width = 87
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Hardware ID"
        Me.ColumnHeader28.Width = 72
        '
        'tabDevice_USB
        '
        Me.tabDevice_USB.Controls.Add(Me.pnlUSB)
        Me.tabDevice_USB.ImageIndex = 20
        Me.tabDevice_USB.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_USB.Name = "tabDevice_USB"
        Me.tabDevice_USB.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_USB.TabIndex = 3
        Me.tabDevice_USB.Tag = "USB"
        Me.tabDevice_USB.Text = "USB"
        '
        'pnlUSB
        '
        Me.pnlUSB.Controls.Add(Me.boxUSB)
        Me.pnlUSB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUSB.DockPadding.All = 5
        Me.pnlUSB.Location = New System.Drawing.Point(0, 0)
        Me.pnlUSB.Name = "pnlUSB"
        Me.pnlUSB.Size = New System.Drawing.Size(703, 435)
        Me.pnlUSB.TabIndex = 7
        '
        'boxUSB
        '
        Me.boxUSB.ContextMenu = Me.DAgentMnu
        Me.boxUSB.Controls.Add(Me.lstUSB)
        Me.boxUSB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxUSB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxUSB.Location = New System.Drawing.Point(5, 5)
        Me.boxUSB.Name = "boxUSB"
        Me.boxUSB.Size = New System.Drawing.Size(693, 425)
        Me.boxUSB.TabIndex = 0
        Me.boxUSB.TabStop = False
        Me.boxUSB.Tag = "computers|USB|||Computers.Name||1"
        Me.boxUSB.Text = "USB Controllers"
        '
        'lstUSB
        '
        Me.lstUSB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colUSB_Name, Me.colUSB_DriveName, Me.colUSB_DriverVer, Me.colUSB_DriverDate, Me.colUSB_OS_DriveVer, Me.colUSB_Manu, Me.colUSB_HardwareID})
        Me.lstUSB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstUSB.FullRowSelect = True
        Me.lstUSB.Location = New System.Drawing.Point(3, 16)
        Me.lstUSB.Name = "lstUSB"
        Me.lstUSB.Size = New System.Drawing.Size(687, 406)
        Me.lstUSB.SmallImageList = Me.imgHardware
        Me.lstUSB.TabIndex = 0
        Me.lstUSB.View = System.Windows.Forms.View.Details
        '
        'colUSB_Name
        '
        Me.colUSB_Name.Text = "Name"
        '
        'colUSB_DriveName
        '
        Me.colUSB_DriveName.Text = "Driver Name"
        Me.colUSB_DriveName.Width = 87
        '
        'colUSB_DriverVer
        '
        Me.colUSB_DriverVer.Text = "Driver Version"
        Me.colUSB_DriverVer.Width = 99
        '
        'colUSB_DriverDate
        '
        Me.colUSB_DriverDate.Text = "Driver Date"
        Me.colUSB_DriverDate.Width = 84
        '
        'colUSB_OS_DriveVer
        '
        Me.colUSB_OS_DriveVer.Text = "OS Driver Version"
        Me.colUSB_OS_DriveVer.Width = 93
        '
        'colUSB_Manu
        '
        Me.colUSB_Manu.Text = "Manufacturer"
        Me.colUSB_Manu.Width = 87
        '
        'colUSB_HardwareID
        '
        Me.colUSB_HardwareID.Text = "Hardware ID"
        Me.colUSB_HardwareID.Width = 72
        '
        'tabDevice_Audio
        '
        Me.tabDevice_Audio.Controls.Add(Me.pnlSound)
        Me.tabDevice_Audio.ImageIndex = 18
        Me.tabDevice_Audio.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_Audio.Name = "tabDevice_Audio"
        Me.tabDevice_Audio.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_Audio.TabIndex = 0
        Me.tabDevice_Audio.Tag = "Audio"
        Me.tabDevice_Audio.Text = "Audio"
        '
        'pnlSound
        '
        Me.pnlSound.Controls.Add(Me.boxSound)
        Me.pnlSound.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSound.DockPadding.All = 5
        Me.pnlSound.Location = New System.Drawing.Point(0, 0)
        Me.pnlSound.Name = "pnlSound"
        Me.pnlSound.Size = New System.Drawing.Size(703, 435)
        Me.pnlSound.TabIndex = 8
        '
        'boxSound
        '
        Me.boxSound.ContextMenu = Me.DAgentMnu
        Me.boxSound.Controls.Add(Me.lstSound)
        Me.boxSound.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxSound.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxSound.Location = New System.Drawing.Point(5, 5)
        Me.boxSound.Name = "boxSound"
        Me.boxSound.Size = New System.Drawing.Size(693, 425)
        Me.boxSound.TabIndex = 1
        Me.boxSound.TabStop = False
        Me.boxSound.Tag = "v_soundcards||||Computers.Name||1"
        Me.boxSound.Text = "Sound Cards"
        '
        'lstSound
        '
        Me.lstSound.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lstSound.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSound.FullRowSelect = True
        Me.lstSound.Location = New System.Drawing.Point(3, 16)
        Me.lstSound.Name = "lstSound"
        Me.lstSound.Size = New System.Drawing.Size(687, 406)
        Me.lstSound.SmallImageList = Me.imgHardware
        Me.lstSound.TabIndex = 1
        Me.lstSound.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Driver Name"
        Me.ColumnHeader2.Width = 87
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Driver Version"
        Me.ColumnHeader3.Width = 99
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Driver Date"
        Me.ColumnHeader4.Width = 84
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "OS Driver Version"
        Me.ColumnHeader5.Width = 93
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Manufacturer"
        Me.ColumnHeader6.Width = 87
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Hardware ID"
        Me.ColumnHeader7.Width = 72
        '
        'tabDevice_Modem
        '
        Me.tabDevice_Modem.Controls.Add(Me.pnlModems)
        Me.tabDevice_Modem.ImageIndex = 16
        Me.tabDevice_Modem.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_Modem.Name = "tabDevice_Modem"
        Me.tabDevice_Modem.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_Modem.TabIndex = 5
        Me.tabDevice_Modem.Text = "Modems"
        '
        'pnlModems
        '
        Me.pnlModems.Controls.Add(Me.boxModems)
        Me.pnlModems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlModems.DockPadding.All = 5
        Me.pnlModems.Location = New System.Drawing.Point(0, 0)
        Me.pnlModems.Name = "pnlModems"
        Me.pnlModems.Size = New System.Drawing.Size(703, 435)
        Me.pnlModems.TabIndex = 1
        '
        'boxModems
        '
        Me.boxModems.ContextMenu = Me.DAgentMnu
        Me.boxModems.Controls.Add(Me.lstModems)
        Me.boxModems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxModems.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxModems.Location = New System.Drawing.Point(5, 5)
        Me.boxModems.Name = "boxModems"
        Me.boxModems.Size = New System.Drawing.Size(693, 425)
        Me.boxModems.TabIndex = 0
        Me.boxModems.TabStop = False
        Me.boxModems.Tag = "computers|Modem|||Computers.Name||1"
        Me.boxModems.Text = "Communication Devices"
        '
        'lstModems
        '
        Me.lstModems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35})
        Me.lstModems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstModems.FullRowSelect = True
        Me.lstModems.Location = New System.Drawing.Point(3, 16)
        Me.lstModems.Name = "lstModems"
        Me.lstModems.Size = New System.Drawing.Size(687, 406)
        Me.lstModems.SmallImageList = Me.imgHardware
        Me.lstModems.TabIndex = 1
        Me.lstModems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Name"
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Port"
        Me.ColumnHeader34.Width = 87
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Connection Type"
        Me.ColumnHeader35.Width = 99
        '
        'tabDrives
        '
        Me.tabDrives.BackColor = System.Drawing.Color.Gray
        Me.tabDrives.Controls.Add(Me.pnlDriveInfo)
        Me.tabDrives.Controls.Add(Me.Splitter2)
        Me.tabDrives.Controls.Add(Me.Splitter1)
        Me.tabDrives.Controls.Add(Me.lstDrives)
        Me.tabDrives.ImageIndex = 12
        Me.tabDrives.Location = New System.Drawing.Point(4, 40)
        Me.tabDrives.Name = "tabDrives"
        Me.tabDrives.Size = New System.Drawing.Size(711, 462)
        Me.tabDrives.TabIndex = 12
        Me.tabDrives.Tag = "Drives"
        Me.tabDrives.Text = "Drives"
        Me.tabDrives.ToolTipText = "Drive Information, SmartStatus and Defragmentation Data"
        Me.tabDrives.Visible = False
        '
        'pnlDriveInfo
        '
        Me.pnlDriveInfo.AutoScroll = True
        Me.pnlDriveInfo.Controls.Add(Me.boxDefragDisplay)
        Me.pnlDriveInfo.Controls.Add(Me.Splitter10)
        Me.pnlDriveInfo.Controls.Add(Me.lstSmart)
        Me.pnlDriveInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDriveInfo.Location = New System.Drawing.Point(0, 218)
        Me.pnlDriveInfo.Name = "pnlDriveInfo"
        Me.pnlDriveInfo.Size = New System.Drawing.Size(711, 243)
        Me.pnlDriveInfo.TabIndex = 3
        '
        'boxDefragDisplay
        '
        Me.boxDefragDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.boxDefragDisplay.ContextMenu = Me.DAgentMnu
        Me.boxDefragDisplay.Controls.Add(Me.pbDefragDisplay)
        Me.boxDefragDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxDefragDisplay.Location = New System.Drawing.Point(427, 0)
        Me.boxDefragDisplay.Name = "boxDefragDisplay"
        Me.boxDefragDisplay.Size = New System.Drawing.Size(284, 243)
        Me.boxDefragDisplay.TabIndex = 2
        Me.boxDefragDisplay.TabStop = False
        Me.boxDefragDisplay.Tag = "v_defragmentation||||Computers.Name||1"
        Me.boxDefragDisplay.Text = "Defragmentation"
        '
        'pbDefragDisplay
        '
        Me.pbDefragDisplay.BackColor = System.Drawing.Color.Gray
        Me.pbDefragDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbDefragDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbDefragDisplay.Location = New System.Drawing.Point(3, 16)
        Me.pbDefragDisplay.Name = "pbDefragDisplay"
        Me.pbDefragDisplay.Size = New System.Drawing.Size(278, 224)
        Me.pbDefragDisplay.TabIndex = 2
        Me.pbDefragDisplay.TabStop = False
        '
        'Splitter10
        '
        Me.Splitter10.Location = New System.Drawing.Point(424, 0)
        Me.Splitter10.Name = "Splitter10"
        Me.Splitter10.Size = New System.Drawing.Size(3, 243)
        Me.Splitter10.TabIndex = 1
        Me.Splitter10.TabStop = False
        '
        'lstSmart
        '
        Me.lstSmart.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_AttrName, Me.col_Value, Me.col_Worst, Me.col_Threshold, Me.col_Description})
        Me.lstSmart.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstSmart.Location = New System.Drawing.Point(0, 0)
        Me.lstSmart.Name = "lstSmart"
        Me.lstSmart.Size = New System.Drawing.Size(424, 243)
        Me.lstSmart.TabIndex = 0
        Me.lstSmart.View = System.Windows.Forms.View.Details
        '
        'col_AttrName
        '
        Me.col_AttrName.Text = "Name"
        Me.col_AttrName.Width = 77
        '
        'col_Value
        '
        Me.col_Value.Text = "Value"
        Me.col_Value.Width = 45
        '
        'col_Worst
        '
        Me.col_Worst.Text = "Worst"
        Me.col_Worst.Width = 46
        '
        'col_Threshold
        '
        Me.col_Threshold.Text = "Error"
        Me.col_Threshold.Width = 41
        '
        'col_Description
        '
        Me.col_Description.Text = "Description"
        Me.col_Description.Width = 431
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 215)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(711, 3)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 461)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(711, 1)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'lstDrives
        '
        Me.lstDrives.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDrives_DriveID, Me.colDrives_Letter, Me.colDrives_Size, Me.colDrives_Free, Me.colDrives_FileSystem, Me.colDrivesModel})
        Me.lstDrives.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstDrives.FullRowSelect = True
        Me.lstDrives.Location = New System.Drawing.Point(0, 0)
        Me.lstDrives.Name = "lstDrives"
        Me.lstDrives.Size = New System.Drawing.Size(711, 215)
        Me.lstDrives.SmallImageList = Me.imgHardware
        Me.lstDrives.TabIndex = 0
        Me.lstDrives.View = System.Windows.Forms.View.Details
        '
        'colDrives_DriveID
        '
        Me.colDrives_DriveID.Text = "DriveID"
        Me.colDrives_DriveID.Width = 51
        '
        'colDrives_Letter
        '
        Me.colDrives_Letter.Text = "Letter"
        Me.colDrives_Letter.Width = 36
        '
        'colDrives_Size
        '
        Me.colDrives_Size.Text = "Size"
        Me.colDrives_Size.Width = 63
        '
        'colDrives_Free
        '
        Me.colDrives_Free.Text = "Free"
        Me.colDrives_Free.Width = 69
        '
        'colDrives_FileSystem
        '
        Me.colDrives_FileSystem.Text = "File System"
        '
        'colDrivesModel
        '
        Me.colDrivesModel.Text = "Model"
        Me.colDrivesModel.Width = 93
        '
        'tabPrinters
        '
        Me.tabPrinters.BackColor = System.Drawing.Color.Gray
        Me.tabPrinters.Controls.Add(Me.lstPrinters)
        Me.tabPrinters.Controls.Add(Me.pnlPrinterAttribs)
        Me.tabPrinters.Controls.Add(Me.CheckBox2)
        Me.tabPrinters.ImageIndex = 9
        Me.tabPrinters.Location = New System.Drawing.Point(4, 40)
        Me.tabPrinters.Name = "tabPrinters"
        Me.tabPrinters.Size = New System.Drawing.Size(711, 462)
        Me.tabPrinters.TabIndex = 14
        Me.tabPrinters.Tag = "Printers"
        Me.tabPrinters.Text = "Printers"
        Me.tabPrinters.ToolTipText = "Installed Printers"
        '
        'lstPrinters
        '
        Me.lstPrinters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPrinters_Name, Me.colPrinters_PortName, Me.colPrinters_Resolution, Me.colPrinters_PaperTypes})
        Me.lstPrinters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPrinters.FullRowSelect = True
        Me.lstPrinters.Location = New System.Drawing.Point(0, 0)
        Me.lstPrinters.Name = "lstPrinters"
        Me.lstPrinters.Size = New System.Drawing.Size(711, 357)
        Me.lstPrinters.SmallImageList = Me.imgHardware
        Me.lstPrinters.TabIndex = 0
        Me.lstPrinters.View = System.Windows.Forms.View.Details
        '
        'colPrinters_Name
        '
        Me.colPrinters_Name.Text = "Name"
        Me.colPrinters_Name.Width = 102
        '
        'colPrinters_PortName
        '
        Me.colPrinters_PortName.Text = "Port Name"
        Me.colPrinters_PortName.Width = 114
        '
        'colPrinters_Resolution
        '
        Me.colPrinters_Resolution.Text = "Resolution"
        '
        'colPrinters_PaperTypes
        '
        Me.colPrinters_PaperTypes.Text = "Paper Types"
        Me.colPrinters_PaperTypes.Width = 93
        '
        'pnlPrinterAttribs
        '
        Me.pnlPrinterAttribs.Controls.Add(Me.chkOther)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkDuplex)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkCopies)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkCollation)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkStapling)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkTransparency)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkPunch)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkCover)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkBind)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkBlack_and_White)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkOne_Sided)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkTwo_Sided_Long)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkTwo_Sided_Short)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkColor)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkReverse_Portrait)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkReverse_Landscape)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkPortrait)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkLandscape)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkQuality_High)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkQuality_Low)
        Me.pnlPrinterAttribs.Controls.Add(Me.chkQuality_Normal)
        Me.pnlPrinterAttribs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlPrinterAttribs.DockPadding.All = 5
        Me.pnlPrinterAttribs.Location = New System.Drawing.Point(0, 357)
        Me.pnlPrinterAttribs.Name = "pnlPrinterAttribs"
        Me.pnlPrinterAttribs.Size = New System.Drawing.Size(711, 105)
        Me.pnlPrinterAttribs.TabIndex = 2
        '
        'chkOther
        '
        Me.chkOther.Enabled = False
        Me.chkOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOther.Location = New System.Drawing.Point(8, 10)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(56, 24)
        Me.chkOther.TabIndex = 16
        Me.chkOther.Tag = "1"
        Me.chkOther.Text = "Other"
        '
        'chkDuplex
        '
        Me.chkDuplex.Enabled = False
        Me.chkDuplex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDuplex.Location = New System.Drawing.Point(64, 10)
        Me.chkDuplex.Name = "chkDuplex"
        Me.chkDuplex.Size = New System.Drawing.Size(71, 24)
        Me.chkDuplex.TabIndex = 17
        Me.chkDuplex.Tag = "3"
        Me.chkDuplex.Text = "Duplex"
        '
        'chkCopies
        '
        Me.chkCopies.Enabled = False
        Me.chkCopies.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCopies.Location = New System.Drawing.Point(64, 31)
        Me.chkCopies.Name = "chkCopies"
        Me.chkCopies.Size = New System.Drawing.Size(71, 24)
        Me.chkCopies.TabIndex = 15
        Me.chkCopies.Tag = "4"
        Me.chkCopies.Text = "Copies"
        '
        'chkCollation
        '
        Me.chkCollation.Enabled = False
        Me.chkCollation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCollation.Location = New System.Drawing.Point(64, 52)
        Me.chkCollation.Name = "chkCollation"
        Me.chkCollation.Size = New System.Drawing.Size(71, 24)
        Me.chkCollation.TabIndex = 13
        Me.chkCollation.Tag = "5"
        Me.chkCollation.Text = "Collation"
        '
        'chkStapling
        '
        Me.chkStapling.Enabled = False
        Me.chkStapling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStapling.Location = New System.Drawing.Point(64, 73)
        Me.chkStapling.Name = "chkStapling"
        Me.chkStapling.Size = New System.Drawing.Size(71, 24)
        Me.chkStapling.TabIndex = 14
        Me.chkStapling.Tag = "6"
        Me.chkStapling.Text = "Stapling"
        '
        'chkTransparency
        '
        Me.chkTransparency.Enabled = False
        Me.chkTransparency.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTransparency.Location = New System.Drawing.Point(136, 10)
        Me.chkTransparency.Name = "chkTransparency"
        Me.chkTransparency.Size = New System.Drawing.Size(92, 24)
        Me.chkTransparency.TabIndex = 21
        Me.chkTransparency.Tag = "7"
        Me.chkTransparency.Text = "Transparency"
        '
        'chkPunch
        '
        Me.chkPunch.Enabled = False
        Me.chkPunch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPunch.Location = New System.Drawing.Point(136, 31)
        Me.chkPunch.Name = "chkPunch"
        Me.chkPunch.Size = New System.Drawing.Size(92, 24)
        Me.chkPunch.TabIndex = 22
        Me.chkPunch.Tag = "8"
        Me.chkPunch.Text = "Punch"
        '
        'chkCover
        '
        Me.chkCover.Enabled = False
        Me.chkCover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCover.Location = New System.Drawing.Point(136, 52)
        Me.chkCover.Name = "chkCover"
        Me.chkCover.Size = New System.Drawing.Size(92, 24)
        Me.chkCover.TabIndex = 20
        Me.chkCover.Tag = "9"
        Me.chkCover.Text = "Cover"
        '
        'chkBind
        '
        Me.chkBind.Enabled = False
        Me.chkBind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBind.Location = New System.Drawing.Point(136, 73)
        Me.chkBind.Name = "chkBind"
        Me.chkBind.Size = New System.Drawing.Size(92, 24)
        Me.chkBind.TabIndex = 18
        Me.chkBind.Tag = "10"
        Me.chkBind.Text = "Bind"
        '
        'chkBlack_and_White
        '
        Me.chkBlack_and_White.Enabled = False
        Me.chkBlack_and_White.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBlack_and_White.Location = New System.Drawing.Point(232, 10)
        Me.chkBlack_and_White.Name = "chkBlack_and_White"
        Me.chkBlack_and_White.Size = New System.Drawing.Size(107, 24)
        Me.chkBlack_and_White.TabIndex = 19
        Me.chkBlack_and_White.Tag = "11"
        Me.chkBlack_and_White.Text = "Black and White"
        '
        'chkOne_Sided
        '
        Me.chkOne_Sided.Enabled = False
        Me.chkOne_Sided.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOne_Sided.Location = New System.Drawing.Point(232, 31)
        Me.chkOne_Sided.Name = "chkOne_Sided"
        Me.chkOne_Sided.Size = New System.Drawing.Size(107, 24)
        Me.chkOne_Sided.TabIndex = 12
        Me.chkOne_Sided.Tag = "12"
        Me.chkOne_Sided.Text = "One Sided"
        '
        'chkTwo_Sided_Long
        '
        Me.chkTwo_Sided_Long.Enabled = False
        Me.chkTwo_Sided_Long.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTwo_Sided_Long.Location = New System.Drawing.Point(232, 52)
        Me.chkTwo_Sided_Long.Name = "chkTwo_Sided_Long"
        Me.chkTwo_Sided_Long.Size = New System.Drawing.Size(107, 24)
        Me.chkTwo_Sided_Long.TabIndex = 5
        Me.chkTwo_Sided_Long.Tag = "13"
        Me.chkTwo_Sided_Long.Text = "Two Sided Long"
        '
        'chkTwo_Sided_Short
        '
        Me.chkTwo_Sided_Short.Enabled = False
        Me.chkTwo_Sided_Short.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTwo_Sided_Short.Location = New System.Drawing.Point(232, 73)
        Me.chkTwo_Sided_Short.Name = "chkTwo_Sided_Short"
        Me.chkTwo_Sided_Short.Size = New System.Drawing.Size(107, 24)
        Me.chkTwo_Sided_Short.TabIndex = 6
        Me.chkTwo_Sided_Short.Tag = "14"
        Me.chkTwo_Sided_Short.Text = "Two Sided Short"
        '
        'chkColor
        '
        Me.chkColor.Enabled = False
        Me.chkColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkColor.Location = New System.Drawing.Point(7, 31)
        Me.chkColor.Name = "chkColor"
        Me.chkColor.Size = New System.Drawing.Size(56, 24)
        Me.chkColor.TabIndex = 4
        Me.chkColor.Tag = "2"
        Me.chkColor.Text = "Color"
        '
        'chkReverse_Portrait
        '
        Me.chkReverse_Portrait.Enabled = False
        Me.chkReverse_Portrait.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReverse_Portrait.Location = New System.Drawing.Point(344, 52)
        Me.chkReverse_Portrait.Name = "chkReverse_Portrait"
        Me.chkReverse_Portrait.Size = New System.Drawing.Size(125, 24)
        Me.chkReverse_Portrait.TabIndex = 2
        Me.chkReverse_Portrait.Tag = "17"
        Me.chkReverse_Portrait.Text = "Reverse Portrait"
        '
        'chkReverse_Landscape
        '
        Me.chkReverse_Landscape.Enabled = False
        Me.chkReverse_Landscape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReverse_Landscape.Location = New System.Drawing.Point(344, 73)
        Me.chkReverse_Landscape.Name = "chkReverse_Landscape"
        Me.chkReverse_Landscape.Size = New System.Drawing.Size(125, 24)
        Me.chkReverse_Landscape.TabIndex = 3
        Me.chkReverse_Landscape.Tag = "18"
        Me.chkReverse_Landscape.Text = "Reverse Landscape"
        '
        'chkPortrait
        '
        Me.chkPortrait.Enabled = False
        Me.chkPortrait.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPortrait.Location = New System.Drawing.Point(344, 10)
        Me.chkPortrait.Name = "chkPortrait"
        Me.chkPortrait.Size = New System.Drawing.Size(125, 24)
        Me.chkPortrait.TabIndex = 10
        Me.chkPortrait.Tag = "15"
        Me.chkPortrait.Text = "Portrait"
        '
        'chkLandscape
        '
        Me.chkLandscape.Enabled = False
        Me.chkLandscape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLandscape.Location = New System.Drawing.Point(344, 31)
        Me.chkLandscape.Name = "chkLandscape"
        Me.chkLandscape.Size = New System.Drawing.Size(125, 24)
        Me.chkLandscape.TabIndex = 11
        Me.chkLandscape.Tag = "16"
        Me.chkLandscape.Text = "Landscape"
        '
        'chkQuality_High
        '
        Me.chkQuality_High.Enabled = False
        Me.chkQuality_High.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkQuality_High.Location = New System.Drawing.Point(472, 10)
        Me.chkQuality_High.Name = "chkQuality_High"
        Me.chkQuality_High.TabIndex = 9
        Me.chkQuality_High.Tag = "19"
        Me.chkQuality_High.Text = "Quality High"
        '
        'chkQuality_Low
        '
        Me.chkQuality_Low.Enabled = False
        Me.chkQuality_Low.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkQuality_Low.Location = New System.Drawing.Point(472, 52)
        Me.chkQuality_Low.Name = "chkQuality_Low"
        Me.chkQuality_Low.TabIndex = 7
        Me.chkQuality_Low.Tag = "21"
        Me.chkQuality_Low.Text = "Quality Low"
        '
        'chkQuality_Normal
        '
        Me.chkQuality_Normal.Enabled = False
        Me.chkQuality_Normal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkQuality_Normal.Location = New System.Drawing.Point(472, 31)
        Me.chkQuality_Normal.Name = "chkQuality_Normal"
        Me.chkQuality_Normal.TabIndex = 8
        Me.chkQuality_Normal.Tag = "20"
        Me.chkQuality_Normal.Text = "Quality Normal"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(165, 872)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "CheckBox1"
        '
        'tabNetwork
        '
        Me.tabNetwork.AutoScroll = True
        Me.tabNetwork.BackColor = System.Drawing.Color.Gray
        Me.tabNetwork.Controls.Add(Me.Splitter11)
        Me.tabNetwork.Controls.Add(Me.pnlDNS)
        Me.tabNetwork.Controls.Add(Me.pnlNic)
        Me.tabNetwork.Location = New System.Drawing.Point(4, 40)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Size = New System.Drawing.Size(711, 462)
        Me.tabNetwork.TabIndex = 4
        Me.tabNetwork.Tag = "Network"
        Me.tabNetwork.Text = "Network"
        Me.tabNetwork.ToolTipText = "Network Information"
        Me.tabNetwork.Visible = False
        '
        'Splitter11
        '
        Me.Splitter11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter11.Location = New System.Drawing.Point(0, 306)
        Me.Splitter11.Name = "Splitter11"
        Me.Splitter11.Size = New System.Drawing.Size(711, 3)
        Me.Splitter11.TabIndex = 10
        Me.Splitter11.TabStop = False
        '
        'pnlDNS
        '
        Me.pnlDNS.BackColor = System.Drawing.Color.Gray
        Me.pnlDNS.Controls.Add(Me.boxLAN)
        Me.pnlDNS.Controls.Add(Me.Splitter16)
        Me.pnlDNS.Controls.Add(Me.boxLocalShares)
        Me.pnlDNS.Controls.Add(Me.Splitter13)
        Me.pnlDNS.Controls.Add(Me.boxNicIPs)
        Me.pnlDNS.Controls.Add(Me.Splitter15)
        Me.pnlDNS.Controls.Add(Me.boxPorts)
        Me.pnlDNS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDNS.DockPadding.All = 5
        Me.pnlDNS.Location = New System.Drawing.Point(0, 0)
        Me.pnlDNS.Name = "pnlDNS"
        Me.pnlDNS.Size = New System.Drawing.Size(711, 309)
        Me.pnlDNS.TabIndex = 9
        '
        'boxLAN
        '
        Me.boxLAN.BackColor = System.Drawing.Color.Gray
        Me.boxLAN.Controls.Add(Me.pnlBrowseList)
        Me.boxLAN.Controls.Add(Me.Panel7)
        Me.boxLAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxLAN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxLAN.Location = New System.Drawing.Point(5, 5)
        Me.boxLAN.Name = "boxLAN"
        Me.boxLAN.Size = New System.Drawing.Size(289, 299)
        Me.boxLAN.TabIndex = 13
        Me.boxLAN.TabStop = False
        Me.boxLAN.Text = "LAN Info"
        '
        'pnlBrowseList
        '
        Me.pnlBrowseList.Controls.Add(Me.treeBrowseList)
        Me.pnlBrowseList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBrowseList.DockPadding.All = 5
        Me.pnlBrowseList.Location = New System.Drawing.Point(3, 47)
        Me.pnlBrowseList.Name = "pnlBrowseList"
        Me.pnlBrowseList.Size = New System.Drawing.Size(283, 249)
        Me.pnlBrowseList.TabIndex = 5
        '
        'treeBrowseList
        '
        Me.treeBrowseList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeBrowseList.ImageIndex = 12
        Me.treeBrowseList.ImageList = Me.imgListMenu
        Me.treeBrowseList.Location = New System.Drawing.Point(5, 5)
        Me.treeBrowseList.Name = "treeBrowseList"
        Me.treeBrowseList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Network Neighborhood", 12, 12)})
        Me.treeBrowseList.Size = New System.Drawing.Size(273, 239)
        Me.treeBrowseList.TabIndex = 0
        '
        'imgListMenu
        '
        Me.imgListMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListMenu.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListMenu.ImageStream = CType(resources.GetObject("imgListMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtHostDomain)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.DockPadding.All = 5
        Me.Panel7.Location = New System.Drawing.Point(3, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(283, 31)
        Me.Panel7.TabIndex = 4
        '
        'txtHostDomain
        '
        Me.txtHostDomain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtHostDomain.Location = New System.Drawing.Point(5, 5)
        Me.txtHostDomain.Name = "txtHostDomain"
        Me.txtHostDomain.ReadOnly = True
        Me.txtHostDomain.Size = New System.Drawing.Size(273, 20)
        Me.txtHostDomain.TabIndex = 1
        Me.txtHostDomain.Text = ""
        '
        'Splitter16
        '
        Me.Splitter16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter16.Location = New System.Drawing.Point(294, 5)
        Me.Splitter16.Name = "Splitter16"
        Me.Splitter16.Size = New System.Drawing.Size(3, 299)
        Me.Splitter16.TabIndex = 20
        Me.Splitter16.TabStop = False
        '
        'boxLocalShares
        '
        Me.boxLocalShares.Controls.Add(Me.pnlShares)
        Me.boxLocalShares.Dock = System.Windows.Forms.DockStyle.Right
        Me.boxLocalShares.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxLocalShares.Location = New System.Drawing.Point(297, 5)
        Me.boxLocalShares.Name = "boxLocalShares"
        Me.boxLocalShares.Size = New System.Drawing.Size(117, 299)
        Me.boxLocalShares.TabIndex = 19
        Me.boxLocalShares.TabStop = False
        Me.boxLocalShares.Text = "Local Shares"
        '
        'pnlShares
        '
        Me.pnlShares.Controls.Add(Me.lstShares)
        Me.pnlShares.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlShares.DockPadding.All = 5
        Me.pnlShares.Location = New System.Drawing.Point(3, 16)
        Me.pnlShares.Name = "pnlShares"
        Me.pnlShares.Size = New System.Drawing.Size(111, 280)
        Me.pnlShares.TabIndex = 1
        '
        'lstShares
        '
        Me.lstShares.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstShares.IntegralHeight = False
        Me.lstShares.Location = New System.Drawing.Point(5, 5)
        Me.lstShares.Name = "lstShares"
        Me.lstShares.Size = New System.Drawing.Size(101, 270)
        Me.lstShares.Sorted = True
        Me.lstShares.TabIndex = 0
        Me.lstShares.Tag = "computers"
        '
        'Splitter13
        '
        Me.Splitter13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter13.Location = New System.Drawing.Point(414, 5)
        Me.Splitter13.Name = "Splitter13"
        Me.Splitter13.Size = New System.Drawing.Size(3, 299)
        Me.Splitter13.TabIndex = 17
        Me.Splitter13.TabStop = False
        '
        'boxNicIPs
        '
        Me.boxNicIPs.ContextMenu = Me.DAgentMnu
        Me.boxNicIPs.Controls.Add(Me.pnl_NicIps)
        Me.boxNicIPs.Dock = System.Windows.Forms.DockStyle.Right
        Me.boxNicIPs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxNicIPs.Location = New System.Drawing.Point(417, 5)
        Me.boxNicIPs.Name = "boxNicIPs"
        Me.boxNicIPs.Size = New System.Drawing.Size(154, 299)
        Me.boxNicIPs.TabIndex = 16
        Me.boxNicIPs.TabStop = False
        Me.boxNicIPs.Tag = "v_networkadapters|IPAddress|||Computers.Name||1"
    End Sub
#End Region
End Class
