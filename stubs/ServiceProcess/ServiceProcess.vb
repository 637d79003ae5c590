' Stand-in for Windows' service control manager, the host that starts and stops services there
' (System.ServiceProcess.ServiceController), which Mono does not have. A service is known as Windows
' knows it, by its key HKLM\SYSTEM\CurrentControlSet\Services\<name> in Mono's registry, whose
' ImagePath is the command line that starts it. Start runs that command in a session of its own
' (setsid) and keeps its process ID in the key (ProcessId); Stop sends that process SIGTERM, on which
' mono-service runs the service's own stop. Only the members that the tray calls.
Imports Microsoft.Win32

Public Class ServiceController
    Implements IDisposable
    Private ReadOnly m_Name As String

    Public Sub New(ByVal name As String)
        m_Name = name
    End Sub

    Public Sub Start()
        Using key As RegistryKey = OpenService()
            If IsRunning(key) Then Throw New InvalidOperationException("An instance of the service " & m_Name & " is already running.")
            Dim info As New ProcessStartInfo("setsid", CStr(key.GetValue("ImagePath", ""))) With {.UseShellExecute = False}
            key.SetValue("ProcessId", Process.Start(info).Id)
        End Using
    End Sub

    Public Sub [Stop]()
        Using key As RegistryKey = OpenService()
            If Not IsRunning(key) Then Throw New InvalidOperationException("The service " & m_Name & " is not running.")
            Process.Start(New ProcessStartInfo("kill", "-TERM " & CStr(key.GetValue("ProcessId"))) With {.UseShellExecute = False}).WaitForExit()
            key.DeleteValue("ProcessId")
        End Using
    End Sub

    Public Sub Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    Private Function OpenService() As RegistryKey
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\" & m_Name, True)
        If key Is Nothing Then Throw New InvalidOperationException("Service " & m_Name & " was not found on computer '.'.")
        Return key
    End Function

    Private Shared Function IsRunning(ByVal key As RegistryKey) As Boolean
        Dim id As Object = key.GetValue("ProcessId")
        If id Is Nothing Then Return False
        Try
            Return Not Process.GetProcessById(CInt(id)).HasExited
        Catch ex As ArgumentException
            Return False
        End Try
    End Function
End Class
