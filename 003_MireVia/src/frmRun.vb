''' <summary>
''' Asks for a command line to run on a computer; OK (enabled once a command is typed) returns it
''' in txtCommand.
''' </summary>
Public Class frmRun

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub txtCommand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommand.TextChanged
        btnOK.Enabled = txtCommand.Text.Trim <> ""
    End Sub

End Class
