' Builds one database connection string in the constructor from values stored in the current
' user's registry, and exposes it read-only through Conn. Missing values fall back to empty text,
' port 3306 and no compression.
Imports Microsoft.Win32
Public Class clsDBConn
    Private m_ConnString As String
    Private BaseKey As RegistryKey = Registry.CurrentUser
    ''' <summary>
    ''' Runs at construction and creates the subkeys when they are absent, so a profile without them
    ''' reads the defaults below.
    ''' </summary>
    Private RegTech As RegistryKey = BaseKey.OpenSubKey("SOFTWARE", True).CreateSubKey("EvvaLin").CreateSubKey("Client")
    Private strServer As String
    Private strDatabase As String
    Private strUserName As String
    Private strPassword As String
    Private strCompress As String
    Private intPort As Integer

    Sub New()
        Dim objSecurity As cSecurity = New cSecurity("YOUR_ENCRYPTION_PASSPHRASE")

        strServer = RegTech.GetValue("dbServer", "").ToString
        intPort = RegTech.GetValue("dbPort", "3306")
        strDatabase = RegTech.GetValue("dbDatabase", "").ToString
        strUserName = RegTech.GetValue("dbUID", "").ToString
        strCompress = RegTech.GetValue("dbCompress", "false").ToString
        Try
            ' When decryption throws, the raw registry value is used as the password, so a stored
            ' password that was never encrypted is still used.
            strPassword = objSecurity.PSDecrypt(RegTech.GetValue("dbPassword", "").ToString)
        Catch ex As Exception
            strPassword = RegTech.GetValue("dbPassword", "").ToString
        End Try

        m_ConnString = "Data Source=" & strServer & ";" & _
                    "Port=" & intPort & ";" & _
                    "Database=" & strDatabase & ";" & _
                    "User Id=" & strUserName & ";" & _
                    "Password=" & strPassword & ";" & _
                    "Compress=" & strCompress & ";AllowLoadLocalInfile=true;AllowUserVariables=true;"

        objSecurity = Nothing
    End Sub

    ReadOnly Property Conn() As String
        Get
            Return m_ConnString
        End Get
    End Property
End Class
