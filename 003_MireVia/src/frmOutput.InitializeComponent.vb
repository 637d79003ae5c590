Option Strict Off
Option Explicit On
Imports System.Management
Imports System.Data.SqlClient
Imports Microsoft.Win32.Registry
Imports System.Web.HttpUtility
Imports System.ServiceProcess
Imports MireVia.Messages

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabClients = New System.Windows.Forms.TabControl()
        Me.tabWelcome = New System.Windows.Forms.TabPage()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.pbxScreenShot = New System.Windows.Forms.PictureBox()
        Me.barMeter = New MireVia.LT_Meter()
        Me.barMemory = New MireVia.LT_Meter()
        Me.boxServiceInfo = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtWindowsUpdate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DAgentMnu = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.pnlServiceVersion = New System.Windows.Forms.Panel()
        Me.txtServiceVersion = New System.Windows.Forms.TextBox()
        Me.lblServiceVersion = New System.Windows.Forms.Label()
        Me.pnlLastContact = New System.Windows.Forms.Panel()
        Me.txtLastContact = New System.Windows.Forms.TextBox()
        Me.lblLastContact = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.boxSystem = New System.Windows.Forms.GroupBox()
        Me.pieDrive = New MireVia.LT_3dPieChart()
        Me.keyFreeSpace = New MireVia.Legend()
        Me.lblUsedGB = New System.Windows.Forms.Label()
        Me.lblSystemDrive = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.lblFileSystem = New System.Windows.Forms.Label()
        Me.lblFreeGB = New System.Windows.Forms.Label()
        Me.lblCapacityGB = New System.Windows.Forms.Label()
        Me.keyUsedSpace = New MireVia.Legend()
        Me.lblType = New System.Windows.Forms.Label()
        Me.boxFlags = New System.Windows.Forms.GroupBox()
        Me.chkMaster = New System.Windows.Forms.CheckBox()
        Me.chkEventFilter = New System.Windows.Forms.CheckBox()
        Me.chkProcessFilter = New System.Windows.Forms.CheckBox()
        Me.chkFastTalk = New System.Windows.Forms.CheckBox()
        Me.chkBetaUpdate = New System.Windows.Forms.CheckBox()
        Me.chkPropagate = New System.Windows.Forms.CheckBox()
        Me.chkMonitorEnabled = New System.Windows.Forms.CheckBox()
        Me.boxIPs = New System.Windows.Forms.GroupBox()
        Me.pnlIPs_txts = New System.Windows.Forms.Panel()
        Me.txtRouterAddress = New System.Windows.Forms.TextBox()
        Me.lblRouterAddress = New System.Windows.Forms.Label()
        Me.pnlIPs_lbls = New System.Windows.Forms.Panel()
        Me.txtLocalAddress = New System.Windows.Forms.TextBox()
        Me.lblLocalAddress = New System.Windows.Forms.Label()
        Me.boxLogin = New System.Windows.Forms.GroupBox()
        Me.pnlUser = New System.Windows.Forms.Panel()
        Me.cbxUserName = New System.Windows.Forms.ComboBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.pnlDomain = New System.Windows.Forms.Panel()
        Me.txtDomain = New System.Windows.Forms.TextBox()
        Me.lblDomain = New System.Windows.Forms.Label()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.boxVirusScanner = New System.Windows.Forms.GroupBox()
        Me.pnlVirusScanner = New System.Windows.Forms.Panel()
        Me.txtVirusScannerDate = New System.Windows.Forms.TextBox()
        Me.lblVirusScannerDate = New System.Windows.Forms.Label()
        Me.IND_VirusScanner = New MireVia.Indicator()
        Me.txtVirusScanner = New System.Windows.Forms.TextBox()
        Me.lblVirusScanner = New System.Windows.Forms.Label()
        Me.tabInfo = New System.Windows.Forms.TabPage()
        Me.grpExtraData = New System.Windows.Forms.GroupBox()
        Me.Splitter19 = New System.Windows.Forms.Splitter()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.boxComments = New System.Windows.Forms.GroupBox()
        Me.pnlComments = New System.Windows.Forms.Panel()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnComments = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.txtCEmail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.txtCFax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.txtCCell = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtCPhone = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.txtCLN = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtCFN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.boxID = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtAssetTag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cbxContacts = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlLocationID = New System.Windows.Forms.Panel()
        Me.txtLocationID = New System.Windows.Forms.TextBox()
        Me.lblLocationID = New System.Windows.Forms.Label()
        Me.pnlClientID = New System.Windows.Forms.Panel()
        Me.txtClientID = New System.Windows.Forms.TextBox()
        Me.lblClientID = New System.Windows.Forms.Label()
        Me.tabHardWare = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lvLicenses = New System.Windows.Forms.ListView()
        Me.ColumnHeader69 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader70 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader71 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter18 = New System.Windows.Forms.Splitter()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.Splitter9 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.boxCPU = New System.Windows.Forms.GroupBox()
        Me.pnlProcessors = New System.Windows.Forms.Panel()
        Me.lstProcessors = New System.Windows.Forms.ListView()
        Me.colCPU_Name = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_Arch = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_Speed = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_Datawidth = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_Family = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_L2Cache = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_Manu = New System.Windows.Forms.ColumnHeader()
        Me.colCPU_ProcID = New System.Windows.Forms.ColumnHeader()
        Me.imgHardware = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter8 = New System.Windows.Forms.Splitter()
        Me.pnlOsBios = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.boxCOMPorts = New System.Windows.Forms.GroupBox()
        Me.lstCOMPorts = New System.Windows.Forms.ListView()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.boxDMA = New System.Windows.Forms.GroupBox()
        Me.lstDMA = New System.Windows.Forms.ListBox()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.boxAddress = New System.Windows.Forms.GroupBox()
        Me.lstAddresses = New System.Windows.Forms.ListBox()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.boxIRQ = New System.Windows.Forms.GroupBox()
        Me.lstIRQ = New System.Windows.Forms.ListBox()
        Me.boxMemory = New System.Windows.Forms.GroupBox()
        Me.lstMemory = New System.Windows.Forms.ListView()
        Me.colMemory_Size = New System.Windows.Forms.ColumnHeader()
        Me.colMemory_Type = New System.Windows.Forms.ColumnHeader()
        Me.colMemory_Details = New System.Windows.Forms.ColumnHeader()
        Me.colMemory_Speed = New System.Windows.Forms.ColumnHeader()
        Me.colMemory_Width = New System.Windows.Forms.ColumnHeader()
        Me.colMemory_Form = New System.Windows.Forms.ColumnHeader()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.boxOS = New System.Windows.Forms.GroupBox()
        Me.pnlBios_txts = New System.Windows.Forms.Panel()
        Me.txtBiosFlash = New System.Windows.Forms.TextBox()
        Me.txtBiosMFG = New System.Windows.Forms.TextBox()
        Me.txtBiosVer = New System.Windows.Forms.TextBox()
        Me.txtBiosName = New System.Windows.Forms.TextBox()
        Me.txtWinDir = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.txtOS = New System.Windows.Forms.TextBox()
        Me.txtTimeZone = New System.Windows.Forms.TextBox()
        Me.txtPCDate = New System.Windows.Forms.TextBox()
        Me.pnlBios_lbls = New System.Windows.Forms.Panel()
        Me.lblBiosFlash = New System.Windows.Forms.Label()
        Me.lblBiosMFG = New System.Windows.Forms.Label()
        Me.lblBoisVer = New System.Windows.Forms.Label()
        Me.lblBiosName = New System.Windows.Forms.Label()
        Me.lblWinDir = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblOS = New System.Windows.Forms.Label()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.lblPCDate = New System.Windows.Forms.Label()
        Me.tabDevices = New System.Windows.Forms.TabPage()
        Me.tabDevices_Sub = New System.Windows.Forms.TabControl()
        Me.tabDevice_Video = New System.Windows.Forms.TabPage()
        Me.pnlVideo = New System.Windows.Forms.Panel()
        Me.boxVideo = New System.Windows.Forms.GroupBox()
        Me.lstVideoDetails = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.Splitter7 = New System.Windows.Forms.Splitter()
        Me.lstVideo = New System.Windows.Forms.ListView()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.tabDevice_SCSI = New System.Windows.Forms.TabPage()
        Me.pnlSCSI = New System.Windows.Forms.Panel()
        Me.boxSCSI = New System.Windows.Forms.GroupBox()
        Me.lstSCSI = New System.Windows.Forms.ListView()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.tabDevice_Tape = New System.Windows.Forms.TabPage()
        Me.pnlTapes = New System.Windows.Forms.Panel()
        Me.boxTapes = New System.Windows.Forms.GroupBox()
        Me.lstTapes = New System.Windows.Forms.ListView()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.tabDevice_USB = New System.Windows.Forms.TabPage()
        Me.pnlUSB = New System.Windows.Forms.Panel()
        Me.boxUSB = New System.Windows.Forms.GroupBox()
        Me.lstUSB = New System.Windows.Forms.ListView()
        Me.colUSB_Name = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_DriveName = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_DriverVer = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_DriverDate = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_OS_DriveVer = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_Manu = New System.Windows.Forms.ColumnHeader()
        Me.colUSB_HardwareID = New System.Windows.Forms.ColumnHeader()
        Me.tabDevice_Audio = New System.Windows.Forms.TabPage()
        Me.pnlSound = New System.Windows.Forms.Panel()
        Me.boxSound = New System.Windows.Forms.GroupBox()
        Me.lstSound = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.tabDevice_Modem = New System.Windows.Forms.TabPage()
        Me.pnlModems = New System.Windows.Forms.Panel()
        Me.boxModems = New System.Windows.Forms.GroupBox()
        Me.lstModems = New System.Windows.Forms.ListView()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.tabDrives = New System.Windows.Forms.TabPage()
        Me.pnlDriveInfo = New System.Windows.Forms.Panel()
        Me.boxDefragDisplay = New System.Windows.Forms.GroupBox()
        Me.pbDefragDisplay = New System.Windows.Forms.PictureBox()
        Me.Splitter10 = New System.Windows.Forms.Splitter()
        Me.lstSmart = New System.Windows.Forms.ListView()
        Me.col_AttrName = New System.Windows.Forms.ColumnHeader()
        Me.col_Value = New System.Windows.Forms.ColumnHeader()
        Me.col_Worst = New System.Windows.Forms.ColumnHeader()
        Me.col_Threshold = New System.Windows.Forms.ColumnHeader()
        Me.col_Description = New System.Windows.Forms.ColumnHeader()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lstDrives = New System.Windows.Forms.ListView()
        Me.colDrives_DriveID = New System.Windows.Forms.ColumnHeader()
        Me.colDrives_Letter = New System.Windows.Forms.ColumnHeader()
        Me.colDrives_Size = New System.Windows.Forms.ColumnHeader()
        Me.colDrives_Free = New System.Windows.Forms.ColumnHeader()
        Me.colDrives_FileSystem = New System.Windows.Forms.ColumnHeader()
        Me.colDrivesModel = New System.Windows.Forms.ColumnHeader()
        Me.tabPrinters = New System.Windows.Forms.TabPage()
        Me.lstPrinters = New System.Windows.Forms.ListView()
        Me.colPrinters_Name = New System.Windows.Forms.ColumnHeader()
        Me.colPrinters_PortName = New System.Windows.Forms.ColumnHeader()
        Me.colPrinters_Resolution = New System.Windows.Forms.ColumnHeader()
        Me.colPrinters_PaperTypes = New System.Windows.Forms.ColumnHeader()
        Me.pnlPrinterAttribs = New System.Windows.Forms.Panel()
        Me.chkOther = New System.Windows.Forms.CheckBox()
        Me.chkDuplex = New System.Windows.Forms.CheckBox()
        Me.chkCopies = New System.Windows.Forms.CheckBox()
        Me.chkCollation = New System.Windows.Forms.CheckBox()
        Me.chkStapling = New System.Windows.Forms.CheckBox()
        Me.chkTransparency = New System.Windows.Forms.CheckBox()
        Me.chkPunch = New System.Windows.Forms.CheckBox()
        Me.chkCover = New System.Windows.Forms.CheckBox()
        Me.chkBind = New System.Windows.Forms.CheckBox()
        Me.chkBlack_and_White = New System.Windows.Forms.CheckBox()
        Me.chkOne_Sided = New System.Windows.Forms.CheckBox()
        Me.chkTwo_Sided_Long = New System.Windows.Forms.CheckBox()
        Me.chkTwo_Sided_Short = New System.Windows.Forms.CheckBox()
        Me.chkColor = New System.Windows.Forms.CheckBox()
        Me.chkReverse_Portrait = New System.Windows.Forms.CheckBox()
        Me.chkReverse_Landscape = New System.Windows.Forms.CheckBox()
        Me.chkPortrait = New System.Windows.Forms.CheckBox()
        Me.chkLandscape = New System.Windows.Forms.CheckBox()
        Me.chkQuality_High = New System.Windows.Forms.CheckBox()
        Me.chkQuality_Low = New System.Windows.Forms.CheckBox()
        Me.chkQuality_Normal = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.tabNetwork = New System.Windows.Forms.TabPage()
        Me.Splitter11 = New System.Windows.Forms.Splitter()
        Me.pnlDNS = New System.Windows.Forms.Panel()
        Me.boxLAN = New System.Windows.Forms.GroupBox()
        Me.pnlBrowseList = New System.Windows.Forms.Panel()
        Me.treeBrowseList = New System.Windows.Forms.TreeView()
        Me.imgListMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtHostDomain = New System.Windows.Forms.TextBox()
        Me.Splitter16 = New System.Windows.Forms.Splitter()
        Me.boxLocalShares = New System.Windows.Forms.GroupBox()
        Me.pnlShares = New System.Windows.Forms.Panel()
        Me.lstShares = New System.Windows.Forms.ListBox()
        Me.Splitter13 = New System.Windows.Forms.Splitter()
        Me.boxNicIPs = New System.Windows.Forms.GroupBox()
        Me.pnl_NicIps = New System.Windows.Forms.Panel()
        Me.lstNicIps = New System.Windows.Forms.ListView()
        Me.col_NicIps = New System.Windows.Forms.ColumnHeader()
        Me.col_NicSubnet = New System.Windows.Forms.ColumnHeader()
        Me.Splitter12 = New System.Windows.Forms.Splitter()
        Me.lblGateways = New System.Windows.Forms.Label()
        Me.lstNicGateways = New System.Windows.Forms.ListBox()
        Me.Splitter14 = New System.Windows.Forms.Splitter()
        Me.lblDNS = New System.Windows.Forms.Label()
        Me.lstDNS = New System.Windows.Forms.ListBox()
        Me.Splitter15 = New System.Windows.Forms.Splitter()
        Me.boxPorts = New System.Windows.Forms.GroupBox()
        Me.pnlPorts = New System.Windows.Forms.Panel()
        Me.lstPorts = New System.Windows.Forms.ListBox()
        Me.pnlNic = New System.Windows.Forms.Panel()
        Me.boxNIC = New System.Windows.Forms.GroupBox()
        Me.lstNic = New System.Windows.Forms.ListView()
        Me.colNic_Type = New System.Windows.Forms.ColumnHeader()
        Me.colNic_Model = New System.Windows.Forms.ColumnHeader()
        Me.colNic_MacAdd = New System.Windows.Forms.ColumnHeader()
        Me.colNic_DriveDate = New System.Windows.Forms.ColumnHeader()
        Me.colNic_DriverVersion = New System.Windows.Forms.ColumnHeader()
        Me.colNic_Manufacturer = New System.Windows.Forms.ColumnHeader()
        Me.colNic_PCIVendor = New System.Windows.Forms.ColumnHeader()
        Me.tabProcesses = New System.Windows.Forms.TabPage()
        Me.lstProcesses = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colProcID = New System.Windows.Forms.ColumnHeader()
        Me.colPriority = New System.Windows.Forms.ColumnHeader()
        Me.colCreationDate = New System.Windows.Forms.ColumnHeader()
        Me.colCPUTime = New System.Windows.Forms.ColumnHeader()
        Me.colMemSize = New System.Windows.Forms.ColumnHeader()
        Me.colProcPath = New System.Windows.Forms.ColumnHeader()
        Me.colProcessCount = New System.Windows.Forms.ColumnHeader()
        Me.colInfo = New System.Windows.Forms.ColumnHeader()
        Me.Splitter17 = New System.Windows.Forms.Splitter()
        Me.lstProcessDetails = New System.Windows.Forms.ListView()
        Me.tabServices = New System.Windows.Forms.TabPage()
        Me.lstServices = New System.Windows.Forms.ListView()
        Me.colService_Name = New System.Windows.Forms.ColumnHeader()
        Me.colService_Display = New System.Windows.Forms.ColumnHeader()
        Me.colService_State = New System.Windows.Forms.ColumnHeader()
        Me.colService_Startup = New System.Windows.Forms.ColumnHeader()
        Me.colService_Date = New System.Windows.Forms.ColumnHeader()
        Me.tabSoftware = New System.Windows.Forms.TabPage()
        Me.lstSoftware = New System.Windows.Forms.ListView()
        Me.software_colName = New System.Windows.Forms.ColumnHeader()
        Me.software_colLocation = New System.Windows.Forms.ColumnHeader()
        Me.software_colDateInstalled = New System.Windows.Forms.ColumnHeader()
        Me.software_colSize = New System.Windows.Forms.ColumnHeader()
        Me.tabLogs = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lstLogsApps = New System.Windows.Forms.ListView()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lstLogsSecurity = New System.Windows.Forms.ListView()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstLogsSystem = New System.Windows.Forms.ListView()
        Me.colLog_Log = New System.Windows.Forms.ColumnHeader()
        Me.colLog_Device = New System.Windows.Forms.ColumnHeader()
        Me.colLog_DateTime = New System.Windows.Forms.ColumnHeader()
        Me.colLog_Details = New System.Windows.Forms.ColumnHeader()
        Me.colLog_EventID = New System.Windows.Forms.ColumnHeader()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.lstLogsOther = New System.Windows.Forms.ListView()
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader56 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader57 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader58 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lstLogsUpdate = New System.Windows.Forms.ListView()
        Me.ColumnHeader59 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader60 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader61 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader62 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader63 = New System.Windows.Forms.ColumnHeader()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lstLogsSyslog = New System.Windows.Forms.ListView()
        Me.ColumnHeader64 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader65 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader66 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader67 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader68 = New System.Windows.Forms.ColumnHeader()
        Me.tabSpyware = New System.Windows.Forms.TabPage()
        Me.lstStartup = New System.Windows.Forms.ListView()
        Me.colStartupDefName = New System.Windows.Forms.ColumnHeader()
        Me.colStartup_Name = New System.Windows.Forms.ColumnHeader()
        Me.colStartup_Value = New System.Windows.Forms.ColumnHeader()
        Me.colStartup_Filename = New System.Windows.Forms.ColumnHeader()
        Me.tabDistributedApps = New System.Windows.Forms.TabPage()
        Me.lstAvailableApps = New System.Windows.Forms.ListView()
        Me.colApps_Name = New System.Windows.Forms.ColumnHeader()
        Me.colApps_Filename = New System.Windows.Forms.ColumnHeader()
        Me.colApps_Arguments = New System.Windows.Forms.ColumnHeader()
        Me.colApps_Description = New System.Windows.Forms.ColumnHeader()
        Me.tabIncidents = New System.Windows.Forms.TabPage()
        Me.lstIncidents = New System.Windows.Forms.ListView()
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.tabCommands = New System.Windows.Forms.TabPage()
        Me.lstCommands = New System.Windows.Forms.ListView()
        Me.colCMD_Command = New System.Windows.Forms.ColumnHeader()
        Me.colCMD_Status = New System.Windows.Forms.ColumnHeader()
        Me.colCMD_Ouput = New System.Windows.Forms.ColumnHeader()
        Me.colCMD_Date = New System.Windows.Forms.ColumnHeader()
        Me.colCMD_Parameters = New System.Windows.Forms.ColumnHeader()
        Me.tabCMD = New System.Windows.Forms.TabPage()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.colReq_Type = New System.Windows.Forms.ColumnHeader()
        Me.colReq_Date = New System.Windows.Forms.ColumnHeader()
        Me.colReq_Message = New System.Windows.Forms.ColumnHeader()
        Me.colReq_Data = New System.Windows.Forms.ColumnHeader()
        Me.hlpMireVia = New System.Windows.Forms.HelpProvider()
        Me.btnShowHistory = New System.Windows.Forms.Button()
        Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.barStatus = New System.Windows.Forms.StatusBar()
        Me.barCommon = New System.Windows.Forms.Panel()
        Me.btnEvvalin = New System.Windows.Forms.Button()
        Me.splitBar_Redirectors = New System.Windows.Forms.Splitter()
        Me.btnRedirectors = New System.Windows.Forms.Button()
        Me.splitBar_Browsers = New System.Windows.Forms.Splitter()
        Me.btnBrowsers = New System.Windows.Forms.Button()
        Me.splitBar_Network = New System.Windows.Forms.Splitter()
        Me.btnNetwork = New System.Windows.Forms.Button()
        Me.splitBar_Inventory = New System.Windows.Forms.Splitter()
        Me.btnInventory = New System.Windows.Forms.Button()
        Me.splitBar_History = New System.Windows.Forms.Splitter()
        Me.splitBar_Dock = New System.Windows.Forms.Splitter()
        Me.btnDockWindow = New System.Windows.Forms.Button()
        Me.splitBar_LabVNC = New System.Windows.Forms.Splitter()
        Me.btnLabVNC = New System.Windows.Forms.Button()
        Me.splitBar_FastTalk = New System.Windows.Forms.Splitter()
        Me.btnFastTalk = New System.Windows.Forms.Button()
        Me.imgFastTalk = New System.Windows.Forms.ImageList(Me.components)
        Me.splitBar_Refresh = New System.Windows.Forms.Splitter()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.splitBar_Begin = New System.Windows.Forms.Splitter()
        Me.btnBegin = New System.Windows.Forms.Button()
        Me.txtOldPass = New System.Windows.Forms.TextBox()
        Me.lblOldPass = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlPassword = New System.Windows.Forms.Panel()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabClients.SuspendLayout()
        Me.tabWelcome.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.boxServiceInfo.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlServiceVersion.SuspendLayout()
        Me.pnlLastContact.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.boxSystem.SuspendLayout()
        Me.boxFlags.SuspendLayout()
        Me.boxIPs.SuspendLayout()
        Me.pnlIPs_txts.SuspendLayout()
        Me.pnlIPs_lbls.SuspendLayout()
        Me.boxLogin.SuspendLayout()
        Me.pnlUser.SuspendLayout()
        Me.pnlDomain.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.boxVirusScanner.SuspendLayout()
        Me.pnlVirusScanner.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.boxComments.SuspendLayout()
        Me.pnlComments.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.boxID.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlLocationID.SuspendLayout()
        Me.pnlClientID.SuspendLayout()
        Me.tabHardWare.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.boxCPU.SuspendLayout()
        Me.pnlProcessors.SuspendLayout()
        Me.pnlOsBios.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.boxCOMPorts.SuspendLayout()
        Me.boxDMA.SuspendLayout()
        Me.boxAddress.SuspendLayout()
        Me.boxIRQ.SuspendLayout()
        Me.boxMemory.SuspendLayout()
        Me.boxOS.SuspendLayout()
        Me.pnlBios_txts.SuspendLayout()
        Me.pnlBios_lbls.SuspendLayout()
        Me.tabDevices.SuspendLayout()
        Me.tabDevices_Sub.SuspendLayout()
        Me.tabDevice_Video.SuspendLayout()
        Me.pnlVideo.SuspendLayout()
        Me.boxVideo.SuspendLayout()
        Me.tabDevice_SCSI.SuspendLayout()
        Me.pnlSCSI.SuspendLayout()
        Me.boxSCSI.SuspendLayout()
        Me.tabDevice_Tape.SuspendLayout()
        Me.pnlTapes.SuspendLayout()
        Me.boxTapes.SuspendLayout()
        Me.tabDevice_USB.SuspendLayout()
        Me.pnlUSB.SuspendLayout()
        Me.boxUSB.SuspendLayout()
        Me.tabDevice_Audio.SuspendLayout()
        Me.pnlSound.SuspendLayout()
        Me.boxSound.SuspendLayout()
        Me.tabDevice_Modem.SuspendLayout()
        Me.pnlModems.SuspendLayout()
        Me.boxModems.SuspendLayout()
        Me.tabDrives.SuspendLayout()
        Me.pnlDriveInfo.SuspendLayout()
        Me.boxDefragDisplay.SuspendLayout()
        Me.tabPrinters.SuspendLayout()
        Me.pnlPrinterAttribs.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.pnlDNS.SuspendLayout()
        Me.boxLAN.SuspendLayout()
        Me.pnlBrowseList.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.boxLocalShares.SuspendLayout()
        Me.pnlShares.SuspendLayout()
        Me.boxNicIPs.SuspendLayout()
        Me.pnl_NicIps.SuspendLayout()
        Me.boxPorts.SuspendLayout()
        Me.pnlPorts.SuspendLayout()
        Me.pnlNic.SuspendLayout()
        Me.boxNIC.SuspendLayout()
        Me.tabProcesses.SuspendLayout()
        Me.tabServices.SuspendLayout()
        Me.tabSoftware.SuspendLayout()
        Me.tabLogs.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.tabSpyware.SuspendLayout()
        Me.tabDistributedApps.SuspendLayout()
        Me.tabIncidents.SuspendLayout()
        Me.tabCommands.SuspendLayout()
        Me.tabCMD.SuspendLayout()
        Me.barCommon.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabClients
        '
        Me.tabClients.Controls.Add(Me.tabWelcome)
        Me.tabClients.Controls.Add(Me.tabInfo)
        Me.tabClients.Controls.Add(Me.tabHardWare)
        Me.tabClients.Controls.Add(Me.tabDevices)
        Me.tabClients.Controls.Add(Me.tabDrives)
        Me.tabClients.Controls.Add(Me.tabPrinters)
        Me.tabClients.Controls.Add(Me.tabNetwork)
        Me.tabClients.Controls.Add(Me.tabProcesses)
        Me.tabClients.Controls.Add(Me.tabServices)
        Me.tabClients.Controls.Add(Me.tabSoftware)
        Me.tabClients.Controls.Add(Me.tabLogs)
        Me.tabClients.Controls.Add(Me.tabSpyware)
        Me.tabClients.Controls.Add(Me.tabDistributedApps)
        Me.tabClients.Controls.Add(Me.tabIncidents)
        Me.tabClients.Controls.Add(Me.tabCommands)
        Me.tabClients.Controls.Add(Me.tabCMD)
        Me.tabClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabClients.HotTrack = True
        Me.tabClients.ImageList = Me.imgHardware
        Me.tabClients.ItemSize = New System.Drawing.Size(81, 18)
        Me.tabClients.Location = New System.Drawing.Point(0, 0)
        Me.tabClients.Multiline = True
        Me.tabClients.Name = "tabClients"
        Me.tabClients.SelectedIndex = 0
        Me.tabClients.ShowToolTips = True
        Me.tabClients.Size = New System.Drawing.Size(719, 506)
        Me.tabClients.TabIndex = 0
        '
        'tabWelcome
        '
        Me.tabWelcome.AutoScroll = True
        Me.tabWelcome.BackColor = System.Drawing.Color.Gray
        Me.tabWelcome.Controls.Add(Me.Panel19)
        Me.tabWelcome.Controls.Add(Me.boxVirusScanner)
        Me.tabWelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabWelcome.ImageIndex = 38
        Me.tabWelcome.Location = New System.Drawing.Point(4, 40)
        Me.tabWelcome.Name = "tabWelcome"
        Me.tabWelcome.Size = New System.Drawing.Size(711, 462)
        Me.tabWelcome.TabIndex = 13
        Me.tabWelcome.Tag = "Welcome"
        Me.tabWelcome.Text = "Welcome"
        Me.tabWelcome.ToolTipText = "General Information"
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.Panel17)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.DockPadding.Left = 5
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(711, 422)
        Me.Panel19.TabIndex = 19
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Panel18)
        Me.Panel20.Controls.Add(Me.boxServiceInfo)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(5, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(412, 422)
        Me.Panel20.TabIndex = 19
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.pbxScreenShot)
        Me.Panel18.Controls.Add(Me.barMeter)
        Me.Panel18.Controls.Add(Me.barMemory)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(412, 346)
        Me.Panel18.TabIndex = 18
        '
        'pbxScreenShot
        '
        Me.pbxScreenShot.BackColor = System.Drawing.Color.Black
        Me.pbxScreenShot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbxScreenShot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxScreenShot.Location = New System.Drawing.Point(0, 0)
        Me.pbxScreenShot.Name = "pbxScreenShot"
        Me.pbxScreenShot.Size = New System.Drawing.Size(368, 346)
        Me.pbxScreenShot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxScreenShot.TabIndex = 4
        Me.pbxScreenShot.TabStop = False
        '
        'barMeter
        '
        Me.barMeter.Caption = " CPU USAGE"
        Me.barMeter.Dock = System.Windows.Forms.DockStyle.Right
        Me.barMeter.FillColor = System.Drawing.Color.LimeGreen
        Me.barMeter.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barMeter.ForeColor = System.Drawing.Color.White
        Me.barMeter.HatchColor = System.Drawing.Color.Green
        Me.barMeter.HatchStyle = System.Drawing.Drawing2D.HatchStyle.SmallGrid
        Me.barMeter.Location = New System.Drawing.Point(368, 0)
        Me.barMeter.Mode = MireVia.LT_Meter.Modes.Verticle
        Me.barMeter.Name = "barMeter"
        Me.barMeter.Size = New System.Drawing.Size(22, 346)
        Me.barMeter.TabIndex = 15
        Me.barMeter.Total = 100
        Me.barMeter.Value = 20
        '
        'barMemory
        '
        Me.barMemory.Caption = " MEM USAGE"
        Me.barMemory.Dock = System.Windows.Forms.DockStyle.Right
        Me.barMemory.FillColor = System.Drawing.Color.RoyalBlue
        Me.barMemory.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barMemory.ForeColor = System.Drawing.Color.White
        Me.barMemory.HatchColor = System.Drawing.Color.MidnightBlue
        Me.barMemory.HatchStyle = System.Drawing.Drawing2D.HatchStyle.Shingle
        Me.barMemory.Location = New System.Drawing.Point(390, 0)
        Me.barMemory.Mode = MireVia.LT_Meter.Modes.Verticle
        Me.barMemory.Name = "barMemory"
        Me.barMemory.Size = New System.Drawing.Size(22, 346)
        Me.barMemory.TabIndex = 15
        Me.barMemory.Total = 100
        Me.barMemory.Value = 20
        '
        'boxServiceInfo
        '
        Me.boxServiceInfo.Controls.Add(Me.Panel8)
        Me.boxServiceInfo.Controls.Add(Me.pnlServiceVersion)
        Me.boxServiceInfo.Controls.Add(Me.pnlLastContact)
        Me.boxServiceInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxServiceInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxServiceInfo.Location = New System.Drawing.Point(0, 346)
        Me.boxServiceInfo.Name = "boxServiceInfo"
        Me.boxServiceInfo.Size = New System.Drawing.Size(412, 76)
        Me.boxServiceInfo.TabIndex = 12
        Me.boxServiceInfo.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.txtWindowsUpdate)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.DockPadding.All = 2
        Me.Panel8.Location = New System.Drawing.Point(3, 55)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(406, 19)
        Me.Panel8.TabIndex = 16
        '
        'txtWindowsUpdate
        '
        Me.txtWindowsUpdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWindowsUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWindowsUpdate.Location = New System.Drawing.Point(92, 2)
        Me.txtWindowsUpdate.Name = "txtWindowsUpdate"
        Me.txtWindowsUpdate.ReadOnly = True
        Me.txtWindowsUpdate.Size = New System.Drawing.Size(312, 13)
        Me.txtWindowsUpdate.TabIndex = 3
        Me.txtWindowsUpdate.Text = ""
        Me.txtWindowsUpdate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.ContextMenu = Me.DAgentMnu
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(2, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Tag = "computers|computers.WindowsUpdate|DATE_ADD(Now(),INTERVAL -1 DAY)||Computers.Name"& _
        "||4"
        Me.Label4.Text = "Windows Update"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DAgentMnu
        '
        Me.DAgentMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Create Agent on this Value"
        '
        'pnlServiceVersion
        '
        Me.pnlServiceVersion.Controls.Add(Me.txtServiceVersion)
        Me.pnlServiceVersion.Controls.Add(Me.lblServiceVersion)
        Me.pnlServiceVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlServiceVersion.DockPadding.All = 2
        Me.pnlServiceVersion.Location = New System.Drawing.Point(3, 36)
        Me.pnlServiceVersion.Name = "pnlServiceVersion"
        Me.pnlServiceVersion.Size = New System.Drawing.Size(406, 19)
        Me.pnlServiceVersion.TabIndex = 6
        '
        'txtServiceVersion
        '
        Me.txtServiceVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtServiceVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtServiceVersion.Location = New System.Drawing.Point(92, 2)
        Me.txtServiceVersion.Name = "txtServiceVersion"
        Me.txtServiceVersion.ReadOnly = True
        Me.txtServiceVersion.Size = New System.Drawing.Size(312, 13)
        Me.txtServiceVersion.TabIndex = 1
        Me.txtServiceVersion.Text = ""
        Me.txtServiceVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblServiceVersion
        '
        Me.lblServiceVersion.ContextMenu = Me.DAgentMnu
        Me.lblServiceVersion.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblServiceVersion.Location = New System.Drawing.Point(2, 2)
        Me.lblServiceVersion.Name = "lblServiceVersion"
        Me.lblServiceVersion.Size = New System.Drawing.Size(90, 15)
        Me.lblServiceVersion.TabIndex = 5
        Me.lblServiceVersion.Tag = "computers|ServiceVersion|%RVF%||Computers.Name|txtServiceVersion|1"
        Me.lblServiceVersion.Text = "Service Version"
        Me.lblServiceVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlLastContact
        '
        Me.pnlLastContact.Controls.Add(Me.txtLastContact)
        Me.pnlLastContact.Controls.Add(Me.lblLastContact)
        Me.pnlLastContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLastContact.DockPadding.All = 2
        Me.pnlLastContact.Location = New System.Drawing.Point(3, 16)
        Me.pnlLastContact.Name = "pnlLastContact"
        Me.pnlLastContact.Size = New System.Drawing.Size(406, 20)
        Me.pnlLastContact.TabIndex = 5
        '
        'txtLastContact
        '
        Me.txtLastContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLastContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLastContact.Location = New System.Drawing.Point(92, 2)
        Me.txtLastContact.Name = "txtLastContact"
        Me.txtLastContact.ReadOnly = True
        Me.txtLastContact.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLastContact.Size = New System.Drawing.Size(312, 13)
        Me.txtLastContact.TabIndex = 0
        Me.txtLastContact.Text = ""
        Me.txtLastContact.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLastContact
        '
        Me.lblLastContact.ContextMenu = Me.DAgentMnu
        Me.lblLastContact.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLastContact.Location = New System.Drawing.Point(2, 2)
        Me.lblLastContact.Name = "lblLastContact"
        Me.lblLastContact.Size = New System.Drawing.Size(90, 16)
        Me.lblLastContact.TabIndex = 4
        Me.lblLastContact.Tag = "computers|LastContact|DATE_ADD(Now(),INTERVAL -10 MINUTE)||Computers.Name|txtLast"& _
        "Contact|4"
        Me.lblLastContact.Text = "Last Contact"
        Me.lblLastContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.boxSystem)
        Me.Panel17.Controls.Add(Me.boxFlags)
        Me.Panel17.Controls.Add(Me.boxIPs)
        Me.Panel17.Controls.Add(Me.boxLogin)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel17.DockPadding.Left = 5
        Me.Panel17.DockPadding.Right = 5
        Me.Panel17.DockPadding.Top = 5
        Me.Panel17.Location = New System.Drawing.Point(417, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(294, 422)
        Me.Panel17.TabIndex = 17
        '
        'boxSystem
        '
        Me.boxSystem.Controls.Add(Me.pieDrive)
        Me.boxSystem.Controls.Add(Me.keyFreeSpace)
        Me.boxSystem.Controls.Add(Me.lblUsedGB)
        Me.boxSystem.Controls.Add(Me.lblSystemDrive)
        Me.boxSystem.Controls.Add(Me.lblModel)
        Me.boxSystem.Controls.Add(Me.lblFileSystem)
        Me.boxSystem.Controls.Add(Me.lblFreeGB)
        Me.boxSystem.Controls.Add(Me.lblCapacityGB)
        Me.boxSystem.Controls.Add(Me.keyUsedSpace)
        Me.boxSystem.Controls.Add(Me.lblType)
        Me.boxSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxSystem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxSystem.Location = New System.Drawing.Point(5, 5)
        Me.boxSystem.Name = "boxSystem"
        Me.boxSystem.Size = New System.Drawing.Size(284, 232)
        Me.boxSystem.TabIndex = 0
        Me.boxSystem.TabStop = False
        '
        'pieDrive
        '
        Me.pieDrive.Colors = New System.Drawing.Color() {System.Drawing.Color.MidnightBlue, System.Drawing.Color.Maroon}
        Me.pieDrive.Location = New System.Drawing.Point(45, 57)
        Me.pieDrive.Mode = MireVia.LT_3dPieChart.modes.Normal
        Me.pieDrive.Name = "pieDrive"
        Me.pieDrive.Size = New System.Drawing.Size(189, 83)
        Me.pieDrive.TabIndex = 12
        Me.pieDrive.Values = New Integer() {300, 60}
        '
        'keyFreeSpace
        '
        Me.keyFreeSpace.Caption = "Free Space"
        Me.keyFreeSpace.FillColor = System.Drawing.Color.MidnightBlue
        Me.keyFreeSpace.Location = New System.Drawing.Point(9, 160)
        Me.keyFreeSpace.Name = "keyFreeSpace"
        Me.keyFreeSpace.Size = New System.Drawing.Size(84, 12)
        Me.keyFreeSpace.TabIndex = 13
        '
        'lblUsedGB
        '
        Me.lblUsedGB.Location = New System.Drawing.Point(104, 144)
        Me.lblUsedGB.Name = "lblUsedGB"
        Me.lblUsedGB.Size = New System.Drawing.Size(57, 11)
        Me.lblUsedGB.TabIndex = 9
        Me.lblUsedGB.TextAlign = System.Drawing.ContentAlignment.TopRight
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

#End Region

End Class
