' Builds exports of unbilled time slips, contacts, clients and computers from the MySQL database.
' Picking a template in lstExportTemplates stores a display query, an export query, ordering,
' grouping, and the table and key column to update in form fields. SetWhere then adds client and
' ticket filters, and displayData fills lstData with a grouped preview whose rows carry their
' record ID in Tag. Checked rows become an ID list that limits the XML or CSV export and that
' marks time slips billed. The session variables @extid, @tid and @rec set from this form feed the
' export queries.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
#End Region

''' <summary>
''' lstData rows use Tag as a role marker that the handlers below rely on: a record ID above zero
''' for data rows, 0 for group headers and -1 for total rows.
''' </summary>
Public Class frmExport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Forms Features"
    Private objDB As New db
    Private mConfigType As Integer
    Private tTip As ToolTip
    Private ExportQuery As String
    Private TableName As String
    ''' <summary>
    ''' Each template sets this to end in a WHERE condition, so the " AND ..." fragments in
    ''' WhereClause can be appended to it. Its first column is the record ID that displayData stores
    ''' in each row's Tag.
    ''' </summary>
    Private ViewQuery As String = ""
    ''' <summary>
    ''' Appended after WhereClause, so it may also carry a GROUP BY, as the first computer template
    ''' does.
    ''' </summary>
    Private OrderBy As String = ""
    ''' <summary>
    ''' Index of the grouping column; 0 means no grouping. Row text comes from column GroupBy+1, so
    ''' with GroupBy=1 column 2 is the first value shown.
    ''' </summary>
    Private GroupBy As Integer
    ''' <summary>
    ''' Filter fragments built by SetWhere, each starting with AND; shared by the preview and the
    ''' export.
    ''' </summary>
    Private WhereClause As String = ""
    ''' <summary>
    ''' Key column used both in the in-place UPDATE and to limit the export to the checked IDs.
    ''' </summary>
    Private UpdateField As String = ""
    ''' <summary>
    ''' Indexes of lstData columns that the in-place editor may open on; refilled for each template.
    ''' </summary>
    Private EditColumns As New ArrayList
    ''' <summary>
    ''' When True, displayData sums fields 3 and 4 of each row as hours and minutes, so it is only
    ''' set for queries that put Hours and Mins there.
    ''' </summary>
    Private Totals As Boolean
    ''' <summary>
    ''' Recreates tTip on each call, so tTip is assigned even when the ShowToolTips setting is off
    ''' and no texts are attached.
    ''' </summary>
    Private Sub refreshToolTips()
        tTip = New ToolTip
        With Me
            If g_configWindows("ShowToolTips") Then
                tTip.RemoveAll()
                tTip.SetToolTip(.lstExportTemplates, Justify("Choose the export type, To create a Billing select Invoices.", 30))
                tTip.SetToolTip(.lstClients, Justify("Choose which Clients to Run this Export on.", 30))
                tTip.SetToolTip(.lstData, Justify("If a value is editable, Double click the value to edit and press enter to save..", 30))
                tTip.SetToolTip(.chkExternalID, Justify("Use the External ID for the ClientID or ContactID when Exporting.", 30))
                tTip.SetToolTip(.chkIncludeProjects, Justify("Include Slips from incomplete Projects.", 30))
                tTip.SetToolTip(.bntPreview, Justify("Load a preview of the export into the data window.", 30))
                tTip.SetToolTip(.btnExport, Justify("Export the Checked Items to CSV or XML format.", 30))
                tTip.SetToolTip(.txtRate, Justify("The Hourly Rate to use when generating Invoices .", 30))
                tTip.SetToolTip(.txtInvoiceStart, Justify("The starting Invoice Number to use When Generating Invoices.", 30))
                tTip.SetToolTip(.btnMarkBilled, Justify("Mark All the Checked Slips Billed, Do this after a successfull Export to remove the slips from future Invoices.", 30))
            End If
        End With
    End Sub
    ''' <summary>
    ''' Persists the rate, the invoice start and the external-ID choice so the Load handler can
    ''' restore them, then saves the window bounds and closes objDB.
    ''' </summary>
    Private Sub frmConfig_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        RegTech.SetValue("Rate", txtRate.Text)
        RegTech.SetValue("Invoice", txtInvoiceStart.Text)
        RegTech.SetValue("ExternalID", chkExternalID.Checked)
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        tTip.Dispose()
        objDB.Close()
    End Sub
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        Settings.getObjectBounds(Me)
        refreshToolTips()

        lstClients.Items.Clear()
        ' Each client entry packs the display name and the ClientID, separated by a null
        ' character; SetWhere splits on it. This first entry, with ID 0, stands for no client
        ' filter.
        lstClients.Items.Add("All Clients" & Chr(0) & "0")
        lstClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients order by clientid").ToArray)
        lstClients.SelectedIndex = 0

        txtRate.Text = RegTech.GetValue("Rate", "75.00").ToString
        txtInvoiceStart.Text = RegTech.GetValue("Invoice", "1").ToString
        ' Assigning Checked raises CheckedChanged only if it changes the box's state, which is
        ' what sets @extid. Otherwise @extid stays unset, and IF(@extid=1,...) uses the internal
        ' ID because NULL=1 is not true.
        chkExternalID.Checked = RegTech.GetValue("ExternalID", False)
    End Sub
#End Region
    ''' <summary>
    ''' Runs ViewQuery with the current filter and ordering and rebuilds lstData from the reader.
    ''' Column 0 is never shown but goes into Tag. When GroupBy is 1, a bold, checked header row is
    ''' inserted whenever column 1 changes, and with Totals a total row closes each group. EndUpdate
    ''' sits in Finally so the list redraws even if reading fails.
    ''' </summary>
    Friend Sub displayData()
        Dim i As Integer
        Dim Lastgroup As String
        Dim CurrentGroup As ListViewItem
        Dim Subitem As ListViewItem
        Dim ItemColor As Color
        Dim GroupTotal As Integer
        Dim myreader As MySql.Data.MySqlClient.MySqlDataReader
        With lstData
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .BeginUpdate()
            .Columns.Clear()
        End With
        objDB.SQLString = ViewQuery & WhereClause & OrderBy
        myreader = objDB.ExecuteReader(objDB.SQLString)
        Try
        ' Columns up to GroupBy get no header. For example, with GroupBy=1 the ID and the group
        ' name become Tag and header rows instead of columns.
        For i = GroupBy + 1 To myreader.FieldCount - 1
            lstData.Columns.Add(myreader.GetName(i).ToString, 50, HorizontalAlignment.Left)
        Next
        LastGroup = ""
        ItemColor = Color.WhiteSmoke
        Do While myreader.Read
            ItemColor = swapColor(ItemColor)
            If groupBy > 0 Then
                ' Rows must arrive sorted by the group value; a value that reappears after a
                ' different one starts a second header.
                If LastGroup <> myreader.GetString(GroupBy) Then
                    ' The total for the group just finished is written before the next header. The
                    ' empty LastGroup marks the first group, which has no predecessor.
                    If LastGroup <> "" And Totals Then
                        Subitem = lstData.Items.Add("                             Ticket Total ")
                        Subitem.Font = New Font(lstData.Font, FontStyle.Bold)
                        ' GroupTotal is in minutes; integer division and Mod turn 135 into 2 hours
                        ' and 15 minutes.
                        Subitem.SubItems.Add(GroupTotal \ 60)
                        Subitem.SubItems.Add(GroupTotal Mod 60)
                        Subitem.Tag = -1
                        Subitem = Nothing
                        GroupTotal = 0
                    End If
                    ' Header rows get Tag 0, so the ItemCheck handler treats checking one as
                    ' checking the data rows beneath it.
                    CurrentGroup = lstData.Items.Add(myreader.GetString(GroupBy))
                    CurrentGroup.Tag = 0
                    CurrentGroup.Checked = True
                    CurrentGroup.Font = New Font(lstData.Font, FontStyle.Bold)
                    CurrentGroup = Nothing
                    LastGroup = myreader.GetString(GroupBy)
                End If
            End If
            ' The first shown value becomes the item text, and later columns become subitems in
            ' order, matching the headers added above.
            Subitem = lstData.Items.Add(myreader.GetString(GroupBy + 1))
            SubItem.Tag = myreader.GetInt32(0)
            Subitem.UseItemStyleForSubItems = True
            For I = GroupBy + 2 To myreader.FieldCount - 1
                Select Case myreader.GetFieldType(i).ToString
                    Case "System.Int32"
                        SubItem.SubItems.Add(myreader.GetInt32(i).ToString)
                    Case "System.DateTime"
                        SubItem.SubItems.Add(myreader.GetDateTime(i).ToString)
                    Case "System.String"
                        SubItem.SubItems.Add(myreader(i).ToString)
                End Select
            Next
            Subitem.Checked = True
            Subitem.BackColor = swapColor(ItemColor)
            ' Example: slips of 1h30 and 0h45 add 90 and 45, giving GroupTotal 135.
            If Totals Then GroupTotal += myreader.GetInt32(3) * 60 + myreader.GetInt32(4)
            Subitem = Nothing
            i += 1
        Loop
        ' The last group has no following header to trigger its total, so that total is written
        ' after the loop.
        If LastGroup <> "" And Totals Then
            CurrentGroup = lstData.Items.Add("                              Ticket Total ")
            CurrentGroup.Tag = -1
            CurrentGroup.SubItems.Add(GroupTotal \ 60)
            CurrentGroup.SubItems.Add(GroupTotal Mod 60)
            CurrentGroup.Font = New Font(lstData.Font, FontStyle.Bold)
            CurrentGroup = Nothing
            GroupTotal = 0
        End If
        Finally
        myreader.Close()
        setColumnWidth(lstData)
        lstData.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Opens txtEditField over the clicked cell of the selected row. The click position is shifted
    ''' by the horizontal scroll offset from GetScrollInfo, so the column can be found by summing
    ''' widths. Editing is allowed only for columns in EditColumns and for data rows with a positive
    ''' Tag.
    ''' </summary>
    Private Sub lstTickets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ch As ColumnHeader
        Dim SI As New ScrollInfoStruct
        SI.fMask = CDC_SIF.SIF_ALL
        SI.cbSize = Runtime.InteropServices.Marshal.SizeOf(SI)
        LibWrap.GetScrollInfo(lstData.Handle, CDC_SB.SB_HORZ, SI)
        ' find out which column got clicked 
        Dim x As Integer = 0
        Dim bycol As Integer
        ' Example: widths 100 and 150, scroll 0, click at 120. x reaches 250 at the second column,
        ' so the loop stops on column 1.
        For Each ch In lstData.Columns
            x += ch.Width
            If (e.X + SI.nPos) < x Then
                Exit For
            End If
        Next
        ' A click right of the last column leaves x below the click point, and no column is
        ' edited.
        If (e.X + SI.nPos) > x Then
            SI = New ScrollInfoStruct
            Exit Sub
        End If
        bycol = ch.Index
        ' shift clickX to start of clicked column 
        x -= ch.Width + SI.nPos
        SI = New ScrollInfoStruct
        If lstData.SelectedItems.Count > 0 AndAlso (EditColumns.Contains(bycol) And CType(lstData.SelectedItems(0).Tag, Integer) > 0) Then
            If bycol = 0 Then
                ' The first column's text starts after the item checkbox, so the editor is shifted
                ' and narrowed for it.
                x += 13
                txtEditField.Width = lstData.Columns(bycol).Width - 19
                txtEditField.Text = lstData.SelectedItems(0).Text
            Else
                txtEditField.Width = lstData.Columns(bycol).Width - 5
                txtEditField.Text = lstData.SelectedItems(0).SubItems(bycol).Text
            End If

            ' The editor is made one row tall per line of text, so two line breaks give three
            ' rows. A border is shown only when it spans more than one line.
            Dim lines As Integer = System.Text.RegularExpressions.Regex.Matches(txtEditField.Text, "(\r\n|\n|\r)").Count + 1
            txtEditField.Height = (lstData.SelectedItems(0).Bounds.Height - 3) * lines
            If lines > 1 Then
                txtEditField.BorderStyle = BorderStyle.FixedSingle
            Else
                txtEditField.BorderStyle = BorderStyle.None
            End If
            txtEditField.Location = New Point(x + 7, lstData.GetItemRect(lstData.SelectedIndices(0)).Y + 22)
            txtEditField.Visible = True
            ' The UPDATE is prepared here with a %Value% placeholder and the row's record ID, and
            ' completed by txtEditField_KeyDown. The column header text is used as the field name.
            txtEditField.Tag = "Update " & TableName & " Set " & ch.Text & "=%Value% Where " & UpdateField & "='" & CType(lstData.SelectedItems(0).Tag, String) & "';"
            txtEditField.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter without Shift commits, while Shift+Enter is left to the text box. The editor is hidden
    ''' before the update, and displayData reloads so the list shows the stored value.
    ''' </summary>
    Private Sub txtEditField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEditField.KeyDown
        If txtEditField.Visible AndAlso ((e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter) And Not e.Shift) Then
            txtEditField.Visible = False
            ' The typed text passes through CheckString before it replaces the placeholder in the
            ' prepared UPDATE.
            objDB.Execute(CType(txtEditField.Tag, String).Replace("%Value%", CheckString(txtEditField.Text, "")))
            displayData()
        End If
    End Sub
    ''' <summary>
    ''' MouseDown fires before MouseUp, so any open editor is discarded unsaved before MouseUp
    ''' decides whether to open it on the new cell.
    ''' </summary>
    Private Sub lstTickets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstData.MouseDown
        txtEditField.Visible = False
        txtEditField.Text = ""
        txtEditField.Tag = ""
    End Sub
    Private Sub lstExportTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExportTemplates.SelectedIndexChanged
        ' Removing the handler first and adding it back only for the two time-slip templates keeps
        ' editing off for the others. It also stops the handler being attached twice when a
        ' time-slip template is picked again.
        RemoveHandler lstData.MouseUp, AddressOf Me.lstTickets_MouseUp
        pnlInvoices.Visible = False
        lstData.Items.Clear()
        EditColumns.Clear()
        chkExternalID.Visible = True
        Select Case lstExportTemplates.SelectedIndex
            ' Invoices: unbilled slips grouped by client and ticket subject. The shown columns are
            ' Description, Hours, Mins and Technician, so Totals reads fields 3 and 4, and
            ' EditColumns 0 to 2 allow editing Description, Hours and Mins.
            Case 0
                AddHandler lstData.MouseUp, AddressOf Me.lstTickets_MouseUp
                pnlInvoices.Visible = True
                    ViewQuery = "Select Timeslips.TimeSlipID,CONCAT(Clients.Name,':',Tickets.Subject),Timeslips.Description,Timeslips.Hours,Timeslips.Mins,Users.Name as Technician from " & _
                        "(((TimeSlips Join Tickets on Tickets.TicketID=TimeSlips.TicketID) Join Clients on Clients.ClientID=Timeslips.ClientID) join users on users.userid=timeslips.userid) " & _
                        "join timecategory on timecategory.ID=TimeSlips.`Category`  Where Timeslips.Billed=0"
                    ' Ordering by TicketID keeps each ticket's slips together, which both the
                    ' preview grouping and the @tid invoice numbering depend on.
                    OrderBy = " Order By Timeslips.ClientID,Timeslips.TicketID,Timeslips.`Date`"
                    TableName = "Timeslips"
                    GroupBy = 1
                    UpdateField = "TimeSlipID"
                ' Val reads a period as the decimal point and InvariantCulture writes one, so the
                ' rate is inlined as a SQL number; "75.00" becomes 75.
                Dim Rate As String = Val(txtRate.Text).ToString(Globalization.CultureInfo.InvariantCulture)
                ' With @tid and @rec reset to 0, the first ticket sets @rec to 1000, each later
                ' new TicketID adds 1, and rows of the same ticket reuse @rec. Tickets 17, 17, 22
                ' give 1000, 1000, 1001. Quantity is decimal hours, so 1h30 gives 1.5, and at a
                ' rate of 75 the Total is 112.50.
                ExportQuery = "Select IF(@tid=Timeslips.TicketID,@rec,IF(@tid:=Timeslips.TicketID,IF(@rec=0,@rec:=1000,@rec:=@rec+1),0)) as InvoiceID," & _
                        "Timeslips.TicketID as TicketID,TimeSlips.TimeSlipID as JobItemID,IF(@extid=1,Clients.ExternalID,Clients.ClientID) as ClientID,Clients.Company,Clients.Address1,Clients.City,Clients.State,Clients.Zip,Clients.Phone," & _
                        "Timeslips.TimeSlipID as LineItemReference,ROUND(Timeslips.Hours + (Timeslips.Mins /60),2) as Quantity,CONCAT(Timeslips.Description,' by ',Users.Name) as Description, " & _
                        Rate & " as UnitPrice,ROUND(((Timeslips.Hours + (Timeslips.Mins /60)) *" & Rate & "),2) as Total,Timecategory.Name as Category,Timecategory.Extra1 as CategoryExtra1,Timecategory.Extra2 as CategoryExtra2 from " & _
                        "(((TimeSlips Join Tickets on Tickets.TicketID=TimeSlips.TicketID) Join Clients on Clients.ClientID=Timeslips.ClientID)  join users on users.userid=timeslips.userid) " & _
                        "join timecategory on timecategory.ID=TimeSlips.`Category` Where Timeslips.Billed = 0"

                EditColumns.Add(0)
                EditColumns.Add(1)
                EditColumns.Add(2)
                Totals = True
            ' Contacts, and clients in the next case, are flat lists: with GroupBy 0, column 1 is
            ' the item text and no totals are kept. The export swaps in ExternalID through @extid.
            Case 1
                ExportQuery = "Select IF(@extid=1,Contacts.ExternalID,Contacts.ContactID) as ContactID,FirstName,LastName,Address1,Address2,City,State,Zip,Phone,Cell,Fax,Pager,Email,MSN,AIM,ICQ,NETBIOSNAME from Contacts Where 1"
                ViewQuery = "Select ContactID,FirstName,LastName,Address1,City,State,Zip,Phone from Contacts Where 1"
                OrderBy = " Order By Contacts.LastName"
                TableName = "Contacts"
                GroupBy = 0
                Totals = False
                UpdateField = "ContactID"
            Case 2
                ExportQuery = "Select IF(@extid=1,Clients.ExternalID,Clients.ClientID) as ClientID,Name,FirstName,LastName,Company,Address1,Address2,City,State,Zip,Country,Phone,Fax,Comment from Clients Where 1"
                ViewQuery = "Select ClientID,Name,Company,FirstName,LastName from Clients Where 1"
                OrderBy = " Order By Clients.Name"
                TableName = "Clients"
                GroupBy = 0
                Totals = False
                UpdateField = "ClientID"
            Case 3
                ' The external ID box is hidden because the computer exports do not read @extid.
                chkExternalID.Visible = False
                ViewQuery = "Select Computers.ComputerID,CONCAT(Clients.Name,':',Locations.Name),Computers.Name,v_networkadapters.IPAddress,Computers.Username " & _
                    "From (((Computers Left Join v_networkadapters on Computers.ComputerID=v_networkadapters.ComputerID) " & _
                    "Left Join v_processors on Computers.ComputerID=v_processors.ComputerID) Join Clients on Clients.ClientID=Computers.ClientID) " & _
                    "Join Locations on Locations.LocationID=Computers.LocationID Where 1"
                ' Left joins to the adapter and processor views can yield several rows per
                ' computer, and the GROUP BY collapses them to one. It sits in OrderBy because
                ' that string is appended after the WHERE filters.
                OrderBy = " GROUP BY Computers.computerID ORDER BY Computers.ClientID,Computers.LocationID"
                ExportQuery = "Select Computers.ComputerID,Computers.LocationID,Computers.Name,Computers.AssetTag as `Asset Number`," & _
                        "v_networkadapters.mac as `MAC Address`,v_networkadapters.IPAddress as `IP Address`,v_networkadapters.adaptername as `Network Description`," & _
                        "v_processors.CPU,Computers.TotalMemory as `Memory`,Computers.OS as `Operating System` " & _
                        "from (Computers Join v_networkadapters on Computers.ComputerID=v_networkadapters.ComputerID) Join v_processors on Computers.ComputerID=v_processors.ComputerID " & _
                        "Where 1"
                TableName = "Computers"
                GroupBy = 1
                Totals = False
                UpdateField = "ComputerID"
            Case 4
                chkExternalID.Visible = False
                ViewQuery = "Select Computers.ComputerID,CONCAT(Clients.Name,':',Locations.Name),Computers.Name,Computers.Username " & _
                    "From (Computers Join Clients on Clients.ClientID=Computers.ClientID) Join Locations on Locations.LocationID=Computers.LocationID Where 1"
                OrderBy = " ORDER BY Computers.ClientID,Computers.LocationID,Computers.Name"
                ' Exports every Computers column; only the preview joins the client and location
                ' names.
                ExportQuery = "Select * from Computers  Where 1"
                TableName = "Computers"
                GroupBy = 1
                Totals = False
                UpdateField = "ComputerID"
            ' Time-entry export: the same preview as invoices, with the ticket-status filter
            ' already in ViewQuery. The export has one row per slip, with date, time and decimal
            ' hours instead of invoice numbers.
            Case 5
                AddHandler lstData.MouseUp, AddressOf Me.lstTickets_MouseUp
                pnlInvoices.Visible = True
                    ViewQuery = "Select Timeslips.TimeSlipID,CONCAT(Clients.Name,':',Tickets.Subject),Timeslips.Description,Timeslips.Hours,Timeslips.Mins,Users.Name as Technician from " & _
                        "(((TimeSlips Join Tickets on Tickets.TicketID=TimeSlips.TicketID) Join Clients on Clients.ClientID=Timeslips.ClientID) join users on users.userid=timeslips.userid) " & _
                        "join timecategory on timecategory.ID=TimeSlips.`Category`  Where Timeslips.Billed=0 and (Tickets.Status=4 or Tickets.ProjectID>0)"
                    OrderBy = " Order By Timeslips.ClientID,Timeslips.TicketID,Timeslips.`Date`"
                    TableName = "Timeslips"
                    GroupBy = 1
                    UpdateField = "TimeSlipID"
                ExportQuery = "Select 'Time' as `Transaction Type`,IF(@extid=1,Clients.ExternalID,Clients.ClientID) as ClientID,Clients.Company,Clients.Address1,Clients.City,Clients.State,Clients.Zip,Clients.Phone," & _
                        "Timecategory.Name as Category,Timecategory.Extra1 as CategoryExtra1,Timecategory.Extra2 as CategoryExtra2,DATE(Timeslips.Date) as `Date`,TIME(Timeslips.Date) as `Time`," & _
                        "ROUND(Timeslips.Hours + (Timeslips.Mins /60),2) as `Time Spent`,Timeslips.Description as Description,Users.Name as Engineer from " & _
                        "(((TimeSlips Join Tickets on Tickets.TicketID=TimeSlips.TicketID) Join Clients on Clients.ClientID=Timeslips.ClientID)  join users on users.userid=timeslips.userid) " & _
                        "join timecategory on timecategory.ID=TimeSlips.`Category` Where Timeslips.Billed = 0 "
                EditColumns.Add(0)
                EditColumns.Add(1)
                EditColumns.Add(2)
                Totals = True
        End Select
    End Sub
    Private Sub bntPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bntPreview.Click
        ' SetWhere runs first because TableName and the template may have changed since the last
        ' client selection.
        SetWhere()
        displayData()
    End Sub
    Private Sub lstClients_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstClients.SelectedIndexChanged
        SetWhere()
    End Sub
    ''' <summary>
    ''' Rebuilds WhereClause from scratch. For example, clients 3 and 7 under the invoice template
    ''' give " AND Timeslips.ClientID in (3,7) " plus the ticket condition. With "All Clients" at
    ''' index 0 selected, or nothing selected, no client filter is added.
    ''' </summary>
    Private Sub SetWhere()
        WhereClause = ""
        If lstClients.SelectedItems.Count > 0 AndAlso lstClients.SelectedIndex <> 0 Then
            WhereClause = " AND " + TableName + ".ClientID in ("
            For Each S As String In lstClients.SelectedItems
                ' The ID is whatever follows the null character packed in by the Load handler.
                WhereClause += S.Substring(S.IndexOf(vbNullChar) + 1) & ","
            Next
            WhereClause = WhereClause.TrimEnd(",") & ") "
        End If
        ' Only templates 0 and 5 join Tickets, so the ticket condition is added only for them;
        ' checking chkIncludeProjects widens it to project tickets.
        If lstExportTemplates.SelectedIndex = 0 Or lstExportTemplates.SelectedIndex = 5 Then
            If chkIncludeProjects.CheckState = CheckState.Checked Then
                WhereClause += "  and (Tickets.Status=4 or Tickets.ProjectID>0) "
            Else
                WhereClause += " and Tickets.Status=4 "
            End If
        End If
    End Sub
    Private Sub btnCheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckAll.Click
        Dim i As ListViewItem
        For Each i In lstData.Items
            ' Only data rows are touched; header and total rows keep their state.
            If CType(i.Tag, Integer) > 0 Then
                i.Checked = True
            End If
        Next
    End Sub
    Private Sub btnToggleAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnToggleAll.Click
        Dim i As ListViewItem
        For Each i In lstData.Items
            ' Each data row is inverted on its own, and header rows are skipped so their ItemCheck
            ' cascade is not triggered.
            If CType(i.Tag, Integer) > 0 Then
                i.Checked = Not (i.Checked)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Joins the Tag IDs of checked data rows with commas, such as "12,15". An empty list or no
    ''' checked rows gives an empty string, which callers treat as nothing selected.
    ''' </summary>
    Private Function GetChecked() As String
        If lstData.Items.Count > 0 Then
            Dim chk As ListViewItem
            GetChecked = ""
            For Each chk In lstData.Items
                If CType(chk.Tag, Integer) > 0 And chk.Checked Then
                    GetChecked = GetChecked & CType(chk.Tag, String) & ","
                End If
            Next
            Return GetChecked.TrimEnd(",")
        End If
        Return ""
    End Function
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If GetChecked.Length > 0 Then
            Dim FileNameOnly As String = saveFile("XML(*.xml)|*.xml|CSV(*.csv)|*.csv").ToLower
            ' Limits the export to the checked IDs on top of the preview filters. The chosen
            ' file's extension picks XML or CSV, and any other name writes nothing.
            Dim UpdateWhere As String = " AND " & TableName & "." & UpdateField & " in (" & GetChecked() & ") "
            If FileNameOnly.EndsWith(".xml") Then
                ' @tid and @rec are reset before each export so invoice numbering starts again at
                ' 1000.
                objDB.Execute("set @tid=0; set @rec=0;")
                objDB.SaveAsXML(ExportQuery & WhereClause & UpdateWhere & OrderBy, FileNameOnly)
            ElseIf FileNameOnly.EndsWith(".csv") Then
                objDB.Execute("set @tid=0; set @rec=0;")
                objDB.SaveAsCSV(ExportQuery & WhereClause & UpdateWhere & OrderBy, FileNameOnly)
            End If
        Else
            MsgBox("There must be at least 1 item selected before you can export.")
        End If
    End Sub
    Private Sub chkExternalID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExternalID.CheckedChanged
        ' Stores the choice in the @extid session variable that the export queries read with
        ' IF(@extid=1,...).
        If chkExternalID.Checked Then
            objDB.Execute("Set @extid=1;")
        Else
            objDB.Execute("Set @extid=0;")
        End If
    End Sub
    Private Sub lstData_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstData.ItemCheck
        ' ItemCheck fires before the state changes, so Checked still holds the old value and its
        ' negation is the new one. A header row passes that value to the data rows below it,
        ' stopping at the next header or total row.
        If CType(lstData.Items(e.Index).Tag, Integer) = 0 Then
            For I As Integer = e.Index + 1 To lstData.Items.Count - 1
                If CType(lstData.Items(I).Tag, Integer) > 0 Then
                    lstData.Items(I).Checked = Not lstData.Items(e.Index).Checked
                Else
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub btnMarkBilled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMarkBilled.Click
        If MsgBox("Mark Checked Items Billed?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
            ' Sets Billed=1 on the checked time slips. Since the time-slip queries select only
            ' Billed=0, those slips drop out of later previews and exports.
            If GetChecked().Length > 0 Then objDB.Execute("Update TimeSlips Set Billed=1 Where TimeSlipID in (" & GetChecked() & ");")
        End If
    End Sub
End Class
