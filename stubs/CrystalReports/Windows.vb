' Part of the Crystal Reports stand-in (see Engine.vb): the Windows viewer, which renders no
' report; it shows which report it was given and with what selection formula.
Namespace Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private m_ReportSource As Object

        Public Property ReportSource As Object
            Get
                Return m_ReportSource
            End Get
            Set(ByVal Value As Object)
                m_ReportSource = Value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim doc As CrystalReports.Engine.ReportDocument = TryCast(m_ReportSource, CrystalReports.Engine.ReportDocument)
            Dim strText As String = "No report"
            If doc IsNot Nothing Then strText = "Report: " & doc.FileName & vbCrLf & "Selection: " & doc.RecordSelectionFormula
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, strText, Font, ClientRectangle, ForeColor, _
                System.Windows.Forms.TextFormatFlags.WordBreak Or System.Windows.Forms.TextFormatFlags.Left)
        End Sub
    End Class
End Namespace
