Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As New System.Resources.ResourceManager(GetType(frmOutput))
        '
        'Label5
        '
        Me.Label5.Size = New System.Drawing.Size(90, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = "computers|AssetTag|||Computers.Name|txtAssetTag|1"
        Me.Label5.Text = "Contact"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLocationID
        '
        Me.pnlLocationID.Controls.Add(Me.txtLocationID)
        Me.pnlLocationID.Controls.Add(Me.lblLocationID)
        Me.pnlLocationID.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocationID.DockPadding.All = 2
        Me.pnlLocationID.Location = New System.Drawing.Point(3, 32)
        Me.pnlLocationID.Name = "pnlLocationID"
        Me.pnlLocationID.Size = New System.Drawing.Size(277, 17)
        Me.pnlLocationID.TabIndex = 16
        '
        'txtLocationID
        '
        Me.txtLocationID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocationID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocationID.Location = New System.Drawing.Point(92, 2)
        Me.txtLocationID.Name = "txtLocationID"
        Me.txtLocationID.ReadOnly = True
        Me.txtLocationID.Size = New System.Drawing.Size(183, 13)
        Me.txtLocationID.TabIndex = 5
        Me.txtLocationID.Text = ""
        '
        'lblLocationID
        '
        Me.lblLocationID.ContextMenu = Me.DAgentMnu
        Me.lblLocationID.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocationID.Location = New System.Drawing.Point(2, 2)
        Me.lblLocationID.Name = "lblLocationID"
        Me.lblLocationID.Size = New System.Drawing.Size(90, 13)
        Me.lblLocationID.TabIndex = 4
        Me.lblLocationID.Tag = "computers|LocationtID|||Computers.Name||1"
        Me.lblLocationID.Text = "Location"
        Me.lblLocationID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlClientID
        '
        Me.pnlClientID.Controls.Add(Me.txtClientID)
        Me.pnlClientID.Controls.Add(Me.lblClientID)
        Me.pnlClientID.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlClientID.DockPadding.All = 2
        Me.pnlClientID.Location = New System.Drawing.Point(3, 16)
        Me.pnlClientID.Name = "pnlClientID"
        Me.pnlClientID.Size = New System.Drawing.Size(277, 16)
        Me.pnlClientID.TabIndex = 15
        '
        'txtClientID
        '
        Me.txtClientID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtClientID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtClientID.Location = New System.Drawing.Point(92, 2)
        Me.txtClientID.Name = "txtClientID"
        Me.txtClientID.ReadOnly = True
        Me.txtClientID.Size = New System.Drawing.Size(183, 13)
        Me.txtClientID.TabIndex = 3
        Me.txtClientID.Text = ""
        '
        'lblClientID
        '
        Me.lblClientID.ContextMenu = Me.DAgentMnu
        Me.lblClientID.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblClientID.Location = New System.Drawing.Point(2, 2)
        Me.lblClientID.Name = "lblClientID"
        Me.lblClientID.Size = New System.Drawing.Size(90, 12)
        Me.lblClientID.TabIndex = 2
        Me.lblClientID.Tag = "computers|ClientID|||Computers.Name||1"
        Me.lblClientID.Text = "Client"
        Me.lblClientID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabHardWare
        '
        Me.tabHardWare.AutoScroll = True
        Me.tabHardWare.BackColor = System.Drawing.Color.Gray
        Me.tabHardWare.Controls.Add(Me.Panel5)
        Me.tabHardWare.Controls.Add(Me.Splitter9)
        Me.tabHardWare.Controls.Add(Me.Panel4)
        Me.tabHardWare.Controls.Add(Me.Splitter8)
        Me.tabHardWare.Controls.Add(Me.pnlOsBios)
        Me.tabHardWare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabHardWare.ImageIndex = 7
        Me.tabHardWare.Location = New System.Drawing.Point(4, 40)
        Me.tabHardWare.Name = "tabHardWare"
        Me.tabHardWare.Size = New System.Drawing.Size(711, 462)
        Me.tabHardWare.TabIndex = 0
        Me.tabHardWare.Tag = "General"
        Me.tabHardWare.Text = "Hardware"
        Me.tabHardWare.ToolTipText = "Physical Hardware and Comments For the Computer"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.DockPadding.All = 5
        Me.Panel5.Location = New System.Drawing.Point(0, 344)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(711, 118)
        Me.Panel5.TabIndex = 21
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.GroupBox2)
        Me.Panel9.Controls.Add(Me.Splitter18)
        Me.Panel9.Controls.Add(Me.GroupBox1)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(5, 5)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(701, 108)
        Me.Panel9.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Controls.Add(Me.lvLicenses)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(204, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(497, 108)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Licensing Information"
        '
        'lvLicenses
        '
        Me.lvLicenses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71})
        Me.lvLicenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvLicenses.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvLicenses.Location = New System.Drawing.Point(3, 16)
        Me.lvLicenses.Name = "lvLicenses"
        Me.lvLicenses.Size = New System.Drawing.Size(491, 89)
        Me.lvLicenses.TabIndex = 18
        Me.lvLicenses.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader69
        '
        Me.ColumnHeader69.Text = "Product"
        Me.ColumnHeader69.Width = 160
        '
        'ColumnHeader70
        '
        Me.ColumnHeader70.Text = "Max"
        Me.ColumnHeader70.Width = 32
        '
        'ColumnHeader71
        '
        Me.ColumnHeader71.Text = "Tot"
        Me.ColumnHeader71.Width = 70
        '
        'Splitter18
        '
        Me.Splitter18.Location = New System.Drawing.Point(197, 0)
        Me.Splitter18.Name = "Splitter18"
        Me.Splitter18.Size = New System.Drawing.Size(7, 108)
        Me.Splitter18.TabIndex = 21
        Me.Splitter18.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Controls.Add(Me.lstUsers)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(197, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "User Accounts"
        '
        'lstUsers
        '
        Me.lstUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstUsers.Location = New System.Drawing.Point(3, 16)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(191, 82)
        Me.lstUsers.TabIndex = 0
        '
        'Splitter9
        '
        Me.Splitter9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter9.Location = New System.Drawing.Point(0, 343)
        Me.Splitter9.Name = "Splitter9"
        Me.Splitter9.Size = New System.Drawing.Size(711, 1)
        Me.Splitter9.TabIndex = 19
        Me.Splitter9.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.boxCPU)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.DockPadding.All = 5
        Me.Panel4.Location = New System.Drawing.Point(0, 220)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(711, 123)
        Me.Panel4.TabIndex = 20
        '
        'boxCPU
        '
        Me.boxCPU.BackColor = System.Drawing.Color.Gray
        Me.boxCPU.ContextMenu = Me.DAgentMnu
        Me.boxCPU.Controls.Add(Me.pnlProcessors)
        Me.boxCPU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxCPU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxCPU.Location = New System.Drawing.Point(5, 5)
        Me.boxCPU.Name = "boxCPU"
        Me.boxCPU.Size = New System.Drawing.Size(701, 113)
        Me.boxCPU.TabIndex = 16
        Me.boxCPU.TabStop = False
        Me.boxCPU.Tag = "v_Processors||||Computers.Name||1"
        Me.boxCPU.Text = "Processors"
        '
        'pnlProcessors
        '
        Me.pnlProcessors.Controls.Add(Me.lstProcessors)
        Me.pnlProcessors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProcessors.DockPadding.All = 5
        Me.pnlProcessors.Location = New System.Drawing.Point(3, 16)
        Me.pnlProcessors.Name = "pnlProcessors"
        Me.pnlProcessors.Size = New System.Drawing.Size(695, 94)
        Me.pnlProcessors.TabIndex = 1
        '
        'lstProcessors
        '
        Me.lstProcessors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCPU_Name, Me.colCPU_Arch, Me.colCPU_Speed, Me.colCPU_Datawidth, Me.colCPU_Family, Me.colCPU_L2Cache, Me.colCPU_Manu, Me.colCPU_ProcID})
        Me.lstProcessors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProcessors.FullRowSelect = True
        Me.lstProcessors.Location = New System.Drawing.Point(5, 5)
        Me.lstProcessors.Name = "lstProcessors"
        Me.lstProcessors.Size = New System.Drawing.Size(685, 84)
        Me.lstProcessors.SmallImageList = Me.imgHardware
        Me.lstProcessors.TabIndex = 0
        Me.lstProcessors.View = System.Windows.Forms.View.Details
        '
        'colCPU_Name
        '
        Me.colCPU_Name.Text = "Name"
        Me.colCPU_Name.Width = 123
        '
        'colCPU_Arch
        '
        Me.colCPU_Arch.Text = "Architecture"
        Me.colCPU_Arch.Width = 72
        '
        'colCPU_Speed
        '
        Me.colCPU_Speed.Text = "Speed"
        Me.colCPU_Speed.Width = 45
        '
        'colCPU_Datawidth
        '
        Me.colCPU_Datawidth.Text = "Bits"
        Me.colCPU_Datawidth.Width = 33
        '
        'colCPU_Family
        '
        Me.colCPU_Family.Text = "Family"
        Me.colCPU_Family.Width = 75
        '
        'colCPU_L2Cache
        '
        Me.colCPU_L2Cache.Text = "Level2 Cache Size"
        Me.colCPU_L2Cache.Width = 54
        '
        'colCPU_Manu
        '
        Me.colCPU_Manu.Text = "Manufacturer"
        Me.colCPU_Manu.Width = 66
        '
        'colCPU_ProcID
        '
        Me.colCPU_ProcID.Text = "Processor ID"
        Me.colCPU_ProcID.Width = 93
        '
        'imgHardware
        '
        Me.imgHardware.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgHardware.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgHardware.ImageStream = CType(resources.GetObject("imgHardware.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHardware.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter8
        '
        Me.Splitter8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter8.Location = New System.Drawing.Point(0, 219)
        Me.Splitter8.Name = "Splitter8"
        Me.Splitter8.Size = New System.Drawing.Size(711, 1)
        Me.Splitter8.TabIndex = 18
        Me.Splitter8.TabStop = False
        '
        'pnlOsBios
        '
        Me.pnlOsBios.Controls.Add(Me.Panel1)
        Me.pnlOsBios.Controls.Add(Me.boxMemory)
        Me.pnlOsBios.Controls.Add(Me.Splitter3)
        Me.pnlOsBios.Controls.Add(Me.boxOS)
        Me.pnlOsBios.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOsBios.DockPadding.All = 5
        Me.pnlOsBios.Location = New System.Drawing.Point(0, 0)
        Me.pnlOsBios.Name = "pnlOsBios"
        Me.pnlOsBios.Size = New System.Drawing.Size(711, 219)
        Me.pnlOsBios.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.boxCOMPorts)
        Me.Panel1.Controls.Add(Me.Splitter6)
        Me.Panel1.Controls.Add(Me.boxDMA)
        Me.Panel1.Controls.Add(Me.Splitter5)
        Me.Panel1.Controls.Add(Me.boxAddress)
        Me.Panel1.Controls.Add(Me.Splitter4)
        Me.Panel1.Controls.Add(Me.boxIRQ)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(316, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(390, 105)
        Me.Panel1.TabIndex = 11
        '
        'boxCOMPorts
        '
        Me.boxCOMPorts.BackColor = System.Drawing.Color.Gray
        Me.boxCOMPorts.ContextMenu = Me.DAgentMnu
        Me.boxCOMPorts.Controls.Add(Me.lstCOMPorts)
        Me.boxCOMPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxCOMPorts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxCOMPorts.Location = New System.Drawing.Point(234, 0)
        Me.boxCOMPorts.Name = "boxCOMPorts"
        Me.boxCOMPorts.Size = New System.Drawing.Size(156, 105)
        Me.boxCOMPorts.TabIndex = 12
        Me.boxCOMPorts.TabStop = False
        Me.boxCOMPorts.Tag = "computers|Ports|||Computers.Name||1"
        Me.boxCOMPorts.Text = "Ports"
        '
        'lstCOMPorts
        '
        Me.lstCOMPorts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader37})
        Me.lstCOMPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCOMPorts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstCOMPorts.Location = New System.Drawing.Point(3, 16)
        Me.lstCOMPorts.Name = "lstCOMPorts"
        Me.lstCOMPorts.Size = New System.Drawing.Size(150, 86)
        Me.lstCOMPorts.SmallImageList = Me.imgHardware
        Me.lstCOMPorts.TabIndex = 3
        Me.lstCOMPorts.View = System.Windows.Forms.View.Details
        '
        'Splitter6
        '
        Me.Splitter6.Location = New System.Drawing.Point(229, 0)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(5, 105)
        Me.Splitter6.TabIndex = 18
        Me.Splitter6.TabStop = False
        '
        'boxDMA
        '
        Me.boxDMA.BackColor = System.Drawing.Color.Gray
        Me.boxDMA.ContextMenu = Me.DAgentMnu
        Me.boxDMA.Controls.Add(Me.lstDMA)
        Me.boxDMA.Dock = System.Windows.Forms.DockStyle.Left
        Me.boxDMA.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxDMA.Location = New System.Drawing.Point(175, 0)
        Me.boxDMA.Name = "boxDMA"
        Me.boxDMA.Size = New System.Drawing.Size(54, 105)
        Me.boxDMA.TabIndex = 13
        Me.boxDMA.TabStop = False
        Me.boxDMA.Tag = "computers|DMA|||Computers.Name||1"
        Me.boxDMA.Text = "DMAs"
        '
        'lstDMA
        '
        Me.lstDMA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDMA.IntegralHeight = False
        Me.lstDMA.Location = New System.Drawing.Point(3, 16)
        Me.lstDMA.Name = "lstDMA"
        Me.lstDMA.Size = New System.Drawing.Size(48, 86)
        Me.lstDMA.Sorted = True
        Me.lstDMA.TabIndex = 3
        '
        'Splitter5
        '
        Me.Splitter5.Location = New System.Drawing.Point(170, 0)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(5, 105)
        Me.Splitter5.TabIndex = 17
        Me.Splitter5.TabStop = False
        '
        'boxAddress
        '
        Me.boxAddress.BackColor = System.Drawing.Color.Gray
        Me.boxAddress.ContextMenu = Me.DAgentMnu
        Me.boxAddress.Controls.Add(Me.lstAddresses)
        Me.boxAddress.Dock = System.Windows.Forms.DockStyle.Left
        Me.boxAddress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxAddress.Location = New System.Drawing.Point(83, 0)
        Me.boxAddress.Name = "boxAddress"
        Me.boxAddress.Size = New System.Drawing.Size(87, 105)
        Me.boxAddress.TabIndex = 14
        Me.boxAddress.TabStop = False
        Me.boxAddress.Tag = "computers|Address|||Computers.Name||1"
        Me.boxAddress.Text = "Addresses"
        '
        'lstAddresses
        '
        Me.lstAddresses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAddresses.IntegralHeight = False
        Me.lstAddresses.Location = New System.Drawing.Point(3, 16)
        Me.lstAddresses.Name = "lstAddresses"
        Me.lstAddresses.Size = New System.Drawing.Size(81, 86)
        Me.lstAddresses.Sorted = True
        Me.lstAddresses.TabIndex = 3
        '
        'Splitter4
        '
        Me.Splitter4.Location = New System.Drawing.Point(78, 0)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(5, 105)
        Me.Splitter4.TabIndex = 16
        Me.Splitter4.TabStop = False
        '
        'boxIRQ
        '
        Me.boxIRQ.BackColor = System.Drawing.Color.Gray
        Me.boxIRQ.ContextMenu = Me.DAgentMnu
        Me.boxIRQ.Controls.Add(Me.lstIRQ)
        Me.boxIRQ.Dock = System.Windows.Forms.DockStyle.Left
        Me.boxIRQ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxIRQ.Location = New System.Drawing.Point(0, 0)
        Me.boxIRQ.Name = "boxIRQ"
        Me.boxIRQ.Size = New System.Drawing.Size(78, 105)
        Me.boxIRQ.TabIndex = 15
        Me.boxIRQ.TabStop = False
        Me.boxIRQ.Tag = "computers|IRQ|||Computers.Name||1"
        Me.boxIRQ.Text = "IRQs"
        '
        'lstIRQ
        '
        Me.lstIRQ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstIRQ.IntegralHeight = False
        Me.lstIRQ.Location = New System.Drawing.Point(3, 16)
        Me.lstIRQ.Name = "lstIRQ"
        Me.lstIRQ.Size = New System.Drawing.Size(72, 86)
        Me.lstIRQ.Sorted = True
        Me.lstIRQ.TabIndex = 3
        '
        'boxMemory
        '
        Me.boxMemory.BackColor = System.Drawing.Color.Gray
        Me.boxMemory.ContextMenu = Me.DAgentMnu
        Me.boxMemory.Controls.Add(Me.lstMemory)
        Me.boxMemory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxMemory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxMemory.Location = New System.Drawing.Point(316, 110)
        Me.boxMemory.Name = "boxMemory"
        Me.boxMemory.Size = New System.Drawing.Size(390, 104)
        Me.boxMemory.TabIndex = 10
        Me.boxMemory.TabStop = False
        Me.boxMemory.Tag = "v_memoryboards||||Computers.Name||1"
        Me.boxMemory.Text = "Memory"
        '
        'lstMemory
        '
        Me.lstMemory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMemory_Size, Me.colMemory_Type, Me.colMemory_Details, Me.colMemory_Speed, Me.colMemory_Width, Me.colMemory_Form})
        Me.lstMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMemory.FullRowSelect = True
        Me.lstMemory.Location = New System.Drawing.Point(3, 16)
        Me.lstMemory.Name = "lstMemory"
        Me.lstMemory.Size = New System.Drawing.Size(384, 85)
        Me.lstMemory.SmallImageList = Me.imgHardware
        Me.lstMemory.TabIndex = 1
        Me.lstMemory.View = System.Windows.Forms.View.Details
        '
        'colMemory_Size
        '
        Me.colMemory_Size.Text = "Size"
        Me.colMemory_Size.Width = 87
        '
        'colMemory_Type
        '
        Me.colMemory_Type.Text = "Type"
        Me.colMemory_Type.Width = 87
        '
        'colMemory_Details
        '
        Me.colMemory_Details.Text = "Details"
        Me.colMemory_Details.Width = 93
        '
        'colMemory_Speed
        '
        Me.colMemory_Speed.Text = "Speed"
        '
        'colMemory_Width
        '
        Me.colMemory_Width.Text = "Bit"
        '
        'colMemory_Form
        '
        Me.colMemory_Form.Text = "FormFactor"
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(311, 5)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(5, 209)
        Me.Splitter3.TabIndex = 4
        Me.Splitter3.TabStop = False
        '
        'boxOS
        '
        Me.boxOS.BackColor = System.Drawing.Color.Gray
        Me.boxOS.Controls.Add(Me.pnlBios_txts)
        Me.boxOS.Controls.Add(Me.pnlBios_lbls)
        Me.boxOS.Dock = System.Windows.Forms.DockStyle.Left
        Me.boxOS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxOS.Location = New System.Drawing.Point(5, 5)
        Me.boxOS.Name = "boxOS"
        Me.boxOS.Size = New System.Drawing.Size(306, 209)
        Me.boxOS.TabIndex = 3
        Me.boxOS.TabStop = False
        Me.boxOS.Text = "Os/Bios"
        '
        'pnlBios_txts
        '
        Me.pnlBios_txts.Controls.Add(Me.txtBiosFlash)
        Me.pnlBios_txts.Controls.Add(Me.txtBiosMFG)
        Me.pnlBios_txts.Controls.Add(Me.txtBiosVer)
        Me.pnlBios_txts.Controls.Add(Me.txtBiosName)
        Me.pnlBios_txts.Controls.Add(Me.txtWinDir)
        Me.pnlBios_txts.Controls.Add(Me.txtVersion)
        Me.pnlBios_txts.Controls.Add(Me.txtOS)
        Me.pnlBios_txts.Controls.Add(Me.txtTimeZone)
        Me.pnlBios_txts.Controls.Add(Me.txtPCDate)
        Me.pnlBios_txts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBios_txts.DockPadding.All = 5
        Me.pnlBios_txts.Location = New System.Drawing.Point(83, 16)
        Me.pnlBios_txts.Name = "pnlBios_txts"
        Me.pnlBios_txts.Size = New System.Drawing.Size(220, 190)
        Me.pnlBios_txts.TabIndex = 1
        '
        'txtBiosFlash
        '
        Me.txtBiosFlash.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBiosFlash.Location = New System.Drawing.Point(5, 165)
        Me.txtBiosFlash.Name = "txtBiosFlash"
        Me.txtBiosFlash.ReadOnly = True
        Me.txtBiosFlash.Size = New System.Drawing.Size(210, 20)
        Me.txtBiosFlash.TabIndex = 17
        Me.txtBiosFlash.Text = ""
        Me.txtBiosFlash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBiosMFG
        '
        Me.txtBiosMFG.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBiosMFG.Location = New System.Drawing.Point(5, 145)
        Me.txtBiosMFG.Name = "txtBiosMFG"
        Me.txtBiosMFG.ReadOnly = True
        Me.txtBiosMFG.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBiosMFG.Size = New System.Drawing.Size(210, 20)
        Me.txtBiosMFG.TabIndex = 15
        Me.txtBiosMFG.Text = ""
        Me.txtBiosMFG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBiosVer
        '
        Me.txtBiosVer.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBiosVer.Location = New System.Drawing.Point(5, 125)
        Me.txtBiosVer.Name = "txtBiosVer"
        Me.txtBiosVer.ReadOnly = True
        Me.txtBiosVer.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBiosVer.Size = New System.Drawing.Size(210, 20)
        Me.txtBiosVer.TabIndex = 13
        Me.txtBiosVer.Text = ""
        Me.txtBiosVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBiosName
        '
        Me.txtBiosName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBiosName.Location = New System.Drawing.Point(5, 105)
        Me.txtBiosName.Name = "txtBiosName"
        Me.txtBiosName.ReadOnly = True
        Me.txtBiosName.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBiosName.Size = New System.Drawing.Size(210, 20)
        Me.txtBiosName.TabIndex = 11
        Me.txtBiosName.Text = ""
        Me.txtBiosName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWinDir
        '
        Me.txtWinDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtWinDir.Location = New System.Drawing.Point(5, 85)
        Me.txtWinDir.Name = "txtWinDir"
        Me.txtWinDir.ReadOnly = True
        Me.txtWinDir.Size = New System.Drawing.Size(210, 20)
        Me.txtWinDir.TabIndex = 7
        Me.txtWinDir.Text = ""
        Me.txtWinDir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVersion
        '
        Me.txtVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVersion.Location = New System.Drawing.Point(5, 65)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(210, 20)
        Me.txtVersion.TabIndex = 9
        Me.txtVersion.Text = ""
        Me.txtVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOS
        '
        Me.txtOS.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtOS.Location = New System.Drawing.Point(5, 45)
        Me.txtOS.Name = "txtOS"
        Me.txtOS.ReadOnly = True
        Me.txtOS.Size = New System.Drawing.Size(210, 20)
        Me.txtOS.TabIndex = 5
        Me.txtOS.Text = ""
        Me.txtOS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTimeZone
        '
        Me.txtTimeZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTimeZone.Location = New System.Drawing.Point(5, 25)
        Me.txtTimeZone.Name = "txtTimeZone"
        Me.txtTimeZone.ReadOnly = True
        Me.txtTimeZone.Size = New System.Drawing.Size(210, 20)
        Me.txtTimeZone.TabIndex = 3
        Me.txtTimeZone.Text = ""
        Me.txtTimeZone.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPCDate
        '
        Me.txtPCDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPCDate.Location = New System.Drawing.Point(5, 5)
        Me.txtPCDate.Name = "txtPCDate"
        Me.txtPCDate.ReadOnly = True
        Me.txtPCDate.Size = New System.Drawing.Size(210, 20)
        Me.txtPCDate.TabIndex = 1
        Me.txtPCDate.Text = ""
        Me.txtPCDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlBios_lbls
        '
        Me.pnlBios_lbls.Controls.Add(Me.lblBiosFlash)
        Me.pnlBios_lbls.Controls.Add(Me.lblBiosMFG)
        Me.pnlBios_lbls.Controls.Add(Me.lblBoisVer)
        Me.pnlBios_lbls.Controls.Add(Me.lblBiosName)
        Me.pnlBios_lbls.Controls.Add(Me.lblWinDir)
        Me.pnlBios_lbls.Controls.Add(Me.lblVersion)
        Me.pnlBios_lbls.Controls.Add(Me.lblOS)
        Me.pnlBios_lbls.Controls.Add(Me.lblTimeZone)
        Me.pnlBios_lbls.Controls.Add(Me.lblPCDate)
        Me.pnlBios_lbls.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBios_lbls.DockPadding.All = 5
        Me.pnlBios_lbls.Location = New System.Drawing.Point(3, 16)
        Me.pnlBios_lbls.Name = "pnlBios_lbls"
        Me.pnlBios_lbls.Size = New System.Drawing.Size(80, 190)
        Me.pnlBios_lbls.TabIndex = 0
        '
        'lblBiosFlash
        '
        Me.lblBiosFlash.ContextMenu = Me.DAgentMnu
        Me.lblBiosFlash.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBiosFlash.Location = New System.Drawing.Point(5, 165)
        Me.lblBiosFlash.Name = "lblBiosFlash"
        Me.lblBiosFlash.Size = New System.Drawing.Size(70, 20)
        Me.lblBiosFlash.TabIndex = 16
        Me.lblBiosFlash.Tag = "computers|BIOSFlash|%RVF%||Computers.Name|txtBiosFlash|1"
        Me.lblBiosFlash.Text = "Bios Flash"
        '
        'lblBiosMFG
        '
        Me.lblBiosMFG.ContextMenu = Me.DAgentMnu
        Me.lblBiosMFG.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBiosMFG.Location = New System.Drawing.Point(5, 145)
        Me.lblBiosMFG.Name = "lblBiosMFG"
        Me.lblBiosMFG.Size = New System.Drawing.Size(70, 20)
        Me.lblBiosMFG.TabIndex = 14
        Me.lblBiosMFG.Tag = "computers|BIOSMFG|%RVF%||Computers.Name|txtBiosMFG|1"
        Me.lblBiosMFG.Text = "Bios MFG"
        '
        'lblBoisVer
        '
        Me.lblBoisVer.ContextMenu = Me.DAgentMnu
        Me.lblBoisVer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBoisVer.Location = New System.Drawing.Point(5, 125)
        Me.lblBoisVer.Name = "lblBoisVer"
        Me.lblBoisVer.Size = New System.Drawing.Size(70, 20)
        Me.lblBoisVer.TabIndex = 12
        Me.lblBoisVer.Tag = "computers|BiosVer|%RVF%||Computers.Name|txtBiosVer|1"
        Me.lblBoisVer.Text = "Bios Ver"
        '
        'lblBiosName
        '
        Me.lblBiosName.ContextMenu = Me.DAgentMnu
        Me.lblBiosName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBiosName.Location = New System.Drawing.Point(5, 105)
        Me.lblBiosName.Name = "lblBiosName"
        Me.lblBiosName.Size = New System.Drawing.Size(70, 20)
        Me.lblBiosName.TabIndex = 10
        Me.lblBiosName.Tag = "computers|BiosName|%RVF%||Computers.Name|txtBiosName|1"
        Me.lblBiosName.Text = "Main Board"
        '
        'lblWinDir
        '
        Me.lblWinDir.ContextMenu = Me.DAgentMnu
        Me.lblWinDir.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWinDir.Location = New System.Drawing.Point(5, 85)
        Me.lblWinDir.Name = "lblWinDir"
        Me.lblWinDir.Size = New System.Drawing.Size(70, 20)
        Me.lblWinDir.TabIndex = 6
        Me.lblWinDir.Tag = "computers|WinDir|%RVF%||Computers.Name|txtWinDir|1"
        Me.lblWinDir.Text = "Win Dir"
        '
        'lblVersion
        '
        Me.lblVersion.ContextMenu = Me.DAgentMnu
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVersion.Location = New System.Drawing.Point(5, 65)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(70, 20)
        Me.lblVersion.TabIndex = 8
        Me.lblVersion.Tag = "computers|Version|%RVF%||Computers.Name|txtVersion|1"
        Me.lblVersion.Text = "OS Version"
        '
        'lblOS
        '
        Me.lblOS.ContextMenu = Me.DAgentMnu
        Me.lblOS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOS.Location = New System.Drawing.Point(5, 45)
        Me.lblOS.Name = "lblOS"
        Me.lblOS.Size = New System.Drawing.Size(70, 20)
        Me.lblOS.TabIndex = 4
        Me.lblOS.Tag = "computers|OS|%RVF%||Computers.Name|txtOS|1"
        Me.lblOS.Text = "OS"
        '
        'lblTimeZone
        '
        Me.lblTimeZone.ContextMenu = Me.DAgentMnu
        Me.lblTimeZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTimeZone.Location = New System.Drawing.Point(5, 25)
        Me.lblTimeZone.Name = "lblTimeZone"
        Me.lblTimeZone.Size = New System.Drawing.Size(70, 20)
        Me.lblTimeZone.TabIndex = 2
        Me.lblTimeZone.Tag = "computers|TimeZone|%RVF%||Computers.Name|txtTimeZone|1"
        Me.lblTimeZone.Text = "TimeZone"
        '
        'lblPCDate
        '
        Me.lblPCDate.ContextMenu = Me.DAgentMnu
        Me.lblPCDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPCDate.Location = New System.Drawing.Point(5, 5)
        Me.lblPCDate.Name = "lblPCDate"
        Me.lblPCDate.Size = New System.Drawing.Size(70, 20)
        Me.lblPCDate.TabIndex = 0
        Me.lblPCDate.Tag = "computers|PCDate|%RVF%||Computers.Name|txtPCDate|1"
        Me.lblPCDate.Text = "PC Date"
        '
        'tabDevices
        '
        Me.tabDevices.AutoScroll = True
        Me.tabDevices.BackColor = System.Drawing.Color.Gray
        Me.tabDevices.Controls.Add(Me.tabDevices_Sub)
        Me.tabDevices.Location = New System.Drawing.Point(4, 40)
        Me.tabDevices.Name = "tabDevices"
        Me.tabDevices.Size = New System.Drawing.Size(711, 462)
        Me.tabDevices.TabIndex = 2
        Me.tabDevices.Tag = "System"
        Me.tabDevices.Text = "Devices"
        Me.tabDevices.ToolTipText = "Hardware Devices"
        Me.tabDevices.Visible = False
        '
        'tabDevices_Sub
        '
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_Video)
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_SCSI)
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_Tape)
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_USB)
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_Audio)
        Me.tabDevices_Sub.Controls.Add(Me.tabDevice_Modem)
        Me.tabDevices_Sub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDevices_Sub.ImageList = Me.imgHardware
        Me.tabDevices_Sub.Location = New System.Drawing.Point(0, 0)
        Me.tabDevices_Sub.Name = "tabDevices_Sub"
        Me.tabDevices_Sub.SelectedIndex = 0
        Me.tabDevices_Sub.Size = New System.Drawing.Size(711, 462)
        Me.tabDevices_Sub.TabIndex = 13
        '
        'tabDevice_Video
        '
        Me.tabDevice_Video.Controls.Add(Me.pnlVideo)
        Me.tabDevice_Video.ImageIndex = 21
        Me.tabDevice_Video.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_Video.Name = "tabDevice_Video"
        Me.tabDevice_Video.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_Video.TabIndex = 4
        Me.tabDevice_Video.Text = "Video"
        '
        'pnlVideo
        '
        Me.pnlVideo.Controls.Add(Me.boxVideo)
        Me.pnlVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVideo.DockPadding.All = 5
        Me.pnlVideo.Location = New System.Drawing.Point(0, 0)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(703, 435)
        Me.pnlVideo.TabIndex = 11
        '
        'boxVideo
        '
        Me.boxVideo.ContextMenu = Me.DAgentMnu
        Me.boxVideo.Controls.Add(Me.lstVideoDetails)
        Me.boxVideo.Controls.Add(Me.Splitter7)
        Me.boxVideo.Controls.Add(Me.lstVideo)
        Me.boxVideo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxVideo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxVideo.Location = New System.Drawing.Point(5, 5)
        Me.boxVideo.Name = "boxVideo"
        Me.boxVideo.Size = New System.Drawing.Size(693, 425)
        Me.boxVideo.TabIndex = 3
        Me.boxVideo.TabStop = False
        Me.boxVideo.Tag = "v_videocards||||Computers.Name||1"
        Me.boxVideo.Text = "Video Cards"
        '
        'lstVideoDetails
        '
        Me.lstVideoDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21})
        Me.lstVideoDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstVideoDetails.FullRowSelect = True
        Me.lstVideoDetails.Location = New System.Drawing.Point(3, 181)
        Me.lstVideoDetails.Name = "lstVideoDetails"
        Me.lstVideoDetails.Size = New System.Drawing.Size(687, 241)
        Me.lstVideoDetails.TabIndex = 1
        Me.lstVideoDetails.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Name"
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Driver Name"
        Me.ColumnHeader16.Width = 87
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Driver Version"
        Me.ColumnHeader17.Width = 99
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Driver Date"
        Me.ColumnHeader18.Width = 84
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "OS Driver Version"
        Me.ColumnHeader19.Width = 93
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Manufacturer"
        Me.ColumnHeader20.Width = 87
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Hardware ID"
        Me.ColumnHeader21.Width = 72
        '
        'Splitter7
        '
        Me.Splitter7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter7.Location = New System.Drawing.Point(3, 178)
        Me.Splitter7.Name = "Splitter7"
        Me.Splitter7.Size = New System.Drawing.Size(687, 3)
        Me.Splitter7.TabIndex = 2
        Me.Splitter7.TabStop = False
        '
        'lstVideo
        '
        Me.lstVideo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32})
        Me.lstVideo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstVideo.FullRowSelect = True
        Me.lstVideo.Location = New System.Drawing.Point(3, 16)
        Me.lstVideo.Name = "lstVideo"
        Me.lstVideo.Size = New System.Drawing.Size(687, 162)
        Me.lstVideo.SmallImageList = Me.imgHardware
        Me.lstVideo.TabIndex = 3
        Me.lstVideo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Name"
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Chip"
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Resolution"
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Memory"
        '
        'tabDevice_SCSI
        '
        Me.tabDevice_SCSI.Controls.Add(Me.pnlSCSI)
        Me.tabDevice_SCSI.ImageIndex = 17
        Me.tabDevice_SCSI.Location = New System.Drawing.Point(4, 23)
        Me.tabDevice_SCSI.Name = "tabDevice_SCSI"
        Me.tabDevice_SCSI.Size = New System.Drawing.Size(703, 435)
        Me.tabDevice_SCSI.TabIndex = 1
        Me.tabDevice_SCSI.Tag = "SCSI"
        Me.tabDevice_SCSI.Text = "SCSI"
        '
        'pnlSCSI
        '
        Me.pnlSCSI.Controls.Add(Me.boxSCSI)
        Me.pnlSCSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSCSI.DockPadding.All = 5
        Me.pnlSCSI.Location = New System.Drawing.Point(0, 0)
        Me.pnlSCSI.Name = "pnlSCSI"
        Me.pnlSCSI.Size = New System.Drawing.Size(703, 435)
        Me.pnlSCSI.TabIndex = 10
        '
        'boxSCSI
        '
        Me.boxSCSI.ContextMenu = Me.DAgentMnu
        Me.boxSCSI.Controls.Add(Me.lstSCSI)
        Me.boxSCSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxSCSI.FlatStyle = System.Windows.Forms.FlatStyle.System
    End Sub

End Class
