Partial Class frmNetDevice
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

    Friend WithEvents boxUserInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnl_Top As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNETBIOS As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtSNMPComm As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtIdentity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxType As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstPorts As System.Windows.Forms.ListView
    Friend WithEvents chkPorts As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mnuConnect As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnPush As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNetDevice))
        Me.boxUserInfo = New System.Windows.Forms.GroupBox
        Me.pnl_Top = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtNETBIOS = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtSNMPComm = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtIdentity = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lstPorts = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.mnuConnect = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.cbxType = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnPush = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkPorts = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.boxUserInfo.SuspendLayout()
        Me.pnl_Top.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'boxUserInfo
        '
        Me.boxUserInfo.Controls.Add(Me.pnl_Top)
        Me.boxUserInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxUserInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxUserInfo.Location = New System.Drawing.Point(4, 4)
        Me.boxUserInfo.Name = "boxUserInfo"
        Me.boxUserInfo.Size = New System.Drawing.Size(595, 352)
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
        Me.pnl_Top.Size = New System.Drawing.Size(589, 333)
        Me.pnl_Top.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Controls.Add(Me.Panel5)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.Panel2)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.Panel3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(5, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(436, 323)
        Me.Panel6.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtNETBIOS)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.DockPadding.All = 5
        Me.Panel4.Location = New System.Drawing.Point(0, 287)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(436, 27)
        Me.Panel4.TabIndex = 4
        '
        'txtNETBIOS
        '
        Me.txtNETBIOS.BackColor = System.Drawing.SystemColors.Window
        Me.txtNETBIOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNETBIOS.Location = New System.Drawing.Point(105, 5)
        Me.txtNETBIOS.Name = "txtNETBIOS"
        Me.txtNETBIOS.Size = New System.Drawing.Size(326, 20)
        Me.txtNETBIOS.TabIndex = 1
        Me.txtNETBIOS.Text = ""
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "NetBIOS Name"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtSNMPComm)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.DockPadding.All = 5
        Me.Panel5.Location = New System.Drawing.Point(0, 256)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(436, 31)
        Me.Panel5.TabIndex = 6
        '
        'txtSNMPComm
        '
        Me.txtSNMPComm.BackColor = System.Drawing.SystemColors.Window
        Me.txtSNMPComm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSNMPComm.Location = New System.Drawing.Point(105, 5)
        Me.txtSNMPComm.Name = "txtSNMPComm"
        Me.txtSNMPComm.Size = New System.Drawing.Size(326, 20)
        Me.txtSNMPComm.TabIndex = 1
        Me.txtSNMPComm.Text = ""
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 21)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SNMP Community"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtIdentity)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.DockPadding.All = 5
        Me.Panel7.Location = New System.Drawing.Point(0, 225)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(436, 31)
        Me.Panel7.TabIndex = 5
        '
        'txtIdentity
        '
        Me.txtIdentity.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdentity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtIdentity.Location = New System.Drawing.Point(105, 5)
        Me.txtIdentity.Name = "txtIdentity"
        Me.txtIdentity.Size = New System.Drawing.Size(326, 20)
        Me.txtIdentity.TabIndex = 1
        Me.txtIdentity.Text = ""
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 21)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Identity"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstPorts)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.DockPadding.All = 5
        Me.Panel2.Location = New System.Drawing.Point(0, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 132)
        Me.Panel2.TabIndex = 3
        '
        'lstPorts
        '
        Me.lstPorts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstPorts.ContextMenu = Me.mnuConnect
        Me.lstPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPorts.Location = New System.Drawing.Point(105, 5)
        Me.lstPorts.Name = "lstPorts"
        Me.lstPorts.Size = New System.Drawing.Size(326, 122)
        Me.lstPorts.TabIndex = 1
        Me.lstPorts.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Port"
        Me.ColumnHeader1.Width = 64
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Text"
        Me.ColumnHeader2.Width = 300
        '
        'mnuConnect
        '
        Me.mnuConnect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Connect"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "CreateAgent"
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(5, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 122)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Open Ports"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtDesc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.All = 5
        Me.Panel1.Location = New System.Drawing.Point(0, 62)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 31)
        Me.Panel1.TabIndex = 2
        '
        'txtDesc
        '
        Me.txtDesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDesc.Location = New System.Drawing.Point(105, 5)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(326, 20)
        Me.txtDesc.TabIndex = 1
        Me.txtDesc.Text = ""
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cbxType)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.DockPadding.All = 5
        Me.Panel8.Location = New System.Drawing.Point(0, 31)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(436, 31)
        Me.Panel8.TabIndex = 7
        '
        'cbxType
        '
        Me.cbxType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbxType.Items.AddRange(New Object() {"Unknown Device", "Network Device", "Network Printer", "Network Computer", "Network Attached Storage", "Evvalin Computer", "Network Camera"})
        Me.cbxType.Location = New System.Drawing.Point(105, 5)
        Me.cbxType.Name = "cbxType"
        Me.cbxType.Size = New System.Drawing.Size(326, 21)
        Me.cbxType.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(5, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 21)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Type"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.lblPassword)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.DockPadding.All = 5
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(436, 31)
        Me.Panel3.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(105, 5)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(326, 20)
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
        Me.lblPassword.Text = "Name"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter3.Location = New System.Drawing.Point(441, 5)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(6, 323)
        Me.Splitter3.TabIndex = 0
        Me.Splitter3.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnPush)
        Me.pnlButtons.Controls.Add(Me.Label7)
        Me.pnlButtons.Controls.Add(Me.chkPorts)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButtons.DockPadding.Left = 5
        Me.pnlButtons.DockPadding.Right = 5
        Me.pnlButtons.DockPadding.Top = 5
        Me.pnlButtons.Location = New System.Drawing.Point(447, 5)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(137, 323)
        Me.pnlButtons.TabIndex = 0
        '
        'btnPush
        '
        Me.btnPush.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPush.Location = New System.Drawing.Point(7, 120)
        Me.btnPush.Name = "btnPush"
        Me.btnPush.Size = New System.Drawing.Size(127, 21)
        Me.btnPush.TabIndex = 5
        Me.btnPush.Text = "Push EvvaLin"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(9, 259)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 57)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Clear any Field and the agent will attempt to retrieve the values again."
        '
        'chkPorts
        '
        Me.chkPorts.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPorts.Location = New System.Drawing.Point(20, 202)
        Me.chkPorts.Name = "chkPorts"
        Me.chkPorts.Size = New System.Drawing.Size(104, 38)
        Me.chkPorts.TabIndex = 3
        Me.chkPorts.Text = "Clear Ports and Scan again"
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
        Me.btnOK.Text = "Save"
        '
        'frmNetDevice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(603, 360)
        Me.Controls.Add(Me.boxUserInfo)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNetDevice"
        Me.Text = "Network Device"
        Me.boxUserInfo.ResumeLayout(False)
        Me.pnl_Top.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
