''' <summary>
''' The dialog for one password entry of a client. The caller fills cbxlocation and reads the
''' fields back after OK; the expiry date counts only while CheckBox1 is checked.
''' </summary>
Public Class frmPasswords

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        txtExpires.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        txtExpires.Enabled = CheckBox1.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtTitle.Text.Trim = "" Then
            MsgBox("Form Incomplete. Information Missing", MsgBoxStyle.Critical, "Error")
        ElseIf txtPassword.Text <> txtRepeat.Text Then
            MsgBox("Passwords do not match.", MsgBoxStyle.Critical, "Password Missmatch")
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
