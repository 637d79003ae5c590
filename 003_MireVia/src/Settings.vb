' Reads and writes the client's settings in the Windows registry, and reads one row of Outlook
' options from a database. Branding values come from a fixed HKLM branch into Branding, and a
' named skin's fonts, colours, images and strings go into Skining. Window bounds, tree expansion,
' colours and window options go under the key RegTech. LoadSkining takes the skin name from
' g_configWindows("Skin"), so getConfigWindows must run before it, and SkinControl then reads
' entries such as cFormBackColor and fFont from Skining. The set/get pairs for bounds and tree
' nodes write and read the same subkeys, and most reads fall back to a hard-coded default.
Imports System.DirectoryServices
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Module Settings
    Public Const WelcomeMessage As String = "Thank you for using EvvaLin."
    ''' <summary>
    ''' Keys into Branding, numbered 1 to 10 so the SortedList keeps them in this order.
    ''' </summary>
    Public Const brndLoginTitle As Integer = 1
    Public Const brndTitle As Integer = 2
    Public Const brndPopupMSG As Integer = 3
    Public Const brndICON As Integer = 4
    Public Const brndPCPic As Integer = 5
    Public Const brndRptPic As Integer = 6
    Public Const brndTipFile As Integer = 7
    Public Const brndNoWebCheck As Integer = 8
    Public Const brndNoUpdate As Integer = 9
    Public Const brndLinkDirectory As Integer = 10

    ''' <summary>
    ''' Holds strings under the brnd keys, except brndNoWebCheck and brndNoUpdate, which hold
    ''' Booleans; it stays Nothing until LoadBranding runs.
    ''' </summary>
    Public Branding As System.Collections.SortedList
    Public Sub LoadBranding()
        ' A new list on each call lets the Add calls below run again without a duplicate-key
        ' exception.
        Branding = New System.Collections.SortedList
        ' An existing branch is opened read-only, so a user who may not write to HKLM can load it;
        ' CreateSubKey creates any missing level, so a missing branch yields the defaults below.
        Dim branding_key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\EvvaLin\Client\Branding", RegistryKeyPermissionCheck.ReadSubTree)
        'Loading from registry
        Branding.Add(brndLoginTitle, CStr(branding_key.GetValue("LoginTitle", "")))
        Branding.Add(brndTitle, CStr(branding_key.GetValue("Title", "")))
        Branding.Add(brndPopupMSG, CStr(branding_key.GetValue("PopupMSG", "")))
        Branding.Add(brndICON, CStr(branding_key.GetValue("ICON", "")))
        Branding.Add(brndPCPic, CStr(branding_key.GetValue("PCPic", "")))
        Branding.Add(brndRptPic, CStr(branding_key.GetValue("RptPic", "")))
        Branding.Add(brndTipFile, CStr(branding_key.GetValue("TipFile", "")))
        ' CBool accepts stored text such as "True" or "1"; text that is neither a Boolean word nor
        ' a number throws InvalidCastException.
        Branding.Add(brndNoWebCheck, CBool(branding_key.GetValue("NoWeb", "False")))
        Branding.Add(brndNoUpdate, CBool(branding_key.GetValue("NoUpdate", "False")))
        ' Unlike the other strings, LinkDirectory falls back to "EvvaLin" rather than to an empty
        ' string.
        Branding.Add(brndLinkDirectory, CStr(branding_key.GetValue("LinkDirectory", "EvvaLin")))
    End Sub
    ''' <summary>
    ''' Keyed by registry value name, whose first letter decides the type of the object stored; it
    ''' stays Nothing until LoadSkining runs.
    ''' </summary>
    Public Skining As System.Collections.SortedList
    Public Sub LoadSkining()
        Skining = New System.Collections.SortedList
        ' An empty skin name leaves Skining as an empty list, so every later lookup in it returns
        ' Nothing.
        If CStr(modMain.g_configWindows("Skin")) <> "" Then
            ' The skin's subkey is created if missing, and a new subkey has no values, so Skining
            ' stays empty.
            Dim skining_key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\EvvaLin\Client\Skining\" & CStr(modMain.g_configWindows("Skin")), RegistryKeyPermissionCheck.ReadSubTree)
            For Each valueName As String In skining_key.GetValueNames
                Dim startChr As String = valueName.Substring(0, 1)
                ' Prefixes are f font, c colour, i icon, b bitmap and s string; the comparison is
                ' case-sensitive, and a name with any other first letter is skipped.
                If startChr = "f" Then
                    ' A font value has the form "name:size:style". For example, "Tahoma:9:1" gives
                    ' 9-point Tahoma Bold, since FontStyle.Bold is 1. Val reads "8.25" with a
                    ' period whatever the culture, and a value with fewer than three parts throws
                    ' IndexOutOfRangeException.
                    Dim fontArray() As String = CStr(skining_key.GetValue(valueName, "Microsoft Sans Serif:8.25:0")).Split(":"c)
                    Skining.Add(valueName, New System.Drawing.Font(fontArray(0), CSng(Val(fontArray(1))), CType(CInt(fontArray(2)), System.Drawing.FontStyle)))
                ElseIf startChr = "c" Then
                    ' Colours are stored as signed 32-bit ARGB integers, the form Color.ToArgb
                    ' returns; for example, -16777216 is opaque black.
                    Skining.Add(valueName, System.Drawing.Color.FromArgb(CInt(skining_key.GetValue(valueName, 0))))
                ElseIf startChr = "i" Then
                    Dim imgFile As String = CStr(skining_key.GetValue(valueName, ""))
                    ' Image files are looked up under Skins\<skin name>\ beside the executable,
                    ' and a missing file leaves the entry out of Skining instead of failing.
                    If System.IO.File.Exists(Application.StartupPath & "\Skins\" & CStr(modMain.g_configWindows("Skin")) & "\" & imgFile) Then
                        Skining.Add(valueName, New System.Drawing.Icon(Application.StartupPath & "\Skins\" & CStr(modMain.g_configWindows("Skin")) & "\" & imgFile))
                    End If
                ElseIf startChr = "b" Then
                    Dim imgFile As String = CStr(skining_key.GetValue(valueName, ""))
                    If System.IO.File.Exists(Application.StartupPath & "\Skins\" & CStr(modMain.g_configWindows("Skin")) & "\" & imgFile) Then
                        ' SkinControl checks for a "b" entry with ContainsKey before using it, so
                        ' an absent bitmap leaves the button's background unchanged.
                        Skining.Add(valueName, New System.Drawing.Bitmap(Application.StartupPath & "\Skins\" & CStr(modMain.g_configWindows("Skin")) & "\" & imgFile))
                    End If
                ElseIf startChr = "s" Then
                    ' An "s" entry is used as replacement text for the button named after the rest
                    ' of the value name.
                    Skining.Add(valueName, CStr(skining_key.GetValue(valueName, "")))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes under WindowSettings\&lt;control Name&gt;, so two controls with the same Name share
    ''' one subkey. Forms store their WindowState as an integer, and other controls store Visible;
    ''' each SetValue opens the subkey again through CreateSubKey.
    ''' </summary>
    Friend Sub setObjectBounds(ByVal sender As System.Windows.Forms.Control)
        With sender
            RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("Width", .Width)
            RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("Height", .Height)
            RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("Top", .Top)
            RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("Left", .Left)
            If Not TypeOf (sender) Is System.Windows.Forms.Form Then
                RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("Visible", .Visible)
            Else
                RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).SetValue("WindowState", CInt(CType(sender, System.Windows.Forms.Form).WindowState))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reverses setObjectBounds. Each default is the control's current value, so a missing entry
    ''' leaves that property unchanged.
    ''' </summary>
    Friend Sub getObjectBounds(ByVal sender As System.Windows.Forms.Control)
        With sender
            .Top = CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Top", .Top))
            .Left = CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Left", .Left))
            If Not TypeOf (sender) Is System.Windows.Forms.Form Then
                .Width = CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Width", .Width))
                .Height = CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Height", .Height))
                ' SetValue writes a Boolean as the text "True" or "False", which CBool turns back
                ' into a Boolean here.
                .Visible = CBool(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Visible", True))
            Else
                ' A form never shrinks below its designed size. For example, with a designed width
                ' of 800, a stored 600 keeps 800 and a stored 1024 gives 1024.
                .Width = Math.Max(.Width, CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Width", .Width)))
                .Height = Math.Max(.Height, CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("Height", .Height)))
                ' WindowState is kept as its integer value (Normal 0, Minimized 1, Maximized 2)
                ' and cast back to the enum.
                CType(sender, System.Windows.Forms.Form).WindowState = CType(CInt(RegTech.CreateSubKey("WindowSettings").CreateSubKey(.Name).GetValue("WindowState", CType(sender, System.Windows.Forms.Form).WindowState)), System.Windows.Forms.FormWindowState)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Styles only the descendants of ctl, not ctl itself, visiting them depth-first. Buttons get
    ''' form colours plus an optional per-name bitmap and text, list and input controls get
    ''' cBackColor, cForeColor and fFont, and every other control gets the form colours.
    ''' </summary>
    Private Sub SkinControl(ByVal ctl As Control)
        For Each childctl As Control In ctl.Controls
            With childctl
                If (TypeOf (childctl) Is Button) Then
                    .BackColor = CType(Skining("cFormBackColor"), System.Drawing.Color)
                    .ForeColor = CType(Skining("cFormForeColor"), System.Drawing.Color)
                    .Font = CType(Skining("fFormfont"), System.Drawing.Font)
                    If Skining.ContainsKey("b" & .Name) Then
                        .BackgroundImage = CType(Skining("b" & .Name), System.Drawing.Bitmap)
                    End If
                    If Skining.ContainsKey("s" & .Name) Then
                        .Text = CStr(Skining("s" & .Name))
                    End If
                    ' The flat style comes from the integer held under "FlatStyle" in Skining.
                    CType(childctl, System.Windows.Forms.Button).FlatStyle = CType(CInt(Skining("FlatStyle")), System.Windows.Forms.FlatStyle)
                ElseIf (TypeOf (childctl) Is TextBox) Or (TypeOf (childctl) Is ListView) Or (TypeOf (childctl) Is ComboBox) Or (TypeOf (childctl) Is ListBox) Or (TypeOf (childctl) Is TreeView) Then
                    .BackColor = CType(Skining("cBackColor"), System.Drawing.Color)
                    .ForeColor = CType(Skining("cForeColor"), System.Drawing.Color)
                    .Font = CType(Skining("fFont"), System.Drawing.Font)
                Else
                    .BackColor = CType(Skining("cFormBackColor"), System.Drawing.Color)
                    .ForeColor = CType(Skining("cFormForeColor"), System.Drawing.Color)
                    .Font = CType(Skining("fFormfont"), System.Drawing.Font)
                End If
                ' Containers such as panels are walked too, so controls nested at any depth are
                ' styled.
                If .Controls.Count > 0 Then
                    SkinControl(childctl)
                End If
                System.Diagnostics.Debug.WriteLine("Control: " & childctl.Name)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Saves IsExpanded for every node under Navigation\&lt;FullPath&gt;. The tree's path
    ''' separator, "\" by default, makes the registry nest the subkeys the way the nodes are nested.
    ''' </summary>
    Friend Sub setExpandedNodes(ByVal tree As System.Windows.Forms.TreeView, Optional ByVal nodes As System.Windows.Forms.TreeNodeCollection = Nothing)
        If nodes Is Nothing Then nodes = tree.Nodes
        For Each n As System.Windows.Forms.TreeNode In nodes
            ' Leaves and parents are saved the same way; only parents go on to their children.
            If n.GetNodeCount(False) = 0 Then
                If InStr(n.FullPath, "(") <> 0 Then
                    ' Removes parenthesised runs that contain no whitespace, so
                    ' "Clients\Acme(42)\PC1" becomes "Clients\Acme\PC1". Because \S* is greedy,
                    ' "A(1)\B(2)" loses everything from the first "(" to the last ")" and becomes
                    ' "A".
                    Dim noHandle As String = System.Text.RegularExpressions.Regex.Replace(n.FullPath, "\(\S*\)", "")
                    RegTech.CreateSubKey("Navigation").CreateSubKey(noHandle).SetValue("Expanded", n.IsExpanded)
                Else
                    RegTech.CreateSubKey("Navigation").CreateSubKey(n.FullPath).SetValue("Expanded", n.IsExpanded)
                End If
            Else
                If InStr(n.FullPath, "(") <> 0 Then
                    Dim noHandle As String = System.Text.RegularExpressions.Regex.Replace(n.FullPath, "\(\S*\)", "")
                    RegTech.CreateSubKey("Navigation").CreateSubKey(noHandle).SetValue("Expanded", n.IsExpanded)
                Else
                    RegTech.CreateSubKey("Navigation").CreateSubKey(n.FullPath).SetValue("Expanded", n.IsExpanded)
                End If
                ' Recursion passes the child collection while tree stays the same, so the walk
                ' covers the whole tree.
                setExpandedNodes(tree, n.Nodes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads back what setExpandedNodes stored, so the tree must be filled before this call, since
    ''' only existing nodes are visited. A missing value reads as False and leaves the node as it is
    ''' rather than collapsing it, and every read creates the node's subkey if it is absent.
    ''' </summary>
    Friend Sub getExpandedNodes(ByVal tree As System.Windows.Forms.TreeView, Optional ByVal nodes As System.Windows.Forms.TreeNodeCollection = Nothing)
        If nodes Is Nothing Then nodes = tree.Nodes
        For Each n As System.Windows.Forms.TreeNode In nodes
            If n.GetNodeCount(False) = 0 Then
                If InStr(n.FullPath, "(") <> 0 Then
                    Dim noHandle As String = System.Text.RegularExpressions.Regex.Replace(n.FullPath, "\(\S*\)", "")
                    ' The path is stripped with the same pattern as in setExpandedNodes, so both
                    ' methods address the same subkey.
                    If CBool(RegTech.CreateSubKey("Navigation").CreateSubKey(noHandle).GetValue("Expanded", False)) Then n.Expand()
                Else
                    If CBool(RegTech.CreateSubKey("Navigation").CreateSubKey(n.FullPath).GetValue("Expanded", False)) Then n.Expand()
                End If
            Else
                If InStr(n.FullPath, "(") <> 0 Then
                    Dim noHandle As String = System.Text.RegularExpressions.Regex.Replace(n.FullPath, "\(\S*\)", "")
                    If CBool(RegTech.CreateSubKey("Navigation").CreateSubKey(noHandle).GetValue("Expanded", False)) Then n.Expand()
                Else
                    If CBool(RegTech.CreateSubKey("Navigation").CreateSubKey(n.FullPath).GetValue("Expanded", False)) Then n.Expand()
                End If
                ' Each parent is expanded before its children are visited.
                getExpandedNodes(tree, n.Nodes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears g_configColors first so that repeated calls rebuild it. Each entry is an ARGB
    ''' integer, and each default is the ARGB value of a named colour.
    ''' </summary>
    Friend Sub getConfigColors()
        g_configColors.Clear()
        Dim regCon As RegistryKey = RegTech.CreateSubKey("Config").CreateSubKey("Colors")
        g_configColors.Add("MissingDrive", regCon.GetValue("MissingDrive", System.Drawing.Color.Red.ToArgb))
        g_configColors.Add("AgentOK", regCon.GetValue("AgentOK", System.Drawing.Color.LimeGreen.ToArgb))
        g_configColors.Add("AgentFail", regCon.GetValue("AgentFail", System.Drawing.Color.Red.ToArgb))
        g_configColors.Add("Alert1", regCon.GetValue("Alert1", System.Drawing.Color.Blue.ToArgb))
        g_configColors.Add("Alert2", regCon.GetValue("Alert2", System.Drawing.Color.YellowGreen.ToArgb))
        g_configColors.Add("Alert3", regCon.GetValue("Alert3", System.Drawing.Color.OrangeRed.ToArgb))
        g_configColors.Add("Alert4", regCon.GetValue("Alert4", System.Drawing.Color.Red.ToArgb))
        g_configColors.Add("TicketOverDue", regCon.GetValue("TicketOverDue", System.Drawing.Color.Red.ToArgb))
        g_configColors.Add("HighPriority", regCon.GetValue("HighPriority", System.Drawing.Color.Blue.ToArgb))
        g_configColors.Add("TicketUpdated", regCon.GetValue("TicketUpdated", System.Drawing.Color.Green.ToArgb))
        g_configColors.Add("NavOffline", regCon.GetValue("NavOffline", System.Drawing.Color.Gray.ToArgb))
        g_configColors.Add("CPUBar", regCon.GetValue("CPUBar", System.Drawing.Color.LimeGreen.ToArgb))
        g_configColors.Add("MEMBar", regCon.GetValue("MEMBar", System.Drawing.Color.RoyalBlue.ToArgb))
        g_configColors.Add("DriveFree", regCon.GetValue("DriveFree", System.Drawing.Color.MidnightBlue.ToArgb))
        g_configColors.Add("DriveUsed", regCon.GetValue("DriveUsed", System.Drawing.Color.Maroon.ToArgb))
        g_configColors.Add("TechCenterWaste", regCon.GetValue("TechCenterWaste", System.Drawing.Color.Yellow.ToArgb))
        g_configColors.Add("TechCenterWork", regCon.GetValue("TechCenterWork", System.Drawing.Color.RoyalBlue.ToArgb))
        g_configColors.Add("TicketOld", regCon.GetValue("TicketOld", System.Drawing.Color.SeaGreen.ToArgb))
        g_configColors.Add("TimerActive", regCon.GetValue("TimerActive", System.Drawing.Color.PaleGreen.ToArgb))
        regCon = Nothing
    End Sub

    ''' <summary>
    ''' Values come back as Object. A Boolean saved by SetValue returns as the text "True" or
    ''' "False", while a default is a real Boolean, so callers convert with CBool. An empty "Skin"
    ''' default makes LoadSkining load nothing.
    ''' </summary>
    Friend Sub getConfigWindows()
        g_configWindows.Clear()
        Dim regCon As RegistryKey = RegTech.CreateSubKey("Config").CreateSubKey("Windows")
        g_configWindows.Add("Alerts", regCon.GetValue("Alerts", True))
        g_configWindows.Add("Agents", regCon.GetValue("Agents", True))
        g_configWindows.Add("Clients", regCon.GetValue("Clients", True))
        g_configWindows.Add("Locations", regCon.GetValue("Locations", True))
        g_configWindows.Add("Contacts", regCon.GetValue("Contacts", True))
        g_configWindows.Add("Users", regCon.GetValue("Users", True))
        g_configWindows.Add("Computers", regCon.GetValue("Computers", True))
        g_configWindows.Add("History", regCon.GetValue("History", True))
        g_configWindows.Add("Reports", regCon.GetValue("Reports", True))
        g_configWindows.Add("Projects", regCon.GetValue("Projects", True))
        g_configWindows.Add("Sensors", regCon.GetValue("Sensors", True))
        g_configWindows.Add("Config", regCon.GetValue("Config", True))
        g_configWindows.Add("Timesheet", regCon.GetValue("Timesheet", True))
        g_configWindows.Add("Tickets", regCon.GetValue("Tickets", True))
        g_configWindows.Add("Sensors_Visible", regCon.GetValue("Sensors_Visible", False))
        g_configWindows.Add("Navigation_Visible", regCon.GetValue("Navigation_Visible", True))
        g_configWindows.Add("ShowFastTalk", regCon.GetValue("ShowFastTalk", True))
        g_configWindows.Add("ShowToolTips", regCon.GetValue("ShowToolTips", True))
        g_configWindows.Add("ShowPasswords", regCon.GetValue("ShowPasswords", False))
        g_configWindows.Add("OpenTicket", regCon.GetValue("OpenTicket", False))
        g_configWindows.Add("LoadWord", regCon.GetValue("LoadWord", True))
        g_configWindows.Add("Skin", regCon.GetValue("Skin", ""))
        g_configWindows.Add("UpdateStatus", regCon.GetValue("UpdateStatus", False))
        g_configWindows.Add("AgentWizard", regCon.GetValue("AgentWizard", False))
        g_configWindows.Add("TechCenter", regCon.GetValue("TechCenter", False))
        g_configWindows.Add("AutoFastTalk", regCon.GetValue("AutoFastTalk", False))
        regCon = Nothing
    End Sub

	''' <summary>
	''' Only four entries are written back; the other options here are only ever read.
	''' </summary>
	Friend Sub setConfigWindows()
		Dim regCon As RegistryKey = RegTech.CreateSubKey("Config").CreateSubKey("Windows")
		regCon.SetValue("Sensors_Visible", g_configWindows("Sensors_Visible"))
		regCon.SetValue("Navigation_Visible", g_configWindows("Navigation_Visible"))
		regCon.SetValue("ShowFastTalk", g_configWindows("ShowFastTalk"))
		regCon.SetValue("Skin", g_configWindows("Skin"))
		regCon = Nothing
	End Sub

	''' <summary>
	''' Uses only the first row returned and skips column 0. Columns 1 and 11 are added as strings
	''' and columns 2 to 10 as Booleans, giving eleven items in column order that callers read by
	''' position 0 to 10. g_configOutlook is not cleared first, so a second call adds eleven more
	''' items.
	''' </summary>
	Friend Sub GetConfigOutlook(ByRef objdb As db)
		Dim dstemp As DataSet = objdb.ExecuteDataTable("Select * From Configoutlook")
		' A null result or an empty table leaves g_configOutlook unchanged.
		If dstemp IsNot Nothing AndAlso dstemp.Tables(0).Rows.Count > 0 Then
			For Each dr As DataRow In dstemp.Tables(0).Rows
				g_configOutlook.Add(dr(1).ToString)
				' CBool on a database null value throws InvalidCastException.
				g_configOutlook.Add(CBool(dr(2)))
				g_configOutlook.Add(CBool(dr(3)))
				g_configOutlook.Add(CBool(dr(4)))
				g_configOutlook.Add(CBool(dr(5)))
				g_configOutlook.Add(CBool(dr(6)))
				g_configOutlook.Add(CBool(dr(7)))
				g_configOutlook.Add(CBool(dr(8)))
				g_configOutlook.Add(CBool(dr(9)))
				g_configOutlook.Add(CBool(dr(10)))
				g_configOutlook.Add(dr(11).ToString)
				Exit For
			Next
		End If
		dstemp = Nothing
	End Sub
End Module
