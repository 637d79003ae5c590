<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmConsole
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
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents txtInput As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtOutput
        '
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.BackColor = System.Drawing.Color.Black
        Me.txtOutput.ForeColor = System.Drawing.Color.White
        Me.txtOutput.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.txtOutput.Multiline = True
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOutput.WordWrap = False
        Me.txtOutput.Size = New System.Drawing.Size(600, 180)
        Me.txtOutput.TabIndex = 1
        Me.txtOutput.Text = ""
        '
        'txtInput
        '
        Me.txtInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtInput.Name = "txtInput"
        Me.txtInput.BackColor = System.Drawing.Color.Black
        Me.txtInput.ForeColor = System.Drawing.Color.White
        Me.txtInput.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.txtInput.Location = New System.Drawing.Point(0, 180)
        Me.txtInput.Size = New System.Drawing.Size(600, 20)
        Me.txtInput.TabIndex = 0
        Me.txtInput.Text = ""
        '
        'frmConsole
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 200)
        Me.Text = "Console"
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.txtInput)
        Me.Name = "frmConsole"
        Me.ResumeLayout(False)

    End Sub

End Class
