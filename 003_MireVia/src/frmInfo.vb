''' <summary>
''' Lists computers from the database in two tabs: those whose LastContact is 16 minutes or more in
''' the past, and those whose service version suffix differs from the configured minor version. Load
''' restores the window bounds, creates the tooltip, fills both lists and starts tmrAlert. After
''' that, the timer tick, F5 and the Refresh context item all call displayData. Each refresh
''' re-queries both lists and then rebuilds the context menus. Closing saves the bounds, disposes
''' the tooltip Load created and closes both database objects. Double-clicking either list opens the
''' computer window through the main form.
''' </summary>
Public Class frmInfo


    ''' <summary>
    ''' Both queries run on objDB; objDB2 is only closed when the form closes.
    ''' </summary>
    Dim objDB As db = New db
    Dim objDB2 As New db
    Private tTip As ToolTip
    ''' <summary>
    ''' Starts as zero and is handed to MenuIcon each time buildMenus rebuilds the Refresh item.
    ''' </summary>
    Private hRefreshIcon As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Replaces tTip with a new ToolTip on every call, and clears it when the ShowToolTips setting
    ''' is true; no tips are registered here.
    ''' </summary>
    Private Sub refreshToolTips()
        With Me

            tTip = New System.Windows.Forms.ToolTip

            If CBool(g_configWindows.Item("ShowToolTips")) Then

                Me.tTip.RemoveAll()

            End If

        End With
    End Sub

    Private Sub frmAlerts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        ' Relies on Load having called refreshToolTips; otherwise tTip is still Nothing here.
        Me.tTip.Dispose()
        objDB.Close()
        objDB2.Close()
    End Sub

    Private Sub frmAlerts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets F5 reach frmAlerts_KeyUp even while a list has focus.
        Me.KeyPreview = True
        Settings.getObjectBounds(Me)
        refreshToolTips()
        displayData()
        tmrAlert.Enabled = True
        tmrAlert.Start()
    End Sub
    ''' <summary>
    ''' Runs after every refresh. The new menus are assigned first, then the previous ones are
    ''' disposed. mnuInstallApp belongs to the main form and is reused here, so it is taken out of
    ''' the old list menu before that menu is disposed.
    ''' </summary>
    Sub buildMenus()

        Dim ctxMain As New ContextMenu
        Dim oldTabMenu As ContextMenu = Me.tabAlerts.ContextMenu
        Dim oldListMenu As ContextMenu = lstOutDated.ContextMenu
        Dim ic As Icon = MenuIcon(Me.ImageList1, 6, hRefreshIcon)
        Dim imnuitem As New clsIconMenu("Refresh", AddressOf displayData, Shortcut.None, ic)
        ctxMain.MenuItems.Add(imnuitem)
        Me.tabAlerts.ContextMenu = ctxMain

        ctxMain = New ContextMenu
        Dim mnuSend As New MenuItem
        ' Without insert permission on Commands, the outdated list gets an empty context menu.
        If g_Permissions.AccessInsert(modEnums.Permissions.Commands) Then
            mnuSend.Text = "Force Update"
            AddHandler mnuSend.Click, AddressOf modCommands.sendCommand
            ctxMain.MenuItems.Add(mnuSend)
            ctxMain.MenuItems.Add(objFrmMain.mnuInstallApp)
            objFrmMain.mnuInstallApp.Enabled = True
        End If
        lstOutDated.ContextMenu = ctxMain
        If Not oldTabMenu Is Nothing Then oldTabMenu.Dispose()
        If Not oldListMenu Is Nothing Then
            If oldListMenu.MenuItems.Contains(objFrmMain.mnuInstallApp) Then oldListMenu.MenuItems.Remove(objFrmMain.mnuInstallApp)
            oldListMenu.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Both lists are filled before the menus are rebuilt, so every refresh path leaves fresh data
    ''' and fresh menus.
    ''' </summary>
    Friend Sub displayData()
        getOffline()
        getOutDated()
        buildMenus()
    End Sub
    ''' <summary>
    ''' Matches the EventHandler signature so the Refresh menu item can bind to it with AddressOf.
    ''' </summary>
    Private Sub displayData(ByVal sender As Object, ByVal e As EventArgs)
        displayData()
    End Sub

    Public Sub getOutDated()
        Dim bg2 As Color, tmpRowCount As Integer
        Dim hshColumns As New Hashtable


        objDB.SQLString = "select  computers.ComputerID, computers.Name, clients.name, "
        objDB.SQLString &= "locations.name, computers.serviceversion, count(*) as Count,Computers.LastContact from computers "
        objDB.SQLString &= "join clients on clients.clientID = computers.clientID "
        objDB.SQLString &= "join locations on locations.locationID = computers.locationID "
        ' Only the last three characters are compared; for example, a version ending "412" is
        ' listed whenever MinorVersion is anything other than "412".
        objDB.SQLString &= "where right(serviceversion,3) <> (SELECT MinorVersion from config) "
        ' Grouping includes ComputerID, so each computer gives one row. Count lands in row(5),
        ' which is not displayed, and LastContact is read from row(6).
        objDB.SQLString &= "group by computers.ClientID,computers.LocationID,computers.ComputerID order by computers.serviceversion DESC"
        Dim dsData As DataSet = objDB.ExecuteDataTable(objDB.SQLString)

        With Me.lstOutDated
            .Items.Clear()
            .GridLines = True
            .ListViewItemSorter = Nothing
            ' Paired with the EndUpdate at the end of the method, which runs after the tab caption
            ' and column widths are set.
            .BeginUpdate()
        End With

        tmpRowCount = 0

        ' A Nothing result or an empty table leaves the list cleared and the tab caption showing a
        ' count of 0.
        If Not dsData Is Nothing AndAlso dsData.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dsData.Tables(0).Rows
                ' Each row's colour is swapColor applied to the previous row's colour, starting
                ' from the default Color.
                bg2 = swapColor(bg2)
                Dim lstItem As ListViewItem = Me.lstOutDated.Items.Add(row(0).ToString)
                lstItem.Tag = row(0).ToString
                lstItem.UseItemStyleForSubItems = True
                With lstItem
                    .SubItems.Add(row(1).ToString)
                    .SubItems.Add(row(2).ToString)
                    .SubItems.Add(row(3).ToString)
                    .SubItems.Add(row(4).ToString)
                    .SubItems.Add(row(6).ToString)

                    .BackColor = bg2
                End With
                lstItem = Nothing
                tmpRowCount += 1
            Next
        End If

        ' The caption is rebuilt from the tab's Tag on every refresh, so the count is never
        ' appended twice; Tag "X" with 3 rows gives "X  ( 3 ) ".
        Me.tabAlerts_OutDated.Text = Me.tabAlerts_OutDated.Tag.ToString + "  ( " + tmpRowCount.ToString + " ) "
        setColumnWidth(lstOutDated)
        Me.lstOutDated.EndUpdate()
    End Sub
    Public Sub getOffline()
        Dim bg2 As Color, tmpRowCount As Integer
        Dim hshColumns As Hashtable

        hshColumns = New Hashtable

        objDB.SQLString = "select computers.ComputerID, computers.Name , clients.Name, "
        objDB.SQLString &= "locations.name,computers.LastContact,Computers.ServiceVersion "
        objDB.SQLString &= "from computers "
        objDB.SQLString &= "join clients on computers.clientID = clients.clientID "
        objDB.SQLString &= "join locations on locations.locationID = computers.locationID "
        ' Uses the database server's now(), so a computer whose last contact is exactly 16 minutes
        ' old is already included; the newest contacts are listed first.
        objDB.SQLString &= "where date_sub(now(),interval 16 minute) >= LastContact "
        objDB.SQLString &= "order by computers.LastContact DESC"
        Dim dsData As DataSet = objDB.ExecuteDataTable(objDB.SQLString)


        With Me.lstOffline
            .Items.Clear()
            .GridLines = True
            .ListViewItemSorter = Nothing
            .BeginUpdate()
        End With


        tmpRowCount = 0

        If Not dsData Is Nothing AndAlso dsData.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dsData.Tables(0).Rows
                bg2 = swapColor(bg2)
                Dim lstItem As ListViewItem = Me.lstOffline.Items.Add(row(0).ToString)

                lstItem.Tag = row(0).ToString
                lstItem.UseItemStyleForSubItems = True
                With lstItem

                    .SubItems.Add(row(1).ToString)
                    .SubItems.Add(row(2).ToString)
                    .SubItems.Add(row(3).ToString)
                    .SubItems.Add(row(4).ToString)
                    .SubItems.Add(row(5).ToString)

                    .BackColor = bg2
                End With
                lstItem = Nothing
                tmpRowCount += 1
            Next
        End If

        ' Same caption format as the outdated tab, built from Tag plus the row count.
        Me.tabAlerts_Offline.Text = Me.tabAlerts_Offline.Tag.ToString + "  ( " + tmpRowCount.ToString + " ) "
        setColumnWidth(Me.lstOffline)
        Me.lstOffline.EndUpdate()
    End Sub
    Private Sub tmrAlert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAlert.Tick
        Try
            ' An exception during a timed refresh is written to g_Logger and not rethrown.
            displayData()
        Catch ex As Exception
            g_Logger.LogEvent(ex.TargetSite.Name + " " + ex.Message, Nothing)
        End Try
    End Sub

    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstOutDated.ColumnClick, lstOffline.ColumnClick
        ' Both lists share this handler, so clicking a column sorts either one the same way.
        SetListViewSorter(sender, e)
    End Sub

    Private Sub lstOffline_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstOffline.DoubleClick

    End Sub


    Private Sub lstIncidents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmAlerts_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.F5
                displayData()
        End Select


    End Sub

    ''' <summary>
    ''' Despite its name, this handles double-clicks on both lists and passes along whichever list
    ''' was clicked as sender.
    ''' </summary>
    Private Sub lstOutDated_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOutDated.DoubleClick, lstOffline.DoubleClick
        objFrmMain.OpenWindow_Computer(sender, e)
    End Sub

End Class
