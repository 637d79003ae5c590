' Stand-in for Outlook automation, a mail and calendar program that can't be had here: tasks and
' appointments are kept as iCalendar files, one folder per mailbox under the user's local
' application data (Outlook\<mailbox>\Tasks, \Calendar; invitations sent go to \Outbox), and
' Display opens the file with the program the system has for it. Only the members that the
' control center uses.
Public Enum OlItemType
    olAppointmentItem = 1
    olTaskItem = 3
End Enum

Public Enum OlDefaultFolders
    olFolderCalendar = 9
    olFolderTasks = 13
End Enum

Public Enum OlMeetingStatus
    olNonMeeting = 0
    olMeeting = 1
End Enum

Public Class Application
    ''' <summary>
    ''' Type is ignored here; Outlook itself supports only "MAPI".
    ''' </summary>
    Public Function GetNamespace(ByVal Type As String) As [NameSpace]
        Return New [NameSpace]
    End Function

    ''' <summary>A new item in the default folder of the user's own mailbox.</summary>
    Public Function CreateItem(ByVal ItemType As OlItemType) As Object
        Dim folder As OlDefaultFolders = If(ItemType = OlItemType.olTaskItem, OlDefaultFolders.olFolderTasks, OlDefaultFolders.olFolderCalendar)
        Return GetNamespace("MAPI").GetDefaultFolder(folder).Items.Add(ItemType)
    End Function
End Class

Public Class [NameSpace]
    Public Function CreateRecipient(ByVal Name As String) As Recipient
        Return New Recipient(Name)
    End Function

    Public Function GetDefaultFolder(ByVal Folder As OlDefaultFolders) As MAPIFolder
        Return New MAPIFolder(Environment.UserName, Folder)
    End Function

    ''' <summary>A default folder of another mailbox, such as a shared system mailbox.</summary>
    Public Function GetSharedDefaultFolder(ByVal Owner As Recipient, ByVal Folder As OlDefaultFolders) As MAPIFolder
        ' The mailbox is only a folder name here: no recipient is resolved and no access is
        ' checked, as Outlook does.
        Return New MAPIFolder(Owner.Name, Folder)
    End Function
End Class

Public Class Recipient
    Public ReadOnly Property Name As String

    Public Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub
End Class

Public Class MAPIFolder
    Public ReadOnly Property Items As Items

    Public Sub New(ByVal Mailbox As String, ByVal Folder As OlDefaultFolders)
        Items = New Items(Mailbox, If(Folder = OlDefaultFolders.olFolderTasks, "Tasks", "Calendar"))
    End Sub
End Class

Public Class Items
    Private ReadOnly m_Mailbox As String
    Private ReadOnly m_Folder As String

    Public Sub New(ByVal Mailbox As String, ByVal Folder As String)
        m_Mailbox = Mailbox
        m_Folder = Folder
    End Sub

    ''' <summary>
    ''' Items here can only Add; nothing saved before can be read back or enumerated.
    ''' </summary>
    Public Function Add(ByVal ItemType As OlItemType) As Object
        If ItemType = OlItemType.olTaskItem Then Return New TaskItem(m_Mailbox, m_Folder)
        Return New AppointmentItem(m_Mailbox, m_Folder)
    End Function
End Class

''' <summary>What tasks and appointments share: where they are stored and how.</summary>
Public MustInherit Class OutlookItem
    Private ReadOnly m_Mailbox As String
    Private ReadOnly m_Folder As String
    Private ReadOnly m_UID As String = Guid.NewGuid.ToString
    Public Property Subject As String = ""
    Public Property Body As String = ""

    Protected Sub New(ByVal Mailbox As String, ByVal Folder As String)
        m_Mailbox = Mailbox
        m_Folder = Folder
    End Sub

    ''' <summary>The VTODO or VEVENT lines of the item.</summary>
    Protected MustOverride Function Component() As String

    Protected Shared Function ICalText(ByVal Text As String) As String
        Return Text.Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
    End Function

    Protected Shared Function ICalDate(ByVal Value As Date) As String
        Return Value.ToString("yyyyMMdd'T'HHmmss")
    End Function

    Protected Function Write(ByVal Folder As String) As String
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Outlook", m_Mailbox, Folder)
        IO.Directory.CreateDirectory(strFolder)
        Dim strFile As String = IO.Path.Combine(strFolder, m_UID & ".ics")
        IO.File.WriteAllText(strFile, "BEGIN:VCALENDAR" & vbCrLf & "VERSION:2.0" & vbCrLf & "PRODID:Outlook stand-in" & vbCrLf & _
                             Component() & "UID:" & m_UID & vbCrLf & "SUMMARY:" & ICalText(Subject) & vbCrLf & "DESCRIPTION:" & ICalText(Body) & vbCrLf & _
                             If(TypeOf Me Is TaskItem, "END:VTODO", "END:VEVENT") & vbCrLf & "END:VCALENDAR" & vbCrLf)
        Return strFile
    End Function

    Public Sub Save()
        Write(m_Folder)
    End Sub

    ''' <summary>
    ''' Unlike Outlook, which shows the item in a window without saving it, Display here first
    ''' writes the .ics file, then opens it.
    ''' </summary>
    Public Sub Display()
        Process.Start(New ProcessStartInfo(Write(m_Folder)) With {.UseShellExecute = True})
    End Sub
End Class

Public Class TaskItem
    Inherits OutlookItem
    Public Property DueDate As Date = #1/1/4501#

    Friend Sub New(ByVal Mailbox As String, ByVal Folder As String)
        MyBase.New(Mailbox, Folder)
    End Sub

    Protected Overrides Function Component() As String
        Return "BEGIN:VTODO" & vbCrLf & If(DueDate.Year < 4501, "DUE:" & ICalDate(DueDate) & vbCrLf, "")
    End Function
End Class

Public Class AppointmentItem
    Inherits OutlookItem
    Public Property Start As Date = Now
    ''' <summary>Minutes.</summary>
    Public Property Duration As Integer = 30
    Public Property Location As String = ""
    Public Property RequiredAttendees As String = ""
    Public Property MeetingStatus As OlMeetingStatus = OlMeetingStatus.olNonMeeting

    Friend Sub New(ByVal Mailbox As String, ByVal Folder As String)
        MyBase.New(Mailbox, Folder)
    End Sub

    Protected Overrides Function Component() As String
        Dim sb As New Text.StringBuilder("BEGIN:VEVENT" & vbCrLf)
        sb.Append("DTSTART:").Append(ICalDate(Start)).Append(vbCrLf)
        sb.Append("DTEND:").Append(ICalDate(Start.AddMinutes(Duration))).Append(vbCrLf)
        sb.Append("LOCATION:").Append(ICalText(Location)).Append(vbCrLf)
        If MeetingStatus = OlMeetingStatus.olMeeting Then
            For Each strAttendee As String In RequiredAttendees.Split(";"c)
                If strAttendee.Trim <> "" Then sb.Append("ATTENDEE:mailto:").Append(strAttendee.Trim).Append(vbCrLf)
            Next
        End If
        Return sb.ToString
    End Function

    ''' <summary>Saves the meeting and puts its invitation in the Outbox.</summary>
    Public Sub Send()
        ' No invitation is sent: the meeting goes to the Calendar file and a copy to Outbox, where
        ' Outlook would mail it to the attendees.
        Save()
        Write("Outbox")
    End Sub
End Class
