<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTips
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
    Friend WithEvents txtOutput As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnNextTip As System.Windows.Forms.Button
    Friend WithEvents chkShowTips As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTips))
        Me.txtOutput = New System.Windows.Forms.RichTextBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.chkShowTips = New System.Windows.Forms.CheckBox
        Me.btnNextTip = New System.Windows.Forms.Button
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOutput
        '
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutput.Location = New System.Drawing.Point(5, 5)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.Size = New System.Drawing.Size(279, 109)
        Me.txtOutput.TabIndex = 0
        Me.txtOutput.Text = ""
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.chkShowTips)
        Me.pnlButtons.Controls.Add(Me.btnNextTip)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.DockPadding.Left = 5
        Me.pnlButtons.DockPadding.Right = 5
        Me.pnlButtons.DockPadding.Top = 5
        Me.pnlButtons.Location = New System.Drawing.Point(5, 83)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(279, 31)
        Me.pnlButtons.TabIndex = 1
        '
        'chkShowTips
        '
        Me.chkShowTips.Checked = True
        Me.chkShowTips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowTips.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkShowTips.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowTips.Location = New System.Drawing.Point(5, 5)
        Me.chkShowTips.Name = "chkShowTips"
        Me.chkShowTips.Size = New System.Drawing.Size(161, 26)
        Me.chkShowTips.TabIndex = 1
        Me.chkShowTips.Text = "  Show Tips at Startup"
        '
        'btnNextTip
        '
        Me.btnNextTip.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNextTip.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNextTip.Location = New System.Drawing.Point(166, 5)
        Me.btnNextTip.Name = "btnNextTip"
        Me.btnNextTip.Size = New System.Drawing.Size(108, 26)
        Me.btnNextTip.TabIndex = 0
        Me.btnNextTip.Text = "Next Tip"
        '
        'frmTips
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(289, 119)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.txtOutput)
        Me.DockPadding.All = 5
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTips"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Software Usage Tips"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
