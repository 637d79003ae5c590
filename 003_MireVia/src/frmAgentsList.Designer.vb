<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgentsList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents tabAlerts As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tabAlerts_Alerts As System.Windows.Forms.TabPage
    Friend WithEvents tmrAlert As System.Windows.Forms.Timer
    Friend WithEvents tabAlerts_Agents As System.Windows.Forms.TabPage
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabAlerts_Tech As System.Windows.Forms.TabPage
    Friend WithEvents lstDAgentDisplay As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstSAgentDisplay As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstNAgentDisplay As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAgentsList))
        Me.tabAlerts = New System.Windows.Forms.TabControl()
        Me.tabAlerts_Alerts = New System.Windows.Forms.TabPage()
        Me.lstNAgentDisplay = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.tabAlerts_Tech = New System.Windows.Forms.TabPage()
        Me.lstSAgentDisplay = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.tabAlerts_Agents = New System.Windows.Forms.TabPage()
        Me.lstDAgentDisplay = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrAlert = New System.Windows.Forms.Timer(Me.components)
        Me.tabAlerts.SuspendLayout()
        Me.tabAlerts_Alerts.SuspendLayout()
        Me.tabAlerts_Tech.SuspendLayout()
        Me.tabAlerts_Agents.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabAlerts
        '
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Alerts)
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Tech)
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Agents)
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
        Me.tabAlerts_Alerts.Controls.Add(Me.lstNAgentDisplay)
        Me.tabAlerts_Alerts.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Alerts.Name = "tabAlerts_Alerts"
        Me.tabAlerts_Alerts.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Alerts.TabIndex = 0
        Me.tabAlerts_Alerts.Tag = "Active Alerts"
        Me.tabAlerts_Alerts.Text = "Network Agents"
        Me.tabAlerts_Alerts.ToolTipText = "Remote Network Agents"
        '
        'lstNAgentDisplay
        '
        Me.lstNAgentDisplay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24})
        Me.lstNAgentDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstNAgentDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstNAgentDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNAgentDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstNAgentDisplay.FullRowSelect = True
        Me.lstNAgentDisplay.GridLines = True
        Me.lstNAgentDisplay.Location = New System.Drawing.Point(0, 0)
        Me.lstNAgentDisplay.MultiSelect = False
        Me.lstNAgentDisplay.Name = "lstNAgentDisplay"
        Me.lstNAgentDisplay.Size = New System.Drawing.Size(598, 330)
        Me.lstNAgentDisplay.TabIndex = 2
        Me.lstNAgentDisplay.Tag = "1"
        Me.lstNAgentDisplay.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Host"
        Me.ColumnHeader17.Width = 117
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Service"
        Me.ColumnHeader18.Width = 56
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Status"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader19.Width = 43
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Duration"
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader20.Width = 113
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Last Check"
        Me.ColumnHeader21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader21.Width = 141
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Next Check"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader22.Width = 75
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Reliablity"
        Me.ColumnHeader23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader23.Width = 58
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Status Information"
        Me.ColumnHeader24.Width = 277
        '
        'tabAlerts_Tech
        '
        Me.tabAlerts_Tech.Controls.Add(Me.lstSAgentDisplay)
        Me.tabAlerts_Tech.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Tech.Name = "tabAlerts_Tech"
        Me.tabAlerts_Tech.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Tech.TabIndex = 4
        Me.tabAlerts_Tech.Text = "System Agents"
        Me.tabAlerts_Tech.ToolTipText = "Local System Agents"
        '
        'lstSAgentDisplay
        '
        Me.lstSAgentDisplay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstSAgentDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstSAgentDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSAgentDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSAgentDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSAgentDisplay.FullRowSelect = True
        Me.lstSAgentDisplay.GridLines = True
        Me.lstSAgentDisplay.Location = New System.Drawing.Point(0, 0)
        Me.lstSAgentDisplay.MultiSelect = False
        Me.lstSAgentDisplay.Name = "lstSAgentDisplay"
        Me.lstSAgentDisplay.Size = New System.Drawing.Size(598, 330)
        Me.lstSAgentDisplay.TabIndex = 2
        Me.lstSAgentDisplay.Tag = "1"
        Me.lstSAgentDisplay.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Host"
        Me.ColumnHeader9.Width = 117
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Service"
        Me.ColumnHeader10.Width = 56
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Status"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 43
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Duration"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader12.Width = 113
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Last Check"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader13.Width = 141
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Next Check"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader14.Width = 75
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Reliablity"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader15.Width = 58
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Status Information"
        Me.ColumnHeader16.Width = 277
        '
        'tabAlerts_Agents
        '
        Me.tabAlerts_Agents.BackColor = System.Drawing.Color.Gray
        Me.tabAlerts_Agents.Controls.Add(Me.lstDAgentDisplay)
        Me.tabAlerts_Agents.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_Agents.Name = "tabAlerts_Agents"
        Me.tabAlerts_Agents.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_Agents.TabIndex = 3
        Me.tabAlerts_Agents.Tag = "Agents"
        Me.tabAlerts_Agents.Text = "Internal Agents"
        Me.tabAlerts_Agents.ToolTipText = "Internal Agents that monitor the local data in the database"
        '
        'lstDAgentDisplay
        '
        Me.lstDAgentDisplay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lstDAgentDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstDAgentDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDAgentDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDAgentDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstDAgentDisplay.FullRowSelect = True
        Me.lstDAgentDisplay.GridLines = True
        Me.lstDAgentDisplay.Location = New System.Drawing.Point(0, 0)
        Me.lstDAgentDisplay.MultiSelect = False
        Me.lstDAgentDisplay.Name = "lstDAgentDisplay"
        Me.lstDAgentDisplay.Size = New System.Drawing.Size(598, 330)
        Me.lstDAgentDisplay.TabIndex = 1
        Me.lstDAgentDisplay.Tag = "1"
        Me.lstDAgentDisplay.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Host"
        Me.ColumnHeader1.Width = 117
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Service"
        Me.ColumnHeader2.Width = 56
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 43
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Duration"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 113
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Last Check"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 141
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Next Check"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 75
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Reliablity"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 58
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Status Information"
        Me.ColumnHeader7.Width = 277
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrAlert
        '
        Me.tmrAlert.Enabled = True
        Me.tmrAlert.Interval = 120000
        '
        'frmAgentsList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(606, 357)
        Me.Controls.Add(Me.tabAlerts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAgentsList"
        Me.Tag = "Agents"
        Me.Text = "Agents"
        Me.tabAlerts.ResumeLayout(False)
        Me.tabAlerts_Alerts.ResumeLayout(False)
        Me.tabAlerts_Tech.ResumeLayout(False)
        Me.tabAlerts_Agents.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
