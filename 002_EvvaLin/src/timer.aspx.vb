Option Strict Off
Option Explicit On

Imports System.Web.UI.MobileControls
Imports MySql.Data.MySqlClient
Imports System.Web.HttpContext

''' <summary>
''' Drives a mobile time-tracking page whose work is chosen by the session value "Action", which is
''' set before a redirect here, including by this page's own buttons. Page_Load opens a connection
''' from the session connection string and runs the database change for that action on the Timers
''' row named by session "TimerID". For most actions it then resets Action to 0 and redirects to
''' main.aspx; with no recognised action it loads that timer's ticket subject, minutes and notes
''' into the form. The button handlers do no database work themselves: they store an action code and
''' a prepared SQL fragment in session "Param", then redirect back here so the next Page_Load
''' applies it.
''' </summary>
Public Class timer
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents lblSubject As System.Web.UI.MobileControls.Label
    Protected WithEvents lblMins As System.Web.UI.MobileControls.Label
    Protected WithEvents btnSave As System.Web.UI.MobileControls.Command
    Protected WithEvents btnFinish As System.Web.UI.MobileControls.Command
    Protected WithEvents tvNotes As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents txtMins As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents Label2 As System.Web.UI.MobileControls.Label
    Protected WithEvents btnAdd As System.Web.UI.MobileControls.Command
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cnT As MySqlConnection
        Dim DR As MySqlDataReader
        ' Only a session flagged "True" gets a connection; otherwise State is reset to 0 and the
        ' user is sent to the mobile default page.
        If Current.Session("LoggedIN") = "True" Then
            cnT = New MySqlConnection(Current.Session("ConnString"))
            cnT.Open()
            Session("MSG") = ""
        Else
            Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If
        If Session("Action") = 1 Then   'Started
            Session("Action") = 0
            ExecuteSQL("Update Timers Set TimerStart=Now(),Running=1 where TimerID=" & Session("TimerID"), cnT)
            cnT.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        ElseIf Session("Action") = 2 Then   'Stopped
            Session("Action") = 0
            ' Adds the time elapsed since TimerStart, in minutes; for example, a TIMEDIFF of 90
            ' seconds adds 90/60 = 1.5. The Running=1 filter means a second stop on the same timer
            ' adds nothing more.
            ExecuteSQL("Update Timers Set Minutes=Minutes+(TIME_TO_SEC(TIMEDIFF(Now(),TimerStart))/60),Running=0 where Running=1 and TimerID=" & Session("TimerID"), cnT)
            cnT.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        ElseIf Session("Action") = 3 Then   'New Quick
            ' Action 3 is not reset to 0, so the add-only form (Save and Finish hidden) stays in
            ' place until btnAdd sets Action to 6.
            If Session("TicketID") = 0 Then cnT.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
            DR = ExecuteSQLRR("Select Left(Tickets.Subject,30) From Tickets where Tickets.TicketID=" & Session("TicketID"), cnT)
            If DR.Read() Then
                With Me
                    .lblSubject.Text = DR.GetString(0)
                    .txtMins.Text = "0"
                End With
            End If
            DR.Close()
            btnFinish.Visible = False
            btnSave.Visible = False
            btnAdd.Visible = True
        ElseIf Session("Action") = 4 Then   'Save
            Session("Action") = 0
            ExecuteSQL("Update Timers Set " & Session("Param") & " where TimerID=" & Session("TimerID"), cnT)
            cnT.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        ElseIf Session("Action") = 5 Then   'Finish
            Session("Action") = 0
            ' Order matters: the typed minutes and notes are written first, then any running time
            ' is added on top, and only then are the totals copied into TimeSlips and TicketData,
            ' with the timer row deleted last.
            ExecuteSQL("Update Timers Set " & Session("Param") & " where TimerID=" & Session("TimerID"), cnT)
            ExecuteSQL("Update Timers Set Minutes=Minutes+(TIME_TO_SEC(TIMEDIFF(Now(),TimerStart))/60),Running=0 where Running=1 and TimerID=" & Session("TimerID"), cnT)
            ' Splits the total minutes into hours and remainder; for example, 135 minutes gives
            ' Hours 2 and Mins 15.
            ExecuteSQL("Insert Into TimeSlips (UserID,ClientID,TicketID,Hours,Mins,Date,Description) (SELECT Timers.UserID,Tickets.ClientID,Tickets.TicketID,Timers.Minutes DIV 60,Timers.Minutes MOD 60,NOW(),Timers.Notes FROM Tickets,Timers WHERE Tickets.TicketID=Timers.TicketID AND Timers.TimerID=" & Session("TimerID") & ");", cnT)
            ExecuteSQL("Insert Into TicketData (UserID,TicketID,DataType,Address,Data) (SELECT Timers.UserID,Tickets.TicketID,9,'',Timers.Notes FROM Tickets,Timers WHERE Tickets.TicketID=Timers.TicketID AND Timers.TimerID=" & Session("TimerID") & ");", cnT)
            ExecuteSQL("Delete From Timers Where TimerID=" & Session("TimerID"), cnT)
            cnT.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        ElseIf Session("Action") = 6 Then   'New
            Session("Action") = 0
            ' Param supplies two values, minutes then the quoted notes, which fill the Minutes and
            ' Notes columns in that order; the timer is created as not running.
            ExecuteSQL("Insert Into Timers (UserID,StartTime,Running,Minutes,Notes,TicketID) Values(" & Session("UserID") & ",NOW(),0," & Session("Param") & "," & Session("TicketID") & ");", cnT)
            cnT.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        Else
            ' This default branch shows the current timer; with a TimerID of 0 there is no row to
            ' load, so it returns to main.aspx.
            If Session("TimerID") = 0 Then cnT.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
            DR = ExecuteSQLRR("Select Left(Tickets.Subject,30),Timers.`Minutes`,Timers.Notes From Tickets,Timers where Tickets.TicketID=Timers.TicketID and Timers.TimerID=" & Session("TimerID"), cnT)
            If DR.Read() Then
                With Me
                    .lblSubject.Text = DR.GetString(0)
                    .txtMins.Text = DR.GetString(1)
                    .tvNotes.Text = DR.GetString(2)
                End With
            End If
            DR.Close()
        End If
        lblStatus.Text = "EvvaLin Mobile - " & Session("UserName")
        cnT.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Session("Action") = 4
        ' Val reads only the leading number of the typed minutes, so "12abc" gives 12 and an empty
        ' box gives 0. Backslashes and single quotes in the notes are doubled so they stay inside
        ' the MySQL string literal. The result is a SET clause that Action 4 applies.
        Session("Param") = "Minutes=" & CLng(Val(Request("txtmins"))) & ",Notes='" & Replace(Replace(Request("tvNotes"), "\", "\\"), "'", "''") & "' "
        RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Session("Action") = 5
        ' Builds the same SET clause as Save, but Action 5 also stops the timer, logs it and
        ' deletes it.
        Session("Param") = "Minutes=" & CLng(Val(Request("txtmins"))) & ",Notes='" & Replace(Replace(Request("tvNotes"), "\", "\\"), "'", "''") & "' "
        RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Session("Action") = 6
        ' Builds a values list rather than a SET clause, to match the Insert column order used for
        ' Action 6.
        Session("Param") = CLng(Val(Request("txtmins"))) & ",'" & Replace(Replace(Request("tvNotes"), "\", "\\"), "'", "''") & "'"
        RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
    End Sub
End Class
