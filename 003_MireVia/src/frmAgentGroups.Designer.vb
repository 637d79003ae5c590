<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgentGroups
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAgentGroups))
        Me.boxClients = New System.Windows.Forms.GroupBox()
        Me.pnlClients = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbxComputers = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxLocations = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxClients = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAddC = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbxMembers = New System.Windows.Forms.ListBox()
        Me.lblSecondary = New System.Windows.Forms.Label()
        Me.lbxGroups = New System.Windows.Forms.ListBox()
        Me.lblPrimary = New System.Windows.Forms.Label()
        Me.cmRenameGrp = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.boxClients.SuspendLayout()
        Me.pnlClients.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'boxClients
        '
        Me.boxClients.Controls.Add(Me.pnlClients)
        Me.boxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxClients.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxClients.Location = New System.Drawing.Point(4, 4)
        Me.boxClients.Name = "boxClients"
        Me.boxClients.Size = New System.Drawing.Size(548, 415)
        Me.boxClients.TabIndex = 5
        Me.boxClients.TabStop = False
        '
        'pnlClients
        '
        Me.pnlClients.Controls.Add(Me.Panel2)
        Me.pnlClients.Controls.Add(Me.Splitter2)
        Me.pnlClients.Controls.Add(Me.Panel1)
        Me.pnlClients.Controls.Add(Me.Splitter1)
        Me.pnlClients.Controls.Add(Me.Panel7)
        Me.pnlClients.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlClients.DockPadding.All = 5
        Me.pnlClients.Location = New System.Drawing.Point(3, 16)
        Me.pnlClients.Name = "pnlClients"
        Me.pnlClients.Size = New System.Drawing.Size(542, 396)
        Me.pnlClients.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbxComputers)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cbxLocations)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cbxClients)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(311, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 386)
        Me.Panel2.TabIndex = 23
        '
        'lbxComputers
        '
        Me.lbxComputers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxComputers.IntegralHeight = False
        Me.lbxComputers.Location = New System.Drawing.Point(0, 101)
        Me.lbxComputers.Name = "lbxComputers"
        Me.lbxComputers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxComputers.Size = New System.Drawing.Size(226, 285)
        Me.lbxComputers.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(226, 19)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Computers"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxLocations
        '
        Me.cbxLocations.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLocations.Location = New System.Drawing.Point(0, 61)
        Me.cbxLocations.Name = "cbxLocations"
        Me.cbxLocations.Size = New System.Drawing.Size(226, 21)
        Me.cbxLocations.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(226, 20)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Location"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(0, 20)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(226, 21)
        Me.cbxClients.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 20)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Client"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(308, 5)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 386)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAddC)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnDel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(240, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(68, 386)
        Me.Panel1.TabIndex = 2
        '
        'btnAddC
        '
        Me.btnAddC.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddC.Location = New System.Drawing.Point(12, 205)
        Me.btnAddC.Name = "btnAddC"
        Me.btnAddC.Size = New System.Drawing.Size(48, 20)
        Me.btnAddC.TabIndex = 2
        Me.btnAddC.Text = "<"
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemove.Location = New System.Drawing.Point(12, 231)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(48, 19)
        Me.btnRemove.TabIndex = 3
        Me.btnRemove.Text = ">"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(14, 39)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(39, 19)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Add"
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDel.Location = New System.Drawing.Point(15, 64)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(38, 18)
        Me.btnDel.TabIndex = 1
        Me.btnDel.Text = "Del"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(237, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 386)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lbxMembers)
        Me.Panel7.Controls.Add(Me.lblSecondary)
        Me.Panel7.Controls.Add(Me.lbxGroups)
        Me.Panel7.Controls.Add(Me.lblPrimary)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(5, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(232, 386)
        Me.Panel7.TabIndex = 5
        '
        'lbxMembers
        '
        Me.lbxMembers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxMembers.IntegralHeight = False
        Me.lbxMembers.Location = New System.Drawing.Point(0, 131)
        Me.lbxMembers.Name = "lbxMembers"
        Me.lbxMembers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxMembers.Size = New System.Drawing.Size(232, 255)
        Me.lbxMembers.TabIndex = 3
        '
        'lblSecondary
        '
        Me.lblSecondary.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSecondary.Location = New System.Drawing.Point(0, 108)
        Me.lblSecondary.Name = "lblSecondary"
        Me.lblSecondary.Size = New System.Drawing.Size(232, 23)
        Me.lblSecondary.TabIndex = 2
        Me.lblSecondary.Text = "Members"
        Me.lblSecondary.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbxGroups
        '
        Me.lbxGroups.ContextMenu = Me.cmRenameGrp
        Me.lbxGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbxGroups.IntegralHeight = False
        Me.lbxGroups.Location = New System.Drawing.Point(0, 17)
        Me.lbxGroups.Name = "lbxGroups"
        Me.lbxGroups.Size = New System.Drawing.Size(232, 91)
        Me.lbxGroups.Sorted = True
        Me.lbxGroups.TabIndex = 0
        '
        'lblPrimary
        '
        Me.lblPrimary.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrimary.Location = New System.Drawing.Point(0, 0)
        Me.lblPrimary.Name = "lblPrimary"
        Me.lblPrimary.Size = New System.Drawing.Size(232, 17)
        Me.lblPrimary.TabIndex = 1
        Me.lblPrimary.Text = "Groups"
        '
        'cmRenameGrp
        '
        Me.cmRenameGrp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Rename"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label3.Location = New System.Drawing.Point(4, 419)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(548, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Group Editing takes effect immediately, There is no need to save."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAgentGroups
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(556, 438)
        Me.Controls.Add(Me.boxClients)
        Me.Controls.Add(Me.Label3)
        Me.DockPadding.All = 4
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgentGroups"
        Me.Text = "Groups"
        Me.boxClients.ResumeLayout(False)
        Me.pnlClients.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


    Friend WithEvents boxClients As System.Windows.Forms.GroupBox
    Friend WithEvents pnlClients As System.Windows.Forms.Panel
    Friend WithEvents lbxComputers As System.Windows.Forms.ListBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lbxMembers As System.Windows.Forms.ListBox
    Friend WithEvents lblSecondary As System.Windows.Forms.Label
    Friend WithEvents lbxGroups As System.Windows.Forms.ListBox
    Friend WithEvents lblPrimary As System.Windows.Forms.Label
    Friend WithEvents btnAddC As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxLocations As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmRenameGrp As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
