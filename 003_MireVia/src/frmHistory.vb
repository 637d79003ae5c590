Option Strict On
Option Explicit On 
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Shows one computer's history, one tab per history table. Each tab's Tag names the table to query
''' and its Text picks the filter and how codes are shown.
''' </summary>
Public Class frmHistory

    ''' <summary>
    ''' A computerID of 0 leaves the ID unset; displayData supplies it later.
    ''' </summary>
    Public Sub New(Optional ByVal computerID As Integer = 0)
        MyBase.New()

        If computerID <> 0 Then
            m_intComputerID = computerID
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Modular Variables "
    Friend WithEvents objListView As System.Windows.Forms.ListView
    Private objDB As New db
    Private m_intComputerID As Integer
    Private m_Increment As Integer
    Private tTip As ToolTip
#End Region

    Private Sub refreshToolTips()
        ' Parameters:     NONE
        ' Returns:        NONE

        tTip = New ToolTip

        If Not CBool(g_configWindows.Item("ShowToolTips")) Then
            tTip.Active = False
        End If
    End Sub
#Region " Native Methodes "

    ''' <summary>
    ''' Loads only the Commands tab here; other tabs load when clicked.
    ''' </summary>
    Friend Sub displayData(ByVal computerID As Integer)
        ' Returns:        NONE

        m_intComputerID = computerID
        Me.Text = "History for " & getComputerName(m_intComputerID)

        getList(m_intComputerID, tabHistory_Commands)

    End Sub
    Private Sub setupListView(ByVal list As System.Windows.Forms.ListView, ByVal tab As TabPage)

        With list
            .Name = "lstHistory" & tab.Name
            .Dock = DockStyle.Fill
            .MultiSelect = False
            .GridLines = True
            .FullRowSelect = True
            .HeaderStyle = ColumnHeaderStyle.Clickable
            .Scrollable = True
            .AllowColumnReorder = True
            .View = View.Details
            .CausesValidation = True
            .HideSelection = True
            .LabelWrap = True
            .Enabled = True
            .Visible = True
            .ContextMenu = mnuOpenOutput
            .ListViewItemSorter = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Builds a new list on every call, so each tab switch queries the database again and drops any
    ''' earlier sort.
    ''' </summary>
    Friend Sub getList(ByVal computerID As Integer, ByVal tab As TabPage)

        Dim I, J, RowIndex As Integer
        objListView = New ListView
        setupListView(objListView, tab)

        ' Disposing a control also removes it from the tab, so index 0 moves to the next control
        ' until none are left. The new list is not on the tab yet, so it survives.
        Do While tab.Controls.Count > 0
            tab.Controls(0).Dispose()
        Loop

        tab.Controls.Add(objListView)
        objListView.BeginUpdate()

        ' Drive history rows are matched through the drives table's DriveID, not by a ComputerID
        ' column.
        If tab.Text = "Drives" Then
            objDB.SQLString = "select * from " & tab.Tag.ToString & " WHERE h_drives.DriveID in "
            objDB.SQLString &= "(select DriveID from drives where computerID = '" & CStr(computerID) & "') "
            objDB.SQLString &= "order by `When` DESC"
        ElseIf tab.Text = "Commands" Then
            objDB.SQLString = "select * from " & tab.Tag.ToString & " where ComputerID = '" & CStr(computerID) & "' "
            objDB.SQLString &= "order by DateExecuted DESC"
        Else
            objDB.SQLString = "select * from " & tab.Tag.ToString & " where ComputerID = '" & CStr(computerID) & "' "
            objDB.SQLString &= "order by `When` DESC"
        End If

        Dim rsList As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)

        ' Column headers come from the first row, so an empty result leaves the list with no
        ' columns.
        Dim InitColumns As Boolean = False

        ' These arrays turn stored codes into text: for example, Status 3 shows "Success". A code
        ' beyond the array's last index throws.
        Dim Started() As String = {"Nothing", "Started", "Stopped"}

        Dim InstallSTR() As String = {"Nothing", "Installed", "Removed"}

        Dim Command() As String = {"Nothing", "Waiting", "Executing", "Success", "Fail"}

        Do While rsList.Read()

            ' Setups the Column Header/Headings etc
            If Not InitColumns Then
                For I = 0 To rsList.FieldCount - 1
                    ' The starting width is the character count of the first row's value, so
                    ' "Success" gives 7.
                    objListView.Columns.Add(rsList.GetName(I), Len(rsList.Item(I).ToString()), HorizontalAlignment.Left)
                Next I
                InitColumns = True
            End If

            ' Add this row to the ListView
            objListView.Items.Add(rsList.Item(0).ToString())
            For J = 1 To rsList.FieldCount - 1

                ' On the Software tab, Action means installed or removed. On other tabs it means
                ' started or stopped.
                If rsList.GetName(J) = "Action" Then

                    If tab.Text = "Software" Then
                        objListView.Items.Item(RowIndex).SubItems.Add(InstallSTR(CInt(rsList.Item(J))))
                    Else
                        objListView.Items.Item(RowIndex).SubItems.Add(Started(CInt(rsList.Item(J))))
                    End If

                ElseIf rsList.GetName(J) = "Status" Then

                    objListView.Items.Item(RowIndex).SubItems.Add(Command(CInt(rsList.Item(J))))

                ElseIf rsList.GetName(J) = "Command" Then
                    objListView.Items.Item(RowIndex).SubItems.Add(getCommandName(CInt(rsList.Item(J))))

                Else

                    ' Add it as Normal
                    objListView.Items.Item(RowIndex).SubItems.Add(rsList.Item(J).ToString())
                End If

            Next J
            ' Items.Add appends, so RowIndex always points at the row just added.
            RowIndex = RowIndex + 1
        Loop
        rsList.Close()
        setColumnWidth(objListView)
        objListView.EndUpdate()

    End Sub
