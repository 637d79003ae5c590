' Edits a batch of tickets given as a comma-separated list of IDs. The constructor cleans that
' list and fills the client, computer and technician combos, and every handler treats index 0,
' "Leave as is", as no change. Update writes the client and computer in one statement, then adds a
' reassignment item and an audit entry for each ticket. Delete goes ahead only when no time slips,
' projects or timers point at any of the tickets. Picking a client reloads the computer list with
' only that client's computers.
Imports MySql.Data.MySqlClient
Public Class frmTicketDialog

    Public Sub New(ByVal Tickets As String)
        MyBase.New()
        ' The cleaned list is pasted straight into the SQL IN clauses below, so only integer IDs
        ' are kept.
        m_Tickets = CleanTicketList(Tickets)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        objdb = New db
        cbxClients.Items.Add("Leave as is")
        ' Each item is the name and the ID joined by a null character, which keeps the ID with the
        ' displayed name.
        cbxClients.Items.AddRange(objdb.GetValues("Select CONCAT(Name,CHAR(0),ClientID) From Clients Order by Name").ToArray)
        cbxClients.SelectedIndex = 0
        cbxComputers.Items.Clear()
        cbxComputers.Items.Add("Leave as is")
        ' This first list holds every computer, ordered by client; choosing a client replaces it.
        cbxComputers.Items.AddRange(objdb.GetValues("select CONCAT(Name,CHAR(0),ComputerID) from Computers Order by ClientID,Name").ToArray)
        cbxComputers.SelectedIndex = 0
        cbxUsers.Items.Add("Leave as is")
        cbxUsers.Items.AddRange(objdb.GetValues("select CONCAT(Name,CHAR(0),UserID) from Users order by Name").ToArray)
        cbxUsers.SelectedIndex = 0
        mtip.RemoveAll()
        mtip.SetToolTip(cbxClients, "Select Client to assign these tickets or leave as is to do nothing to the client.")
        mtip.SetToolTip(cbxComputers, "Select Computer to assign these tickets or leave as is to do nothing to the Computer.")
        mtip.SetToolTip(cbxUsers, "Select Technician to assign these tickets or leave as is to do nothing to the technician.")
    End Sub

    Private m_Tickets As String
    Private mtip As New ToolTip
    Private objdb As db

    ''' <summary>
    ''' For example, " 12, abc,007" becomes "12,7": entries that fail to parse are dropped and
    ''' leading zeros go. Nothing comes back as Nothing, and input with no valid IDs gives an empty
    ''' string.
    ''' </summary>
    Private Shared Function CleanTicketList(ByVal Tickets As String) As String
        If Tickets Is Nothing Then Return Tickets
        Dim ids As New List(Of String)
        Dim id As Integer
        For Each item As String In Tickets.Split(","c)
            If Integer.TryParse(item.Trim(), id) Then ids.Add(id.ToString())
        Next
        Return String.Join(",", ids.ToArray())
    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' All three counts must be zero. The "-9999" default turns a failed count into a non-zero
        ' value, so an error leads to the warning instead of a delete.
        If 0 = CInt(objdb.GetValue("Select Count(*) from TimeSlips Where TicketID in (" & m_Tickets & ");", "-9999")) Then
            If 0 = CInt(objdb.GetValue("Select Count(*) from Projects Where TicketID in (" & m_Tickets & ");", "-9999")) Then
                If 0 = CInt(objdb.GetValue("Select Count(*) from Timers Where TicketID in (" & m_Tickets & ");", "-9999")) Then
                    If MsgBox("Delete all these tickets?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                        objdb.Execute("Delete From Tickets Where TicketID in (" & m_Tickets & ");")
                        objdb.Execute("Delete From TicketData where TicketID in (" & m_Tickets & ");")
                    End If
                    ' The result is Yes even when the user answers No at the prompt.
                    Me.DialogResult = DialogResult.Yes
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        MsgBox("Delete all Projects, Timers and TimeSlips that are associated with these Tickets first.", MsgBoxStyle.Exclamation)
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim myTixID As String
        ' SQLString lives on the shared db object, so it is cleared first; it then builds a SET
        ' list such as "ClientID=3,ComputerID=8".
        objdb.SQLString = ""
        If cbxClients.SelectedIndex > 0 Then
            objdb.SQLString = "ClientID=" & GetIDFromCombo(cbxClients)
        End If
        If cbxComputers.SelectedIndex > 0 Then
            If objdb.SQLString.Length > 0 Then objdb.SQLString &= ","
            objdb.SQLString &= "ComputerID=" & GetIDFromCombo(cbxComputers)
        End If
        If objdb.SQLString.Length > 0 Then
            objdb.Execute("Update Tickets set " & objdb.SQLString & " Where TicketID in(" & m_Tickets & ");")
        End If

        If cbxUsers.SelectedIndex > 0 Then
            ' Each ticket gets a Pulled_Force item whose text reads "<technician> by <current
            ' user>". The new item's ID is then passed to the audit entry.
            For Each myTixID In m_Tickets.Split(","c)
                Dim MyTixItemID As Integer
                MyTixItemID = CreateTicketItem(CInt(myTixID), TicketDataTypes.Pulled_Force, modDBaseHelper.getUserName(GetIDFromCombo(cbxUsers), objdb) & " by " & g_UserName, "", GetIDFromCombo(cbxUsers), 0, 0, objdb.Conn, Nothing, "", "", 1)
                g_Audit.AuditAction(myTixID, AuditCat.Reassigned, MyTixItemID, objdb)
            Next
        End If
        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub cbxClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        cbxComputers.Items.Clear()
        cbxComputers.Items.Add("Leave as is")
        Try
            If cbxClients.SelectedIndex > 0 Then
                cbxComputers.Items.AddRange(objdb.GetValues("select concat(Name,CHAR(0),ComputerID) from computers where Clientid=" & GetIDFromCombo(cbxClients) & " order by Name").ToArray)
            End If
        Catch ex As Exception
            ' When the lookup fails, the error is logged and the combo still holds the "Leave as
            ' is" item, which is selected next.
            modUtil.LogEvent(ex.Message)
        End Try
        cbxComputers.SelectedIndex = 0
    End Sub

End Class
