Partial Public Class frmLoading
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
    Friend WithEvents imgLoading As System.Windows.Forms.ImageList
    Friend WithEvents pbxLoading As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLoading))
        Me.imgLoading = New System.Windows.Forms.ImageList(Me.components)
        Me.pbxLoading = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'imgLoading
        '
        Me.imgLoading.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imgLoading.ImageSize = New System.Drawing.Size(170, 60)
        Me.imgLoading.ImageStream = CType(resources.GetObject("imgLoading.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLoading.TransparentColor = System.Drawing.Color.Transparent
        '
        'pbxLoading
        '
        Me.pbxLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxLoading.Location = New System.Drawing.Point(0, 0)
        Me.pbxLoading.Name = "pbxLoading"
        Me.pbxLoading.Size = New System.Drawing.Size(170, 60)
        Me.pbxLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbxLoading.TabIndex = 0
        Me.pbxLoading.TabStop = False
        '
        'frmLoading
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(170, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbxLoading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLoading"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loading.."
        Me.ResumeLayout(False)

    End Sub

End Class
