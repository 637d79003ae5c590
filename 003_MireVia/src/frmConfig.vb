''' <summary>
''' Shows one database table, or the result of a caller-supplied SQL query, in a list view, with
''' in-place cell editing and menu-driven add and delete. The constructor argument picks the mode:
''' an integer selects a table, and a string sets mode 99 with raw SQL. displayData checks
''' permissions, enables or disables the menus and the edit handler, then fills the list. It also
''' stores an UPDATE template in each item's Tag. MouseUp places txtEditField over the clicked cell
''' and fills in %ColName%; Enter fills in %Value%, runs the statement and reloads. Delete reuses
''' the template's Where part, and every read and write goes through the one objDB connection, which
''' is closed when the form closes.
''' </summary>
Public Class frmConfig
    Private objDB As New db
    ''' <summary>
    ''' Mode chosen by the constructor: 1 is the single-row Config table shown transposed, 2 to 12
    ''' are editable tables, and 99 is a raw SQL result; several checks below use "&gt; 1", so mode
    ''' 99 follows the table-mode branches there.
    ''' </summary>
    Private mConfigType As Integer
    Private mWhereClause As String
    Private TableName As String
    ''' <summary>
    ''' Appended directly after the table name, so every value set in displayData starts with a
    ''' space.
    ''' </summary>
    Private OrderBY As String = ""
    ''' <summary>
    ''' INSERT statement run by the Add menu item; cleared when the user lacks insert permission.
    ''' </summary>
    Private AddNew As String = ""
    Private tTip As ToolTip
    ''' <summary>
    ''' Raw query from the string constructor; when it is longer than one character it replaces the
    ''' generated SELECT.
    ''' </summary>
    Private lSQL As String = ""

    Public Sub New(ByVal ConfigType As Integer)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        mConfigType = ConfigType
    End Sub

    ''' <summary>
    ''' Mode 99 skips the permission checks in displayData and disables both menu items, so the
    ''' query result is read-only.
    ''' </summary>
    Public Sub New(ByVal ConfigType As String)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        mConfigType = 99
        lSQL = ConfigType
    End Sub


    ''' <summary>
    ''' A new ToolTip is created on every call, even when tips are switched off, so the Closing
    ''' handler always has one to dispose; Justify wraps the text at 30.
    ''' </summary>
    Private Sub refreshToolTips()
        Dim frmAlerts As frmConfig = Me
        Me.tTip = New ToolTip()
        Dim ShowToolTips As Boolean = CBool(g_configWindows.Item("ShowToolTips"))
        If ShowToolTips Then
            Me.tTip.RemoveAll()
            Me.tTip.SetToolTip(frmAlerts.lstTickets, Justify("Double click the item to edit and press enter to save. You must have update access to the table inorder to edit values.", 30))
            frmAlerts = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Saves the window bounds, unregisters from the open-window list, then releases the tooltip
    ''' and the database connection.
    ''' </summary>
    Private Sub frmConfig_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.setObjectBounds(Me)
        g_OpenWindows.Close(sender, e)
        tTip.Dispose()
        objDB.Close()
    End Sub

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyUp see F5 even when the list view has focus.
        Me.KeyPreview = True
        Call Settings.getObjectBounds(Me)
        refreshToolTips()
        ' Errors from displayData, such as a bad query in mode 99, are shown in a message box
        ' instead of aborting the load.
        Try
            displayData()
        Catch ex As Exception
            MsgBox("Error in your SQL Statement. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses table, caption and permission from mConfigType, applies the access rules, builds and
    ''' runs the query, then fills lstTickets in one of three layouts.
    ''' </summary>
    Friend Sub displayData()
        Dim permission As modEnums.Permissions
        Select Case mConfigType
            Case 1
                TableName = "Config"
                Me.Text = "System Configuration"
                permission = modEnums.Permissions.Config
            Case 2
                TableName = "AutoStartupDefs"
                Me.Text = "AutoStartup Definitions"
                permission = modEnums.Permissions.AutoStartupDefs
                AddNew = "Insert Into AutoStartupDefs (Name,LType,Location) Values('NEW DEF',4,'%windir%\Hulabaloo');"
            Case 3
                TableName = "VirusScanners"
                Me.Text = "Virus Scanners"
                permission = modEnums.Permissions.VirusScanners
                AddNew = "Insert Into VirusScanners (Name) Values('NEW Scanner');"
            Case 4
                TableName = "Routers"
                OrderBY = " order by MFG"
                Me.Text = "Routers"
                permission = modEnums.Permissions.Routers
                AddNew = "Insert Into Routers (MFG) Values('NEW ROUTER');"
            Case 5
                TableName = "Links"
                OrderBY = " order by Category,Name"
                Me.Text = "Links"
                permission = modEnums.Permissions.Links
                AddNew = "Insert Into links (Name,URL) Values('NEW LINK','ENTER URL');"
            Case 6
                TableName = "SmartAttributeNames"
                OrderBY = " order by Name"
                Me.Text = "Smart Attributes"
                permission = modEnums.Permissions.Smartattributenames
                AddNew = "Insert Into SmartAttributeNames (AttributeID,Name) Values(0,'NEW ATTIBUTE');"
            Case 7
                TableName = "redirectionapps"
                OrderBY = " order by `Group`,Name"
                Me.Text = "Redirected Applications"
                permission = modEnums.Permissions.Config
                AddNew = "Insert Into redirectionapps (Name) Values('NEW APP');"
            Case 8
                TableName = "commandactions"
                OrderBY = " order by ActionID,Sort"
                Me.Text = "Auto Fix Actions"
                permission = modEnums.Permissions.Agents
                ' Gives the new row an ActionID one higher than the current maximum, so it starts
                ' a new action group.
                AddNew = "Insert Into commandactions (ActionID,ActionName,Sort) (Select MAX(ActionID)+1,'NEW ACTION',1 From commandactions)"
            Case 9
                TableName = "processlist"
                OrderBY = " order by ExeName"
                Me.Text = "Process ID List"
                permission = modEnums.Permissions.AllElse
                AddNew = "Insert Into processlist (Name) Values('NEW APP');"
            Case 10
                TableName = "extrafield"
                OrderBY = " order by Form"
                Me.Text = "Extra Fields"
                permission = modEnums.Permissions.ExtraField
                AddNew = "Insert Into ExtraField (Form,Name) Values(1,'NEW FIELD');"
            Case 11
                TableName = "timecategory"
                OrderBY = " order by ID"
                Me.Text = "Time Categories"
                permission = modEnums.Permissions.Timeslips
                AddNew = "Insert Into timecategory (Name) Values('NEW CATEGORY');"
            Case 12
                TableName = "CustomCommands"
                OrderBY = " order by ID"
                Me.Text = "Custom Commands"
                permission = modEnums.Permissions.Agents
                AddNew = "Insert Into CustomCommands (Name,Command) Values('NEW COMMAND',2);"
            ' TableName here is used only if lSQL is too short to replace the generated SELECT.
            Case 99
                TableName = "Config1"
                Me.Text = "SQL Result"
        End Select
        If mConfigType <> 99 Then
            ' Without read access, nothing is queried and the list keeps its current contents.
            If Not g_Permissions.AccessRead(permission) Then
                Exit Sub
            End If
            ' Removing before adding stops repeated refreshes from attaching MouseUp twice;
            ' without update access no handler is attached, so cells cannot be edited.
            RemoveHandler lstTickets.MouseUp, AddressOf lstTickets_MouseUp
            If g_Permissions.AccessUpdate(permission) Then
                AddHandler lstTickets.MouseUp, AddressOf lstTickets_MouseUp
            End If
            ' The delete and insert restrictions apply only to table modes; in mode 1 the menus do
            ' nothing anyway, because the menu handler ignores mode 1.
            If Not g_Permissions.AccessDelete(permission) And mConfigType > 1 Then
                MenuItem2.Enabled = False
            End If
            If Not g_Permissions.AccessInsert(permission) And mConfigType > 1 Then
                MenuItem1.Enabled = False
                AddNew = ""
            End If
        Else
            MenuItem1.Enabled = False
            MenuItem2.Enabled = False

        End If
        ' For example, mode 4 gives "Select * from Routers order by MFG;".
        objDB.SQLString = "Select * from " & TableName & OrderBY & ";"

        If lSQL.Length > 1 Then objDB.SQLString = lSQL

        ' Clears the sorter so items are not re-sorted while being added; BeginUpdate is paired
        ' with EndUpdate in the Finally below.
        With Me.lstTickets
            .Columns.Clear()
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .BeginUpdate()
        End With
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader = objDB.ExecuteReader(objDB.SQLString)
        Try
        Dim rowCount As Integer
        Dim temp As String

        ' Query-result layout: every column is shown, and column 0 becomes both the item text and
        ' its Tag.
        If mConfigType = 99 Then

            For i As Integer = 0 To (rs.FieldCount - 1)
                Me.lstTickets.Columns.Add(rs.GetName(i), 50, HorizontalAlignment.Left)
            Next
            Do While rs.Read
                Dim li As ListViewItem = Me.lstTickets.Items.Add(rs.GetString(0))
                li.Tag = rs.GetString(0)
                For i As Integer = 1 To (rs.FieldCount - 1)
                    ' Find out what kind of field we're dealing with - Use the conventional .NET Types here
                    temp = rs.GetFieldType(i).ToString
                    ' Each cell is read with the getter matching its .NET field type; any other
                    ' type falls back to Convert.ToString on the raw value.
                    If temp = "System.Int32" Then
                        li.SubItems.Add(rs.GetInt32(i).ToString)
                    ElseIf temp = "System.DateTime" Then
                        ' A date that cannot be read shows as an empty cell in this layout only.
                        Try
                            li.SubItems.Add(rs.GetDateTime(i).ToString)
                        Catch
                            li.SubItems.Add("")
                        End Try
                    ElseIf temp = "System.String" Then
                        li.SubItems.Add(rs.GetString(i))
                    Else
                        li.SubItems.Add(Convert.ToString(rs.GetValue(i)))
                    End If
                Next
                li = Nothing
            Loop
        ElseIf mConfigType > 1 Then
            For i As Integer = 1 To (rs.FieldCount - 1)
                Me.lstTickets.Columns.Add(rs.GetName(i).ToString, 50, HorizontalAlignment.Left)
            Next
            Dim c1 As Color = Color.WhiteSmoke
            Do While rs.Read
                Dim li As ListViewItem

                c1 = swapColor(c1)
                li = Me.lstTickets.Items.Add(Convert.ToString(rs.GetValue(1)))
                ' With key column ID and value 7 on Routers, the Tag is "Update Routers Set
                ' %ColName%=%Value% Where ID='7';"; MouseUp fills %ColName%, the Enter handler
                ' fills %Value%, and Delete keeps the text from "Where".
                li.Tag = "Update " & TableName & " Set %ColName%=%Value% Where " & rs.GetName(0) & "='" & rs.GetInt32(0) & "';"
                li.UseItemStyleForSubItems = True
                For i As Integer = 2 To (rs.FieldCount - 1)
                    ' Find out what kind of field we're dealing with - Use the conventional .NET Types here
                    temp = rs.GetFieldType(i).ToString
                    If temp = "System.Int32" Then
                        li.SubItems.Add(rs.GetInt32(i).ToString)
                    ElseIf temp = "System.DateTime" Then
                        li.SubItems.Add(rs.GetDateTime(i).ToString)
                    ElseIf temp = "System.String" Then
                        li.SubItems.Add(rs.GetString(i))
                    Else
                        li.SubItems.Add(Convert.ToString(rs.GetValue(i)))
                    End If
                Next

                li.BackColor = swapColor(c1)

                li = Nothing
                rowCount += 1
            Loop
        Else
            ' This is a single Row result so swap the orientation of the rows and columns
            If rs.Read Then
                Me.lstTickets.Columns.Add("Name", 50, HorizontalAlignment.Left)
                Me.lstTickets.Columns.Add("Value", 50, HorizontalAlignment.Left)
                For i As Integer = 0 To (rs.FieldCount - 1)
                    Dim li As ListViewItem = Me.lstTickets.Items.Add(rs.GetName(i))
                    li.Tag = "Update " & TableName & " Set " & rs.GetName(i) & "=%Value%;"
                    temp = rs.GetFieldType(i).ToString
                    ' Fields that are not Int32, DateTime or String get no Value cell here.
                    If temp = "System.Int32" Then
                        li.SubItems.Add(rs.GetInt32(i).ToString)
                    ElseIf temp = "System.DateTime" Then
                        li.SubItems.Add(rs.GetDateTime(i).ToString)
                    ElseIf temp = "System.String" Then
                        li.SubItems.Add(rs.GetString(i))
                    End If
                    li = Nothing
                Next
            End If
        End If
            setColumnWidth(lstTickets)
        Finally
            rs.Close()
            Me.lstTickets.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Matches the standard event-handler signature so a refresh can be wired to an event.
    ''' </summary>
    Private Sub displayData(ByVal sender As System.Object, ByVal e As System.EventArgs)
        displayData()
    End Sub

    ''' <summary>
    ''' Sorting is undone on every reload, because displayData resets ListViewItemSorter.
    ''' </summary>
    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTickets.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    Private Sub frmAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.F5
                displayData()
        End Select
    End Sub

    ''' <summary>
    ''' Buttons are matched by caption text, so renaming the Refresh button stops it working.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim value As String = e.Button.Text
        Select Case value
            Case "Refresh"
                Try
                    displayData()
                Catch ex As Exception
                    MsgBox("Error in your SQL Statement. " & ex.Message, MsgBoxStyle.Critical)
                End Try
        End Select
    End Sub

    Private Sub lstTickets_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTickets.Click

    End Sub

    ''' <summary>
    ''' Finds the clicked column by adding up column widths against the click X plus the horizontal
    ''' scroll position. For example, with widths 50 and 80, X 30 and scroll 40, the target is 70:
    ''' the sum 50 is not past it, but 130 is, so column 1 is chosen. columnX then becomes 130 - (80
    ''' + 40) = 10, the column's left edge on screen.
    ''' </summary>
    Private Sub lstTickets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim columnHeader As ColumnHeader
        Dim scrollStruct As New ScrollInfoStruct
        scrollStruct.fMask = &H17
        scrollStruct.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(scrollStruct)
        LibWrap.GetScrollInfo(Me.lstTickets.Handle, 0, scrollStruct)
        Dim columnX As Int32 = 0
        For Each columnHeader In Me.lstTickets.Columns
            columnX = columnX + columnHeader.Width
            If (e.X + scrollStruct.nPos) < columnX Then
                Exit For
            End If
        Next
        ' A click to the right of the last column opens no editor.
        If (e.X + scrollStruct.nPos) > columnX Then
            scrollStruct = New ScrollInfoStruct
            Exit Sub
        End If
        Dim colIndex As Integer = columnHeader.Index
        columnX = columnX - (columnHeader.Width + scrollStruct.nPos)
        scrollStruct = New ScrollInfoStruct
        If Me.lstTickets.SelectedItems.Count > 0 Then
            ' Column 0 can be edited only in table modes; in mode 1 it holds the field names.
            If colIndex > 0 Or Me.mConfigType > 1 Then
                Try
                    If colIndex = 0 Then
                        Me.txtEditField.Text = Me.lstTickets.SelectedItems(0).Text
                    Else
                        Me.txtEditField.Text = Me.lstTickets.SelectedItems(0).SubItems(colIndex).Text
                    End If
                    Me.txtEditField.Width = Me.lstTickets.Columns(colIndex).Width
                    Me.txtEditField.Height = Me.lstTickets.SelectedItems(0).Bounds.Height

                    ' The editor is placed over the selected row, not necessarily the row under
                    ' the pointer; any failure here leaves the editor as it was.
                    Me.txtEditField.Location = New Point(columnX + 8, Me.lstTickets.GetItemRect(Me.lstTickets.SelectedIndices(0)).Y + 2)
                    Me.txtEditField.Visible = True
                    ' Header text equals the database column name, since headers come from
                    ' rs.GetName.
                    Me.txtEditField.Tag = CStr(Me.lstTickets.SelectedItems(0).Tag).Replace("%ColName%", columnHeader.Text)
                    Me.txtEditField.Focus()
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter hides the editor, puts the CheckString result in place of %Value% in the stored
    ''' template, runs the statement and reloads, so the list shows what the database now holds.
    ''' </summary>
    Private Sub txtEditField_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEditField.KeyUp
        If Me.txtEditField.Visible Then
            If (e.KeyCode = Keys.Return) Or (e.KeyCode = Keys.Enter) Then
                Me.txtEditField.Visible = False
                Try
                    objDB.Execute(CStr(Me.txtEditField.Tag).Replace("%Value%", CheckString(Me.txtEditField.Text, "")))
                    displayData()
                Catch ex As Exception
                    MsgBox("Error in your SQL Statement. " & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' MouseDown fires before MouseUp, so each click drops any unfinished edit before a new cell is
    ''' chosen.
    ''' </summary>
    Private Sub lstTickets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstTickets.MouseDown
        Me.txtEditField.Visible = False
        Me.txtEditField.Text = ""
        Me.txtEditField.Tag = ""
    End Sub

    ''' <summary>
    ''' One handler serves both menu items, branching on their captions; mode 1 is ignored.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem2.Click
        Dim theMenu As MenuItem = CType(sender, MenuItem)
        If mConfigType > 1 Then
            Select Case theMenu.Text
                Case "Add"
                    objDB.Execute(AddNew)
                Case "Delete"
                    If lstTickets.SelectedItems.Count > 0 Then
                        Dim li As ListViewItem = Me.lstTickets.Items(lstTickets.SelectedIndices(0))
                        If MsgBox("Delete Record, Can not be undone?", MsgBoxStyle.YesNo, "DELETE") = MsgBoxResult.Yes Then
                            ' Only the first selected row is deleted; its Tag "Update Routers Set
                            ' ... Where ID='7';" becomes "Delete from Routers Where ID='7';".
                            objDB.Execute("Delete from " & TableName & " " & CStr(li.Tag).Substring(CStr(li.Tag).IndexOf("Where")))
                        End If
                    End If
            End Select
            ' Reloads after either action so the list matches the table.
            Try
                displayData()
            Catch ex As Exception
                MsgBox("Error in your SQL Statement. " & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Opens the related record window when the first column header names a known key column, which
    ''' in practice applies to query results whose column 0 is one of these IDs.
    ''' </summary>
    Private Sub lstTickets_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTickets.DoubleClick
        If lstTickets.SelectedItems.Count > 0 Then
            Select Case lstTickets.Columns(0).Text
                Case "TicketID"
                    objFrmMain.OpenWindow_Ticket(sender, e)
                Case "ComputerID"
                    objFrmMain.OpenWindow_Computer(sender, e)
                Case "ContactID"
                    objFrmMain.OpenWindow_Contacts(sender, e)
                Case "ClientID"
                    objFrmMain.OpenWindow_Clients(sender, e, 0)
                Case "LocationID"
                    objFrmMain.OpenWindow_Location(sender, e, 0)
            End Select
        End If

    End Sub
End Class
