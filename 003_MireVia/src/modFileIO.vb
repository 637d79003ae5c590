Imports System.IO
Imports System.Reflection

Module modFileIO

    ''' <summary>
    ''' Takes everything after the last backslash or forward slash, so mixed separators work:
    ''' "C:\data/in\report.rpt" gives "report.rpt". A string with neither separator comes back
    ''' whole.
    ''' </summary>
    Friend Function GetFileName(ByVal Path As String) As String
        If Path.IndexOfAny("\/".ToCharArray) > -1 Then
            Return Path.Substring(Path.LastIndexOfAny("\/".ToCharArray) + 1)
        Else
            Return Path
        End If
    End Function

    ''' <summary>
    ''' Returns the text after the last dot, trimmed and lower-cased, so "Logo.PNG " gives "png".
    ''' With no dot, LastIndexOf gives -1 and the whole name comes back lower-cased. A Nothing name
    ''' throws and yields "fff".
    ''' </summary>
    Friend Function GetFileExtension(ByVal FileName As String) As String
        Try
            Return FileName.Substring(FileName.LastIndexOf(".") + 1).Trim.ToLower
        Catch
            Return "fff"
        End Try

    End Function

    ''' <summary>
    ''' Copies a resource embedded in the entry assembly to disk and returns True. When no resource
    ''' matches, it returns False and writes nothing.
    ''' </summary>
    Friend Function ExtractFile(ByVal FileName As String, ByVal Location As String) As Boolean
        ' A resource name is the assembly name, a dot, then the path with both separators turned
        ' into dots, so "Images\logo.png" becomes "<AssemblyName>.Images.logo.png". A leading dot
        ' on the name takes the place of the joining dot.
        Dim istream As Stream = Assembly.GetEntryAssembly.GetManifestResourceStream(Assembly.GetEntryAssembly.GetName.Name.ToString & IIf(FileName.StartsWith("."), "", ".") & FileName.Replace("\", ".").Replace("/", "."))
        If Not istream Is Nothing Then
            Dim bytes() As Byte
            Dim bCount As Integer


            ' Location is joined to the name with no separator, so it must end with one.
            ' Environment variables in the joined path are expanded, and FileMode.Create
            ' overwrites an existing file.
            Dim fStream As FileStream = New FileStream(System.Environment.ExpandEnvironmentVariables(Location & FileName.TrimStart(".")), FileMode.Create, FileAccess.Write, FileShare.None)

            ReDim bytes(istream.Length)
            ' Only one Read call is made, and only the byte count it returns is written.
            bCount = istream.Read(bytes, 0, istream.Length)

            fStream.Write(bytes, 0, bCount)
            fStream.Close()

            istream.Close()
            istream = Nothing
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Never returns Nothing, because a missing resource gives a blank 10 by 10 bitmap. The lookup
    ''' uses the executing assembly, while ExtractFile and GetIcon use the entry assembly.
    ''' </summary>
    Friend Function GetImage(ByVal ImageName As String) As Image
        Dim img As Image
        Dim istream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name.ToString & IIf(ImageName.StartsWith("."), "", ".") & ImageName.Replace("\", ".").Replace("/", "."))
        If Not istream Is Nothing Then
            ' GDI+ needs a bitmap's source stream open for the bitmap's lifetime, so the image is
            ' copied into a second Bitmap before the stream is closed.
            Using tmp As New Bitmap(istream)
                img = New Bitmap(tmp)
            End Using
            istream.Close()
            istream = Nothing
        Else
            img = New Bitmap(10, 10)
        End If
        Return img
    End Function

    ''' <summary>
    ''' Returns Nothing when no resource matches the name.
    ''' </summary>
    Friend Function GetIcon(ByVal ImageName As String) As Icon
        Dim oIcon As Icon
        Dim istream As Stream = Assembly.GetEntryAssembly.GetManifestResourceStream(Assembly.GetEntryAssembly.GetName.Name.ToString & IIf(ImageName.StartsWith("."), "", ".") & ImageName.Replace("\", ".").Replace("/", "."))
        If Not istream Is Nothing Then
            oIcon = New Icon(istream)
            istream.Close()
            istream = Nothing
        End If
        Return oIcon
    End Function

    ''' <summary>
    ''' The caller owns the returned stream and must close it. Nothing means no resource matched.
    ''' </summary>
    Friend Function GetRStream(ByVal ImageName As String) As Stream
        Dim istream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream(Assembly.GetExecutingAssembly.GetName.Name.ToString & IIf(ImageName.StartsWith("."), "", ".") & ImageName.Replace("\", ".").Replace("/", "."))

        Return istream
    End Function

    ''' <summary>
    ''' Has LibWrap.SearchPath fill a 260-character buffer and keeps the first retLen characters. A
    ''' zero length gives "", and an exception leaves the result Nothing.
    ''' </summary>
    Public Function FindFile(ByVal Filename As String) As String
        Dim lpBuffer As String
        Dim retLen As Integer

        lpBuffer = New String(" "c, 260)

        Try

            retLen = LibWrap.SearchPath(Nothing, Filename, Nothing, Len(lpBuffer), lpBuffer, 0)

            If retLen Then
                FindFile = Trim(lpBuffer.Substring(0, retLen))
            Else
                FindFile = ""
            End If

        Catch
        End Try


        lpBuffer = Nothing
    End Function


    ''' <summary>
    ''' Returns the full path of a file whose lower-cased name equals filename, so filename must
    ''' already be lower case. A match in a subdirectory, searched depth first, replaces a match in
    ''' dn itself, and the first subdirectory with a hit ends the loop. Any exception, such as a
    ''' folder that cannot be listed, makes that branch return Nothing, which the parent's &lt;&gt;
    ''' "" test treats as empty.
    ''' </summary>
    Public Function FindFilesLong(ByVal dn As String, ByVal filename As String) As String
        'Added this function so we only do one scan of the system. Previously we were
        'doing a recursive search of the the filesystem for each executable (graphvis.exe, winword.exe, etc)
        'This was killing performance on large systems.
        Try
            Dim fsRet As String
            Dim sFile As String
            Dim files() As String = Directory.GetFiles(dn)
            Dim dirName As String
            Dim dirs() As String = Directory.GetDirectories(dn)
            Dim fsrd As String

            For Each sFile In files
                If InStr(sFile, "\") > 0 Then

                    If sFile.Substring(sFile.LastIndexOf("\") + 1).ToLower = filename Then
                        fsRet = sFile
                    End If
                Else
                    ' When the path has no backslash, the name is taken after the last colon, as
                    ' in "C:tool.exe".
                    If sFile.Substring(sFile.LastIndexOf(":") + 1).ToLower = filename Then
                        fsRet = sFile
                    End If
                End If
                ' Together with the sleep per directory, this adds 5 ms for each entry, so
                ' scanning 10,000 entries takes at least 50 seconds.
                System.Threading.Thread.Sleep(5)
            Next

            For Each dirName In dirs
                'calls itself recursively
                fsrd = FindFilesLong(dirName, filename)
                If fsrd <> "" Then
                    fsRet = fsrd
                    Exit For

                End If
                System.Threading.Thread.Sleep(5)
            Next

            files = Nothing
            dirs = Nothing
            Return fsRet

        Catch ex As Exception
        End Try
    End Function


End Module
