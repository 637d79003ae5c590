Imports MySql.Data.MySqlClient

''' <summary>
''' Shows one computer's row and saves edits to its asset tag and comment. A save passes through the
''' session: btnSave_Click sets Action and Param and redirects back here, and the next Page_Load
''' runs the update before reading the row again.
''' </summary>
Public Class Computer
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
    Protected WithEvents txtAssetTag As System.Web.UI.MobileControls.TextBox
    Protected WithEvents btnSave As System.Web.UI.MobileControls.Command
    Protected WithEvents lblUsage As System.Web.UI.MobileControls.Label
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image
    Protected WithEvents lblLastContact As System.Web.UI.MobileControls.Label
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents txtComment As System.Web.UI.MobileControls.TextBox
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
            ' Only a non-empty query string replaces the session value. The redirect from
            ' btnSave_Click carries no query string, so the same computer is kept across the save
            ' round trip.
            If Request.QueryString("ComputerID") <> "" Then Session("ComputerID") = Request.QueryString("ComputerID")
        Else
            System.Web.HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If

        Try
        ' The late-bound comparison treats an unset session key (Nothing) as equal to 0, so a
        ' missing ID also goes back to the main page.
        If Session("ComputerID") = 0 Then RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")

        ' Action is reset to 0 before the update runs, so a later load of this page does not
        ' repeat the save.
        If Session("Action") = 1 Then   'Save
            Session("Action") = 0
            ' Param already holds the AssetTag value followed by a "Comment=" assignment, so this
            ' one statement sets both columns. Val keeps the leading number of the ID, for example
            ' "12x" gives 12, and text with no leading digits gives 0.
            Dim SQL As String = "Update Computers Set AssetTag=" & Session("Param") & " Where ComputerID=" & Val(Session("ComputerID"))
            ExecuteSQL(SQL, db)
        End If

        ' The column positions fix the GetString indexes used below. Index 8 is the memory in use,
        ' computed as TotalMemory minus MemoryAvail. The labels named for address, city and phone
        ' are reused here for IP, user and domain.
        RS = ExecuteSQLRR("Select ComputerID,Name,LocalAddress,UserName,AssetTag,LastContact,Domain,CPUUsage,TotalMemory-MemoryAvail,TotalMemory,Comment From Computers Where ComputerID=" & Val(Session("ComputerID")), db)
        ' When no row matches, the controls keep their designer text.
        If RS.Read Then
            With Me
                .lblStatus.Text = "EvvaLin Mobile - " & RS.GetString(1)

                .lblName.Text = RS.GetString(1)
                .lblAddress.Text = "IP: " & RS.GetString(2)
                .lblCityStZip.Text = "User: " & RS.GetString(3)
                .txtAssetTag.Text = RS.GetString(4)

                .lblPhone.Text = "Domain: " & RS.GetString(6)
                .lblLastContact.Text = "Last Contact: " & RS.GetString(5)
                ' For example, CPUUsage 35, TotalMemory 1024 and MemoryAvail 512 give "CPU: 35%  -
                ' Mem: 512\1024mb".
                .lblUsage.Text = "CPU: " & RS.GetString(7) & "%  -  Mem: " & RS.GetString(8) & "\" & RS.GetString(9) & "mb"
                .txtComment.Text = RS.GetString(10)
            End With
        End If
        Finally
            ' The Finally block closes the reader and the connection even when a query throws. RS
            ' is tested first because ExecuteSQLRR may not have returned a reader.
            If Not RS Is Nothing Then RS.Close()

            db.Close()
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Session("Action") = 1
        ' The values are read from the raw posted form fields and passed through CheckString
        ' before they are placed in the session for the update in Page_Load.
        Session("Param") = CheckString(Request("txtAssetTag"), ",", True) & "Comment=" & CheckString(Request("txtComment"), " ", True)

        RedirectToMobilePage("/EvvaLin/Mobile/Computer.aspx")
    End Sub
End Class
