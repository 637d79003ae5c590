<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageViewer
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

    Friend WithEvents pbxScreenShot As System.Windows.Forms.PictureBox
    Friend WithEvents pnlScreenShot As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImageViewer))
        Me.pbxScreenShot = New System.Windows.Forms.PictureBox()
        Me.pnlScreenShot = New System.Windows.Forms.Panel()
        Me.pnlScreenShot.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxScreenShot
        '
        Me.pbxScreenShot.BackColor = System.Drawing.Color.Black
        Me.pbxScreenShot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxScreenShot.Location = New System.Drawing.Point(0, 0)
        Me.pbxScreenShot.Name = "pbxScreenShot"
        Me.pbxScreenShot.Size = New System.Drawing.Size(321, 282)
        Me.pbxScreenShot.TabIndex = 0
        Me.pbxScreenShot.TabStop = False
        '
        'pnlScreenShot
        '
        Me.pnlScreenShot.Controls.Add(Me.pbxScreenShot)
        Me.pnlScreenShot.Location = New System.Drawing.Point(67, 61)
        Me.pnlScreenShot.Name = "pnlScreenShot"
        Me.pnlScreenShot.Size = New System.Drawing.Size(321, 282)
        Me.pnlScreenShot.TabIndex = 1
        '
        'frmImageViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(451, 411)
        Me.Controls.Add(Me.pnlScreenShot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImageViewer"
        Me.pnlScreenShot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
