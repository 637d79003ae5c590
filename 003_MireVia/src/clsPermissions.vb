Imports MySql.Data.MySqlClient

''' <summary>
''' What the logged-in technician may do, read once from his users row. users.Permissions holds
''' one hex digit per modEnums.Permissions member (digit value - 1): bit 1 read, 2 update, 4 insert,
''' 8 delete; a missing digit grants nothing.
''' </summary>
Friend Class clsPermissions
    ''' <summary>
    ''' Starts empty, so a name with no users row grants nothing: Digit returns 0 for every
    ''' permission.
    ''' </summary>
    Private m_Permissions As String = ""
    Private m_UserID As Integer
    Private m_Clients As String = ""
    Private m_SecClients As String = ""
    Private m_NewTickets, m_TicketLevel, m_CommandLevel, m_AuditLevel As Integer
    Private m_TicketRouter, m_Supervisor, m_LogoutReport As Boolean

    ''' <summary>
    ''' The name is passed as a query parameter, and a Nothing UserName is searched as the empty
    ''' string.
    ''' </summary>
    Public Sub New(ByVal UserName As String, ByRef objdb As db)
        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset(objdb.OpenConn(), _
            "Select UserID,ClientID,Secondary,Permissions,NewTickets,TicketLevel,CommandLevel,AuditLevel,TicketRouter,Manager,LogoutReport From users Where Name=@Name", _
            New MySqlParameter("@Name", If(UserName, ""))).Tables(0).Rows
        ' With no matching row, every field keeps its default: UserID 0, empty client lists, zero
        ' levels and all flags False.
        If rows.Count = 0 Then Exit Sub
        Dim row As DataRow = rows(0)
        m_UserID = CInt(row("UserID"))
        m_Clients = row("ClientID").ToString
        m_SecClients = row("Secondary").ToString
        m_Permissions = row("Permissions").ToString
        ' CInt throws on a NULL column, so each of these integer columns must hold a value for
        ' construction to succeed.
        m_NewTickets = CInt(row("NewTickets"))
        m_TicketLevel = CInt(row("TicketLevel"))
        m_CommandLevel = CInt(row("CommandLevel"))
        m_AuditLevel = CInt(row("AuditLevel"))
        ' Any nonzero value in a flag column counts as True.
        m_TicketRouter = CInt(row("TicketRouter")) <> 0
        m_Supervisor = CInt(row("Manager")) <> 0
        m_LogoutReport = CInt(row("LogoutReport")) <> 0
    End Sub

    Private Function Digit(ByVal Permission As modEnums.Permissions) As Integer
        ' Enum value 1 reads the first character. For example, with Permissions "3F1": value 1
        ' gives 3 (read and update), value 2 gives F = 15, and value 3 gives 1 (read only). Value
        ' 4 gives 0 because position 3 is past the end.
        Dim intPos As Integer = CInt(Permission) - 1
        If intPos < 0 OrElse intPos >= m_Permissions.Length Then Return 0
        ' This parses one character in base 16. A character that is not a hex digit makes
        ' Convert.ToInt32 throw a FormatException.
        Return Convert.ToInt32(m_Permissions.Substring(intPos, 1), 16)
    End Function

    Friend Function AccessRead(ByVal Permission As modEnums.Permissions) As Boolean
        ' Each Access function tests one bit of the same digit, so rights combine freely; digit 5,
        ' for example, grants read and insert only.
        Return (Digit(Permission) And 1) <> 0
    End Function

    Friend Function AccessUpdate(ByVal Permission As modEnums.Permissions) As Boolean
        Return (Digit(Permission) And 2) <> 0
    End Function

    Friend Function AccessInsert(ByVal Permission As modEnums.Permissions) As Boolean
        Return (Digit(Permission) And 4) <> 0
    End Function

    Friend Function AccessDelete(ByVal Permission As modEnums.Permissions) As Boolean
        Return (Digit(Permission) And 8) <> 0
    End Function

    ''' <summary>Read, update, insert and delete together.</summary>
    Friend Function AccessAll(ByVal Permission As modEnums.Permissions) As Boolean
        ' Only F (15) passes here. E, which holds every right but read, returns False.
        Return Digit(Permission) = 15
    End Function

    Friend ReadOnly Property UserID() As Integer
        Get
            Return m_UserID
        End Get
    End Property

    ''' <summary>users.ClientID: the technician's clients as "3,7,", "0," for all.</summary>
    Friend ReadOnly Property Clients() As String
        Get
            Return m_Clients
        End Get
    End Property

    ''' <summary>users.Secondary: further clients, in the same form.</summary>
    Friend ReadOnly Property SecClients() As String
        Get
            Return m_SecClients
        End Get
    End Property

    ''' <summary>users.NewTickets: how many new tickets the queue shows at once, 0 for no limit.</summary>
    Friend ReadOnly Property NewTickets() As Integer
        Get
            Return m_NewTickets
        End Get
    End Property

    ''' <summary>
    ''' These are the raw users column values as read in the constructor. Nothing re-reads the row,
    ''' so changes in the users table show only in a new instance.
    ''' </summary>
    Friend ReadOnly Property TicketLevel() As Integer
        Get
            Return m_TicketLevel
        End Get
    End Property

    Friend ReadOnly Property CommandLevel() As Integer
        Get
            Return m_CommandLevel
        End Get
    End Property

    Friend ReadOnly Property AuditLevel() As Integer
        Get
            Return m_AuditLevel
        End Get
    End Property

    Friend ReadOnly Property TicketRouter() As Boolean
        Get
            Return m_TicketRouter
        End Get
    End Property

    ''' <summary>users.Manager: sees the tickets of every level up to his own.</summary>
    Friend ReadOnly Property Supervisor() As Boolean
        Get
            Return m_Supervisor
        End Get
    End Property

    Friend ReadOnly Property LogoutReport() As Boolean
        Get
            Return m_LogoutReport
        End Get
    End Property
End Class
