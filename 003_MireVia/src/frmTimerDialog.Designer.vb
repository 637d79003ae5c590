<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimerDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxTicket As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkFinishTicket As System.Windows.Forms.CheckBox
    Friend WithEvents cbxTimeCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimeCategory As System.Windows.Forms.Label
    Friend WithEvents chkSendResponse As System.Windows.Forms.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTimerDialog))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.txtMinutes = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxTicket = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkFinishTicket = New System.Windows.Forms.CheckBox
        Me.cbxTimeCategory = New System.Windows.Forms.ComboBox
        Me.lblTimeCategory = New System.Windows.Forms.Label
        Me.chkSendResponse = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(340, 190)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(53, 18)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Start"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(468, 190)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(59, 18)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ticket"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(6, 28)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(525, 155)
        Me.txtNotes.TabIndex = 3
        Me.txtNotes.Text = ""
        '
        'txtMinutes
        '
        Me.txtMinutes.Location = New System.Drawing.Point(487, 4)
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(44, 20)
        Me.txtMinutes.TabIndex = 5
        Me.txtMinutes.Text = "0"
        Me.txtMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(439, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Minutes"
        '
        'cbxTicket
        '
        Me.cbxTicket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTicket.Location = New System.Drawing.Point(48, 5)
        Me.cbxTicket.Name = "cbxTicket"
        Me.cbxTicket.Size = New System.Drawing.Size(168, 21)
        Me.cbxTicket.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(405, 190)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(53, 18)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        '
        'chkFinishTicket
        '
        Me.chkFinishTicket.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFinishTicket.Location = New System.Drawing.Point(28, 192)
        Me.chkFinishTicket.Name = "chkFinishTicket"
        Me.chkFinishTicket.Size = New System.Drawing.Size(104, 16)
        Me.chkFinishTicket.TabIndex = 9
        Me.chkFinishTicket.Text = "Finish Ticket"
        Me.chkFinishTicket.Visible = False
        '
        'cbxTimeCategory
        '
        Me.cbxTimeCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTimeCategory.Location = New System.Drawing.Point(274, 5)
        Me.cbxTimeCategory.Name = "cbxTimeCategory"
        Me.cbxTimeCategory.Size = New System.Drawing.Size(138, 21)
        Me.cbxTimeCategory.TabIndex = 11
        Me.cbxTimeCategory.Visible = False
        '
        'lblTimeCategory
        '
        Me.lblTimeCategory.Location = New System.Drawing.Point(236, 9)
        Me.lblTimeCategory.Name = "lblTimeCategory"
        Me.lblTimeCategory.Size = New System.Drawing.Size(44, 17)
        Me.lblTimeCategory.TabIndex = 10
        Me.lblTimeCategory.Text = "Status"
        Me.lblTimeCategory.Visible = False
        '
        'chkSendResponse
        '
        Me.chkSendResponse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSendResponse.Location = New System.Drawing.Point(146, 192)
        Me.chkSendResponse.Name = "chkSendResponse"
        Me.chkSendResponse.Size = New System.Drawing.Size(104, 16)
        Me.chkSendResponse.TabIndex = 12
        Me.chkSendResponse.Text = "Send Response"
        Me.chkSendResponse.Visible = False
        '
        'frmTimerDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 217)
        Me.Controls.Add(Me.chkSendResponse)
        Me.Controls.Add(Me.cbxTimeCategory)
        Me.Controls.Add(Me.lblTimeCategory)
        Me.Controls.Add(Me.chkFinishTicket)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtMinutes)
        Me.Controls.Add(Me.cbxTicket)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimerDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Active TimeSlip"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
