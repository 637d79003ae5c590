Partial Class frmUsers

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
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtConfirm As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbxPermissions As System.Windows.Forms.ComboBox
    Friend WithEvents pnl_Top As System.Windows.Forms.Panel
    Friend WithEvents pnlPermissions As System.Windows.Forms.Panel
    Friend WithEvents lstPermissions As System.Windows.Forms.ListView
    Friend WithEvents col_SecName As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents col_SecRead As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_SecInsert As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_SecUpdate As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_SecDelete As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlClients As System.Windows.Forms.Panel
    Friend WithEvents lbxAccessClients As System.Windows.Forms.ListBox
    Friend WithEvents lbxClients As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button

    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents barStatus As System.Windows.Forms.StatusBar
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents boxUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents boxUserPermissions As System.Windows.Forms.GroupBox
    Friend WithEvents boxClients As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents chkWebAccess As System.Windows.Forms.CheckBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblPrimary As System.Windows.Forms.Label
    Friend WithEvents lblSecondary As System.Windows.Forms.Label
    Friend WithEvents lbxAccessClientsSec As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxMapiProfile As System.Windows.Forms.ComboBox
    Friend WithEvents gbxTickets As System.Windows.Forms.GroupBox
    Friend WithEvents cbxCommandLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommandLevel As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cbxTicketLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOpenTickets As System.Windows.Forms.TextBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtNewTickets As System.Windows.Forms.TextBox
    Friend WithEvents lblNewTickets As System.Windows.Forms.Label
    Friend WithEvents chkLoginReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogoutReport As System.Windows.Forms.CheckBox
    Friend WithEvents chkManager As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxAuditLevel As System.Windows.Forms.ComboBox
    Friend WithEvents chkTicketRouter As System.Windows.Forms.CheckBox
    Friend WithEvents Splitter6 As System.Windows.Forms.Splitter

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmUsers))
        Me.pnl_Top = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cbxMapiProfile = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtConfirm = New System.Windows.Forms.TextBox()
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.gbxTickets = New System.Windows.Forms.GroupBox()
        Me.chkManager = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtNewTickets = New System.Windows.Forms.TextBox()
        Me.lblNewTickets = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.txtOpenTickets = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cbxTicketLevel = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkTicketRouter = New System.Windows.Forms.CheckBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.chkLoginReport = New System.Windows.Forms.CheckBox()
        Me.chkLogoutReport = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkWebAccess = New System.Windows.Forms.CheckBox()
        Me.lblGroups = New System.Windows.Forms.Label()
        Me.cbxPermissions = New System.Windows.Forms.ComboBox()
        Me.pnlPermissions = New System.Windows.Forms.Panel()
        Me.lstPermissions = New System.Windows.Forms.ListView()
        Me.col_SecName = New System.Windows.Forms.ColumnHeader()
        Me.col_SecRead = New System.Windows.Forms.ColumnHeader()
        Me.col_SecUpdate = New System.Windows.Forms.ColumnHeader()
        Me.col_SecInsert = New System.Windows.Forms.ColumnHeader()
        Me.col_SecDelete = New System.Windows.Forms.ColumnHeader()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxAuditLevel = New System.Windows.Forms.ComboBox()
        Me.cbxCommandLevel = New System.Windows.Forms.ComboBox()
        Me.lblCommandLevel = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.pnlClients = New System.Windows.Forms.Panel()
        Me.lbxClients = New System.Windows.Forms.ListBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbxAccessClientsSec = New System.Windows.Forms.ListBox()
        Me.lblSecondary = New System.Windows.Forms.Label()
        Me.lbxAccessClients = New System.Windows.Forms.ListBox()
        Me.lblPrimary = New System.Windows.Forms.Label()
        Me.barStatus = New System.Windows.Forms.StatusBar()
        Me.boxUserInfo = New System.Windows.Forms.GroupBox()
        Me.boxUserPermissions = New System.Windows.Forms.GroupBox()
        Me.boxClients = New System.Windows.Forms.GroupBox()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.pnl_Top.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbxTickets.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pnlPermissions.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.pnlClients.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.boxUserInfo.SuspendLayout()
        Me.boxUserPermissions.SuspendLayout()
        Me.boxClients.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Top
        '
        Me.pnl_Top.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Top.Controls.Add(Me.Panel6)
        Me.pnl_Top.Controls.Add(Me.Splitter3)
        Me.pnl_Top.Controls.Add(Me.gbxTickets)
        Me.pnl_Top.Controls.Add(Me.pnlButtons)
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Top.DockPadding.Bottom = 5
        Me.pnl_Top.DockPadding.Left = 5
        Me.pnl_Top.DockPadding.Right = 5
        Me.pnl_Top.DockPadding.Top = 5
        Me.pnl_Top.Location = New System.Drawing.Point(3, 16)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(574, 179)
        Me.pnl_Top.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(5, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(312, 169)
        Me.Panel6.TabIndex = 4
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cbxMapiProfile)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.DockPadding.All = 5
        Me.Panel8.Location = New System.Drawing.Point(0, 124)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(312, 31)
        Me.Panel8.TabIndex = 4
        '
        'cbxMapiProfile
        '
        Me.cbxMapiProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxMapiProfile.Location = New System.Drawing.Point(105, 5)
        Me.cbxMapiProfile.Name = "cbxMapiProfile"
        Me.cbxMapiProfile.Size = New System.Drawing.Size(202, 21)
        Me.cbxMapiProfile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mapi Profile"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtEmail)
        Me.Panel5.Controls.Add(Me.lblEmail)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.DockPadding.All = 5
        Me.Panel5.Location = New System.Drawing.Point(0, 93)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(312, 31)
        Me.Panel5.TabIndex = 3
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.Location = New System.Drawing.Point(105, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(202, 20)
        Me.txtEmail.TabIndex = 1
        Me.txtEmail.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblEmail.Location = New System.Drawing.Point(5, 5)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(100, 21)
        Me.lblEmail.TabIndex = 0
        Me.lblEmail.Text = "Email Address"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtConfirm)
        Me.Panel4.Controls.Add(Me.lblConfirm)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.DockPadding.All = 5
        Me.Panel4.Location = New System.Drawing.Point(0, 62)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(312, 31)
        Me.Panel4.TabIndex = 2
        '
        'txtConfirm
        '
        Me.txtConfirm.BackColor = System.Drawing.Color.MistyRose
        Me.txtConfirm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtConfirm.Location = New System.Drawing.Point(105, 5)
        Me.txtConfirm.Name = "txtConfirm"
        Me.txtConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirm.Size = New System.Drawing.Size(202, 20)
        Me.txtConfirm.TabIndex = 1
        Me.txtConfirm.Text = ""
        '
        'lblConfirm
        '
        Me.lblConfirm.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblConfirm.Location = New System.Drawing.Point(5, 5)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(100, 21)
        Me.lblConfirm.TabIndex = 0
        Me.lblConfirm.Text = "Confirm Password"
        Me.lblConfirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtPassword)
        Me.Panel3.Controls.Add(Me.lblPassword)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.DockPadding.All = 5
        Me.Panel3.Location = New System.Drawing.Point(0, 31)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(312, 31)
        Me.Panel3.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.MistyRose
        Me.txtPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPassword.Location = New System.Drawing.Point(105, 5)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(202, 20)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.Text = ""
        '
        'lblPassword
        '
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPassword.Location = New System.Drawing.Point(5, 5)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(100, 21)
        Me.lblPassword.TabIndex = 0
        Me.lblPassword.Text = "Enter Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtUserName)
        Me.Panel2.Controls.Add(Me.lblUserName)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 31)
        Me.Panel2.TabIndex = 0
        '
        'txtUserName
        '
        Me.txtUserName.BackColor = System.Drawing.Color.MistyRose
        Me.txtUserName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUserName.Location = New System.Drawing.Point(105, 5)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(202, 20)
        Me.txtUserName.TabIndex = 0
        Me.txtUserName.Text = ""
        '
        'lblUserName
        '
        Me.lblUserName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUserName.Location = New System.Drawing.Point(5, 5)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(100, 21)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "Enter UserName"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter3.Location = New System.Drawing.Point(317, 5)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(6, 169)
        Me.Splitter3.TabIndex = 0
        Me.Splitter3.TabStop = False
        '
        'gbxTickets
        '
        Me.gbxTickets.Controls.Add(Me.chkManager)
        Me.gbxTickets.Controls.Add(Me.Panel11)
        Me.gbxTickets.Controls.Add(Me.Panel10)
        Me.gbxTickets.Controls.Add(Me.Panel9)
        Me.gbxTickets.Controls.Add(Me.chkTicketRouter)
        Me.gbxTickets.Dock = System.Windows.Forms.DockStyle.Right
        Me.gbxTickets.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxTickets.Location = New System.Drawing.Point(323, 5)
        Me.gbxTickets.Name = "gbxTickets"
        Me.gbxTickets.Size = New System.Drawing.Size(138, 169)
        Me.gbxTickets.TabIndex = 5
        Me.gbxTickets.TabStop = False
        Me.gbxTickets.Text = "Ticket Config"
        '
        'chkManager
        '
        Me.chkManager.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkManager.Location = New System.Drawing.Point(3, 118)
        Me.chkManager.Name = "chkManager"
        Me.chkManager.Size = New System.Drawing.Size(132, 24)
        Me.chkManager.TabIndex = 8
        Me.chkManager.Text = "Supervisor"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.txtNewTickets)
        Me.Panel11.Controls.Add(Me.lblNewTickets)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.DockPadding.All = 5
        Me.Panel11.Location = New System.Drawing.Point(3, 78)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(132, 31)
        Me.Panel11.TabIndex = 7
        '
        'txtNewTickets
        '
        Me.txtNewTickets.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNewTickets.Location = New System.Drawing.Point(83, 5)
        Me.txtNewTickets.Name = "txtNewTickets"
        Me.txtNewTickets.Size = New System.Drawing.Size(44, 20)
        Me.txtNewTickets.TabIndex = 1
        Me.txtNewTickets.Text = "5"
        '
        'lblNewTickets
        '
        Me.lblNewTickets.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNewTickets.Location = New System.Drawing.Point(5, 5)
        Me.lblNewTickets.Name = "lblNewTickets"
        Me.lblNewTickets.Size = New System.Drawing.Size(78, 21)
        Me.lblNewTickets.TabIndex = 0
        Me.lblNewTickets.Text = "New Tickets"
        Me.lblNewTickets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.txtOpenTickets)
        Me.Panel10.Controls.Add(Me.Label3)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.DockPadding.All = 5
        Me.Panel10.Location = New System.Drawing.Point(3, 47)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(132, 31)
        Me.Panel10.TabIndex = 6
        '
        'txtOpenTickets
        '
        Me.txtOpenTickets.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpenTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOpenTickets.Location = New System.Drawing.Point(83, 5)
        Me.txtOpenTickets.Name = "txtOpenTickets"
        Me.txtOpenTickets.Size = New System.Drawing.Size(44, 20)
        Me.txtOpenTickets.TabIndex = 1
        Me.txtOpenTickets.Text = "5"
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 21)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Open Tickets"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.cbxTicketLevel)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.DockPadding.All = 5
        Me.Panel9.Location = New System.Drawing.Point(3, 16)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(132, 31)
        Me.Panel9.TabIndex = 5
        '
        'cbxTicketLevel
        '
        Me.cbxTicketLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxTicketLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTicketLevel.Items.AddRange(New Object() {"Client", "Start", "Second", "Third", "Fourth", "Highest"})
        Me.cbxTicketLevel.Location = New System.Drawing.Point(70, 5)
        Me.cbxTicketLevel.Name = "cbxTicketLevel"
        Me.cbxTicketLevel.Size = New System.Drawing.Size(57, 21)
        Me.cbxTicketLevel.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Ticket Level"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTicketRouter
        '
        Me.chkTicketRouter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkTicketRouter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTicketRouter.Location = New System.Drawing.Point(3, 142)
        Me.chkTicketRouter.Name = "chkTicketRouter"
        Me.chkTicketRouter.Size = New System.Drawing.Size(132, 24)
        Me.chkTicketRouter.TabIndex = 9
        Me.chkTicketRouter.Text = "Ticket Router"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.chkLoginReport)
        Me.pnlButtons.Controls.Add(Me.chkLogoutReport)
        Me.pnlButtons.Controls.Add(Me.Label4)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButtons.DockPadding.Left = 5
        Me.pnlButtons.DockPadding.Right = 5
        Me.pnlButtons.DockPadding.Top = 5
        Me.pnlButtons.Location = New System.Drawing.Point(461, 5)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(108, 169)
        Me.pnlButtons.TabIndex = 0
        '
        'chkLoginReport
        '
        Me.chkLoginReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkLoginReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLoginReport.Location = New System.Drawing.Point(5, 112)
        Me.chkLoginReport.Name = "chkLoginReport"
        Me.chkLoginReport.Size = New System.Drawing.Size(98, 24)
        Me.chkLoginReport.TabIndex = 3
        Me.chkLoginReport.Text = "Login Report"
        '
        'chkLogoutReport
        '
        Me.chkLogoutReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkLogoutReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkLogoutReport.Location = New System.Drawing.Point(5, 88)
        Me.chkLogoutReport.Name = "chkLogoutReport"
        Me.chkLogoutReport.Size = New System.Drawing.Size(98, 24)
        Me.chkLogoutReport.TabIndex = 4
        Me.chkLogoutReport.Text = "Logout Report"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 41)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Technician Reminders"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(5, 26)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 21)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(5, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 21)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Ok"
        '
        'chkWebAccess
        '
        Me.chkWebAccess.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkWebAccess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkWebAccess.Location = New System.Drawing.Point(0, 3)
        Me.chkWebAccess.Name = "chkWebAccess"
        Me.chkWebAccess.Size = New System.Drawing.Size(116, 20)
        Me.chkWebAccess.TabIndex = 3
        Me.chkWebAccess.Text = "Allow Web Access"
        '
        'lblGroups
        '
        Me.lblGroups.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblGroups.Location = New System.Drawing.Point(276, 3)
        Me.lblGroups.Name = "lblGroups"
        Me.lblGroups.Size = New System.Drawing.Size(146, 20)
        Me.lblGroups.TabIndex = 0
        Me.lblGroups.Text = "Load Permission for Group  "
        Me.lblGroups.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxPermissions
        '
        Me.cbxPermissions.Dock = System.Windows.Forms.DockStyle.Right
        Me.cbxPermissions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPermissions.Location = New System.Drawing.Point(422, 3)
        Me.cbxPermissions.MaxLength = 41
        Me.cbxPermissions.Name = "cbxPermissions"
        Me.cbxPermissions.Size = New System.Drawing.Size(142, 21)
        Me.cbxPermissions.TabIndex = 0
        '
        'pnlPermissions
        '
        Me.pnlPermissions.Controls.Add(Me.lstPermissions)
        Me.pnlPermissions.Controls.Add(Me.Panel13)
        Me.pnlPermissions.Controls.Add(Me.Panel12)
        Me.pnlPermissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPermissions.DockPadding.All = 5
        Me.pnlPermissions.Location = New System.Drawing.Point(3, 16)
        Me.pnlPermissions.Name = "pnlPermissions"
        Me.pnlPermissions.Size = New System.Drawing.Size(574, 189)
        Me.pnlPermissions.TabIndex = 0
        '
        'lstPermissions
        '
        Me.lstPermissions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_SecName, Me.col_SecRead, Me.col_SecUpdate, Me.col_SecInsert, Me.col_SecDelete})
        Me.lstPermissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPermissions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPermissions.FullRowSelect = True
        Me.lstPermissions.GridLines = True
        Me.lstPermissions.HideSelection = False
        Me.lstPermissions.Location = New System.Drawing.Point(5, 30)
        Me.lstPermissions.MultiSelect = False
        Me.lstPermissions.Name = "lstPermissions"
        Me.lstPermissions.Size = New System.Drawing.Size(564, 131)
        Me.lstPermissions.TabIndex = 0
        Me.lstPermissions.View = System.Windows.Forms.View.Details
        '
        'col_SecName
        '
        Me.col_SecName.Text = "Name"
        Me.col_SecName.Width = 243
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
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Label5)
        Me.Panel13.Controls.Add(Me.cbxAuditLevel)
        Me.Panel13.Controls.Add(Me.cbxCommandLevel)
        Me.Panel13.Controls.Add(Me.lblCommandLevel)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(5, 5)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(564, 25)
        Me.Panel13.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(356, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 25)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Auditing Level"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxAuditLevel
        '
        Me.cbxAuditLevel.Dock = System.Windows.Forms.DockStyle.Right
        Me.cbxAuditLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAuditLevel.Items.AddRange(New Object() {"None", "Logins", "Ticketing", "Commands", "Failed Attempts", "EveryThing"})
        Me.cbxAuditLevel.Location = New System.Drawing.Point(443, 0)
        Me.cbxAuditLevel.Name = "cbxAuditLevel"
        Me.cbxAuditLevel.Size = New System.Drawing.Size(121, 21)
        Me.cbxAuditLevel.TabIndex = 6
        '
        'cbxCommandLevel
        '
        Me.cbxCommandLevel.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxCommandLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCommandLevel.Location = New System.Drawing.Point(116, 0)
        Me.cbxCommandLevel.Name = "cbxCommandLevel"
        Me.cbxCommandLevel.Size = New System.Drawing.Size(121, 21)
        Me.cbxCommandLevel.TabIndex = 4
        '
        'lblCommandLevel
        '
        Me.lblCommandLevel.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCommandLevel.Location = New System.Drawing.Point(0, 0)
        Me.lblCommandLevel.Name = "lblCommandLevel"
        Me.lblCommandLevel.Size = New System.Drawing.Size(116, 25)
        Me.lblCommandLevel.TabIndex = 5
        Me.lblCommandLevel.Text = "Command Level Limit"
        Me.lblCommandLevel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.lblGroups)
        Me.Panel12.Controls.Add(Me.cbxPermissions)
        Me.Panel12.Controls.Add(Me.chkWebAccess)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel12.DockPadding.Top = 3
        Me.Panel12.Location = New System.Drawing.Point(5, 161)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(564, 23)
        Me.Panel12.TabIndex = 6
        '
        'pnlClients
        '
        Me.pnlClients.Controls.Add(Me.lbxClients)
        Me.pnlClients.Controls.Add(Me.Splitter2)
        Me.pnlClients.Controls.Add(Me.Panel1)
        Me.pnlClients.Controls.Add(Me.Splitter1)
        Me.pnlClients.Controls.Add(Me.Panel7)
        Me.pnlClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClients.DockPadding.All = 5
        Me.pnlClients.Location = New System.Drawing.Point(3, 16)
        Me.pnlClients.Name = "pnlClients"
        Me.pnlClients.Size = New System.Drawing.Size(574, 233)
        Me.pnlClients.TabIndex = 0
        '
        'lbxClients
        '
        Me.lbxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbxClients.IntegralHeight = False
        Me.lbxClients.Location = New System.Drawing.Point(311, 5)
        Me.lbxClients.Name = "lbxClients"
        Me.lbxClients.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxClients.Size = New System.Drawing.Size(258, 223)
        Me.lbxClients.Sorted = True
        Me.lbxClients.TabIndex = 3
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(308, 5)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 223)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnDel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(240, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(68, 223)
        Me.Panel1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(8, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "<"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(8, 176)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(48, 27)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = ">"
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(8, 33)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(48, 27)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "<"
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDel.Location = New System.Drawing.Point(8, 66)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(48, 27)
        Me.btnDel.TabIndex = 1
        Me.btnDel.Text = ">"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(237, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 223)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lbxAccessClientsSec)
        Me.Panel7.Controls.Add(Me.lblSecondary)
        Me.Panel7.Controls.Add(Me.lbxAccessClients)
        Me.Panel7.Controls.Add(Me.lblPrimary)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(5, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(232, 223)
        Me.Panel7.TabIndex = 5
        '
        'lbxAccessClientsSec
        '
        Me.lbxAccessClientsSec.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbxAccessClientsSec.IntegralHeight = False
        Me.lbxAccessClientsSec.Location = New System.Drawing.Point(0, 131)
        Me.lbxAccessClientsSec.Name = "lbxAccessClientsSec"
        Me.lbxAccessClientsSec.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxAccessClientsSec.Size = New System.Drawing.Size(232, 91)
        Me.lbxAccessClientsSec.Sorted = True
        Me.lbxAccessClientsSec.TabIndex = 3
        '
        'lblSecondary
        '
        Me.lblSecondary.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSecondary.Location = New System.Drawing.Point(0, 108)
        Me.lblSecondary.Name = "lblSecondary"
        Me.lblSecondary.Size = New System.Drawing.Size(232, 23)
        Me.lblSecondary.TabIndex = 2
        Me.lblSecondary.Text = "Secondary"
        Me.lblSecondary.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lbxAccessClients
        '
        Me.lbxAccessClients.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbxAccessClients.IntegralHeight = False
        Me.lbxAccessClients.Location = New System.Drawing.Point(0, 17)
        Me.lbxAccessClients.Name = "lbxAccessClients"
        Me.lbxAccessClients.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbxAccessClients.Size = New System.Drawing.Size(232, 91)
        Me.lbxAccessClients.Sorted = True
        Me.lbxAccessClients.TabIndex = 0
        '
        'lblPrimary
        '
        Me.lblPrimary.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPrimary.Location = New System.Drawing.Point(0, 0)
        Me.lblPrimary.Name = "lblPrimary"
        Me.lblPrimary.Size = New System.Drawing.Size(232, 17)
        Me.lblPrimary.TabIndex = 1
        Me.lblPrimary.Text = "Primary"
        '
        'barStatus
        '
        Me.barStatus.Location = New System.Drawing.Point(4, 673)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(580, 18)
        Me.barStatus.TabIndex = 3
        '
        'boxUserInfo
        '
        Me.boxUserInfo.Controls.Add(Me.pnl_Top)
        Me.boxUserInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxUserInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxUserInfo.Location = New System.Drawing.Point(4, 4)
        Me.boxUserInfo.Name = "boxUserInfo"
        Me.boxUserInfo.Size = New System.Drawing.Size(580, 198)
        Me.boxUserInfo.TabIndex = 0
        Me.boxUserInfo.TabStop = False
        Me.boxUserInfo.Text = "User Information"
        '
        'boxUserPermissions
        '
        Me.boxUserPermissions.Controls.Add(Me.pnlPermissions)
        Me.boxUserPermissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxUserPermissions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxUserPermissions.Location = New System.Drawing.Point(4, 205)
        Me.boxUserPermissions.Name = "boxUserPermissions"
        Me.boxUserPermissions.Size = New System.Drawing.Size(580, 208)
        Me.boxUserPermissions.TabIndex = 2
        Me.boxUserPermissions.TabStop = False
        Me.boxUserPermissions.Text = "User Permissions"
        '
        'boxClients
        '
        Me.boxClients.Controls.Add(Me.pnlClients)
        Me.boxClients.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.boxClients.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxClients.Location = New System.Drawing.Point(4, 416)
        Me.boxClients.Name = "boxClients"
        Me.boxClients.Size = New System.Drawing.Size(580, 252)
        Me.boxClients.TabIndex = 4
        Me.boxClients.TabStop = False
        Me.boxClients.Text = "Assigned Clients List"
        '
        'Splitter4
        '
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter4.Location = New System.Drawing.Point(4, 413)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(580, 3)
        Me.Splitter4.TabIndex = 3
        Me.Splitter4.TabStop = False
        '
        'Splitter5
        '
        Me.Splitter5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter5.Location = New System.Drawing.Point(4, 202)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(580, 3)
        Me.Splitter5.TabIndex = 1
        Me.Splitter5.TabStop = False
        '
        'Splitter6
        '
        Me.Splitter6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter6.Location = New System.Drawing.Point(4, 668)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(580, 5)
        Me.Splitter6.TabIndex = 5
        Me.Splitter6.TabStop = False
        '
        'frmUsers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(588, 695)
        Me.Controls.Add(Me.boxUserPermissions)
        Me.Controls.Add(Me.Splitter5)
        Me.Controls.Add(Me.Splitter4)
        Me.Controls.Add(Me.boxClients)
        Me.Controls.Add(Me.boxUserInfo)
        Me.Controls.Add(Me.Splitter6)
        Me.Controls.Add(Me.barStatus)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmUsers"
        Me.Text = "User Configuration"
        Me.pnl_Top.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.gbxTickets.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlPermissions.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.pnlClients.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.boxUserInfo.ResumeLayout(False)
        Me.boxUserPermissions.ResumeLayout(False)
        Me.boxClients.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
