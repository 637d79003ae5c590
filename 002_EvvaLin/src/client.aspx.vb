''' <summary>
''' Shows one client's record on a mobile page or, when the session flags an action, saves that
''' client as the user's current client and returns to the main page. Page_Load reads session values
''' set elsewhere (login flag, connection string, ClientID, UserID, Action) and opens one connection
''' that every query in the load shares. It fills labels from the client row, adds one link per
''' location to a panel, and fills the password and document lists. The two command handlers put the
''' chosen item's value into session and move to the page that shows it.
''' </summary>
Public Class client
    Inherits System.Web.UI.MobileControls.MobilePage

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblStatus As System.Web.UI.MobileControls.Label

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form
    Protected WithEvents lblFax As System.Web.UI.MobileControls.Label
    Protected WithEvents lblPhone As System.Web.UI.MobileControls.Label
    Protected WithEvents lnkAddress As System.Web.UI.MobileControls.Link
    Protected WithEvents lstDocs As System.Web.UI.MobileControls.SelectionList
    Protected WithEvents lstPasswords As System.Web.UI.MobileControls.SelectionList
    Protected WithEvents pnLocations As System.Web.UI.MobileControls.Panel
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents lblCityStZip As System.Web.UI.MobileControls.Label
    Protected WithEvents lblOwner As System.Web.UI.MobileControls.Label
    Protected WithEvents lblName As System.Web.UI.MobileControls.Label

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim SQLConn As MySql.Data.MySqlClient.MySqlConnection
        Dim rsData As MySql.Data.MySqlClient.MySqlDataReader
        Dim lnkTemp As System.Web.UI.MobileControls.Link
        ' The session flag must hold the text True; any other value resets State to zero and sends
        ' the visitor to the login page.
        If System.Web.HttpContext.Current.Session("LoggedIN") = "True" Then     'if the name is already known
            SQLConn = New MySql.Data.MySqlClient.MySqlConnection(System.Web.HttpContext.Current.Session("ConnString"))  ' define the connection string
            SQLConn.Open()
            ' Clears any message text left by an earlier page.
            Session("MSG") = ""
        Else
            System.Web.HttpContext.Current.Session("State") = 0
            RedirectToMobilePage("/EvvaLin/Mobile/Default.aspx")
        End If
        Try
        ' Action 1 means a client was just picked. The flag is reset before the update so that the
        ' next load shows the details instead of writing again.
        If Session("Action") = 1 Then
            Session("Action") = 0
            modDatabase.ExecuteSQL("Update Users_Extend Set ClientID=" & Session("ClientID") & " Where UserID=" & Session("UserID"), SQLConn)
            SQLConn.Close()
            RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
        Else
            ' A ClientID of zero means no client is selected, so there is nothing to show.
            If Session("ClientID") = 0 Then
                RedirectToMobilePage("/EvvaLin/Mobile/main.aspx")
            End If

            ' The column order fixes the indexes read below: 1 company, 2 contact, 3 address, 4
            ' city/state/zip, 5 phone, 6 fax, 7 Name, 8 SupportMins, 9 country, 10 state, 11 zip.
            rsData = modDatabase.ExecuteSQLRR("Select ClientID,Company,Concat(FirstName,' ',LastName),Address1,CONCAT(City,', ',State,' ',Zip),Phone,Fax,Name,SupportMins,Country,State,Zip From Clients Where ClientID=" & Session("ClientID"), SQLConn)     'execute the sql command
            If rsData.Read() = True Then
                With Me
                    .lblStatus.Text = "EvvaLin Mobile - " & rsData.GetString(7)
                    .lblName.Text = rsData.GetString(1)
                    .lblOwner.Text = "Contact: " & rsData.GetString(2)
                    .lnkAddress.Text = "Address: " & rsData.GetString(3)
                    ' Each field is URL-encoded so that spaces and commas in the address survive
                    ' in the map search query string.
                    .lnkAddress.NavigateUrl = "http://www.mapquest.com/maps/map.adp?searchtype=address&country=" & Server.UrlEncode(rsData.GetString(9)) & "&addtohistory=&searchtab=home&formtype=address&popflag=0&latitude=&longitude=&name=&phone=&level=&cat=&address=" & Server.UrlEncode(rsData.GetString(3)) & "&city=&state=" & Server.UrlEncode(rsData.GetString(10)) & "&zipcode=" & Server.UrlEncode(rsData.GetString(11))
                    .lblCityStZip.Text = "City Zip: " & rsData.GetString(4)
                    .lblPhone.Text = "Phone: " & rsData.GetString(5)
                    ' A fax shorter than four characters, such as an empty value or a dash, counts
                    ' as missing and the label is hidden.
                    If rsData.GetString(6).Length < 4 Then
                        .lblFax.Visible = False
                    Else
                        .lblFax.Text = " Fax: " & rsData.GetString(6)
                    End If
                    ' SupportMins of 90 shows "Support Contract: 90mins", -1 shows unlimited
                    ' support, and zero or any other negative hides the label.
                    If rsData.GetInt32(8) > 0 Then
                        .lblSupportMins.Text = "Support Contract: " & rsData.GetInt32(8) & "mins"
                    ElseIf rsData.GetInt32(8) = -1 Then
                        .lblSupportMins.Text = "Unlimited Support"
                    Else
                        .lblSupportMins.Visible = False
                    End If
                End With
            End If
            rsData.Close()

            rsData = modDatabase.ExecuteSQLRR("Select LocationID,Name,Phone,City From Locations Where ClientID=" & Session("ClientID"), SQLConn)     'execute the sql command
            ' Adds one link per location in the order the reader returns them.
            While rsData.Read = True
                lnkTemp = New System.Web.UI.MobileControls.Link
                lnkTemp.Font.Size = System.Web.UI.MobileControls.FontSize.Small
                lnkTemp.NavigateUrl = "/EvvaLin/Mobile/Location.aspx?LocationID=" & rsData.GetString(0)
                ' A city or phone shorter than two characters counts as empty. With name Main,
                ' city Reno and phone 555, the text becomes "Main in Reno - 555".
                If rsData.GetString(3).Length < 2 And rsData.GetString(2).Length < 2 Then
                    lnkTemp.Text = rsData.GetString(1)
                ElseIf rsData.GetString(3).Length < 2 Then
                    lnkTemp.Text = rsData.GetString(1) & " - " & rsData.GetString(2)
                ElseIf rsData.GetString(2).Length < 2 Then
                    lnkTemp.Text = rsData.GetString(1) & " in " & rsData.GetString(3)
                Else
                    lnkTemp.Text = rsData.GetString(1) & " in " & rsData.GetString(3) & " - " & rsData.GetString(2)
                End If

                Me.pnLocations.Controls.Add(lnkTemp)
            End While
            rsData.Close()

            ' Each query puts the title or filename first and the ID second, sorted by the first
            ' column.
            modMobileDatabase.GetMobileValues("Select Title,PasswordID From Passwords where clientid=" & Session("ClientID") & " Order by Title", SQLConn, lstPasswords, False)
            modMobileDatabase.GetMobileValues("Select Filename,DocumentID From Documents where clientid=" & Session("ClientID") & " Order by Filename", SQLConn, lstDocs, False)
        End If
        Finally
            ' Closes the shared connection on every way out of the Try, including after an error.
            SQLConn.Close()
        End Try

    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' The posted form field holds the selected item's index. It is converted to an integer to
        ' find the item, whose Value becomes PasswordID for the next page.
        Session("PasswordID") = lstPasswords.Items(CInt(Request.Form("lstPasswords"))).Value
        RedirectToMobilePage("/EvvaLin/Mobile/password.aspx")
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Works the same way as the password handler, storing the chosen item's Value as
        ' DocumentID.
        Session("DocumentID") = lstDocs.Items(CInt(Request.Form("lstDocs"))).Value
        RedirectToMobilePage("/EvvaLin/Mobile/Docs.aspx")
    End Sub

    Protected WithEvents lblSupportMins As System.Web.UI.MobileControls.Label
    ''' <summary>
    ''' Command1 opens the selected document and Command2 opens the selected password. WithEvents
    ''' lets the handlers above bind to their Click events.
    ''' </summary>
    Protected WithEvents Command1 As System.Web.UI.MobileControls.Command
    Protected WithEvents Command2 As System.Web.UI.MobileControls.Command
    Protected WithEvents Image1 As System.Web.UI.MobileControls.Image

End Class
