' Part of the Crystal Reports stand-in (see Engine.vb): the web viewer, which renders no report;
' it shows which report it was given and with what selection formula.
Imports System.Web.UI

Namespace Web
    Public Class CrystalReportViewer
        Inherits System.Web.UI.WebControls.WebControl
        Public Property DisplayToolbar As Boolean = True
        Public Property DisplayGroupTree As Boolean = True
        Public Property SeparatePages As Boolean = True
        Public Property ReportSource As Object

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim doc As CrystalReports.Engine.ReportDocument = TryCast(ReportSource, CrystalReports.Engine.ReportDocument)
            If doc Is Nothing Then Return
            writer.Write("Report: ")
            writer.WriteEncodedText(doc.FileName)
            writer.WriteBreak()
            writer.Write("Selection: ")
            writer.WriteEncodedText(doc.RecordSelectionFormula)
        End Sub
    End Class
End Namespace
