Imports MySql.Data.MySqlClient

''' <summary>
''' The technician's time slips (the Timers rows), with their minutes so far. The menu runs the
''' timer actions of the main menu's Active TimeSlips (clsTimers.TimersClick) on the selected
''' slip; clsTimers refreshes this list after each action.
''' </summary>
Public Class frmUserDash
    Private objDB As New db

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmUserDash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        GetASlips(sender, e)
    End Sub

    Friend Sub GetASlips(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dsSlips As DataSet = objDB.ExecuteDataTable("Select Timers.TimerID, Tickets.Subject, Timers.Running, " & _
            "ROUND(Timers.Minutes + IF(Timers.Running=1, TIME_TO_SEC(TIMEDIFF(NOW(), Timers.TimerStart))/60, 0)), Timers.StartTime, Timers.Notes " & _
            "From Timers Join Tickets On Timers.TicketID=Tickets.TicketID Where Timers.UserID=@user Order By Timers.StartTime", _
            New MySqlParameter("@user", g_Permissions.UserID))
        lvSlips.BeginUpdate()
        lvSlips.Items.Clear()
        If dsSlips IsNot Nothing Then
            For Each row As DataRow In dsSlips.Tables(0).Rows
                With lvSlips.Items.Add(row(1).ToString)
                    .Tag = CInt(row(0))
                    .SubItems.Add(If(CInt(row(2)) = 1, "Yes", "No"))
                    .SubItems.Add(row(3).ToString)
                    .SubItems.Add(row(4).ToString)
                    .SubItems.Add(row(5).ToString)
                End With
            Next
        End If
        lvSlips.EndUpdate()
    End Sub

    Private Sub mnuTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click, mnuStart.Click, mnuStop.Click, mnuNotes.Click, mnuFinish.Click, mnuDelete.Click, mnuProperties.Click
        g_Timers.TimersClick(sender, e)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        GetASlips(sender, e)
    End Sub

    Private Sub frmUserDash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        If objDB.Conn IsNot Nothing Then objDB.Close()
    End Sub

End Class
