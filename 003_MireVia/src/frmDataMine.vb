Imports MySql.Data.MySqlClient

''' <summary>
''' Finds the computers of the technician's clients whose name, user, domain, OS, addresses,
''' asset tag, comment, client or location contain the text searched for. A double click opens a
''' computer; the menu runs a report over all the computers found (frmMain.OpenWindow_ReportGen
''' reads their IDs from lvMain).
''' </summary>
Public Class frmDataMine
    Private objDB As New db

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDataMine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim dsFound As DataSet = objDB.ExecuteDataTable("Select computers.ComputerID, computers.Name, clients.Name, locations.Name, computers.Username, computers.OS, computers.LastContact " & _
            "From computers Join clients On clients.ClientID=computers.ClientID Join locations On locations.LocationID=computers.LocationID " & _
            "Where CONCAT_WS(' ', computers.Name, computers.Username, computers.Domain, computers.OS, computers.LocalAddress, computers.RouterAddress, " & _
            "computers.AssetTag, computers.Comment, clients.Name, locations.Name) Like @find" & ClientWhere("And", False, "computers", True) & _
            " Order By clients.Name, locations.Name, computers.Name", New MySqlParameter("@find", "%" & txtSearch.Text.Trim & "%"))
        lvMain.BeginUpdate()
        lvMain.Items.Clear()
        If dsFound IsNot Nothing Then
            For Each row As DataRow In dsFound.Tables(0).Rows
                With lvMain.Items.Add(row(0).ToString)
                    .Tag = CInt(row(0))
                    For i As Integer = 1 To 6
                        .SubItems.Add(row(i).ToString)
                    Next
                End With
            Next
        End If
        lvMain.EndUpdate()
        setColumnWidth(lvMain)
        Text = "Search - " & lvMain.Items.Count & " Computers"
    End Sub

    Private Sub lvMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMain.DoubleClick
        objFrmMain.OpenWindow_Computer(lvMain, e)
    End Sub

    ''' <summary>
    ''' The reports are the main window's report menu, read when the menu opens.
    ''' </summary>
    Private Sub mnuResults_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResults.Popup
        mnuResults.MenuItems.Clear()
        For Each mnuReport As MenuItem In objFrmMain.mnuReportGen.MenuItems
            mnuResults.MenuItems.Add(mnuReport.Text, AddressOf objFrmMain.OpenWindow_ReportGen).Enabled = lvMain.Items.Count > 0
        Next
    End Sub

    Private Sub lvMain_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvMain.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub frmDataMine_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        If objDB.Conn IsNot Nothing Then objDB.Close()
    End Sub

End Class
