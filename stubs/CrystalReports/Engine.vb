' Stand-in for Crystal Reports, a report renderer that can't be had here: it keeps which report
' was asked for and with what selection formula, and renders no report. Only the types and
' members that the programs use.
Imports CrystalDecisions.Shared

Namespace CrystalReports.Engine
    Public Class ReportDocument
        Public Property FileName As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Database As New Database

        Public Sub Load(ByVal FileName As String)
            Me.FileName = FileName
        End Sub

        Public Sub SetDatabaseLogon(ByVal User As String, ByVal Password As String)
        End Sub

        ''' <summary>Unloads the report: the stand-in forgets which one it was.</summary>
        Public Sub Close()
            FileName = ""
            RecordSelectionFormula = ""
        End Sub

        ''' <summary>The report asked for and its selection formula, as text.</summary>
        Public Function ExportToStream(ByVal FormatType As ExportFormatType) As IO.Stream
            Return New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(FileName & vbCrLf & RecordSelectionFormula))
        End Function
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As New List(Of ReportObject)
    End Class

    Public Class ReportObject
        Public Property Kind As ReportObjectKind
    End Class

    Public Class TextObject
        Inherits ReportObject
        Public Property Text As String = ""
    End Class

    Public Class SubreportObject
        Inherits ReportObject
        Public Property SubreportName As String = ""

        Public Function OpenSubreport(ByVal Name As String) As ReportDocument
            Return New ReportDocument With {.FileName = Name}
        End Function
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class Table
        Public Sub ApplyLogOnInfo(ByVal LogOnInfo As TableLogOnInfo)
        End Sub
    End Class
End Namespace
