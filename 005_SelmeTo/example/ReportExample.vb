''' <summary>
''' Example caller of the Report dialog: shows it and, after Send, prints what was typed.
''' </summary>
Module ReportExample
    Sub Main()
        Dim dlg As New SelmeTo.Report()
        If dlg.ShowDialog() = DialogResult.OK Then
            Console.WriteLine("From: " & dlg.txtEmail.Text)
            Console.WriteLine("CC: " & dlg.txtCC.Text)
            Console.WriteLine("Subject: " & dlg.txtSubject.Text)
            Console.WriteLine("Text: " & dlg.Reporttext.Text)
            For Each item As MenuItem In dlg.ContextMenu1.MenuItems
                If item.Checked Then Console.WriteLine("Importance: " & item.Text)
            Next
        End If
    End Sub
End Module
