Imports MySql.Data.MySqlClient

''' <summary>
''' The scripting console: each line typed is run as SQL on the database with the technician's
''' own MySQL rights, and the rows it returns (tab separated, with the column names) or the
''' number of rows it changed are written above, with any error.
''' </summary>
Public Class frmConsole
    Private objDB As New db

    Public Sub New(ByVal parent As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        MdiParent = parent
    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        If e.KeyCode <> Keys.Enter OrElse txtInput.Text.Trim = "" Then Exit Sub
        e.Handled = True
        e.SuppressKeyPress = True
        Dim strSQL As String = txtInput.Text
        txtInput.Clear()
        txtOutput.AppendText("> " & strSQL & vbCrLf & RunSQL(strSQL) & vbCrLf)
    End Sub

    Private Function RunSQL(ByVal SQL As String) As String
        Dim sbOut As New System.Text.StringBuilder
        Try
            If objDB.Conn Is Nothing Then objDB.Conn = New MySqlConnection(g_dbConn.Conn)
            If objDB.Conn.State <> ConnectionState.Open Then objDB.Conn.Open()
            Using cmdSQL As New MySqlCommand(SQL, objDB.Conn), rdrSQL As MySqlDataReader = cmdSQL.ExecuteReader()
                Do
                    If rdrSQL.FieldCount = 0 Then
                        sbOut.Append(rdrSQL.RecordsAffected & " row(s) affected" & vbCrLf)
                    Else
                        Dim arValues(rdrSQL.FieldCount - 1) As String, intRows As Integer = 0
                        For i As Integer = 0 To rdrSQL.FieldCount - 1
                            arValues(i) = rdrSQL.GetName(i)
                        Next
                        sbOut.Append(String.Join(vbTab, arValues) & vbCrLf)
                        Do While rdrSQL.Read
                            For i As Integer = 0 To rdrSQL.FieldCount - 1
                                arValues(i) = rdrSQL(i).ToString
                            Next
                            sbOut.Append(String.Join(vbTab, arValues) & vbCrLf)
                            intRows += 1
                        Loop
                        sbOut.Append(intRows & " row(s)" & vbCrLf)
                    End If
                Loop While rdrSQL.NextResult
            End Using
        Catch ex As Exception
            sbOut.Append("ERROR " & ex.Message & vbCrLf)
        End Try
        Return sbOut.ToString
    End Function

    Private Sub frmConsole_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        g_OpenWindows.Close(sender, e)
        If objDB.Conn IsNot Nothing Then objDB.Close()
    End Sub

End Class
