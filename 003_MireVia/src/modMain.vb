''' <summary>
''' Runs the client's startup and shutdown: a named mutex allows one running instance, shared tables
''' and branding load, and the login form repeats until a logged-in or exit flag is set. After login
''' it reads the server configuration, may offer an update or an ODBC driver install and register a
''' data source, then checks the license signature and expiry date. It then loads permissions,
''' auditing and user data and runs the main form. When that form closes it runs the optional logout
''' report, marks the user offline, audits the logout and closes the database. The module's fields
''' hold state that the rest of the program shares.
''' </summary>
Module modMain

    Public IntDebug As Integer
    ''' <summary>
    ''' Only this minor number is compared with the server's ClientVersion during startup.
    ''' </summary>
    Friend MajVersion As Integer = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major
    Friend MinVersion As Integer = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor
    Friend g_SiteName As String = ""
    Friend g_Skin As String = ""

    Friend BaseKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
    ''' <summary>
    ''' Reads dbUID from HKCU\SOFTWARE\EvvaLin\Client, creating those keys if absent and falling
    ''' back to "Default". RegTech then opens or creates a subkey named after that user, so each
    ''' database user keeps separate settings. Field initializers run in order, so User is set
    ''' before RegTech reads it.
    ''' </summary>
    Private User As String = BaseKey.OpenSubKey("SOFTWARE", True).CreateSubKey("EvvaLin").CreateSubKey("Client").GetValue("dbUID", "Default").ToString
    Friend RegTech As Microsoft.Win32.RegistryKey = BaseKey.OpenSubKey("SOFTWARE", True).CreateSubKey("EvvaLin").CreateSubKey("Client").CreateSubKey(User)

    Friend WithEvents mnuOpenOutput As System.Windows.Forms.ContextMenu

    Friend m_SaVedNode As TreeNode

    Friend g_Logger As clsLogger
    Friend g_OpenWindows As clsWinControl

    Friend g_Permissions As clsPermissions
    Friend g_Audit As clsAuditing
    Friend g_Timers As clsTimers
    Friend g_CommandSec As clsCommandSecurity

    Friend g_LTConfig As Hashtable

    Friend g_bLoggedIn As Boolean
    Friend g_bSavePass As Boolean
    Friend g_bExit As Boolean
    Friend g_bShiftToOpen As Boolean
    Friend g_bShowFastTalk As Boolean

    Friend g_Computers As Hashtable
    Friend g_Commands As Hashtable
    Friend g_Clients As Hashtable
    Friend g_Locations As Hashtable

    Friend g_configColors As Hashtable
    Friend g_configWindows As Hashtable
    Friend g_configOutlook As ArrayList

    Friend g_ActiveUsers As Hashtable
    Friend g_AvailableApps As Hashtable
    Friend g_RedirectedApps As Hashtable

    Friend objContacts As SortedList
    Friend objSchedule As Hashtable

    Friend g_SpellCheck As clsSpellCheck

    Friend g_OfflinePCs As ArrayList
    Friend g_RunningTray As ArrayList
    Friend g_UserName As String

    Friend m_CurrentVersion As String

    Friend objFrmLogIn As frmLogIn
    Friend objFrmMain As frmMain
    Friend objFrmConsole As frmConsole
    Friend objFrmSensors As frmStatus
    Friend objFrmAlerts As frmAlerts
    Friend objFrmLoading As frmLoading

    Friend g_dbConn As clsDBConn
    Friend m_UniqueIdentifier As String
    Friend m_Mutex As Threading.Mutex
    Sub Main()
        Try
            Application.EnableVisualStyles()
            Application.DoEvents()
            m_UniqueIdentifier = "MireVia"
            ' WaitOne waits 1 ms. If another process holds the mutex named "MireVia", everything
            ' is skipped and Main falls through to Application.Exit. Because m_Mutex stays
            ' referenced in the module, the mutex is held until the process ends.
            m_Mutex = New Threading.Mutex(False, m_UniqueIdentifier)
            If (m_Mutex.WaitOne(1, True)) Then


                ' The shared collections are created before the settings loaders and forms below
                ' run.
                g_Logger = New clsLogger
                g_Computers = New Hashtable
                g_Commands = New Hashtable
                g_Clients = New Hashtable
                g_Locations = New Hashtable
                g_configColors = New Hashtable
                g_configOutlook = New ArrayList
                g_configWindows = New Hashtable
                g_ActiveUsers = New Hashtable
                g_AvailableApps = New Hashtable
                g_RedirectedApps = New Hashtable
                objContacts = New SortedList
                objSchedule = New Hashtable

                Settings.LoadBranding()

                Settings.getConfigColors()
                Settings.getConfigWindows()
                g_OpenWindows = New clsWinControl

                ' Branding item 3 is shown as a start-up message only when it is longer than one
                ' character.
                If CStr(Settings.Branding.Item(3)).Length > 1 Then
                    MsgBox(CStr(Settings.Branding.Item(3)))
                End If

                objFrmLoading = New frmLoading()
                objFrmLoading.Show()
                Application.DoEvents()

                ' Each pass runs a new login form in its own message loop. The loop ends only when
                ' g_bLoggedIn or g_bExit is True after the form closes; otherwise the login form
                ' opens again.
                Do Until g_bLoggedIn Or g_bExit
                    objFrmLogIn = New frmLogIn()
                    Application.Run(objFrmLogIn)
                    Application.DoEvents()
                Loop

                Try
                    If g_bLoggedIn Then

                        objFrmLoading.Show()
                        Application.DoEvents()
                        g_dbConn = New clsDBConn
                        Dim odb As New db()


                        getLTConfig(odb)

                        ' A missing License key means the server configuration did not load, so
                        ' startup stops here.
                        If Not g_LTConfig.ContainsKey("License") Then
                            MsgBox("Failed Connection", MsgBoxStyle.Critical)
                            Exit Sub
                        End If
                        m_CurrentVersion = g_LTConfig.Item("MajorVersion").ToString & "." & g_LTConfig.Item("MinorVersion").ToString

                        ' When branding item 9 is True, the version check and the ODBC setup are
                        ' skipped.
                        If Not CBool(Settings.Branding.Item(9)) Then
                            'Check Version
                            If CInt(g_LTConfig.Item("ClientVersion")) > System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor Then
                                If System.IO.File.Exists(g_LTConfig.Item("LTShare").ToString.TrimEnd("\") & "\WksInstall\Setup.exe") Then
                                    If MsgBox("Update Evvalin?", 4, "Update") = 6 Then
                                        ' The client exits right after starting the installer.
                                        Process.Start(New ProcessStartInfo(g_LTConfig.Item("LTShare").ToString.TrimEnd("\") & "\WksInstall\Setup.exe") With {.UseShellExecute = False})
                                        odb.Close()
                                        Application.Exit()
                                        Exit Sub
                                    End If
                                Else
                                    MsgBox("New Version on server but can't autoupdate because LTShare is unavailable.")
                                End If
                            End If

                            Try
                                Dim tmpKey As Microsoft.Win32.RegistryKey
                                Dim sDriver As String
                                ' No registry key for the ODBC 3.51 connector means the driver is
                                ' absent. A quiet msiexec install from the share is offered, and
                                ' the client exits if it is accepted.
                                tmpKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\MySQL AB\MySQL Connector/ODBC 3.51")
                                If tmpKey Is Nothing Then
                                    If MsgBox("Install MySQL ODBC?", 4, "Install") = 6 Then
                                        Process.Start(New ProcessStartInfo(System.Environment.ExpandEnvironmentVariables("%windir%\system32\msiexec.exe"), """" & System.Environment.ExpandEnvironmentVariables(g_LTConfig.Item("LTShare").ToString.TrimEnd("\") & "\WksInstall\mysql-odbc-3.51.12.msi") & """ /quiet") With {.UseShellExecute = False})
                                        odb.Close()
                                        Application.Exit()
                                        Exit Sub
                                    End If
                                Else
                                    ' The driver path read here is reused for the "evvalin" data
                                    ' source, which is created only when it does not exist, so an
                                    ' existing one is left unchanged. Writing under
                                    ' HKEY_LOCAL_MACHINE can fail, and the empty Catch lets
                                    ' startup continue either way.
                                    tmpKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBCINST.INI\MySQL ODBC 3.51 Driver")
                                    sDriver = tmpKey.GetValue("Driver").ToString

                                    tmpKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\evvalin", True)
                                    If tmpKey Is Nothing Then
                                        tmpKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\evvalin")
                                        tmpKey.SetValue("DATABASE", "evvalin")
                                        tmpKey.SetValue("DESCRIPTION", "EvvaLin NMS")
                                        tmpKey.SetValue("Driver", sDriver)
                                        tmpKey.SetValue("UID", "root")
                                        ' The reports log on with the user's own account (modReports), so the
                                        ' data source keeps no password.
                                        tmpKey.SetValue("PWD", "")
                                        ' The server name comes from the per-user RegTech key,
                                        ' defaulting to "".
                                        tmpKey.SetValue("SERVER", RegTech.GetValue("dbServer", "").ToString)
                                        tmpKey.Close()
                                        tmpKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources", True)
                                        tmpKey.SetValue("evvalin", "MySQL ODBC 3.51 Driver")
                                        tmpKey.Close()
                                    End If
                                End If
                            Catch ex As Exception


                            End Try
                        End If

                        ' There are three outcomes: an empty license ends the program, a license
                        ' that RSAc.VerifySignature accepts goes on to the expiry check, and any
                        ' other license shows an invalid-license message and returns. Both error
                        ' exits are skipped while a debugger is attached.
                        If g_LTConfig.Item("License").ToString.Trim = "" Then
                            MsgBox("You do not have a license. The server cannot connect to www.vendor.example to obtain a licence.")
                            odb.Close()
                            Application.Exit()
                            Exit Sub
                        ElseIf RSAc.VerifySignature(g_LTConfig.Item("License").ToString) Then
                            'begin license
                            Dim Sec As New cSecurity(g_LTConfig.Item("License").ToString.Substring(30, g_LTConfig.Item("License").ToString.Length - 100))
                            Dim datLic As Date

                            ' The decrypted VerifierData must parse as a date. Otherwise CDate
                            ' throws, the Catch below logs it, and the main form never opens.
                            datLic = CDate(Sec.PSDecrypt(g_LTConfig.Item("VerifierData").ToString))

                            If datLic < Now() Then
                                MsgBox("Your License has Expired. Restart the Evvalin Agent Monitoring service and make sure the server is connected to the internet." & vbCrLf & "http://www.vendor.example")
                                If Not System.Diagnostics.Debugger.IsAttached Then

                                    odb.Close()
                                    Application.Exit()
                                    Exit Sub
                                End If
                            End If
                            'passed license check 
                        Else
                            MsgBox("Your License Is Invalid. Restart the Evvalin Agent Monitoring service and make sure the server is connected to the internet." & vbCrLf & "http://www.vendor.example")
                            If Not System.Diagnostics.Debugger.IsAttached Then

                                odb.Close()
                                Exit Sub
                            End If
                        End If

                        ' Permissions are built from g_UserName, and their UserID keys the
                        ' users_extend updates at login and logout.
                        g_Permissions = New clsPermissions(g_UserName, odb)
                        g_Audit = New clsAuditing(odb)
                        g_CommandSec = New clsCommandSecurity(odb)

                        g_SiteName = g_LTConfig.Item("SiteName").ToString

                        g_Audit.AuditAction("", CInt(clsAuditing.ActionType.LogIn), 0, odb)
                        odb.Execute("Update users_extend Set Status=1,ClientID=0,StatusMSG='',Online=1,Login=Now() where UserID=" & g_Permissions.UserID)

                        getRedirectedApps(odb)
                        Settings.GetConfigOutlook(odb)

                        getSchedules(odb)
                        getContacts(odb)

                        ' The spell checker is created only when the LoadWord window setting is
                        ' true, and it is closed once the main form's loop ends.
                        If CBool(g_configWindows.Item("LoadWord")) Then
                            g_SpellCheck = New clsSpellCheck
                        End If

                        objFrmMain = New frmMain()
                        ' Application.Run blocks until the main form closes, so the logout steps
                        ' below run only after that.
                        Application.Run(objFrmMain)

                        If Not g_SpellCheck Is Nothing Then
                            g_SpellCheck.Close()
                        End If
                        g_SpellCheck = Nothing
                        objFrmMain = Nothing

                        If g_Permissions.LogoutReport Then
                            RunReport("\Reports\logout.rpt", ClientWhere("", True, "Computers", False), g_UserName, Nothing)
                        End If

                        ' The status update and the logout audit both use odb, so they must run
                        ' before odb.Close.
                        odb.Execute("Update users_extend Set Online=0,Logout=Now() where UserID=" & g_Permissions.UserID)
                        g_Audit.AuditAction("", CInt(clsAuditing.ActionType.LogOut), 0, odb)
                        g_OpenWindows.CloseAll()
                        odb.Close()

                    Else
                        Application.Exit()
                    End If
                    If g_bExit Then
                        System.GC.Collect()
                        Application.Exit()
                    End If
                Catch ex As Exception
                    ' Errors from the session are logged through g_Logger. The outer handler does
                    ' the same for failures earlier in startup.
                    g_Logger.LogEvent(ex.Source & " " & ex.TargetSite.Name & " " & ex.Message & " ", Nothing)
                    g_Logger.LogEvent(ex.StackTrace, Nothing)
                End Try
            End If
        Catch ex As Exception
            g_Logger.LogEvent(ex.Source & " " & ex.TargetSite.Name & " " & ex.Message & " ", Nothing)
            g_Logger.LogEvent(ex.StackTrace, Nothing)
        End Try
        ' Reached on every path that does not return early, including when a second instance finds
        ' the mutex taken.
        Application.Exit()
    End Sub

End Module
