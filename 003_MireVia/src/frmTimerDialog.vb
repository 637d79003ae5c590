''' <summary>
''' Edits a timer in a dialog. The constructor fills the ticket and time-category lists from the
''' database and, for a positive timer ID, loads that timer's minutes, ticket and notes. OK returns
''' DialogResult.OK and Save returns DialogResult.Yes, so the caller can tell them apart and read
''' the controls afterwards. Both buttons first replace non-numeric minutes with "0".
''' </summary>
Public Class frmTimerDialog
    Inherits System.Windows.Forms.Form
    Dim m_TimerID As Integer
    Dim mtip As ToolTip
    Public Sub New(ByVal TimerID As Integer)
        MyBase.New()

        mtip = New ToolTip
        m_TimerID = TimerID
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim db As New db
        ' Index 0 is a placeholder meaning no ticket is chosen, and the button handlers check for
        ' it.
        cbxTicket.Items.Add("Select Ticket")
        ' GetAsyncKeyState is negative while Shift is held, which lists every ticket with status
        ' 2. Otherwise the list holds only the user's own tickets or tickets in projects passed by
        ' the client filter.
        If LibWrap.GetAsyncKeyState(Keys.ShiftKey) < 0 Then
            ' Each item is the subject, a null character, then the ticket ID, so the ID can be
            ' split from the text.
            cbxTicket.Items.AddRange(db.GetValues("Select CONCAT(Tickets.Subject,CHAR(0),Tickets.TicketID) From Tickets Where Tickets.Status=2 and tickets.Subject<>''").ToArray())
        Else
            cbxTicket.Items.AddRange(db.GetValues("Select CONCAT(Tickets.Subject,CHAR(0),Tickets.TicketID) From Tickets Where Tickets.Status=2 and tickets.Subject<>'' and (tickets.UserID=" & g_Permissions.UserID & " or Tickets.TicketID in (Select TicketID  From Tickets Where ProjectID IN (Select ProjectID From Projects" & ClientWhere("WHERE", False, "Projects", False) & " )))").ToArray())
        End If
        cbxTicket.SelectedIndex = 0

        cbxTimeCategory.Items.AddRange(db.GetValues("select concat(Name,CHAR(0),ID) from TimeCategory").ToArray())
        cbxTimeCategory.SelectedIndex = 0

        If TimerID > 0 Then
            Me.Text = "Timer #" & m_TimerID

            Dim dR = db.ExecuteReader("Select Minutes,timers.TicketID,tickets.Subject,Notes from Timers,Tickets where Timers.TicketID=Tickets.TicketID and  TimerID=" & TimerID)
            If dR.Read Then
                txtMinutes.Text = dR.GetInt32(0).ToString
                ' Rebuilds the same subject, null and ID string to find the timer's ticket. If the
                ' filtered list lacks it, the placeholder stays selected.
                If cbxTicket.Items.Contains(dR.GetString(2) & Chr(0) & dR.GetInt32(1).ToString) Then
                    cbxTicket.SelectedIndex = cbxTicket.Items.IndexOf(dR.GetString(2) & Chr(0) & dR.GetInt32(1).ToString)
                Else
                    cbxTicket.SelectedIndex = 0
                End If
                txtNotes.Text = dR.GetString(3)

            End If
            dR.Close()

        End If
        db.Close()

        mtip.RemoveAll()
        mtip.SetToolTip(cbxTicket, "Select Ticket to apply this timer to.")

        mtip.SetToolTip(txtMinutes, "Manually add or remove minutes from this slip.")
        mtip.SetToolTip(txtNotes, "Record the information that will be used to enter a timeslip and ticket item.")

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not IsNumeric(txtMinutes.Text) Then txtMinutes.Text = "0"
        If cbxTicket.SelectedIndex <= 0 Then
            MsgBox("Select a Ticket to Associate this Timer with.", MsgBoxStyle.Exclamation)
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing a modal dialog without setting DialogResult reports Cancel.
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not IsNumeric(txtMinutes.Text) Then txtMinutes.Text = "0"
        ' Finish hides OK and finishes the timer's own ticket, which may no longer be listed.
        If cbxTicket.SelectedIndex = -1 OrElse (cbxTicket.SelectedIndex = 0 AndAlso btnOK.Visible) Then
            MsgBox("Select a Ticket to Associate this Timer with.", MsgBoxStyle.Exclamation)
            Return
        End If
        If txtNotes.Text.Length < 1 Then
            MsgBox("Time slip Notes cannot be empty.", MsgBoxStyle.Critical)
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub txtNotes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNotes.KeyUp
        If e.KeyCode = Keys.F7 Then
            If g_SpellCheck IsNot Nothing Then
                ' F7 replaces the notes with the spell checker's result when one is configured.
                Me.txtNotes.Text = g_SpellCheck.CheckSpelling(Me.txtNotes.Text, True)
            End If
        End If
    End Sub

End Class
