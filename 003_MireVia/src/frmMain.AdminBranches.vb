' Rebuilds the admin parts of the main form's tree view, and the matching menus, from MySQL
' queries. Under the first top-level node it builds link folders. Under the second it builds
' groups with their users, apps, contacts grouped by client, schedules, reports and custom
' commands. Each fill clears its own branch (and menu when there is one), then adds one node per
' row, with the record's ID, permission string or URL in the node's Tag. Branches are found by
' fixed index, Nodes(1).Nodes(0) to Nodes(5), so those child nodes must already exist.
' fillUserNodes files users under the folders fillGroupNodes made, so groups must be filled first.
#Region " Imports "
Imports MySql.Data.MySqlClient
Imports System.Text

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " User-Defined Properties "
    'Used to know if we need to display ids

#End Region

    ''' <summary>
    ''' Links come sorted by Category, so rows of one category arrive together. A new folder node
    ''' and submenu are made each time the category differs from the text of the current folder.
    ''' Each link becomes a tree node tagged with its URL, plus an item in that submenu.
    ''' </summary>
    Private Sub fillLinkNodes(ByRef objdb As db)
        '************************************************************************
#Region " Label - General"

        'DATE        :   Wednesday, September 16, 2009

        'DESCRIPTION :   Fill links to Nodes and Menus

        'PARAMETERS  :   objDB - Database Object

#End Region
        '************************************************************************

#Region " Variable Declarations "

        Dim intParent As Integer = 0
        Dim intIcon As Integer = 24

#End Region

        'db Queries

        objdb.SQLString = "select LinkID,Name,URL,Category from Links Where Category<>'EvvaLin' order by Category,Name"
        ' This starts as the links root itself, so the first row's category is compared with the
        ' root's text. A category equal to that text would put its links straight under the root.
        Dim objTreeNode As TreeNode = Me.treeMain.Nodes(0).Nodes(2)
        Dim objMenu As MenuItem = mnuLinks

        'create reader
        Dim objReader As MySqlDataReader = objdb.ExecuteReader(objdb.SQLString)

        'Clear the Nodes
        objTreeNode.Nodes.Clear()
        objMenu.MenuItems.Clear()

        'Read the Links 

        Do While objReader.Read()
            'Group Name      

            If objTreeNode.Text <> objReader.GetString(3) Then
                'Set image
                objTreeNode = Me.treeMain.Nodes(0).Nodes(2).Nodes.Add(objReader.GetString(3))
                objTreeNode.ImageIndex = 48
                objTreeNode.SelectedImageIndex = 48
                'Set the items within the group                
                objMenu = mnuLinks.MenuItems.Add(objReader.GetString(3))
            End If
            'Add Doc to folder
            With objTreeNode.Nodes.Add(objReader.GetString(1))
                .ImageIndex = 51
                .SelectedImageIndex = 51
                .Tag = objReader.GetString(2)
            End With
            ' The menu text holds the name and the URL joined by a NUL character, so the URL
            ' travels with the item to MenuLink_Click.
            objMenu.MenuItems.Add(objReader.GetString(1) & vbNullChar & objReader.GetString(2), New System.EventHandler(AddressOf MenuLink_Click))
        Loop
        objReader.Close()

        'Read the Links from EvvaLin
        objReader = objdb.ExecuteReader("Select LinkID,Name,URL,Category from Links Where Category='EvvaLin' order by Name")
        ' EvvaLin links, sorted by name, are added after all the folders. They land directly under
        ' the links root and at the end of the top-level mnuLinks.
        Do While objReader.Read()
            With Me.treeMain.Nodes(0).Nodes(2).Nodes.Add(objReader.GetString(1))
                .ImageIndex = 51
                .SelectedImageIndex = 51
                .Tag = objReader.GetString(2)
            End With
            mnuLinks.MenuItems.Add(objReader.GetString(1) & vbNullChar & objReader.GetString(2), New System.EventHandler(AddressOf MenuLink_Click))
        Loop
        objReader.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the group branch Nodes(1).Nodes(0). Two fixed folders come first, Super Admins then
    ''' Custom, both tagged 0. Then comes one folder per group, with underscores shown as spaces,
    ''' tagged with the group's permission string. fillUserNodes reaches Super Admins and Custom by
    ''' index 0 and 1, so they must stay first.
    ''' </summary>
    Private Sub fillGroupNodes(ByRef objdb As db)

        Dim intParent As Integer = 0
        Dim intIcon As Integer = 24

        'Load the Group Nodes.
        objdb.SQLString = "select Permissions, Name from groups order by Name"

        'create reader
        Dim objReader As MySqlDataReader = objdb.ExecuteReader(objdb.SQLString)

        ' Clearing here also removes every user that fillUserNodes had placed, so users must be
        ' filled again afterwards.
        Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Clear()
        Me.treeMain.Nodes(1).Nodes(intParent).ImageIndex = intIcon
        Me.treeMain.Nodes(1).Nodes(intParent).SelectedImageIndex = intIcon

        'Add Super Admins (0)
        With Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add("Super Admins")
            .Tag = 0
            .ImageIndex = intIcon
            .SelectedImageIndex = intIcon
        End With

        'Add admins without a group (0)
        With Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add("Custom")
            .Tag = 0
            .ImageIndex = intIcon
            .SelectedImageIndex = intIcon
        End With

        Do While objReader.Read()
            'Add regular users
            With Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objReader.GetString(1).Replace("_", " "))
                .Tag = objReader.GetString(0)
                .ImageIndex = intIcon
                .SelectedImageIndex = intIcon
            End With
        Loop
        objReader.Close()

    End Sub

    ''' <summary>
    ''' Users come sorted by name. Each goes under the first group folder whose Tag text equals the
    ''' user's permission string. Otherwise it goes under Super Admins or Custom, as decided by
    ''' isSuperAdminPermission.
    ''' </summary>
    Private Sub fillUserNodes(ByRef objdb As db)
        ' Any exception ends the fill without notice, leaving the folders and users added so far
        ' in place.
        Try
            Dim intParent As Integer = 0
            Dim strLastName As String
            Dim blnHasGroup As Boolean
            Dim strSQLBuild As New StringBuilder
            Dim objTypeNode As TreeNode
            Dim objReader As MySqlDataReader

            'Load the Group Nodes into the so we can add users underneath appropriatly
            strSQLBuild.Append("select users.Name, users.UserID, users.Permissions from users order by users.Name")
            objdb.SQLString = strSQLBuild.ToString()
            strSQLBuild.Remove(0, strSQLBuild.Length)
            objReader = objdb.ExecuteReader(objdb.SQLString)

            objTypeNode = Me.treeMain.Nodes(1).Nodes(intParent)

            Do While objReader.Read()
                Dim strNewLastName As String = objReader.GetString(0)
                ' Tags are compared as text, so the integer 0 on the two fixed folders reads as
                ' "0". A user whose permission string is exactly "0" therefore lands in Super
                ' Admins by match.
                For Each tnSubNode As TreeNode In objTypeNode.Nodes
                    If tnSubNode.Tag.ToString = objReader.GetString(2) Then
                        ' strLastName skips a user whose name equals the one just added. With the
                        ' sort by name, this drops every same-named user after the first, from
                        ' group and fallback folders alike. It starts as Nothing, which VB
                        ' compares equal to an empty string, so a first user with an empty name is
                        ' skipped too.
                        If Not strLastName = objReader.GetString(0) Then
                            With tnSubNode.Nodes.Add(objReader.GetString(0))
                                .Tag = objReader.GetString(1)
                                .ImageIndex = 32
                                .SelectedImageIndex = 32
                                strLastName = objReader.GetString(0)
                                blnHasGroup = True
                                Exit For
                            End With
                        End If
                    End If
                Next
                If Not blnHasGroup Then
                    ' Index 12 of the permission string is read as one hex digit, and bit 2 marks
                    ' a super admin. For example 'A' (10) And 2 gives 2, so the user is a super
                    ' admin, while '5' And 2 gives 0, so the user goes under Custom. A string
                    ' shorter than 13 characters, or one that is not hex at that spot, also goes
                    ' under Custom.
                    If isSuperAdminPermission(objReader.GetString(2)) Then
                        'We have a SuperAdmin
                        'Add them as a superadmin
                        If Not strLastName = objReader.GetString(0) Then
                            ' Nodes(0) and Nodes(1) here are the Super Admins and Custom folders
                            ' made by fillGroupNodes.
                            With Me.treeMain.Nodes(1).Nodes(intParent).Nodes(0).Nodes.Add(objReader.GetString(0))
                                .Tag = objReader.GetString(1)
                                .ImageIndex = 32
                                .SelectedImageIndex = 32
                                strLastName = objReader.GetString(0)
                            End With
                        End If
                    Else
                        'Add them as a custom.
                        If Not strLastName = objReader.GetString(0) Then
                            With Me.treeMain.Nodes(1).Nodes(intParent).Nodes(1).Nodes.Add(objReader.GetString(0))
                                .Tag = objReader.GetString(1)
                                .ImageIndex = 32
                                .SelectedImageIndex = 32
                                strLastName = objReader.GetString(0)
                            End With
                        End If
                    End If
                End If
                ' Reset on every row so that one user's match does not stop the next user from
                ' reaching the fallback folders.
                blnHasGroup = False
            Loop
            objReader.Close()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Parses index 12 with NumberStyles.HexNumber, so 'b' and 'B' both give 11, and 11 And 2 = 2
    ''' returns True.
    ''' </summary>
    Private Function isSuperAdminPermission(ByVal strPermissions As String) As Boolean
        Dim intDigit As Integer
        If strPermissions.Length < 13 Then Return False
        If Not Integer.TryParse(strPermissions.Substring(12, 1), System.Globalization.NumberStyles.HexNumber, Nothing, intDigit) Then Return False
        Return (intDigit And 2) <> 0
    End Function

    ''' <summary>
    ''' Rebuilds Nodes(1).Nodes(1) and mnuInstallApp from g_AvailableApps after getAvailableApps
    ''' runs. Each entry's value is read as a Hashtable with Name and AppID keys, giving one node
    ''' tagged with the integer AppID and one menu item, in the dictionary's enumeration order.
    ''' </summary>
    Private Sub fillAppsNodes(ByRef objdb As db)
        Dim intParent As Integer = 1

        Me.treeMain.Nodes(1).Nodes(intParent).ImageIndex = 25
        Me.treeMain.Nodes(1).Nodes(intParent).SelectedImageIndex = 25
        Try

            Dim objEntry As DictionaryEntry
            ' This runs before the clear, so if it throws, the old app nodes and menu items stay.
            getAvailableApps(objdb)

            Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Clear()
            mnuInstallApp.MenuItems.Clear()
            For Each objEntry In g_AvailableApps
                Dim objTable As Hashtable = objEntry.Value()
                With Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objTable("Name").ToString())
                    .Tag = CInt(objTable("AppID"))
                    .ImageIndex = 29
                    .SelectedImageIndex = 29
                End With
                mnuInstallApp.MenuItems.Add(objTable("Name").ToString(), New System.EventHandler(AddressOf MenuHandler))
            Next
        Catch ex As Exception
            ' Debug.WriteLine is compiled only into DEBUG builds, so in other builds a failure
            ' here leaves no trace.
            Debug.WriteLine(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the custom command branch Nodes(1).Nodes(5) and mnuCCommands: one node tagged with
    ''' the integer ID and one menu item per CustomCommands row, sorted by name.
    ''' </summary>
    Private Sub fillCCommands(ByRef objdb As db)
        Dim intParent As Integer = 5
        Try

            Dim objDS As System.Data.DataSet
            Dim objDR As System.Data.DataRow

            'Automations
            With Me.treeMain.Nodes(1).Nodes(intParent)
                .Nodes.Clear()
            End With

            If mnuCCommands IsNot Nothing Then
                mnuCCommands.MenuItems.Clear()
            End If
            ' Column 0 joins Name, a NUL character and ID, for example Backup + NUL + 7. Each menu
            ' item's text thus carries the command's ID next to its name, as link menu items carry
            ' their URLs.
            objDS = objdb.ExecuteDataTable("Select CONCAT(Name,CHAR(0),ID),Name,ID From CustomCommands Order by Name;")
            If objDS.Tables(0).Rows.Count > 0 Then

                For Each objDR In objDS.Tables(0).Rows
                    With Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objDR.Item(1).ToString)
                        .Tag = CInt(objDR.Item(2))
                        .ImageIndex = 37
                        .SelectedImageIndex = 37
                    End With
                    mnuCCommands.MenuItems.Add(objDR.Item(0).ToString(), New System.EventHandler(AddressOf sendCommand))
                Next
            End If
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' objContacts is emptied even when the tree is too small and nothing is refilled. Otherwise
    ''' the contacts branch Nodes(1).Nodes(2) gets an UnAssigned folder tagged 0, then one folder
    ''' per client name tagged with the ClientID, each holding contacts tagged with their ContactID.
    ''' </summary>
    Private Sub fillContactNodes(ByRef objdb As db)
        objContacts.Clear()
        Dim intParent As Integer = 2
        Dim strClientName As String = ""
        ' GetNodeCount(False) counts only top-level nodes; two are needed for Nodes(1) to exist.
        If Me.treeMain.GetNodeCount(False) >= 2 Then
            With Me.treeMain.Nodes(1).Nodes(intParent)
                .ImageIndex = 67
                .SelectedImageIndex = 67
            End With
            With Me.treeMain.Nodes(1).Nodes(intParent)
                .Nodes.Clear()
            End With
            Dim objNode As TreeNode = Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add("UnAssigned")
            With objNode
                .Tag = 0
                .ImageIndex = 15
                .SelectedImageIndex = 15
            End With

            'db Queries
            Dim objDS As System.Data.DataSet = objdb.ExecuteDataTable("select contacts.ContactID, contacts.FirstName, contacts.LastName,Contacts.ClientID,CLients.Name from contacts Left Join Clients on Contacts.ClientID=Clients.ClientID Order by CLients.Name,contacts.LastName,contacts.FirstName")
            If objDS IsNot Nothing Then
                If objDS.Tables(0).Rows.Count > 0 Then
                    For Each objDR As System.Data.DataRow In objDS.Tables(0).Rows
                        ' A contact with ClientID 0 gets no folder and goes under the current
                        ' objNode. MySQL sorts NULL first in ascending order, so contacts with no
                        ' matching client come before any client row, while objNode is still
                        ' UnAssigned.
                        If CInt(objDR.Item(3)) > 0 Then
                            ' A new folder starts only when the client name changes. Two clients
                            ' sharing a name therefore fall into one folder, tagged with the first
                            ' one's ClientID.
                            If Not strClientName = objDR.Item(4).ToString() Then
                                strClientName = objDR.Item(4).ToString()
                                objNode = Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objDR.Item(4).ToString())
                                With objNode
                                    .Tag = objDR.Item(3).ToString()
                                    .ImageIndex = 15
                                    .SelectedImageIndex = 15
                                End With
                            End If
                        End If
                        Dim strName = ""
                        ' With bShowIDs set, first name Ann, last name Lee and ContactID 17 show
                        ' as "Ann Lee (17)"; without it, as "Ann Lee".
                        If bShowIDs Then
                            strName = objDR.Item(1).ToString() & " " & objDR.Item(2).ToString() & " (" & objDR.Item(0).ToString() & ")"
                        Else
                            strName = objDR.Item(1).ToString() & " " & objDR.Item(2).ToString()
                        End If

                        With objNode.Nodes.Add(strName)
                            .Tag = CInt(objDR.Item(0))
                            .ImageIndex = 66
                            .SelectedImageIndex = 66
                        End With
                        ' objContacts maps each ContactID to "First Last" without the ID, whatever
                        ' bShowIDs is.
                        objContacts.Add(CInt(objDR.Item(0)), objDR.Item(1).ToString() & " " & objDR.Item(2).ToString())
                    Next
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Refills the schedule branch Nodes(1).Nodes(3) from objSchedule after getSchedules runs. Each
    ''' entry gives one node, named from its Hashtable's Name and tagged with the integer
    ''' ScheduleID.
    ''' </summary>
    Private Sub fillScheduleNodes(ByRef objdb As db)
        Dim objEntry As DictionaryEntry
        Dim i As Integer
        Dim intParent As Integer = 3
        getSchedules(objdb)
        Me.treeMain.Nodes(1).Nodes(intParent).ImageIndex = 29
        Me.treeMain.Nodes(1).Nodes(intParent).SelectedImageIndex = 29
        With Me.treeMain.Nodes(1).Nodes(intParent)
            .Nodes.Clear()
        End With
        For Each objEntry In objSchedule
            Dim objTable As Hashtable = objEntry.Value()

            Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objTable("Name").ToString())
            ' i is the index of the node just added. It starts at 0 and stays in step only because
            ' the branch was cleared before the loop.
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(i).Tag = CInt(objTable("ScheduleID"))
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(i).ImageIndex = 29
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(i).SelectedImageIndex = 29
            i += 1

        Next


    End Sub

    ''' <summary>
    ''' Refills the report branch Nodes(1).Nodes(4) and mnuReportGen from the reports table. The
    ''' query selects *, so column 0 is taken as the integer ID for the Tag and column 1 as the
    ''' name, which ties this to the table's column order. Underscores in names show as spaces in
    ''' both tree and menu.
    ''' </summary>
    Private Sub fillReportNodes(ByRef objdb As db)
        Dim intLast As Integer
        Dim intParent As Integer = 4

        If Not mnuReportGen Is Nothing Then
            mnuReportGen.MenuItems.Clear()
        End If

        'Load the Reports.
        objdb.SQLString = "select * from reports"

        'create reader
        Dim objReader As MySqlDataReader = objdb.ExecuteReader(objdb.SQLString)

        Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Clear()
        Me.treeMain.Nodes(1).Nodes(intParent).ImageIndex = 30
        Me.treeMain.Nodes(1).Nodes(intParent).SelectedImageIndex = 30
        Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Clear()
        Do While objReader.Read()
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes.Add(objReader.GetString(1).Replace("_", " "))
            ' intLast follows the node just added from index 0; this holds because the branch was
            ' cleared before the loop.
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(intLast).Tag = objReader.GetInt32(0)
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(intLast).ImageIndex = 30
            Me.treeMain.Nodes(1).Nodes(intParent).Nodes(intLast).SelectedImageIndex = 30
            mnuReportGen.MenuItems.Add(objReader.GetString(1).Replace("_", " "), New System.EventHandler(AddressOf MenuHandler))
            intLast = intLast + 1
        Loop
        objReader.Close()

    End Sub

    ''' <summary>
    ''' Keeps the TreeViewAction of the latest selection (such as ByMouse, ByKeyboard or Unknown) in
    ''' m_TreeAction; nothing else happens on selection here.
    ''' </summary>
    Private Sub treeMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeMain.AfterSelect
        m_TreeAction = e.Action
    End Sub

End Class
