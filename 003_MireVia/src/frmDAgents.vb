' Edits one row of the agents table, or creates a new one, through a Windows Forms dialog backed
' by MySQL queries. The constructor records the agent ID. Load fills the pick lists and, for a
' nonzero ID, calls LoadData to copy the stored row into the controls and RefreshDisableList to
' show the computers excluded from the check or from its autofix. Combo and list items hold a
' display name, Chr(0) and a numeric ID; LoadData rebuilds that exact string to find an item, and
' saving reads the ID back out of it. Every edit regenerates the SQL preview, and btnSave writes
' an INSERT or an UPDATE depending on the caption Load gave the button.
Imports MySql.Data.MySqlClient

Public Class frmDAgents
    Inherits System.Windows.Forms.Form
    Dim AgentRecord As Hashtable
    Private Changed As Integer = 0
    Private m_ComputerID As Integer
    ''' <summary>
    ''' Zero means a new agent. Any other value selects the row that LoadData reads, that SAVE
    ''' updates, and whose ignore lists RefreshDisableList and the menu handlers read and write.
    ''' </summary>
    Private m_AgentID As Integer
    Private m_ContactID As Integer
    ''' <summary>
    ''' Shared by every query on the form after loading; frmAgents_Closing closes it, so no handler
    ''' should use it once the form is closing.
    ''' </summary>
    Dim objDB As New db
    Dim tTip As ToolTip

    ''' <summary>
    ''' The agent ID decides the form's mode: Load treats 0 as "ADD" and anything else as "SAVE",
    ''' loading that agent first.
    ''' </summary>
    Sub New(Optional ByVal computerID As Integer = 0, Optional ByVal agentID As Integer = 0)
        m_ComputerID = computerID
        m_AgentID = agentID
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' A new ToolTip is created on each call and assigned to tTip, which the Closing handler
    ''' disposes. Texts are attached only when the ShowToolTips setting is on, so with it off the
    ''' controls simply show no tips.
    ''' </summary>
    Private Sub refreshToolTips()
        tTip = New ToolTip
        If g_configWindows("ShowToolTips") Then
            tTip.RemoveAll()
            tTip.SetToolTip(txtAlertMessage, Justify("The Message to send on Success or Failure. Use these values as replacements in your message:" & vbNewLine & _
            "%ID% = Agent ID" & vbNewLine & _
            "%NAME% = Agent Name" & vbNewLine & _
            "%CHECKACTION% = Check Action" & vbNewLine & _
            "%ALERTACTION% = Alert Action" & vbNewLine & _
            "%INTERVAL% = Interval in secs" & vbNewLine & _
            "%WHERE% = Host Name, Table Name, or Performace Category" & vbNewLine & _
            "%WHAT% = Port, Field, Community String or Counter Name" & vbNewLine & _
            "%COMPAROR% = How we are comparing(<,>,<>,=)" & vbNewLine & _
            "%DATAIN% = Data to send,OID, Instance Name, or Additional Condition" & vbNewLine & _
            "%LASTSCAN% = Last Scanned Time" & vbNewLine & _
            "%LASTFAILED% = Last Failed Date" & vbNewLine & _
            "%FAILCOUNT% = Times it has failed in a row" & vbNewLine & _
            "%PHONE% = Contact associated with the agents phone" & vbNewLine & _
            "%CELL% = Cell" & vbNewLine & _
            "%FAX% = Fax" & vbNewLine & _
            "%PAGER% = PAger" & vbNewLine & _
            "%EMAIL% = Email" & vbNewLine & _
            "%CLIENT% = Contacts associated Client Name" & vbNewLine & _
            "%LOCATION% = Contacts associated Location Name" & vbNewLine & _
            "%WHEN% = Now" & vbNewLine & _
            "%STATUS% = FAILED,SUCCESS" & vbNewLine & _
            "%RESULT% = returned data, escaped" & vbNewLine & _
            "%SRESULT% = first 20 char of returned data" & vbNewLine & _
            "%FIELDNAME% = The ID field" & vbNewLine & _
            "Some values are only applicable to cetain types of agents.", 30))
            tTip.SetToolTip(txtDataIN, Justify("Result to Compare to. SQL functions are ok here.", 30))
            tTip.SetToolTip(cbxInterval, Justify("In Seconds. 300=5 minutes, 3600=1 hour, 86400=1 day, 604800=1 week, 2419200=1 month", 30))
            tTip.SetToolTip(txtName, Justify("Name of the Agent", 30))
            tTip.SetToolTip(cbxAlertStyle, Justify("How often to report the error state. Once only alerts on failure. Continous will send alert on every message received from the remote service.", 30))
            tTip.SetToolTip(cbxClients, Justify("The Client to check or check all clients.", 30))
            tTip.SetToolTip(cbxComparor, Justify("How to compare the data received to the Result.", 30))
            tTip.SetToolTip(cbxComputers, Justify("The Computer to check or check all computers.", 30))
            tTip.SetToolTip(cbxContacts, Justify("Select the contact to send the alert to.", 30))
            tTip.SetToolTip(cbxLocations, Justify("The Location to check or check all locations.", 30))
            tTip.SetToolTip(lbxAlertAction, Justify("Select multiple actions to preform on Failure, only raise alert will function on success. Voice and fax only work when the system is run a windows 2003 server with a compatible modem installed.", 30))
            tTip.SetToolTip(txtIDField, Justify("The value to supply to the %FieldName% variable.", 30))
            tTip.SetToolTip(txtSQL, Justify("The SQL Statement that will be run every interval. You can copy this and test it in MySQL Front or PHPMyAdmin", 30))
            tTip.SetToolTip(dtpNextRunTime, Justify("Next time to run this command, Change this to set a time of day to run your checks.", 30))
            tTip.SetToolTip(cbxAutoFixAction, Justify("Action to preform when Autofix is selected in Alert Actions.", 30))
            tTip.SetToolTip(lblAutofixDisable, Justify("Right Click to Add computers to the list.", 30))
            tTip.SetToolTip(lstAgentsDisable, Justify("Computers in this list will not be checked.", 30))
            tTip.SetToolTip(lblAgentDisable, Justify("Right Click to Add computers to the list.", 30))
            tTip.SetToolTip(lstAutoFixDisable, Justify("Computers in this list will not the autofix action applied when they fail.", 30))
            tTip.SetToolTip(cbxGroups, Justify("The Agent Group to run this check on.", 30))
            tTip.SetToolTip(chkDay1, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay2, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay3, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay4, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay5, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay6, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkDay7, Justify("Run the Check on this day.", 30))
            tTip.SetToolTip(chkEventLog24, Justify("Must be run on Table EventLogs and limits the listing to 1 day.", 30))
            tTip.SetToolTip(chkNot, Justify("Invert Check condition.", 30))
            tTip.SetToolTip(chkOnline, Justify("Only Check online computers.", 30))
            tTip.SetToolTip(txtWhat, Justify("Field name to check.", 30))
            tTip.SetToolTip(txtWhere, Justify("Table or view to check.", 30))
            tTip.SetToolTip(txtDataOUT, Justify("Multiple conditions can be chained together.", 30))
        End If
    End Sub
    ''' <summary>
    ''' The pick lists have to be filled before LoadData runs, because LoadData selects entries by
    ''' index or by searching for their text and would find nothing in empty lists.
    ''' </summary>
    Private Sub frmAgents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refreshToolTips()


        ' Names are added in the order the enum returns them. btnSave, LoadData and the
        ' alert-action helpers all work with these positions, so the item order is what turns
        ' stored numbers into selections and back.
        For Each e1 As Object In System.Enum.GetValues(GetType(Comparors))
            cbxComparor.Items.Add([Enum].GetName(GetType(Comparors), e1))
        Next

        For Each e1 As Object In System.Enum.GetValues(GetType(AlertAction))
            lbxAlertAction.Items.Add([Enum].GetName(GetType(AlertAction), e1))
        Next
        For Each e1 As Object In System.Enum.GetValues(GetType(AlertStyles))
            cbxAlertStyle.Items.Add([Enum].GetName(GetType(AlertStyles), e1))
        Next
        ' If there are no contacts, setting index 0 throws; the Catch then leaves the box with no
        ' selection.
        cbxContacts.Items.AddRange(New ArrayList(objContacts.Values).ToArray)
        Try
            cbxContacts.SelectedIndex = 0
        Catch
            cbxContacts.SelectedIndex = -1
        End Try

        ' Autofix action ID 0 stands for doing nothing. LoadData picks this first item when the
        ' stored Changed value is 0, and SAVE writes the selected ID back to Changed.
        cbxAutoFixAction.Items.Add("Do Nothing" & Chr(0) & "0")
        ' GROUP BY ActionID yields one entry per action ID even if CommandActions holds several
        ' rows for it.
        cbxAutoFixAction.Items.AddRange(objDB.GetValues("select concat(ActionName,CHAR(0),ActionID) from CommandActions group by Actionid order by actionname").ToArray)

        ' Each "Not Specified" item carries ID 0 and sits at index 0. LoadData uses that index for
        ' stored zeros, and the cascade handlers treat index 0 as "no filter".
        cbxClients.Items.Add("Not Specified" & Chr(0) & "0")
        cbxClients.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ClientID) from clients order by clientid").ToArray)
        cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
        cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")

        cbxGroups.Items.Add("Not Specified" & Chr(0) & "0")
        cbxGroups.Items.AddRange(objDB.GetValues("select distinct concat(Name,CHAR(0),GroupID) from AgentGroups order by Name").ToArray)

        ' The table names listed here are the only ones that unlock the column list in txtWhat and
        ' the sample values in txtDataIN.
        txtWhere.Items.AddRange(objDB.GetValues("Show Tables").ToArray)

        'If we were tasked with a specific agent load that
        If m_AgentID <> 0 Then
            LoadData(m_AgentID)
            btnSave.Text = "SAVE"
        Else
            ' A new agent starts with a template message and every scope box on its "Not
            ' Specified" item. Setting cbxClients also fires its cascade handler, which rebuilds
            ' the location and computer lists.
            txtAlertMessage.Text = "%NAME% %STATUS% on %CLIENTNAME%\%COMPUTERNAME% at %LOCATIONNAME% for %FIELDNAME% result %RESULT%."
            btnSave.Text = "ADD"
            cbxClients.SelectedIndex = 0
            cbxLocations.Items.Clear()
            cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")
            cbxLocations.SelectedIndex = 0
            cbxComputers.Items.Clear()
            cbxGroups.SelectedIndex = 0
            cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
            cbxComputers.SelectedIndex = 0

        End If

        ' DeselectText sleeps on this worker thread, so the delay happens without blocking Load.
        Dim Pause As New System.Threading.Thread(AddressOf DeselectText)
        Pause.Start()
    End Sub

    ''' <summary>
    ''' Runs once Load has created tTip. It closes the form's connection, saves the window bounds,
    ''' disposes the tooltip and then reports the close to g_OpenWindows.
    ''' </summary>
    Private Sub frmAgents_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        objDB.Close()
        Settings.setObjectBounds(Me)
        tTip.Dispose()
        g_OpenWindows.Close(sender, e)
    End Sub

    ''' <summary>
    ''' Reads one agents row and copies each column into its control, then rebuilds the ignore
    ''' lists. If no row matches, every control keeps its Load defaults and only the ignore lists
    ''' are refreshed.
    ''' </summary>
    Friend Sub LoadData(ByVal agentID As Integer)
        m_AgentID = agentID
        Dim tmpDB As New db
        ' The left join keeps agents that have no group. DriveID is used as the group ID, and
        ' agentgroupname supplies the text LoadData needs to find the group item.
        tmpDB.SQLString = "select agents.*,agentgroups.name as agentgroupname From agents left join agentgroups on agents.driveid=agentgroups.groupid where agents.AgentID=" & agentID & ""
        Dim rs As MySqlDataReader = tmpDB.ExecuteReader(tmpDB.SQLString)
        If rs.Read Then
            ' The stored bitmask is spread over lbxAlertAction, so Load must have filled that list
            ' first.
            SetAlertActions(CType(rs("AlertAction"), Integer))
            txtWhere.Text = rs("Where").ToString
            ' The column list is filled only when the stored table is one of the names from "Show
            ' Tables".
            If txtWhere.Items.Contains(txtWhere.Text) Then
                txtWhat.Items.Clear()
                txtWhat.Items.AddRange(objDB.GetValues("Describe " & txtWhere.Text).ToArray)
            End If
            ' The stored value is the 1-based comparor index, negated when the check is inverted.
            ' For example, -3 selects index 2 and ticks chkNot, while 0 gives index -1 and clears
            ' the selection.
            cbxComparor.SelectedIndex = Math.Abs(CType(rs("Comparor"), Integer)) - 1
            If CType(rs("Comparor"), Integer) < 0 Then
                chkNot.Checked = True
            Else
                chkNot.Checked = False
            End If

            txtWhat.Text = rs("What").ToString
            txtAlertMessage.Text = rs("AlertMessage").ToString
            cbxAlertStyle.SelectedIndex = CType(rs("AlertStyle"), Integer)
            txtDataIN.Text = rs("DataIn").ToString
            txtDataOUT.Text = rs("DataOut").ToString

            ' The next run time is LastScan plus the interval in seconds, which is the reverse of
            ' what SAVE stores. Missing or unreadable values fall back to the current time.
            Try
                dtpNextRunTime.Value = CType(rs("LastScan"), DateTime).AddSeconds(CType(rs("interval").ToString, Integer))
            Catch
                dtpNextRunTime.Value = Now
            End Try

            cbxInterval.Text = rs("interval").ToString
            txtName.Text = rs("Name").ToString

            Dim cTmp As String
            ' Contacts are matched by "FirstName LastName" text. If that text is not an item, the
            ' first contact is selected, or none when the list is empty.
            cTmp = objDB.GetValue("select concat(FirstName,' ',LastName) from Contacts where ContactID=" & rs("ContactID").ToString, "-9999")
            If cbxContacts.Items.IndexOf(cTmp) > -1 Then
                Try
                    cbxContacts.SelectedIndex = cbxContacts.Items.IndexOf(cTmp)
                Catch
                    cbxContacts.SelectedIndex = 0
                End Try
            Else
                cbxContacts.SelectedIndex = If(cbxContacts.Items.Count > 0, 0, -1)
            End If

            txtIDField.Text = rs("IDField").ToString


            ' The Changed column stores the autofix action ID. A nonzero value is matched by
            ' rebuilding the "name, Chr(0), ID" text of the item.
            If CType(rs("Changed"), Integer) = 0 Then
                cbxAutoFixAction.SelectedIndex = 0
            Else
                cbxAutoFixAction.SelectedIndex = cbxAutoFixAction.Items.IndexOf(getActionName(CType(rs("Changed"), Integer)) & Chr(0) & rs("Changed").ToString)
            End If
            ' The order client, location, computer matters. Selecting a client fires
            ' cbxClients_SelectedIndexChanged, which loads that client's locations, and selecting
            ' a location loads its computers. Each list is therefore filled just before it is
            ' searched. A name and ID pair that matches no item gives IndexOf -1, which clears the
            ' selection.
            If CType(rs("ClientID"), Integer) = 0 Then
                cbxClients.SelectedIndex = 0
            Else
                cbxClients.SelectedIndex = cbxClients.Items.IndexOf(getClientName(CType(rs("ClientID"), Integer), objDB) & Chr(0) & rs("ClientID").ToString)
            End If
            If CType(rs("LocID"), Integer) = 0 Then
                cbxLocations.SelectedIndex = 0
            Else
                cbxLocations.SelectedIndex = cbxLocations.Items.IndexOf(getLocationName(CType(rs("LocID"), Integer), objDB) & Chr(0) & rs("LocID").ToString)
            End If

            If CType(rs("ComputerID"), Integer) = 0 Then
                cbxComputers.SelectedIndex = 0
            Else
                cbxComputers.SelectedIndex = cbxComputers.Items.IndexOf(getComputerName(CType(rs("ComputerID"), Integer)) & Chr(0) & rs("ComputerID").ToString)
            End If
            If CType(rs("DriveID"), Integer) = 0 Then
                cbxGroups.SelectedIndex = 0
            Else
                cbxGroups.SelectedIndex = cbxGroups.Items.IndexOf(CType(rs("agentgroupname"), String) & Chr(0) & rs("DriveID").ToString)
            End If
        End If
        ' The reader and its own db instance are closed before RefreshDisableList opens readers on
        ' objDB.
        rs.Close()
        tmpDB.Close()
        tmpDB = Nothing
        RefreshDisableList()
    End Sub
    ''' <summary>
    ''' Rebuilds both ignore lists and the two right-click menus for m_AgentID. The menus offer only
    ''' computers that are not already in the matching ignore table, so picking one moves it from
    ''' the menu to the list.
    ''' </summary>
    Sub RefreshDisableList()
        lstAutoFixDisable.Items.Clear()
        lstAutoFixDisable.Items.AddRange(objDB.GetValues("Select CONCAT(Computers.Name,CHAR(0),Computers.ComputerID) From Computers,AutofixIgnore where Computers.ComputerID=AutoFixIgnore.ComputerID and AutoFixIgnore.AgentID=" & m_AgentID).ToArray)
        lstAgentsDisable.Items.Clear()
        lstAgentsDisable.Items.AddRange(objDB.GetValues("Select CONCAT(Computers.Name,CHAR(0),Computers.ComputerID) From Computers,AgentIgnore where Computers.ComputerID=AgentIgnore.ComputerID and AgentIgnore.AgentID=" & m_AgentID).ToArray)
        cmxAutofix.MenuItems.Clear()
        Dim MenuItem As MenuItem
        Dim ClientMenuItem As MenuItem
        Dim clientID As Integer, locID As Integer
        ' Each row holds a menu text of "Name-ID", Chr(0), ID, followed by location ID, client ID,
        ' client name and location name. The ORDER BY keeps rows of one client and one location
        ' next to each other, which the grouping loop below depends on.
        Dim rs As MySqlDataReader = objDB.ExecuteReader("Select CONCAT(Computers.Name,'-',Computers.ComputerID,CHAR(0),Computers.ComputerID),Computers.LocationID,Computers.ClientID,Clients.Name,Locations.Name From (Computers left join Clients on Computers.ClientID=Clients.ClientID) left join Locations on Computers.LocationID=Locations.LocationID where Computers.ComputerID not in (Select ComputerID from AutoFixIgnore where AutoFixIgnore.AgentID=" & m_AgentID & ") Order By Clients.ClientID,Computers.LocationID,Computers.Name;")
        While rs.Read
            ' A new client submenu is started only when the client ID differs from the previous
            ' row's. clientID and locID start at 0, so the first row opens a submenu. Until a
            ' location submenu exists, computers go directly under the client item.
            If clientID <> rs.GetInt32(2) Then
                clientID = rs.GetInt32(2)
                ClientMenuItem = cmxAutofix.MenuItems.Add(rs.GetString(3))
                MenuItem = ClientMenuItem
            End If
            If locID <> rs.GetInt32(1) Then
                locID = rs.GetInt32(1)
                MenuItem = ClientMenuItem.MenuItems.Add(rs.GetString(4))
            End If
            ' The handler receives this item and reads the ID that follows Chr(0) in its text.
            MenuItem.MenuItems.Add(rs.GetString(0), AddressOf AutoFixClick)
        End While
        rs.Close()

        ' The counters are reset so the second menu groups from scratch, in the same way as the
        ' first.
        cmxAgents.MenuItems.Clear()
        clientID = 0
        locID = 0
        rs = objDB.ExecuteReader("Select CONCAT(Computers.Name,'-',Computers.ComputerID,CHAR(0),Computers.ComputerID),Computers.LocationID,Computers.ClientID,Clients.Name,Locations.Name From (Computers left join Clients on Computers.ClientID=Clients.ClientID) left join Locations on Computers.LocationID=Locations.LocationID where Computers.ComputerID not in (Select ComputerID from AgentIgnore where AgentIgnore.AgentID=" & m_AgentID & ") Order By Clients.ClientID,Computers.LocationID,Computers.Name;")
        While rs.Read
            If clientID <> rs.GetInt32(2) Then
                clientID = rs.GetInt32(2)
                ClientMenuItem = cmxAgents.MenuItems.Add(rs.GetString(3))
                MenuItem = ClientMenuItem
            End If
            If locID <> rs.GetInt32(1) Then
                locID = rs.GetInt32(1)
                MenuItem = ClientMenuItem.MenuItems.Add(rs.GetString(4))
            End If
            MenuItem.MenuItems.Add(rs.GetString(0), AddressOf AgentClick)
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' Reads the computer ID from the clicked menu item and adds an AgentIgnore row for this agent.
    ''' For example, the text "PC7-42", Chr(0), "42" yields "42". Only positive IDs are inserted.
    ''' The empty Catch leaves the lists unchanged if the text does not convert or the insert fails.
    ''' </summary>
    Private Sub AgentClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim sMenuItem As MenuItem = CType(sender, MenuItem)
            Dim tmp As String = sMenuItem.Text.Substring(sMenuItem.Text.IndexOf(Chr(0)) + 1)
            If CType(tmp, Integer) > 0 Then
                objDB.Execute("Insert Into AgentIgnore (AgentID,ComputerID) Values(" & m_AgentID & "," & tmp & ");")
            End If
            RefreshDisableList()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Works like AgentClick but writes to AutoFixIgnore, so the computer is still checked but gets
    ''' no autofix action.
    ''' </summary>
    Private Sub AutoFixClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim sMenuItem As MenuItem = CType(sender, MenuItem)
            Dim tmp As String = sMenuItem.Text.Substring(sMenuItem.Text.IndexOf(Chr(0)) + 1)
            If CType(tmp, Integer) > 0 Then
                objDB.Execute("Insert Into AutoFixIgnore (AgentID,ComputerID) Values(" & m_AgentID & "," & tmp & ");")
            End If
            RefreshDisableList()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking an entry deletes its AutoFixIgnore row, and the refresh returns that
    ''' computer to the autofix menu.
    ''' </summary>
    Private Sub lstAutoFixDisable_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAutoFixDisable.DoubleClick
        If lstAutoFixDisable.SelectedItems.Count > 0 Then
            Dim intComputerID As Integer = GetIDFromLBox(lstAutoFixDisable, -1)
            objDB.Execute("Delete From Autofixignore where AgentID=" & m_AgentID & " AND ComputerID=" & intComputerID)
            RefreshDisableList()
        End If
    End Sub
    ''' <summary>
    ''' Here merely selecting an entry deletes its AgentIgnore row. The count guard matters because
    ''' RefreshDisableList clears this list, which can raise this event again with nothing selected.
    ''' </summary>
    Private Sub lstAgentsDisable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAgentsDisable.SelectedIndexChanged
        If lstAgentsDisable.SelectedItems.Count > 0 Then
            Dim intComputerID As Integer = GetIDFromLBox(lstAgentsDisable, -1)
            objDB.Execute("Delete From Agentignore where AgentID=" & m_AgentID & " AND ComputerID=" & intComputerID)
            RefreshDisableList()
        End If

    End Sub

    Private Sub cbxContacts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxContacts.SelectedIndexChanged
        Dim cbx As ComboBox
        Dim s As String()
        cbx = CType(sender, ComboBox)
        If cbx.Text.Length > 1 Then
            s = Split(cbx.Text, ",")
        End If
    End Sub

    ''' <summary>
    ''' The button caption chosen in Load selects INSERT or UPDATE. In either case the form closes
    ''' afterwards.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim btn As Button
        btn = CType(sender, Button)
        Dim tInterval As String = "0"


        ' Preset labels are turned into seconds; for example, "Every 12 Hours" gives 43200.
        ' Numeric text is used as it is, and any other text leaves "0".
        Select Case cbxInterval.Text
            Case "Every 5 mins"
                tInterval = "300"
            Case "Every Hour"
                tInterval = "3600"
            Case "Every 12 Hours"
                tInterval = "43200"
            Case "Daily"
                tInterval = "86400"
            Case "Weekly"
                tInterval = "604800"
            Case "Bi-Weekly"
                tInterval = "1209600"
            Case "Monthly"
                tInterval = "2419200"
            Case Else
                If IsNumeric(cbxInterval.Text) Then
                    tInterval = cbxInterval.Text
                End If
        End Select
        ' The same encoding that LoadData decodes: index 2 gives 3, or -3 when chkNot is ticked.
        ' With no comparor selected the value is 0.
        Dim comparor As Integer
        comparor = cbxComparor.SelectedIndex + 1
        If chkNot.Checked Then
            comparor = comparor * -1
        End If
        Select Case btn.Text
            Case "ADD"
                ' The 17 columns are listed in the same order as the values appended below. Each
                ' CheckString call is given the separator that follows its value, so every value
                ' is followed by "," except the last, which closes the list with ")". An insert
                ' does not write LastScan or Changed.
                Dim tSQL As String = "Insert INTO agents (Name,ComputerID,LocID,ClientID,DriveID,CheckAction,AlertAction,AlertMessage,ContactID,`interval`,`Where`,`What`,DataOut,Comparor,DataIn,AlertStyle,IDField) VALUES("
                tSQL += CheckString(txtName.Text, ",")
                ' Each item holds the display name, then Chr(0), then the ID.
                tSQL += GetIDFromCombo(cbxComputers) & ","
                tSQL += GetIDFromCombo(cbxLocations) & ","
                tSQL += GetIDFromCombo(cbxClients) & ","
                tSQL += GetIDFromCombo(cbxGroups) & ","
                ' CheckAction is always written as 0 from this form, in both ADD and SAVE.
                tSQL += "0,"
                tSQL += GetAlertActions() & ","
                tSQL += CheckString(txtAlertMessage.Text, ",")
                ' The contact ID is found by searching objContacts for the displayed contact text
                ' and taking the key at that position.
                tSQL += CType(objContacts.GetKey(objContacts.IndexOfValue(cbxContacts.Text)), Integer) & ","
                tSQL += tInterval & ","
                tSQL += CheckString(txtWhere.Text, ",")
                tSQL += CheckString(txtWhat.Text, ",")
                tSQL += CheckString(txtDataOUT.Text, ",")
                tSQL += comparor & ","
                tSQL += CheckString(txtDataIN.Text, ",")
                tSQL += cbxAlertStyle.SelectedIndex & ","
                tSQL += CheckString(txtIDField.Text, ")")
                objDB.Execute(tSQL)
                ' Asks the main form to reload its nodes after an insert; SAVE does not make this
                ' call.
                objFrmMain.refreshNodes()

            Case "SAVE"
                Dim tmpSQL As String
                tmpSQL = "Update agents SET "
                tmpSQL += "ComputerID=" & GetIDFromCombo(cbxComputers) & ","
                tmpSQL += "LocID=" & GetIDFromCombo(cbxLocations) & ","
                tmpSQL += "ClientID=" & GetIDFromCombo(cbxClients) & ","
                tmpSQL += "DriveID=" & GetIDFromCombo(cbxGroups) & ","
                tmpSQL += "Name=" & CheckString(txtName.Text, ",")
                tmpSQL += "CheckAction=0,"
                tmpSQL += "AlertAction=" & GetAlertActions() & ","
                tmpSQL += "AlertMessage=" & CheckString(txtAlertMessage.Text, ",")
                tmpSQL += "ContactID=" & CType(objContacts.GetKey(objContacts.IndexOfValue(cbxContacts.Text)), Integer) & ","
                tmpSQL += "`interval`=" & tInterval & ","
                ' LastScan is stored as the chosen next run time minus the interval, so LoadData
                ' can add the interval back. For example, a next run at 10:00 with an interval of
                ' 3600 stores 09:00.
                tmpSQL += "LastScan='" & dtpNextRunTime.Value.AddSeconds(0 - CInt(tInterval)).ToString("yyyy-MM-dd HH:mm:ss") & "',"
                tmpSQL += "`Where`=" & CheckString(txtWhere.Text, ",")
                tmpSQL += "IDField=" & CheckString(txtIDField.Text, ",")
                tmpSQL += "`What`=" & CheckString(txtWhat.Text, ",")
                tmpSQL += "DataOut=" & CheckString(txtDataOUT.Text, ",")
                tmpSQL += " Comparor=" & comparor & ","
                tmpSQL += " DataIn=" & CheckString(txtDataIN.Text, ",")
                tmpSQL += " AlertStyle=" & cbxAlertStyle.SelectedIndex & ","
                ' The selected autofix action ID goes into Changed; "Do Nothing" writes 0.
                tmpSQL += " Changed=" & GetIDFromCombo(cbxAutoFixAction) & " "
                tmpSQL += " WHERE AgentID=" & m_AgentID
                objDB.Execute(tmpSQL)


        End Select

        ' The Closing handler runs next and closes objDB, so no query may follow this line.
        Me.Close()

    End Sub
    Private Function getInstalled(ByVal driveID As Integer) As String
        Select Case driveID
            Case 0
                getInstalled = "Not Installed"
            Case 1
                getInstalled = "Installed"
        End Select
    End Function
    Private Function getAlertStyle(ByVal alertStyle As Integer) As String
        Select Case alertStyle
            Case 0
                getAlertStyle = "Not Repeated"
            Case 1
                getAlertStyle = "Runs Repeated"
        End Select
    End Function
    Private Function getCheckAction(ByVal checkAction As Integer) As String
        Select Case checkAction
            Case 0
                getCheckAction = "Database Check"
            Case 1
                getCheckAction = "Ping Result"
            Case 2
                getCheckAction = "TCP"
            Case 3
                getCheckAction = "UDP"
            Case 4
                getCheckAction = "SNMP"
            Case 5
                getCheckAction = "Performance Counter"
        End Select
    End Function
    Private Function getComparor(ByVal comparor As Integer) As String
        Select Case comparor
            Case 1
                getComparor = "eq"
            Case 2
                getComparor = "ne"
            Case 3
                getComparor = "gt"
            Case 4
                getComparor = "lt"
            Case 5
                getComparor = "ct"
            Case 6
                getComparor = "at"
        End Select
    End Function
    Private Function getAlertAction(ByVal actionValue As Integer) As String
        Do Until actionValue = 0
            Select Case actionValue
                Case AlertAction.RaiseAlert
                    getAlertAction += "Raise Alert "
                    actionValue -= 1
                Case AlertAction.Email
                    getAlertAction += "Email "
                    actionValue -= 2
                Case AlertAction.Pager
                    getAlertAction += "Pager "
                    actionValue -= 4
                Case AlertAction.Voice
                    getAlertAction += "Voice "
                    actionValue -= 8
                Case AlertAction.Fax
                    getAlertAction += "Fax "
                    actionValue -= 16
                Case AlertAction.Print
                    getAlertAction += "Print "
                    actionValue -= 32
                Case AlertAction.File
                    getAlertAction += "File "
                    actionValue -= 64
                Case AlertAction.Messenger
                    getAlertAction += "Messenger "
                    actionValue -= 128
                Case AlertAction.InstantMsg
                    getAlertAction += "InstantMsg "
                    actionValue -= 256
                Case Else
                    Exit Do
            End Select
        Loop
    End Function
    ''' <summary>
    ''' Many controls share this handler. Any edit to the check's scope or condition rebuilds the
    ''' SQL preview from the current values.
    ''' </summary>
    Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataIN.TextChanged, txtDataOUT.TextChanged, cbxAlertStyle.TextChanged, txtWhat.TextChanged, txtWhere.TextChanged, cbxComparor.SelectedIndexChanged, cbxComparor.TextChanged, cbxComputers.TextChanged, cbxLocations.TextChanged, cbxClients.TextChanged, txtIDField.TextChanged, chkNot.CheckedChanged, cbxGroups.SelectedIndexChanged, cbxComputers.SelectedIndexChanged, cbxLocations.SelectedIndexChanged, cbxClients.SelectedIndexChanged
        Changed = 1
        Dim tempClientID, tempLocID, tempCompID, tempDrvID, comparor As Integer

        ' A box with no selection contributes ID 0, which is also the ID of its "Not Specified"
        ' item.
        If cbxClients.SelectedIndex > -1 Then
            tempClientID = GetIDFromCombo(cbxClients)
        Else
            tempClientID = 0
        End If
        If cbxLocations.SelectedIndex > -1 Then
            tempLocID = GetIDFromCombo(cbxLocations)
        Else
            tempLocID = 0
        End If
        If cbxComputers.SelectedIndex > -1 Then
            tempCompID = GetIDFromCombo(cbxComputers)
        Else
            tempCompID = 0
        End If
        If cbxGroups.SelectedIndex > -1 Then
            tempDrvID = GetIDFromCombo(cbxGroups)
        Else
            tempDrvID = 0
        End If
        comparor = cbxComparor.SelectedIndex + 1
        If chkNot.Checked Then
            comparor = comparor * -1
        End If
        ' The agent ID is passed as well, so the preview is built for this particular agent.
        txtSQL.Text = DBaseAgentSQL(txtWhat.Text, txtWhere.Text, txtIDField.Text, comparor, txtDataIN.Text, txtDataOUT.Text, tempClientID, tempLocID, tempCompID, tempDrvID, m_AgentID)
    End Sub
    ''' <summary>
    ''' Each selected item q adds 2^q to the result. For example, selecting items 0 and 2 gives 1 +
    ''' 4 = 5.
    ''' </summary>
    Private Function GetAlertActions() As Integer
        Dim selectedAction As Integer
        Dim q As Integer
        For q = 0 To lbxAlertAction.Items.Count - 1
            If lbxAlertAction.GetSelected(q) Then
                selectedAction += CType(2 ^ q, Integer)
            End If
        Next
        Return selectedAction
    End Function
    ''' <summary>
    ''' Reverses GetAlertActions. Each item is first deselected and then reselected if its bit is
    ''' set, so selections from an earlier load do not remain.
    ''' </summary>
    Private Sub SetAlertActions(ByVal AlertActions As Integer)
        Dim q As Integer
        For q = 0 To lbxAlertAction.Items.Count - 1
            lbxAlertAction.SetSelected(q, False)
            ' The Integer And Long result is nonzero only when bit q is set. With 5, q = 2 gives 4
            ' (selected) and q = 1 gives 0 (not selected).
            If AlertActions And CLng(2 ^ q) Then
                lbxAlertAction.SetSelected(q, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Waits 100 ms off the UI thread and then passes DeselectTextOnUI to BeginInvokeIfOpen.
    ''' Windows Forms controls may be touched only on the thread that created them.
    ''' </summary>
    Private Sub DeselectText()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    ''' <summary>
    ''' Select(0, 0) collapses each box's selection to the start, so the loaded text is not left
    ''' highlighted. The form is then brought to the front and activated.
    ''' </summary>
    Private Sub DeselectTextOnUI()
        cbxComputers.Select(0, 0)

        cbxContacts.Select(0, 0)
        txtAlertMessage.Select(0, 0)
        cbxComparor.Select(0, 0)
        cbxAlertStyle.Select(0, 0)
        cbxLocations.Select(0, 0)
        cbxClients.Select(0, 0)
        cbxGroups.Select(0, 0)
        txtWhere.Select(0, 0)
        txtWhat.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Changing the client always rebuilds the location list and resets the computer list to "Not
    ''' Specified". Index 0 ("Not Specified") adds no locations.
    ''' </summary>
    Private Sub cbxClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxClients.SelectedIndexChanged
        cbxLocations.Items.Clear()
        cbxLocations.Items.Add("Not Specified" & Chr(0) & "0")
        If cbxClients.SelectedIndex > 0 Then
            cbxLocations.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),LocationID) from locations where clientid=" & GetIDFromCombo(cbxClients) & " order by Name").ToArray)
        End If
        cbxLocations.SelectedIndex = 0
        cbxComputers.Items.Clear()
        cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
        cbxComputers.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Loads the computers of the selected location and always resets the computer selection to
    ''' "Not Specified".
    ''' </summary>
    Private Sub cbxLocations_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxLocations.SelectedIndexChanged
        cbxComputers.Items.Clear()
        cbxComputers.Items.Add("Not Specified" & Chr(0) & "0")
        If cbxLocations.SelectedIndex > 0 Then
            cbxComputers.Items.AddRange(objDB.GetValues("select concat(Name,CHAR(0),ComputerID) from computers where locationid=" & GetIDFromCombo(cbxLocations) & " order by Name").ToArray)
        End If
        cbxComputers.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' When a listed table is chosen, the column list is replaced with the rows returned by
    ''' Describe for that table.
    ''' </summary>
    Private Sub txtWhere_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhere.SelectedIndexChanged
        If txtWhere.Items.Contains(txtWhere.Text) Then
            txtWhat.Items.Clear()
            txtWhat.Items.AddRange(objDB.GetValues("Describe " & txtWhere.Text).ToArray)
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Passes the generated preview SQL to the main form's OpenWindow_Config.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        objFrmMain.OpenWindow_Config(txtSQL.Text)
    End Sub
    ''' <summary>
    ''' Loads up to 50 distinct values of the chosen column as suggestions. This happens only when
    ''' both the column and the table match listed items.
    ''' </summary>
    Private Sub txtWhat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhat.SelectedIndexChanged
        If txtWhat.Items.Contains(txtWhat.Text) AndAlso txtWhere.Items.Contains(txtWhere.Text) Then
            txtDataIN.Items.Clear()
            txtDataIN.Items.AddRange(objDB.GetValues("SELECT DISTINCT " & txtWhat.Text & " FROM " & txtWhere.Text & " LIMIT 50;").ToArray)
        End If
    End Sub
#Region "Conditions Dates"
    ''' <summary>
    ''' Rebuilds the day-of-week clause in txtDataOUT each time a day box changes. The old clause is
    ''' removed first so repeated toggles do not pile up copies.
    ''' </summary>
    Private Sub chkDay1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDay1.CheckedChanged, chkDay7.CheckedChanged, chkDay6.CheckedChanged, chkDay5.CheckedChanged, chkDay4.CheckedChanged, chkDay3.CheckedChanged, chkDay2.CheckedChanged
        ' The optional " AND" is removed together with the clause, so the joiner that was added
        ' with it goes away as well.
        txtDataOUT.Text = System.Text.RegularExpressions.Regex.Replace(txtDataOUT.Text, "( AND)? DAYOFWEEK\(NOW\(\)\) NOT IN \([1234567,]*\)", "")
        ' When all seven days are ticked, no clause is added at all.
        If chkDay1.Checked = False Or chkDay2.Checked = False Or chkDay3.Checked = False Or chkDay4.Checked = False Or chkDay5.Checked = False Or chkDay6.Checked = False Or chkDay7.Checked = False Then
            If txtDataOUT.Text.Length > 1 Then
                txtDataOUT.Text += " AND"
            End If
            txtDataOUT.Text += " DAYOFWEEK(NOW()) NOT IN ("
            If chkDay1.Checked = False Then
                txtDataOUT.Text += "1,"
            End If
            If chkDay2.Checked = False Then
                txtDataOUT.Text += "2,"
            End If
            If chkDay3.Checked = False Then
                txtDataOUT.Text += "3,"
            End If
            If chkDay4.Checked = False Then
                txtDataOUT.Text += "4,"
            End If
            If chkDay5.Checked = False Then
                txtDataOUT.Text += "5,"
            End If
            If chkDay6.Checked = False Then
                txtDataOUT.Text += "6,"
            End If
            If chkDay7.Checked = False Then
                txtDataOUT.Text += "7,"
            End If
            ' With days 1 and 7 unticked the text ends in "(1,7," and becomes "(1,7)". In MySQL,
            ' DAYOFWEEK returns 1 for Sunday and 7 for Saturday.
            txtDataOUT.Text = txtDataOUT.Text.TrimEnd(",") & ")"
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Adds or removes a condition that accepts only computers whose LastContact falls within the
    ''' last 15 minutes. It uses the same remove-then-append pattern as the day boxes.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnline.CheckedChanged
        txtDataOUT.Text = System.Text.RegularExpressions.Regex.Replace(txtDataOUT.Text, "( AND)? Computers.LastContact > DATE_ADD\(NOW\(\)\,INTERVAL \-15 MINUTE\)", "")
        If chkOnline.Checked Then
            ' " AND" is added only when some text is already present. A new condition on an empty
            ' field starts with just a space.
            If txtDataOUT.Text.Length > 1 Then
                txtDataOUT.Text += " AND"
            End If
            txtDataOUT.Text += " Computers.LastContact > DATE_ADD(NOW(),INTERVAL -15 MINUTE)"
        End If
    End Sub


    ''' <summary>
    ''' Adds or removes a condition that parses eventlogs.TimeGen as month/day/year time text and
    ''' keeps only entries from the last day.
    ''' </summary>
    Private Sub chkEventLog24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEventLog24.CheckedChanged
        txtDataOUT.Text = System.Text.RegularExpressions.Regex.Replace(txtDataOUT.Text, "( AND)? STR_TO_DATE\(eventlogs.TimeGen \,\'\%m\/\%d\/\%Y \%H\:\%i\:\%S\'\) \> DATE_ADD\(NOW\(\)\,INTERVAL \-1 DAY\)", "")
        If chkEventLog24.Checked Then
            If txtDataOUT.Text.Length > 1 Then
                txtDataOUT.Text += " AND"
            End If
            txtDataOUT.Text += " STR_TO_DATE(eventlogs.TimeGen ,'%m/%d/%Y %H:%i:%S') > DATE_ADD(NOW(),INTERVAL -1 DAY)"
        End If
    End Sub

End Class
