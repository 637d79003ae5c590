Imports Microsoft.Win32

' The program keeps its state in modMain's globals, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start: the log in, and the licence check that stops the program without a licence.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Uses one form for two attempts. The wrong password leaves the form open and g_bLoggedIn
    ''' false. The right one logs in, disposes the form and writes a registry value that differs
    ''' from the typed text, while a connection string built afterwards carries the plain password.
    ''' </summary>
    <Fact>
    Public Sub LogInKeepsAWrongPasswordAndStoresTheRightOne()
        Settings.LoadBranding()
        ' The form writes these shared globals. Clearing them first means a g_bLoggedIn left true
        ' by an earlier test cannot pass the checks below.
        g_bLoggedIn = False : g_bExit = False : g_UserName = Nothing
        Dim frm As New frmLogIn
        frm.Show()
        frm.txtServer.Text = "127.0.0.1" : frm.txtUserName.Text = "Admin" : frm.txtPassword.Text = "wrong"
        ' The list holds exactly one text, the refusal, so the failed attempt asks nothing else.
        Assert.StartsWith("Unable to log in.", Assert.Single(Answer(Sub() frm.btnOK.PerformClick())))
        Assert.False(g_bLoggedIn)
        Assert.True(frm.Visible)

        frm.txtPassword.Text = "admin"
        frm.btnOK.PerformClick()
        Assert.True(g_bLoggedIn)
        Assert.Equal("Admin", g_UserName)
        Assert.True(frm.IsDisposed)
        Dim strStored As String = CStr(Registry.CurrentUser.OpenSubKey("SOFTWARE\EvvaLin\Client").GetValue("dbPassword"))
        ' The test needs only that the stored value is not the plain password; it checks no
        ' particular encoding.
        Assert.NotEqual("admin", strStored)
        Assert.Contains("Password=admin;", New clsDBConn().Conn)

        ' Cancel ends the program.
        g_bLoggedIn = False
        ' A new form is needed, since the first one is disposed once its log in succeeds.
        Dim frmCancel As New frmLogIn
        frmCancel.Show()
        frmCancel.btnCancel.PerformClick()
        Assert.True(g_bExit)
    End Sub

    <Fact>
    Public Sub WithTheSeededConfigTheStartSaysThereIsNoLicenceAndStops()
        ' Runs the real start through modMain.Main and answers each window it raises. The run has
        ' to end after the log in, with no permissions loaded and no main window made.
        Behind.SetUp()
        objFrmMain = Nothing : g_Permissions = Nothing : g_bLoggedIn = False : g_bExit = False
        ' The MySQL ODBC driver is installed, and the data source not yet made.
        Registry.LocalMachine.CreateSubKey("SOFTWARE\MySQL AB\MySQL Connector/ODBC 3.51")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBCINST.INI\MySQL ODBC 3.51 Driver").SetValue("Driver", "myodbc3.dll")
        Dim keyOdbc As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI")
        keyOdbc.CreateSubKey("ODBC Data Sources")
        ' Removes a data source left by an earlier run, so the start has to write it again. The
        ' last assertion checks that entry: UID root and an empty PWD.
        If keyOdbc.OpenSubKey("evvalin") IsNot Nothing Then keyOdbc.DeleteSubKeyTree("evvalin")
        Dim lstTexts As List(Of String) = Answer(Sub() modMain.Main(),
                                                Sub(f)
                                                    If TypeOf f Is frmLogIn Then
                                                        CType(f, frmLogIn).txtPassword.Text = "admin"
                                                        CType(f, frmLogIn).btnOK.PerformClick()
                                                    ElseIf f.GetType.Name = "MessageBoxForm" Then
                                                        ' No to the update and ODBC offers.
                                                        Press(f, "No")
                                                        ' Both presses are tried on every message box: No
                                                        ' answers the offers, OK answers notices such as the
                                                        ' licence message.
                                                        Press(f, "OK")
                                                    End If
                                                End Sub)
        Assert.Contains("You do not have a license. The server cannot connect to www.vendor.example to obtain a licence.", lstTexts)
        Assert.True(g_bLoggedIn)
        Assert.Null(g_Permissions)
        Assert.Null(objFrmMain)
        Assert.Equal("root|", keyOdbc.OpenSubKey("evvalin").GetValue("UID") & "|" & keyOdbc.OpenSubKey("evvalin").GetValue("PWD"))
        ' Removes the driver key this test created, so later tests find the registry as it was.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\MySQL AB")
    End Sub

End Class
