Imports MySql.Data.MySqlClient

''' <summary>
''' The computer window and the monitoring windows, opened from the main window behind the
''' licence check, with rows each test makes for itself.
''' </summary>
Public Class ComputerWindowTests
    Implements IDisposable

    Private ReadOnly strTag As String = Guid.NewGuid.ToString("N").Substring(0, 8)

    Private Declare Function readlink Lib "libc" (ByVal path As String, ByVal buf As Byte(), ByVal bufsiz As IntPtr) As IntPtr

    ''' <summary>The files this process has open, read from /proc/self/fd.</summary>
    Private Shared Function OpenFiles() As String()
        Dim buf(4095) As Byte
        Return IO.Directory.GetFiles("/proc/self/fd").Select(Function(fd) Text.Encoding.UTF8.GetString(buf, 0, Math.Max(0, readlink(fd, buf, New IntPtr(buf.Length)).ToInt32))).ToArray
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Behind.CloseMain()
    End Sub

    ''' <summary>
    ''' A computer of its own client and location, last heard from MinutesAgo minutes ago.
    ''' </summary>
    Private Function NewComputer(ByVal MinutesAgo As Integer, Optional ByVal Flags As Integer = 0) As Integer
        Dim intClient As Integer = Insert("Insert Into clients (Name) Values(@n)", P("@n", "Out " & strTag))
        Dim intLocation As Integer = Insert("Insert Into locations (ClientID,Name,Phone) Values(@c,'Office','555-0199')", P("@c", intClient))
        Return Insert("Insert Into computers (ClientID,LocationID,Name,Username,Flags,LastContact,OS,WinDir,TotalMemory,MemoryAvail,Nic,Processors) " &
            "Values(@c,@l,@n,'jdoe|asmith',@f,DATE_SUB(NOW(),INTERVAL @m MINUTE),'Windows XP','C:\\WINDOWS',1024,256,@nic,@cpu)", P("@c", intClient), P("@l", intLocation),
            P("@n", "PC-" & strTag), P("@f", Flags), P("@m", MinutesAgo), P("@nic", "Intel PRO:00-11-22-33-44-55:10.0.0.5,10.0.0.6:10.0.0.1:255.255.255.0,255.255.0.0:Ethernet:2006-01-01:8.1:Intel:8086|"),
            P("@cpu", "Pentium:0:2400:64:3:512:GenuineIntel:1|"))
    End Function

    ''' <summary>
    ''' Opens the computer's window as a click on its node in the tree does.
    ''' </summary>
    Private Function OpenComputer(ByVal ComputerID As Integer) As frmOutput
        Behind.SetUp()
        Dim frm As frmMain = Behind.OpenMain()
        Dim node As TreeNode = frm.treeMain.Nodes(5).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Out " & strTag).Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) CInt(n.Tag) = ComputerID)
        frm.treeMain.SelectedNode = node
        Answer(Sub() frm.OpenWindow_Computer(frm.treeMain, EventArgs.Empty))
        Return CType(g_OpenWindows.List(node.FullPath), frmOutput)
    End Function

    <Fact>
    Public Sub TheComputerWindowFillsItsTabsFromTheComputersRows()
        Dim intComputer As Integer = NewComputer(1, 10)
        Dim intDrive As Integer = Insert("Insert Into drives (ComputerID,Letter,Size,Free,FileSystem,Model) Values(@id,'C',10240,4096,'NTFS','Disk " & strTag & "')", P("@id", intComputer))
        Sql("Insert Into smartattributes (DriveID,AttributeID,ComputerID,`Value`,Worst,Threshold) Values(@d,5,@id,90,30,36)", P("@d", intDrive), P("@id", intComputer))
        Sql("Insert Into processes (ComputerID,Name,ProcID,Modules) Values(@id,'app.exe',42,'kernel32.dll:user32.dll:')", P("@id", intComputer))
        Sql("Insert Into software (ComputerID,Name,Size) Values(@id,'Editor',12)", P("@id", intComputer))
        Sql("Insert Into services (ComputerID,Name,Display,State) Values(@id,'Spooler','Print Spooler','Running')", P("@id", intComputer))
        Sql("Insert Into printers (ComputerID,Name,Attributes,PortName) Values(@id,'Laser','2,3','LPT1')", P("@id", intComputer))
        Sql("Insert Into eventlogs (ComputerID,LogName,EventType,Source,TimeGen,Message,EventID) Values(@id,'System',1,'Disk','01/02/2007 10:00:00','Bad block',7)", P("@id", intComputer))
        Dim intTicket As Integer = Insert("Insert Into tickets (ClientID,ComputerID,Subject) Values(1,@id,'Slow PC')", P("@id", intComputer))
        Sql("Insert Into commands (ComputerID,Command,Status,Output) Values(@id,16,3,'done')", P("@id", intComputer))
        Dim strShot As String = IO.Path.Combine(CStr(Sql("Select LTShare From config")), "ScreenShots", "ltss-" & intComputer & "-0.jpg")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strShot))
        Using bmp As New Bitmap(8, 8)
            bmp.Save(strShot, Imaging.ImageFormat.Jpeg)
        End Using

        Dim frm As frmOutput = OpenComputer(intComputer)
        ' The screenshot shows, and its file is not left open.
        Assert.NotNull(frm.pbxScreenShot.Image)
        Assert.DoesNotContain(strShot, OpenFiles())
        IO.File.Delete(strShot)

        Assert.StartsWith("Out " & strTag & " \ PC-" & strTag, frm.Text)
        Assert.Contains("Phone: 555-0199", frm.Text)
        Assert.Equal("Windows XP", frm.txtOS.Text)
        Assert.Equal({"jdoe", "asmith"}, frm.cbxUserName.Items.Cast(Of String).ToArray)
        Assert.Equal(75, frm.barMemory.Value)
        Assert.Equal("Pentium", frm.lstProcessors.Items(0).Text)
        ' Flags 10: the process and event filters.
        Assert.True(frm.chkProcessFilter.Checked And frm.chkEventFilter.Checked And Not frm.chkFastTalk.Checked)
        Assert.True(frm.lstProcesses.ContextMenu.MenuItems(6).Checked)
        Assert.Equal({"C:", "NTFS"}, {frm.lstDrives.Items(0).SubItems(1).Text, frm.lstDrives.Items(0).SubItems(4).Text})
        Assert.Equal({10240, 6144}, frm.pieDrive.Values)
        ' The first drive is selected; its SMART list shows when the tab does.
        frm.selectTab("Drives")
        Application.DoEvents()
        Assert.Equal(Color.Red, frm.lstSmart.Items(0).ForeColor)
        Assert.Equal("app.exe", frm.lstProcesses.Items(0).Text)
        frm.selectTab("Processes")
        frm.lstProcesses.Items(0).Selected = True
        Assert.Equal({"kernel32.dll", "user32.dll"}, frm.lstProcessDetails.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        Assert.Equal({"Editor", "LastUpdate"}, frm.lstSoftware.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        Assert.Equal("Running", frm.lstServices.Items(0).SubItems(2).Text)
        frm.selectTab("Printers")
        frm.lstPrinters.Items(0).Selected = True
        Assert.True(frm.chkColor.Checked And frm.chkDuplex.Checked And Not frm.chkCopies.Checked)
        Assert.Equal("Bad block", frm.lstLogsSystem.Items(0).SubItems(3).Text)
        Assert.Equal(intTicket, CInt(frm.lstIncidents.Items(0).Tag))
        Assert.Equal({"UPDATEEVENTLOGS", "Success", "done"}, {frm.lstCommands.Items(0).Text, frm.lstCommands.Items(0).SubItems(1).Text, frm.lstCommands.Items(0).SubItems(2).Text})
        Assert.Equal({"Ethernet", "Intel PRO"}, {frm.lstNic.Items(0).Text, frm.lstNic.Items(0).SubItems(1).Text})
        Assert.Equal({"10.0.0.5", "10.0.0.6"}, frm.lstNicIps.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        ' A right click on the network tree's empty space, with no node chosen, does nothing.
        frm.treeBrowseList.SelectedNode = Nothing
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.treeBrowseList, {New MouseEventArgs(MouseButtons.Right, 1, 1, frm.treeBrowseList.Height - 1, 0)})
    End Sub

    <Fact>
    Public Sub RemovingAStartupItemQueuesTheAgentsRemovalCommands()
        Dim intComputer As Integer = NewComputer(1)
        Dim intDef As Integer = Insert("Insert Into autostartupdefs (Name,LType,Location,RemoveMethod) Values(@n,3,'SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Run\\',5)", P("@n", "Run " & strTag))
        Sql("Insert Into autostartup (ComputerID,AutoDefID,Name,`Value`,Filename) Values(@id,@d,'Updater','C:\\Tools\\upd.exe /q','C:\\Tools\\upd.exe')", P("@id", intComputer), P("@d", intDef))
        Dim frm As frmOutput = OpenComputer(intComputer)

        frm.selectTab("Startup")
        frm.lstStartup.Items(0).Selected = True
        Dim mnu As ContextMenu = frm.lstStartup.ContextMenu
        ' Remove method 5 (registry): remove the entry and delete the file at the next boot.
        Assert.True(mnu.MenuItems(8).DefaultItem And mnu.MenuItems(8).Enabled And Not mnu.MenuItems(7).Enabled)
        mnu.MenuItems(8).PerformClick()

        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password",
            "Select Command,Parameters,Status From commands Where ComputerID=@id Order By CmdID", P("@id", intComputer)).Tables(0).Rows
        Assert.Equal({"27", "1|HKLM\SOFTWARE\Microsoft\Windows\CurrentVersion\Run\Updater", "0", "28", "C:\Tools\upd.exe", "0"},
                     rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Select(Function(v) v.ToString)).ToArray)
        Assert.Equal({"DELETESTARTUPFILEATBOOT", "Pending"}, {frm.lstCommands.Items(0).Text, frm.lstCommands.Items(0).SubItems(1).Text})
    End Sub

    <Fact>
    Public Sub AUsersOrAFolderStartupItemIsNamedWhereTheAgentFindsIt()
        Dim intComputer As Integer = NewComputer(1)
        Dim intUser As Integer = Insert("Insert Into autostartupdefs (Name,LType,Location,RemoveMethod) Values(@n,1,'Software\\Run\\',2)", P("@n", "A users " & strTag))
        Dim intFolder As Integer = Insert("Insert Into autostartupdefs (Name,LType,Location,RemoveMethod) Values(@n,4,'C:\\Startup\\',4)", P("@n", "B folder " & strTag))
        Sql("Insert Into autostartup (ComputerID,AutoDefID,Name,`Value`,Filename) Values(@id,@u,'S-1-5-21-|-Agent','C:\\a.exe','C:\\a.exe'),(@id,@f,'b.vbs','C:\\Startup\\b.vbs','C:\\Startup\\b.vbs')",
            P("@id", intComputer), P("@u", intUser), P("@f", intFolder))
        Dim frm As frmOutput = OpenComputer(intComputer)
        frm.selectTab("Startup")
        Dim mnu As ContextMenu = frm.lstStartup.ContextMenu

        ' Remove method 2 offers ending the process; a folder's script (method 4) is deleted at the next boot.
        frm.lstStartup.Items(0).Selected = True
        Assert.True(mnu.MenuItems(5).DefaultItem And Not mnu.MenuItems(7).Enabled)
        mnu.MenuItems(5).PerformClick()
        frm.lstStartup.Items(0).Selected = False
        frm.lstStartup.Items(1).Selected = True
        Assert.True(mnu.MenuItems(7).DefaultItem And mnu.MenuItems(7).Enabled And Not mnu.MenuItems(3).Enabled)
        mnu.MenuItems(7).PerformClick()

        Dim rows As DataRowCollection = MySqlHelper.ExecuteDataset("Server=127.0.0.1;Database=evvalin;User Id=root;Password=password",
            "Select Command,Parameters From commands Where ComputerID=@id Order By CmdID", P("@id", intComputer)).Tables(0).Rows
        Assert.Equal({"27", "3|HKUU\S-1-5-21\Software\Run\Agent", "28", "C:\Startup\b.vbs"},
                     rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Select(Function(v) v.ToString)).ToArray)
    End Sub

    <Fact>
    Public Sub TheStatusReadsOfflineWhenTheLastContactIsOld()
        Dim frm As frmOutput = OpenComputer(NewComputer(120))
        Dim dtUntil As Date = Now.AddSeconds(5)
        Do While frm.barStatus.Text <> "OFFLINE" AndAlso Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("OFFLINE", frm.barStatus.Text)
    End Sub

    <Fact>
    Public Sub TheHistoryButtonListsTheComputersCommands()
        Dim intComputer As Integer = NewComputer(1)
        Sql("Insert Into commands (ComputerID,Command,Parameters) Values(@id,204,@p)", P("@id", intComputer), P("@p", "history " & strTag))
        Dim frm As frmOutput = OpenComputer(intComputer)

        frm.btnShowHistory.PerformClick()

        Dim frmHist As frmHistory = g_OpenWindows.List.Values.OfType(Of frmHistory).Single()
        Assert.Equal("History for PC-" & strTag, frmHist.Text)
        Dim lst As ListView = CType(frmHist.tabHistory_Commands.Controls(0), ListView)
        Dim row As ListViewItem = lst.Items(0)
        Assert.Equal({"CLEANTEMPFILES", "history " & strTag}, {row.SubItems(2).Text, row.SubItems(3).Text})
    End Sub

    <Fact>
    Public Sub TheDashboardCountsTheLocationsProblemsAndListsThem()
        Dim intComputer As Integer = Insert("Insert Into computers (ClientID,LocationID,Name,LastContact,CPUUsage,TotalMemory,MemoryAvail,WindowsUpdate,Version) " &
            "Values(@c,@l,@n,NOW(),95,512,10,NOW(),'5.1.2600 Service Pack 2')", P("@c", 0), P("@l", 0), P("@n", "PC-" & strTag))
        Dim intClient As Integer = Insert("Insert Into clients (Name) Values(@n)", P("@n", "Dash " & strTag))
        Dim intLocation As Integer = Insert("Insert Into locations (ClientID,Name) Values(@c,'Office')", P("@c", intClient))
        Sql("Update computers Set ClientID=@c,LocationID=@l Where ComputerID=@id", P("@c", intClient), P("@l", intLocation), P("@id", intComputer))
        Sql("Insert Into drives (ComputerID,Letter,Size,Free) Values(@id,'C',10000,100)", P("@id", intComputer))
        Behind.SetUp()
        Dim frmMainWindow As frmMain = Behind.OpenMain()

        frmMainWindow.MenuItem55.PerformClick()

        Dim frm As frmDashBoard = CType(g_OpenWindows.List("DASHBOARD"), frmDashBoard)
        Dim row As ListViewItem = frm.lvMain.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Dash " & strTag & " - Office")
        ' Computers\offline, then CPU, memory, Windows Update, OS ... drives: three problems.
        Assert.Equal({"1\0", "1", "1", "0", "0"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(5).Select(Function(i) i.Text).ToArray)
        Assert.Equal({"1", "3"}, {row.SubItems(10).Text, row.SubItems(13).Text})
        ' A click in the CPU column lists the location's computers that use the CPU most.
        row.Selected = True
        frm.lvMain.Columns(2).Width = 35
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lvMain, {New MouseEventArgs(MouseButtons.Left, 1, 190 + 50 + 10, 2, 0)})
        Assert.Equal({"PC-" & strTag, "95"}, {frm.lvData.Items(0).Text, frm.lvData.Items(0).SubItems(2).Text})
    End Sub

    <Fact>
    Public Sub TheExportWritesTheCsvOfTheTimeSlipsAndMarksThemBilled()
        Dim intClient As Integer = Insert("Insert Into clients (Name,Company) Values(@n,'Billing Ltd')", P("@n", "Export " & strTag))
        Dim intTicket As Integer = Insert("Insert Into tickets (ClientID,Subject,Status) Values(@c,'Printer',4)", P("@c", intClient))
        Dim intSlip As Integer = Insert("Insert Into timeslips (UserID,TicketID,ClientID,Hours,Mins,Date,Description,Category) Values(1,@t,@c,1,30,NOW(),'Replaced toner',1)", P("@t", intTicket), P("@c", intClient))
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "export-" & strTag & ".csv")
        Behind.SetUp()
        Dim frmMainWindow As frmMain = Behind.OpenMain()

        frmMainWindow.MenuItem49.PerformClick()
        Dim frm As frmExport = CType(g_OpenWindows.List("Export\Export"), frmExport)
        frm.txtRate.Text = "80"
        frm.lstExportTemplates.SelectedIndex = 0
        frm.lstClients.ClearSelected()
        frm.lstClients.SelectedIndex = frm.lstClients.Items.IndexOf("Export " & strTag & ChrW(0) & intClient)
        frm.bntPreview.PerformClick()
        Assert.Equal({"Export " & strTag & ":Printer", "Replaced toner"}, {frm.lstData.Items(0).Text, frm.lstData.Items(1).Text})
        Answer(Sub() frm.btnExport.PerformClick(),
               Sub(f)
                   ' The save dialog: the file's name, then Save.
                   For Each cbx As ComboBox In Descendants(f).OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                       cbx.Text = strFile
                   Next
                   Press(f, "Save")
               End Sub)
        Answer(Sub() frm.btnMarkBilled.PerformClick(), Sub(f) Press(f, "Yes"))

        Dim lines() As String = IO.File.ReadAllLines(strFile)
        IO.File.Delete(strFile)
        Assert.Equal(2, lines.Length)
        Assert.Contains("""JobItemID""", lines(0))
        Assert.Contains("""" & intSlip & """,""" & intClient & """,""Billing Ltd""", lines(1))
        Assert.Contains("""1.50"",""Replaced toner by Admin"",""80"",""120.00""", lines(1))
        Assert.Equal(1, CInt(Sql("Select Billed From timeslips Where TimeSlipID=@id", P("@id", intSlip))))
    End Sub

    <Fact>
    Public Sub ASensorAddedFromTheSensorsMenuReadsItsQueryWithTheChosenAlarmAction()
        Behind.SetUp()
        Dim frmMainWindow As frmMain = Behind.OpenMain()
        frmMainWindow.MenuItem16.PerformClick()
        Dim frm As frmStatus = objFrmSensors

        Answer(Sub() frm.SensorMenu.MenuItems(0).PerformClick(),
               Sub(f)
                   Dim dlg As frmSensorProp = CType(f, frmSensorProp)
                   dlg.theader.Text = "Computers " & strTag
                   dlg.txsql.Text = "Select 42, 100"
                   dlg.cbxAlarmAction.SelectedIndex = 1
                   dlg.btnOK.PerformClick()
               End Sub)

        Dim gauge As LTGauge = CType(frm.Sensors.Cast(Of Object).Last, LTGauge)
        Assert.Equal({"Computers " & strTag, "FlashScreen"}, {gauge.Title, gauge.AlarmAction.ToString})
        Dim dtUntil As Date = Now.AddSeconds(5)
        Do While gauge.XValue = 0 AndAlso Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal(42L, gauge.XValue)
        ' Closing saves the gauges in sensors.dat; the test leaves that file as it found it.
        Dim strSaved As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.LocalUserAppDataPath), "sensors.dat")
        Dim bytSaved() As Byte = If(IO.File.Exists(strSaved), IO.File.ReadAllBytes(strSaved), Nothing)
        frm.Close()
        If bytSaved Is Nothing Then IO.File.Delete(strSaved) Else IO.File.WriteAllBytes(strSaved, bytSaved)
    End Sub

    <Fact>
    Public Sub TheSensorsWindowOpensWhenSavedLargerThanTheMainWindowAndBesideAMaximizedDashboard()
        Dim keyWindows As Microsoft.Win32.RegistryKey = RegTech.CreateSubKey("WindowSettings")
        keyWindows.CreateSubKey("frmStatus").SetValue("Width", 5000)
        keyWindows.CreateSubKey("frmStatus").SetValue("Height", 5000)
        Behind.SetUp()
        Dim frmMainWindow As frmMain = Behind.OpenMain()
        frmMainWindow.MenuItem16.PerformClick()
        Assert.True(objFrmSensors.Visible)
        objFrmSensors.Close()
        keyWindows.DeleteSubKeyTree("frmStatus")

        keyWindows.CreateSubKey("frmDashBoard").SetValue("WindowState", 2)
        frmMainWindow.MenuItem55.PerformClick()
        frmMainWindow.MenuItem16.PerformClick()
        Assert.True(objFrmSensors.Visible)
        objFrmSensors.Close()
        CType(g_OpenWindows.List("DASHBOARD"), Form).Close()
        keyWindows.DeleteSubKeyTree("frmStatus")
        keyWindows.DeleteSubKeyTree("frmDashBoard")
    End Sub

    Private Shared Iterator Function Descendants(ByVal ctl As Control) As IEnumerable(Of Control)
        For Each child As Control In ctl.Controls
            Yield child
            For Each grandchild As Control In Descendants(child)
                Yield grandchild
            Next
        Next
    End Function

End Class
