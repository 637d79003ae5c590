Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>File names and paths of startup entries and clean-up folders.</summary>
Friend Module modFileDirectory
    ''' <summary>
    ''' The full path of a bare file name, searched like Windows' SearchPath: the current folder,
    ''' then each folder of PATH. "" when it is not found.
    ''' </summary>
    Friend Function FindFile(ByVal Filename As String) As String
        Try
            Dim folders As New List(Of String) From {Directory.GetCurrentDirectory()}
            folders.AddRange(Environment.GetEnvironmentVariable("PATH").Split(Path.PathSeparator))
            For Each folder As String In folders
                If folder <> "" AndAlso File.Exists(Path.Combine(folder, Filename)) Then Return Path.Combine(folder, Filename)
            Next
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>The part after the last "\".</summary>
    Friend Function GetFileName(ByVal FilePath As String) As String
        Return FilePath.Substring(FilePath.LastIndexOf("\"c) + 1)
    End Function

    ''' <summary>The extension with its dot, lower case (".lnk"); "" when there is none.</summary>
    Friend Function GetFileExtension(ByVal FilePath As String) As String
        Dim name As String = GetFileName(FilePath)
        If name.IndexOf("."c) < 0 Then Return ""
        Return name.Substring(name.LastIndexOf("."c)).ToLower
    End Function

    ''' <summary>
    ''' RegReplacement syntax: each "{HIVE\key\path:Value}" in a path becomes that registry value,
    ''' e.g. "{HKLM\SOFTWARE\App:InstallDir}\run.exe". Braces that hold no such reference (GUIDs)
    ''' stay as they are.
    ''' </summary>
    Friend Function RegReplace(ByVal Value As String) As String
        Return Regex.Replace(Value, "\{(HK[^{}:]*\\[^{}:]+:[^{}]*)\}", Function(m As Match) modRegistry.RegRead(m.Groups(1).Value))
    End Function
End Module
