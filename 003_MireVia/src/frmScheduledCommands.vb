Imports MySql.Data.MySqlClient

''' <summary>
''' The commands the agent wizard scheduled (scheduledcommands), with the client, location,
''' computer or agent group they run on. Delete needs the delete right on Scheduledcommands.
''' </summary>
Public Class frmScheduledCommands
    ''' <summary>
    ''' One database object for the window's lifetime. displayData and mnuDelete_Click both use it,
    ''' and the Closing handler closes it.
    ''' </summary>
    Private objDB As New db

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmScheduledCommands_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        ' Technicians without the delete right get a disabled menu item, so mnuDelete_Click does
        ' not check the right itself.
        mnuDelete.Enabled = g_Permissions.AccessDelete(modEnums.Permissions.Scheduledcommands)
        displayData()
    End Sub

    Private Sub displayData()
        ' Ten columns come back: ID, command number, parameters, client, location, computer and
        ' group names, next run, interval and repeat. IFNULL turns missing names into "", and
        ' Limit 1 keeps the group subquery to one value.
        Dim dsCommands As DataSet = objDB.ExecuteDataTable("Select s.ScheduledCommandID, s.Command, s.Parameters, IFNULL(c.Name,''), IFNULL(l.Name,''), IFNULL(p.Name,''), " & _
            "IFNULL((Select g.Name From agentgroups g Where g.GroupID=s.GroupID Limit 1),''), s.NextRun, s.`Interval`, s.`Repeat` " & _
            "From scheduledcommands s Left Join clients c On c.ClientID=s.ClientID Left Join locations l On l.LocationID=s.LocationID " & _
            "Left Join computers p On p.ComputerID=s.ComputerID Order By s.NextRun")
        lvCommands.BeginUpdate()
        lvCommands.Items.Clear()
        ' A Nothing dataset leaves the list empty.
        If dsCommands IsNot Nothing Then
            For Each row As DataRow In dsCommands.Tables(0).Rows
                ' The text is the name for the command number, and the Tag keeps the
                ' ScheduledCommandID that mnuDelete_Click deletes by.
                With lvCommands.Items.Add(getCommandName(CInt(row(1))))
                    .Tag = CInt(row(0))
                    ' Columns 2 to 9 become the eight subitems in query order, so the list's
                    ' columns must follow that order.
                    For i As Integer = 2 To 9
                        .SubItems.Add(row(i).ToString)
                    Next
                End With
            Next
        End If
        lvCommands.EndUpdate()
        setColumnWidth(lvCommands)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        If lvCommands.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected item is deleted, even when several are selected.
        If MsgBox("Delete the scheduled command " & lvCommands.SelectedItems(0).Text & "?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Sub
        objDB.Execute("Delete From scheduledcommands Where ScheduledCommandID=@id", New MySqlParameter("@id", lvCommands.SelectedItems(0).Tag))
        displayData()
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        displayData()
    End Sub

    Private Sub frmScheduledCommands_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        ' The database object is closed only when it holds a connection.
        If objDB.Conn IsNot Nothing Then objDB.Close()
    End Sub

End Class
