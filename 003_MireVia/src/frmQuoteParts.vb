Imports System.ComponentModel
Imports System.Data.OleDb
Imports MireVia.Structures
Imports MireVia.modMain
''' <summary>
''' A window that lists open part orders or open quotes, and moves each one through its status
''' steps. The constructor flag picks the mode. Load then fills the single ListView through
''' displayDataParts or displayDataQuotes and attaches the matching context menu. Each row's Tag
''' holds the record key. The right-click menu handler and the inline editor (MouseUp opens a
''' TextBox, KeyUp saves it) read that key, write to the database through the shared objDB
''' connection, and reload the list. Closing disposes the tooltip and closes objDB, both of which
''' Load and the field initialiser set up.
''' </summary>
Public Class frmQuoteParts
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' One connection object serves every query and update on this form; it is closed only when the
    ''' form closes.
    ''' </summary>
    Dim objDB As New db
    ''' <summary>
    ''' True for parts mode, false for quotes mode; it selects the columns, the menu, the window
    ''' title, and whether inline editing is allowed.
    ''' </summary>
    Dim mParts As Boolean
    Private tTip As ToolTip

    ''' <summary>
    ''' Parts sets the mode once; every later handler reads it through mParts.
    ''' </summary>
    Public Sub New(ByVal Parts As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        mParts = Parts
    End Sub


#End Region

    ''' <summary>
    ''' A new ToolTip is built on every call, and its text is set only when the ShowToolTips setting
    ''' is on. Closing disposes whichever ToolTip was built last.
    ''' </summary>
    Private Sub refreshToolTips()


        With Me
            '**** start ToolTips code ****

            tTip = New ToolTip ' assign ToolTip
            'Try invoking ToolTips
            If g_ConfigWindows("ShowToolTips") Then

                tTip.RemoveAll()

                ' Only parts mode mentions double-click editing, because MouseUp opens the editor
                ' only when mParts is true.
                If mParts Then
                    tTip.SetToolTip(.lstPartQuotes, Justify("Right-Click an Item to update its status or Double click the value to edit and press enter to save.", 30))
                Else
                    tTip.SetToolTip(.lstPartQuotes, Justify("Right-Click an Item to update its status.", 30))
                End If
            End If
        End With
    End Sub

    Private Sub frmConfig_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'save window size and location
        Settings.setObjectBounds(Me)

        'make sure we are not in the openwindow array
        g_OpenWindows.Close(sender, e)

        ' tTip is assigned in refreshToolTips, which Load calls, so this line relies on Load
        ' having run.
        tTip.Dispose()
        objDB.Close()
    End Sub

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True

        Settings.getObjectBounds(Me)

        refreshToolTips()

        Try

            ' Any exception while loading is shown in a message box, so the form still opens with
            ' an empty or partly filled list.
            If mParts Then
                displayDataParts()

                lstPartQuotes.ContextMenu = PartsMenu
                Me.Text = "Parts On Order"
            Else
                displayDataQuotes()
                lstPartQuotes.ContextMenu = QuotesMenu
                Me.Text = "Quotes"
            End If

        Catch ex2 As Exception

            MsgBox("Error in your SQL Statement. " & ex2.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub displayDataParts()

        Dim RS As MySql.Data.MySqlClient.MySqlDataReader ' this holds the recordset while we use it.

        Dim mItem As ListViewItem

        'Set intial References
        With lstPartQuotes
            ' Clearing the sorter stops a column sort from the last load from reordering rows as
            ' they are added; BeginUpdate is paired with the EndUpdate in the Finally block.
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .BeginUpdate()
            'Whenever we reload we want to reset our sort order
            .Columns.Clear()

            ' The column order must match the SubItems order in the read loop; the inline editor
            ' also relies on columns 3 to 5 whose header text, with spaces removed, is a column
            ' name in orderparts.
            .Columns.Add("Part Request", 50, HorizontalAlignment.Left)
            .Columns.Add("Request By", 50, HorizontalAlignment.Left)
            .Columns.Add("Status", 50, HorizontalAlignment.Left)
            .Columns.Add("OrderNo", 50, HorizontalAlignment.Left)
            .Columns.Add("TrackingNo", 50, HorizontalAlignment.Left)
            .Columns.Add("Distributor", 50, HorizontalAlignment.Left)
        End With

        ' OrderParts rows share their key with a TicketData row, so the request text and the user
        ' who asked come from that TicketData entry. Only statuses below 3, New and Placed, are
        ' listed.
        Dim sData As String
        'Build SQL
        objDB.SQLString = "Select Ticketdata.Data,Users.Name,OrderParts.OrderNo,OrderParts.TrackingNo,OrderParts.Status,OrderParts.Distributor,OrderParts.OrderPartID" & _
                          " from (OrderParts Left Join TicketData on Orderparts.OrderPartID=TicketData.TicketDataID) Left Join Users on Users.userid=Ticketdata.userid" & _
                          " Where OrderParts.Status<3"

        RS = objDB.ExecuteReader(objDB.SQLString)
        Try

        'Go until last record
        Do While RS.Read

            'Fill detail
            sData = RS.GetString(0)
            ' The request text is cut at the header marker. For example, "Need fan<-Message
            ' Headers->From: ..." shows as "Need fan".
            If sData.IndexOf("<-Message Headers->") > -1 Then
                sData = sData.Substring(0, sData.IndexOf("<-Message Headers->"))
            End If
            mItem = lstPartQuotes.Items.Add(sData)
            ' The reader field at index 6 is the OrderPartID; the menu handler and the inline
            ' editor use it as the WHERE key.
            mItem.Tag = RS.GetString(6)
            mItem.SubItems.Add(RS.GetString(1))
            ' Status is reader field 4 but is displayed in the third column, ahead of OrderNo,
            ' TrackingNo and Distributor.
            Select Case RS.GetInt32(4)
                Case 1
                    mItem.SubItems.Add("New")
                Case 2
                    mItem.SubItems.Add("Placed")
                Case 3
                    mItem.SubItems.Add("Finished")
            End Select
            mItem.SubItems.Add(RS.GetString(2))
            mItem.SubItems.Add(RS.GetString(3))
            mItem.SubItems.Add(RS.GetString(5))
            mItem = Nothing
        Loop

        Finally
        ' The Finally block closes the reader and ends the update even if reading a row throws;
        ' the exception still reaches the caller's Catch.
        RS.Close()
        modMainHelper.setColumnWidth(lstPartQuotes)
        lstPartQuotes.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Works like displayDataParts, but reads Quotes and fills three columns. Only New (1) and
    ''' Waiting on Approval (2) quotes are listed.
    ''' </summary>
    Private Sub displayDataQuotes()

        Dim RS As MySql.Data.MySqlClient.MySqlDataReader ' this holds the recordset while we use it.

        Dim mItem As ListViewItem

        'Set intial References
        With lstPartQuotes
            .Items.Clear()
            .ListViewItemSorter = Nothing
            .BeginUpdate()
            'Whenever we reload we want to reset our sort order
            .Columns.Clear()

            .Columns.Add("Quote Request", 50, HorizontalAlignment.Left)
            .Columns.Add("Request By", 50, HorizontalAlignment.Left)
            .Columns.Add("Status", 50, HorizontalAlignment.Left)
        End With

        Dim sData As String
        'Build SQL
        objDB.SQLString = "Select Ticketdata.Data,Users.Name,Ticketdata.TicketdataID,Quotes.Status,Quotes.DocumentID" & _
                          " from (Quotes Left Join TicketData on Quotes.QuoteID=TicketData.TicketDataID) Left Join Users on Users.userid=Ticketdata.userid" & _
                          " Where Quotes.Status<3"

        RS = objDB.ExecuteReader(objDB.SQLString)
        Try

        'Go until last record
        Do While RS.Read

            'Fill detail
            sData = RS.GetString(0)
            If sData.IndexOf("<-Message Headers->") > -1 Then
                sData = sData.Substring(0, sData.IndexOf("<-Message Headers->"))
            End If
            mItem = lstPartQuotes.Items.Add(sData)
            ' The Tag is the TicketDataID. The join makes it equal to QuoteID, so the menu handler
            ' can use it both as the quote key and as the TicketData key.
            mItem.Tag = RS.GetString(2)
            mItem.SubItems.Add(RS.GetString(1))
            Select Case RS.GetInt32(3)
                Case 1
                    mItem.SubItems.Add("New")
                Case 2
                    mItem.SubItems.Add("Waiting on Approval")
                Case 3
                    mItem.SubItems.Add("Approved")
            End Select
            mItem = Nothing
        Loop

        Finally
        RS.Close()
        modMainHelper.setColumnWidth(lstPartQuotes)
        lstPartQuotes.EndUpdate()
        End Try
    End Sub

    Private Sub lstAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstPartQuotes.ColumnClick
        SetListViewSorter(sender, e)
    End Sub

    ''' <summary>
    ''' Only a button whose text is "Refresh" does anything here; it always reloads the parts list,
    ''' whatever mode is active.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)

        Dim SQL As String
        Dim ex2 As Exception

        SQL = e.Button.Text


        Select Case SQL

            Case "Refresh"
                Try
                    displayDataParts()


                Catch ex2

                    MsgBox("Error in your SQL Statement. " & ex2.Message, MsgBoxStyle.Critical)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Finds the column under the click by adding the listview's scroll position nPos to the click
    ''' X and summing column widths. For example, with widths 100, 80, 60 and 120, nPos 0 and X 250,
    ''' the running totals are 100, 180, 240 and 360. The loop stops on the fourth column (index 3)
    ''' with mCount 360. The left edge is then 360 - (120 + 0) = 240, and the editor is placed at X
    ''' 248.
    ''' </summary>
    Private Sub lstTickets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPartQuotes.MouseUp
        Dim mCol As ColumnHeader
        Dim mCount As Integer


        If mParts = False Then
            Exit Sub
        End If

        Dim uInfo As ScrollInfoStruct

        '// get scrollinfo from listview
        uInfo.fMask = 23
        uInfo.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(uInfo)
        LibWrap.GetScrollInfo(lstPartQuotes.Handle, 0, uInfo)

        mCount = 0


        For Each mCol In lstPartQuotes.Columns


            mCount = mCount + mCol.Width
            If (e.X + uInfo.nPos) < mCount Then
                Exit For
            End If
        Next


        ' A click to the right of the last column opens no editor.
        If (e.X + uInfo.nPos) > mCount Then
            uInfo = New ScrollInfoStruct
            Exit Sub
        End If
        Dim Index As Integer = mCol.Index
        mCount = mCount - (mCol.Width + uInfo.nPos)
        uInfo = New ScrollInfoStruct
        If lstPartQuotes.SelectedItems.Count > 0 Then
            ' Only columns after Status (OrderNo, TrackingNo, Distributor) can be edited.
            If Index > 2 Then
                txtEditField.Text = lstPartQuotes.SelectedItems(0).SubItems(Index).Text

                txtEditField.Width = lstPartQuotes.Columns(Index).Width
                txtEditField.Height = lstPartQuotes.SelectedItems(0).Bounds.Height
                txtEditField.Location = New Point(mCount + 8, lstPartQuotes.GetItemRect(lstPartQuotes.SelectedIndices.Item(0)).Y + 2)
                txtEditField.Visible = True
                ' The pending UPDATE is stored in the TextBox Tag with a %VALUE% placeholder;
                ' KeyUp fills it in when Enter is pressed. With header "OrderNo" and Tag 42 it
                ' reads "Update orderparts Set OrderNo='%VALUE%' Where OrderPartID=42".
                txtEditField.Tag = "Update orderparts Set " & mCol.Text.Replace(" ", "") & "='%VALUE%' Where OrderPartID=" & CStr(lstPartQuotes.SelectedItems(0).Tag)
                txtEditField.Focus()

            End If

        End If

    End Sub

    Private Sub txtEditField_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEditField.KeyUp
        ' The Visible check means a save happens only while an edit opened by MouseUp is active.
        If txtEditField.Visible AndAlso (e.KeyCode = Keys.Return Or e.KeyCode = Keys.Enter) Then
            txtEditField.Visible = False
            ' Backslashes and single quotes are doubled before the text is placed inside the
            ' quoted SQL literal. For example, O'Brien becomes O''Brien.
            objDB.Execute(CStr(txtEditField.Tag).Replace("%VALUE%", txtEditField.Text.Replace("\", "\\").Replace("'", "''")))
            displayDataParts()
        End If
    End Sub

    ''' <summary>
    ''' MouseDown fires before MouseUp, so every click first closes and clears any open editor;
    ''' MouseUp may then open it again on a new cell.
    ''' </summary>
    Private Sub lstTickets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPartQuotes.MouseDown

        txtEditField.Visible = False
        txtEditField.Text = ""
        txtEditField.Tag = ""

    End Sub
    ''' <summary>
    ''' One handler serves all four menu items and dispatches on the item's caption text, so
    ''' renaming a menu item changes which branch runs.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click, MenuItem1.Click, MenuItem3.Click, MenuItem4.Click
        Dim b As MenuItem = DirectCast(sender, MenuItem)
        Dim TicketID As Integer
        Dim TicketDataID As Integer
        Dim DataID As Integer
        Dim SQL(4) As String
        If lstPartQuotes.SelectedItems.Count > 0 Then
            Select Case b.Text
                Case "Parts on Order"
                    ' set orderparts.status to 2 ( on order)
                    objDB.Execute("Update orderparts Set Status=2 where OrderPartID=" & CStr(lstPartQuotes.SelectedItems(0).Tag))
                Case "Parts Arrived"
                    ' set orderparts.status to 3 ( complete) add note "Parts Arrived" to ticket
                    objDB.Execute("Update orderparts Set Status=3 where OrderPartID=" & CStr(lstPartQuotes.SelectedItems(0).Tag))

                    ' The five parts are joined with String.Concat. For UserID 7 and Tag 42 the
                    ' result is "...TicketData.Data,7 From TicketData Where
                    ' TicketData.TicketDataID=42);". This copies the request's text into a new
                    ' TicketData entry on the same ticket, with a different DataType and the
                    ' current user.
                    SQL(0) = "Insert Into TicketData (TicketID,DataType,Data,UserID) (Select TicketData.TicketID,16,TicketData.Data,"
                    SQL(1) = g_Permissions.UserID
                    SQL(2) = " From TicketData Where TicketData.TicketDataID="
                    SQL(3) = lstPartQuotes.SelectedItems(0).Tag
                    SQL(4) = ");"
                    ' The value ExecuteSQLL returns is used as the new row's ID for the audit
                    ' entry and for the ticket lookup below.
                    TicketDataID = objDB.ExecuteSQLL(String.Concat(SQL))
                    g_Audit.AuditAction("", AuditCat.CreateTicketItem, TicketDataID, objDB)

                    ' If no row matches, GetValue's default "-9999" becomes the TicketID, and the
                    ' following update then touches no ticket.
                    TicketID = CInt(objDB.GetValue("Select TicketID from TicketData where Ticketdataid=" & TicketDataID, "-9999"))

                    'update the contactdate
                    objDB.Execute("Update tickets Set ContactDate=now() where TicketID=" & TicketID)
                ' Unlike the other two ticket-note branches, Quote Sent adds a note but leaves the
                ' ticket's ContactDate unchanged.
                Case "Quote Sent"
                    ' set quote.status to 2 ( sent)
                    objDB.Execute("Update Quotes Set Status=2 where QuoteID=" & CStr(lstPartQuotes.SelectedItems(0).Tag))
                    SQL(0) = "Insert Into TicketData (TicketID,DataType,Data,UserID) (Select TicketData.TicketID,18,TicketData.Data,"
                    SQL(1) = g_Permissions.UserID
                    SQL(2) = " From TicketData Where TicketData.TicketDataID="
                    SQL(3) = lstPartQuotes.SelectedItems(0).Tag
                    SQL(4) = ");"
                    DataID = objDB.ExecuteSQLL(String.Concat(SQL))
                    g_Audit.AuditAction("", AuditCat.CreateTicketItem, DataID, objDB)
                Case "Quote Approved"
                    ' set quote.status to 3 ( approved)
                    objDB.Execute("Update Quotes Set Status=3 where QuoteID=" & CStr(lstPartQuotes.SelectedItems(0).Tag))
                    SQL(0) = "Insert Into TicketData (TicketID,DataType,Data,UserID) (Select TicketData.TicketID,19,TicketData.Data,"
                    SQL(1) = g_Permissions.UserID
                    SQL(2) = " From TicketData Where TicketData.TicketDataID="
                    SQL(3) = lstPartQuotes.SelectedItems(0).Tag
                    SQL(4) = ");"
                    TicketDataID = objDB.ExecuteSQLL(String.Concat(SQL))
                    g_Audit.AuditAction("", AuditCat.CreateTicketItem, TicketDataID, objDB)
                    TicketID = CInt(objDB.GetValue("Select TicketID from TicketData where Ticketdataid=" & TicketDataID, "-9999"))

                    'update the contactdate
                    objDB.Execute("Update tickets Set ContactDate=now() where TicketID=" & TicketID)
            End Select
        End If

        ' The reload runs after every menu click, so a part or quote moved to status 3 drops out
        ' of the list. Errors during the reload are ignored.
        Try
            If mParts Then
                displayDataParts()

            Else
                displayDataQuotes()

            End If
        Catch
        End Try

    End Sub

End Class
