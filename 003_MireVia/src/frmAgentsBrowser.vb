''' <summary>
''' Lists monitoring agents, each joined with its history row, computer, location and client,
''' optionally narrowed to one client, location or computer. The filter ids come from the
''' constructor or from a LoadData call with a nonzero argument, and stay in fields so refresh and
''' delete reload the same scope. Each row carries its AgentID in Tag, which the open and delete
''' handlers read back. Load builds the tooltip and fills the list; Closing closes the shared db
''' object and disposes that tooltip, so it relies on Load having run.
''' </summary>
Public Class frmAgentsBrowser
    Private m_ComputerID As Integer
    Private m_ClientID As Integer
    Private m_LocationID As Integer
    ''' <summary>
    ''' Shared connection for the main reader and for deletes; it is closed only when the form
    ''' closes.
    ''' </summary>
    Private objDB As New db
    ''' <summary>
    ''' Created in refreshToolTips during Load and disposed in the Closing handler.
    ''' </summary>
    Dim tTip As ToolTip

    Private Sub refreshToolTips()
        With Me
            tTip = New ToolTip
            If CBool(g_configWindows.Item("ShowToolTips")) Then
                tTip.RemoveAll()
            End If
        End With
    End Sub

    ''' <summary>
    ''' A zero argument means no filter at that level, so New() with no arguments lists every agent.
    ''' </summary>
    Public Sub New(Optional ByVal clientid As Integer = 0, Optional ByVal locationid As Integer = 0, Optional ByVal computerid As Integer = 0)
        MyBase.New()

        m_ComputerID = computerid
        m_ClientID = clientid
        m_LocationID = locationid
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmAgentsBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getObjectBounds(Me)
        refreshToolTips()
        LoadData()
    End Sub



    Public Sub LoadData(Optional ByVal clientid As Integer = 0, _
    Optional ByVal locationid As Integer = 0, Optional ByVal computerid As Integer = 0)
        lstAgentDisplay.Items.Clear()
        ' Clearing the sorter keeps rows in the SQL order as they are added; a column click
        ' installs a sorter again through SetListViewSorter.
        lstAgentDisplay.ListViewItemSorter = Nothing
        ' All three fields are replaced together, so LoadData(0, 7) filters on location 7 and
        ' drops any earlier client or computer filter, while a call with no arguments keeps the
        ' current scope.
        If clientid > 0 Or locationid > 0 Or computerid > 0 Then
            m_ComputerID = computerid
            m_ClientID = clientid
            m_LocationID = locationid
        End If
        Dim colorToUse As Color
        ' A second connection is needed because objDB stays busy with the open reader while
        ' ipservices names are looked up for each row.
        Dim objDB2 As New db
        Dim objrs As MySql.Data.MySqlClient.MySqlDataReader
        ' The comma joins act as inner joins, so an agent with no h_Agents row or no matching
        ' computer, location or client does not appear.
        Dim strSQL As String = "Select Agents.*,h_Agents.*,Computers.Name as ComputerName,Locations.Name as LocationName,Clients.Name as ClientName from Agents,h_Agents,computers,locations,clients where computers.locationid=locations.locationid and locations.clientid=clients.clientid and Agents.AgentID=h_Agents.AgentID and Agents.ComputerID=Computers.ComputerID"
        If m_ComputerID > 0 Then
            strSQL &= " and Computers.computerid=" & m_ComputerID
        End If
        If m_LocationID > 0 Then
            strSQL &= " and Computers.locationid=" & m_LocationID
        End If
        If m_ClientID > 0 Then
            strSQL &= " and Computers.clientid=" & m_ClientID
        End If
        ' Rows come grouped by client, then location, then the agent's Where and What; backticks
        ' are needed because Where is an SQL keyword.
        strSQL &= " order by Locations.ClientID,Computers.locationid,Agents.`Where`,Agents.`What`"


        objrs = objDB.ExecuteReader(strSQL)
        Dim objSpan As TimeSpan
        Dim strServer As String
        Dim strService As String
        Dim dblDoubleRunTime As Double
        Dim dblDoubleDiff As Double
        While objrs.Read
            With lstAgentDisplay.Items.Add((objrs("ClientName")).ToString & "-" & (objrs("LocationName")).ToString & "-" & (objrs("ComputerName")).ToString)
                .Tag = (objrs("AgentID")).ToString
                ' colorToUse starts as an empty Color, so the first row gets WhiteSmoke and later
                ' rows alternate Beige and WhiteSmoke.
                If colorToUse.Equals(Color.WhiteSmoke) Then
                    colorToUse = Color.Beige
                Else
                    colorToUse = Color.WhiteSmoke
                End If
                .BackColor = colorToUse
                ' Without this the sub-items would take the item's colour, and the status column
                ' could not show its own OK or FAIL colour.
                .UseItemStyleForSubItems = False

                .SubItems.Add((objrs("Name")).ToString).BackColor = colorToUse
                ' For CheckAction 6 the server column is the name of the computer in the fifth
                ' result column plus a label for the What code; codes outside 1 to 5 leave the
                ' bare name.
                If CInt(objrs("CheckAction")) = 6 Then
                    strServer = getComputerName(objrs.GetInt32(4)) 'Computer Name
                    Select Case objrs.Item("What")
                        Case 1 'File
                            strServer &= ":File"
                        Case 2 'Service
                            strServer &= ":Service"
                        Case 3 'Disk
                            strServer &= ":Disk"
                        Case 4 'Registry
                            strServer &= ":Registry"
                        Case 5 'Process
                            strServer &= ":Process"
                    End Select
                Else
                    If CInt(objrs("CheckAction")) = 5 Then
                        strServer = getComputerName(objrs.GetInt32(4)) & ":Perf"
                    Else
                        strServer = (objrs("Where")).ToString
                    End If
                End If
                .SubItems.Add(strServer).BackColor = colorToUse

                ' A database or event agent (CheckAction 0) has no service: the previous row's must not show.
                strService = ""
                Select Case CInt(objrs("CheckAction"))
                    Case 5  'WMI Perf
                        strService = "PERF"
                    Case 1 'Ping
                        strService = "PING"
                    Case 4  'SNMP
                        strService = "SNMP"
                    Case 2 'TCP
                        ' Protocol 6 is TCP and 17 is UDP in ipservices; "-9999" is the value
                        ' passed to GetValue and tested below.
                        strService = objDB2.GetValue("Select Name from ipservices where protocol=6 and port=" & (objrs("What")).ToString, "-9999")
                    Case 3  'UDP
                        strService = objDB2.GetValue("Select Name from ipservices where protocol=17 and port=" & (objrs("What")).ToString, "-9999")
                    Case 6 'Others
                        strService = (objrs("DataOut")).ToString
                End Select
                ' When the lookup returns the marker, the raw What value is shown, so an unnamed
                ' port 8081 appears as "8081".
                If strService = "-9999" Then
                    strService = (objrs("What")).ToString
                End If
                .SubItems.Add(strService).BackColor = colorToUse

                ' A failing agent measures time since its last success, so the duration column
                ' shows how long it has been down; an OK agent measures time since its last
                ' failure.
                If CInt(objrs("FailCount")) > 0 Then
                    'LastCheck Now
                    objSpan = Now.Subtract(CDate(objrs("LastSuccessDate")))
                    dblDoubleRunTime = objSpan.TotalSeconds
                    .SubItems.Add("FAIL").BackColor = Color.FromArgb(CInt(g_configColors.Item("AgentFail")))
                    .SubItems.Add(objSpan.Days & "d " & objSpan.Hours & "h " & objSpan.Minutes & "m " & objSpan.Seconds & "s").BackColor = colorToUse

                    'calc next-check 
                    ' An agent saved without an interval (0) has no next check: both columns stay empty.
                    If CInt(objrs("interval")) > 0 Then
                        ' The last check is taken as elapsed mod interval seconds ago and the next
                        ' one as the rest of the interval: interval 300 and 1000 s elapsed give
                        ' 100, so last check is now minus 100 s and next is "0h 3m 20s".
                        objSpan = New TimeSpan(0, 0, CInt(objrs("interval")) - CInt(dblDoubleRunTime Mod CInt(objrs("interval"))))
                        .SubItems.Add(Now.AddSeconds(-CInt(dblDoubleRunTime Mod CInt(objrs("interval")))).ToString).BackColor = colorToUse
                        objSpan = New TimeSpan(0, 0, CInt(objrs("interval")) - CInt(dblDoubleRunTime Mod CInt(objrs("interval"))))
                        .SubItems.Add(objSpan.Hours & "h " & objSpan.Minutes & "m " & objSpan.Seconds & "s").BackColor = colorToUse
                    Else
                        .SubItems.Add("").BackColor = colorToUse
                        .SubItems.Add("").BackColor = colorToUse
                    End If
                    ' Availability is Checks / (Checks + Fails), rounded to three places, times
                    ' 100 and truncated by Int: 2 checks and 1 fail give 0.667, then 66.7, shown
                    ' as "66%".
                    .SubItems.Add(Int(Math.Round(CInt(objrs("Checks")) / (CInt(objrs("Checks")) + CInt(objrs("Fails"))), 3) * 100) & "%").BackColor = colorToUse

                    ' A failing row shows the data from its last failure; the OK branch below
                    ' shows the data from its last success.
                    .SubItems.Add((objrs("LastFailData")).ToString).BackColor = colorToUse
                Else
                    'LastCheck Now 
                    objSpan = Now.Subtract(CDate(objrs("LastFailDate")))
                    dblDoubleDiff = objSpan.TotalSeconds

                    ' The colour setting is stored as an ARGB integer and converted with
                    ' Color.FromArgb.
                    .SubItems.Add("OK").BackColor = Color.FromArgb(CInt(g_configColors.Item("AgentOK")))
                    .SubItems.Add(objSpan.Days & "d " & objSpan.Hours & "h " & objSpan.Minutes & "m " & objSpan.Seconds & "s").BackColor = colorToUse

                    'calc next-check 
                    If CInt(objrs("interval")) > 0 Then
                        objSpan = New TimeSpan(0, 0, CInt(objrs("interval")) - CInt(dblDoubleDiff Mod CInt(objrs("interval"))))
                        .SubItems.Add(Now.AddSeconds(-CInt(dblDoubleDiff Mod CInt(objrs("interval")))).ToString).BackColor = colorToUse
                        objSpan = New TimeSpan(0, 0, CInt(objrs("interval")) - CInt(dblDoubleDiff Mod CInt(objrs("interval"))))
                        .SubItems.Add(objSpan.Hours & "h " & objSpan.Minutes & "m " & objSpan.Seconds & "s").BackColor = colorToUse
                    Else
                        .SubItems.Add("").BackColor = colorToUse
                        .SubItems.Add("").BackColor = colorToUse
                    End If
                    .SubItems.Add(Int(Math.Round(CInt(objrs("Checks")) / (CInt(objrs("Checks")) + CInt(objrs("Fails"))), 3) * 100) & "%").BackColor = colorToUse

                    .SubItems.Add((objrs("LastSuccessData")).ToString).BackColor = colorToUse
                End If
            End With
        End While
        objrs.Close()
        objDB2.Close()
    End Sub

    ''' <summary>
    ''' Closes the connection that LoadData and the delete handler use, saves the window bounds and
    ''' releases the tooltip built during Load.
    ''' </summary>
    Private Sub frmAgentsBrowser_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        tTip.Dispose()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitmRefresh.Click
        LoadData()
    End Sub

    Private Sub objListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstAgentDisplay.ColumnClick
        ' The sorter set here stays until the next LoadData clears it.
        SetListViewSorter(sender, e)
    End Sub

    Private Sub mitmOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitmOpen.Click
        If lstAgentDisplay.SelectedItems.Count > 0 Then
            ' The selected ListViewItem is passed as the sender; its Tag holds the AgentID as a
            ' string.
            objFrmMain.OpenWindow_Agent(lstAgentDisplay.SelectedItems(0), e)
        End If
    End Sub

    Private Sub lstAgentDisplay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAgentDisplay.DoubleClick
        objFrmMain.OpenWindow_Agent(lstAgentDisplay.SelectedItems(0), e)
    End Sub

    Private Sub MenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Deleting needs delete permission for agents plus confirmation; each selected row's Tag
        ' is converted to the AgentID used in the statement.
        If g_Permissions.AccessDelete(modEnums.Permissions.Agents) Then
            If MessageBox.Show("Delete Agents ", "Delete Agents?", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                Dim objItem As ListViewItem
                For Each objItem In lstAgentDisplay.SelectedItems
                    objDB.SQLString = "delete from agents where AgentID = " & CInt(objItem.Tag)
                    objDB.Execute(objDB.SQLString)
                Next
                ' One reload after all deletes uses the current filter; removed agents drop out
                ' because the query joins on the Agents row.
                LoadData()
            End If
        End If
    End Sub

End Class
