<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTickets
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuTickets As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblCurPage As System.Windows.Forms.Label
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents lstTickets As System.Windows.Forms.ListView
    Friend WithEvents tmrTickets As System.Windows.Forms.Timer
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents txtTicketNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents txtCurPage As System.Windows.Forms.TextBox
    Friend WithEvents btnForward As System.Windows.Forms.Button
    Friend WithEvents lblPageCount As System.Windows.Forms.Label
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents bntFilter As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTickets))
        Me.lstTickets = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.mnuTickets = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.bntFilter = New System.Windows.Forms.Button()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.cbxClients = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTicketNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblPageCount = New System.Windows.Forms.Label()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.txtCurPage = New System.Windows.Forms.TextBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblCurPage = New System.Windows.Forms.Label()
        Me.tmrTickets = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstTickets
        '
        Me.lstTickets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader7, Me.ColumnHeader9, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader6, Me.ColumnHeader8})
        Me.lstTickets.ContextMenu = Me.mnuTickets
        Me.lstTickets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTickets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTickets.FullRowSelect = True
        Me.lstTickets.GridLines = True
        Me.lstTickets.Location = New System.Drawing.Point(0, 0)
        Me.lstTickets.Name = "lstTickets"
        Me.lstTickets.Size = New System.Drawing.Size(717, 291)
        Me.lstTickets.SmallImageList = Me.ImageList2
        Me.lstTickets.TabIndex = 1
        Me.lstTickets.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ticket"
        Me.ColumnHeader1.Width = 49
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Client"
        Me.ColumnHeader3.Width = 84
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Subject"
        Me.ColumnHeader7.Width = 170
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Last Action"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Priority"
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Email"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Started"
        Me.ColumnHeader4.Width = 61
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Technician"
        Me.ColumnHeader6.Width = 67
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "DueDate"
        Me.ColumnHeader8.Width = 75
        '
        'mnuTickets
        '
        Me.mnuTickets.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem8, Me.MenuItem9, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem10, Me.MenuItem11})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Reply"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Comment"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Open"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Take"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "Elevate"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "Stall"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "Finish"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        Me.MenuItem6.Text = "Delete"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 8
        Me.MenuItem7.Text = "Print"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 9
        Me.MenuItem10.Text = "Assign"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 10
        Me.MenuItem11.Text = "Active TimeSlip"
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton6, Me.ToolBarButton4, Me.ToolBarButton3, Me.ToolBarButton7, Me.ToolBarButton5, Me.ToolBarButton2})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(717, 28)
        Me.ToolBar1.TabIndex = 2
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Text = "Refresh"
        Me.ToolBarButton1.ToolTipText = "Reload Current Ticket List"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 2
        Me.ToolBarButton8.Text = "Create Ticket"
        Me.ToolBarButton8.ToolTipText = "Create New Ticket"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 3
        Me.ToolBarButton6.Pushed = True
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton6.Text = "My Tickets"
        Me.ToolBarButton6.ToolTipText = "Shows Tickets for the current user."
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 4
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton4.Text = "New Tickets"
        Me.ToolBarButton4.ToolTipText = "Just shows all unopened tickets for the clients the user has access too."
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 5
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton3.Text = "Open Tickets"
        Me.ToolBarButton3.ToolTipText = "Only shows Open tickets for all clients the user has access too."
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 6
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton7.Text = "Stalled"
        Me.ToolBarButton7.ToolTipText = "Only show stalled tickets."
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 1
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton5.Text = "Completed"
        Me.ToolBarButton5.ToolTipText = "Shows completed Tickets."
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 3
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton2.Text = "All"
        Me.ToolBarButton2.ToolTipText = "Show All Tickets."
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstTickets)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(717, 312)
        Me.Panel2.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlSearch)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 291)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(717, 21)
        Me.Panel1.TabIndex = 2
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.bntFilter)
        Me.pnlSearch.Controls.Add(Me.Splitter3)
        Me.pnlSearch.Controls.Add(Me.cbxClients)
        Me.pnlSearch.Controls.Add(Me.Label2)
        Me.pnlSearch.Controls.Add(Me.txtTicketNo)
        Me.pnlSearch.Controls.Add(Me.Label1)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSearch.Location = New System.Drawing.Point(247, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(498, 21)
        Me.pnlSearch.TabIndex = 3
        '
        'bntFilter
        '
        Me.bntFilter.Dock = System.Windows.Forms.DockStyle.Left
        Me.bntFilter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bntFilter.Location = New System.Drawing.Point(320, 0)
        Me.bntFilter.Name = "bntFilter"
        Me.bntFilter.Size = New System.Drawing.Size(64, 21)
        Me.bntFilter.TabIndex = 4
        Me.bntFilter.Text = "Filter Off"
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(312, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(8, 21)
        Me.Splitter3.TabIndex = 5
        Me.Splitter3.TabStop = False
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(179, 0)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(133, 21)
        Me.cbxClients.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(115, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Client: "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTicketNo
        '
        Me.txtTicketNo.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtTicketNo.Location = New System.Drawing.Point(47, 0)
        Me.txtTicketNo.Name = "txtTicketNo"
        Me.txtTicketNo.Size = New System.Drawing.Size(68, 20)
        Me.txtTicketNo.TabIndex = 0
        Me.txtTicketNo.Text = ""
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ticket #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblPageCount)
        Me.Panel3.Controls.Add(Me.btnForward)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.txtCurPage)
        Me.Panel3.Controls.Add(Me.Splitter2)
        Me.Panel3.Controls.Add(Me.btnBack)
        Me.Panel3.Controls.Add(Me.lblCurPage)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(247, 21)
        Me.Panel3.TabIndex = 3
        '
        'lblPageCount
        '
        Me.lblPageCount.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPageCount.Location = New System.Drawing.Point(146, 0)
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(39, 21)
        Me.lblPageCount.TabIndex = 4
        Me.lblPageCount.Text = "99"
        Me.lblPageCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnForward
        '
        Me.btnForward.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnForward.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForward.Location = New System.Drawing.Point(130, 0)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(16, 21)
        Me.btnForward.TabIndex = 2
        Me.btnForward.Text = ">"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(127, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 21)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'txtCurPage
        '
        Me.txtCurPage.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCurPage.Location = New System.Drawing.Point(96, 0)
        Me.txtCurPage.Name = "txtCurPage"
        Me.txtCurPage.Size = New System.Drawing.Size(31, 20)
        Me.txtCurPage.TabIndex = 1
        Me.txtCurPage.Text = ""
        Me.txtCurPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(93, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 21)
        Me.Splitter2.TabIndex = 6
        Me.Splitter2.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(77, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(16, 21)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "<"
        '
        'lblCurPage
        '
        Me.lblCurPage.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCurPage.Location = New System.Drawing.Point(0, 0)
        Me.lblCurPage.Name = "lblCurPage"
        Me.lblCurPage.Size = New System.Drawing.Size(77, 21)
        Me.lblCurPage.TabIndex = 3
        Me.lblCurPage.Text = "Current Page"
        Me.lblCurPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrTickets
        '
        Me.tmrTickets.Interval = 120000
        '
        'frmTickets
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(717, 340)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTickets"
        Me.Tag = "Tickets"
        Me.Text = "Support Tickets"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
