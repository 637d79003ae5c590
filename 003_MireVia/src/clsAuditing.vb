''' <summary>
''' Decides whether an action is recorded and, if so, writes it as a row in h_users. The constructor
''' loads auditactions into a Hashtable that maps each action ID to its required level, so it needs
''' a working db and must run before AuditAction; duplicate action IDs make Add throw there.
''' AuditAction writes only when g_Permissions.AuditLevel is at least that level. For example, a
''' user at level 2 records actions set to 1 or 2 but not 3. An ID missing from the table converts
''' to level 0 and is recorded. Without a db argument, AuditAction opens and closes its own
''' connection. Errors go to LogEvent and are not passed to the caller.
''' </summary>
Class clsAuditing
    Private Actions As Hashtable

    ''' <summary>The session's audit actions, h_users.AuditAction 1 and 2; modEnums.AuditCat numbers the others.</summary>
    Friend Enum ActionType
        LogIn = 1
        LogOut = 2
    End Enum

    Sub New(ByRef objdb As db)
        Actions = New Hashtable
        Dim ds As DataSet = objdb.ExecuteDataTable("Select ActionID,Level from auditactions;")
        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    Actions.Add(CType(row(0), Int32), CType(row(1), Int32))
                Next
            End If
        End If

        ds = Nothing
    End Sub

    Friend Sub AuditAction(ByVal Msg As String, ByVal Action As Integer, Optional ByVal ID As Integer = 0, Optional ByRef objdb As db = Nothing)
        Try
            If g_Permissions.AuditLevel >= CType(Actions(Action), Int32) Then
                Dim CloseConnection As Boolean = False
                If objdb Is Nothing Then
                    objdb = New db
                    CloseConnection = True
                End If
                objdb.Execute("Insert Into h_users (UserID,Message,ID,AuditAction) Values(" & g_Permissions.UserID & "," & modDBaseHelper.CheckString(Msg, ",") & ID & "," & Action & ");")
                If CloseConnection Then
                    objdb.Close()
                    objdb = Nothing
                End If
            End If
        Catch ex As Exception
            LogEvent(ex.Message)
        End Try
    End Sub


End Class
