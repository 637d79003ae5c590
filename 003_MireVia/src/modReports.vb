Imports CrystalDecisions.CrystalReports.Engine

''' <summary>Crystal reports from the LTShare\Reports folder, shown in a viewer window.</summary>
Module modReports

    ''' <summary>
    ''' Opens ReportName (a path under LTShare, e.g. "\Reports\Ticket.rpt") with the records that
    ''' SelectionFormula selects, logged on as the technician. Title replaces the report's
    ''' "Every Client, Location and Computer" heading and names the window, which becomes an MDI
    ''' child of Owner when Owner is an MDI container.
    ''' </summary>
    Friend Sub RunReport(ByVal ReportName As String, ByVal SelectionFormula As String, ByVal Title As String, ByVal Owner As Form)
        Dim strFile As String = g_LTConfig("LTShare").ToString.TrimEnd("\"c) & ReportName
        If Not IO.File.Exists(strFile) Then
            MsgBox("The report " & strFile & " was not found.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim csb As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(g_dbConn.Conn)
        Dim doc As New ReportDocument
        doc.Load(strFile)
        doc.SetDatabaseLogon(csb.UserID, csb.Password)
        doc.RecordSelectionFormula = SelectionFormula
        If Title <> "" Then
            For Each sec As Section In doc.ReportDefinition.Sections
                For Each obj As ReportObject In sec.ReportObjects
                    If TypeOf obj Is TextObject AndAlso CType(obj, TextObject).Text = "Every Client, Location and Computer" Then CType(obj, TextObject).Text = Title
                Next
            Next
        End If
        Dim frm As New Form
        frm.Text = IO.Path.GetFileNameWithoutExtension(strFile) & If(Title <> "", " - " & Title, "")
        frm.Size = New Size(800, 600)
        frm.Controls.Add(New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .ReportSource = doc})
        If Owner IsNot Nothing AndAlso Owner.IsMdiContainer Then frm.MdiParent = Owner
        ' Without the main window (the report at logout) no message loop runs, and the window is
        ' shown modally. (Under Mono Application.MessageLoop turns False once any dialog closes.)
        If objFrmMain IsNot Nothing AndAlso objFrmMain.Visible Then frm.Show() Else frm.ShowDialog()
    End Sub

End Module
