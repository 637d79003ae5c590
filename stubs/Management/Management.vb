' Stand-in for WMI (System.Management), Windows' own management service, which Mono does not
' implement: the class Win32_Service lists this machine's services by name, read from what it
' really has (systemd's service units and the init scripts of /etc/init.d), and WMI's dates are
' read as DMTF dates. Only the members that the control center calls.
Imports System.IO

Public Class ManagementClass
    Implements IDisposable
    Private ReadOnly m_Path As String

    Public Sub New(ByVal path As String)
        m_Path = path
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        If m_Path <> "Win32_Service" Then Throw New NotSupportedException("Only Win32_Service is served: " & m_Path)
        Dim names As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each folder As String In {"/etc/systemd/system", "/run/systemd/system", "/lib/systemd/system", "/usr/lib/systemd/system"}
            If Directory.Exists(folder) Then
                For Each unit As String In Directory.GetFiles(folder, "*.service")
                    ' A template unit (name@.service) is no service of its own.
                    If Not unit.EndsWith("@.service") Then names.Add(Path.GetFileNameWithoutExtension(unit))
                Next
            End If
        Next
        If Directory.Exists("/etc/init.d") Then
            For Each script As String In Directory.GetFiles("/etc/init.d")
                names.Add(Path.GetFileName(script))
            Next
        End If
        Dim result As New ManagementObjectCollection
        For Each name As String In names
            result.Add(New ManagementObject(name))
        Next
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Clear()
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly m_Name As String

    Friend Sub New(ByVal Name As String)
        m_Name = Name
    End Sub

    ''' <summary>A property of the object by name; a service has its Name.</summary>
    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            If propertyName = "Name" Then Return m_Name
            Throw New ArgumentException("Not found: " & propertyName)
        End Get
    End Property
End Class

Public NotInheritable Class ManagementDateTimeConverter
    ''' <summary>
    ''' A DMTF date (yyyyMMddHHmmss.ffffff, then the sign and minutes of its offset from UTC, e.g.
    ''' 20260105093000.000000+060) as local time.
    ''' </summary>
    Public Shared Function ToDateTime(ByVal dmtfDate As String) As DateTime
        Dim value As DateTime = DateTime.ParseExact(dmtfDate.Substring(0, 21), "yyyyMMddHHmmss.ffffff", Globalization.CultureInfo.InvariantCulture)
        Return DateTime.SpecifyKind(value.AddMinutes(-CInt(dmtfDate.Substring(21))), DateTimeKind.Utc).ToLocalTime
    End Function
End Class
