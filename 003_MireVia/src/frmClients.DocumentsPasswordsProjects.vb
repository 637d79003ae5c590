Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports MireVia.LibWrap
Imports System.IO
Imports System.Web

Partial Public Class frmClients
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Client whose documents, passwords and projects the form shows. It is built into every query,
    ''' and plus one it forms the AES key string, so ClientID 7 gives SHA(' 8').
    ''' </summary>
    Dim m_ClientID As Integer, m_GUID As String
    Dim objDB As db
    ''' <summary>
    ''' Keyed by the full temp-file path of each opened document, holding its Documents record.
    ''' SaveFile looks entries up by the path a watcher reports.
    ''' </summary>
    Dim mTempFiles As Hashtable
    ''' <summary>
    ''' Flipped by the "Show\Hide Finished Projects" menu item just before LoadData reloads the
    ''' lists.
    ''' </summary>
    Dim m_ShowFinishedProjects As Boolean
    ''' <summary>
    ''' Index of the password row clicked last, or -1 after the mouse leaves the list. A second
    ''' click on the same row runs the action for the clicked column.
    ''' </summary>
    Dim passclick As Integer
    Dim tTip As ToolTip
    Dim RecordDate As Date
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Record for one document copied to the temp folder: its ID, its watcher, the LastEdit value
    ''' read at open, and whether the file was written since. It is a Structure, so callers copy it
    ''' out, change it and store it back.
    ''' </summary>
    Private Structure Documents
        Dim ID As Integer
        Dim FW As System.IO.FileSystemWatcher
        Dim FileDate As Date
        Dim Changed As Boolean
    End Structure

    ''' <summary>
    ''' Document menu. The action comes from the lower-cased item text, so "Open" and "open" act
    ''' alike.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click _
