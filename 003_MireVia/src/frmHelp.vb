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

End Class
