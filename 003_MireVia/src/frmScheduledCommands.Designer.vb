<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmScheduledCommands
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
    Friend WithEvents lvCommands As System.Windows.Forms.ListView
    Friend WithEvents colCommand As System.Windows.Forms.ColumnHeader
    Friend WithEvents colParameters As System.Windows.Forms.ColumnHeader
    Friend WithEvents colClient As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents colComputer As System.Windows.Forms.ColumnHeader
    Friend WithEvents colGroup As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNextRun As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInterval As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRepeat As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuCommands As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefresh As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvCommands = New System.Windows.Forms.ListView()
        Me.colCommand = New System.Windows.Forms.ColumnHeader()
        Me.colParameters = New System.Windows.Forms.ColumnHeader()
        Me.colClient = New System.Windows.Forms.ColumnHeader()
        Me.colLocation = New System.Windows.Forms.ColumnHeader()
        Me.colComputer = New System.Windows.Forms.ColumnHeader()
        Me.colGroup = New System.Windows.Forms.ColumnHeader()
        Me.colNextRun = New System.Windows.Forms.ColumnHeader()
        Me.colInterval = New System.Windows.Forms.ColumnHeader()
        Me.colRepeat = New System.Windows.Forms.ColumnHeader()
        Me.mnuCommands = New System.Windows.Forms.ContextMenu()
        Me.mnuDelete = New System.Windows.Forms.MenuItem()
        Me.mnuRefresh = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'lvCommands
        '
        Me.lvCommands.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCommands.Name = "lvCommands"
        Me.lvCommands.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCommand, Me.colParameters, Me.colClient, Me.colLocation, Me.colComputer, Me.colGroup, Me.colNextRun, Me.colInterval, Me.colRepeat})
        Me.lvCommands.ContextMenu = Me.mnuCommands
        Me.lvCommands.FullRowSelect = True
        Me.lvCommands.Location = New System.Drawing.Point(0, 0)
        Me.lvCommands.Size = New System.Drawing.Size(600, 300)
        Me.lvCommands.TabIndex = 0
        Me.lvCommands.View = System.Windows.Forms.View.Details
        '
        'colCommand
        '
        Me.colCommand.Text = "Command"
        Me.colCommand.Width = 120
        '
        'colParameters
        '
        Me.colParameters.Text = "Parameters"
        Me.colParameters.Width = 120
        '
        'colClient
        '
        Me.colClient.Text = "Client"
        Me.colClient.Width = 100
        '
        'colLocation
        '
        Me.colLocation.Text = "Location"
        Me.colLocation.Width = 100
        '
        'colComputer
        '
        Me.colComputer.Text = "Computer"
        Me.colComputer.Width = 100
        '
        'colGroup
        '
        Me.colGroup.Text = "Agent Group"
        Me.colGroup.Width = 100
        '
        'colNextRun
        '
        Me.colNextRun.Text = "Next Run"
        Me.colNextRun.Width = 120
        '
        'colInterval
        '
        Me.colInterval.Text = "Interval"
        Me.colInterval.Width = 60
        '
        'colRepeat
        '
        Me.colRepeat.Text = "Repeat"
        Me.colRepeat.Width = 50
        '
        'mnuCommands
        '
        Me.mnuCommands.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDelete, Me.mnuRefresh})
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 0
        Me.mnuDelete.Text = "Delete"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Index = 1
        Me.mnuRefresh.Text = "Refresh"
        '
        'frmScheduledCommands
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Text = "Scheduled Commands"
        Me.Controls.Add(Me.lvCommands)
        Me.Name = "frmScheduledCommands"
        Me.ResumeLayout(False)

    End Sub

End Class
