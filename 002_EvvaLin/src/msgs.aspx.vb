Imports System.Web
Imports System.Web.UI.MobileControls
Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the current user's stored messages as links to msg.aspx, and clears all of them when
''' Command1 is pressed.
''' </summary>
Public Class msgs
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents pnMsgs As System.Web.UI.MobileControls.Panel
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents Command1 As System.Web.UI.MobileControls.Command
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
        Dim lnk As Link
        Dim i As Integer = 0
        Dim msgs As String
        Dim txta() As String
        Dim msg() As String

        If HttpContext.Current.Session("LoggedIN") = "True" Then
            con = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            con.Open()
            Session("MSG") = ""
        Else
            HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' Command1_Click sets Action to 1 and redirects here, so the clearing happens on the next
        ' load. Action is reset first so that a reload does not repeat it.
        If Session("Action") = 1 Then
            Session("Action") = 0
            ExecuteSQL("Update Users_Extend Set Messages='' Where UserID=" & Session("UserID"), con)
            con.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        Else

            ' A session with UserID 0 has no message list and goes back to the main menu.
            If Session("UserID") = 0 Then con.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

            msgs = GetSQL("Select Messages From Users_extend where userid=" & Session("UserID"), con)
            ' The same '|' padding as in msg.aspx gives the split at least two elements, even for
            ' an empty column.
            If msgs.IndexOf("|") = -1 Then
                msgs = msgs & "|"
            End If
            txta = msgs.Split("|"c)
            For Each j As String In txta
                ' Slots without '~', such as the empty ones produced by padding, get no link.
                If j.IndexOf("~") > -1 Then
                    msg = j.Split("~"c)

                    lnk = New Link
                    ' The index matches the position msg.aspx reads. Array.IndexOf returns the
                    ' first match, so identical entries all link to the first one.
                    lnk.NavigateUrl = "/EvvaLin/Mobile/msg.aspx?msgID=" & Array.IndexOf(txta, j)
                    ' The link text is the sender's name plus the first 25 characters of the text.
                    ' Left returns shorter texts whole.
                    lnk.Text = getUserName(CType(msg(0), Integer), con) & " - " & Left(msg(2), 25)
                    Me.pnMsgs.Controls.Add(lnk)
                    i += 1
                End If
            Next
        End If
        lblStatus.Text = "EvvaLin Mobile - Messages"

        con.Close()
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Session("Action") = 1
        RedirectToMobilePage("/EvvaLin/Mobile/msgs.aspx")
    End Sub
End Class
