''' <summary>
''' Renders a network map as an image, starting at the agent's address and working outward hop by
''' hop from MySQL network and computer records. Each router's children are laid out on a circle
''' around it. DrawNetwork seeds a breadth-first walk over the module-level Routers queue. DrawItems
''' expands one router: it fetches children through GetSQLStmt, orders them with SortItems, places
''' them with GetCenterFromEdge and GetPoints, then draws lines and icons and enqueues child
''' routers. Before each expansion CheckSize grows the bitmap and shifts queued points when a router
''' nears an edge. CustomWhere and Icons are shared state that DrawNetwork sets up, so it must run
''' before the helpers.
''' </summary>
Module modNetMap
    Private Structure RouterItem
        Dim IP As String
        Dim Picture As Integer
        Dim P As Point
        Dim Level As Integer
        Dim Degrees As Integer
        Dim Name As String
        Public Sub New(ByVal sIPAddress As String, ByVal iPicture As Integer, ByVal sName As String)
            IP = sIPAddress
            Picture = iPicture
            Name = sName
        End Sub
        Public Sub New(ByVal sIPAddress As String, ByVal iPicture As Integer, ByVal sName As String, ByVal ptPoint As Point)
            IP = sIPAddress
            Picture = iPicture
            Name = sName
            P = ptPoint
        End Sub
        Public Sub New(ByVal ptPoint As Point, ByVal iPicture As Integer, ByVal iScanLevel As Integer, ByVal sIPAddress As String, ByVal iDegrees As Integer, ByVal sName As String)
            P = ptPoint
            Picture = iPicture
            Level = iScanLevel
            IP = sIPAddress
            Degrees = iDegrees
            Name = sName
        End Sub
    End Structure
    ''' <summary>
    ''' Returns a new bitmap that the caller owns. A ClientID above zero limits every query to that
    ''' client's computers. CheckSize may replace MyBitmap and g with larger ones, so the final
    ''' Dispose and Return act on whichever objects the variables hold by then.
    ''' </summary>
    Friend Function DrawNetwork(Optional ByVal ClientID As Integer = 0) As System.Drawing.Image
        Dim MyBitmap As Bitmap
        Dim Center As Point
        Dim g As Graphics
        Dim db As db
        Dim IP As String
        Dim ri As RouterItem, newitem As RouterItem
        ' CustomWhere ends in " and " so GetSQLStmt can splice it straight in front of its own
        ' conditions. A non-empty value also selects the query branch that adds computer rows at
        ' every level.
        If ClientID > 0 Then CustomWhere = " Computers.ClientID=" & ClientID & " and " Else CustomWhere = ""

        'Load Icons
        Icons(OSType.Win95) = GetImage("Windows98.gif")
        Icons(OSType.WinNT) = GetImage("WindowsNT.gif")
        Icons(OSType.Win2k) = GetImage("Windows2000.gif")
        Icons(OSType.WinXPHome) = GetImage("WindowsXPHome.gif")
        Icons(OSType.WinXPPro) = GetImage("WindowsXPPro.gif")
        Icons(OSType.Server) = GetImage("WindowsServer.png")
        Icons(OSType.EvvaLinServer) = GetImage("Main.gif")
        Icons(7) = GetImage("Main.gif")
        Icons(OSType.Switch) = GetImage("Switch.gif")
        Icons(OSType.Hub) = GetImage("Hub.gif")
        Icons(OSType.Router) = GetImage("Router.gif")
        Icons(OSType.Cisco) = GetImage("Cisco.gif")
        Icons(OSType.Internet) = GetImage("Internet.gif")

        ' The canvas starts at 500x500 with its centre at (250,250); CheckSize enlarges it as
        ' routers are placed near the edges.
        MyBitmap = New Bitmap(500, 500)
        g = Graphics.FromImage(MyBitmap)
        g.FillRectangle(Brushes.White, 0, 0, 500, 500)
        Center = New Point(250, 250)
        db = New db
        ' "-9999" is what GetValue is given as the fallback when config yields no value, so IP is
        ' never left empty here.
        IP = db.GetValue("Select AgentIP from config", "-9999")
        db.Close()

        'Start with the Agents IP and work up to the highest router
        ri = New RouterItem(Center, OSType.Other, ScanType.AgentIP, IP, 90, "0")
        ' The seed sits at the centre with Degrees 90 and the AgentIP scan level; at level 0
        ' DrawItems uses this point as the circle centre and does not add the seed as one of the
        ' children.
        DrawItems(ri, g)
        'Then draw EvvaLins Server
        ri = New RouterItem("", OSType.EvvaLinServer, "Evvalin Server", Center)
        ' Drawn after the first ring so the server icon covers the connector lines meeting at the
        ' centre.
        DrawIcon(ri, g)

        ' DrawItems enqueues child routers at Level+1, so routers are expanded in breadth-first
        ' order and the loop ends once no expansion adds more.
        Do While Routers.Count > 0
            'Get the next router
            ri = Routers.Dequeue

            'Make sure it will fit on the image
            CheckSize(Routers, ri.P, MyBitmap, g)

            'Draw its items
            DrawItems(ri, g)

            'Draw the icon
            newitem = New RouterItem(ri.IP, ri.Picture, ri.Name, ri.P)
            ' The router is drawn again after its children so its icon sits above their connector
            ' lines; the constructor used leaves Level at zero, which DrawIcon never reads.
            DrawIcon(newitem, g)
        Loop

        ' g may be the Graphics that CheckSize created, not the one made above.
        g.Dispose()
        Return MyBitmap
    End Function
    ''' <summary>
    ''' Thirteen slots (0 to 12) indexed directly by a RouterItem's Picture, so every picture number
    ''' a query returns must fall in that range and have an image loaded.
    ''' </summary>
    Dim Icons(12) As Image
    ''' <summary>
    ''' Holds the RouterItems still to be expanded: DrawItems enqueues them, DrawNetwork dequeues
    ''' them, and CheckSize rebuilds the queue with shifted points.
    ''' </summary>
    Dim Routers As New Queue
    ''' <summary>
    ''' Set on each DrawNetwork call and read by GetSQLStmt and DrawItems.
    ''' </summary>
    Dim CustomWhere As String = ""
    ''' <summary>
    ''' Each query returns four columns that DrawItems reads by position: address, picture number,
    ''' label, and a next-hop value used to drop duplicates. Only records whose lastdate is within
    ''' 14 days are included.
    ''' </summary>
    Private Function GetSQLStmt(ByVal level As Integer, ByVal ip As String) As String
        ' Doubles backslashes and single quotes so the address stays inside its MySQL literal; for
        ' example O'x becomes O''x.
        If Not ip Is Nothing Then ip = ip.Replace("\", "\\").Replace("'", "''")
        ' The filtered branch labels routers with the location name plus " Router" and, at every
        ' level, unions in computers whose picture comes from the OS text (2, 4, 3, 5, 1, else 0).
        ' The unfiltered branch labels routers with client and location names and returns hop rows
        ' only.
        If CustomWhere.Length > 0 Then
            Select Case level
                Case 0
                    ' Level 0 returns the hop after the agent's lasthop as picture 10, other last
                    ' hops as picture 12 with an "Internet" label, and, when filtered, computers
                    ' whose lasthop and seclasthop both equal the address.
                    Return "Select distinct SecLastHop,'10',CONCAT(Locations.Name,' Router',CHAR(13),CHAR(10),SecLastHopName),Thirdhop AS nexthop from network,computers,locations,clients where " & CustomWhere & "datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and lasthop='" & ip & "' and seclasthop<>'" & ip & "'" & _
                    " Union " & _
                    "Select distinct LastHop,'12',CONCAT('Internet',CHAR(13),CHAR(10),LastHopName),SecLastHop AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and lasthop<>'" & ip & "' and lasthop<>'' Group by lasthop" & _
                    " Union " & _
                       "Select distinct IP,if(OS='Microsoft Windows 2000 Professional',2,if(LEFT(OS,33)='Microsoft Windows XP Professional',4,if(OS='Microsoft Windows XP Home Edition',3,if(LOCATE('Server',OS) > 0,5,if(LOCATE(' NT',OS) > 0,1,0))))),Name,'' AS nexthop from network,Computers where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and network.computerid=computers.computerid and lasthop='" & ip & "' and network.seclasthop='" & ip & "'"
                Case 1
                    Return "Select distinct ThirdHop,'10',ThirdHopName,ThirdHop AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and lasthop='" & ip & "' and ThirdHop<>'' and ThirdHop<>Lasthop group BY ThirdHop union " & _
                       "Select distinct IP,if(OS='Microsoft Windows 2000 Professional',2,if(LEFT(OS,33)='Microsoft Windows XP Professional',4,if(OS='Microsoft Windows XP Home Edition',3,if(LOCATE('Server',OS) > 0,5,if(LOCATE(' NT',OS) > 0,1,0))))),Name,'' AS nexthop from network,Computers where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and network.computerid=computers.computerid and ((network.Router='" & ip & "' and network.ExternalIP=IP) or " & _
                        " network.ExternalIP='" & ip & "')"
                Case 2
                    Return "Select distinct SecHop,'10',SecHopName,ExternalIP AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and ThirdHop='" & ip & "' and SecHop<>'' and SecHop<>Lasthop group by SecHop" & _
                        " Union Select distinct ExternalIP,'10',CONCAT(Locations.Name,' Router',CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and SecHop=LastHop and  ThirdHop='" & ip & "' and ExternalIP<>'' and ExternalIP<>Lasthop group by ExternalIP" & _
                        " union Select distinct IP,if(OS='Microsoft Windows 2000 Professional',2,if(LEFT(OS,33)='Microsoft Windows XP Professional',4,if(OS='Microsoft Windows XP Home Edition',3,if(LOCATE('Server',OS) > 0,5,if(LOCATE(' NT',OS) > 0,1,0))))),Name,'' AS nexthop from network,Computers where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and network.computerid=computers.computerid and  ((network.Router='" & ip & "' and network.ExternalIP=IP) or " & _
                        " ExternalIP='" & ip & "')"
                Case 3
                    Return "Select distinct network.Router,'10',CONCAT(Locations.Name,' Router',CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and SecHop='" & ip & "' and ExternalIP<>'' and ExternalIP<>Lasthop and ExternalIP=IP group by network.router" & _
                        " Union Select distinct ExternalIP,'10',CONCAT(Locations.Name,' Router',CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and network.SecHop='" & ip & "' and network.ExternalIP<>'' and network.ExternalIP<>network.Lasthop and network.ExternalIP<>IP group by network.ExternalIP" & _
                        " union Select distinct IP,if(OS='Microsoft Windows 2000 Professional',2,if(LEFT(OS,33)='Microsoft Windows XP Professional',4,if(OS='Microsoft Windows XP Home Edition',3,if(LOCATE('Server',OS) > 0,5,if(LOCATE(' NT',OS) > 0,1,0))))),Name,'' AS nexthop from network,Computers where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and network.computerid=computers.computerid and  ((network.Router='" & ip & "' and network.ExternalIP=IP) or " & _
                          " network.ExternalIP='" & ip & "')"
                Case 4
                    Return "Select distinct IP,if(OS='Microsoft Windows 2000 Professional',2,if(LEFT(OS,33)='Microsoft Windows XP Professional',4,if(OS='Microsoft Windows XP Home Edition',3,if(LOCATE('Server',OS) > 0,5,if(LOCATE(' NT',OS) > 0,1,0))))),Name,'' AS nexthop from network,Computers where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and network.computerid=computers.computerid and  ((network.Router='" & ip & "' and network.ExternalIP=IP) or " & _
                          " network.ExternalIP='" & ip & "')"
            End Select
        Else
            Select Case level
                Case 0
                    Return "Select distinct SecLastHop,'10',CONCAT(Clients.Name,' ',Locations.Name,CHAR(13),CHAR(10),SecLastHopName),Thirdhop AS nexthop from network,computers,locations,clients where " & CustomWhere & "datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and lasthop='" & ip & "' and seclasthop<>'" & ip & "'" & _
                    " Union " & _
                    "Select distinct LastHop,'12',CONCAT('Internet',CHAR(13),CHAR(10),LastHopName),SecLastHop AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and lasthop<>'" & ip & "' and lasthop<>'' Group by lasthop"
                Case 1
                    Return "Select distinct ThirdHop,'10',ThirdHopName,ThirdHop AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and lasthop='" & ip & "' and ThirdHop<>'' and ThirdHop<>Lasthop group BY ThirdHop"
                Case 2
                    Return "Select distinct SecHop,'10',SecHopName,ExternalIP AS nexthop from network,computers where " & CustomWhere & " computers.computerid=network.computerid and datediff(now(),network.lastdate) < 14 and ThirdHop='" & ip & "' and SecHop<>'' and SecHop<>Lasthop group by SecHop" & _
                        " Union Select distinct ExternalIP,'10',CONCAT(Clients.Name,' ',Locations.Name,CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and SecHop=LastHop and  ThirdHop='" & ip & "' and ExternalIP<>'' and ExternalIP<>Lasthop group by ExternalIP"
                Case 3
                    Return "Select distinct network.Router,'10',CONCAT(Clients.Name,' ',Locations.Name,CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and SecHop='" & ip & "' and ExternalIP<>'' and ExternalIP<>Lasthop and ExternalIP=IP group by network.router" & _
                        " Union Select distinct ExternalIP,'10',CONCAT(Clients.Name,' ',Locations.Name,' Router',CHAR(13),CHAR(10),network.router),'' AS nexthop from network,computers,locations,clients where " & CustomWhere & " datediff(now(),network.lastdate) < 14 and computers.computerid=network.computerid and locations.locationid=computers.locationid and locations.clientid=clients.clientid and network.SecHop='" & ip & "' and network.ExternalIP<>'' and network.ExternalIP<>network.Lasthop and network.ExternalIP<>IP group by network.ExternalIP"
            End Select

        End If
    End Function
    ''' <summary>
    ''' When Level is above zero, item 0 is the router itself. Layout then puts it back on the
    ''' router's own position, and the remaining items fan out around a circle further from the
    ''' parent.
    ''' </summary>
    Private Sub DrawItems(ByVal itmRouter As RouterItem, ByRef hdc As Graphics)
        Dim Items As New ArrayList
        Dim P As Point
        Dim str As String
        Dim MySqlClass As db
        Dim iStart As Integer
        Dim MySqlReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim rItem As RouterItem, GoBackItem As RouterItem
        Dim iPointCount As Integer
        Dim classB As Boolean


        If itmRouter.Level > 0 Then Items.Add(New RouterItem(itmRouter.IP, itmRouter.Picture, itmRouter.Name))
        'need to go down one level to get all of the children (outgoing connections)
        str = ""
        MySqlClass = New db
        MySqlReader = MySqlClass.ExecuteReader(GetSQLStmt(itmRouter.Level, itmRouter.IP))

        Try
            Do While MySqlReader.Read
                If MySqlReader.GetString(3).Trim() = "" OrElse (":" & str).IndexOf(":" & MySqlReader.GetString(3) & ":") = -1 Then
                    str = str & MySqlReader.GetString(3) & ":"
                    Items.Add(New RouterItem(MySqlReader.GetString(0), MySqlReader.GetInt32(1), MySqlReader.GetString(2)))
                End If

            Loop
        Finally
            MySqlReader.Close()
            MySqlClass.Close()
        End Try
        MySqlClass = Nothing
        ' SortItems reads item 0 and GetPoints divides by the item count, so both need at least
        ' one item.
        If Items.Count = 0 Then Exit Sub

        SortItems(Items)
        classB = True
        ' With classB True each test reduces to its comparison, so the radius is 200 below 10
        ' items, 275 for 10 to 14, 350 for 15 to 19, and 375 otherwise.
        If classB = (Items.Count < 10) Then
            iPointCount = 200
        ElseIf classB = (Items.Count < 15) Then
            iPointCount = 275
        ElseIf classB = (Items.Count < 20) Then
            iPointCount = 350
        Else
            iPointCount = 375
        End If

        If itmRouter.Level > 0 Then
            ' For example, a router at (250,450) with Degrees 90 and radius 200 gets a circle
            ' centre of (250,650). Flipping to 270 then makes item 0 land at (250,450), back on
            ' the router.
            P = GetCenterFromEdge(itmRouter.P, itmRouter.Degrees, iPointCount)
            itmRouter.Degrees = IIf(itmRouter.Degrees > 180, itmRouter.Degrees - 180, itmRouter.Degrees + 180)
        Else
            P = itmRouter.P
        End If
        GetPoints(Items, P, iPointCount, itmRouter.Degrees, itmRouter.Level)

        DrawConnectors(P, Items, hdc)


        For iStart = 0 To Items.Count - 1
            ' At Level above zero, index 0 is the router itself and is not queued again; at level
            ' 0 every item is a child.
            If iStart > 0 Or itmRouter.Level = 0 Then
                rItem = Items.Item(iStart)
                'If itm is at top, else level allow only 2 levels up
                If rItem.Picture > 9 AndAlso (CustomWhere.Length > 0 Or itmRouter.Level < 3) Then
                    rItem = Items.Item(iStart)
                    ' The point and Degrees set by GetPoints carry into the child, so its own
                    ' circle continues outward in the same direction.
                    Routers.Enqueue(New RouterItem(rItem.P, CType(Items.Item(iStart), RouterItem).Picture, itmRouter.Level + 1, CType(Items.Item(iStart), RouterItem).IP, CType(Items.Item(iStart), RouterItem).Degrees, CType(Items.Item(iStart), RouterItem).Name))
                End If
            End If
            DrawIcon(Items.Item(iStart), hdc)
        Next


        Dim dsp As String
        dsp = itmRouter.Name
        ' A dotted name keeps its last two parts, for example "a.b.c" becomes "b.c"; a numeric
        ' result such as "0.1" restores the full name. Names containing "Router" keep only the
        ' text before the last "Router".
        If dsp.IndexOf(".") > 0 AndAlso dsp.IndexOf("Router") = -1 Then
            dsp = dsp.Substring(dsp.LastIndexOf(".", dsp.LastIndexOf(".") - 1) + 1)
            If IsNumeric(dsp) Then
                dsp = itmRouter.Name
            End If
        ElseIf dsp.IndexOf("Router") <> -1 Then
            dsp = dsp.Substring(0, dsp.LastIndexOf("Router"))
        End If
        ' This label is drawn at the circle centre P, not at the router's own position.
        GoBackItem = New RouterItem("", OSType.RouterName, dsp.ToLower, P)
        DrawIcon(GoBackItem, hdc)
    End Sub
    ''' <summary>
    ''' The icon is drawn at 35x35, and a caption box with a white background is placed just under
    ''' it.
    ''' </summary>
    Private Sub DrawIcon(ByVal itmRouter As RouterItem, ByRef gr As Graphics)
        Dim dspName As String
        dspName = itmRouter.Name

        ' The offset uses half the loaded image's own size, while the image is drawn scaled to
        ' 35x35.
        gr.DrawImage(Icons(itmRouter.Picture), itmRouter.P.X - Icons(itmRouter.Picture).Width \ 2, itmRouter.P.Y - Icons(itmRouter.Picture).Height \ 2, 35, 35)

        Dim sf As New StringFormat
        Dim rc As RectangleF
        sf.Alignment = StringAlignment.Center

        'Determine if it desc only, IP only or both
        If dspName.IndexOf("@"c) > 0 Then
            'desc only
            rc.Height = 35
            ' An "@" after the first character selects a taller box that starts 15 px above the
            ' icon's lower half-size line.
            rc.Y = itmRouter.P.Y + Icons(itmRouter.Picture).Height \ 2 - 15
        ElseIf dspName.Length > 0 And itmRouter.IP.Length > 0 Then
            'Both
            If dspName.IndexOf("Router") = -1 And dspName.IndexOf("Internet") = -1 Then
                rc.Height = 25
            Else
                rc.Height = 35
            End If

            ' For hop items a dotted name without "Router" is cut at its first dot, for example
            ' "gw.x" becomes "gw"; a numeric prefix keeps the full name.
            If itmRouter.Picture > 9 Then
                If dspName.IndexOf(".") > 0 AndAlso dspName.IndexOf("Router") = -1 Then
                    dspName = dspName.Substring(0, dspName.IndexOf("."))
                    If IsNumeric(dspName) Then
                        dspName = itmRouter.Name
                    End If
                End If
                rc.Y = itmRouter.P.Y + Icons(itmRouter.Picture).Height \ 2 - 10
            Else
                rc.Y = itmRouter.P.Y + Icons(itmRouter.Picture).Height \ 2 - 4
            End If
        ElseIf dspName.Length > 0 Then
            'Desc Only
            rc.Height = 25
            rc.Y = itmRouter.P.Y + Icons(itmRouter.Picture).Height \ 2 - 15
        ElseIf itmRouter.IP.Length > 0 Then
            'IP Only
            rc.Height = 17
            rc.Y = itmRouter.P.Y + Icons(itmRouter.Picture).Height \ 2 - 15
        Else
            Exit Sub
        End If
        Using lblFont As New Font("Arial", 7)
            ' The width fits the wider of the name and "(IP)" plus 5 px, and X centres the box on
            ' the item's point.
            rc.Width = 5 + Math.Max(getStringWidth("(" & itmRouter.IP & ")", lblFont), getStringWidth(dspName, lblFont))
            rc.X = itmRouter.P.X - rc.Width / 2
            gr.FillRectangle(Brushes.White, rc)
            ' The caption is the name, then a line break only when both parts exist, then the IP
            ' in parentheses.
            gr.DrawString(IIf(dspName.Length > 0, dspName, "").ToString & IIf(itmRouter.IP.Length > 0 And dspName.Length > 0, Chr(13) & Chr(10), "").ToString & IIf(itmRouter.IP.Length > 0, "(" & itmRouter.IP & ")", "").ToString, lblFont, Brushes.Black, rc, sf)
        End Using

    End Sub
    ''' <summary>
    ''' Draws one line from fp to each item's point; DrawItems calls this before drawing icons so
    ''' the icons cover the line ends.
    ''' </summary>
    Public Sub DrawConnectors(ByVal fp As Point, ByRef items As ArrayList, ByRef gr As Graphics)
        Dim ip As RouterItem
        Dim fItem As RouterItem
        Dim iStart As Integer
        For iStart = 0 To items.Count - 1
            ip = items.Item(iStart)
            fItem = items.Item(iStart)
            gr.DrawLine(Pens.Black, fp.X, fp.Y, ip.P.X, fItem.P.Y)
        Next
    End Sub
    Private Function GetPoints(ByRef Items As ArrayList, ByVal Center As Point, ByVal RadiusofCircle As Integer, ByVal startdeg As Integer, ByVal level As Integer) As SortedList
        Dim myItem As RouterItem
        Dim i As Integer, tDeg As Integer
        Dim p As Point
        Dim lngCount As Integer
        Dim rads As Double
        Dim iIncrement As Integer
        Dim iX As Integer, iY As Integer

        lngCount = Items.Count
        If level = 0 Then
            ' Level 0 spreads items over the full circle. Deeper levels use 270 degrees plus the
            ' 45-degree shift below, which leaves extra room on both sides of item 0 (the link
            ' back to the parent).
            iIncrement = 360 \ lngCount
        Else
            iIncrement = 270 \ lngCount
        End If

        For i = 0 To lngCount - 1
            ' For example, six items starting at 270 get increment 45 and land at 270, 0, 45, 90,
            ' 135, 180, so each neighbour of item 0 is 90 degrees away.
            If i = 1 And level <> 0 Then startdeg += 45
            ' A single 360 subtraction keeps tDeg in 0 to 359 for these ranges.
            tDeg = IIf(iIncrement * i + startdeg > 359, iIncrement * i + startdeg - 360, iIncrement * i + startdeg)
            rads = tDeg * (Math.PI / 180)

            ' Screen Y grows downward, so 90 degrees places an item directly below Center.
            iX = Math.Round(RadiusofCircle * Math.Cos(rads) + Center.X)
            iY = Math.Round(RadiusofCircle * Math.Sin(rads) + Center.Y)

            'RadiusofCircle is the location from the center, the corder of bounding box
            myItem = Items.Item(i)
            p = New Point(iX, iY)
            myItem.P = p
            myItem.Degrees = tDeg
            ' RouterItem is a structure, so myItem is a copy and must be stored back for the new
            ' point and angle to reach the list.
            Items.Item(i) = myItem
        Next
    End Function
    ''' <summary>
    ''' Returns the point RadiusofCircle away from p in the direction Degrees; converting Double to
    ''' Integer rounds to the nearest value.
    ''' </summary>
    Private Function GetCenterFromEdge(ByVal p As Point, ByRef Degrees As Integer, ByVal RadiusofCircle As Integer) As Point
        Dim rads As Double
        Dim iX As Integer, iY As Integer

        rads = Degrees * (Math.PI / 180)

        iX = p.X + RadiusofCircle * Math.Cos(rads)
        iY = p.Y + RadiusofCircle * Math.Sin(rads)

        Return New Point(iX, iY)
    End Function
    Private Sub CheckSize(ByRef items As Queue, ByRef p As Point, ByRef o As Bitmap, ByRef h As Graphics)

        Dim xLen As Integer
        Dim yLen As Integer
        xLen = o.Width
        yLen = o.Height

        Dim x As Integer = 0
        Dim y As Integer = 0
        ' The image grows by 550 at each edge that p is within 550 of. The bottom and
        ' right sides are checked before the top and left. For example, 500x500 at (250,250)
        ' becomes 1600x1600, extended on all four sides.
        If p.Y + 550 > o.Height Then
            yLen += 550
        End If
        If p.Y - 550 < 0 Then
            yLen += 550
            y = 550
        End If
        If p.X + 550 > o.Width Then
            xLen += 550
        End If
        If p.X - 550 < 0 Then
            xLen += 550
            x = 550
        End If
        ' The old image is redrawn offset by (x, y), and the old Graphics and Bitmap are disposed.
        ' Every queued point and p shift by the same offset so coordinates match the new canvas;
        ' ByRef parameters hand the new objects back to DrawNetwork.
        If yLen > o.Height Or xLen > o.Width Then
            h.Dispose()
            Dim b As Bitmap = New Bitmap(xLen, yLen)
            h = Graphics.FromImage(b)
            h.FillRectangle(Brushes.White, 0, 0, xLen, yLen)
            h.DrawImageUnscaled(o, x, y)
            o.Dispose()
            o = b
            Dim lst As Queue = New Queue
            Do While items.Count > 0
                Dim myitem As RouterItem
                myitem = Routers.Dequeue
                myitem.P.X += x
                myitem.P.Y += y
                lst.Enqueue(myitem)
            Loop
            items = lst
            p.X += x
            p.Y += y
        End If
    End Sub
    ''' <summary>
    ''' Interleaves hop items (picture above 9) with other items so routers spread evenly around the
    ''' circle, keeping item 0 first because DrawItems relies on it being the router.
    ''' </summary>
    Private Sub SortItems(ByRef Items As ArrayList)
        Dim i As Integer
        Dim a As RouterItem
        Dim l As Integer
        Dim lst As ArrayList
        Dim pCount As Integer
        l = 0
        pCount = 0
        lst = New ArrayList
        For Each a In Items
            If a.Picture > 9 Then
                pCount += 1
            End If
        Next
        ' When there are no hop items the divisor becomes the full count, so the ratio is zero and
        ' no division by zero occurs.
        If pCount = 0 Then pCount = Items.Count
        ' pCount becomes the number of non-hop items per hop item; for example 2 hops and 6
        ' computers give (8-2)\2 = 3.
        pCount = (Items.Count - pCount) \ pCount
        i = 0
        a = Items.Item(0)
        Items.RemoveAt(0)
        lst.Add(a)
        ' l counts non-hop items placed since the last hop item.
        If a.Picture < 10 Then l = 1
        Do While Items.Count > 0
            If l = pCount Then
                ' If no item of the wanted kind is found, For Each leaves a on the last element,
                ' so the loop still removes one item per pass.
                For Each a In Items
                    If a.Picture > 9 Then
                        Exit For
                    End If
                Next
                l = 0
            Else
                For Each a In Items
                    If a.Picture < 10 Then
                        Exit For
                    End If
                Next
                l += 1
            End If
            lst.Add(a)
            Items.Remove(a)
        Loop
        ' ByRef lets the reordered list replace the caller's list.
        Items = lst
    End Sub

End Module
