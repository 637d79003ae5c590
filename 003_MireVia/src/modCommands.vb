Imports MySql.Data.MySqlClient

''' <summary>
''' Commands for the agents, queued in table commands for the Dataserver to hand out, and the
''' menu actions of the lists that send them (alerts, technicians' messages, agents, custom
''' commands, out-dated agents, network device ports, contacts).
''' </summary>
Module modCommands

    ''' <summary>
    ''' Queues Command with Parameters for ComputerID as a new row (CmdID -1) or sends an existing
    ''' row CmdID again, with the given Status and Output (0 and "" for a new command); FastTalk asks
    ''' the agent to fetch it at once. Returns the CmdID, or 0 when the technician's command level
    ''' does not allow the command or there is no computer.
    ''' </summary>
    Friend Function sendCommand(ByVal ComputerID As Integer, ByVal Command As Integer, ByVal Parameters As String, ByVal CmdID As Integer, ByVal FastTalk As Boolean, ByVal Status As Integer, ByVal Output As String) As Integer
        If ComputerID <= 0 Then Return 0
        If Not g_CommandSec.CheckCommand(Command) Then
            MsgBox("You are not allowed to send the command " & getCommandName(Command) & ".", MsgBoxStyle.Exclamation)
            Return 0
        End If
        Dim objdb As New db
        Try
            Dim prm() As MySqlParameter = {New MySqlParameter("@ComputerID", ComputerID), New MySqlParameter("@Command", Command), New MySqlParameter("@Parameters", If(Parameters, "")), _
                                           New MySqlParameter("@Status", Status), New MySqlParameter("@Output", If(Output, "")), New MySqlParameter("@FastTalk", If(FastTalk, 1, 0)), New MySqlParameter("@CmdID", CmdID)}
            If CmdID > 0 Then
                MySqlHelper.ExecuteNonQuery(objdb.OpenConn(), "Update commands Set ComputerID=@ComputerID,Command=@Command,Parameters=@Parameters,Status=@Status,Output=@Output,fasttalk=@FastTalk Where CmdID=@CmdID", prm)
                Return CmdID
            End If
            Using cmd As New MySqlCommand("Insert Into commands (ComputerID,Command,Parameters,Status,Output,fasttalk) Values(@ComputerID,@Command,@Parameters,@Status,@Output,@FastTalk)", objdb.OpenConn())
                cmd.Parameters.AddRange(prm)
                cmd.ExecuteNonQuery()
                Return CInt(cmd.LastInsertedId)
            End Using
        Finally
            objdb.Close()
        End Try
    End Function

    ''' <summary>
    ''' The handler of the menu items that act on a list: the item's text says what to do, the
    ''' list the menu belongs to says on what.
    ''' </summary>
    Friend Sub sendCommand(ByVal sender As Object, ByVal e As EventArgs)
        Dim mnu As MenuItem = TryCast(sender, MenuItem)
        If mnu Is Nothing Then Exit Sub
        Dim ctl As Control = Nothing
        If mnu.GetContextMenu IsNot Nothing Then ctl = mnu.GetContextMenu.SourceControl
        Dim lv As ListView = TryCast(ctl, ListView)
        Dim objdb As New db
        Try
            Select Case mnu.Text
                Case "Send Message"
                    Dim strMsg As String = InputBox("Message:", "Send Message").Replace("|", " ").Replace("~", " ")
                    If strMsg.Trim = "" Then Exit Sub
                    For Each id As Integer In SelectedTags(lv)
                        Execute(objdb, "Update users_extend Set Messages=CONCAT(Messages,'|',@Msg) Where UserID=@ID", New MySqlParameter("@Msg", g_Permissions.UserID & "~" & Now.ToString("yyyy-MM-dd HH:mm") & "~" & strMsg), New MySqlParameter("@ID", id))
                    Next
                Case "Clear Messages"
                    Execute(objdb, "Update users_extend Set Messages='' Where UserID=@ID", New MySqlParameter("@ID", g_Permissions.UserID))
                Case "Delete Alert", "Delete All"
                    For Each id As Integer In SelectedTags(lv, mnu.Text = "Delete All")
                        Execute(objdb, "Delete From alerts Where AlertID=@ID", New MySqlParameter("@ID", id))
                    Next
                Case "Ignore Alert"
                    ' The agent that raised the alert (its name is the alert's source) no longer checks this computer.
                    For Each id As Integer In SelectedTags(lv)
                        Execute(objdb, "Insert Ignore Into agentignore (AgentID,ComputerID) Select agents.AgentID,alerts.ComputerID From alerts Join agents On agents.Name=alerts.Source Where alerts.AlertID=@ID", New MySqlParameter("@ID", id))
                        Execute(objdb, "Delete From alerts Where AlertID=@ID", New MySqlParameter("@ID", id))
                    Next
                Case "Create Ticket"
                    For Each id As Integer In SelectedTags(lv)
                        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset(objdb.OpenConn(), "Select alerts.ComputerID,IFNULL(computers.ClientID,0),alerts.Source,alerts.Message From alerts Left Join computers On computers.ComputerID=alerts.ComputerID Where AlertID=@ID", New MySqlParameter("@ID", id)).Tables(0).Rows
                        If rows.Count = 0 Then Continue For
                        Dim r As DataRow = rows(0)
                        Dim intTicketID As Integer = modTicket.CreateTicket(CInt(r(1)), CInt(r(0)), 0, "", "", Left(r(2).ToString & ": " & r(3).ToString, 100), 10, objdb.Conn, 1, 0)
                        modTicket.CreateTicketItem(intTicketID, 1, r(3).ToString, "", g_Permissions.UserID, CInt(r(1)), 0, objdb.Conn, Nothing, "", "", 1)
                        If CBool(g_configWindows("OpenTicket")) Then objFrmMain.OpenWindow_Ticket(intTicketID, Nothing)
                    Next
                Case "Run Now"
                    ' The database agent is made due, so the monitoring service runs it on its next pass.
                    For Each id As Integer In SelectedTags(lv)
                        Execute(objdb, "Update agents Set LastScan=DATE_SUB(NOW(),INTERVAL `interval` SECOND) Where AgentID=@ID", New MySqlParameter("@ID", id))
                    Next
                Case "Force Update"
                    For Each id As Integer In SelectedTags(lv)
                        sendCommand(id, RemoteCommandIDs.UpdateAgent, "", -1, False, 0, "")
                    Next
                Case "Connect"
                    If lv IsNot Nothing AndAlso lv.SelectedItems.Count > 0 Then
                        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = PortURL(lv.SelectedItems(0).Tag.ToString, CInt(Val(lv.SelectedItems(0).Text)))})
                    End If
                Case Else
                    Dim node As TreeNode = objFrmMain.getSelectedNode(sender, e)
                    If mnu.Text.IndexOf(Chr(0)) > -1 Then
                        If node IsNot Nothing Then SendCustomCommand(CInt(mnu.Text.Substring(mnu.Text.IndexOf(Chr(0)) + 1)), node, objdb)
                    ElseIf node IsNot Nothing Then
                        ' The contacts' menu: a new e-mail to the selected contact.
                        Dim strEmail As String = GetParamValue(objdb, "Select Email From contacts Where ContactID=@ID", "", New MySqlParameter("@ID", CInt(node.Tag)))
                        If strEmail <> "" Then LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "mailto:" & strEmail})
                    End If
            End Select
            RefreshList(ctl)
        Catch ex As Exception
            g_Logger.LogEvent("sendCommand " & mnu.Text & " " & ex.Message, Nothing)
        Finally
            objdb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends custom command CustomID (its program and arguments as "program!!!arguments") to the
    ''' computer of the node, or to every computer of the location or client node.
    ''' </summary>
    Private Sub SendCustomCommand(ByVal CustomID As Integer, ByVal node As TreeNode, ByVal objdb As db)
        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset(objdb.OpenConn(), "Select Command,Parameters From customcommands Where ID=@ID", New MySqlParameter("@ID", CustomID)).Tables(0).Rows
        If rows.Count = 0 Then Exit Sub
        Dim strColumn As String = Choose(Math.Min(Math.Max(node.Level, 1), 3), "ClientID", "LocationID", "ComputerID").ToString
        For Each r As DataRow In MySqlHelper.ExecuteDataset(objdb.OpenConn(), "Select ComputerID From computers Where " & strColumn & "=@ID", New MySqlParameter("@ID", CInt(node.Tag))).Tables(0).Rows
            sendCommand(CInt(r(0)), CustomID, rows(0)(0).ToString & "!!!" & rows(0)(1).ToString, -1, False, 0, "")
        Next
    End Sub

    ''' <summary>The address a port of a network device is opened with.</summary>
    Private Function PortURL(ByVal Address As String, ByVal Port As Integer) As String
        Select Case Port
            Case 22 : Return "ssh://" & Address
            Case 23 : Return "telnet://" & Address
            Case 443 : Return "https://" & Address
            Case Else : Return "http://" & Address & ":" & Port
        End Select
    End Function

    Private Sub Execute(ByVal objdb As db, ByVal SQL As String, ByVal ParamArray Params() As MySqlParameter)
        MySqlHelper.ExecuteNonQuery(objdb.OpenConn(), SQL, Params)
    End Sub

    ''' <summary>The IDs in the Tags of the list's selected items, or of all its items.</summary>
    Private Function SelectedTags(ByVal lv As ListView, Optional ByVal All As Boolean = False) As List(Of Integer)
        Dim lst As New List(Of Integer)
        If lv IsNot Nothing Then
            For Each itm As ListViewItem In If(All, CType(lv.Items, IEnumerable), lv.SelectedItems)
                lst.Add(CInt(itm.Tag))
            Next
        End If
        Return lst
    End Function

    ''' <summary>Shows the change in the window the list belongs to.</summary>
    Private Sub RefreshList(ByVal ctl As Control)
        If ctl Is Nothing Then Exit Sub
        Dim frm As Form = ctl.FindForm
        If TypeOf frm Is frmAlerts Then CType(frm, frmAlerts).displayData()
        If TypeOf frm Is frmAgentsList Then CType(frm, frmAgentsList).displayData()
    End Sub

End Module
