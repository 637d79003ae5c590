Imports System
Imports System.Web
Imports System.Web.UI.WebControls
Imports System.Web.UI.MobileControls
Imports MySql.Data.MySqlClient
''' <summary>
''' Serves both as the entry form for a new ticket item and as the viewer for one existing item,
''' choosing its mode in Page_Load. A posted "Add" saves the item with CreateTicketItem, using the
''' session's TicketID, UserID and ClientID, then returns to ticket.aspx. Otherwise
''' Session("Action") values 2, 3 and 4 show the new-item, finish-ticket and open-ticket forms.
''' These differ in title, in which item types are offered and in whether minutes are asked for.
''' Each form resets Action to 0, so a later load without a post falls into view mode. View mode
''' shows the item named by the TicketDataID query string.
''' </summary>
Public Class ticketdata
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
        Dim tempConnection As MySqlConnection
        ' The same session login check as ticket.aspx, with the same redirect on failure.
        If HttpContext.Current.Session("LoggedIN") = "True" Then
            tempConnection = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            tempConnection.Open()
            Session("MSG") = ""
        Else
            HttpContext.Current.Session.Item("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' The save is handled here in Page_Load, which runs before btnAdd_Click. The posted
        ' lstType value is the selected index, and it is mapped to that list item's Value, the
        ' type ID. Val turns a blank or non-numeric minutes field into 0.
        If Request("btnAdd") = "Add" Then
            CreateTicketItem(Session("TicketID"), CInt(lstType.Items(CInt(Request.Form("lstType"))).Value), Request.Form("txtNewData"), "", Session("UserID"), Session("ClientID"), CInt(Val(Request("txtMins"))), tempConnection, Nothing, "", "", 1)
            ' The connection is closed before leaving for ticket.aspx, which reloads the item list
            ' including the new item.
            tempConnection.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/ticket.aspx")
        ElseIf Session("Action") = 2 Then
            'NEW ITEM
            Session("Action") = 0
            ' Action was just reset to 0, so only this request shows the new-item form; refreshing
            ' without posting shows view mode.
            txtNewData.Visible = True
            txtData.Visible = False
            lblmins.Visible = True
            lblMsg.Visible = True
            txtMins.Visible = True
            txtMins.Text = "0"
            btnAdd.Visible = True
            lblStatus.Text = "EvvaLin Mobile - New Ticket Item"
            lstType.Visible = True
            lblType.Visible = False
            ' Only the listed type IDs are offered for a new item, while the finish and open forms
            ' below each offer a single type.
            GetMobileValues("Select TicketDataType,TicketDataID From TicketDataTypes Where TicketDataID in (2,3,7,9,12,13,15,17);", tempConnection, lstType, True)
            lblFrom.Text = HttpContext.Current.Session("Username")
        ElseIf Session("Action") = 3 Then
            'FINISH TICKET
            Session("Action") = 0
            txtNewData.Visible = True
            txtData.Visible = False
            lblmins.Visible = True
            lblMsg.Visible = True
            txtMins.Visible = True
            txtMins.Text = "0"
            btnAdd.Visible = True
            lblStatus.Text = "EvvaLin Mobile - Finish Ticket"
            lstType.Visible = True
            lblType.Visible = False
            ' The finish form differs from the new-item form only in its title and the one type
            ' offered.
            GetMobileValues("Select TicketDataType,TicketDataID From TicketDataTypes Where TicketDataID in (6);", tempConnection, lstType, True)
            lblFrom.Text = HttpContext.Current.Session("Username")
        ElseIf Session("Action") = 4 Then
            'OPEN TICKET
            Session("Action") = 0
            txtNewData.Visible = True
            txtData.Visible = False
            ' The open form hides the minutes field, but its text stays "0", so a save records 0
            ' minutes.
            lblmins.Visible = False
            lblMsg.Visible = True
            txtMins.Visible = False
            txtMins.Text = "0"
            btnAdd.Visible = True
            lblStatus.Text = "EvvaLin Mobile - Open Ticket"
            lstType.Visible = True
            lblType.Visible = False
            GetMobileValues("Select TicketDataType,TicketDataID From TicketDataTypes Where TicketDataID in (5);", tempConnection, lstType, True)
            lblFrom.Text = HttpContext.Current.Session("Username")
        Else
            Dim rsTicket As MySqlDataReader
            ' View mode loads one item by the TicketDataID query string. The data is read in full
            ' here, not cut as in the ticket list.
            rsTicket = ExecuteSQLRR("Select TicketData.TicketDataID,TicketData.DataType,TicketData.Data,TicketData.Address,Users.Name,TicketDataTypes.TicketDataType From (TicketData Left Join Users on TicketData.UserID=Users.UserID) Left Join TicketDataTypes On TicketDatatypes.TicketDataID=TicketData.DataType Where TicketData.TicketDataID=" & CLng(Val(Request.QueryString("TicketDataID"))), tempConnection)
            If rsTicket.Read Then
                lblStatus.Text = "EvvaLin Mobile - Ticket #" & rsTicket.GetString(0)
                lblType.Text = rsTicket.GetString(5)
                ' When no user matched, the item's address is shown as the sender.
                If rsTicket.IsDBNull(4) Then
                    Me.lblFrom.Text = "From: " & rsTicket.GetString(3)
                Else
                    Me.lblFrom.Text = "From: " & rsTicket.GetString(4)
                End If
                ' This uses the same marker trimming as the ticket list but has no "<-" fallback,
                ' so text containing only "<-" is shown whole.
                If rsTicket.GetString(2).IndexOf("->") < rsTicket.GetString(2).IndexOf("<-Message Headers->") Then
                    Me.txtData.Text = rsTicket.GetString(2).Substring(0, rsTicket.GetString(2).IndexOf("->"))
                ElseIf rsTicket.GetString(2).IndexOf("<-Message Headers->") > -1 Then
                    Me.txtData.Text = rsTicket.GetString(2).Substring(0, rsTicket.GetString(2).IndexOf("<-Message Headers->"))
                Else
                    Me.txtData.Text = rsTicket.GetString(2)
                End If
            End If
            rsTicket.Close()
        End If
        tempConnection.Close()
    End Sub

    ''' <summary>
    ''' By the time this handler runs, Page_Load has already saved the item and redirected, so this
    ''' redirect only runs if that did not happen.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        RedirectToMobilePage("/EvvaLin/Mobile/ticketdata.aspx")
    End Sub

End Class
