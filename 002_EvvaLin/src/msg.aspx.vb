Imports System.Web
Imports MySql.Data.MySqlClient

''' <summary>
''' Shows one stored message or composes a reply to another user. Page_Load picks one of three
''' modes. Session("Action") = 1 saves a pending reply. A UserID query value above zero opens the
''' reply form. Otherwise the entry at index MsgID of the current user's Messages is displayed.
''' </summary>
Public Class msg
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents lblFrom As System.Web.UI.MobileControls.Label
    Protected WithEvents lblWhen As System.Web.UI.MobileControls.Label
    Protected WithEvents txtMSG As System.Web.UI.MobileControls.TextView
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents txtNewMSG As System.Web.UI.MobileControls.TextBox
    Protected WithEvents btnSend As System.Web.UI.MobileControls.Command
    Protected WithEvents lnkReply As System.Web.UI.MobileControls.Link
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
        Dim msgs As String
        Dim txta() As String
        Dim msg() As String


        ' Only a logged-in session opens the connection and keeps any LocationID from the query
        ' string. Otherwise State is reset to 0 and the user is sent to the mobile start page.
        If HttpContext.Current.Session("LoggedIN") = "True" Then
            con = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            con.Open()
            Session("MSG") = ""
            If Request.QueryString("LocationID") <> "" Then
                Session("LocationID") = Request.QueryString("LocationID")
            End If
        Else
            HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        Try
        ' btnSend_Click sets Action to 1 and redirects back here, so the reply is written on the
        ' following request. Action is reset first so that a reload does not save the reply twice.
        If Session("Action") = 1 Then
            Session("Action") = 0
            ' Messages holds '|'-separated entries of the form senderID~time~text. The statement
            ' leaves CONCAT open and has no where clause, so Session("Param") must supply the new
            ' entry, the closing parenthesis and the target user.
            ExecuteSQL("Update Users_Extend Set Messages=CONCAT(Messages,'|'," & Session("Param"), con)
            con.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        ElseIf Request.QueryString("UserID") > 0 Then
            lblFrom.Text = Session("UserName")
            lblWhen.Text = Now
            txtMSG.Text = Request.QueryString("UserID")
            txtMSG.Visible = False
            lnkReply.Visible = False
        Else
            msgs = GetSQL("Select Messages From Users_extend where userid=" & Session("UserID"), con)
            ' Padding with '|' gives the split at least two elements. For example, "" becomes "|"
            ' and splits into two empty strings, so index 0 always exists.
            If msgs.IndexOf("|") = -1 Then
                msgs = msgs & "|"
            End If
            txta = msgs.Split("|"c)
            ' MsgID is a position in the split list, as built by the links in msgs.aspx. A slot
            ' without '~' is treated as empty and leaves the labels unfilled.
            If txta(Request("MsgID")).IndexOf("~") > -1 Then
                msg = txta(Request("MsgID")).Split("~"c)
                lblFrom.Text = getUserName(CType(msg(0), Integer), con)
                lblWhen.Text = msg(1)
                txtMSG.Text = msg(2)
                ' The reply link reopens this page in reply mode, with the sender as recipient.
                lnkReply.NavigateUrl = "/EvvaLin/Mobile/msg.aspx?UserID=" & msg(0)
            End If
            txtNewMSG.Visible = False
            btnSend.Visible = False
        End If
        lblStatus.Text = "EvvaLin Mobile - Message"

        Finally
            ' The connection is closed here whichever branch ran.
            con.Close()
        End Try
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Session("Action") = 1
        ' For sender 7, text "hi" and recipient 12, the entry is "7~<now>~hi". CheckString is
        ' called with ")" and True, and its result is followed by " where UserID=12". The
        ' conversion of txtMSG.Text throws if it is not a whole number.
        Session("Param") = CheckString(Session("UserID") & "~" & Now & "~" & txtNewMSG.Text, ")", True) & " where UserID=" & CType(txtMSG.Text, Integer)
        RedirectToMobilePage("/EvvaLin/Mobile/msg.aspx")
    End Sub
End Class
