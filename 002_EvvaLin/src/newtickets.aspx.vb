Imports System.Web
Imports System.Web.UI.MobileControls
Imports MySql.Data.MySqlClient

''' <summary>
''' Lists tickets with Status 1 as links to ticket.aspx, each showing its number, contact date and
''' the first 20 characters of its subject.
''' </summary>
Public Class NewTickets
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents pnTickets As System.Web.UI.MobileControls.Panel
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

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

        Dim con As MySqlConnection
        Dim dtr As MySqlDataReader
        Dim lnk As Link

        If HttpContext.Current.Session("LoggedIN") = "True" Then
            con = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            con.Open()
            Session("MSG") = ""
        Else
            HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' Session("TicketWhere") is appended right after "Status=1 ", so it must be empty or start
        ' with a connective such as "And". The columns are ticket number, shortened subject and
        ' contact date.
        dtr = ExecuteSQLRR("Select TicketID,Left(Subject,20),ContactDate From Tickets Where Status=1 " & Session("TicketWhere"), con)
        Do While dtr.Read
            lnk = New Link
            lnk.NavigateUrl = "/EvvaLin/Mobile/ticket.aspx?TicketID=" & dtr.GetString(0)
            ' Only the date part of ContactDate is shown. For example, ticket 42 gives "#42
            ' <date> - <subject>".
            lnk.Text = "#" & dtr.GetString(0) & "  " & dtr.GetDateTime(2).Date & " - " & dtr.GetString(1)
            Me.pnTickets.Controls.Add(lnk)
        Loop
        ' The reader is closed before the connection it uses.
        dtr.Close()
        lblStatus.Text = "EvvaLin Mobile - New Tickets"
        con.Close()

    End Sub

End Class
