Imports System.Reflection
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

''' <summary>
''' Starts the control center behind its licence check: the log in's registry values, what
''' modMain.Main sets up before the log in, and what it sets up after the check, then the main
''' window. The tests and tests/MireVia.Try share it.
''' </summary>
Public Module Behind

    ''' <summary>
    ''' Sets up as modMain.Main does for a technician logged in as UserName, with the database
    ''' account Admin (as frmLogIn stores it).
    ''' </summary>
    Public Sub SetUp(Optional ByVal UserName As String = "Admin")
        With Registry.CurrentUser.CreateSubKey("SOFTWARE\EvvaLin\Client")
            .SetValue("dbServer", "127.0.0.1")
            .SetValue("dbUID", "Admin")
            .SetValue("dbPassword", New cSecurity("YOUR_ENCRYPTION_PASSPHRASE").PSEncrypt("admin"))
            .SetValue("dbDatabase", "evvalin")
        End With
        g_Logger = New clsLogger
        g_Computers = New Hashtable : g_Commands = New Hashtable : g_Clients = New Hashtable : g_Locations = New Hashtable
        g_configColors = New Hashtable : g_configOutlook = New ArrayList : g_configWindows = New Hashtable
        g_ActiveUsers = New Hashtable : g_AvailableApps = New Hashtable : g_RedirectedApps = New Hashtable
        objContacts = New SortedList : objSchedule = New Hashtable
        Settings.LoadBranding()
        Settings.getConfigColors()
        Settings.getConfigWindows()
        g_OpenWindows = New clsWinControl
        If objFrmLoading Is Nothing OrElse objFrmLoading.IsDisposed Then objFrmLoading = New frmLoading
        g_UserName = UserName
        g_bLoggedIn = True
        g_bExit = False
        g_dbConn = New clsDBConn
        Dim odb As New db
        getLTConfig(odb)
        m_CurrentVersion = g_LTConfig("MajorVersion").ToString & "." & g_LTConfig("MinorVersion").ToString
        ' Here Main checks the licence; what follows is what it does after the check.
        g_Permissions = New clsPermissions(g_UserName, odb)
        g_Audit = New clsAuditing(odb)
        g_CommandSec = New clsCommandSecurity(odb)
        g_SiteName = g_LTConfig("SiteName").ToString
        g_Audit.AuditAction("", CInt(clsAuditing.ActionType.LogIn), 0, odb)
        odb.Execute("Update users_extend Set Status=1,ClientID=0,StatusMSG='',Online=1,Login=Now() where UserID=" & g_Permissions.UserID)
        getRedirectedApps(odb)
        Settings.GetConfigOutlook(odb)
        getSchedules(odb)
        getContacts(odb)
        If CBool(g_configWindows("LoadWord")) AndAlso g_SpellCheck Is Nothing Then g_SpellCheck = New clsSpellCheck
        odb.Close()
    End Sub

    ''' <summary>
    ''' Shows the main window as Main does (it is objFrmMain), answering the messages it shows.
    ''' </summary>
    Public Function OpenMain() As frmMain
        objFrmMain = New frmMain()
        Answer(Sub() objFrmMain.Show())
        Application.DoEvents()
        Return objFrmMain
    End Function

    ''' <summary>
    ''' Closes the main window if it is open, then logs out as Main does once it is closed.
    ''' </summary>
    Public Sub CloseMain()
        If objFrmMain IsNot Nothing AndAlso Not objFrmMain.IsDisposed Then Answer(Sub() objFrmMain.Close())
        objFrmMain = Nothing
        Dim odb As New db
        If g_Permissions.LogoutReport Then RunReport("\Reports\logout.rpt", ClientWhere("", True, "Computers", False), g_UserName, Nothing)
        odb.Execute("Update users_extend Set Online=0,Logout=Now() where UserID=" & g_Permissions.UserID)
        g_Audit.AuditAction("", CInt(clsAuditing.ActionType.LogOut), 0, odb)
        g_OpenWindows.CloseAll()
        odb.Close()
    End Sub

    ''' <summary>
    ''' Runs Action while a timer hands each form that opens (a dialog, a message box) to Reply;
    ''' without Reply, message boxes are answered OK. Returns the texts of the message boxes.
    ''' </summary>
    Public Function Answer(ByVal Action As Action, Optional ByVal Reply As Action(Of Form) = Nothing) As List(Of String)
        Dim lstTexts As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If seen.Contains(f) OrElse Not f.Visible Then Continue For
                                     seen.Add(f)
                                     If f.GetType.Name = "MessageBoxForm" Then lstTexts.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                     If Reply IsNot Nothing Then
                                         Reply(f)
                                     ElseIf f.GetType.Name = "MessageBoxForm" Then
                                         Press(f, "OK")
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            Action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return lstTexts
    End Function

    ''' <summary>
    ''' Clicks the button of frm (at any depth) whose caption, without its "&amp;", is Caption.
    ''' </summary>
    Public Sub Press(ByVal frm As Control, ByVal Caption As String)
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text.Replace("&", "") = Caption Then
                CType(ctl, Button).PerformClick()
                Exit Sub
            End If
            Press(ctl, Caption)
        Next
    End Sub

    ''' <summary>
    ''' Runs SQL on the database as root; returns the first column of the first row, or Nothing.
    ''' </summary>
    Public Function Sql(ByVal Text As String, ParamArray Parameters() As MySqlParameter) As Object
        Using conn As New MySqlConnection("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password")
            conn.Open()
            Return MySqlHelper.ExecuteScalar(conn, Text, Parameters)
        End Using
    End Function

    ''' <summary>Runs an Insert as root and returns the new row's ID.</summary>
    Public Function Insert(ByVal Text As String, ParamArray Parameters() As MySqlParameter) As Integer
        Return CInt(Sql(Text & "; Select LAST_INSERT_ID()", Parameters))
    End Function

    Public Function P(ByVal Name As String, ByVal Value As Object) As MySqlParameter
        Return New MySqlParameter(Name, Value)
    End Function

End Module
