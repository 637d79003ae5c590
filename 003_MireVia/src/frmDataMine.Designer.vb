<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDataMine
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
    Friend WithEvents lvMain As System.Windows.Forms.ListView
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents colID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colComputer As System.Windows.Forms.ColumnHeader
    Friend WithEvents colClient As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUser As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOS As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLastContact As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuResults As System.Windows.Forms.ContextMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvMain = New System.Windows.Forms.ListView()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.colID = New System.Windows.Forms.ColumnHeader()
        Me.colComputer = New System.Windows.Forms.ColumnHeader()
        Me.colClient = New System.Windows.Forms.ColumnHeader()
        Me.colLocation = New System.Windows.Forms.ColumnHeader()
        Me.colUser = New System.Windows.Forms.ColumnHeader()
        Me.colOS = New System.Windows.Forms.ColumnHeader()
        Me.colLastContact = New System.Windows.Forms.ColumnHeader()
        Me.mnuResults = New System.Windows.Forms.ContextMenu()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvMain
        '
        Me.lvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMain.Name = "lvMain"
        Me.lvMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colID, Me.colComputer, Me.colClient, Me.colLocation, Me.colUser, Me.colOS, Me.colLastContact})
        Me.lvMain.ContextMenu = Me.mnuResults
        Me.lvMain.FullRowSelect = True
        Me.lvMain.Location = New System.Drawing.Point(0, 0)
        Me.lvMain.Size = New System.Drawing.Size(600, 300)
        Me.lvMain.TabIndex = 1
        Me.lvMain.View = System.Windows.Forms.View.Details
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(600, 32)
        Me.pnlSearch.TabIndex = 0
        '
        'lblSearch
        '
        Me.lblSearch.Location = New System.Drawing.Point(6, 6)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(50, 20)
        Me.lblSearch.TabIndex = 0
        Me.lblSearch.Text = "Find"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(60, 6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(380, 20)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = ""
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(450, 5)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "Search"
        '
        'colID
        '
        Me.colID.Text = "ID"
        Me.colID.Width = 40
        '
        'colComputer
        '
        Me.colComputer.Text = "Computer"
        Me.colComputer.Width = 120
        '
        'colClient
        '
        Me.colClient.Text = "Client"
        Me.colClient.Width = 120
        '
        'colLocation
        '
        Me.colLocation.Text = "Location"
        Me.colLocation.Width = 120
        '
        'colUser
        '
        Me.colUser.Text = "User"
        Me.colUser.Width = 90
        '
        'colOS
        '
        Me.colOS.Text = "OS"
        Me.colOS.Width = 160
        '
        'colLastContact
        '
        Me.colLastContact.Text = "Last Contact"
        Me.colLastContact.Width = 120
        '
        'mnuResults
        '
        Me.mnuResults.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {})
        '
        'frmDataMine
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Text = "Search"
        Me.AcceptButton = Me.btnSearch
        Me.Controls.Add(Me.lvMain)
        Me.Controls.Add(Me.pnlSearch)
        Me.Name = "frmDataMine"
        Me.pnlSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
