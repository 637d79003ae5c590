' Edits or adds one row of CustomCommands, chosen by the ID passed to the constructor: zero starts
' a new command, a positive ID loads that row, and a negative ID closes the form during Load. Load
' fills both combo boxes with items of the form name, Chr(0), ID, taken from AvailableApps and
' ExtraField. Load also sets the button's Tag, which later picks Update or Insert. After either
' statement runs, the main form's tree is refreshed and this form closes. Closing saves the window
' bounds and closes the form's own database connection.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

Public Class frmCustomCommands
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Zero means a new command, and a positive value is the CustomCommands ID being edited; it is
    ''' set by the constructor and again by LoadData.
    ''' </summary>
    Dim m_CMDID As Integer
    ''' <summary>
    ''' Each form has its own db object, which frmCustomCommands_Closing closes.
    ''' </summary>
    Dim objDB As New db
    Dim tTip As ToolTip

    ''' <summary>
    ''' CmdID is stored before InitializeComponent so Load can read it; MdiParent makes this form a
    ''' child window of parent.
    ''' </summary>
    Public Sub New(ByVal parent As Form, Optional ByVal CmdID As Integer = 0)
        MyBase.New()
        m_CMDID = CmdID
        InitializeComponent()
        Me.MdiParent = parent
    End Sub

    Private Sub refreshToolTips()
        With Me
            tTip = New ToolTip
            tTip.SetToolTip(.txtCmdArgs, Justify("Arguments to pass to the above command.", 30))
            tTip.SetToolTip(.txtName, Justify("The name that will display in the treeview.", 30))
            tTip.SetToolTip(.cbxAppid, Justify("The Distributed App to make sure is installed before executing command.", 30))
            tTip.SetToolTip(.cbxExtraField, Justify("The field to save the returned data too. This field will have the most recent return data it.", 30))
            tTip.SetToolTip(.txtCommand, Justify("The Command to execute, Environmental variables will be expanded and RegReplacement syntax is valid also..", 30))
        End With

    End Sub

    Private Sub frmCustomCommands_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings.getObjectBounds(Me)
        refreshToolTips()
        ' The None Required item uses the same name, Chr(0), ID layout as the SQL Concat rows, so
        ' index 0 stands for ID 0, and LoadData can find items by building that same string.
        cbxAppid.Items.Add("None Required" & Chr(0) & "0")
        cbxAppid.Items.AddRange(objDB.GetValues("select Concat(Name,CHAR(0),AppID) From AvailableApps Order BY Name").ToArray)
        cbxExtraField.Items.Add("None Required" & Chr(0) & "0")
        ' Only extra fields whose Form column is 1 are offered.
        cbxExtraField.Items.AddRange(objDB.GetValues("select Concat(Name,CHAR(0),ID) From ExtraField Where `Form`=1 Order BY Name").ToArray)
        If m_CMDID = 0 Then
            btnAddNew.Text = "Add New"
            btnAddNew.Tag = "NEW"
            cbxAppid.SelectedIndex = 0
            cbxExtraField.SelectedIndex = 0
        ElseIf m_CMDID > 0 Then
            btnAddNew.Text = "Save"
            btnAddNew.Tag = "SAVE"
            ' The button text and Tag are set before LoadData, so a failed load can still disable
            ' the button.
            LoadData(m_CMDID)
        Else
            ' Any negative ID closes the form while it is still loading.
            Me.Close()
        End If
        ' The worker thread only waits 100 ms and then hands the clearing of the combo text
        ' selection back to the form's thread, so Load returns first.
        Dim objThread As New System.Threading.Thread(AddressOf DeselectText)
        objThread.Start()
    End Sub

    Private Sub DeselectText()
        System.Threading.Thread.Sleep(100)
        BeginInvokeIfOpen(Me, AddressOf DeselectTextOnUI)
    End Sub
    Private Sub DeselectTextOnUI()
        cbxAppid.Select(0, 0)
        cbxExtraField.Select(0, 0)
        Me.BringToFront()
        Me.Focus()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' The reader columns follow the select order: 1 to 3 are the text fields, 4 and 5 are the
    ''' stored IDs, and 6 and 7 are the joined names.
    ''' </summary>
    Private Sub LoadData(ByVal CMDID As Integer)
        m_CMDID = CMDID
        Try
            Dim objReader As MySqlDataReader = objDB.ExecuteReader("Select " & _
                            "CustomCommands.ID," & _
                            "CustomCommands.Name," & _
                            "CustomCommands.Command," & _
                            "CustomCommands.Parameters," & _
                            "CustomCommands.AppID," & _
                            "CustomCommands.ExtraField," & _
                            "AvailableApps.Name," & _
                            "ExtraField.Name " & _
                            "From (CustomCommands Left Join AvailableApps on CustomCommands.AppID=AvailableApps.AppID) " & _
                            "left join ExtraField on ExtraField.ID=CustomCommands.ExtraField " & _
                            "Where CustomCommands.ID=" & m_CMDID)
            ' When no row matches, the text boxes stay empty and the combo boxes keep no
            ' selection.
            If objReader.Read Then
                txtName.Text = objReader.GetString(1)
                txtCommand.Text = objReader.GetString(2)
                txtCmdArgs.Text = objReader.GetString(3)
                ' An app or field that no longer exists (a null name from the left join) shows as
                ' None Required, which is what Save then writes.
                If objReader.GetInt32(4) = 0 OrElse objReader.IsDBNull(6) Then
                    cbxAppid.SelectedIndex = 0
                Else
                    ' Matches the stored name and ID against the combo items. If the name has
                    ' changed, IndexOf gives -1 and nothing is selected.
                    cbxAppid.SelectedIndex = cbxAppid.Items.IndexOf(objReader.GetString(6) & Chr(0) & objReader.GetInt32(4).ToString)
                End If
                If objReader.GetInt32(5) = 0 OrElse objReader.IsDBNull(7) Then
                    cbxExtraField.SelectedIndex = 0
                Else
                    cbxExtraField.SelectedIndex = cbxExtraField.Items.IndexOf(objReader.GetString(7) & Chr(0) & objReader.GetInt32(5).ToString)
                End If
            End If
            ' The reader is closed here before any other query runs on objDB.
            objReader.Close()
        Catch ex As Exception
            ' The fields are only partly set, so Save is turned off rather than write them over the row.
            btnAddNew.Enabled = False
            MsgBox("Unable to load the command. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub frmCustomCommands_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        g_OpenWindows.Close(sender, e)
        Settings.setObjectBounds(Me)
        objDB.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAddNew.Click
        ' For example, editing ID 5 builds an Update statement that ends in Where ID=5, while a
        ' new command builds an Insert with the five values in column order.
        Select Case btnAddNew.Tag
            Case "SAVE"
                Dim strStatement As String = "Update CustomCommands SET "
                strStatement &= "Name=" & CheckString(txtName.Text, ",")
                strStatement &= "Command=" & CheckString(txtCommand.Text, ",")
                strStatement &= "Parameters=" & CheckString(txtCmdArgs.Text, ",")
                strStatement &= "AppID=" & GetIDFromCombo(cbxAppid) & ","
                strStatement &= "ExtraField=" & GetIDFromCombo(cbxExtraField)
                strStatement &= " Where ID=" & m_CMDID
                objDB.Execute(strStatement)
                objFrmMain.refreshNodes()
            Case "NEW"
                Dim strStatement As String = "Insert into CustomCommands (Name,Command,Parameters,AppID,ExtraField) Values("
                strStatement &= CheckString(txtName.Text, ",")
                strStatement &= CheckString(txtCommand.Text, ",")
                strStatement &= CheckString(txtCmdArgs.Text, ",")
                strStatement &= GetIDFromCombo(cbxAppid) & ","
                strStatement &= GetIDFromCombo(cbxExtraField) & ");"
                objDB.Execute(strStatement)
                ' DoEvents lets pending window messages run before the main form rebuilds its
                ' nodes.
                Application.DoEvents()
                objFrmMain.refreshNodes()
        End Select
        ' The form closes after the save, and also when the Tag matches neither case.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the Name and Command boxes are wired to this handler; an empty box turns MistyRose as a
    ''' cue, but saving is not blocked.
    ''' </summary>
    Private Sub All_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommand.TextChanged, txtName.TextChanged
        Dim target As TextBox = CType(sender, TextBox)
        If target.Text.Length <= 0 Then
            target.BackColor = Color.MistyRose
        Else
            target.BackColor = SystemColors.Window
        End If
    End Sub

End Class
