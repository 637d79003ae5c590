''' <summary>Dataserver.aspx, the agents' protocol, over HTTP against the served site.</summary>
Public Class DataserverTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this is read from config before every test;
    ''' the tests expect replies to end with it.
    ''' </summary>
    Private ReadOnly Version As String = Agent.Scalar("Select CONCAT(MajorVersion,'.',MinorVersion) From config")

    <Fact>
    Public Sub StatusUpdatesTheComputerAndItsAgents()
        ' Each Agent inserts its own client, location and computer, so the queries below, filtered
        ' by its IDs, see only this test's rows.
        Dim pc As New Agent
        ' The agent starts with ComputerID 0; listing its ID in netm ("id,") is what the test
        ' expects to move it onto this computer.
        Dim online As Integer = Agent.Insert("Insert Into agents (Name,ComputerID) Values('test',0)")
        ' The h_agents row is pushed 60 seconds into the past, which is why Checks is expected to
        ' reach at least 60 below; Insert's returned ID is meaningless for an Update and is
        ' dropped.
        Agent.Insert("Update h_agents Set LastSuccessDate=NOW() - INTERVAL 60 SECOND Where AgentID=@0", online)
        Dim reply As String() = pc.Send(1, "f=4&u=jdoe&cpu=12&tm=2048&Mem=1000&lic=Office&IP=192.168.1.20&netm=" & online & ",&netmf=")
        ' The reply is split at "|||" into three parts: two empty ones, then the version.
        Assert.Equal({"", "", Version}, reply)
        Assert.Equal("4.3.3|4|jdoe|12|2048|1000|Office|192.168.1.20|127.0.0.1", Agent.Scalar("Select CONCAT_WS('|',ServiceVersion,Flags,Username,CPUUsage,TotalMemory,MemoryAvail,LicensesInUse,LocalAddress,RouterAddress) From computers Where ComputerID=@0", pc.ComputerID))
        Assert.Equal(pc.ComputerID.ToString, Agent.Scalar("Select ComputerID From agents Where AgentID=@0", online))
        Assert.True(CInt(Agent.Scalar("Select Checks From h_agents Where AgentID=@0", online)) >= 60)
    End Sub

    <Fact>
    Public Sub QueuedCommandsAreHandedOutOnce()
        Dim pc As New Agent
        Dim first As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Parameters) Values(@0,17,'hw')", pc.ComputerID)
        Dim second As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Parameters) Values(@0,18,'')", pc.ComputerID)
        Dim reply As String() = pc.Send(1, "f=0")
        ' Part 1 holds the compressed queue, with each command written as
        ' ID*!*number*!*parameters!|!, in insert order and with an empty parameter kept as an
        ' empty field.
        Assert.Equal(first & "*!*17*!*hw!|!" & second & "*!*18*!*!|!", Uncompress(reply(1)))
        Assert.Equal("2,2", Agent.Scalar("Select GROUP_CONCAT(Status) From commands Where ComputerID=@0", pc.ComputerID))
        ' A second poll gets an empty part 1 because both commands are now status 2, so each
        ' queued command is handed out only once.
        Assert.Equal("", pc.Send(1, "f=0")(1))
    End Sub

    ''' <summary>
    ''' E is the exit code, D the command's ID, R its command number and O the compressed output.
    ''' Exit 0 with output "done" gives status 3 and stores "done"; exit 2 with no output gives
    ''' status 4 and "ERR".
    ''' </summary>
    <Theory>
    <InlineData("0", "done", 3, "done")>
    <InlineData("2", "", 4, "ERR")>
    Public Sub CommandResultFinishesTheCommand(ByVal ExitCode As String, ByVal Output As String, ByVal Status As Integer, ByVal Stored As String)
        Dim pc As New Agent
        Dim cmd As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Status) Values(@0,17,2)", pc.ComputerID)
        Dim fields As String = "E=" & ExitCode & "&D=" & cmd & "&R=17" & If(Output = "", "", "&O=" & Web.HttpUtility.UrlEncode(Compress(Output)))
        Assert.Equal(Version, pc.Send(2, fields)(2))
        Assert.Equal(Status & "|" & Stored, Agent.Scalar("Select CONCAT(Status,'|',Output) From commands Where CmdID=@0", cmd))
    End Sub

    <Fact>
    Public Sub ErrorLogOutputGoesToErrorLogs()
        Dim pc As New Agent
        ' For command 299 the test expects the output to land in errorlogs, while the command row
        ' gets status 3 and "OK" in place of the output.
        Dim cmd As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Status) Values(@0,299,2)", pc.ComputerID)
        pc.Send(2, "E=0&D=" & cmd & "&R=299&O=" & Web.HttpUtility.UrlEncode(Compress("disk full")))
        Assert.Equal("disk full", Agent.Scalar("Select Data From errorlogs Where ComputerID=@0", pc.ComputerID))
        Assert.Equal("3|OK", Agent.Scalar("Select CONCAT(Status,'|',Output) From commands Where CmdID=@0", cmd))
    End Sub

    <Fact>
    Public Sub InstalledAndRemovedAppsKeepTheOtherIDsOfTheList()
        Dim pc As New Agent
        ' The list starts as "15,". Command 3 with output 5 must append, giving "15,5,"; command
        ' 91 with the same output must then remove 5, giving "15,". The second pass relies on the
        ' first, so the loop order matters.
        Agent.Insert("Update computers Set DistributedApps='15,' Where ComputerID=@0", pc.ComputerID)
        For Each Result As String In {"3", "91"}
            Dim cmd As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Status) Values(@0," & Result & ",2)", pc.ComputerID)
            pc.Send(2, "E=0&D=" & cmd & "&R=" & Result & "&O=" & Web.HttpUtility.UrlEncode(Compress("5")))
            Assert.Equal(If(Result = "3", "15,5,", "15,"), Agent.Scalar("Select DistributedApps From computers Where ComputerID=@0", pc.ComputerID))
        Next
    End Sub

    <Fact>
    Public Sub CommandResultWithoutRLeavesTheCommandOpen()
        Dim pc As New Agent
        Dim cmd As Integer = Agent.Insert("Insert Into commands (ComputerID,Command,Status) Values(@0,17,2)", pc.ComputerID)
        ' Without R the reply still carries the version, but the command keeps status 2.
        Assert.Equal(Version, pc.Send(2, "E=0&D=" & cmd)(2))
        Assert.Equal("2", Agent.Scalar("Select Status From commands Where CmdID=@0", cmd))
    End Sub

    <Fact>
    Public Sub DriveInventoryEchoesNewDriveIDs()
        Dim pc As New Agent
        ' Drive fields carry the suffix 1 for the first drive; %5c is a backslash. In di1, after
        ' the "OK:a:b:c:d:" head, attribute groups are separated by ";" and each starts with its
        ' ID (5 and 9). The reply is in1, m1 and l1 ("X", "Disk", "C"), then ":" with the new
        ' DriveID and ":".
        Dim reply As String() = pc.Send(3, "SCMD=1&nl1=Z&nm1=%5c%5cserver%5cshare&nu1=jdoe&l1=C&i1=0&s1=1000&f1=500&m1=Disk&di1=OK:a:b:c:d:5,100,90,10;9,99,99,0&fs1=NTFS&in1=X")
        Dim drive As String = Agent.Scalar("Select DriveID From drives Where ComputerID=@0 And Letter='C' And Size=1000 And Free=500 And FileSystem='NTFS'", pc.ComputerID)
        Assert.Equal("XDiskC:" & drive & ":", reply(0))
        Assert.Equal("5,9", Agent.Scalar("Select GROUP_CONCAT(AttributeID Order By AttributeID) From smartattributes Where DriveID=@0", drive))
        Assert.Equal("Z|\\server\share|jdoe", Agent.Scalar("Select CONCAT_WS('|',Letter,Model,User) From networkdrives Where ComputerID=@0", pc.ComputerID))
    End Sub

    ''' <summary>
    ''' Each row posts one inventory kind (SCMD 2 to 10) and a query whose CONCAT_WS must match.
    ''' SCMD 9 expects ExternalIP to be the posting address 127.0.0.1. SCMD 10 sends dID as minus
    ''' the computer ID because Form replaces {cid}, so computer 42 sends dID=-42.
    ''' </summary>
    <Theory>
    <InlineData("SCMD=2&pcd=2024-01-01&tz=-5&os=Linux&wd=C:%5cWINDOWS&ver=5.1&n=PC&do=DOM&bn=Bios&bv=1&bm=Maker&bf=2&usb=u&tp=t&so=s&sc=c&sr=r&pr=p&irq=i&dma=d&add=a&prt=o&mem=1+GB&seat=TAG",
        "Select CONCAT_WS('|',OS,Name,Domain,TimeZone,BiosMFG,Ports,AssetTag) From computers Where ComputerID=@0", "Linux|PC|DOM|-5|Maker|o|TAG")>
    <InlineData("SCMD=3&u=jdoe&pn1=init&pid1=1&pri1=8&ps1=2024&pp1=%2fsbin%2finit&pt1=5&pm1=100&pa1=&pmd1=libc",
        "Select CONCAT_WS('|',p.ProcPath,h.Action,h.LoggedInUser) From processes p Join h_processes h On h.ComputerID=p.ComputerID And h.Name=p.Name Where p.ComputerID=@0", "/sbin/init|1|jdoe")>
    <InlineData("SCMD=4&u=jdoe&sn1=Editor&sl1=%2fopt%2fed&sd1=20240101&si1=300", "Select CONCAT_WS('|',Name,Location,Size) From software Where ComputerID=@0", "Editor|/opt/ed|300")>
    <InlineData("SCMD=5&ssi1=3&ssn1=Run&ssv1=agent&ssf1=agent.exe", "Select CONCAT_WS('|',AutoDefID,Name,Value,Filename) From autostartup Where ComputerID=@0", "3|Run|agent|agent.exe")>
    <InlineData("SCMD=6&EL1=System&es1a0=1&et1a0=Disk&eg1a0=01%2f02%2f2024+10%3a00%3a00&em1a0=%3cbad+block%3e&ei1a0=7",
        "Select CONCAT_WS('|',LogName,EventType,Source,Message,EventID) From eventlogs Where ComputerID=@0", "System|1|Disk|<bad block>|7")>
    <InlineData("SCMD=7&pn1=Laser&pa1=64&ppn1=LPT1&pr1=600&pp1=A4&pu1=jdoe", "Select CONCAT_WS('|',Name,PortName,User) From printers Where ComputerID=@0", "Laser|LPT1|jdoe")>
    <InlineData("SCMD=8&ssn1=Spooler&ssd1=Print+Spooler&sss1=Running&ssp1=Auto", "Select CONCAT_WS('|',Name,Display,State,Startup) From services Where ComputerID=@0", "Spooler|Print Spooler|Running|Auto")>
    <InlineData("SCMD=9&IPS=192.168.1.20&RT=192.168.1.1&IP=192.168.1.20&LH=10.0.0.1&LHN=isp&tr=trace&loh=hosts&sn=hub",
        "Select CONCAT_WS('|',IP,Router,ExternalIP,SecHop,LastHopName,Hubhosts) From network Where ComputerID=@0", "192.168.1.20|192.168.1.1|127.0.0.1|10.0.0.1|isp|hub")>
    <InlineData("SCMD=10&dID=-{cid}&dfV=0&df0=100&df1=4&df2=60&df3=40&df4=40&df5=3&df6=2&df7=1&df8=10&df9=5&df10=1&df11=0&df12=1&df13=256&df14=0&df15=9&df16=1&df17=0&df18=7&df19=70&df20=2&df21=1",
        "Select CONCAT_WS('|',Volumesize,FreePercent,TotalFiles,MFTFrag) From defragmentation Where ComputerID=@0", "100|40|10|1")>
    Public Sub InventoryIsStored(ByVal Fields As String, ByVal Check As String, ByVal Expected As String)
        Dim pc As New Agent
        pc.Send(3, Fields)
        ' The fresh agent's ComputerID filters the check query down to the single row this post
        ' created.
        Assert.Equal(Expected, Agent.Scalar(Check, pc.ComputerID))
    End Sub

    <Fact>
    Public Sub ScheduleComesFromTheLocation()
        ' The columns are inserted in the order the reply lists them: Schedule 30, then the nine
        ' flags 1,0,1,0,1,0,1,0,1.
        Dim schedule As Integer = Agent.Insert("Insert Into schedule (Name,Schedule,SystemInv,DriveInv,ProcessInv,SpywareScan,SoftwareInv,EventScan,PrinterScan,Propagate,NetAnalisys) Values('Test',30,1,0,1,0,1,0,1,0,1)")
        Dim pc As New Agent(schedule)
        Assert.Equal("30:1:0:1:0:1:0:1:0:1", pc.Send(4)(0))
        ' TIMESTAMPDIFF counts whole minutes, so "0" means the command-4 poll set LastContact
        ' within the last minute.
        Assert.Equal("0", Agent.Scalar("Select TIMESTAMPDIFF(MINUTE,LastContact,NOW()) From computers Where ComputerID=@0", pc.ComputerID))
    End Sub

    <Fact>
    Public Sub AlertIsStoredForTheComputersAgentElseQueuesCommand85()
        Dim pc As New Agent
        ' One agent belongs to this computer and the other has ComputerID 0, so the two posts take
        ' the two different paths.
        Dim own As Integer = Agent.Insert("Insert Into agents (Name,ComputerID) Values('test',@0)", pc.ComputerID)
        Dim other As Integer = Agent.Insert("Insert Into agents (Name,ComputerID) Values('test',0)")
        pc.Send(5, "AN=" & own & "&af=1&afc=3&ao=%3cfailed%3e")
        pc.Send(5, "AN=" & other & "&af=1&afc=1&ao=x")
        Assert.Equal("1|3|<failed>", Agent.Scalar("Select CONCAT_WS('|',Failed,FailCount,Data) From agentalerts Where AgentID=@0", own))
        Assert.Equal("0", Agent.Scalar("Select Count(*) From agentalerts Where AgentID=@0", other))
        ' The alert for the foreign agent is not stored; instead command 85 is queued for the
        ' posting computer, with that agent's ID as its parameter.
        Assert.Equal("85|" & other, Agent.Scalar("Select CONCAT(Command,'|',Parameters) From commands Where ComputerID=@0", pc.ComputerID))
    End Sub

    <Fact>
    Public Sub ConfigListsDefinitionsScannersAndCleanUps()
        ' Part 0 is expected to decompress into exactly three ";"-separated sections. The number
        ' of "|" in each must equal the row count of its table, so 2 rows give 3 pieces and 2
        ' separators.
        Dim parts As String() = Uncompress(New Agent().Send(6)(0)).Split(";"c)
        Assert.Equal(3, parts.Length)
        Assert.Equal(Agent.Scalar("Select Count(*) From autostartupdefs"), (parts(0).Split("|"c).Length - 1).ToString)
        Assert.Equal(Agent.Scalar("Select Count(*) From virusscanners"), (parts(1).Split("|"c).Length - 1).ToString)
        Assert.Equal(Agent.Scalar("Select Count(*) From diskcleanup"), (parts(2).Split("|"c).Length - 1).ToString)
    End Sub

    <Fact>
    Public Sub TicketRequestOpensANewTicket()
        Dim pc As New Agent
        ' A unique subject lets the ticket be found again. The rt value is comma-separated
        ' priority, addresses, subject and body, so the subject and body must hold no commas (a
        ' Guid has none).
        Dim subject As String = "Printer " & Guid.NewGuid.ToString
        pc.Send(10, "rt=" & Web.HttpUtility.UrlEncode("14,jdoe@example.com;boss@example.com," & subject & ",It jams."))
        Dim ticket As String = Agent.Scalar("Select TicketID From tickets Where Subject=@0", subject)
        ' The first address is expected as RequestorEmail and the rest as CCEmail; the ticket gets
        ' status 1 and UserID 0.
        Assert.Equal(pc.ClientID & "|" & pc.ComputerID & "|1|14|jdoe@example.com|boss@example.com|0", Agent.Scalar("Select CONCAT_WS('|',ClientID,ComputerID,Status,Priority,RequestorEmail,CCEmail,UserID) From tickets Where TicketID=@0", ticket))
        Assert.Equal("1|It jams." & vbCrLf & "Subject: " & subject & "|jdoe@example.com;boss@example.com", Agent.Scalar("Select CONCAT_WS('|',DataType,Data,Address) From ticketdata Where TicketID=@0", ticket))
    End Sub

    <Fact>
    Public Sub LoginFailuresGetTheRepliesTheCodeGives()
        Dim pc As New Agent
        Dim form As Specialized.NameValueCollection = pc.Form(1, "f=0&u=intruder")
        ' p signed with a wrong key gets six bars and the version, the same reply as every other
        ' refused login here.
        Assert.Equal("||||||" & Version, Agent.Post(form, "wrong key"))
        form("p") = New cSecurity(pc.Password).PSEncrypt(Agent.KeyHash(form))
        ' Adding a key after p was signed changes the key hash, so the signature posted unchanged
        ' by the local Post no longer matches.
        form.Add("extra", "1")
        Assert.Equal("||||||" & Version, Post(form))
        ' Neither refused post may store the u value.
        Assert.Equal("", Agent.Scalar("Select Username From computers Where ComputerID=@0", pc.ComputerID))
        form("i") = "999999999"
        ' For an unknown computer, a correctly signed form gets 911911911 in the first two parts;
        ' Agent.Post re-signs with "extra" included, so only i is wrong.
        Assert.Equal("911911911|||911911911|||" & Version, Agent.Post(form, pc.Password))
    End Sub

    <Fact>
    Public Sub MissingComputerIDOrPasswordGetsAnEmptyReply()
        Dim pc As New Agent
        Dim form As Specialized.NameValueCollection = pc.Form(1, "f=0")
        ' Missing i and an empty p each get a fully empty reply, unlike the six-bar refusals
        ' above.
        form.Remove("i")
        Assert.Equal("", Agent.Post(form, pc.Password))
        form = pc.Form(1, "f=0")
        form("p") = ""
        Assert.Equal("", Post(form))
    End Sub

    <Fact>
    Public Sub RegistrationBeyondFiveComputersIsRefused()
        ' This counts every computer row, including other tests' rows, so fillers are added only
        ' until more than five exist. That count stays valid only because test parallelism is
        ' disabled.
        While CInt(Agent.Scalar("Select Count(*) From computers")) <= 5
            Dim filler As New Agent
        End While
        Dim name As String = "NEW-" & Guid.NewGuid.ToString
        ' i, c and l are 0 and USER and NAME are present, and the form is signed with config's
        ' SystemPassword below; the test expects this registration to be refused and no row with
        ' the unique name to be created.
        Dim form As New Specialized.NameValueCollection From {{"i", "0"}, {"c", "0"}, {"l", "0"}, {"v", "4.3.3"}, {"p", ""}, {"CMD", "1"}, {"USER", "jdoe"}, {"NAME", name}}
        Assert.Equal("||||||" & Version, Agent.Post(form, Agent.Scalar("Select SystemPassword From config")))
        Assert.Equal("0", Agent.Scalar("Select Count(*) From computers Where Name=@0", name))
    End Sub

    ''' <summary>Posts the form as it is, p included.</summary>
    Private Shared Function Post(ByVal Form As Specialized.NameValueCollection) As String
        ' Unlike Agent.Post, this sends p exactly as the form holds it, so tests can post empty or
        ' stale signatures.
        Using web As New Net.WebClient
            Return Text.Encoding.UTF8.GetString(web.UploadValues(Agent.Url, Form))
        End Using
    End Function
End Class
