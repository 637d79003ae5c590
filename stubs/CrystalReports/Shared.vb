' Part of the Crystal Reports stand-in (see Engine.vb).
Namespace [Shared]
    Public Enum ReportObjectKind
        TextObject
        SubreportObject
    End Enum

    ''' <summary>
    ''' Only three of the library's export formats; it has more.
    ''' </summary>
    Public Enum ExportFormatType
        WordForWindows
        PortableDocFormat
        Excel
    End Enum

    Public Class TableLogOnInfo
        Public ReadOnly Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class ConnectionInfo
        Public Property UserID As String
        Public Property Password As String
        Public Property ServerName As String
        Public Property DatabaseName As String
    End Class
End Namespace
