<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTicketData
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
    Friend WithEvents Editor As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblCC As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents imlTicketData As System.Windows.Forms.ImageList
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblSubjectLabel As System.Windows.Forms.Label
    Friend WithEvents lblCCLabel As System.Windows.Forms.Label
    Friend WithEvents lblToLabel As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblFromLabel As System.Windows.Forms.Label
    Friend WithEvents lblAttachLabel As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents tbControl As System.Windows.Forms.ToolBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAttach As System.Windows.Forms.Label
    Friend WithEvents tbbSend As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbAttach As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtMins As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTicketData))
        Me.Editor = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblAttach = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMins = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.lblCC = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.tbControl = New System.Windows.Forms.ToolBar
        Me.tbbSend = New System.Windows.Forms.ToolBarButton
        Me.tbbAttach = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.imlTicketData = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblAttachLabel = New System.Windows.Forms.Label
        Me.lblSubjectLabel = New System.Windows.Forms.Label
        Me.lblCCLabel = New System.Windows.Forms.Label
        Me.lblToLabel = New System.Windows.Forms.Label
        Me.lblFromLabel = New System.Windows.Forms.Label
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'Editor
        '
        Me.Editor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Editor.Location = New System.Drawing.Point(0, 112)
        Me.Editor.MaxLength = 0
        Me.Editor.Multiline = True
        Me.Editor.Name = "Editor"
        Me.Editor.Size = New System.Drawing.Size(504, 269)
        Me.Editor.TabIndex = 0
        Me.Editor.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblSubject)
        Me.Panel1.Controls.Add(Me.lblCC)
        Me.Panel1.Controls.Add(Me.lblTo)
        Me.Panel1.Controls.Add(Me.lblFrom)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(56, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 84)
        Me.Panel1.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblAttach)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtMins)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(448, 16)
        Me.Panel2.TabIndex = 5
        '
        'lblAttach
        '
        Me.lblAttach.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAttach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAttach.Location = New System.Drawing.Point(0, 0)
        Me.lblAttach.Name = "lblAttach"
        Me.lblAttach.Size = New System.Drawing.Size(356, 16)
        Me.lblAttach.TabIndex = 4
        Me.lblAttach.Visible = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(356, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Mins"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMins
        '
        Me.txtMins.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtMins.Location = New System.Drawing.Point(412, 0)
        Me.txtMins.Name = "txtMins"
        Me.txtMins.Size = New System.Drawing.Size(36, 20)
        Me.txtMins.TabIndex = 5
        Me.txtMins.Text = "0"
        '
        'lblSubject
        '
        Me.lblSubject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubject.Location = New System.Drawing.Point(0, 48)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(448, 16)
        Me.lblSubject.TabIndex = 2
        '
        'lblCC
        '
        Me.lblCC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCC.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCC.Location = New System.Drawing.Point(0, 32)
        Me.lblCC.Name = "lblCC"
        Me.lblCC.Size = New System.Drawing.Size(448, 16)
        Me.lblCC.TabIndex = 1
        '
        'lblTo
        '
        Me.lblTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTo.Location = New System.Drawing.Point(0, 16)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(448, 16)
        Me.lblTo.TabIndex = 3
        '
        'lblFrom
        '
        Me.lblFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFrom.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFrom.Location = New System.Drawing.Point(0, 0)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(448, 16)
        Me.lblFrom.TabIndex = 0
        '
        'tbControl
        '
        Me.tbControl.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbSend, Me.tbbAttach, Me.ToolBarButton1})
        Me.tbControl.DropDownArrows = True
        Me.tbControl.ImageList = Me.imlTicketData
        Me.tbControl.Location = New System.Drawing.Point(0, 0)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.ShowToolTips = True
        Me.tbControl.Size = New System.Drawing.Size(504, 28)
        Me.tbControl.TabIndex = 8
        Me.tbControl.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbbSend
        '
        Me.tbbSend.ImageIndex = 0
        Me.tbbSend.Text = "Send"
        Me.tbbSend.ToolTipText = "Sends or saves this corrispondence."
        '
        'tbbAttach
        '
        Me.tbbAttach.ImageIndex = 2
        Me.tbbAttach.Text = "Attach"
        Me.tbbAttach.ToolTipText = "Add Attachment to this message"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 3
        Me.ToolBarButton1.Text = "Cancel"
        '
        'imlTicketData
        '
        Me.imlTicketData.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imlTicketData.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTicketData.ImageStream = CType(resources.GetObject("imlTicketData.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTicketData.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblAttachLabel)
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
        'lblAttachLabel
        '
        Me.lblAttachLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAttachLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttachLabel.Location = New System.Drawing.Point(0, 64)
        Me.lblAttachLabel.Name = "lblAttachLabel"
        Me.lblAttachLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblAttachLabel.TabIndex = 4
        Me.lblAttachLabel.Text = "Attach:"
        Me.lblAttachLabel.Visible = False
        '
        'lblSubjectLabel
        '
        Me.lblSubjectLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSubjectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubjectLabel.Location = New System.Drawing.Point(0, 48)
        Me.lblSubjectLabel.Name = "lblSubjectLabel"
        Me.lblSubjectLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblSubjectLabel.TabIndex = 2
        Me.lblSubjectLabel.Text = "Subject:"
        '
        'lblCCLabel
        '
        Me.lblCCLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCCLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCLabel.Location = New System.Drawing.Point(0, 32)
        Me.lblCCLabel.Name = "lblCCLabel"
        Me.lblCCLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblCCLabel.TabIndex = 1
        Me.lblCCLabel.Text = "CC:"
        '
        'lblToLabel
        '
        Me.lblToLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToLabel.Location = New System.Drawing.Point(0, 16)
        Me.lblToLabel.Name = "lblToLabel"
        Me.lblToLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblToLabel.TabIndex = 3
        Me.lblToLabel.Text = "To:"
        '
        'lblFromLabel
        '
        Me.lblFromLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFromLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromLabel.Location = New System.Drawing.Point(0, 0)
        Me.lblFromLabel.Name = "lblFromLabel"
        Me.lblFromLabel.Size = New System.Drawing.Size(56, 16)
        Me.lblFromLabel.TabIndex = 0
        Me.lblFromLabel.Text = "From:"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.Panel1)
        Me.pnlHeader.Controls.Add(Me.Panel3)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 28)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(504, 84)
        Me.pnlHeader.TabIndex = 9
        '
        'frmTicketData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(504, 381)
        Me.ControlBox = False
        Me.Controls.Add(Me.Editor)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.tbControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTicketData"
        Me.ShowInTaskbar = False
        Me.Text = "Ticket Data"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
