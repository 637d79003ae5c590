Partial Class frmProjects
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
    Friend WithEvents barStatus As System.Windows.Forms.StatusBar
    Friend WithEvents boxUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents txtDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents cbxleader As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnl_Top As System.Windows.Forms.Panel
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents txtDueHider As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProjects))
        Me.barStatus = New System.Windows.Forms.StatusBar
        Me.boxUserInfo = New System.Windows.Forms.GroupBox
        Me.pnl_Top = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtDueHider = New System.Windows.Forms.TextBox
        Me.txtDueDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.cbxleader = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnFinish = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Splitter4 = New System.Windows.Forms.Splitter
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.boxUserInfo.SuspendLayout()
        Me.pnl_Top.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'barStatus
        '
        Me.barStatus.Location = New System.Drawing.Point(4, 278)
        Me.barStatus.Name = "barStatus"
        Me.barStatus.Size = New System.Drawing.Size(418, 18)
        Me.barStatus.TabIndex = 3
        '
        'boxUserInfo
        '
        Me.boxUserInfo.Controls.Add(Me.pnl_Top)
        Me.boxUserInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.boxUserInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxUserInfo.Location = New System.Drawing.Point(4, 4)
        Me.boxUserInfo.Name = "boxUserInfo"
        Me.boxUserInfo.Size = New System.Drawing.Size(418, 124)
        Me.boxUserInfo.TabIndex = 0
        Me.boxUserInfo.TabStop = False
        Me.boxUserInfo.Text = "User Information"
        '
        'pnl_Top
        '
        Me.pnl_Top.BackColor = System.Drawing.SystemColors.Control
        Me.pnl_Top.Controls.Add(Me.Panel6)
        Me.pnl_Top.Controls.Add(Me.Splitter3)
        Me.pnl_Top.Controls.Add(Me.pnlButtons)
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Top.DockPadding.All = 5
        Me.pnl_Top.Location = New System.Drawing.Point(3, 16)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(412, 105)
        Me.pnl_Top.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(5, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(259, 95)
        Me.Panel6.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtDueHider)
        Me.Panel5.Controls.Add(Me.txtDueDate)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.DockPadding.All = 5
        Me.Panel5.Location = New System.Drawing.Point(0, 62)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(259, 31)
        Me.Panel5.TabIndex = 3
        '
        'txtDueHider
        '
        Me.txtDueHider.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDueHider.Location = New System.Drawing.Point(109, 9)
        Me.txtDueHider.Name = "txtDueHider"
        Me.txtDueHider.Size = New System.Drawing.Size(89, 13)
        Me.txtDueHider.TabIndex = 4
        Me.txtDueHider.Text = "Due Date Not Set"
        '
        'txtDueDate
        '
        Me.txtDueDate.CustomFormat = "ddd MMM d yyyy"
        Me.txtDueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtDueDate.Location = New System.Drawing.Point(104, 5)
        Me.txtDueDate.Name = "txtDueDate"
        Me.txtDueDate.Size = New System.Drawing.Size(150, 20)
        Me.txtDueDate.TabIndex = 10
        Me.txtDueDate.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(5, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 21)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Due Date"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cbxleader)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.DockPadding.All = 5
        Me.Panel8.Location = New System.Drawing.Point(0, 31)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(259, 31)
        Me.Panel8.TabIndex = 4
        '
        'cbxleader
        '
        Me.cbxleader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxleader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxleader.ItemHeight = 13
        Me.cbxleader.Location = New System.Drawing.Point(105, 5)
        Me.cbxleader.Name = "cbxleader"
        Me.cbxleader.Size = New System.Drawing.Size(149, 21)
        Me.cbxleader.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project Leader"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.lblPassword)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.DockPadding.All = 5
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(259, 31)
        Me.Panel3.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(105, 5)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(149, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'lblPassword
        '
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPassword.Location = New System.Drawing.Point(5, 5)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(100, 21)
        Me.lblPassword.TabIndex = 0
        Me.lblPassword.Text = "Project Name"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter3.Location = New System.Drawing.Point(264, 5)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(6, 95)
        Me.Splitter3.TabIndex = 0
        Me.Splitter3.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnFinish)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButtons.DockPadding.Left = 5
        Me.pnlButtons.DockPadding.Right = 5
        Me.pnlButtons.DockPadding.Top = 5
        Me.pnlButtons.Location = New System.Drawing.Point(270, 5)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(137, 95)
        Me.pnlButtons.TabIndex = 0
        '
        'btnFinish
        '
        Me.btnFinish.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFinish.Location = New System.Drawing.Point(5, 74)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(127, 21)
        Me.btnFinish.TabIndex = 3
        Me.btnFinish.Text = "Finish"
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(5, 26)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(127, 21)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(5, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(127, 21)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Ok"
        '
        'Splitter4
        '
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter4.Location = New System.Drawing.Point(4, 275)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(418, 3)
        Me.Splitter4.TabIndex = 3
        Me.Splitter4.TabStop = False
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.Location = New System.Drawing.Point(4, 128)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(418, 147)
        Me.txtDescription.TabIndex = 1
        Me.txtDescription.Text = ""
        '
        'frmProjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(426, 300)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Splitter4)
        Me.Controls.Add(Me.boxUserInfo)
        Me.Controls.Add(Me.barStatus)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmProjects"
        Me.Text = "Project"
        Me.boxUserInfo.ResumeLayout(False)
        Me.pnl_Top.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
