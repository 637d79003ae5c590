Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient

Public Class frmDashBoard
    Dim DisplayMoveSensorBox As Boolean = False
    ''' <summary>
    ''' Offset of the grab point inside the dragged gauge, taken from MouseEventArgs at mouse down.
    ''' Form1_MouseMove subtracts it so the Outline keeps that point under the cursor instead of
    ''' snapping its corner there.
    ''' </summary>
    Dim MoveSensorX As Integer = 0
    Dim MoveSensorY As Integer = 0
    ''' <summary>
    ''' Index in Sensors of the gauge being dragged; it is read at drop time to swap that gauge with
    ''' the one under the cursor.
    ''' </summary>
    Dim SensorHold As Integer
    ''' <summary>
    ''' Database helper used by DisplayStatus and LoadData; it is closed in Form1_Closed.
    ''' </summary>
    Dim objdb As New db
    Dim tTip As System.Windows.Forms.ToolTip

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Replaces tTip with a new ToolTip on each call; RemoveAll is applied to that new instance
    ''' only when the ShowToolTips setting is on.
    ''' </summary>
    Private Sub refreshToolTips()
        tTip = New System.Windows.Forms.ToolTip()
        If g_configWindows.Item("ShowToolTips") Then
            tTip.RemoveAll()
        End If
    End Sub

    ''' <summary>
    ''' Ordered list of the LTGauge controls that are also held in pnlSensors.Controls.
    ''' PositionSensors, FindSensor and the save order in dash.dat all follow this list's order, not
    ''' the controls' order, so every add or remove must update both collections.
    ''' </summary>
    Public Sensors As ArrayList

    ''' <summary>
    ''' Startup runs in this order: gauges are restored and laid out, the location summary is
    ''' filled, and the first location's details are loaded. Only then are gauge threads started and
    ''' the refresh timer enabled.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the sensor window location and size
        Settings.getObjectBounds(Me)
        Dim objfile As IO.Stream
        Sensors = New ArrayList
        Try

            ' De-Serialize any sensors saved
            Dim format As System.Runtime.Serialization.IFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim newobj As LTGauge
            Dim xpos As Integer = 0

            ' The saved layout lives in the parent folder of LocalUserAppDataPath. When no saved
            ' file exists there, the stream from GetRStream("dash.dat") supplies the gauges.
            If System.IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "dash.dat")) Then
                objfile = New System.IO.FileStream(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "dash.dat"), IO.FileMode.Open)
            Else
                objfile = GetRStream("dash.dat")
            End If

            ' Form1_Closed writes the gauges back to back as serialized LTGauge objects, so
            ' reading goes on until the stream position reaches its length; an empty stream yields
            ' no gauges.
            While objfile.Position < objfile.Length
                newobj = CType(format.Deserialize(objfile), LTGauge)
                ' Each restored gauge must be wired again with the shared context menu and the
                ' drag handlers, just as AddSensor does for a new gauge; without this it could not
                ' be dragged or right-clicked.
                newobj.ContextMenu = SensorMenu
                AddHandler newobj.MouseDown, AddressOf SensorMouseDown
                AddHandler newobj.MouseUp, AddressOf SensorMouseUp
                AddHandler newobj.MouseMove, AddressOf Form1_MouseMove
                pnlSensors.Controls.Add(newobj)
                Sensors.Add(newobj)

                xpos = xpos + newobj.Width
            End While
            objfile.Close()
            objfile = Nothing
            ' If the size changes, pnlSensors_Resize runs and lays the gauges out against the
            ' 300-pixel width.
            pnlSensors.Height = 225
            pnlSensors.Width = 300

        Catch

            ' Any failure while reading throws away every gauge restored so far and deletes the
            ' user's saved file, so the next start falls back to the GetRStream stream. A failure
            ' to delete is ignored.
            If Not objfile Is Nothing Then
                objfile.Close()
            End If
            Sensors.Clear()
            pnlSensors.Controls.Clear()
            Try
                Kill(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "dash.dat"))
            Catch
            End Try
        End Try


        ' Posistion the sensors in the correct location
        PositionSensors()
        ' Update status of all computers
        DisplayStatus()

        ' Items(0) throws when DisplayStatus found no locations, and the empty Catch then leaves
        ' lvData empty. Column 0 asks LoadData for the plain computer list.
        Try
            ' Load Data of first location
            LoadData(CInt(lvMain.Items(0).Tag), 0)
        Catch

        End Try

        ' Should be Good to start all the sensors
        StartSensors()
        tmrRefresh.Enabled = True

        ' DeselectText runs on a separate thread so loading can finish before the form is brought
        ' forward 100 ms later.
        Dim startingthread As New System.Threading.Thread(AddressOf DeselectText)
        startingthread.Start()
    End Sub

    ' All of the main start code for the dashboard is here.
    ' Get a list of all the Locations from the database
    ' loop through them and add data to the listview
    Private Sub DisplayStatus()
        Dim objrs As MySqlDataReader

        Dim objsql As String
        ' Builds one row per location, grouped on Locations.LocationID and ordered by client. The
        ' reader loop depends on these field positions: 0 client name, 1 location name, 2 computer
        ' count, 3 computers not seen for 5 minutes, 4 to 14 the eleven problem counts (CPU, MEM,
        ' WinUP, OS, SVC, Proc, LOG, ART, DRV, AGT, TIK), and 15 the LocationID.
        objsql = "Select Clients.Name,Locations.Name,"
        objsql += "Count(Computers.ComputerID) as PCs,"
        objsql += "SUM(Computers.lastcontact<DATE_ADD(now(),INTERVAL -5 MINute)) as Offline,"
        objsql += "SUM(Computers.CPUUSage>90) as CPU,"
        ' Only computers that report a TotalMemory above zero can count as low on memory, so
        ' machines with no memory data are not flagged.
        objsql += "SUM(Computers.TotalMemory>0 AND Computers.MemoryAvail<64) as MEM,"
        objsql += "SUM(Computers.WindowsUpdate<Date_Add(now(),INTERVAL -2 DAY)) as WinUP,"
        objsql += "SUM(Computers.`Version` not in ('5.1.2600 Service Pack 2','5.0.2195 Service Pack 4','6.0.6000','5.2.3790 Service Pack 2')) as OS,"
        ' Each correlated subquery counts per location by joining back to Computers on
        ' Locations.LocationID. Tickets are counted per client instead, so every location of one
        ' client shows the same TIK value.
        objsql += "(SELECT Count(*) from Services join Computers on Computers.ComputerID=Services.ComputerID where Services.Startup='Auto' and Services.State<>'Running' and Services.Name not in ('wscsvc','Fax','Browser','SysmonLog','srservice','spupdsvc','labvnc') AND Computers.LocationID=Locations.LocationID) as SVC ,"
        objsql += "(SELECT Count(*) from (Processes join Computers on Computers.ComputerID=Processes.ComputerID) Left Join evvalin.`processlist` on evvalin.`processlist`.ProcName=Processes.Name where  evvalin.`processlist`.Status=1 AND Computers.LocationID=Locations.LocationID) as Proc, "
        objsql += "(SELECT DISTINCT Count(*) from Eventlogs join Computers on Computers.ComputerID=Eventlogs.ComputerID where STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -1 DAY) and Eventlogs.LogName='System' and EventLogs.EventType=1 AND Computers.LocationID=Locations.LocationID) as `LOG` ,"
        objsql += "(Select Count(*) From Alerts Where Alerts.Severity=4 and Alerts.LocationID=Locations.LocationID) as ART,"
        objsql += "(SELECT Count(*) from drives join Computers on Computers.ComputerID=drives.ComputerID where drives.missing=0 and drives.Size>0 and drives.Free<256 and length(drives.letter)=1 AND Computers.LocationID=Locations.LocationID) as DRV, "
        objsql += "(SELECT Count(*) from Agents join Computers on Computers.ComputerID=Agents.ComputerID where Agents.CheckAction>0 and Agents.FailCount>0 AND Computers.LocationID=Locations.LocationID) as AGT ,"
        objsql += "(Select Count(*) From Tickets Where Tickets.`Status`=1 and  Tickets.ClientID=Clients.ClientID) as TIK,"
        objsql += "Locations.LocationID "
        objsql += " from (Computers Left Join Clients on Computers.ClientID=Clients.ClientID) Left Join Locations on Locations.LocationID=Computers.LocationID"
        objsql += " Group By Locations.LocationID"
        objsql += " Order By Clients.ClientID"

        ' The sorter is detached while the list is rebuilt so items are not re-sorted on each Add;
        ' it is reattached at the end.
        lvMain.ListViewItemSorter = Nothing
        lvMain.BeginUpdate()
        lvMain.Items.Clear()
        lvMain.Columns.Clear()


        objrs = objdb.ExecuteReader(objsql)
        If objrs.Read() Then

            lvMain.Columns.Add("", 190, HorizontalAlignment.Left)
            lvMain.Columns.Add("", 50, HorizontalAlignment.Center)

            ' Adds eleven columns for reader fields 4 to 14, so lvMain column c shows reader field
            ' c + 2. LoadData relies on this: a click on column 2 asks for the CPU list.
            For x3 As Integer = 4 To 14
                lvMain.Columns.Add("", 35, HorizontalAlignment.Center)
            Next

            ' This zero-width column, at index 13, holds each row's total problem count. It is
            ' hidden from view but serves as the sort key below.
            lvMain.Columns.Add("", 0, HorizontalAlignment.Left)

            Do
                ' Rows whose client or location name is NULL are skipped entirely. The left joins
                ' produce such rows for computers with no matching client or location.
                If Not objrs.IsDBNull(0) And Not objrs.IsDBNull(1) Then
                    Dim x, y As Integer
                    Dim z As ListViewItem = lvMain.Items.Add(objrs.GetString(0) & " - " & objrs.GetString(1))
                    ' The LocationID in Tag is what LoadData receives when this row is clicked; a
                    ' NULL ID leaves Tag empty.
                    If Not objrs.IsDBNull(15) Then
                        z.Tag = objrs.GetInt32(15)
                    End If
                    z.BackColor = Color.White
                    ' Needed so that the per-cell BackColor set below shows instead of the item's
                    ' own style.
                    z.UseItemStyleForSubItems = False
                    If Not objrs.IsDBNull(2) And Not objrs.IsDBNull(3) Then
                        ' Shows the computer count, a backslash, then the offline count, for
                        ' example 12\3; the NULL fallback text uses a forward slash instead.
                        z.SubItems.Add(objrs.GetInt32(2) & "\" & objrs.GetInt32(3)).BackColor = Color.White
                    Else
                        z.SubItems.Add("0/0")
                    End If

                    ' x sums only the problem counts 4 to 14; offline computers are not part of
                    ' the total. For counts 1, 0 and 2 with zeros elsewhere, the cells are red,
                    ' white and red, and the total is 3.
                    x = 0
                    For y = 4 To 14
                        ' A NULL count is shown as 0 with no colour set and is not added to the
                        ' total.
                        If Not objrs.IsDBNull(y) Then
                            If objrs.GetInt32(y) > 0 Then
                                z.SubItems.Add(objrs.GetInt32(y).ToString).BackColor = Color.Red
                            Else
                                z.SubItems.Add(objrs.GetInt32(y).ToString).BackColor = Color.White
                            End If
                            x = x + objrs.GetInt32(y)
                        Else
                            z.SubItems.Add("0")
                        End If
                    Next
                    z.SubItems.Add(x.ToString).BackColor = Color.White
                    z = Nothing
                End If
            Loop While objrs.Read()
        End If
        objrs.Close()
        lvMain.EndUpdate()

        ' Sorts lvMain on the hidden total column 13; the comparer's second argument is True.
        lvMain.ListViewItemSorter = New ListViewItemComparer(13, True)
        ' Seeds the status label with the first location's name; LoadData then appends a
        ' description of the list it shows.
        If lvMain.Items.Count > 0 Then lblStatus.Text = lvMain.Items(0).Text

    End Sub

    ' This will refresh the data in the ListView from the Database Query
    Private Sub LoadData(ByVal LocationID As Integer, ByVal Col As Integer)
        ' Col is the lvMain column that was clicked. Columns 0 and 1 list all computers, and 2 to
        ' 12 list the records behind the matching problem count. Any other value, such as the
        ' hidden total column 13, clears the status and returns with lvData left empty.
        lvData.Items.Clear()
        lvData.Columns.Clear()

        Dim objsql As String
        Dim objds As DataSet

        ' Every query returns a type letter first, a record ID second and the item text third. The
        ' first two are not shown as columns; they become lvData.Tag and each item's Tag, which
        ' lvData_DoubleClick uses to choose the window to open.
        Select Case Col
            Case 0, 1 '  Computers
                ' Appended to the location name that the caller has already placed in lblStatus.
                lblStatus.Text &= " :  Computers at Location"
                objsql = "Select 'C',Computers.ComputerID,Computers.Name,Computers.UserName From Computers Where Computers.LocationID=" & LocationID & " Order By Computers.Name"
            Case 2  ' High Usage
                lblStatus.Text &= " :  Average CPU Usage over 90%"
                objsql = "Select 'C',Computers.ComputerID,Computers.Name,Computers.UserName as 'User Name' ,Computers.CPUUSage as 'Average CPU Usage' From Computers Where Computers.CPUUSage>90 and Computers.LocationID=" & LocationID & " Order By Computers.CPUUsage DESC"
            Case 3  ' Low Memory < 64MB
                lblStatus.Text &= " :  Average Memory available below 64mb"
                objsql = "Select 'C',Computers.ComputerID,Computers.Name,Computers.UserName as 'User Name',Computers.TotalMemory as 'Total Memory',Computers.MemoryAvail as 'Available Memory' From Computers Where Computers.TotalMemory>0 AND Computers.MemoryAvail<64 and Computers.LocationID=" & LocationID & " Order By Computers.MemoryAvail"
            Case 4  ' No WU Run
                lblStatus.Text &= " :  Windows Update has not Run"
                objsql = "Select 'C',Computers.ComputerID,Computers.Name,Computers.UserName as 'User Name',Computers.WindowsUpdate as 'Last Windows Update Run' From Computers Where Computers.WindowsUpdate<Date_Add(now(),INTERVAL -2 DAY) and Computers.LocationID=" & LocationID & " Order By Computers.WindowsUpdate"
            Case 5  ' OS Bad Version
                lblStatus.Text &= " :  Windows Installations needing Service Packs"
                objsql = "Select 'C',Computers.ComputerID,Computers.Name,Computers.UserName as 'User Name',Computers.Version as 'Windows Version' From Computers Where Computers.`Version` not in ('5.1.2600 Service Pack 2','5.0.2195 Service Pack 4','6.0.6000','5.2.3790 Service Pack 2') and Computers.LocationID=" & LocationID & " Order By Computers.Name"
            Case 6  ' Servcies
                lblStatus.Text &= " :  Services set to automatic that are not running"
                ' objsql is still Nothing here, and VB string concatenation treats Nothing as
                ' empty, so += builds the query from scratch just as = does in the earlier cases.
                objsql += "SELECT 'C',Computers.ComputerID,Computers.Name,Services.Name as 'Service',Services.State,Services.Display as 'Display Name' "
                objsql += "from Services join Computers on Computers.ComputerID=Services.ComputerID"
                objsql += " where Services.Startup='Auto' and Services.Name not in ('wscsvc','Fax','Browser','SysmonLog','srservice','spupdsvc','labvnc') and Services.State<>'Running' "
                objsql += "AND Computers.LocationID=" & LocationID & " Order By Computers.Name,Services.Name"
            Case 7  ' Processes
                lblStatus.Text &= " :  Processes listed in Processlist and marked Bad."
                objsql += "SELECT  'C',Computers.ComputerID,Computers.Name,Processes.Name as 'Process Name',EvvaLin.`ProcessList`.Description as 'Possible Description' "
                objsql += "from (Processes join Computers on Computers.ComputerID=Processes.ComputerID) "
                objsql += "Left Join evvalin.`processlist` on evvalin.`processlist`.ProcName=Processes.Name "
                objsql += "where  evvalin.`processlist`.Status=1 AND Computers.LocationID=" & LocationID & " Order By Computers.Name,Processes.Name"
            Case 8  ' Eventlogs
                lblStatus.Text &= " :  System Log Events in Error"
                objsql += "SELECT  'C',Computers.ComputerID,Computers.Name,Eventlogs.Source,Eventlogs.EventID,Eventlogs.Message from Eventlogs join Computers on Computers.ComputerID=Eventlogs.ComputerID where STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -1 DAY) and Eventlogs.LogName='System' and EventLogs.EventType=1 AND Computers.LocationID=" & LocationID & " Order By Computers.Name,EventLogs.Source"

            Case 9  ' Alerts
                lblStatus.Text &= " :  Critcal Alerts "
                objsql += "Select 'A',Alerts.AlertID,Alerts.AlertDate,Alerts.Source,Alerts.Message From Alerts Where Alerts.Severity=4 and  Alerts.LocationID=" & LocationID & " Order By Alerts.LocationID,Alerts.Computerid"
            Case 10 ' Drives
                lblStatus.Text &= " :  Drives with less than 256mb free"
                objsql += "SELECT  'C',Computers.ComputerID,Computers.Name,Drives.Letter,Drives.Size,Drives.Free from drives join Computers on Computers.ComputerID=drives.ComputerID where drives.missing=0 and drives.Size>0 and drives.Free<256 and length(drives.letter)=1 AND Computers.LocationID=" & LocationID & " Order By Computers.Name,Drives.Letter"
            Case 11  ' Agets
                lblStatus.Text &= " :  Agents Failed for this location"
                objsql += "sELECT 'G',Agents.AgentID,Agents.Name,Computers.Name,Agents.FailCount,Agents.LastScan from Agents join Computers on Computers.ComputerID=Agents.ComputerID where Agents.CheckAction>0 and Agents.FailCount>0 AND Computers.LocationID=" & LocationID & " Order By Computers.Name,Agents.Name"
            Case 12  ' Tickets
                lblStatus.Text &= " :  New Tickets"
                ' Tickets are matched to the location through its client, so every status-1 ticket
                ' of that client is listed.
                objsql += "Select 'T',Tickets.TicketID,tickets.StartedDate,Tickets.RequestorEmail,Tickets.Subject From Tickets Left Join Locations on Locations.ClientID=Tickets.ClientID Where Tickets.`Status`=1 and Locations.LocationID=" & LocationID & " Order By Tickets.StartedDate"
            Case Else
                lblStatus.Text = ""
                Exit Sub
        End Select
        lvData.ListViewItemSorter = Nothing
        lvData.BeginUpdate()
        objds = objdb.ExecuteDataTable(objsql)
        If Not objds Is Nothing Then
            ' Dataset columns from index 2 onward become lvData columns, so the headers line up
            ' with the item text (field 2) and the sub-items (fields 3 onward).
            For x As Integer = 2 To objds.Tables(0).Columns.Count - 1
                lvData.Columns.Add(objds.Tables(0).Columns(x).ColumnName, 35, HorizontalAlignment.Left)
            Next

            If objds.Tables(0).Rows.Count > 0 Then

                ' The first row's type letter stands for the whole list, because each query
                ' returns one fixed letter. With no rows, Tag keeps its previous value.
                lvData.Tag = objds.Tables(0).Rows(0).Item(0)
                For Each dr As DataRow In objds.Tables(0).Rows
                    Dim lvi As ListViewItem = lvData.Items.Add(dr(2).ToString)
                    ' The record ID is kept as a string in the item's Tag.
                    lvi.Tag = dr(1).ToString
                    lvi.BackColor = Color.White
                    lvi.UseItemStyleForSubItems = False

                    For x As Integer = 3 To dr.Table.Columns.Count - 1
                        lvi.SubItems.Add(dr(x).ToString).BackColor = Color.White
                    Next

                    lvi = Nothing

                Next

            End If
        End If
        objds = Nothing
        lvData.EndUpdate()
        ' Columns start at 35 pixels wide and are adjusted by setColumnWidth once the list is
        ' filled.
        setColumnWidth(lvData)
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. After 100 ms it asks the UI thread, through BeginInvokeIfOpen, to
    ''' bring the form forward and give it focus.
    ''' </summary>
    Private Sub DeselectText()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    Private Sub DeselectTextOnUI()
        Me.BringToFront()
        Me.Focus()
        Activate()
    End Sub

    Private Sub Form1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Gauge threads are stopped before the database connection is closed and before the gauges
        ' are serialized.
        StopSensors()
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)


        ' Close Free Form Database connection
        objdb.Close()

        ' Save Sensor Settings
        If Sensors.Count > 0 Then
            ' This code is reached only when at least one gauge exists. With none, dash.dat keeps
            ' its earlier contents, and those gauges come back at the next load.
            Dim objfile As System.IO.FileStream
            Dim format As System.Runtime.Serialization.IFormatter
            Try
                format = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Catch
                Exit Sub
            End Try

            ' FileMode.Create replaces any earlier file, so the file ends up holding only the
            ' gauges written below, in Sensors order.
            objfile = New System.IO.FileStream(IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "dash.dat"), IO.FileMode.Create)

            For Each iobj As LTGauge In Sensors
                iobj.StopThread()
                Try
                    ' A gauge that fails to serialize is skipped without notice; its thread was
                    ' already stopped, and it is still disposed.
                    format.Serialize(objfile, iobj)
                Catch
                End Try
                iobj.Dispose()
                iobj = Nothing
            Next
            objfile.Close()
            objfile = Nothing
        End If

        Sensors = Nothing

    End Sub

    ''' <summary>
    ''' Any change to the panel's size re-runs the layout so the rows wrap to the new width.
    ''' </summary>
    Private Sub pnlSensors_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlSensors.Resize
        PositionSensors()
    End Sub

    ''' <summary>
    ''' Starts each stopped gauge that has an X or a Y query; gauges with both queries empty stay
    ''' idle. Repeated calls leave running gauges alone. An exception from one gauge ends the loop
    ''' for the rest, and the exception is swallowed.
    ''' </summary>
    Public Sub StartSensors()
        Try
            For x As Integer = 0 To Sensors.Count - 1
                Dim obj As LTGauge = CType(Sensors(x), LTGauge)
                If obj.ISRunning = False AndAlso (obj.DataXSQL <> "" Or obj.DataYSQL <> "") Then
                    obj.StartThread()
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Stops each running gauge. As in StartSensors, the first exception ends the loop and is not
    ''' reported.
    ''' </summary>
    Public Sub StopSensors()
        Try
            For x As Integer = 0 To Sensors.Count - 1
                Dim obj As LTGauge = CType(Sensors(x), LTGauge)
                If obj.ISRunning = True Then
                    obj.StopThread()
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Places gauges left to right in Sensors order and starts a new 75-pixel row when the next
    ''' gauge would run past the panel width. With a 300-pixel panel and widths 100, 150 and 100,
    ''' the gauges go to (0,0), (100,0) and (0,75), since 250 + 100 &gt; 300. A gauge wider than the
    ''' panel also forces a new row, even when it is the first gauge.
    ''' </summary>
    Private Sub PositionSensors()
        ' Posistion the sensors in the correct location
        Dim myPos, myRow As Integer
        Try
            Dim maxpos As Integer = Sensors.Count

            For x As Integer = 0 To Sensors.Count - 1
                Dim obj As LTGauge = CType(Sensors(x), LTGauge)
                If myPos >= pnlSensors.Width OrElse myPos + obj.Width > pnlSensors.Width Then
                    myPos = 0
                    myRow = myRow + 75
                End If
                obj.Location = New Point(myPos, myRow)
                myPos = myPos + obj.Width
            Next
        Catch
        End Try
    End Sub

    ' Replaces the x,y values with the others.
    Private Sub SwapSensors(ByVal X As Integer, ByVal Y As Integer)
        ' Swaps the two entries in Sensors only; the controls move when PositionSensors runs
        ' afterwards.
        Dim s As LTGauge = CType(Sensors(X), LTGauge)
        Sensors(X) = Sensors(Y)
        Sensors(Y) = s
    End Sub

    ''' <summary>
    ''' Hit-tests the point (x, y) in pnlSensors coordinates by replaying PositionSensors' layout.
    ''' It returns the index of the gauge whose box strictly contains the point, or -1 when nothing
    ''' matches or an exception occurs.
    ''' </summary>
    Private Function FindSensor(ByVal x As Integer, ByVal y As Integer) As Integer
        ' Find the sensor we are trying to replace
        ' Starting with upper left.

        Dim myPos, myRow As Integer
        Try
            Dim maxpos As Integer = Sensors.Count

            For i As Integer = 0 To Sensors.Count - 1
                Dim obj As LTGauge = CType(Sensors(i), LTGauge)
                If myPos >= pnlSensors.Width OrElse myPos + obj.Width > pnlSensors.Width Then
                    myPos = 0
                    myRow = myRow + 75
                End If

                ' Once the layout has moved to a row below y, the point lies past the end of the
                ' previous row, so the previous index is returned. With widths 100, 150 and 100 on
                ' a 300-pixel panel, (120, 30) returns 1 directly. (260, 30) also returns 1,
                ' because the third gauge starts the row at 75.
                If myRow > y Then
                    Return i - 1
                Else
                    ' The comparisons are strict, so a point exactly on a gauge's edge matches no
                    ' gauge.
                    If (myPos < x And myPos + obj.Width > x And myRow < y And myRow + 75 > y) Then
                        Return i
                    Else
                        ' The row check is repeated before advancing. Right after a wrap myPos is
                        ' 0, so the check fires again only for a gauge wider than the panel.
                        If myPos >= pnlSensors.Width OrElse myPos + obj.Width > pnlSensors.Width Then
                            myPos = 0
                            myRow = myRow + 75
                        End If
                        myPos = myPos + obj.Width
                    End If
                End If
            Next
        Catch
        End Try
        ' Returned when no gauge contains the point, for example a point to the right of the last
        ' gauge in the last row.
        Return -1
    End Function

    ' This will pop up Add sensor form.
    Private Sub AddSensor()
        ' Opens the property dialog in wizard mode; a new gauge is built from its fields only when
        ' the user clicks OK.
        Dim o As New frmSensorProp
        o.oData.BringToFront()
        o.chkWizard.Checked = True
        If o.ShowDialog(Me) = DialogResult.OK Then
            ' Combo indices are zero-based while the gauge's values are one-based, hence the + 1.
            ' The interval is entered in minutes and stored in milliseconds, so 5 becomes 300000.
            ' CInt throws if any numeric field holds non-numeric text.
            Dim newsensor As New LTGauge(1, 1, o.cbxType.SelectedIndex + 1, o.cbxMode.SelectedIndex + 1, o.theader.Text, o.tfooter.Text, CInt(o.txfp.Text), CInt(o.txmfp.Text), CInt(o.tyfp.Text), CInt(o.tymfp.Text), CInt(o.tAlarm.Text), o.chkShowAlarm.Checked, o.chkAlarmEnabled.Checked, o.cbxAlarmAction.SelectedIndex + 1, o.tAlarmString.Text, CInt(o.tScaleDiv.Text), o.tScaleInd.Text, CInt(o.tInterval.Text) * 60000, o.chkDiff.Checked, o.txsql.Text, o.tysql.Text, o.lblAlarmColor.FillColor, o.lblXColor.FillColor, o.lblYColor.FillColor)
            newsensor.ContextMenu = SensorMenu
            AddHandler newsensor.MouseDown, AddressOf SensorMouseDown
            AddHandler newsensor.MouseUp, AddressOf SensorMouseUp
            AddHandler newsensor.MouseMove, AddressOf Form1_MouseMove
            pnlSensors.Controls.Add(newsensor)
            Sensors.Add(newsensor)
            PositionSensors()
            StartSensors()
        End If
        ' Dispose runs whether the dialog was accepted or cancelled.
        o.Dispose()
    End Sub


    ' Used by the dashboard to add, remove, and align docking of the panel
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click, MenuItem4.Click, MenuItem5.Click, MenuItem6.Click, MenuItem8.Click
        ' Dispatches on the menu item's caption text, so changing a caption in the designer
        ' requires changing the matching Case as well.
        Dim me1 As MenuItem = CType(sender, MenuItem)
        Select Case me1.Text
            Case "View Results"
                ' The gauge is the control on which the context menu was opened.
                Dim newsensor As LTGauge = CType(DirectCast(me1, MenuItem).GetContextMenu.SourceControl, LTGauge)
                ' Opens a query made of "Select * " plus the lower-cased DataXSQL from its first
                ' "from" onward. For "SELECT Count(*) FROM Computers WHERE x=1" that gives "Select
                ' * from computers where x=1". DataXSQL must contain "from": otherwise IndexOf
                ' returns -1 and Substring throws.
                objFrmMain.OpenWindow_Config("Select * " & newsensor.DataXSQL.ToLower.Substring(newsensor.DataXSQL.ToLower.IndexOf("from")))
            Case "Add Sensor"
                AddSensor()
            Case "Remove Sensor"
                If TypeOf DirectCast(me1, MenuItem).GetContextMenu.SourceControl Is LTGauge Then
                    Dim newsensor As LTGauge = CType(DirectCast(me1, MenuItem).GetContextMenu.SourceControl, LTGauge)
                    ' The gauge's thread is stopped before the gauge leaves Sensors and the panel
                    ' and is disposed; the remaining gauges are then laid out again.
                    newsensor.StopThread()
                    Sensors.Remove(newsensor)
                    pnlSensors.Controls.Remove(newsensor)
                    newsensor.Dispose()
                    PositionSensors()
                End If
            Case "Wide"
                If TypeOf DirectCast(me1, MenuItem).GetContextMenu.SourceControl Is LTGauge Then
                    Dim newsensor As LTGauge = CType(DirectCast(me1, MenuItem).GetContextMenu.SourceControl, LTGauge)
                    ' The layout is redone after the mode change so the row wrapping matches the
                    ' gauge's current width.
                    newsensor.Mode = LTGauge.Modes.Wide
                    PositionSensors()
                End If
            Case "Normal"
                If TypeOf DirectCast(me1, MenuItem).GetContextMenu.SourceControl Is LTGauge Then
                    Dim newsensor As LTGauge = CType(DirectCast(me1, MenuItem).GetContextMenu.SourceControl, LTGauge)
                    newsensor.Mode = LTGauge.Modes.Normal
                    PositionSensors()
                End If
            Case "Properties"
                If TypeOf DirectCast(me1, MenuItem).GetContextMenu.SourceControl Is LTGauge Then
                    Dim newsensor As LTGauge = CType(DirectCast(me1, MenuItem).GetContextMenu.SourceControl, LTGauge)
                    ' The thread stays stopped while the dialog is open. StartSensors restarts it
                    ' afterwards, whether or not the dialog was accepted.
                    newsensor.StopThread()
                    Dim prop As New frmSensorProp
                    prop.tAlarm.Text = newsensor.Alarm
                    prop.tAlarmString.Text = newsensor.AlarmString
                    prop.tfooter.Text = newsensor.Footer
                    prop.theader.Text = newsensor.Title
                    ' The interval is held in milliseconds and shown in whole minutes by integer
                    ' division, so 300000 shows as 5 and 90000 as 1.
                    prop.tInterval.Text = newsensor.UpdateInterval \ 60000
                    prop.tScaleDiv.Text = newsensor.ScaleDivisor
                    prop.tScaleInd.Text = newsensor.ScaleIndicator
                    prop.txfp.Text = newsensor.XFieldPos
                    prop.tyfp.Text = newsensor.YFieldPos
                    prop.txmfp.Text = newsensor.XMaxFieldPos
                    prop.tymfp.Text = newsensor.YMaxFieldPos
                    prop.txsql.Text = newsensor.DataXSQL
                    prop.tysql.Text = newsensor.DataYSQL
                    ' Stored values are one-based; Math.Max keeps a stored 0 from producing index
                    ' -1.
                    prop.cbxAlarmAction.SelectedIndex = Math.Max(CType(newsensor.AlarmAction, Integer) - 1, 0)
                    prop.cbxType.SelectedIndex = Math.Max(CType(newsensor.Type, Integer) - 1, 0)
                    prop.cbxMode.SelectedIndex = Math.Max(CType(newsensor.Mode, Integer) - 1, 0)
                    prop.chkShowAlarm.Checked = newsensor.ShowAlarm
                    prop.chkAlarmEnabled.Checked = newsensor.AlarmEnabled
                    prop.chkDiff.Checked = newsensor.Differental
                    prop.lblAlarmColor.FillColor = newsensor.SensorAlarmColor
                    prop.lblXColor.FillColor = newsensor.SensorXColor
                    prop.lblYColor.FillColor = newsensor.SensorYColor

                    If prop.ShowDialog(Me) = DialogResult.OK Then
                        ' CInt throws on any non-numeric entry; properties assigned before that
                        ' point keep their new values.
                        newsensor.Alarm = CInt(prop.tAlarm.Text)
                        newsensor.AlarmString = prop.tAlarmString.Text
                        newsensor.Footer = prop.tfooter.Text
                        newsensor.Title = prop.theader.Text
                        ' Converts minutes back to milliseconds, so 5 becomes 300000.
                        newsensor.UpdateInterval = CInt(prop.tInterval.Text) * 60000
                        newsensor.ScaleIndicator = prop.tScaleInd.Text
                        newsensor.ScaleDivisor = CInt(prop.tScaleDiv.Text)
                        newsensor.XFieldPos = CInt(prop.txfp.Text)
                        newsensor.YFieldPos = CInt(prop.tyfp.Text)
                        newsensor.XMaxFieldPos = CInt(prop.txmfp.Text)
                        newsensor.YMaxFieldPos = CInt(prop.tymfp.Text)
                        newsensor.DataXSQL = prop.txsql.Text
                        newsensor.DataYSQL = prop.tysql.Text
                        newsensor.AlarmAction = prop.cbxAlarmAction.SelectedIndex + 1
                        newsensor.Type = prop.cbxType.SelectedIndex + 1
                        newsensor.Mode = prop.cbxMode.SelectedIndex + 1
                        newsensor.ShowAlarm = prop.chkShowAlarm.Checked
                        newsensor.AlarmEnabled = prop.chkAlarmEnabled.Checked
                        newsensor.Differental = prop.chkDiff.Checked
                        newsensor.SensorAlarmColor = prop.lblAlarmColor.FillColor
                        newsensor.SensorXColor = prop.lblXColor.FillColor
                        newsensor.SensorYColor = prop.lblYColor.FillColor
                        PositionSensors()
                    End If
                    StartSensors()
                    prop.Dispose()

                End If
            Case "None"
                ' The docking captions set the form's Dock property directly.
                Me.Dock = System.Windows.Forms.DockStyle.None
            Case "Top"
                Me.Dock = System.Windows.Forms.DockStyle.Top
            Case "Bottom"
                Me.Dock = System.Windows.Forms.DockStyle.Bottom
            Case "Left"
                Me.Dock = System.Windows.Forms.DockStyle.Left
            Case "Right"
                Me.Dock = System.Windows.Forms.DockStyle.Right

            Case "Dock MDI"
                ' Toggles the form in and out of objFrmMain as an MDI child; the menu check mark
                ' follows the current state.
                If MdiParent Is Nothing Then
                    MdiParent = objFrmMain
                    me1.Checked = True
                Else
                    MdiParent = Nothing
                    me1.Checked = False
                End If
        End Select
    End Sub

    ' MOuse capture movment to the dashboard
    Private Sub SensorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the left button starts a drag; a right click is left to the context menu.
        Select Case e.Button
            Case MouseButtons.Right
                'Do nothing.
            Case MouseButtons.Left
                Dim obj As LTGauge = CType(sender, LTGauge)
                Dim newwidth As Integer = obj.Width
                Dim newheight As Integer = obj.Height
                ' Copies the gauge's current pixels into an off-screen bitmap through GDI so that
                ' the Outline box shows a picture of the gauge while it is dragged. The device
                ' contexts are released, and the bitmap handle is deleted once the Image has been
                ' created from it.
                Dim srcdc As IntPtr = LibWrap.GetWindowDC(obj.Handle)
                Dim memdc As IntPtr = LibWrap.CreateCompatibleDC(srcdc)
                Dim hbmp As IntPtr = LibWrap.CreateCompatibleBitmap(srcdc, newwidth, newheight)
                Dim holdbmp As IntPtr = LibWrap.SelectObject(memdc, hbmp)
                LibWrap.BitBlt(memdc, 0, 0, newwidth, newheight, srcdc, 0, 0, 13369376)
                LibWrap.SelectObject(memdc, holdbmp)
                LibWrap.DeleteDC(memdc)
                LibWrap.ReleaseDC(obj.Handle, srcdc)
                Dim sensorimage As Image = Image.FromHbitmap(hbmp)
                LibWrap.DeleteObject(hbmp)

                ' Copy the sensor into the outline box.
                Outline.Height = newheight
                Outline.Width = newwidth
                ' The previous drag picture is disposed after it is replaced, so repeated drags do
                ' not keep old images alive.
                Dim oldimage As Image = Outline.Image
                Outline.Image = sensorimage
                If Not oldimage Is Nothing Then oldimage.Dispose()

                ' Save new location and turn on redraw of outline box.
                DisplayMoveSensorBox = True
                ' The mouse position inside the gauge; Form1_MouseMove uses it to keep the grab
                ' point under the cursor.
                MoveSensorX = e.X
                MoveSensorY = e.Y

                ' The dragged gauge's index in Sensors, used for the swap at drop time.
                SensorHold = Sensors.IndexOf(obj)

                Outline.Visible = True
                Outline.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Wired to each gauge's MouseUp and to Outline.MouseUp, so the drop is seen whichever control
    ''' receives the button release.
    ''' </summary>
    Private Sub SensorMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Outline.MouseUp
        Select Case e.Button
            ' The right button cancels the drag without moving any gauge.
            Case MouseButtons.Right
                'Turn off sensor copy.
                DisplayMoveSensorBox = False
                Outline.Visible = False
                Outline.SendToBack()
            Case MouseButtons.Left
                If DisplayMoveSensorBox = True Then
                    Dim theControl As Form = CType(sender, Control).FindForm()
                    Debug.WriteLine(((MousePosition.X - ( _
                    pnlData.Width + _
                    theControl.Left + 10)).ToString & " " & (MousePosition.Y - ( _
                    pnlDash.Height + _
                    theControl.Top + 30)).ToString))
                    ' Converts the screen cursor position to pnlSensors coordinates. It subtracts
                    ' the form's origin, the width of pnlData, the height of pnlDash and fixed
                    ' offsets of 10 and 30, then swaps the held gauge with the gauge found there.
                    ' The Debug line above writes the same two values.
                    Dim target As Integer = FindSensor(MousePosition.X - ( _
                    pnlData.Width + _
                    theControl.Left + 10), MousePosition.Y - ( _
                    pnlDash.Height + _
                    theControl.Top + 30))
                    ' With no gauge at the drop point, FindSensor returns -1 and the order stays
                    ' the same; the box is still hidden and the gauges laid out again.
                    If target >= 0 Then SwapSensors(SensorHold, target)
                    DisplayMoveSensorBox = False
                    Outline.Visible = False
                    Outline.SendToBack()
                    PositionSensors()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Moves the Outline picture with the cursor during a drag. Each gauge's MouseMove is routed
    ''' here too, so the picture follows whether the cursor is over a gauge or over the form.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If DisplayMoveSensorBox = True Then
            If TypeOf sender Is LTGauge Then
                Dim theControl As LTGauge = CType(sender, LTGauge)
                ' The Outline's location is the screen cursor position minus the grab offset, the
                ' form's origin and fixed offsets of 4 and 23.
                Outline.Location = New Point(MousePosition.X - (MoveSensorX + theControl.FindForm.Left + 4), MousePosition.Y - (MoveSensorY + theControl.FindForm.Top + 23))
            ElseIf TypeOf sender Is frmDashBoard Then
                Dim theControl As frmDashBoard = CType(sender, frmDashBoard)
                Outline.Location = New Point(MousePosition.X - (MoveSensorX + theControl.Left + 4), MousePosition.Y - (MoveSensorY + theControl.Top + 23))
            End If

        End If
    End Sub


    ''' <summary>
    ''' Despite its name, this handles lvMain: it finds which column was clicked and loads the
    ''' matching detail list for the selected location.
    ''' </summary>
    Private Sub lvData_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvMain.MouseUp
        Dim hscroll As New ScrollInfoStruct
        ' The scroll position nPos is added to e.X so the click is measured against the columns'
        ' full extent even when the list is scrolled sideways.
        hscroll.fMask = ScrollInfoMask.SIF_PAGE Or ScrollInfoMask.SIF_POS Or ScrollInfoMask.SIF_RANGE Or ScrollInfoMask.SIF_TRACKPOS
        hscroll.cbSize = Marshal.SizeOf(hscroll)
        LibWrap.GetScrollInfo(Me.lvMain.Handle, 0, hscroll)
        Dim x As Integer = 0
        Dim col As ColumnHeader
        ' Adds up column widths until the running total passes the click. With widths 190, 50 and
        ' 35 and no scrolling, a click at x 260 stops at the total of 275 on column 2, the CPU
        ' count.
        For Each col In Me.lvMain.Columns
            x = x + col.Width
            If e.X + hscroll.nPos < x Then
                Exit For
            End If
        Next
        ' A click past the right end of all the columns loads nothing.
        If e.X + hscroll.nPos > x Then
            hscroll = Nothing
            Exit Sub
        End If
        Dim arg As Integer = col.Index
        x -= (col.Width + hscroll.nPos)
        hscroll = Nothing
        ' lblStatus is reset to the location's name here because LoadData appends its description
        ' to it.
        If lvMain.SelectedItems.Count > 0 Then
            lblStatus.Text = lvMain.SelectedItems(0).Text
            LoadData(CInt(lvMain.SelectedItems(0).Tag), arg)
        End If
    End Sub


    Private Sub lvData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvData.DoubleClick
        If lvData.SelectedItems.Count > 0 Then

            ' The letter that LoadData took from the query's first field picks the window: C
            ' computer, T ticket, G agent, A alert. Any other value opens nothing.
            Select Case CStr(lvData.Tag)
                Case "C" : objFrmMain.OpenWindow_Computer(sender, e)
                Case "T" : objFrmMain.OpenWindow_Ticket(sender, e)
                Case "G" : objFrmMain.OpenWindow_Agent(sender, e)
                Case "A" : objFrmMain.OpenWindow_Alerts(sender, e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The timer is off while DisplayStatus rebuilds lvMain; re-enabling it starts a full interval
    ''' from the end of the refresh.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        tmrRefresh.Enabled = False
        DisplayStatus()
        tmrRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Both lists share one sorting routine. DisplayStatus and LoadData clear or set the sorter
    ''' themselves while they fill the lists.
    ''' </summary>
    Private Sub ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvData.ColumnClick, lvMain.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

End Class
