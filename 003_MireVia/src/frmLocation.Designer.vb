Partial Class frmLocation
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLocation))
        Me.boxClients = New System.Windows.Forms.GroupBox
        Me.pnlNotes = New System.Windows.Forms.Panel
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.pnlContact = New System.Windows.Forms.Panel
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.lblFax = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.pnlCityInfo = New System.Windows.Forms.Panel
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.pnlAddress1 = New System.Windows.Forms.Panel
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.btnMapQuest = New System.Windows.Forms.Button
        Me.pnlCompany = New System.Windows.Forms.Panel
        Me.cbxContact = New System.Windows.Forms.ComboBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.pnlDspName = New System.Windows.Forms.Panel
        Me.lblLastedit = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.Help_Location = New System.Windows.Forms.HelpProvider
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.tpgGeneral = New System.Windows.Forms.TabPage
        Me.tpgInfo = New System.Windows.Forms.TabPage
        Me.grpExtraData = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbxPasswords = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlSchedule = New System.Windows.Forms.Panel
        Me.cbxSchedule = New System.Windows.Forms.ComboBox
        Me.lblSchedule = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtRouterPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxRouters = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tpgVisio = New System.Windows.Forms.TabPage
        Me.AxViewer1 = New AxVisioViewer.AxViewer
        Me.tpgVisio2 = New System.Windows.Forms.TabPage
        Me.AxViewer2 = New AxVisioViewer.AxViewer
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnPhone = New System.Windows.Forms.Button
        Me.boxClients.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.pnlContact.SuspendLayout()
        Me.pnlCityInfo.SuspendLayout()
        Me.pnlAddress1.SuspendLayout()
        Me.pnlCompany.SuspendLayout()
        Me.pnlDspName.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgGeneral.SuspendLayout()
        Me.tpgInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSchedule.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpgVisio.SuspendLayout()
        CType(Me.AxViewer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgVisio2.SuspendLayout()
        CType(Me.AxViewer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'boxClients
        '
        Me.boxClients.Controls.Add(Me.pnlNotes)
        Me.boxClients.Controls.Add(Me.pnlContact)
        Me.boxClients.Controls.Add(Me.pnlCityInfo)
        Me.boxClients.Controls.Add(Me.pnlAddress1)
        Me.boxClients.Controls.Add(Me.pnlCompany)
        Me.boxClients.Controls.Add(Me.pnlDspName)
        Me.boxClients.Controls.Add(Me.pnlButtons)
        Me.boxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxClients.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxClients.Location = New System.Drawing.Point(2, 2)
        Me.boxClients.Name = "boxClients"
        Me.boxClients.Size = New System.Drawing.Size(523, 453)
        Me.boxClients.TabIndex = 28
        Me.boxClients.TabStop = False
        '
        'pnlNotes
        '
        Me.pnlNotes.Controls.Add(Me.txtComment)
        Me.pnlNotes.Controls.Add(Me.lblNotes)
        Me.pnlNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNotes.DockPadding.All = 5
        Me.pnlNotes.Location = New System.Drawing.Point(3, 171)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Size = New System.Drawing.Size(517, 248)
        Me.pnlNotes.TabIndex = 7
        '
        'txtComment
        '
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(5, 26)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(507, 217)
        Me.txtComment.TabIndex = 10
        Me.txtComment.Text = ""
        '
        'lblNotes
        '
        Me.lblNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNotes.Location = New System.Drawing.Point(5, 5)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(507, 21)
        Me.lblNotes.TabIndex = 22
        Me.lblNotes.Text = "Notes"
        '
        'pnlContact
        '
        Me.pnlContact.Controls.Add(Me.txtCountry)
        Me.pnlContact.Controls.Add(Me.Label3)
        Me.pnlContact.Controls.Add(Me.txtFax)
        Me.pnlContact.Controls.Add(Me.lblFax)
        Me.pnlContact.Controls.Add(Me.btnPhone)
        Me.pnlContact.Controls.Add(Me.txtPhone)
        Me.pnlContact.Controls.Add(Me.lblPhone)
        Me.pnlContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContact.DockPadding.All = 5
        Me.pnlContact.Location = New System.Drawing.Point(3, 140)
        Me.pnlContact.Name = "pnlContact"
        Me.pnlContact.Size = New System.Drawing.Size(517, 31)
        Me.pnlContact.TabIndex = 6
        '
        'txtCountry
        '
        Me.txtCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCountry.Location = New System.Drawing.Point(489, 5)
        Me.txtCountry.MaxLength = 20
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(23, 20)
        Me.txtCountry.TabIndex = 24
        Me.txtCountry.Text = ""
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(417, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "    Country      "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFax
        '
        Me.txtFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFax.Location = New System.Drawing.Point(282, 5)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(135, 20)
        Me.txtFax.TabIndex = 9
        Me.txtFax.Text = ""
        '
        'lblFax
        '
        Me.lblFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFax.Location = New System.Drawing.Point(230, 5)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(52, 21)
        Me.lblFax.TabIndex = 23
        Me.lblFax.Text = "     Fax     "
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtPhone.Location = New System.Drawing.Point(84, 5)
        Me.txtPhone.MaxLength = 30
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(121, 20)
        Me.txtPhone.TabIndex = 8
        Me.txtPhone.Text = ""
        '
        'lblPhone
        '
        Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPhone.Location = New System.Drawing.Point(5, 5)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(79, 21)
        Me.lblPhone.TabIndex = 21
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCityInfo
        '
        Me.pnlCityInfo.Controls.Add(Me.txtZip)
        Me.pnlCityInfo.Controls.Add(Me.lblZip)
        Me.pnlCityInfo.Controls.Add(Me.txtState)
        Me.pnlCityInfo.Controls.Add(Me.lblState)
        Me.pnlCityInfo.Controls.Add(Me.txtCity)
        Me.pnlCityInfo.Controls.Add(Me.lblCity)
        Me.pnlCityInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCityInfo.DockPadding.All = 5
        Me.pnlCityInfo.Location = New System.Drawing.Point(3, 109)
        Me.pnlCityInfo.Name = "pnlCityInfo"
        Me.pnlCityInfo.Size = New System.Drawing.Size(517, 31)
        Me.pnlCityInfo.TabIndex = 5
        '
        'txtZip
        '
        Me.txtZip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZip.Location = New System.Drawing.Point(436, 5)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(76, 20)
        Me.txtZip.TabIndex = 7
        Me.txtZip.Text = ""
        '
        'lblZip
        '
        Me.lblZip.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblZip.Location = New System.Drawing.Point(390, 5)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(46, 21)
        Me.lblZip.TabIndex = 20
        Me.lblZip.Text = "     Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtState
        '
        Me.txtState.CausesValidation = False
        Me.txtState.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtState.Location = New System.Drawing.Point(257, 5)
        Me.txtState.MaxLength = 20
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(133, 20)
        Me.txtState.TabIndex = 6
        Me.txtState.Text = ""
        '
        'lblState
        '
        Me.lblState.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblState.Location = New System.Drawing.Point(205, 5)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(52, 21)
        Me.lblState.TabIndex = 19
        Me.lblState.Text = "     State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCity
        '
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCity.Location = New System.Drawing.Point(84, 5)
        Me.txtCity.MaxLength = 30
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(121, 20)
        Me.txtCity.TabIndex = 5
        Me.txtCity.Text = ""
        '
        'lblCity
        '
        Me.lblCity.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCity.Location = New System.Drawing.Point(5, 5)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(79, 21)
        Me.lblCity.TabIndex = 18
        Me.lblCity.Text = "City"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAddress1
        '
        Me.pnlAddress1.Controls.Add(Me.txtAddress)
        Me.pnlAddress1.Controls.Add(Me.lblAddress)
        Me.pnlAddress1.Controls.Add(Me.btnMapQuest)
        Me.pnlAddress1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddress1.DockPadding.All = 5
        Me.pnlAddress1.Location = New System.Drawing.Point(3, 78)
        Me.pnlAddress1.Name = "pnlAddress1"
        Me.pnlAddress1.Size = New System.Drawing.Size(517, 31)
        Me.pnlAddress1.TabIndex = 3
        '
        'txtAddress
        '
        Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress.Location = New System.Drawing.Point(84, 5)
        Me.txtAddress.MaxLength = 50
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(315, 20)
        Me.txtAddress.TabIndex = 3
        Me.txtAddress.Text = ""
        '
        'lblAddress
        '
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAddress.Location = New System.Drawing.Point(5, 5)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(79, 21)
        Me.lblAddress.TabIndex = 16
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMapQuest
        '
        Me.btnMapQuest.BackColor = System.Drawing.SystemColors.Control
        Me.btnMapQuest.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMapQuest.Image = CType(resources.GetObject("btnMapQuest.Image"), System.Drawing.Image)
        Me.btnMapQuest.Location = New System.Drawing.Point(399, 5)
        Me.btnMapQuest.Name = "btnMapQuest"
        Me.btnMapQuest.Size = New System.Drawing.Size(113, 21)
        Me.btnMapQuest.TabIndex = 17
        '
        'pnlCompany
        '
        Me.pnlCompany.Controls.Add(Me.cbxContact)
        Me.pnlCompany.Controls.Add(Me.lblContact)
        Me.pnlCompany.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCompany.DockPadding.All = 5
        Me.pnlCompany.Location = New System.Drawing.Point(3, 47)
        Me.pnlCompany.Name = "pnlCompany"
        Me.pnlCompany.Size = New System.Drawing.Size(517, 31)
        Me.pnlCompany.TabIndex = 1
        '
        'cbxContact
        '
        Me.cbxContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxContact.Location = New System.Drawing.Point(84, 5)
        Me.cbxContact.Name = "cbxContact"
        Me.cbxContact.Size = New System.Drawing.Size(428, 21)
        Me.cbxContact.TabIndex = 2
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblContact.Location = New System.Drawing.Point(5, 5)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(79, 21)
        Me.lblContact.TabIndex = 15
        Me.lblContact.Text = "Contact"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.pnlDspName.Size = New System.Drawing.Size(517, 31)
        Me.pnlDspName.TabIndex = 0
        '
        'lblLastedit
        '
        Me.lblLastedit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastedit.Location = New System.Drawing.Point(205, 5)
        Me.lblLastedit.Name = "lblLastedit"
        Me.lblLastedit.Size = New System.Drawing.Size(307, 21)
        Me.lblLastedit.TabIndex = 24
        Me.lblLastedit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.MistyRose
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtName.Location = New System.Drawing.Point(84, 5)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(121, 20)
        Me.txtName.TabIndex = 11
        Me.txtName.Text = ""
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(5, 5)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(79, 21)
        Me.lblName.TabIndex = 12
        Me.lblName.Text = "Display Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnAddNew)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.DockPadding.All = 5
        Me.pnlButtons.Location = New System.Drawing.Point(3, 419)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(517, 31)
        Me.pnlButtons.TabIndex = 8
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(296, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 21)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "Cancel"
        '
        'btnAddNew
        '
        Me.btnAddNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddNew.Location = New System.Drawing.Point(404, 5)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(108, 21)
        Me.btnAddNew.TabIndex = 26
        Me.btnAddNew.Text = "Add New"
        '
        'Help_Location
        '
        Me.Help_Location.HelpNamespace = "mhtml:http://help.example/Client%20Manual.mht"
        '
        'TabControl1
        '
        Me.TabControl1.ContextMenu = Me.ContextMenu1
        Me.TabControl1.Controls.Add(Me.tpgGeneral)
        Me.TabControl1.Controls.Add(Me.tpgInfo)
        Me.TabControl1.Controls.Add(Me.tpgVisio)
        Me.TabControl1.Controls.Add(Me.tpgVisio2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList2
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(535, 484)
        Me.TabControl1.TabIndex = 29
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Load Visio Drawing"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Delete Drawing"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Export to Visio"
        '
        'tpgGeneral
        '
        Me.tpgGeneral.Controls.Add(Me.boxClients)
        Me.tpgGeneral.DockPadding.All = 2
        Me.tpgGeneral.ImageIndex = 2
        Me.tpgGeneral.Location = New System.Drawing.Point(4, 23)
        Me.tpgGeneral.Name = "tpgGeneral"
        Me.tpgGeneral.Size = New System.Drawing.Size(527, 457)
        Me.tpgGeneral.TabIndex = 0
        Me.tpgGeneral.Text = "General"
        '
        'tpgInfo
        '
        Me.tpgInfo.Controls.Add(Me.grpExtraData)
        Me.tpgInfo.Controls.Add(Me.Panel2)
        Me.tpgInfo.Controls.Add(Me.pnlSchedule)
        Me.tpgInfo.Controls.Add(Me.Panel1)
        Me.tpgInfo.DockPadding.All = 2
        Me.tpgInfo.ImageIndex = 5
        Me.tpgInfo.Location = New System.Drawing.Point(4, 23)
        Me.tpgInfo.Name = "tpgInfo"
        Me.tpgInfo.Size = New System.Drawing.Size(527, 457)
        Me.tpgInfo.TabIndex = 4
        Me.tpgInfo.Text = "Info"
        '
        'grpExtraData
        '
        Me.grpExtraData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpExtraData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpExtraData.Location = New System.Drawing.Point(2, 93)
        Me.grpExtraData.Name = "grpExtraData"
        Me.grpExtraData.Size = New System.Drawing.Size(523, 362)
        Me.grpExtraData.TabIndex = 32
        Me.grpExtraData.TabStop = False
        Me.grpExtraData.Text = "Extra Data"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbxPasswords)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(2, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(523, 30)
        Me.Panel2.TabIndex = 31
        '
        'cbxPasswords
        '
        Me.cbxPasswords.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxPasswords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPasswords.Location = New System.Drawing.Point(257, 5)
        Me.cbxPasswords.Name = "cbxPasswords"
        Me.cbxPasswords.Size = New System.Drawing.Size(261, 20)
        Me.cbxPasswords.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(252, 20)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Select a Administrators Password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSchedule
        '
        Me.pnlSchedule.Controls.Add(Me.cbxSchedule)
        Me.pnlSchedule.Controls.Add(Me.lblSchedule)
        Me.pnlSchedule.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSchedule.DockPadding.All = 5
        Me.pnlSchedule.Location = New System.Drawing.Point(2, 33)
        Me.pnlSchedule.Name = "pnlSchedule"
        Me.pnlSchedule.Size = New System.Drawing.Size(523, 30)
        Me.pnlSchedule.TabIndex = 30
        '
        'cbxSchedule
        '
        Me.cbxSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxSchedule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSchedule.Location = New System.Drawing.Point(257, 5)
        Me.cbxSchedule.Name = "cbxSchedule"
        Me.cbxSchedule.Size = New System.Drawing.Size(261, 20)
        Me.cbxSchedule.TabIndex = 27
        '
        'lblSchedule
        '
        Me.lblSchedule.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSchedule.Location = New System.Drawing.Point(5, 5)
        Me.lblSchedule.Name = "lblSchedule"
        Me.lblSchedule.Size = New System.Drawing.Size(252, 20)
        Me.lblSchedule.TabIndex = 28
        Me.lblSchedule.Text = "Select a Schedule to use for This Location"
        Me.lblSchedule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtRouterPort)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbxRouters)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.All = 5
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(523, 31)
        Me.Panel1.TabIndex = 29
        '
        'txtRouterPort
        '
        Me.txtRouterPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRouterPort.Location = New System.Drawing.Point(296, 5)
        Me.txtRouterPort.Name = "txtRouterPort"
        Me.txtRouterPort.Size = New System.Drawing.Size(222, 20)
        Me.txtRouterPort.TabIndex = 9
        Me.txtRouterPort.Text = ""
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(205, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 21)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "    Router Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxRouters
        '
        Me.cbxRouters.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxRouters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRouters.Location = New System.Drawing.Point(84, 5)
        Me.cbxRouters.Name = "cbxRouters"
        Me.cbxRouters.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 21)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Router"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpgVisio
        '
        Me.tpgVisio.Controls.Add(Me.AxViewer1)
        Me.tpgVisio.DockPadding.All = 2
        Me.tpgVisio.ImageIndex = 4
        Me.tpgVisio.Location = New System.Drawing.Point(4, 23)
        Me.tpgVisio.Name = "tpgVisio"
        Me.tpgVisio.Size = New System.Drawing.Size(527, 457)
        Me.tpgVisio.TabIndex = 2
        Me.tpgVisio.Text = "Visio #1"
        '
        'AxViewer1
        '
        Me.AxViewer1.ContainingControl = Me
        Me.AxViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxViewer1.Enabled = True
        Me.AxViewer1.Location = New System.Drawing.Point(2, 2)
        Me.AxViewer1.Name = "AxViewer1"
        Me.AxViewer1.OcxState = CType(resources.GetObject("AxViewer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxViewer1.Size = New System.Drawing.Size(523, 453)
        Me.AxViewer1.TabIndex = 0
        '
        'tpgVisio2
        '
        Me.tpgVisio2.Controls.Add(Me.AxViewer2)
        Me.tpgVisio2.DockPadding.All = 2
        Me.tpgVisio2.ImageIndex = 4
        Me.tpgVisio2.Location = New System.Drawing.Point(4, 23)
        Me.tpgVisio2.Name = "tpgVisio2"
        Me.tpgVisio2.Size = New System.Drawing.Size(527, 457)
        Me.tpgVisio2.TabIndex = 3
        Me.tpgVisio2.Text = "Visio #2"
        '
        'AxViewer2
        '
        Me.AxViewer2.ContainingControl = Me
        Me.AxViewer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxViewer2.Enabled = True
        Me.AxViewer2.Location = New System.Drawing.Point(2, 2)
        Me.AxViewer2.Name = "AxViewer2"
        Me.AxViewer2.OcxState = CType(resources.GetObject("AxViewer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxViewer2.Size = New System.Drawing.Size(523, 453)
        Me.AxViewer2.TabIndex = 0
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Visio Drawings|*.vsd|Visio XML Drawings|*.vdx"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.AddExtension = False
        Me.SaveFileDialog1.Filter = "CSV|*.csv"
        '
        'btnPhone
        '
        Me.btnPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPhone.Image = CType(resources.GetObject("btnPhone.Image"), System.Drawing.Image)
        Me.btnPhone.Location = New System.Drawing.Point(205, 5)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.Size = New System.Drawing.Size(25, 21)
        Me.btnPhone.TabIndex = 31
        Me.btnPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLocation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(539, 488)
        Me.Controls.Add(Me.TabControl1)
        Me.DockPadding.All = 2
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLocation"
        Me.Text = "   Location Management"
        Me.boxClients.ResumeLayout(False)
        Me.pnlNotes.ResumeLayout(False)
        Me.pnlContact.ResumeLayout(False)
        Me.pnlCityInfo.ResumeLayout(False)
        Me.pnlAddress1.ResumeLayout(False)
        Me.pnlCompany.ResumeLayout(False)
        Me.pnlDspName.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpgGeneral.ResumeLayout(False)
        Me.tpgInfo.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlSchedule.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tpgVisio.ResumeLayout(False)
        CType(Me.AxViewer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgVisio2.ResumeLayout(False)
        CType(Me.AxViewer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents boxClients As System.Windows.Forms.GroupBox
    Friend WithEvents pnlNotes As System.Windows.Forms.Panel
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents pnlContact As System.Windows.Forms.Panel
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents pnlCityInfo As System.Windows.Forms.Panel
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents pnlAddress1 As System.Windows.Forms.Panel
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents pnlCompany As System.Windows.Forms.Panel
    Friend WithEvents cbxContact As System.Windows.Forms.ComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents pnlDspName As System.Windows.Forms.Panel
    Friend WithEvents lblLastedit As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents Help_Location As System.Windows.Forms.HelpProvider
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpgVisio As System.Windows.Forms.TabPage
    Friend WithEvents tpgVisio2 As System.Windows.Forms.TabPage
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents AxViewer1 As AxVisioViewer.AxViewer
    Friend WithEvents AxViewer2 As AxVisioViewer.AxViewer
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnMapQuest As System.Windows.Forms.Button
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tpgInfo As System.Windows.Forms.TabPage
    Friend WithEvents pnlSchedule As System.Windows.Forms.Panel
    Friend WithEvents cbxSchedule As System.Windows.Forms.ComboBox
    Friend WithEvents lblSchedule As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtRouterPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxRouters As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbxPasswords As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpExtraData As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btnPhone As System.Windows.Forms.Button
End Class
