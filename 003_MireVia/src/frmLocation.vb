''' <summary>
''' Creates a new location for a client or edits an existing one, including two attached diagram
''' documents and a set of extra fields. The Load handler fills the combos. When the location ID is
''' 0 it prefills the address from the client row and tags the save button "NEW". Otherwise LoadData
''' reads the location row, selects matching combo entries, extracts the stored documents to temp
''' files for AxViewer1/AxViewer2 and builds editable extra-field rows. btnAddNew_Click branches on
''' the button Tag into an UPDATE, guarded by the RecordDate captured in LoadData, or an INSERT.
''' Combo entries carry display text and a record ID joined by Chr(0), which GetIDFromCombo is given
''' at save time.
''' </summary>
Public Class frmLocation
    Inherits System.Windows.Forms.Form

    Dim m_LocationID As Integer
    Dim m_ClientID As Integer
    Dim objDB As New db
    Dim tTip As ToolTip
    ''' <summary>
    ''' Documents-table IDs for the two viewer tabs; 0 means no document, and the values returned by
    ''' UpdateDocument at save replace them before being written to Data1/Data2.
    ''' </summary>
    Dim V1ID As Integer = 0
    Dim V2ID As Integer = 0
    ''' <summary>
    ''' The stored lastedit of each extracted document, also stamped on the temp file and passed to
    ''' UpdateDocument at save.
    ''' </summary>
    Dim V1Date As Date
    Dim V2Date As Date
    ''' <summary>
    ''' Path of the temp copy extracted by LoadData; only a viewer file equal to this path is ever
    ''' deleted, so files the user picked from disk are left alone.
    ''' </summary>
    Dim V1Temp As String
    Dim V2Temp As String
    ''' <summary>
    ''' Last_Date of the location as loaded; stays at the default Date if reading the last-edit
    ''' columns failed, in which case the save check will almost always see a mismatch and ask.
    ''' </summary>
    Dim RecordDate As Date

    ''' <summary>
    ''' A LocationID of 0 puts Load into add mode, where ClientID supplies the owning client; in
    ''' edit mode LoadData overwrites m_ClientID from the row.
    ''' </summary>
    Public Sub New(ByVal parent As Form, Optional ByVal ClientID As Integer = 0, Optional ByVal LocationID As Integer = 0)
        m_LocationID = LocationID
        m_ClientID = ClientID
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread started at the end of Load; the 100 ms pause gives the form time
    ''' to finish showing before the UI work is posted back to the UI thread.
    ''' </summary>
    Private Sub DeselectText()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    ''' <summary>
    ''' Executed on the UI thread through BeginInvokeIfOpen; raises and activates this window.
    ''' </summary>
    Private Sub DeselectTextOnUI()
        Me.BringToFront()
        Me.Focus()
        Me.Activate()


    End Sub

    ''' <summary>
    ''' Builds a fresh ToolTip each call and replaces the reference in tTip; every text goes through
    ''' Justify with width 30.
    ''' </summary>
    Private Sub refreshToolTips()
        With Me
            tTip = New ToolTip
            tTip.SetToolTip(.cbxContact, Justify("Default Contact for this location.", 30))
            tTip.SetToolTip(.cbxRouters, Justify("Select the router model installed at this location.", 30))
            tTip.SetToolTip(.cbxSchedule, Justify("The schedule associated with this location.", 30))
            tTip.SetToolTip(.txtPhone, Justify("The phone number that will display at the top of a computer information screen.", 30))
            tTip.SetToolTip(.txtRouterPort, Justify("Select the external management port for the router at this location. The 'Configure Router' menu item opens http://LocationsExternalIP:port/.", 30))
        End With
    End Sub

    Private Sub frmLocations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        ' Router entries are "MFG-Model" & Chr(0) & RouterID; LoadData rebuilds this exact string
        ' to find the saved router, so both formats must stay in step.
        cbxRouters.Items.AddRange(objDB.GetValues("select Concat(MFG,'-',Model,CHAR(0),RouterID) From Routers").ToArray)
        ' Schedule names come from objSchedule.Keys; LoadData walks objSchedule.Values in the same
        ' Hashtable order, so a position in Values is also the combo index.
        cbxSchedule.Items.AddRange(New ArrayList(objSchedule.Keys).ToArray)
        ' Default schedule; throws if objSchedule is empty.
        cbxSchedule.SelectedIndex = 0
        If m_LocationID = 0 Then
            txtName.ReadOnly = False
            btnAddNew.Text = "Add New"
            btnAddNew.Tag = "NEW"
            Me.Text = "Add a New Location"
            cbxRouters.SelectedIndex = 0
            txtRouterPort.Text = "8081"
            ' Add mode copies the client's address into the new location; columns are read by
            ' position from clients.*, so they depend on that table's column order, and GetString
            ' fails on a NULL column.
            objDB.SQLString = "select clients.* From clients where ClientID= " & m_ClientID
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
            If reader.Read Then
                Me.Text = "Add a New Location to " & reader.GetString(1)
                txtAddress.Text = reader.GetString(5)
                txtCity.Text = reader.GetString(7)
                txtState.Text = reader.GetString(8)
                txtZip.Text = reader.GetString(9)
                txtPhone.Text = reader.GetString(10)
                txtFax.Text = reader.GetString(11)
                txtCountry.Text = reader.GetString(15)
            End If
            reader.Close()

        Else
            Me.Text = "Modify this Location"
            btnAddNew.Text = "Save"
            btnAddNew.Tag = "SAVE"
            ' Edit mode: the button is tagged "SAVE" and all fields come from the stored row.
            LoadData(m_LocationID)
        End If
        setHelp()

        ' The focus work is deferred to a separate thread so Load can return and the form can
        ' appear first.
        Dim dspthread As New System.Threading.Thread(AddressOf DeselectText)
        dspthread.Start()


    End Sub

    ''' <summary>
    ''' Viewer SRC is cleared before the temp file is deleted so the viewer no longer points at it;
    ''' bounds are saved for the next getObjectBounds call.
    ''' </summary>
    Private Sub frmLocations_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        Dim FNAME As String = AxViewer1.SRC
        AxViewer1.SRC = Nothing
        If FNAME IsNot Nothing AndAlso FNAME = V1Temp AndAlso IO.File.Exists(FNAME) Then IO.File.Delete(FNAME)
        FNAME = AxViewer2.SRC
        AxViewer2.SRC = Nothing
        If FNAME IsNot Nothing AndAlso FNAME = V2Temp AndAlso IO.File.Exists(FNAME) Then IO.File.Delete(FNAME)
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
    End Sub

    Public Sub LoadData(ByVal locationid As Integer)
        m_LocationID = locationid

        Dim tmpDB As New db
        Dim contactid As Integer
        Dim pwdid As Integer
        ' Inner join with Routers: a location whose Router value has no Routers row returns
        ' nothing and leaves the form blank. MFG and Model come after locations.* at positions 20
        ' and 21.
        objDB.SQLString = "select locations.*,Routers.MFG,Routers.Model From locations,Routers where Locations.Router=Routers.Routerid and LocationID= " & m_LocationID
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
        If reader.Read Then
            m_ClientID = reader.GetInt32(1)
            txtName.Text = reader.GetString(2)
            ' Title shows client and location names with their IDs, e.g. client 12 and location 34
            ' give "ClientName (12) - LocationName (34)".
            Me.Text = getClientName(m_ClientID, tmpDB) & " (" & m_ClientID & ") - " & reader.GetString(2) & " (" & m_LocationID & ")"
            txtAddress.Text = reader.GetString(3)
            txtCity.Text = reader.GetString(4)
            txtState.Text = reader.GetString(5)
            txtZip.Text = reader.GetString(6)
            txtPhone.Text = reader.GetString(7)
            txtCountry.Text = reader.GetString(18)
            txtFax.Text = reader.GetString(8)
            contactid = reader.GetInt32(9)
            pwdid = reader.GetInt32(19)
            txtComment.Text = reader.GetString(10)
            Dim ScheduleCounter As Integer

            ' Finds the schedule's position by counting through Values; e.g. a match on the third
            ' entry selects index 2, and no match keeps index 0 from Load.
            For Each objsched As Hashtable In objSchedule.Values
                If CInt(objsched("ScheduleID")) = reader.GetInt32(11) Then cbxSchedule.SelectedIndex = ScheduleCounter
                ScheduleCounter += 1
            Next
            If reader.GetInt32(12) = 0 Then
                cbxRouters.SelectedIndex = 0

            Else
                ' Rebuilds the Load item string from the joined MFG/Model and the Router ID;
                ' IndexOf returns -1 when absent, which clears the selection.
                cbxRouters.SelectedIndex = cbxRouters.Items.IndexOf(reader.GetString(20) & "-" & reader.GetString(21) & Chr(0) & reader.GetInt32(12).ToString)
            End If
            txtRouterPort.Text = reader.GetInt32(13).ToString

            Try

                ' Shows only the part of Last_user before '@'; a NULL value or one without '@'
                ' throws before RecordDate is set, and the catch shows the UNKNOWN text.
                lblLastedit.Text = "Changed by " & reader.GetString(15).Substring(0, reader.GetString(15).IndexOf("@"c)) & " on " & reader.GetDateTime(14)
                RecordDate = reader.GetDateTime(14)
            Catch
                lblLastedit.Text = "Change by UNKNOWN on UNKNOWN DATE"
            End Try

            V1ID = reader.GetInt32(16)
            V2ID = reader.GetInt32(17)
        End If
        reader.Close()
        ' The placeholder with ID 0 sits at index 0, so selecting index 0 saves "none".
        cbxPasswords.Items.Add("Not Selected " & Chr(0) & "0")
        cbxPasswords.Items.AddRange(objDB.GetValues("select Concat(Title,char(0),PasswordID) From Passwords where clientid=" & m_ClientID & " ORDER BY Title").ToArray)
        Try
            Dim LocPassTitle As String = objDB.GetValue("Select Title from Passwords Where PasswordID=" & pwdid, "-9999")
            ' Selects the entry whose text and ID both match the stored password; otherwise falls
            ' back to the placeholder. Errors are ignored.
            If cbxPasswords.Items.IndexOf(LocPassTitle & Chr(0) & pwdid) = -1 Then cbxPasswords.SelectedIndex = 0 Else _
                cbxPasswords.SelectedIndex = cbxPasswords.Items.IndexOf(LocPassTitle & Chr(0) & pwdid)
        Catch Ex As Exception
        End Try
        ' Contacts are cleared before refilling, so the list holds one copy even if LoadData runs
        ' more than once.
        cbxContact.Items.Clear()
        cbxContact.Items.Add("Not Selected " & Chr(0) & "0")
        cbxContact.Items.AddRange(objDB.GetValues("select concat(FirstName,' ',LastName,CHAR(0),ContactID) from Contacts Where ClientID=" & m_ClientID & " Order by LastName,FirstName").ToArray)
        cbxContact.SelectedIndex = 0
        Try
            ' Matching depends on objContacts(contactid).ToString producing the same "First Last"
            ' text as the SQL concat; any failure leaves the placeholder selected by the previous
            ' line.
            If cbxContact.Items.IndexOf(objContacts(contactid).ToString & Chr(0) & contactid) = -1 Then cbxContact.SelectedIndex = 0 Else _
                cbxContact.SelectedIndex = cbxContact.Items.IndexOf(objContacts(contactid).ToString & Chr(0) & contactid)
        Catch Ex As Exception
        End Try
        ' Extracts the stored file into %Temp% under its saved file name, stamps its write time
        ' with lastedit and shows it in the viewer; V1Temp records the path so it can be deleted
        ' later.
        If V1ID > 0 Then
            Dim FName As String
            objDB.SQLString = "Select Filename,lastedit from Documents where DocumentID=" & V1ID & ";"
            Dim reader1 As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
            If reader1.Read Then
                FName = Environment.ExpandEnvironmentVariables("%Temp%\" & reader1.GetString(0))
                SaveFileFromSql(FName, "Select Data,LENGTH(Data) from Documents where DocumentID=" & V1ID)
                Dim fifo As IO.FileInfo = New IO.FileInfo(FName)
                V1Date = reader1.GetDateTime(1)
                fifo.LastWriteTime = reader1.GetDateTime(1)
                AxViewer1.SRC = FName
                V1Temp = FName
                AxViewer1.Zoom = -1
            End If
            reader1.Close()
        End If
        ' Same extraction as above for the second document tab.
        If V2ID > 0 Then
            Dim FName As String
            objDB.SQLString = "Select Filename,lastedit from Documents where DocumentID=" & V2ID & ";"
            Dim reader1 As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
            If reader1.Read Then
                FName = Environment.ExpandEnvironmentVariables("%Temp%\" & reader1.GetString(0))
                SaveFileFromSql(FName, "Select Data,LENGTH(Data) from Documents where DocumentID=" & V2ID)
                Dim fifo As IO.FileInfo = New IO.FileInfo(FName)
                V2Date = reader1.GetDateTime(1)
                fifo.LastWriteTime = reader1.GetDateTime(1)
                AxViewer2.SRC = FName
                V2Temp = FName
                AxViewer2.Zoom = -1
            End If
            reader1.Close()
        End If
        ' Extra-field rows are built only here, so in add mode the group stays empty and no values
        ' can be stored under location ID 0.
        grpExtraData.Controls.Clear()
        Dim dt As DataSet
        ' The first SELECT returns Form 2 fields that have a value for this location; the second
        ' returns the remaining Form 2 fields with a NULL value, so every field gets exactly one
        ' row.
        objDB.SQLString = "(SELECT extrafield.ID, extrafield.Name, extrafieldData.value FROM extrafield LEFT JOIN extrafielddata ON extrafield.id = extrafielddata.extrafieldid WHERE extrafield.Form = 2 AND extrafieldData.ID=" & m_LocationID & ") UNION " & _
                          "(SELECT extrafield.ID, extrafield.Name, NULL FROM extrafield LEFT JOIN extrafielddata ON extrafield.id = extrafielddata.extrafieldid WHERE extrafield.Form = 2 AND " & _
                          " extrafield.ID Not in " & _
                          "(SELECT extrafield.ID FROM extrafield LEFT JOIN extrafielddata ON extrafield.id = extrafielddata.extrafieldid WHERE extrafield.Form = 2 AND extrafieldData.ID=" & m_LocationID & "))" & _
                          " ORDER BY ID DESC"
        dt = objDB.ExecuteDataTable(objDB.SQLString)

        If Not dt Is Nothing Then
            If dt.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In dt.Tables(0).Rows
                    Dim pnl As New Panel
                    grpExtraData.Controls.Add(pnl)
                    pnl.Dock = DockStyle.Top
                    pnl.Height = 20
                    Dim lbl As New Label
                    pnl.Controls.Add(lbl)
                    lbl.Dock = DockStyle.Left
                    lbl.Width = 100
                    lbl.Text = dr(1).ToString
                    Dim txt As New TextBox
                    pnl.Controls.Add(txt)
                    txt.Dock = DockStyle.Fill
                    ' BringToFront moves the Fill-docked box to the front of the z-order so it
                    ' takes the space left of the label instead of being laid out under it.
                    txt.BringToFront()
                    ' The Tag carries the extrafield ID that SaveFields_KeyDown writes back.
                    txt.Tag = dr(0).ToString
                    ' Hooked to KeyUp despite the handler name; each Enter stores the value at
                    ' once, independent of the Save button.
                    AddHandler txt.KeyUp, AddressOf SaveFields_KeyDown
                    If Not dr.IsNull(2) Then txt.Text = dr(2).ToString
                Next
            End If
        End If
        dt = Nothing
        tmpDB.Close()

    End Sub
    ''' <summary>
    ''' Upserts one extra-field value keyed by location ID and extrafield ID; ON DUPLICATE KEY
    ''' relies on a unique key over those columns. As in the save builders, CheckString's second
    ''' argument is the text placed after the value, here the closing ")".
    ''' </summary>
    Private Sub SaveFields_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim txtEventSource As TextBox = DirectCast(sender, TextBox)
            objDB.Execute("insert into extrafielddata (ID,ExtraFieldID,`Value`) Values(" & m_LocationID & "," & _
                       CType(txtEventSource.Tag, String) & "," & CheckString(txtEventSource.Text, ")") & _
                       " on duplicate key update `Value`=VALUES(`Value`);")
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        ' An empty name aborts without a message; txtName_TextChanged has already coloured the
        ' box.
        If txtName.Text = "" Then Exit Sub
        Select Case btnAddNew.Tag
            Case "SAVE"
                ' Optimistic check: if the row's Last_Date differs from the one loaded, the user
                ' must confirm before overwriting another user's change.
                Dim DBRecordDate As Date = CDate(objDB.GetValue("Select Last_Date from Locations where LocationID=" & m_LocationID, "-9999"))
                If Not RecordDate = DBRecordDate Then
                    If MsgBox("Record was saved by " & objDB.GetValue("Select Last_user from Locations where LocationID=" & m_LocationID, "-9999") & " on " & DBRecordDate.ToString & " , do you want to replace this record with your data?", MsgBoxStyle.YesNo, "Replace") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' Documents are stored first so the IDs returned by UpdateDocument can be written
                ' into Data1/Data2 of the same statement.
                V1ID = UpdateDocument(V1ID, AxViewer1.SRC, V1Date, m_ClientID)
                V2ID = UpdateDocument(V2ID, AxViewer2.SRC, V2Date, m_ClientID)
                Dim strUpdate As String = "Update locations SET "
                ' Each CheckString call ends with the separator, so the field list needs no extra
                ' commas; only the last field, Schedule, ends with a space before WHERE.
                strUpdate &= "Address=" & CheckString(txtAddress.Text, ",")
                strUpdate &= "Name=" & CheckString(txtName.Text, ",")
                strUpdate &= "City=" & CheckString(txtCity.Text, ",")
                strUpdate &= "State=" & CheckString(txtState.Text, ",")
                strUpdate &= "Zip=" & CheckString(txtZip.Text, ",")
                strUpdate &= "Country=" & CheckString(txtCountry.Text, ",")
                strUpdate &= "Data1=" & V1ID & ","
                strUpdate &= "Data2=" & V2ID & ","
                strUpdate &= "Phone=" & CheckString(txtPhone.Text, ",")
                strUpdate &= "Fax=" & CheckString(txtFax.Text, ",")
                strUpdate &= "Router=" & GetIDFromCombo(cbxRouters) & ","
                strUpdate &= "PasswordID=" & GetIDFromCombo(cbxPasswords) & ","
                strUpdate &= "RouterPort=" & CheckString(txtRouterPort.Text, ",")
                strUpdate &= "ContactID=" & GetIDFromCombo(cbxContact) & ","
                strUpdate &= "Comments=" & CheckString(txtComment.Text, ",")
                ' The schedule ID is looked up through the selected combo text as the objSchedule
                ' key.
                strUpdate &= "Schedule=" & CStr(CType(objSchedule(cbxSchedule.Text), Hashtable)("ScheduleID")) & " "
                strUpdate &= " WHERE LocationID=" & m_LocationID
                objDB.Execute(strUpdate)
            Case "NEW"
                ' A new location saves its documents the same way, and the returned IDs go into
                ' Data1/Data2 of the insert.
                V1ID = UpdateDocument(V1ID, AxViewer1.SRC, V1Date, m_ClientID)
                V2ID = UpdateDocument(V2ID, AxViewer2.SRC, V2Date, m_ClientID)
                Dim strInsert As String = "Insert into locations (ClientID,Name,Address,City,State,Zip,Country,Phone,Fax,PasswordID,Router,RouterPort,ContactID,Comments,Data1,Data2,Schedule) Values("
                strInsert &= m_ClientID & ","
                strInsert &= CheckString(txtName.Text, ",")
                strInsert &= CheckString(txtAddress.Text, ",")
                strInsert &= CheckString(txtCity.Text, ",")
                strInsert &= CheckString(txtState.Text, ",")
                strInsert &= CheckString(txtZip.Text, ",")
                strInsert &= CheckString(txtCountry.Text, ",")
                strInsert &= CheckString(txtPhone.Text, ",")
                strInsert &= CheckString(txtFax.Text, ",")
                strInsert &= GetIDFromCombo(cbxPasswords) & ","
                strInsert &= GetIDFromCombo(cbxRouters) & ","
                strInsert &= CheckString(txtRouterPort.Text, ",")
                strInsert &= GetIDFromCombo(cbxContact) & ","
                strInsert &= CheckString(txtComment.Text, ",")
                strInsert &= V1ID & ","
                strInsert &= V2ID & ","
                strInsert &= CStr(CType(objSchedule(cbxSchedule.Text), Hashtable)("ScheduleID")) & ")"

                objDB.Execute(strInsert)

                ' Only an insert adds a node, so the main tree is refreshed only on this path.
                objFrmMain.refreshNodes()


        End Select
        ' The form closes after either branch, and its Closing handler then removes the temp
        ' files.
        Me.Close()
    End Sub

    Private Sub setHelp()

        Help_Location.SetHelpString(lblAddress, "The Address of This Location.")
        Help_Location.SetHelpString(lblCity, "The City in Which This Location Resides.")
        Help_Location.SetHelpString(lblContact, "The Person to Contact When an Alert is Generated, If the Alert has a Contact Associated With it.")
        Help_Location.SetHelpString(lblFax, "Fax Number for the Location.")
        Help_Location.SetHelpString(lblLastedit, "The Last Time This Location was Modified.")
        Help_Location.SetHelpString(lblName, "Name for the Location. ex 'West Office'")
        Help_Location.SetHelpString(lblNotes, "A Place to Store Notes About the Location.")
        Help_Location.SetHelpString(lblPhone, "Phone Number for the Location.")
        Help_Location.SetHelpString(lblSchedule, "This Denotes Which Schedule the Computers at This Location Should use to Update Their Information.")
        Help_Location.SetHelpString(lblState, "The State the in Which the Location Resides.")
        Help_Location.SetHelpString(lblZip, "Postal Code for the Location.")
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        Dim Src As TextBox = CType(sender, TextBox)

        If Src.Text.Length > 0 Then
            Src.BackColor = SystemColors.Window
        Else
            Src.BackColor = Color.MistyRose
        End If
    End Sub

    ''' <summary>
    ''' Picks the menu state for the current tab: item 0 is enabled only when that viewer is empty
    ''' and item 1 only when it has a file. Tabs are recognised by their caption text.
    ''' </summary>
    Private Sub TabControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDown
        ContextMenu1.MenuItems(0).Enabled = False
        ContextMenu1.MenuItems(1).Enabled = False
        If TabControl1.SelectedTab.Text = "Visio #1" Then
            If AxViewer1.SRC Is Nothing Then
                ContextMenu1.MenuItems(0).Enabled = True
            Else
                ContextMenu1.MenuItems(1).Enabled = True
            End If
        ElseIf TabControl1.SelectedTab.Text = "Visio #2" Then
            If AxViewer2.SRC Is Nothing Then
                ContextMenu1.MenuItems(0).Enabled = True
            Else
                ContextMenu1.MenuItems(1).Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The chosen file is shown directly from its own location; it never matches V1Temp/V2Temp, so
    ''' it is never deleted, and it is stored by UpdateDocument on save.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If TabControl1.SelectedTab.Text = "Visio #1" Then

            If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
            AxViewer1.SRC = OpenFileDialog1.FileName
            AxViewer1.Refresh()
            AxViewer1.Zoom = -1
        ElseIf TabControl1.SelectedTab.Text = "Visio #2" Then
            If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
            AxViewer2.SRC = OpenFileDialog1.FileName
            AxViewer2.Refresh()

            AxViewer2.Zoom = -1
        End If

    End Sub

    ''' <summary>
    ''' Clears the viewer and deletes the file only when it is the extracted temp copy; a later save
    ''' passes the now-empty SRC to UpdateDocument.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim FNAME As String
        If TabControl1.SelectedTab.Text = "Visio #1" Then
            FNAME = AxViewer1.SRC
            AxViewer1.SRC = Nothing
            AxViewer1.Unload()
            If FNAME IsNot Nothing AndAlso FNAME = V1Temp Then
                If IO.File.Exists(FNAME) Then IO.File.Delete(FNAME)
            End If
        ElseIf TabControl1.SelectedTab.Text = "Visio #2" Then
            FNAME = AxViewer2.SRC
            AxViewer2.SRC = Nothing
            AxViewer2.Refresh()
            If FNAME IsNot Nothing AndAlso FNAME = V2Temp AndAlso IO.File.Exists(FNAME) Then IO.File.Delete(FNAME)
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The default file name is the client and location names run together with no separator.
        SaveFileDialog1.FileName = getClientName(m_ClientID, objDB) & getLocationName(m_LocationID, objDB) & ".csv"
        If SaveFileDialog1.ShowDialog <> DialogResult.Cancel Then
            ' Exports the location's computers to CSV; GROUP BY ComputerID collapses computers
            ' with several adapters or processors into one row each.
            objDB.SaveAsCSV("Select c.ComputerID,c.Name,c.AssetTag as `Asset Number`,l.name as Location,n.mac as `MAC Address`,n.IPAddress as `IP Address`,n.adaptername as `Network Description`,p.CPU,c.TotalMemory as `Memory`,c.OS as `Operating System`,clients.name as `Client Name` from computers c,locations l,clients, v_networkadapters n, v_processors p  where c.locationid=l.locationid and l.clientid=clients.clientid and n.computerid=c.computerid and p.computerid=c.computerid and l.locationid=" & m_LocationID & " group by c.computerid", SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapQuest.Click

        ' Opens a MapQuest address search in the default browser; country, address, state and zip
        ' are URL-encoded and city is sent empty.
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.mapquest.com/maps/map.adp?searchtype=address&country=" & System.Web.HttpUtility.UrlEncode(txtCountry.Text) & "&addtohistory=&searchtab=home&formtype=address&popflag=0&latitude=&longitude=&name=&phone=&level=&cat=&address=" & System.Web.HttpUtility.UrlEncode(txtAddress.Text) & "&city=&state=" & System.Web.HttpUtility.UrlEncode(txtState.Text) & "&zipcode=" & System.Web.HttpUtility.UrlEncode(txtZip.Text)})
    End Sub

    ''' <summary>
    ''' Any error from PlaceCall is discarded, so a failed call gives no feedback.
    ''' </summary>
    Private Sub btnPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhone.Click
        Try
            PlaceCall(txtPhone.Text)
        Catch ex As Exception

        End Try


    End Sub

End Class
