Imports System.Collections.Specialized
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient

' The tests read list positions that other tests' new rows would move.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A computer of the tests' own (own client and location) that talks to the served
''' Dataserver.aspx as an agent does, and the database calls that set up and check rows.
''' </summary>
Friend Class Agent
    Friend Const Url As String = "http://127.0.0.1:8080/EvvaLin/Dataserver.aspx"
    Friend Const ConnString As String = "server=127.0.0.1;database=evvalin;user id=root;password=password;SslMode=None"

    Friend ReadOnly ClientID, LocationID, ComputerID As Integer
    Friend ReadOnly Password As String = Guid.NewGuid.ToString("N").Substring(0, 16)

    Friend Sub New(Optional ByVal ScheduleID As Integer = 1)
        ClientID = Insert("Insert Into clients (Name) Values(@0)", "Test " & Guid.NewGuid.ToString)
        LocationID = Insert("Insert Into locations (ClientID,Name,Schedule) Values(@0,'Test',@1)", ClientID, ScheduleID)
        ComputerID = Insert("Insert Into computers (ClientID,LocationID,Name,Password) Values(@0,@1,'TEST-PC',@2)", ClientID, LocationID, Password)
    End Sub

    ''' <summary>The form an agent posts: i, c, l, v, p, CMD, then Fields ("k=v&amp;k=v").</summary>
    Friend Function Form(ByVal Command As Integer, ByVal Fields As String) As NameValueCollection
        Dim result As New NameValueCollection From {{"i", ComputerID}, {"c", ClientID}, {"l", LocationID}, {"v", "4.3.3"}, {"p", ""}, {"CMD", Command}}
        result.Add(Web.HttpUtility.ParseQueryString(Fields.Replace("{cid}", ComputerID)))
        Return result
    End Function

    ''' <summary>Posts a command signed with the computer's password; the reply split at "|||".</summary>
    Friend Function Send(ByVal Command As Integer, Optional ByVal Fields As String = "") As String()
        Return Post(Form(Command, Fields), Password).Split({"|||"}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' The form-key hash: the key names in posted order (the first 21 when v > 432), sorted with
    ''' ArrayList.Sort, joined, SHA1, Base64.
    ''' </summary>
    Friend Shared Function KeyHash(ByVal Form As NameValueCollection) As String
        Dim keys As New ArrayList
        For n As Integer = 0 To Form.Count - 1
            If Not keys.Contains(Form.GetKey(n)) Then keys.Add(Form.GetKey(n))
            If n >= 20 And CInt(Form("v").Replace(".", "")) > 432 Then Exit For
        Next
        keys.Sort()
        Using sha As New SHA1Managed
            Return Convert.ToBase64String(sha.ComputeHash(Encoding.ASCII.GetBytes(String.Join("", keys.ToArray))))
        End Using
    End Function

    ''' <summary>Sets p to the hash encrypted with Key, posts the form and returns the reply.</summary>
    Friend Shared Function Post(ByVal Form As NameValueCollection, ByVal Key As String) As String
        Form("p") = New cSecurity(Key).PSEncrypt(KeyHash(Form))
        Using web As New WebClient
            Return Encoding.UTF8.GetString(web.UploadValues(Url, Form))
        End Using
    End Function

    ''' <summary>A technician named Name (password "pw") who may see ClientList: a users row and a MySQL account.</summary>
    Friend Shared Function NewTechnician(ByVal Name As String, ByVal ClientList As String) As Integer
        Insert("CREATE USER '" & Name & "'@'%' IDENTIFIED BY 'pw'")
        Insert("GRANT ALL ON evvalin.* TO '" & Name & "'@'%'")
        Return Insert("Insert Into users (Name,ClientID,Permissions) Values(@0,@1,REPEAT('F',100))", Name, ClientList)
    End Function

    Friend Shared Function Insert(ByVal Sql As String, ParamArray Values() As Object) As Integer
        Using conn As New MySqlConnection(ConnString), cmd As MySqlCommand = Command(Sql, conn, Values)
            cmd.ExecuteNonQuery()
            Return CInt(cmd.LastInsertedId)
        End Using
    End Function

    Friend Shared Function Scalar(ByVal Sql As String, ParamArray Values() As Object) As String
        Using conn As New MySqlConnection(ConnString), cmd As MySqlCommand = Command(Sql, conn, Values)
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    Private Shared Function Command(ByVal Sql As String, ByVal Conn As MySqlConnection, ByVal Values() As Object) As MySqlCommand
        Conn.Open()
        Dim cmd As New MySqlCommand(Sql, Conn)
        For n As Integer = 0 To Values.Length - 1
            cmd.Parameters.AddWithValue("@" & n, Values(n))
        Next
        Return cmd
    End Function
End Class
