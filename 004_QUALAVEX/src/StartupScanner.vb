Option Explicit On
Imports System.ServiceProcess
Imports System.Threading
Imports System.IO
Imports System.Timers
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Microsoft.Win32
Module StartupScanner
    ''' <summary>
    ''' The form of Location depends on LType; see the cases in StartupScan.
    ''' </summary>
    Public Structure AutoStartupDef
        Public id As Integer
        Public LType As Integer
        Public Location As String
        Public RemoveMethod As Integer
        Public Sub New(ByVal i As Integer, ByVal lt As Integer, ByVal l As String, ByVal r As Integer)
            id = i
            LType = lt
            Location = l
            RemoveMethod = r
        End Sub
    End Structure
    ''' <summary>
    ''' This reduces a startup command to the file it runs. For example, "rundll32.exe
    ''' shell32.dll,Control_RunDLL" becomes "shell32.dll".
    ''' </summary>
    Friend Function CleanFilePath(ByVal Path As String) As String
        Path = Path.Replace("""", "")
        Path = Path.Replace("'", "")
        ' Both host names are 12 characters long. When the command starts with one, its argument
        ' (the DLL or program) becomes the path. When rundll32.exe appears later, the text is cut
        ' just after it, keeping the host path.
        If Path.ToLower.StartsWith("rundll32.exe") Or Path.ToLower.StartsWith("regsvr32.exe") Then
            Path = Path.Substring(12).Trim()
        ElseIf Path.ToLower.IndexOf("rundll32.exe") > -1 Then
            Path = Path.Substring(0, Path.ToLower.IndexOf("rundll32.exe") + 12).Trim()
        End If
        ' Cutting at the comma drops a rundll32 entry point name.
        If Path.IndexOf(",") > -1 Then
            Path = Path.Substring(0, Path.IndexOf(","))
        End If
        ' Arguments are dropped at the first space after the first dot, so "C:\App\run.exe /min"
        ' becomes "C:\App\run.exe".
        If Path.IndexOf(".") > -1 Then
            If Path.IndexOf(" ", Path.IndexOf(".")) > -1 Then
                Path = (Path.Substring(0, Path.IndexOf(" ", Path.IndexOf("."))))
            End If
        End If
        Return Path
    End Function
    Friend Function IsGuid(ByVal Guid As String) As Boolean
        Try
            If Guid Is Nothing Then Return False
            ' 38 is 32 hex digits, four hyphens and two braces. With the length fixed, the
            ' 38-character pattern can only match the whole string.
            If Guid.Length <> 38 Then Return False
            Return Regex.IsMatch(Guid, Replace("{########-####-####-####-############}", "#", "[0-9A-Fa-f]"))
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' This reads the default value of CLSID\{guid}\InprocServer32. It returns "" when the key is
    ''' missing or the value is neither a full path nor a bare file name. A bare name is resolved
    ''' through FindFile.
    ''' </summary>
    Friend Function LookupGuidFile(ByVal Guid As String) As String
        Dim Regkey As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & Guid & "\InprocServer32")
        If Regkey Is Nothing Then Return ""
        Dim Path As String = Regkey.GetValue("", "")
        If Not IsPath(Path) Then
            If IsFilename(Path) Then
                Path = modFileDirectory.FindFile(Path)
            Else
                Path = ""
            End If
        End If
        Regkey.Close()
        Regkey = Nothing
        Return Path
    End Function
    Friend Function LookupGuid(ByVal Guid As String) As String
        Dim Regkey As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID").OpenSubKey(Guid)
        ' "NotFound" is returned when the CLSID key has no default value.
        Dim Value As String = Regkey.GetValue("", "NotFound")
        Regkey.Close()
        Regkey = Nothing
        Return Value
    End Function

    Friend Function IsPath(ByVal Path As String) As Boolean
        ' This needs a drive letter, ":\" and then a run of Length-3 characters with none of / : *
        ' ? " < > |. The count comes from the unexpanded Path: "C:\app.exe" (10 characters) needs
        ' 7 after "C:\".
        Return Regex.IsMatch(Environment.ExpandEnvironmentVariables(Path), "[A-Za-z]\:\\[^\/\:\*\?\""\<\>\|]{" & (Path.Length - 3) & "}")
    End Function

    Friend Function IsFilename(ByVal Filename As String) As Boolean
        ' The run must be as long as the string, so no character may be a separator or reserved
        ' character. An empty string returns True.
        Return Regex.IsMatch(Filename, "[^\\\/\:\*\?\""\<\>\|]{" & Filename.Length & "}")
    End Function

    ''' <summary>
    ''' Appends "data:::" or "data,,,name:::" for each value into SBD. It then closes REGKEY, so
    ''' callers must not use that key afterwards.
    ''' </summary>
    Private Function ReadValues(ByRef REGKEY As RegistryKey, ByRef SBD As System.Text.StringBuilder, Optional ByVal PrintValueNames As Boolean = False) As String
        For Each vn As String In REGKEY.GetValueNames()
            SBD.Append(CStr(REGKEY.GetValue(vn)))
            If PrintValueNames Then
                SBD.Append(",,,")
                SBD.Append(vn)
            End If
            SBD.Append(":::")
        Next
        REGKEY.Close()
    End Function

    Friend Function AutoStartupDeleteBoot(ByVal path As String) As Integer
        Try
            Dim smregkey As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Control\Session Manager")
            Dim values As New ArrayList
            ' The "-9999" default is not an array, so a missing value leaves the list empty.
            ' Existing pending operations are kept and the new pair is appended after them.
            If Information.IsArray(smregkey.GetValue("PendingFileRenameOperations", "-9999")) Then
                values.AddRange(CType(smregkey.GetValue("PendingFileRenameOperations"), String()))
            End If

            ' This returns Failure when the cleaned path does not name an existing file.
            path = CleanFilePath(Environment.ExpandEnvironmentVariables(path))
            If File.Exists(path) Then
                values.Add(path)
                values.Add("")
                smregkey.SetValue("PendingFileRenameOperations", values.ToArray(GetType(String)))
                Return NATExitCode.Success
            Else
                Return NATExitCode.Failure
            End If
        Catch ex As Exception
            LogError.LogEvent("AutoStartDB " & ex.Source & " " & ex.Message)
            Return NATExitCode.Failure
        End Try
    End Function
    ''' <summary>
    ''' Mode is cumulative. Above 0, the registry value is removed or the ini entry blanked. Above
    ''' 1, the resolved file is also deleted. Above 2, processes of that name are killed first.
    ''' Success is returned when the ini file or key is already gone; Failure only when an exception
    ''' escapes.
    ''' </summary>
    Friend Function AutoStartupDelete(ByVal path As String, ByVal Mode As Integer) As Integer
        Try
            Dim UseCLSID As Boolean = True
            Dim RegValue As String
            Dim regkey As RegistryKey
            Dim exepath As String
            Dim exetitle As String
            Dim keytopath As String
            Dim Keyname As String
            If IsPath(path) Then
                exepath = path
                exetitle = path.Substring(path.LastIndexOf("\") + 1)
                exetitle = exetitle.Substring(0, exetitle.LastIndexOf("."))
            ElseIf path.IndexOf("|") > 0 Then
                Dim values() As String = path.Split("|")
                Dim InifilePath As String = Environment.ExpandEnvironmentVariables(RegReplace(values(0)))
                If File.Exists(InifilePath) Then

                    Dim inifile As New IniFile(InifilePath)
                    Dim IniValue As String = inifile.GetString(values(1), values(2), "")
                    If IniValue.Length > 0 Then
                        If IsGuid(IniValue) Then
                            exepath = LookupGuidFile(IniValue)
                        ElseIf Not IsPath(IniValue) Then
                            exepath = modFileDirectory.FindFile(IniValue)
                        Else
                            exepath = IniValue
                        End If
                        If Mode > 0 Then
                            inifile.WriteString(values(1), values(2), "")
                        End If
                    Else
                        Return NATExitCode.Success
                    End If
                Else
                    Return NATExitCode.Success
                End If
                exetitle = exepath.Substring(exepath.LastIndexOf("\") + 1)
                exetitle = exetitle.Substring(0, exetitle.LastIndexOf("."))
            Else
                ' Substring(5) drops the four-letter hive tag and its backslash.
                ' "HKCU\Software\Run\App" gives keytopath "Software\Run" and Keyname "App".
                keytopath = path.Substring(0, path.LastIndexOf("\")).Substring(5)
                Keyname = path.Substring(path.LastIndexOf("\") + 1)
                ' Any tag other than HKCU or HKUU opens HKEY_LOCAL_MACHINE.
                If path.StartsWith("HKCU") Then
                    regkey = Registry.CurrentUser.OpenSubKey(keytopath, True)
                ElseIf path.StartsWith("HKUU") Then
                    regkey = Registry.Users.OpenSubKey(keytopath, True)
                Else
                    regkey = Registry.LocalMachine.OpenSubKey(keytopath, True)
                End If
                If regkey Is Nothing Then Return NATExitCode.Success
                Dim regsubkey As RegistryKey = regkey.OpenSubKey(Keyname)
                'Try for value
                If regsubkey Is Nothing Then
                    ' Byte data becomes its decimal values run together, so {1, 23} gives "123".
                    ' Multi-string parts are joined with no separator here, while ScanValue adds a
                    ' space after each.
                    If Information.IsArray(regkey.GetValue(Keyname)) Then
                        If TypeOf (regkey.GetValue(Keyname)) Is Byte() Then
                            Dim rvalue As Byte() = regkey.GetValue(Keyname)
                            For Each b As Byte In rvalue
                                RegValue &= CStr(b)
                            Next
                        Else
                            Dim rvalue As String() = regkey.GetValue(Keyname)
                            For Each s As String In rvalue
                                RegValue &= s
                            Next
                        End If
                    Else
                        RegValue = CStr(regkey.GetValue(If(Keyname = "(default)", "", Keyname)))
                    End If
                    If Mode > 0 Then
                        Try
                            regkey.DeleteValue(Keyname)
                        Catch
                        End Try
                    End If
                Else
                    'Key is more likely
                    regsubkey.Close()
                    ' Keyname names a subkey here. DeleteSubKey throws if that subkey has
                    ' children, and the outer Catch then returns Failure. The name stands in for
                    ' the value, so a CLSID-named subkey resolves through LookupGuidFile.
                    regkey.DeleteSubKey(Keyname, False)
                    RegValue = Keyname
                End If
                regkey.Close()
                If Mode > 0 Then
                    Try
                        ' "(default)" entries come from subkeys scanned for their default value
                        ' (ScanValue gets keyname "VK\"). So keytopath ends at that subkey, and
                        ' the whole subkey tree is removed.
                        If path.StartsWith("HKLM") And Keyname = "(default)" Then
                            Registry.LocalMachine.DeleteSubKeyTree(keytopath)
                        ElseIf path.StartsWith("HKCU") And Keyname = "(default)" Then
                            Registry.CurrentUser.DeleteSubKeyTree(keytopath)
                        ElseIf path.StartsWith("HKUU") And Keyname = "(default)" Then
                            Registry.Users.DeleteSubKeyTree(keytopath)
                        End If
                    Catch
                    End Try
                End If
                If IsGuid(RegValue) Then
                    exepath = LookupGuidFile(RegValue)
                Else
                    RegValue = CleanFilePath(RegValue)
                    If Not IsPath(RegValue) Then
                        exepath = modFileDirectory.FindFile(RegValue)
                    Else
                        exepath = RegValue
                    End If
                End If
                exetitle = exepath.Substring(exepath.LastIndexOf("\") + 1)
                exetitle = exetitle.Substring(0, exetitle.LastIndexOf("."))
            End If
            If exetitle.Length > 0 And exepath.Length > 0 Then
                ' Processes are killed before the file delete below, so a running image does not
                ' hold the file open. ProcessName carries no extension, which is why exetitle has
                ' it stripped.
                If Mode > 2 Then
                    Dim Attempt As Boolean
                    ' The loop repeats until a full pass kills no matching process. The 100 ms
                    ' pause gives killed processes time to exit before the next pass.
                    Do
                        Attempt = False
                        For Each currentProcess As Process In Process.GetProcesses
                            If currentProcess.ProcessName.ToLower = exetitle.ToLower Then
                                Try
                                    currentProcess.Kill()
                                    Attempt = True
                                    Thread.Sleep(0)
                                Catch
                                End Try
                            End If
                        Next
                        Thread.Sleep(100)
                    Loop Until Not Attempt
                End If
                If Mode > 1 Then
                    Try
                        ' A path ending in a backslash names a folder, and one with "*" is a
                        ' pattern; neither is deleted. Errors are swallowed, so a file that cannot
                        ' be deleted still ends in Success.
                        If Not exepath.EndsWith("\") And exepath.IndexOf("*") <= -1 Then
                            If File.Exists(exepath) Then
                                File.Delete(exepath)
                                LogError.LogEvent("Delete File " & exepath)
                            End If
                        End If
                    Catch
                    End Try
                End If
                If Mode > 3 Then
                    Try
                        If Directory.Exists(exepath.Substring(0, exepath.LastIndexOf("\"))) Then
                            LogError.LogEvent("Delete Directory " & exepath)
                        End If
                    Catch
                    End Try
                End If
            End If
            Return NATExitCode.Success
        Catch ex As Exception
            LogError.LogEvent("AutoStartD " & ex.Message)
            Return NATExitCode.Failure
        End Try
    End Function
    ''' <summary>
    ''' Adds ssv, ssf, ssn and ssi under the same index x. It returns False, adding nothing, so the
    ''' caller can keep indices contiguous.
    ''' </summary>
    Friend Function ScanValue(ByRef status As Collections.Specialized.NameValueCollection, ByVal V As String, ByVal basekey As RegistryKey, ByVal x As Integer, ByVal id As Integer, Optional ByVal keyname As String = "") As Boolean
        ' "(default)" is reported under that name, but its data is the key's unnamed value, "".
        Dim Name As String = V
        If V = "(default)" Then V = ""
        ' This check comes first because V may be a GUID subkey name, whose data is then never
        ' read.
        If IsGuid(V) Then
            status.Add("ssv" & x, AgentCommunications.FormatString(V))
            status.Add("ssf" & x, AgentCommunications.FormatString(LookupGuidFile(V)))
        ElseIf Information.IsArray(basekey.GetValue(V)) Then
            Dim ValueString As String
            ' Array data has no single file, so ssf is sent empty.
            If TypeOf (basekey.GetValue(V)) Is Byte() Then
                Dim rvalue As Byte() = basekey.GetValue(V)
                For Each b As Byte In rvalue
                    ValueString &= CStr(b)
                Next
            Else
                Dim rvalue As String() = basekey.GetValue(V)
                For Each s As String In rvalue
                    ValueString &= s & " "
                Next
            End If
            status.Add("ssv" & x, AgentCommunications.FormatString(ValueString))
            status.Add("ssf" & x, AgentCommunications.FormatString(""))
        ElseIf IsGuid(basekey.GetValue(V)) Then
            status.Add("ssv" & x, AgentCommunications.FormatString(CStr(basekey.GetValue(V))))
            status.Add("ssf" & x, AgentCommunications.FormatString(LookupGuidFile(CStr(basekey.GetValue(V)))))
        ElseIf CStr(basekey.GetValue(V)).Length > 0 Then
            status.Add("ssv" & x, AgentCommunications.FormatString(CStr(basekey.GetValue(V))))
            status.Add("ssf" & x, AgentCommunications.FormatString(modFileDirectory.FindFile(basekey.GetValue(V))))
        Else
            Return False
        End If
        status.Add("ssn" & x, AgentCommunications.FormatString(keyname & Name))
        status.Add("ssi" & x, AgentCommunications.FormatString(id))
        Return True
    End Function
    
    Friend Function StartupScan() As Boolean
        Try
            Dim status As New Collections.Specialized.NameValueCollection
            ' c starts at 1 and grows only when an entry is added, so all four field series share
            ' contiguous indices.
            Dim c As Integer = 1
            ' Every path out of the outer Try reaches EnableWOW; keep the two calls paired.
            ModCompatiblity.DisableWOW()
            ' Definitions are fetched from the server when none are loaded yet.
            If GlobalSettings(GSettings.StartupDefs) Is Nothing Then AgentCommands.UpdateConfig()
            Dim Defs As ArrayList = GlobalSettings(GSettings.StartupDefs)
            Dim regkey As RegistryKey
            ' Each definition has its own Try, so a bad location is logged and the scan continues
            ' with the next one.
            For Each def As AutoStartupDef In Defs
                Try
                    Select Case def.LType
                        Case AutoStartExec.UserReg
                            Dim Path As String, Value As String
                            ' A Location ending in a backslash means the whole key, and every
                            ' value and qualifying subkey is reported. "(default)" maps to "", the
                            ' name .NET uses for a key's unnamed value.
                            If def.Location.EndsWith("\") Then
                                Path = def.Location
                                Value = "."
                            Else
                                Path = def.Location.Substring(0, def.Location.LastIndexOf("\"))
                                Value = def.Location.Substring(def.Location.LastIndexOf("\") + 1)
                                If Value = "(default)" Then Value = ""
                            End If
                            ' This covers every hive loaded under HKEY_USERS. The hive name plus
                            ' "-|-" prefixes each reported name.
                            For Each skn In Registry.Users.GetSubKeyNames
                                regkey = Registry.Users.OpenSubKey(skn)
                                If Not regkey Is Nothing Then
                                    regkey = regkey.OpenSubKey(Path)
                                    If Not regkey Is Nothing Then
                                        If Value = "." Then
                                            For Each V In regkey.GetValueNames
                                                If ScanValue(status, V, regkey, c, def.id, skn & "-|-") Then c += 1
                                            Next
                                            For Each VK In regkey.GetSubKeyNames
                                                If IsGuid(VK) Then
                                                    If ScanValue(status, VK, regkey, c, def.id, skn & "-|-") Then c += 1
                                                Else
                                                    Dim regkeytwo As RegistryKey = regkey.OpenSubKey(VK)
                                                    If Not regkeytwo Is Nothing Then 
                                                        ' A subkey without a GUID name is reported only when
                                                        ' its "(default)" value is a GUID.
                                                        If IsGuid(regkeytwo.GetValue("")) Then
                                                            If ScanValue(status, "(default)", regkeytwo, c, def.id, skn & "-|-" & VK & "\") Then c += 1
                                                        End If
                                                    End If
                                                End If
                                            Next
                                        Else
                                            ' IsArray is tested first because CStr throws on
                                            ' string and byte arrays, and OrElse then skips the
                                            ' CStr. The "-9999" default tells a missing value
                                            ' apart from an existing one, including an empty one.
                                            If Information.IsArray(regkey.GetValue(Value)) OrElse CStr(regkey.GetValue(Value, "-9999")) <> "-9999" Then
                                                If ScanValue(status, Value, regkey, c, def.id, skn & "-|-") Then c += 1
                                            End If
                                        End If
                                    End If
                                    regkey = Nothing
                                End If
                            Next
                        Case AutoStartExec.HKEY_CURRENT_USER, AutoStartExec.HKEY_LOCAL_MACHINE
                            Dim Path As String, Value As String
                            If def.Location.EndsWith("\") Then
                                Path = def.Location
                                Value = "."
                            Else
                                Path = def.Location.Substring(0, def.Location.LastIndexOf("\"))
                                Value = def.Location.Substring(def.Location.LastIndexOf("\") + 1)
                                If Value = "(default)" Then Value = ""
                            End If
                            Select Case def.LType
                                Case AutoStartExec.HKEY_CURRENT_USER
                                    regkey = Registry.CurrentUser.OpenSubKey(Path)
                                Case AutoStartExec.HKEY_LOCAL_MACHINE
                                    regkey = Registry.LocalMachine.OpenSubKey(Path)
                            End Select
                            If Not regkey Is Nothing Then
                                If Value = "." Then
                                    For Each V In regkey.GetValueNames
                                        If ScanValue(status, V, regkey, c, def.id) Then c += 1
                                    Next
                                    For Each VK In regkey.GetSubKeyNames
                                        If IsGuid(VK) Then
                                            If ScanValue(status, VK, regkey, c, def.id) Then c += 1
                                        Else
                                            Dim regkeytwo As RegistryKey = regkey.OpenSubKey(VK)
                                            If Not regkeytwo Is Nothing Then
                                                If IsGuid(regkeytwo.GetValue("")) Then
                                                    If ScanValue(status, "(default)", regkeytwo, c, def.id, VK & "\") Then c += 1
                                                End If
                                            End If
                                        End If
                                    Next
                                Else
                                    ' This is the same missing-value test as for user hives.
                                    If Information.IsArray(regkey.GetValue(Value)) OrElse CStr(regkey.GetValue(Value, "-9999")) <> "-9999" Then
                                        If ScanValue(status, Value, regkey, c, def.id) Then c += 1
                                    End If
                                End If
                            End If
                            regkey = Nothing
                        Case AutoStartExec.FILE_SEARCH
                            Dim Path As String, Filename As String
                            Path = Environment.ExpandEnvironmentVariables(RegReplace(def.Location))
                            Filename = ".*"
                            ' The last segment is a regex tested against the full file path,
                            ' unanchored. A trailing backslash keeps ".*", so every file matches.
                            If Not Path.EndsWith("\") Then
                                Filename = Path.Substring(Path.LastIndexOf("\") + 1)
                                Path = Path.Substring(0, Path.LastIndexOf("\"))
                            End If
                            If Path.IndexOf("*"c) = -1 Then
                                If Directory.Exists(Path) Then
                                    For Each f As String In Directory.GetFiles(Path)
                                        ' .ini files are skipped.
                                        If Not f.EndsWith(".ini") And Regex.IsMatch(f, Filename) Then
                                            status.Add("ssi" & c, AgentCommunications.FormatString(def.id))
                                            status.Add("ssn" & c, AgentCommunications.FormatString(GetFileName(f)))
                                            status.Add("ssv" & c, AgentCommunications.FormatString(f))
                                            ' For shortcuts, the link target is reported as the
                                            ' file.
                                            If GetFileExtension(f) = ".lnk" Then
                                                status.Add("ssf" & c, AgentCommunications.FormatString(SystemCmds.GetShortCutTarget(f)))
                                            Else
                                                status.Add("ssf" & c, AgentCommunications.FormatString(f))
                                            End If
                                            c += 1
                                        End If
                                    Next
                                End If
                            Else
                                ' Only the first "*" is a wildcard, matching one folder level.
                                ' "C:\Users\*\Startup\" gives NewPath "C:\Users\" (the -1 drops
                                ' the "*") and ExtraPath "\Startup\", which is appended to each
                                ' direct subfolder.
                                Dim ExtraPath As String = Path.Substring(Path.IndexOf("*"c) + 1)
                                Dim NewPath As String = Path.Substring(0, Path.Length - ExtraPath.Length - 1)
                                If Directory.Exists(NewPath) Then
                                    For Each d As String In Directory.GetDirectories(NewPath)
                                        If Directory.Exists(d & "\" & ExtraPath.TrimStart("\"c)) Then
                                            For Each f As String In Directory.GetFiles(d & "\" & ExtraPath.TrimStart("\"c))
                                                If Not f.EndsWith(".ini") And Regex.IsMatch(f, Filename) Then
                                                    status.Add("ssi" & c, AgentCommunications.FormatString(def.id))
                                                    status.Add("ssn" & c, AgentCommunications.FormatString(GetFileName(f)))
                                                    status.Add("ssv" & c, AgentCommunications.FormatString(f))
                                                    If GetFileExtension(f) = ".lnk" Then
                                                        status.Add("ssf" & c, AgentCommunications.FormatString(SystemCmds.GetShortCutTarget(f)))
                                                    Else
                                                        status.Add("ssf" & c, AgentCommunications.FormatString(f))
                                                    End If
                                                    c += 1
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            End If
                        Case AutoStartExec.INIFILE_SEARCH
                            ' The Location here is "inifile|section|key". A blank or missing ini
                            ' value reports nothing.
                            Dim values() As String = def.Location.Split("|")
                            Dim InifilePath As String = Environment.ExpandEnvironmentVariables(RegReplace(values(0)))
                            If File.Exists(InifilePath) Then
                                Dim inifile As New IniFile(InifilePath)
                                Dim IniValue As String = inifile.GetString(values(1), values(2), "")
                                If Not IniValue Is Nothing AndAlso IniValue.Length > 0 Then
                                    status.Add("ssi" & c, AgentCommunications.FormatString(def.id))
                                    status.Add("ssn" & c, AgentCommunications.FormatString(values(2)))
                                    status.Add("ssv" & c, AgentCommunications.FormatString(IniValue))
                                    status.Add("ssf" & c, AgentCommunications.FormatString(modFileDirectory.FindFile(IniValue)))
                                    c += 1
                                End If
                            End If
                        Case AutoStartExec.REGISTRY_VALUE
                            ' The Location here is
                            ' "key\value|valueRegex|subkeyValueName|subkeyRegex" under
                            ' HKEY_LOCAL_MACHINE only. Fewer than four parts throws, and the error
                            ' is logged by the per-definition Catch.
                            Dim values() As String = def.Location.Split("|")
                            Dim Path As String, Value As String
                            If values(0).EndsWith("\") Then
                                Path = values(0)
                                Value = "."
                            Else
                                Path = values(0).Substring(0, values(0).LastIndexOf("\")) 'Remove regkey name
                                Value = values(0).Substring(values(0).LastIndexOf("\") + 1)
                                If Value = "(default)" Then Value = ""
                            End If
                            Dim RequiredRegValue As String = values(1)
                            Dim RequiredRegSubkeyValue As String = values(2)
                            Dim RegSearchValue As String = values(3)
                            regkey = Registry.LocalMachine.OpenSubKey(Path)
                            If Not regkey Is Nothing Then
                                If Value = "." Then
                                    For Each V In regkey.GetValueNames
                                        If Not Information.IsArray(regkey.GetValue(V)) AndAlso Regex.IsMatch(CStr(regkey.GetValue(V)), RequiredRegValue) Then
                                            If ScanValue(status, V, regkey, c, def.id) Then c += 1
                                        End If
                                    Next
                                    For Each VK In regkey.GetSubKeyNames
                                        Dim regkeytwo As RegistryKey = regkey.OpenSubKey(VK)
                                        If Not regkeytwo Is Nothing Then
                                            ' A missing subkey value is tested as "", and an empty
                                            ' pattern matches anything. Array data (multi-string or
                                            ' binary) has no text to test, here or for the values above.
                                            If Not Information.IsArray(regkeytwo.GetValue(RequiredRegSubkeyValue)) AndAlso Regex.IsMatch(regkeytwo.GetValue(RequiredRegSubkeyValue, ""), RegSearchValue) Then
                                                If ScanValue(status, "(default)", regkeytwo, c, def.id, VK & "\") Then c += 1
                                            End If
                                        End If
                                    Next
                                Else
                                    If Information.IsArray(regkey.GetValue(Value)) OrElse CStr(regkey.GetValue(Value, "-9999")) <> "-9999" Then
                                        If ScanValue(status, Value, regkey, c, def.id) Then c += 1
                                    End If
                                End If
                            End If
                            regkey = Nothing
                    End Select
                Catch ex As Exception
                    LogError.LogEvent("SPyi " & def.id & " " & def.Location & " " & ex.Message)
                End Try
            Next
            ' SCMD 5 is added after all entries. The server's reply is run as commands, and that
            ' result is returned.
            status.Add("SCMD", "5")
            ModCompatiblity.EnableWOW()
            Return AgentCommands.ProcessIncomingCommands(AgentCommunications.SendInfo(MessageType.SRVCINFO, status, ""))
        Catch ex As Exception
            ModCompatiblity.EnableWOW()
            LogError.LogEvent("SPy " & ex.Message)
            Return False
        End Try
    End Function
End Module
