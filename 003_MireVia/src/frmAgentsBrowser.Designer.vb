<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAgentsBrowser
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
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstAgentDisplay As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuAgents As System.Windows.Forms.ContextMenu
    Friend WithEvents mitmRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents mitmOpen As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAgentsBrowser))
        Me.lstAgentDisplay = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.mnuAgents = New System.Windows.Forms.ContextMenu
        Me.mitmRefresh = New System.Windows.Forms.MenuItem
        Me.mitmOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'lstAgentDisplay
        '
        Me.lstAgentDisplay.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lstAgentDisplay.ContextMenu = Me.mnuAgents
        Me.lstAgentDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstAgentDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAgentDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgentDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstAgentDisplay.GridLines = True
        Me.lstAgentDisplay.Location = New System.Drawing.Point(0, 0)
        Me.lstAgentDisplay.Name = "lstAgentDisplay"
        Me.lstAgentDisplay.Size = New System.Drawing.Size(674, 264)
        Me.lstAgentDisplay.TabIndex = 0
        Me.lstAgentDisplay.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Agent Location"
        Me.ColumnHeader9.Width = 80
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Name"
        Me.ColumnHeader10.Width = 80
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Host"
        Me.ColumnHeader1.Width = 117
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Service"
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
        'mnuAgents
        '
        Me.mnuAgents.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitmRefresh, Me.mitmOpen, Me.MenuItem1})
        '
        'mitmRefresh
        '
        Me.mitmRefresh.Index = 0
        Me.mitmRefresh.Text = "Refresh"
        '
        'mitmOpen
        '
        Me.mitmOpen.Index = 1
        Me.mitmOpen.Text = "Open"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "Delete"
        '
        'frmAgentsBrowser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(674, 264)
        Me.Controls.Add(Me.lstAgentDisplay)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAgentsBrowser"
        Me.Text = "Active Agents"
        Me.ResumeLayout(False)

    End Sub
End Class
