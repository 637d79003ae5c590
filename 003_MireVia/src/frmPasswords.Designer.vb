<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPasswords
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
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents cbxlocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblRepeat As System.Windows.Forms.Label
    Friend WithEvents txtRepeat As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtExpires As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.cbxlocation = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblURL = New System.Windows.Forms.Label()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblRepeat = New System.Windows.Forms.Label()
        Me.txtRepeat = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtExpires = New System.Windows.Forms.DateTimePicker()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(12, 12)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(90, 20)
        Me.lblLocation.TabIndex = 0
        Me.lblLocation.Text = "Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxlocation
        '
        Me.cbxlocation.Location = New System.Drawing.Point(110, 12)
        Me.cbxlocation.Name = "cbxlocation"
        Me.cbxlocation.Size = New System.Drawing.Size(250, 21)
        Me.cbxlocation.TabIndex = 0
        Me.cbxlocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(12, 39)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(90, 20)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(110, 39)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(250, 20)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Text = ""
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(12, 65)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(90, 20)
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "User Name"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(110, 65)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(250, 20)
        Me.txtUserName.TabIndex = 2
        Me.txtUserName.Text = ""
        '
        'lblURL
        '
        Me.lblURL.Location = New System.Drawing.Point(12, 91)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(90, 20)
        Me.lblURL.TabIndex = 0
        Me.lblURL.Text = "URL"
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(110, 91)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(250, 20)
        Me.txtURL.TabIndex = 3
        Me.txtURL.Text = ""
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(12, 117)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(90, 20)
        Me.lblPassword.TabIndex = 0
        Me.lblPassword.Text = "Password"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(110, 117)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(250, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.Text = ""
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblRepeat
        '
        Me.lblRepeat.Location = New System.Drawing.Point(12, 143)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(90, 20)
        Me.lblRepeat.TabIndex = 0
        Me.lblRepeat.Text = "Repeat"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRepeat
        '
        Me.txtRepeat.Location = New System.Drawing.Point(110, 143)
        Me.txtRepeat.Name = "txtRepeat"
        Me.txtRepeat.Size = New System.Drawing.Size(250, 20)
        Me.txtRepeat.TabIndex = 5
        Me.txtRepeat.Text = ""
        Me.txtRepeat.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12, 169)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(90, 20)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Expires"
        '
        'txtExpires
        '
        Me.txtExpires.Location = New System.Drawing.Point(110, 169)
        Me.txtExpires.Name = "txtExpires"
        Me.txtExpires.Size = New System.Drawing.Size(250, 20)
        Me.txtExpires.TabIndex = 7
        '
        'lblNotes
        '
        Me.lblNotes.Location = New System.Drawing.Point(12, 195)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(90, 20)
        Me.lblNotes.TabIndex = 0
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(110, 195)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(250, 80)
        Me.txtNotes.TabIndex = 8
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(204, 287)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(285, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmPasswords
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(372, 322)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btnCancel
        Me.Text = "Password"
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.cbxlocation)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblRepeat)
        Me.Controls.Add(Me.txtRepeat)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.txtExpires)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmPasswords"
        Me.ResumeLayout(False)

    End Sub

End Class
