' Shows a live alerts dashboard in three list views: database alerts coloured by severity,
' technicians whose status is above zero, and the messages stored for the logged-in user.
' displayData is the single refresh path. It fills the three lists in turn and then rebuilds every
' context menu, and it runs on load, on each timer tick, on F5 and from the Refresh menu item. Two
' db objects are shared by all refreshes and closed only when the form closes. Load creates the
' tooltip before the mouse handlers or Closing touch it.
Option Strict On
Option Explicit On 

Imports System.Data.DataTable
Imports System.Windows.Forms
Imports System.Data.Odbc
Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class frmAlerts

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' objDB runs the main queries and readers. objDB2 is kept separate so getTechs can look up
    ''' client names while objDB's reader is still open.
    ''' </summary>
    Dim objDB As New db
    Dim objDB2 As New db

    ''' <summary>
    ''' Created in refreshToolTips and disposed on Closing; the mouse handlers and Closing assume
    ''' Load has already created it.
    ''' </summary>
    Dim tTip As ToolTip
    ''' <summary>
    ''' Sets the control's tip to the ToolTipText of the tab page TestTab reports under the pointer;
    ''' any exception is swallowed, leaving the previous tip in place.
    ''' </summary>
    Private Sub tabAlerts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabAlerts.MouseMove
        Try
            Dim tabCtl As TabControl = CType(sender, System.Windows.Forms.TabControl)
            tTip.SetToolTip(tabCtl, tabCtl.TabPages(TestTab(tabCtl, New Point(e.X, e.Y))).ToolTipText)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Pairs with MouseMove: the tip set there is cleared once the pointer leaves the tab control.
    ''' </summary>
    Private Sub TabControl1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabAlerts.MouseLeave
        Try
            Dim tabCtl As TabControl = CType(sender, System.Windows.Forms.TabControl)
            tTip.SetToolTip(tabCtl, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces tTip with a new ToolTip on every call. When the ShowToolTips window setting is
    ''' false, the new instance is emptied and deactivated, so MouseMove still sets text but nothing
    ''' appears.
    ''' </summary>
    Private Sub refreshToolTips()
        Dim frm As Object = Me
        tTip = New System.Windows.Forms.ToolTip
        If Not CBool(g_configWindows.Item("ShowToolTips")) Then
            tTip.RemoveAll()
            tTip.Active = False
            frm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Saves the window bounds and reports the close to g_OpenWindows, then releases the tooltip
    ''' and both database objects.
    ''' </summary>
    Private Sub frmAlerts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        tTip.Dispose()
        objDB.Close()
        objDB2.Close()
    End Sub

    ''' <summary>
    ''' KeyPreview lets F5 reach frmAlerts_KeyUp even when a list has focus. Bounds and tooltips are
    ''' set up before the first displayData, and the timer starts only after that initial fill.
    ''' </summary>
    Private Sub frmAlerts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        getObjectBounds(Me)
        refreshToolTips()
        displayData()
        tmrAlert.Enabled = True
        tmrAlert.Start()
    End Sub

    ''' <summary>
    ''' Kept at form level and handed to MenuIcon on every buildMenus call, so the same field is
    ''' reused across menu rebuilds.
    ''' </summary>
    Private m_hMenuIcon As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Disposes the previous context menus before buildMenus assigns new ones; without it, each
    ''' refresh would leave the old menus and their handlers undisposed.
    ''' </summary>
    Private Sub releaseMenus()
        If Not Me.tabAlerts.ContextMenu Is Nothing Then Me.tabAlerts.ContextMenu.Dispose()
        If Not Me.lstTechs.ContextMenu Is Nothing Then Me.lstTechs.ContextMenu.Dispose()
        If Not Me.lstMSGS.ContextMenu Is Nothing Then Me.lstMSGS.ContextMenu.Dispose()
        If Not Me.lstAlerts.ContextMenu Is Nothing Then Me.lstAlerts.ContextMenu.Dispose()
    End Sub

    ''' <summary>
    ''' Called at the end of every displayData, so the menus are recreated on each refresh. The
    ''' Refresh item calls displayData through its two-argument overload, and the other six items
    ''' all share the sendCommand Click handler.
    ''' </summary>
    Public Sub buildMenus()
        ' Context Menus
        releaseMenus()
        Dim cMenu As New ContextMenu
        Dim tMenu As ContextMenu
        Dim iIcon As Icon = MenuIcon(ImageList1, 6, m_hMenuIcon)
        Dim x As New clsIconMenu("Refresh", AddressOf displayData, Shortcut.None, iIcon)
        cMenu.MenuItems.Add(x)
        Me.tabAlerts.ContextMenu = cMenu

        ' Tech Context Menu
        Dim xMenu As New ContextMenu
        Dim z As New MenuItem
        z.Text = "Send Message"
        AddHandler z.Click, AddressOf sendCommand
        xMenu.MenuItems.Add(z)
        Me.lstTechs.ContextMenu = xMenu
        ' Message Context Menu
        Dim xMenu2 As New ContextMenu

        Dim z2 As New MenuItem
        z2.Text = "Clear Messages"
        AddHandler z2.Click, AddressOf sendCommand
        xMenu2.MenuItems.Add(z2)
        Me.lstMSGS.ContextMenu = xMenu2


        ' Active Alerts Context Menu
        tMenu = New ContextMenu
        Dim mnuDeleteAll As New MenuItem
        Dim mnuDeleteAlert As New MenuItem
        Dim mnuIgnoreAlert As New MenuItem
        Dim mnuCreateTicket As New MenuItem
        ' The four alert actions are added only when the user has delete access on Agents;
        ' otherwise lstAlerts still receives an empty ContextMenu.
        If g_Permissions.AccessDelete(modEnums.Permissions.Agents) Then
            mnuDeleteAlert.Text = "Delete Alert"
            AddHandler mnuDeleteAlert.Click, AddressOf sendCommand
            tMenu.MenuItems.Add(mnuDeleteAlert)
            mnuDeleteAll.Text = "Delete All"
            AddHandler mnuDeleteAll.Click, AddressOf sendCommand
            tMenu.MenuItems.Add(mnuDeleteAll)
            mnuIgnoreAlert.Text = "Ignore Alert"
            AddHandler mnuIgnoreAlert.Click, AddressOf sendCommand
            tMenu.MenuItems.Add(mnuIgnoreAlert)
            mnuCreateTicket.Text = "Create Ticket"
            AddHandler mnuCreateTicket.Click, AddressOf sendCommand
            tMenu.MenuItems.Add(mnuCreateTicket)
        End If
        Me.lstAlerts.ContextMenu = tMenu

    End Sub

    ''' <summary>
    ''' Exceptions from any step propagate to the caller; only the timer path catches and logs them.
    ''' </summary>
    Friend Sub displayData()
        ' Active Alerts
        getAlerts()
        ' Tech Activity
        getTechs()
        ' MSG Alerts
        getMSGs()
        buildMenus()
    End Sub
    ''' <summary>
    ''' Matches the event-handler signature so displayData can be bound to a menu item, as the
    ''' Refresh entry does.
    ''' </summary>
    Private Sub displayData(ByVal sender As Object, ByVal e As System.EventArgs)
        displayData()
    End Sub

    ''' <summary>
    ''' Rebuilds lstTechs from users whose Users_Extend.Status is above zero; the status number
    ''' becomes text, and each item's Tag holds the UserID.
    ''' </summary>
    Public Sub getTechs()
        Dim objItem As ListViewItem
        Dim strTechStatus As String
        Dim strDetails As String
        Dim intCount As Integer
        Dim IP As Color
        Dim SC As Color
        Dim MyReader As MySqlDataReader

        objDB.SQLString = "select Users.Name,Users.UserID,Users_Extend.Status,Users_Extend.ClientID,Users_Extend.StatusMSG " &
                          "From Users Inner JOIN Users_Extend on Users.UserID=Users_Extend.UserID " &
                          "Where Users_Extend.Status>0"

        MyReader = objDB.ExecuteReader(objDB.SQLString)
        With lstTechs
            .Items.Clear()
            .GridLines = False
            .ListViewItemSorter = Nothing
            .BeginUpdate()
        End With
        intCount = 0
        Try
        ' Try/Finally closes the reader and balances BeginUpdate with EndUpdate even if a row
        ' fails to read.
        While MyReader.Read
            ' Feeding the previous colour back into swapColor gives each row's background from the
            ' row before, alternating down the list.
            SC = modUtil.swapColor(SC)
            ' swap out the status ID with the status name ( easier to read )

            If MyReader.GetInt32(2) = 1 Then
                ' Status 1 shows IN, 2 BUSY and 3 OUT; any other positive value keeps the text
                ' left by the previous row.
                strTechStatus = "IN"
            ElseIf MyReader.GetInt32(2) = 2 Then
                strTechStatus = "BUSY"
            ElseIf MyReader.GetInt32(2) = 3 Then
                strTechStatus = "OUT"
            End If

            ' A NULL StatusMSG shows as an empty string. A client ID above 0 replaces this text with
            ' the client name.
            strDetails = MyReader(4).ToString
            ' Example: a ClientID of 12 turns the details into "At " plus the name getClientName
            ' returns through objDB2, replacing StatusMSG.
            If MyReader.GetInt32(3) > 0 Then
                strDetails = "At " & modDBaseHelper.getClientName(MyReader.GetInt32(3), objDB2)
            End If

            ' Item text is the user name from column 0, passed through FormatString in
            ' ToLowerUpperFirst mode.
            objItem = Me.lstTechs.Items.Add(modUtil.FormatString((MyReader(0).ToString), modEnums.FormatStringType.ToLowerUpperFirst))
            With objItem
                .UseItemStyleForSubItems = False
                .Tag = MyReader.GetInt32(1)
                .ForeColor = IP
                .BackColor = SC
                .SubItems.Add(strTechStatus).BackColor = SC
                .SubItems.Add(strDetails).BackColor = SC
            End With
            intCount += 1
        End While
        Finally
        MyReader.Close()
        Me.lstTechs.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' The user's Messages value holds records separated by "|", each with fields separated by "~":
    ''' the sender's user ID, then two text fields shown as subitems. Example: "5~Hi~a|7~Ok~b" gets
    ''' a trailing "|" and splits into three parts; the empty last part has no "~" and is skipped. A
    ''' lone "5~Hi~a" has no "|" and is used whole.
    ''' </summary>
    Public Sub getMSGs()
        Dim SC As Color
        Dim IP As Color
        Dim strUserMsg As String
        Dim AllMsgs() As String
        Dim SingleMsg() As String
        Dim objItem As ListViewItem

        With Me.lstMSGS
            .Items.Clear()
            .GridLines = False
            .ListViewItemSorter = Nothing
            .BeginUpdate()
        End With

        strUserMsg = objDB.GetValue("select Users_Extend.Messages " &
                                    "From Users_Extend Where Users_Extend.UserID=" & modMain.g_Permissions.UserID, "-9999")

        If strUserMsg.IndexOf("|") > -1 Then
            strUserMsg = strUserMsg & "|"
        End If

        AllMsgs = strUserMsg.Split(New Char() {"|"c})
        For Each strUserMsg In AllMsgs
            If strUserMsg.IndexOf("~") > -1 Then
                SingleMsg = strUserMsg.Split(New Char() {"~"c})
                SC = modUtil.swapColor(SC)
                ' Each record needs at least three "~" fields, and the first must convert with
                ' CInt for getUserName; Tag keeps that first field as the original string.
                objItem = Me.lstMSGS.Items.Add(modUtil.FormatString(modDBaseHelper.getUserName(CInt(SingleMsg(0)), objDB), modEnums.FormatStringType.ToLowerUpperFirst))
                With objItem
                    .UseItemStyleForSubItems = False
                    .Tag = SingleMsg(0)
                    .ForeColor = IP
                    .BackColor = SC
                    .SubItems.Add(SingleMsg(1)).BackColor = SC
                    .SubItems.Add(SingleMsg(2)).BackColor = SC
                End With
            End If
        Next
        Me.lstMSGS.EndUpdate()
    End Sub

    ''' <summary>
    ''' Loads every alert passing the ClientWhere filter, newest first. Columns are 0 AlertDate, 1
    ''' Severity, 2 Source, 3 Message, 4 AlertID and 5 the client and computer names joined by a
    ''' backslash, which the doubled backslash produces as a MySQL string escape.
    ''' </summary>
    Public Sub getAlerts()

        Dim SC As Color
        Dim IP As Color
        Dim objItem As ListViewItem
        Dim intCount As Integer

        'get alerts
        ' Severity=Alerts.Level
        objDB.SQLString = "select AlertDate, Severity, Source, Message,AlertID,CONCAT(Clients.name,'\\',Computers.Name) " &
                          "from (alerts left join computers on computers.computerid=alerts.computerid) left join clients on " &
                          "clients.clientid=computers.clientid " & modDBaseHelper.ClientWhere("Where", False, "Computers", False) & " " &
                          "order by AlertDate DESC"

        With Me.lstAlerts
            .Items.Clear()
            .GridLines = True
            .ListViewItemSorter = Nothing
            .BeginUpdate()
        End With

        ' reset counter
        intCount = 0
        Dim dsTemp As DataSet = objDB.ExecuteDataTable(objDB.SQLString)

        ' A Nothing result or an empty first table leaves the list empty and the count at zero.
        If Not dsTemp Is Nothing AndAlso dsTemp.Tables(0).Rows.Count > 0 Then

            For Each drRow As DataRow In dsTemp.Tables(0).Rows
                SC = modUtil.swapColor(SC)

                ' Severity 0 and 1 share the Alert1 colour, while 2 to 4 each use their own
                ' configured ARGB value and anything above 4 is magenta; a negative value matches
                ' no case and keeps the previous row's colour.
                Select Case CInt(drRow.Item(1))
                    Case 0, 1
                        IP = Color.FromArgb(CInt(g_configColors.Item("Alert1")))
                    Case 2
                        IP = Color.FromArgb(CInt(g_configColors.Item("Alert2")))
                    Case 3
                        IP = Color.FromArgb(CInt(g_configColors.Item("Alert3")))
                    Case 4
                        IP = Color.FromArgb(CInt(g_configColors.Item("Alert4")))
                    Case Is > 4
                        IP = Color.Magenta
                End Select
                ' Row text is the client and computer name; Tag keeps the AlertID.
                objItem = Me.lstAlerts.Items.Add((drRow.Item(5)).ToString)
                With objItem
                    .UseItemStyleForSubItems = False
                    .Tag = drRow.Item(4)
                    .ForeColor = IP
                    .BackColor = SC
                    .SubItems.Add((drRow.Item(2)).ToString).BackColor = SC
                    .SubItems.Add((drRow.Item(0)).ToString).BackColor = SC
                    .SubItems.Add((drRow.Item(3)).ToString).BackColor = SC
                End With
                ' intCount feeds the tab title, built from the tab's Tag: a Tag of "Alerts" with
                ' 12 rows gives "Alerts  ( 12 ) ".
                intCount += 1
            Next

        End If
        '----------------------
        'set tab title with count
        '----------------------
        Me.tabAlerts_Alerts.Text = Me.tabAlerts_Alerts.Tag.ToString & "  ( " & intCount.ToString & " ) "
        ' call routine to center column headings.
        setColumnWidth(Me.lstAlerts)

        'Resume layout
        Me.lstAlerts.EndUpdate()

    End Sub

    ''' <summary>
    ''' Exceptions from the periodic refresh are logged with the failing method's name and
    ''' swallowed, so the timer keeps ticking.
    ''' </summary>
    Private Sub tmrAlert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAlert.Tick
        Try
            'reload the data.
            displayData()
        Catch ex As Exception

            g_Logger.LogEvent(ex.TargetSite.Name & " " & ex.Message, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three lists. Each refresh resets ListViewItemSorter to Nothing, so a
    ''' sort chosen here lasts only until the next reload.
    ''' </summary>
    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTechs.ColumnClick, lstAlerts.ColumnClick, lstMSGS.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub lstOffline_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' not used
    End Sub

    Private Sub lstIncidents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' not used
    End Sub

    Private Sub frmAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.F5
                displayData()
        End Select
    End Sub

    ''' <summary>
    ''' A downward wheel step (negative delta) moves to the next tab and wraps from last to first;
    ''' an upward step moves back and wraps. With three tabs at index 2, a downward step selects
    ''' index 0.
    ''' </summary>
    Private Sub frmAlerts_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        Dim tc As TabControl = Me.tabAlerts

        Select Case e.Delta
            Case Is < 0
                If tc.SelectedIndex = tc.TabCount - 1 Then
                    tc.SelectedIndex = 0
                Else
                    tc.SelectedIndex += 1
                End If
            Case Is > 0
                If tc.SelectedIndex = 0 Then
                    tc.SelectedIndex = tc.TabCount - 1
                Else
                    tc.SelectedIndex -= 1
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Passes the alert list itself as sender to OpenWindow_Computer.
    ''' </summary>
    Private Sub lstAlerts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAlerts.DoubleClick
        objFrmMain.OpenWindow_Computer(sender, e)
    End Sub

    Private Sub lstOutDated_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        objFrmMain.OpenWindow_Computer(sender, e)
    End Sub

End Class
