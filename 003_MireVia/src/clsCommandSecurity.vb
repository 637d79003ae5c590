''' <summary>
''' Loads RemoteCommands into a Hashtable of command ID to required level at construction, where
''' duplicate IDs make Add throw. CheckCommand returns True when g_Permissions.CommandLevel is at
''' least that level, and False if the check throws. An ID missing from the table converts to level
''' 0.
''' </summary>
Class clsCommandSecurity

    Private Commands As Hashtable

    Sub New(ByRef objdb As db)

        Commands = New Hashtable
        Dim ds As DataSet = objdb.ExecuteDataTable("Select ID,Level from RemoteCommands;")
        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then

                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    Commands.Add(CType(row(0), Int32), CType(row(1), Int32))
                Next


            End If
        End If
        ds = Nothing
    End Sub

    Friend Function GetCommandLevel(ByVal Command As Integer) As Integer
        Return CType(Commands(Command), Int32)
    End Function

    Friend Function CheckCommand(ByVal Command As Integer) As Boolean
        Try
            If g_Permissions.CommandLevel >= CType(Commands(Command), Int32) Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

End Class
