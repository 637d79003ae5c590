Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Outlook tasks and appointments for tickets. g_configOutlook: (0) the system mailbox, (1) show
''' the item instead of saving it, (2) appointments and (9) tasks in the system mailbox.
''' </summary>
Module modOutlook

    ''' <summary>A task; DueDate Date.MinValue for none.</summary>
    Friend Sub CreateCustomTaskItem(ByVal Subject As String, ByVal DueDate As Date, ByVal Body As String)
        Dim oTask As Outlook.TaskItem = CType(NewItem(Outlook.OlItemType.olTaskItem, Outlook.OlDefaultFolders.olFolderTasks, 9), Outlook.TaskItem)
        oTask.Subject = Subject
        oTask.Body = Body
        If DueDate <> Date.MinValue Then oTask.DueDate = DueDate
        If CBool(g_configOutlook(1)) Then oTask.Display() Else oTask.Save()
    End Sub

    ''' <summary>
    ''' An hour's appointment at Location; as a meeting, the invitations go to Attendees
    ''' (separated by ";").
    ''' </summary>
    Friend Sub CreateAppointmentItem(ByVal Subject As String, ByVal Start As Date, ByVal Body As String, ByVal Location As String, ByVal Attendees As String, ByVal Meeting As Boolean)
        Dim oAppt As Outlook.AppointmentItem = CType(NewItem(Outlook.OlItemType.olAppointmentItem, Outlook.OlDefaultFolders.olFolderCalendar, 2), Outlook.AppointmentItem)
        oAppt.Subject = Subject
        oAppt.Start = Start
        oAppt.Duration = 60
        oAppt.Body = Body
        oAppt.Location = Location
        If Meeting Then
            oAppt.MeetingStatus = Outlook.OlMeetingStatus.olMeeting
            oAppt.RequiredAttendees = Attendees
            oAppt.Send()
        ElseIf CBool(g_configOutlook(1)) Then
            oAppt.Display()
        Else
            oAppt.Save()
        End If
    End Sub

    ''' <summary>A new item, in the system mailbox when the setting at SystemFlag says so.</summary>
    Private Function NewItem(ByVal ItemType As Outlook.OlItemType, ByVal Folder As Outlook.OlDefaultFolders, ByVal SystemFlag As Integer) As Object
        Dim app As New Outlook.Application
        If CBool(g_configOutlook(SystemFlag)) AndAlso g_configOutlook(0).ToString <> "" Then
            Dim ns As Outlook.NameSpace = app.GetNamespace("MAPI")
            Return ns.GetSharedDefaultFolder(ns.CreateRecipient(g_configOutlook(0).ToString), Folder).Items.Add(ItemType)
        End If
        Return app.CreateItem(ItemType)
    End Function

End Module