#End Region

    Private Sub frmHistory_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Description:    Form Cleanup before closing
        ' Parameters:     NONE
        ' Return:         NONE
        setObjectBounds(Me)

        g_OpenWindows.Close(sender, e)

        objDB.Close()
        tTip.Dispose()

    End Sub

    ''' <summary>
    ''' The selected tab is reloaded from the database on every click.
    ''' </summary>
    Private Sub tabMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.Click

        ' Cast Object
        Dim iTab As TabControl = CType(sender, TabControl)

        getList(m_intComputerID, iTab.SelectedTab)


    End Sub
    Private Sub frmHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Description:    Form Initialization
        ' Parameters:     NONE
        ' Return:         NONE
        buildMenus()

        getObjectBounds(Me)
        refreshToolTips()
        ' Opened with a computer (F7, the tree's History node), it shows that computer's commands.
        If m_intComputerID <> 0 Then displayData(m_intComputerID)

    End Sub

    Private Sub buildMenus()
        Const strListItem As String = "Browse To.."
        mnuOpenOutput = New ContextMenu
        With mnuOpenOutput
            Dim mnuItem As New MenuItem
            mnuItem.Text = strListItem
            AddHandler mnuItem.Click, AddressOf openWindow
            .MenuItems.Add(mnuItem)
        End With
    End Sub

    ''' <summary>
    ''' Focuses this computer's detail window if it is open, otherwise creates it. Both paths then
    ''' select the tab matching this list.
    ''' </summary>
    Private Sub openWindow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objMnuItem As MenuItem
        Dim objContext As ContextMenu
        Dim objListView As ListView

        objMnuItem = CType(sender, MenuItem)
        objContext = objMnuItem.GetContextMenu

        objListView = CType(objContext.SourceControl, ListView)

        Dim iTab As TabPage = CType(objListView.Parent, TabPage)

        Dim strDefaultTab As String = iTab.Text

        ' The Commands tab maps to the detail window's Welcome tab. Other tabs keep their own
        ' name.
        If iTab.Text = "Commands" Then
            strDefaultTab = "Welcome"
        End If
        ' Tag must contain a backslash, since IndexOf returns -1 without one. For example, a Tag
        ' of "x\5" gives the key "Clients\5".
        Dim strformKey As String = "Clients" & Me.Tag.ToString.Substring(Me.Tag.ToString.IndexOf(CChar("\")))

        If g_OpenWindows.List.ContainsKey(strformKey) Then

            Dim objFrmOutput As frmOutput = CType(g_OpenWindows.List.Item(strformKey), frmOutput)
            objFrmOutput.Focus()
            objFrmOutput.selectTab(strDefaultTab)
            Exit Sub

        End If

        ' The window is registered before Show, so a second click finds it and does not create
        ' another.
        g_OpenWindows.List.Add(strformKey, New frmOutput(0))

        Dim objFrmOutput2 As frmOutput = CType(g_OpenWindows.List.Item(strformKey), frmOutput)

        objFrmOutput2.displayData(m_intComputerID)

        objFrmOutput2.Tag = strformKey

        objFrmMain.add_TaskButton(objFrmOutput2, objFrmMain.pnlTaskBar)

        If CBool(g_configWindows("Computers")) Then
            objFrmOutput2.MdiParent = objFrmMain
        End If

        objFrmOutput2.Show()
        objFrmOutput2.selectTab(strDefaultTab)

    End Sub

    Private Sub tabAlerts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabMain.MouseMove
        'This is how you do it... Start out with a Tabcontrol and a ToolTip in your project.
        ' As in frmAlerts: off the tabs TestTab gives -1, and the move shows nothing.
        Try
            Dim iTab As TabControl = CType(sender, TabControl)
            tTip.SetToolTip(iTab, iTab.TabPages.Item(TestTab(iTab, New Point(e.X, e.Y))).ToolTipText)
        Catch
        End Try
    End Sub

    Private Sub TabControl1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.MouseLeave
        'And just in case you wonder what the heck the mouseleave part is all about then here is the answer... Tooltips will just disappear when moving the
        'mouse from a tabpages area on to another tabpages area because the two tabpages have a common area in the tabControl so the MouseMove event doesnt
        'fire as expected...This code will remove the tip when the mouse leaves the tabcontrol.
        
        'Cast Object
        Dim iTab As TabControl = CType(sender, TabControl)
        'Set the ToolTip to an empty String
        tTip.SetToolTip(iTab, Nothing)
    End Sub

    ''' <summary>
    ''' objListView is WithEvents, so reassigning it in getList moves this handler to the newest
    ''' list.
    ''' </summary>
    Private Sub objListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles objListView.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

End Class
