Partial Class frmDashBoard
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents SensorMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Outline As System.Windows.Forms.PictureBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlDash As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlSensors As System.Windows.Forms.Panel
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents lvData As System.Windows.Forms.ListView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDashBoard))
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.SensorMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Outline = New System.Windows.Forms.PictureBox
        Me.pnlDash = New System.Windows.Forms.Panel
        Me.lvMain = New System.Windows.Forms.ListView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlData = New System.Windows.Forms.Panel
        Me.lvData = New System.Windows.Forms.ListView
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.pnlSensors = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.pnlDash.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.SuspendLayout()
        '
        'SensorMenu
        '
        Me.SensorMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Add Sensor"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Remove Sensor"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Properties"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Wide"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "Normal"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'Outline
        '
        Me.Outline.BackColor = System.Drawing.Color.Transparent
        Me.Outline.Location = New System.Drawing.Point(6, 6)
        Me.Outline.Name = "Outline"
        Me.Outline.Size = New System.Drawing.Size(75, 75)
        Me.Outline.TabIndex = 0
        Me.Outline.TabStop = False
        Me.Outline.Visible = False
        '
        'pnlDash
        '
        Me.pnlDash.Controls.Add(Me.lvMain)
        Me.pnlDash.Controls.Add(Me.PictureBox1)
        Me.pnlDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDash.Location = New System.Drawing.Point(0, 0)
        Me.pnlDash.Name = "pnlDash"
        Me.pnlDash.Size = New System.Drawing.Size(807, 249)
        Me.pnlDash.TabIndex = 1
        '
        'lvMain
        '
        Me.lvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMain.FullRowSelect = True
        Me.lvMain.GridLines = True
        Me.lvMain.Location = New System.Drawing.Point(0, 50)
        Me.lvMain.MultiSelect = False
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Size = New System.Drawing.Size(807, 199)
        Me.lvMain.TabIndex = 0
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.LightGray
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(807, 50)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlData)
        Me.pnlMain.Controls.Add(Me.Splitter2)
        Me.pnlMain.Controls.Add(Me.pnlSensors)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMain.Location = New System.Drawing.Point(0, 256)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(807, 225)
        Me.pnlMain.TabIndex = 2
        '
        'pnlData
        '
        Me.pnlData.Controls.Add(Me.lvData)
        Me.pnlData.Controls.Add(Me.lblStatus)
        Me.pnlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlData.Location = New System.Drawing.Point(0, 0)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(501, 225)
        Me.pnlData.TabIndex = 0
        '
        'lvData
        '
        Me.lvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvData.GridLines = True
        Me.lvData.Location = New System.Drawing.Point(0, 16)
        Me.lvData.Name = "lvData"
        Me.lvData.Size = New System.Drawing.Size(501, 209)
        Me.lvData.TabIndex = 0
        Me.lvData.View = System.Windows.Forms.View.Details
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(501, 16)
        Me.lblStatus.TabIndex = 1
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Location = New System.Drawing.Point(501, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(6, 225)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'pnlSensors
        '
        Me.pnlSensors.ContextMenu = Me.SensorMenu
        Me.pnlSensors.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSensors.Location = New System.Drawing.Point(507, 0)
        Me.pnlSensors.Name = "pnlSensors"
        Me.pnlSensors.Size = New System.Drawing.Size(300, 225)
        Me.pnlSensors.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 249)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(807, 7)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 60000
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 7
        Me.MenuItem8.Text = "View Results"
        '
        'frmDashBoard
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(807, 481)
        Me.Controls.Add(Me.pnlDash)
        Me.Controls.Add(Me.Outline)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDashBoard"
        Me.Text = "DashBoard"
        Me.pnlDash.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
