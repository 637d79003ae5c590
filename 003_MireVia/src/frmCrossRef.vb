' Fills lstCrossRef with rows from a named table, narrowed by computer scope and, for the
' autostartup table, by the definition picked in the calling list view. displayData builds one SQL
' string in stages: a base select, an optional ComputerID filter, an optional AutoDefID filter,
' then ordering. Headers come from the table's column list, and each reader row becomes one item.
' Clicking a header sorts by that column.
Imports MySql.Data.MySqlClient

Public Class frmCrossRef
#Region " Code Added by the Library Team "

    Public Sub displayData(ByVal sender As Object, ByVal computerID As Integer, ByVal table As String, ByVal scope As Integer)
        Dim RecSet As MySqlDataReader
        Dim lstHeading As String
        Dim fieldCount As Integer
        Dim x As Integer
        Dim strComputerIDs As String
        Dim fieldID As String

        lstCrossRef.Clear()
        lstCrossRef.BeginUpdate()

        Dim myDB As New db

        fieldID = ""
        If TypeOf sender Is System.Windows.Forms.ListView Then

            Dim lstControl As System.Windows.Forms.ListView = CType(sender, System.Windows.Forms.ListView)
            Select Case table
                Case "autostartup"
                    ' Uses the first selected item's text, so the calling list must have a
                    ' selection.
                    fieldID = myDB.GetValue("select AutoDefID from autostartupdefs where Name = '" & MySqlHelper.EscapeString(lstControl.SelectedItems(0).Text) & "'", "-9999")
                Case "processes"
            End Select

            myDB.SQLString = "select * from " & table

            Select Case scope
                Case 0
                    strComputerIDs = getComputerIDs(computerID, 0)
                    ' Scopes 0 and 1 differ only in the mode passed to getComputerIDs; trailing
                    ' commas are trimmed for the IN list. Scope 2 adds no filter.
                    myDB.SQLString &= " where ComputerID in (" & strComputerIDs.TrimEnd(","c) & ")"
                Case 1
                    strComputerIDs = getComputerIDs(computerID, 1)
                    myDB.SQLString &= " where ComputerID in (" & strComputerIDs.TrimEnd(","c) & ")"
                Case 2
            End Select

            If table = "autostartup" Then
                ' Joins with "and" when a where clause exists; scope 2 starts one, e.g. "select *
                ' from autostartup where AutoDefID = 5".
                If scope < 2 Then
                    myDB.SQLString &= " and AutoDefID = " & fieldID
                Else
                    myDB.SQLString &= " where AutoDefID = " & fieldID
                End If
            End If

            myDB.SQLString &= " order by Name, ComputerID"
            lstCrossRef.Columns.Clear()
            lstHeading = "show columns from " & table
            Dim fieldArr As New ArrayList
            ' One header per table column, in the same order as the fields that select * returns.
            fieldArr = myDB.GetValues(lstHeading)

            For x = 0 To fieldArr.Count - 1
                lstCrossRef.Columns.Add(fieldArr(x).ToString, 20, HorizontalAlignment.Left)
            Next

            RecSet = myDB.ExecuteReader(myDB.SQLString)
            While RecSet.Read
                ' The first field is the item text and the later fields are sub-items.
                Dim listrow As ListViewItem = lstCrossRef.Items.Add(RecSet.GetValue(0).ToString)
                For fieldCount = 1 To RecSet.FieldCount - 1
                    listrow.SubItems.Add(RecSet.GetValue(fieldCount).ToString)
                Next
                listrow = Nothing
            End While
            RecSet.Close()
            Call setColumnWidth(lstCrossRef)
        End If
        ' Runs even when sender is not a ListView, which closes the BeginUpdate above.
        lstCrossRef.EndUpdate()

        ' Make sure the database is closed
        myDB.Close()

    End Sub

    Private Sub lstCrossRef_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCrossRef.ColumnClick
        ' Create an instance of the ListView column sorter and
        ' assign it to the ListView object.
        Dim lstControl As System.Windows.Forms.ListView = CType(sender, System.Windows.Forms.ListView)
        lstControl.ListViewItemSorter = New ListViewItemComparer(e.Column)
    End Sub
#End Region
End Class
