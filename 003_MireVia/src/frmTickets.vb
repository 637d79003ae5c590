' Lists support tickets for one user in a paged, colour-coded list view and runs ticket actions
' from a context menu. A toolbar button picks a view: MakeTicketWhere builds that view's WHERE
' clause and also resets the shared sort and limit strings, and the handler stores the full query
' in mWhereClause. displayData then adds the optional ticket-number and client filters, counts the
' pages, runs mWhereClause & mOrderBy & mLimitBy and refills the list. Column clicks, page
' buttons, F5, the filter button, the timer and every menu action end by calling displayData, so
' they all share this state and each one redraws from the database.
Imports MySql.Data.MySqlClient
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Configuration.Install
Imports System.Threading
Imports System.ComponentModel
Imports System.Management
Imports System.DirectoryServices
Public Class frmTickets
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rows per page, used both for the LIMIT offset and for the page count.
    ''' </summary>
    Const RecordsPerPage As Integer = 50

    ''' <summary>
    ''' One database helper is used for every query on this form and is closed when the form closes.
    ''' </summary>
    Private objDB As New db
    Private m_userid As Integer

    ''' <summary>
    ''' Holds TicketQuery plus the WHERE clause for the current view. displayData appends the
    ''' filters, sort and limit to a copy of it and never changes it.
    ''' </summary>
    Private mWhereClause As String
    ''' <summary>
    ''' Sort and limit are set both by MakeTicketWhere and by later clicks, and are appended after
    ''' the WHERE clause when the query runs.
    ''' </summary>
    Private mOrderBy As String
    Private mLimitBy As String
    ''' <summary>
    ''' Only the New Tickets view sets this to NewTickets, so displayData can apply the per-user row
    ''' cap from g_Permissions.NewTickets instead of normal paging.
    ''' </summary>
    Private mStatus As Integer
    ''' <summary>
    ''' The result columns are read by position in displayData: 0 ID, 1 client, 2 subject, 3
    ''' priority, 4 requestor email, 5 started, 6 user name, 7 due, 8 contact, 9 update, 10 user ID,
    ''' 11 status and 12 LastAction. LastAction is the type name of the newest TicketData row. The
    ''' joins let the client and user names come back as NULL when there is no match.
    ''' </summary>
    Private TicketQuery As String = "select tickets.TicketID,clients.name,tickets.subject,tickets.priority,tickets.requestoremail,tickets.StartedDate,users.Name,tickets.DueDate,tickets.ContactDate,tickets.UpdateDate,tickets.UserID, tickets.Status,(Select Ticketdatatypes.Ticketdatatype From TicketData Left Join TicketDataTypes on TicketData.DataType=TicketDataTypes.TicketDataID Where TicketData.ticketid=tickets.ticketid Order by TicketData.TicketDataDate DESC limit 1) as LastAction " & _
                                    " from " & _
                                    " ((( Tickets LEFT JOIN clients ON Clients.ClientID=Tickets.clientid) " & _
                                    "LEFT JOIN Projects ON Projects.ProjectID=Tickets.Projectid) " & _
                                    "LEFT JOIN Computers ON Computers.ComputerID=Tickets.ComputerID) " & _
                                    "LEFT JOIN Users ON Users.UserID=Tickets.UserID "
    Public Sub New(ByVal UserID As Integer)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        m_userid = UserID
        ' The first view is limited to this user's tickets. Setting it here also sets the first
        ' sort order, because MakeTicketWhere assigns mOrderBy.
        mWhereClause = TicketQuery & MakeTicketWhere(2, True)
    End Sub

    Private tTip As System.Windows.Forms.ToolTip


    ''' <summary>
    ''' A new ToolTip is created on every call, so tTip is never Nothing once Load has run. Text is
    ''' attached only when the ShowToolTips setting is on, and Justify wraps it at 30.
    ''' </summary>
    Private Sub refreshToolTips()
        Dim U As frmTickets = Me
        U.tTip = New System.Windows.Forms.ToolTip()
        If CBool(g_configWindows("ShowToolTips")) Then
            U.tTip.RemoveAll()
            U.tTip.SetToolTip(U.lstTickets, Justify("Right click to Open, Take, Reply and delete tickets.", 30))
            U = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves the window bounds and notifies the open-window list before it releases the tooltip and
    ''' the database connection.
    ''' </summary>
    Private Sub frmTimeSheet_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        tTip.Dispose()
        objDB.Close()
    End Sub

    Private Sub frmTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyUp handler see F5 even while a child control has focus.
        Me.KeyPreview = True
        Settings.getObjectBounds(Me)
        ' The two menu items are enabled only for users with delete rights on tickets.
        If g_Permissions.AccessDelete(Permissions.Tickets) Then
            MenuItem6.Enabled = True
            MenuItem4.Enabled = True
        Else
            MenuItem4.Enabled = False
            MenuItem6.Enabled = False
        End If
        refreshToolTips()

        ' Each combo item holds a display name and an ID joined by Chr(0). Index 0 stands for no
        ' client, and displayData applies the client filter only when SelectedIndex is above 0.
        cbxClients.Items.Add("Not Selected" & Chr(0) & "0")
        cbxClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients" & ClientWhere("WHERE", False, "Clients", False)).ToArray())
        Me.Text = "Support Tickets for " & objDB.GetValue("Select Name From Users where UserID=" & m_userid, "-9999")
        PageNo = 1
        cbxClients.SelectedIndex = 0
        ' The first load draws before the timer starts, so the periodic refreshes only repeat a
        ' list that already exists.
        displayData()
        tmrTickets.Enabled = True
        ' The deselect work runs on a separate thread so that Load can return and the form can
        ' show before the combo text selection is cleared.
        Dim deselectThread As Thread = New Thread(AddressOf Me.DeselectComboBoxes)
        deselectThread.Start()
    End Sub
    ''' <summary>
    ''' Waits 100 ms, then marshals the UI work back to the form's thread through BeginInvokeIfOpen,
    ''' because controls can't be touched from this thread.
    ''' </summary>
    Private Sub DeselectComboBoxes()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectComboBoxesOnUI)
    End Sub
    Private Sub DeselectComboBoxesOnUI()
        Me.cbxClients.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
    End Sub




    Dim PageNo As Integer = 1
    Dim PageCount As Integer = 1
    ''' <summary>
    ''' Builds and runs the list query. The filters are added only while the filter button reads
    ''' "Filter On". The page count is recomputed only on page 1. The row cap for the New Tickets
    ''' view overrides paging. The rows are then shown with icons and row colours.
    ''' </summary>
    Private Sub displayData()
        Dim X As Integer
        lstTickets.BeginUpdate()
        lstTickets.Items.Clear()
        ' Removes any client-side sorter so that rows stay in the order the SQL ORDER BY returns
        ' them.
        lstTickets.ListViewItemSorter = Nothing
        objDB.SQLString = mWhereClause
        Try
            If bntFilter.Text = "Filter On" Then
                ' A ticket number of zero or below, or one that isn't a number, is ignored.
                If IsNumeric(txtTicketNo.Text) AndAlso CInt(txtTicketNo.Text) > 0 Then
                    objDB.SQLString &= " AND Tickets.TicketID=" & CInt(txtTicketNo.Text)
                End If
                If cbxClients.SelectedIndex > 0 Then
                    objDB.SQLString &= " AND Tickets.ClientID=" & GetIDFromCombo(cbxClients)
                End If
            End If
            If PageNo = 1 Then
                ' Counts against Tickets alone, without the joins, using the text from the first
                ' upper-case "WHERE" onward. That is the view clause plus any filters just added;
                ' the subquery's mixed-case "Where" does not match.
                PageCount = CInt(objDB.GetValue("Select Count(*) From Tickets " & objDB.SQLString.Substring(mWhereClause.IndexOf("WHERE")), "1"))
                ' Integer division plus one page. For example, 120 rows gives 120 \ 50 + 1 = 3
                ' pages.
                PageCount = (PageCount \ RecordsPerPage) + Math.Min(14, 1)
            End If
            ' With a positive cap, New Tickets shows at most that many rows on a single page,
            ' whatever the page buttons hold.
            If mStatus = ToolBarTicket.NewTickets And g_Permissions.NewTickets > 0 Then
                mLimitBy = " LIMIT " & g_Permissions.NewTickets
                PageCount = 1
                PageNo = 1
            Else
                ' The offset comes from the page number. For example, page 3 gives LIMIT 100,50.
                mLimitBy = " LIMIT " & (PageNo - 1) * RecordsPerPage & "," & RecordsPerPage
            End If
            lblPageCount.Text = PageCount.ToString
            txtCurPage.Text = PageNo.ToString
        Catch ex As Exception
            LogEvent("TICKCount " & ex.Message & " " & ex.StackTrace)
            objDB.SQLString = mWhereClause
        End Try
        Dim dSet As DataSet = objDB.ExecuteDataTable(objDB.SQLString & mOrderBy & mLimitBy)
        Dim bColor As System.Drawing.Color = Color.WhiteSmoke
        Dim lItem As ListViewItem
        If Not dSet Is Nothing AndAlso dSet.Tables(0).Rows.Count > 0 Then
            For Each dRow As DataRow In dSet.Tables(0).Rows
                Try
                    ' Rows without a ticket ID are skipped. The Try around each row logs a bad row
                    ' and goes on with the next one.
                    If Not dRow.IsNull(0) Then
                        bColor = swapColor(bColor)
                        lItem = lstTickets.Items.Add(dRow(0).ToString)
                        lItem.Tag = dRow(0)
                        lItem.UseItemStyleForSubItems = True

                        ' The icon follows the status column, and any status other than New, Open
                        ' or Stalled gets image 1.
                        Select Case CInt(dRow(11))
                            Case ToolBarTicket.NewTickets
                                lItem.ImageIndex = 4
                            Case ToolBarTicket.OpenTickets
                                lItem.ImageIndex = 5
                            Case ToolBarTicket.Stalled
                                lItem.ImageIndex = 6
                            Case Else
                                lItem.ImageIndex = 1
                        End Select
                        If Not dRow.IsNull(1) Then
                            lItem.SubItems.Add(dRow(1).ToString)
                        Else
                            lItem.SubItems.Add("")
                        End If

                        If Not dRow.IsNull(2) Then
                            lItem.SubItems.Add(dRow(2).ToString)
                        Else
                            lItem.SubItems.Add("")
                        End If

                        ' LastAction goes in the fourth column, before priority, so the list
                        ' column order differs from the query's column order. The column-click
                        ' cases and the SubItems indexes used by the menu rely on this list order.
                        If Not dRow.IsNull(12) Then
                            lItem.SubItems.Add(dRow(12).ToString)
                        Else
                            lItem.SubItems.Add("")
                        End If

                        If Not dRow.IsNull(3) Then
                            lItem.SubItems.Add(dRow(3).ToString)
                        Else
                            lItem.SubItems.Add("")
                        End If

                        If Not dRow.IsNull(4) Then
                            lItem.SubItems.Add(dRow(4).ToString)
                        Else
                            lItem.SubItems.Add("")
                        End If

                        Try
                            If Not dRow.IsNull(5) Then
                                lItem.SubItems.Add(dRow(5).ToString)
                            Else
                                lItem.SubItems.Add("")
                            End If
                        Catch ex As Exception
                            lItem.SubItems.Add("")
                        End Try

                        ' A ticket with no matching user name is shown in bold with a blank user
                        ' column.
                        If dRow.IsNull(6) Then
                            lItem.Font = New System.Drawing.Font(lstTickets.Font, Drawing.FontStyle.Bold)
                            lItem.SubItems.Add("")
                        Else
                            lItem.SubItems.Add(dRow(6).ToString)
                        End If
                        lItem.BackColor = swapColor(bColor)

                        Try
                            ' The due date is shown only when it is on or after the started date,
                            ' and is otherwise left blank. If it falls before today, the row gets
                            ' the overdue colour. A value that can't be read as a date also leaves
                            ' the column blank.
                            If CDate(dRow(7)) >= CDate(dRow(5)) Then
                                lItem.SubItems.Add(dRow(7).ToString)
                                If CDate(dRow(7)).Date < Now().Date Then
                                    lItem.BackColor = System.Drawing.Color.FromArgb(CInt(g_configColors("TicketOverDue")))
                                End If
                            Else
                                lItem.SubItems.Add("")
                            End If
                        Catch ex As Exception
                            lItem.SubItems.Add("")
                        End Try

                        ' The later colour checks override the earlier ones, so the last rule that
                        ' matches wins: alternating colour, then overdue, then priority above 15,
                        ' then contact date later than update date, then older than 15 days with
                        ' status column 1.
                        If CInt(dRow(3)) > 15 Then
                            lItem.BackColor = Color.FromArgb(CInt(g_configColors("HighPriority")))
                        End If
                        If CDate(dRow(8)) > CDate(dRow(9)) Then
                            lItem.BackColor = Color.FromArgb(CInt(g_configColors("TicketUpdated")))
                        End If
                        If DateDiff(DateInterval.Day, CDate(dRow(5)), Now) > 15 And CInt(dRow(11)) = 1 Then
                            lItem.BackColor = Color.FromArgb(CInt(g_configColors("TicketOld")))
                        End If
                        lItem = Nothing
                    End If
                    X += 1
                Catch ex As Exception
                    LogEvent(ex.Message)
                End Try
            Next
        End If
        setColumnWidth(lstTickets)
        lstTickets.EndUpdate()
        dSet = Nothing
    End Sub

    ''' <summary>
    ''' This overload has the event-handler signature, so displayData can be wired to events that
    ''' need a sender and EventArgs.
    ''' </summary>
    Private Sub displayData(ByVal sender As Object, ByVal e As System.EventArgs)
        displayData()
    End Sub

    ''' <summary>
    ''' Each header maps to its SQL column. A second click on the same header appends DESC, and a
    ''' third click finds no exact match, so the order goes back to ascending. The page number is
    ''' kept.
    ''' </summary>
    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTickets.ColumnClick
        Select Case e.Column
            Case 0
                If mOrderBy = " ORDER BY Tickets.TicketID" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.TicketID"
                End If
            Case 1
                If mOrderBy = " ORDER BY Tickets.ClientID" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.ClientID"
                End If
            Case 2
                If mOrderBy = " ORDER BY Tickets.Subject" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.Subject"
                End If
            Case 3
                If mOrderBy = " ORDER BY LastAction " Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY LastAction "
                End If
            Case 4
                If mOrderBy = " ORDER BY Tickets.Priority" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.Priority"
                End If
            Case 5
                If mOrderBy = " ORDER BY Tickets.RequestorEmail" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.RequestorEmail"
                End If
            Case 6
                If mOrderBy = " ORDER BY Tickets.StartedDate" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.StartedDate"
                End If
            Case 7
                If mOrderBy = " ORDER BY Tickets.UserID" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.UserID"
                End If
            Case 8
                If mOrderBy = " ORDER BY Tickets.DueDate" Then
                    mOrderBy &= " DESC"
                Else
                    mOrderBy = " ORDER BY Tickets.DueDate"
                End If
        End Select
        displayData()
    End Sub


    Private Sub lstTimeSheet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTickets.DoubleClick
        ' Passes the list as the sender, so the main form can open the ticket that is selected in
        ' it.
        objFrmMain.OpenWindow_Ticket(sender, e)
    End Sub
    Private Sub frmAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.F5
                displayData()
        End Select
    End Sub

    ''' <summary>
    ''' The view buttons act as a radio group and show the chosen button as pushed. Refresh and
    ''' Create Ticket are left out of this.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim X As ToolBarButton
        Try
            If e.Button.Text <> "Refresh" And e.Button.Text <> "Create Ticket" Then
                For Each X In ToolBar1.Buttons
                    X.Pushed = False
                Next
                e.Button.Pushed = True
            End If
            ' Before each view, most context-menu items are turned off, the menu is put back and
            ' the New Tickets cap is cleared. The case below then turns on only the actions that
            ' view supports.
            If e.Button.Text <> "Refresh" AndAlso e.Button.Text <> "Create Ticket" Then
                Me.mnuTickets.MenuItems(0).Enabled = False
                Me.mnuTickets.MenuItems(2).Enabled = False
                Me.mnuTickets.MenuItems(3).Enabled = False
                Me.mnuTickets.MenuItems(4).Enabled = False
                Me.mnuTickets.MenuItems(6).Enabled = False
                Me.mnuTickets.MenuItems(10).Enabled = False
                Me.mnuTickets.MenuItems(9).Enabled = False
                Me.lstTickets.ContextMenu = Me.mnuTickets
                mStatus = ToolBarTicket.AllTickets
            End If
            Select Case e.Button.Text
                Case "My Tickets"
                    Me.mnuTickets.MenuItems(0).Enabled = True
                    Me.mnuTickets.MenuItems(2).Enabled = True
                    Me.mnuTickets.MenuItems(3).Enabled = True
                    Me.mnuTickets.MenuItems(4).Enabled = True
                    Me.mnuTickets.MenuItems(6).Enabled = True
                    Me.mnuTickets.MenuItems(10).Enabled = True

                    ' The user's own Open view passes LimitUser=True, so MakeTicketWhere matches
                    ' statuses up to Open rather than exactly Open and sorts by latest contact.
                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.OpenTickets, True)
                Case "New Tickets"
                    Me.mnuTickets.MenuItems(0).Enabled = True
                    Me.mnuTickets.MenuItems(2).Enabled = True
                    Me.mnuTickets.MenuItems(3).Enabled = True
                    Me.mnuTickets.MenuItems(4).Enabled = True
                    Me.mnuTickets.MenuItems(6).Enabled = True
                    Me.mnuTickets.MenuItems(9).Enabled = True

                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.NewTickets, False)
                    mStatus = ToolBarTicket.NewTickets
                Case "Open Tickets"
                    Me.mnuTickets.MenuItems(0).Enabled = True
                    Me.mnuTickets.MenuItems(2).Enabled = True
                    Me.mnuTickets.MenuItems(3).Enabled = True
                    Me.mnuTickets.MenuItems(4).Enabled = True
                    Me.mnuTickets.MenuItems(6).Enabled = True

                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.OpenTickets, False)
                Case "All"
                    ' The All, Stalled and Completed views have no context menu at all.
                    Me.lstTickets.ContextMenu = Nothing
                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.AllTickets, False)
                Case "Stalled"
                    Me.lstTickets.ContextMenu = Nothing
                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.Stalled, False)
                Case "Completed"
                    Me.lstTickets.ContextMenu = Nothing
                    mWhereClause = TicketQuery & MakeTicketWhere(ToolBarTicket.Completed, False)
                Case "Create Ticket"
                    objFrmMain.OpenWindow_Ticket(Nothing, e)
                    ' Create Ticket returns here so that the current view, page and filters stay
                    ' as they are.
                    Exit Sub
            End Select
            ' Refresh matches no case and comes straight here, like any view change: back to page
            ' 1 with the filter off and cleared.
            PageNo = 1
            bntFilter.Text = "Filter Off"
            txtTicketNo.Text = ""
            cbxClients.SelectedIndex = 0
            displayData()
        Catch ex As Exception
            MsgBox(ex.Message & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ""))
        End Try
    End Sub
    ''' <summary>
    ''' Returns the WHERE text and, as side effects, sets mOrderBy and, for a capped New Tickets
    ''' view, mLimitBy. A caller that changes the view therefore also resets the sort order.
    ''' </summary>
    Private Function MakeTicketWhere(ByVal Status As Integer, Optional ByVal LimitUser As Boolean = False) As String
        Dim Clause As String = ClientWhere("", False, "Tickets", False)
        Dim Closed As String
        ' The All view keeps every ticket whose status differs from the AllTickets value.
        If Status = ToolBarTicket.AllTickets Then
            Closed = "WHERE Tickets.Status<>" & Status
        ElseIf Status = ToolBarTicket.NewTickets Or Status = ToolBarTicket.Stalled Then
            Closed = "WHERE Tickets.Status=" & Status
        Else
            If LimitUser Then
                Closed = "WHERE Tickets.Status<=" & Status
            Else
                Closed = "WHERE Tickets.Status=" & Status
            End If
        End If
        If LimitUser Then
            Closed &= " AND Tickets.UserID=" & m_userid
        End If
        ' A ticket router also sees tickets with ClientID 0 alongside the client restriction, and
        ' with no restriction it sees every client. Other users never see ClientID 0 unless
        ' ClientWhere returns a clause.
        If g_Permissions.TicketRouter Then
            If Clause.Length > 0 Then
                Closed &= " AND (Tickets.ClientID=0 OR " & Clause & ") "
            End If
        ElseIf Clause.Length > 0 Then
            Closed &= " AND " & Clause
        Else
            Closed &= " AND Tickets.ClientID<>0 "
        End If
        ' A supervisor sees every non-zero level up to their own. Other users see only their own
        ' level.
        If g_Permissions.Supervisor Then
            Closed &= " AND Tickets.Level<>0 AND Tickets.Level<=" & g_Permissions.TicketLevel
        Else
            Closed &= " AND Tickets.Level=" & g_Permissions.TicketLevel
        End If
        If Status = ToolBarTicket.NewTickets Then
            mOrderBy = " ORDER BY Tickets.Priority DESC,Tickets.StartedDate"
            If g_Permissions.NewTickets > 0 Then
                mLimitBy = " LIMIT " & g_Permissions.NewTickets
            End If

        ElseIf Status = ToolBarTicket.OpenTickets And LimitUser Then
            mOrderBy = " ORDER BY Tickets.ContactDate DESC"
        Else
            mOrderBy = " ORDER BY Tickets.ClientID,Tickets.ProjectID,Tickets.ComputerID,Tickets.StartedDate"

        End If
        Return Closed
    End Function

    ''' <summary>
    ''' One handler serves every menu item and picks the action by the item's text. It does nothing
    ''' without a selection, uses the first selected item for single-ticket actions, and always
    ''' redraws afterwards.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click, MenuItem3.Click, MenuItem4.Click, MenuItem5.Click, MenuItem6.Click, MenuItem7.Click, MenuItem10.Click, MenuItem11.Click, MenuItem8.Click, MenuItem9.Click
        Dim U As MenuItem = CType(sender, MenuItem)
        If lstTickets.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim XP As System.Windows.Forms.ListViewItem = lstTickets.SelectedItems(0)

        Dim frm As Form

        Select Case U.Text
            Case "Reply"
                ' The reply body quotes the ticket's data of type 1 and puts "->" in front of each
                ' line. The title and recipient come from the ticket's requestor email.
                frm = New frmTicketData(vbCrLf & vbCrLf & "->" & objDB.GetSQL("Select data from TicketData where DataType=1 and TicketID=" & XP.Tag, "-9999").Replace(vbCrLf, vbCrLf & "->") & vbCrLf, "Ticket #" & XP.Tag & " - Reply to " & objDB.GetSQL("Select RequestorEmail from Tickets where TicketID=" & XP.Tag, "-9999"), CInt(XP.Tag), TicketDataTypes.Reply, m_userid, False, objDB.GetSQL("Select RequestorEmail from Tickets where TicketID=" & XP.Tag, "-9999"), "")
                frm.ShowDialog(Me)
            Case "Comment"
                frm = New frmTicketData("", "Add Comment For #" & XP.Tag & " - " & objDB.GetSQL("Select Subject from Tickets where TicketID=" & XP.Tag, "-9999"), CInt(XP.Tag), TicketDataTypes.Comment, m_userid, False, "", "")
                frm.ShowDialog(Me)
            Case "Open"
                frm = New frmTicket(CInt(XP.Tag), m_userid)
                frm.Show()
            Case "Take"
                ' Column 7 holds the assigned user's name. An empty name means the ticket is
                ' unassigned and is taken straight away, while taking an assigned ticket needs
                ' confirmation and is recorded as a forced pull.
                If XP.SubItems(7).Text = "" Then
                    Dim DataID As Integer = modTicket.CreateTicketItem(CInt(XP.Tag), TicketDataTypes.Pulled_Assigned, g_UserName, "", g_Permissions.UserID, 0, 0, objDB.Conn, Nothing, "", "", 1)
                    g_Audit.AuditAction(CStr(XP.Tag), AuditCat.Pulled, DataID, objDB)
                ElseIf MsgBox("Assign/Steal Ticket #" & CInt(XP.Tag) & "?", MsgBoxStyle.YesNo, "Steal Ticket?") = MsgBoxResult.Yes Then
                    Dim DataID As Integer = modTicket.CreateTicketItem(CInt(XP.Tag), TicketDataTypes.Pulled_Force, g_UserName, "", g_Permissions.UserID, 0, 0, objDB.Conn, Nothing, "", "", 1)
                    g_Audit.AuditAction(CStr(XP.Tag), CInt(AuditCat.Pulled), DataID, objDB)
                End If
            Case "Finish"
                frm = New frmTicketData("", "Complete Ticket #" & XP.Tag & " - " & objDB.GetSQL("Select Subject from Tickets where TicketID=" & XP.Tag, "-9999"), CInt(XP.Tag), TicketDataTypes.Completed, m_userid, True, objDB.GetSQL("Select RequestorEmail from Tickets where TicketID=" & XP.Tag, "-9999"), "")
                frm.ShowDialog(Me)
            Case "Delete"
                ' A ticket is deleted, together with its TicketData, only when no TimeSlips,
                ' Projects or Timers refer to it. Otherwise the user is told to remove those
                ' first.
                If lstTickets.SelectedItems.Count = 1 Then
                    If CInt(objDB.GetValue("Select Count(*) from TimeSlips Where TicketID=" & CInt(XP.Tag), "-9999")) = 0 AndAlso CInt(objDB.GetValue("Select Count(*) from Projects Where TicketID=" & CInt(XP.Tag), "-9999")) = 0 AndAlso CInt(objDB.GetValue("Select Count(*) from Timers Where TicketID=" & CInt(XP.Tag), "-9999")) = 0 Then
                        If MsgBox("Delete Ticket #" & CInt(XP.Tag) & " and Data?", MsgBoxStyle.YesNo, "Delete Ticket?") = MsgBoxResult.Yes Then
                            objDB.Execute("Delete From Tickets where TicketID=" & CInt(XP.Tag))
                            objDB.Execute("Delete From TicketData where TicketID=" & CInt(XP.Tag))
                            g_Audit.AuditAction(XP.SubItems(6).Text & " From: " & XP.SubItems(5).Text & " Subject: " & XP.SubItems(2).Text, AuditCat.Deleted, CInt(XP.Tag), objDB)
                        End If
                    Else
                        MsgBox("Delete all Projects, Timers and TimeSlips that are associated with this Ticket first.", MsgBoxStyle.Exclamation)
                    End If
                Else
                    ' Several tickets are joined into a comma list, such as "12,15,20", for IN
                    ' clauses. The audit entry holds the list and the first selected ticket's ID.
                    Dim strTickets As String = ""
                    For Each XPY As ListViewItem In lstTickets.SelectedItems
                        strTickets &= CStr(XPY.Tag) & ","
                    Next
                    strTickets = strTickets.TrimEnd(","c)
                    If CInt(objDB.GetValue("Select Count(*) from TimeSlips Where TicketID in (" & strTickets & ");", "-9999")) = 0 AndAlso CInt(objDB.GetValue("Select Count(*) from Projects Where TicketID in (" & strTickets & ");", "-9999")) = 0 AndAlso CInt(objDB.GetValue("Select Count(*) from Timers Where TicketID in (" & strTickets & ");", "-9999")) = 0 Then
                        If MsgBox("Delete all these tickets?" & vbCrLf & strTickets, MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                            objDB.Execute("Delete From Tickets Where TicketID in (" & strTickets & ");")
                            objDB.Execute("Delete From TicketData where TicketID in (" & strTickets & ");")
                            g_Audit.AuditAction(strTickets, AuditCat.Deleted, CInt(XP.Tag), objDB)
                        End If
                    Else
                        MsgBox("Delete all Projects, Timers and TimeSlips that are associated with these Tickets first.", MsgBoxStyle.Exclamation)
                    End If
                End If
            Case "Print"
                Dim strTickets As String = ""
                For Each XPY As ListViewItem In lstTickets.SelectedItems
                    strTickets &= CStr(XPY.Tag) & ","
                Next
                ' The same ID list becomes the report's record filter in square brackets.
                modReports.RunReport("\Reports\Ticket.rpt", "{tickets.ticketid} in [" & strTickets.TrimEnd(","c) & "]", "", objFrmMain)
            Case "Elevate"
                For Each XPY As ListViewItem In lstTickets.SelectedItems
                    Dim DataID As Integer = modTicket.CreateTicketItem(CInt(XPY.Tag), TicketDataTypes.Escalated, g_UserName, "", g_Permissions.UserID, 0, 0, objDB.Conn, Nothing, "", "", 1)
                    g_Audit.AuditAction(CStr(XPY.Tag), CInt(AuditCat.Escalated), DataID, objDB)
                Next
            Case "Active TimeSlip"
                ' Starts a running timer on the first selected ticket for the current user, then
                ' refreshes the timer menus so that it shows there.
                objDB.Execute("Insert Into Timers (UserID,TicketID,StartTime,Running,TimerStart,Minutes,Notes) Values(" & g_Permissions.UserID & "," & XP.Tag & ",NOW(),1,NOW(),0,'');")
                g_Timers.RefreshMenus(objDB)
            Case "Stall"
                For Each XPY As ListViewItem In lstTickets.SelectedItems
                    ' Each selected ticket is set to status 3 and its update date is stamped.
                    objDB.Execute("Update Tickets Set Status=3,UpdateDate=Now() where TicketID=" & CInt(XPY.Tag))
                    g_Audit.AuditAction(CStr(XPY.Tag), CInt(AuditCat.Escalated), 0, objDB)
                Next
            Case "Assign"
                Dim strTickets As String = ""
                For Each XPY As ListViewItem In lstTickets.SelectedItems
                    strTickets &= CStr(XPY.Tag) & ","
                Next
                Dim obj As New frmTicketDialog(strTickets.TrimEnd(","c))
                obj.ShowDialog(Me)
                obj.Dispose()

        End Select
        displayData()
    End Sub

    ''' <summary>
    ''' Periodic refresh. Errors that get out of displayData are logged rather than shown.
    ''' </summary>
    Private Sub tmrTickets_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTickets.Tick
        Try
            displayData()
        Catch ex As Exception
            g_Logger.LogEvent(ex.TargetSite.Name & " " & ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Paging stays within 1..PageCount. PageCount is only recomputed when a redraw runs on page 1.
    ''' </summary>
    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        If PageNo < PageCount Then
            PageNo += 1
            displayData()
        End If

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        If PageNo > 1 Then
            PageNo -= 1
            displayData()
        End If

    End Sub

    ''' <summary>
    ''' The button's text holds the filter state: "Filter On" means the filters apply. Turning it
    ''' off clears both inputs, and either change goes back to page 1.
    ''' </summary>
    Private Sub bntFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntFilter.Click
        If bntFilter.Text = "Filter On" Then
            bntFilter.Text = "Filter Off"
            txtTicketNo.Text = ""
            cbxClients.SelectedIndex = 0
        Else
            bntFilter.Text = "Filter On"
        End If
        PageNo = 1
        displayData()
    End Sub

    Private Sub lstTickets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTickets.SelectedIndexChanged

    End Sub
End Class
