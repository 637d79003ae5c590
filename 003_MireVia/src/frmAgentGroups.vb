' Manages agent groups stored in the AgentGroups table, where each row pairs a GroupID and group
' Name with one ComputerID, so a group exists only while it has at least one member row. Loading
' fills the client combo and the group list, and selecting a group runs DisplayData. DisplayData
' rebuilds both the member list and the candidate computer list for the chosen location. The add,
' remove, delete and rename actions write rows through objDB and then reload the lists. List items
' hold display text and an ID joined by Chr(0), and the IDs used in queries are taken from these
' items through getIDFromLBox and GetIDFromCombo.
Option Strict Off
Option Explicit On
Public Class frmAgentGroups
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Database connection shared by every handler on the form and closed only when the form
    ''' closes.
    ''' </summary>
    Private objDB As New db
    ''' <summary>
    ''' Created in refreshToolTips during Load and disposed in the Closing handler.
    ''' </summary>
    Dim tTip As ToolTip
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Private Sub refreshToolTips()
        With Me
            ' A new ToolTip is built on each call, and tips are attached only when the
            ' ShowToolTips setting is on, so otherwise it stays empty.
            tTip = New ToolTip
            If g_configWindows("ShowToolTips") Then
                tTip.RemoveAll()
                tTip.SetToolTip(.lbxComputers, Justify("All The computers in the system.", 30))
                tTip.SetToolTip(.lbxGroups, Justify("Click on a Group to load it.", 30))
                tTip.SetToolTip(.lbxMembers, Justify("Members of the Group.", 30))
                tTip.SetToolTip(.btnAdd, Justify("Add new Group.", 30))
                tTip.SetToolTip(.btnDel, Justify("Remove selected Group.", 30))
                tTip.SetToolTip(.btnAddC, Justify("Add computer to Group.", 30))
                tTip.SetToolTip(.btnRemove, Justify("Remove computer from Group.", 30))
            End If
        End With
    End Sub


    Private Sub frmAgentGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        cbxClients.Items.Clear()
        ' Index 0 is a placeholder with ID 0, which cbxClients_SelectedIndexChanged treats as no
        ' client chosen.
        cbxClients.Items.Add("Not Specified" & Chr(0) & "0")
        cbxClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients order by Name").ToArray())
        lbxGroups.Items.Clear()
        ' DISTINCT is needed because a group has one row per member computer, and rows sharing
        ' name and ID collapse to one entry. Setting SelectedIndex then raises
        ' SelectedIndexChanged, which runs DisplayData.
        lbxGroups.Items.AddRange(objDB.GetValues("Select DISTINCT CONCAT(Name,CHAR(0),GroupID) From AgentGroups;").ToArray())
        If lbxGroups.Items.Count > 0 Then lbxGroups.SelectedIndex = 0

    End Sub

    Private Sub lbxGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxGroups.SelectedIndexChanged
        DisplayData()
    End Sub
    Public Sub DisplayData()
        If Not lbxGroups.SelectedItems.Count > 0 Then Exit Sub
        Dim gID As Integer = getIDFromLBox(lbxGroups, -1)


        ' Called directly so the candidate list is rebuilt for the newly selected group and leaves
        ' out its current members.
        cbxLocations_SelectedIndexChanged(Nothing, Nothing)

        lbxMembers.Items.Clear()
        ' Members are sorted by client and then name, and the left join keeps computers that have
        ' no matching client row.
        lbxMembers.Items.AddRange(objDB.GetValues("Select CONCAT(Computers.Name,' - ',Clients.Name,CHAR(0),Computers.ComputerID) From Computers left join Clients on Computers.ClientID=Clients.ClientID where Computers.ComputerID IN (Select ComputerID from AgentGroups where GroupID=" & gID & ") Order By Computers.ClientID,Computers.Name;").ToArray())

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not lbxComputers.SelectedItems.Count > 0 Then
            MsgBox("Select at least 1 computer to add to this new group.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A new group is stored as its first member row, so a computer must be selected before one
        ' can be created.
        Dim compID As Integer = getIDFromLBox(lbxComputers, -1)
        Dim gName As String = InputBox("Group Name:")
        If gName <> "" Then

            ' The new ID is the current maximum plus one, so a maximum of 4 gives 5. If the query
            ' yields the fallback -9999, the result is -9998, and the next line raises it to 1.
            Dim gID As Integer = CInt(objDB.GetValue("SELECT max(groupID) FROM(agentgroups)", "-9999")) + 1
            If gID < 1 Then gID = 1
            ' CheckString receives the text that follows the value in the statement, here the
            ' comma before ComputerID.
            objDB.Execute("Insert Into AgentGroups (GroupID,Name,ComputerID) Values(" & gID & "," & CheckString(gName, ",") & compID & ");")
            lbxGroups.Items.Clear()
            lbxGroups.Items.AddRange(objDB.GetValues("Select DISTINCT CONCAT(Name,CHAR(0),GroupID) From AgentGroups;").ToArray())

        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If Not lbxGroups.SelectedItems.Count > 0 Then Exit Sub
        If MsgBox("Delete Group?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Dim gID As Integer = getIDFromLBox(lbxGroups, -1)
        ' Removes every row carrying this GroupID, which deletes the group together with all of
        ' its memberships.
        objDB.Execute("Delete From AgentGroups Where GroupID=" & gID)
        lbxGroups.Items.Clear()
        lbxGroups.Items.AddRange(objDB.GetValues("Select DISTINCT CONCAT(Name,CHAR(0),GroupID) From AgentGroups;").ToArray())
        If lbxGroups.Items.Count > 0 Then lbxGroups.SelectedIndex = 0
    End Sub

    Private Sub btnAddC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddC.Click
        If Not (lbxGroups.SelectedItems.Count > 0 And lbxComputers.SelectedItems.Count > 0) Then Exit Sub

        Dim gID As Integer = getIDFromLBox(lbxGroups, -1)
        For Each i As Integer In lbxComputers.SelectedIndices
            Dim compID As Integer = getIDFromLBox(lbxComputers, i)

            ' The name is the selected group's text up to Chr(0), so "Servers" followed by Chr(0)
            ' and "7" yields "Servers". The new row carries the same name and ID as the others, so
            ' the DISTINCT list still shows one entry.
            objDB.Execute("Insert Into AgentGroups (GroupID,Name,ComputerID) Values(" & gID & "," & CheckString(lbxGroups.SelectedItem.ToString.Substring(0, lbxGroups.SelectedItem.ToString.IndexOf(Chr(0))), ",") & compID & ");")
        Next
        ' Refreshes both lists, so the added computers move from the candidates to the members.
        DisplayData()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Not (lbxGroups.SelectedItems.Count > 0 And lbxMembers.SelectedItems.Count > 0) Then Exit Sub

        Dim gID As Integer = getIDFromLBox(lbxGroups, -1)
        For Each i As Integer In lbxMembers.SelectedIndices
            Dim compID As Integer = getIDFromLBox(lbxMembers, i)
            ' Deleting a group's last member removes its last row, and the group then disappears
            ' the next time the group list is reloaded.
            objDB.Execute("Delete From AgentGroups Where GroupID=" & gID & " AND ComputerID=" & compID)
        Next
        DisplayData()
    End Sub

    Private Sub frmAgentGroups_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs the connection close, bounds save, tooltip disposal and window-registry notice in
        ' that sequence on every close.
        objDB.Close()
        Settings.setObjectBounds(Me)
        tTip.Dispose()
        g_OpenWindows.Close(sender, e)
    End Sub

    Private Sub cbxClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        cbxLocations.BeginUpdate()
        cbxLocations.Items.Clear()
        ' The location list is reset on each client change, and index 0 means no location is
        ' chosen.
        cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")
        Try
            If (cbxClients.SelectedIndex > 0) Then
                cbxLocations.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" & GetIDFromCombo(cbxClients) & " order by Name").ToArray())
            End If
        Catch ex As Exception
            ' On a query failure the error is logged and the combo keeps only the placeholder
            ' entry.
            LogEvent(ex.Message)
        End Try

        ' Selecting index 0 raises cbxLocations_SelectedIndexChanged, which clears lbxComputers.
        cbxLocations.SelectedIndex = 0
        cbxLocations.EndUpdate()
    End Sub

    Private Sub cbxLocations_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxLocations.SelectedIndexChanged
        lbxComputers.Items.Clear()
        ' Computers are listed only when both a real location and a group are selected.
        If Not (cbxLocations.SelectedIndex > 0 And lbxGroups.SelectedItems.Count > 0) Then Exit Sub

        Try

            Dim gID As Integer = getIDFromLBox(lbxGroups, -1)

            If (cbxLocations.SelectedIndex > 0) Then
                ' NOT IN leaves out computers already in the group, so none is offered twice for
                ' the same GroupID.
                lbxComputers.Items.AddRange(objDB.GetValues("select CONCAT(Computers.Name,' - ',Clients.Name,CHAR(0),Computers.ComputerID) from computers  left join Clients on Computers.ClientID=Clients.ClientID where Computers.ComputerID NOT IN (Select ComputerID from AgentGroups where GroupID=" & gID & ") and Computers.locationid=" & GetIDFromCombo(cbxLocations) & " order by Computers.Name").ToArray())
            End If
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If Not lbxGroups.SelectedItems.Count > 0 Then Exit Sub
        Dim gID As Integer = getIDFromLBox(lbxGroups, -1)
        Dim newGname As String = InputBox("Change Group Name", , lbxGroups.SelectedItems(0).ToString())
        If newGname <> lbxGroups.SelectedItems(0).ToString() And newGname.Length > 0 Then
            ' Updates every row of the group so that all member rows keep the same name.
            objDB.Execute("Update AgentGroups set Name=" & CheckString(newGname, " Where GroupID=") & gID)
        End If
        ' The list is reloaded whether or not the name changed, and the selection returns to the
        ' first group.
        lbxGroups.Items.Clear()
        lbxGroups.Items.AddRange(objDB.GetValues("Select DISTINCT CONCAT(Name,CHAR(0),GroupID) From AgentGroups;").ToArray())
        If lbxGroups.Items.Count > 0 Then lbxGroups.SelectedIndex = 0

    End Sub


End Class
