' Builds and runs a per-user menu of time slips kept in the Timers table. RefreshMenus reloads the
' user's timers together with their ticket subjects, rebuilds the menu under the stored MenuItem
' and indexes each item by timer id. TimersClick handles every item click, whether it comes from
' this menu or from a list view's context menu. It finds the timer id and the action, changes the
' database and then calls RefreshMenus so the menu matches the table again. Each item's text is a
' label, then ChrW(0), then the timer id, and the action is the first five characters of that
' text.
Imports System.Globalization

Public Class clsTimers
    ''' <summary>
    ''' Maps a timer id (Integer) to its menu item. It is emptied and refilled on every refresh, and
    ''' the Start branch reads it.
    ''' </summary>
    Private Timers As New Hashtable
    Private m_mniTimers As MenuItem

    ''' <summary>
    ''' Keeps the menu item whose caption and children RefreshMenus rewrites on every call.
    ''' </summary>
    Public Sub New(ByVal mniTimers As System.Windows.Forms.MenuItem)
        MyBase.New()
        m_mniTimers = mniTimers
    End Sub


    ''' <summary>
    ''' Rebuilds from scratch on each call. It clears the id map, resets the caption and removes
    ''' every status bar panel after the first. If any timer is running, the caption changes to the
    ''' bracketed form.
    ''' </summary>
    Friend Sub RefreshMenus(ByRef objdb As db)
        Dim strName As String
        Dim ASlips As System.Data.DataSet
        Timers.Clear()
        m_mniTimers.Text = "Active TimeSlips"
        Do While objFrmMain.barStatus.Panels.Count > 1
            objFrmMain.barStatus.Panels.RemoveAt(1)
        Loop


        m_mniTimers.MenuItems.Clear()
        ' This item carries id 0 after ChrW(0), so TimersClick reads selection 0, and its first
        ' five characters, "Add N", select the add branch.
        m_mniTimers.MenuItems.Add("Add New Timer" & ChrW(0) & "0", AddressOf TimersClick)
        m_mniTimers.MenuItems.Add("-")

        ' Column 0 is the ticket subject, column 1 the timer id and column 2 the running flag.
        ' Because of the join, only timers whose ticket row exists are listed.
        ASlips = objdb.ExecuteDataTable("Select Tickets.Subject,Timers.TimerID,Timers.Running From Timers,Tickets Where Timers.TicketID=Tickets.TicketID and  Timers.UserID=" & g_Permissions.UserID)
        If Not ASlips Is Nothing AndAlso ASlips.Tables(0).Rows.Count > 0 Then
            Dim Slip As DataRow
            For Each Slip In ASlips.Tables(0).Rows
                Dim mmi As New MenuItem(Slip(0).ToString & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                ' A running timer becomes a checked item with no submenu, so clicking it stops the
                ' timer. A stopped timer gets the five action subitems, each carrying its id.
                If CInt(Slip(2)) = 1 Then
                    mmi.Checked = True
                    m_mniTimers.Text = "[Active TimeSlips]"
                Else
                    mmi.MenuItems.Add("Start" & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                    mmi.MenuItems.Add("Notes" & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                    mmi.MenuItems.Add("Finish" & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                    mmi.MenuItems.Add("Delete" & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                    mmi.MenuItems.Add("Properties" & ChrW(0) & Slip(1).ToString, AddressOf TimersClick)
                End If
                ' The key is the timer id converted to Integer, which is how the Start branch
                ' looks the item up.
                Timers.Add(CType(Slip(1), Integer), mmi)
                m_mniTimers.MenuItems.Add(mmi)
            Next
        End If
        ASlips = Nothing


        ' If a window is open under this key in g_OpenWindows, it is cast to frmUserDash and told
        ' to reload its slips, so it stays in step with the menu.
        strName = "AgentWizard\AgentWizard"
        If g_OpenWindows.List.ContainsKey(strName) Then
            Dim frmtemp As frmUserDash = CType(g_OpenWindows.List.Item(strName), frmUserDash)
            frmtemp.GetASlips(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' For a context-menu click, the timer id is the Tag of the first selected list item (0 if
    ''' nothing is selected), and the list's form becomes the dialog owner. For a menu click, the id
    ''' is the text after ChrW(0), and the main form is the owner. For example, "Start" &amp;
    ''' ChrW(0) &amp; "17" gives 17.
    ''' </summary>
    Friend Sub TimersClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim strAction As String
        Dim m_frmTimer As frmTimerDialog
        Dim intResponse As DialogResult
        Dim intSelection As Integer
        Dim mni As MenuItem = CType(sender, MenuItem)
        Dim frmCaller As Form
        Dim ParentListView As ListView

        If Not mni.GetContextMenu Is Nothing Then
            ParentListView = CType(mni.GetContextMenu.SourceControl, ListView)
            If ParentListView.SelectedItems.Count > 0 Then
                intSelection = CType(ParentListView.SelectedItems(0).Tag, Integer)
            Else
                intSelection = 0
            End If
            frmCaller = CType(mni.GetContextMenu.SourceControl.FindForm, Form)
        Else
            intSelection = CType(mni.Text.Substring(mni.Text.IndexOf(ChrW(0)) + 1), Integer)
            frmCaller = objFrmMain
        End If

        ' Opens a connection for this click only; it is closed at ExitHere.
        Dim objdb As New db
        ' The action prefixes are "Add N", "Finis", "Start", "Notes", "Prope", "Delet" and "Stop "
        ' (with a trailing space). A checked item is a running timer, whose text is its ticket
        ' subject, so it goes to Case Else whatever that subject begins with.
        strAction = If(mni.Checked, "", mni.Text.Substring(0, 5))
        Select Case strAction
            Case "Add N"
                ' Refuses to add a timer when the user has any timer whose TimerStart is more than
                ' a day old, that is, when the count is 1 or more.
                If CType(objdb.GetValue("Select Count(*) From Timers Where TimerStart < DATE_ADD(NOW(),INTERVAL -1 DAY) and  UserID=" & g_Permissions.UserID, "0"), Integer) < 1 Then
                    m_frmTimer = New frmTimerDialog(0)
                    intResponse = m_frmTimer.ShowDialog(frmCaller)
                    Dim intStatus As String
                    ' OK inserts a running timer (Running=1), Yes inserts a stopped one
                    ' (Running=0), and any other result leaves without changes.
                    Select Case intResponse
                        Case DialogResult.OK
                            intStatus = "1"
                        Case DialogResult.Yes
                            intStatus = "0"
                        Case Else
                            'cancel
                            GoTo ExitHere
                    End Select
                    Dim TicketID As Integer
                    ' Index 0 means no ticket, so nothing is inserted. The id is what follows the
                    ' ChrW(0) of the item "Printer down" & ChrW(0) & "482" (under Mono the box's Text
                    ' keeps the part after ChrW(0), so its length can't be used).
                    If m_frmTimer.cbxTicket.SelectedIndex <> 0 Then
                        TicketID = GetIDFromCombo(m_frmTimer.cbxTicket)
                        ' Val reads the leading number of the minutes text, so "15 min" gives 15
                        ' and "" gives 0. The invariant culture writes any decimal with a dot.
                        objdb.Execute("Insert Into Timers (UserID,TicketID,StartTime,Running,TimerStart,Minutes,Notes) Values(" & g_Permissions.UserID & "," & TicketID & ",NOW()," & intStatus & ",NOW()," & Val(m_frmTimer.txtMinutes.Text).ToString(CultureInfo.InvariantCulture) & "," & CheckString(m_frmTimer.txtNotes.Text, ");"))
                        RefreshMenus(objdb)
                    End If
                Else
                    MsgBox("You must complete your timeslips from yesterday before starting new ones")
                End If
            Case "Finis"
                ' Stops the timer first, only if it is running, and adds the elapsed time in
                ' minutes. For example, a start 750 seconds ago adds 750/60 = 12.5.
                objdb.Execute("Update Timers Set Minutes=Minutes+(TIME_TO_SEC(TIMEDIFF(Now(),TimerStart))/60),Running=0 where Running=1 and TimerID=" & intSelection)

                m_frmTimer = New frmTimerDialog(intSelection)
                m_frmTimer.btnOK.Visible = False
                m_frmTimer.cbxTimeCategory.Visible = True
                m_frmTimer.lblTimeCategory.Visible = True
                m_frmTimer.chkFinishTicket.Visible = True
                m_frmTimer.chkSendResponse.Visible = True

                intResponse = m_frmTimer.ShowDialog(frmCaller)

                ' Only Yes goes on. The finish box takes priority over the response box, and if
                ' neither is ticked a note item is used. In each case the ticket and client ids
                ' are looked up from the timer before the ticket item is created.
                If intResponse = DialogResult.Yes Then
                    Dim intTicketID As Integer
                    If m_frmTimer.chkFinishTicket.Checked Then
                        intTicketID = CType(objdb.GetValue("Select TicketID From Timers where TimerID=" & intSelection, "-9999"), Integer)
                        intTicketID = CreateTicketItem(intTicketID, TicketDataTypes.Completed, m_frmTimer.txtNotes.Text, "", g_Permissions.UserID, CType(objdb.GetValue("Select Tickets.ClientID From Timers Join Tickets on  Timers.Ticketid=Tickets.TicketID where Timers.TimerID=" & intSelection, "-9999"), Integer), m_frmTimer.txtMinutes.Text, objdb.Conn, Nothing, "", "", GetIDFromCombo(m_frmTimer.cbxTimeCategory))
                    ElseIf m_frmTimer.chkSendResponse.Checked Then
                        intTicketID = CType(objdb.GetValue("Select TicketID From Timers where TimerID=" & intSelection, "-9999"), Integer)
                        intTicketID = CreateTicketItem(intTicketID, TicketDataTypes.Reply, m_frmTimer.txtNotes.Text, "", g_Permissions.UserID, CType(objdb.GetValue("Select Tickets.ClientID From Timers Join Tickets on  Timers.Ticketid=Tickets.TicketID where Timers.TimerID=" & intSelection, "-9999"), Integer), m_frmTimer.txtMinutes.Text, objdb.Conn, Nothing, "", "", GetIDFromCombo(m_frmTimer.cbxTimeCategory))
                    Else
                        intTicketID = CType(objdb.GetValue("Select TicketID From Timers where TimerID=" & intSelection, "-9999"), Integer)
                        intTicketID = CreateTicketItem(intTicketID, TicketDataTypes.AddChiveTimeItemLeftNote, m_frmTimer.txtNotes.Text, "", g_Permissions.UserID, CType(objdb.GetValue("Select Tickets.ClientID From Timers Join Tickets on  Timers.Ticketid=Tickets.TicketID where Timers.TimerID=" & intSelection, "-9999"), Integer), m_frmTimer.txtMinutes.Text, objdb.Conn, Nothing, "", "", GetIDFromCombo(m_frmTimer.cbxTimeCategory))
                    End If
                    g_Audit.AuditAction("", AuditCat.CreateTicketItem, intTicketID, objdb)
                    ' The timer row is deleted only after the ticket item has been created and
                    ' audited.
                    objdb.Execute("Delete From Timers Where TimerID=" & intSelection)
                    RefreshMenus(objdb)
                End If

            Case "Start"
                ' The update affects only a stopped timer. The cached item is then marked running,
                ' and a failure there, such as an id missing from the map, is ignored because
                ' RefreshMenus rebuilds the menu anyway.
                objdb.Execute("Update Timers Set TimerStart=Now(),Running=1 where Running=0 and TimerID=" & intSelection.ToString)
                Try
                    Dim m As MenuItem = CType(Timers(intSelection), MenuItem)
                    m.MenuItems.Clear()
                    m.Checked = True
                Catch
                End Try
                RefreshMenus(objdb)
            Case "Notes", "Prope"
                m_frmTimer = New frmTimerDialog(intSelection)
                intResponse = m_frmTimer.ShowDialog(frmCaller)

                ' OK saves the fields and sets Running=1 without changing TimerStart; Yes saves
                ' the same fields and leaves Running as it was.
                If intResponse = DialogResult.OK Then
                    Dim intTicketID As Integer = GetIDFromCombo(m_frmTimer.cbxTicket)
                    objdb.Execute("Update Timers Set Running=1,Notes=" & CheckString(m_frmTimer.txtNotes.Text, ",") & "Minutes=" & Val(m_frmTimer.txtMinutes.Text).ToString(CultureInfo.InvariantCulture) & ",TicketID=" & intTicketID & " Where TimerID=" & intSelection)
                ElseIf intResponse = DialogResult.Yes Then
                    Dim intTicketID As Integer = GetIDFromCombo(m_frmTimer.cbxTicket)
                    objdb.Execute("Update Timers Set Notes=" & CheckString(m_frmTimer.txtNotes.Text, ",") & "Minutes=" & Val(m_frmTimer.txtMinutes.Text).ToString(CultureInfo.InvariantCulture) & ",TicketID=" & intTicketID & " Where TimerID=" & intSelection)
                Else
                    GoTo ExitHere
                End If
                RefreshMenus(objdb)
            Case "Delet"
                objdb.Execute("Delete From Timers Where TimerID=" & intSelection)
                RefreshMenus(objdb)
            Case "Stop "
                ' Runs the same stop-and-add-minutes update as Finish, with no dialog.
                objdb.Execute("Update Timers Set Minutes=Minutes+(TIME_TO_SEC(TIMEDIFF(Now(),TimerStart))/60),Running=0 where Running=1 and TimerID=" & intSelection)
                RefreshMenus(objdb)
            Case Else
                ' A checked item is a running timer. The click stops it and restores its five
                ' subitems before the menu is rebuilt.
                If mni.Checked Then 'Stopping
                    objdb.Execute("Update Timers Set Minutes=Minutes+(TIME_TO_SEC(TIMEDIFF(Now(),TimerStart))/60),Running=0 where Running=1 and TimerID=" & intSelection)
                    mni.Checked = False
                    mni.MenuItems.Add("Start" & ChrW(0) & intSelection, AddressOf TimersClick)
                    mni.MenuItems.Add("Notes" & ChrW(0) & intSelection, AddressOf TimersClick)
                    mni.MenuItems.Add("Finish" & ChrW(0) & intSelection, AddressOf TimersClick)
                    mni.MenuItems.Add("Delete" & ChrW(0) & intSelection, AddressOf TimersClick)
                    mni.MenuItems.Add("Properties" & ChrW(0) & intSelection, AddressOf TimersClick)
                    RefreshMenus(objdb)
                End If
        End Select
' The cancel paths jump here so the connection is closed on them as well.
ExitHere:
        objdb.Close()
        m_frmTimer = Nothing
    End Sub

End Class
