Imports MySql.Data.MySqlClient
Imports System.Web
''' <summary>
''' Login page. A logged-in session goes straight to the main page. Otherwise the page first tries
''' credentials stored in cookies, and then falls back to the form.
''' </summary>
Public Class _Default
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents txtUser As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Command1 As System.Web.UI.MobileControls.Command
    Protected WithEvents txtPass As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If System.Web.HttpContext.Current.Session("LoggedIN") = "True" Then RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

        ' VB's And evaluates both null checks; both cookies must be present before an automatic
        ' login is tried.
        If Not Request.Cookies("Username") Is Nothing And Not Request.Cookies("Password") Is Nothing Then
            If LoginWebUser(Request.Cookies("Username").Value, Request.Cookies("Password").Value) Then
                RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
            Else
                ' When the stored credentials fail, the user name is filled in so only the
                ' password has to be typed again.
                txtUser.Text = Request.Cookies("Username").Value
            End If
        End If
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' On a successful login, both values are saved as cookies for one year so the next visit
        ' can log in from Page_Load. A failed login stays on this page without a redirect.
        If LoginWebUser(txtUser.Text, txtPass.Text) Then
            Dim cokUsername As New HttpCookie("Username", txtUser.Text)
            cokUsername.Expires = DateAdd(DateInterval.Year, 1, Now)
            Response.SetCookie(cokUsername)

            Dim cokPassword As New HttpCookie("Password", txtPass.Text)
            cokPassword.Expires = DateAdd(DateInterval.Year, 1, Now)
            Response.SetCookie(cokPassword)

            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        End If
    End Sub
End Class
