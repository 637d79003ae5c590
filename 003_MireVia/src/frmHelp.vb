Option Strict On
Option Explicit On 

Public Class frmHelp

    Public Sub New(ByVal parent As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent, so the window always opens inside the given parent.
        MdiParent = parent

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmHelp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        g_OpenWindows.Close(sender, e)
    End Sub

End Class
