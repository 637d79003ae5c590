' Serves the mobile main menu: each load checks the session login flag, resets the per-item
' session IDs to zero, and fills the selection lists with the current user's clients, tickets and
' timers from MySQL. Each command button stores the ID of the chosen list item, sometimes with an
' Action code, in session state, then redirects to the client, ticket or timer page. The logout
' command clears the login cookies and session flags and returns to the start page. The session
' keys LoggedIN, ConnString, UserID, UserName and WhereClause are read here but never set.
Imports MySql.Data.MySqlClient
Imports System.Web
Imports System.Web.UI.MobileControls
Imports System.Web.Util

Public Class Main
    Inherits System.Web.UI.MobileControls.MobilePage

   Protected WithEvents btnStopTimer As Command
   Protected WithEvents Image1 As Image
   Protected WithEvents btnAtClient As Command
   Protected WithEvents btnClient As Command
   Protected WithEvents btnFTicket As Command
   Protected WithEvents Command1 As Command
   Protected WithEvents btnTicket As Command
   Protected WithEvents btnTimers As Command
   Protected WithEvents btnTimeslip As Command
   Protected WithEvents btnStartTimer As Command
   Protected WithEvents lnkMsgs As Link
   Protected WithEvents frmMain As Form
   Protected WithEvents lnkNewTickets As Link
   Protected WithEvents lstNewTimers As SelectionList
   Protected WithEvents lstTimers As SelectionList
   Protected WithEvents lstAtClients As SelectionList
   Protected WithEvents lstStopTimers As SelectionList
   Protected WithEvents lstStartTimers As SelectionList
   Protected WithEvents lstClients As SelectionList
   Protected WithEvents lblStatus As Label
   Protected WithEvents lstTickets As SelectionList
   Protected WithEvents lstFTickets As SelectionList


#Region " Web Form Designer Generated Code "

   'This call is required by the Web Form Designer.
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

   End Sub

   Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
      'CODEGEN: This method call is required by the Web Form Designer
      'Do not modify it using the code editor.
      InitializeComponent()
   End Sub

