Imports System.Text.RegularExpressions
Imports System.IO
Module modLinks

#Region "LinkStartup"

    ''' <summary>
    ''' Scans the branded subfolder of the user's Favorites, creating it if needed, then each
    ''' immediate subfolder, one level deep only. Each folder's rows go to the database as a
    ''' separate statement.
    ''' </summary>
    Friend Sub LinkStartup(ByRef odb As db)
        ' The Favorites shell-folder value can hold variables such as %USERPROFILE%, so it is
        ' expanded before use.
        Dim BaseDir As String = System.Environment.ExpandEnvironmentVariables(RegRead("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\User Shell Folders:Favorites")) & "\" & CType(Settings.Branding.Item(10), String)
        If Not Directory.Exists(BaseDir) Then Directory.CreateDirectory(BaseDir)

        odb.Execute(ScanLinkDirectory(BaseDir))

        Dim strPath As String
        For Each strPath In Directory.GetDirectories(BaseDir)

            odb.Execute(ScanLinkDirectory(strPath))
        Next

    End Sub

    ''' <summary>
    ''' Builds one multi-row insert: URL from the first "URL=" line, name from the file name minus
    ''' its last extension, category from the folder's own name. For example, "Docs\Intranet.url"
    ''' gives name "Intranet" and category "Docs". An empty folder yields "".
    ''' </summary>
    Friend Function ScanLinkDirectory(ByVal path As String) As String
        Dim str As String = ""
        For Each sFile As String In Directory.GetFiles(path)
            If File.Exists(sFile) Then
                Dim sr As New StreamReader(sFile)
                Dim content As String = sr.ReadToEnd()
                sr.Close()
                Dim oMatch As Match = Regex.Match(content, "URL=(.*)")
                ' The regex dot stops at a line feed but not at a carriage return, so the CR of a
                ' CRLF line is trimmed here.
                Dim Link As String = oMatch.Groups(1).ToString.TrimEnd(ControlChars.Cr)
                Dim Name As String = sFile.Substring(sFile.LastIndexOfAny("\/".ToCharArray) + 1)
                If Name.LastIndexOf(".") >= 0 Then Name = Name.Substring(0, Name.LastIndexOf("."))
                Dim Group As String = path.Substring(path.LastIndexOfAny("\/".ToCharArray) + 1)

                str = str & "(" & CheckString(Name, ",") & CheckString(Link, ",") & CheckString(Group, "),")
            End If
        Next
        If str.Length > 1 Then
            ' IGNORE skips rows that duplicate an existing key, so rescanning at every start does
            ' not fail on links already stored.
            str = "Insert IGNORE into links(Name,URL,Category) Values" & str.TrimEnd(",")
        End If
        Return str
    End Function

#End Region

End Module
