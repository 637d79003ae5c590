Imports Microsoft.VisualBasic
Imports System
Imports System.Reflection

Imports MySql.Data.MySqlClient
Public Class frmUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing no ID, or 0, opens the form in add mode; any other value is the UserID of a row to
    ''' edit. The value is stored before InitializeComponent so it is already set when the Load
    ''' handler reads it.
    ''' </summary>
    Sub New(Optional ByVal userID As Integer = 0)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        m_UserID = userID
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Form Object Vars"
    ''' <summary>
    ''' Stays 0 in add mode until the insert in btnOK_Click replaces it with the value returned by
    ''' ExecuteSQLL. That value then becomes the AES key for the password column.
    ''' </summary>
    Dim m_UserID As Integer
    ''' <summary>
    ''' One db object serves every query on this form and is closed only in frmUsers_Closing.
    ''' </summary>
    Dim objDB As New db
    Dim tTip As ToolTip
#End Region
#Region "Form Events"
    ''' <summary>
    ''' A new ToolTip is created on every call, even when tips are switched off, so that
    ''' frmUsers_Closing always has an object to dispose. Tip texts are attached only when the
    ''' ShowToolTips window setting is true, and each text goes through Justify with a width of 30.
    ''' </summary>
    Private Sub refreshToolTips()
        With Me
            tTip = New ToolTip
            If g_configWindows("ShowToolTips") Then
                tTip.RemoveAll()
                tTip.SetToolTip(.cbxPermissions, Justify("Select the group to load the permission set.", 30))
                tTip.SetToolTip(.lstPermissions, Justify("Make sure you don't change the Admins permissions or you might not be able to fix it.", 30))
                tTip.SetToolTip(.txtUserName, Justify("It's case sensitive.", 30))
                tTip.SetToolTip(.txtPassword, Justify("It's case sensitive.", 30))
                tTip.SetToolTip(.txtConfirm, Justify("Type the password again.", 30))
                tTip.SetToolTip(.txtEmail, Justify("Valid Emails are required to make some features work.", 30))
                tTip.SetToolTip(.lbxAccessClients, Justify("Primary Technician for these Clients. Empty list means the user has access to every client and is not assigned to any client otherwise the user has access to only the listed clients.", 30))
                tTip.SetToolTip(.lbxAccessClientsSec, Justify("Secondary Technician is used if the primary is unavailable. Empty list means the user has access to every client otherwise the user has access to only the listed clients.", 30))
                tTip.SetToolTip(.cbxTicketLevel, Justify("This sets the level(difficulty) of tickets the user will see under new tickets. All new tickets are set at level 1.", 30))
                tTip.SetToolTip(.txtOpenTickets, Justify("Number of open ticket the user can have open at any one time.", 30))
                tTip.SetToolTip(.txtNewTickets, Justify("Number of new tickets to show to the user, oldest tickets are displaied first.", 30))
                tTip.SetToolTip(.chkManager, Justify("Show tickets that are my level and lower, Normally the user is limited to tickets that are in their level.", 30))
                tTip.SetToolTip(.chkLoginReport, Justify("Display a report when the user logins to the system, use this to nag the user about things to do today.", 30))
                tTip.SetToolTip(.chkLogoutReport, Justify("Display a report when the user logs off the system, use this to nag the user about entering time, etc.", 30))
                tTip.SetToolTip(.chkWebAccess, Justify("Allow the user to login to the Web Reporting Server.", 30))
                tTip.SetToolTip(.cbxMapiProfile, Justify("To integrate into outlook for scheduling,calendars, tasks and contacts, the system neds to know what profile to use. Select Default to use the default profile on the machine.", 30))
                tTip.SetToolTip(.cbxCommandLevel, Justify("Limit the users ability to send commands equal to or lower than this level.", 30))
                tTip.SetToolTip(.cbxAuditLevel, Justify("Track the users actions, Set to 1 for basic, 2 for BeanCounting.", 30))
                tTip.SetToolTip(.chkTicketRouter, Justify("Should the user be able to see Tickets that do not have a Client Assigned to them.", 30))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Restores the saved bounds and fills the lookup lists before it branches on m_UserID, because
    ''' LoadData and the add-mode defaults both select items in these lists.
    ''' </summary>
    Private Sub frmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        cbxPermissions.Items.AddRange(objDB.GetValues("Select Name From Groups;").ToArray)

        ' The saved command level is the selected index, not the Level value. The list only shows
        ' the distinct levels so the user can see how many there are.
        cbxCommandLevel.Items.AddRange(objDB.GetValues("Select distinct `Level` From RemoteCommands Order By `Level`").ToArray)

        ' The first and last entries are renamed for display. With a single level the same item is
        ' renamed twice and ends up as "Highest". With levels 1, 2, 3 the list reads Lowest, 2,
        ' Highest.
        cbxCommandLevel.Items(0) = "Lowest"
        cbxCommandLevel.Items(cbxCommandLevel.Items.Count - 1) = "Highest"
        ' Add mode defaults to the last index, so a new user starts at the highest command level.
        cbxCommandLevel.SelectedIndex = cbxCommandLevel.Items.Count - 1

        cbxMapiProfile.Items.Add("Disable")
        cbxMapiProfile.Items.Add("Default")
        cbxMapiProfile.Items.Add("Outlook")

        ' The button's Tag, not its caption, decides which branch btnOK_Click runs.
        If m_UserID <> 0 Then 'if 0 then add new or else modify existing
            btnOK.Text = "Save"
            btnOK.Tag = "SAVE"
            Me.Text = "Modify an Existing User"
            LoadData(m_UserID)
        Else
            ' Setting this index raises cbxPermissions_SelectedIndexChanged, so its load prompt
            ' can appear here. Whatever it loads is replaced a few lines later by the Users group
            ' permissions.
            cbxPermissions.SelectedIndex = 0
            cbxAuditLevel.SelectedIndex = 0
            cbxMapiProfile.SelectedIndex = 0
            cbxTicketLevel.SelectedIndex = 1
            btnOK.Text = "Add New"
            btnOK.Tag = "ADD"
            Me.Text = "Add a New User"
            ' "0," is the same empty-list marker that GetClients returns, so SetClients puts every
            ' client in the available list and none in either access list.
            SetClients("0,", "0,")
            SetPermissions(objDB.GetValue("Select Permissions from Groups where name='Users';", ""))
        End If
        ' Runs on a separate thread so the form can finish showing before the combo boxes lose
        ' their text highlight.
        Dim x As New Threading.Thread(AddressOf DeselectText)
        x.Start()
    End Sub
    ''' <summary>
    ''' Waits 100 ms off the UI thread, then hands DeselectTextOnUI to the form's own thread through
    ''' BeginInvokeIfOpen, because controls may only be touched from that thread.
    ''' </summary>
    Private Sub DeselectText()
        Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    ''' <summary>
    ''' Select(0, 0) leaves each combo box with an empty text selection, so none of them shows its
    ''' chosen text highlighted. The form is then raised and given focus.
    ''' </summary>
    Private Sub DeselectTextOnUI()
        cbxAuditLevel.Select(0, 0)
        cbxCommandLevel.Select(0, 0)
        cbxMapiProfile.Select(0, 0)
        cbxPermissions.Select(0, 0)
        cbxTicketLevel.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Closes the shared db object, saves the window bounds and disposes the tooltip. It then
    ''' passes the event on to g_OpenWindows.Close.
    ''' </summary>
    Private Sub frmUsers_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        Settings.setObjectBounds(Me)
        tTip.Dispose()
        g_OpenWindows.Close(sender, e)
    End Sub
#End Region
#Region "Form SQL Functions"
    ''' <summary>
    ''' Fills every control from the users row with this ID. The client ID lists are collected
    ''' inside the loop, but the client list boxes are filled only after the reader is closed,
    ''' because SetClients runs its own queries through the same db object.
    ''' </summary>
    Sub LoadData(ByVal userID As Integer)
        Dim dbReader As MySqlDataReader
        Dim ClientID As String
        Dim SecClientID As String
        ' Column 3 is the password decrypted with the UserID as key, which mirrors the AES_ENCRYPT
        ' calls in btnOK_Click. Column 9 is the raw stored value, read when decryption yields
        ' NULL.
        objDB.SQLString = _
      "Select UserID,ClientID,Name,AES_DECRYPT(Password,UserID),Email,Permissions,Last_date,Last_User,Flags,Password,TicketLevel,OpenTickets,NewTickets,Secondary,MapiProfile,CommandLevel,Manager,LoginReport,LogoutReport,AuditLevel,TicketRouter from users where UserID = " & userID
        dbReader = objDB.ExecuteReader(objDB.SQLString)
        While dbReader.Read
            txtUserName.Text = dbReader.GetString(2)
            If dbReader.IsDBNull(3) Then
                txtPassword.Text = dbReader.GetString(9)
            Else
                txtPassword.Text = dbReader.GetString(3)
            End If
            txtConfirm.Text = txtPassword.Text
            txtEmail.Text = dbReader.GetString(4)
            SetPermissions(dbReader.GetString(5))
            ' Checkboxes are only ever set, never cleared. That works because the form always
            ' starts with them unchecked.
            If dbReader.GetInt32(8) = 1 Then chkWebAccess.Checked = True
            ' A stored level beyond the list throws on assignment. The catch clamps it to the last
            ' entry; for example, a stored 7 with four entries selects index 3.
            Try
                cbxTicketLevel.SelectedIndex = dbReader.GetInt32(10)
            Catch ex As Exception
                cbxTicketLevel.SelectedIndex = cbxTicketLevel.Items.Count - 1
            End Try
            txtOpenTickets.Text = dbReader.GetInt32(11).ToString
            txtNewTickets.Text = dbReader.GetInt32(12).ToString
            cbxMapiProfile.Text = dbReader.GetString(14).ToString
            Try
                cbxCommandLevel.SelectedIndex = dbReader.GetInt32(15)
            Catch ex As Exception
                cbxCommandLevel.SelectedIndex = cbxCommandLevel.Items.Count - 1
            End Try
            If dbReader.GetInt32(16) = 1 Then chkManager.Checked = True
            If dbReader.GetInt32(20) = 1 Then chkTicketRouter.Checked = True
            If dbReader.GetInt32(17) = 1 Then chkLoginReport.Checked = True
            If dbReader.GetInt32(18) = 1 Then chkLogoutReport.Checked = True
            Try
                cbxAuditLevel.SelectedIndex = dbReader.GetInt32(19)
            Catch ex As Exception
                cbxAuditLevel.SelectedIndex = cbxAuditLevel.Items.Count - 1
            End Try
            Try
                ' Shows only the part of Last_User before the first "@". If there is no "@",
                ' IndexOf returns -1, Substring(0, -1) throws, and the catch shows the UNKNOWN
                ' text instead.
                barStatus.Text = "Last Edited on " & dbReader.GetString(6) & " by " & dbReader.GetString(7).Substring(0, dbReader.GetString(7).IndexOf(Char.Parse("@")))
            Catch
                barStatus.Text = "Change by UNKNOWN on UNKNOWN DATE"
            End Try
            ClientID = dbReader.GetString(1)
            SecClientID = dbReader.GetString(13)
        End While
        dbReader.Close()
        SetClients(ClientID, SecClientID)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Checks run in order: required fields, three reserved user names, then password confirmation.
    ''' Any failure returns without touching the database and leaves the form open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sSQL As String
        If txtUserName.Text.Length = 0 Or txtPassword.Text.Length = 0 Or txtEmail.Text.Length = 0 Then
            MsgBox("Form Incomplete. Information Missing", MsgBoxStyle.Critical, "Error")
            Return
        End If

        If (txtUserName.Text.ToLower = "evvalin") Then
            MsgBox("We're sorry, You cannot have a user named " & txtUserName.Text & ".", MsgBoxStyle.Critical, "Error")
            txtUserName.Text = ""
            Return
        End If
        If (txtUserName.Text.ToLower = "aspagent") Then
            MsgBox("We're sorry, You cannot have a user named " & txtUserName.Text & ".", MsgBoxStyle.Critical, "Error")
            txtUserName.Text = ""
            Return
        End If

        If (txtUserName.Text.ToLower = "root") Then
            MsgBox("We're sorry, You cannot have a user named " & txtUserName.Text & ".", MsgBoxStyle.Critical, "Error")
            txtUserName.Text = ""
            Return
        End If


        If Not (txtPassword.Text = txtConfirm.Text) Then
            MsgBox("Passwords do not match.", MsgBoxStyle.Critical, "Password Missmatch")
            Return
        End If

        ' Both branches run only when the current user has the matching insert or update right.
        ' Without that right nothing is written, but the form still closes at the end.
        Select Case btnOK.Tag
            Case "ADD"
                If g_Permissions.AccessInsert(Permissions.Users) Then
                    ' Column order must match the value order built below. Each value goes through
                    ' CheckString together with the text that follows it, and checkboxes become
                    ' literal 1 or 0.
                    sSQL = "Insert into users (ClientID,Name,Password,Email,Flags,Permissions,TicketLevel,OpenTickets,NewTickets,Secondary,MapiProfile,CommandLevel,Manager,LoginReport,LogoutReport,AuditLevel,TicketRouter) Values("
                    sSQL = sSQL & CheckString(GetClients, ",")
                    sSQL = sSQL & CheckString(txtUserName.Text, ",")
                    ' The first insert stores the password as entered, because the encryption key
                    ' is the new UserID, which does not exist until the row has been inserted.
                    sSQL = sSQL & CheckString(txtPassword.Text, ",")
                    sSQL = sSQL & CheckString(txtEmail.Text, ",")
                    sSQL = sSQL & IIf(chkWebAccess.Checked, "1", "0") & ","
                    sSQL = sSQL & CheckString(GetPermissions, ",")
                    sSQL = sSQL & CheckString(cbxTicketLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & CheckString(txtOpenTickets.Text, ",")
                    sSQL = sSQL & CheckString(txtNewTickets.Text, ",")
                    sSQL = sSQL & CheckString(GetClientsSec, ",")
                    sSQL = sSQL & CheckString(cbxMapiProfile.Text, ",")
                    sSQL = sSQL & CheckString(cbxCommandLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & IIf(chkManager.Checked, "1", "0") & ","
                    sSQL = sSQL & IIf(chkLoginReport.Checked, "1", "0") & ","
                    sSQL = sSQL & IIf(chkLogoutReport.Checked, "1", "0") & ","
                    sSQL = sSQL & CheckString(cbxAuditLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & IIf(chkTicketRouter.Checked, "1", "0") & ");"
                    ' ExecuteSQLL's return value is kept as the new row's ID. The next statement
                    ' uses it both to find the row and as the AES key.
                    m_UserID = objDB.ExecuteSQLL(sSQL)
                    sSQL = "Update users Set "
                    ' The separator passed to CheckString here is ",<UserID>)", so the password
                    ' becomes the first argument of AES_ENCRYPT and the ID the second. For ID 42
                    ' the SQL ends ",42) Where UserID=42".
                    sSQL = sSQL & "Password=AES_ENCRYPT(" & CheckString(txtPassword.Text, "," & m_UserID & ")")
                    sSQL = sSQL & " Where UserID=" & m_UserID
                    objDB.Execute(sSQL)
                    ' The matching database account is created or updated after every add or save,
                    ' and the main form's tree is then refreshed.
                    SetAccount()
                    objFrmMain.refreshNodes()
                End If


            ' The Name column is not part of this update, so only SetAccount sees the text
            ' currently in the user name box.
            Case "SAVE"
                If g_Permissions.AccessUpdate(Permissions.Users) Then
                    sSQL = "Update users Set "
                    sSQL = sSQL & "ClientID=" & CheckString(GetClients, ",")
                    ' The password is re-encrypted with the same UserID key on every save, even
                    ' when it is unchanged, so LoadData can always decrypt it with
                    ' AES_DECRYPT(Password, UserID).
                    sSQL = sSQL & "Password=AES_ENCRYPT(" & CheckString(txtPassword.Text, "," & m_UserID & "),")
                    sSQL = sSQL & "Email=" & CheckString(txtEmail.Text, ",")
                    sSQL = sSQL & "Permissions=" & CheckString(GetPermissions, ",")
                    sSQL = sSQL & "Flags=" & IIf(chkWebAccess.Checked, "1", "0") & ","
                    sSQL = sSQL & "TicketLevel=" & CheckString(cbxTicketLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & "OpenTickets=" & CheckString(txtOpenTickets.Text, ",")
                    sSQL = sSQL & "NewTickets=" & CheckString(txtNewTickets.Text, ",")
                    sSQL = sSQL & "Secondary=" & CheckString(GetClientsSec, ",")
                    sSQL = sSQL & "MapiProfile=" & CheckString(cbxMapiProfile.Text, ",")
                    sSQL = sSQL & "CommandLevel=" & CheckString(cbxCommandLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & "Manager=" & IIf(chkManager.Checked, "1", "0") & ","
                    sSQL = sSQL & "LoginReport=" & IIf(chkLoginReport.Checked, "1", "0") & ","
                    sSQL = sSQL & "LogoutReport=" & IIf(chkLogoutReport.Checked, "1", "0") & ","
                    sSQL = sSQL & "AuditLevel=" & CheckString(cbxAuditLevel.SelectedIndex.ToString, ",")
                    sSQL = sSQL & "TicketRouter=" & IIf(chkTicketRouter.Checked, "1", "0") & " "
                    sSQL = sSQL & " Where UserID=" & m_UserID
                    objDB.Execute(sSQL)
                    SetAccount()
                    objFrmMain.refreshNodes()
                End If
        End Select
        Close()
    End Sub

    ''' <summary>
    ''' The user logs in with the database account of the same name and password, which has the
    ''' rights on this database.
    ''' </summary>
    Private Sub SetAccount()
        ' One call runs three statements with the name and password passed as parameters. It
        ' creates the account if it is missing, resets its password to the form's value and grants
        ' it all rights.
        objDB.Execute("Create User If Not Exists @name; Alter User @name Identified By @pw; Grant All On * To @name", _
            New MySqlParameter("@name", txtUserName.Text), New MySqlParameter("@pw", txtPassword.Text))
    End Sub

    ''' <summary>
    ''' The permission string holds one hexadecimal digit per Permissions value. Bit 1 maps to
    ''' sub-item 1, bit 2 to sub-item 2, bit 4 to sub-item 3 and bit 8 to sub-item 4, shown as "P"
    ''' (set, green) or "O" (clear, red).
    ''' </summary>
    Private Sub SetPermissions(ByVal perm As String)
        Dim oItem As ListViewItem

        Dim oSubItemAccess As ListViewItem.ListViewSubItem
        Dim oSubItemDelete As ListViewItem.ListViewSubItem
        Dim oSubItemUpdate As ListViewItem.ListViewSubItem
        Dim oSubItemInsert As ListViewItem.ListViewSubItem

        lstPermissions.Items.Clear()
        Dim a As Array = System.Enum.GetValues(GetType(Permissions))
        ' Short strings are padded with "0", so entries past the stored length get no rights. With
        ' four enum values, the string "F3" becomes "F300".
        perm = perm.PadRight(a.GetUpperBound(0) + 1, Char.Parse("0"))
        For i As Integer = a.GetLowerBound(0) To a.GetUpperBound(0)
            ' Each row is labelled with the enum name whose value is i + 1. The Tag keeps i, the
            ' digit's position in the string, which GetPermissions writes back to.
            oItem = lstPermissions.Items.Add(System.Enum.GetName(GetType(Permissions), i + 1))
            oItem.Tag = i
            oItem.UseItemStyleForSubItems = False
            ' Each digit is read as hexadecimal. "B" is 11, which is 1 + 2 + 8, so sub-items 1, 2
            ' and 4 show "P" and sub-item 3 shows "O".
            oSubItemAccess = oItem.SubItems.Add(IIf((CInt("&H" & perm.Substring(i, 1))) And 1, "P", "O"))
            oSubItemAccess.Font = New Font("Wingdings 2", 11, FontStyle.Regular)
            If oSubItemAccess.Text = "O" Then
                oSubItemAccess.ForeColor = Color.Red
            Else
                oSubItemAccess.ForeColor = Color.DarkGreen
            End If
            oSubItemAccess = Nothing
            oSubItemUpdate = oItem.SubItems.Add(IIf((CInt("&H" & perm.Substring(i, 1))) And 2, "P", "O"))
            oSubItemUpdate.Font = New Font("Wingdings 2", 11, FontStyle.Regular)
            If oSubItemUpdate.Text = "O" Then
                oSubItemUpdate.ForeColor = Color.Red
            Else
                oSubItemUpdate.ForeColor = Color.DarkGreen
            End If
            oSubItemUpdate = Nothing
            oSubItemInsert = oItem.SubItems.Add(IIf((CInt("&H" & perm.Substring(i, 1))) And 4, "P", "O"))
            oSubItemInsert.Font = New Font("Wingdings 2", 11, FontStyle.Regular)
            If oSubItemInsert.Text = "O" Then
                oSubItemInsert.ForeColor = Color.Red
            Else
                oSubItemInsert.ForeColor = Color.DarkGreen
            End If

            oSubItemInsert = Nothing
            oSubItemDelete = oItem.SubItems.Add(IIf((CInt("&H" & perm.Substring(i, 1))) And 8, "P", "O"))
            oSubItemDelete.Font = New Font("Wingdings 2", 11, FontStyle.Regular)
            If oSubItemDelete.Text = "O" Then
                oSubItemDelete.ForeColor = Color.Red
            Else
                oSubItemDelete.ForeColor = Color.DarkGreen
            End If
            oSubItemDelete = Nothing

        Next
        ' After the rows are rebuilt, the list is sorted by its first column in the direction the
        ' comparer's False argument sets.
        lstPermissions.ListViewItemSorter = New ListViewItemComparer(0, False)
    End Sub

    ''' <summary>
    ''' Both arguments are comma-separated ClientID lists with a trailing comma, such as "3,7,". A
    ''' string without a comma is replaced by "0". For "3,7," and "0,", the available list excludes
    ''' IDs 3, 7 and 0.
    ''' </summary>
    Private Sub SetClients(ByVal Clients As String, ByVal SecClients As String)
        If Clients.IndexOf(",") = -1 Then Clients = "0"
        If SecClients.IndexOf(",") = -1 Then SecClients = "0"
        ' Each list entry is the client name, a NUL character and the ClientID. The name is what
        ' shows, and GetClients and GetClientsSec read the ID back from after the last NUL.
        lbxClients.Items.AddRange(objDB.GetValues( _
        "Select CONCAT(Name,CHAR(0),ClientID) From Clients where Clientid not in (" _
      & Clients.TrimEnd(","c) & "," _
      & SecClients.TrimEnd(","c) & ") order by name;").ToArray)
        lbxAccessClients.Items.AddRange(objDB.GetValues( _
      "Select CONCAT(Name,CHAR(0),ClientID) From Clients where Clientid  in (" _
      & Clients.TrimEnd(","c) & ") order by name;").ToArray)
        lbxAccessClientsSec.Items.AddRange(objDB.GetValues( _
      "Select CONCAT(Name,CHAR(0),ClientID) From Clients where Clientid  in (" _
      & SecClients.TrimEnd(","c) & ") order by name;").ToArray)
    End Sub

    ''' <summary>
    ''' Rebuilds the primary client list in the comma-terminated form that SetClients reads, for
    ''' example "Acme\03" and "Beta\07" give "3,7,". An empty list yields "0,".
    ''' </summary>
    Private Function GetClients() As String
        Dim sVal As String
        Dim oItem As String
        If lbxAccessClients.Items.Count > 0 Then
            For Each oItem In lbxAccessClients.Items
                sVal = sVal & oItem.Substring(oItem.LastIndexOf(ChrW(0)) + 1) & ","
            Next
        Else
            sVal = "0" & ","
        End If
        Return sVal
    End Function
    ''' <summary>
    ''' Same as GetClients, but for the secondary-technician list, whose result is stored in the
    ''' Secondary column.
    ''' </summary>
    Private Function GetClientsSec() As String
        Dim sVal As String
        Dim oItem As String
        If lbxAccessClientsSec.Items.Count > 0 Then
            For Each oItem In lbxAccessClientsSec.Items
                sVal = sVal & oItem.Substring(oItem.LastIndexOf(ChrW(0)) + 1) & ","
            Next
        Else
            sVal = "0" & ","
        End If
        Return sVal
    End Function
    ''' <summary>
    ''' Starts from a string of "0" characters, one per Permissions value. It then replaces the
    ''' digit at each row's Tag with the hex sum of that row's "P" sub-items, so rows missing from
    ''' the list stay "0". Sub-items P, P, O, P give 1 + 2 + 8 = 11, written as "B".
    ''' </summary>
    Private Function GetPermissions() As String
        Dim sVal As String
        Dim oItem As ListViewItem
        Dim nVal As Integer
        sVal = "0"
        sVal = sVal.PadRight(System.Enum.GetValues(GetType(Permissions)).GetUpperBound(0) + 1, Char.Parse("0"))
        For Each oItem In lstPermissions.Items
            nVal = 0
            If oItem.SubItems(1).Text = "P" Then nVal += 1
            If oItem.SubItems(2).Text = "P" Then nVal += 2
            If oItem.SubItems(3).Text = "P" Then nVal += 4
            If oItem.SubItems(4).Text = "P" Then nVal += 8
            sVal = sVal.Remove(CInt(oItem.Tag), 1)
            sVal = sVal.Insert(CInt(oItem.Tag), Hex(nVal))
        Next
        Return sVal
    End Function
