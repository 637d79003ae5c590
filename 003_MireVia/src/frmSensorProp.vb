''' <summary>
''' The properties of a dashboard or sensor window gauge (LTGauge). The combos list the gauge's
''' Types, Modes and alarm actions in their value order, so the caller stores SelectedIndex + 1.
''' "Default settings" fills in the values a new gauge starts with; OK needs whole numbers in the
''' number fields, and a click on a colour key picks its colour.
''' </summary>
Public Class frmSensorProp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        cbxType.Items.AddRange([Enum].GetNames(GetType(LTGauge.Types)))
        cbxMode.Items.AddRange([Enum].GetNames(GetType(LTGauge.Modes)))
        For Each aa As LTGauge.AlertActions In [Enum].GetValues(GetType(LTGauge.AlertActions))
            If aa <> LTGauge.AlertActions.DoNothing Then cbxAlarmAction.Items.Add(aa.ToString)
        Next
        cbxType.SelectedIndex = 0
        cbxMode.SelectedIndex = 0
        cbxAlarmAction.SelectedIndex = 0
    End Sub

    Private Sub chkWizard_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWizard.CheckedChanged
        If Not chkWizard.Checked Then Exit Sub
        txfp.Text = "0" : txmfp.Text = "1"
        tyfp.Text = "0" : tymfp.Text = "1"
        tScaleDiv.Text = "1"
        tAlarm.Text = "20"
        tInterval.Text = "5"
        chkShowAlarm.Checked = True
        chkAlarmEnabled.Checked = True
    End Sub

    Private Sub Legend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAlarmColor.Click, lblXColor.Click, lblYColor.Click
        Dim lblColor As Legend = CType(sender, Legend)
        Dim dlgColor As New ColorDialog
        dlgColor.Color = lblColor.FillColor
        If dlgColor.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then lblColor.FillColor = dlgColor.Color
        dlgColor.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim intValue As Integer
        For Each txtNumber As TextBox In New TextBox() {txfp, txmfp, tyfp, tymfp, tAlarm, tScaleDiv, tInterval}
            If Not Integer.TryParse(txtNumber.Text, intValue) Then
                MsgBox("Enter a whole number.", MsgBoxStyle.Critical, Me.Text)
                txtNumber.Focus()
                Exit Sub
            End If
        Next
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
