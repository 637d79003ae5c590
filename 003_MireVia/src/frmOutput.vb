' Declares the Windows Forms controls and the per-window state of frmOutput, a form derived from
' System.Windows.Forms.Form, as one part of a partial class. Every control field is Friend
' WithEvents, so handlers in other parts of the class can bind to them with Handles clauses, and
' other code in the assembly can reach them directly. The remaining fields hold the window's
' working data: Hashtables that hold collections, two fields of type db, integer intervals and
' ids, Boolean mode flags, a screen-shot bitmap and a System.Threading.Timer. Nothing here
' initializes them, so each reference field is Nothing, each Integer 0 and each Boolean False
' until other code assigns it.
#Region " Imports "

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Web.Mail
Imports MireVia.clsEmail

#End Region

Partial Public Class frmOutput
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' WithEvents lets handlers elsewhere in the class attach through Handles clauses. Assigning a
	''' new object to one of these fields moves those handlers to the new object and detaches them
	''' from the old one, so replacing a control at run time keeps its event wiring.
	''' </summary>
	Friend WithEvents mnuUsers As System.Windows.Forms.ContextMenu
	Friend WithEvents ColumnHeader69 As System.Windows.Forms.ColumnHeader
	''' <summary>
	''' In a ListView in Details view, each item's SubItems line up with the ColumnHeaders by index.
	''' Code that fills this list or any other ListView here must add sub-items in the same order as
	''' that view's columns, or values appear under the wrong heading.
	''' </summary>
	Friend WithEvents lvLicenses As System.Windows.Forms.ListView
	Friend WithEvents btnComments As System.Windows.Forms.Button
	Friend WithEvents pnlComments As System.Windows.Forms.Panel
	Friend WithEvents boxComments As System.Windows.Forms.GroupBox
	Friend WithEvents lblClientID As System.Windows.Forms.Label
	Friend WithEvents txtClientID As System.Windows.Forms.TextBox
	Friend WithEvents pnlClientID As System.Windows.Forms.Panel
	Friend WithEvents lblLocationID As System.Windows.Forms.Label
	Friend WithEvents txtLocationID As System.Windows.Forms.TextBox
	Friend WithEvents pnlLocationID As System.Windows.Forms.Panel
	Friend WithEvents txtAssetTag As System.Windows.Forms.TextBox
	Friend WithEvents boxID As System.Windows.Forms.GroupBox
	''' <summary>
	''' A TabPage shows its controls only while it is the selected page of its parent TabControl,
	''' though its controls exist and can be filled while it is hidden.
	''' </summary>
	Friend WithEvents tabInfo As System.Windows.Forms.TabPage
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents lblFileSystem As System.Windows.Forms.Label
	Friend WithEvents cbxContacts As System.Windows.Forms.ComboBox
	Friend WithEvents txtLastContact As System.Windows.Forms.TextBox
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents chkMaster As System.Windows.Forms.CheckBox
	Friend WithEvents ColumnHeader68 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader67 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Panel5 As System.Windows.Forms.Panel
	Friend WithEvents lblLastContact As System.Windows.Forms.Label
	''' <summary>
	''' A Splitter resizes the control docked to the same edge just before it in the docking order.
	''' The order of these field declarations does not set that order; the order in which controls
	''' are added to their parent does.
	''' </summary>
	Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
	Friend WithEvents ColumnHeader66 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblName As System.Windows.Forms.Label
	Friend WithEvents txtServiceVersion As System.Windows.Forms.TextBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents pnlLastContact As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader65 As System.Windows.Forms.ColumnHeader
	Friend WithEvents colPrinters_PaperTypes As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblServiceVersion As System.Windows.Forms.Label
	Friend WithEvents pnlServiceVersion As System.Windows.Forms.Panel
	''' <summary>
	''' Unlike the controls around it, this WithEvents field has a project type, clsFileWatcher, so
	''' Handles clauses on it bind to whatever events that class declares.
	''' </summary>
	Friend WithEvents m_ssWatcher As clsFileWatcher
	''' <summary>
	''' ContextMenu and MenuItem are the classic Windows Forms menu classes. A ContextMenu appears
	''' when it is assigned to a control's ContextMenu property and the user right-clicks, or when
	''' its Show method is called. Its MenuItems raise Click.
	''' </summary>
	Friend WithEvents mnuScreenshot As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuDrives As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuIncidents As System.Windows.Forms.ContextMenu
	''' <summary>
	''' This is a single MenuItem rather than a whole ContextMenu. Its Click handler runs only once
	''' the item has been added to some menu's MenuItems.
	''' </summary>
	Friend WithEvents mnuReDirectors As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRunCMD As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCommand As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuMapDrive As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuProcess As System.Windows.Forms.ContextMenu
	Friend WithEvents ColumnHeader64 As System.Windows.Forms.ColumnHeader
	Friend WithEvents txtComment As System.Windows.Forms.TextBox
	Friend WithEvents colPriority As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCreationDate As System.Windows.Forms.ColumnHeader
	Friend WithEvents colProcPath As System.Windows.Forms.ColumnHeader
	Friend WithEvents software_colName As System.Windows.Forms.ColumnHeader
	Friend WithEvents mnuServices As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuSoftware As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuPrinters As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuSharing As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuPendingCommands As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuQuickLinks As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuCrossRef As System.Windows.Forms.MenuItem
	Friend WithEvents lstLogsSyslog As System.Windows.Forms.ListView
	Friend WithEvents txtOldPass As System.Windows.Forms.TextBox
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
	Friend WithEvents lblOldPass As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader63 As System.Windows.Forms.ColumnHeader
	Friend WithEvents mnuEventLogs As System.Windows.Forms.ContextMenu
	''' <summary>
	''' One of two TabControl fields here, along with TabControl1. Each has its own TabPages
	''' collection and its own SelectedIndex, so selecting a page in one does not change the other.
	''' </summary>
	Friend WithEvents tabClients As System.Windows.Forms.TabControl
	Friend WithEvents boxOS As System.Windows.Forms.GroupBox
	Friend WithEvents pnlName As System.Windows.Forms.Panel
	Friend WithEvents lblWinDir As System.Windows.Forms.Label
	Friend WithEvents txtWinDir As System.Windows.Forms.TextBox
	Friend WithEvents txtBiosName As System.Windows.Forms.TextBox
	Friend WithEvents lblBiosName As System.Windows.Forms.Label
	Friend WithEvents txtVersion As System.Windows.Forms.TextBox
	Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents txtOS As System.Windows.Forms.TextBox
	Friend WithEvents ColumnHeader62 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblOS As System.Windows.Forms.Label
	Friend WithEvents txtTimeZone As System.Windows.Forms.TextBox
	Friend WithEvents lblTimeZone As System.Windows.Forms.Label
	Friend WithEvents txtPCDate As System.Windows.Forms.TextBox
	Friend WithEvents ColumnHeader61 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblPCDate As System.Windows.Forms.Label
	Friend WithEvents lblBoisVer As System.Windows.Forms.Label
	Friend WithEvents txtBiosVer As System.Windows.Forms.TextBox
	Friend WithEvents lblBiosMFG As System.Windows.Forms.Label
	Friend WithEvents txtBiosMFG As System.Windows.Forms.TextBox
	Friend WithEvents txtBiosFlash As System.Windows.Forms.TextBox
	Friend WithEvents ColumnHeader60 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader59 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstLogsUpdate As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader58 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstLogsOther As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstLogsApps As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
	Friend WithEvents imgListMenu As System.Windows.Forms.ImageList
	Friend WithEvents lstLogsSecurity As System.Windows.Forms.ListView
	Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents lstLogsSystem As System.Windows.Forms.ListView
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	''' <summary>
	''' A ListBox, unlike the ListViews here, shows each item by calling its ToString. Objects added
	''' to it are therefore displayed as that text but can still be read back as the objects
	''' themselves.
	''' </summary>
	Friend WithEvents lstUsers As System.Windows.Forms.ListBox
	Friend WithEvents colLog_Log As System.Windows.Forms.ColumnHeader
	Friend WithEvents DAgentMnu As System.Windows.Forms.ContextMenu
	Friend WithEvents Panel16 As System.Windows.Forms.Panel
	Friend WithEvents colLog_EventID As System.Windows.Forms.ColumnHeader
	Friend WithEvents colInfo As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblBiosFlash As System.Windows.Forms.Label
	Friend WithEvents boxSound As System.Windows.Forms.GroupBox
	Friend WithEvents colProcessCount As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel15 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel14 As System.Windows.Forms.Panel
	Friend WithEvents imgHardware As System.Windows.Forms.ImageList
	Friend WithEvents Panel13 As System.Windows.Forms.Panel
	Friend WithEvents lstIncidents As System.Windows.Forms.ListView
	Friend WithEvents Panel12 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel11 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel10 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstPorts As System.Windows.Forms.ListBox
	Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
	Friend WithEvents txtWindowsUpdate As System.Windows.Forms.TextBox
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	''' <summary>
	''' A project control type, Indicator, not part of System.Windows.Forms. Its behaviour is
	''' defined by that type.
	''' </summary>
	Friend WithEvents IND_VirusScanner As Indicator
	Friend WithEvents colService_Date As System.Windows.Forms.ColumnHeader
	Friend WithEvents colService_Startup As System.Windows.Forms.ColumnHeader
	Friend WithEvents colService_State As System.Windows.Forms.ColumnHeader
	Friend WithEvents colService_Display As System.Windows.Forms.ColumnHeader
	Friend WithEvents software_colLocation As System.Windows.Forms.ColumnHeader
	Friend WithEvents software_colDateInstalled As System.Windows.Forms.ColumnHeader
	Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
	Friend WithEvents software_colSize As System.Windows.Forms.ColumnHeader
	Friend WithEvents colService_Name As System.Windows.Forms.ColumnHeader
	Friend WithEvents boxTapes As System.Windows.Forms.GroupBox
	Friend WithEvents boxUSB As System.Windows.Forms.GroupBox
	Friend WithEvents lstServices As System.Windows.Forms.ListView
	Friend WithEvents txtVirusScannerDate As System.Windows.Forms.TextBox
	Friend WithEvents lblVirusScannerDate As System.Windows.Forms.Label
	Friend WithEvents txtVirusScanner As System.Windows.Forms.TextBox
	Friend WithEvents pnlVirusScanner As System.Windows.Forms.Panel
	Friend WithEvents boxSCSI As System.Windows.Forms.GroupBox
	Friend WithEvents tabHardWare As System.Windows.Forms.TabPage
	Friend WithEvents lblVirusScanner As System.Windows.Forms.Label
	Friend WithEvents boxVideo As System.Windows.Forms.GroupBox
	Friend WithEvents tabDrives As System.Windows.Forms.TabPage
	Friend WithEvents lstDrives As System.Windows.Forms.ListView
	Friend WithEvents boxVirusScanner As System.Windows.Forms.GroupBox
	Friend WithEvents lstPrinters As System.Windows.Forms.ListView
	Friend WithEvents tabProcesses As System.Windows.Forms.TabPage
	Friend WithEvents colStartupDefName As System.Windows.Forms.ColumnHeader
	Friend WithEvents btnLabVNC As System.Windows.Forms.Button
	Friend WithEvents splitBar_LabVNC As System.Windows.Forms.Splitter
	Friend WithEvents colStartup_Filename As System.Windows.Forms.ColumnHeader
	Friend WithEvents colStartup_Value As System.Windows.Forms.ColumnHeader
	Friend WithEvents colStartup_Name As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstStartup As System.Windows.Forms.ListView
	Friend WithEvents colCMD_Parameters As System.Windows.Forms.ColumnHeader
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents btnRedirectors As System.Windows.Forms.Button
	Friend WithEvents splitBar_Redirectors As System.Windows.Forms.Splitter
	''' <summary>
	''' barMeter and barMemory are two separate instances of the project control LT_Meter. Setting
	''' one does not affect the other.
	''' </summary>
	Friend WithEvents barMeter As LT_Meter
	Friend WithEvents barMemory As LT_Meter
	''' <summary>
	''' keyUsedSpace and keyFreeSpace are two instances of the project type Legend, declared next to
	''' the LT_3dPieChart below.
	''' </summary>
	Friend WithEvents keyUsedSpace As Legend
	Friend WithEvents keyFreeSpace As Legend
	Friend WithEvents pieDrive As LT_3dPieChart
	Friend WithEvents btnNetwork As System.Windows.Forms.Button
	Friend WithEvents splitBar_Network As System.Windows.Forms.Splitter
	Friend WithEvents btnBrowsers As System.Windows.Forms.Button
	Friend WithEvents splitBar_Browsers As System.Windows.Forms.Splitter
	Friend WithEvents btnInventory As System.Windows.Forms.Button
	Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents splitBar_Inventory As System.Windows.Forms.Splitter
	Friend WithEvents colCMD_Date As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCMD_Ouput As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCMD_Status As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCMD_Command As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstCommands As System.Windows.Forms.ListView
	Friend WithEvents tabCommands As System.Windows.Forms.TabPage
	Friend WithEvents tabIncidents As System.Windows.Forms.TabPage
	Friend WithEvents tabDistributedApps As System.Windows.Forms.TabPage
	Friend WithEvents tabCMD As System.Windows.Forms.TabPage
	Friend WithEvents splitBar_Begin As System.Windows.Forms.Splitter
	Friend WithEvents btnBegin As System.Windows.Forms.Button
	Friend WithEvents pnlShares As System.Windows.Forms.Panel
	Friend WithEvents Splitter17 As System.Windows.Forms.Splitter
	Friend WithEvents lstProcesses As System.Windows.Forms.ListView
	Friend WithEvents tabSpyware As System.Windows.Forms.TabPage
	Friend WithEvents tabSoftware As System.Windows.Forms.TabPage
	Friend WithEvents lstProcessDetails As System.Windows.Forms.ListView
	Friend WithEvents lstSoftware As System.Windows.Forms.ListView
	Friend WithEvents tabNetwork As System.Windows.Forms.TabPage
	Friend WithEvents pnlPassword As System.Windows.Forms.Panel
	Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstModems As System.Windows.Forms.ListView
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents pnlModems As System.Windows.Forms.Panel
	Friend WithEvents boxModems As System.Windows.Forms.GroupBox
	Friend WithEvents boxFlags As System.Windows.Forms.GroupBox
	Friend WithEvents tabDevice_Modem As System.Windows.Forms.TabPage
	Friend WithEvents colApps_Description As System.Windows.Forms.ColumnHeader
	Friend WithEvents colApps_Arguments As System.Windows.Forms.ColumnHeader
	Friend WithEvents boxNIC As System.Windows.Forms.GroupBox
	Friend WithEvents tabLogs As System.Windows.Forms.TabPage
	Friend WithEvents colApps_Filename As System.Windows.Forms.ColumnHeader
	Friend WithEvents colApps_Name As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstAvailableApps As System.Windows.Forms.ListView
	Friend WithEvents colReq_Data As System.Windows.Forms.ColumnHeader
	Friend WithEvents colReq_Message As System.Windows.Forms.ColumnHeader
	Friend WithEvents colReq_Date As System.Windows.Forms.ColumnHeader
	Friend WithEvents colReq_Type As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstShares As System.Windows.Forms.ListBox
	Friend WithEvents Splitter16 As System.Windows.Forms.Splitter
	Friend WithEvents boxLocalShares As System.Windows.Forms.GroupBox
	Friend WithEvents boxLAN As System.Windows.Forms.GroupBox
	Friend WithEvents Splitter15 As System.Windows.Forms.Splitter
	Friend WithEvents Splitter13 As System.Windows.Forms.Splitter
	''' <summary>
	''' A TreeView holds a hierarchy of TreeNode objects. Each node's FullPath joins the node texts
	''' from the root using the control's PathSeparator.
	''' </summary>
	Friend WithEvents treeBrowseList As System.Windows.Forms.TreeView
	Friend WithEvents Splitter12 As System.Windows.Forms.Splitter
	Friend WithEvents btnDockWindow As System.Windows.Forms.Button
	Friend WithEvents splitBar_Dock As System.Windows.Forms.Splitter
	''' <summary>
	''' ToolTip text is set per control through SetToolTip on this component. The separate tTip
	''' field further down is a different ToolTip, so a tip set on one is not shown by the other.
	''' </summary>
	Friend WithEvents ttMain As System.Windows.Forms.ToolTip
	''' <summary>
	''' A PictureBox shows whatever Image is assigned. It does not dispose a previous image when a
	''' new one is assigned.
	''' </summary>
	Friend WithEvents pbDefragDisplay As System.Windows.Forms.PictureBox
	Friend WithEvents boxDefragDisplay As System.Windows.Forms.GroupBox
	Friend WithEvents txtInput As System.Windows.Forms.TextBox
	Friend WithEvents Splitter10 As System.Windows.Forms.Splitter
	Friend WithEvents txtOutput As System.Windows.Forms.TextBox
	Friend WithEvents lstSmart As System.Windows.Forms.ListView
	Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
	Friend WithEvents colLog_Device As System.Windows.Forms.ColumnHeader
	Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
	Friend WithEvents colLog_DateTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_Description As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_Threshold As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_Worst As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_Value As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_AttrName As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_PCIVendor As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_Manufacturer As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_DriverVersion As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_DriveDate As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstNicGateways As System.Windows.Forms.ListBox
	Friend WithEvents lblGateways As System.Windows.Forms.Label
	Friend WithEvents Splitter14 As System.Windows.Forms.Splitter
	Friend WithEvents col_NicSubnet As System.Windows.Forms.ColumnHeader
	Friend WithEvents col_NicIps As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstNicIps As System.Windows.Forms.ListView
	Friend WithEvents pnl_NicIps As System.Windows.Forms.Panel
	Friend WithEvents boxNicIPs As System.Windows.Forms.GroupBox
	Friend WithEvents colMemory_Form As System.Windows.Forms.ColumnHeader
	Friend WithEvents colMemory_Width As System.Windows.Forms.ColumnHeader
	Friend WithEvents colMemory_Speed As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstDNS As System.Windows.Forms.ListBox
	Friend WithEvents Splitter11 As System.Windows.Forms.Splitter
	Friend WithEvents pnlDNS As System.Windows.Forms.Panel
	Friend WithEvents txtHostDomain As System.Windows.Forms.TextBox
	Friend WithEvents lblDNS As System.Windows.Forms.Label
	''' <summary>
	''' The classic StatusBar shows either its Text or its Panels collection, depending on
	''' ShowPanels. Text set while ShowPanels is True is not displayed.
	''' </summary>
	Friend WithEvents barStatus As System.Windows.Forms.StatusBar
	Friend WithEvents pnlBrowseList As System.Windows.Forms.Panel
	Friend WithEvents pnlPorts As System.Windows.Forms.Panel
	Friend WithEvents boxPorts As System.Windows.Forms.GroupBox
	Friend WithEvents pnlNic As System.Windows.Forms.Panel
	Friend WithEvents colNic_MacAdd As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_Model As System.Windows.Forms.ColumnHeader
	Friend WithEvents colName As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNic_Type As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstNic As System.Windows.Forms.ListView
	Friend WithEvents lstIRQ As System.Windows.Forms.ListBox
	Friend WithEvents boxIRQ As System.Windows.Forms.GroupBox
	Friend WithEvents lstAddresses As System.Windows.Forms.ListBox
	Friend WithEvents boxAddress As System.Windows.Forms.GroupBox
	Friend WithEvents lstDMA As System.Windows.Forms.ListBox
	Friend WithEvents boxDMA As System.Windows.Forms.GroupBox
	Friend WithEvents lstCOMPorts As System.Windows.Forms.ListView
	Friend WithEvents boxCOMPorts As System.Windows.Forms.GroupBox
	Friend WithEvents Splitter9 As System.Windows.Forms.Splitter
	Friend WithEvents Splitter8 As System.Windows.Forms.Splitter
	Friend WithEvents pnlOsBios As System.Windows.Forms.Panel
	Friend WithEvents colCPU_ProcID As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Manu As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_L2Cache As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Family As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Datawidth As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Speed As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Arch As System.Windows.Forms.ColumnHeader
	Friend WithEvents colCPU_Name As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstProcessors As System.Windows.Forms.ListView
	Friend WithEvents pnlProcessors As System.Windows.Forms.Panel
	Friend WithEvents boxCPU As System.Windows.Forms.GroupBox
	Friend WithEvents colMemory_Details As System.Windows.Forms.ColumnHeader
	Friend WithEvents colMemory_Type As System.Windows.Forms.ColumnHeader
	Friend WithEvents colMemory_Size As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstMemory As System.Windows.Forms.ListView
	Friend WithEvents boxMemory As System.Windows.Forms.GroupBox
	Friend WithEvents pnlUser As System.Windows.Forms.Panel
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents pnlDomain As System.Windows.Forms.Panel
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents lblDomain As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents txtDomain As System.Windows.Forms.TextBox
	Friend WithEvents cbxUserName As System.Windows.Forms.ComboBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
	Friend WithEvents colDrives_DriveID As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lstVideo As System.Windows.Forms.ListView
	Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
	Friend WithEvents lstVideoDetails As System.Windows.Forms.ListView
	Friend WithEvents chkQuality_Normal As System.Windows.Forms.CheckBox
	Friend WithEvents chkQuality_Low As System.Windows.Forms.CheckBox
	Friend WithEvents tabServices As System.Windows.Forms.TabPage
	Friend WithEvents Splitter6 As System.Windows.Forms.Splitter
	Friend WithEvents colLog_Details As System.Windows.Forms.ColumnHeader
	''' <summary>
	''' A HelpProvider supplies F1 help only for controls on which its SetHelpString, SetHelpKeyword
	''' or SetShowHelp has been called.
	''' </summary>
	Friend WithEvents hlpMireVia As System.Windows.Forms.HelpProvider
	Friend WithEvents tabWelcome As System.Windows.Forms.TabPage
	Friend WithEvents pbxScreenShot As System.Windows.Forms.PictureBox
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents boxSystem As System.Windows.Forms.GroupBox
	Friend WithEvents lblSystemDrive As System.Windows.Forms.Label
	Friend WithEvents lblModel As System.Windows.Forms.Label
	Friend WithEvents lblType As System.Windows.Forms.Label
	Friend WithEvents colDrives_Letter As System.Windows.Forms.ColumnHeader
	Friend WithEvents colDrives_Size As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblUsedGB As System.Windows.Forms.Label
	Friend WithEvents lblFreeGB As System.Windows.Forms.Label
	Friend WithEvents lblCapacityGB As System.Windows.Forms.Label
	Friend WithEvents pnlDriveInfo As System.Windows.Forms.Panel
	Friend WithEvents txtPassword As System.Windows.Forms.TextBox
	Friend WithEvents colDrives_Free As System.Windows.Forms.ColumnHeader
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents tabPrinters As System.Windows.Forms.TabPage
	Friend WithEvents barCommon As System.Windows.Forms.Panel
	Friend WithEvents btnShowHistory As System.Windows.Forms.Button
	''' <summary>
	''' An ImageList holds images by position. Buttons and list items that use ImageIndex refer to
	''' that position, so reordering or removing images shifts what they display.
	''' </summary>
	Friend WithEvents imgButtons As System.Windows.Forms.ImageList
	Friend WithEvents btnFastTalk As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents btnRefresh As System.Windows.Forms.Button
	Friend WithEvents colProcID As System.Windows.Forms.ColumnHeader
	Friend WithEvents splitBar_FastTalk As System.Windows.Forms.Splitter
	Friend WithEvents splitBar_History As System.Windows.Forms.Splitter
	Friend WithEvents imgFastTalk As System.Windows.Forms.ImageList
	Friend WithEvents colCPUTime As System.Windows.Forms.ColumnHeader
	Friend WithEvents colMemSize As System.Windows.Forms.ColumnHeader
	Friend WithEvents colDrives_FileSystem As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblUserName As System.Windows.Forms.Label
	Friend WithEvents colDrivesModel As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblPassword As System.Windows.Forms.Label
	Friend WithEvents colPrinters_Name As System.Windows.Forms.ColumnHeader
	Friend WithEvents colPrinters_PortName As System.Windows.Forms.ColumnHeader
	Friend WithEvents splitBar_Refresh As System.Windows.Forms.Splitter
	Friend WithEvents pnlBios_lbls As System.Windows.Forms.Panel
	Friend WithEvents pnlBios_txts As System.Windows.Forms.Panel
	Friend WithEvents chkProcessFilter As System.Windows.Forms.CheckBox
	Friend WithEvents txtLocalAddress As System.Windows.Forms.TextBox
	Friend WithEvents lblLocalAddress As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtRouterAddress As System.Windows.Forms.TextBox
	Friend WithEvents lblRouterAddress As System.Windows.Forms.Label
	Friend WithEvents boxIPs As System.Windows.Forms.GroupBox
	Friend WithEvents pnlIPs_lbls As System.Windows.Forms.Panel
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents pnlIPs_txts As System.Windows.Forms.Panel
	Friend WithEvents chkFastTalk As System.Windows.Forms.CheckBox
	Friend WithEvents chkBetaUpdate As System.Windows.Forms.CheckBox
	Friend WithEvents colPrinters_Resolution As System.Windows.Forms.ColumnHeader
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents chkEventFilter As System.Windows.Forms.CheckBox
	Friend WithEvents boxLogin As System.Windows.Forms.GroupBox
	Friend WithEvents tabDevices As System.Windows.Forms.TabPage
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents chkPropagate As System.Windows.Forms.CheckBox
	Friend WithEvents chkMonitorEnabled As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents boxServiceInfo As System.Windows.Forms.GroupBox

	''' <summary>
	''' Two separate fields of type db. Each is Nothing until assigned, and nothing in these
	''' declarations makes them refer to one instance.
	''' </summary>
	Private objDB As db, objDBTimer As db
	''' <summary>
	''' Six Hashtables declared in one statement, each with its own As clause. A Hashtable maps
	''' Object keys to Object values. Reading a missing key returns Nothing. Add throws
	''' ArgumentException on a duplicate key, while assigning through the indexer overwrites. Each
	''' field stays Nothing until a table is created, so calling a method on it before then throws
	''' NullReferenceException.
	''' </summary>
	Friend computersHash As Hashtable, processesHash As Hashtable, softwareHash As Hashtable, startupHash As Hashtable, serviceHash As Hashtable, logsHash As Hashtable

	''' <summary>
	''' In a VB declaration list, a name without its own As clause takes the type of the next As
	''' clause. "m_nicDetails, m_nicIPs, m_nicGateways As Hashtable" therefore makes all three
	''' Hashtable, just like the fields with their own As Hashtable in this statement.
	''' </summary>
	Friend drivesHash As Hashtable, drivesFrag As Hashtable, printersHash As Hashtable, m_printerAttribs As Hashtable, m_videoDetails As Hashtable, m_nicDetails, m_nicIPs, m_nicGateways As Hashtable, m_networkDrives As Hashtable, usersHash As Hashtable

	''' <summary>
	''' Two independent Hashtables. An entry moved from one to the other must be removed from the
	''' first explicitly, because nothing in these declarations links them.
	''' </summary>
	Friend m_ActiveCommands As Hashtable, m_PendingCommands As Hashtable

	''' <summary>
	''' Like the other Hashtables, this allows many concurrent readers but only one writer. If the
	''' thread-pool timer declared below and the UI thread both write to one of these tables, those
	''' writes need a common lock.
	''' </summary>
	Friend m_DriveSmartStatus As Hashtable

	''' <summary>
	''' Booleans start False, so this form begins with m_Refreshing not set.
	''' </summary>
	Private m_Refreshing As Boolean
	''' <summary>
	''' m_strTitle, strComments and m_strShare start as Nothing, not as text. Calling a String
	''' method such as Length on one before it is assigned throws, while VB's Len returns 0 for
	''' Nothing.
	''' </summary>
	Private m_strTitle As String
	Private strComments As String
	Private m_strShare As String
	''' <summary>
	''' Bitmap and Graphics both hold GDI+ resources and implement IDisposable. If m_Graphics is
	''' created from m_ScreenShot with Graphics.FromImage, it must be disposed before that bitmap is
	''' disposed or replaced.
	''' </summary>
	Private m_ScreenShot As Drawing.Bitmap
	''' <summary>
	''' A Graphics obtained from an image draws into that image only. Drawing through it changes
	''' m_ScreenShot's pixels, and a control showing that bitmap shows the change only once the
	''' control repaints.
	''' </summary>
	Private m_Graphics As Drawing.Graphics

	''' <summary>
	''' Four Integer fields, each starting at 0 until assigned. Their units are not fixed by these
	''' declarations, so check where each is set before comparing or combining them.
	''' </summary>
	Private m_intUpdateInterval As Integer, m_intSSinterval As Integer, m_intCommandInterval As Integer, m_FastTalkInterval As Integer
	''' <summary>
	''' The user selected in cbxUserName, whose screen shot this window shows and watches.
	''' </summary>
	Private m_ActiveUser As Integer
	''' <summary>
	''' Held as an Integer, not as an Image, and it starts at 0.
	''' </summary>
	Private m_FastTalkIMG As Integer

	''' <summary>
	''' Unlike the client id below, this id is Friend, so other code in the assembly can read and
	''' change it directly. It starts at 0 until assigned.
	''' </summary>
	Friend m_intComputerID As Integer
	''' <summary>
	''' Private, so only this class sets it. It starts at 0.
	''' </summary>
	Private m_intClientID As Integer
	''' <summary>
	''' m_LastCommands is an untyped ArrayList. Items come back as Object and need a cast, and an
	''' index outside 0 to Count - 1 throws ArgumentOutOfRangeException. m_LastCmdID starts at 0,
	''' and m_strComputerName and m_strNodePath start as Nothing.
	''' </summary>
	Private m_strComputerName As String, m_strNodePath As String, m_LastCommands As ArrayList, m_LastCmdID As Integer
	''' <summary>
	''' These are Strings rather than numbers, so any arithmetic on them needs a conversion first.
	''' Before assignment they are Nothing rather than 0.
	''' </summary>
	Private m_NextUpdateMinutes As String, m_NextUpdateSeconds As String

	''' <summary>
	''' Six independent Boolean flags, all False until set. Any combination of them can hold at once
	''' unless the code that sets them enforces otherwise.
	''' </summary>
	Private m_bAutoRefresh As Boolean, m_bOffline As Boolean, m_bFastTalk As Boolean, m_bTrayRunning As Boolean, m_bLockDown As Boolean, m_bMaster As Boolean
	''' <summary>
	''' Both start False.
	''' </summary>
	Private m_bRequestingSS As Boolean, m_bIsWritting As Boolean
	''' <summary>
	''' A System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, so
	''' that callback must marshal through Invoke or BeginInvoke before touching this form's
	''' controls. Keeping the timer in this field keeps it reachable; an unreferenced timer can be
	''' garbage collected and stop firing. Disposing it stops further callbacks.
	''' </summary>
	Private tmrStatus As Threading.Timer
	''' <summary>
	''' Friend, so other assembly code can set or read this reference. It stays Nothing until
	''' assigned and keeps pointing at the same frmRun even after that form is closed, so IsDisposed
	''' must be checked before reuse.
	''' </summary>
	Friend objFrmRun As frmRun
	''' <summary>
	''' A ToolTip kept apart from ttMain. Tips registered on it are independent of those on ttMain.
	''' </summary>
	Private tTip As ToolTip
	''' <summary>
	''' An IContainer that components such as ToolTip or ImageList can be constructed into.
	''' Disposing the container disposes every component added to it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Dim at class level declares a Private field, so logclick is visible only inside frmOutput
	''' and starts at 0.
	''' </summary>
	Dim logclick As Integer
	''' <summary>
	''' Also a Private field through Dim, starting False.
	''' </summary>
	Dim mFillingCommands As Boolean

End Class
