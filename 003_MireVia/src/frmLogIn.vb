Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

''' <summary>
''' The log in, shown before the database is known. The technicians are MySQL accounts with a row
''' in users, so the name and password are tried on the server and the users row is looked up.
''' On success they are stored where clsDBConn reads them (HKCU\SOFTWARE\EvvaLin\Client dbServer,
''' dbUID, dbPassword encrypted as clsDBConn decrypts it, dbDatabase when not set) and the users
''' Name goes to g_UserName. Closing the window without a log in ends the program.
''' </summary>
Public Class frmLogIn
    Private RegTech As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True).CreateSubKey("EvvaLin").CreateSubKey("Client")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        If CStr(Settings.Branding.Item(brndLoginTitle)) <> "" Then Me.Text = CStr(Settings.Branding.Item(brndLoginTitle))
        txtServer.Text = RegTech.GetValue("dbServer", "localhost").ToString
        txtUserName.Text = RegTech.GetValue("dbUID", "").ToString
        If txtUserName.Text <> "" Then Me.ActiveControl = txtPassword
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim conString As New MySqlConnectionStringBuilder
        Dim objName As Object
        conString.Server = txtServer.Text.Trim
        conString.Port = CUInt(RegTech.GetValue("dbPort", "3306"))
        conString.Database = RegTech.GetValue("dbDatabase", "evvalin").ToString
        conString.UserID = txtUserName.Text.Trim
        conString.Password = txtPassword.Text
        Try
            Using conn As New MySqlConnection(conString.ConnectionString)
                conn.Open()
                objName = MySqlHelper.ExecuteScalar(conn, "Select Name From users Where Name=@name", New MySqlParameter("@name", conString.UserID))
            End Using
        Catch ex As Exception
            MsgBox("Unable to log in. " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        If objName Is Nothing OrElse IsDBNull(objName) Then
            MsgBox(conString.UserID & " is not a technician.", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If

        RegTech.SetValue("dbServer", conString.Server)
        RegTech.SetValue("dbUID", conString.UserID)
        RegTech.SetValue("dbPassword", New cSecurity("YOUR_ENCRYPTION_PASSPHRASE").PSEncrypt(conString.Password))
        If RegTech.GetValue("dbDatabase") Is Nothing Then RegTech.SetValue("dbDatabase", conString.Database)
        g_UserName = objName.ToString
        g_bLoggedIn = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub frmLogIn_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not g_bLoggedIn Then g_bExit = True
    End Sub

End Class
