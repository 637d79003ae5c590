Imports System.IO
Imports System.Text

''' <summary>Shell work done without the Windows shell.</summary>
Friend Module SystemCmds
    ''' <summary>
    ''' The target of a Windows shortcut (.lnk), read from the file's LinkInfo local base path;
    ''' "" when the file holds none.
    ''' </summary>
    Friend Function GetShortCutTarget(ByVal LinkPath As String) As String
        Try
            Dim data As Byte() = File.ReadAllBytes(LinkPath)
            Dim flags As Integer = BitConverter.ToInt32(data, &H14)
            Dim pos As Integer = &H4C
            ' HasLinkTargetIDList: skip the ID list (a 2-byte size, then the list).
            If (flags And 1) <> 0 Then pos += 2 + BitConverter.ToUInt16(data, pos)
            ' HasLinkInfo: the local base path is a NUL-ended ANSI string at its offset.
            If (flags And 2) = 0 Then Return ""
            Dim start As Integer = pos + BitConverter.ToInt32(data, pos + 16)
            Dim ending As Integer = Array.IndexOf(data, CByte(0), start)
            Return Encoding.Default.GetString(data, start, ending - start)
        Catch
            Return ""
        End Try
    End Function
End Module
