Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Database helpers of the control center: SQL literals, name lookups, documents kept as blobs,
''' the client restriction of the logged-in technician and the loaders of the global lists.
''' </summary>
Module modDBaseHelper

    ''' <summary>
    ''' A value as a quoted, escaped SQL string literal followed by Suffix: CheckString("O'Neil", ",")
    ''' gives 'O\'Neil', . The same behaviour as the site's modDatabase.CheckString; the third
    ''' argument changes nothing.
    ''' </summary>
    Friend Function CheckString(ByVal Value As Object, ByVal Suffix As String, Optional ByVal Flag As Boolean = True) As String
        Return "'" & MySqlHelper.EscapeString(If(CStr(Value), "")) & "'" & Suffix
    End Function

    ''' <summary>
    ''' The first column of the first row of a query whose values are parameters, or NotFound for no
    ''' row, NULL or an error. Without objdb a connection is opened for the query and closed.
    ''' </summary>
    Friend Function GetParamValue(ByVal objdb As db, ByVal SQL As String, ByVal NotFound As String, ByVal ParamArray Params() As MySqlParameter) As String
        Dim tmpDB As db = If(objdb, New db)
        Try
            Dim result As Object = MySqlHelper.ExecuteScalar(tmpDB.OpenConn(), SQL, Params)
            If result Is Nothing OrElse IsDBNull(result) Then Return NotFound
            Return result.ToString
        Catch ex As Exception
            g_Logger.LogEvent("ERR " & ex.Message & " " & SQL, Nothing)
            Return NotFound
        Finally
            If objdb Is Nothing Then tmpDB.Close()
        End Try
    End Function

    Private Function GetParamRows(ByVal objdb As db, ByVal SQL As String, ByVal ParamArray Params() As MySqlParameter) As DataRowCollection
        Dim tmpDB As db = If(objdb, New db)
        Try
            Return MySqlHelper.ExecuteDataset(tmpDB.OpenConn(), SQL, Params).Tables(0).Rows
        Finally
            If objdb Is Nothing Then tmpDB.Close()
        End Try
    End Function

    Friend Function getComputerName(ByVal ComputerID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select Name From computers Where ComputerID=@ID", "", New MySqlParameter("@ID", ComputerID))
    End Function

    Friend Function getClientName(ByVal ClientID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select Name From clients Where ClientID=@ID", "", New MySqlParameter("@ID", ClientID))
    End Function

    Friend Function getLocationName(ByVal LocationID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select Name From locations Where LocationID=@ID", "", New MySqlParameter("@ID", LocationID))
    End Function

    Friend Function getUserName(ByVal UserID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select Name From users Where UserID=@ID", "", New MySqlParameter("@ID", UserID))
    End Function

    Friend Function getUserEmail(ByVal UserID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select Email From users Where UserID=@ID", "", New MySqlParameter("@ID", UserID))
    End Function

    ''' <summary>commandactions.ActionName of an autofix action.</summary>
    Friend Function getActionName(ByVal ActionID As Integer, Optional ByVal objdb As db = Nothing) As String
        Return GetParamValue(objdb, "Select ActionName From commandactions Where ActionID=@ID", "", New MySqlParameter("@ID", ActionID))
    End Function

    ''' <summary>The name g_Commands gives a command number, else the custom command's name, else the number.</summary>
    Friend Function getCommandName(ByVal CommandID As Integer) As String
        If g_Commands IsNot Nothing AndAlso g_Commands.ContainsKey(CommandID) Then Return g_Commands(CommandID).ToString
        Return GetParamValue(Nothing, "Select Name From customcommands Where ID=@ID", CommandID.ToString, New MySqlParameter("@ID", CommandID))
    End Function

    ''' <summary>
    ''' The key of a computer's window: the FullPath of its node in the main tree,
    ''' "Clients\client\location\computer", with the IDs when the tree shows them.
    ''' </summary>
    Friend Function getnodekey(ByVal ComputerID As Integer, Optional ByVal objdb As db = Nothing) As String
        Dim rows As DataRowCollection = GetParamRows(objdb, "Select clients.Name,clients.ClientID,locations.Name,locations.LocationID,computers.Name From (computers Join clients On clients.ClientID=computers.ClientID) " & _
                                                     "Join locations On locations.LocationID=computers.LocationID Where computers.ComputerID=@ID", New MySqlParameter("@ID", ComputerID))
        If rows.Count = 0 Then Return ""
        Dim r As DataRow = rows(0)
        If objFrmMain IsNot Nothing AndAlso objFrmMain.bShowIDs Then
            Return "Clients\" & r(0).ToString & " (" & r(1).ToString & ")\" & r(2).ToString & " (" & r(3).ToString & ")\" & r(4).ToString
        End If
        Return "Clients\" & r(0).ToString & "\" & r(2).ToString & "\" & r(4).ToString
    End Function

    ''' <summary>
    ''' The computers that share ComputerID's location (Scope 0) or client (Scope 1), as "3,7,".
    ''' </summary>
    Friend Function getComputerIDs(ByVal ComputerID As Integer, ByVal Scope As Integer) As String
        Dim strColumn As String = If(Scope = 0, "LocationID", "ClientID")
        Dim sb As New System.Text.StringBuilder
        For Each r As DataRow In GetParamRows(Nothing, "Select c2.ComputerID From computers c1 Join computers c2 On c2." & strColumn & "=c1." & strColumn & " Where c1.ComputerID=@ID Order by c2.ComputerID", New MySqlParameter("@ID", ComputerID))
            sb.Append(r(0).ToString).Append(",")
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The computer that runs the location-wide commands of a location: one whose Master is set
    ''' (agentcomputerdata.Master 1) first, then the agents' master flag (Flags 16), then the one
    ''' heard from last. Master 2 means never use it. 0 when the location has none.
    ''' </summary>
    Friend Function GetMasterComputer(ByVal LocationID As Integer, Optional ByVal objdb As db = Nothing) As Integer
        Return CInt(GetParamValue(objdb, "Select computers.ComputerID From computers Left Join agentcomputerdata On agentcomputerdata.ComputerID=computers.ComputerID " & _
                                  "Where computers.LocationID=@ID And IFNULL(agentcomputerdata.Master,0)<>2 " & _
                                  "Order by IFNULL(agentcomputerdata.Master,0)=1 DESC,(computers.Flags & 16)<>0 DESC,computers.LastContact DESC Limit 1", "0", New MySqlParameter("@ID", LocationID)))
    End Function

    ''' <summary>
    ''' Stores a file as a client's document and returns its DocumentID, 0 when it fails. A new
    ''' document (DocumentID 0) is inserted; an existing one is written again only when the file's
    ''' time differs from FileDate, the LastEdit it was opened with. FileName Nothing deletes the
    ''' document and returns 0; an empty FileName changes nothing. A copy named DocumentID_Filename
    ''' (frmClients' temp copy) keeps the document's name.
    ''' </summary>
    Friend Function UpdateDocument(ByVal DocumentID As Integer, ByVal FileName As String, ByVal FileDate As Date, ByVal ClientID As Integer) As Integer
        Dim tmpDB As New db
        Try
            If FileName Is Nothing Then
                MySqlHelper.ExecuteNonQuery(tmpDB.OpenConn(), "Delete From documents Where DocumentID=@ID", New MySqlParameter("@ID", DocumentID))
                Return 0
            End If
            If FileName = "" OrElse Not File.Exists(FileName) Then Return DocumentID
            If DocumentID > 0 AndAlso File.GetLastWriteTime(FileName) = FileDate Then Return DocumentID
            Dim bData() As Byte = File.ReadAllBytes(FileName)
            Dim pData As New MySqlParameter("@Data", MySqlDbType.LongBlob)
            pData.Value = bData
            If DocumentID > 0 Then
                MySqlHelper.ExecuteNonQuery(tmpDB.OpenConn(), "Update documents Set Data=@Data,Filename=IF(LOWER(@Name)=LOWER(CONCAT(DocumentID,'_',Filename)),Filename,@Name),LastEdit=NOW(),Last_User=USER() Where DocumentID=@ID", _
                                            pData, New MySqlParameter("@Name", Path.GetFileName(FileName)), New MySqlParameter("@ID", DocumentID))
                Return DocumentID
            End If
            Using cmd As New MySqlCommand("Insert Into documents (ClientID,Filename,Data,LastEdit,Last_User) Values(@ClientID,@Name,@Data,NOW(),USER())", tmpDB.OpenConn())
                cmd.Parameters.Add(pData)
                cmd.Parameters.AddWithValue("@ClientID", ClientID)
                cmd.Parameters.AddWithValue("@Name", Path.GetFileName(FileName))
                cmd.ExecuteNonQuery()
                Return CInt(cmd.LastInsertedId)
            End Using
        Catch ex As Exception
            g_Logger.LogEvent("ERR UpdateDocument " & ex.Message, Nothing)
            Return If(FileName Is Nothing, DocumentID, 0)
        Finally
            tmpDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the blob in column 0 of the query's first row to FileName; column 1 is its length.
    ''' Returns False, writing nothing, when there is no row or the query fails.
    ''' </summary>
    Friend Function SaveFileFromSql(ByVal FileName As String, ByVal SQL As String) As Boolean
        Dim tmpDB As New db
        Try
            Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset(tmpDB.OpenConn(), SQL).Tables(0).Rows
            If rows.Count = 0 OrElse IsDBNull(rows(0)(0)) Then Return False
            Dim bData() As Byte = CType(rows(0)(0), Byte())
            Using fs As New FileStream(FileName, FileMode.Create, FileAccess.Write)
                fs.Write(bData, 0, CInt(rows(0)(1)))
            End Using
            Return True
        Catch ex As Exception
            g_Logger.LogEvent("ERR SaveFileFromSql " & ex.Message & " " & SQL, Nothing)
            Return False
        Finally
            tmpDB.Close()
        End Try
    End Function

    ''' <summary>
    ''' The clause that limits a query to the technician's clients (users.ClientID, and
    ''' users.Secondary too when Secondary is set): " Prefix Table.ClientID in (3,7) ", or in
    ''' Crystal syntax "{Table.ClientID} in [3,7]". Empty when the technician sees every client
    ''' ("0,").
    ''' </summary>
    Friend Function ClientWhere(ByVal Prefix As String, ByVal Crystal As Boolean, ByVal Table As String, ByVal Secondary As Boolean) As String
        If g_Permissions Is Nothing Then Return ""
        Dim strClients As String = g_Permissions.Clients
        If Secondary Then strClients &= "," & g_Permissions.SecClients
        Dim lstIDs As New List(Of String)
        For Each strID As String In strClients.Split(","c)
            If strID.Trim = "0" Then Return ""
            If IsNumeric(strID) AndAlso Not lstIDs.Contains(CInt(strID).ToString) Then lstIDs.Add(CInt(strID).ToString)
        Next
        If lstIDs.Count = 0 Then lstIDs.Add("-1")
        If Crystal Then
            Return " " & Prefix & " {" & Table & ".ClientID} in [" & String.Join(",", lstIDs.ToArray) & "] "
        End If
        Return " " & Prefix & " " & Table & ".ClientID in (" & String.Join(",", lstIDs.ToArray) & ") "
    End Function

    ''' <summary>
    ''' The query a database agent runs: the rows of table Where (with their computer) whose
    ''' field What compares with DataIn (SQL allowed) as the comparor says, negated for a negative
    ''' comparor, with DataOut as a further condition, limited to the client, location, computer
    ''' and agent group chosen (0 = all) and leaving out the agent's ignored computers. IDField is
    ''' the column that names the failing row.
    ''' </summary>
    Friend Function DBaseAgentSQL(ByVal What As String, ByVal Where As String, ByVal IDField As String, ByVal Comparor As Integer, ByVal DataIn As String, ByVal DataOut As String, _
                                  ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal ComputerID As Integer, ByVal GroupID As Integer, ByVal AgentID As Integer) As String
        If What.Trim = "" Or Where.Trim = "" Then Return ""
        Dim strField As String = Where & "." & What
        Dim strCheck As String
        Select Case Math.Abs(Comparor)
            Case Comparors.ne : strCheck = strField & "<>" & DataIn
            Case Comparors.gt : strCheck = strField & ">" & DataIn
            Case Comparors.lt : strCheck = strField & "<" & DataIn
            Case Comparors.ct : strCheck = strField & " LIKE CONCAT('%'," & DataIn & ",'%')"
            Case Comparors.at : strCheck = strField & " LIKE CONCAT(" & DataIn & ",'%')"
            Case Else : strCheck = strField & "=" & DataIn
        End Select
        If Comparor < 0 Then strCheck = "NOT (" & strCheck & ")"
        Dim sb As New System.Text.StringBuilder
        sb.Append("SELECT computers.ComputerID,computers.Name,")
        If IDField.Trim <> "" Then sb.Append(Where).Append(".").Append(IDField).Append(",")
        sb.Append(strField).Append(" FROM ").Append(Where)
        If Where.ToLower <> "computers" Then sb.Append(" JOIN computers ON computers.ComputerID=").Append(Where).Append(".ComputerID")
        sb.Append(" WHERE ").Append(strCheck)
        If DataOut.Trim <> "" Then sb.Append(" AND (").Append(DataOut).Append(")")
        If ClientID > 0 Then sb.Append(" AND computers.ClientID=").Append(ClientID)
        If LocationID > 0 Then sb.Append(" AND computers.LocationID=").Append(LocationID)
        If ComputerID > 0 Then sb.Append(" AND computers.ComputerID=").Append(ComputerID)
        If GroupID > 0 Then sb.Append(" AND computers.ComputerID IN (SELECT ComputerID FROM agentgroups WHERE GroupID=").Append(GroupID).Append(")")
        If AgentID > 0 Then sb.Append(" AND computers.ComputerID NOT IN (SELECT ComputerID FROM agentignore WHERE AgentID=").Append(AgentID).Append(")")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Reads the config row into g_LTConfig by column name. A failed connection leaves it empty,
    ''' which the start reports as a failed connection.
    ''' </summary>
    Friend Sub getLTConfig(ByRef objdb As db)
        Try
            g_LTConfig = objdb.GetValuesTable("Select * from config")
        Catch ex As Exception
            g_Logger.LogEvent("ERR getLTConfig " & ex.Message, Nothing)
            g_LTConfig = New Hashtable
        End Try
    End Sub

    ''' <summary>g_OfflinePCs: the ComputerIDs not heard from for 16 minutes or more.</summary>
    Friend Sub getOfflinePCs(ByRef objdb As db)
        g_OfflinePCs = objdb.GetValues("Select ComputerID From computers Where date_sub(now(),interval 16 minute) >= LastContact")
    End Sub

    ''' <summary>g_RunningTray: the ComputerIDs whose process list shows the tray program running.</summary>
    Friend Sub getRunningTrays(ByRef objdb As db)
        g_RunningTray = objdb.GetValues("Select distinct ComputerID From processes Where Name like 'LTATray%'")
    End Sub

    ''' <summary>g_AvailableApps: per application name a Hashtable of its availableapps row.</summary>
    Friend Sub getAvailableApps(ByRef objdb As db)
        g_AvailableApps = RowsByName(objdb, "Select AppID,Name,Filename,Arguments From availableapps Order by Name")
    End Sub

    ''' <summary>g_RedirectedApps: per application name a Hashtable of its redirectionapps row.</summary>
    Friend Sub getRedirectedApps(ByRef objdb As db)
        g_RedirectedApps = RowsByName(objdb, "Select ID,Name,`Group`,Filename,Arguments,Port From redirectionapps Order by `Group`,Name")
    End Sub

    ''' <summary>objSchedule: per schedule name a Hashtable with Name and ScheduleID.</summary>
    Friend Sub getSchedules(ByRef objdb As db)
        objSchedule = RowsByName(objdb, "Select ScheduleID,Name From schedule Order by Name")
    End Sub

    ''' <summary>objContacts: ContactID to "First Last".</summary>
    Friend Sub getContacts(ByRef objdb As db)
        objContacts.Clear()
        Dim ds As DataSet = objdb.ExecuteDataTable("Select ContactID,FirstName,LastName From contacts")
        If ds Is Nothing Then Exit Sub
        For Each r As DataRow In ds.Tables(0).Rows
            objContacts.Add(CInt(r(0)), r(1).ToString & " " & r(2).ToString)
        Next
    End Sub

    Private Function RowsByName(ByVal objdb As db, ByVal SQL As String) As Hashtable
        Dim ht As New Hashtable
        Dim ds As DataSet = objdb.ExecuteDataTable(SQL)
        If ds Is Nothing Then Return ht
        For Each r As DataRow In ds.Tables(0).Rows
            Dim row As New Hashtable
            For Each c As DataColumn In ds.Tables(0).Columns
                row(c.ColumnName) = r(c).ToString
            Next
            ht(row("Name")) = row
        Next
        Return ht
    End Function

End Module
