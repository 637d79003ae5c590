Partial Public Class frmLoading

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmLoading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' imgLoading must hold at least one image, or Item(0) throws when the form loads.
        pbxLoading.Image = imgLoading.Images.Item(0)
        Me.BringToFront()
        Me.TopMost = True
    End Sub

End Class