#End Region

   Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQLConn As MySqlConnection
        Me.Response.Buffer = True
        ' The login flag is held as the string "True", and the logout handler below sets it to
        ' "False"; any other value resets State and sends the user to the start page.
        If System.Web.HttpContext.Current.Session("LoggedIN") = "True" Then
            SQLConn = New MySqlConnection(System.Web.HttpContext.Current.Session("ConnString"))
            SQLConn.Open()

            Session("MSG") = ""

        Else
            System.Web.HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If
        ' These IDs are zeroed on every request, postbacks included; Page_Load runs before the
        ' Click handlers, so a handler overwrites the zeros with the chosen item just before it
        ' redirects.
        System.Web.HttpContext.Current.Session("LocationID") = 0
        System.Web.HttpContext.Current.Session("ComputerID") = 0
        System.Web.HttpContext.Current.Session("ClientID") = 0
        System.Web.HttpContext.Current.Session("TicketID") = 0
        System.Web.HttpContext.Current.Session("TimerID") = 0
        System.Web.HttpContext.Current.Session("Action") = 0
        System.Web.HttpContext.Current.Session("DocumentID") = 0
        System.Web.HttpContext.Current.Session("PasswordID") = 0

        lblStatus.Text = "EvvaLin Mobile - " & Session("UserName")

        ' WhereClause is either a single space, meaning no client filter, or a comma-terminated ID
        ' list; for example "3,7," is trimmed to give "Where ClientID in (3,7)".
        GetMobileValues("Select Left(Clients.Name,20),Clients.ClientID From Clients " & IIf(Session("WhereClause") = " ", "", "Where ClientID in (" & Session("WhereClause").TrimEnd(","c) & ")") & " Order by Name", SQLConn, lstClients, False)
        ' The union puts the user's own clients, an "In Office" entry with ID 0, and every allowed
        ' client in one list; UNION drops duplicate rows only when they match exactly, so a client
        ' whose name is longer than 20 characters appears once truncated and once in full.
        GetMobileValues("Select Left(Clients.Name,20),Clients.ClientID from Clients,Users_extend where Users_extend.ClientID=Clients.ClientID and Users_extend.UserID=" & Session("UserID") & " UNION Select 'In Office',0 UNION Select Name,Clients.ClientID From Clients " & IIf(Session("WhereClause") = " ", "", "Where ClientID in (" & Session("WhereClause").TrimEnd(","c) & ")"), SQLConn, lstAtClients, True)
        GetMobileValues("Select Left(Tickets.Subject,20),Tickets.TicketID From Tickets Where tickets.Subject<>'' and Tickets.Status=2 and Tickets.UserID=" & Session("UserID") & " Order By Tickets.ContactDate", SQLConn, lstTickets, False)
        GetMobileValues("Select Left(Tickets.Subject,20),Tickets.TicketID From Tickets Where tickets.Subject<>'' and Tickets.Status=2 and Tickets.UserID=" & Session("UserID") & " Order By Tickets.ContactDate", SQLConn, lstFTickets, False)
        ' Stopped timers (Running=0) fill the start list, while running ones (Running=1) fill the
        ' stop list below.
        GetMobileValues("Select Left(Tickets.Subject,20),Timers.TimerID From Tickets,Timers where Timers.Running=0 and Tickets.TicketID=Timers.TicketID and Timers.UserID=" & Session("UserID"), SQLConn, lstStartTimers, False)
        GetMobileValues("Select Left(Tickets.Subject,20),Timers.TimerID From Tickets,Timers where Timers.Running=1 and Tickets.TicketID=Timers.TicketID and Timers.UserID=" & Session("UserID"), SQLConn, lstStopTimers, False)
        ' Offers status-2 tickets the user owns or that belong to a project of an allowed client;
        ' with no filter the inner query spans every project.
        GetMobileValues("Select Left(Tickets.Subject,20),Tickets.TicketID From Tickets where Tickets.Status=2 and tickets.Subject<>'' and (tickets.UserID=" & Session("UserID") & " or Tickets.TicketID in (Select TicketID  From Tickets Where ProjectID IN (Select ProjectID From Projects " & IIf(Session("WhereClause") = " ", "", "Where Projects.ClientID in (" & Session("WhereClause").TrimEnd(","c) & ")") & " )))", SQLConn, lstNewTimers, False)
        GetMobileValues("Select Left(Tickets.Subject,20),Timers.TimerID From Tickets,Timers where Tickets.TicketID=Timers.TicketID and Timers.UserID=" & Session("UserID"), SQLConn, lstTimers, False)

        ' The messages link shows only when the stored Messages text has a length other than zero.
        If GetSQL("Select Length(Messages) From Users_Extend Where UserID=" & Session("UserID"), SQLConn) <> "0" Then
            lnkMsgs.Visible = True
        Else
            lnkMsgs.Visible = False
        End If
        SQLConn.Close()
    End Sub
   Private Sub btnTimeslip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeslip.Click
      ' The posted form value is used as the index of the selected item, and its Value carries the
      ' ticket ID; Action 3 with TimerID 0 lets timer.aspx tell this request from a start (1) or
      ' stop (2).
      Session("TicketID") = lstNewTimers.Items(CInt(Request.Form("lstNewTimers"))).Value
      Session("TimerID") = 0
      Session("Action") = 3
      RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
   End Sub

   Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
      Session("ClientID") = lstClients.Items(CInt(Request.Form("lstClients"))).Value
      RedirectToMobilePage("/EvvaLin/Mobile/client.aspx")
   End Sub

   Private Sub btnFTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFTicket.Click
      ' The index posted by lstFTickets is looked up in lstTickets, which gives the same item
      ' because both lists are filled by the same query.
      Session("TicketID") = lstTickets.Items(CInt(Request.Form("lstFTickets"))).Value
      Session("Action") = 1
      RedirectToMobilePage("/EvvaLin/Mobile/ticket.aspx")
   End Sub

   Private Sub btnTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTicket.Click
      Session("TicketID") = lstTickets.Items(CInt(Request.Form("lstTickets"))).Value
      RedirectToMobilePage("/EvvaLin/Mobile/ticket.aspx")
   End Sub

   Private Sub btnTimers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimers.Click
      Session("TimerID") = lstTimers.Items(CInt(Request.Form("lstTimers"))).Value
      RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
   End Sub

   Private Sub btnStartTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartTimer.Click
      Session("TimerID") = lstStartTimers.Items(CInt(Request.Form("lstStartTimers"))).Value
      Session("Action") = 1
      RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
   End Sub

   Private Sub btnStopTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopTimer.Click
      Session("TimerID") = lstStopTimers.Items(CInt(Request.Form("lstStopTimers"))).Value
      Session("Action") = 2
      RedirectToMobilePage("/EvvaLin/Mobile/timer.aspx")
   End Sub

   Private Sub btnAtClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtClient.Click
      Session("ClientID") = lstAtClients.Items(CInt(Request.Form("lstAtClients"))).Value
      Session("Action") = 1
      RedirectToMobilePage("/EvvaLin/Mobile/client.aspx")
   End Sub

    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim Cookie As New HttpCookie("Username", "")
        ' Each cookie is rewritten with an empty value and an expiry one second ahead, so the
        ' browser drops the stored username and password almost at once.
        Cookie.Expires = DateAdd(DateInterval.Second, 1, Now)
        Me.Response.SetCookie(Cookie)
        Cookie = New HttpCookie("Password", "")
        Cookie.Expires = DateAdd(DateInterval.Second, 1, Now)
        Me.Response.SetCookie(Cookie)
        ' Clearing ConnString and setting LoggedIN to "False" makes the next Page_Load redirect to
        ' the start page.
        System.Web.HttpContext.Current.Session("ConnString") = ""
        System.Web.HttpContext.Current.Session("State") = 0
        System.Web.HttpContext.Current.Session("LoggedIN") = "False"
        RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
    End Sub


End Class
