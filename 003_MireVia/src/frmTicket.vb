' Shows and edits one ticket: its header fields, its list of ticket items (TicketData rows), its
' time slips, and a panel that either displays one stored item or composes a new one. Load fills
' the combo boxes with "Name & Chr(0) & ID" strings and then either calls DisplayData for an
' existing ticket or prepares a blank ticket, optionally preselecting a computer or client.
' Toolbar buttons and menu items all route through DoTicketItem by their caption text. A caption
' either prepares the item panel, by setting m_Type and zeroing mTicketDataID, or writes to the
' database and reloads everything through DisplayData. The attachment menu extracts the stored
' file to Temp, and for Edit a FileSystemWatcher writes later changes back; temp files and
' watchers are collected so TextEdit_Closing can clean them up.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Threading

Public Class frmTicket

#Region "Declarations"

    ''' <summary>
    ''' Ticket being shown; 0 means a new ticket that the first Save creates through CreateTicket.
    ''' When m_userid is -1 or -2 it carries a computer or client ID to the Load code instead.
    ''' </summary>
    Private mTicketID As Integer = 0
    ''' <summary>
    ''' TicketData row shown in the item panel; 0 means a new item is being composed, which Save
    ''' inserts with CreateTicketItem.
    ''' </summary>
    Private mTicketDataID As Integer = 0

    ''' <summary>
    ''' Instance used by every query on this form except LoadComputers; closed in TextEdit_Closing.
    ''' </summary>
    Private objdb As New db
    ''' <summary>
    ''' Caller's user value: above 0 together with a ticket ID opens that ticket, and -1 or -2
    ''' select the new-ticket preselect modes. The new-ticket branch overwrites it with the current
    ''' user's ID. DisplayData compares it with m_OwnerID to choose between Assign and Take.
    ''' </summary>
    Private m_userid As Integer = 0
    ''' <summary>
    ''' tickets.userid of the loaded ticket; 0 means unowned, which lets Take/Open/Assign assign
    ''' without asking.
    ''' </summary>
    Private m_OwnerID As Integer = 0
    Private m_ClientID As Integer = 0
    ''' <summary>
    ''' tickets.status; drives the toolbar states in DisplayData, and values 2 to 4 let the change
    ''' handlers re-enable Save.
    ''' </summary>
    Private m_Status As Integer = 0
    ''' <summary>
    ''' For a new item, the local path picked with btnAttach; for a stored item, the attachment name
    ''' parsed from its data. Cleared whenever the item panel is reset.
    ''' </summary>
    Private m_FileName As String
    ''' <summary>
    ''' Due date as loaded; txtDueDate_ValueChanged compares against it to show or hide
    ''' txtDueDateHidder.
    ''' </summary>
    Private m_OrigDueDate As Date
    ''' <summary>
    ''' DataType written for the next new item; DoTicketItem sets it per caption (2 response, 3
    ''' comment, 6 finish, 7 appointment, 9 work item, and so on).
    ''' </summary>
    Private m_Type As Integer = 0
    ''' <summary>
    ''' Read only by the attachment Reply path; while False the quoted text is cut at the first
    ''' "-&gt;".
    ''' </summary>
    Private mFullHeaders As Boolean = False
    ''' <summary>
    ''' FileSystemWatchers created by the Edit attachment action, disabled and disposed on close.
    ''' </summary>
    Private mFilewatchers As New Collection
    ''' <summary>
    ''' Paths of attachments extracted to Temp, deleted on close when possible.
    ''' </summary>
    Private mTempFiles As New Collection

    Private tTip As System.Windows.Forms.ToolTip
    Private changed As Boolean

#End Region

    ''' <summary>
    ''' Load interprets the two values: both positive opens the ticket. Otherwise a new ticket is
    ''' prepared, where userid -1 means TicketID holds a ComputerID and -2 means it holds a
    ''' ClientID.
    ''' </summary>
    Public Sub New(ByVal TicketID As Integer, ByVal userid As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mTicketID = TicketID
        m_userid = userid

    End Sub
#Region "ToolTips"
    ''' <summary>
    ''' Builds a new ToolTip on each call and adds tips only when the "ShowToolTips" window setting
    ''' is on; every text goes through modUtil.Justify with 30.
    ''' </summary>
    Private Sub refreshToolTips()

        tTip = New System.Windows.Forms.ToolTip

        If g_configWindows.Item("ShowToolTips") Then
            tTip.RemoveAll()

            'Set up the ToolTip text for the Object.
            tTip.SetToolTip(Me.cbxClients, modUtil.Justify("Associate this ticket with a client, this will be auto set if the ticket was submitted from the tray icon or the email address it was sent from is listed as a contact for a client, or ClientID:# appears in the body of the message.", 30))
            tTip.SetToolTip(Me.cbxComputer, modUtil.Justify("Associate this ticket with a computer, this will be auto set if the ticket was submitted from the tray icon.", 30))
            tTip.SetToolTip(Me.cbxPriority, modUtil.Justify("Higher the number the greater the priority, this can be set from the email with Priority:# in the body of the message.", 30))
            tTip.SetToolTip(Me.txtCCEmail, modUtil.Justify("Semicolon seperated list of emails that will be Carbon Copied every corispondance on  this ticket.", 30))
            tTip.SetToolTip(Me.txtDueDate, modUtil.Justify("The date the Ticket is due.", 30))
            tTip.SetToolTip(Me.txtEmail, modUtil.Justify("Email address of the primary contact on this ticket.", 30))
            tTip.SetToolTip(Me.lblLastContact, modUtil.Justify("Last time the client sent us response on this ticket.", 30))
            tTip.SetToolTip(Me.lblLastUpdate, modUtil.Justify("Last time this ticket was updated by anyone.", 30))
            tTip.SetToolTip(Me.txtMins, modUtil.Justify("Current amount of time spent on the ticketitem, If greater than zero this will create a timeslip entry.", 30))
            tTip.SetToolTip(Me.txtSubject, modUtil.Justify("This is the subject line from the original message.", 30))
            tTip.SetToolTip(Me.dtApointment, modUtil.Justify("Set the date and time of your apointment.", 30))
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Runs on the background thread started at the end of Load. It waits 100 ms and then marshals
    ''' to the UI thread, because controls may only be touched there. Select(0, 0) clears the
    ''' highlighted text a combo box shows after its SelectedIndex is set in code.
    ''' </summary>
    Private Sub DeselectText()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    Private Sub DeselectTextOnUI()
        cbxClients.Select(0, 0)
        cbxComputer.Select(0, 0)
        cbxPriority.Select(0, 0)
        cbxProjects.Select(0, 0)
        cbxUsers.Select(0, 0)
    End Sub

#Region "Form Control"
    ''' <summary>
    ''' Order matters: every combo list is filled before DisplayData, because DisplayData selects
    ''' entries by IndexOf on the exact "Name &amp; Chr(0) &amp; ID" string. An entry that is not in
    ''' the list gives -1, which clears the selection.
    ''' </summary>
    Private Sub TextEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ThRefresh As Threading.Thread

        Dim i As Integer
        Dim hours As Integer
        Dim meridian As String

        Settings.getObjectBounds(Me)
        Call refreshToolTips()

        ' Take is offered only to users with delete access on Tickets; later code may re-enable
        ' it.
        If g_Permissions.AccessDelete(Permissions.Tickets) Then
            tbbTake.Enabled = True
        Else
            tbbTake.Enabled = False
        End If

        ' Builds 48 half-hour entries: i runs 0 to 23, i \ 12 is 0 (AM) for 0–11 and 1 (PM) for
        ' 12–23, and hour 0 is shown as 12. For example, i = 13 adds "1:00 PM" and "1:30 PM".
        ' Entry index = hour × 2, plus 1 for ":30", which the Appointment case relies on.
        i = 0
        Do
            meridian = IIf(i \ 12 = 1, "PM", "AM")
            hours = i Mod 12

            If hours = 0 Then hours = 12
            cbxAptTime.Items.Add(CStr(hours) & ":00 " & meridian)
            cbxAptTime.Items.Add(CStr(hours) & ":30 " & meridian)
            i = i + 1
        Loop Until i > 23
        ' The stored ticket priority is the list index, both here and in Save, so 10 is the
        ' default priority.
        cbxPriority.SelectedIndex = 10


        txtDueDate.Value = Now.Date
        ' Each list starts with a placeholder whose ID after Chr(0) is 0, so GetIDFromCombo reads
        ' 0 when nothing is chosen.
        cbxContacts.Items.Add("Not Selected " & Chr(0) & "0")
        cbxComputer.Items.Add("Not Selected " & Chr(0) & "0")
        cbxProjects.Items.Add("Not Selected " & Chr(0) & "0")
        cbxClients.Items.Add("Not Selected" & Chr(0) & "0")
        ' Clients are limited by the clause ClientWhere returns and sorted by name.
        cbxClients.Items.AddRange(objdb.GetValues("select concat(Name,CHAR(0),ClientID) from clients" & ClientWhere("WHERE", False, "Clients", False) & " Order by Name").ToArray)
        cbxUsers.Items.Add("Unassigned" & Chr(0) & "0")
        cbxUsers.Items.AddRange(objdb.GetValues("select concat(Name,CHAR(0),UserID) from Users Order by NAme").ToArray)
        cbxTimeCategory.Items.AddRange(objdb.GetValues("select concat(Name,CHAR(0),ID) from TimeCategory Order by Name").ToArray)
        cbxTimeCategory.SelectedIndex = 0

        Dim str As String
        ' Every user entry, including the "Unassigned" placeholder, becomes a cmnuUsers item with
        ' the same caption. MenuItemUsers_Click parses the ID after Chr(0) from it.
        For Each str In cbxUsers.Items
            cmnuUsers.MenuItems.Add(str, AddressOf MenuItemUsers_Click)
        Next

        ' Only a positive ticket ID with a positive user value opens an existing ticket; every
        ' other combination prepares a new one.
        If mTicketID > 0 And m_userid > 0 Then
            Call DisplayData()
        Else
            cbxUsers.SelectedIndex = 0
            cbxClients.SelectedIndex = 0
            cbxProjects.SelectedIndex = 0
            cbxComputer.SelectedIndex = 0
            m_OrigDueDate = Now.Date
            txtDueDate.Value = Now.Date
            txtDueDateHidder.Visible = True
            ' The requester email defaults to the current user's own address.
            txtEmail.Text = objdb.GetValue("Select Email from Users Where UserID=" & g_Permissions.UserID, "")
            btnAttach.Enabled = True
            txtMins.Visible = False
            lblmins.Visible = False
            tbbSave.Enabled = True
            tbbComment.Enabled = False
            tbbReply.Enabled = False
            tbbFinish.Enabled = False
            tbbNew.Enabled = False
            tbbPrint.Enabled = False
            cbxContacts.Visible = True
            lblContact.Visible = True

            ' An unsaved ticket cannot be taken; the caption is reset after cbxUsers.SelectedIndex
            ' = 0 has already renamed it to "Assign".
            tbbTake.Enabled = False
            tbbTake.Text = "Open"
            ' The first item of a new ticket is saved as type 1, and its label comes from the
            ' TicketDataTypes row with ID 1.
            m_Type = 1
            mTicketDataID = 0
            lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
            lblType.Text = objdb.GetValue("Select TicketDataType from TicketDataTypes where TicketDataID=1", "-9999")

            gbxTicketITem.Text = "New Ticket Item"

            ' DataID 0 resets the item panel without running a query.
            Call LoadData(0)
            ' For -1 the client is selected first. That fires cbxClient_SelectedIndexChanged,
            ' which refills cbxComputer with that client's computers, so only then can the
            ' computer string be found.
            If m_userid = -1 Then
                cbxClients.SelectedIndex = cbxClients.Items.IndexOf(objdb.GetValue("Select CONCAT(Clients.Name,CHAR(0),Clients.ClientID) From Computers,Clients Where Computers.ClientID=Clients.ClientID and ComputerID=" & mTicketID, "-9999"))
                cbxComputer.SelectedIndex = cbxComputer.Items.IndexOf(objdb.GetValue("Select CONCAT(Name,CHAR(0),ComputerID) From Computers Where ComputerID=" & mTicketID, "-9999"))
            ElseIf m_userid = -2 Then
                cbxClients.SelectedIndex = cbxClients.Items.IndexOf(objdb.GetValue("Select CONCAT(Clients.Name,CHAR(0),Clients.ClientID) From Clients Where Clients.ClientID=" & mTicketID, "-9999"))
            End If
            ' The preselect modes are consumed, so from here on m_userid is the current user.
            m_userid = g_Permissions.UserID
            ' m_OrigDueDate is set before the picker so the ValueChanged handler sees them equal
            ' and keeps txtDueDateHidder visible. Save writes a due date for a new ticket only
            ' when it is later than Now minus one day, so this default of yesterday is never
            ' written unless the user changes it.
            m_OrigDueDate = Now.AddDays(-1)
            txtDueDate.Value = Now.AddDays(-1)
            cbxUsers.Visible = False

            lblOwner.Text = "Owner:  "

            cbxUsers.Visible = True
        End If
        ' Clears combo text selection shortly after Load; see DeselectText.
        ThRefresh = New Thread(AddressOf DeselectText)
        ThRefresh.Start()

    End Sub

    ''' <summary>
    ''' Temp files go first, then watchers are disabled before disposal so SaveFile cannot fire
    ''' during teardown. Bounds are saved before objdb is closed.
    ''' </summary>
    Private Sub TextEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim s As String
        Dim fsw As FileSystemWatcher
        For Each s In Me.mTempFiles
            If File.Exists(s) Then
                ' A copy that another program still holds open stays in Temp.
                Try
                    File.Delete(s)
                Catch ex As IOException
                End Try
            End If
        Next
        For Each fsw In Me.mFilewatchers
            fsw.EnableRaisingEvents = False
            fsw.Dispose()
        Next
        ' Stores the window position and size that Load restored with getObjectBounds.
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        objdb.Close()
        tTip.Dispose()
    End Sub
#End Region

#Region "Ticket Operations"

    ''' <summary>
    ''' Reloads everything for mTicketID: header fields, item list, time slips, the earliest item in
    ''' the panel, and the toolbar state for m_Status. Every action that changes the ticket calls it
    ''' afterwards.
    ''' </summary>
    Private Sub DisplayData()
        Dim s As String = ""
        Dim name As String = ""

        Dim i As Integer
        Dim item As String
        Dim Data As String

        ' Removing the sorter keeps rows in query order (TicketDataDate) instead of the order a
        ' previous column click set.
        lstTicketData.ListViewItemSorter = Nothing

        Dim objDR As MySqlDataReader

        ' Ordinals read below: 1 client name, 2 ClientID, 3 computer name, 4 ComputerID, 5 status,
        ' 6 subject, 8 priority, 9 owner name, 10 owner ID, 11 DueDate, 12 StartedDate, 13–14
        ' contact and update dates, 15–16 emails, 17 status text, 18 ProjectID, 19 project name.
        ' Reordering the select list breaks them.
        objDR = objdb.ExecuteReader("select tickets.TicketID,clients.name,tickets.ClientID,Computers.Name" & _
                                    ",Tickets.Computerid,tickets.status,tickets.subject,tickets.time,tickets.priority," & _
                                    "users.name,tickets.userid,tickets.DueDate,tickets.StartedDate,tickets.ContactDate," & _
                                    "tickets.UpdateDate,tickets.requestoremail,tickets.CCEmail,ticketstatus.ticketstatus" & _
                                    ",tickets.ProjectID,Projects.Name from" & _
                                    " ((((Tickets LEFT JOIN clients ON Clients.ClientID=Tickets.clientid)" & _
                                    " LEFT JOIN Computers ON Computers.ComputerID=Tickets.ComputerID)" & _
                                    " LEFT JOIN Projects ON Projects.ProjectID=Tickets.ProjectID) " & _
                                    " LEFT JOIN Users ON Users.UserID=Tickets.UserID)" & _
                                    " LEFT JOIN ticketstatus ON ticketstatus.ticketstatusID=tickets.Status" & _
                                    " Where Tickets.TicketID=" & mTicketID)
        If objDR.Read Then
            ' The window title shows the ticket number and its StartedDate.
            Me.Text = "Ticket #" & mTicketID & " - " & objDR.GetDateTime(12).ToString
            m_Status = objDR.GetInt32(5)
            lblstatus.Text = "Status:  " & objDR.GetString(17)
            m_OwnerID = objDR.GetInt32(10)
            m_ClientID = objDR.GetInt32(2)
            ' An owned ticket shows the owner's name and hides the user picker. An unowned ticket
            ' with a client shows the picker so someone can be chosen. With neither, visibility is
            ' left as it was.
            If m_OwnerID > 0 And Not objDR.IsDBNull(9) Then
                lblOwner.Text = "Owner:  " & FormatString(objDR.GetString(9), FormatStringType.ToLowerUpperFirst)
                cbxUsers.Visible = False

            ElseIf m_ClientID > 0 Then
                lblOwner.Text = "Owner:  "
                cbxUsers.Visible = True
            End If
            If Not objDR.IsDBNull(6) Then
                txtSubject.Text = objDR.GetString(6)
            End If
            ' The stored priority is used directly as the list index, matching Save, which stores
            ' SelectedIndex.
            cbxPriority.SelectedIndex = objDR.GetInt32(8)
            ' If a joined name is null, for example a ClientID whose client row is gone, GetString
            ' throws. The catch then logs it and the remaining combos keep their previous
            ' selection.
            Try
                If objDR.GetInt32(2) > 0 Then
                    ' Selecting the client fires LoadComputers, which rebuilds the computer and
                    ' project lists. That is why the client is set before the computer and
                    ' project.
                    cbxClients.SelectedIndex = cbxClients.Items.IndexOf(objDR.GetString(1) & Chr(0) & objDR.GetInt32(2).ToString)
                Else
                    cbxClients.SelectedIndex = 0
                    lblstatus.Text = "Client UnAssigned"
                End If
                If objDR.GetInt32(4) > 0 Then
                    cbxComputer.SelectedIndex = cbxComputer.Items.IndexOf(objDR.GetString(3) & Chr(0) & objDR.GetInt32(4).ToString)
                Else
                    cbxComputer.SelectedIndex = 0
                End If
                If objDR.GetInt32(18) > 0 Then
                    cbxProjects.SelectedIndex = cbxProjects.Items.IndexOf(objDR.GetString(19) & Chr(0) & objDR.GetInt32(18).ToString)
                Else
                    cbxProjects.SelectedIndex = 0
                End If
            Catch ex As Exception
                Debug.Write(ex.Message)
            End Try

            ' A null DueDate makes GetDateTime throw, and the catch then uses the day before
            ' StartedDate. m_OrigDueDate is assigned before the picker so ValueChanged finds them
            ' equal.
            Try
                m_OrigDueDate = objDR.GetDateTime(11).Date
                txtDueDate.Value = objDR.GetDateTime(11).Date
                ' The hidder is hidden when StartedDate is on or after DueDate.
                If objDR.GetDateTime(12).Date >= objDR.GetDateTime(11).Date Then
                    txtDueDateHidder.Visible = False
                End If
            Catch ex As Exception
                m_OrigDueDate = objDR.GetDateTime(12).Date.AddDays(-1)
                txtDueDate.Value = objDR.GetDateTime(12).Date.AddDays(-1)
            End Try

            ' Each label is updated only when its column is non-null; otherwise it keeps its
            ' current text.
            If Not objDR.IsDBNull(13) Then lblLastContact.Text = "Last Contact: " & vbCrLf & objDR.GetDateTime(13).ToString
            If Not objDR.IsDBNull(14) Then lblLastUpdate.Text = "Last Update: " & vbCrLf & objDR.GetDateTime(14).ToString
            If Not objDR.IsDBNull(15) Then txtEmail.Text = objDR.GetString(15)
            If Not objDR.IsDBNull(16) Then txtCCEmail.Text = objDR.GetString(16)

        End If
        objDR.Close()
        lstTicketData.Items.Clear()

        ' Ordinals: 0 TicketDataID, 3 type name, 4 Data, 5 attachment length, 6 Address, 8 user
        ' name, 9 date.
        objDR = objdb.ExecuteReader("select TicketData.TicketDataID,TicketID,DataType,TicketDataTypes.TicketDataType,Data,LENGTH(Attachment),Address,TicketData.userid,users.name,TicketData.TicketDataDate from (Ticketdata LEFT JOIN users ON users.UserID=Ticketdata.Userid) LEFT JOIN TicketDataTypes ON TicketData.DataType=TicketDataTypes.TicketDataID Where TicketID=" & mTicketID & " ORDER BY TicketDataDate")
        Dim lvi As ListViewItem
        ' Any exception while reading ends the loop, and the rows added so far stay in the list.
        Try
            Do While objDR.Read
                ' The sender column shows the joined user name, or the Address column when no user
                ' matched.
                If objDR.IsDBNull(8) Then
                    item = FormatString(objDR.GetString(6), FormatStringType.ToLowerUpperFirst)
                ElseIf Not objDR.IsDBNull(8) Then
                    item = FormatString(objDR.GetString(8), FormatStringType.ToLowerUpperFirst)
                End If
                lvi = lstTicketData.Items.Add(item)
                lvi.Tag = objDR.GetInt32(0)
                ' Image 9 marks items whose attachment length is above 0.
                If objDR.GetInt32(5) > 0 Then
                    lvi.ImageIndex = 9
                End If
                If Not objDR.IsDBNull(3) Then
                    lvi.SubItems.Add(objDR.GetString(3))
                Else
                    lvi.SubItems.Add("")
                End If
                ' The preview drops formatting characters and everything from the headers marker
                ' on, then keeps at most 80 characters. A 200-character body shows 80, and a
                ' 30-character one shows all 30.
                Data = FormatString(objDR.GetString(4), FormatStringType.RemoveFormatingChar)
                If Data.IndexOf("<-Message Headers->") > -1 Then
                    Data = Data.Substring(0, Data.IndexOf("<-Message Headers->"))
                End If

                ' Math.Min keeps Substring within range for short bodies.
                lvi.SubItems.Add(Data.Substring(0, Math.Min(Data.Length, 80)))
                lvi.SubItems.Add(objDR.GetDateTime(9).ToString)

                lvi = Nothing

            Loop
        Catch
        End Try
        Call setColumnWidth(lstTicketData)

        objDR.Close()
        lstTimeSheet.Items.Clear()
        Dim lvTS As ListViewItem
        lstTimeSheet.ListViewItemSorter = Nothing

        Dim dr As System.Data.DataRow
        Dim ds As System.Data.DataSet


        ' Ordinals: 0 TimeSlipID as Tag, 1 user, 2 hours, 3 minutes, 4 date, 5 description, 6
        ' category. Null cells become empty subitems so the columns stay aligned.
        objdb.SQLString = "select timeslips.TimeSlipID,Users.Name,timeslips.Hours,timeslips.Mins,timeslips.Date,timeslips.Description,TimeCategory.Name from (timeslips LEFT JOIN Users ON Users.UserID=Timeslips.UserID) Left Join TimeCategory on TimeCategory.ID=TimeSlips.Category Where Timeslips.TicketID=" & mTicketID
        ds = objdb.ExecuteDataTable(objdb.SQLString)
        Dim dtmUsercolor As System.Drawing.Color
        dtmUsercolor = Color.WhiteSmoke
        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                ' A row that throws while being added is skipped, and the loop goes on to the
                ' next.
                For Each dr In ds.Tables(0).Rows
                    dtmUsercolor = swapColor(dtmUsercolor)
                    Try
                        lvTS = lstTimeSheet.Items.Add(dr(1).ToString)
                        lvTS.Tag = dr(0).ToString

                        lvTS.UseItemStyleForSubItems = True
                        If Not dr.IsNull(2) Then
                            lvTS.SubItems.Add(dr(2).ToString)
                        Else
                            lvTS.SubItems.Add("")
                        End If
                        If Not dr.IsNull(3) Then
                            lvTS.SubItems.Add(dr(3).ToString)
                        Else
                            lvTS.SubItems.Add("")
                        End If

                        If Not dr.IsNull(4) Then
                            lvTS.SubItems.Add(dr(4).ToString)
                        Else
                            lvTS.SubItems.Add("")
                        End If
                        If Not dr.IsNull(5) Then
                            lvTS.SubItems.Add(dr(5).ToString)
                        Else
                            lvTS.SubItems.Add("")
                        End If
                        If Not dr.IsNull(6) Then
                            lvTS.SubItems.Add(dr(6).ToString)
                        Else
                            lvTS.SubItems.Add("")
                        End If
                        lvTS.BackColor = swapColor(dtmUsercolor)
                        lvTS = Nothing
                    Catch

                    End Try

                    i = i + 1
                Next
            End If
        End If
        Call setColumnWidth(Me.lstTimeSheet)

        ' Shows the earliest item, the one with the smallest TicketDataID, in the panel.
        LoadData(objdb.GetValue("Select Min(TicketDataID) from TicketData Where TicketID=" & mTicketID, "-9999"))
        tbbTimer.Enabled = False
        tbbTake.Enabled = True
        ' This runs after the combo selections above, whose TextChanged handler turns Save on;
        ' disabling it here leaves a freshly loaded ticket with Save off.
        tbbSave.Enabled = False
        tbbPrint.Enabled = True
        tbbRefresh.Enabled = True
        tbbTake.Style = System.Windows.Forms.ToolBarButtonStyle.PushButton
        ' Status 1 allows only Take (captioned Open). Status 4 allows only comments and reopening.
        ' Status 5 is like 4 but leaves New as it was. Other values keep the defaults set above.
        Select Case m_Status
            Case 1
                tbbComment.Enabled = False
                tbbReply.Enabled = False

                tbbFinish.Enabled = False
                tbbNew.Enabled = False
                tbbTake.Text = "Open"

            ' In statuses 2 and 3 the owner gets an "Assign" drop-down and the timer; anyone else
            ' sees "Take", which routes to the steal prompt.
            Case 2, 3
                tbbComment.Enabled = True
                tbbReply.Enabled = True
                tbbFinish.Enabled = True
                tbbNew.Enabled = True
                If m_OwnerID = m_userid Then
                    tbbTake.Text = "Assign"
                    tbbTake.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
                    tbbTimer.Enabled = True
                Else
                    tbbTake.Text = "Take"
                End If

            Case 4
                tbbComment.Enabled = True
                tbbReply.Enabled = False
                tbbFinish.Enabled = False
                tbbTake.Enabled = True
                tbbNew.Enabled = False
                tbbTake.Text = "Open"

            Case 5
                tbbComment.Enabled = True
                tbbReply.Enabled = False
                tbbFinish.Enabled = False
                tbbTake.Enabled = True
                tbbTake.Text = "Open"
        End Select
        ' Clears combo text selection after the reload; see DeselectComboBoxes.
        Dim thDeselect As Thread
        thDeselect = New Thread(AddressOf DeselectComboBoxes)
        thDeselect.Start()
    End Sub

    ''' <summary>
    ''' Resets the item panel for DataID. 0 leaves it ready for a new item without clearing txtData,
    ''' because callers clear it themselves. A positive ID loads that stored item with Save and
    ''' Attach off.
    ''' </summary>
    Private Sub LoadData(ByVal DataID As Integer)
        m_FileName = ""
        txtMins.Visible = False
        lblmins.Visible = False
        lblTimeCategory.Visible = False
        cbxTimeCategory.Visible = False
        pnlAptTime.Visible = False
        mTicketDataID = DataID
        tbbSave.Enabled = True
        btnAttach.Visible = True

        ' Only stored items are read; mTicketDataID has already been set so Save knows whether to
        ' insert.
        If DataID > 0 Then
            gbxTicketITem.Text = "Ticket Item"
            tbbSave.Enabled = False
            Dim objDR As MySqlDataReader

            objDR = objdb.ExecuteReader("select TicketData.TicketDataID,TicketID,DataType,TicketDataTypes.TicketDataType,Data,LENGTH(Attachment),Address,TicketData.userid,users.name,TicketData.TicketDataDate from (Ticketdata LEFT JOIN users ON users.UserID=Ticketdata.Userid) LEFT JOIN TicketDataTypes ON TicketData.DataType=TicketDataTypes.TicketDataID Where TicketData.TicketDataID=" & DataID)
            If objDR.Read Then
                txtData.Text = objDR.GetString(4)
                ' Everything from the headers marker on is moved into txtData.Tag. For example,
                ' "Hi<-Message Headers->X" leaves "Hi" shown and "<-Message Headers->X" in Tag,
                ' which txtData_DoubleClick restores.
                If txtData.Text.IndexOf("<-Message Headers->") > -1 Then
                    txtData.Tag = txtData.Text.Substring(txtData.Text.IndexOf("<-Message Headers->"))
                    txtData.Text = txtData.Text.Substring(0, txtData.Text.Length - CType(txtData.Tag, String).Length)
                End If
                lblType.Text = objDR.GetString(3)
                m_Type = objDR.GetInt32(2)
                ' A positive userid shows that user's name; otherwise the item's Address is shown.
                If objDR.GetInt32(7) > 0 Then
                    lblFrom.Text = FormatString(objDR.GetString(8), FormatStringType.ToLowerUpperFirst)
                Else
                    lblFrom.Text = objDR.GetString(6)
                End If
                btnAttach.Enabled = False
                ' The name starts 16 characters after the start of "<-Attachment->", which skips
                ' the 14-character marker and the 2 characters after it, and runs to the next
                ' CRLF.
                If objDR.GetInt32(5) > 0 Then
                    Dim fn As String = objDR.GetString(4).Substring(objDR.GetString(4).IndexOf("<-Attachment->") + 16)
                    fn = fn.Substring(0, fn.IndexOf(vbCrLf))
                    m_FileName = fn
                    lblAttach.Text = fn
                    ' The TicketDataID in the Tag lets AttachMenu_Click fetch the blob and name
                    ' the temp copy for Edit.
                    lblAttach.Tag = objDR.GetInt32(0)
                    lblAttach.ContextMenu = AttachMenu
                Else
                    lblAttach.Text = ""
                    lblAttach.ContextMenu = Nothing
                End If
            End If
            objDR.Close()
        End If
    End Sub

#End Region

#Region "Toolbar/New Ticket Item"

    ''' <summary>
    ''' Uses its own db instance, closed at the end. It rebuilds the computer, project and contact
    ''' lists for ClientID, each starting with a 0-ID placeholder and reset to index 0.
    ''' </summary>
    Private Sub LoadComputers(ByVal ClientID As Integer)
        Dim clientDB As New db
        cbxComputer.Items.Clear()
        cbxComputer.Items.Add("Not Selected " & Chr(0) & "0")
        ' ClientID 0, from the placeholder, lists only rows whose ClientID is 0.
        cbxComputer.Items.AddRange(clientDB.GetValues("select concat(Name,CHAR(0),ComputerID) from computers Where Clientid=" & ClientID & " Order by Name").ToArray)
        cbxComputer.SelectedIndex = 0
        cbxProjects.Items.Clear()
        cbxProjects.Items.Add("Not Selected " & Chr(0) & "0")
        cbxProjects.Items.AddRange(clientDB.GetValues("select concat(Name,CHAR(0),ProjectID) from Projects Where ClientID=" & ClientID & " Order by Name").ToArray)
        cbxProjects.SelectedIndex = 0

        cbxContacts.Items.Clear()
        cbxContacts.Items.Add("Not Selected " & Chr(0) & "0")
        cbxContacts.Items.AddRange(clientDB.GetValues("select concat(FirstName,' ',LastName,CHAR(0),ContactID) from Contacts Where ClientID=" & ClientID & " Order by LastName,FirstName").ToArray)
        cbxContacts.SelectedIndex = 0
        clientDB.Close()

    End Sub

    Private Sub cbxClient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        Try
            ' The ID follows the item's Chr(0): "Acme" & Chr(0) & "42" gives 42 (under Mono the
            ' box's Text keeps the part after Chr(0), so its length can't be used). Any failure
            ' here is swallowed and the dependent lists stay as they were.
            LoadComputers(GetIDFromCombo(cbxClients))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Dispatch is by caption, so tbbTake's changing text ("Take", "Open", "Assign") decides the
    ''' action, and captions must match the Case labels in DoTicketItem.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Call DoTicketItem(e.Button.Text)
    End Sub

    ''' <summary>
    ''' Menu captions are matched against the same Case labels as the toolbar.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click, MenuItem11.Click, MenuItem10.Click, MenuItem9.Click, MenuItem8.Click, MenuItem7.Click
        Dim m As MenuItem
        m = CType(sender, MenuItem)
        Call DoTicketItem(m.Text)
    End Sub

    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped; in the other order the backslash added
    ''' before a quote would be doubled too. For example, O'Brien\ becomes O\'Brien\\.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function

    ''' <summary>
    ''' Most captions only prepare the item panel by setting m_Type and zeroing mTicketDataID.
    ''' Take/Open/Assign, Save and Active Time write to the database. Save, Refresh and the assign
    ''' paths reload through DisplayData.
    ''' </summary>
    Private Sub DoTicketItem(ByVal ItemText As String)
        Dim NewTicketDataID As Integer
        Dim NewTicketItemID As Integer
        Dim sql As String
        Dim NotifyUser As Integer
        Dim NotifyUserAddress As String
        Dim ClientLocation As String
        Dim FollowupLocation As String
        Dim DueDateSet As Boolean = False
        ' Checks run only for Save. A new ticket needs a subject and requester; otherwise a new
        ' item needs text.
        If ItemText = "Save" Then
            If (txtSubject.Text.Length < 1 Or txtEmail.Text.Length < 1) And mTicketID = 0 Then
                MsgBox("Please Fill in a Requestor and Subject")
                Exit Sub
            ElseIf txtData.Text.Length < 1 And mTicketDataID = 0 Then
                MsgBox("Please Fill in Ticket Data")
                Exit Sub
            End If
        End If
        ' Common reset before every caption: lblFrom is set to the user's email, which the
        ' composing cases replace with the user name.
        lblAttach.Text = ""
        lblFrom.Text = objdb.GetValue("Select Email from Users Where USerID=" & g_Permissions.UserID, "-9999")
        btnAttach.Enabled = False
        btnAttach.Visible = True
        txtMins.Visible = False
        lblmins.Visible = False
        lblTimeCategory.Visible = False
        cbxTimeCategory.Visible = False
        pnlAptTime.Visible = False
        Select Case ItemText
            ' Responses show the minutes and category fields, whose values Save passes to
            ' CreateTicketItem.
            Case "Respond", "Response"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 2
                mTicketDataID = 0
                btnAttach.Enabled = True
                txtMins.Visible = True
                lblmins.Visible = True
                lblTimeCategory.Visible = True
                cbxTimeCategory.Visible = True
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Response"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"

            ' Comments take an attachment but no minutes.
            Case "Comment"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 3
                mTicketDataID = 0
                btnAttach.Enabled = True
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Comment"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            ' Work items take minutes and a category but not an attachment, since btnAttach stays
            ' disabled.
            Case "Work Item", "Other"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 9
                mTicketDataID = 0
                txtMins.Visible = True
                lblmins.Visible = True
                lblTimeCategory.Visible = True
                cbxTimeCategory.Visible = True
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Work Item"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            ' With no owner, or the current user as owner, the ticket goes to the user chosen in
            ' cbxUsers, or to oneself when the placeholder is selected. Any other owner requires
            ' confirming a steal.
            Case "Take", "Open", "Assign"
                m_FileName = ""
                ' OrElse stops at the first true test.
                If m_OwnerID = 0 OrElse m_OwnerID = g_Permissions.UserID Then
                    If cbxUsers.SelectedIndex > 0 Then
                        NotifyUser = GetIDFromCombo(cbxUsers)
                    Else
                        NotifyUser = g_Permissions.UserID
                    End If
                    NewTicketItemID = CreateTicketItem(mTicketID, TicketDataTypes.Pulled_Assigned, g_UserName, "", NotifyUser, m_ClientID, 0, objdb.Conn, Nothing, "", "", 1)
                    g_Audit.AuditAction(mTicketID.ToString, AuditCat.CreateTicketItem, NewTicketItemID, objdb)


                    If NotifyUser = g_Permissions.UserID Then
                        ' A task is created for priority indexes above 15 with Outlook setting 4,
                        ' or a changed due date (hidder hidden) with setting 5, or always with
                        ' setting 3. With no due date, CDate(Nothing) passes the default Date
                        ' value.
                        If ((cbxPriority.SelectedIndex > 15) And g_configOutlook(4)) Or (Not txtDueDateHidder.Visible And g_configOutlook(5)) Or g_configOutlook(3) Then
                            ClientLocation = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & m_ClientID, "-9999")
                            ClientLocation = ClientLocation & vbCrLf & "Subject: " & Me.txtSubject.Text & vbCrLf & Me.txtData.Text
                            If txtDueDateHidder.Visible Then
                                CreateCustomTaskItem("Ticket: " & txtSubject.Text, CDate(Nothing), ClientLocation)
                            Else
                                CreateCustomTaskItem("Ticket: " & txtSubject.Text, txtDueDate.Value, ClientLocation)
                            End If
                        End If
                    End If
                ElseIf MsgBox("Steal Ticket #" & mTicketID & "?", MsgBoxStyle.YesNo, "Steal Ticket?") = MsgBoxResult.Yes Then
                    ' The item text names the previous owner and then the current user, and the
                    ' ticket goes to the current user.
                    NewTicketItemID = CreateTicketItem(mTicketID, TicketDataTypes.Pulled_Force, modDBaseHelper.getUserName(m_OwnerID, objdb) & " by " & g_UserName, "", g_Permissions.UserID, m_ClientID, 0, objdb.Conn, Nothing, "", "", 1)
                    g_Audit.AuditAction(mTicketID.ToString, AuditCat.CreateTicketItem, NewTicketItemID, objdb)
                    If (cbxPriority.SelectedIndex > 15 And g_configOutlook(4)) Or (Not txtDueDateHidder.Visible And g_configOutlook(5)) Or g_configOutlook(3) Then
                        ClientLocation = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & m_ClientID, "-9999")
                        ClientLocation = ClientLocation & vbCrLf & "Subject: " & Me.txtSubject.Text & vbCrLf & Me.txtData.Text
                        If txtDueDateHidder.Visible Then
                            CreateCustomTaskItem("Ticket: " & txtSubject.Text, CDate(Nothing), ClientLocation)
                        Else
                            CreateCustomTaskItem("Ticket: " & txtSubject.Text, txtDueDate.Value, ClientLocation)
                        End If

                    End If
                End If

                ' Reload so the new owner, status and toolbar state show.
                Call DisplayData()
            ' Finishing takes minutes, a category and an attachment; Save may then add a follow-up
            ' task.
            Case "Finish"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 6
                mTicketDataID = 0
                txtMins.Visible = True
                lblTimeCategory.Visible = True
                cbxTimeCategory.Visible = True
                btnAttach.Enabled = True
                lblmins.Visible = True
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "Finish Ticket"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            ' Appointments hide the attachment button and show the date and time panel.
            Case "Appointment"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 7
                mTicketDataID = 0
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Apointment"
                pnlAptTime.Visible = True
                gbxTicketITem.Text = "New Ticket Item"
                btnAttach.Visible = False
                txtMins.Text = "0"
                ' Selects the current hour's ":00" entry; at 14:45, for example, Hour is 14 and
                ' index 28 is "2:00 PM".
                cbxAptTime.SelectedIndex = Hour(Now) * 2
                dtApointment.Value = Now
                chkMeeting.Checked = False
            Case "Equipment Taken"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 12
                mTicketDataID = 0
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "Equipment Taken"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            Case "Equipment Returned"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 13
                mTicketDataID = 0
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "Equipment Returned"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            Case "Parts Order Request"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 15
                mTicketDataID = 0
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Parts Order"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"

            Case "Quote Request"
                m_FileName = ""
                txtData.Text = ""
                m_Type = 17
                mTicketDataID = 0
                tbbSave.Enabled = True
                lblFrom.Text = FormatString(g_UserName, FormatStringType.ToLowerUpperFirst)
                lblType.Text = "New Quote"
                gbxTicketITem.Text = "New Ticket Item"
                txtMins.Text = "0"
            ' Close with Save enabled asks first; answering Yes turns the request into a Save.
            Case "Save", "Close"
                If ItemText = "Close" And tbbSave.Enabled Then
                    If MsgBox("Save Ticket Data?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ItemText = "Save"
                    End If
                End If
                If ItemText = "Save" Then
                    DueDateSet = False
                    ' A new ticket is created from the combo IDs and header text. The due date is
                    ' written only when it is later than Now minus one day. Picking today writes
                    ' it, but the default of yesterday does not.
                    If mTicketID = 0 Then
                        mTicketID = CreateTicket(GetIDFromCombo(Me.cbxClients), GetIDFromCombo(Me.cbxComputer), GetIDFromCombo(cbxProjects), txtEmail.Text, txtCCEmail.Text, txtSubject.Text, cbxPriority.SelectedIndex, objdb.Conn, 1, GetIDFromCombo(cbxUsers))
                        ' The update uses the same date format as the existing-ticket branch.
                        If txtDueDate.Value > Now.AddDays(-1) Then
                            objdb.Execute("Update Tickets set DueDate='" & txtDueDate.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' Where TicketID=" & mTicketID)
                        End If
                        DueDateSet = True

                    Else
                        ' An existing ticket gets every header field rewritten, DueDate included;
                        ' the three text fields go through EscapeSql.
                        sql = "Update Tickets set "
                        sql = sql & "Priority=" & Me.cbxPriority.SelectedIndex & ","
                        sql = sql & "ClientID=" & GetIDFromCombo(Me.cbxClients) & ","
                        sql = sql & "ComputerID=" & GetIDFromCombo(Me.cbxComputer) & ","
                        sql = sql & "ProjectID=" & GetIDFromCombo(cbxProjects) & ","
                        sql = sql & "DueDate='" & txtDueDate.Value.ToString("yyyy-MM-dd HH:mm:ss") & "',"
                        sql = sql & "Subject='" & EscapeSql(txtSubject.Text) & "',"
                        sql = sql & "RequestorEmail='" & EscapeSql(txtEmail.Text) & "',"
                        sql = sql & "CCEmail='" & EscapeSql(txtCCEmail.Text) & "' "
                        sql = sql & " where TicketID=" & mTicketID
                        objdb.Execute(sql)
                    End If
                    ' An item is inserted only when composing (mTicketDataID 0) and a ticket
                    ' exists.
                    If mTicketDataID = 0 And mTicketID <> 0 Then

                        ' For appointments the stored text is the date string, a space, the time
                        ' entry, a colon, then txtData. Val reads leading digits, so "12abc" gives
                        ' 12 and "abc" gives 0 minutes.
                        NewTicketDataID = CreateTicketItem(mTicketID, m_Type, IIf(m_Type = 7, dtApointment.Value.Date.ToString & " " & cbxAptTime.Text & ":" & txtData.Text, txtData.Text), m_FileName, g_Permissions.UserID, GetIDFromCombo(cbxClients), CInt(Val(txtMins.Text)), objdb.Conn, Nothing, "", "", GetIDFromCombo(cbxTimeCategory))
                        g_Audit.AuditAction(mTicketID.ToString, AuditCat.CreateTicketItem, NewTicketDataID, objdb)
                        ' The owner's address is left out of the attendee list when it equals the
                        ' requester. CDate combines the picked date with the time entry text.
                        If m_Type = 7 Then
                            NotifyUserAddress = getUserEmail(m_OwnerID)
                            If NotifyUserAddress.Trim = txtEmail.Text.Trim Then
                                FollowupLocation = txtEmail.Text & ";" & txtCCEmail.Text
                            Else
                                FollowupLocation = NotifyUserAddress & ";" & txtEmail.Text & ";" & txtCCEmail.Text
                            End If

                            ClientLocation = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & m_ClientID, "-9999")
                            ClientLocation = ClientLocation & vbCrLf & "Subject: " & Me.txtSubject.Text & vbCrLf & Me.txtData.Text
                            CreateAppointmentItem(txtSubject.Text, CDate(dtApointment.Value.Date & " " & cbxAptTime.Text), ClientLocation, getClientName(GetIDFromCombo(cbxClients), objdb), FollowupLocation, Me.chkMeeting.Checked)
                        ElseIf m_Type = 6 Then
                            If (cbxPriority.SelectedIndex > 15 And g_configOutlook(7)) Or (Not txtDueDateHidder.Visible And g_configOutlook(8)) Or g_configOutlook(6) Then
                                FollowupLocation = objdb.GetValue("Select CONCAT(Company,'\r\n',Address1,', ',city,'\r\n',Phone,'\r\n') from clients where clientID=" & m_ClientID, "-9999")
                                FollowupLocation = FollowupLocation & vbCrLf & "Subject: " & Me.txtSubject.Text & vbCrLf & Me.txtData.Text
                                CreateCustomTaskItem("Follow up For: " & txtSubject.Text, CDate(Nothing), FollowupLocation)
                            End If
                        End If

                    End If
                    Call DisplayData()
                Else
                    ' Close without saving ends here, since the form is gone.
                    Me.Close()
                    Exit Sub
                End If
            ' Passes a selection formula on this ticket's ID to RunReport.
            Case "Print"
                RunReport("\Reports\Ticket.rpt", "{tickets.ticketid}=" & mTicketID, "", objFrmMain)
            Case "Refresh"
                Call DisplayData()
            ' Inserts a running timer row for this user and ticket, then refreshes the timer
            ' menus.
            Case "Active Time"
                objdb.Execute("Insert Into Timers (UserID,TicketID,StartTime,Running,TimerStart,Minutes,Notes) Values(" & g_Permissions.UserID & "," & mTicketID & ",NOW(),1,NOW(),0,'');")
                g_Timers.RefreshMenus(objdb)

        End Select


    End Sub

    ''' <summary>
    ''' Toggles message headers. When Tag holds the header block it is appended back and Tag becomes
    ''' "". Otherwise a text containing the marker is split again the same way LoadData does.
    ''' </summary>
    Private Sub txtData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.DoubleClick
        Try
            ' Requiring a length above 1 lets an emptied Tag fall through to the split branch.
            If Not txtData.Tag Is Nothing AndAlso (CType(txtData.Tag, String).Length > 1) Then
                txtData.Text = txtData.Text & CType(txtData.Tag, String)
                txtData.Tag = ""

            ElseIf txtData.Text.IndexOf("<-Message Headers->") > -1 Then
                txtData.Tag = txtData.Text.Substring(txtData.Text.IndexOf("<-Message Headers->"))
                txtData.Text = txtData.Text.Substring(0, txtData.Text.Length - CType(txtData.Tag, String).Length)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Save is enabled only in statuses 2 to 4; a new ticket already has it on.
    ''' </summary>
    Private Sub txtDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDueDate.ValueChanged
        If m_Status > 1 And m_Status < 5 Then
            tbbSave.Enabled = True
        End If

        ' txtDueDateHidder is hidden exactly when the date differs from the loaded one, which the
        ' Outlook due-date settings test.
        If txtDueDate.Value <> m_OrigDueDate Then
            txtDueDateHidder.Visible = False
        Else
            txtDueDateHidder.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' One handler for all header text and priority edits.
    ''' </summary>
    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged, txtSubject.TextChanged, txtCCEmail.TextChanged, cbxPriority.TextChanged, cbxPriority.SelectedIndexChanged
        If m_Status > 1 And m_Status < 5 Then
            tbbSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fires during DisplayData's own selections too, before line-381-style resets turn Save back
    ''' off.
    ''' </summary>
    Private Sub txtClient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxComputer.TextChanged, cbxProjects.TextChanged, cbxClients.TextChanged
        tbbSave.Enabled = True
    End Sub
#End Region

#Region "Right Click Menus"
    ''' <summary>
    ''' The label's Text is the file name and its Tag is the TicketDataID. The blob is written to a
    ''' destination that depends on the chosen action, then opened with the matching shell verb.
    ''' </summary>
    Private Sub AttachMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click, MenuItem5.Click, MenuItem4.Click, MenuItem3.Click, MenuItem2.Click, MenuItem1.Click
        Dim m As MenuItem
        m = CType(sender, MenuItem)

        Dim attachContextMenu As ContextMenu = m.GetContextMenu()
        Dim sourceLabel As Label = DirectCast(attachContextMenu.SourceControl, Label)
        Dim fn As String = sourceLabel.Text

        ' Save as writes to the chosen path and stops there; Cancel writes nothing.
        If m.Text = "Save as" Then
            Me.SFD.FileName = fn
            If SFD.ShowDialog(Me) = DialogResult.OK Then
                fn = SFD.FileName
            Else
                Exit Sub
            End If
        ElseIf m.Text = "Edit" Then
            ' Edit copies are named with the ID prefix, for example 57_a.docx for item 57, so
            ' SaveFile can recover the ID from the name.
            fn = Path.Combine(System.Environment.ExpandEnvironmentVariables("%Temp%"), CType(sourceLabel.Tag, String) & "_" & Path.GetFileName(fn))
        Else
            ' Every other action uses the plain file name in Temp.
            fn = Path.Combine(System.Environment.ExpandEnvironmentVariables("%Temp%"), Path.GetFileName(fn))
        End If

        ' Nothing after this runs if the file was not written.
        SaveFileFromSql(fn, "Select Attachment,LENGTH(Attachment) from TicketData where TicketDataID=" & CType(sourceLabel.Tag, String))

        If File.Exists(fn) Then
            Dim shARGS As New SHELLEXECUTEINFO
            ' cbSize must hold the structure's size, as ShellExecuteEx requires.
            shARGS.cbSize = Runtime.InteropServices.Marshal.SizeOf(shARGS)
            shARGS.nShow = 5
            shARGS.lpFile = fn
            If m.Text = "Properties" Then
                shARGS.lpVerb = "properties"
                shARGS.fMask = 12
            ElseIf m.Text = "Print" Then
                shARGS.lpVerb = "print"
                shARGS.fMask = 12

            ElseIf m.Text = "Open" Then
                shARGS.lpVerb = "open"
            ElseIf m.Text = "Open with" Then
                shARGS.lpVerb = "openas"
                shARGS.nShow = 1

            ElseIf m.Text = "Save as" Then
                Exit Sub

            ElseIf m.Text = "Edit" Then
                ' The watcher covers Temp for this one file name and reacts to write-time or size
                ' changes. Changed uploads via SaveFile and Deleted stops watching; events arrive
                ' on a worker thread.
                Dim fsw As FileSystemWatcher
                fsw = New System.IO.FileSystemWatcher(System.Environment.ExpandEnvironmentVariables("%temp%"))
                AddHandler fsw.Changed, AddressOf SaveFile
                AddHandler fsw.Deleted, AddressOf DeleteFile
                fsw.NotifyFilter = CType(System.IO.NotifyFilters.LastWrite Or _
                    System.IO.NotifyFilters.Size, System.IO.NotifyFilters)

                fsw.IncludeSubdirectories = False
                ' The filter is the exact temp name, so other files in Temp are ignored.
                fsw.Filter = Path.GetFileName(fn)
                fsw.EnableRaisingEvents = True
                shARGS.lpVerb = "edit"
                shARGS.fMask = 13
                mFilewatchers.Add(fsw)
            ElseIf m.Text = "Reply" Then
                ' Replies are allowed only in statuses 2 and 3, through frmTicketData rather than
                ' the shell.
                If m_Status > 1 And m_Status < 4 Then

                    Dim response As String
                    Dim message As String
                    Dim fTicketData As frmTicketData


                    response = objdb.GetSQL("Select data from TicketData where TicketDataID=" & CType(sourceLabel.Tag, String), "-9999")
                    message = response
                    ' The header part is cut, together with the character before it, only when the
                    ' marker is not at position 0.
                    If response.IndexOf("<-Message Headers->") > 0 Then message = response.Substring(0, response.IndexOf("<-Message Headers->") - 1)
                    ' Each quoted line is prefixed with "->" below, so cutting at the first "->"
                    ' keeps only the newest text. InStr is 1-based, so the kept length is one past
                    ' the 0-based index.
                    If Not mFullHeaders Then
                        If InStr(message, "->") > 0 Then
                            response = message.Substring(0, InStr(message, "->"))
                        Else
                            response = message
                        End If
                    End If
                    ' Passes the quoted text, a title, the ticket, type 2, the user and the item's
                    ' Address twice-looked-up, plus the extracted file.
                    fTicketData = New frmTicketData(vbCrLf & vbCrLf & "->" & response.Replace(vbCrLf, vbCrLf & "->") & vbCrLf, "Ticket #" & mTicketID & " - " & "Reply to " & objdb.GetSQL("Select Address from TicketData where TicketDataID=" & CType(sourceLabel.Tag, String), "-9999"), mTicketID, 2, g_Permissions.UserID, False, objdb.GetSQL("Select Address from TicketData where TicketDataID=" & CType(sourceLabel.Tag, String), "-9999"), fn)
                    fTicketData.ShowDialog(Me)

                    ' The extracted file is tracked for deletion on close.
                    mTempFiles.Add(fn)
                End If
                Exit Sub
            End If

            ' After the shell call the temp copy is tracked for deletion on close.
            LibWrap.ShellExecuteEX(shARGS)
            mTempFiles.Add(fn)


        End If
    End Sub

    ''' <summary>
    ''' Called on the watcher's thread. It stores the changed file as the attachment of the item
    ''' whose ID precedes the first "_" in the name.
    ''' </summary>
    Private Sub SaveFile(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim FullPathName As String
        Dim TicketDataID As Integer
        FullPathName = e.FullPath
        ' For example, "57_a.docx" gives 57.
        TicketDataID = CInt(e.Name.Substring(0, e.Name.IndexOf("_")))

        modTicket.UpdateAttachment(FullPathName, TicketDataID, objdb.Conn)

    End Sub

    ''' <summary>
    ''' Stops the watcher once its file is deleted; it stays in mFilewatchers until the form closes.
    ''' </summary>
    Private Sub DeleteFile(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim fsw As FileSystemWatcher
        fsw = CType(sender, FileSystemWatcher)
        fsw.EnableRaisingEvents = False

    End Sub
#End Region

    ''' <summary>
    ''' Same delay and marshalling as DeselectText, and also brings the form to the front after
    ''' DisplayData.
    ''' </summary>
    Private Sub DeselectComboBoxes()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectComboBoxesOnUI)
    End Sub
    ''' <summary>
    ''' Clears the text selection in each combo box, then raises and focuses the form on the UI
    ''' thread.
    ''' </summary>
    Private Sub DeselectComboBoxesOnUI()
        Me.cbxClients.Select(0, 0)
        Me.cbxPriority.Select(0, 0)
        Me.cbxContacts.Select(0, 0)
        Me.cbxComputer.Select(0, 0)
        Me.cbxProjects.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Any selection, including one made in code, renames Take to "Assign", so the next click
    ''' assigns to the chosen user. Load resets the caption afterwards for new tickets.
    ''' </summary>
    Private Sub cbxUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxUsers.SelectedIndexChanged
        tbbTake.Text = "Assign"
    End Sub

    ''' <summary>
    ''' Selecting an item shows it in the panel; an empty selection during a change is ignored.
    ''' </summary>
    Private Sub lstTicketData_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTicketData.SelectedIndexChanged
        If lstTicketData.SelectedItems.Count > 0 Then
            LoadData(CInt(lstTicketData.SelectedItems.Item(0).Tag))
        End If
    End Sub

    ''' <summary>
    ''' Column sorting is set here; DisplayData removes the sorter again on each reload.
    ''' </summary>
    Private Sub lstTicketData_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTicketData.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    ''' <summary>
    ''' getFile returns "" on cancel, which leaves the current choice. The picked path is uploaded
    ''' only when Save inserts the new item, and the context menu is dropped because nothing is
    ''' stored yet.
    ''' </summary>
    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        Dim fn As String
        fn = getFile("")
        If fn <> "" Then
            m_FileName = fn
            lblAttach.Text = m_FileName
            lblAttach.ContextMenu = Nothing


        End If
    End Sub


    ''' <summary>
    ''' F7 replaces the text with the spell checker's result when a checker exists.
    ''' </summary>
    Private Sub txtData_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtData.KeyUp
        If e.KeyCode = Keys.F7 Then
            If Not g_SpellCheck Is Nothing Then
                txtData.Text = g_SpellCheck.CheckSpelling(txtData.Text, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the cmnuUsers items built in Load; after confirmation it forces the ticket to
    ''' the chosen user and reloads.
    ''' </summary>
    Private Sub MenuItemUsers_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim m As MenuItem
        m = CType(sender, MenuItem)

        Dim NewTicketItemID As Integer
        Dim NotifyUser As Integer
        If MsgBox("Assign Ticket #" & mTicketID & "?", MsgBoxStyle.YesNo, "Assign Ticket?") = MsgBoxResult.Yes Then
            ' The ID follows Chr(0) in the caption, so "Unassigned" gives 0.
            NotifyUser = CInt(m.Text.Substring(m.Text.IndexOf(Chr(0)) + 1))
            NewTicketItemID = CreateTicketItem(mTicketID, TicketDataTypes.Pulled_Force, getUserName(m_OwnerID, objdb) & " by " & g_UserName, "", NotifyUser, m_ClientID, 0, objdb.Conn, Nothing, "", "", 1)
            g_Audit.AuditAction(mTicketID.ToString, AuditCat.CreateTicketItem, NewTicketItemID, objdb)
            Call DisplayData()
        End If
    End Sub

    ''' <summary>
    ''' Choosing a real contact replaces the requester email with the contact's address.
    ''' </summary>
    Private Sub cbxContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxContacts.SelectedIndexChanged
        If cbxContacts.SelectedIndex > 0 Then
            txtEmail.Text = objdb.GetValue("Select Email From Contacts Where ContactID=" & GetIDFromCombo(cbxContacts), "")
            ' A semicolon list is split: "first;second;third" leaves "first" as requester and
            ' replaces CC with "second;third".
            If txtEmail.Text.IndexOf(";") > -1 Then
                txtCCEmail.Text = txtEmail.Text.Substring(txtEmail.Text.IndexOf(";") + 1)
                txtEmail.Text = txtEmail.Text.Substring(0, txtEmail.Text.IndexOf(";"))
            End If
        End If

    End Sub
End Class
