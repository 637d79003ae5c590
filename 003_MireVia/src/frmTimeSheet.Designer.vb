Partial Class frmTimeSheet
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTimeSheet))
        Me.lstTimeSheet = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.cmxTimeSheet = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbxClients = New System.Windows.Forms.ComboBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtMins = New System.Windows.Forms.TextBox()
        Me.lnlMin = New System.Windows.Forms.Label()
        Me.txtHours = New System.Windows.Forms.TextBox()
        Me.lblhour = New System.Windows.Forms.Label()
        Me.cbxTimeCategory = New System.Windows.Forms.ComboBox()
        Me.lblTimeCategory = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstTimeSheet
        '
        Me.lstTimeSheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader5, Me.ColumnHeader4})
        Me.lstTimeSheet.ContextMenu = Me.cmxTimeSheet
        Me.lstTimeSheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTimeSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTimeSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTimeSheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTimeSheet.FullRowSelect = True
        Me.lstTimeSheet.GridLines = True
        Me.lstTimeSheet.Location = New System.Drawing.Point(0, 0)
        Me.lstTimeSheet.MultiSelect = False
        Me.lstTimeSheet.Name = "lstTimeSheet"
        Me.lstTimeSheet.Size = New System.Drawing.Size(697, 188)
        Me.lstTimeSheet.TabIndex = 1
        Me.lstTimeSheet.TabStop = False
        Me.lstTimeSheet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Client"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Ticket"
        Me.ColumnHeader7.Width = 75
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Hours"
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Mins"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Status"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Date"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Job Notes"
        Me.ColumnHeader4.Width = 300
        '
        'cmxTimeSheet
        '
        Me.cmxTimeSheet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Delete"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Refresh"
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
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton2, Me.ToolBarButton12, Me.ToolBarButton3})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(4, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(697, 28)
        Me.ToolBar1.TabIndex = 2
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Text = "Refresh"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 7
        Me.ToolBarButton9.Text = "Save"
        Me.ToolBarButton9.ToolTipText = "Save current changes to the time sheet"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 8
        Me.ToolBarButton10.Text = "Clear"
        Me.ToolBarButton10.ToolTipText = "Clears the form and gets ready for a new time sheet."
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Pushed = True
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton4.Text = "Week"
        Me.ToolBarButton4.ToolTipText = "Show 1 week time sheet for this user."
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 3
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton5.Text = "Month"
        Me.ToolBarButton5.ToolTipText = "Show 1 month of timesheets for this user."
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 6
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton6.Text = "All"
        Me.ToolBarButton6.ToolTipText = "Show All timesheets for this user."
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButton2.Text = "Billed"
        Me.ToolBarButton2.ToolTipText = "Toggle billed and unbilled time sheets."
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 4
        Me.ToolBarButton3.Text = "Print"
        Me.ToolBarButton3.ToolTipText = "Prints the current users time sheet according to the values you have selected."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(697, 169)
        Me.Panel1.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtDesc)
        Me.Panel5.Controls.Add(Me.Splitter2)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(697, 169)
        Me.Panel5.TabIndex = 9
        '
        'txtDesc
        '
        Me.txtDesc.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDesc.Location = New System.Drawing.Point(0, 49)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(697, 112)
        Me.txtDesc.TabIndex = 6
        Me.txtDesc.Text = ""
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 44)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(697, 5)
        Me.Splitter2.TabIndex = 15
        Me.Splitter2.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox2)
        Me.Panel8.Controls.Add(Me.Splitter1)
        Me.Panel8.Controls.Add(Me.GroupBox1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(697, 44)
        Me.Panel8.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbxClients)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(179, 44)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ticket"
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(3, 16)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(173, 21)
        Me.cbxClients.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(179, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(6, 44)
        Me.Splitter1.TabIndex = 11
        Me.Splitter1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(185, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(512, 44)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Job Time"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtMins)
        Me.Panel4.Controls.Add(Me.lnlMin)
        Me.Panel4.Controls.Add(Me.txtHours)
        Me.Panel4.Controls.Add(Me.lblhour)
        Me.Panel4.Controls.Add(Me.cbxTimeCategory)
        Me.Panel4.Controls.Add(Me.lblTimeCategory)
        Me.Panel4.Controls.Add(Me.txtDate)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(506, 21)
        Me.Panel4.TabIndex = 8
        '
        'txtMins
        '
        Me.txtMins.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtMins.Location = New System.Drawing.Point(466, 0)
        Me.txtMins.Name = "txtMins"
        Me.txtMins.Size = New System.Drawing.Size(35, 20)
        Me.txtMins.TabIndex = 4
        Me.txtMins.Text = ""
        '
        'lnlMin
        '
        Me.lnlMin.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnlMin.Location = New System.Drawing.Point(434, 0)
        Me.lnlMin.Name = "lnlMin"
        Me.lnlMin.Size = New System.Drawing.Size(32, 21)
        Me.lnlMin.TabIndex = 10
        Me.lnlMin.Text = "Min:"
        Me.lnlMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHours
        '
        Me.txtHours.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtHours.Location = New System.Drawing.Point(399, 0)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(35, 20)
        Me.txtHours.TabIndex = 3
        Me.txtHours.Text = ""
        '
        'lblhour
        '
        Me.lblhour.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblhour.Location = New System.Drawing.Point(347, 0)
        Me.lblhour.Name = "lblhour"
        Me.lblhour.Size = New System.Drawing.Size(52, 21)
        Me.lblhour.TabIndex = 9
        Me.lblhour.Text = "Hours:"
        Me.lblhour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxTimeCategory
        '
        Me.cbxTimeCategory.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxTimeCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTimeCategory.Location = New System.Drawing.Point(241, 0)
        Me.cbxTimeCategory.Name = "cbxTimeCategory"
        Me.cbxTimeCategory.Size = New System.Drawing.Size(106, 21)
        Me.cbxTimeCategory.TabIndex = 13
        '
        'lblTimeCategory
        '
        Me.lblTimeCategory.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTimeCategory.Location = New System.Drawing.Point(196, 0)
        Me.lblTimeCategory.Name = "lblTimeCategory"
        Me.lblTimeCategory.Size = New System.Drawing.Size(45, 21)
        Me.lblTimeCategory.TabIndex = 12
        Me.lblTimeCategory.Text = "Status"
        Me.lblTimeCategory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDate
        '
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtDate.Location = New System.Drawing.Point(6, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(190, 20)
        Me.txtDate.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(6, 21)
        Me.Label1.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstTimeSheet)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 197)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(697, 188)
        Me.Panel2.TabIndex = 4
        '
        'frmTimeSheet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(705, 389)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DockPadding.Bottom = 4
        Me.DockPadding.Left = 4
        Me.DockPadding.Right = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTimeSheet"
        Me.Tag = "TimeSheet"
        Me.Text = "Time Sheet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents txtHours As System.Windows.Forms.TextBox
    Friend WithEvents txtMins As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblhour As System.Windows.Forms.Label
    Friend WithEvents lnlMin As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lstTimeSheet As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmxTimeSheet As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cbxTimeCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimeCategory As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

End Class
