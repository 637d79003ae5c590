Imports System.Reflection
Imports SelmeTo

Public Class ReportTests

    ''' <summary>
    ''' OnButtonClick is protected, so reflection calls it on dlg.tbControl with the chosen button,
    ''' which raises the same ButtonClick event handler a real click would.
    ''' </summary>
    Private Shared Sub ClickButton(ByVal dlg As Report, ByVal button As ToolBarButton)
        ' The toolbar raises ButtonClick from its protected OnButtonClick, as a mouse click does.
        Dim onClick As MethodInfo = GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        onClick.Invoke(dlg.tbControl, New Object() {New ToolBarButtonClickEventArgs(button)})
    End Sub

    <Fact>
    Public Sub ColonsAndCommasBecomeSemicolonsInFromAndCC()
        Using dlg As New Report()
            dlg.Show()
            ' Setting Text runs the dialog's own handler, which rewrites every "," and ":" to ";".
            ' The asserts therefore read the rewritten text straight back.
            dlg.txtEmail.Text = "me@example.com,boss@example.com:third@example.com"
            dlg.txtCC.Text = "cc@example.com:other@example.com"
            Assert.Equal("me@example.com;boss@example.com;third@example.com", dlg.txtEmail.Text)
            Assert.Equal("cc@example.com;other@example.com", dlg.txtCC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnAddressWithoutAtOrDotCannotBeLeft()
        Using dlg As New Report()
            dlg.Show()
            dlg.txtEmail.Text = "nobody"
            ' "nobody" has neither "@" nor "." and "nobody@example" has no ".", so validation
            ' fails and focus is held. An empty field passes.
            Assert.False(dlg.ValidateChildren())
            dlg.txtEmail.Text = "nobody@example"
            Assert.False(dlg.ValidateChildren())
            dlg.txtEmail.Text = ""
            Assert.True(dlg.ValidateChildren())
            ' A well-formed CC address also passes validation.
            dlg.txtCC.Text = "cc@example.com"
            Assert.True(dlg.ValidateChildren())
        End Using
    End Sub

    <Fact>
    Public Sub SendGivesOKAndCancelGivesCancel()
        Using dlg As New Report()
            dlg.Show()
            ClickButton(dlg, dlg.tbbSend)
            ' The Send button sets OK; ToolBarButton1 is the one that sets Cancel.
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            ClickButton(dlg, dlg.ToolBarButton1)
            Assert.Equal(DialogResult.Cancel, dlg.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAnImportanceLeavesOnlyThatOneChecked()
        Using dlg As New Report()
            ' MenuItem2 starts checked. Clicking MenuItem4 must uncheck it and leave only
            ' MenuItem4 checked.
            Assert.True(dlg.MenuItem2.Checked)
            dlg.MenuItem4.PerformClick()
            Dim items As MenuItem() = {dlg.MenuItem1, dlg.MenuItem2, dlg.MenuItem3, dlg.MenuItem4}
            Assert.Equal({False, False, False, True}, items.Select(Function(m) m.Checked).ToArray())
        End Using
    End Sub

End Class
