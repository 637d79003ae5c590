Partial Class Report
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Reporttext As System.Windows.Forms.TextBox
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblSubjectLabel As System.Windows.Forms.Label
    Friend WithEvents lblCCLabel As System.Windows.Forms.Label
    Friend WithEvents lblToLabel As System.Windows.Forms.Label
    Friend WithEvents lblFromLabel As System.Windows.Forms.Label
    Friend WithEvents tbControl As System.Windows.Forms.ToolBar
    Friend WithEvents tbbSend As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtCC As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbbDate As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Report))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Reporttext = New System.Windows.Forms.TextBox()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCC = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblSubjectLabel = New System.Windows.Forms.Label()
        Me.lblCCLabel = New System.Windows.Forms.Label()
        Me.lblToLabel = New System.Windows.Forms.Label()
        Me.lblFromLabel = New System.Windows.Forms.Label()
        Me.tbControl = New System.Windows.Forms.ToolBar()
        Me.tbbSend = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.tbbDate = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(29, 546)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(493, 44)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Please provide as much detail as possible. All responses will be sent to the ema" & _
        "il address above and a technician will be alterted."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSubject
        '
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSubject.Location = New System.Drawing.Point(0, 56)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(440, 20)
        Me.txtSubject.TabIndex = 15
        Me.txtSubject.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtEmail.Location = New System.Drawing.Point(0, 0)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(440, 20)
        Me.txtEmail.TabIndex = 13
        Me.txtEmail.Text = ""
        '
        'Reporttext
        '
        Me.Reporttext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Reporttext.Location = New System.Drawing.Point(0, 112)
        Me.Reporttext.Multiline = True
        Me.Reporttext.Name = "Reporttext"
        Me.Reporttext.Size = New System.Drawing.Size(496, 246)
        Me.Reporttext.TabIndex = 16
        Me.Reporttext.Text = ""
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.Panel1)
        Me.pnlHeader.Controls.Add(Me.Panel3)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 28)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(496, 84)
        Me.pnlHeader.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtSubject)
        Me.Panel1.Controls.Add(Me.txtCC)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.txtEmail)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(56, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 84)
        Me.Panel1.TabIndex = 7
        '
        'txtCC
        '
        Me.txtCC.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCC.Location = New System.Drawing.Point(0, 36)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(440, 20)
        Me.txtCC.TabIndex = 14
        Me.txtCC.Text = ""
        '
        'lblTo
        '
        Me.lblTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTo.Location = New System.Drawing.Point(0, 20)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(440, 16)
        Me.lblTo.TabIndex = 3
        Me.lblTo.Text = "Automated Tech Support system."
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblSubjectLabel)
        Me.Panel3.Controls.Add(Me.lblCCLabel)
        Me.Panel3.Controls.Add(Me.lblToLabel)
        Me.Panel3.Controls.Add(Me.lblFromLabel)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(56, 84)
        Me.Panel3.TabIndex = 8
        '
        'lblSubjectLabel
        '
        Me.lblSubjectLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubjectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubjectLabel.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblSubjectLabel.Location = New System.Drawing.Point(0, 56)
        Me.lblSubjectLabel.Name = "lblSubjectLabel"
        Me.lblSubjectLabel.Size = New System.Drawing.Size(56, 24)
        Me.lblSubjectLabel.TabIndex = 2
        Me.lblSubjectLabel.Text = "Subject:"
        Me.lblSubjectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCCLabel
        '
        Me.lblCCLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCCLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCLabel.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblCCLabel.Location = New System.Drawing.Point(0, 36)
        Me.lblCCLabel.Name = "lblCCLabel"
        Me.lblCCLabel.Size = New System.Drawing.Size(56, 20)
        Me.lblCCLabel.TabIndex = 1
        Me.lblCCLabel.Text = "CC:"
        Me.lblCCLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblToLabel
        '
        Me.lblToLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToLabel.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblToLabel.Location = New System.Drawing.Point(0, 16)
        Me.lblToLabel.Name = "lblToLabel"
        Me.lblToLabel.Size = New System.Drawing.Size(56, 20)
        Me.lblToLabel.TabIndex = 3
        Me.lblToLabel.Text = "To:"
        Me.lblToLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblFromLabel
        '
        Me.lblFromLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFromLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromLabel.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblFromLabel.Location = New System.Drawing.Point(0, 0)
        Me.lblFromLabel.Name = "lblFromLabel"
        Me.lblFromLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblFromLabel.TabIndex = 0
        Me.lblFromLabel.Text = "From:"
        Me.lblFromLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'tbControl
        '
        Me.tbControl.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbSend, Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.tbbDate})
        Me.tbControl.DropDownArrows = True
        Me.tbControl.ImageList = Me.ImageList1
        Me.tbControl.Location = New System.Drawing.Point(0, 0)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.ShowToolTips = True
        Me.tbControl.Size = New System.Drawing.Size(496, 28)
        Me.tbControl.TabIndex = 15
        Me.tbControl.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbbSend
        '
        Me.tbbSend.ImageIndex = 0
        Me.tbbSend.Text = "Send"
        Me.tbbSend.ToolTipText = "Creates a new ticket and pages a technichian."
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 1
        Me.ToolBarButton1.Text = "Cancel"
        Me.ToolBarButton1.ToolTipText = "Closes this Form."
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.DropDownMenu = Me.ContextMenu1
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton3.Text = "Importance"
        Me.ToolBarButton3.ToolTipText = "Set the level of priority for this ticket."
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Low"
        '
        'MenuItem2
        '
        Me.MenuItem2.Checked = True
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Normal"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "High"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "Emergency"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbDate
        '
        Me.tbbDate.Enabled = False
        Me.tbbDate.Pushed = True
        Me.tbbDate.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbDate.Text = "this is some long text"
        Me.tbbDate.ToolTipText = "The Current Date."
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Report
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 358)
        Me.Controls.Add(Me.Reporttext)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Support Ticket"
        Me.pnlHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
