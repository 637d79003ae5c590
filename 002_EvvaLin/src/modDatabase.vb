Imports System.Configuration
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Module modDatabase
    ''' <summary>The site's connection string, "evvalin" in web.config.</summary>
    Friend Function GetConnString() As String
        Return ConfigurationManager.ConnectionStrings("evvalin").ConnectionString
    End Function

    Friend Sub ExecuteSQL(ByVal sql As String, ByVal conn As MySqlConnection)
        Using cmd As New MySqlCommand(sql, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs a query and hands back its reader; the caller closes it.</summary>
    Friend Function ExecuteSQLRR(ByVal sql As String, ByVal conn As MySqlConnection) As MySqlDataReader
        Return New MySqlCommand(sql, conn).ExecuteReader()
    End Function

    ''' <summary>Runs an insert and returns the id it generated, or -9999 on any error.</summary>
    Friend Function ExecuteSQLL(ByVal sql As String, ByVal conn As MySqlConnection) As Integer
        Try
            Using cmd As New MySqlCommand(sql, conn)
                cmd.ExecuteNonQuery()
                Return CInt(cmd.LastInsertedId)
            End Using
        Catch ex As Exception
            LogEvent("ERR " & ex.Message & " " & sql)
            Return -9999
        End Try
    End Function

    ''' <summary>The first cell of a query, or "-9999" when there is no row or the value is NULL.</summary>
    Friend Function GetSQL(ByVal sql As String, ByVal conn As MySqlConnection) As String
        Using cmd As New MySqlCommand(sql, conn)
            Dim result As Object = cmd.ExecuteScalar()
            If result Is Nothing OrElse IsDBNull(result) Then Return "-9999"
            Return result.ToString
        End Using
    End Function

    Friend Function ExecuteDataTable(ByVal sql As String, ByVal conn As MySqlConnection) As DataSet
        Dim ds As New DataSet
        Using da As New MySqlDataAdapter(sql, conn)
            da.Fill(ds)
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' A value as a quoted, escaped SQL string literal followed by Suffix: CheckString("O'Neil", ",")
    ''' gives 'O\'Neil', ; Nothing gives ''. Callers pass True or nothing as the third argument; it changes nothing.
    ''' </summary>
    Friend Function CheckString(ByVal Value As Object, ByVal Suffix As String, Optional ByVal Flag As Boolean = True) As String
        Return "'" & MySqlHelper.EscapeString(If(CStr(Value), "")) & "'" & Suffix
    End Function

    ''' <summary>
    ''' Checks an agent's login: Password is the form-key hash encrypted with the computer's own
    ''' password. Returns the server version (Major.Minor) on success, "1" when the computer is
    ''' not known, and "" when the password does not match.
    ''' </summary>
    Friend Function LoginUser(ByVal Password As String, ByVal ComputerID As Integer, ByVal Hash As String, ByVal conn As MySqlConnection) As String
        Dim strComputerPassword As Object
        Using cmd As New MySqlCommand("Select Password From computers Where ComputerID=@ComputerID", conn)
            cmd.Parameters.AddWithValue("@ComputerID", ComputerID)
            strComputerPassword = cmd.ExecuteScalar()
        End Using
        If strComputerPassword Is Nothing OrElse IsDBNull(strComputerPassword) Then Return "1"
        Try
            If New cSecurity(CStr(strComputerPassword)).PSDecrypt(Password) <> Hash Then Return ""
        Catch ex As Exception
            Return ""
        End Try
        Return GetSQL("Select CONCAT(CONVERT(MajorVersion USING latin1),'.',CONVERT(MinorVersion USING latin1)) FROM config", conn)
    End Function

    ''' <summary>
    ''' Logs a technician in to the site: users are database accounts, so the session connects as
    ''' the user. On success sets LoggedIN, ConnString, UserID, UserName, Password, Permissions,
    ''' WhereClause (" " for every client, else the users.ClientID list), TicketWhere and State.
    ''' </summary>
    Friend Function LoginWebUser(ByVal UserName As String, ByVal Password As String) As Boolean
        Dim Session As System.Web.SessionState.HttpSessionState = System.Web.HttpContext.Current.Session
        Dim builder As New MySqlConnectionStringBuilder(GetConnString())
        builder.UserID = UserName
        builder.Password = Password
        Try
            Using conn As New MySqlConnection(builder.ConnectionString)
                conn.Open()
                Using cmd As New MySqlCommand("Select UserID,Name,Permissions,ClientID From users Where Name=@Name", conn)
                    cmd.Parameters.AddWithValue("@Name", UserName)
                    Using dr As MySqlDataReader = cmd.ExecuteReader()
                        If Not dr.Read() Then
                            Session("MSG") = "Unknown user."
                            Return False
                        End If
                        Session("UserID") = dr.GetInt32(0)
                        Session("UserName") = dr.GetString(1)
                        Session("Permissions") = dr.GetString(2)
                        Session("WhereClause") = dr.GetString(3)
                    End Using
                End Using
            End Using
        Catch ex As MySqlException
            LogEvent("Login " & UserName & " " & ex.Message)
            Session("MSG") = "Login failed."
            Return False
        End Try
        If Session("WhereClause").Trim(" "c, "0"c, ","c) = "" Then Session("WhereClause") = " "
        Session("TicketWhere") = IIf(Session("WhereClause") = " ", "", "and ClientID in (" & Session("WhereClause").TrimEnd(","c) & ")")
        Session("Password") = Password
        Session("ConnString") = builder.ConnectionString
        Session("LoggedIN") = "True"
        Session("State") = 1
        Return True
    End Function

    Friend Function GetMIMEType(ByVal FileName As String) As String
        Return System.Web.MimeMapping.GetMimeMapping(FileName)
    End Function

    Friend Function getUserName(ByVal UserID As Integer, ByVal conn As MySqlConnection) As String
        Using cmd As New MySqlCommand("Select Name From users Where UserID=@UserID", conn)
            cmd.Parameters.AddWithValue("@UserID", UserID)
            Return CStr(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>A random password of Length letters and digits.</summary>
    Friend Function GeneratePassword(ByVal Length As Integer) As String
        Const Chars As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz23456789"
        Dim bytes(Length - 1) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return New String(bytes.Select(Function(b) Chars(b Mod Chars.Length)).ToArray())
    End Function
End Module
