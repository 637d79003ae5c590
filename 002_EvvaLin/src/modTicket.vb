Imports MySql.Data.MySqlClient

''' <summary>
''' Tickets and ticket items, shared by the site and the control center: each call works on the
''' connection that the caller passes.
''' </summary>
Module modTicket
    ''' <summary>
    ''' Opens a ticket and returns its TicketID. With a UserID it is open (Status 2) and owned by
    ''' that user, else new (Status 1). Level is the ticket level that technicians' TicketLevel
    ''' is compared with.
    ''' </summary>
    Friend Function CreateTicket(ByVal ClientID As Integer, ByVal ComputerID As Integer, ByVal ProjectID As Integer, ByVal Email As String, ByVal CC As String, ByVal Subject As String, ByVal Priority As Integer, ByVal conn As MySqlConnection, ByVal Level As Integer, ByVal UserID As Integer) As Integer
        Using cmd As New MySqlCommand("Insert Into tickets (ClientID,ComputerID,ProjectID,UserID,Status,Subject,Priority,StartedDate,ContactDate,UpdateDate,RequestorEmail,CCEmail,Level) " &
                                      "Values(@ClientID,@ComputerID,@ProjectID,@UserID,@Status,@Subject,@Priority,NOW(),NOW(),NOW(),@Email,@CC,@Level)", conn)
            cmd.Parameters.AddWithValue("@ClientID", ClientID)
            cmd.Parameters.AddWithValue("@ComputerID", ComputerID)
            cmd.Parameters.AddWithValue("@ProjectID", ProjectID)
            cmd.Parameters.AddWithValue("@UserID", UserID)
            cmd.Parameters.AddWithValue("@Status", IIf(UserID > 0, 2, 1))
            cmd.Parameters.AddWithValue("@Subject", Subject)
            cmd.Parameters.AddWithValue("@Priority", Priority)
            cmd.Parameters.AddWithValue("@Email", Email)
            cmd.Parameters.AddWithValue("@CC", CC)
            cmd.Parameters.AddWithValue("@Level", Level)
            cmd.ExecuteNonQuery()
            Return CInt(cmd.LastInsertedId)
        End Using
    End Function

    ''' <summary>
    ''' Adds an item to a ticket and returns its TicketDataID. FileName, when given, is a file
    ''' stored as the item's attachment (FileData, when given, holds its bytes), its name marked
    ''' in the text after "&lt;-Attachment-&gt;". Minutes above zero also book a time slip. A take or
    ''' reassign (DataType 5, 4) gives the ticket to UserID and opens it; a finish (6) completes it;
    ''' an escalation (10) raises its Level, into the next technicians' queue.
    ''' Headers is passed empty by every caller.
    ''' </summary>
    Friend Function CreateTicketItem(ByVal TicketID As Integer, ByVal DataType As Integer, ByVal Data As String, ByVal FileName As String, ByVal UserID As Integer, ByVal ClientID As Integer, ByVal Minutes As Integer, ByVal conn As MySqlConnection, ByVal FileData As Byte(), ByVal Address As String, ByVal Headers As String, ByVal TimeCategory As Integer) As Integer
        Dim TicketDataID As Integer
        If FileName <> "" Then
            If FileData Is Nothing Then FileData = IO.File.ReadAllBytes(FileName)
            Data &= vbCrLf & "<-Attachment->" & vbCrLf & IO.Path.GetFileName(FileName) & vbCrLf
        End If
        Using cmd As New MySqlCommand("Insert Into ticketdata (TicketID,DataType,Data,Attachment,Address,UserID,TicketDataDate) Values(@TicketID,@DataType,@Data,@Attachment,@Address,@UserID,NOW())", conn)
            cmd.Parameters.AddWithValue("@TicketID", TicketID)
            cmd.Parameters.AddWithValue("@DataType", DataType)
            cmd.Parameters.AddWithValue("@Data", Data)
            cmd.Parameters.AddWithValue("@Attachment", If(FileData, New Byte() {}))
            cmd.Parameters.AddWithValue("@Address", Address)
            cmd.Parameters.AddWithValue("@UserID", UserID)
            cmd.ExecuteNonQuery()
            TicketDataID = CInt(cmd.LastInsertedId)
        End Using
        Dim strUpdate As String = "UpdateDate=NOW()"
        If DataType = 4 Or DataType = 5 Then strUpdate &= ",UserID=@UserID,Status=2"
        If DataType = 6 Then strUpdate &= ",Status=4"
        If DataType = 10 Then strUpdate &= ",Level=Level+1"
        Using cmd As New MySqlCommand("Update tickets Set " & strUpdate & " Where TicketID=@TicketID", conn)
            cmd.Parameters.AddWithValue("@UserID", UserID)
            cmd.Parameters.AddWithValue("@TicketID", TicketID)
            cmd.ExecuteNonQuery()
        End Using
        If Minutes > 0 Then
            Using cmd As New MySqlCommand("Insert Into timeslips (UserID,TicketID,ClientID,Hours,Mins,Date,Description,Category) Values(@UserID,@TicketID,@ClientID,@Hours,@Mins,NOW(),@Description,@Category)", conn)
                cmd.Parameters.AddWithValue("@UserID", UserID)
                cmd.Parameters.AddWithValue("@TicketID", TicketID)
                cmd.Parameters.AddWithValue("@ClientID", ClientID)
                cmd.Parameters.AddWithValue("@Hours", Minutes \ 60)
                cmd.Parameters.AddWithValue("@Mins", Minutes Mod 60)
                cmd.Parameters.AddWithValue("@Description", Data)
                cmd.Parameters.AddWithValue("@Category", TimeCategory)
                cmd.ExecuteNonQuery()
            End Using
        End If
        Return TicketDataID
    End Function

    ''' <summary>Stores the file at FullPathName as the attachment of ticket item TicketDataID.</summary>
    Friend Sub UpdateAttachment(ByVal FullPathName As String, ByVal TicketDataID As Integer, ByVal conn As MySqlConnection)
        Using cmd As New MySqlCommand("Update ticketdata Set Attachment=@Attachment Where TicketDataID=@TicketDataID", conn)
            cmd.Parameters.AddWithValue("@Attachment", IO.File.ReadAllBytes(FullPathName))
            cmd.Parameters.AddWithValue("@TicketDataID", TicketDataID)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
