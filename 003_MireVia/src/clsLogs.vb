''' <summary>
''' One computer's event logs as the agent sends them: per log, entries separated by ":::" whose
''' fields are separated by ",,,".
''' </summary>
Friend Class clsLogs
    Public SystemLog As String = ""
    Public SoftwareLog As String = ""
    Public SecurityLog As String = ""
    Public ADSLog As String = ""
    Public FRSLog As String = ""
    Public DNSLog As String = ""
    Public OtherLogs As String = ""
End Class
