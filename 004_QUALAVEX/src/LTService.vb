Imports System.Collections.Specialized
Imports System.ServiceProcess

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("QUALAVEX.Tests")>

''' <summary>
''' The agent service "LTService" (run by mono-service). It loads its settings, signs up with
''' Dataserver.aspx when it has no ComputerID, fetches its definitions (CMD 6), then polls its
''' schedule (CMD 4) every minute, running the commands each reply brings, and the startup scan
''' and event logs every Schedule minutes when the schedule turns them on.
''' </summary>
Public Class LTService
    Inherits ServiceBase

    Private Const PollInterval As Integer = 60000
    Private WithEvents tmrPoll As New System.Timers.Timer(1000)
    Private LastScans As Date = Date.MinValue

    Public Sub New()
        ServiceName = "LTService"
    End Sub

    Public Shared Sub Main()
        ServiceBase.Run(New LTService())
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Settings.LoadSettings()
        Try
            GlobalSettings(GSettings.Compatiblity) = CompatiblityLevel()
        Catch ex As Exception
            LogError.LogEvent("Compatiblity " & ex.Message)
        End Try
        tmrPoll.AutoReset = False
        tmrPoll.Start()
    End Sub

    Protected Overrides Sub OnStop()
        tmrPoll.Stop()
    End Sub

    Private Sub tmrPoll_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrPoll.Elapsed
        Try
            Poll()
        Catch ex As Exception
            LogError.LogEvent("Poll " & ex.Message)
        End Try
        tmrPoll.Interval = PollInterval
        tmrPoll.Start()
    End Sub

    ''' <summary>One contact with the server.</summary>
    Friend Sub Poll()
        If CInt(GlobalSettings(GSettings.ComputerID)) = 0 AndAlso Not Register() Then Exit Sub
        If GlobalSettings(GSettings.StartupDefs) Is Nothing Then UpdateConfig()
        ' Schedule:SystemInv:DriveInv:ProcessInv:SpywareScan:SoftwareInv:EventScan:PrinterScan:Propagate:NetAnalisys
        Dim reply As String = SendInfo(MessageType.SCHEDULE, New NameValueCollection, "")
        Dim schedule As String() = Split(reply, "|||")(0).Split(":"c)
        ProcessIncomingCommands(reply)
        If schedule.Length < 10 OrElse Now < LastScans.AddMinutes(CInt(schedule(0))) Then Exit Sub
        LastScans = Now
        If schedule(4) <> "0" Then StartupScan()
        If schedule(6) <> "0" Then SendEventLogs()
    End Sub
End Class
