Option Strict Off
Option Explicit On
Partial Class frmCustomCommands
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCustomCommands))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.boxAppLocater = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.cbxExtraField = New System.Windows.Forms.ComboBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxAppid = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlCmdArgs = New System.Windows.Forms.Panel
        Me.lblCmdArgs = New System.Windows.Forms.Label
        Me.txtCmdArgs = New System.Windows.Forms.TextBox
        Me.pnlFileBrowse = New System.Windows.Forms.Panel
        Me.txtCommand = New System.Windows.Forms.TextBox
        Me.lblFileBrowse = New System.Windows.Forms.Label
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.pnlTop.SuspendLayout()
        Me.boxAppLocater.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlCmdArgs.SuspendLayout()
        Me.pnlFileBrowse.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.AutoScroll = True
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTop.Controls.Add(Me.boxAppLocater)
        Me.pnlTop.Controls.Add(Me.pnlButtons)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.DockPadding.All = 5
        Me.pnlTop.Location = New System.Drawing.Point(4, 4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(535, 238)
        Me.pnlTop.TabIndex = 1
        '
        'boxAppLocater
        '
        Me.boxAppLocater.Controls.Add(Me.Panel3)
        Me.boxAppLocater.Controls.Add(Me.pnlCmdArgs)
        Me.boxAppLocater.Controls.Add(Me.pnlFileBrowse)
        Me.boxAppLocater.Controls.Add(Me.pnlInfo)
        Me.boxAppLocater.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxAppLocater.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxAppLocater.Location = New System.Drawing.Point(5, 5)
        Me.boxAppLocater.Name = "boxAppLocater"
        Me.boxAppLocater.Size = New System.Drawing.Size(525, 197)
        Me.boxAppLocater.TabIndex = 1
        Me.boxAppLocater.TabStop = False
        Me.boxAppLocater.Text = "Custom Command Definition"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 163)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(519, 23)
        Me.Panel3.TabIndex = 7
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.cbxExtraField)
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.cbxAppid)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(519, 23)
        Me.Panel4.TabIndex = 0
        '
        'cbxExtraField
        '
        Me.cbxExtraField.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxExtraField.Location = New System.Drawing.Point(382, 0)
        Me.cbxExtraField.Name = "cbxExtraField"
        Me.cbxExtraField.Size = New System.Drawing.Size(126, 21)
        Me.cbxExtraField.TabIndex = 3
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(374, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 23)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(232, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Update ExtraField"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxAppid
        '
        Me.cbxAppid.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxAppid.Location = New System.Drawing.Point(105, 0)
        Me.cbxAppid.Name = "cbxAppid"
        Me.cbxAppid.Size = New System.Drawing.Size(127, 21)
        Me.cbxAppid.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Distributed App"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCmdArgs
        '
        Me.pnlCmdArgs.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCmdArgs.Controls.Add(Me.lblCmdArgs)
        Me.pnlCmdArgs.Controls.Add(Me.txtCmdArgs)
        Me.pnlCmdArgs.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCmdArgs.DockPadding.All = 5
        Me.pnlCmdArgs.Location = New System.Drawing.Point(3, 115)
        Me.pnlCmdArgs.Name = "pnlCmdArgs"
        Me.pnlCmdArgs.Size = New System.Drawing.Size(519, 48)
        Me.pnlCmdArgs.TabIndex = 6
        '
        'lblCmdArgs
        '
        Me.lblCmdArgs.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCmdArgs.Location = New System.Drawing.Point(5, 5)
        Me.lblCmdArgs.Name = "lblCmdArgs"
        Me.lblCmdArgs.Size = New System.Drawing.Size(399, 18)
        Me.lblCmdArgs.TabIndex = 0
        Me.lblCmdArgs.Text = "Parameters for command."
        '
        'txtCmdArgs
        '
        Me.txtCmdArgs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtCmdArgs.Location = New System.Drawing.Point(5, 23)
        Me.txtCmdArgs.Name = "txtCmdArgs"
        Me.txtCmdArgs.Size = New System.Drawing.Size(509, 20)
        Me.txtCmdArgs.TabIndex = 1
        Me.txtCmdArgs.Text = ""
        '
        'pnlFileBrowse
        '
        Me.pnlFileBrowse.Controls.Add(Me.txtCommand)
        Me.pnlFileBrowse.Controls.Add(Me.lblFileBrowse)
        Me.pnlFileBrowse.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFileBrowse.DockPadding.All = 5
        Me.pnlFileBrowse.Location = New System.Drawing.Point(3, 66)
        Me.pnlFileBrowse.Name = "pnlFileBrowse"
        Me.pnlFileBrowse.Size = New System.Drawing.Size(519, 49)
        Me.pnlFileBrowse.TabIndex = 5
        '
        'txtCommand
        '
        Me.txtCommand.BackColor = System.Drawing.Color.MistyRose
        Me.txtCommand.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCommand.Location = New System.Drawing.Point(5, 23)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(509, 20)
        Me.txtCommand.TabIndex = 1
        Me.txtCommand.Text = ""
        '
        'lblFileBrowse
        '
        Me.lblFileBrowse.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFileBrowse.Location = New System.Drawing.Point(5, 5)
        Me.lblFileBrowse.Name = "lblFileBrowse"
        Me.lblFileBrowse.Size = New System.Drawing.Size(509, 18)
        Me.lblFileBrowse.TabIndex = 0
        Me.lblFileBrowse.Text = "Executable to run."
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.Panel1)
        Me.pnlInfo.Controls.Add(Me.Panel2)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInfo.DockPadding.All = 5
        Me.pnlInfo.Location = New System.Drawing.Point(3, 16)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(519, 50)
        Me.pnlInfo.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.DockPadding.All = 1
        Me.Panel1.Location = New System.Drawing.Point(248, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(266, 40)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.lblName)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.DockPadding.Bottom = 1
        Me.Panel2.DockPadding.Left = 1
        Me.Panel2.DockPadding.Right = 5
        Me.Panel2.DockPadding.Top = 1
        Me.Panel2.Location = New System.Drawing.Point(5, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(243, 40)
        Me.Panel2.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.MistyRose
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtName.Location = New System.Drawing.Point(1, 19)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(237, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblName.Location = New System.Drawing.Point(1, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(237, 18)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name of Custom Command"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnAddNew)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.DockPadding.Bottom = 5
        Me.pnlButtons.DockPadding.Left = 5
        Me.pnlButtons.DockPadding.Right = 5
        Me.pnlButtons.DockPadding.Top = 5
        Me.pnlButtons.Location = New System.Drawing.Point(5, 202)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(525, 31)
        Me.pnlButtons.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(304, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 21)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'btnAddNew
        '
        Me.btnAddNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddNew.Location = New System.Drawing.Point(412, 5)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(108, 21)
        Me.btnAddNew.TabIndex = 1
        Me.btnAddNew.Text = "Add New"
        '
        'frmCustomCommands
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(543, 246)
        Me.Controls.Add(Me.pnlTop)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCustomCommands"
        Me.Text = "Custom Command"
        Me.pnlTop.ResumeLayout(False)
        Me.boxAppLocater.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlCmdArgs.ResumeLayout(False)
        Me.pnlFileBrowse.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents pnlTop As System.Windows.Forms.Panel
	Friend WithEvents boxAppLocater As System.Windows.Forms.GroupBox
	Friend WithEvents txtCmdArgs As System.Windows.Forms.TextBox
	Friend WithEvents lblFileBrowse As System.Windows.Forms.Label
	Friend WithEvents lblCmdArgs As System.Windows.Forms.Label
	Friend WithEvents pnlFileBrowse As System.Windows.Forms.Panel
	Friend WithEvents pnlCmdArgs As System.Windows.Forms.Panel
	Friend WithEvents pnlButtons As System.Windows.Forms.Panel
	Friend WithEvents btnAddNew As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents pnlInfo As System.Windows.Forms.Panel
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents lblName As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
	Friend WithEvents cbxExtraField As System.Windows.Forms.ComboBox
	Friend WithEvents cbxAppid As System.Windows.Forms.ComboBox
	Friend WithEvents txtCommand As System.Windows.Forms.TextBox
#End Region 
End Class
