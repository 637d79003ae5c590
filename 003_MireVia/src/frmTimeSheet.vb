''' <summary>
''' Shows one user's time slips in a list and edits one slip at a time in the fields above it.
''' displayData fills the list for the current period and billed filter, and each list item's Tag
''' holds its TimeSlipID. LoadHeader copies a slip into the edit fields and stores its ID as a
''' string in txtDesc.Tag, where an empty Tag means a new slip. The toolbar handler reads that Tag
''' to choose between insert and update, and to find the slip to toggle billed. m_billed and
''' m_DateFrom are the shared filter state that the toolbar changes and that displayData and Print
''' read.
''' </summary>
Public Class frmTimeSheet
    ''' <summary>
    ''' Opened in the constructor's field setup and closed when the form closes, so every query on
    ''' this form goes through this one connection.
    ''' </summary>
    Dim objDB As New db
    Dim m_userid As Integer
    ''' <summary>
    ''' 0 lists unbilled slips and 1 lists billed ones; the Billed button flips it between the two.
    ''' </summary>
    Dim m_billed As Integer
    ''' <summary>
    ''' Start of the listed period; displayData keeps only slips dated strictly after it.
    ''' </summary>
    Dim m_DateFrom As Date
    ''' <summary>
    ''' Created by refreshToolTips during Load and disposed in Closing, so Closing depends on Load
    ''' having run.
    ''' </summary>
    Dim tTip As ToolTip

    Public Sub New(ByVal UserID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        m_billed = 0
        m_userid = UserID
        ' Goes back DayOfWeek+1 days, where Sunday is 0. On a Wednesday (3) that is 4 days, which
        ' lands on the previous Saturday; on a Sunday it is 1 day.
        m_DateFrom = DateAdd(DateInterval.Day, 0 - (Now.DayOfWeek + 1), Now())
        ' Drops the time of day so the filter starts at that Saturday's midnight; the same formula
        ' is reused by the Week button.
        m_DateFrom = New Date(m_DateFrom.Year, m_DateFrom.Month, m_DateFrom.Day)
    End Sub

    Private Sub refreshToolTips()
        tTip = New ToolTip
        ' Tooltips are only attached when the window setting asks for them, but a ToolTip object
        ' is created either way because Closing disposes it.
        If g_configWindows("ShowToolTips") Then
            tTip.RemoveAll()
            tTip.SetToolTip(Me.cbxClients, Justify("Select the Ticket to associate this timeslip to.", 30))
            tTip.SetToolTip(Me.txtDate, Justify("When was the work performed.", 30))
            tTip.SetToolTip(Me.txtDesc, Justify("Record any job notes or other information about the job, This information will be automattically added to the ticket.", 30))
            tTip.SetToolTip(Me.txtHours, Justify("Number of whole hours for this task.", 30))
            tTip.SetToolTip(Me.txtMins, Justify("Number of Minutes for this task.", 30))
            tTip.SetToolTip(Me.lstTimeSheet, Justify("Double click to view TimeSlip.", 30))
        End If
    End Sub
    Private Sub frmTimeSheet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        objDB.Close()
        tTip.Dispose()
    End Sub

    Private Sub frmTimeSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyUp see F5 even while a child control has focus.
        KeyPreview = True

        Settings.getObjectBounds(Me)

        refreshToolTips()

        ' Each combo item is display text, then Chr(0), then an ID. This placeholder carries ID 0
        ' and must be at index 0, because LoadHeader resets the combo with SelectedIndex = 0.
        cbxClients.Items.Add("Select Ticket" & Chr(0) & "0")
        ' Open tickets (status 2) that have a client and a subject, and that are either the user's
        ' own or belong to projects passing ClientWhere.
        cbxClients.Items.AddRange(objDB.GetValues("Select CONCAT(Tickets.Subject,CHAR(0),Tickets.TicketID) From Tickets Where Tickets.Status=2 and Tickets.ClientID>0 and tickets.Subject<>'' and (tickets.UserID=" & m_userid & " or Tickets.TicketID in (Select TicketID From Tickets Where ProjectID IN (Select ProjectID From Projects" & ClientWhere("WHERE", False, "Projects", False) & " ))) ORDER by Tickets.Subject").ToArray)
        cbxTimeCategory.Items.AddRange(objDB.GetValues("Select CONCAT(Name,CHAR(0),ID) from TimeCategory order by Name").ToArray)
        ' Assumes TimeCategory has at least one row; setting SelectedIndex on an empty list
        ' throws.
        cbxTimeCategory.SelectedIndex = 0

        ' Falls back to "-9999" when no user row matches, so the title then reads "-9999s Time
        ' Sheet".
        Text = objDB.GetValue("Select Name From Users where UserID=" & m_userid & " order by name", "-9999") & "s Time Sheet"
        displayData()

        ' Starts with empty fields ready for a new slip.
        LoadHeader(0)
    End Sub

    Friend Sub displayData()
        Dim dt_timeslips As DataSet
        Dim dr_slip As DataRow
        Dim itm_slip As ListViewItem
        Dim intRow As Integer
        Dim bColor As Color


        lstTimeSheet.Items.Clear()
        ' Clearing the sorter means any column sort chosen earlier does not apply while the new
        ' rows are added, so they keep the query's order.
        lstTimeSheet.ListViewItemSorter = Nothing

        objDB.SQLString = "select timeslips.TimeSlipID,clients.name,tickets.TicketID,tickets.subject,timeslips.Hours,timeslips.Mins,timeslips.Date,timeslips.Description,TimeCategory.Name" & _
                " from ((timeslips LEFT JOIN clients ON Clients.ClientID=Timeslips.clientid) LEFT JOIN Tickets ON Tickets.TicketID=Timeslips.TicketID)" & _
                    " Left Join TimeCategory on TimeCategory.ID=TimeSlips.Category" & _
                " Where billed=" & m_billed & " and timeslips.UserID=" & m_userid & " and timeslips.Date > '" & m_DateFrom.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' When the query returns no DataSet, the list is simply left empty.
        dt_timeslips = objDB.ExecuteDataTable(objDB.SQLString)
#If CONFIG = "Debug" Then
        bColor = Color.WhiteSmoke
#Else
        bColor = Color.WhiteSmoke
#End If

        intRow = 0
        If Not (dt_timeslips Is Nothing) Then
            If dt_timeslips.Tables(0).Rows.Count > 0 Then
                For Each dr_slip In dt_timeslips.Tables(0).Rows
                    bColor = swapColor(bColor)
                    Try
                        ' Column order is client name, ticket subject, hours, minutes, category
                        ' name, date and a short description. A slip with no client is shown as
                        ' Misc.
                        itm_slip = lstTimeSheet.Items.Add(dr_slip(1).ToString)
                        If itm_slip.Text = "" Then
                            itm_slip.Text = "Misc"
                        End If
                        ' The TimeSlipID kept here is what DoubleClick passes to LoadHeader and
                        ' what Delete removes.
                        itm_slip.Tag = dr_slip(0).ToString
                        itm_slip.UseItemStyleForSubItems = True
                        If Not dr_slip.IsNull(3) Then
                            itm_slip.SubItems.Add(dr_slip(3).ToString)
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        If Not dr_slip.IsNull(4) Then
                            itm_slip.SubItems.Add(dr_slip(4).ToString)
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        If Not dr_slip.IsNull(5) Then
                            itm_slip.SubItems.Add(dr_slip(5).ToString)
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        If Not dr_slip.IsNull(8) Then
                            itm_slip.SubItems.Add(dr_slip(8).ToString)
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        If Not dr_slip.IsNull(6) Then
                            itm_slip.SubItems.Add(dr_slip(6).ToString)
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        If Not dr_slip.IsNull(7) Then
                            ' Keeps the first 50 characters, or the whole text if it is shorter,
                            ' but reaches further when the first carriage return comes later. For
                            ' example, a return at index 80 keeps 80 characters, while a return at
                            ' index 10 in a 100-character note keeps 50 with the line break turned
                            ' into a space.
                            itm_slip.SubItems.Add(dr_slip(7).ToString.Substring(0, Math.Max(dr_slip(7).ToString.IndexOf(Chr(13)), Math.Min(50, dr_slip(7).ToString.Length))).Replace(Chr(13), " ").Replace(Chr(10), ""))
                        Else
                            itm_slip.SubItems.Add("")
                        End If
                        itm_slip.BackColor = swapColor(bColor)
                        itm_slip = Nothing
                    Catch
                    End Try
                    intRow = intRow + 1
                Next
            End If
        End If
        setColumnWidth(lstTimeSheet)
    End Sub

    Private Sub LoadHeader(ByVal Id As Integer)
        Dim dr_slips As MySql.Data.MySqlClient.MySqlDataReader
        Dim bColor As Color


        Try
            ' Any Id above zero loads that slip; 0 or less clears the fields for a new entry.
            If Id > 0 Then
                objDB.SQLString = "select timeslips.TimeSlipID,clients.clientid,clients.name,Tickets.Ticketid,Tickets.Subject," & _
                        "timeslips.ticketid,Tickets.Subject,timeslips.Hours,timeslips.Mins,timeslips.Date,timeslips.Description," & _
                        "timeslips.Category,timeslips.Done,TimeCategory.Name,Timeslips.Category from ((timeslips LEFT JOIN clients ON Clients.ClientID=Timeslips.clientid) LEFT JOIN Tickets ON Tickets.TicketID=Timeslips.TicketID)" & _
                            " Left Join TimeCategory on TimeCategory.ID=TimeSlips.Category" & _
                            " Where TimeSlipID=" & Id

                dr_slips = objDB.ExecuteReader(objDB.SQLString)
                bColor = Color.WhiteSmoke
                If dr_slips.Read Then
                    'The next two lines we store in the tags property of the text box so we can easily pick up the
                    txtDesc.Tag = dr_slips.GetInt32(0).ToString                         'teh current ticket ID if we save/update
                    ' A slip without a ticket (a null subject) shows Select Ticket.
                    If dr_slips.IsDBNull(4) Then cbxClients.SelectedIndex = 0 Else cbxClients.Text = dr_slips.GetString(4) ' Display the correct client for the comboBox
                    txtHours.Text = dr_slips.GetString(7)
                    txtMins.Text = dr_slips.GetString(8)
                    txtDesc.Text = dr_slips.GetString(10)

                    ' The category item is rebuilt as name, Chr(0), ID to match how Load filled
                    ' the combo. A slip with no category makes GetString throw, and the catch then
                    ' falls back to the first category.
                    txtDate.Value = dr_slips.GetDateTime(9)
                    Try
                        If cbxTimeCategory.Items.Contains(dr_slips.GetString(13) & Chr(0) & dr_slips.GetString(14)) Then
                            cbxTimeCategory.SelectedIndex = cbxTimeCategory.Items.IndexOf(dr_slips.GetString(13) & Chr(0) & dr_slips.GetString(14))
                        End If
                    Catch ex As Exception
                        cbxTimeCategory.SelectedIndex = 0
                    End Try

                End If
                dr_slips.Close()
                ' The buttons are enabled once the slip is shown, whether or not a row was found.
                ToolBarButton9.Enabled = True
                ToolBarButton10.Enabled = True
            Else
                txtDesc.Tag = ""                            ' ID 0 means a new message
                cbxClients.SelectedIndex = 0
                txtHours.Text = "0"                         ' and time counter
                txtMins.Text = "0"                         ' and time counter
                txtDesc.Text = ""          ' Remove any text
                txtDate.Value = Now                         ' Default the date to today
                ' These must be disabled after the fields are reset, because resetting the fields
                ' fires txtDesc_TextChanged, which enables them again.
                ToolBarButton9.Enabled = False
                ToolBarButton10.Enabled = False
            End If
        Catch ex As Exception
            ' A slip that fails to load is not left half shown, where Save would write it over the row.
            MsgBox("Unable to load the time slip. " & ex.Message, MsgBoxStyle.Critical)
            ' Recurses at most once, since the retry passes 0 and 0 never queries.
            If Id > 0 Then LoadHeader(0)
        End Try

        ' Clears the combo's text highlight after a short delay on a worker thread, so it does not
        ' block the UI.
        Dim oThread As New Threading.Thread(AddressOf DeselectComboBoxes)
        ' Start the thread.
        oThread.Start()
    End Sub

    ''' <summary>
    ''' Has the EventHandler signature so the refresh can be attached to an event.
    ''' </summary>
    Private Sub displayData(ByVal sender As System.Object, ByVal e As System.EventArgs)
        displayData()
    End Sub

    Private Sub lstTimeSheet_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTimeSheet.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub frmAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.F5
                displayData()
        End Select
    End Sub

    Private Sub lstTimeSheet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTimeSheet.DoubleClick
        Dim lstSelection As ListView
        lstSelection = sender
        ' The Tag string converts to the Integer ID that LoadHeader expects.
        LoadHeader(lstSelection.SelectedItems(0).Tag)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
    Handles ToolBar1.ButtonClick
        Dim BackDate As Date
        Dim MonthDate As Date

        Select Case e.Button.Text
            Case "Refresh"
                displayData()
            Case "Billed"
                If m_billed = 1 Then m_billed = 0 Else m_billed = 1
                displayData()
            Case "All"
                ' Week, Month and All behave as one group: each button pushes itself and releases
                ' the other two.
                ToolBarButton6.Pushed = True
                ToolBarButton5.Pushed = False
                ToolBarButton4.Pushed = False
                ' A date early enough that every slip passes the filter.
                m_DateFrom = #1/1/1971#
                displayData()
            Case "Week"
                ToolBarButton4.Pushed = True
                ToolBarButton5.Pushed = False
                ToolBarButton6.Pushed = False
                BackDate = DateAdd(DateInterval.Day, 0 - (Now.DayOfWeek + 1), Now())
                m_DateFrom = New Date(BackDate.Year, BackDate.Month, BackDate.Day)
                displayData()
            Case "Month"
                ToolBarButton5.Pushed = True
                ToolBarButton6.Pushed = False
                ToolBarButton4.Pushed = False
                MonthDate = DateAdd(DateInterval.Month, -1, Now())    'Should be 1 Month back
                ' One month back, then its first day, so the list covers the previous and current
                ' month. On 31 March, DateAdd gives the end of February and the start becomes 1
                ' February.
                m_DateFrom = New Date(MonthDate.Year, MonthDate.Month, 1)    'First day of the month
                displayData()
            Case "Print"
                Dim msSQL As String
                ' The same filter as displayData, written in the report's field and date-literal
                ' syntax.
                msSQL = "{timeslips.Billed}=" & m_billed & " and {timeslips.UserID}=" & m_userid & " and {timeslips.Date} > #" & m_DateFrom.ToString("yyyy-MM-dd HH:mm:ss") & "#"
                RunReport("\Reports\TimeSheet.rpt", msSQL, objDB.GetValue("Select Name From Users where UserID=" & m_userid, "-9999"), Nothing)
            Case "Mark Billed"                          'Mark the selected line as billed, toggles with current value
                ' Only acts when a slip is loaded; "not billed" flips the slip's current value.
                If CType(txtDesc.Tag, String) <> "" Then
                    objDB.Execute("Update timeslips set billed=not billed where TimeSlipID=" & CType(txtDesc.Tag, String))
                    displayData()
                End If
            Case "Bill Open Slips"                          'Mark all completed jobs but unbilled jobs as billed
                ' False converts to 0, so the report shows unbilled done slips and the list is
                ' left on unbilled slips for the next refresh.
                m_billed = False
                RunReport("\Reports\ClientTimesheet.rpt", "{timeslips.Done}=1 and {timeslips.Billed}=" & m_billed, "", objFrmMain)
                If MsgBox("Mark all items billed?", vbYesNo, "Mark Billed") = vbYes Then
                    objDB.Execute("Update timeslips set billed=1 where done=1 and UserID=" & m_userid)
                End If
            Case "Save"
                If Me.txtDesc.Text.Length < 1 Then
                    MsgBox("Notes can not be empty", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Need Description")
                    Exit Sub
                End If
                Dim TicketID As Integer
                Dim sSQl As String
                Dim InsertID As Integer
                Dim TicketDataID As Integer

                ' The "Select Ticket" entry gives 0 here.
                TicketID = GetIDFromCombo(cbxClients)
                If CType(txtDesc.Tag, String) = "" Then
                    sSQl = "Insert Into TimeSlips (UserID,TicketID,ClientID,Hours,Mins,Date,Category,Description) Values("
                    sSQl = sSQl & m_userid & ","
                    sSQl = sSQl & TicketID & ","
                    ' The client comes from the chosen ticket, with "-9999" used when no ticket
                    ' row matches.
                    sSQl = sSQl & objDB.GetValue("Select ClientID from Tickets where ticketid=" & TicketID, "-9999") & ","
                    ' Val reads the leading number and ignores the rest, so "2h" gives 2 and "abc"
                    ' gives 0. Invariant culture keeps a dot as the decimal point in the SQL.
                    sSQl = sSQl & Val(txtHours.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQl = sSQl & Val(txtMins.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'"
                    sSQl = sSQl & txtDate.Value.ToString("yyyy-MM-dd HH:mm:ss") & "',"
                    sSQl = sSQl & GetIDFromCombo(cbxTimeCategory) & ","
                    ' The second argument is the text that follows the quoted value; here it
                    ' closes the Values list.
                    sSQl = sSQl & CheckString(txtDesc.Text, ");")
                    ' The new slip's ID is recorded in the audit with category 8.
                    InsertID = objDB.ExecuteSQLL(sSQl)
                    g_Audit.AuditAction(TicketID.ToString, 8, InsertID, objDB)
                    ' New slips also copy their notes onto the ticket as a type 9 TicketData row,
                    ' which is audited in turn. Updates change only the slip itself.
                    TicketDataID = objDB.ExecuteSQLL("Insert Into TicketData (UserID,TicketID,DataType,Address,Data) Values(" & m_userid & "," & TicketID & ",9,''," & _
                        CheckString(txtDesc.Text, ");"))
                    g_Audit.AuditAction(TicketID.ToString, AuditCat.CreateTicketItem, TicketDataID, objDB)
                Else
                    sSQl = "Update TimeSlips Set "
                    sSQl = sSQl & "Hours=" & Val(txtHours.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQl = sSQl & "Mins=" & Val(txtMins.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQl = sSQl & "Category=" & GetIDFromCombo(cbxTimeCategory) & ","
                    sSQl = sSQl & "Date='" & txtDate.Value.ToString("yyyy-MM-dd HH:mm:ss") & "',"
                    sSQl = sSQl & "Description=" & CheckString(txtDesc.Text, " ")
                    sSQl = sSQl & " Where TimeSlipID=" & CType(txtDesc.Tag, String) & ";"
                    objDB.Execute(sSQl)
                End If
                ' After a save the fields go back to a blank new slip and the list is reloaded so
                ' the change shows.
                LoadHeader(0)
                displayData()

            Case "Clear"
                LoadHeader(0)

        End Select
    End Sub

    Private Sub DeselectComboBoxes()
        ' The pause lets LoadHeader's own updates to the combo finish before the selection is
        ' cleared.
        System.Threading.Thread.Sleep(100)
        ' The work is passed back to the UI thread, because controls may only be changed from the
        ' thread that created them.
        BeginInvokeIfOpen(Me, AddressOf DeselectComboBoxesOnUI)
    End Sub
    Private Sub DeselectComboBoxesOnUI()
        ' Collapses the text selection to the start without changing which item is chosen.
        Me.cbxClients.Select(0, 0)
    End Sub
    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged, _
        cbxClients.SelectedIndexChanged, txtDate.ValueChanged, txtHours.TextChanged, txtMins.TextChanged
        ' Any edit to a field, including changes LoadHeader itself makes, turns these two buttons
        ' on.
        ToolBarButton9.Enabled = True
        ToolBarButton10.Enabled = True
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click
        Dim sender1 As MenuItem

        sender1 = sender

        ' Both menu items share this handler and are told apart by their Text.
        Select Case sender1.Text
            Case "Refresh"
                displayData()
            Case "Delete"
                If lstTimeSheet.SelectedItems.Count > 0 Then
                    If MsgBox("Delete TimeSlip?", vbYesNo, "Delete") = MsgBoxResult.Yes Then
                        ' Deletes the first selected slip by the ID kept in its Tag.
                        objDB.Execute("Delete from TimeSlips where TimeSlipID=" & lstTimeSheet.SelectedItems(0).Tag)
                        displayData()
                    End If
                End If
        End Select


    End Sub

    Private Sub txtDesc_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesc.KeyUp
        If e.KeyCode = Keys.F7 Then
            If Not g_SpellCheck Is Nothing Then
                ' F7 runs the spell checker, if one is set, and replaces the notes with its
                ' result.
                txtDesc.Text = g_SpellCheck.CheckSpelling(txtDesc.Text, True)
            End If
        End If
    End Sub

End Class
