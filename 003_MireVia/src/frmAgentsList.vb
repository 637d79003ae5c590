''' <summary>
''' Shows the monitoring agents stored in the database in three ListViews on a tab control: rows
''' with CheckAction 0, rows above 4, and rows from 1 to 4, the last two joined with h_Agents for
''' check statistics. Load restores the window bounds, creates the tooltip, fills all three lists
''' through displayData and starts the timer. The timer, F5 and the Refresh menu then refill the
''' lists through the exception-logging displayData overload. Each refill also rebuilds the context
''' menus and disposes the previous ones. objDB runs the list queries while objDB2 answers the
''' port-name lookups made inside the row loops, and Closing saves the bounds and closes both.
''' </summary>
Public Class frmAgentsList
	Inherits System.Windows.Forms.Form
	Private objDB As New db
	''' <summary>
	''' A second connection, so port-name lookups can run while the loops are still reading rows
	''' fetched through objDB.
	''' </summary>
	Private objDB2 As New db

	''' <summary>
	''' Created in refreshToolTips during Load; the mouse handlers and Closing rely on it already
	''' existing.
	''' </summary>
	Private tTip As ToolTip

	Private hRefreshIcon As IntPtr = IntPtr.Zero

	Private Sub tabAlerts_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tabAlerts.MouseMove
		Try
			Dim tabCtrl As TabControl = DirectCast(sender, TabControl)
			' Shows the ToolTipText of the tab page under the pointer, found by
			' modMainHelper.TestTab; any exception is ignored so hovering never raises an error.
			tTip.SetToolTip(tabCtrl, tabCtrl.TabPages(modMainHelper.TestTab(tabCtrl, New Point(e.X, e.Y))).ToolTipText)
		Catch
		End Try


	End Sub

	Private Sub TabControl1_MouseLeave(sender As Object, e As EventArgs) Handles tabAlerts.MouseLeave
		Try
			Dim tabCtrl As TabControl = DirectCast(sender, TabControl)
			' Clears the tooltip so the text of the last hovered tab does not linger once the
			' pointer leaves the control.
			tTip.SetToolTip(tabCtrl, Nothing)
		Catch
		End Try
	End Sub
	Private Sub refreshToolTips()
		With Me
			tTip = New ToolTip()
			' Tooltips are still created when disabled in g_configWindows, but made inactive so
			' SetToolTip calls elsewhere need no checks.
			If CBool(g_configWindows("ShowToolTips")) = False Then
				tTip.Active = False
			End If
		End With
	End Sub

	Private Sub frmAlerts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Saves the bounds before closing so getObjectBounds can restore them on the next Load;
		' the tooltip and both connections are released after the form is unregistered.
		Settings.setObjectBounds(Me)
		g_OpenWindows.Close(sender, e)
		tTip.Dispose()
		objDB.Close()
		objDB2.Close()
	End Sub

	Private Sub frmAlerts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' KeyPreview lets the form's KeyUp see F5 even when a ListView or the tab control has
		' focus.
		Me.KeyPreview = True
		Settings.getObjectBounds(Me)
		refreshToolTips()
		displayData()
		' The timer starts only after the first fill, so a tick cannot refresh half-built lists.
		tmrAlert.Enabled = True
		tmrAlert.Start()
	End Sub
	Sub buildMenus()
		Dim cMenu As New ContextMenu()


		' ImageList1 must hold at least 7 images.
		Dim refreshicon As Icon = MenuIcon(ImageList1, 6, hRefreshIcon)
		' The Refresh item calls the EventHandler overload of displayData, so a failed refresh
		' from the menu is logged rather than thrown.
		Dim menuItem As MenuItem = New clsIconMenu("Refresh", New EventHandler(AddressOf displayData), Shortcut.None, refreshicon)
		cMenu.MenuItems.Add(menuItem)

		' buildMenus runs on every refresh, so the old menu is disposed before it is replaced.
		If tabAlerts.ContextMenu IsNot Nothing Then tabAlerts.ContextMenu.Dispose()
		tabAlerts.ContextMenu = cMenu

		'Create task menu for this list
		cMenu = New ContextMenu()

		'Run Now button
		menuItem = New MenuItem()
		menuItem.Text = "Run Now"
		' Only the database-agent list gets this Run Now menu; modCommands.sendCommand receives
		' the clicked MenuItem as sender.
		AddHandler menuItem.Click, AddressOf modCommands.sendCommand
		cMenu.MenuItems.Add(menuItem)


		If lstDAgentDisplay.ContextMenu IsNot Nothing Then lstDAgentDisplay.ContextMenu.Dispose()
		lstDAgentDisplay.ContextMenu = cMenu

	End Sub
	''' <summary>
	''' Refills the three lists in order and then rebuilds the menus. Exceptions are not caught
	''' here: they reach the caller, and the Finally blocks in getSAgents and getNAgents still end
	''' their updates.
	''' </summary>
	Friend Sub displayData()
		getDAgents()
		getSAgents()

		getNAgents()

		buildMenus()

	End Sub
	''' <summary>
	''' This overload matches the EventHandler signature so the Refresh menu item can call
	''' displayData. It catches and logs exceptions, for the menu, F5 and the timer alike.
	''' </summary>
	Private Sub displayData(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			displayData()
		Catch ex As Exception
			' Logs the failing method's name and the message; the lists stay in whatever state the
			' failed refill left them.
			g_Logger.LogEvent(ex.TargetSite.Name & " " & ex.Message, Nothing)
		End Try

	End Sub

	Sub getDAgents()
		Dim objListItem As ListViewItem
		Dim objListSubItem As ListViewItem.ListViewSubItem
		Dim dr As DataRow
		Dim l_ds As DataSet
		Dim l_string As String
		Dim lvwColor As Drawing.Color
		Dim l_interval As Integer
		Dim e As Exception

		With lstDAgentDisplay
			.Items.Clear()
			.GridLines = True
			' Clearing the sorter returns the rows to the query's order; a column click sets it
			' again through SetListViewSorter.
			.ListViewItemSorter = Nothing
			.BeginUpdate()
		End With
		' Database agents are rows with CheckAction 0, ordered by interval and then by name.
		l_ds = objDB.ExecuteDataTable("Select * from Agents where Agents.CheckAction = 0 order by Agents.`interval`,Agents.Name")

		If l_ds IsNot Nothing AndAlso l_ds.Tables(0).Rows.Count > 0 Then

			For Each dr In l_ds.Tables(0).Rows
				objListItem = lstDAgentDisplay.Items.Add(dr("Name").ToString)
				objListItem.Tag = dr("AgentID").ToString
				' lvwColor starts as the default, empty Color, so the first row gets WhiteSmoke,
				' the second Beige, and so on alternately.
				If lvwColor.Equals(System.Drawing.Color.WhiteSmoke) Then
					lvwColor = System.Drawing.Color.Beige
				Else
					lvwColor = System.Drawing.Color.WhiteSmoke
				End If
				objListItem.BackColor = lvwColor
				' Needed so the sub-items keep their own BackColor; otherwise the item's colour
				' would paint every cell.
				objListItem.UseItemStyleForSubItems = False
				objListSubItem = objListItem.SubItems.Add("DBase")
				objListSubItem.BackColor = lvwColor

				If CInt(dr("FailCount")) > 0 Then
					objListSubItem = objListItem.SubItems.Add("FAIL")
					' The status colour is stored in g_configColors as an ARGB integer; any
					' FailCount above zero counts as FAIL.
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentFail")))
				Else
					objListSubItem = objListItem.SubItems.Add("OK")
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentOK")))
				End If

				'Execution schedule
				l_string = "0"


				' Known intervals in seconds get a label; any other value is shown raw, so 900
				' reads "900 secs". 2419200 is 28 days, labelled "Monthly".
				l_interval = CInt(dr("interval"))
				Select Case l_interval
					Case 300
						l_string = "Every 5 mins"
					Case 3600
						l_string = "Every Hour"
					Case 43200
						l_string = "Every 12 Hours"
					Case 86400
						l_string = "Daily"
					Case 604800
						l_string = "Weekly"
					Case 1209600
						l_string = "Bi-Weekly"
					Case 2419200
						l_string = "Monthly"
					Case Else
						l_string = CStr(dr("interval")) & " secs"
				End Select

				objListSubItem = objListItem.SubItems.Add(l_string)
				objListSubItem.BackColor = lvwColor

				' If reading LastScan throws, an empty cell is still added so the later cells stay
				' in their columns.
				Try
					objListSubItem = objListItem.SubItems.Add(dr("LastScan").ToString)
					objListSubItem.BackColor = lvwColor
				Catch e
					objListSubItem = objListItem.SubItems.Add("")
					objListSubItem.BackColor = lvwColor
				End Try

				'Last Check (Last Data)
				objListSubItem = objListItem.SubItems.Add("")
				' These three empty cells give each row eight cells, the same count as the rows
				' built by getSAgents and getNAgents.
				objListSubItem.BackColor = lvwColor

				'Next Check
				objListSubItem = objListItem.SubItems.Add("")
				objListSubItem.BackColor = lvwColor


				'Reliablity
				objListSubItem = objListItem.SubItems.Add("")
				objListSubItem.BackColor = lvwColor

				objListSubItem = Nothing

				objListItem = Nothing

			Next
		End If

		setColumnWidth(lstDAgentDisplay)

		'Must call the EndUpdate method to enable redrawing of listview_ The BeginUpdate method disables the redrawing of the ListView.
		lstDAgentDisplay.EndUpdate()

	End Sub
	Sub getSAgents()
		Dim objListItem As ListViewItem
		Dim objListSubItem As ListViewItem.ListViewSubItem
		Dim dr As DataRow
		Dim l_ds As DataSet
		Dim l_string As String
		Dim lvwColor As Drawing.Color
		Dim l_computername As String
		Dim l_int As Integer
		Dim objTimeSpan As System.TimeSpan
		Dim objNewTimeSpan As System.TimeSpan
		Dim l_duration As Double
		Dim l_totalseconds As Double

		With lstSAgentDisplay
			.Items.Clear()
			.GridLines = True
			.ListViewItemSorter = Nothing
			.BeginUpdate()
		End With
		Try
		' Rows with CheckAction above 4 are joined with h_Agents for the Checks, Fails and date
		' columns, ordered by Where and then What.
		l_ds = objDB.ExecuteDataTable("Select * from Agents,h_Agents where Agents.AgentID=h_Agents.AgentID and Agents.CheckAction > 4 order by Agents.Where,Agents.What")

		If l_ds IsNot Nothing AndAlso l_ds.Tables(0).Rows.Count > 0 Then

			For Each dr In l_ds.Tables(0).Rows
				If CInt(dr("CheckAction")) = 6 Then
					' dr.Item(4) is read by position, so the column order returned by "Select *"
					' over the join matters here.
					l_computername = getComputerName(dr.Item(4))
					' A What value outside 1 to 5 leaves the name without a suffix.
					Select Case CInt(dr.Item("What"))
						Case 1
							l_computername &= ":File"
						Case 2
							l_computername &= ":Service"
						Case 3
							l_computername &= ":Disk"
						Case 4
							l_computername &= ":Registry"
						Case 5
							l_computername &= ":Process"
					End Select
				ElseIf CInt(dr("CheckAction")) = 5 Then

					l_computername = getComputerName(dr.Item(4)) & ":Perf"
				Else
					l_computername = dr("Where").ToString
				End If

				objListItem = lstSAgentDisplay.Items.Add(l_computername)
				objListItem.Tag = dr("AgentID").ToString
				If lvwColor.Equals(System.Drawing.Color.WhiteSmoke) Then
					lvwColor = System.Drawing.Color.Beige
				Else
					lvwColor = System.Drawing.Color.WhiteSmoke
				End If
				objListItem.BackColor = lvwColor
				objListItem.UseItemStyleForSubItems = False

				l_string = ""
				Select Case CInt(dr("CheckAction"))
					Case 5
						l_string = "PERF"
					Case 1
						l_string = "PING"
					Case 4
						l_string = "SNMP"
					Case 2
						' Looks up the port name by protocol number 6 (TCP) or, in the next case,
						' 17 (UDP); Val keeps only the leading number of What, so "80" gives port
						' 80.
						l_string = objDB2.GetValue("Select Name from ipservices where protocol=6 and port=" & CStr(Val(dr("What").ToString)), "-9999")
					Case 3
						l_string = objDB2.GetValue("Select Name from ipservices where protocol=17 and port=" & CStr(Val(dr("What").ToString)), "-9999")
					Case 6
						l_string = dr("DataOut").ToString
				End Select
				' A "-9999" result, the value passed as the second argument to GetValue, or any
				' text shorter than two characters, falls back to the raw What value.
				If l_string = "-9999" Or l_string.Length < 2 Then
					l_string = dr("What").ToString
				End If
				objListSubItem = objListItem.SubItems.Add(l_string)
				objListSubItem.BackColor = lvwColor

				If CInt(dr("FailCount")) > 0 Then
					' While failing, the elapsed time is measured from LastSuccessDate. While OK
					' it is measured from LastFailDate, so the column shows how long the current
					' state has held.
					objNewTimeSpan = Now.Subtract(CDate(dr("LastSuccessDate")))
					l_duration = objNewTimeSpan.TotalSeconds
					objListSubItem = objListItem.SubItems.Add("FAIL")
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentFail")))
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Days & "d " & objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					' Works out where the current interval stands. For example, with interval 300
					' and 1000 s elapsed, 1000 Mod 300 = 100, so the last check is shown as Now
					' minus 100 s and the next one as 200 s away, "0h 3m 20s".
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_duration Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(Now.AddSeconds(0 - CInt(l_duration Mod CInt(dr("interval")))).ToString)
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_duration Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					' Only hours, minutes and seconds are formatted for the countdown, unlike the
					' elapsed column, which includes days.
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					' Reliability is Checks/(Checks+Fails), rounded to three places and truncated
					' to a whole percent. For example, 2 checks and 1 fail give 0.667, 66.7 and
					' then "66%".
					objListSubItem = objListItem.SubItems.Add(Int(Math.Round(CInt(dr("Checks")) / (CInt(dr("Checks")) + CInt(dr("Fails"))), 3) * 100) & "%")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(dr("LastFailData").ToString)
					objListSubItem.BackColor = lvwColor
				Else
					' CDate throws on a null date, which leaves the loop; the Finally below still
					' calls EndUpdate.
					objNewTimeSpan = Now.Subtract(CDate(dr("LastFailDate")))
					l_totalseconds = objNewTimeSpan.TotalSeconds
					objListSubItem = objListItem.SubItems.Add("OK")
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentOK")))
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Days & "d " & objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_totalseconds Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(Now.AddSeconds(0 - CInt(l_totalseconds Mod CInt(dr("interval")))).ToString)
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_totalseconds Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(Int(Math.Round(CInt(dr("Checks")) / (CInt(dr("Checks")) + CInt(dr("Fails"))), 3) * 100) & "%")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(dr("LastSuccessData").ToString)
					objListSubItem.BackColor = lvwColor
				End If

				objListItem = Nothing


				l_int += 1
			Next
		End If

		setColumnWidth(lstSAgentDisplay)
		Finally
		'Must call the EndUpdate method to enable redrawing of listview_ The BeginUpdate method disables the redrawing of the ListView.
		lstSAgentDisplay.EndUpdate()
		End Try

	End Sub
	Sub getNAgents()
		Dim objListItem As ListViewItem
		Dim objListSubItem As ListViewItem.ListViewSubItem
		Dim dr As DataRow
		Dim l_ds As DataSet
		Dim l_string As String
		Dim lvwColor As Drawing.Color
		Dim l_computername As String
		Dim l_int As Integer
		Dim objTimeSpan As System.TimeSpan
		Dim objNewTimeSpan As System.TimeSpan
		Dim l_duration As Double
		Dim l_totalseconds As Double

		With lstNAgentDisplay
			.Items.Clear()
			.GridLines = True
			.ListViewItemSorter = Nothing
			.BeginUpdate()
		End With
		Try
		' Only CheckAction 1 to 4 is listed here, so the PING, TCP, UDP and SNMP cases below
		' apply; rows are ordered by Where and then What.
		l_ds = objDB.ExecuteDataTable("Select * from Agents,h_Agents where Agents.AgentID=h_Agents.AgentID and Agents.CheckAction > 0 and Agents.CheckAction < 5 order by Agents.Where,Agents.What")

		If l_ds IsNot Nothing AndAlso l_ds.Tables(0).Rows.Count > 0 Then

			For Each dr In l_ds.Tables(0).Rows
				If CInt(dr("CheckAction")) = 6 Then
					' dr.Item(4) is read by position from the "Select *" join, as in getSAgents.
					l_computername = getComputerName(dr.Item(4))
					Select Case CInt(dr.Item("What"))
						Case 1
							l_computername &= ":File"
						Case 2
							l_computername &= ":Service"
						Case 3
							l_computername &= ":Disk"
						Case 4
							l_computername &= ":Registry"
						Case 5
							l_computername &= ":Process"
					End Select
				ElseIf CInt(dr("CheckAction")) = 5 Then

					l_computername = getComputerName(dr.Item(4)) & ":Perf"
				Else
					l_computername = dr("Where").ToString
				End If

				objListItem = lstNAgentDisplay.Items.Add(l_computername)
				objListItem.Tag = dr("AgentID").ToString
				If lvwColor.Equals(System.Drawing.Color.WhiteSmoke) Then
					lvwColor = System.Drawing.Color.Beige
				Else
					lvwColor = System.Drawing.Color.WhiteSmoke
				End If
				objListItem.BackColor = lvwColor
				objListItem.UseItemStyleForSubItems = False

				l_string = ""
				Select Case CInt(dr("CheckAction"))
					Case 5
						l_string = "PERF"
					Case 1
						l_string = "PING"
					Case 4
						l_string = "SNMP"
					Case 2
						' TCP port-name lookup via objDB2; "-9999" or a name shorter than two
						' characters falls back to What below.
						l_string = objDB2.GetValue("Select Name from ipservices where protocol=6 and port=" & CStr(Val(dr("What").ToString)), "-9999")
					Case 3
						l_string = objDB2.GetValue("Select Name from ipservices where protocol=17 and port=" & CStr(Val(dr("What").ToString)), "-9999")
					Case 6
						l_string = dr("DataOut").ToString
				End Select
				If l_string = "-9999" Or l_string.Length < 2 Then
					l_string = dr("What").ToString
				End If
				objListSubItem = objListItem.SubItems.Add(l_string)
				objListSubItem.BackColor = lvwColor

				If CInt(dr("FailCount")) > 0 Then
					' Elapsed time since the last success while failing, or since the last failure
					' while OK.
					objNewTimeSpan = Now.Subtract(CDate(dr("LastSuccessDate")))
					l_duration = objNewTimeSpan.TotalSeconds
					objListSubItem = objListItem.SubItems.Add("FAIL")
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentFail")))
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Days & "d " & objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					' Next check is interval minus (elapsed Mod interval); e.g. interval 3600 with
					' 4000 s elapsed gives 400 s, so the next check is 3200 s away.
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_duration Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(Now.AddSeconds(0 - CInt(l_duration Mod CInt(dr("interval")))).ToString)
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_duration Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					' Same reliability percentage as in getSAgents, truncated after rounding to
					' three places.
					objListSubItem = objListItem.SubItems.Add(Int(Math.Round(CInt(dr("Checks")) / (CInt(dr("Checks")) + CInt(dr("Fails"))), 3) * 100) & "%")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(dr("LastFailData").ToString)
					objListSubItem.BackColor = lvwColor
				Else
					objNewTimeSpan = Now.Subtract(CDate(dr("LastFailDate")))
					l_totalseconds = objNewTimeSpan.TotalSeconds
					objListSubItem = objListItem.SubItems.Add("OK")
					objListSubItem.BackColor = Drawing.Color.FromArgb(CInt(g_configColors("AgentOK")))
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Days & "d " & objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_totalseconds Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(Now.AddSeconds(0 - CInt(l_totalseconds Mod CInt(dr("interval")))).ToString)
					objListSubItem.BackColor = lvwColor
					objTimeSpan = New TimeSpan(0, 0, CInt(dr("interval")) - CInt(l_totalseconds Mod CInt(dr("interval"))))
					objNewTimeSpan = objTimeSpan
					objListSubItem = objListItem.SubItems.Add(objNewTimeSpan.Hours & "h " & objNewTimeSpan.Minutes & "m " & objNewTimeSpan.Seconds & "s")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(Int(Math.Round(CInt(dr("Checks")) / (CInt(dr("Checks")) + CInt(dr("Fails"))), 3) * 100) & "%")
					objListSubItem.BackColor = lvwColor
					objListSubItem = objListItem.SubItems.Add(dr("LastSuccessData").ToString)
					objListSubItem.BackColor = lvwColor
				End If

				objListItem = Nothing


				l_int += 1
			Next
		End If

		setColumnWidth(lstNAgentDisplay)
		Finally
		'Must call the EndUpdate method to enable redrawing of listview_ The BeginUpdate method disables the redrawing of the ListView.
		lstNAgentDisplay.EndUpdate()
		End Try

	End Sub
	''' <summary>
	''' The timer fires every 120000 ms (two minutes).
	''' </summary>
	Private Sub tmrAlert_Tick(sender As Object, e As EventArgs) Handles tmrAlert.Tick
		' Goes through the overload so an error during a timed refresh is logged instead of
		' reaching the timer.
		displayData(sender, e)

	End Sub
	''' <summary>
	''' One handler serves all three lists; SetListViewSorter installs the sorter that the next
	''' refresh clears.
	''' </summary>
	Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstDAgentDisplay.ColumnClick, lstSAgentDisplay.ColumnClick, lstNAgentDisplay.ColumnClick
		' Sort the selected column.
		SetListViewSorter(sender, e)
	End Sub
	Private Sub frmAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Select Case e.KeyCode
			Case Keys.F5
				' F5 reaches here from any child control because Load sets KeyPreview.
				displayData(sender, e)

		End Select
	End Sub
	Private Sub frmAlerts_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
		Dim objCollection As TabControl = Me.tabAlerts
		' Wheel movement cycles through the tabs and wraps around: with three tabs, scrolling down
		' from index 2 goes to 0, and scrolling up from 0 goes to 2.
		If e.Delta < 0 Then
			'Down
			If objCollection.SelectedIndex = objCollection.TabCount - 1 Then
				objCollection.SelectedIndex = 0
			Else
				objCollection.SelectedIndex += 1
			End If
		ElseIf e.Delta > 0 Then
			'Up
			If objCollection.SelectedIndex = 0 Then
				objCollection.SelectedIndex = objCollection.TabCount - 1
			Else
				objCollection.SelectedIndex -= 1
			End If
		End If
	End Sub

	''' <summary>
	''' Despite its name, this handles DoubleClick; the first selected database agent opens through
	''' OpenWindow_DAgent.
	''' </summary>
	Private Sub lstDAgentDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDAgentDisplay.DoubleClick
		Dim lvwSender As ListView = DirectCast(sender, ListView)
		If lvwSender.SelectedItems.Count > 0 Then
			objFrmMain.OpenWindow_DAgent(lvwSender.SelectedItems.Item(0), e)
		End If

	End Sub
	''' <summary>
	''' Double-clicking either joined list opens the first selected item through OpenWindow_Agent;
	''' the AgentID is in the item's Tag.
	''' </summary>
	Private Sub lstNAgentDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSAgentDisplay.DoubleClick, lstNAgentDisplay.DoubleClick
		Dim lvwSender As ListView = DirectCast(sender, ListView)
		If lvwSender.SelectedItems.Count > 0 Then
			objFrmMain.OpenWindow_Agent(lvwSender.SelectedItems.Item(0), e)
		End If

	End Sub


End Class
