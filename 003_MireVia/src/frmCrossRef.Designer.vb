<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCrossRef
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New(Optional ByVal parent As Form = Nothing)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = parent

    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lstCrossRef As System.Windows.Forms.ListView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCrossRef))
        Me.lstCrossRef = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'lstCrossRef
        '
        Me.lstCrossRef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCrossRef.FullRowSelect = True
        Me.lstCrossRef.Location = New System.Drawing.Point(0, 0)
        Me.lstCrossRef.Name = "lstCrossRef"
        Me.lstCrossRef.Size = New System.Drawing.Size(529, 267)
        Me.lstCrossRef.TabIndex = 0
        Me.lstCrossRef.View = System.Windows.Forms.View.Details
        '
        'frmCrossRef
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(529, 267)
        Me.Controls.Add(Me.lstCrossRef)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCrossRef"
        Me.Text = "Cross Reference"
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
