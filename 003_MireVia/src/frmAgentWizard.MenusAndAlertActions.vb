' Context-menu handlers insert text at the caret of whichever TextBox opened the menu: message and
' replacement items insert their caption up to its first space, while environment items insert the
' whole caption. The group button opens the group editor modally, then reloads the group combo
' from the AgentGroups table. GetAlertActions packs the selected alert-action rows into a bit
' mask.
Imports System.Data.SqlClient

Partial Public Class frmAgentWizard
    Inherits System.Windows.Forms.Form

    Private Sub MenuMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click, MenuItem8.Click, MenuItem7.Click, MenuItem6.Click, MenuItem5.Click, MenuItem4.Click, MenuItem3.Click, MenuItem2.Click, MenuItem1.Click
        Dim objMI As MenuItem = CType(sender, MenuItem)
        Dim objTB As TextBox = CType(objMI.GetContextMenu.SourceControl, TextBox)

        ' The caption must contain a space, and the inserted text is the part before it, so "abc
        ' xyz" inserts "abc". Insertion happens at SelectionStart and any selected text is kept.
        objTB.Text = objTB.Text.Insert(objTB.SelectionStart, objMI.Text.Substring(0, objMI.Text.IndexOf(" "c)))
    End Sub

    Private Sub MenuEnvironment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click, MenuItem18.Click, MenuItem17.Click, MenuItem16.Click, MenuItem15.Click, MenuItem14.Click, MenuItem13.Click, MenuItem12.Click, MenuItem11.Click, MenuItem10.Click
        Dim objMI As MenuItem = CType(sender, MenuItem)
        Dim objTB As TextBox = CType(objMI.GetContextMenu.SourceControl, TextBox)

        objTB.Text = objTB.Text.Insert(objTB.SelectionStart, objMI.Text)
    End Sub

    Private Sub MenuReplacements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click, MenuItem21.Click, MenuItem22.Click, MenuItem23.Click, MenuItem24.Click, MenuItem25.Click, MenuItem26.Click, MenuItem27.Click, MenuItem28.Click, MenuItem29.Click, MenuItem30.Click, MenuItem31.Click, MenuItem32.Click, MenuItem33.Click, MenuItem34.Click
        Dim objMI As MenuItem = CType(sender, MenuItem)
        Dim objTB As TextBox = CType(objMI.GetContextMenu.SourceControl, TextBox)

        objTB.Text = objTB.Text.Insert(objTB.SelectionStart, objMI.Text.Substring(0, objMI.Text.IndexOf(" "c)))
    End Sub


    Private Sub btnGroupEd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupEd.Click
        Using frmGroups As New frmAgentGroups()
            frmGroups.ShowDialog(Me)
        End Using

        ' Reloading after the dialog closes shows groups changed in the editor; each item joins
        ' the name and GroupID with a null character.
        cbxAgentGroup.Items.Clear()
        cbxAgentGroup.Items.Add("Not Specified" & vbNullChar & "0")
        cbxAgentGroup.Items.AddRange(objDB.GetValues("select distinct concat(Name,CHAR(0),GroupID) from AgentGroups order by Name").ToArray())
        ' The selection always falls back to "Not Specified" (ID 0).
        cbxAgentGroup.SelectedIndex = 0
    End Sub


    Private Function GetAlertActions() As Integer
        Dim iCount As Integer = lbxAlertAction.Items.Count - 1
        Dim i As Integer
        Dim iValue As Integer
        For i = 0 To iCount
            ' Row i adds bit 2^i, so selecting rows 0 and 2 gives 1 + 4 = 5.
            If lbxAlertAction.GetSelected(i) Then iValue += CType(2 ^ i, Integer)
        Next
        Return iValue
    End Function

End Class
