<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmUserDash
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
    Friend WithEvents lvSlips As System.Windows.Forms.ListView
    Friend WithEvents colSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRunning As System.Windows.Forms.ColumnHeader
    Friend WithEvents colMinutes As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStarted As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNotes As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSlips As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStart As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFinish As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBlank As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefresh As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvSlips = New System.Windows.Forms.ListView()
        Me.colSubject = New System.Windows.Forms.ColumnHeader()
        Me.colRunning = New System.Windows.Forms.ColumnHeader()
        Me.colMinutes = New System.Windows.Forms.ColumnHeader()
        Me.colStarted = New System.Windows.Forms.ColumnHeader()
        Me.colNotes = New System.Windows.Forms.ColumnHeader()
        Me.mnuSlips = New System.Windows.Forms.ContextMenu()
        Me.mnuAdd = New System.Windows.Forms.MenuItem()
        Me.mnuStart = New System.Windows.Forms.MenuItem()
        Me.mnuStop = New System.Windows.Forms.MenuItem()
        Me.mnuNotes = New System.Windows.Forms.MenuItem()
        Me.mnuFinish = New System.Windows.Forms.MenuItem()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.mnuProperties = New System.Windows.Forms.MenuItem()
        Me.mnuBlank = New System.Windows.Forms.MenuItem()
        Me.mnuRefresh = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'lvSlips
        '
        Me.lvSlips.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSlips.Name = "lvSlips"
        Me.lvSlips.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSubject, Me.colRunning, Me.colMinutes, Me.colStarted, Me.colNotes})
        Me.lvSlips.ContextMenu = Me.mnuSlips
        Me.lvSlips.FullRowSelect = True
        Me.lvSlips.Location = New System.Drawing.Point(0, 0)
        Me.lvSlips.Size = New System.Drawing.Size(600, 300)
        Me.lvSlips.TabIndex = 0
        Me.lvSlips.View = System.Windows.Forms.View.Details
        '
        'colSubject
        '
        Me.colSubject.Text = "Ticket"
        Me.colSubject.Width = 200
        '
        'colRunning
        '
        Me.colRunning.Text = "Running"
        Me.colRunning.Width = 60
        '
        'colMinutes
        '
        Me.colMinutes.Text = "Minutes"
        Me.colMinutes.Width = 60
        '
        'colStarted
        '
        Me.colStarted.Text = "Started"
        Me.colStarted.Width = 120
        '
        'colNotes
        '
        Me.colNotes.Text = "Notes"
        Me.colNotes.Width = 200
        '
        'mnuSlips
        '
        Me.mnuSlips.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAdd, Me.mnuStart, Me.mnuStop, Me.mnuNotes, Me.mnuFinish, Me.mnuDelete, Me.mnuProperties, Me.mnuBlank, Me.mnuRefresh})
        '
        'mnuAdd
        '
        Me.mnuAdd.Index = 0
        Me.mnuAdd.Text = "Add New Timer"
        '
        'mnuStart
        '
        Me.mnuStart.Index = 1
        Me.mnuStart.Text = "Start"
        '
        'mnuStop
        '
        Me.mnuStop.Index = 2
        Me.mnuStop.Text = "Stop "
        '
        'mnuNotes
        '
        Me.mnuNotes.Index = 3
        Me.mnuNotes.Text = "Notes"
        '
        'mnuFinish
        '
        Me.mnuFinish.Index = 4
        Me.mnuFinish.Text = "Finish"
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 5
        Me.mnuDelete.Text = "Delete"
        '
        'mnuProperties
        '
        Me.mnuProperties.Index = 6
        Me.mnuProperties.Text = "Properties"
        '
        'mnuBlank
        '
        Me.mnuBlank.Index = 7
        Me.mnuBlank.Text = "-"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Index = 8
        Me.mnuRefresh.Text = "Refresh"
        '
        'frmUserDash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Text = "Active TimeSlips"
        Me.Controls.Add(Me.lvSlips)
        Me.Name = "frmUserDash"
        Me.ResumeLayout(False)

    End Sub

End Class