#End Region
#Region "Controls"

    ''' <summary>
    ''' Works out which column was clicked by comparing X with running totals of column widths. The
    ''' widest range is tested first, because Select Case takes the first match. A click on the name
    ''' column matches no case and changes nothing.
    ''' </summary>
    Private Sub lstPermissions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPermissions.MouseDown

        Try
            Dim lsv As ListView
            lsv = CType(sender, ListView)
            Select Case e.X
                Case Is > lsv.Columns(3).Width + lsv.Columns(2).Width + lsv.Columns(1).Width + lsv.Columns(0).Width
                    Debug.WriteLine("Delete")
                    'simply grab which item we're in, plus the Click event of the listview gives us enough info to say which item's been clicked on in MouseDown
                    If lsv.GetItemAt(e.X, e.Y).SubItems(4).Text = "P" Then
                        With lsv.GetItemAt(e.X, e.Y).SubItems(4)
                            .Text = "O"
                            .ForeColor = Color.Red
                        End With
                    Else
                        With lsv.GetItemAt(e.X, e.Y).SubItems(4)
                            .Text = "P"
                            .ForeColor = Color.DarkGreen
                        End With
                    End If

                Case Is > lsv.Columns(2).Width + lsv.Columns(1).Width + lsv.Columns(0).Width
                    Debug.WriteLine("Update")
                    'simply grab which item we're in, plus the Click event of the listview gives us enough info to say which item's been clicked on in MouseDown
                    If lsv.GetItemAt(e.X, e.Y).SubItems(3).Text = "P" Then
                        With lsv.GetItemAt(e.X, e.Y).SubItems(3)
                            .Text = "O"
                            .ForeColor = Color.Red
                        End With
                    Else
                        With lsv.GetItemAt(e.X, e.Y).SubItems(3)
                            .Text = "P"
                            .ForeColor = Color.DarkGreen
                        End With
                    End If

                Case Is > lsv.Columns(1).Width + lsv.Columns(0).Width
                    Debug.WriteLine("Insert")
                    'simply grab which item we're in, plus the Click event of the listview gives us enough info to say which item's been clicked on in MouseDown
                    If lsv.GetItemAt(e.X, e.Y).SubItems(2).Text = "P" Then
                        With lsv.GetItemAt(e.X, e.Y).SubItems(2)
                            .Text = "O"
                            .ForeColor = Color.Red
                        End With
                    Else
                        With lsv.GetItemAt(e.X, e.Y).SubItems(2)
                            .Text = "P"
                            .ForeColor = Color.DarkGreen
                        End With
                    End If
                Case Is > lsv.Columns(0).Width
                    Debug.WriteLine("Read")
                    'simply grab which item we're in, plus the Click event of the listview gives us enough info to say which item's been clicked on in MouseDown
                    If lsv.GetItemAt(e.X, e.Y).SubItems(1).Text = "P" Then
                        With lsv.GetItemAt(e.X, e.Y).SubItems(1)
                            .Text = "O"
                            .ForeColor = Color.Red
                        End With
                    Else
                        With lsv.GetItemAt(e.X, e.Y).SubItems(1)
                            .Text = "P"
                            .ForeColor = Color.DarkGreen
                        End With
                    End If
            End Select
            ' Clearing the selection keeps the clicked row from staying highlighted over the
            ' coloured marks. The empty Catch absorbs the NullReferenceException that occurs when
            ' GetItemAt finds no row under the pointer.
            lsv.SelectedItems.Clear()
        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Clears the selection again on Click, so no row remains selected after a toggle.
    ''' </summary>
    Private Sub lstPermissions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPermissions.Click
        Dim lsv As ListView
        lsv = CType(sender, ListView)
        lsv.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Runs on every change of group, including the one made during Load in add mode. Answering Yes
    ''' replaces all rows with that group's stored string; the name is escaped for backslashes and
    ''' quotes before it is put into the SQL.
    ''' </summary>
    Private Sub cbxPermissions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxPermissions.SelectedIndexChanged
        Select Case MsgBox("Load Permissions for " & cbxPermissions.Text, MsgBoxStyle.YesNo, "Load Permissions")
            Case MsgBoxResult.Yes
                SetPermissions(objDB.GetValue("Select Permissions from Groups where name='" & cbxPermissions.Text.Replace("\", "\\").Replace("'", "''") & "';", ""))
        End Select
    End Sub

    ''' <summary>
    ''' Moves the selected clients to the primary access list. Removal waits for a second loop,
    ''' because removing items while enumerating SelectedItems would change the collection being
    ''' walked.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim toRemove As New ArrayList
        Dim i As String
        For Each i In lbxClients.SelectedItems
            toRemove.Add(i)
            lbxAccessClients.Items.Add(i)
        Next
        For Each i In toRemove
            lbxClients.Items.Remove(i)
        Next
        toRemove = Nothing
    End Sub

    ''' <summary>
    ''' The reverse of btnAdd_Click: selected primary clients go back to the available list. The
    ''' NUL-separated entry text moves unchanged, so the IDs survive the move.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim toRemove As New ArrayList
        Dim i As String
        For Each i In lbxAccessClients.SelectedItems
            toRemove.Add(i)
            lbxClients.Items.Add(i)
        Next
        For Each i In toRemove
            lbxAccessClients.Items.Remove(i)
        Next
        toRemove = Nothing
    End Sub

    ''' <summary>
    ''' An empty user name, password or confirmation box is tinted MistyRose to mark it as required,
    ''' and turns back to the window colour once text is entered.
    ''' </summary>
    Private Sub All_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtUserName.TextChanged, txtPassword.TextChanged, txtConfirm.TextChanged
        Dim txtTemp As TextBox
        txtTemp = CType(sender, TextBox)
        If txtTemp.Text.Length > 0 Then
            txtTemp.BackColor = SystemColors.Window
        Else
            txtTemp.BackColor = Color.MistyRose
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected available clients to the secondary list, using the same two-pass removal
    ''' as btnAdd_Click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim toRemove As New ArrayList
        Dim i As String
        For Each i In lbxClients.SelectedItems
            toRemove.Add(i)
            lbxAccessClientsSec.Items.Add(i)
        Next
        For Each i In toRemove
            lbxClients.Items.Remove(i)
        Next
        toRemove = Nothing
    End Sub

    ''' <summary>
    ''' Returns the selected secondary clients to the available list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim toRemove As New ArrayList
        Dim i As String
        For Each i In lbxAccessClientsSec.SelectedItems
            toRemove.Add(i)
            lbxClients.Items.Add(i)
        Next
        For Each i In toRemove
            lbxAccessClientsSec.Items.Remove(i)
        Next
        toRemove = Nothing
    End Sub

    Private Sub lstPermissions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPermissions.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Sorting by a clicked column is left to SetListViewSorter, which replaces the comparer set at
    ''' the end of SetPermissions.
    ''' </summary>
    Private Sub lstPermissions_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstPermissions.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub pnl_Top_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnl_Top.Paint

    End Sub

#End Region
End Class
