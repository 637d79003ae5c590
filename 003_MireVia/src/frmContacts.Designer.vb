Option Explicit On

Partial Class frmContacts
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents lblLastedit As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblCell As System.Windows.Forms.Label
    Friend WithEvents lblcity As System.Windows.Forms.Label
    Friend WithEvents lbladdress2 As System.Windows.Forms.Label
    Friend WithEvents lblfname As System.Windows.Forms.Label
    Friend WithEvents lbllname As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtCell As System.Windows.Forms.TextBox
    Friend WithEvents txtPager As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtMSN As System.Windows.Forms.TextBox
    Friend WithEvents txtAIM As System.Windows.Forms.TextBox
    Friend WithEvents txtICQ As System.Windows.Forms.TextBox
    Friend WithEvents txtNBName As System.Windows.Forms.TextBox
    Friend WithEvents lblPager As System.Windows.Forms.Label
    Friend WithEvents lblICQ As System.Windows.Forms.Label
    Friend WithEvents lblAim As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblMSN As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents boxContact As System.Windows.Forms.GroupBox
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents pnlAddress1 As System.Windows.Forms.Panel
    Friend WithEvents pnlAddress2 As System.Windows.Forms.Panel
    Friend WithEvents pnlCityState As System.Windows.Forms.Panel
    Friend WithEvents pnlContact1 As System.Windows.Forms.Panel
    Friend WithEvents pnlContact2 As System.Windows.Forms.Panel
    Friend WithEvents pnlContact3 As System.Windows.Forms.Panel
    Friend WithEvents pnlNetBios As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents cbxLocations As System.Windows.Forms.ComboBox
    Friend WithEvents txtExternalID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCRM As System.Windows.Forms.Button
    Friend WithEvents btnPhone As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmContacts))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.lblLastedit = New System.Windows.Forms.Label
        Me.lblCell = New System.Windows.Forms.Label
        Me.lblcity = New System.Windows.Forms.Label
        Me.lbladdress2 = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblfname = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.txtState = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.lbllname = New System.Windows.Forms.Label
        Me.lblZip = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.txtCell = New System.Windows.Forms.TextBox
        Me.txtPager = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtMSN = New System.Windows.Forms.TextBox
        Me.txtAIM = New System.Windows.Forms.TextBox
        Me.txtICQ = New System.Windows.Forms.TextBox
        Me.txtNBName = New System.Windows.Forms.TextBox
        Me.lblPager = New System.Windows.Forms.Label
        Me.lblICQ = New System.Windows.Forms.Label
        Me.lblAim = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblMSN = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.boxContact = New System.Windows.Forms.GroupBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnCRM = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbxLocations = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbxClients = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlNetBios = New System.Windows.Forms.Panel
        Me.txtExternalID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlContact3 = New System.Windows.Forms.Panel
        Me.pnlContact2 = New System.Windows.Forms.Panel
        Me.pnlContact1 = New System.Windows.Forms.Panel
        Me.pnlCityState = New System.Windows.Forms.Panel
        Me.pnlAddress2 = New System.Windows.Forms.Panel
        Me.pnlAddress1 = New System.Windows.Forms.Panel
        Me.pnlName = New System.Windows.Forms.Panel
        Me.btnPhone = New System.Windows.Forms.Button
        Me.boxContact.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlNetBios.SuspendLayout()
        Me.pnlContact3.SuspendLayout()
        Me.pnlContact2.SuspendLayout()
        Me.pnlContact1.SuspendLayout()
        Me.pnlCityState.SuspendLayout()
        Me.pnlAddress2.SuspendLayout()
        Me.pnlAddress1.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(511, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 21)
        Me.btnCancel.TabIndex = 52
        Me.btnCancel.Text = "Cancel"
        '
        'btnAddNew
        '
        Me.btnAddNew.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddNew.Location = New System.Drawing.Point(575, 5)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(72, 21)
        Me.btnAddNew.TabIndex = 53
        Me.btnAddNew.Text = "Add New"
        '
        'lblLastedit
        '
        Me.lblLastedit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLastedit.Location = New System.Drawing.Point(45, 5)
        Me.lblLastedit.Name = "lblLastedit"
        Me.lblLastedit.Size = New System.Drawing.Size(271, 21)
        Me.lblLastedit.TabIndex = 51
        Me.lblLastedit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCell
        '
        Me.lblCell.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCell.Location = New System.Drawing.Point(366, 5)
        Me.lblCell.Name = "lblCell"
        Me.lblCell.Size = New System.Drawing.Size(36, 21)
        Me.lblCell.TabIndex = 49
        Me.lblCell.Text = "    Cell"
        Me.lblCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcity
        '
        Me.lblcity.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblcity.Location = New System.Drawing.Point(5, 5)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Size = New System.Drawing.Size(75, 21)
        Me.lblcity.TabIndex = 45
        Me.lblcity.Text = "City"
        Me.lblcity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbladdress2
        '
        Me.lbladdress2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbladdress2.Location = New System.Drawing.Point(5, 5)
        Me.lbladdress2.Name = "lbladdress2"
        Me.lbladdress2.Size = New System.Drawing.Size(75, 21)
        Me.lbladdress2.TabIndex = 44
        Me.lbladdress2.Text = "Address"
        Me.lbladdress2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress1
        '
        Me.lblAddress1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAddress1.Location = New System.Drawing.Point(5, 5)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(75, 21)
        Me.lblAddress1.TabIndex = 43
        Me.lblAddress1.Text = "Address"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfname
        '
        Me.lblfname.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblfname.Location = New System.Drawing.Point(5, 5)
        Me.lblfname.Name = "lblfname"
        Me.lblfname.Size = New System.Drawing.Size(75, 21)
        Me.lblfname.TabIndex = 40
        Me.lblfname.Text = "First Name"
        Me.lblfname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFax
        '
        Me.txtFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFax.Location = New System.Drawing.Point(271, 5)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(95, 20)
        Me.txtFax.TabIndex = 36
        Me.txtFax.Text = ""
        '
        'txtPhone
        '
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtPhone.Location = New System.Drawing.Point(80, 5)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(129, 20)
        Me.txtPhone.TabIndex = 35
        Me.txtPhone.Text = ""
        '
        'txtZip
        '
        Me.txtZip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZip.Location = New System.Drawing.Point(375, 5)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(272, 20)
        Me.txtZip.TabIndex = 34
        Me.txtZip.Text = ""
        '
        'txtState
        '
        Me.txtState.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtState.Location = New System.Drawing.Point(310, 5)
        Me.txtState.MaxLength = 2
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(29, 20)
        Me.txtState.TabIndex = 33
        Me.txtState.Text = ""
        '
        'txtCity
        '
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCity.Location = New System.Drawing.Point(80, 5)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(180, 20)
        Me.txtCity.TabIndex = 32
        Me.txtCity.Text = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress2.Location = New System.Drawing.Point(80, 5)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(567, 20)
        Me.txtAddress2.TabIndex = 31
        Me.txtAddress2.Text = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress1.Location = New System.Drawing.Point(80, 5)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(567, 20)
        Me.txtAddress1.TabIndex = 30
        Me.txtAddress1.Text = ""
        '
        'txtLastName
        '
        Me.txtLastName.BackColor = System.Drawing.Color.MistyRose
        Me.txtLastName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLastName.Location = New System.Drawing.Point(275, 5)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(372, 20)
        Me.txtLastName.TabIndex = 28
        Me.txtLastName.Text = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.BackColor = System.Drawing.Color.MistyRose
        Me.txtFirstName.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtFirstName.Location = New System.Drawing.Point(80, 5)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(119, 20)
        Me.txtFirstName.TabIndex = 27
        Me.txtFirstName.Text = ""
        '
        'lbllname
        '
        Me.lbllname.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbllname.Location = New System.Drawing.Point(199, 5)
        Me.lbllname.Name = "lbllname"
        Me.lbllname.Size = New System.Drawing.Size(76, 21)
        Me.lbllname.TabIndex = 41
        Me.lbllname.Text = "     Last Name"
        Me.lbllname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZip
        '
        Me.lblZip.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblZip.Location = New System.Drawing.Point(339, 5)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(36, 21)
        Me.lblZip.TabIndex = 47
        Me.lblZip.Text = "     Zip"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblState.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblState.Location = New System.Drawing.Point(260, 5)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(50, 21)
        Me.lblState.TabIndex = 46
        Me.lblState.Text = "     State"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhone
        '
        Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPhone.Location = New System.Drawing.Point(5, 5)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(75, 21)
        Me.lblPhone.TabIndex = 48
        Me.lblPhone.Text = "Phone"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFax
        '
        Me.lblFax.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFax.Location = New System.Drawing.Point(234, 5)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(37, 21)
        Me.lblFax.TabIndex = 50
        Me.lblFax.Text = " Fax"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCell
        '
        Me.txtCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCell.Location = New System.Drawing.Point(402, 5)
        Me.txtCell.Name = "txtCell"
        Me.txtCell.Size = New System.Drawing.Size(245, 20)
        Me.txtCell.TabIndex = 54
        Me.txtCell.Text = ""
        '
        'txtPager
        '
        Me.txtPager.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtPager.Location = New System.Drawing.Point(80, 5)
        Me.txtPager.Name = "txtPager"
        Me.txtPager.TabIndex = 55
        Me.txtPager.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtEmail.Location = New System.Drawing.Point(80, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(198, 20)
        Me.txtEmail.TabIndex = 56
        Me.txtEmail.Text = ""
        '
        'txtMSN
        '
        Me.txtMSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMSN.Location = New System.Drawing.Point(314, 5)
        Me.txtMSN.Name = "txtMSN"
        Me.txtMSN.Size = New System.Drawing.Size(333, 20)
        Me.txtMSN.TabIndex = 57
        Me.txtMSN.Text = ""
        '
        'txtAIM
        '
        Me.txtAIM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAIM.Location = New System.Drawing.Point(354, 5)
        Me.txtAIM.Name = "txtAIM"
        Me.txtAIM.Size = New System.Drawing.Size(293, 20)
        Me.txtAIM.TabIndex = 58
        Me.txtAIM.Text = ""
        '
        'txtICQ
        '
        Me.txtICQ.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtICQ.Location = New System.Drawing.Point(207, 5)
        Me.txtICQ.Name = "txtICQ"
        Me.txtICQ.Size = New System.Drawing.Size(111, 20)
        Me.txtICQ.TabIndex = 59
        Me.txtICQ.Text = ""
        '
        'txtNBName
        '
        Me.txtNBName.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtNBName.Location = New System.Drawing.Point(80, 5)
        Me.txtNBName.Name = "txtNBName"
        Me.txtNBName.Size = New System.Drawing.Size(108, 20)
        Me.txtNBName.TabIndex = 60
        Me.txtNBName.Text = ""
        '
        'lblPager
        '
        Me.lblPager.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPager.Location = New System.Drawing.Point(5, 5)
        Me.lblPager.Name = "lblPager"
        Me.lblPager.Size = New System.Drawing.Size(75, 21)
        Me.lblPager.TabIndex = 61
        Me.lblPager.Text = "Pager"
        Me.lblPager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblICQ
        '
        Me.lblICQ.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblICQ.Location = New System.Drawing.Point(180, 5)
        Me.lblICQ.Name = "lblICQ"
        Me.lblICQ.Size = New System.Drawing.Size(27, 21)
        Me.lblICQ.TabIndex = 63
        Me.lblICQ.Text = " ICQ"
        Me.lblICQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAim
        '
        Me.lblAim.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblAim.Location = New System.Drawing.Point(318, 5)
        Me.lblAim.Name = "lblAim"
        Me.lblAim.Size = New System.Drawing.Size(36, 21)
        Me.lblAim.TabIndex = 62
        Me.lblAim.Text = "    AIM"
        Me.lblAim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmail
        '
        Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblEmail.Location = New System.Drawing.Point(5, 5)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(75, 21)
        Me.lblEmail.TabIndex = 64
        Me.lblEmail.Text = "Email"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMSN
        '
        Me.lblMSN.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblMSN.Location = New System.Drawing.Point(278, 5)
        Me.lblMSN.Name = "lblMSN"
        Me.lblMSN.Size = New System.Drawing.Size(36, 21)
        Me.lblMSN.TabIndex = 65
        Me.lblMSN.Text = "  MSN"
        Me.lblMSN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 21)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "PC Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'boxContact
        '
        Me.boxContact.Controls.Add(Me.pnlButtons)
        Me.boxContact.Controls.Add(Me.Panel2)
        Me.boxContact.Controls.Add(Me.Panel1)
        Me.boxContact.Controls.Add(Me.pnlNetBios)
        Me.boxContact.Controls.Add(Me.pnlContact3)
        Me.boxContact.Controls.Add(Me.pnlContact2)
        Me.boxContact.Controls.Add(Me.pnlContact1)
        Me.boxContact.Controls.Add(Me.pnlCityState)
        Me.boxContact.Controls.Add(Me.pnlAddress2)
        Me.boxContact.Controls.Add(Me.pnlAddress1)
        Me.boxContact.Controls.Add(Me.pnlName)
        Me.boxContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxContact.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxContact.Location = New System.Drawing.Point(4, 4)
        Me.boxContact.Name = "boxContact"
        Me.boxContact.Size = New System.Drawing.Size(658, 362)
        Me.boxContact.TabIndex = 67
        Me.boxContact.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnAddNew)
        Me.pnlButtons.Controls.Add(Me.lblLastedit)
        Me.pnlButtons.Controls.Add(Me.btnCRM)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlButtons.DockPadding.All = 5
        Me.pnlButtons.Location = New System.Drawing.Point(3, 326)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(652, 31)
        Me.pnlButtons.TabIndex = 54
        '
        'btnCRM
        '
        Me.btnCRM.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCRM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCRM.Location = New System.Drawing.Point(5, 5)
        Me.btnCRM.Name = "btnCRM"
        Me.btnCRM.Size = New System.Drawing.Size(40, 21)
        Me.btnCRM.TabIndex = 54
        Me.btnCRM.Text = "CRM"
        Me.btnCRM.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbxLocations)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(3, 295)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(652, 31)
        Me.Panel2.TabIndex = 56
        '
        'cbxLocations
        '
        Me.cbxLocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLocations.Location = New System.Drawing.Point(80, 5)
        Me.cbxLocations.Name = "cbxLocations"
        Me.cbxLocations.Size = New System.Drawing.Size(567, 21)
        Me.cbxLocations.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 21)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Location"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbxClients)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.All = 5
        Me.Panel1.Location = New System.Drawing.Point(3, 264)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(652, 31)
        Me.Panel1.TabIndex = 55
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(80, 5)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(567, 21)
        Me.cbxClients.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 21)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Client"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlNetBios
        '
        Me.pnlNetBios.Controls.Add(Me.txtExternalID)
        Me.pnlNetBios.Controls.Add(Me.Label4)
        Me.pnlNetBios.Controls.Add(Me.txtNBName)
        Me.pnlNetBios.Controls.Add(Me.Label1)
        Me.pnlNetBios.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNetBios.DockPadding.All = 5
        Me.pnlNetBios.Location = New System.Drawing.Point(3, 233)
        Me.pnlNetBios.Name = "pnlNetBios"
        Me.pnlNetBios.Size = New System.Drawing.Size(652, 31)
        Me.pnlNetBios.TabIndex = 7
        '
        'txtExternalID
        '
        Me.txtExternalID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExternalID.Location = New System.Drawing.Point(314, 5)
        Me.txtExternalID.Name = "txtExternalID"
        Me.txtExternalID.Size = New System.Drawing.Size(333, 20)
        Me.txtExternalID.TabIndex = 67
        Me.txtExternalID.Text = ""
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(188, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 21)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "External ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlContact3
        '
        Me.pnlContact3.Controls.Add(Me.txtMSN)
        Me.pnlContact3.Controls.Add(Me.lblMSN)
        Me.pnlContact3.Controls.Add(Me.txtEmail)
        Me.pnlContact3.Controls.Add(Me.lblEmail)
        Me.pnlContact3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContact3.DockPadding.All = 5
        Me.pnlContact3.Location = New System.Drawing.Point(3, 202)
        Me.pnlContact3.Name = "pnlContact3"
        Me.pnlContact3.Size = New System.Drawing.Size(652, 31)
        Me.pnlContact3.TabIndex = 6
        '
        'pnlContact2
        '
        Me.pnlContact2.Controls.Add(Me.txtAIM)
        Me.pnlContact2.Controls.Add(Me.lblAim)
        Me.pnlContact2.Controls.Add(Me.txtICQ)
        Me.pnlContact2.Controls.Add(Me.lblICQ)
        Me.pnlContact2.Controls.Add(Me.txtPager)
        Me.pnlContact2.Controls.Add(Me.lblPager)
        Me.pnlContact2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContact2.DockPadding.All = 5
        Me.pnlContact2.Location = New System.Drawing.Point(3, 171)
        Me.pnlContact2.Name = "pnlContact2"
        Me.pnlContact2.Size = New System.Drawing.Size(652, 31)
        Me.pnlContact2.TabIndex = 5
        '
        'pnlContact1
        '
        Me.pnlContact1.Controls.Add(Me.txtCell)
        Me.pnlContact1.Controls.Add(Me.lblCell)
        Me.pnlContact1.Controls.Add(Me.txtFax)
        Me.pnlContact1.Controls.Add(Me.lblFax)
        Me.pnlContact1.Controls.Add(Me.btnPhone)
        Me.pnlContact1.Controls.Add(Me.txtPhone)
        Me.pnlContact1.Controls.Add(Me.lblPhone)
        Me.pnlContact1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContact1.DockPadding.All = 5
        Me.pnlContact1.Location = New System.Drawing.Point(3, 140)
        Me.pnlContact1.Name = "pnlContact1"
        Me.pnlContact1.Size = New System.Drawing.Size(652, 31)
        Me.pnlContact1.TabIndex = 4
        '
        'pnlCityState
        '
        Me.pnlCityState.Controls.Add(Me.txtZip)
        Me.pnlCityState.Controls.Add(Me.lblZip)
        Me.pnlCityState.Controls.Add(Me.txtState)
        Me.pnlCityState.Controls.Add(Me.lblState)
        Me.pnlCityState.Controls.Add(Me.txtCity)
        Me.pnlCityState.Controls.Add(Me.lblcity)
        Me.pnlCityState.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCityState.DockPadding.All = 5
        Me.pnlCityState.Location = New System.Drawing.Point(3, 109)
        Me.pnlCityState.Name = "pnlCityState"
        Me.pnlCityState.Size = New System.Drawing.Size(652, 31)
        Me.pnlCityState.TabIndex = 3
        '
        'pnlAddress2
        '
        Me.pnlAddress2.Controls.Add(Me.txtAddress2)
        Me.pnlAddress2.Controls.Add(Me.lbladdress2)
        Me.pnlAddress2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddress2.DockPadding.All = 5
        Me.pnlAddress2.Location = New System.Drawing.Point(3, 78)
        Me.pnlAddress2.Name = "pnlAddress2"
        Me.pnlAddress2.Size = New System.Drawing.Size(652, 31)
        Me.pnlAddress2.TabIndex = 2
        '
        'pnlAddress1
        '
        Me.pnlAddress1.Controls.Add(Me.txtAddress1)
        Me.pnlAddress1.Controls.Add(Me.lblAddress1)
        Me.pnlAddress1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddress1.DockPadding.All = 5
        Me.pnlAddress1.Location = New System.Drawing.Point(3, 47)
        Me.pnlAddress1.Name = "pnlAddress1"
        Me.pnlAddress1.Size = New System.Drawing.Size(652, 31)
        Me.pnlAddress1.TabIndex = 1
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txtLastName)
        Me.pnlName.Controls.Add(Me.lbllname)
        Me.pnlName.Controls.Add(Me.txtFirstName)
        Me.pnlName.Controls.Add(Me.lblfname)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.DockPadding.All = 5
        Me.pnlName.Location = New System.Drawing.Point(3, 16)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(652, 31)
        Me.pnlName.TabIndex = 0
        '
        'btnPhone
        '
        Me.btnPhone.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPhone.Image = CType(resources.GetObject("btnPhone.Image"), System.Drawing.Image)
        Me.btnPhone.Location = New System.Drawing.Point(209, 5)
        Me.btnPhone.Name = "btnPhone"
        Me.btnPhone.Size = New System.Drawing.Size(25, 21)
        Me.btnPhone.TabIndex = 55
        Me.btnPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmContacts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(666, 370)
        Me.Controls.Add(Me.boxContact)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmContacts"
        Me.Text = "Create a New Contact"
        Me.boxContact.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlNetBios.ResumeLayout(False)
        Me.pnlContact3.ResumeLayout(False)
        Me.pnlContact2.ResumeLayout(False)
        Me.pnlContact1.ResumeLayout(False)
        Me.pnlCityState.ResumeLayout(False)
        Me.pnlAddress2.ResumeLayout(False)
        Me.pnlAddress1.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
