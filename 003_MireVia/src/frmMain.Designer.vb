Partial Public Class frmMain

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem46 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem49 = New System.Windows.Forms.MenuItem()
        Me.MenuItem29 = New System.Windows.Forms.MenuItem()
        Me.MenuItem32 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem56 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem42 = New System.Windows.Forms.MenuItem()
        Me.MenuItem43 = New System.Windows.Forms.MenuItem()
        Me.MenuItem45 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem55 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem50 = New System.Windows.Forms.MenuItem()
        Me.mnuViewReports = New System.Windows.Forms.MenuItem()
        Me.MenuItem57 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.mnuScripting = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.MenuItem30 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.MenuItem53 = New System.Windows.Forms.MenuItem()
        Me.MenuItem40 = New System.Windows.Forms.MenuItem()
        Me.MenuItem51 = New System.Windows.Forms.MenuItem()
        Me.MenuItem52 = New System.Windows.Forms.MenuItem()
        Me.mniStatus = New System.Windows.Forms.MenuItem()
        Me.MenuItem61 = New System.Windows.Forms.MenuItem()
        Me.MenuItem62 = New System.Windows.Forms.MenuItem()
        Me.MenuItem63 = New System.Windows.Forms.MenuItem()
        Me.MenuItem58 = New System.Windows.Forms.MenuItem()
        Me.mniOUTOffice = New System.Windows.Forms.MenuItem()
        Me.mniOUTOfficeAF = New System.Windows.Forms.MenuItem()
        Me.mniOUTOfficeGM = New System.Windows.Forms.MenuItem()
        Me.mniOUTOfficeNS = New System.Windows.Forms.MenuItem()
        Me.mniOUTOfficeTZ = New System.Windows.Forms.MenuItem()
        Me.mniTimers = New System.Windows.Forms.MenuItem()
        Me.mnuLinks = New System.Windows.Forms.MenuItem()
        Me.MenuItem47 = New System.Windows.Forms.MenuItem()
        Me.MenuItem33 = New System.Windows.Forms.MenuItem()
        Me.MenuItem34 = New System.Windows.Forms.MenuItem()
        Me.MenuItem35 = New System.Windows.Forms.MenuItem()
        Me.MenuItem36 = New System.Windows.Forms.MenuItem()
        Me.MenuItem60 = New System.Windows.Forms.MenuItem()
        Me.MenuItem37 = New System.Windows.Forms.MenuItem()
        Me.MenuItem48 = New System.Windows.Forms.MenuItem()
        Me.MenuItem38 = New System.Windows.Forms.MenuItem()
        Me.MenuItem39 = New System.Windows.Forms.MenuItem()
        Me.MenuItem54 = New System.Windows.Forms.MenuItem()
        Me.MenuItem44 = New System.Windows.Forms.MenuItem()
        Me.MenuItem59 = New System.Windows.Forms.MenuItem()
        Me.MenuItem41 = New System.Windows.Forms.MenuItem()
        Me.mnuCommands = New System.Windows.Forms.MenuItem()
        Me.mnuCCommands = New System.Windows.Forms.MenuItem()
        Me.mnuInstallApp = New System.Windows.Forms.MenuItem()
        Me.mnuReportGen = New System.Windows.Forms.MenuItem()
        Me.mnuLocationList = New System.Windows.Forms.MenuItem()
        Me.mnuNew = New System.Windows.Forms.ContextMenu()
        Me.mnuTask = New System.Windows.Forms.ContextMenu()
        Me.barTools = New System.Windows.Forms.ToolBar()
        Me.toolRefresh = New System.Windows.Forms.ToolBarButton()
        Me.toolSearch = New System.Windows.Forms.ToolBarButton()
        Me.toolBlank01 = New System.Windows.Forms.ToolBarButton()
        Me.toolTimeSheet = New System.Windows.Forms.ToolBarButton()
        Me.toolTickets = New System.Windows.Forms.ToolBarButton()
        Me.toolAlerts = New System.Windows.Forms.ToolBarButton()
        Me.toolDashBoard = New System.Windows.Forms.ToolBarButton()
        Me.toolAgents = New System.Windows.Forms.ToolBarButton()
        Me.toolSensor = New System.Windows.Forms.ToolBarButton()
        Me.toolNetMap = New System.Windows.Forms.ToolBarButton()
        Me.toolUserDash = New System.Windows.Forms.ToolBarButton()
        Me.barStatus = New System.Windows.Forms.StatusBar()
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel()
        Me.pnlTaskBar = New System.Windows.Forms.Panel()
        Me.pnlTree = New System.Windows.Forms.Panel()
        Me.treeMain = New System.Windows.Forms.TreeView()
        Me.pnlNavTitle = New System.Windows.Forms.Panel()
        Me.lblNavTitle = New System.Windows.Forms.Label()
        Me.btnTreeClose = New System.Windows.Forms.Button()
        Me.NavSplitter = New System.Windows.Forms.Splitter()
        Me.pnlFill = New System.Windows.Forms.Panel()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTreeClick = New System.Windows.Forms.Timer(Me.components)
        Me.imgListNav = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListExtensions = New System.Windows.Forms.ImageList(Me.components)
        Me.imgListMenu = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTree.SuspendLayout()
        Me.pnlNavTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "&Client"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "&Location"
        '
        'MenuItem10
        '
        Me.MenuItem10.Text = "C&ontact"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "&User"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "&Group"
        '
        'MenuItem13
        '
        Me.MenuItem13.Text = "&Agent"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "&Database Agent"
        '
        'MenuItem46
        '
        Me.MenuItem46.Text = "&Ticket"
        '
        'MenuItem6
        '
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem46})
        Me.MenuItem6.Text = "&New"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "&Refresh"
        Me.MenuItem2.Shortcut = System.Windows.Forms.Shortcut.F5
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuItem49
        '
        Me.MenuItem49.Text = "E&xport..."
        '
        'MenuItem29
        '
        Me.MenuItem29.Text = "&Import Favorites"
        '
        'MenuItem32
        '
        Me.MenuItem32.Text = "&Options"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "E&xit"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem2, Me.MenuItem3, Me.MenuItem49, Me.MenuItem29, Me.MenuItem32, Me.MenuItem5, Me.MenuItem4})
        Me.MenuItem1.Text = "&File"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "&Navigation"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "&Sensors"
        '
        'MenuItem42
        '
        Me.MenuItem42.Text = "&Toolbar"
        '
        'MenuItem43
        '
        Me.MenuItem43.Text = "Task &Bar"
        '
        'MenuItem45
        '
        Me.MenuItem45.Text = "Status B&ar"
        '
        'MenuItem17
        '
        Me.MenuItem17.Text = "Show &IDs"
        '
        'MenuItem21
        '
        Me.MenuItem21.Text = "-"
        '
        'MenuItem18
        '
        Me.MenuItem18.Text = "&Alerts"
        '
        'MenuItem19
        '
        Me.MenuItem19.Text = "&Tickets"
        '
        'MenuItem28
        '
        Me.MenuItem28.Text = "Time &Sheet"
        '
        'MenuItem20
        '
        Me.MenuItem20.Text = "&User Dash"
        '
        'MenuItem55
        '
        Me.MenuItem55.Text = "&Dashboard"
        '
        'MenuItem9
        '
        Me.MenuItem9.Text = "In&fo"
        '
        'MenuItem50
        '
        Me.MenuItem50.Text = "Searc&h"
        '
        'mnuViewReports
        '
        Me.mnuViewReports.Text = "&Reports"
        '
        'MenuItem56
        '
        Me.MenuItem56.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem42, Me.MenuItem43, Me.MenuItem45, Me.MenuItem17, Me.MenuItem21, Me.MenuItem18, Me.MenuItem19, Me.MenuItem28, Me.MenuItem20, Me.MenuItem55, Me.MenuItem9, Me.MenuItem50, Me.mnuViewReports})
        Me.MenuItem56.Text = "&View"
        '
        'MenuItem22
        '
        Me.MenuItem22.Text = "Agents &Browser"
        '
        'MenuItem23
        '
        Me.MenuItem23.Text = "Agents &List"
        '
        'MenuItem24
        '
        Me.MenuItem24.Text = "&Scheduled Commands"
        '
        'mnuScripting
        '
        Me.mnuScripting.Text = "Scripting &Console"
        '
        'MenuItem26
        '
        Me.MenuItem26.Text = "C&ustom Commands"
        '
        'MenuItem27
        '
        Me.MenuItem27.Text = "&Distributed Apps"
        '
        'MenuItem30
        '
        Me.MenuItem30.Text = "Sc&hedules"
        '
        'MenuItem25
        '
        Me.MenuItem25.Text = "-"
        '
        'MenuItem31
        '
        Me.MenuItem31.Text = "&Network Map"
        '
        'MenuItem53
        '
        Me.MenuItem53.Text = "Se&rver Status"
        '
        'MenuItem40
        '
        Me.MenuItem40.Text = "-"
        '
        'MenuItem51
        '
        Me.MenuItem51.Text = "&Quotes"
        '
        'MenuItem52
        '
        Me.MenuItem52.Text = "&Parts"
        '
        'MenuItem57
        '
        Me.MenuItem57.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.mnuScripting, Me.MenuItem26, Me.MenuItem27, Me.MenuItem30, Me.MenuItem25, Me.MenuItem31, Me.MenuItem53, Me.MenuItem40, Me.MenuItem51, Me.MenuItem52})
        Me.MenuItem57.Text = "&Tools"
        '
        'MenuItem61
        '
        Me.MenuItem61.Text = "&In"
        '
        'MenuItem62
        '
        Me.MenuItem62.Text = "&Busy"
        '
        'MenuItem63
        '
        Me.MenuItem63.Text = "&Out"
        '
        'MenuItem58
        '
        Me.MenuItem58.Text = "-"
        '
        'mniOUTOfficeAF
        '
        Me.mniOUTOfficeAF.Text = "A-F"
        '
        'mniOUTOfficeGM
        '
        Me.mniOUTOfficeGM.Text = "G-M"
        '
        'mniOUTOfficeNS
        '
        Me.mniOUTOfficeNS.Text = "N-S"
        '
        'mniOUTOfficeTZ
        '
        Me.mniOUTOfficeTZ.Text = "T-Z"
        '
        'mniOUTOffice
        '
        Me.mniOUTOffice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mniOUTOfficeAF, Me.mniOUTOfficeGM, Me.mniOUTOfficeNS, Me.mniOUTOfficeTZ})
        Me.mniOUTOffice.Text = "Out of &Office"
        '
        'mniStatus
        '
        Me.mniStatus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem61, Me.MenuItem62, Me.MenuItem63, Me.MenuItem58, Me.mniOUTOffice})
        Me.mniStatus.Text = "&Status"
        '
        'mniTimers
        '
        Me.mniTimers.Text = "Active Time&Slips"
        '
        'mnuLinks
        '
        Me.mnuLinks.Text = "&Links"
        '
        'MenuItem33
        '
        Me.MenuItem33.Text = "&Cascade"
        '
        'MenuItem34
        '
        Me.MenuItem34.Text = "Tile &Horizontal"
        '
        'MenuItem35
        '
        Me.MenuItem35.Text = "Tile &Vertical"
        '
        'MenuItem36
        '
        Me.MenuItem36.Text = "&Arrange Icons"
        '
        'MenuItem60
        '
        Me.MenuItem60.Text = "-"
        '
        'MenuItem37
        '
        Me.MenuItem37.Text = "Close &All"
        '
        'MenuItem47
        '
        Me.MenuItem47.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem33, Me.MenuItem34, Me.MenuItem35, Me.MenuItem36, Me.MenuItem60, Me.MenuItem37})
        Me.MenuItem47.Text = "&Window"
        Me.MenuItem47.MdiList = True
        '
        'MenuItem38
        '
        Me.MenuItem38.Text = "&Help"
        '
        'MenuItem39
        '
        Me.MenuItem39.Text = "&Tips"
        '
        'MenuItem54
        '
        Me.MenuItem54.Text = "System &Guide"
        '
        'MenuItem44
        '
        Me.MenuItem44.Text = "Check for &Updates"
        '
        'MenuItem59
        '
        Me.MenuItem59.Text = "-"
        '
        'MenuItem41
        '
        Me.MenuItem41.Text = "&About"
        '
        'MenuItem48
        '
        Me.MenuItem48.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem38, Me.MenuItem39, Me.MenuItem54, Me.MenuItem44, Me.MenuItem59, Me.MenuItem41})
        Me.MenuItem48.Text = "&Help"
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem56, Me.MenuItem57, Me.mniStatus, Me.mniTimers, Me.mnuLinks, Me.MenuItem47, Me.MenuItem48})
        '
        'mnuCCommands
        '
        Me.mnuCCommands.Text = "C&ustom Commands"
        '
        'mnuCommands
        '
        Me.mnuCommands.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCCommands})
        Me.mnuCommands.Text = "&Commands"
        '
        'mnuInstallApp
        '
        Me.mnuInstallApp.Text = "&Install App"
        '
        'mnuReportGen
        '
        Me.mnuReportGen.Text = "&Reports"
        '
        'mnuLocationList
        '
        Me.mnuLocationList.Text = "&Locations"
        '
        'barTools
        '
        Me.barTools.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.barTools.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.toolRefresh, Me.toolSearch, Me.toolBlank01, Me.toolTimeSheet, Me.toolTickets, Me.toolAlerts, Me.toolDashBoard, Me.toolAgents, Me.toolSensor, Me.toolNetMap, Me.toolUserDash})
        Me.barTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTools.DropDownArrows = True
        Me.barTools.Location = New System.Drawing.Point(0, 0)
        Me.barTools.Name = "barTools"
        Me.barTools.ShowToolTips = True
        Me.barTools.Size = New System.Drawing.Size(1016, 28)
        Me.barTools.TabIndex = 0
        Me.barTools.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'toolRefresh
        '
        Me.toolRefresh.Text = "Refresh"
        Me.toolRefresh.ToolTipText = "Refresh the navigation tree"
        '
        'toolSearch
        '
        Me.toolSearch.Text = "Search"
        Me.toolSearch.ToolTipText = "Search"
        '
        'toolBlank01
        '
        Me.toolBlank01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'toolTimeSheet
        '
        Me.toolTimeSheet.Text = "Time Sheet"
        Me.toolTimeSheet.ToolTipText = "Time Sheet"
        '
        'toolTickets
        '
        Me.toolTickets.Text = "Tickets"
        Me.toolTickets.ToolTipText = "Tickets"
        '
        'toolAlerts
        '
        Me.toolAlerts.Text = "Alerts"
        Me.toolAlerts.ToolTipText = "Alerts"
        '
        'toolDashBoard
        '
        Me.toolDashBoard.Text = "Dashboard"
        Me.toolDashBoard.ToolTipText = "Dashboard"
        '
        'toolAgents
        '
        Me.toolAgents.Text = "Agents"
        Me.toolAgents.ToolTipText = "Active Agents"
        '
        'toolSensor
        '
        Me.toolSensor.Text = "Sensors"
        Me.toolSensor.ToolTipText = "Sensors"
        '
        'toolNetMap
        '
        Me.toolNetMap.Text = "Network Map"
        Me.toolNetMap.ToolTipText = "Network Map"
        '
        'toolUserDash
        '
        Me.toolUserDash.Text = "User Dash"
        Me.toolUserDash.ToolTipText = "User Dash"
        '
        'barStatus
        '
        Me.barStatus.Location = New System.Drawing.Point(0, 676)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpStatus})
        Me.barStatus.ShowPanels = True
        Me.barStatus.Size = New System.Drawing.Size(1016, 22)
        Me.barStatus.TabIndex = 1
        '
        'sbpStatus
        '
        Me.sbpStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpStatus.Name = "sbpStatus"
        Me.sbpStatus.Width = 999
        '
        'pnlTaskBar
        '
        Me.pnlTaskBar.ContextMenu = Me.mnuTask
        Me.pnlTaskBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTaskBar.Location = New System.Drawing.Point(0, 28)
        Me.pnlTaskBar.Name = "pnlTaskBar"
        Me.pnlTaskBar.Size = New System.Drawing.Size(1016, 24)
        Me.pnlTaskBar.TabIndex = 2
        '
        'pnlTree
        '
        Me.pnlTree.Controls.Add(Me.treeMain)
        Me.pnlTree.Controls.Add(Me.pnlNavTitle)
        Me.pnlTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTree.Location = New System.Drawing.Point(0, 52)
        Me.pnlTree.Name = "pnlTree"
        Me.pnlTree.Size = New System.Drawing.Size(240, 624)
        Me.pnlTree.TabIndex = 3
        '
        'treeMain
        '
        Me.treeMain.AllowDrop = True
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.HideSelection = False
        Me.treeMain.ImageIndex = 0
        Me.treeMain.ImageList = Me.imgListNav
        Me.treeMain.Location = New System.Drawing.Point(0, 20)
        Me.treeMain.Name = "treeMain"
        Me.treeMain.SelectedImageIndex = 0
        Me.treeMain.Size = New System.Drawing.Size(240, 604)
        Me.treeMain.TabIndex = 1
        '
        'pnlNavTitle
        '
        Me.pnlNavTitle.Controls.Add(Me.lblNavTitle)
        Me.pnlNavTitle.Controls.Add(Me.btnTreeClose)
        Me.pnlNavTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNavTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlNavTitle.Name = "pnlNavTitle"
        Me.pnlNavTitle.Size = New System.Drawing.Size(240, 20)
        Me.pnlNavTitle.TabIndex = 0
        '
        'lblNavTitle
        '
        Me.lblNavTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNavTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblNavTitle.Name = "lblNavTitle"
        Me.lblNavTitle.Size = New System.Drawing.Size(220, 20)
        Me.lblNavTitle.TabIndex = 0
        Me.lblNavTitle.Text = "Navigation"
        Me.lblNavTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTreeClose
        '
        Me.btnTreeClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTreeClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTreeClose.Location = New System.Drawing.Point(220, 0)
        Me.btnTreeClose.Name = "btnTreeClose"
        Me.btnTreeClose.Size = New System.Drawing.Size(20, 20)
        Me.btnTreeClose.TabIndex = 1
        Me.btnTreeClose.Text = "X"
        '
        'NavSplitter
        '
        Me.NavSplitter.Location = New System.Drawing.Point(240, 52)
        Me.NavSplitter.Name = "NavSplitter"
        Me.NavSplitter.Size = New System.Drawing.Size(3, 624)
        Me.NavSplitter.TabIndex = 4
        Me.NavSplitter.TabStop = False
        '
        'pnlFill
        '
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.TabIndex = 5
        '
        'tmrStatus
        '
        Me.tmrStatus.Interval = 30000
        '
        'tmrTreeClick
        '
        Me.tmrTreeClick.Enabled = True
        Me.tmrTreeClick.Interval = 500
        '
        'imgListNav
        '
        Me.imgListNav.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListNav.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListNav.ImageStream = CType(resources.GetObject("imgListNav.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListNav.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgListExtensions
        '
        Me.imgListExtensions.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListExtensions.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListExtensions.ImageStream = CType(resources.GetObject("imgListExtensions.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListExtensions.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgListMenu
        '
        Me.imgListMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgListMenu.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListMenu.ImageStream = CType(resources.GetObject("imgListMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 553)
        Me.Controls.Add(Me.NavSplitter)
        Me.Controls.Add(Me.pnlTree)
        Me.Controls.Add(Me.pnlTaskBar)
        Me.Controls.Add(Me.barStatus)
        Me.Controls.Add(Me.barTools)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EvvaLin Control Center"
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNavTitle.ResumeLayout(False)
        Me.pnlTree.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
