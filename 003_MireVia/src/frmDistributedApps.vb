''' <summary>
''' Adds or edits one row of the availableapps table: name, installer file, arguments, post-install
''' and uninstall commands, description and registry text. The AppID passed to the constructor
''' decides the mode on Load: 0 gives Add New, anything else gives Save and fills the fields through
''' LoadData and GetData. Saving first copies the chosen file into the share's Transfer\Apps folder,
''' then builds an UPDATE or INSERT from the text boxes, refreshes the main tree and closes the
''' form. The post-install, uninstall and registry fields are stored with "%" doubled and "|"
''' written as "%1", which DecodeField reverses on load; the registry text is also URL-encoded and
''' passed through the database's Compress. Closing stores the window bounds and closes the shared
''' db object.
''' </summary>
Public Class frmDistributedApps
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero means a new record. GetData overwrites it, and the UPDATE's Where clause uses it.
    ''' </summary>
    Dim m_AppID As Integer
    Dim objDB As New db
    Dim tTip As ToolTip

    ''' <summary>
    ''' The AppID is stored before the form is shown, so Load can read it to choose the mode.
    ''' </summary>
    Public Sub New(ByVal parent As Form, Optional ByVal AppID As Integer = 0)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        m_AppID = AppID
        InitializeComponent()
        Me.MdiParent = parent
        'Add any initialization after the InitializeComponent() call

    End Sub


    ''' <summary>
    ''' Each call builds a new ToolTip, and every text goes through Justify with a width of 30.
    ''' </summary>
    Private Sub refreshToolTips()
        With Me
            tTip = New ToolTip

            tTip.SetToolTip(.txtCmdArgs, Justify("Arguments to pass to the above file when its installed.", 30))
            tTip.SetToolTip(.txtDescription, Justify("Enter a description of this app.", 30))
            tTip.SetToolTip(.txtFileBrowse, Justify("This program should be a self extracting exe or setup file.", 30))
            tTip.SetToolTip(.txtName, Justify("The name that will display in the treeview.", 30))
            tTip.SetToolTip(.txtPostInstall, Justify("Command to execute when the main program finishes. This could be the install process after the archive has extracted.", 30))
            tTip.SetToolTip(.txtRegFile, Justify("The changes to make to the registry after install, this is in regedit format.", 30))
            tTip.SetToolTip(.txtUnInstall, Justify("Command to execute to remove the program from the system.", 30))

            tTip.SetToolTip(.btnRegFile, Justify("Registry file to load as the registry changes.", 30))
        End With

    End Sub
    Private Sub frmDistributedApps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        ' The Tag set here, not the button text, is what btnAddNew_Click switches on.
        If m_AppID = 0 Then
            btnAddNew.Text = "Add New"
            btnAddNew.Tag = "NEW"
        Else
            btnAddNew.Text = "Save"
            btnAddNew.Tag = "SAVE"
            LoadData(m_AppID)
        End If

        'MUST do this in a thread to work or I WILL get the caret losing focus 
        'after loading which unselects the text and highlights the text which is BAD,
        'unlesss you put the focus to another control at startup.

        Dim a As New System.Threading.Thread(AddressOf DeselectText)
        a.Start()
    End Sub
    Private Sub DeselectText()
        ' This runs on the worker thread, so it only waits and then passes DoDeselectText to
        ' BeginInvokeIfOpen instead of touching controls itself.
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DoDeselectText)
    End Sub
    Private Sub DoDeselectText()
        ' A selection of (0, 0) puts the caret at the start of the text with nothing highlighted.
        txtDescription.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
        Me.Activate()

    End Sub
    ''' <summary>
    ''' The first try also reads the uncompressed registry column. If anything in that try throws,
    ''' it reads again without that column, and txtRegFile keeps its current text.
    ''' </summary>
    Sub LoadData(ByVal AppID As Integer)
        If GetData(AppID) = False Then
            GetData(AppID, True)
        End If
    End Sub
    ''' <summary>
    ''' Worked example: the stored "a%%1b%1c" becomes "a%1b|c". The "%%" turns into "%", the
    ''' following "1" stays as it is, and "%1" turns into "|".
    ''' </summary>
    Private Function DecodeField(ByVal s As String) As String
        ' Left to right, so "%%1" (a stored "%1") is not read as "%" then "|".
        Return System.Text.RegularExpressions.Regex.Replace(s, "%([%1])", Function(m) If(m.Groups(1).Value = "%", "%", "|"))
    End Function
    ''' <summary>
    ''' Returns True unless an exception is thrown. A missing row still returns True and leaves
    ''' every field unchanged.
    ''' </summary>
    Private Function GetData(ByVal AppID As Integer, Optional ByVal removeReg As Boolean = False) As Boolean
        Dim ThisReader As MySql.Data.MySqlClient.MySqlDataReader
        m_AppID = AppID
        GetData = True
        If removeReg Then
            objDB.SQLString = "select Name,Filename,Arguments,postinstall,Uninstall,description From availableapps where AppID= " & m_AppID
        Else
            objDB.SQLString = "select Name,Filename,Arguments,postinstall,Uninstall,description,UNCOMPRESS(AddReg) From availableapps where AppID= " & m_AppID
        End If
        Try
            ThisReader = objDB.ExecuteReader(objDB.SQLString)
            If ThisReader.Read Then
                txtName.Text = ThisReader.GetString(0)
                txtFileBrowse.Text = ThisReader.GetString(1)
                txtCmdArgs.Text = ThisReader.GetString(2)
                txtPostInstall.Text = DecodeField(ThisReader.GetString(3))
                txtUnInstall.Text = DecodeField(ThisReader.GetString(4))
                txtDescription.Text = ThisReader.GetString(5)

                If Not removeReg Then
                    ' Steps run in the reverse order of saving. The %/| escape is undone first,
                    ' then the URL encoding.
                    txtRegFile.Text = System.Web.HttpUtility.UrlDecode(DecodeField(ThisReader.GetString(6)))
                End If
            End If
        Catch
            ' The exception is swallowed. False only tells LoadData to retry without the registry
            ' column.
            GetData = False
        End Try
        ' The reader is closed whether the read succeeded or failed.
        If Not ThisReader Is Nothing Then
            ThisReader.Close()
        End If
    End Function

    ''' <summary>
    ''' The connection is closed here, so objDB must not be used once the form starts closing.
    ''' </summary>
    Private Sub frmDistributedApps_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        g_OpenWindows.Close(sender, e)
        Settings.setObjectBounds(Me)
        objDB.Close()
    End Sub

    Private Sub lnkSwitchSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSwitchSite.LinkClicked
        LibWrap.ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.msfn.org/board/index.php?s=c5796be6f1dbe3841dca0c88e53a8842&showtopic=12657"})
    End Sub

    Private Sub btnFileBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileBrowse.Click

        Dim FilePath As String

        FilePath = getFile("Executable (*.exe)|*.exe|Archive(*.zip)|*.zip|Registry(*.reg)|*.reg|All Files (*.*)|*.*")
        ' An empty result leaves the current path untouched.
        If FilePath.Length > 0 Then
            txtFileBrowse.Text = FilePath
        End If
    End Sub

    Private Sub btnRegFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegFile.Click
        Dim FilePath As String
        FilePath = getFile("Registry(*.reg)|*.reg|All Files (*.*)|*.*")
        If FilePath.Length > 0 Then
            ' The file's raw text goes into the box. URL encoding and escaping happen only when
            ' the record is saved.
            Dim fread As New IO.StreamReader(FilePath)
            txtRegFile.Text = fread.ReadToEnd
            fread.Close()
        End If

    End Sub

    ''' <summary>
    ''' On hover the caret moves to the end with no selection, so the tail of a long path or command
    ''' is what shows.
    ''' </summary>
    Private Sub txtCmdArgs_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCmdArgs.MouseEnter, txtFileBrowse.MouseEnter, txtPostInstall.MouseEnter
        Dim oText As TextBox
        oText = CType(sender, TextBox)
        oText.SelectionStart = oText.Text.Length
        oText.SelectionLength = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim SQLString As String
        Dim FileName As String
        ' Takes the text after the last "\" or "/". With neither present, the index is -1 + 1 = 0
        ' and the whole text is kept. Example: "C:\x\setup.exe" gives "setup.exe".
        FileName = Me.txtFileBrowse.Text.Substring(txtFileBrowse.Text.LastIndexOfAny("\/".ToCharArray) + 1)
        If System.IO.Directory.Exists(g_LTConfig.Item("LTShare").ToString & "\Transfer\Apps\") Then
            ' The copy runs only when the share folder exists, no file of that name is already
            ' there and the source exists. An existing copy is therefore never replaced, despite
            ' the overwrite flag.
            If Not System.IO.File.Exists(g_LTConfig.Item("LTShare").ToString & "\Transfer\Apps\" & FileName) AndAlso System.IO.File.Exists(txtFileBrowse.Text) Then
                System.IO.File.Copy(txtFileBrowse.Text, g_LTConfig.Item("LTShare").ToString & "\Transfer\Apps\" & FileName, True)
            End If
        End If

        Select Case btnAddNew.Tag
            Case "SAVE"
                SQLString = "Update availableapps SET "
                SQLString += "Name=" + CheckString(txtName.Text, ",")
                SQLString += "FileName=" + CheckString(FileName, ",")
                SQLString += "Arguments=" + CheckString(txtCmdArgs.Text, ",")
                ' "%" must be doubled before "|" becomes "%1", or the new "%1" would be doubled
                ' too. Example: "a|b%" becomes "a|b%%", then "a%1b%%".
                SQLString += "postinstall=" + CheckString(txtPostInstall.Text.Replace("%", "%%").Replace("|", "%1"), ",")
                ' The second CheckString argument is the text appended after the value. Here it
                ' also closes the Compress( call.
                SQLString += "AddReg=Compress(" + CheckString(System.Web.HttpUtility.UrlEncode(txtRegFile.Text).Replace("%", "%%").Replace("|", "%1"), "),")
                SQLString += "Uninstall=" + CheckString(txtUnInstall.Text.Replace("%", "%%").Replace("|", "%1"), ",")
                SQLString += "Description=" + CheckString(txtDescription.Text, " ")

                ' m_AppID comes from the constructor or from the last GetData.
                SQLString += " Where AppID=" & m_AppID

                objDB.Execute(SQLString)
                objFrmMain.refreshNodes()

            Case "NEW"
                ' No AppID is given, so the database assigns the new row's key.
                SQLString = "Insert into availableapps (Name,FileName,Arguments,postinstall,AddReg,Uninstall,Description) Values("
                SQLString += CheckString(txtName.Text, ",")
                SQLString += CheckString(FileName, ",")
                SQLString += CheckString(txtCmdArgs.Text, ",")
                SQLString += CheckString(txtPostInstall.Text.Replace("%", "%%").Replace("|", "%1"), ",")
                SQLString += "Compress(" + CheckString(System.Web.HttpUtility.UrlEncode(txtRegFile.Text).Replace("%", "%%").Replace("|", "%1"), "),")
                SQLString += CheckString(txtUnInstall.Text.Replace("%", "%%").Replace("|", "%1"), ",")
                SQLString += CheckString(txtDescription.Text, ")")

                objDB.Execute(SQLString)
                objFrmMain.refreshNodes()
        End Select

        ' The form closes after either branch, including when Tag matches neither case.
        Me.Close()
    End Sub

    Private Sub pnlTop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTop.Paint

    End Sub

    ''' <summary>
    ''' Empty required boxes are only coloured. btnAddNew_Click does not check them before saving.
    ''' </summary>
    Private Sub All_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txtDescription.TextChanged, _
    txtName.TextChanged, _
    txtFileBrowse.TextChanged
        Dim tb As TextBox = CType(sender, TextBox)
        If tb.Text.Length <= 0 Then
            tb.BackColor = Color.MistyRose
        Else
            tb.BackColor = SystemColors.Window
        End If
    End Sub
End Class
