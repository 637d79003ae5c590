Partial Public Class frmInputBox

    ''' <summary>
    ''' Builds an empty form whose only set property is its title, with no input controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
