Imports System.Reflection
Imports System.Security.Cryptography
Imports Microsoft.Win32

Public Class TrayTests
    <Fact>
    Public Sub UpdateDefinitionsShowsTheRefusalOfTheLicenceServer()
        ' The server runs on a background thread so that it cannot keep the test process alive,
        ' and the sleep gives it time to start listening on port 8071.
        Dim server As New Threading.Thread(Sub() VendorServer.VendorServer.Main({"8071", "0", "0"}))
        server.IsBackground = True
        server.Start()
        Threading.Thread.Sleep(1000)
        Dim tray As New Global.LTATray.LTATray()
        tray.Show()
        Dim shown As String = Nothing
        ' The timer's ticks come through the message loop that the modal box runs, so while
        ' PerformClick is blocked the tick can read the box's private text field and close the
        ' box.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.GetType.Name = "MessageBoxForm" Then
                                            shown = CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                            f.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        ' The menu item is a non-public property and is read by reflection; PerformClick returns
        ' only after the message box is closed.
        Dim item As MenuItem = CType(GetType(Global.LTATray.LTATray).GetProperty("MenuItem1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tray), MenuItem)
        item.PerformClick()
        closer.Stop()
        Assert.Equal("No update: this licence server stand-in refuses every request.", shown)
        tray.Close()
    End Sub

    <Fact>
    Public Sub StartAgentStartsTheServiceAndStopAgentStopsIt()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim script As String = IO.Path.Combine(folder, "service.sh")
        Dim log As String = IO.Path.Combine(folder, "log")
        ' A service that, like mono-service, runs its own stop on SIGTERM.
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "trap 'echo stopped >> " & log & "; exit 0' TERM" & vbLf &
                             "echo started >> " & log & vbLf & "while :; do sleep 1; done" & vbLf)
        ' The script must be executable before the service can be started from it.
        Process.Start("chmod", "+x " & script).WaitForExit()
        Const service As String = "HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LTService"
        ' The old ImagePath is saved so the Finally block can put it back, which happens only when
        ' a value was registered.
        Dim registered As Object = Registry.GetValue(service, "ImagePath", Nothing)
        Registry.SetValue(service, "ImagePath", script)
        Try
            Dim tray As New Global.LTATray.LTATray()
            tray.Show()
            For Each menu As String In {"MenuItem2", "MenuItem3"}
                CType(GetType(Global.LTATray.LTATray).GetProperty(menu, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tray), MenuItem).PerformClick()
                ' After MenuItem2 the log must read "started"; after MenuItem3 it must also read
                ' "stopped", written by the TERM trap.
                Dim expected As String = If(menu = "MenuItem2", "started" & vbLf, "started" & vbLf & "stopped" & vbLf)
                ' The loop polls up to 100 times at 100 ms, about ten seconds, before the final
                ' assertion reports what the log holds.
                For i As Integer = 1 To 100
                    If IO.File.Exists(log) AndAlso IO.File.ReadAllText(log) = expected Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal(expected, IO.File.ReadAllText(log))
            Next
            tray.Close()
        Finally
            If registered IsNot Nothing Then Registry.SetValue(service, "ImagePath", registered)
        End Try
    End Sub

    <Fact>
    Public Sub RegReadSplitsKeyAndValueAndReadsAMissingValueAsEmpty()
        Dim keyName As String = "Software\EvvaLinTests\" & Guid.NewGuid.ToString("N")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
            key.SetValue("Path", "C:\x:y")
        End Using
        ' The argument is the hive prefix, the key path, a colon and the value name; the colons in
        ' the stored data must come back unchanged.
        Assert.Equal("C:\x:y", modRegistry.RegRead("HKCU\" & keyName & ":Path"))
        Dim missing As String = modRegistry.RegRead("HKCU\" & keyName & ":Nothing")
        Assert.Equal("", missing)
        ' The same key under HKLM does not exist, so reading it must give "" and not an error.
        Assert.Equal("", modRegistry.RegRead("HKLM\" & keyName & ":Path"))
        ' The tray decrypts what it reads: a missing value stays empty.
        Assert.Equal("", New cSecurity("YOUR_ENCRYPTION_KEY").PSDecrypt(missing))
        ' The key is created under a new GUID, so deleting it removes only this test's data.
        Registry.CurrentUser.DeleteSubKeyTree(keyName)
    End Sub

    <Fact>
    Public Sub CSecurityDecryptsWhatItEncrypts()
        Dim cipher As String = New cSecurity("key one").PSEncrypt("secret text")
        ' The cipher text must differ from the plain text, and decrypting it with a new object and
        ' the same key must give the plain text back.
        Assert.NotEqual("secret text", cipher)
        Assert.Equal("secret text", New cSecurity("key one").PSDecrypt(cipher))
    End Sub

    <Fact>
    Public Sub CSecurityRefusesAWrongKeyOrDamagedText()
        Dim cipher As String = New cSecurity("key one").PSEncrypt("secret text")
        ' A different key must make decryption throw rather than return wrong text.
        Assert.Throws(Of CryptographicException)(Function() New cSecurity("key two").PSDecrypt(cipher))
        Dim bytes As Byte() = Convert.FromBase64String(cipher)
        ' Flipping the lowest bit of byte 40 needs a decoded cipher of at least 41 bytes, and the
        ' damaged text must also throw.
        bytes(40) = bytes(40) Xor CByte(1)
        Assert.Throws(Of CryptographicException)(Function() New cSecurity("key one").PSDecrypt(Convert.ToBase64String(bytes)))
    End Sub

    <Fact>
    Public Sub ClsExecutableWaitsAndReturnsTheOutput()
        ' The one-second sleep proves that Run waits for the process to exit, and the expected
        ' text holds the standard output followed by the standard error.
        Dim output As String = New Global.LTATray.clsExecutable("/bin/sh", "-c ""sleep 1; echo out; echo err >&2""").Run()
        Assert.Equal("out" & vbLf & "err" & vbLf, output)
    End Sub
End Class
