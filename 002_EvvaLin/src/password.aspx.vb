Imports System.Web
Imports MySql.Data.MySqlClient

''' <summary>
''' Shows one stored password entry, chosen by Session("PasswordID"), with its title, user name,
''' decrypted password, notes and URL.
''' </summary>
Public Class password
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents LblTitle As System.Web.UI.MobileControls.Label
    Protected WithEvents lblUser As System.Web.UI.MobileControls.Label
    Protected WithEvents lblPassword As System.Web.UI.MobileControls.Label
    Protected WithEvents lblURL As System.Web.UI.MobileControls.Label
    Protected WithEvents lblnotes As System.Web.UI.MobileControls.TextView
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

        If HttpContext.Current.Session("LoggedIN") = "True" Then
            con = New MySqlConnection(HttpContext.Current.Session("ConnString"))
            con.Open()
            Session("MSG") = ""
        Else
            HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' A session with ClientID 0 is sent back to the main menu before any query runs.
        If Session("ClientID") = 0 Then con.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

        lblStatus.Text = "EvvaLin Mobile - Password"

        ' The password is decrypted in the query. The key is SHA of a space followed by
        ' ClientID+1, taken from the row's own ClientID. For example, ClientID 4 gives SHA(' 5').
        dtr = ExecuteSQLRR("Select Title,UserName,AES_DECRYPT(PASSWORD,SHA(CONCAT(' ',ClientID+1))),Notes,URL From Passwords where PasswordID=" & Session("PasswordID"), con)
        ' If no row matches, the labels keep their design-time content.
        If dtr.Read Then
            With Me
                .LblTitle.Text = dtr.GetString(0)
                .lblUser.Text = "User: " & dtr.GetString(1)
                ' Password, notes and URL with two or fewer characters are hidden rather than
                ' shown. Title and user name are always shown.
                If dtr.GetString(2).Length > 2 Then
                    .lblPassword.Text = "Pass: " & dtr.GetString(2)
                Else
                    .lblPassword.Visible = False
                End If
                If dtr.GetString(3).Length > 2 Then
                    .lblnotes.Text = "Notes: " & dtr.GetString(3)
                Else
                    .lblnotes.Visible = False
                End If
                If dtr.GetString(4).Length > 2 Then
                    .lblURL.Text = "URL: " & dtr.GetString(4)
                Else
                    .lblURL.Visible = False
                End If
            End With
        End If
        ' The reader is closed before the connection.
        dtr.Close()
        con.Close()
    End Sub

End Class
