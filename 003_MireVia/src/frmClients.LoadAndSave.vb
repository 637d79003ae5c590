Option Explicit On
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Partial Public Class frmClients
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each call builds a fresh ToolTip and fills it only when the ShowToolTips setting is true, so
    ''' with the setting off the new instance stays empty and no control shows a hint. The short
    ''' hints are wrapped to 30 characters through modUtil.Justify.
    ''' </summary>
    Private Sub refreshToolTips()
        tTip = New ToolTip
        If CBool(g_configWindows.Item("ShowToolTips")) Then


            tTip.RemoveAll()
            tTip.SetToolTip(txtComment, modUtil.Justify("Notes.", 30))
            tTip.SetToolTip(txtCompany, modUtil.Justify("The Full Company Name.", 30))
            tTip.SetToolTip(chkSupport, "All new tickets for this client will be assigned level of 0 instead of 1. This way when they are elevated they will appear in the normal level 1 queue.")
            tTip.SetToolTip(txtExternalID, "This is used to link this client with your Accounting Package or Relationship management Suite.")
            tTip.SetToolTip(txtName, modUtil.Justify("Display Name for the Client.", 30))
            tTip.SetToolTip(cbxSupportContract, "Set the type of contract this client has. Limited will deduct the time from Hours Left when invoices are run. Unlimited will just mark the timeslips billed when invoices are run.")
            tTip.SetToolTip(txtSupportHours, "Number of hours left in this contract.")

        End If
    End Sub

    ''' <summary>
    ''' The Load handler restores the saved bounds and shares the main form's image lists with the
    ''' two list views. It then sets tooltips and help and switches the form into add or edit mode
    ''' based on m_ClientID. In edit mode every tab is filled through LoadData. A failure there is
    ''' logged, and Save is disabled if the name box is still empty afterwards.
    ''' </summary>
    Private Sub frmClients_Load(ByVal sender As Object, _
        ByVal e As EventArgs) Handles MyBase.Load


        getObjectBounds(Me)

        lvDocuments.SmallImageList = objFrmMain.imgListExtensions
        lvDocuments.LargeImageList = objFrmMain.imgListExtensions
        lvPasswords.SmallImageList = objFrmMain.imgListMenu
        lvPasswords.LargeImageList = objFrmMain.imgListMenu

        refreshToolTips()
        setHelp()
        ' The menu item for adding a password follows the user's insert right on passwords.
        If g_Permissions.AccessInsert(Permissions.Passwords) = True Then
            MenuItem12.Enabled = True
        Else
            MenuItem12.Enabled = False
        End If

        ' A ClientID of 0 means a new client. btnAddNew_Click branches on the button's Tag, not
        ' its caption, so "NEW" and "SAVE" here must match the Select Case there.
        If m_ClientID = 0 Then
            'No ClientID
            btnAddNew.Text = "Add New"
            btnAddNew.Tag = "NEW"

            Text = "Add a New Client"
            ' Index 0 of the contract box matches SupportMins 0 in LoadData and in both save
            ' paths.
            cbxSupportContract.SelectedIndex = 0
            txtSupportHours.Text = "0"
        Else

            Text = "Modify this Client"
            btnAddNew.Text = "Save"
            btnAddNew.Tag = "SAVE"

            Try
                LoadData(m_ClientID)
            Catch ex As Exception
                modUtil.LogEvent(ex.Message)
                If txtName.Text = "" Then btnAddNew.Enabled = False
            End Try

        End If

        ' These menu items start disabled in both add and edit mode.
        MenuItem13.Enabled = False
        MenuItem14.Enabled = False
        MenuItem16.Enabled = False
        MenuItem17.Enabled = False
        MenuItem18.Enabled = False
        MenuItem19.Enabled = False

        ' The worker thread waits, then hands DeselectTextOnUI back to the UI thread. The
        ' selection and focus changes therefore run after Load has returned rather than inside it.
        Dim bkgThread As New Threading.Thread(New ThreadStart(AddressOf DeselectText))
        bkgThread.Start()



    End Sub

    ''' <summary>
    ''' This runs on the worker thread. It touches no controls itself and passes the UI work to
    ''' BeginInvokeIfOpen together with this form.
    ''' </summary>
    Private Sub DeselectText()
        Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    ''' <summary>
    ''' Collapses the combo box's text selection to an empty range at position 0, then raises and
    ''' activates the form.
    ''' </summary>
    Private Sub DeselectTextOnUI()
        cbxSupportContract.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' The Closing handler closes the shared connection, then handles each document opened to a
    ''' temporary file, keyed by that file's path. Each watcher is switched off and disposed first,
    ''' so no change event fires while the file is uploaded or deleted. A changed file is written
    ''' back through UpdateDocument. An unchanged file, or one whose upload returned non-zero, has
    ''' its temporary copy deleted.
    ''' </summary>
    Private Sub frmClients_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        objDB.Close()


        'Check for updates

        For Each Key As String In mTempFiles.Keys
            ' Each entry holds the file watcher, the Changed flag, the document ID and the file
            ' date used for the upload.
            With CType(mTempFiles(Key), Documents)
                .FW.EnableRaisingEvents = False
                .FW.Dispose()
                If (.Changed) Then
                    ' A return of 0 counts as failure: the user is warned and the temporary file
                    ' is left on disk.
                    If modDBaseHelper.UpdateDocument(.ID, Key, .FileDate, m_ClientID) = 0 Then
                        MsgBox("Unable to save " & Key & ", The file is still in use.", MsgBoxStyle.Critical)
                    ElseIf File.Exists(Key) Then
                        File.Delete(Key)
                    End If
                Else
                    If File.Exists(Key) Then
                        File.Delete(Key)
                    End If
                End If
            End With
        Next
        ' The collection is cleared after the loop, not inside it, because a For Each over Keys
        ' cannot change the collection it enumerates.
        mTempFiles.Clear()

        ' Stores the window bounds that getObjectBounds reads back on the next Load.
        setObjectBounds(Me)

        tTip.Dispose()
        g_OpenWindows.Close(sender, e)

    End Sub

    ''' <summary>
    ''' LoadData reads the client row into the edit boxes, then fills each tab's list from its own
    ''' query, each guarded by a read permission. A tab the user can't read is disabled instead.
    ''' Every query runs on objDB, and each reader is closed before the next query, since a MySQL
    ''' connection allows one open reader at a time. objDB2 exists for the client-name lookups
    ''' inside the password loop, where objDB still has a reader open.
    ''' </summary>
    Public Sub LoadData(ByVal clientID As Integer)


        ' A zero or negative argument keeps the current m_ClientID, so LoadData(0) reloads the
        ' client already shown.
        If clientID > 0 Then m_ClientID = clientID
        Dim objDataReader As MySqlDataReader

        Dim colorTemp As System.Drawing.Color

        Dim count As Integer

        Dim objDB2 As New MireVia.db
        'select data into control

        objDB.SQLString = "select * From clients where ClientID= " & m_ClientID

        Dim myReader As MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)

        
        ' Columns are read by position from select *, so these indexes depend on the column order
        ' of the clients table. GetString on a NULL column throws, and the exception reaches the
        ' Load handler's catch, leaving the remaining fields and tabs unfilled.
        If myReader.Read = True Then
            txtName.Text = myReader.GetString(1)
            Me.Text = myReader.GetString(1) & " (" & m_ClientID & ")"
            txtFirstName.Text = myReader.GetString(2)
            txtLastName.Text = myReader.GetString(3)
            txtCompany.Text = myReader.GetString(4)
            txtAddress1.Text = myReader.GetString(5)
            txtAddress2.Text = myReader.GetString(6)
            txtCity.Text = myReader.GetString(7)
            txtState.Text = myReader.GetString(8)
            txtZip.Text = myReader.GetString(9)
            txtPhone.Text = myReader.GetString(10)
            txtFax.Text = myReader.GetString(11)
            txtComment.Text = myReader.GetString(12)
            txtCountry.Text = myReader.GetString(15)
            txtExternalID.Text = myReader.GetString(17)
            ' Only bit 1 of Flags, column 18, drives the support checkbox.
            If (myReader.GetInt32(18) And 1) = 1 Then
                chkSupport.Checked = True
            End If

            ' SupportMins, column 16, encodes the contract. 0 selects index 0 and -1 selects index
            ' 2. Any other value selects index 1 and is shown in hours by floating division, so
            ' 150 minutes appears as 2.5.
            If myReader.GetInt32(16) = 0 Then
                cbxSupportContract.SelectedIndex = 0
                txtSupportHours.Text = "0"
            ElseIf myReader.GetInt32(16) = -1 Then
                cbxSupportContract.SelectedIndex = 2
                txtSupportHours.Text = "0"
            Else
                cbxSupportContract.SelectedIndex = 1
                txtSupportHours.Text = myReader.GetInt32(16) / 60
            End If

            Try
                ' Last_User, column 14, is cut at its first '@'. With no '@', IndexOf gives -1 and
                ' Substring throws, so the label shows the UNKNOWN text and RecordDate is not set.
                ' RecordDate is what btnAddNew_Click compares with the stored Last_Date to detect
                ' another user's save.
                lblLastedit.Text = "Changed by " & myReader.GetString(14).Substring(0, myReader.GetString(14).IndexOf("@"c)) & " on " & myReader.GetDateTime(13)
                RecordDate = myReader.GetDateTime(13)
            Catch ex As Exception
                lblLastedit.Text = "Change by UNKNOWN on UNKNOWN DATE"
            End Try

            ' m_GUID is kept only when column 19 is not NULL. At the end of this method it helps
            ' decide whether the CRM button appears.
            If Not myReader.IsDBNull(19) Then
                m_GUID = myReader.GetString(19)
            End If
        End If

        myReader.Close()

        ' Each list stripes its rows through swapColor, with colorTemp reset to WhiteSmoke before
        ' each list.
        colorTemp = Color.WhiteSmoke

        If g_Permissions.AccessRead(Permissions.Tickets) Then
            With lstTickets
                .Items.Clear()
                ' The sorter is cleared and BeginUpdate called before filling, so rows stay in
                ' query order and the list doesn't repaint per row. EndUpdate follows
                ' setColumnWidth.
                .ListViewItemSorter = Nothing
                .BeginUpdate()
            End With
        
        ' Tickets are ordered by assigned user, then most recent contact first.
        objDB.SQLString = "select tickets.TicketID,clients.name,tickets.subject,tickets.priority,tickets.requestoremail,tickets.StartedDate,users.Name,tickets.DueDate,tickets.ContactDate,tickets.UpdateDate " & _
                "  from ((Tickets LEFT JOIN clients ON Clients.ClientID=Tickets.clientid) LEFT JOIN Computers ON Computers.ComputerID=Tickets.ComputerID) LEFT JOIN Users ON Users.UserID=Tickets.UserID " & _
                "Where Tickets.ClientID=" & m_ClientID & " Order by Tickets.UserID,Tickets.ContactDate DESC;"
        

        objDataReader = objDB.ExecuteReader(objDB.SQLString)


            If Not objDataReader Is Nothing Then
                Do While objDataReader.Read
                    colorTemp = swapColor(colorTemp)
                    ' The item shows the ticket ID, and its Tag holds the same ID as text.
                    ' Sub-items follow in column order: subject, priority, requester email, start
                    ' date and assigned user name.
                    With lstTickets.Items.Add(objDataReader.GetInt32(0).ToString)
                        .ImageIndex = 9
                        .Tag = objDataReader.GetString(0)
                        .UseItemStyleForSubItems = True
                        .SubItems.Add(objDataReader.GetString(2))
                        .SubItems.Add(objDataReader.GetInt32(3).ToString) 'Priority
                        .SubItems.Add(objDataReader.GetString(4))
                        ' The start date is left blank when it is NULL or can't be read as a date.
                        Try
                            If objDataReader.IsDBNull(5) Then
                                .SubItems.Add("")
                            Else
                                .SubItems.Add(objDataReader.GetDateTime(5).ToString)
                            End If
                        Catch ex As Exception
                            .SubItems.Add("")
                        End Try
                        If Not (objDataReader.IsDBNull(6)) Then
                            .SubItems.Add(objDataReader.GetString(6))
                        Else
                            .SubItems.Add("")
                        End If
                        .BackColor = swapColor(colorTemp)

                        ' A priority above 15 overrides the stripe with blue, so 16 shows blue
                        ' while 15 keeps the alternating colour.
                        If objDataReader.GetInt32(3) > 15 Then
                            .BackColor = Color.Blue
                        End If
                    End With
                    count = count + 1
                Loop

                objDataReader.Close()
            End If

            setColumnWidth(lstTickets)
            lstTickets.EndUpdate()
        Else
            ' Without ticket read rights, the tab at index 3 is disabled rather than filled.
            tbMain.TabPages(3).Enabled = False

        End If


        If g_Permissions.AccessRead(Permissions.Timeslips) Then

            With lstTimeSheet
                .Items.Clear()
                .ListViewItemSorter = Nothing
                .BeginUpdate()
            End With

        ' Fetches this client's timeslips with the project name and ticket subject joined in. The
        ' row text is the client name, and "Misc" replaces an empty one.
        objDB.SQLString = "select timeslips.TimeSlipID,clients.name,Projects.name,tickets.subject,timeslips.Hours,timeslips.Mins,timeslips.Date,timeslips.Description from ((timeslips LEFT JOIN clients ON Clients.ClientID=Timeslips.clientid) LEFT JOIN Projects ON Projects.ProjectID=Timeslips.ProjectID) LEFT JOIN Tickets ON Tickets.TicketID=Timeslips.TicketID Where timeslips.ClientID=" & m_ClientID


        objDataReader = objDB.ExecuteReader(objDB.SQLString)

        colorTemp = Color.WhiteSmoke

        Do While objDataReader.Read
            colorTemp = swapColor(colorTemp)
            With lstTimeSheet.Items.Add(objDataReader.GetString(1))
                If .Text = "" Then .Text = "Misc"
                .ImageIndex = 4
                .Tag = objDataReader.GetString(0)
                .UseItemStyleForSubItems = True
                If Not (objDataReader.IsDBNull(3)) Then
                    .SubItems.Add(objDataReader.GetString(3))
                Else
                    .SubItems.Add("")
                End If
                .SubItems.Add(objDataReader.GetInt32(4).ToString) 'Hours
                .SubItems.Add(objDataReader.GetInt32(5).ToString) 'Mins
                .SubItems.Add(objDataReader.GetDateTime(6).ToString) 'Date
                ' The description is cut to its first 50 characters. Carriage returns become
                ' spaces and line feeds are removed, so a CRLF pair becomes a single space: "a" CR
                ' LF "b" shows as "a b".
                .SubItems.Add(objDataReader.GetString(7).Substring(0, Math.Min(50, objDataReader.GetString(7).Length)).Replace(vbCr, " ").Replace(vbLf, "")) 'Description
                .BackColor = swapColor(colorTemp)
            End With
            count = count + 1
        Loop

        objDataReader.Close()

            setColumnWidth(lstTimeSheet)
        lstTimeSheet.EndUpdate()
        Else
            tbMain.TabPages(2).Enabled = False

        End If

        If g_Permissions.AccessRead(Permissions.Documents) Then

            With lvDocuments
                .Items.Clear()
                .ListViewItemSorter = Nothing
                .BeginUpdate()
            End With

        ' Length(Data) gives the stored size in bytes without fetching the document body. It is
        ' shown in whole kilobytes by integer division: 1500 bytes shows "1kb" and anything under
        ' 1024 shows "0kb". Last_User is cut with Split, which doesn't throw when '@' is missing.
        objDB.SQLString = "select DocumentID,Filename,Length(Data),LastEdit,Last_User From Documents where ClientID= " & m_ClientID

        myReader = objDB.ExecuteReader(objDB.SQLString)

        ' The Finally block closes the reader even when a row fails, so the connection is free
        ' again. The exception still reaches the caller.
        Try
        Do While myReader.Read
            With lvDocuments.Items.Add(myReader.GetString(1))
                .Tag = myReader.GetInt32(0).ToString 'DocID
                .ImageIndex = GetExtensionImage(myReader.GetString(1))
                .SubItems.Add((myReader.GetInt32(2) \ 1024) & "kb")
                If Not (myReader.IsDBNull(4)) Then
                    .SubItems.Add(myReader.GetString(4).Split("@"c)(0))
                Else
                    .SubItems.Add("")
                End If
                If Not (myReader.IsDBNull(3)) Then
                    .SubItems.Add(myReader.GetString(3))
                Else
                    .SubItems.Add("")
                End If
            End With
        Loop
        Finally
        myReader.Close()
        End Try

            setColumnWidth(lvDocuments)
        lvDocuments.EndUpdate()
        Else
            tbMain.TabPages(4).Enabled = False
        End If

        Dim Pwstring As String
        Dim s As String

        If g_Permissions.AccessRead(Permissions.Passwords) Then


            With lvPasswords
                .Items.Clear()
                .ListViewItemSorter = Nothing
                .BeginUpdate()
            End With

        ' MySQL decrypts the password inside the query using a key built from m_ClientID. Column 4
        ' is therefore plain text, or NULL when nothing is stored or decryption fails.
        objDB.SQLString = "select PasswordID,Title,UserName,URL,AES_DECRYPT(Password,SHA(' " & (m_ClientID + 1) & "')),Notes,ExpireDate,Last_User,Last_Date,LocationID From Passwords where ClientID= " & m_ClientID

        myReader = objDB.ExecuteReader(objDB.SQLString)

            Pwstring = ""

        Do While myReader.Read
            With lvPasswords.Items.Add(myReader.GetString(1)) 'Title
                .ImageIndex = 8 'PasswordsIMG
                .Tag = myReader.GetInt32(0).ToString
                If Not (myReader.IsDBNull(2)) Then
                    .SubItems.Add(myReader.GetString(2)) 'UserName
                Else
                    .SubItems.Add("")
                End If
                If Not (myReader.IsDBNull(3)) Then
                    .SubItems.Add(myReader.GetString(3)) 'URL
                Else
                    .SubItems.Add("")
                End If
                ' The visible password column shows the decrypted text only when ShowPasswords is
                ' on and a value came back; otherwise it shows asterisks. Pwstring follows the
                ' same choice, so the summary built below shows the same thing as the list.
                If CBool(g_configWindows.Item("ShowPasswords")) And Not myReader.IsDBNull(4) Then
                    .SubItems.Add(myReader.GetString(4))
                        Pwstring = myReader.GetString(4)
                Else
                    .SubItems.Add("**********")
                        Pwstring = "**********"
                End If

                If Not (myReader.IsDBNull(5)) Then
                    .SubItems.Add(myReader.GetString(5)) 'Notes
                Else
                    .SubItems.Add("")
                End If
                ' s becomes a one-line summary of client, title, user, URL, password as shown,
                ' expiry and last change, then a blank line and the notes. It is stored as a
                ' sub-item. If a read fails part-way, for example NULL notes or a Last_User
                ' without '@', whatever was gathered so far is stored instead.
                Try
                            s = "Client: " & getClientName(m_ClientID, objDB2)
                    If Not (myReader.IsDBNull(1)) Then
                        s &= ", Title: " & myReader.GetString(1)  'Title
                    End If
                    If Not (myReader.IsDBNull(2)) Then
                        s &= ", User Name: " & myReader.GetString(2) 'UserName
                    End If
                    If Not (myReader.IsDBNull(3)) Then
                        s &= ", URL: " & myReader.GetString(3)  'URL
                    End If
                    s &= ", Password: " & Pwstring
                    If Not (myReader.IsDBNull(6)) Then
                        s &= ", Expire Date: " & myReader.GetString(6)  'ExpireDate
                    End If
                    s &= ", Last Modification: " & myReader.GetString(8) & ", Last User: " & myReader.GetString(7).Substring(0, myReader.GetString(7).IndexOf("@"c)) & vbCrLf & vbCrLf & myReader.GetString(5)
                    .SubItems.Add(s)
                Catch
                    .SubItems.Add(s)
                End Try

                If Not (myReader.IsDBNull(4)) Then
                    .SubItems.Add(myReader.GetString(4)) 'Pass
                Else
                    .SubItems.Add("")
                End If

                If Not (myReader.IsDBNull(9)) Then
                    .SubItems.Add(myReader.GetString(9)) 'LocationID
                Else
                    .SubItems.Add("")
                End If

                ' An entry whose ExpireDate has passed gets image 9. A NULL ExpireDate makes
                ' GetDateTime throw, the empty Catch swallows it, and the image stays 8.
                Try
                    If myReader.GetDateTime(6) < Now Then .ImageIndex = 9
                Catch
                End Try
            End With

        Loop

        myReader.Close()
            setColumnWidth(lvPasswords)
        lvPasswords.EndUpdate()
        Else
            tbMain.TabPages(1).Enabled = False
        End If
        If g_Permissions.AccessRead(Permissions.Projects) Then

            With lstProjects
                .Items.Clear()
                .GridLines = False
                .ListViewItemSorter = Nothing
                .BeginUpdate()
                .Tag = m_ClientID
            End With

            ' The description is trimmed to 30 characters in SQL. Finished projects are excluded
            ' through isnull(Finished) unless m_ShowFinishedProjects is set.
            objDB.SQLString = "select ProjectID,Projects.Name,Left(Description,30),users.name,Started,DateDue,Finished from projects LEFT JOIN Users ON Users.UserID=Projects.Leader Where projects.ClientID=" & m_ClientID & CStr(IIf(m_ShowFinishedProjects, "", " and isnull(Finished)"))
            objDataReader = objDB.ExecuteReader(objDB.SQLString)

            colorTemp = Color.WhiteSmoke

            Do While objDataReader.Read
                colorTemp = swapColor(colorTemp)
                With lstProjects.Items.Add(objDataReader.GetString(1)) 'Title
                    .ImageIndex = 7 'ProjectIMG
                    If .Text = "" Then .Text = "Misc"
                    .Tag = objDataReader.GetString(0) 'projectID
                    .UseItemStyleForSubItems = True
                    If Not (objDataReader.IsDBNull(2)) Then
                        .SubItems.Add(objDataReader.GetString(2)) 'Description
                    Else
                        .SubItems.Add("")
                    End If
                    If Not (objDataReader.IsDBNull(3)) Then
                        .SubItems.Add(objDataReader.GetString(3)) 'Leader
                    Else
                        .SubItems.Add("")
                    End If
                    If Not (objDataReader.IsDBNull(4)) Then
                        .SubItems.Add(objDataReader.GetString(4)) 'Started
                    Else
                        .SubItems.Add("")
                    End If
                    ' A due date that is NULL, or equal to the start date, is shown blank. OrElse
                    ' keeps GetDateTime(5) from being called on a NULL value.
                    If objDataReader.IsDBNull(5) OrElse objDataReader.GetDateTime(5) = objDataReader.GetDateTime(4) Then
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(objDataReader.GetString(5)) 'Due
                    End If
                    ' The Finished sub-item is added only when set, so an open project's row has
                    ' one sub-item fewer.
                    If Not (objDataReader.IsDBNull(6)) Then .SubItems.Add(objDataReader.GetString(6)) 'Finished

                    .BackColor = swapColor(colorTemp)

                End With
                count = count + 1
            Loop

            objDataReader.Close()

            setColumnWidth(lstProjects)
            lstProjects.EndUpdate()
        Else
            tbMain.TabPages(5).Enabled = False
        End If


        ' Password list columns 5 to 7 hold the summary, the decrypted value and the location ID.
        ' Width 0 keeps them as data but hides them. This runs even when the password tab was
        ' disabled.
        lvPasswords.Columns.Item(5).Width = 0
        lvPasswords.Columns.Item(6).Width = 0
        lvPasswords.Columns.Item(7).Width = 0


        ' objDB2 is closed here because its last use was in the password loop.
        objDB2.Close()
        ' The CRM button appears only when the client has a GUID and item 10 of g_configOutlook is
        ' non-empty. And evaluates both sides.
        If m_GUID.Length > 0 And CStr(g_configOutlook.Item(10)).Length > 0 Then
            btnCRM.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Only txtName is wired to this handler. The box turns MistyRose while empty, matching
    ''' btnAddNew_Click, which saves nothing without a name.
    ''' </summary>
    Private Sub All_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        With CType(sender, TextBox)
            If .Text.Length <= 0 Then
                .BackColor = Color.MistyRose
            Else
                .BackColor = SystemColors.Window

            End If
        End With
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing happens when the name is empty. Otherwise the handler branches on the Tag set in
    ''' Load. "SAVE" rereads Last_Date, and if it differs from RecordDate it names the last user and
    ''' asks before overwriting. Both branches refresh the main form's nodes and close the form.
    ''' </summary>
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim Sqltemp As String
        Dim Updated As Date
        If txtName.Text <> "" Then

            Select Case btnAddNew.Tag

                Case "SAVE"

                    Updated = objDB.GetValue("Select Last_Date from clients where clientID=" & m_ClientID, "-9999")

                    If Not RecordDate = Updated Then
                        If MsgBox("Record was saved by " & objDB.GetValue("Select Last_user from clients where clientID=" & m_ClientID, "-9999") & " on " & Updated.ToString & "  , do you want to replace this record with your data?", vbYesNo, "Replace") = vbNo Then Exit Sub
                    End If

                    ' Each CheckString call is given the text that must follow its value: a comma
                    ' between fields, and " WHERE" for the last one so the ClientID condition
                    ' joins on.
                    Sqltemp = "Update clients SET "
                    Sqltemp &= "FirstName=" & CheckString(txtFirstName.Text, ",")
                    Sqltemp &= "Name=" & CheckString(txtName.Text, ",")
                    Sqltemp &= "LastName=" & CheckString(txtLastName.Text, ",")
                    Sqltemp &= "Company=" & CheckString(txtCompany.Text, ",")
                    Sqltemp &= "Address1=" & CheckString(txtAddress1.Text, ",")
                    Sqltemp &= "Address2=" & CheckString(txtAddress2.Text, ",")
                    Sqltemp &= "City=" & CheckString(txtCity.Text, ",")
                    Sqltemp &= "State=" & CheckString(txtState.Text, ",")
                    Sqltemp &= "Zip=" & CheckString(txtZip.Text, ",")
                    Sqltemp &= "Country=" & CheckString(txtCountry.Text, ",")
                    ' ExternalID is written only when the box holds a number; otherwise the stored
                    ' value stays as it was. CInt rounds, so "12.6" saves 13.
                    If IsNumeric(txtExternalID.Text) Then Sqltemp &= "ExternalID=" & CInt(txtExternalID.Text).ToString & ","

                    Sqltemp &= "Phone=" & CheckString(txtPhone.Text, ",")
                    Sqltemp &= "Fax=" & CheckString(txtFax.Text, ",")
                    ' The contract choice maps back to SupportMins as LoadData reads it. For a
                    ' limited contract, hours times 60 is rounded to an integer, so 2.5 saves 150.
                    ' A non-numeric hours box makes CDbl throw.
                    If cbxSupportContract.SelectedIndex = 0 Then
                        Sqltemp &= "SupportMins=0,"
                    ElseIf cbxSupportContract.SelectedIndex = 2 Then
                        Sqltemp &= "SupportMins=-1,"
                    Else
                        Sqltemp &= "SupportMins=" & CInt(CDbl(txtSupportHours.Text) * 60) & ","
                    End If

                    ' Flags is written whole as 1 or 0, so any other bits in the column are
                    ' cleared on save.
                    If chkSupport.Checked Then
                        Sqltemp &= "Flags=1,"
                    Else
                        Sqltemp &= "Flags=0,"
                    End If

                    Sqltemp &= "Comment=" & CheckString(txtComment.Text, " WHERE")

                    Sqltemp &= " ClientID=" & m_ClientID

                    objDB.Execute(Sqltemp)
                    objFrmMain.refreshNodes()

                Case "NEW"
                    ' The values must follow this column list, where SupportMins comes before
                    ' ExternalID. A non-numeric external ID is inserted as 0, and Flags is not
                    ' part of the insert.
                    Sqltemp = "Insert into clients (Name,FirstName,LastName,Company,Address1,Address2,City,State,Zip,Country,Phone,Fax,SupportMins,ExternalID,Comment) Values("
                    Sqltemp &= CheckString(txtName.Text, ",")  'Name
                    Sqltemp &= CheckString(txtFirstName.Text, ",")
                    Sqltemp &= CheckString(txtLastName.Text, ",")
                    Sqltemp &= CheckString(txtCompany.Text, ",")
                    Sqltemp &= CheckString(txtAddress1.Text, ",")
                    Sqltemp &= CheckString(txtAddress2.Text, ",")
                    Sqltemp &= CheckString(txtCity.Text, ",")
                    Sqltemp &= CheckString(txtState.Text, ",")
                    Sqltemp &= CheckString(txtZip.Text, ",")
                    Sqltemp &= CheckString(txtCountry.Text, ",")
                    Sqltemp &= CheckString(txtPhone.Text, ",")
                    Sqltemp &= CheckString(txtFax.Text, ",")

                    If cbxSupportContract.SelectedIndex = 0 Then
                        Sqltemp &= "0,"
                    ElseIf cbxSupportContract.SelectedIndex = 2 Then
                        Sqltemp &= "-1,"
                    Else
                        Sqltemp &= CInt(CDbl(txtSupportHours.Text) * 60) & ","
                    End If

                    If IsNumeric(txtExternalID.Text) Then
                        Sqltemp &= CInt(txtExternalID.Text).ToString & ","
                    Else
                        Sqltemp &= "0,"

                    End If

                    ' The last value gets a space instead of a comma, followed by the closing
                    ' parenthesis.
                    Sqltemp &= CheckString(txtComment.Text, " ") & ")"
                    objDB.Execute(Sqltemp)
                    objFrmMain.refreshNodes()
            End Select

            ' Close raises the Closing handler, which also closes objDB and uploads or deletes the
            ' temporary document files.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Registers help text for the field labels with the Help_Client provider.
    ''' </summary>
    Private Sub setHelp()
        Help_Client.SetHelpString(lblAddress1, "The Address of the Client.")
        Help_Client.SetHelpString(lblAddress2, "Provides added room for the Address.")
        Help_Client.SetHelpString(lblCity, "The City the in which Client Resides.")
        Help_Client.SetHelpString(lblCompany, "The Company Name for the Client.")
        Help_Client.SetHelpString(lblFax, "The Fax Number Associated with the Client.")
        Help_Client.SetHelpString(lblFName, "The Clients First Name.")
        Help_Client.SetHelpString(lblLastedit, "The Last Time This Client was Modified.")
        Help_Client.SetHelpString(lblLName, "The Clients Last Name.")
        Help_Client.SetHelpString(lblName, "This is the Friendly (Display Name) for the Client.")
        Help_Client.SetHelpString(lblNotes, "Provides a spot for you to keep notes on the Client.")
        Help_Client.SetHelpString(lblPhone, "The Phone Number in which the Client can be Reached.")
        Help_Client.SetHelpString(lblState, "The State in which This Client Resides.")
        Help_Client.SetHelpString(lblZip, "Postal code for the Client.")
    End Sub

End Class
