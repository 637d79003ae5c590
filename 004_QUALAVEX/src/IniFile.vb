Imports System.IO

''' <summary>Reads and writes "key=value" entries of an .ini file's [section]s.</summary>
Friend Class IniFile
    Private m_Path As String

    Friend Sub New(ByVal Path As String)
        m_Path = Path
    End Sub

    ''' <summary>
    ''' Reads the file anew on each call, so a missing file throws; the value is everything after
    ''' the line's first "=", trimmed, so "Path = C:\a=b" gives "C:\a=b".
    ''' </summary>
    Friend Function GetString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Dim lines As String() = File.ReadAllLines(m_Path)
        Dim index As Integer = FindKey(lines, Section, Key)
        If index < 0 Then Return DefaultValue
        Return lines(index).Substring(lines(index).IndexOf("=") + 1).Trim
    End Function

    Friend Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As New List(Of String)(File.ReadAllLines(m_Path))
        Dim index As Integer = FindKey(lines.ToArray, Section, Key)
        If index >= 0 Then
            ' The line is replaced whole, so the spaces around "=" and the key's old casing are
            ' lost.
            lines(index) = Key & "=" & Value
        Else
            Dim sectionLine As Integer = lines.FindIndex(Function(l) l.Trim.ToLower = "[" & Section.ToLower & "]")
            If sectionLine < 0 Then
                lines.Add("[" & Section & "]")
                sectionLine = lines.Count - 1
            End If
            ' A new key goes right below its section's header; a missing section is first appended
            ' at the end of the file.
            lines.Insert(sectionLine + 1, Key & "=" & Value)
        End If
        File.WriteAllLines(m_Path, lines.ToArray)
    End Sub

    ''' <summary>The line of Key in Section, or -1.</summary>
    Private Function FindKey(ByVal Lines As String(), ByVal Section As String, ByVal Key As String) As Integer
        Dim inSection As Boolean = False
        For i As Integer = 0 To Lines.Length - 1
            Dim line As String = Lines(i).Trim
            ' Any header line switches the section, and lines before the first header belong to
            ' none, so their keys are never found.
            If line.StartsWith("[") Then
                inSection = (line.ToLower = "[" & Section.ToLower & "]")
            ElseIf inSection AndAlso line.IndexOf("=") > 0 AndAlso line.Substring(0, line.IndexOf("=")).Trim.ToLower = Key.ToLower Then
                Return i
            End If
        Next
        Return -1
    End Function
End Class
