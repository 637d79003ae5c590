Partial Public Class frmClients
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Stores the caller's client ID and gives each form instance its own db object and an empty
    ''' Hashtable. InitializeComponent must run first, so the controls exist before any later code
    ''' touches them.
    ''' </summary>
    Public Sub New(ByVal ClientID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_ClientID = ClientID
        m_GUID = ""
        ' Each form gets a separate db instance that lives as long as the form, so two open client
        ' forms never share one.
        objDB = New db
        ' The form owns this table from construction onward, so it starts empty for every client
        ' opened.
        mTempFiles = New Hashtable
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; the finalizer path passes
        ' False and must not touch other managed objects.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own window and its child controls are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls with Handles clauses, and Friend lets
    ''' other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblFName As System.Windows.Forms.Label
    Friend WithEvents lblLName As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblLastedit As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents boxClients As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCompany As System.Windows.Forms.Panel
    Friend WithEvents pnlDspName As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmClients))
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblFName = New System.Windows.Forms.Label()
        Me.lblLName = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lblLastedit = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.boxClients = New System.Windows.Forms.GroupBox()
        Me.pnlNotes = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkSupport = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtExternalID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSupportHours = New System.Windows.Forms.TextBox()
        Me.Splitter5 = New System.Windows.Forms.Splitter()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxSupportContract = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlContact = New System.Windows.Forms.Panel()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.pnlCityInfo = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlAddress2 = New System.Windows.Forms.Panel()
        Me.pnlAddress1 = New System.Windows.Forms.Panel()
        Me.btnMapQuest = New System.Windows.Forms.Button()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.Splitter6 = New System.Windows.Forms.Splitter()
        Me.pnlCompany = New System.Windows.Forms.Panel()
        Me.pnlDspName = New System.Windows.Forms.Panel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnCRM = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Help_Client = New System.Windows.Forms.HelpProvider()
        Me.tbMain = New System.Windows.Forms.TabControl()
        Me.tpgGeneral = New System.Windows.Forms.TabPage()
        Me.tpgPasswords = New System.Windows.Forms.TabPage()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.lvPasswords = New System.Windows.Forms.ListView()
        Me.chTitle = New System.Windows.Forms.ColumnHeader()
        Me.chUsername = New System.Windows.Forms.ColumnHeader()
        Me.chURL = New System.Windows.Forms.ColumnHeader()
        Me.chPassword = New System.Windows.Forms.ColumnHeader()
        Me.chNotes = New System.Windows.Forms.ColumnHeader()
        Me.chDesc = New System.Windows.Forms.ColumnHeader()
        Me.chPass = New System.Windows.Forms.ColumnHeader()
        Me.chloc = New System.Windows.Forms.ColumnHeader()
        Me.MenuPasswords = New System.Windows.Forms.ContextMenu()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.tpgTimeSlips = New System.Windows.Forms.TabPage()
        Me.lstTimeSheet = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tpgTickets = New System.Windows.Forms.TabPage()
        Me.lstTickets = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.tpgDocuments = New System.Windows.Forms.TabPage()
        Me.lvDocuments = New System.Windows.Forms.ListView()
        Me.chFileName = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.chLastUser = New System.Windows.Forms.ColumnHeader()
        Me.chDate = New System.Windows.Forms.ColumnHeader()
        Me.MenuDocs = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.tpgProjects = New System.Windows.Forms.TabPage()
        Me.lstProjects = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.ProjectMenu = New System.Windows.Forms.ContextMenu()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.SFD = New System.Windows.Forms.SaveFileDialog()
        Me.btnPhone = New System.Windows.Forms.Button()
        Me.boxClients.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlContact.SuspendLayout()
        Me.pnlCityInfo.SuspendLayout()
        Me.pnlAddress2.SuspendLayout()
        Me.pnlAddress1.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.pnlCompany.SuspendLayout()
        Me.pnlDspName.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.tbMain.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.tpgPasswords.SuspendLayout()
        Me.tpgTimeSlips.SuspendLayout()
        Me.tpgTickets.SuspendLayout()
        Me.tpgDocuments.SuspendLayout()
        Me.tpgProjects.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFirstName
        '
        Me.txtFirstName.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFirstName.Location = New System.Drawing.Point(96, 5)
        Me.txtFirstName.MaxLength = 50
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(172, 20)
        Me.txtFirstName.TabIndex = 0
        Me.txtFirstName.Text = ""
        '
        'txtLastName
        '
        Me.txtLastName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLastName.Location = New System.Drawing.Point(353, 5)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(282, 20)
        Me.txtLastName.TabIndex = 1
        Me.txtLastName.Text = ""
        '
        'txtCompany
        '
        Me.txtCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCompany.Location = New System.Drawing.Point(96, 5)
        Me.txtCompany.MaxLength = 100
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(539, 20)
        Me.txtCompany.TabIndex = 2
        Me.txtCompany.Text = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress1.Location = New System.Drawing.Point(96, 5)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(426, 20)
        Me.txtAddress1.TabIndex = 3
        Me.txtAddress1.Text = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress2.Location = New System.Drawing.Point(96, 5)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(539, 20)
        Me.txtAddress2.TabIndex = 4
        Me.txtAddress2.Text = ""
        '
        'txtCity
        '
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCity.Location = New System.Drawing.Point(96, 5)
        Me.txtCity.MaxLength = 30
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(121, 20)
        Me.txtCity.TabIndex = 5
        Me.txtCity.Text = ""
        '
        'txtState
        '
        Me.txtState.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtState.Location = New System.Drawing.Point(276, 5)
        Me.txtState.MaxLength = 20
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(137, 20)
        Me.txtState.TabIndex = 6
        Me.txtState.Text = ""
        '
        'txtZip
        '
        Me.txtZip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZip.Location = New System.Drawing.Point(467, 5)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(168, 20)
        Me.txtZip.TabIndex = 7
        Me.txtZip.Text = ""
        '
        'txtPhone
        '
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtPhone.Location = New System.Drawing.Point(96, 5)
        Me.txtPhone.MaxLength = 30
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(121, 20)
        Me.txtPhone.TabIndex = 8
        Me.txtPhone.Text = ""
        '
        'txtFax
        '
        Me.txtFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFax.Location = New System.Drawing.Point(327, 5)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(142, 20)
        Me.txtFax.TabIndex = 9
        Me.txtFax.Text = ""
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(5, 26)
        Me.txtComment.MaxLength = 500
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(630, 52)
        Me.txtComment.TabIndex = 10
        Me.txtComment.Text = ""
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.MistyRose
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtName.Location = New System.Drawing.Point(96, 5)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(243, 20)
        Me.txtName.TabIndex = 11
        Me.txtName.Text = ""
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(5, 5)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(91, 21)
        Me.lblName.TabIndex = 12
        Me.lblName.Text = "Display Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFName
        '
        Me.lblFName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFName.Location = New System.Drawing.Point(5, 5)
        Me.lblFName.Name = "lblFName"
        Me.lblFName.Size = New System.Drawing.Size(91, 21)
        Me.lblFName.TabIndex = 13
        Me.lblFName.Text = "First Name"
        Me.lblFName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLName
        '
        Me.lblLName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLName.Location = New System.Drawing.Point(268, 5)
        Me.lblLName.Name = "lblLName"
        Me.lblLName.Size = New System.Drawing.Size(79, 21)
        Me.lblLName.TabIndex = 14
        Me.lblLName.Text = "     Last Name"
        Me.lblLName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCompany
        '
        Me.lblCompany.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCompany.Location = New System.Drawing.Point(5, 5)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(91, 21)
        Me.lblCompany.TabIndex = 15
        Me.lblCompany.Text = "Company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress1
        '
        Me.lblAddress1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAddress1.Location = New System.Drawing.Point(5, 5)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(91, 21)
        Me.lblAddress1.TabIndex = 16
        Me.lblAddress1.Text = "Address"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress2
        '
        Me.lblAddress2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAddress2.Location = New System.Drawing.Point(5, 5)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(91, 21)
        Me.lblAddress2.TabIndex = 17
        Me.lblAddress2.Text = "Address"
        Me.lblAddress2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCity.Location = New System.Drawing.Point(5, 5)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(91, 21)
        Me.lblCity.TabIndex = 18
        Me.lblCity.Text = "City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblState.Location = New System.Drawing.Point(217, 5)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(52, 21)
        Me.lblState.TabIndex = 19
        Me.lblState.Text = "     State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZip
        '
        Me.lblZip.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblZip.Location = New System.Drawing.Point(413, 5)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(46, 21)
        Me.lblZip.TabIndex = 20
        Me.lblZip.Text = "     Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhone
        '
        Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPhone.Location = New System.Drawing.Point(5, 5)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(91, 21)
        Me.lblPhone.TabIndex = 21
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNotes
        '
        Me.lblNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNotes.Location = New System.Drawing.Point(5, 5)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(630, 21)
        Me.lblNotes.TabIndex = 22
        Me.lblNotes.Text = "Notes"
        '
        'lblFax
        '
        Me.lblFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFax.Location = New System.Drawing.Point(242, 5)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(79, 21)
        Me.lblFax.TabIndex = 23
        Me.lblFax.Text = "     Fax     "
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLastedit
        '
        Me.lblLastedit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastedit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLastedit.Location = New System.Drawing.Point(339, 5)
        Me.lblLastedit.Name = "lblLastedit"
        Me.lblLastedit.Size = New System.Drawing.Size(296, 21)
        Me.lblLastedit.TabIndex = 24
        Me.lblLastedit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(419, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 21)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "Cancel"
        '
        'btnAddNew
        '
        Me.btnAddNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddNew.Location = New System.Drawing.Point(527, 5)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(108, 21)
        Me.btnAddNew.TabIndex = 26
        Me.btnAddNew.Text = "Add New"
        '
        'boxClients
        '
        Me.boxClients.Controls.Add(Me.pnlNotes)
        Me.boxClients.Controls.Add(Me.Panel1)
        Me.boxClients.Controls.Add(Me.pnlContact)
        Me.boxClients.Controls.Add(Me.pnlCityInfo)
        Me.boxClients.Controls.Add(Me.pnlAddress2)
        Me.boxClients.Controls.Add(Me.pnlAddress1)
        Me.boxClients.Controls.Add(Me.pnlName)
        Me.boxClients.Controls.Add(Me.pnlCompany)
        Me.boxClients.Controls.Add(Me.pnlDspName)
        Me.boxClients.Controls.Add(Me.pnlButtons)
        Me.boxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxClients.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxClients.Location = New System.Drawing.Point(3, 3)
        Me.boxClients.Name = "boxClients"
        Me.boxClients.Size = New System.Drawing.Size(646, 379)
        Me.boxClients.TabIndex = 27
        Me.boxClients.TabStop = False
        '
        'pnlNotes
        '
        Me.pnlNotes.Controls.Add(Me.txtComment)
        Me.pnlNotes.Controls.Add(Me.lblNotes)
        Me.pnlNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNotes.DockPadding.All = 5
        Me.pnlNotes.Location = New System.Drawing.Point(3, 262)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Size = New System.Drawing.Size(640, 83)
        Me.pnlNotes.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkSupport)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtExternalID)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSupportHours)
        Me.Panel1.Controls.Add(Me.Splitter5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cbxSupportContract)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.All = 5
        Me.Panel1.Location = New System.Drawing.Point(3, 233)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 29)
        Me.Panel1.TabIndex = 9
        '
        'chkSupport
        '
        Me.chkSupport.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkSupport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSupport.Location = New System.Drawing.Point(432, 5)
        Me.chkSupport.Name = "chkSupport"
        Me.chkSupport.Size = New System.Drawing.Size(144, 19)
        Me.chkSupport.TabIndex = 27
        Me.chkSupport.Text = "In House Support Staff"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(408, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 19)
        Me.Label5.TabIndex = 28
        '
        'txtExternalID
        '
        Me.txtExternalID.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtExternalID.Location = New System.Drawing.Point(343, 5)
        Me.txtExternalID.MaxLength = 30
        Me.txtExternalID.Name = "txtExternalID"
        Me.txtExternalID.Size = New System.Drawing.Size(65, 20)
        Me.txtExternalID.TabIndex = 25
        Me.txtExternalID.Text = ""
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(264, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 19)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "External ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSupportHours
        '
        Me.txtSupportHours.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtSupportHours.Location = New System.Drawing.Point(232, 5)
        Me.txtSupportHours.MaxLength = 30
        Me.txtSupportHours.Name = "txtSupportHours"
        Me.txtSupportHours.Size = New System.Drawing.Size(32, 20)
        Me.txtSupportHours.TabIndex = 9
        Me.txtSupportHours.Text = ""
        '
        'Splitter5
        '
        Me.Splitter5.Location = New System.Drawing.Point(224, 5)
        Me.Splitter5.Name = "Splitter5"
        Me.Splitter5.Size = New System.Drawing.Size(8, 19)
        Me.Splitter5.TabIndex = 30
        Me.Splitter5.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(184, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 19)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Hours "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxSupportContract
        '
        Me.cbxSupportContract.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxSupportContract.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSupportContract.Items.AddRange(New Object() {"None", "Limited", "Unlimited"})
        Me.cbxSupportContract.Location = New System.Drawing.Point(96, 5)
        Me.cbxSupportContract.Name = "cbxSupportContract"
        Me.cbxSupportContract.Size = New System.Drawing.Size(88, 21)
        Me.cbxSupportContract.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 19)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Support Contract"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlContact
        '
        Me.pnlContact.Controls.Add(Me.txtCountry)
        Me.pnlContact.Controls.Add(Me.Splitter4)
        Me.pnlContact.Controls.Add(Me.Label3)
        Me.pnlContact.Controls.Add(Me.txtFax)
        Me.pnlContact.Controls.Add(Me.Splitter3)
        Me.pnlContact.Controls.Add(Me.lblFax)
        Me.pnlContact.Controls.Add(Me.btnPhone)
        Me.pnlContact.Controls.Add(Me.txtPhone)
        Me.pnlContact.Controls.Add(Me.lblPhone)
        Me.pnlContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContact.DockPadding.All = 5
        Me.pnlContact.Location = New System.Drawing.Point(3, 202)
        Me.pnlContact.Name = "pnlContact"
        Me.pnlContact.Size = New System.Drawing.Size(640, 31)
        Me.pnlContact.TabIndex = 6
        '
        'txtCountry
        '
        Me.txtCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCountry.Location = New System.Drawing.Point(548, 5)
        Me.txtCountry.MaxLength = 20
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(87, 20)
        Me.txtCountry.TabIndex = 26
        Me.txtCountry.Text = ""
        '
        'Splitter4
        '
        Me.Splitter4.Location = New System.Drawing.Point(541, 5)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(7, 21)
        Me.Splitter4.TabIndex = 29
        Me.Splitter4.TabStop = False
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(469, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "    Country      "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(321, 5)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(6, 21)
        Me.Splitter3.TabIndex = 28
        Me.Splitter3.TabStop = False
        '
        'pnlCityInfo
        '
        Me.pnlCityInfo.Controls.Add(Me.txtZip)
        Me.pnlCityInfo.Controls.Add(Me.Splitter2)
        Me.pnlCityInfo.Controls.Add(Me.lblZip)
        Me.pnlCityInfo.Controls.Add(Me.txtState)
        Me.pnlCityInfo.Controls.Add(Me.Splitter1)
        Me.pnlCityInfo.Controls.Add(Me.lblState)
        Me.pnlCityInfo.Controls.Add(Me.txtCity)
        Me.pnlCityInfo.Controls.Add(Me.lblCity)
        Me.pnlCityInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCityInfo.DockPadding.All = 5
        Me.pnlCityInfo.Location = New System.Drawing.Point(3, 171)
        Me.pnlCityInfo.Name = "pnlCityInfo"
        Me.pnlCityInfo.Size = New System.Drawing.Size(640, 31)
        Me.pnlCityInfo.TabIndex = 5
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(459, 5)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(8, 21)
        Me.Splitter2.TabIndex = 22
        Me.Splitter2.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(269, 5)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(7, 21)
        Me.Splitter1.TabIndex = 21
        Me.Splitter1.TabStop = False
        '
        'pnlAddress2
        '
        Me.pnlAddress2.Controls.Add(Me.txtAddress2)
        Me.pnlAddress2.Controls.Add(Me.lblAddress2)
        Me.pnlAddress2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddress2.DockPadding.All = 5
        Me.pnlAddress2.Location = New System.Drawing.Point(3, 140)
        Me.pnlAddress2.Name = "pnlAddress2"
        Me.pnlAddress2.Size = New System.Drawing.Size(640, 31)
        Me.pnlAddress2.TabIndex = 4
        '
        'pnlAddress1
        '
        Me.pnlAddress1.Controls.Add(Me.txtAddress1)
        Me.pnlAddress1.Controls.Add(Me.lblAddress1)
        Me.pnlAddress1.Controls.Add(Me.btnMapQuest)
        Me.pnlAddress1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddress1.DockPadding.All = 5
        Me.pnlAddress1.Location = New System.Drawing.Point(3, 109)
        Me.pnlAddress1.Name = "pnlAddress1"
        Me.pnlAddress1.Size = New System.Drawing.Size(640, 31)
        Me.pnlAddress1.TabIndex = 3
        '
        'btnMapQuest
        '
        Me.btnMapQuest.BackColor = System.Drawing.SystemColors.Control
        Me.btnMapQuest.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMapQuest.Image = CType(resources.GetObject("btnMapQuest.Image"), System.Drawing.Image)
        Me.btnMapQuest.Location = New System.Drawing.Point(522, 5)
        Me.btnMapQuest.Name = "btnMapQuest"
        Me.btnMapQuest.Size = New System.Drawing.Size(113, 21)
        Me.btnMapQuest.TabIndex = 18
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtLastName)
        Me.pnlName.Controls.Add(Me.Splitter6)
        Me.pnlName.Controls.Add(Me.lblLName)
        Me.pnlName.Controls.Add(Me.txtFirstName)
        Me.pnlName.Controls.Add(Me.lblFName)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.DockPadding.All = 5
        Me.pnlName.Location = New System.Drawing.Point(3, 78)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(640, 31)
        Me.pnlName.TabIndex = 2
        '
        'Splitter6
        '
        Me.Splitter6.Location = New System.Drawing.Point(347, 5)
        Me.Splitter6.Name = "Splitter6"
        Me.Splitter6.Size = New System.Drawing.Size(6, 21)
        Me.Splitter6.TabIndex = 30
        Me.Splitter6.TabStop = False
        '
        'pnlCompany
        '
        Me.pnlCompany.Controls.Add(Me.txtCompany)
        Me.pnlCompany.Controls.Add(Me.lblCompany)
        Me.pnlCompany.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCompany.DockPadding.All = 5
        Me.pnlCompany.Location = New System.Drawing.Point(3, 47)
        Me.pnlCompany.Name = "pnlCompany"
        Me.pnlCompany.Size = New System.Drawing.Size(640, 31)
        Me.pnlCompany.TabIndex = 1
        '
        'pnlDspName
        '
        Me.pnlDspName.Controls.Add(Me.lblLastedit)
        Me.pnlDspName.Controls.Add(Me.txtName)
        Me.pnlDspName.Controls.Add(Me.lblName)
        Me.pnlDspName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDspName.DockPadding.All = 5
        Me.pnlDspName.Location = New System.Drawing.Point(3, 16)
        Me.pnlDspName.Name = "pnlDspName"
        Me.pnlDspName.Size = New System.Drawing.Size(640, 31)
        Me.pnlDspName.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCRM)
        Me.pnlButtons.Controls.Add(Me.btnRefresh)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnAddNew)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.DockPadding.All = 5
        Me.pnlButtons.Location = New System.Drawing.Point(3, 345)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(640, 31)
        Me.pnlButtons.TabIndex = 8
        '
        'btnCRM
        '
        Me.btnCRM.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCRM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCRM.Location = New System.Drawing.Point(5, 5)
        Me.btnCRM.Name = "btnCRM"
        Me.btnCRM.Size = New System.Drawing.Size(40, 21)
        Me.btnCRM.TabIndex = 55
        Me.btnCRM.Text = "CRM"
        Me.btnCRM.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Location = New System.Drawing.Point(311, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(108, 21)
        Me.btnRefresh.TabIndex = 27
        Me.btnRefresh.Text = "Refresh"
        '
        'tbMain
        '
        Me.tbMain.Controls.Add(Me.tpgGeneral)
        Me.tbMain.Controls.Add(Me.tpgPasswords)
        Me.tbMain.Controls.Add(Me.tpgTimeSlips)
        Me.tbMain.Controls.Add(Me.tpgTickets)
        Me.tbMain.Controls.Add(Me.tpgDocuments)
        Me.tbMain.Controls.Add(Me.tpgProjects)
        Me.tbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbMain.ImageList = Me.ImageList1
        Me.tbMain.Location = New System.Drawing.Point(0, 0)
        Me.tbMain.Name = "tbMain"
        Me.tbMain.SelectedIndex = 0
        Me.tbMain.Size = New System.Drawing.Size(660, 412)
        Me.tbMain.TabIndex = 28
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.boxClients)
        Me.tpgGeneral.DockPadding.All = 3
        Me.tpgGeneral.ImageIndex = 6
        Me.tpgGeneral.Location = New System.Drawing.Point(4, 23)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(652, 385)
        Me.tpgGeneral.TabIndex = 0
        Me.tpgGeneral.Text = "General"
        '
        'tpgPasswords
        '
        Me.tpgPasswords.Controls.Add(Me.txtData)
        Me.tpgPasswords.Controls.Add(Me.lvPasswords)
        Me.tpgPasswords.DockPadding.Right = 2
        Me.tpgPasswords.ImageIndex = 8
        Me.tpgPasswords.Location = New System.Drawing.Point(4, 23)
        Me.tpgPasswords.Name = "tpgPasswords"
        Me.tpgPasswords.Size = New System.Drawing.Size(652, 385)
        Me.tpgPasswords.TabIndex = 4
        Me.tpgPasswords.Text = "Passwords"
        '
        'txtData
        '
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtData.Location = New System.Drawing.Point(0, 272)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(650, 113)
        Me.txtData.TabIndex = 1
        Me.txtData.Text = ""
        '
        'lvPasswords
        '
        Me.lvPasswords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chTitle, Me.chUsername, Me.chURL, Me.chPassword, Me.chNotes, Me.chDesc, Me.chPass, Me.chloc})
        Me.lvPasswords.ContextMenu = Me.MenuPasswords
        Me.lvPasswords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPasswords.FullRowSelect = True
        Me.lvPasswords.Location = New System.Drawing.Point(0, 0)
        Me.lvPasswords.Name = "lvPasswords"
        Me.lvPasswords.Size = New System.Drawing.Size(650, 385)
        Me.lvPasswords.TabIndex = 0
        Me.lvPasswords.View = System.Windows.Forms.View.Details
        '
        'chTitle
        '
        Me.chTitle.Text = "Title"
        Me.chTitle.Width = 100
        '
        'chUsername
        '
        Me.chUsername.Text = "User Name"
        Me.chUsername.Width = 100
        '
        'chURL
        '
        Me.chURL.Text = "URL"
        Me.chURL.Width = 100
        '
        'chPassword
        '
        Me.chPassword.Text = "Password"
        Me.chPassword.Width = 100
        '
        'chNotes
        '
        Me.chNotes.Text = "Notes"
        Me.chNotes.Width = 90
        '
        'chDesc
        '
        Me.chDesc.Text = ""
        Me.chDesc.Width = 0
        '
        'chPass
        '
        Me.chPass.Text = ""
        Me.chPass.Width = 0
        '
        'chloc
        '
        Me.chloc.Text = ""
        Me.chloc.Width = 0
        '
        'MenuPasswords
        '
        Me.MenuPasswords.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22})
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "Add Entry"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "Edit Entry"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "Delete Entry"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 4
        Me.MenuItem16.Text = "Copy UserName"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 5
        Me.MenuItem17.Text = "Copy Password"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 6
        Me.MenuItem18.Text = "Copy URL"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 7
        Me.MenuItem19.Text = "Open URL"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 8
        Me.MenuItem20.Text = "-"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 9
        Me.MenuItem21.Text = "Show/Hide Passwords"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 10
        Me.MenuItem22.Text = "Import Passwords"
        '
        'tpgTimeSlips
        '
        Me.tpgTimeSlips.Controls.Add(Me.lstTimeSheet)
        Me.tpgTimeSlips.DockPadding.Right = 2
        Me.tpgTimeSlips.ImageIndex = 5
        Me.tpgTimeSlips.Location = New System.Drawing.Point(4, 23)
        Me.tpgTimeSlips.Name = "tpgTimeSlips"
        Me.tpgTimeSlips.Size = New System.Drawing.Size(652, 385)
        Me.tpgTimeSlips.TabIndex = 3
        Me.tpgTimeSlips.Text = "Time Slips"
        '
        'lstTimeSheet
        '
        Me.lstTimeSheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstTimeSheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTimeSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTimeSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTimeSheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTimeSheet.FullRowSelect = True
        Me.lstTimeSheet.GridLines = True
        Me.lstTimeSheet.Location = New System.Drawing.Point(0, 0)
        Me.lstTimeSheet.MultiSelect = False
        Me.lstTimeSheet.Name = "lstTimeSheet"
        Me.lstTimeSheet.Size = New System.Drawing.Size(650, 385)
        Me.lstTimeSheet.SmallImageList = Me.ImageList1
        Me.lstTimeSheet.TabIndex = 2
        Me.lstTimeSheet.TabStop = False
        Me.lstTimeSheet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Client"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Ticket"
        Me.ColumnHeader8.Width = 75
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Hours"
        Me.ColumnHeader9.Width = 40
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Mins"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader10.Width = 40
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Date"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader11.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Job Notes"
        Me.ColumnHeader12.Width = 300
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tpgTickets
        '
        Me.tpgTickets.Controls.Add(Me.lstTickets)
        Me.tpgTickets.DockPadding.Right = 2
        Me.tpgTickets.ImageIndex = 10
        Me.tpgTickets.Location = New System.Drawing.Point(4, 23)
        Me.tpgTickets.Name = "tpgTickets"
        Me.tpgTickets.Size = New System.Drawing.Size(652, 385)
        Me.tpgTickets.TabIndex = 2
        Me.tpgTickets.Text = "Tickets"
        '
        'lstTickets
        '
        Me.lstTickets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader2, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader6})
        Me.lstTickets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTickets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTickets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTickets.FullRowSelect = True
        Me.lstTickets.GridLines = True
        Me.lstTickets.Location = New System.Drawing.Point(0, 0)
        Me.lstTickets.MultiSelect = False
        Me.lstTickets.Name = "lstTickets"
        Me.lstTickets.Size = New System.Drawing.Size(650, 385)
        Me.lstTickets.SmallImageList = Me.ImageList1
        Me.lstTickets.TabIndex = 3
        Me.lstTickets.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ticket"
        Me.ColumnHeader1.Width = 49
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Subject"
        Me.ColumnHeader7.Width = 170
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Priority"
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Email"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Started"
        Me.ColumnHeader4.Width = 61
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Technician"
        Me.ColumnHeader6.Width = 67
        '
        'tpgDocuments
        '
        Me.tpgDocuments.Controls.Add(Me.lvDocuments)
        Me.tpgDocuments.DockPadding.Right = 2
        Me.tpgDocuments.ImageIndex = 3
        Me.tpgDocuments.Location = New System.Drawing.Point(4, 23)
        Me.tpgDocuments.Name = "tpgDocuments"
        Me.tpgDocuments.Size = New System.Drawing.Size(652, 385)
        Me.tpgDocuments.TabIndex = 1
        Me.tpgDocuments.Text = "Documents"
        '
        'lvDocuments
        '
        Me.lvDocuments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFileName, Me.chSize, Me.chLastUser, Me.chDate})
        Me.lvDocuments.ContextMenu = Me.MenuDocs
        Me.lvDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvDocuments.Location = New System.Drawing.Point(0, 0)
        Me.lvDocuments.MultiSelect = False
        Me.lvDocuments.Name = "lvDocuments"
        Me.lvDocuments.Size = New System.Drawing.Size(650, 385)
        Me.lvDocuments.TabIndex = 0
        Me.lvDocuments.View = System.Windows.Forms.View.SmallIcon
        '
        'chFileName
        '
        Me.chFileName.Text = "Name"
        Me.chFileName.Width = 150
        '
        'chSize
        '
        Me.chSize.Text = "Size"
        Me.chSize.Width = 80
        '
        'chLastUser
        '
        Me.chLastUser.Text = "User"
        Me.chLastUser.Width = 80
        '
        'chDate
        '
        Me.chDate.Text = "Last Edit"
        Me.chDate.Width = 120
        '
        'MenuDocs
        '
        Me.MenuDocs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem11, Me.MenuItem3, Me.MenuItem8, Me.MenuItem10, Me.MenuItem9, Me.MenuItem4, Me.MenuItem5})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Add"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Delete"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "Open"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "Open with"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 5
        Me.MenuItem10.Text = "Edit"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.Text = "Save as"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        Me.MenuItem4.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 8
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem7})
        Me.MenuItem5.Text = "View"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "Icons"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "Details"
        '
        'tpgProjects
        '
        Me.tpgProjects.Controls.Add(Me.lstProjects)
        Me.tpgProjects.DockPadding.Right = 2
        Me.tpgProjects.ImageIndex = 2
        Me.tpgProjects.Location = New System.Drawing.Point(4, 23)
        Me.tpgProjects.Name = "tpgProjects"
        Me.tpgProjects.Size = New System.Drawing.Size(652, 385)
        Me.tpgProjects.TabIndex = 5
        Me.tpgProjects.Text = "Projects"
        '
        'lstProjects
        '
        Me.lstProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lstProjects.ContextMenu = Me.ProjectMenu
        Me.lstProjects.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProjects.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProjects.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstProjects.FullRowSelect = True
        Me.lstProjects.GridLines = True
        Me.lstProjects.Location = New System.Drawing.Point(0, 0)
        Me.lstProjects.MultiSelect = False
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.Size = New System.Drawing.Size(650, 385)
        Me.lstProjects.SmallImageList = Me.ImageList1
        Me.lstProjects.TabIndex = 4
        Me.lstProjects.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Name"
        Me.ColumnHeader13.Width = 49
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Description"
        Me.ColumnHeader14.Width = 170
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Leader"
        Me.ColumnHeader15.Width = 45
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Started"
        Me.ColumnHeader16.Width = 100
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Due Date"
        Me.ColumnHeader17.Width = 61
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Finished"
        Me.ColumnHeader18.Width = 67
        '
        'ProjectMenu
        '
        Me.ProjectMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem26, Me.MenuItem24, Me.MenuItem25})
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "Add Project"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 1
        Me.MenuItem26.Text = "Edit Project"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 2
        Me.MenuItem24.Text = "Delete Project"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 3
        Me.MenuItem25.Text = "Show\Hide Finished Projects"
        '
        'OFD
        '
        Me.OFD.Filter = "All Files|*.*"
        '
        'btnPhone
        '
        Me.btnPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPhone.Image = CType(resources.GetObject("btnPhone.Image"), System.Drawing.Image)
        Me.btnPhone.Location = New System.Drawing.Point(217, 5)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.Size = New System.Drawing.Size(25, 21)
        Me.btnPhone.TabIndex = 30
        Me.btnPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmClients
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(660, 412)
        Me.Controls.Add(Me.tbMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClients"
        Me.Text = "  Client Management"
        Me.boxClients.ResumeLayout(False)
        Me.pnlNotes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlContact.ResumeLayout(False)
        Me.pnlCityInfo.ResumeLayout(False)
        Me.pnlAddress2.ResumeLayout(False)
        Me.pnlAddress1.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.pnlCompany.ResumeLayout(False)
        Me.pnlDspName.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.tbMain.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.tpgPasswords.ResumeLayout(False)
        Me.tpgTimeSlips.ResumeLayout(False)
        Me.tpgTickets.ResumeLayout(False)
        Me.tpgDocuments.ResumeLayout(False)
        Me.tpgProjects.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
