' Collects a problem report in a dialog and pre-fills the reply address from the current user's
' registry. On load it stamps the date field and sets tooltips. It then tries the address from the
' default messaging profile, and falls back to the default internet mail account when that result
' has no "@". Toolbar buttons close the dialog through DialogResult, and the four menu items
' behave as one exclusive group. The CC and address boxes turn separators into semicolons and keep
' focus unless their text is empty or holds both an "@" and a ".".
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Text
Imports Microsoft.Win32
Public Class Report

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim tTip As Windows.Forms.ToolTip
    Private Sub Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Colons become dots, so a time such as 10:05:30 shows as 10.05.30 in the date text.
        tbbDate.Text = CStr(Now).Replace(":", ".")
        ' Ok, Tooltips first..
        tTip = New Windows.Forms.ToolTip
        With Me
            tTip.SetToolTip(.txtCC, "Put anyone you would like to receive copies of all corispondence about this incident, Seperate multipule addresses with a semi-colon(;).")
            tTip.SetToolTip(.txtEmail, "Your Email Address or the address you would like to receive the responses.")
            tTip.SetToolTip(.txtSubject, "A quick description of the problem.")
            tTip.SetToolTip(.Reporttext, "Fully describe your problem here, Copy and paste error messages and the like.")
        End With

        ' Any registry failure is swallowed, leaving whatever address was set so far, which may be
        ' empty.
        Try
            txtEmail.Text = GetDefaultOutlookAddress()
            ' An address without "@" counts as not found, so the internet mail account is tried
            ' next.
            If txtEmail.Text.IndexOf("@") = -1 Then
                txtEmail.Text = GetDefaultEmailAddress()
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Returns the default mail account's name, or an empty string when the key or value is absent.
    ''' </summary>
    Private Function GetDefaultAccount() As String
        Dim dafault As String = ""
        Dim rkMailKey As RegistryKey
        Const strKey As String = "Software\Microsoft\Internet Account Manager"

        rkMailKey = Registry.CurrentUser.OpenSubKey(strKey)
        If Not rkMailKey Is Nothing Then
            dafault = rkMailKey.GetValue("Default Mail Account", "")
            rkMailKey.Close()
        End If
        GetDefaultAccount = dafault
    End Function
    ''' <summary>
    ''' Returns the default messaging profile's name, or an empty string when the key or value is
    ''' absent.
    ''' </summary>
    Private Function GetDefaultProfile() As String
        Dim dafault As String = ""
        Dim rkMailKey As RegistryKey
        Const strKey As String = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"

        rkMailKey = Registry.CurrentUser.OpenSubKey(strKey)
        If Not rkMailKey Is Nothing Then
            dafault = rkMailKey.GetValue("DefaultProfile", "")
            rkMailKey.Close()
        End If
        GetDefaultProfile = dafault
    End Function
    ''' <summary>
    ''' Returns the first non-empty of four values under the default account's subkey, tried in
    ''' order: SMTP, SMTP reply-to, POP3, then POP3 reply-to. It returns empty when there is no
    ''' account, no subkey or no value.
    ''' </summary>
    Private Function GetDefaultEmailAddress() As String
        Dim DefaultAccount As String = GetDefaultAccount()
        Dim tmpValue As String
        Dim rkMailKey As RegistryKey
        GetDefaultEmailAddress = ""
        If Len(DefaultAccount) > 0 Then
            Const strKey As String = "Software\Microsoft\Internet Account Manager"

            rkMailKey = Registry.CurrentUser.OpenSubKey(strKey & "\Accounts\" & DefaultAccount)
            If Not rkMailKey Is Nothing Then

                tmpValue = rkMailKey.GetValue("SMTP Email Address", "")
                If Len(tmpValue) > 0 Then
                    GetDefaultEmailAddress = tmpValue
                Else
                    tmpValue = rkMailKey.GetValue("SMTP Reply To Email Address", "")
                    If Len(tmpValue) > 0 Then
                        GetDefaultEmailAddress = tmpValue
                    Else
                        tmpValue = rkMailKey.GetValue("POP3 Email Address", "")
                        If Len(tmpValue) > 0 Then
                            GetDefaultEmailAddress = tmpValue
                        Else
                            tmpValue = rkMailKey.GetValue("POP3 Reply To Email Address", "")
                            If Len(tmpValue) > 0 Then
                                GetDefaultEmailAddress = tmpValue
                            End If
                        End If
                    End If
                End If
                rkMailKey.Close()
            End If
        End If
    End Function
    ''' <summary>
    ''' Walks every subkey of a fixed key under the default profile and decodes each binary Email
    ''' value. The loop stops at the first result whose "@" sits past position 1. Otherwise the last
    ''' decoded value is returned, or empty if none was decoded.
    ''' </summary>
    Private Function GetDefaultOutlookAddress() As String
        Dim DefaultProfile As String = GetDefaultProfile()
        Dim tmpValue As String
        Dim rkMailKey, rkSubKey As RegistryKey
        Dim ValueNames() As String
        GetDefaultOutlookAddress = ""
        If Len(DefaultProfile) > 0 Then
            Const strKey As String = "Software\Microsoft\Windows NT\CurrentVersion\Windows Messaging Subsystem\Profiles"

            rkMailKey = Registry.CurrentUser.OpenSubKey(strKey & "\" & DefaultProfile & "\9375CFF0413111d3B88A00104B2A6676")
            If Not rkMailKey Is Nothing Then

                ValueNames = rkMailKey.GetSubKeyNames

                For Each tmpValue In ValueNames
                    rkSubKey = rkMailKey.OpenSubKey(tmpValue)
                    If Not rkSubKey Is Nothing Then
                        Dim tmpStuff As Object = rkSubKey.GetValue("Email")
                        ' The address is stored as bytes, and Encoding.Unicode turns them back
                        ' into UTF-16 text.
                        If (TypeOf tmpStuff Is Byte()) Then GetDefaultOutlookAddress = System.Text.Encoding.Unicode.GetString(tmpStuff)
                    End If
                    rkSubKey.Close()
                    If GetDefaultOutlookAddress.IndexOf("@") > 1 Then Exit For
                Next tmpValue

                rkMailKey.Close()
            End If
        End If
    End Function
    Private Sub tbControl_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbControl.ButtonClick
        ' Buttons are matched by caption, so renaming a button's Text stops it ending the dialog.
        Select Case e.Button.Text
            Case "Send"
                Me.DialogResult = DialogResult.OK
            Case "Cancel"
                Me.DialogResult = DialogResult.Cancel
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves all four items. It clears every check and then checks only the sender, so
    ''' exactly one item stays checked.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click, MenuItem3.Click, MenuItem4.Click
        MenuItem1.Checked = False
        MenuItem2.Checked = False
        MenuItem3.Checked = False
        MenuItem4.Checked = False
        sender.checked = True
    End Sub
    Private Sub txtCC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC.TextChanged, txtEmail.TextChanged
        Dim tmpString As TextBox = CType(sender, TextBox)
        Dim caretPos As Integer = tmpString.SelectionStart
        tmpString.Text = tmpString.Text.Replace(":", ";").Replace(",", ";")
        ' Reassigning Text moves the caret, so it is put back where it was for continued typing.
        tmpString.SelectionStart = caretPos
    End Sub
    Private Sub txtCC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCC.Validating, txtEmail.Validating
        Dim tmpString As TextBox = CType(sender, TextBox)
        ' Setting Cancel keeps focus in the box. Empty text passes, while "name@host" fails
        ' because it has no dot.
        If (tmpString.Text.IndexOf("@") = -1 Or tmpString.Text.IndexOf(".") = -1) And tmpString.Text <> "" Then
            e.Cancel = True
        End If
    End Sub

End Class
