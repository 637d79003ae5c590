Partial Class frmDAgents
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents txtAlertMessage As System.Windows.Forms.TextBox
    Friend WithEvents boxAlertInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDataIN As System.Windows.Forms.Label
    Friend WithEvents txtDataIN As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataOUT As System.Windows.Forms.Label
    Friend WithEvents txtDataOUT As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAlertAction As System.Windows.Forms.Label
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblAlertStyle As System.Windows.Forms.Label
    Friend WithEvents cbxAlertStyle As System.Windows.Forms.ComboBox
    Friend WithEvents txtWhat As System.Windows.Forms.ComboBox
    Friend WithEvents txtWhere As System.Windows.Forms.ComboBox
    Friend WithEvents lblComparor As System.Windows.Forms.Label
    Friend WithEvents cbxComparor As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlertMessage As System.Windows.Forms.Label
    Friend WithEvents cbxContacts As System.Windows.Forms.ComboBox
    Friend WithEvents lblComputer As System.Windows.Forms.Label
    Friend WithEvents cbxComputers As System.Windows.Forms.ComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblWhat As System.Windows.Forms.Label
    Friend WithEvents lblWhere As System.Windows.Forms.Label
    Friend WithEvents lbxAlertAction As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxLocations As System.Windows.Forms.ComboBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIDField As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtSQL As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblAutofixAction As System.Windows.Forms.Label
    Friend WithEvents cbxAutoFixAction As System.Windows.Forms.ComboBox
    Friend WithEvents cbxInterval As System.Windows.Forms.ComboBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gbxDaysOfWeek As System.Windows.Forms.GroupBox
    Friend WithEvents chkDay2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay7 As System.Windows.Forms.CheckBox
    Friend WithEvents gbxConditions As System.Windows.Forms.GroupBox
    Friend WithEvents chkNot As System.Windows.Forms.CheckBox
    Friend WithEvents chkEventLog24 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnline As System.Windows.Forms.CheckBox
    Friend WithEvents lstAutoFixDisable As System.Windows.Forms.ListBox
    Friend WithEvents lstAgentsDisable As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxGroups As System.Windows.Forms.ComboBox
    Friend WithEvents cmxAutofix As System.Windows.Forms.ContextMenu
    Friend WithEvents cmxAgents As System.Windows.Forms.ContextMenu
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dtpNextRunTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAgentDisable As System.Windows.Forms.Label
    Friend WithEvents lblAutofixDisable As System.Windows.Forms.Label
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDAgents))
        Me.txtAlertMessage = New System.Windows.Forms.TextBox
        Me.boxAlertInfo = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lstAgentsDisable = New System.Windows.Forms.ListBox
        Me.lblAgentDisable = New System.Windows.Forms.Label
        Me.cmxAgents = New System.Windows.Forms.ContextMenu
        Me.lstAutoFixDisable = New System.Windows.Forms.ListBox
        Me.lblAutofixDisable = New System.Windows.Forms.Label
        Me.cmxAutofix = New System.Windows.Forms.ContextMenu
        Me.gbxConditions = New System.Windows.Forms.GroupBox
        Me.chkEventLog24 = New System.Windows.Forms.CheckBox
        Me.chkOnline = New System.Windows.Forms.CheckBox
        Me.chkNot = New System.Windows.Forms.CheckBox
        Me.gbxDaysOfWeek = New System.Windows.Forms.GroupBox
        Me.chkDay7 = New System.Windows.Forms.CheckBox
        Me.chkDay6 = New System.Windows.Forms.CheckBox
        Me.chkDay5 = New System.Windows.Forms.CheckBox
        Me.chkDay4 = New System.Windows.Forms.CheckBox
        Me.chkDay3 = New System.Windows.Forms.CheckBox
        Me.chkDay2 = New System.Windows.Forms.CheckBox
        Me.chkDay1 = New System.Windows.Forms.CheckBox
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtSQL = New System.Windows.Forms.TextBox
        Me.txtIDField = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbxGroups = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbxComputers = New System.Windows.Forms.ComboBox
        Me.lblComputer = New System.Windows.Forms.Label
        Me.cbxLocations = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxClients = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDataOUT = New System.Windows.Forms.TextBox
        Me.lblDataOUT = New System.Windows.Forms.Label
        Me.txtDataIN = New System.Windows.Forms.ComboBox
        Me.lblDataIN = New System.Windows.Forms.Label
        Me.cbxComparor = New System.Windows.Forms.ComboBox
        Me.lblComparor = New System.Windows.Forms.Label
        Me.txtWhat = New System.Windows.Forms.ComboBox
        Me.lblWhat = New System.Windows.Forms.Label
        Me.txtWhere = New System.Windows.Forms.ComboBox
        Me.lblWhere = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnTest = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.cbxAutoFixAction = New System.Windows.Forms.ComboBox
        Me.lblAutofixAction = New System.Windows.Forms.Label
        Me.lbxAlertAction = New System.Windows.Forms.ListBox
        Me.lblAlertAction = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.dtpNextRunTime = New System.Windows.Forms.DateTimePicker
        Me.cbxInterval = New System.Windows.Forms.ComboBox
        Me.lblInterval = New System.Windows.Forms.Label
        Me.lblAlertMessage = New System.Windows.Forms.Label
        Me.cbxContacts = New System.Windows.Forms.ComboBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.cbxAlertStyle = New System.Windows.Forms.ComboBox
        Me.lblAlertStyle = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.boxAlertInfo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.gbxConditions.SuspendLayout()
        Me.gbxDaysOfWeek.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAlertMessage
        '
        Me.txtAlertMessage.BackColor = System.Drawing.SystemColors.Info
        Me.txtAlertMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtAlertMessage.Location = New System.Drawing.Point(5, 142)
        Me.txtAlertMessage.Multiline = True
        Me.txtAlertMessage.Name = "txtAlertMessage"
        Me.txtAlertMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAlertMessage.Size = New System.Drawing.Size(223, 143)
        Me.txtAlertMessage.TabIndex = 1
        Me.txtAlertMessage.Text = ""
        '
        'boxAlertInfo
        '
        Me.boxAlertInfo.Controls.Add(Me.Panel3)
        Me.boxAlertInfo.Controls.Add(Me.Splitter2)
        Me.boxAlertInfo.Controls.Add(Me.Panel2)
        Me.boxAlertInfo.Controls.Add(Me.Splitter1)
        Me.boxAlertInfo.Controls.Add(Me.Panel4)
        Me.boxAlertInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.boxAlertInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.boxAlertInfo.Location = New System.Drawing.Point(4, 4)
        Me.boxAlertInfo.Name = "boxAlertInfo"
        Me.boxAlertInfo.Size = New System.Drawing.Size(693, 618)
        Me.boxAlertInfo.TabIndex = 0
        Me.boxAlertInfo.TabStop = False
        Me.boxAlertInfo.Text = "Database Agent Information"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lstAgentsDisable)
        Me.Panel3.Controls.Add(Me.lblAgentDisable)
        Me.Panel3.Controls.Add(Me.lstAutoFixDisable)
        Me.Panel3.Controls.Add(Me.lblAutofixDisable)
        Me.Panel3.Controls.Add(Me.gbxConditions)
        Me.Panel3.Controls.Add(Me.Splitter3)
        Me.Panel3.Controls.Add(Me.gbxDaysOfWeek)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(562, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(123, 599)
        Me.Panel3.TabIndex = 4
        '
        'lstAgentsDisable
        '
        Me.lstAgentsDisable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstAgentsDisable.Location = New System.Drawing.Point(0, 456)
        Me.lstAgentsDisable.Name = "lstAgentsDisable"
        Me.lstAgentsDisable.Size = New System.Drawing.Size(123, 134)
        Me.lstAgentsDisable.TabIndex = 4
        '
        'lblAgentDisable
        '
        Me.lblAgentDisable.ContextMenu = Me.cmxAgents
        Me.lblAgentDisable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAgentDisable.Location = New System.Drawing.Point(0, 433)
        Me.lblAgentDisable.Name = "lblAgentDisable"
        Me.lblAgentDisable.Size = New System.Drawing.Size(123, 23)
        Me.lblAgentDisable.TabIndex = 6
        Me.lblAgentDisable.Text = "Disabled Computers"
        Me.lblAgentDisable.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lstAutoFixDisable
        '
        Me.lstAutoFixDisable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstAutoFixDisable.Location = New System.Drawing.Point(0, 312)
        Me.lstAutoFixDisable.Name = "lstAutoFixDisable"
        Me.lstAutoFixDisable.Size = New System.Drawing.Size(123, 121)
        Me.lstAutoFixDisable.TabIndex = 3
        '
        'lblAutofixDisable
        '
        Me.lblAutofixDisable.ContextMenu = Me.cmxAutofix
        Me.lblAutofixDisable.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAutofixDisable.Location = New System.Drawing.Point(0, 282)
        Me.lblAutofixDisable.Name = "lblAutofixDisable"
        Me.lblAutofixDisable.Size = New System.Drawing.Size(123, 30)
        Me.lblAutofixDisable.TabIndex = 5
        Me.lblAutofixDisable.Text = "AutoFix Disable"
        Me.lblAutofixDisable.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'gbxConditions
        '
        Me.gbxConditions.Controls.Add(Me.chkEventLog24)
        Me.gbxConditions.Controls.Add(Me.chkOnline)
        Me.gbxConditions.Controls.Add(Me.chkNot)
        Me.gbxConditions.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxConditions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxConditions.Location = New System.Drawing.Point(0, 197)
        Me.gbxConditions.Name = "gbxConditions"
        Me.gbxConditions.Size = New System.Drawing.Size(123, 85)
        Me.gbxConditions.TabIndex = 2
        Me.gbxConditions.TabStop = False
        Me.gbxConditions.Text = "Extra Conditions"
        '
        'chkEventLog24
        '
        Me.chkEventLog24.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkEventLog24.Location = New System.Drawing.Point(3, 60)
        Me.chkEventLog24.Name = "chkEventLog24"
        Me.chkEventLog24.Size = New System.Drawing.Size(117, 22)
        Me.chkEventLog24.TabIndex = 2
        Me.chkEventLog24.Text = "1 day of Logs"
        '
        'chkOnline
        '
        Me.chkOnline.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkOnline.Location = New System.Drawing.Point(3, 38)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(117, 22)
        Me.chkOnline.TabIndex = 1
        Me.chkOnline.Text = "Online Computers"
        '
        'chkNot
        '
        Me.chkNot.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkNot.Location = New System.Drawing.Point(3, 16)
        Me.chkNot.Name = "chkNot"
        Me.chkNot.Size = New System.Drawing.Size(117, 22)
        Me.chkNot.TabIndex = 0
        Me.chkNot.Text = "Invert Check"
        '
        'gbxDaysOfWeek
        '
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay7)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay6)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay5)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay4)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay3)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay2)
        Me.gbxDaysOfWeek.Controls.Add(Me.chkDay1)
        Me.gbxDaysOfWeek.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxDaysOfWeek.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxDaysOfWeek.Location = New System.Drawing.Point(0, 0)
        Me.gbxDaysOfWeek.Name = "gbxDaysOfWeek"
        Me.gbxDaysOfWeek.Size = New System.Drawing.Size(123, 174)
        Me.gbxDaysOfWeek.TabIndex = 1
        Me.gbxDaysOfWeek.TabStop = False
        Me.gbxDaysOfWeek.Text = "Days To Run"
        '
        'chkDay7
        '
        Me.chkDay7.Checked = True
        Me.chkDay7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay7.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay7.Location = New System.Drawing.Point(3, 148)
        Me.chkDay7.Name = "chkDay7"
        Me.chkDay7.Size = New System.Drawing.Size(117, 22)
        Me.chkDay7.TabIndex = 6
        Me.chkDay7.Text = "Saturday"
        '
        'chkDay6
        '
        Me.chkDay6.Checked = True
        Me.chkDay6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay6.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay6.Location = New System.Drawing.Point(3, 126)
        Me.chkDay6.Name = "chkDay6"
        Me.chkDay6.Size = New System.Drawing.Size(117, 22)
        Me.chkDay6.TabIndex = 5
        Me.chkDay6.Text = "Friday"
        '
        'chkDay5
        '
        Me.chkDay5.Checked = True
        Me.chkDay5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay5.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay5.Location = New System.Drawing.Point(3, 104)
        Me.chkDay5.Name = "chkDay5"
        Me.chkDay5.Size = New System.Drawing.Size(117, 22)
        Me.chkDay5.TabIndex = 4
        Me.chkDay5.Text = "Thursday"
        '
        'chkDay4
        '
        Me.chkDay4.Checked = True
        Me.chkDay4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay4.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay4.Location = New System.Drawing.Point(3, 82)
        Me.chkDay4.Name = "chkDay4"
        Me.chkDay4.Size = New System.Drawing.Size(117, 22)
        Me.chkDay4.TabIndex = 3
        Me.chkDay4.Text = "Wednesday"
        '
        'chkDay3
        '
        Me.chkDay3.Checked = True
        Me.chkDay3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay3.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay3.Location = New System.Drawing.Point(3, 60)
        Me.chkDay3.Name = "chkDay3"
        Me.chkDay3.Size = New System.Drawing.Size(117, 22)
        Me.chkDay3.TabIndex = 2
        Me.chkDay3.Text = "Tuesday"
        '
        'chkDay2
        '
        Me.chkDay2.Checked = True
        Me.chkDay2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay2.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay2.Location = New System.Drawing.Point(3, 38)
        Me.chkDay2.Name = "chkDay2"
        Me.chkDay2.Size = New System.Drawing.Size(117, 22)
        Me.chkDay2.TabIndex = 0
        Me.chkDay2.Text = "Monday"
        '
        'chkDay1
        '
        Me.chkDay1.Checked = True
        Me.chkDay1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDay1.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkDay1.Location = New System.Drawing.Point(3, 16)
        Me.chkDay1.Name = "chkDay1"
        Me.chkDay1.Size = New System.Drawing.Size(117, 22)
        Me.chkDay1.TabIndex = 1
        Me.chkDay1.Text = "Sunday"
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(555, 16)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(7, 599)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtSQL)
        Me.Panel2.Controls.Add(Me.txtIDField)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cbxGroups)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cbxComputers)
        Me.Panel2.Controls.Add(Me.lblComputer)
        Me.Panel2.Controls.Add(Me.cbxLocations)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cbxClients)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtDataOUT)
        Me.Panel2.Controls.Add(Me.lblDataOUT)
        Me.Panel2.Controls.Add(Me.txtDataIN)
        Me.Panel2.Controls.Add(Me.lblDataIN)
        Me.Panel2.Controls.Add(Me.cbxComparor)
        Me.Panel2.Controls.Add(Me.lblComparor)
        Me.Panel2.Controls.Add(Me.txtWhat)
        Me.Panel2.Controls.Add(Me.lblWhat)
        Me.Panel2.Controls.Add(Me.txtWhere)
        Me.Panel2.Controls.Add(Me.lblWhere)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.DockPadding.Left = 5
        Me.Panel2.Location = New System.Drawing.Point(234, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(321, 599)
        Me.Panel2.TabIndex = 1
        '
        'txtSQL
        '
        Me.txtSQL.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSQL.Location = New System.Drawing.Point(5, 378)
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.ReadOnly = True
        Me.txtSQL.Size = New System.Drawing.Size(316, 212)
        Me.txtSQL.TabIndex = 16
        Me.txtSQL.Text = ""
        '
        'txtIDField
        '
        Me.txtIDField.BackColor = System.Drawing.Color.White
        Me.txtIDField.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtIDField.Location = New System.Drawing.Point(5, 358)
        Me.txtIDField.Name = "txtIDField"
        Me.txtIDField.Size = New System.Drawing.Size(316, 20)
        Me.txtIDField.TabIndex = 7
        Me.txtIDField.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(5, 341)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(316, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "ID Field"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxGroups
        '
        Me.cbxGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGroups.Location = New System.Drawing.Point(5, 320)
        Me.cbxGroups.Name = "cbxGroups"
        Me.cbxGroups.Size = New System.Drawing.Size(316, 21)
        Me.cbxGroups.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(5, 303)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(316, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Group ID"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxComputers
        '
        Me.cbxComputers.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxComputers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComputers.Location = New System.Drawing.Point(5, 282)
        Me.cbxComputers.Name = "cbxComputers"
        Me.cbxComputers.Size = New System.Drawing.Size(316, 21)
        Me.cbxComputers.TabIndex = 3
        '
        'lblComputer
        '
        Me.lblComputer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblComputer.Location = New System.Drawing.Point(5, 265)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(316, 17)
        Me.lblComputer.TabIndex = 2
        Me.lblComputer.Text = "Computer ID"
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxLocations
        '
        Me.cbxLocations.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLocations.Location = New System.Drawing.Point(5, 244)
        Me.cbxLocations.Name = "cbxLocations"
        Me.cbxLocations.Size = New System.Drawing.Size(316, 21)
        Me.cbxLocations.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(5, 227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(316, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Location ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(5, 206)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(316, 21)
        Me.cbxClients.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(5, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(316, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Client ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDataOUT
        '
        Me.txtDataOUT.BackColor = System.Drawing.Color.White
        Me.txtDataOUT.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDataOUT.Location = New System.Drawing.Point(5, 169)
        Me.txtDataOUT.Name = "txtDataOUT"
        Me.txtDataOUT.Size = New System.Drawing.Size(316, 20)
        Me.txtDataOUT.TabIndex = 3
        Me.txtDataOUT.Text = ""
        '
        'lblDataOUT
        '
        Me.lblDataOUT.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDataOUT.Location = New System.Drawing.Point(5, 152)
        Me.lblDataOUT.Name = "lblDataOUT"
        Me.lblDataOUT.Size = New System.Drawing.Size(316, 17)
        Me.lblDataOUT.TabIndex = 2
        Me.lblDataOUT.Text = "Additional Condition"
        Me.lblDataOUT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDataIN
        '
        Me.txtDataIN.BackColor = System.Drawing.Color.White
        Me.txtDataIN.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDataIN.Location = New System.Drawing.Point(5, 131)
        Me.txtDataIN.Name = "txtDataIN"
        Me.txtDataIN.Size = New System.Drawing.Size(316, 21)
        Me.txtDataIN.TabIndex = 7
        '
        'lblDataIN
        '
        Me.lblDataIN.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDataIN.Location = New System.Drawing.Point(5, 114)
        Me.lblDataIN.Name = "lblDataIN"
        Me.lblDataIN.Size = New System.Drawing.Size(316, 17)
        Me.lblDataIN.TabIndex = 6
        Me.lblDataIN.Text = "Result"
        Me.lblDataIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxComparor
        '
        Me.cbxComparor.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxComparor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComparor.Location = New System.Drawing.Point(5, 93)
        Me.cbxComparor.Name = "cbxComparor"
        Me.cbxComparor.Size = New System.Drawing.Size(316, 21)
        Me.cbxComparor.TabIndex = 5
        '
        'lblComparor
        '
        Me.lblComparor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblComparor.Location = New System.Drawing.Point(5, 76)
        Me.lblComparor.Name = "lblComparor"
        Me.lblComparor.Size = New System.Drawing.Size(316, 17)
        Me.lblComparor.TabIndex = 4
        Me.lblComparor.Text = "Check Condition"
        Me.lblComparor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWhat
        '
        Me.txtWhat.BackColor = System.Drawing.Color.White
        Me.txtWhat.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtWhat.Location = New System.Drawing.Point(5, 55)
        Me.txtWhat.Name = "txtWhat"
        Me.txtWhat.Size = New System.Drawing.Size(316, 21)
        Me.txtWhat.TabIndex = 3
        '
        'lblWhat
        '
        Me.lblWhat.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWhat.Location = New System.Drawing.Point(5, 38)
        Me.lblWhat.Name = "lblWhat"
        Me.lblWhat.Size = New System.Drawing.Size(316, 17)
        Me.lblWhat.TabIndex = 2
        Me.lblWhat.Text = "What"
        Me.lblWhat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWhere
        '
        Me.txtWhere.BackColor = System.Drawing.Color.White
        Me.txtWhere.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtWhere.Location = New System.Drawing.Point(5, 17)
        Me.txtWhere.Name = "txtWhere"
        Me.txtWhere.Size = New System.Drawing.Size(316, 21)
        Me.txtWhere.TabIndex = 1
        '
        'lblWhere
        '
        Me.lblWhere.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWhere.Location = New System.Drawing.Point(5, 0)
        Me.lblWhere.Name = "lblWhere"
        Me.lblWhere.Size = New System.Drawing.Size(316, 17)
        Me.lblWhere.TabIndex = 0
        Me.lblWhere.Text = "Where"
        Me.lblWhere.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(231, 16)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 599)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel1)
        Me.Panel4.Controls.Add(Me.txtAlertMessage)
        Me.Panel4.Controls.Add(Me.lblAlertMessage)
        Me.Panel4.Controls.Add(Me.cbxContacts)
        Me.Panel4.Controls.Add(Me.lblContact)
        Me.Panel4.Controls.Add(Me.cbxAlertStyle)
        Me.Panel4.Controls.Add(Me.lblAlertStyle)
        Me.Panel4.Controls.Add(Me.txtName)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.DockPadding.Left = 5
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(228, 599)
        Me.Panel4.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnTest)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.cbxAutoFixAction)
        Me.Panel1.Controls.Add(Me.lblAutofixAction)
        Me.Panel1.Controls.Add(Me.lbxAlertAction)
        Me.Panel1.Controls.Add(Me.lblAlertAction)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.lblInterval)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.DockPadding.Right = 5
        Me.Panel1.Location = New System.Drawing.Point(5, 285)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(223, 352)
        Me.Panel1.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(0, 285)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(218, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        '
        'btnTest
        '
        Me.btnTest.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTest.Location = New System.Drawing.Point(0, 262)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(218, 23)
        Me.btnTest.TabIndex = 14
        Me.btnTest.Text = "View Query Results"
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Location = New System.Drawing.Point(0, 239)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(218, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        '
        'cbxAutoFixAction
        '
        Me.cbxAutoFixAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxAutoFixAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAutoFixAction.Location = New System.Drawing.Point(0, 218)
        Me.cbxAutoFixAction.Name = "cbxAutoFixAction"
        Me.cbxAutoFixAction.Size = New System.Drawing.Size(218, 21)
        Me.cbxAutoFixAction.TabIndex = 12
        '
        'lblAutofixAction
        '
        Me.lblAutofixAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAutofixAction.Location = New System.Drawing.Point(0, 198)
        Me.lblAutofixAction.Name = "lblAutofixAction"
        Me.lblAutofixAction.Size = New System.Drawing.Size(218, 20)
        Me.lblAutofixAction.TabIndex = 11
        Me.lblAutofixAction.Text = "Auto Fix Action"
        Me.lblAutofixAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbxAlertAction
        '
        Me.lbxAlertAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbxAlertAction.Location = New System.Drawing.Point(0, 64)
        Me.lbxAlertAction.MultiColumn = True
        Me.lbxAlertAction.Name = "lbxAlertAction"
        Me.lbxAlertAction.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbxAlertAction.Size = New System.Drawing.Size(218, 134)
        Me.lbxAlertAction.TabIndex = 5
        '
        'lblAlertAction
        '
        Me.lblAlertAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlertAction.Location = New System.Drawing.Point(0, 44)
        Me.lblAlertAction.Name = "lblAlertAction"
        Me.lblAlertAction.Size = New System.Drawing.Size(218, 20)
        Me.lblAlertAction.TabIndex = 4
        Me.lblAlertAction.Text = "Alert Action"
        Me.lblAlertAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dtpNextRunTime)
        Me.Panel5.Controls.Add(Me.cbxInterval)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 20)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(218, 24)
        Me.Panel5.TabIndex = 19
        '
        'dtpNextRunTime
        '
        Me.dtpNextRunTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpNextRunTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpNextRunTime.Location = New System.Drawing.Point(77, 0)
        Me.dtpNextRunTime.Name = "dtpNextRunTime"
        Me.dtpNextRunTime.Size = New System.Drawing.Size(141, 20)
        Me.dtpNextRunTime.TabIndex = 14
        '
        'cbxInterval
        '
        Me.cbxInterval.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxInterval.Items.AddRange(New Object() {"Every 5 mins", "Every Hour", "Every 12 Hours", "Daily", "Weekly", "Bi-Weekly", "Monthly"})
        Me.cbxInterval.Location = New System.Drawing.Point(0, 0)
        Me.cbxInterval.Name = "cbxInterval"
        Me.cbxInterval.Size = New System.Drawing.Size(77, 21)
        Me.cbxInterval.TabIndex = 13
        '
        'lblInterval
        '
        Me.lblInterval.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInterval.Location = New System.Drawing.Point(0, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(218, 20)
        Me.lblInterval.TabIndex = 8
        Me.lblInterval.Text = "Interval and Next Run Time"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAlertMessage
        '
        Me.lblAlertMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlertMessage.Location = New System.Drawing.Point(5, 122)
        Me.lblAlertMessage.Name = "lblAlertMessage"
        Me.lblAlertMessage.Size = New System.Drawing.Size(223, 20)
        Me.lblAlertMessage.TabIndex = 0
        Me.lblAlertMessage.Text = "Alert Message"
        Me.lblAlertMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxContacts
        '
        Me.cbxContacts.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxContacts.Location = New System.Drawing.Point(5, 101)
        Me.cbxContacts.Name = "cbxContacts"
        Me.cbxContacts.Size = New System.Drawing.Size(223, 21)
        Me.cbxContacts.TabIndex = 3
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContact.Location = New System.Drawing.Point(5, 81)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(223, 20)
        Me.lblContact.TabIndex = 2
        Me.lblContact.Text = "Alert Contact"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxAlertStyle
        '
        Me.cbxAlertStyle.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxAlertStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAlertStyle.Location = New System.Drawing.Point(5, 60)
        Me.cbxAlertStyle.Name = "cbxAlertStyle"
        Me.cbxAlertStyle.Size = New System.Drawing.Size(223, 21)
        Me.cbxAlertStyle.TabIndex = 1
        '
        'lblAlertStyle
        '
        Me.lblAlertStyle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAlertStyle.Location = New System.Drawing.Point(5, 40)
        Me.lblAlertStyle.Name = "lblAlertStyle"
        Me.lblAlertStyle.Size = New System.Drawing.Size(223, 20)
        Me.lblAlertStyle.TabIndex = 0
        Me.lblAlertStyle.Text = "Alert Style"
        Me.lblAlertStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Info
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtName.Location = New System.Drawing.Point(5, 20)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(223, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Agent Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 174)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(123, 23)
        Me.Splitter3.TabIndex = 7
        Me.Splitter3.TabStop = False
        '
        'frmDAgents
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(701, 626)
        Me.Controls.Add(Me.boxAlertInfo)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDAgents"
        Me.Text = "Database Agent"
        Me.boxAlertInfo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.gbxConditions.ResumeLayout(False)
        Me.gbxDaysOfWeek.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
