''' <summary>
''' The control center's enumerations. Values that are stored in the database (permission digits,
''' ticket item types, ticket states, audit actions, agent settings, command IDs) keep the numbers
''' that the SQL literals in the forms use.
''' </summary>
Module modEnums

    Friend Enum FormatStringType
        ToLowerUpperFirst = 0
        URLEncode
        RemoveBadChar
        RemoveFormatingChar
    End Enum

    ''' <summary>
    ''' One hex digit of users.Permissions and groups.Permissions per member, at position value - 1;
    ''' bits 1 Read, 2 Update, 4 Insert, 8 Delete. Groups at digit 12 with bit 2 marks a super admin.
    ''' </summary>
    Friend Enum Permissions
        Agents = 1
        Alerts
        AllElse
        AutoStartupDefs
        AvailableApps
        Commands
        Computers
        ComputersHistory
        Config
        Contacts
        Documents
        ExtraField
        Groups
        Links
        NetworkDevices
        Passwords
        Projects
        Reports
        Routers
        Schedule
        Scheduledcommands
        Smartattributenames
        Tickets
        Timeslips
        Users
        VirusScanners
    End Enum

    ''' <summary>
    ''' The commands the agents carry out, as stored in commands.Command; getCommands turns the names
    ''' into g_Commands. Custom commands use IDs from 500 up.
    ''' </summary>
    Friend Enum RemoteCommandIDs
        Execute = 2
        RemoteControl = 3
        UpdateAgent = 6
        UpdateEventLogs = 16
        HardwareInventory = 17
        UpdateProcesses = 18
        SoftwareInventory = 21
        SetRegistry = 24
        RunAgent = 25
        PushAgent = 26
        RemoveStartupItem = 27
        DeleteStartupFileAtBoot = 28
        RestartService = 58
        LogoffUser = 67
        Reboot = 68
        UpdateServices = 83
        DeleteAgent = 85
        Defragment = 86
        ScanDrive = 87
        RemoteControlOff = 91
        CleanTempFiles = 204
        Ping = 206
        TraceRoute = 207
        ErrorLogs = 299
    End Enum

    ''' <summary>Commands that frmNetDevice sends by name; the values are RemoteCommandIDs.</summary>
    Friend Enum Commands
        PushAgent = RemoteCommandIDs.PushAgent
    End Enum

    ''' <summary>agents.Comparor: stored as the 1-based list position, negated for "not".</summary>
    Friend Enum Comparors
        eq = 1
        ne
        gt
        lt
        ct
        at
    End Enum

    <Flags()> Friend Enum AlertAction
        RaiseAlert = 1
        Email = 2
        Pager = 4
        Voice = 8
        Fax = 16
        Print = 32
        File = 64
        Messenger = 128
        InstantMsg = 256
    End Enum

    ''' <summary>agents.AlertStyle.</summary>
    Friend Enum AlertStyles
        NotRepeated = 0
        RunsRepeated = 1
    End Enum

    ''' <summary>
    ''' h_users.AuditAction and auditactions.ActionID; clsAuditing.ActionType holds 1 LogIn and
    ''' 2 LogOut, and the forms write 8 for a new time slip.
    ''' </summary>
    Friend Enum AuditCat
        Pulled = 3
        Escalated = 4
        Deleted = 5
        CreateTicketItem = 6
        Reassigned = 7
    End Enum

    ''' <summary>ticketdata.DataType, the TicketDataID of table ticketdatatypes.</summary>
    Friend Enum TicketDataTypes
        Reply = 2
        Comment = 3
        Pulled_Force = 4
        Pulled_Assigned = 5
        Completed = 6
        AddChiveTimeItemLeftNote = 9
        Escalated = 10
    End Enum

    ''' <summary>tickets.Status; AllTickets is no status, so "Status&lt;&gt;AllTickets" lists them all.</summary>
    Friend Enum ToolBarTicket
        AllTickets = 0
        NewTickets = 1
        OpenTickets = 2
        Stalled = 3
        Completed = 4
    End Enum

    ''' <summary>Network map levels; AgentIP is the scan level of the agents' server.</summary>
    Friend Enum ScanType
        AgentIP = 0
    End Enum

    ''' <summary>Network map pictures: network.Picture and the Icons() index of modNetMap.</summary>
    Friend Enum OSType
        Win95 = 0
        WinNT = 1
        Win2k = 2
        WinXPHome = 3
        WinXPPro = 4
        Server = 5
        EvvaLinServer = 6
        Other = 7
        Switch = 8
        Hub = 9
        Router = 10
        Cisco = 11
        Internet = 12
        RouterName = 10
    End Enum

End Module
