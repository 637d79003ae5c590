' Stand-in for Word automation, a word processor that can't be had here: documents hold plain
' text, and CheckSpelling checks it with Hunspell (the WeCantSpell.Hunspell package) against the
' system's en_US dictionary (Debian's hunspell-en-us, /usr/share/hunspell), asking about each
' unknown word in a small dialog as Word does. Only the members that the control center uses.
Imports WeCantSpell.Hunspell

''' <summary>
''' Documents hold only plain text; Visible is kept but shows no window, and Quit just empties the
''' open list and ignores SaveChanges, whereas Word's Quit can save changed documents or ask about
''' them.
''' </summary>
Public Class Application
    Public Property Visible As Boolean
    Public ReadOnly Property Documents As New Documents

    Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
        Documents.CloseAll()
    End Sub
End Class

Public Class Documents
    Private ReadOnly m_Open As New List(Of Document)

    Public Function Add() As Document
        Dim doc As New Document(Me)
        m_Open.Add(doc)
        Return doc
    End Function

    Friend Sub Remove(ByVal doc As Document)
        m_Open.Remove(doc)
    End Sub

    Friend Sub CloseAll()
        m_Open.Clear()
    End Sub
End Class

Public Class Range
    Public Property Text As String = ""
End Class

Public Class Document
    Private Shared s_Words As WordList
    Private ReadOnly m_Owner As Documents
    Public ReadOnly Property Content As New Range

    Friend Sub New(ByVal Owner As Documents)
        m_Owner = Owner
    End Sub

    ''' <summary>
    ''' SaveChanges is ignored and nothing is saved, unlike Word's Document.Close, which can save
    ''' the document or ask first.
    ''' </summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        m_Owner.Remove(Me)
    End Sub

    Private Shared Function Dictionary() As WordList
        If s_Words Is Nothing Then
            Dim strFile As String = "/usr/share/hunspell/en_US.dic"
            If Not IO.File.Exists(strFile) Then strFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "en_US.dic")
            s_Words = WordList.CreateFromFiles(strFile)
        End If
        Return s_Words
    End Function

    ''' <summary>
    ''' Asks about every word the dictionary doesn't know: change it (to a suggestion when
    ''' AlwaysSuggest is True), ignore it once or everywhere, or stop checking.
    ''' </summary>
    Public Sub CheckSpelling(Optional ByVal CustomDictionary As Object = Nothing, Optional ByVal IgnoreUppercase As Object = Nothing, Optional ByVal AlwaysSuggest As Object = Nothing)
        ' CustomDictionary is never read here, whereas Word also accepts words found in the custom
        ' dictionary that argument names.
        Dim words As WordList = Dictionary()
        Dim lstIgnore As New List(Of String)
        Dim intPos As Integer = 0
        Dim rx As New Text.RegularExpressions.Regex("[A-Za-z][A-Za-z']*")
        Do
            Dim m As Text.RegularExpressions.Match = rx.Match(Content.Text, intPos)
            If Not m.Success Then Exit Do
            intPos = m.Index + m.Length
            Dim strWord As String = m.Value.Trim("'"c)
            If lstIgnore.Contains(strWord) OrElse words.Check(strWord) Then Continue Do
            If CBool(If(IgnoreUppercase, False)) AndAlso strWord = strWord.ToUpper Then Continue Do
            Dim lstSuggest As New List(Of String)
            If CBool(If(AlwaysSuggest, True)) Then lstSuggest.AddRange(words.Suggest(strWord))
            Select Case AskWord(strWord, lstSuggest)
                Case DialogResult.Cancel
                    Exit Do
                Case DialogResult.Ignore
                    lstIgnore.Add(strWord)
                Case DialogResult.OK
                    Content.Text = Content.Text.Substring(0, m.Index) & m_Change & Content.Text.Substring(m.Index + m.Length)
                    intPos = m.Index + m_Change.Length
            End Select
        Loop
    End Sub

    Private m_Change As String

    ''' <summary>OK with m_Change to change the word, Retry to leave it this once, Ignore for everywhere.</summary>
    Private Function AskWord(ByVal Word As String, ByVal Suggestions As List(Of String)) As DialogResult
        Using frm As New Form, lbl As New Label, txt As New TextBox, lst As New ListBox, _
              btnChange As New Button, btnIgnore As New Button, btnIgnoreAll As New Button, btnCancel As New Button
            frm.Text = "Spelling"
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.ClientSize = New Drawing.Size(340, 200)
            frm.StartPosition = FormStartPosition.CenterScreen
            lbl.SetBounds(10, 10, 220, 20) : lbl.Text = "Not in dictionary: " & Word
            txt.SetBounds(10, 34, 220, 20) : txt.Text = If(Suggestions.Count > 0, Suggestions(0), Word)
            lst.SetBounds(10, 60, 220, 130) : lst.Items.AddRange(Suggestions.ToArray)
            AddHandler lst.SelectedIndexChanged, Sub() If lst.SelectedItem IsNot Nothing Then txt.Text = lst.SelectedItem.ToString
            btnChange.SetBounds(245, 34, 85, 25) : btnChange.Text = "Change" : btnChange.DialogResult = DialogResult.OK
            btnIgnore.SetBounds(245, 64, 85, 25) : btnIgnore.Text = "Ignore" : btnIgnore.DialogResult = DialogResult.Retry
            btnIgnoreAll.SetBounds(245, 94, 85, 25) : btnIgnoreAll.Text = "Ignore All" : btnIgnoreAll.DialogResult = DialogResult.Ignore
            btnCancel.SetBounds(245, 165, 85, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
            frm.Controls.AddRange(New Control() {lbl, txt, lst, btnChange, btnIgnore, btnIgnoreAll, btnCancel})
            frm.AcceptButton = btnChange
            frm.CancelButton = btnCancel
            Dim res As DialogResult = frm.ShowDialog()
            m_Change = txt.Text
            Return res
        End Using
    End Function
End Class
