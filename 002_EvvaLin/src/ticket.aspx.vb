Imports System
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.MobileControls
Imports MySql.Data.MySqlClient
''' <summary>
''' Shows one ticket's summary and a list of links to its items for a logged-in mobile user, and
''' starts the flow for adding an item. Page_Load checks the session login flag and opens a
''' connection from the session's connection string. It keeps the ticket ID in the session, so later
''' visits without a query string show the same ticket. It then fills the header labels from the
''' ticket row and saves its ClientID in the session. Finally it adds one link per ticket item that
''' opens ticketdata.aspx. Command1 sets Session("Action"), which ticketdata.aspx reads to choose
''' which entry form to show.
''' </summary>
Public Class ticket
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'NOTE: The following procedure is required by the Web Form Designer
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put user code to initialize the page here
        Dim tempConnection As MySqlConnection
        Dim rsTicket As MySqlDataReader

        ' The login flag is compared as the string "True"; anything else sends the user back to
        ' the start page with State reset to 0.
        If HttpContext.Current.Session("LoggedIN") = "True" Then
            tempConnection = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            tempConnection.Open()
            Session.Item("MSG") = ""
            ' An empty query string leaves the earlier session TicketID in place, so returning
            ' here from ticketdata.aspx without a query string redisplays the same ticket.
            If Request.QueryString("TicketID") <> "" Then
                Session("TicketID") = Request.QueryString("TicketID")
            End If
        Else
            HttpContext.Current.Session.Item("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        Try
        ' An unset or zero ticket ID has nothing to show, so the user goes back to the main menu.
        If Session("TicketID") = 0 Then
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        End If

        ' Val then CLng makes the ID numeric, so text that is not a number becomes 0. The columns
        ' are read below by ordinal, and Left cuts the subject to 30 characters.
        rsTicket = ExecuteSQLRR("Select Tickets.TicketID,Left(Tickets.Subject,30),Tickets.ContactDate,Tickets.Status,Tickets.Priority,Tickets.RequestorEmail,Tickets.ClientID From Tickets Where TicketID=" & CLng(Val(Session("TicketID"))), tempConnection)
        If rsTicket.Read Then
            lblStatus.Text = "EvvaLin Mobile - Ticket #" & rsTicket.GetString(0)
            lblSubject.Text = rsTicket.GetString(1)
            lblTicketStatus.Text = "Priority: " & rsTicket.GetString(4)
            lblContact.Text = "Contact: " & rsTicket.GetString(2)
            lblRequest.Text = "From: " & rsTicket.GetString(5)
            ' ticketdata.aspx passes this ClientID to CreateTicketItem when a new item is saved.
            Session("ClientID") = rsTicket.GetInt32(6)
        End If
        rsTicket.Close()

        ' The left joins keep items whose user or type has no matching row. Data is cut to 50
        ' characters for the list text.
        rsTicket = ExecuteSQLRR("Select TicketData.TicketDataID,TicketData.DataType,left(TicketData.Data,50),TicketData.Address,Users.Name,TicketDataTypes.TicketDataType From (TicketData Left Join Users on TicketData.UserID=Users.UserID) Left Join TicketDataTypes On TicketDatatypes.TicketDataID=TicketData.DataType Where TicketData.TicketID=" & CLng(Val(Session("TicketID"))), tempConnection)
        Dim l As Link
        Dim s As String
        Dim strTemp As String
        While rsTicket.Read
            l = New Link
            l.NavigateUrl = "/EvvaLin/Mobile/ticketdata.aspx?TicketDataID=" & rsTicket.GetString(0)
            ' This builds a two-letter tag from the type name, using its first letter plus the
            ' first letter after the first space. For example, "Phone Call" gives "PC", and "Note"
            ' gives "NN".
            s = rsTicket.GetString(5).Substring(0, 1)
            If rsTicket.GetString(5).IndexOf(" ") > -1 Then
                s = s & rsTicket.GetString(5).Substring(rsTicket.GetString(5).IndexOf(" ") + 1, 1)
            Else
                s = s & s
            End If
            ' This branch runs only when both markers exist and an "->" comes before the header
            ' marker. For example, "Hi->x<-Message Headers->" gives "Hi". With no header marker,
            ' the code falls through to the "<-" check.
            If rsTicket.GetString(2).IndexOf("->") < rsTicket.GetString(2).IndexOf("<-Message Headers->") Then
                strTemp = rsTicket.GetString(2).Substring(0, rsTicket.GetString(2).IndexOf("->"))
            ElseIf rsTicket.GetString(2).IndexOf("<-Message Headers->") > -1 Then
                strTemp = rsTicket.GetString(2).Substring(0, rsTicket.GetString(2).IndexOf("<-Message Headers->"))
            ElseIf rsTicket.GetString(2).IndexOf("<-") > -1 Then
                strTemp = rsTicket.GetString(2).Substring(0, rsTicket.GetString(2).IndexOf("<-"))
            Else
                strTemp = rsTicket.GetString(2)
            End If
            ' A null user name means no matching user, so the item's address, cut to 15
            ' characters, is shown instead.
            If rsTicket.IsDBNull(4) Then
                l.Text = s & " " & Left(rsTicket.GetString(3), 15) _
                  & " - " _
                  & Left(strTemp.Replace(vbCr, "").Replace(vbLf, ""), 30)
            Else
                l.Text = s & " " & rsTicket.GetString(4) _
                  & " - " _
                  & Left(strTemp.Replace(vbCr, "").Replace(vbLf, ""), 30)
            End If
            ' Links are appended to pnItems in the order the reader returns rows.
            Me.pnItems.Controls.Add(l)
        End While
        rsTicket.Close()

        Finally
            ' The connection is closed even when a query or redirect throws.
            tempConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Action 2 makes ticketdata.aspx show the new-item form, and Action 3 makes it show the finish
    ''' form.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Reached from the main menu's Finish (Action 1), the item is the ticket's finish (Action 3).
        If Session("Action") = 1 Then
            Session("Action") = 3
        Else
            Session("Action") = 2
        End If
        RedirectToMobilePage("/EvvaLin/Mobile/ticketdata.aspx")
    End Sub

End Class
