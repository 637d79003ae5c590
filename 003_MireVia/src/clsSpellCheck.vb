Imports Word = Microsoft.Office.Interop.Word

''' <summary>Spelling checks through Word, started once when the LoadWord setting is on.</summary>
Friend Class clsSpellCheck
    Private m_Word As Word.Application

    Public Sub New()
        m_Word = New Word.Application
        m_Word.Visible = False
    End Sub

    ''' <summary>The text after Word's spelling check; AlwaysSuggest offers corrections for each unknown word.</summary>
    Friend Function CheckSpelling(ByVal Text As String, ByVal AlwaysSuggest As Boolean) As String
        Dim doc As Word.Document = m_Word.Documents.Add()
        Try
            doc.Content.Text = Text
            doc.CheckSpelling(AlwaysSuggest:=AlwaysSuggest)
            Return doc.Content.Text
        Finally
            doc.Close(SaveChanges:=False)
        End Try
    End Function

    Friend Sub Close()
        m_Word.Quit(SaveChanges:=False)
    End Sub
End Class
