Imports MySql.Data.MySqlClient

Module modMobileDatabase
    ''' <summary>
    ''' Fills a SelectionList from a query: column 0 is an item's text, column 1 its value.
    ''' SelectFirst selects the first item.
    ''' </summary>
    Friend Sub GetMobileValues(ByVal sql As String, ByVal conn As MySqlConnection, ByVal List As MobileControls.SelectionList, ByVal SelectFirst As Boolean)
        List.Items.Clear()
        Using dr As MySqlDataReader = ExecuteSQLRR(sql, conn)
            While dr.Read()
                List.Items.Add(New WebControls.ListItem(dr.GetValue(0).ToString, dr.GetValue(1).ToString))
            End While
        End Using
        If SelectFirst AndAlso List.Items.Count > 0 Then List.SelectedIndex = 0
    End Sub
End Module
