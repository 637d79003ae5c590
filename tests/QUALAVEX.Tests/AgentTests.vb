Imports System.Collections.Specialized
Imports System.IO
Imports Microsoft.Win32
Imports QUALAVEX

''' <summary>The agent's jobs; one class, as they share the agent's GlobalSettings.</summary>
Public Class AgentTests
    ''' <summary>
    ''' Resets the shared GlobalSettings, then points the agent at the recorder's URL as computer 5
    ''' with both passwords. It returns the same recorder so that one call can open the Using block.
    ''' Every test that posts must go through here first, because the settings left by an earlier
    ''' test would otherwise remain.
    ''' </summary>
    Private Shared Function Agent(ByVal Server As FormRecorder) As FormRecorder
        GlobalSettings.Clear()
        GlobalSettings(GSettings.ServerAddress) = Server.Url
        GlobalSettings(GSettings.ComputerID) = "5"
        GlobalSettings(GSettings.Password) = "computer password"
        GlobalSettings(GSettings.SystemPassword) = "system password"
        Return Server
    End Function

    ''' <summary>
    ''' Each call makes a new folder named with a GUID in "N" form, so repeated runs never share
    ''' files; the caller deletes it.
    ''' </summary>
    Private Shared Function TempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "qvtest-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' New Byte(Size - 1) has exactly Size zero bytes, so Size 0 gives an empty file. The
    ''' last-write time is set back DaysOld days, which is the age the cleanup code judges.
    ''' </summary>
    Private Shared Sub WriteFile(ByVal FilePath As String, ByVal Size As Integer, ByVal DaysOld As Integer)
        File.WriteAllBytes(FilePath, New Byte(Size - 1) {})
        File.SetLastWriteTime(FilePath, Now.AddDays(-DaysOld))
    End Sub

    <Fact>
    Public Sub StartupScanSendsTheEntriesItsDefinitionsDescribe()
        ' The key ends in "\Run" under a key named by a GUID; the cleanup at the end drops those 4
        ' characters to delete the whole GUID key.
        Dim keyName As String = "Software\EvvaLinTests\" & Guid.NewGuid.ToString("N") & "\Run"
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
            key.SetValue("Updater", "C:\Tools\updater.exe /quiet")
            key.SetValue("Blank", "")
            ' Sets the subkey's default value, which the expected rows report as
            ' "handler\(default)".
            key.CreateSubKey("handler").SetValue("", "{0D43FE01-F093-11CF-8940-00A0C9054228}")
        End Using
        ' A value scan of HKLM: a multi-string value among the values, and a subkey whose Type matches.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(keyName)
            ' A string array is stored as a multi-string value; no "Paths" row is expected from
            ' it.
            key.SetValue("Paths", {"C:\Tools"})
            key.SetValue("Tool", "C:\Tools\tool.exe")
            ' Both CreateSubKey calls open the same "ext" subkey: one sets its Type, the other its
            ' default value.
            key.CreateSubKey("ext").SetValue("Type", "tool")
            key.CreateSubKey("ext").SetValue("", "C:\Tools\ext.exe")
        End Using
        Using server As FormRecorder = Agent(New FormRecorder(8091))
            ' Definition 8 names a key that does not exist and must add no row.
            GlobalSettings(GSettings.StartupDefs) = New ArrayList From {
                New StartupScanner.AutoStartupDef(7, AutoStartExec.HKEY_CURRENT_USER, keyName & "\", 5),
                New StartupScanner.AutoStartupDef(8, AutoStartExec.HKEY_CURRENT_USER, keyName & "\Missing", 5),
                New StartupScanner.AutoStartupDef(9, AutoStartExec.REGISTRY_VALUE, keyName & "\|tool|Type|tool", 5)}
            ' Single below also proves that the scan posted exactly one form.
            Assert.True(StartupScanner.StartupScan())
            Dim form As NameValueCollection = server.Forms.Single()
            Assert.Equal({"3", "5"}, {form("CMD"), form("SCMD")})
            ' Rows are numbered ssi/ssn/ssv 1 to 4 in definition order, with values ahead of
            ' subkeys here. The empty "Blank" value produces no row.
            Assert.Equal({"7 Updater C:\Tools\updater.exe /quiet", "7 handler\(default) {0D43FE01-F093-11CF-8940-00A0C9054228}", "9 Tool C:\Tools\tool.exe", "9 ext\(default) C:\Tools\ext.exe"},
                         Enumerable.Range(1, 4).Select(Function(n) form("ssi" & n) & " " & form("ssn" & n) & " " & form("ssv" & n)).ToArray)
            ' A missing ssi5 confirms that there are exactly four rows.
            Assert.Null(form("ssi5"))
        End Using
        ' Deleting the GUID key removes the test's keys from both hives.
        Registry.CurrentUser.DeleteSubKeyTree(keyName.Substring(0, keyName.Length - 4))
        Registry.LocalMachine.DeleteSubKeyTree(keyName.Substring(0, keyName.Length - 4))
    End Sub

    <Fact>
    Public Sub CleanDiskMeasuresAndDeletesOnlyOldMatchingFiles()
        Dim folder As String = TempFolder()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        WriteFile(Path.Combine(folder, "old.tmp"), 100, 10)
        WriteFile(Path.Combine(folder, "new.tmp"), 50, 1)
        WriteFile(Path.Combine(folder, "old.log"), 70, 10)
        WriteFile(Path.Combine(folder, "sub", "deep.tmp"), 30, 10)
        GlobalSettings.Clear()
        ' Of the files written, only old.tmp (10 days old, matching "\.tmp$") is expected to
        ' qualify. new.tmp is 1 day old, old.log fails the pattern, and sub\deep.tmp is never
        ' reached.
        GlobalSettings(GSettings.TempLoc) = New ArrayList From {New modDiskCleanUp.DiskCleanUp(1, folder, 0, 7, "\.tmp$")}
        ' With False, the call only measures: it returns the 100 bytes of old.tmp and deletes
        ' nothing, as the next line checks.
        Assert.Equal("100", modDiskCleanUp.CleanDisk(False))
        Assert.True(File.Exists(Path.Combine(folder, "old.tmp")))
        ' With True, it reports the same 100 bytes and also deletes the file.
        Assert.Equal("100", modDiskCleanUp.CleanDisk(True))
        Assert.Equal({"new.tmp", "old.log"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        ' deep.tmp is old and matches the pattern, yet it stays, because the entry does not clean
        ' the subfolder.
        Assert.True(File.Exists(Path.Combine(folder, "sub", "deep.tmp")))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub UncompressReturnsWhatCompressTook()
        Assert.Equal("hello world", modCompression.Uncompress(modCompression.Compress("hello world")))
    End Sub

    <Fact>
    Public Sub SendInfoPassesTheHashCheckOfDataserver()
        Using server As FormRecorder = Agent(New FormRecorder(8092))
            Dim status As New NameValueCollection
            ' SendInfo is given the eight status fields, each set to "1".
            For Each name As String In {"f", "u", "cpu", "tm", "Mem", "IP", "netm", "netmf"}
                status.Add(name, "1")
            Next
            ' SendInfo returns the recorder's default Reply unchanged.
            Assert.Equal("||||||1.0", AgentCommunications.SendInfo(1, status, ""))
            GlobalSettings(GSettings.ComputerID) = "0"
            AgentCommunications.SendInfo(1, status, "")
            ' Dataserver: the key names sorted as ArrayList.Sort does ("cCMDcpufiIPlMemnetmnetmfptmuv"), SHA1, Base64.
            Const hash As String = "iXPl+W1rBkaYVVgv3q2Vk4g0YrE="
            ' The "p" field decrypts to the hash that Dataserver computes, and "i" carries
            ' computer ID 5.
            Assert.Equal(hash, New cSecurity("computer password").PSDecrypt(server.Forms(0)("p")))
            Assert.Equal("5", server.Forms(0)("i"))
            Assert.Equal(hash, New cSecurity("system password").PSDecrypt(server.Forms(1)("p")))
        End Using
    End Sub

    <Fact>
    Public Sub IncomingCommandsRunAndAnUnknownOneIsReportedFailed()
        Dim folder As String = TempFolder()
        ' A 10-byte file that is 0 days old, which the cleanup entry below (last age argument 0)
        ' deletes.
        WriteFile(Path.Combine(folder, "a.tmp"), 10, 0)
        Using server As FormRecorder = Agent(New FormRecorder(8093))
            GlobalSettings(GSettings.TempLoc) = New ArrayList From {New modDiskCleanUp.DiskCleanUp(1, folder, 0, 0, "\.tmp$")}
            ' Commands are separated by "!|!" and fields by "*!*". Each command's first field
            ' comes back as D and its second as R. 9999 is a command that the agent does not know.
            Dim reply As String = "|||" & modCompression.Compress("11*!*204*!*!|!12*!*9999*!*x!|!") & "|||1.0"
            Assert.True(AgentCommands.ProcessIncomingCommands(reply))
            ' The agent posts one form per command, in the order the commands were sent.
            Assert.Equal(2, server.Forms.Count)
            Dim done As NameValueCollection = server.Forms(0), failed As NameValueCollection = server.Forms(1)
            ' Success gives E 0, and O holds the compressed "10", the byte count of the deleted
            ' a.tmp.
            Assert.Equal({"2", "11", "0", "204", "10"}, {done("CMD"), done("D"), done("E"), done("R"), modCompression.Uncompress(done("O"))})
            ' The unknown command is reported with E 1.
            Assert.Equal({"2", "12", "1", "9999"}, {failed("CMD"), failed("D"), failed("E"), failed("R")})
            Assert.False(File.Exists(Path.Combine(folder, "a.tmp")))
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub StartupRemovalCommandDeletesTheEntryAndReportsSuccess()
        Dim keyName As String = "Software\EvvaLinTests\" & Guid.NewGuid.ToString("N") & "\Run"
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
            key.SetValue("Updater", "C:\Tools\updater.exe /quiet")
            key.SetValue("Keep", "C:\Tools\keep.exe")
        End Using
        Dim folder As String = TempFolder(), startupFile As String = Path.Combine(folder, "updater.exe")
        WriteFile(startupFile, 1, 0)
        ' A running program whose name has capitals, removed from the startup folder with its processes (mode 3).
        File.Copy("/bin/sleep", Path.Combine(folder, "Sleeper.exe"))
        Dim sleeper As Process = Process.Start(Path.Combine(folder, "Sleeper.exe"), "60")
        Using server As FormRecorder = Agent(New FormRecorder(8094))
            ' Command 13 removes the Updater value, 14 targets startupFile, and 15 uses mode 3
            ' with a path whose folder differs from where Sleeper.exe runs.
            Dim reply As String = "|||" & modCompression.Compress("13*!*27*!*1|HKCU\" & keyName & "\Updater!|!14*!*28*!*" & startupFile & "!|!15*!*27*!*3|C:\Startup\Sleeper.exe!|!") & "|||1.0"
            Assert.True(AgentCommands.ProcessIncomingCommands(reply))
            Assert.Equal({"2", "13", "0", "27"}, {server.Forms(0)("CMD"), server.Forms(0)("D"), server.Forms(0)("E"), server.Forms(0)("R")})
            Assert.Equal({"2", "14", "0", "28"}, {server.Forms(1)("CMD"), server.Forms(1)("D"), server.Forms(1)("E"), server.Forms(1)("R")})
            Assert.Equal({"15", "0"}, {server.Forms(2)("D"), server.Forms(2)("E")})
        End Using
        Assert.True(sleeper.WaitForExit(5000))
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyName)
            ' Only the value that was not named survives.
            Assert.Equal({"Keep"}, key.GetValueNames)
        End Using
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager")
            ' An empty target deletes the file at boot.
            Dim pending As String() = CType(key.GetValue("PendingFileRenameOperations"), String())
            ' The entry after the file's path in the list is its rename target.
            Assert.Equal("", pending(Array.IndexOf(pending, startupFile) + 1))
        End Using
        Directory.Delete(folder, True)
        Registry.CurrentUser.DeleteSubKeyTree(keyName.Substring(0, keyName.Length - 4))
    End Sub
End Class
