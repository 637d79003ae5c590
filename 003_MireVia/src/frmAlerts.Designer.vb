Partial Class frmAlerts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabAlerts As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lstAlerts As System.Windows.Forms.ListView
    Friend WithEvents tabAlerts_Alerts As System.Windows.Forms.TabPage
    Friend WithEvents tmrAlert As System.Windows.Forms.Timer
    Friend WithEvents colAlerts_AlertDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlerts_Message As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlerts_Source As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAlerts_Computer As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabAlerts_Tech As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTechs As System.Windows.Forms.ListView
    Friend WithEvents tabAlerts_Messages As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstMSGS As System.Windows.Forms.ListView

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAlerts))
        Me.tabAlerts = New System.Windows.Forms.TabControl
        Me.tabAlerts_Alerts = New System.Windows.Forms.TabPage
        Me.lstAlerts = New System.Windows.Forms.ListView
        Me.colAlerts_Computer = New System.Windows.Forms.ColumnHeader
        Me.colAlerts_Source = New System.Windows.Forms.ColumnHeader
        Me.colAlerts_AlertDate = New System.Windows.Forms.ColumnHeader
        Me.colAlerts_Message = New System.Windows.Forms.ColumnHeader
        Me.tabAlerts_Tech = New System.Windows.Forms.TabPage
        Me.lstTechs = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.tabAlerts_Messages = New System.Windows.Forms.TabPage
        Me.lstMSGS = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrAlert = New System.Windows.Forms.Timer(Me.components)
        Me.tabAlerts.SuspendLayout()
        Me.tabAlerts_Alerts.SuspendLayout()
        Me.tabAlerts_Tech.SuspendLayout()
        Me.tabAlerts_Messages.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabAlerts
        '
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Alerts)
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Tech)
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Messages)
        Me.tabAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabAlerts.ImageList = Me.ImageList1
        Me.tabAlerts.Location = New System.Drawing.Point(0, 0)
        Me.tabAlerts.Name = "tabAlerts"
        Me.tabAlerts.SelectedIndex = 0
        Me.tabAlerts.Size = New System.Drawing.Size(606, 357)
        Me.tabAlerts.TabIndex = 1
        '
        'tabAlerts_Alerts
        '
        Me.tabAlerts_Alerts.BackColor = System.Drawing.Color.Gray
        Me.tabAlerts_Alerts.Controls.Add(Me.lstAlerts)
        Me.tabAlerts_Alerts.ImageIndex = 0
        Me.tabAlerts_Alerts.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Alerts.Name = "tabAlerts_Alerts"
        Me.tabAlerts_Alerts.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Alerts.TabIndex = 0
        Me.tabAlerts_Alerts.Tag = "Active Alerts"
        Me.tabAlerts_Alerts.Text = "Active Alerts"
        Me.tabAlerts_Alerts.ToolTipText = "Shows a simple list of all the Remote Agents running on your system."
        '
        'lstAlerts
        '
        Me.lstAlerts.AutoArrange = False
        Me.lstAlerts.BackColor = System.Drawing.SystemColors.Window
        Me.lstAlerts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAlerts_Computer, Me.colAlerts_Source, Me.colAlerts_AlertDate, Me.colAlerts_Message})
        Me.lstAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAlerts.FullRowSelect = True
        Me.lstAlerts.Location = New System.Drawing.Point(0, 0)
        Me.lstAlerts.Name = "lstAlerts"
        Me.lstAlerts.Size = New System.Drawing.Size(598, 330)
        Me.lstAlerts.TabIndex = 1
        Me.lstAlerts.Tag = "1"
        Me.lstAlerts.View = System.Windows.Forms.View.Details
        '
        'colAlerts_Computer
        '
        Me.colAlerts_Computer.Text = "Computer"
        '
        'colAlerts_Source
        '
        Me.colAlerts_Source.Text = "Agent"
        '
        'colAlerts_AlertDate
        '
        Me.colAlerts_AlertDate.Text = "Alert Date"
        Me.colAlerts_AlertDate.Width = 123
        '
        'colAlerts_Message
        '
        Me.colAlerts_Message.Text = "Message"
        Me.colAlerts_Message.Width = 200
        '
        'tabAlerts_Tech
        '
        Me.tabAlerts_Tech.Controls.Add(Me.lstTechs)
        Me.tabAlerts_Tech.ImageIndex = 5
        Me.tabAlerts_Tech.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Tech.Name = "tabAlerts_Tech"
        Me.tabAlerts_Tech.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Tech.TabIndex = 4
        Me.tabAlerts_Tech.Text = "Technicians"
        Me.tabAlerts_Tech.ToolTipText = "Shows the Availablity Status of your Technicians"
        '
        'lstTechs
        '
        Me.lstTechs.AutoArrange = False
        Me.lstTechs.BackColor = System.Drawing.SystemColors.Window
        Me.lstTechs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lstTechs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTechs.FullRowSelect = True
        Me.lstTechs.Location = New System.Drawing.Point(0, 0)
        Me.lstTechs.MultiSelect = False
        Me.lstTechs.Name = "lstTechs"
        Me.lstTechs.Size = New System.Drawing.Size(598, 330)
        Me.lstTechs.TabIndex = 2
        Me.lstTechs.Tag = "1"
        Me.lstTechs.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Technician"
        Me.ColumnHeader9.Width = 144
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Status"
        Me.ColumnHeader10.Width = 67
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Message"
        Me.ColumnHeader11.Width = 486
        '
        'tabAlerts_Messages
        '
        Me.tabAlerts_Messages.Controls.Add(Me.lstMSGS)
        Me.tabAlerts_Messages.ImageIndex = 7
        Me.tabAlerts_Messages.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Messages.Name = "tabAlerts_Messages"
        Me.tabAlerts_Messages.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Messages.TabIndex = 5
        Me.tabAlerts_Messages.Text = "Messages"
        Me.tabAlerts_Messages.ToolTipText = "Shows any messages waiting for you from other technicians."
        '
        'lstMSGS
        '
        Me.lstMSGS.AutoArrange = False
        Me.lstMSGS.BackColor = System.Drawing.SystemColors.Window
        Me.lstMSGS.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lstMSGS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMSGS.FullRowSelect = True
        Me.lstMSGS.Location = New System.Drawing.Point(0, 0)
        Me.lstMSGS.MultiSelect = False
        Me.lstMSGS.Name = "lstMSGS"
        Me.lstMSGS.Size = New System.Drawing.Size(598, 330)
        Me.lstMSGS.TabIndex = 3
        Me.lstMSGS.Tag = "1"
        Me.lstMSGS.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Technician"
        Me.ColumnHeader12.Width = 144
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Date"
        Me.ColumnHeader13.Width = 145
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Message"
        Me.ColumnHeader14.Width = 486
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrAlert
        '
        Me.tmrAlert.Interval = 30000
        '
        'frmAlerts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(606, 357)
        Me.Controls.Add(Me.tabAlerts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAlerts"
        Me.Tag = "Alerts"
        Me.Text = "Alerts & Information"
        Me.tabAlerts.ResumeLayout(False)
        Me.tabAlerts_Alerts.ResumeLayout(False)
        Me.tabAlerts_Tech.ResumeLayout(False)
        Me.tabAlerts_Messages.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
