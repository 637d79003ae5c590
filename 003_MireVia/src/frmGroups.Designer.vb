<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGroups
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
  Friend WithEvents pnlScheduleID As System.Windows.Forms.Panel
  Friend WithEvents pnlInterval As System.Windows.Forms.Panel
  Friend WithEvents cbxReportID As System.Windows.Forms.ComboBox
  Friend WithEvents btnDelete As System.Windows.Forms.Button
  Friend WithEvents lstPermissions As System.Windows.Forms.ListView
  Friend WithEvents col_SecName As System.Windows.Forms.ColumnHeader
  Friend WithEvents col_SecRead As System.Windows.Forms.ColumnHeader
  Friend WithEvents col_SecInsert As System.Windows.Forms.ColumnHeader
  Friend WithEvents col_SecUpdate As System.Windows.Forms.ColumnHeader
  Friend WithEvents col_SecDelete As System.Windows.Forms.ColumnHeader
  Friend WithEvents btnAddSave As System.Windows.Forms.Button
  Friend WithEvents boxGroupEdit As System.Windows.Forms.GroupBox
  Friend WithEvents boxGroupPermissions As System.Windows.Forms.GroupBox
  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGroups))
    Me.boxGroupEdit = New System.Windows.Forms.GroupBox
    Me.pnlScheduleID = New System.Windows.Forms.Panel
    Me.cbxReportID = New System.Windows.Forms.ComboBox
    Me.pnlInterval = New System.Windows.Forms.Panel
    Me.btnAddSave = New System.Windows.Forms.Button
    Me.btnDelete = New System.Windows.Forms.Button
    Me.lstPermissions = New System.Windows.Forms.ListView
    Me.col_SecName = New System.Windows.Forms.ColumnHeader
    Me.col_SecRead = New System.Windows.Forms.ColumnHeader
    Me.col_SecUpdate = New System.Windows.Forms.ColumnHeader
    Me.col_SecInsert = New System.Windows.Forms.ColumnHeader
    Me.col_SecDelete = New System.Windows.Forms.ColumnHeader
    Me.boxGroupPermissions = New System.Windows.Forms.GroupBox
    Me.boxGroupEdit.SuspendLayout()
    Me.pnlScheduleID.SuspendLayout()
    Me.pnlInterval.SuspendLayout()
    Me.boxGroupPermissions.SuspendLayout()
    Me.SuspendLayout()
    '
    'boxGroupEdit
    '
    Me.boxGroupEdit.BackColor = System.Drawing.SystemColors.Control
    Me.boxGroupEdit.Controls.Add(Me.pnlScheduleID)
    Me.boxGroupEdit.Controls.Add(Me.pnlInterval)
    Me.boxGroupEdit.Dock = System.Windows.Forms.DockStyle.Top
    Me.boxGroupEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.boxGroupEdit.Location = New System.Drawing.Point(4, 4)
    Me.boxGroupEdit.Name = "boxGroupEdit"
    Me.boxGroupEdit.Size = New System.Drawing.Size(479, 50)
    Me.boxGroupEdit.TabIndex = 1
    Me.boxGroupEdit.TabStop = False
    Me.boxGroupEdit.Text = "Add or Remove a Group"
    '
    'pnlScheduleID
    '
    Me.pnlScheduleID.Controls.Add(Me.cbxReportID)
    Me.pnlScheduleID.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlScheduleID.DockPadding.All = 5
    Me.pnlScheduleID.Location = New System.Drawing.Point(3, 16)
    Me.pnlScheduleID.Name = "pnlScheduleID"
    Me.pnlScheduleID.Size = New System.Drawing.Size(247, 31)
    Me.pnlScheduleID.TabIndex = 2
    '
    'cbxReportID
    '
    Me.cbxReportID.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cbxReportID.Location = New System.Drawing.Point(5, 5)
    Me.cbxReportID.Name = "cbxReportID"
    Me.cbxReportID.Size = New System.Drawing.Size(237, 21)
    Me.cbxReportID.TabIndex = 0
    '
    'pnlInterval
    '
    Me.pnlInterval.Controls.Add(Me.btnAddSave)
    Me.pnlInterval.Controls.Add(Me.btnDelete)
    Me.pnlInterval.Dock = System.Windows.Forms.DockStyle.Right
    Me.pnlInterval.DockPadding.Bottom = 5
    Me.pnlInterval.DockPadding.Left = 5
    Me.pnlInterval.DockPadding.Right = 5
    Me.pnlInterval.DockPadding.Top = 5
    Me.pnlInterval.Location = New System.Drawing.Point(250, 16)
    Me.pnlInterval.Name = "pnlInterval"
    Me.pnlInterval.Size = New System.Drawing.Size(226, 31)
    Me.pnlInterval.TabIndex = 4
    '
    'btnAddSave
    '
    Me.btnAddSave.Dock = System.Windows.Forms.DockStyle.Right
    Me.btnAddSave.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnAddSave.Location = New System.Drawing.Point(5, 5)
    Me.btnAddSave.Name = "btnAddSave"
    Me.btnAddSave.Size = New System.Drawing.Size(108, 21)
    Me.btnAddSave.TabIndex = 3
    Me.btnAddSave.Text = "Add New"
    '
    'btnDelete
    '
    Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
    Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnDelete.Location = New System.Drawing.Point(113, 5)
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(108, 21)
    Me.btnDelete.TabIndex = 2
    Me.btnDelete.Text = "Delete"
    '
    'lstPermissions
    '
    Me.lstPermissions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_SecName, Me.col_SecRead, Me.col_SecUpdate, Me.col_SecInsert, Me.col_SecDelete})
    Me.lstPermissions.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lstPermissions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstPermissions.FullRowSelect = True
    Me.lstPermissions.GridLines = True
    Me.lstPermissions.HideSelection = False
    Me.lstPermissions.Location = New System.Drawing.Point(3, 16)
    Me.lstPermissions.MultiSelect = False
    Me.lstPermissions.Name = "lstPermissions"
    Me.lstPermissions.Size = New System.Drawing.Size(473, 263)
    Me.lstPermissions.TabIndex = 2
    Me.lstPermissions.View = System.Windows.Forms.View.Details
    '
    'col_SecName
    '
    Me.col_SecName.Text = "Name"
    Me.col_SecName.Width = 230
    '
    'col_SecRead
    '
    Me.col_SecRead.Text = "Read"
    Me.col_SecRead.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.col_SecRead.Width = 45
    '
    'col_SecUpdate
    '
    Me.col_SecUpdate.Text = "Update"
    Me.col_SecUpdate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.col_SecUpdate.Width = 53
    '
    'col_SecInsert
    '
    Me.col_SecInsert.Text = "Insert"
    Me.col_SecInsert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.col_SecInsert.Width = 45
    '
    'col_SecDelete
    '
    Me.col_SecDelete.Text = "Delete"
    Me.col_SecDelete.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.col_SecDelete.Width = 53
    '
    'boxGroupPermissions
    '
    Me.boxGroupPermissions.Controls.Add(Me.lstPermissions)
    Me.boxGroupPermissions.Dock = System.Windows.Forms.DockStyle.Fill
    Me.boxGroupPermissions.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.boxGroupPermissions.Location = New System.Drawing.Point(4, 54)
    Me.boxGroupPermissions.Name = "boxGroupPermissions"
    Me.boxGroupPermissions.Size = New System.Drawing.Size(479, 282)
    Me.boxGroupPermissions.TabIndex = 3
    Me.boxGroupPermissions.TabStop = False
    Me.boxGroupPermissions.Text = "Group Permissions"
    '
    'frmGroups
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(487, 340)
    Me.Controls.Add(Me.boxGroupPermissions)
    Me.Controls.Add(Me.boxGroupEdit)
    Me.DockPadding.All = 4
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmGroups"
    Me.Text = "Group Manager"
    Me.boxGroupEdit.ResumeLayout(False)
    Me.pnlScheduleID.ResumeLayout(False)
    Me.pnlInterval.ResumeLayout(False)
    Me.boxGroupPermissions.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
