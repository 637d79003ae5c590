' Shows one contact for adding or editing, fills its fields from the database and writes them back
' with an UPDATE or an INSERT built from the boxes. The constructor used picks the path: a contact
' ID loads that contact row, while an ID plus a mode (1 client, 2 location, 3 computer) prefills a
' new contact from that record. Both combo boxes hold items of the form name, Chr(0), ID. Load
' selects items by rebuilding that string, and saving reads the ID back out. btnAddNew's Tag, set
' in Load to "NEW" or "SAVE", picks the statement the click builds, and the db object created with
' the form is closed when it closes.
Option Explicit On

Imports System.windows.Forms
Imports System.Web
Public Class frmContacts

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' With no argument m_ContactID stays -1, which Load treats as a new contact; m_Mode stays 0,
    ''' so no prefill query runs.
    ''' </summary>
    Public Sub New(Optional ByVal ContactID As Integer = -1)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        m_ContactID = ContactID
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Always opens a new contact; ID names a client, location or computer according to Mode (1, 2
    ''' or 3), and Load copies name, address and phone fields from that row.
    ''' </summary>
    Public Sub New(ByVal ID As Integer, ByVal Mode As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        m_ContactID = - 1
        m_ID = ID
        m_Mode = Mode
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Class Variables"

#End Region

#Region "Form Variables"
    ''' <summary>
    ''' -1 marks a new contact; any other value is the row Load reads and the WHERE key of the
    ''' update.
    ''' </summary>
    Private m_ContactID As Integer
    ''' <summary>
    ''' Stays empty unless column 22 of the contact row is non-null; when set it shows btnCRM and is
    ''' URL-encoded onto the configured address prefix.
    ''' </summary>
    Private m_GUID As String = ""
    Private m_ID As Integer
    Private m_Mode As Integer
    Private objDB As New db
    ''' <summary>
    ''' Replaced on every refreshToolTips call and disposed in the Closing handler, so Closing
    ''' relies on Load having run.
    ''' </summary>
    Dim tTip As ToolTip
#End Region

#Region "Class Functions"
    ''' <summary>
    ''' A new ToolTip is built on each call, but texts are attached only when the ShowToolTips
    ''' setting is on; every text except the ExternalID one goes through Justify with 30.
    ''' </summary>
    Private Sub refreshToolTips()
        tTip = New ToolTip
        If g_configWindows.Item("ShowToolTips") Then
            tTip.RemoveAll()
            tTip.SetToolTip(txtEmail, Justify("Semicolon(;) seperated Email address list.", 30))
            tTip.SetToolTip(txtFax, Justify("The exact Fax number to dial including prefixes.", 30))
            tTip.SetToolTip(txtICQ, Justify("ICQ Number .", 30))
            tTip.SetToolTip(txtAIM, Justify("The netbios name to send an alert to when this is the contact.", 30))
            tTip.SetToolTip(txtPager, Justify("The exact Pager number to dial including prefixes.", 30))
            tTip.SetToolTip(txtPhone, Justify("The exact Phone number to dial including prefixes when alert is set to voice.", 30))
            tTip.SetToolTip(txtMSN, Justify("The MSN Passport account.", 30))
            tTip.SetToolTip(txtNBName, Justify("The netbios name to send an alert to when this is the contact.", 30))
            tTip.SetToolTip(cbxClients, Justify("Client to associate this contact with.", 30))
            tTip.SetToolTip(cbxLocations, Justify("Location at clients to associate this contact with.", 30))
            tTip.SetToolTip(txtExternalID, "This is used to link this Contact with your Accounting Package or Relationship Management Suite, Used for Exporting, Importing.")
        End If
    End Sub
#End Region

#Region "Form Controls"
    Private Sub frmContacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        'set drop down values
        cbxClients.Items.Add("Not Specified" & Chr(0) & "0")
        ' Name, CHAR(0) and ClientID are joined in SQL to match the placeholder's format, e.g.
        ' "Acme" & Chr(0) & "42".
        cbxClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients order by Name").ToArray)

        ' Locations aren't queried here; selecting a client below fires
        ' cbxClients_SelectedIndexChanged, which refills this list for that client.
        cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")

        Dim clientID As Integer = 0, locationID As Integer = 0

        If m_ContactID = -1 Then
            btnAddNew.Text = "Add New"
            btnAddNew.Tag = "NEW"
            Me.Text = "Add a New Contact"
            Select Case m_Mode
                Case 1
                    ' All three queries return the same 11 columns in the same order (location,
                    ' client, first, last, address 1 and 2, city, state, zip, phone, fax), so the
                    ' reader below can read by position; a client row gives location 0 and a
                    ' location row gives empty names.
                    objDB.SQLString = "select 0,ClientID,FirstName,LastName,Address1,Address2,City,State,Zip,Phone,Fax From clients where clientID= " & m_ID
                Case 2
                    objDB.SQLString = "select LocationID,ClientID,'','',Address,'',City,State,Zip,Phone,Fax From Locations where locationID= " & m_ID
                Case 3
                    objDB.SQLString = "select Computers.LocationID,Computers.ClientID,Clients.FirstName,Clients.LastName,Clients.Address1,Clients.Address2,Clients.City,Clients.State,Clients.Zip,Clients.Phone,Clients.Fax From Computers Join Clients on Computers.ClientID=Clients.ClientID where Computers.ComputerID= " & m_ID
            End Select

            If m_Mode > 0 Then
                Dim reader As MySql.Data.MySqlClient.MySqlDataReader
                reader = objDB.ExecuteReader(objDB.SQLString)
                ' With no matching row the boxes stay blank and both IDs stay 0, so both combos
                ' fall back to "Not Specified".
                If reader.Read Then
                    locationID = reader.GetInt32(0)
                    clientID = reader.GetInt32(1)
                    txtFirstName.Text = reader.GetString(2)
                    txtLastName.Text = reader.GetString(3)
                    txtAddress1.Text = reader.GetString(4)
                    txtAddress2.Text = reader.GetString(5)
                    txtCity.Text = reader.GetString(6)
                    txtState.Text = reader.GetString(7)
                    txtZip.Text = reader.GetString(8)
                    txtPhone.Text = reader.GetString(9)
                    txtFax.Text = reader.GetString(10)
                End If
                reader.Close()
            End If
        Else
            btnAddNew.Text = "Save"
            btnAddNew.Tag = "SAVE"
            Me.Text = "Modify an Existing Contact"
            ' Columns are read by position, so the contacts table order must match the indexes
            ' below: 19 a date, 20 the editor, 21 ExternalID, 22 the GUID, which may be null.
            objDB.SQLString = "select * From contacts where ContactID= " & m_ContactID
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader
            reader = objDB.ExecuteReader(objDB.SQLString)
            If reader.Read Then
                locationID = reader.GetInt32(1)
                clientID = reader.GetInt32(2)
                txtFirstName.Text = reader.GetString(3)
                txtLastName.Text = reader.GetString(4)
                txtAddress1.Text = reader.GetString(5)
                txtAddress2.Text = reader.GetString(6)
                txtCity.Text = reader.GetString(7)
                txtState.Text = reader.GetString(8)
                txtZip.Text = reader.GetString(9)
                txtPhone.Text = reader.GetString(10)
                txtCell.Text = reader.GetString(11)
                txtFax.Text = reader.GetString(12)
                txtPager.Text = reader.GetString(13)
                txtEmail.Text = reader.GetString(14)
                txtMSN.Text = reader.GetString(15)
                txtAIM.Text = reader.GetString(16)
                txtICQ.Text = reader.GetString(17)
                txtNBName.Text = reader.GetString(18)
                txtExternalID.Text = reader.GetString(21)
                If Not reader.IsDBNull(22) Then
                    m_GUID = reader.GetString(22)
                End If
                Try
                    ' The editor is cut before the first "@": "jo@host" gives "jo". With no "@",
                    ' IndexOf gives -1 and Math.Max turns it into 0, giving an empty name. Any
                    ' exception, such as a null column, shows the UNKNOWN text instead.
                    lblLastedit.Text = "Changed by " + _
                                        reader.GetString(20).Substring(0, Math.Max(reader.GetString(20).IndexOf("@"c), 0)) + _
                                        " on " + _
                                        reader.GetDateTime(19).ToString
                Catch
                    lblLastedit.Text = "Change by UNKNOWN on UNKNOWN DATE"
                End Try
            End If
            reader.Close()
        End If

        If clientID = 0 Then
            cbxClients.SelectedIndex = 0
        Else
            ' IndexOf needs the exact item string; a mismatch gives -1 and leaves nothing
            ' selected. Setting SelectedIndex fires the client change handler, which refills
            ' cbxLocations, so the client must be selected before the location.
            cbxClients.SelectedIndex = cbxClients.Items.IndexOf(getClientName(clientID, objDB) + Chr(0) + clientID.ToString)
        End If
        If locationID = 0 Then
            cbxLocations.SelectedIndex = 0
        Else
            cbxLocations.SelectedIndex = cbxLocations.Items.IndexOf(getLocationName(locationID, objDB) + Chr(0) + locationID.ToString)
        End If

        ' Both sides of And are evaluated, so config entry 10 is read even when there is no GUID;
        ' the button appears only when both are non-empty.
        If Not m_GUID.Length = 0 And Not CStr(g_configOutlook(10)).Length = 0 Then
            btnCRM.Visible = True
        End If


        ' The 100 ms wait runs on a worker thread so the form's thread isn't blocked.
        Dim slctThread As New System.Threading.Thread(AddressOf DeselectText)
        slctThread.Start()
    End Sub
    Private Sub DeselectText()
        ' these actions reqire a delay
        System.Threading.Thread.Sleep(100)
        ' DeselectTextOnUI touches controls, so it is handed to the form's thread instead of being
        ' called from this one.
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    Private Sub DeselectTextOnUI()
        ' Clears the text selection the combos are left with after their items are set, then
        ' raises and focuses the form.
        cbxClients.Select(0, 0)
        cbxLocations.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Closes the database object, stores the window bounds and disposes the tooltip before passing
    ''' the event on to g_OpenWindows.
    ''' </summary>
    Private Sub frmContacts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        Settings.setObjectBounds(Me)
        tTip.Dispose()

        g_OpenWindows.Close(sender, e)
    End Sub

    ''' <summary>
    ''' First and last name are required; an empty box turns MistyRose, matching the check in
    ''' btnAddNew_Click.
    ''' </summary>
    Private Sub All_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged, txtFirstName.TextChanged
        Dim txtBox As TextBox = CType(sender, TextBox)
        If txtBox.Text.Length > 0 Then
            txtBox.BackColor = SystemColors.Window
        Else
            txtBox.BackColor = Color.MistyRose
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' If either name is empty the click does nothing and the form stays open.
        If Not txtFirstName.Text = "" And Not txtLastName.Text = "" Then
            Dim strSql As String
            Select Case btnAddNew.Tag
                Case "SAVE"
                    strSql = "Update Contacts SET "
                    ' The ID is what follows the Chr(0) of the item: "Acme" & Chr(0) & "42" gives 42
                    ' (under Mono the box's Text keeps it, so its length can't be used).
                    strSql += "ClientID=" & GetIDFromCombo(cbxClients) & ","
                    strSql += "LocationID=" & GetIDFromCombo(cbxLocations) & ","
                    ' The second argument is what the statement needs after the field: "," between
                    ' fields, " " before WHERE, ")" to close the VALUES list.
                    strSql += "firstname=" & CheckString(txtFirstName.Text, ",")
                    strSql += "lastname=" & CheckString(txtLastName.Text, ",")
                    strSql += "address1=" & CheckString(txtAddress1.Text, ",")
                    strSql += "address2=" & CheckString(txtAddress2.Text, ",")
                    strSql += "city=" & CheckString(txtCity.Text, ",")
                    strSql += "state=" & CheckString(txtState.Text, ",")
                    strSql += "zip=" & CheckString(txtZip.Text, ",")
                    strSql += "phone=" & CheckString(txtPhone.Text, ",")
                    strSql += "cell=" & CheckString(txtCell.Text, ",")
                    strSql += "fax=" & CheckString(txtFax.Text, ",")
                    strSql += "pager=" & CheckString(txtPager.Text, ",")
                    strSql += "email=" & CheckString(txtEmail.Text.Replace(":", ";").Replace(",", ";"), ",")
                    strSql += "msn=" & CheckString(txtMSN.Text, ",")
                    ' ExternalID is written unquoted as a number; any non-numeric text, including
                    ' empty, stores 0.
                    If IsNumeric(txtExternalID.Text) Then
                        strSql += "ExternalID=" & txtExternalID.Text & ","
                    Else
                        strSql += "ExternalID=0,"
                    End If
                    strSql += "aim=" & CheckString(txtAIM.Text, ",")
                    strSql += "icq=" & CheckString(txtICQ.Text, ",")
                    strSql += "netbiosname=" & CheckString(txtNBName.Text, " ")
                    strSql += "WHERE ContactID=" & m_ContactID
                    objDB.Execute(strSql)
                Case "NEW"
                    ' The value order below must follow this column list, where ExternalID comes
                    ' before netbiosname.
                    strSql = "Insert into contacts (ClientID,LocationID,firstname,lastname,address1,address2,city,state,zip,phone,cell,fax,pager,email,msn,aim,icq,ExternalID,netbiosname) Values("
                    strSql += GetIDFromCombo(cbxClients) & ","
                    strSql += GetIDFromCombo(cbxLocations) & ","
                    strSql += CheckString(txtFirstName.Text, ",")
                    strSql += CheckString(txtLastName.Text, ",")
                    strSql += CheckString(txtAddress1.Text, ",")
                    strSql += CheckString(txtAddress2.Text, ",")
                    strSql += CheckString(txtCity.Text, ",")
                    strSql += CheckString(txtState.Text, ",")
                    strSql += CheckString(txtZip.Text, ",")
                    strSql += CheckString(txtPhone.Text, ",")
                    strSql += CheckString(txtCell.Text, ",")
                    strSql += CheckString(txtFax.Text, ",")
                    strSql += CheckString(txtPager.Text, ",")
                    strSql += CheckString(txtEmail.Text.Replace(":", ";").Replace(",", ";"), ",")
                    strSql += CheckString(txtMSN.Text, ",")
                    strSql += CheckString(txtAIM.Text, ",")
                    strSql += CheckString(txtICQ.Text, ",")
                    If IsNumeric(txtExternalID.Text) Then
                        strSql += txtExternalID.Text & ","
                    Else
                        strSql += "0,"
                    End If
                    strSql += CheckString(txtNBName.Text, ")")
                    objDB.Execute(strSql)

                    ' Only an insert refreshes the main window's tree; an update closes without
                    ' it.
                    objFrmMain.refreshNodes()
            End Select
            Me.Close()
        End If
    End Sub
#End Region

#Region "Course Loading / Display / Listing Functions"

#End Region

    Private Sub cbxClients_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        ' The location list is rebuilt on every client change. With index 0 or -1 only the
        ' placeholder remains, and resetting to 0 drops any earlier location choice.
        cbxLocations.Items.Clear()
        cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")
        If Not cbxClients.SelectedIndex <= 0 Then
            cbxLocations.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" & GetIDFromCombo(cbxClients) & " order by Name").ToArray)
        End If
        cbxLocations.SelectedIndex = 0
    End Sub

    Private Sub btnCRM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRM.Click
        ' The shell opens the configured prefix followed by the URL-encoded GUID, so characters
        ' such as spaces or "&" in the GUID can't break the address.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = CStr(g_configOutlook(10)) & HttpUtility.UrlEncode(m_GUID)})
    End Sub

    Private Sub boxContact_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxContact.Enter

    End Sub

    ''' <summary>
    ''' Errors from PlaceCall are caught and dropped, so a failed call shows no message.
    ''' </summary>
    Private Sub btnPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhone.Click
        Try
            PlaceCall(txtPhone.Text)
        Catch ex As Exception
        End Try
    End Sub
End Class
