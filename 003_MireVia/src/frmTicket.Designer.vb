Partial Class frmTicket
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

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxComputer As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCCEmail As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents txtDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbReply As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbComment As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbTake As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbFinish As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents AttachMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastUpdate As System.Windows.Forms.Label
    Friend WithEvents lblLastContact As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTicketData As System.Windows.Forms.ListView
    Friend WithEvents cbxProjects As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lblAttach As System.Windows.Forms.Label
    Friend WithEvents tbbClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents NewMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents txtMins As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cbxUsers As System.Windows.Forms.ComboBox
    Friend WithEvents txtDueDateHidder As System.Windows.Forms.TextBox
    Friend WithEvents lblmins As System.Windows.Forms.Label
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents dtApointment As System.Windows.Forms.DateTimePicker
    Friend WithEvents gbxTicketITem As System.Windows.Forms.GroupBox
    Friend WithEvents cbxAptTime As System.Windows.Forms.ComboBox
    Friend WithEvents pnlAptTime As System.Windows.Forms.Panel
    Friend WithEvents chkMeeting As System.Windows.Forms.CheckBox
    Friend WithEvents cmnuUsers As System.Windows.Forms.ContextMenu
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents cbxTimeCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimeCategory As System.Windows.Forms.Label
    Friend WithEvents cbxContacts As System.Windows.Forms.ComboBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents tbbTimer As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstTimeSheet As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTicket))
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbRefresh = New System.Windows.Forms.ToolBarButton
        Me.tbbSave = New System.Windows.Forms.ToolBarButton
        Me.tbbTimer = New System.Windows.Forms.ToolBarButton
        Me.tbbPrint = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbbReply = New System.Windows.Forms.ToolBarButton
        Me.tbbComment = New System.Windows.Forms.ToolBarButton
        Me.tbbNew = New System.Windows.Forms.ToolBarButton
        Me.NewMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.tbbTake = New System.Windows.Forms.ToolBarButton
        Me.cmnuUsers = New System.Windows.Forms.ContextMenu
        Me.tbbFinish = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbbClose = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cbxProjects = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbxComputer = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxClients = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtCCEmail = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.cbxContacts = New System.Windows.Forms.ComboBox
        Me.lblContact = New System.Windows.Forms.Label
        Me.txtDueDateHidder = New System.Windows.Forms.TextBox
        Me.txtDueDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxPriority = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbxUsers = New System.Windows.Forms.ComboBox
        Me.lblLastContact = New System.Windows.Forms.Label
        Me.lblLastUpdate = New System.Windows.Forms.Label
        Me.lblstatus = New System.Windows.Forms.Label
        Me.lblOwner = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.AttachMenu = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.SFD = New System.Windows.Forms.SaveFileDialog
        Me.lstTicketData = New System.Windows.Forms.ListView
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.txtData = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.pnlAptTime = New System.Windows.Forms.Panel
        Me.chkMeeting = New System.Windows.Forms.CheckBox
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.cbxAptTime = New System.Windows.Forms.ComboBox
        Me.dtApointment = New System.Windows.Forms.DateTimePicker
        Me.cbxTimeCategory = New System.Windows.Forms.ComboBox
        Me.lblTimeCategory = New System.Windows.Forms.Label
        Me.lblAttach = New System.Windows.Forms.Label
        Me.btnAttach = New System.Windows.Forms.Button
        Me.txtMins = New System.Windows.Forms.TextBox
        Me.lblmins = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.gbxTicketITem = New System.Windows.Forms.GroupBox
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.lstTimeSheet = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Splitter4 = New System.Windows.Forms.Splitter
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlAptTime.SuspendLayout()
        Me.gbxTicketITem.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbRefresh, Me.tbbSave, Me.tbbTimer, Me.tbbPrint, Me.ToolBarButton2, Me.tbbReply, Me.tbbComment, Me.tbbNew, Me.tbbTake, Me.tbbFinish, Me.ToolBarButton3, Me.tbbClose})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(4, 4)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(720, 28)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbbRefresh
        '
        Me.tbbRefresh.ImageIndex = 0
        Me.tbbRefresh.Text = "Refresh"
        Me.tbbRefresh.ToolTipText = "Refresh the current ticket data."
        '
        'tbbSave
        '
        Me.tbbSave.ImageIndex = 1
        Me.tbbSave.Text = "Save"
        Me.tbbSave.ToolTipText = "Save any changes to the information below."
        '
        'tbbTimer
        '
        Me.tbbTimer.ImageIndex = 10
        Me.tbbTimer.Text = "Active Time"
        Me.tbbTimer.ToolTipText = "Start an Active Time Slip"
        '
        'tbbPrint
        '
        Me.tbbPrint.ImageIndex = 8
        Me.tbbPrint.Text = "Print"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbReply
        '
        Me.tbbReply.ImageIndex = 2
        Me.tbbReply.Text = "Respond"
        Me.tbbReply.ToolTipText = "Create reply to the last message recived on this ticket."
        '
        'tbbComment
        '
        Me.tbbComment.ImageIndex = 3
        Me.tbbComment.Text = "Comment"
        Me.tbbComment.ToolTipText = "Make a comment on this ticket, will not be mailed to the user."
        '
        'tbbNew
        '
        Me.tbbNew.DropDownMenu = Me.NewMenu
        Me.tbbNew.ImageIndex = 6
        Me.tbbNew.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.tbbNew.Text = "Other"
        '
        'NewMenu
        '
        Me.NewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12})
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Work Item"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Appointment"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "Equipment Taken"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.Text = "Equipment Returned"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.Text = "Parts Order Request"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 5
        Me.MenuItem12.Text = "Quote Request"
        '
        'tbbTake
        '
        Me.tbbTake.DropDownMenu = Me.cmnuUsers
        Me.tbbTake.ImageIndex = 4
        Me.tbbTake.Text = "Take"
        Me.tbbTake.ToolTipText = "Take this ticket from the technician who owns it, requires delete permission on " & _
            "tickets."
        '
        'tbbFinish
        '
        Me.tbbFinish.ImageIndex = 5
        Me.tbbFinish.Text = "Finish"
        Me.tbbFinish.ToolTipText = "Finish the ticket, creates a final message to send to the client."
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbClose
        '
        Me.tbbClose.ImageIndex = 7
        Me.tbbClose.Text = "Close"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 116)
        Me.Panel1.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox3)
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(144, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(576, 116)
        Me.Panel4.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.Controls.Add(Me.Panel6)
        Me.GroupBox3.Controls.Add(Me.Panel5)
        Me.GroupBox3.Controls.Add(Me.Panel7)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(568, 116)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cbxProjects)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.cbxComputer)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cbxClients)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 88)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(562, 24)
        Me.Panel3.TabIndex = 1
        '
        'cbxProjects
        '
        Me.cbxProjects.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProjects.Location = New System.Drawing.Point(408, 0)
        Me.cbxProjects.Name = "cbxProjects"
        Me.cbxProjects.Size = New System.Drawing.Size(120, 21)
        Me.cbxProjects.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label12.Location = New System.Drawing.Point(352, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 24)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Projects"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxComputer
        '
        Me.cbxComputer.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxComputer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComputer.Location = New System.Drawing.Point(232, 0)
        Me.cbxComputer.Name = "cbxComputer"
        Me.cbxComputer.Size = New System.Drawing.Size(120, 21)
        Me.cbxComputer.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(176, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 24)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Computer"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxClients
        '
        Me.cbxClients.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxClients.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClients.Location = New System.Drawing.Point(48, 0)
        Me.cbxClients.Name = "cbxClients"
        Me.cbxClients.Size = New System.Drawing.Size(128, 21)
        Me.cbxClients.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Client"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtSubject)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(3, 64)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(562, 24)
        Me.Panel6.TabIndex = 3
        '
        'txtSubject
        '
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubject.Location = New System.Drawing.Point(48, 0)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(514, 20)
        Me.txtSubject.TabIndex = 1
        Me.txtSubject.Text = ""
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 24)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Subject"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtCCEmail)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.txtEmail)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(3, 40)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(562, 24)
        Me.Panel5.TabIndex = 2
        '
        'txtCCEmail
        '
        Me.txtCCEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCCEmail.Location = New System.Drawing.Point(256, 0)
        Me.txtCCEmail.Name = "txtCCEmail"
        Me.txtCCEmail.Size = New System.Drawing.Size(306, 20)
        Me.txtCCEmail.TabIndex = 1
        Me.txtCCEmail.Text = ""
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Location = New System.Drawing.Point(208, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "CC:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtEmail.Location = New System.Drawing.Point(48, 0)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(160, 20)
        Me.txtEmail.TabIndex = 5
        Me.txtEmail.Text = ""
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 24)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Email"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cbxContacts)
        Me.Panel7.Controls.Add(Me.lblContact)
        Me.Panel7.Controls.Add(Me.txtDueDateHidder)
        Me.Panel7.Controls.Add(Me.txtDueDate)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.cbxPriority)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(3, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(562, 24)
        Me.Panel7.TabIndex = 5
        '
        'cbxContacts
        '
        Me.cbxContacts.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxContacts.Location = New System.Drawing.Point(432, 0)
        Me.cbxContacts.Name = "cbxContacts"
        Me.cbxContacts.Size = New System.Drawing.Size(112, 21)
        Me.cbxContacts.TabIndex = 10
        Me.cbxContacts.Visible = False
        '
        'lblContact
        '
        Me.lblContact.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblContact.Location = New System.Drawing.Point(384, 0)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(48, 24)
        Me.lblContact.TabIndex = 11
        Me.lblContact.Text = "Contact"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblContact.Visible = False
        '
        'txtDueDateHidder
        '
        Me.txtDueDateHidder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDueDateHidder.Location = New System.Drawing.Point(228, 4)
        Me.txtDueDateHidder.Name = "txtDueDateHidder"
        Me.txtDueDateHidder.Size = New System.Drawing.Size(128, 13)
        Me.txtDueDateHidder.TabIndex = 9
        Me.txtDueDateHidder.Text = "  Not Set"
        '
        'txtDueDate
        '
        Me.txtDueDate.CustomFormat = "H:mm ddd MMM d yyyy"
        Me.txtDueDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDueDate.Location = New System.Drawing.Point(224, 0)
        Me.txtDueDate.Name = "txtDueDate"
        Me.txtDueDate.Size = New System.Drawing.Size(160, 20)
        Me.txtDueDate.TabIndex = 8
        Me.txtDueDate.Value = New Date(1753, 1, 1, 0, 0, 0, 0)
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Location = New System.Drawing.Point(144, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Due Date"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbxPriority
        '
        Me.cbxPriority.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPriority.Items.AddRange(New Object() {"Lowest", "1", "2", "Very Low", "Low", "5", "6", "7", "8", "Below Normal", "Normal", "Above Normal", "Important", "Very Important", "High", "Very High", "Urgent", "Critical", "Super Critical", "Emergency"})
        Me.cbxPriority.Location = New System.Drawing.Point(48, 0)
        Me.cbxPriority.Name = "cbxPriority"
        Me.cbxPriority.Size = New System.Drawing.Size(96, 21)
        Me.cbxPriority.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Priority"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 116)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 116)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbxUsers)
        Me.Panel2.Controls.Add(Me.lblLastContact)
        Me.Panel2.Controls.Add(Me.lblLastUpdate)
        Me.Panel2.Controls.Add(Me.lblstatus)
        Me.Panel2.Controls.Add(Me.lblOwner)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(138, 97)
        Me.Panel2.TabIndex = 0
        '
        'cbxUsers
        '
        Me.cbxUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUsers.Location = New System.Drawing.Point(48, 0)
        Me.cbxUsers.Name = "cbxUsers"
        Me.cbxUsers.Size = New System.Drawing.Size(80, 21)
        Me.cbxUsers.TabIndex = 12
        '
        'lblLastContact
        '
        Me.lblLastContact.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLastContact.Location = New System.Drawing.Point(0, 71)
        Me.lblLastContact.Name = "lblLastContact"
        Me.lblLastContact.Size = New System.Drawing.Size(138, 23)
        Me.lblLastContact.TabIndex = 11
        Me.lblLastContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastUpdate
        '
        Me.lblLastUpdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLastUpdate.Location = New System.Drawing.Point(0, 48)
        Me.lblLastUpdate.Name = "lblLastUpdate"
        Me.lblLastUpdate.Size = New System.Drawing.Size(138, 23)
        Me.lblLastUpdate.TabIndex = 10
        Me.lblLastUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblstatus
        '
        Me.lblstatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(0, 24)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(138, 24)
        Me.lblstatus.TabIndex = 0
        Me.lblstatus.Text = "Status"
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOwner
        '
        Me.lblOwner.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOwner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOwner.Location = New System.Drawing.Point(0, 0)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(138, 24)
        Me.lblOwner.TabIndex = 7
        Me.lblOwner.Text = "Owner"
        Me.lblOwner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label17.Location = New System.Drawing.Point(0, 89)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(138, 8)
        Me.Label17.TabIndex = 9
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(392, 424)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 8)
        Me.Label16.TabIndex = 8
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AttachMenu
        '
        Me.AttachMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem5, Me.MenuItem3, Me.MenuItem2, Me.MenuItem6, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Open"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "Open with"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Edit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "Save as"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "Print"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 5
        Me.MenuItem4.Text = "Properties"
        '
        'SFD
        '
        Me.SFD.Title = "Save File As"
        '
        'lstTicketData
        '
        Me.lstTicketData.AutoArrange = False
        Me.lstTicketData.BackColor = System.Drawing.SystemColors.Window
        Me.lstTicketData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstTicketData.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstTicketData.FullRowSelect = True
        Me.lstTicketData.Location = New System.Drawing.Point(4, 300)
        Me.lstTicketData.MultiSelect = False
        Me.lstTicketData.Name = "lstTicketData"
        Me.lstTicketData.Size = New System.Drawing.Size(720, 196)
        Me.lstTicketData.SmallImageList = Me.ImageList1
        Me.lstTicketData.TabIndex = 9
        Me.lstTicketData.Tag = "1"
        Me.lstTicketData.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Technician"
        Me.ColumnHeader12.Width = 133
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Type"
        Me.ColumnHeader13.Width = 112
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Summary"
        Me.ColumnHeader14.Width = 307
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Date"
        Me.ColumnHeader1.Width = 110
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Time"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.txtData)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(3, 16)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(714, 125)
        Me.Panel8.TabIndex = 10
        '
        'txtData
        '
        Me.txtData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtData.Location = New System.Drawing.Point(0, 24)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtData.Size = New System.Drawing.Size(714, 101)
        Me.txtData.TabIndex = 8
        Me.txtData.Text = ""
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.pnlAptTime)
        Me.Panel9.Controls.Add(Me.cbxTimeCategory)
        Me.Panel9.Controls.Add(Me.lblTimeCategory)
        Me.Panel9.Controls.Add(Me.lblAttach)
        Me.Panel9.Controls.Add(Me.btnAttach)
        Me.Panel9.Controls.Add(Me.txtMins)
        Me.Panel9.Controls.Add(Me.lblmins)
        Me.Panel9.Controls.Add(Me.lblFrom)
        Me.Panel9.Controls.Add(Me.lblType)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(714, 24)
        Me.Panel9.TabIndex = 11
        '
        'pnlAptTime
        '
        Me.pnlAptTime.Controls.Add(Me.chkMeeting)
        Me.pnlAptTime.Controls.Add(Me.Splitter3)
        Me.pnlAptTime.Controls.Add(Me.cbxAptTime)
        Me.pnlAptTime.Controls.Add(Me.dtApointment)
        Me.pnlAptTime.Location = New System.Drawing.Point(367, 1)
        Me.pnlAptTime.Name = "pnlAptTime"
        Me.pnlAptTime.Size = New System.Drawing.Size(303, 25)
        Me.pnlAptTime.TabIndex = 18
        Me.pnlAptTime.Visible = False
        '
        'chkMeeting
        '
        Me.chkMeeting.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkMeeting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkMeeting.Location = New System.Drawing.Point(184, 0)
        Me.chkMeeting.Name = "chkMeeting"
        Me.chkMeeting.Size = New System.Drawing.Size(104, 25)
        Me.chkMeeting.TabIndex = 18
        Me.chkMeeting.Text = "Send Invites"
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(176, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(8, 25)
        Me.Splitter3.TabIndex = 19
        Me.Splitter3.TabStop = False
        '
        'cbxAptTime
        '
        Me.cbxAptTime.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxAptTime.Location = New System.Drawing.Point(96, 0)
        Me.cbxAptTime.Name = "cbxAptTime"
        Me.cbxAptTime.Size = New System.Drawing.Size(80, 21)
        Me.cbxAptTime.TabIndex = 17
        '
        'dtApointment
        '
        Me.dtApointment.CustomFormat = ""
        Me.dtApointment.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtApointment.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtApointment.Location = New System.Drawing.Point(0, 0)
        Me.dtApointment.Name = "dtApointment"
        Me.dtApointment.Size = New System.Drawing.Size(96, 20)
        Me.dtApointment.TabIndex = 16
        Me.dtApointment.Value = New Date(2007, 5, 2, 0, 0, 0, 0)
        '
        'cbxTimeCategory
        '
        Me.cbxTimeCategory.Dock = System.Windows.Forms.DockStyle.Left
        Me.cbxTimeCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTimeCategory.Location = New System.Drawing.Point(509, 0)
        Me.cbxTimeCategory.Name = "cbxTimeCategory"
        Me.cbxTimeCategory.Size = New System.Drawing.Size(168, 21)
        Me.cbxTimeCategory.TabIndex = 17
        '
        'lblTimeCategory
        '
        Me.lblTimeCategory.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTimeCategory.Location = New System.Drawing.Point(464, 0)
        Me.lblTimeCategory.Name = "lblTimeCategory"
        Me.lblTimeCategory.Size = New System.Drawing.Size(45, 24)
        Me.lblTimeCategory.TabIndex = 16
        Me.lblTimeCategory.Text = "Status"
        Me.lblTimeCategory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAttach
        '
        Me.lblAttach.ContextMenu = Me.AttachMenu
        Me.lblAttach.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAttach.Location = New System.Drawing.Point(586, 0)
        Me.lblAttach.Name = "lblAttach"
        Me.lblAttach.Size = New System.Drawing.Size(104, 24)
        Me.lblAttach.TabIndex = 12
        Me.lblAttach.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAttach
        '
        Me.btnAttach.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAttach.ImageIndex = 9
        Me.btnAttach.ImageList = Me.ImageList1
        Me.btnAttach.Location = New System.Drawing.Point(690, 0)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(24, 24)
        Me.btnAttach.TabIndex = 10
        '
        'txtMins
        '
        Me.txtMins.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtMins.Location = New System.Drawing.Point(432, 0)
        Me.txtMins.Name = "txtMins"
        Me.txtMins.Size = New System.Drawing.Size(32, 20)
        Me.txtMins.TabIndex = 13
        Me.txtMins.Text = "0"
        Me.txtMins.Visible = False
        '
        'lblmins
        '
        Me.lblmins.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblmins.Location = New System.Drawing.Point(368, 0)
        Me.lblmins.Name = "lblmins"
        Me.lblmins.Size = New System.Drawing.Size(64, 24)
        Me.lblmins.TabIndex = 14
        Me.lblmins.Text = "Work Time"
        Me.lblmins.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmins.Visible = False
        '
        'lblFrom
        '
        Me.lblFrom.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFrom.Location = New System.Drawing.Point(152, 0)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(216, 24)
        Me.lblFrom.TabIndex = 9
        Me.lblFrom.Text = "Label3"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblType
        '
        Me.lblType.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(0, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(152, 24)
        Me.lblType.TabIndex = 15
        Me.lblType.Text = "Label3"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxTicketITem
        '
        Me.gbxTicketITem.Controls.Add(Me.Panel8)
        Me.gbxTicketITem.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxTicketITem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxTicketITem.Location = New System.Drawing.Point(4, 148)
        Me.gbxTicketITem.Name = "gbxTicketITem"
        Me.gbxTicketITem.Size = New System.Drawing.Size(720, 144)
        Me.gbxTicketITem.TabIndex = 11
        Me.gbxTicketITem.TabStop = False
        Me.gbxTicketITem.Text = "Ticket Item"
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(4, 292)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(720, 8)
        Me.Splitter2.TabIndex = 19
        Me.Splitter2.TabStop = False
        '
        'lstTimeSheet
        '
        Me.lstTimeSheet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader3})
        Me.lstTimeSheet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstTimeSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTimeSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTimeSheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTimeSheet.FullRowSelect = True
        Me.lstTimeSheet.GridLines = True
        Me.lstTimeSheet.Location = New System.Drawing.Point(4, 496)
        Me.lstTimeSheet.MultiSelect = False
        Me.lstTimeSheet.Name = "lstTimeSheet"
        Me.lstTimeSheet.Size = New System.Drawing.Size(720, 49)
        Me.lstTimeSheet.TabIndex = 20
        Me.lstTimeSheet.TabStop = False
        Me.lstTimeSheet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Technician"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Hours"
        Me.ColumnHeader4.Width = 40
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Mins"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Date"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 100
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Notes"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Category"
        '
        'Splitter4
        '
        Me.Splitter4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter4.Location = New System.Drawing.Point(4, 496)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(720, 3)
        Me.Splitter4.TabIndex = 21
        Me.Splitter4.TabStop = False
        '
        'frmTicket
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(728, 549)
        Me.ControlBox = False
        Me.Controls.Add(Me.Splitter4)
        Me.Controls.Add(Me.lstTimeSheet)
        Me.Controls.Add(Me.lstTicketData)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.gbxTicketITem)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.Label16)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTicket"
        Me.Text = "Ticket #"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.pnlAptTime.ResumeLayout(False)
        Me.gbxTicketITem.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
