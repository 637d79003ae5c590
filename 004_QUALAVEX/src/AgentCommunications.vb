Imports System.Collections.Specialized
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The agent's side of Dataserver.aspx: every request posts i (ComputerID), c (ClientID),
''' l (LocationID), v (version), CMD and its data, and p, the form-key hash encrypted with the
''' computer's password, or with the system password while the agent has no ComputerID.
''' </summary>
Friend Module AgentCommunications
    ''' <summary>Posts Data as command MsgType to Server ("" = the ServerAddress setting); returns the reply, "" on failure.</summary>
    Friend Function SendInfo(ByVal MsgType As Integer, ByVal Data As NameValueCollection, ByVal Server As String) As String
        Try
            If Server = "" Then Server = CStr(GlobalSettings(GSettings.ServerAddress))
            Dim version As String = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString(3)
            Dim values As New NameValueCollection
            values.Add("i", CStr(CInt(GlobalSettings(GSettings.ComputerID))))
            values.Add("c", CStr(CInt(GlobalSettings(GSettings.ClientID))))
            values.Add("l", CStr(CInt(GlobalSettings(GSettings.LocationID))))
            values.Add("v", version)
            values.Add("CMD", CStr(MsgType))
            values.Add(Data)
            values.Add("p", "")
            Dim key As GSettings = GSettings.Password
            If values("i") = "0" Then key = GSettings.SystemPassword
            values("p") = New cSecurity(CStr(GlobalSettings(key))).PSEncrypt(FormHash(values, CInt(version.Replace(".", ""))))
            Using wc As New System.Net.WebClient()
                Return Encoding.ASCII.GetString(wc.UploadValues(Server, "POST", values))
            End Using
        Catch ex As Exception
            LogError.LogEvent("SendInfo " & MsgType & " " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The hash Dataserver checks: the distinct key names in posted order (only the first 21
    ''' after version 4.3.2), sorted as ArrayList.Sort does, joined, SHA1, Base64.
    ''' </summary>
    Friend Function FormHash(ByVal Form As NameValueCollection, ByVal Version As Integer) As String
        Dim keys As New ArrayList
        Dim counter As Integer = 0
        For Each name As String In Form.AllKeys
            counter += 1
            If name IsNot Nothing AndAlso Not keys.Contains(name) Then keys.Add(name)
            If counter > 20 And Version > 432 Then Exit For
        Next
        keys.Sort()
        Using sha1 As New SHA1CryptoServiceProvider()
            Return Convert.ToBase64String(sha1.ComputeHash(Encoding.ASCII.GetBytes(String.Join("", CType(keys.ToArray(GetType(String)), String())))))
        End Using
    End Function

    ''' <summary>A value as sent: text, Nothing as "", without NUL characters.</summary>
    Friend Function FormatString(ByVal Value As Object) As String
        If Value Is Nothing Then Return ""
        Return CStr(Value).Replace(vbNullChar, "")
    End Function

    ''' <summary>
    ''' Signs this computer up (the CID=0 request) and keeps the ComputerID, ClientID and the
    ''' password the server answers with ("ID:cid:CID:client:PASS:encrypted:|:|").
    ''' </summary>
    Friend Function Register() As Boolean
        Dim data As New NameValueCollection
        data.Add("USER", Environment.UserName)
        data.Add("NAME", Environment.MachineName)
        Dim reply As String() = SendInfo(MessageType.REGISTER, data, "").Split(":"c)
        If reply.Length < 6 OrElse reply(0) <> "ID" Then Return False
        SaveSetting(GSettings.ComputerID, reply(1))
        SaveSetting(GSettings.ClientID, reply(3))
        SaveSetting(GSettings.Password, New cSecurity(CStr(GlobalSettings(GSettings.SystemPassword))).PSDecrypt(reply(5)))
        LogError.LogEvent("Registered as computer " & reply(1))
        Return True
    End Function
End Module
