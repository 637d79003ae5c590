' Part of the Crystal Reports stand-in (see Engine.vb): the web viewer, which renders nothing.
Namespace Web
    Public Class CrystalReportViewer
        Inherits System.Web.UI.WebControls.WebControl
        Public Property DisplayToolbar As Boolean = True
        Public Property DisplayGroupTree As Boolean = True
        Public Property SeparatePages As Boolean = True
        Public Property ReportSource As Object
    End Class
End Namespace
