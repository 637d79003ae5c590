Imports MySql.Data.MySqlClient

''' <summary>
''' The client window with its tabs, the project, location and contact windows, behind the licence
''' check, with rows each test makes for itself.
''' </summary>
Public Class ClientWindowTests
    Implements IDisposable

    Private ReadOnly strTag As String = Guid.NewGuid.ToString("N").Substring(0, 8)
    Private ReadOnly strFolder As String = IO.Path.Combine(IO.Path.GetTempPath, "clients-" & strTag)

    Public Sub New()
        ' %Temp% as the start commands set it.
        Environment.SetEnvironmentVariable("Temp", IO.Path.GetTempPath.TrimEnd("/"c))
        IO.Directory.CreateDirectory(strFolder)
        Behind.SetUp()
        Behind.OpenMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Behind.CloseMain()
        IO.Directory.Delete(strFolder, True)
    End Sub

    Private Function Value(ByVal Text As String, ByVal ID As Integer) As Object
        Return Sql(Text, New MySqlParameter("@id", ID))
    End Function

    ''' <summary>A client with one location; returns the ClientID.</summary>
    Private Function NewClient(ByVal Name As String) As Integer
        Dim intClient As Integer = Insert("Insert Into clients (Name,City) Values(@n,'Lisbon')", New MySqlParameter("@n", Name & " " & strTag))
        Insert("Insert Into locations (ClientID,Name) Values(@c,'Office')", New MySqlParameter("@c", intClient))
        Return intClient
    End Function

    ''' <summary>The client window that the program opens for ClientID, as frmOutput opens it.</summary>
    Private Function OpenClient(ByVal ClientID As Integer) As frmClients
        objFrmMain.OpenWindow_Clients(, , ClientID)
        Return g_OpenWindows.List.Values.OfType(Of frmClients).Single(Function(f) f.Text.EndsWith("(" & ClientID & ")"))
    End Function

    ''' <summary>
    ''' Answers a file dialog with FileName in its name box and a click on its Open or Save
    ''' button, again until the dialog takes it (a click before it is shown does nothing).
    ''' </summary>
    Private Shared Sub Choose(ByVal f As Form, ByVal FileName As String)
        Dim lstControls As New List(Of Control)
        Dim Add As Action(Of Control) = Sub(c)
                                            lstControls.Add(c)
                                            For Each child As Control In c.Controls : Add(child) : Next
                                        End Sub
        Add(f)
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 If f.IsDisposed OrElse Not f.Visible Then
                                     tmr.Dispose()
                                 Else
                                     lstControls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                                     lstControls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                 End If
                             End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub AClientIsAddedAndEdited()
        ' File, New, Client: an empty name saves nothing.
        objFrmMain.MenuItem7.PerformClick()
        Dim frm As frmClients = CType(g_OpenWindows.List("New Client\New Client"), frmClients)
        Press(frm, "Add New")
        Assert.False(frm.IsDisposed)
        frm.txtName.Text = "Client " & strTag
        frm.txtCity.Text = "Lisbon"
        Press(frm, "Add New")
        Assert.True(frm.IsDisposed)
        Dim intClient As Integer = CInt(Sql("Select ClientID From clients Where Name=@n And City='Lisbon'", New MySqlParameter("@n", "Client " & strTag)))

        frm = OpenClient(intClient)
        Assert.Equal("Lisbon", frm.txtCity.Text)
        frm.txtCity.Text = "Porto"
        frm.cbxSupportContract.SelectedIndex = 1
        frm.txtSupportHours.Text = "3"
        Press(frm, "Save")
        Assert.Equal("Porto", Value("Select City From clients Where ClientID=@id", intClient))
        Assert.Equal(180, CInt(Value("Select SupportMins From clients Where ClientID=@id", intClient)))
        ' Minutes that make no whole hour are shown as 1.5 hours and saved back unchanged.
        Value("Update clients Set SupportMins=90 Where ClientID=@id", intClient)
        frm = OpenClient(intClient)
        Press(frm, "Save")
        Assert.Equal(90, CInt(Value("Select SupportMins From clients Where ClientID=@id", intClient)))
    End Sub

    <Fact>
    Public Sub ASaveOverAnotherUsersNewerSaveAsksFirst()
        Dim intClient As Integer = NewClient("Stale")
        Dim frm As frmClients = OpenClient(intClient)
        ' Another user saves a second later (the trigger stamps Last_Date).
        Threading.Thread.Sleep(1100)
        Sql("Update clients Set City='Faro' Where ClientID=@id", New MySqlParameter("@id", intClient))
        frm.txtCity.Text = "Porto"
        Dim lstTexts As List(Of String) = Answer(Sub() Press(frm, "Save"), Sub(f) Press(f, "No"))
        Assert.StartsWith("Record was saved by ", lstTexts.Single)
        Assert.Equal("Faro", Value("Select City From clients Where ClientID=@id", intClient))
        Assert.False(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub APasswordIsStoredEncryptedAndShownBack()
        Dim intClient As Integer = NewClient("Passwords")
        Dim frm As frmClients = OpenClient(intClient)
        Answer(Sub() frm.MenuItem12.PerformClick(),
               Sub(f)
                   Dim dlg As frmPasswords = CType(f, frmPasswords)
                   dlg.txtTitle.Text = "Router " & strTag
                   dlg.txtPassword.Text = "Pw-" & strTag
                   dlg.txtRepeat.Text = "Pw-" & strTag
                   dlg.btnOK.PerformClick()
               End Sub)
        Dim prmClient As New MySqlParameter("@id", intClient)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From passwords Where ClientID=@id And Password=@p", prmClient, New MySqlParameter("@p", "Pw-" & strTag))))
        Assert.Equal("Pw-" & strTag, Sql("Select CAST(AES_DECRYPT(Password,SHA(CONCAT(' ',@id+1))) AS CHAR) From passwords Where ClientID=@id", New MySqlParameter("@id", intClient)))

        Dim Shown As Func(Of String) = Function() frm.lvPasswords.Items(0).SubItems(3).Text
        If Shown() <> "**********" Then frm.MenuItem21.PerformClick()
        Assert.Equal("**********", Shown())
        frm.MenuItem21.PerformClick()
        Assert.Equal("Pw-" & strTag, Shown())
    End Sub

    <Fact>
    Public Sub PasswordsAreImportedFromACsvFile()
        Dim intClient As Integer = NewClient("Import")
        Dim strFile As String = IO.Path.Combine(strFolder, "passwords.csv")
        IO.File.WriteAllText(strFile, "Title,UserName,Password,URL,Notes" & vbCrLf & """Mail"",""tech"",""Pw-" & strTag & """,""http://mail"",""imported""" & vbCrLf)
        Dim frm As frmClients = OpenClient(intClient)
        Answer(Sub() frm.MenuItem22.PerformClick(), Sub(f) Choose(f, strFile))
        Assert.Equal("Pw-" & strTag, Sql("Select CAST(AES_DECRYPT(Password,SHA(CONCAT(' ',@id+1))) AS CHAR) From passwords Where ClientID=@id And Title='Mail' And Notes='imported'", New MySqlParameter("@id", intClient)))
        Assert.Equal("tech", frm.lvPasswords.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub ADocumentIsStoredAndReadBack()
        Dim intClient As Integer = NewClient("Documents")
        Dim strFile As String = IO.Path.Combine(strFolder, "notes.txt")
        IO.File.WriteAllText(strFile, "Notes " & strTag)
        Dim frm As frmClients = OpenClient(intClient)
        Answer(Sub() frm.MenuItem1.PerformClick(), Sub(f) Choose(f, strFile))
        Assert.Equal("notes.txt", frm.lvDocuments.Items(0).Text)
        Assert.Equal("notes.txt", Value("Select Filename From documents Where ClientID=@id", intClient))

        ' Save as writes the stored copy out again.
        frm.tbMain.SelectedTab = frm.tpgDocuments
        frm.lvDocuments.Items(0).Selected = True
        Dim strCopy As String = IO.Path.Combine(strFolder, "copy.txt")
        Answer(Sub() frm.MenuItem9.PerformClick(), Sub(f) Choose(f, strCopy))
        Assert.Equal("Notes " & strTag, IO.File.ReadAllText(strCopy))
    End Sub

    <Fact>
    Public Sub AProjectIsAddedWithItsTicketAndFinished()
        Dim intClient As Integer = NewClient("Projects")
        Dim frm As frmClients = OpenClient(intClient)
        frm.MenuItem23.PerformClick()
        Dim frmpr As frmProjects = CType(g_OpenWindows.List("Project\Project"), frmProjects)
        frmpr.txtName.Text = "Move " & strTag
        frmpr.cbxleader.SelectedIndex = frmpr.cbxleader.Items.IndexOf("Admin" & ChrW(0) & "1")
        Press(frmpr, "Add New")
        Dim intProject As Integer = CInt(Value("Select ProjectID From projects Where ClientID=@id", intClient))
        Dim intTicket As Integer = CInt(Value("Select TicketID From projects Where ProjectID=@id", intProject))
        Assert.Equal("Project: Move " & strTag, Value("Select Subject From tickets Where TicketID=@id And ProjectID=" & intProject & " And Status=2 And Priority=10 And UserID=1", intTicket))
        Assert.Equal(1L, CLng(Value("Select Count(*) From ticketdata Where TicketID=@id And DataType=1", intTicket)))

        frm.tbMain.SelectedTab = frm.tpgProjects
        frm.lstProjects.Items(0).Selected = True
        frm.MenuItem26.PerformClick()
        frmpr = CType(g_OpenWindows.List("Project\Project#" & intProject), frmProjects)
        Answer(Sub() Press(frmpr, "Finish"), Sub(f) Press(f, "Yes"))
        Assert.IsType(Of DateTime)(Value("Select Finished From projects Where ProjectID=@id", intProject))
        Assert.Equal(4, CInt(Value("Select Status From tickets Where TicketID=@id", intTicket)))
    End Sub

    <Fact>
    Public Sub ALocationIsSavedWithItsDrawing()
        Dim intClient As Integer = NewClient("Locations")
        Dim intLocation As Integer = CInt(Value("Select LocationID From locations Where ClientID=@id", intClient))
        Dim strFile As String = IO.Path.Combine(strFolder, "office.vsd")
        IO.File.WriteAllText(strFile, "Drawing " & strTag)
        objFrmMain.OpenWindow_Location(, , intLocation)
        Dim frm As frmLocation = g_OpenWindows.List.Values.OfType(Of frmLocation).Single(Function(f) f.Text.EndsWith("(" & intLocation & ")"))
        frm.txtAddress.Text = "2 Harbour Road"
        frm.TabControl1.SelectedTab = frm.tpgVisio
        Answer(Sub() frm.MenuItem1.PerformClick(), Sub(f) Choose(f, strFile))
        frm.TabControl1.SelectedIndex = 0
        Press(frm, "Save")

        Assert.Equal("2 Harbour Road", Value("Select Address From locations Where LocationID=@id", intLocation))
        Assert.Equal("Drawing " & strTag, Value("Select CAST(Data AS CHAR) From documents Where DocumentID=(Select Data1 From locations Where LocationID=@id)", intLocation))

        ' The stored drawing is removed and the user's own file put in its place: closing deletes
        ' only the copy written from the database.
        objFrmMain.OpenWindow_Location(, , intLocation)
        frm = g_OpenWindows.List.Values.OfType(Of frmLocation).Single(Function(f) f.Text.EndsWith("(" & intLocation & ")"))
        frm.TabControl1.SelectedTab = frm.tpgVisio
        frm.MenuItem2.PerformClick()
        Answer(Sub() frm.MenuItem1.PerformClick(), Sub(f) Choose(f, strFile))
        frm.Close()
        Assert.True(IO.File.Exists(strFile))
    End Sub

    <Fact>
    Public Sub AContactIsSaved()
        Dim intClient As Integer = NewClient("Contacts")
        ' A window asked for without a contact (frmConfig's list, no node found) is a new contact.
        objFrmMain.OpenWindow_Contacts(Nothing, EventArgs.Empty)
        Dim frm As frmContacts = CType(g_OpenWindows.List("New Contact\New Contact"), frmContacts)
        Assert.Equal("Add a New Contact", frm.Text)
        frm.txtFirstName.Text = "Ann"
        frm.txtLastName.Text = strTag
        frm.txtEmail.Text = "ann@a.example, boss@a.example"
        frm.cbxClients.SelectedIndex = frm.cbxClients.Items.IndexOf("Contacts " & strTag & ChrW(0) & intClient)
        Press(frm, "Add New")
        Assert.Equal("ann@a.example; boss@a.example", Sql("Select Email From contacts Where ClientID=@c And LastName=@n", New MySqlParameter("@c", intClient), New MySqlParameter("@n", strTag)))
    End Sub

End Class
