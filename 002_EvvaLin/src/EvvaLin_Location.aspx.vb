Imports MySql.Data.MySqlClient
Imports System.Web.UI.MobileControls

''' <summary>
''' Shows one location's address details, its external IP, and a link for each of its computers.
''' Each link leads to the Computer page.
''' </summary>
Public Class Location
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label
    Protected WithEvents lblPhone As System.Web.UI.MobileControls.Label
    Protected WithEvents lblCityStZip As System.Web.UI.MobileControls.Label
    Protected WithEvents lblAddress As System.Web.UI.MobileControls.Label
    Protected WithEvents lblIP As System.Web.UI.MobileControls.Label
    Protected WithEvents lblName As System.Web.UI.MobileControls.Label
    Protected WithEvents pnPCs As System.Web.UI.MobileControls.Panel
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As MySqlConnection
        Dim RS As MySqlDataReader

        If System.Web.HttpContext.Current.Session("LoggedIN") = "True" Then
            db = New MySqlConnection(System.Web.HttpContext.Current.Session("ConnString"))
            db.Open()
            Session("MSG") = ""
            ' Only a non-empty query string changes the location, so a load without one keeps the
            ' location already in the session.
            If Request.QueryString("LocationID") <> "" Then Session("LocationID") = Request.QueryString("LocationID")
        Else
            System.Web.HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        ' An unset or zero LocationID closes the connection and returns to the main page.
        If Session("LocationID") = 0 Then db.Close() : RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

        ' CONCAT joins the city line into one column. For example, City "Springfield", State "IL"
        ' and Zip "62701" give "Springfield, IL 62701".
        RS = ExecuteSQLRR("Select LocationID,Name,Address,CONCAT(City,', ',State,' ',Zip),Phone From Locations Where LocationID=" & Val(Session("LocationID")), db)
        If RS.Read Then
            With Me
                .lblStatus.Text = "EvvaLin Mobile - " & RS.GetString(1)

                .lblName.Text = RS.GetString(1)
                .lblAddress.Text = "Address: " & RS.GetString(2)
                .lblCityStZip.Text = "City Zip: " & RS.GetString(3)
                .lblPhone.Text = "Phone: " & RS.GetString(4)
            End With
        End If
        ' The reader is closed before the next query, because a MySqlConnection allows only one
        ' open reader at a time.
        RS.Close()

        ' Descending LastContact order puts the RouterAddress of the most recently contacted
        ' computer first.
        lblIP.Text = "External IP: " & GetSQL("Select RouterAddress From computers where locationid=" & Val(Session("LocationID")) & " Order by LastContact Desc", db)

        RS = ExecuteSQLRR("Select ComputerID,Name,LocalAddress,UserName,AssetTag From Computers Where LocationID=" & Val(Session("LocationID")), db)
        Dim cmdLink As Link
        ' Each computer becomes a small link whose ComputerID query value is copied into the
        ' session by the Computer page.
        Do While RS.Read
            cmdLink = New Link
            cmdLink.Font.Size = FontSize.Small
            cmdLink.NavigateUrl = "/EvvaLin/Mobile/Computer.aspx?ComputerID=" & RS.GetString(0)
            If RS.GetString(3).IndexOf(","c) = -1 Then
                cmdLink.Text = RS.GetString(1) & "    " & RS.GetString(3) & "      -  " & RS.GetString(2)
            Else
                cmdLink.Text = RS.GetString(1) & "    " & RS.GetString(3).Substring(0, RS.GetString(3).IndexOf(","c, 1)) & "      -  " & RS.GetString(2)
            End If
            pnPCs.Controls.Add(cmdLink)
        Loop
        ' This reader is closed before the connection, just as the first reader was.
        RS.Close()

        db.Close()
    End Sub

End Class