, MenuItem2.Click, MenuItem3.Click, MenuItem8.Click, MenuItem9.Click, MenuItem10.Click
        Dim mImtem As MenuItem = CType(sender, MenuItem)
        Dim tmpInt As Integer, tmpstr As String
        Select Case mImtem.Text.ToLower()
            Case "add"
                If OFD.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                If System.IO.File.Exists(OFD.FileName) Then
                    Dim tmpFile As FileInfo = New FileInfo(OFD.FileName)
                    ' Files over 10,400,000 bytes are skipped with no message.
                    If tmpFile.Length > 10400000 Then Exit Sub
                    ' ID 0 with a file name is the add call. A positive result is kept as the new
                    ' item's Tag, which the other actions read back as the document ID.
                    tmpInt = UpdateDocument(0, OFD.FileName, Now, m_ClientID)
                    If tmpInt > 0 Then
                        With lvDocuments.Items.Add(modFileIO.GetFileName(OFD.FileName))
                            .Tag = CStr(tmpInt)
                        End With
                    End If
                End If
            Case "delete"
                If lvDocuments.SelectedItems.Count > 0 Then
                    ' Delete passes Nothing as the file. The list item goes only when
                    ' UpdateDocument returns 0.
                    tmpInt = UpdateDocument(CInt(lvDocuments.SelectedItems(0).Tag), Nothing, Now, m_ClientID)
                    If tmpInt = 0 Then lvDocuments.Items.Remove(lvDocuments.SelectedItems(0))
                End If
            ' Covers "save as", "print", "open", "edit" and "open with".
            Case Else
                Dim tmptemp As Documents
                Dim f As SHELLEXECUTEINFO
                If lvDocuments.SelectedItems.Count > 0 Then
                    tmpstr = lvDocuments.SelectedItems(0).Text.ToLower()
                    If mImtem.Text.ToLower() = "save as" Then
                        SFD.FileName = tmpstr
                        If SFD.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                        tmpstr = SFD.FileName
                    Else
                        tmptemp.ID = CInt(lvDocuments.SelectedItems(0).Tag)
                        ' Other verbs write into %Temp% with the ID in front of the lower-cased
                        ' name. ID 42 named "Report.docx" becomes %Temp%\42_report.docx, so two
                        ' documents with the same name don't overwrite each other.
                        tmpstr = Path.Combine(System.Environment.ExpandEnvironmentVariables("%Temp%"), CInt(lvDocuments.SelectedItems(0).Tag) & "_" & tmpstr)
                        f = New SHELLEXECUTEINFO()
                        ' cbSize has to hold the structure's own size before ShellExecuteEX reads
                        ' it.
                        f.cbSize = Marshal.SizeOf(f)
                        f.nShow = 5
                        f.lpFile = tmpstr
                        Select Case mImtem.Text.ToLower()
                            Case "print"
                                f.lpVerb = "print"
                                f.fMask = 12
                            Case "open"
                                f.lpVerb = "open"
                            Case "edit"
                                f.lpVerb = "edit"
                                f.fMask = 13
                            Case "open with"
                                ' "openas" makes the shell ask which program to use.
                                f.lpVerb = "openas"
                                f.nShow = 1
                        End Select
                    End If
                    Try
                        ' An existing copy is replaced only if the user says Yes. No cancels the
                        ' whole action, including the launch. A failed delete, such as a file
                        ' still held open, is shown and also cancels.
                        If System.IO.File.Exists(tmpstr) Then
                            If MsgBox("File already exists. Replace with current copy?", vbYesNo) = MsgBoxResult.Yes Then
                                System.IO.File.Delete(tmpstr)
                            Else
                                Exit Sub
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
                    ' The blob is written to tmpstr whichever branch chose it, so "save as" saves
                    ' to the user's path.
                    SaveFileFromSql(tmpstr, "Select data,length(data) from documents where documentid=" & lvDocuments.SelectedItems(0).Tag)
                    ' "save as" ends here: no watcher is set and nothing is launched.
                    If mImtem.Text.ToLower() = "save as" Then Exit Sub
                    ' A watcher is set up only the first time a path is opened. Reopening the same
                    ' document reuses the existing record and its Changed flag.
                    If mTempFiles.Contains(tmpstr) = False Then
                        tmptemp.Changed = False
                        tmptemp.FileDate = objDB.GetValue("Select LastEdit from Documents where documentid=" & CInt(lvDocuments.SelectedItems(0).Tag), "-9999")
                        Dim watchfile As System.IO.FileSystemWatcher
                        ' Watches the temp folder for exactly this file name. Only write-time and
                        ' size changes raise Changed, and Deleted is also handled.
                        watchfile = New FileSystemWatcher(System.Environment.ExpandEnvironmentVariables("%temp%"))
                        AddHandler watchfile.Changed, AddressOf SaveFile
                        AddHandler watchfile.Deleted, AddressOf DeleteFile
                        watchfile.NotifyFilter = IO.NotifyFilters.LastWrite Or IO.NotifyFilters.Size
                        watchfile.IncludeSubdirectories = False
                        watchfile.Filter = Path.GetFileName(tmpstr)
                        watchfile.EnableRaisingEvents = True
                        tmptemp.FW = watchfile
                        ' The key is built from the same folder and name the watcher uses, so the
                        ' e.FullPath lookup in SaveFile can find it.
                        mTempFiles.Add(tmpstr, tmptemp)
                    End If
                    If ShellExecuteEX(f) Then
                    End If
                End If
        End Select
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click, MenuItem7.Click
        Dim mImtem As MenuItem = CType(sender, MenuItem)
        ' Only the "Details" item picks the details view; any other sender gives small icons.
        If mImtem.Text = "Details" Then
            lvDocuments.View = View.Details
        Else
            lvDocuments.View = View.SmallIcon
        End If
    End Sub

    Private Sub lstTickets_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTickets.DoubleClick
        objFrmMain.OpenWindow_Ticket(sender, e)
    End Sub

    ''' <summary>
    ''' Marks a watched temp file as changed. Because Documents is a value type, the copy has to be
    ''' written back to the table or the flag is lost.
    ''' </summary>
    Private Sub SaveFile(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim tmptemp As Documents = mTempFiles(e.FullPath)
        tmptemp.Changed = True
        mTempFiles(e.FullPath) = tmptemp
    End Sub

    ''' <summary>
    ''' Stops the watcher whose file was deleted. Its mTempFiles entry stays, so reopening the same
    ''' path doesn't add a second watcher.
    ''' </summary>
    Private Sub DeleteFile(ByVal sender As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim MyFileSystem As System.IO.FileSystemWatcher = sender
        MyFileSystem.EnableRaisingEvents = False
    End Sub

    ''' <summary>
    ''' One sort handler serves four lists.
    ''' </summary>
    Private Sub lstTimeSheet_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTickets.ColumnClick _
, lstTimeSheet.ColumnClick, lvPasswords.ColumnClick, lstProjects.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub lvPasswords_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPasswords.SelectedIndexChanged
        Dim mLView As ListView = CType(sender, ListView)
        ' Delete turns on whenever the user may delete, then the branches below adjust it. Only
        ' the no-selection branch turns it off again.
        If g_Permissions.AccessDelete(Permissions.Passwords) Then MenuItem14.Enabled = True
        ' Several rows selected: only Delete can stay on. One row: Edit needs update rights and
        ' the copy/open items turn on. No rows: everything turns off.
        If mLView.SelectedItems.Count > 1 Then
            MenuItem13.Enabled = False
            MenuItem16.Enabled = False
            MenuItem17.Enabled = False
            MenuItem18.Enabled = False
            MenuItem19.Enabled = False
        ElseIf mLView.SelectedItems.Count = 1 Then
            If g_Permissions.AccessUpdate(Permissions.Passwords) Then MenuItem13.Enabled = True
            MenuItem16.Enabled = True
            MenuItem17.Enabled = True
            MenuItem18.Enabled = True
            MenuItem19.Enabled = True
        Else
            MenuItem13.Enabled = False
            MenuItem14.Enabled = False
            MenuItem16.Enabled = False
            MenuItem17.Enabled = False
            MenuItem18.Enabled = False
            MenuItem19.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The first click on a row records its index and shows column 5 in txtData. A second click on
    ''' the same row acts on the column under the pointer.
    ''' </summary>
    Private Sub lvPasswords_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvPasswords.MouseUp
        Dim mLView As ListView = CType(sender, ListView)
        If mLView.SelectedItems.Count > 0 Then
            If passclick = mLView.SelectedItems(0).Index Then
                Dim vsi As ColumnHeader
                Dim sibar As ScrollInfoStruct
                sibar.fMask = 23
                sibar.cbSize = Marshal.SizeOf(sibar)
                ' The list's scroll position nPos is added to e.X, so the click is measured
                ' against column widths from the start of the content, not the visible edge.
                GetScrollInfo(lvPasswords.Handle, 0, sibar)
                Dim tmpend As Integer = 0
                ' Adds up column widths in Columns order until one passes the click. With widths
                ' 100, 150, 200, nPos 0 and X=180, the sums are 100 then 250, so column 1 is
                ' chosen and the user name is copied.
                For Each vsi In lvPasswords.Columns
                    tmpend += vsi.Width
                    If e.X + sibar.nPos < tmpend Then Exit For
                Next
                ' A click right of the last column does nothing.
                If e.X + sibar.nPos > tmpend Then
                    sibar = Nothing
                    Exit Sub
                End If
                Dim tindex As Integer = vsi.Index
                tmpend = tmpend - (vsi.Width + sibar.nPos)
                sibar = Nothing

                ' Column 0 edits, 1 copies the user name, 2 opens the built URL, 3 copies the
                ' password, which comes from sub-item 6.
                Select Case tindex
                    Case 0
                        EditEntry()
                    Case 1
                        SetClipboardText(lvPasswords.SelectedItems(0).SubItems(1).Text)
                    Case 2
                        Dim tmpURL As String = MakeURL()
                        If tmpURL.IndexOf(":") > 0 Then ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = tmpURL})
                    Case 3
                        SetClipboardText(lvPasswords.SelectedItems(0).SubItems(6).Text)
                End Select
            Else
                passclick = mLView.SelectedItems(0).Index
                txtData.Text = mLView.SelectedItems(0).SubItems(5).Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Password menu. Unlike the document menu, these texts are matched exactly, with case.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click, _
MenuItem13.Click, MenuItem14.Click, MenuItem16.Click, MenuItem17.Click, MenuItem18.Click _
, MenuItem19.Click, MenuItem21.Click
        Dim mnumenu As MenuItem = CType(sender, MenuItem)
        Select Case mnumenu.Text
            Case "Add Entry"
                AddEntry()
            Case "Edit Entry"
                EditEntry()
            Case "Delete Entry"
                If MsgBox("Delete Password(s)", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                    For Each mitem As ListViewItem In lvPasswords.SelectedItems
                        ' Each selected row is deleted only if no Locations row points at it. Rows
                        ' still in use are skipped silently, then the lists reload.
                        If CInt(objDB.GetValue("Select Count(*) from Locations where PAsswordID=" & mitem.Tag, "-9999")) = 0 Then
                            objDB.Execute("Delete from Passwords where PasswordID=" & mitem.Tag)
                        End If
                    Next
                    LoadData(m_ClientID)
                End If
            Case "Copy Password"
                SetClipboardText(lvPasswords.SelectedItems(0).SubItems(6).Text)
            Case "Copy UserName"
                SetClipboardText(lvPasswords.SelectedItems(0).SubItems(1).Text)
            Case "Copy URL"
                SetClipboardText(MakeURL())
            Case "Open URL"
                Dim tmpURL As String = MakeURL()
                If tmpURL.IndexOf(":") > 0 Then ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = tmpURL})
            Case "Show/Hide Passwords"
                ' Flips the ShowPasswords setting and reloads so the list shows the new state.
                g_configWindows.Item("ShowPasswords") = Not CBool(g_configWindows.Item("ShowPasswords"))
                LoadData(m_ClientID)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the URL template in sub-item 2. %title%, %username%, %password% and %notes% come from
    ''' sub-items 0, 1, 6 and 4, URL-encoded; "%username%" with "a b" becomes "a+b". The match is
    ''' case-sensitive. %router% is the RouterAddress of a computer at the row's location (sub-item
    ''' 7) whose LastContact is within the last 7 minutes. A row must be selected.
    ''' </summary>
    Private Function MakeURL() As String
        Dim tmpURL As String
        tmpURL = lvPasswords.SelectedItems(0).SubItems(2).Text
        tmpURL = tmpURL.Replace("%title%", HttpUtility.UrlEncode(lvPasswords.SelectedItems(0).SubItems(0).Text))
        tmpURL = tmpURL.Replace("%username%", HttpUtility.UrlEncode(lvPasswords.SelectedItems(0).SubItems(1).Text))
        tmpURL = tmpURL.Replace("%password%", HttpUtility.UrlEncode(lvPasswords.SelectedItems(0).SubItems(6).Text))
        tmpURL = tmpURL.Replace("%notes%", HttpUtility.UrlEncode(lvPasswords.SelectedItems(0).SubItems(4).Text))
        tmpURL = tmpURL.Replace("%router%", HttpUtility.UrlEncode(objDB.GetValue("Select RouterAddress from computers where locationid=" _
        & lvPasswords.SelectedItems(0).SubItems(7).Text & " and date_sub(now(),interval 7 minute) <= LastContact", "-9999")))
        Return tmpURL
    End Function

    Private Sub AddEntry()
        Dim frm As New frmPasswords
        frm.cbxlocation.Items.Clear()
        ' Each entry is a location name and its ID joined by Chr(0). EditEntry rebuilds the same
        ' string to find a row's location, and GetIDFromCombo reads the ID from the chosen entry.
        frm.cbxlocation.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" _
        & m_ClientID & " order by Name").ToArray)
        ' Needs at least one location for the client; an empty list makes this throw.
        frm.cbxlocation.SelectedIndex = 0
        frm.txtExpires.Value = Now
        If frm.ShowDialog(Me) = DialogResult.OK Then
            Dim mQuery As String
            ' The values below must stay in the same order as this column list. CheckString adds
            ' each value followed by the separator it is given.
            mQuery = "Insert into Passwords (ClientID,LocationID,Title,UserName,URL,Password,Notes,Expiredate) Values("
            mQuery = mQuery & m_ClientID & "," & GetIDFromCombo(frm.cbxlocation) & ","
            mQuery = mQuery & CheckString(frm.txtTitle.Text, ",")
            mQuery = mQuery & CheckString(frm.txtUserName.Text, ",")
            mQuery = mQuery & CheckString(frm.txtURL.Text, ",")
            ' The password is encrypted on the server. In "' " & m_ClientID + 1, the + runs before
            ' &, so ClientID 7 gives SHA(' 8'). EditEntry and the CSV import use the same
            ' expression; a different key makes AES_DECRYPT return NULL.
            mQuery = mQuery & "AES_ENCRYPT('" & MySqlHelper.EscapeString(frm.txtPassword.Text) & "',SHA(' " & m_ClientID + 1 & "')),"
            mQuery = mQuery & CheckString(frm.txtNotes.Text, ",")
            ' Unchecked stores NULL. Checked stores the picker value in the "yyyy-MM-dd HH:mm:ss"
            ' form MySQL reads as DATETIME.
            If frm.CheckBox1.Checked = True Then
                mQuery = mQuery & CheckString(frm.txtExpires.Value.ToString("yyyy-MM-dd HH:mm:ss"), ");")
            Else
                mQuery = mQuery & "NULL);"
            End If
            objDB.Execute(mQuery)
            LoadData(m_ClientID)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()
    End Sub

    Private Sub EditEntry()
        Dim frm As New frmPasswords
        frm.cbxlocation.Items.Clear()
        frm.cbxlocation.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" _
        & m_ClientID & " order by Name").ToArray)
        frm.cbxlocation.SelectedIndex = 0
        Dim t_db As New db
        ' Reads the selected row. Field 4 is the decrypted password, 6 ExpireDate and 9
        ' LocationID, the indexes used below.
        objDB.SQLString = "select PasswordID,Title,UserName,URL,AES_DECRYPT(Password,SHA(' " & m_ClientID + 1 & "')),Notes,ExpireDate,Last_User,Last_Date,LocationID From Passwords where PasswordID= " & lvPasswords.SelectedItems(0).Tag
        Dim mdr As MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
        Do While mdr.Read
            frm.txtNotes.Text = If(mdr.IsDBNull(5), "", mdr.GetString(5))
            ' Both password boxes get the stored value, so they match when the dialog opens.
            frm.txtPassword.Text = If(mdr.IsDBNull(4), "", mdr.GetString(4))
            frm.txtRepeat.Text = If(mdr.IsDBNull(4), "", mdr.GetString(4))
            frm.txtTitle.Text = mdr.GetString(1)
            frm.txtURL.Text = If(mdr.IsDBNull(3), "", mdr.GetString(3))
            frm.txtUserName.Text = mdr.GetString(2)

            Try
                ' LocationID 0 selects the first entry. Otherwise the "Name" + Chr(0) + "ID"
                ' string is rebuilt and looked up. Any exception, such as GetInt32 on a NULL
                ' LocationID, also falls back to the first entry.
                If mdr.GetInt32(9) = 0 Then
                    frm.cbxlocation.SelectedIndex = 0
                Else
                    frm.cbxlocation.SelectedIndex = frm.cbxlocation.Items.IndexOf(getLocationName(mdr.GetInt32(9), t_db) _
                    & Chr(0) & mdr.GetInt32(9))
                End If
            Catch ex As Exception
                frm.cbxlocation.SelectedIndex = 0
            End Try

            ' A NULL ExpireDate makes GetDateTime throw. The picker then shows now and is
            ' disabled, and CheckBox1 stays unchecked, so saving writes NULL.
            Try
                frm.txtExpires.Value = mdr.GetDateTime(6)
                frm.CheckBox1.Checked = True
            Catch ex As Exception
                frm.txtExpires.Value = Now
                frm.txtExpires.Enabled = False
            End Try

        Loop
        ' The reader has to be closed before objDB runs another command on the same connection, as
        ' the UPDATE below does.
        mdr.Close()
        If frm.ShowDialog(Me) = DialogResult.OK Then
            Dim mQuery As String
            mQuery = "Update Passwords Set "
            mQuery &= "LocationID=" & GetIDFromCombo(frm.cbxlocation) & ","
            mQuery &= "Title=" & CheckString(frm.txtTitle.Text, ",")
            mQuery &= "UserName=" & CheckString(frm.txtUserName.Text, ",")
            mQuery &= "URL=" & CheckString(frm.txtURL.Text, ",")
            mQuery &= "Password=AES_ENCRYPT('" & MySqlHelper.EscapeString(frm.txtPassword.Text) & "',SHA(' " & m_ClientID + 1 & "')),"
            mQuery &= "Notes=" & CheckString(frm.txtNotes.Text, ",")
            If frm.CheckBox1.Checked = True Then
                ' The trailing space keeps the date apart from the " Where" clause added next.
                mQuery = mQuery & "Expiredate=" & CheckString(frm.txtExpires.Value.ToString("yyyy-MM-dd HH:mm:ss"), " ")
            Else
                mQuery = mQuery & "Expiredate=NULL"
            End If
            objDB.Execute(mQuery & " Where PasswordID=" & lvPasswords.SelectedItems(0).Tag)
            LoadData(m_ClientID)
        End If
        t_db.Close()
        frm.Dispose()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim mFile As String = getFile("Comma Seperated(*.csv)|*.csv")
        If System.IO.File.Exists(mFile) Then
            ' Raises the packet limit for this session before the bulk load.
            Dim mSqlCommand As New MySql.Data.MySqlClient.MySqlCommand("SET max_allowed_packet=250000000", objDB.Conn)
            Try
                mSqlCommand.ExecuteNonQuery()
            Catch ex As MySqlException
                ' Servers since MySQL 5.1.31 keep the session's max_allowed_packet read-only; the import runs without it.
            End Try
            Dim mSQL As String
            ' Reads a comma-separated file with double-quoted fields and CRLF line ends, skipping
            ' the header row. Its five columns are Title, UserName, Password, URL, Notes. IGNORE
            ' skips rows that clash on a unique key. The password goes through @Password and is
            ' encrypted with the same key as AddEntry. Every row gets this client and the
            ' LocationID its GetValue lookup returns.
            mSQL = "LOAD DATA LOCAL INFILE '" & MySqlHelper.EscapeString(mFile) & "' IGNORE  INTO TABLE Passwords" & _
            " FIELDS TERMINATED BY ',' ENCLOSED BY '""' LINES TERMINATED BY '\r\n' IGNORE 1 LINES " & _
            " (Title,UserName,@Password,URL,Notes)" & _
            " SET Password=AES_ENCRYPT(@Password,SHA(' " & m_ClientID + 1 & "'))," & _
            " LocationID=" & objDB.GetValue("Select LocationID from Locations where clientid=" & m_ClientID, "-9999") & _
            ",ClientID=" & m_ClientID & ";"
            mSqlCommand.CommandText = mSQL
            mSqlCommand.ExecuteNonQuery()
            mSqlCommand.Dispose()
            LoadData(m_ClientID)
        End If
    End Sub

    Private Sub lvPasswords_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvPasswords.MouseLeave
        ' After the pointer leaves the list, the next click on a row is treated as a first click
        ' again.
        passclick = -1
    End Sub

    Private Sub btnMapQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMapQuest.Click
        ' Builds a map search from country, address, state and zip, each URL-encoded; city is sent
        ' empty.
        ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = "http://www.mapquest.com/maps/map.adp?searchtype=address" _
        & "&country=" & HttpUtility.UrlEncode(txtCountry.Text) _
        & "&addtohistory=&searchtab=home&formtype=address&popflag=0&latitude=&longitude=&name=&phone=" _
        & "&level=&cat=&address=" & HttpUtility.UrlEncode(txtAddress1.Text) _
        & "&city=&state=" & HttpUtility.UrlEncode(txtState.Text) _
        & "&zipcode=" & HttpUtility.UrlEncode(txtZip.Text)})
    End Sub

    Private Sub tbMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMain.SelectedIndexChanged

    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click, _
MenuItem24.Click, MenuItem25.Click, MenuItem26.Click
        Dim ListMenuItem As MenuItem = CType(sender, MenuItem)
        Dim tmptext As String = ListMenuItem.Text
        Select Case tmptext
            Case "Add Project", "Edit Project"
                ' Add and Edit both pass the project list to the main form, which decides from it
                ' what to open.
                objFrmMain.OpenWindow_Project(lstProjects, e)
            Case "Delete Project"
                If lstProjects.SelectedItems.Count > 0 Then
                    ' A project is deleted only when no tickets and no time slips point at it, and
                    ' only after the user confirms. Both counts are always queried.
                    If CInt(objDB.GetValue("Select Count(*) from Tickets Where ProjectID=" & lstProjects.SelectedItems(0).Tag, "-9999")) = 0 And _
                        CInt(objDB.GetValue("Select Count(*) from TimeSlips Where ProjectID=" & lstProjects.SelectedItems(0).Tag, "-9999")) = 0 Then
                        If MsgBox("Delete Project?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                            objDB.Execute("Delete from Projects where ProjectID=" & lstProjects.SelectedItems(0).Tag)
                            LoadData(m_ClientID)
                        End If
                    Else
                        MsgBox("Delete all Tickets and TimeSlips that are associated with this project first.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
                    End If
                End If
            ' The text uses a backslash and must match the menu item exactly.
            Case "Show\Hide Finished Projects"
                m_ShowFinishedProjects = Not m_ShowFinishedProjects
                LoadData(m_ClientID)
        End Select
    End Sub

    Private Sub lstProjects_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProjects.DoubleClick
        objFrmMain.OpenWindow_Project(lstProjects, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadData(m_ClientID)
    End Sub

    Private Sub btnCRM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRM.Click
        ' The link is the prefix stored in Outlook setting 10 followed by this client's
        ' URL-encoded GUID.
        ShellExecuteEX(New SHELLEXECUTEINFO With {.lpFile = CStr(g_configOutlook.Item(10)) & HttpUtility.UrlEncode(m_GUID)})
    End Sub

    Private Sub btnPhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhone.Click
        Dim tmpText As String
        Try
            With txtPhone
                tmpText = .Text
                ' The box gets tmpText back after the call, so any change PlaceCall makes to it
                ' shows up there. Errors from the call are dropped with no message.
                PlaceCall(tmpText)
                .Text = tmpText
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
