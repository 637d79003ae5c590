Option Explicit On 
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO
Imports System.Web
Imports AxVisioViewer
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports System.Web.Mail
Imports VBIDE = Microsoft.Vbe.Interop
Imports Outlook = Microsoft.Office.Interop.Outlook
Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOutput))
        Me.boxNicIPs.Text = "IP Addresses"
        Me.pnl_NicIps.Controls.Add(Me.lstNicIps)
        Me.pnl_NicIps.Controls.Add(Me.Splitter12)
        Me.pnl_NicIps.Controls.Add(Me.lblGateways)
        Me.pnl_NicIps.Controls.Add(Me.lstNicGateways)
        Me.pnl_NicIps.Controls.Add(Me.Splitter14)
        Me.pnl_NicIps.Controls.Add(Me.lblDNS)
        Me.pnl_NicIps.Controls.Add(Me.lstDNS)
        Me.pnl_NicIps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_NicIps.DockPadding.All = 5
        Me.pnl_NicIps.Location = New System.Drawing.Point(3, 16)
        Me.pnl_NicIps.Name = "pnl_NicIps"
        Me.pnl_NicIps.Size = New System.Drawing.Size(148, 280)
        Me.pnl_NicIps.TabIndex = 0
        Me.lstNicIps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_NicIps, Me.col_NicSubnet})
        Me.lstNicIps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstNicIps.FullRowSelect = True
        Me.lstNicIps.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstNicIps.Location = New System.Drawing.Point(5, 5)
        Me.lstNicIps.Name = "lstNicIps"
        Me.lstNicIps.Size = New System.Drawing.Size(138, 154)
        Me.lstNicIps.TabIndex = 1
        Me.lstNicIps.View = System.Windows.Forms.View.Details
        Me.col_NicIps.Text = "IP Address"
        Me.col_NicSubnet.Text = "Subnet Mask"
        Me.Splitter12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter12.Location = New System.Drawing.Point(5, 159)
        Me.Splitter12.Name = "Splitter12"
        Me.Splitter12.Size = New System.Drawing.Size(138, 3)
        Me.Splitter12.TabIndex = 9
        Me.Splitter12.TabStop = False
        Me.lblGateways.ContextMenu = Me.DAgentMnu
        Me.lblGateways.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblGateways.Location = New System.Drawing.Point(5, 162)
        Me.lblGateways.Name = "lblGateways"
        Me.lblGateways.Size = New System.Drawing.Size(138, 21)
        Me.lblGateways.TabIndex = 3
        Me.lblGateways.Tag = "v_networkadapters|Gateway|||Computers.Name||1"
        Me.lblGateways.Text = "Gateways"
        Me.lblGateways.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lstNicGateways.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstNicGateways.IntegralHeight = False
        Me.lstNicGateways.Location = New System.Drawing.Point(5, 183)
        Me.lstNicGateways.Name = "lstNicGateways"
        Me.lstNicGateways.Size = New System.Drawing.Size(138, 18)
        Me.lstNicGateways.TabIndex = 4
        Me.Splitter14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter14.Location = New System.Drawing.Point(5, 201)
        Me.Splitter14.Name = "Splitter14"
        Me.Splitter14.Size = New System.Drawing.Size(138, 3)
        Me.Splitter14.TabIndex = 2
        Me.Splitter14.TabStop = False
        Me.lblDNS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDNS.Location = New System.Drawing.Point(5, 204)
        Me.lblDNS.Name = "lblDNS"
        Me.lblDNS.Size = New System.Drawing.Size(138, 21)
        Me.lblDNS.TabIndex = 4
        Me.lblDNS.Text = "Domain Name Servers"
        Me.lblDNS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lstDNS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstDNS.IntegralHeight = False
        Me.lstDNS.Location = New System.Drawing.Point(5, 225)
        Me.lstDNS.Name = "lstDNS"
        Me.lstDNS.Size = New System.Drawing.Size(138, 50)
        Me.lstDNS.TabIndex = 8
        Me.Splitter15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter15.Location = New System.Drawing.Point(571, 5)
        Me.Splitter15.Name = "Splitter15"
        Me.Splitter15.Size = New System.Drawing.Size(3, 299)
        Me.Splitter15.TabIndex = 18
        Me.Splitter15.TabStop = False
        Me.boxPorts.BackColor = System.Drawing.Color.Gray
        Me.boxPorts.Controls.Add(Me.pnlPorts)
        Me.boxPorts.Dock = System.Windows.Forms.DockStyle.Right
        Me.boxPorts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxPorts.Location = New System.Drawing.Point(574, 5)
        Me.boxPorts.Name = "boxPorts"
        Me.boxPorts.Size = New System.Drawing.Size(132, 299)
        Me.boxPorts.TabIndex = 14
        Me.boxPorts.TabStop = False
        Me.boxPorts.Text = "Open Ports"
        Me.pnlPorts.Controls.Add(Me.lstPorts)
        Me.pnlPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPorts.DockPadding.All = 5
        Me.pnlPorts.Location = New System.Drawing.Point(3, 16)
        Me.pnlPorts.Name = "pnlPorts"
        Me.pnlPorts.Size = New System.Drawing.Size(126, 280)
        Me.pnlPorts.TabIndex = 0
        Me.lstPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPorts.IntegralHeight = False
        Me.lstPorts.Location = New System.Drawing.Point(5, 5)
        Me.lstPorts.Name = "lstPorts"
        Me.lstPorts.Size = New System.Drawing.Size(116, 270)
        Me.lstPorts.Sorted = True
        Me.lstPorts.TabIndex = 0
        Me.lstPorts.Tag = "computers"
        Me.pnlNic.Controls.Add(Me.boxNIC)
        Me.pnlNic.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNic.DockPadding.All = 5
        Me.pnlNic.Location = New System.Drawing.Point(0, 309)
        Me.pnlNic.Name = "pnlNic"
        Me.pnlNic.Size = New System.Drawing.Size(711, 153)
        Me.pnlNic.TabIndex = 7
        Me.boxNIC.ContextMenu = Me.DAgentMnu
        Me.boxNIC.Controls.Add(Me.lstNic)
        Me.boxNIC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxNIC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxNIC.Location = New System.Drawing.Point(5, 5)
        Me.boxNIC.Name = "boxNIC"
        Me.boxNIC.Size = New System.Drawing.Size(701, 143)
        Me.boxNIC.TabIndex = 1
        Me.boxNIC.TabStop = False
        Me.boxNIC.Tag = "v_networkadapters||||Computers.Name||1"
        Me.boxNIC.Text = "Network Interface"
        Me.lstNic.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNic_Type, Me.colNic_Model, Me.colNic_MacAdd, Me.colNic_DriveDate, Me.colNic_DriverVersion, Me.colNic_Manufacturer, Me.colNic_PCIVendor})
        Me.lstNic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstNic.FullRowSelect = True
        Me.lstNic.Location = New System.Drawing.Point(3, 16)
        Me.lstNic.Name = "lstNic"
        Me.lstNic.Size = New System.Drawing.Size(695, 124)
        Me.lstNic.SmallImageList = Me.imgHardware
        Me.lstNic.TabIndex = 0
        Me.lstNic.View = System.Windows.Forms.View.Details
        Me.colNic_Type.Text = "Type"
        Me.colNic_Model.Text = "Model"
        Me.colNic_MacAdd.Text = "MAC Address"
        Me.colNic_MacAdd.Width = 78
        Me.colNic_DriveDate.Text = "Driver Date"
        Me.colNic_DriverVersion.Text = "DriverVersion"
        Me.colNic_Manufacturer.Text = "Manufacturer"
        Me.colNic_PCIVendor.Text = "PCI Vendor String"
        Me.tabProcesses.BackColor = System.Drawing.Color.Gray
        Me.tabProcesses.Controls.Add(Me.lstProcesses)
        Me.tabProcesses.Controls.Add(Me.Splitter17)
        Me.tabProcesses.Controls.Add(Me.lstProcessDetails)
        Me.tabProcesses.Location = New System.Drawing.Point(4, 40)
        Me.tabProcesses.Name = "tabProcesses"
        Me.tabProcesses.Size = New System.Drawing.Size(711, 462)
        Me.tabProcesses.TabIndex = 7
        Me.tabProcesses.Tag = "Processes"
        Me.tabProcesses.Text = "Processes"
        Me.tabProcesses.ToolTipText = "A List of Running Processes"
        Me.tabProcesses.Visible = False
        Me.lstProcesses.AutoArrange = False
        Me.lstProcesses.CheckBoxes = True
        Me.lstProcesses.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colProcID, Me.colPriority, Me.colCreationDate, Me.colCPUTime, Me.colMemSize, Me.colProcPath, Me.colProcessCount, Me.colInfo})
        Me.lstProcesses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProcesses.FullRowSelect = True
        Me.lstProcesses.Location = New System.Drawing.Point(0, 0)
        Me.lstProcesses.MultiSelect = False
        Me.lstProcesses.Name = "lstProcesses"
        Me.lstProcesses.Size = New System.Drawing.Size(711, 342)
        Me.lstProcesses.TabIndex = 0
        Me.lstProcesses.Tag = "processes"
        Me.lstProcesses.View = System.Windows.Forms.View.Details
        Me.colName.Text = "Name"
        Me.colName.Width = 132
        Me.colProcID.Text = "Process ID"
        Me.colProcID.Width = 66
        Me.colPriority.Text = "Priority"
        Me.colPriority.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colCreationDate.Text = "Creation Date"
        Me.colCreationDate.Width = 123
        Me.colCPUTime.Text = "CPU Time"
        Me.colMemSize.Text = "Memory Usage"
        Me.colProcPath.Text = "Process Path"
        Me.colProcPath.Width = 100
        Me.colProcessCount.Text = "Count"
        Me.colInfo.Text = "Info"
        Me.Splitter17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter17.Location = New System.Drawing.Point(0, 342)
        Me.Splitter17.Name = "Splitter17"
        Me.Splitter17.Size = New System.Drawing.Size(711, 3)
        Me.Splitter17.TabIndex = 2
        Me.Splitter17.TabStop = False
        Me.lstProcessDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstProcessDetails.Location = New System.Drawing.Point(0, 345)
        Me.lstProcessDetails.Name = "lstProcessDetails"
        Me.lstProcessDetails.Size = New System.Drawing.Size(711, 117)
        Me.lstProcessDetails.TabIndex = 1
        Me.lstProcessDetails.View = System.Windows.Forms.View.List
        Me.tabServices.BackColor = System.Drawing.Color.Gray
        Me.tabServices.Controls.Add(Me.lstServices)
        Me.tabServices.ImageIndex = 30
        Me.tabServices.Location = New System.Drawing.Point(4, 40)
        Me.tabServices.Name = "tabServices"
        Me.tabServices.Size = New System.Drawing.Size(711, 462)
        Me.tabServices.TabIndex = 19
        Me.tabServices.Tag = "Services"
        Me.tabServices.Text = "Services"
        Me.tabServices.ToolTipText = "Services"
        Me.lstServices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colService_Name, Me.colService_Display, Me.colService_State, Me.colService_Startup, Me.colService_Date})
        Me.lstServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstServices.FullRowSelect = True
        Me.lstServices.Location = New System.Drawing.Point(0, 0)
        Me.lstServices.Name = "lstServices"
        Me.lstServices.Size = New System.Drawing.Size(711, 462)
        Me.lstServices.SmallImageList = Me.imgHardware
        Me.lstServices.TabIndex = 0
        Me.lstServices.View = System.Windows.Forms.View.Details
        Me.colService_Name.Text = "Name"
        Me.colService_Display.Text = "Description"
        Me.colService_State.Text = "State"
        Me.colService_Startup.Text = "Startup"
        Me.colService_Date.Text = "Date"
        Me.tabSoftware.BackColor = System.Drawing.Color.Gray
        Me.tabSoftware.Controls.Add(Me.lstSoftware)
        Me.tabSoftware.ImageIndex = 32
        Me.tabSoftware.Location = New System.Drawing.Point(4, 40)
        Me.tabSoftware.Name = "tabSoftware"
        Me.tabSoftware.Size = New System.Drawing.Size(711, 462)
        Me.tabSoftware.TabIndex = 8
        Me.tabSoftware.Tag = "Software"
        Me.tabSoftware.Text = "Software"
        Me.tabSoftware.ToolTipText = "All Loaded Software"
        Me.tabSoftware.Visible = False
        Me.lstSoftware.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.software_colName, Me.software_colLocation, Me.software_colDateInstalled, Me.software_colSize})
        Me.lstSoftware.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSoftware.FullRowSelect = True
        Me.lstSoftware.Location = New System.Drawing.Point(0, 0)
        Me.lstSoftware.MultiSelect = False
        Me.lstSoftware.Name = "lstSoftware"
        Me.lstSoftware.Size = New System.Drawing.Size(711, 462)
        Me.lstSoftware.SmallImageList = Me.imgHardware
        Me.lstSoftware.TabIndex = 0
        Me.lstSoftware.View = System.Windows.Forms.View.Details
        Me.software_colName.Text = "Name"
        Me.software_colName.Width = 123
        Me.software_colLocation.Text = "Location"
        Me.software_colLocation.Width = 216
        Me.software_colDateInstalled.Text = "Date of Installation"
        Me.software_colDateInstalled.Width = 153
        Me.software_colSize.Text = "Size"
        Me.tabLogs.BackColor = System.Drawing.Color.Gray
        Me.tabLogs.Controls.Add(Me.TabControl1)
        Me.tabLogs.Location = New System.Drawing.Point(4, 40)
        Me.tabLogs.Name = "tabLogs"
        Me.tabLogs.Size = New System.Drawing.Size(711, 462)
        Me.tabLogs.TabIndex = 11
        Me.tabLogs.Tag = "Logs"
        Me.tabLogs.Text = "Logs"
        Me.tabLogs.ToolTipText = "System Event Logs"
        Me.tabLogs.Visible = False
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(711, 462)
        Me.TabControl1.TabIndex = 1
        Me.TabPage3.Controls.Add(Me.lstLogsApps)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(706, 469)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Application"
        Me.lstLogsApps.AutoArrange = False
        Me.lstLogsApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53})
        Me.lstLogsApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsApps.FullRowSelect = True
        Me.lstLogsApps.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsApps.MultiSelect = False
        Me.lstLogsApps.Name = "lstLogsApps"
        Me.lstLogsApps.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsApps.SmallImageList = Me.imgListMenu
        Me.lstLogsApps.TabIndex = 1
        Me.lstLogsApps.View = System.Windows.Forms.View.Details
        Me.ColumnHeader49.Text = "Log"
        Me.ColumnHeader50.Text = "Source"
        Me.ColumnHeader50.Width = 84
        Me.ColumnHeader51.Text = "Date / Time"
        Me.ColumnHeader51.Width = 156
        Me.ColumnHeader52.Text = "Details"
        Me.ColumnHeader52.Width = 294
        Me.ColumnHeader53.Text = "EventID"
        Me.TabPage2.Controls.Add(Me.lstLogsSecurity)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(706, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Security"
        Me.lstLogsSecurity.AutoArrange = False
        Me.lstLogsSecurity.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48})
        Me.lstLogsSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsSecurity.FullRowSelect = True
        Me.lstLogsSecurity.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsSecurity.MultiSelect = False
        Me.lstLogsSecurity.Name = "lstLogsSecurity"
        Me.lstLogsSecurity.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsSecurity.SmallImageList = Me.imgListMenu
        Me.lstLogsSecurity.TabIndex = 1
        Me.lstLogsSecurity.View = System.Windows.Forms.View.Details
        Me.ColumnHeader44.Text = "Log"
        Me.ColumnHeader45.Text = "Source"
        Me.ColumnHeader45.Width = 84
        Me.ColumnHeader46.Text = "Date / Time"
        Me.ColumnHeader46.Width = 156
        Me.ColumnHeader47.Text = "Details"
        Me.ColumnHeader47.Width = 294
        Me.ColumnHeader48.Text = "EventID"
        Me.TabPage1.Controls.Add(Me.lstLogsSystem)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(706, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "System"
        Me.lstLogsSystem.AutoArrange = False
        Me.lstLogsSystem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLog_Log, Me.colLog_Device, Me.colLog_DateTime, Me.colLog_Details, Me.colLog_EventID})
        Me.lstLogsSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsSystem.FullRowSelect = True
        Me.lstLogsSystem.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsSystem.MultiSelect = False
        Me.lstLogsSystem.Name = "lstLogsSystem"
        Me.lstLogsSystem.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsSystem.SmallImageList = Me.imgListMenu
        Me.lstLogsSystem.TabIndex = 0
        Me.lstLogsSystem.View = System.Windows.Forms.View.Details
        Me.colLog_Log.Text = "Log"
        Me.colLog_Device.Text = "Source"
        Me.colLog_Device.Width = 84
        Me.colLog_DateTime.Text = "Date / Time"
        Me.colLog_DateTime.Width = 156
        Me.colLog_Details.Text = "Details"
        Me.colLog_Details.Width = 294
        Me.colLog_EventID.Text = "EventID"
        Me.TabPage6.Controls.Add(Me.lstLogsOther)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(706, 469)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Other"
        Me.lstLogsOther.AutoArrange = False
        Me.lstLogsOther.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader54, Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57, Me.ColumnHeader58})
        Me.lstLogsOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsOther.FullRowSelect = True
        Me.lstLogsOther.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsOther.MultiSelect = False
        Me.lstLogsOther.Name = "lstLogsOther"
        Me.lstLogsOther.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsOther.SmallImageList = Me.imgListMenu
        Me.lstLogsOther.TabIndex = 1
        Me.lstLogsOther.View = System.Windows.Forms.View.Details
        Me.ColumnHeader54.Text = "Log"
        Me.ColumnHeader55.Text = "Source"
        Me.ColumnHeader55.Width = 84
        Me.ColumnHeader56.Text = "Date / Time"
        Me.ColumnHeader56.Width = 156
        Me.ColumnHeader57.Text = "Details"
        Me.ColumnHeader57.Width = 294
        Me.ColumnHeader58.Text = "EventID"
        Me.TabPage5.Controls.Add(Me.lstLogsUpdate)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(706, 469)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Windows Update"
        Me.lstLogsUpdate.AutoArrange = False
        Me.lstLogsUpdate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader59, Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader63})
        Me.lstLogsUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsUpdate.FullRowSelect = True
        Me.lstLogsUpdate.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsUpdate.MultiSelect = False
        Me.lstLogsUpdate.Name = "lstLogsUpdate"
        Me.lstLogsUpdate.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsUpdate.SmallImageList = Me.imgListMenu
        Me.lstLogsUpdate.TabIndex = 1
        Me.lstLogsUpdate.View = System.Windows.Forms.View.Details
        Me.ColumnHeader59.Text = "Log"
        Me.ColumnHeader60.Text = "Source"
        Me.ColumnHeader60.Width = 84
        Me.ColumnHeader61.Text = "Date / Time"
        Me.ColumnHeader61.Width = 156
        Me.ColumnHeader62.Text = "Details"
        Me.ColumnHeader62.Width = 294
        Me.ColumnHeader63.Text = "EventID"
        Me.TabPage4.Controls.Add(Me.lstLogsSyslog)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(706, 469)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Syslog"
        Me.lstLogsSyslog.AutoArrange = False
        Me.lstLogsSyslog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader64, Me.ColumnHeader65, Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68})
        Me.lstLogsSyslog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLogsSyslog.FullRowSelect = True
        Me.lstLogsSyslog.Location = New System.Drawing.Point(0, 0)
        Me.lstLogsSyslog.MultiSelect = False
        Me.lstLogsSyslog.Name = "lstLogsSyslog"
        Me.lstLogsSyslog.Size = New System.Drawing.Size(706, 469)
        Me.lstLogsSyslog.SmallImageList = Me.imgListMenu
        Me.lstLogsSyslog.TabIndex = 1
        Me.lstLogsSyslog.View = System.Windows.Forms.View.Details
        Me.ColumnHeader64.Text = "Log"
        Me.ColumnHeader65.Text = "Source"
        Me.ColumnHeader65.Width = 84
        Me.ColumnHeader66.Text = "Date / Time"
        Me.ColumnHeader66.Width = 156
        Me.ColumnHeader67.Text = "Details"
        Me.ColumnHeader67.Width = 294
        Me.ColumnHeader68.Text = "EventID"
        Me.tabSpyware.BackColor = System.Drawing.Color.Gray
        Me.tabSpyware.Controls.Add(Me.lstStartup)
        Me.tabSpyware.ImageIndex = 29
        Me.tabSpyware.Location = New System.Drawing.Point(4, 40)
        Me.tabSpyware.Name = "tabSpyware"
        Me.tabSpyware.Size = New System.Drawing.Size(711, 462)
        Me.tabSpyware.TabIndex = 5
        Me.tabSpyware.Tag = "Startup"
        Me.tabSpyware.Text = "Startup"
        Me.tabSpyware.ToolTipText = "Commonly Infected  Registry Values and Files"
        Me.tabSpyware.Visible = False
        Me.lstStartup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colStartupDefName, Me.colStartup_Name, Me.colStartup_Value, Me.colStartup_Filename})
        Me.lstStartup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstStartup.FullRowSelect = True
        Me.lstStartup.Location = New System.Drawing.Point(0, 0)
        Me.lstStartup.Name = "lstStartup"
        Me.lstStartup.Size = New System.Drawing.Size(711, 462)
        Me.lstStartup.SmallImageList = Me.imgHardware
        Me.lstStartup.TabIndex = 0
        Me.lstStartup.Tag = "autostartup"
        Me.lstStartup.View = System.Windows.Forms.View.Details
        Me.colStartupDefName.Text = "Definition"
        Me.colStartupDefName.Width = 81
        Me.colStartup_Name.Text = "Name"
        Me.colStartup_Name.Width = 179
        Me.colStartup_Value.Text = "Value"
        Me.colStartup_Value.Width = 258
        Me.colStartup_Filename.Text = "Filename"
        Me.colStartup_Filename.Width = 132
        Me.tabDistributedApps.BackColor = System.Drawing.Color.Gray
        Me.tabDistributedApps.Controls.Add(Me.lstAvailableApps)
        Me.tabDistributedApps.Location = New System.Drawing.Point(4, 40)
        Me.tabDistributedApps.Name = "tabDistributedApps"
        Me.tabDistributedApps.Size = New System.Drawing.Size(711, 462)
        Me.tabDistributedApps.TabIndex = 16
        Me.tabDistributedApps.Tag = "DistributedApps"
        Me.tabDistributedApps.Text = "Distributed Apps"
        Me.tabDistributedApps.ToolTipText = "A List of Distributed Applications That Have Been Installed Through the Evvalin" & _
        " Software"
        Me.lstAvailableApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colApps_Name, Me.colApps_Filename, Me.colApps_Arguments, Me.colApps_Description})
        Me.lstAvailableApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAvailableApps.FullRowSelect = True
        Me.lstAvailableApps.Location = New System.Drawing.Point(0, 0)
        Me.lstAvailableApps.Name = "lstAvailableApps"
        Me.lstAvailableApps.Size = New System.Drawing.Size(711, 462)
        Me.lstAvailableApps.SmallImageList = Me.imgHardware
        Me.lstAvailableApps.TabIndex = 0
        Me.lstAvailableApps.View = System.Windows.Forms.View.Details
        Me.colApps_Name.Text = "Name"
        Me.colApps_Filename.Text = "Filename"
        Me.colApps_Arguments.Text = "Arguments"
        Me.colApps_Description.Text = "Description"
        Me.tabIncidents.BackColor = System.Drawing.Color.Gray
        Me.tabIncidents.Controls.Add(Me.lstIncidents)
        Me.tabIncidents.ImageIndex = 31
        Me.tabIncidents.Location = New System.Drawing.Point(4, 40)
        Me.tabIncidents.Name = "tabIncidents"
        Me.tabIncidents.Size = New System.Drawing.Size(711, 462)
        Me.tabIncidents.TabIndex = 15
        Me.tabIncidents.Tag = "Incidents"
        Me.tabIncidents.Text = "Tickets"
        Me.tabIncidents.ToolTipText = "All Tickets Associated with this computer."
        Me.lstIncidents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader36, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43})
        Me.lstIncidents.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstIncidents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstIncidents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstIncidents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstIncidents.FullRowSelect = True
        Me.lstIncidents.GridLines = True
        Me.lstIncidents.Location = New System.Drawing.Point(0, 0)
        Me.lstIncidents.MultiSelect = False
        Me.lstIncidents.Name = "lstIncidents"
        Me.lstIncidents.Size = New System.Drawing.Size(711, 462)
        Me.lstIncidents.SmallImageList = Me.imgHardware
        Me.lstIncidents.TabIndex = 1
        Me.lstIncidents.View = System.Windows.Forms.View.Details
        Me.ColumnHeader36.Text = "Ticket"
        Me.ColumnHeader36.Width = 49
        Me.ColumnHeader38.Text = "Subject"
        Me.ColumnHeader38.Width = 170
        Me.ColumnHeader39.Text = "Priority"
        Me.ColumnHeader39.Width = 45
        Me.ColumnHeader40.Text = "Email"
        Me.ColumnHeader40.Width = 100
        Me.ColumnHeader41.Text = "Started"
        Me.ColumnHeader41.Width = 61
        Me.ColumnHeader42.Text = "Technician"
        Me.ColumnHeader42.Width = 67
        Me.ColumnHeader43.Text = "DueDate"
        Me.ColumnHeader43.Width = 75
        Me.tabCommands.Controls.Add(Me.lstCommands)
        Me.tabCommands.ImageIndex = 36
        Me.tabCommands.Location = New System.Drawing.Point(4, 40)
        Me.tabCommands.Name = "tabCommands"
        Me.tabCommands.Size = New System.Drawing.Size(711, 462)
        Me.tabCommands.TabIndex = 18
        Me.tabCommands.Tag = "Commands"
        Me.tabCommands.Text = "Commands"
        Me.tabCommands.ToolTipText = "Recently Issued - Pending Commands Have not Been Recieved by the Remote PC"
        Me.lstCommands.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCMD_Command, Me.colCMD_Status, Me.colCMD_Ouput, Me.colCMD_Date, Me.colCMD_Parameters})
        Me.lstCommands.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCommands.FullRowSelect = True
        Me.lstCommands.Location = New System.Drawing.Point(0, 0)
        Me.lstCommands.Name = "lstCommands"
        Me.lstCommands.Size = New System.Drawing.Size(711, 462)
        Me.lstCommands.SmallImageList = Me.imgHardware
        Me.lstCommands.TabIndex = 0
        Me.lstCommands.View = System.Windows.Forms.View.Details
        Me.colCMD_Command.Text = "Command"
        Me.colCMD_Command.Width = 81
        Me.colCMD_Status.Text = "Status"
        Me.colCMD_Ouput.Text = "Output"
        Me.colCMD_Ouput.Width = 84
        Me.colCMD_Date.Text = "DateUpdated"
        Me.colCMD_Date.Width = 126
        Me.colCMD_Parameters.Text = "Parameters"
        Me.colCMD_Parameters.Width = 150
        Me.tabCMD.BackColor = System.Drawing.Color.Gray
        Me.tabCMD.Controls.Add(Me.txtOutput)
        Me.tabCMD.Controls.Add(Me.txtInput)
        Me.tabCMD.ImageIndex = 39
        Me.tabCMD.Location = New System.Drawing.Point(4, 40)
        Me.tabCMD.Name = "tabCMD"
        Me.tabCMD.Size = New System.Drawing.Size(711, 462)
        Me.tabCMD.TabIndex = 17
        Me.tabCMD.Tag = "CommandPrompt"
        Me.tabCMD.Text = "CMD Prompt"
        Me.tabCMD.ToolTipText = "Active Command Prompt - Enable FastTalk to use Effectively"
        Me.txtOutput.BackColor = System.Drawing.Color.Black
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtOutput.Location = New System.Drawing.Point(0, 0)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutput.Size = New System.Drawing.Size(711, 442)
        Me.txtOutput.TabIndex = 1
        Me.txtOutput.Text = ""
        Me.txtInput.BackColor = System.Drawing.Color.Black
        Me.txtInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtInput.ForeColor = System.Drawing.Color.White
        Me.txtInput.Location = New System.Drawing.Point(0, 442)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(711, 20)
        Me.txtInput.TabIndex = 0
        Me.txtInput.Text = ""

        Me.colReq_Type.Text = "Type"
        Me.colReq_Type.Width = 77
        Me.colReq_Date.Text = "Date"
        Me.colReq_Message.Text = "Message"
        Me.colReq_Data.Text = "Data"
        Me.btnShowHistory.BackColor = System.Drawing.Color.Transparent
        Me.btnShowHistory.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnShowHistory.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnShowHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowHistory.ForeColor = System.Drawing.Color.White
        Me.hlpMireVia.SetHelpString(Me.btnShowHistory, "")
        Me.btnShowHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowHistory.ImageIndex = 0
        Me.btnShowHistory.ImageList = Me.imgButtons
        Me.btnShowHistory.Location = New System.Drawing.Point(170, 0)
        Me.btnShowHistory.Name = "btnShowHistory"
        Me.hlpMireVia.SetShowHelp(Me.btnShowHistory, False)
        Me.btnShowHistory.Size = New System.Drawing.Size(28, 23)
        Me.btnShowHistory.TabIndex = 0
        Me.btnShowHistory.TabStop = False
        Me.btnShowHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.imgButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgButtons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgButtons.ImageStream = CType(resources.GetObject("imgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.barStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barStatus.Location = New System.Drawing.Point(0, 529)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(719, 16)
        Me.barStatus.TabIndex = 1
        Me.barCommon.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.barCommon.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.barCommon.Controls.Add(Me.btnEvvalin)
        Me.barCommon.Controls.Add(Me.splitBar_Redirectors)
        Me.barCommon.Controls.Add(Me.btnRedirectors)
        Me.barCommon.Controls.Add(Me.splitBar_Browsers)
        Me.barCommon.Controls.Add(Me.btnBrowsers)
        Me.barCommon.Controls.Add(Me.splitBar_Network)
        Me.barCommon.Controls.Add(Me.btnNetwork)
        Me.barCommon.Controls.Add(Me.splitBar_Inventory)
        Me.barCommon.Controls.Add(Me.btnInventory)
        Me.barCommon.Controls.Add(Me.splitBar_History)
        Me.barCommon.Controls.Add(Me.btnShowHistory)
        Me.barCommon.Controls.Add(Me.splitBar_Dock)
        Me.barCommon.Controls.Add(Me.btnDockWindow)
        Me.barCommon.Controls.Add(Me.splitBar_LabVNC)
        Me.barCommon.Controls.Add(Me.btnLabVNC)
        Me.barCommon.Controls.Add(Me.splitBar_FastTalk)
        Me.barCommon.Controls.Add(Me.btnFastTalk)
        Me.barCommon.Controls.Add(Me.splitBar_Refresh)
        Me.barCommon.Controls.Add(Me.btnRefresh)
        Me.barCommon.Controls.Add(Me.splitBar_Begin)
        Me.barCommon.Controls.Add(Me.btnBegin)
        Me.barCommon.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCommon.DockPadding.Left = 1
        Me.barCommon.DockPadding.Right = 1
        Me.barCommon.Location = New System.Drawing.Point(0, 506)
        Me.barCommon.Name = "barCommon"
        Me.barCommon.Size = New System.Drawing.Size(719, 23)
        Me.barCommon.TabIndex = 2
        Me.btnEvvalin.BackColor = System.Drawing.Color.Transparent
        Me.btnEvvalin.CausesValidation = False
        Me.btnEvvalin.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnEvvalin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEvvalin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEvvalin.ForeColor = System.Drawing.Color.White
        Me.btnEvvalin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEvvalin.ImageIndex = 13
        Me.btnEvvalin.ImageList = Me.imgListMenu
        Me.btnEvvalin.Location = New System.Drawing.Point(325, 0)
        Me.btnEvvalin.Name = "btnEvvalin"
        Me.btnEvvalin.Size = New System.Drawing.Size(28, 23)
        Me.btnEvvalin.TabIndex = 21
        Me.btnEvvalin.TabStop = False
        Me.btnEvvalin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_Redirectors.Location = New System.Drawing.Point(320, 0)
        Me.splitBar_Redirectors.Name = "splitBar_Redirectors"
        Me.splitBar_Redirectors.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Redirectors.TabIndex = 18
        Me.splitBar_Redirectors.TabStop = False
        Me.btnRedirectors.BackColor = System.Drawing.Color.Transparent
        Me.btnRedirectors.CausesValidation = False
        Me.btnRedirectors.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRedirectors.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRedirectors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRedirectors.ForeColor = System.Drawing.Color.White
        Me.btnRedirectors.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRedirectors.ImageIndex = 16
        Me.btnRedirectors.ImageList = Me.imgListMenu
        Me.btnRedirectors.Location = New System.Drawing.Point(292, 0)
        Me.btnRedirectors.Name = "btnRedirectors"
        Me.btnRedirectors.Size = New System.Drawing.Size(28, 23)
        Me.btnRedirectors.TabIndex = 17
        Me.btnRedirectors.TabStop = False
        Me.btnRedirectors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_Browsers.Location = New System.Drawing.Point(287, 0)
        Me.splitBar_Browsers.Name = "splitBar_Browsers"
        Me.splitBar_Browsers.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Browsers.TabIndex = 14
        Me.splitBar_Browsers.TabStop = False
        Me.btnBrowsers.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowsers.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnBrowsers.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBrowsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowsers.ForeColor = System.Drawing.Color.White
        Me.btnBrowsers.Image = CType(resources.GetObject("btnBrowsers.Image"), System.Drawing.Image)
        Me.btnBrowsers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowsers.Location = New System.Drawing.Point(259, 0)
        Me.btnBrowsers.Name = "btnBrowsers"
        Me.btnBrowsers.Size = New System.Drawing.Size(28, 23)
        Me.btnBrowsers.TabIndex = 13
        Me.btnBrowsers.TabStop = False
        Me.btnBrowsers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.splitBar_Network.Location = New System.Drawing.Point(254, 0)
        Me.splitBar_Network.Name = "splitBar_Network"
        Me.splitBar_Network.Size = New System.Drawing.Size(5, 23)
        Me.splitBar_Network.TabIndex = 16
        Me.splitBar_Network.TabStop = False
        Me.btnNetwork.BackColor = System.Drawing.Color.Transparent
        Me.btnNetwork.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNetwork.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    End Sub
#End Region

End Class
