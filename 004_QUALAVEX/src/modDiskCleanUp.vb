' Measures, and optionally deletes, files that match configured cleanup rules, and returns the
' total bytes found as text. CleanDisk expands each rule's location, where a "*" stands for every
' subfolder of the path before it. CleanDirectory applies the rule's name pattern, age limit and
' recursion to each folder. WOW64 redirection is disabled for the run and restored afterwards.
Imports System.Text.RegularExpressions

Module modDiskCleanUp
    ''' <summary>
    ''' With CleanUp False nothing is deleted, and the byte total is just a count. The result is
    ''' that total, "No Temp Definitions." or "ERROR: " plus a message, because an exception ends
    ''' the run and drops the partial total.
    ''' </summary>
    Friend Function CleanDisk(ByVal CleanUp As Boolean) As String
        Dim ReturnVal As Integer
        DisableWOW()
        Try
            If Settings.GlobalSettings.Item(Settings.GSettings.TempLoc) IsNot Nothing Then
                Dim DiskCleanUps As ArrayList = DirectCast(Settings.GlobalSettings.Item(Settings.GSettings.TempLoc), ArrayList)
                For Each tmpCleanup As DiskCleanUp In DiskCleanUps
                    Dim strfolder As String = System.Environment.ExpandEnvironmentVariables(RegReplace(tmpCleanup.Location))
                    If strfolder.IndexOf("*"c) = -1 Then
                        ' No Wild Card
                        ReturnVal += CleanDirectory(strfolder, tmpCleanup, CleanUp)
                        Threading.Thread.Sleep(10)
                    Else
                        ' Each dir
                        Dim spath As String = strfolder.Substring(strfolder.IndexOf("*"c) + 1)
                        strfolder = strfolder.Substring(0, strfolder.Length - spath.Length - 1)
                        If System.IO.Directory.Exists(strfolder) Then
                            For Each cdir As String In System.IO.Directory.GetDirectories(strfolder)
                                ReturnVal += CleanDirectory(cdir & "\" & spath.TrimStart("\"c), tmpCleanup, CleanUp)
                                Threading.Thread.Sleep(10)
                            Next
                        End If
                    End If
                Next
                DiskCleanUps = Nothing
            Else
                CleanDisk = "No Temp Definitions."
            End If
        Catch ex As Exception
            CleanDisk = "ERROR: " & ex.Message
            LogError.LogEvent("Disk CleanUp " & ex.Message)
        End Try
        EnableWOW()
        ' The return variable is still Nothing only when no message was set, so the byte total
        ' becomes the result.
        If CleanDisk Is Nothing Then CleanDisk = CStr(ReturnVal)
    End Function
    Private Function CleanDirectory(ByVal Path As String, ByVal cl As DiskCleanUp, ByVal CleanUp As Boolean) As Integer
        Dim dirsize As Integer = 0
        If System.IO.Directory.Exists(Path) Then
            For Each cfile As System.IO.FileInfo In (New System.IO.DirectoryInfo(Path)).GetFiles
                If Regex.IsMatch(cfile.Name, cl.Match) Then
                    ' Keep counts days. With Keep 7, a file last written 3 days ago is left alone,
                    ' while one from 10 days ago is counted and, when cleaning, deleted. Keep 0
                    ' turns the age check off.
                    If cl.Keep <> 0 Then
                        Dim span As TimeSpan = Now.Subtract(cfile.LastWriteTime)
                        If span.TotalDays <= cl.Keep Then
                            Continue For
                        End If
                    End If
                    ' Converting or summing past Integer.MaxValue bytes throws OverflowException,
                    ' and a failed Delete also throws. Either one ends the whole run through
                    ' CleanDisk's Catch.
                    dirsize += CInt(cfile.Length)
                    If CleanUp Then cfile.Delete()
                End If
                Threading.Thread.Sleep(0)
            Next
            ' Any positive SubDirs applies the same rule at every depth below Path.
            If cl.SubDirs > 0 Then
                Dim subdir() As String = System.IO.Directory.GetDirectories(Path)
                For Each sdir As String In subdir
                    dirsize += CleanDirectory(sdir, cl, CleanUp)
                Next
            End If
        End If
        Return dirsize
    End Function
#Region "Structures"
    Public Structure DiskCleanUp
        Public id As Integer
        Public Location As String
        Public SubDirs As Integer
        Public Keep As Integer
        ''' <summary>
        ''' Match is a regular expression tested against the file name only, and it matches anywhere
        ''' in the name unless anchored.
        ''' </summary>
        Public Match As String
        Public Sub New(ByVal i As Integer, ByVal l As String, ByVal s As Integer, ByVal k As Integer, ByVal m As String)
            id = i
            Location = l
            SubDirs = s
            Keep = k
            Match = m
        End Sub
    End Structure
#End Region
End Module
