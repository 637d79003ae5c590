' An MDI child form that edits user groups and the permission string stored with each group in the
' Groups table. Each permission enum member owns one hex digit of that string, and the digit's
' four low bits appear as four mark columns in lstPermissions that a click toggles. SetPermissions
' decodes a string into the list and GetPermissions encodes the list back, so both must walk the
' items in the same enum order. The add/save button's Tag, "ADD" or "SAVE", decides whether a
' click inserts or updates the group, and the combo box's events keep that Tag in step with the
' typed or chosen name.
Imports System.ComponentModel

Public Class frmGroups
  Private tTip As ToolTip
  Private Sub refreshToolTips()
    With Me
      ' A new ToolTip is built on each call, and each hint is passed through modUtil.Justify with
      ' a width of 30.
      tTip = New ToolTip
      tTip.SetToolTip(.cbxReportID, modUtil.Justify("Select group to edit or type a name to create a new group.", 30))
      tTip.SetToolTip(.lstPermissions, modUtil.Justify("To make sure the permissions are correct, load a group and edit those permissions.", 30))
    End With
  End Sub

  Public Sub New(ByVal parent As System.Windows.Forms.Form)

    InitializeComponent()
    ' The caller's form becomes the MDI container, so this form opens inside it.
    Me.MdiParent = parent
  End Sub

  Private Sub frmGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles MyBase.Load
    ' Restores the bounds that frmGroups_Closing saves through Settings.setObjectBounds.
    Settings.getObjectBounds(Me)
    Call refreshToolTips()
    With btnAddSave
      .Text = "Add"
      .Tag = "ADD"
    End With
    cbxReportID.Text = ""
    LoadGroups()
    ' An empty string is padded to all zeros, so every permission starts out marked "O".
    SetPermissions("")
  End Sub

  Private Function SqlText(ByVal value As String) As String
    ' Doubles backslashes and single quotes so a name can sit inside a quoted SQL literal, for
    ' example a'b becomes a''b.
    Return Replace(Replace(value, "\", "\\"), "'", "''")
  End Function

  Private Sub SetPermissions(ByVal perm As String)
    lstPermissions.Items.Clear()
    Dim PermEnum As Array = [Enum].GetValues(GetType(modEnums.Permissions))

    '//Pad Permission
    perm = perm.PadRight(PermEnum.GetUpperBound(0) + 1, "0"c)
    For x As Integer = PermEnum.GetLowerBound(0) To PermEnum.GetUpperBound(0)
      ' Row x is named by the enum member whose value is x + 1, so the rows line up only when the
      ' values run 1 to N.
      Dim itx As ListViewItem = lstPermissions.Items.Add([Enum].GetName(GetType(modEnums.Permissions), x + 1))
      ' Without this, the sub-items' own Font and ForeColor set below would be ignored.
      itx.UseItemStyleForSubItems = False

      ' The "&H" prefix makes CInt read the digit as hex, so "5" (0101) sets columns 1 and 3 to
      ' "P" and columns 2 and 4 to "O". A character that is not a hex digit makes CInt throw.
      With itx.SubItems.Add(CStr(IIf(CInt("&H" & perm.Substring(x, 1)) And 1, "P", "O")))
        .Font = New System.Drawing.Font("Wingdings 2", CSng(11), System.Drawing.FontStyle.Regular)
        If .Text = "O" Then
          .ForeColor = Color.Red
        Else
          .ForeColor = Color.DarkGreen
        End If
      End With
      With itx.SubItems.Add(CStr(IIf(CInt("&H" & perm.Substring(x, 1)) And 2, "P", "O")))
        .Font = New System.Drawing.Font("Wingdings 2", CSng(11), System.Drawing.FontStyle.Regular)
        If .Text = "O" Then
          .ForeColor = Color.Red
        Else
          .ForeColor = Color.DarkGreen
        End If
      End With
      With itx.SubItems.Add(CStr(IIf(CInt("&H" & perm.Substring(x, 1)) And 4, "P", "O")))
        .Font = New System.Drawing.Font("Wingdings 2", CSng(11), System.Drawing.FontStyle.Regular)
        If .Text = "O" Then
          .ForeColor = Color.Red
        Else
          .ForeColor = Color.DarkGreen
        End If
      End With
      With itx.SubItems.Add(CStr(IIf(CInt("&H" & perm.Substring(x, 1)) And 8, "P", "O")))
        .Font = New System.Drawing.Font("Wingdings 2", CSng(11), System.Drawing.FontStyle.Regular)
        If .Text = "O" Then
          .ForeColor = Color.Red
        Else
          .ForeColor = Color.DarkGreen
        End If
      End With
    Next
  End Sub

  Private Function GetPermissions() As String
    ' Each row adds 1, 2, 4 and 8 for its marked columns, so Read plus Update gives 5. Hex(n) is
    ' always one digit because n is at most 15.
    For Each lstitem As ListViewItem In lstPermissions.Items
      Dim n As Integer = 0
      With lstitem
        If .SubItems(1).Text = "P" Then
          n += 1
        End If
        If .SubItems(2).Text = "P" Then
          n += 2
        End If
        If .SubItems(3).Text = "P" Then
          n += 4
        End If
        If .SubItems(4).Text = "P" Then
          n += 8
        End If
        GetPermissions = GetPermissions & Hex(n)
      End With
    Next
  End Function

  Private Sub LoadGroups()
    cbxReportID.Items.Clear()
    Dim db As New db
    With db
      ' Fills the combo with every group name. TextChanged relies on this list to choose between
      ' Add and Save.
      cbxReportID.Items.AddRange(.GetValues("Select Name From Groups;").ToArray)
      .Close()
    End With
  End Sub


  Private Sub frmGroups_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles MyBase.Closing
    Settings.setObjectBounds(Me)
    ' Also tells g_OpenWindows that this window is closing.
    g_OpenWindows.Close(sender, e)
  End Sub

  Private Sub lstPermissions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
  Handles lstPermissions.MouseDown
    Try
      Dim lv As ListView = CType(sender, ListView)
      ' Select Case True takes the first true case, so the widest cumulative column edge is tested
      ' first. A click in column 0 matches no case and changes nothing.
      Select Case True
        Case e.X > lv.Columns(3).Width + lv.Columns(2).Width + lv.Columns(1).Width + lv.Columns(0).Width
          Debug.WriteLine("Delete")
          ' A click below the last row makes GetItemAt return Nothing, and the exception that
          ' follows ends in the empty Catch.
          If lv.GetItemAt(e.X, e.Y).SubItems(4).Text = "P" Then
            With lv.GetItemAt(e.X, e.Y).SubItems(4)
              .Text = "O"
              .ForeColor = Color.Red
            End With
          Else
            With lv.GetItemAt(e.X, e.Y).SubItems(4)
              .Text = "P"
              .ForeColor = Color.DarkGreen
            End With
          End If
        Case e.X > lv.Columns(2).Width + lv.Columns(1).Width + lv.Columns(0).Width
          Debug.WriteLine("Update")
          If lv.GetItemAt(e.X, e.Y).SubItems(3).Text = "P" Then
            With lv.GetItemAt(e.X, e.Y).SubItems(3)
              .Text = "O"
              .ForeColor = Color.Red
            End With
          Else
            With lv.GetItemAt(e.X, e.Y).SubItems(3)
              .Text = "P"
              .ForeColor = Color.DarkGreen
            End With
          End If
        Case e.X > lv.Columns(1).Width + lv.Columns(0).Width
          Debug.WriteLine("Insert")
          If lv.GetItemAt(e.X, e.Y).SubItems(2).Text = "P" Then
            With lv.GetItemAt(e.X, e.Y).SubItems(2)
              .Text = "O"
              .ForeColor = Color.Red
            End With
          Else
            With lv.GetItemAt(e.X, e.Y).SubItems(2)
              .Text = "P"
              .ForeColor = Color.DarkGreen
            End With
          End If
        Case e.X > lv.Columns(0).Width
          Debug.WriteLine("Read")
          If lv.GetItemAt(e.X, e.Y).SubItems(1).Text = "P" Then
            With lv.GetItemAt(e.X, e.Y).SubItems(1)
              .Text = "O"
              .ForeColor = Color.Red
            End With
          Else
            With lv.GetItemAt(e.X, e.Y).SubItems(1)
              .Text = "P"
              .ForeColor = Color.DarkGreen
            End With
          End If
      End Select
      lv.SelectedItems.Clear()
    Catch
    End Try

  End Sub

  Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles btnDelete.Click
    ' Answering No leaves the group untouched.
    If MsgBox("Delete group " & cbxReportID.Text & "?" & vbCrLf & _
        "You will have to manually delete the users from the group." _
        , MsgBoxStyle.YesNo, "Delete Report") = MsgBoxResult.No Then Exit Sub

    Dim db As New db
    With db
      ' Only the group row is removed. Users assigned to the group stay as they are.
      .SQLString = "Delete From groups Where groups.name='" & SqlText(cbxReportID.Text) & "';"
      .Execute(db.SQLString)
      .Close()
    End With
    LoadGroups()
    With btnAddSave
      .Text = "Add"
      .Tag = "ADD"
    End With
  End Sub

  Private Sub btnAddSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles btnAddSave.Click
    ' The Tag, not the button text, decides whether this click inserts or updates.
    If CStr(DirectCast(sender, System.Windows.Forms.Button).Tag) = "ADD" Then
      Dim db As New db
      With db
        .SQLString = "insert into groups (Name,permissions) "
        .SQLString = .SQLString & "values ('" & SqlText(cbxReportID.Text) & "','" & GetPermissions() & "');"
        .Execute(db.SQLString)
        .Close()
      End With
      Call LoadGroups()
      ' After an insert the button switches to Save, so the next click updates the group just
      ' added.
      With btnAddSave
        .Text = "Save"
        .Tag = "SAVE"
      End With
      objFrmMain.refreshNodes()
    Else
      Dim db As New db
      With db
        .SQLString = "Update groups set permissions='" & GetPermissions() & "' Where Name='" & SqlText(cbxReportID.Text) & "';"
        .Execute(db.SQLString)
        .Close()
      End With
      With btnAddSave
        .Text = "Add"
        .Tag = "ADD"
      End With
      ' Clearing the text also raises TextChanged, which sets Add again.
      cbxReportID.Text = ""
    End If
  End Sub

  Private Sub cbxReportID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cbxReportID.SelectedIndexChanged
    ' Answering No keeps the marks already shown.
    Select Case (MsgBox("Load Permissions for " & cbxReportID.Text, MsgBoxStyle.YesNo, "Load Permissions"))
      Case MsgBoxResult.Yes
        Dim db As New db
        With db
          ' When no row matches, GetValue falls back to "", so every permission shows as "O".
          SetPermissions(.GetValue("Select Permissions from Groups where name='" & SqlText(cbxReportID.Text) & "';", ""))
          .Close()
        End With
        With btnAddSave
          .Text = "Save"
          .Tag = "SAVE"
        End With
    End Select
  End Sub

  Private Sub cbxReportID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
  Handles cbxReportID.TextChanged
    ' Items.Contains compares strings exactly, so a name typed in a different case counts as new
    ' and the button stays on Add.
    If cbxReportID.Items.Contains(cbxReportID.Text) = False Then
      With btnAddSave
        .Text = "Add"
        .Tag = "ADD"
      End With
    Else
      With btnAddSave
        .Text = "Save"
        .Tag = "SAVE"
      End With
    End If
  End Sub

End Class
