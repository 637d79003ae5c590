' Adds or edits one client's project and keeps the project's linked ticket in step with it. Load
' fills the leader combo, and in edit mode LoadData fills the fields and records the original
' leader, ticket ID and due date. OK then either inserts the project, its ticket and the ticket's
' first data row, or updates the project and moves the ticket to a new leader. Finish stamps the
' project finished and changes the ticket's status. Closing refreshes the calling client form and
' closes the database object.
#Region "Imports"
Imports MySql.Data.MySqlClient
#End Region
Public Class frmProjects
    Inherits System.Windows.Forms.Form
#Region "Member Variables"
    ''' <summary>
    ''' Client list form to refresh when this form closes; it may be Nothing.
    ''' </summary>
    Private m_ClientForm As frmClients
    ''' <summary>
    ''' Zero selects add mode in Load; after an insert it holds the ID returned for the new project.
    ''' </summary>
    Private m_projectID As Integer
    Private m_ClientID As Integer
    Dim objDB As New db
    Private tTip As ToolTip
    ''' <summary>
    ''' Baseline for the due-date picker: today on load, or the stored due date once LoadData runs;
    ''' a picker value equal to it counts as no date chosen.
    ''' </summary>
    Private m_OrigDueDate As Date 'Original Due Date 
    ''' <summary>
    ''' Compared on save so the ticket is reassigned only when the leader actually changes.
    ''' </summary>
    Private m_leaderID As Integer 'Originaly owner
    ''' <summary>
    ''' Ticket linked to this project, set by LoadData or by the insert; Finish and leader changes
    ''' update this ticket.
    ''' </summary>
    Private m_ticketID As Integer
#End Region
#Region "Constructors"
    Public Sub New(ByVal ClientID As Integer, Optional ByVal projectID As Integer = 0, Optional ByVal ClientForm As frmClients = Nothing)
        MyBase.New()
        m_ClientID = ClientID
        m_projectID = projectID
        m_ClientForm = ClientForm
        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub
#End Region
#Region "Tool Tip"
    Private Sub refreshToolTips()
        With Me
            ' A ToolTip is created on every call, even when tips are off, so Closing always has
            ' one to dispose.
            tTip = New ToolTip()
            If g_configWindows("ShowToolTips") Then
                tTip.RemoveAll()
                tTip.SetToolTip(.txtName, Justify("This will display as the ticket subject.", 30))
                tTip.SetToolTip(.btnFinish, Justify("Finish this project and Close the associated Tickets.", 30))
                tTip.SetToolTip(.cbxleader, Justify("This technician will own the ticket that is created.", 30))
                tTip.SetToolTip(.txtDueDate, Justify("Date the projects due.", 30))
            End If
        End With
    End Sub
#End Region
    Private Sub frmproject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the window to the last saved size / position.
        getObjectBounds(Me)
        'enable Tool Tips
        refreshToolTips()
        ' Set before LoadData so a new project compares the picker against today.
        m_OrigDueDate = Now.Date
        ' Each item is the name, a CHAR(0) and the user ID; for example a user with ID 7 becomes
        ' the name followed by Chr(0) and "7", which LoadData rebuilds to select the leader.
        Dim leadernamelist = objDB.GetValues("Select concat(Name,CHAR(0),UserID) From Users Order by Name;")
        cbxleader.Items.AddRange(leadernamelist.ToArray)
        txtDueDate.Value = Now.Date
        If m_projectID <> 0 Then
            'Modify data
            btnOK.Text = "Save"
            ' The Tag, not the caption, drives the Select Case in btnOK_Click.
            btnOK.Tag = "SAVE"
            Me.Text = "Modify an Existing Project"
            ' Runs after the combo is filled and the picker defaulted, because it selects items by
            ' text and overwrites the date.
            LoadData()
        Else
            btnOK.Text = "Add New"
            btnOK.Tag = "ADD"
            Me.Text = "Add a New Project"
        End If
    End Sub
    Private Sub frmproject_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Reloads the client form so an added or changed project appears there.
        If m_ClientForm IsNot Nothing Then
            m_ClientForm.LoadData(0)
        End If
        objDB.Close()
        'Save the windows last saved size / position.
        setObjectBounds(Me)
        tTip.Dispose()
        g_OpenWindows.Close(sender, e)
    End Sub
    Public Sub LoadData()
        ' Column order matters: the reader reads by index, with 9 being the joined user name; the
        ' inner join returns no row if the leader has no Users row, leaving the form blank.
        objDB.SQLString = "Select projects.Name,projects.Description,projects.Leader,projects.DateDue,projects.Finished,projects.Last_date,projects.Last_User,projects.started,projects.TicketID,users.name " & _
        "from projects Join Users on Projects.Leader=Users.UserID where projectID=" & m_projectID
        Dim theDataReader As MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
        Try
            'Populate form if user
            While theDataReader.Read()
                'not null never 
                txtName.Text = theDataReader.GetString(0)
                txtDescription.Text = theDataReader.GetString(1)
                m_leaderID = theDataReader.GetInt32(2)
                m_ticketID = theDataReader.GetInt32(8)
                ' If the stored leader is not in the list, the first entry is selected instead.
                If cbxleader.Items.Contains(theDataReader.GetString(9) & Chr(0) & theDataReader.GetInt32(2).ToString) Then
                    cbxleader.SelectedIndex = cbxleader.Items.IndexOf(theDataReader.GetString(9) & Chr(0) & theDataReader.GetInt32(2).ToString)
                Else
                    cbxleader.SelectedIndex = 0
                End If


                ' A null DateDue leaves the picker at today and the hider shown.
                If theDataReader.IsDBNull(3) = False Then
                    m_OrigDueDate = theDataReader.GetDateTime(3).Date
                    txtDueDate.Value = theDataReader.GetDateTime(3).Date
                    ' An add with an unchanged date stores NOW() in both DateDue and Started, so
                    ' equal dates mean no due date was picked; the hider is removed otherwise.
                    If theDataReader.IsDBNull(7) OrElse theDataReader.GetDateTime(3).Date <> theDataReader.GetDateTime(7).Date Then
                        txtDueHider.Visible = False
                    End If
                End If
                'Set Finish button invisiable.
                If theDataReader.IsDBNull(4) = False Then
                    btnFinish.Visible = False

                End If


                Try
                    ' Shows only the part of Last_User before the "@", so "tech@host" becomes
                    ' "tech"; a value without "@" makes Substring throw, and the catch shows the
                    ' UNKNOWN text.
                    barStatus.Text = "Last Edited on " & theDataReader.GetString(5) & " by " & theDataReader.GetString(6).Substring(0, theDataReader.GetString(6).IndexOf(Char.Parse("@")))
                Catch
                    barStatus.Text = "Change by UNKNOWN on UNKNOWN DATE"
                End Try
            End While
        Catch ex As Exception
        End Try
        theDataReader.Close()

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Both insert and update read the leader ID from the selected item, so one is required.
        If cbxleader.SelectedIndex = -1 Then
            MsgBox("Choose a Project Leader.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim insertSQL As String
        Dim saveSQL As String

        'Insert New Data
        Select Case btnOK.Tag
            Case "ADD"

                If g_Permissions.AccessInsert(Permissions.Users) Then
                    insertSQL = "Insert into Projects (ClientID,Name,Description,Leader,DateDue,Started) Values(" & m_ClientID & ","
                    insertSQL &= CheckString(txtName.Text, ",")
                    insertSQL &= CheckString(txtDescription.Text, ",")
                    ' The UserID follows the CHAR(0) of the item (under Mono the box's Text keeps it, so
                    ' its length can't be used).
                    insertSQL &= GetIDFromCombo(cbxleader) & ","
                    ' An unchanged picker stores NOW() as the due date, matching Started; LoadData
                    ' relies on that match.
                    If txtDueDate.Value = m_OrigDueDate Then
                        insertSQL &= "NOW(),NOW())"
                    Else
                        ' Date is taken first, so the stored time is always 00:00:00.
                        insertSQL &= CheckString(txtDueDate.Value.Date.ToString("yyyy-MM-dd HH:mm:ss"), ",NOW())")
                    End If
                    ' The project is inserted first because the ticket row needs its ID; the
                    ' ticket ID is written back to the project at the end.
                    m_projectID = objDB.ExecuteSQLL(insertSQL)
                    'Create Ticket
                    insertSQL = "Insert Into tickets (ClientID,ProjectID,StartedDate,ContactDate,UpdateDate,RequestorEmail,CCEmail,Subject,Priority,Status,UserID) Values("
                    insertSQL &= m_ClientID & "," & m_projectID & ",Now(),Now(),Now(),"
                    ' The leader's e-mail becomes the requestor, with an empty CC.
                    insertSQL &= CheckString(getUserEmail(CInt(GetIDFromCombo(cbxleader))), ",'',")
                    insertSQL &= CheckString("Project: " & txtName.Text, ",")
                    'Priority High, Open
                    insertSQL &= "10,2,"
                    insertSQL &= GetIDFromCombo(cbxleader) & ");"
                    m_ticketID = objDB.ExecuteSQLL(insertSQL)
                    'Data
                    insertSQL = "INSERT INTO ticketdata (TicketID,DataType,Data,Attachment,Address,UserID) Values ("
                    ' The description becomes the ticket's first data entry, sent from the
                    ' leader's address.
                    insertSQL &= m_ticketID & ",1," & CheckString(txtDescription.Text, ",") & "''," & CheckString(getUserEmail(CInt(GetIDFromCombo(cbxleader))), ",")
                    insertSQL &= GetIDFromCombo(cbxleader) & ");"
                    objDB.Execute(insertSQL)
                    saveSQL = "Update Projects set TicketID=" & m_ticketID & " Where ProjectID=" & m_projectID
                    objDB.Execute(saveSQL)
                End If
            Case "SAVE"
                If g_Permissions.AccessUpdate(Permissions.Users) Then
                    saveSQL = "Update Projects Set "
                    saveSQL &= "Name=" & CheckString(txtName.Text, ",")
                    saveSQL &= "Description=" & CheckString(txtDescription.Text, ",")
                    saveSQL &= "Leader=" & GetIDFromCombo(cbxleader) & ","
                    ' DateDue is always rewritten from the picker on save, even when unchanged.
                    saveSQL &= "DateDue=" & CheckString(txtDueDate.Value.Date.ToString("yyyy-MM-dd HH:mm:ss"), " ")
                    saveSQL &= " Where ProjectID=" & m_projectID
                    objDB.Execute(saveSQL)
                    ' The ticket follows the project leader only when the leader differs from the
                    ' one loaded.
                    If CInt(GetIDFromCombo(cbxleader)) <> m_leaderID Then
                        saveSQL = "Update Tickets set UserID=" & GetIDFromCombo(cbxleader).ToString & " Where TicketID=" & m_ticketID
                        objDB.Execute(saveSQL)
                    End If
                End If
        End Select

        'Close Form
        Me.Close()
    End Sub
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Dim saveSQL As String
        ' Without update permission the click does nothing, with no message.
        If g_Permissions.AccessUpdate(Permissions.Users) Then 'User modify
            'Question
            If MsgBox("Close Project and mark it Finished?", MsgBoxStyle.YesNo, "Finish Project") = MsgBoxResult.Yes Then
                ' The form stays open and the Finish button stays visible; only a later load hides
                ' it.
                saveSQL = "Update Projects Set "
                saveSQL &= "Finished=NOW()"
                saveSQL &= " Where ProjectID=" & m_projectID
                objDB.Execute(saveSQL)
                saveSQL = "Update Tickets Set Status=4 Where TicketID=" & m_ticketID
                objDB.Execute(saveSQL)
            End If
        End If
    End Sub
    Private Sub txtDueDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDueDate.ValueChanged
        'Flag to show if the date is correct Shows the due date has been set
        If txtDueDate.Value <> m_OrigDueDate Then
            txtDueHider.Visible = False
        Else : txtDueHider.Visible = True
        End If
    End Sub
End Class
