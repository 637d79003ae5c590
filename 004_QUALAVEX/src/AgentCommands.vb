Imports System.Collections.Specialized
Imports System.Web

''' <summary>
''' What the agent does with Dataserver's replies: "data|||Compress(commands)|||login", each command
''' "CmdID*!*Command*!*Parameters!|!". It runs the commands its code serves, by the numbers the
''' control center sends, and reports every command's result (CMD 2).
''' </summary>
Friend Module AgentCommands
    Friend Const UpdateEventLogs As Integer = 16
    Friend Const CleanTempFiles As Integer = 204
    ' Startup items: "Mode|path" for AutoStartupDelete; a file to delete at the next boot.
    Friend Const RemoveStartupItem As Integer = 27
    Friend Const DeleteStartupFileAtBoot As Integer = 28

    ''' <summary>Runs the commands of a reply; True when the server accepted the login.</summary>
    Friend Function ProcessIncomingCommands(ByVal Reply As String) As Boolean
        Dim parts As String() = Split(Reply, "|||")
        ' The server does not know this ComputerID: sign up again on the next poll.
        If parts(0) = "911911911" Then SaveSetting(GSettings.ComputerID, "0")
        If parts.Length < 3 OrElse parts(2).Length <= 2 Then Return False
        If parts(1) <> "" Then
            For Each command As String In Split(Uncompress(parts(1)), "!|!")
                If command <> "" Then RunCommand(Split(command, "*!*"))
            Next
        End If
        Return True
    End Function

    ''' <summary>Runs one command (CmdID, Command, Parameters) and sends its exit code and output.</summary>
    Private Sub RunCommand(ByVal Fields As String())
        Dim exitCode As Integer = NATExitCode.Success
        Dim output As String = ""
        Try
            Select Case CInt(Fields(1))
                Case UpdateEventLogs
                    If Not SendEventLogs() Then exitCode = NATExitCode.Failure
                Case CleanTempFiles
                    output = CleanDisk(True)
                Case RemoveStartupItem
                    exitCode = AutoStartupDelete(Fields(2).Substring(Fields(2).IndexOf("|") + 1), CInt(Fields(2).Substring(0, Fields(2).IndexOf("|"))))
                Case DeleteStartupFileAtBoot
                    exitCode = AutoStartupDeleteBoot(Fields(2))
                Case Else
                    exitCode = NATExitCode.Failure
                    output = "Command " & Fields(1) & " is not served by this agent."
            End Select
        Catch ex As Exception
            exitCode = NATExitCode.Failure
            output = ex.Message
        End Try
        Dim result As New NameValueCollection
        result.Add("D", Fields(0))
        result.Add("E", CStr(exitCode))
        result.Add("R", Fields(1))
        If output <> "" Then result.Add("O", Compress(output))
        ProcessIncomingCommands(SendInfo(MessageType.COMMANDRESULT, result, ""))
    End Sub

    ''' <summary>
    ''' Fetches the definitions (CMD 6: "startup defs;virus scanners;disk clean-ups", each item
    ''' ended by "|", URL-encoded text) into GSettings.StartupDefs and GSettings.TempLoc.
    ''' </summary>
    Friend Function UpdateConfig() As Boolean
        Dim reply As String = SendInfo(MessageType.CONFIG, New NameValueCollection, "")
        Dim config As String() = Uncompress(Split(reply, "|||")(0)).Split(";"c)
        If config.Length < 3 Then Return False
        Dim defs As New ArrayList
        For Each item As String In config(0).Split("|"c)
            Dim f As String() = item.Split(":"c)
            If f.Length = 4 Then defs.Add(New AutoStartupDef(CInt(f(0)), CInt(f(1)), HttpUtility.UrlDecode(f(2)), CInt(f(3))))
        Next
        Dim cleanups As New ArrayList
        For Each item As String In config(2).Split("|"c)
            Dim f As String() = item.Split(":"c)
            If f.Length = 5 Then cleanups.Add(New DiskCleanUp(CInt(f(0)), HttpUtility.UrlDecode(f(1)), CInt(f(2)), CInt(f(3)), HttpUtility.UrlDecode(f(4))))
        Next
        GlobalSettings(GSettings.StartupDefs) = defs
        GlobalSettings(GSettings.TempLoc) = cleanups
        Return ProcessIncomingCommands(reply)
    End Function
End Module
