Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms.MessageBox
Imports System.Web.HttpUtility
Imports MySql.Data.MySqlClient
Imports System.ServiceProcess
Imports System.Timers

Partial Public Class LTATray
    Inherits System.Windows.Forms.Form

    Public QualaVex As ServiceController

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs the whole update in one pass. It decrypts the stored database password and key from the
    ''' registry, posts the encrypted key, and reads a pipe-separated reply. It then downloads and
    ''' extracts the update and, if the mysql client and a script are present, feeds the script to
    ''' mysql. The tray tooltip shows each stage and is reset at the end, except on the early
    ''' network-error exit, which resets it itself.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim cevvalin As String = modRegistry.RegRead("HKLM\Software\EvvaLin\Agent:MysqlPass")
        Dim ckey As String = "YOUR_ENCRYPTION_KEY"
        Dim cs As New cSecurity(ckey)
        ' Decrypted with the fixed key here; the plain value is only used later, as the mysql
        ' password.
        cevvalin = cs.PSDecrypt(cevvalin)
        Dim SevKey As String = modRegistry.RegRead("HKLM\Software\Evvalin\Agent:CDKey")
        ' Dashes are removed after decryption, so a stored key like AAAA-BBBB becomes AAAABBBB
        ' both for the request and for decrypting the archive password further down.
        SevKey = cs.PSDecrypt(SevKey).Replace("-", "")
        Dim ekey As String = RSAc.EncryptData(SevKey)
        Dim wc As New System.Net.WebClient()
        Dim values As New System.Collections.Specialized.NameValueCollection()
        values.Add("k", ekey)

        TrayIcon.Text = "Starting Update"

        Dim responseArray As Byte()
        Try
            ' If(...) falls back to the built-in address only when the UpdateURL appSettings entry
            ' is missing (Nothing).
            responseArray = wc.UploadValues(If(System.Configuration.ConfigurationManager.AppSettings("UpdateURL"), "http://updates.example/License/GetUpdate.aspx"), "POST", values)
        Catch ex As System.Net.WebException
            Settings.LogEvent("Net " & ex.Message)
            wc.Dispose()
            TrayIcon.Text = "EvvaLin Server Agent"
            Exit Sub
        End Try

        wc.Dispose()
        ' A reply with no "|" in it skips all remaining work and just restores the tooltip.
        Dim rv As String = System.Text.Encoding.ASCII.GetString(responseArray)
        If (rv.IndexOf("|") > -1) Then

            Dim rvs As String() = rv.Split("|"c)
            ' A reply of "99|text" only shows text. Any other reply is read as "encrypted archive
            ' password|download URL"; for "X|url", url is downloaded and X is decrypted with the
            ' dashless key.
            If rvs(0) = "99" Then
                MsgBox(rvs(1), MsgBoxStyle.Information)
            Else

                TrayIcon.Text = "Downloading File"

                Try
                    ' A failed download is only logged; the File.Exists check below decides
                    ' whether to continue.
                    wc.DownloadFile(rvs(1), System.Environment.ExpandEnvironmentVariables("%TEMP%\LTUPDATE.exe"))
                Catch ex As System.Net.WebException
                    Settings.LogEvent("Net " & ex.Message)
                End Try

                If File.Exists(System.Environment.ExpandEnvironmentVariables("%TEMP%\LTUPDATE.exe")) Then

                    TrayIcon.Text = "Extracting Update"

                    cs = Nothing
                    ' The key changes to the dashless key because the first reply field was
                    ' encrypted with it, not with the fixed key.
                    cs = New cSecurity(SevKey)
                    ' The working directory moves to TEMP before the downloaded file runs with -y
                    ' and -p<password> arguments; the script is then looked for in TEMP.
                    ChDir(System.Environment.ExpandEnvironmentVariables("%TEMP%"))
                    Dim objExecutable As New clsExecutable(System.Environment.ExpandEnvironmentVariables("%TEMP%\LTUPDATE.exe"), " -y -p" & cs.PSDecrypt(rvs(0)))
                    Dim strResult As String = objExecutable.Run()

                    ' Both files must exist; otherwise the extractor's output is shown instead.
                    If System.IO.File.Exists(System.Environment.ExpandEnvironmentVariables("%ProgramFiles%\EvvaLin\mysql\bin\mysql.exe")) And System.IO.File.Exists(System.Environment.ExpandEnvironmentVariables("%TEMP%\EvvalinUpdate.sql")) Then

                        TrayIcon.Text = "Updating Definitions"

                        ' The password goes to mysql in its environment, not on its command line.
                        System.Environment.SetEnvironmentVariable("MYSQL_PWD", cevvalin)
                        ' The whole argument string is expanded, so %TEMP% inside the quoted
                        ' source command becomes the real path, and the doubled quotes keep it as
                        ' one -e argument.
                        objExecutable = New clsExecutable(System.Environment.ExpandEnvironmentVariables("%ProgramFiles%\EvvaLin\mysql\bin\mysql.exe"), System.Environment.ExpandEnvironmentVariables(" --user=root evvalin -B -e""source %TEMP%\EvvalinUpdate.sql"""))
                        strResult = objExecutable.Run()
                        ' Cleared right after the run so later child processes of this app don't
                        ' inherit the password.
                        System.Environment.SetEnvironmentVariable("MYSQL_PWD", Nothing)

                        MsgBox("Update Completed  " & strResult)
                        System.IO.File.Delete(System.Environment.ExpandEnvironmentVariables("%TEMP%\EvvalinUpdate.sql"))
                    Else
                        MsgBox(strResult)
                    End If

                    ' The downloaded file is removed in both branches, whereas the script is
                    ' removed only after mysql ran.
                    System.IO.File.Delete(System.Environment.ExpandEnvironmentVariables("%TEMP%\LTUPDATE.exe"))

                End If
            End If
        End If

        TrayIcon.Text = "EvvaLin Server Agent"
    End Sub

    ''' <summary>
    ''' Only InvalidOperationException is caught and logged; other exceptions propagate.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Try
            QualaVex.Start()
        Catch ex As InvalidOperationException
            Settings.LogEvent("Service " & ex.Message)
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Try
            QualaVex.Stop()
        Catch ex As InvalidOperationException
            Settings.LogEvent("Service " & ex.Message)
        End Try
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The empty Catch swallows any error here, including QualaVex being Nothing after a failed
    ''' load.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            QualaVex.Close()
            QualaVex.Dispose()
            QualaVex = Nothing
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Settings load first; a failed controller creation is silently ignored, leaving QualaVex
    ''' Nothing.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.LoadSettings()

        Try
            QualaVex = New ServiceController("LTService")
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Empty body, so the timer's ticks do nothing.
    ''' </summary>
    Private Sub tmrSendLogs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendLogs.Tick
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' With mysql's option rules, -p followed by a space prompts for a password, and the last
        ' word is taken as the database to open.
        Process.Start(Application.StartupPath & "\Mysql\Bin\Mysql.exe", " -u Admin -p Evvalin")


    End Sub
End Class
