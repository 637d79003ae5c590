' Wraps one MySQL connection for the rest of the program and runs SQL text on it, turning the
' results into DataSets, readers, scalar strings, lists, hashtables or XML and CSV files. Every
' query method first makes sure m_dbConn exists and is open, building it from the global
' g_dbConn.Conn when it is missing, so the object can be used straight after construction or after
' Close. Most methods swallow errors and answer with a sentinel instead: Nothing, an empty
' collection, False or the string "-9999". The parameter overloads near the end share that
' lazy-open step through OpenConn and log their failures through g_Logger.
Option Strict Off
Imports MySql.Data.MySqlClient
Imports System.Xml
Imports System.IO
Imports MireVia.modMain
Friend Class db
    ''' <summary>
    ''' Connection string given at construction; only getRowSet reads it again, while the lazy
    ''' reopen in the other methods takes g_dbConn.Conn instead.
    ''' </summary>
    Dim strCONN As String
    Public SQLString As String
    ''' <summary>
    ''' The one connection shared by every method; Close sets it to Nothing and the next query
    ''' rebuilds it.
    ''' </summary>
    Private m_dbConn As MySqlConnection

    ''' <summary>
    ''' Takes the connection string from g_dbConn and opens the connection at once; when g_dbConn is
    ''' Nothing nothing is opened, and the first query builds the connection instead.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If g_dbConn IsNot Nothing Then
            strCONN = g_dbConn.Conn
            Try
                m_dbConn = New MySqlConnection(strCONN)
                m_dbConn.Open()
            Catch exp As Exception
                m_dbConn.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens a connection on the given string; once Close has run, the lazy reopen in the query
    ''' methods uses g_dbConn.Conn rather than this string.
    ''' </summary>
    Public Sub New(ByVal conn As String)
        strCONN = conn
        Try
            m_dbConn = New MySqlConnection(conn)
            m_dbConn.Open()

        Catch exp As Exception
            m_dbConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Setting this swaps the connection used by all later calls; if the new one is closed, it is
    ''' opened on its next use.
    ''' </summary>
    Public Property Conn() As MySqlConnection
        Get
            Return m_dbConn
        End Get
        Set(ByVal Value As MySqlConnection)
            m_dbConn = Value
        End Set
    End Property

    Public Property ConnString() As String
        Get
            Return strCONN
        End Get
        Set(ByVal Value As String)
            strCONN = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns a whole DataSet despite the name. An empty SQL string gives Nothing without touching
    ''' the connection. On any error the query is tried once more on a reopened connection, and a
    ''' second failure gives Nothing.
    ''' </summary>
    Public Function ExecuteDataTable(ByVal SQL As String) As DataSet

        If SQL.Length = 0 Then Return Nothing

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Try
            ExecuteDataTable = MySqlHelper.ExecuteDataset(m_dbConn, SQL)
        Catch exp As Exception
            If m_dbConn Is Nothing Then
                m_dbConn = New MySqlConnection(g_dbConn.Conn)
            End If
            If m_dbConn.State = ConnectionState.Closed Then
                m_dbConn.Open()
            End If
            Try
                ExecuteDataTable = MySqlHelper.ExecuteDataset(m_dbConn, SQL)
            Catch exp2 As Exception
                ExecuteDataTable = Nothing
            End Try

        End Try


    End Function

    ''' <summary>
    ''' The returned reader stays open on the shared connection, so the caller must close it before
    ''' another command runs here, since the MySQL connector allows one open reader per connection.
    ''' The method retries once, like ExecuteDataTable, and gives Nothing after a second failure.
    ''' </summary>
    Public Function ExecuteReader(ByVal SQL As String) As MySqlDataReader
        If SQL.Length = 0 Then Return Nothing

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim errorOccurred As Boolean
        Dim cmd As New MySqlCommand(SQL, m_dbConn)

        Try
            ExecuteReader = cmd.ExecuteReader()
            errorOccurred = False
        Catch exp As Exception
            cmd.Dispose()
            If m_dbConn Is Nothing Then
                m_dbConn = New MySqlConnection(g_dbConn.Conn)
            End If
            If m_dbConn.State = ConnectionState.Closed Then
                m_dbConn.Open()
            End If
            cmd = New MySqlCommand(SQL, m_dbConn)
            Try
                ExecuteReader = cmd.ExecuteReader()

            Catch exp2 As Exception
                ExecuteReader = Nothing
            End Try

        End Try

    End Function
    ''' <summary>
    ''' Runs SQL with one blob parameter, named by Param and holding bdata, for writing binary data.
    ''' Any error, including a Nothing bdata, is caught and dropped, so the caller gets no sign of
    ''' failure.
    ''' </summary>
    Public Sub CommandExecute(ByVal SQL As String, ByVal Param As String, ByVal bdata() As Byte)
        Dim strParameterName As String
        Dim statParam As MySqlParameter
        Dim conn As System.ComponentModel.IContainer


        If SQL.Length = 0 Then Return

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim myCommand As New MySqlCommand()

        Try
            myCommand.CommandText = SQL


            strParameterName = Param
            statParam = New MySqlParameter(strParameterName, MySqlDbType.Blob, bdata.Length, ParameterDirection.Input _
             , False, 0, 0, Nothing, DataRowVersion.Current, bdata)

            myCommand.Parameters.Add(statParam)

            myCommand.Connection = m_dbConn
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()

        Catch exp As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns True after a query that ran, even one with no rows; in that case no file is created.
    ''' Return Nothing on a Boolean yields False, as does any error, after which the reader and
    ''' writer are closed.
    ''' </summary>
    Friend Function SaveAsXML(ByVal SQL As String, ByVal Filename As String) As Boolean
        If SQL.Length = 0 Then Return Nothing

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim cmd As New MySqlCommand(SQL, m_dbConn)
        Dim prowset As MySqlDataReader = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            prowset = cmd.ExecuteReader


            If prowset.Read Then
                ' Filename may hold %VAR% environment references; an existing file is overwritten,
                ' not appended to.
                sw = New System.IO.StreamWriter(System.Environment.ExpandEnvironmentVariables(Filename), False)
                sw.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
                sw.WriteLine("<dataroot>")
                Do
                    For i As Integer = 0 To prowset.FieldCount - 1
                        ' Names are encoded as valid XML names and values are URL-encoded so they
                        ' cannot break the markup: in a value a space becomes "+" and "<" becomes
                        ' "%3c". The fields of all rows are written as flat siblings under dataroot.
                        Dim fldname As String = XmlConvert.EncodeName(prowset.GetName(i))
                        sw.WriteLine("<" & fldname & ">" & System.Web.HttpUtility.UrlEncode(prowset.GetString(i)) & "</" & fldname & ">")
                    Next
                Loop While prowset.Read

                sw.WriteLine("</dataroot>")
                sw.Close()
                sw = Nothing
            End If
            prowset.Close()
            SaveAsXML = True
        Catch exp As Exception
            If prowset IsNot Nothing Then prowset.Close()
            Try
                If sw IsNot Nothing Then sw.Close()
            Catch
            End Try
        End Try
        cmd.Dispose()
    End Function

    ''' <summary>
    ''' Same flow as SaveAsXML: a header line of quoted column names, then one line per row, and no
    ''' file when the query gives no rows.
    ''' </summary>
    Friend Function SaveAsCSV(ByVal SQL As String, ByVal Filename As String) As Boolean
        If SQL.Length = 0 Then Return Nothing

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim cmd As New MySqlCommand(SQL, m_dbConn)
        Dim prowset As MySqlDataReader = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            prowset = cmd.ExecuteReader


            If prowset.Read Then
                sw = New System.IO.StreamWriter(System.Environment.ExpandEnvironmentVariables(Filename), False)
                Dim line As String = ""
                For i As Integer = 0 To prowset.FieldCount - 1
                    line &= """" & prowset.GetName(i) & ""","
                Next
                sw.WriteLine(line.TrimEnd(","))
                Do
                    line = ""

                    For i As Integer = 0 To prowset.FieldCount - 1
                        ' Commas become semicolons and double quotes become single quotes, so
                        ' every field can be wrapped in quotes without escaping; for example a,"b"
                        ' is written as "a;'b'". TrimEnd then drops the separator after the last
                        ' field.
                        line &= """" & prowset.GetString(i).Replace(",", ";").Replace("""", "'") & ""","
                    Next

                    sw.WriteLine(line.TrimEnd(","))

                Loop While prowset.Read

                sw.Close()
                sw = Nothing
            End If
            prowset.Close()
            SaveAsCSV = True
        Catch exp As Exception
            If prowset IsNot Nothing Then prowset.Close()
            Try
                If sw IsNot Nothing Then sw.Close()
            Catch
            End Try
        End Try
        cmd.Dispose()

    End Function
    ''' <summary>
    ''' Errors are logged with the name of the failing method and the SQL, and are not raised.
    ''' </summary>
    Public Sub Execute(ByVal SQL As String)
        If SQL.Length = 0 Then Return

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If

        Try
            MySqlHelper.ExecuteNonQuery(m_dbConn, SQL, Nothing)
        Catch exp As Exception
            g_Logger.LogEvent(exp.TargetSite.Name & " " & exp.Message & " " & SQL, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Gives the first column of the first row as a string. It returns NotFoundValue for empty SQL,
    ''' no row, NULL or any error. SByte results are widened to Int32 first so they come out as a
    ''' number. Under Option Strict Off, every other result is converted to String implicitly on
    ''' return.
    ''' </summary>
    Friend Function GetValue(ByVal sql As String, Optional ByVal NotFoundValue As String = "-9999") As String


        If sql.Length = 0 Then
            Return NotFoundValue
        End If

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Try
            Dim result As Object
            result = MySqlHelper.ExecuteScalar(m_dbConn, sql)


            If TypeOf result Is DBNull Or result Is Nothing Then
                Return NotFoundValue
            ElseIf TypeOf result Is SByte Then
                Return Convert.ToInt32(result)
            Else
                Return result

            End If
        Catch exp As Exception

            Return NotFoundValue
        End Try


    End Function

    ''' <summary>
    ''' Same as GetValue, but without the SByte step.
    ''' </summary>
    Friend Function GetSQL(ByVal sql As String, Optional ByVal NotFoundValue As String = "-9999") As String


        If sql.Length = 0 Then
            Return NotFoundValue
        End If

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Try
            Dim result As Object
            result = MySqlHelper.ExecuteScalar(m_dbConn, sql)

            If TypeOf result Is DBNull Or result Is Nothing Then
                Return NotFoundValue
            Else
                Return result
            End If

        Catch exp As Exception
            Return NotFoundValue
        End Try


    End Function

    ''' <summary>
    ''' Gives the first column of every row as strings, with NULL becoming "". The list is empty for
    ''' empty SQL, no rows or any error.
    ''' </summary>
    Friend Function GetValues(ByVal sql As String) As ArrayList
        GetValues = New ArrayList
        If sql.Length = 0 Then
            Return GetValues
        End If

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim pDataSet As DataSet

        Try
            pDataSet = MySqlHelper.ExecuteDataset(m_dbConn, sql)
            If Not pDataSet Is Nothing Then
                If pDataSet.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In pDataSet.Tables(0).Rows
                        If row.IsNull(0) Then
                            GetValues.Add("")
                        Else
                            GetValues.Add(row(0).ToString)
                        End If
                    Next
                End If
            End If

            pDataSet = Nothing
        Catch exp As Exception
            GetValues = New ArrayList
        End Try

    End Function

    ''' <summary>
    ''' Maps each column name to its value for the first row only, with NULL values becoming "".
    ''' </summary>
    Friend Function GetValuesTable(ByVal sql As String) As Hashtable
        GetValuesTable = New Hashtable
        If sql.Length = 0 Then
            Return GetValuesTable
        End If

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim pDataSet As DataSet

        Try
            pDataSet = MySqlHelper.ExecuteDataset(m_dbConn, sql)
            If Not pDataSet Is Nothing Then
                If pDataSet.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In pDataSet.Tables(0).Rows
                        For j As Integer = 0 To pDataSet.Tables(0).Columns.Count - 1
                            If row.IsNull(j) Then
                                GetValuesTable.Add(pDataSet.Tables(0).Columns(j).ColumnName, "")

                            Else
                                GetValuesTable.Add(pDataSet.Tables(0).Columns(j).ColumnName, row(j).ToString)
                            End If
                        Next
                        ' Leaves after the first row, so any later rows are ignored.
                        Exit For
                    Next
                End If
            End If

            pDataSet = Nothing
        Catch exp As Exception
            GetValuesTable = New Hashtable
        End Try

    End Function

    ''' <summary>
    ''' Reads a two-column result, taking the first column as key and the second as value. A
    ''' repeated key makes Hashtable.Add throw, and the catch then returns an empty table rather
    ''' than a partial one.
    ''' </summary>
    Friend Function GetRowsTable(ByVal sql As String) As Hashtable
        GetRowsTable = New Hashtable
        If sql.Length = 0 Then
            Return GetRowsTable
        End If

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If

        Dim pDataSet As DataSet

        Try
            pDataSet = MySqlHelper.ExecuteDataset(m_dbConn, sql)
            If Not pDataSet Is Nothing Then
                If pDataSet.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In pDataSet.Tables(0).Rows

                        If row.IsNull(1) Then
                            GetRowsTable.Add(row(0).ToString, "")

                        Else
                            GetRowsTable.Add(row(0).ToString, row(1).ToString)
                        End If

                    Next
                End If
            End If

            pDataSet = Nothing

        Catch exp As Exception
            GetRowsTable = New Hashtable
        End Try

    End Function


    ''' <summary>
    ''' Runs an insert-style statement and returns LAST_INSERT_ID. The id query must use the same
    ''' connection, since MySQL keeps that id per connection. Either failure is logged and gives
    ''' -9999; an id query that returns no row gives 0.
    ''' </summary>
    Friend Function ExecuteSQLL(ByVal sql As String) As Integer
        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Dim cmd As New MySqlCommand(sql, m_dbConn)
        Dim pReader As MySqlDataReader

        Try
            cmd.ExecuteNonQuery()

        Catch exp As Exception
            g_Logger.LogEvent("ERR " & exp.Message & " " & Err.Description, Nothing)
            ExecuteSQLL = -9999
            Exit Function
        End Try

        cmd = New MySqlCommand("Select LAST_INSERT_ID();", m_dbConn)
        Try
            pReader = cmd.ExecuteReader()


            If pReader.Read Then
                ExecuteSQLL = pReader.GetInt32(0)
            End If
            pReader.Close()
        Catch exp As Exception
            g_Logger.LogEvent("ERR " & exp.Message & " " & Err.Description, Nothing)
            ExecuteSQLL = -9999
            Exit Function
        End Try
        cmd.Dispose()
    End Function
    ''' <summary>
    ''' Goes through MySqlHelper with strCONN, so the row is fetched on a connection of its own, not
    ''' on m_dbConn. It maps each column name to its raw value, with DBNull kept, for the first row;
    ''' it gives Nothing when there is no row or on any error.
    ''' </summary>
    Friend Function getRowSet(ByVal sql As String) As Hashtable

        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Try
            Dim prow As DataRow = MySqlHelper.ExecuteDataRow(strCONN, sql, Nothing)
            If prow Is Nothing Then Return Nothing
            getRowSet = New Hashtable
            For i As Integer = 0 To prow.Table.Columns.Count - 1
                getRowSet.Add(prow.Table.Columns(i).ColumnName, prow(i))

            Next
        Catch exp As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The forms of ExecuteDataTable, GetValue and Execute for SQL that takes its values as
    ''' parameters, named in the text as @name. Errors are logged; the query then gives Nothing,
    ''' NotFoundValue or no change.
    ''' </summary>
    Friend Function ExecuteDataTable(ByVal SQL As String, ByVal ParamArray Params() As MySqlParameter) As DataSet
        Try
            ' OpenConn supplies the shared connection; the parameters bind values to the @name
            ' markers instead of pasting them into the SQL.
            Return MySqlHelper.ExecuteDataset(OpenConn(), SQL, Params)
        Catch exp As Exception
            g_Logger.LogEvent(exp.Message & " " & SQL, Nothing)
            Return Nothing
        End Try
    End Function

    Friend Function GetValue(ByVal SQL As String, ByVal NotFoundValue As String, ByVal ParamArray Params() As MySqlParameter) As String
        Try
            Dim result As Object = MySqlHelper.ExecuteScalar(OpenConn(), SQL, Params)
            If result Is Nothing OrElse TypeOf result Is DBNull Then Return NotFoundValue
            ' Unlike the older GetValue, every result type is turned into text with ToString.
            Return result.ToString
        Catch exp As Exception
            g_Logger.LogEvent(exp.Message & " " & SQL, Nothing)
            Return NotFoundValue
        End Try
    End Function

    Friend Sub Execute(ByVal SQL As String, ByVal ParamArray Params() As MySqlParameter)
        Try
            MySqlHelper.ExecuteNonQuery(OpenConn(), SQL, Params)
        Catch exp As Exception
            g_Logger.LogEvent(exp.Message & " " & SQL, Nothing)
        End Try
    End Sub

    ''' <summary>The connection, opened (and made first where there is none).</summary>
    Friend Function OpenConn() As MySqlConnection
        If m_dbConn Is Nothing Then
            m_dbConn = New MySqlConnection(g_dbConn.Conn)
        End If
        If m_dbConn.State = ConnectionState.Closed Then
            m_dbConn.Open()
        End If
        Return m_dbConn
    End Function

    ''' <summary>
    ''' Ends the shared connection, and a later query on the same object builds a new one from
    ''' g_dbConn.Conn. Close must not be called again before a query has rebuilt the connection,
    ''' because m_dbConn is Nothing until then.
    ''' </summary>
    Public Sub Close()

        m_dbConn.Close()
        m_dbConn.Dispose()
        m_dbConn = Nothing

    End Sub

End Class
