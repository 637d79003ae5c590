<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSensorProp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents theader As System.Windows.Forms.TextBox
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents tfooter As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cbxType As System.Windows.Forms.ComboBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents cbxMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents tInterval As System.Windows.Forms.TextBox
    Friend WithEvents chkWizard As System.Windows.Forms.CheckBox
    Friend WithEvents oData As System.Windows.Forms.GroupBox
    Friend WithEvents lblXSQL As System.Windows.Forms.Label
    Friend WithEvents txsql As System.Windows.Forms.TextBox
    Friend WithEvents lblXPos As System.Windows.Forms.Label
    Friend WithEvents txfp As System.Windows.Forms.TextBox
    Friend WithEvents txmfp As System.Windows.Forms.TextBox
    Friend WithEvents lblYSQL As System.Windows.Forms.Label
    Friend WithEvents tysql As System.Windows.Forms.TextBox
    Friend WithEvents lblYPos As System.Windows.Forms.Label
    Friend WithEvents tyfp As System.Windows.Forms.TextBox
    Friend WithEvents tymfp As System.Windows.Forms.TextBox
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents tScaleDiv As System.Windows.Forms.TextBox
    Friend WithEvents tScaleInd As System.Windows.Forms.TextBox
    Friend WithEvents chkDiff As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlarm As System.Windows.Forms.Label
    Friend WithEvents tAlarm As System.Windows.Forms.TextBox
    Friend WithEvents chkAlarmEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlarmString As System.Windows.Forms.Label
    Friend WithEvents tAlarmString As System.Windows.Forms.TextBox
    Friend WithEvents lblAlarmAction As System.Windows.Forms.Label
    Friend WithEvents cbxAlarmAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlarmColor As MireVia.Legend
    Friend WithEvents lblXColor As MireVia.Legend
    Friend WithEvents lblYColor As MireVia.Legend
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.theader = New System.Windows.Forms.TextBox()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.tfooter = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cbxType = New System.Windows.Forms.ComboBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cbxMode = New System.Windows.Forms.ComboBox()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.tInterval = New System.Windows.Forms.TextBox()
        Me.chkWizard = New System.Windows.Forms.CheckBox()
        Me.oData = New System.Windows.Forms.GroupBox()
        Me.lblXSQL = New System.Windows.Forms.Label()
        Me.txsql = New System.Windows.Forms.TextBox()
        Me.lblXPos = New System.Windows.Forms.Label()
        Me.txfp = New System.Windows.Forms.TextBox()
        Me.txmfp = New System.Windows.Forms.TextBox()
        Me.lblYSQL = New System.Windows.Forms.Label()
        Me.tysql = New System.Windows.Forms.TextBox()
        Me.lblYPos = New System.Windows.Forms.Label()
        Me.tyfp = New System.Windows.Forms.TextBox()
        Me.tymfp = New System.Windows.Forms.TextBox()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.tScaleDiv = New System.Windows.Forms.TextBox()
        Me.tScaleInd = New System.Windows.Forms.TextBox()
        Me.chkDiff = New System.Windows.Forms.CheckBox()
        Me.lblAlarm = New System.Windows.Forms.Label()
        Me.tAlarm = New System.Windows.Forms.TextBox()
        Me.chkAlarmEnabled = New System.Windows.Forms.CheckBox()
        Me.chkShowAlarm = New System.Windows.Forms.CheckBox()
        Me.lblAlarmString = New System.Windows.Forms.Label()
        Me.tAlarmString = New System.Windows.Forms.TextBox()
        Me.lblAlarmAction = New System.Windows.Forms.Label()
        Me.cbxAlarmAction = New System.Windows.Forms.ComboBox()
        Me.lblAlarmColor = New MireVia.Legend()
        Me.lblXColor = New MireVia.Legend()
        Me.lblYColor = New MireVia.Legend()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.oData.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Location = New System.Drawing.Point(12, 12)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(90, 20)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Title"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'theader
        '
        Me.theader.Location = New System.Drawing.Point(110, 12)
        Me.theader.Name = "theader"
        Me.theader.Size = New System.Drawing.Size(200, 20)
        Me.theader.TabIndex = 0
        Me.theader.Text = ""
        '
        'lblFooter
        '
        Me.lblFooter.Location = New System.Drawing.Point(12, 38)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(90, 20)
        Me.lblFooter.TabIndex = 0
        Me.lblFooter.Text = "Footer"
        Me.lblFooter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfooter
        '
        Me.tfooter.Location = New System.Drawing.Point(110, 38)
        Me.tfooter.Name = "tfooter"
        Me.tfooter.Size = New System.Drawing.Size(200, 20)
        Me.tfooter.TabIndex = 1
        Me.tfooter.Text = ""
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(12, 64)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(90, 20)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxType
        '
        Me.cbxType.Location = New System.Drawing.Point(110, 64)
        Me.cbxType.Name = "cbxType"
        Me.cbxType.Size = New System.Drawing.Size(200, 21)
        Me.cbxType.TabIndex = 2
        Me.cbxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblMode
        '
        Me.lblMode.Location = New System.Drawing.Point(12, 90)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(90, 20)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "Mode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxMode
        '
        Me.cbxMode.Location = New System.Drawing.Point(110, 90)
        Me.cbxMode.Name = "cbxMode"
        Me.cbxMode.Size = New System.Drawing.Size(200, 21)
        Me.cbxMode.TabIndex = 3
        Me.cbxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(12, 116)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(90, 20)
        Me.lblInterval.TabIndex = 0
        Me.lblInterval.Text = "Interval (min)"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tInterval
        '
        Me.tInterval.Location = New System.Drawing.Point(110, 116)
        Me.tInterval.Name = "tInterval"
        Me.tInterval.Size = New System.Drawing.Size(60, 20)
        Me.tInterval.TabIndex = 4
        Me.tInterval.Text = ""
        '
        'chkWizard
        '
        Me.chkWizard.Location = New System.Drawing.Point(190, 116)
        Me.chkWizard.Name = "chkWizard"
        Me.chkWizard.Size = New System.Drawing.Size(140, 20)
        Me.chkWizard.TabIndex = 5
        Me.chkWizard.Text = "Default settings"
        '
        'oData
        '
        Me.oData.Controls.Add(Me.lblXSQL)
        Me.oData.Controls.Add(Me.txsql)
        Me.oData.Controls.Add(Me.lblXPos)
        Me.oData.Controls.Add(Me.txfp)
        Me.oData.Controls.Add(Me.txmfp)
        Me.oData.Controls.Add(Me.lblYSQL)
        Me.oData.Controls.Add(Me.tysql)
        Me.oData.Controls.Add(Me.lblYPos)
        Me.oData.Controls.Add(Me.tyfp)
        Me.oData.Controls.Add(Me.tymfp)
        Me.oData.Controls.Add(Me.lblScale)
        Me.oData.Controls.Add(Me.tScaleDiv)
        Me.oData.Controls.Add(Me.tScaleInd)
        Me.oData.Controls.Add(Me.chkDiff)
        Me.oData.Location = New System.Drawing.Point(12, 144)
        Me.oData.Name = "oData"
        Me.oData.Size = New System.Drawing.Size(420, 214)
        Me.oData.TabIndex = 6
        Me.oData.Text = "Data"
        '
        'lblXSQL
        '
        Me.lblXSQL.Location = New System.Drawing.Point(8, 18)
        Me.lblXSQL.Name = "lblXSQL"
        Me.lblXSQL.Size = New System.Drawing.Size(90, 20)
        Me.lblXSQL.TabIndex = 0
        Me.lblXSQL.Text = "X SQL"
        '
        'txsql
        '
        Me.txsql.Location = New System.Drawing.Point(100, 18)
        Me.txsql.Name = "txsql"
        Me.txsql.Size = New System.Drawing.Size(310, 40)
        Me.txsql.TabIndex = 1
        Me.txsql.Multiline = True
        Me.txsql.Text = ""
        '
        'lblXPos
        '
        Me.lblXPos.Location = New System.Drawing.Point(8, 62)
        Me.lblXPos.Name = "lblXPos"
        Me.lblXPos.Size = New System.Drawing.Size(90, 20)
        Me.lblXPos.TabIndex = 0
        Me.lblXPos.Text = "X Field / Max"
        '
        'txfp
        '
        Me.txfp.Location = New System.Drawing.Point(100, 62)
        Me.txfp.Name = "txfp"
        Me.txfp.Size = New System.Drawing.Size(50, 20)
        Me.txfp.TabIndex = 2
        Me.txfp.Text = ""
        '
        'txmfp
        '
        Me.txmfp.Location = New System.Drawing.Point(156, 62)
        Me.txmfp.Name = "txmfp"
        Me.txmfp.Size = New System.Drawing.Size(50, 20)
        Me.txmfp.TabIndex = 3
        Me.txmfp.Text = ""
        '
        'lblYSQL
        '
        Me.lblYSQL.Location = New System.Drawing.Point(8, 88)
        Me.lblYSQL.Name = "lblYSQL"
        Me.lblYSQL.Size = New System.Drawing.Size(90, 20)
        Me.lblYSQL.TabIndex = 0
        Me.lblYSQL.Text = "Y SQL"
        '
        'tysql
        '
        Me.tysql.Location = New System.Drawing.Point(100, 88)
        Me.tysql.Name = "tysql"
        Me.tysql.Size = New System.Drawing.Size(310, 40)
        Me.tysql.TabIndex = 4
        Me.tysql.Multiline = True
        Me.tysql.Text = ""
        '
        'lblYPos
        '
        Me.lblYPos.Location = New System.Drawing.Point(8, 132)
        Me.lblYPos.Name = "lblYPos"
        Me.lblYPos.Size = New System.Drawing.Size(90, 20)
        Me.lblYPos.TabIndex = 0
        Me.lblYPos.Text = "Y Field / Max"
        '
        'tyfp
        '
        Me.tyfp.Location = New System.Drawing.Point(100, 132)
        Me.tyfp.Name = "tyfp"
        Me.tyfp.Size = New System.Drawing.Size(50, 20)
        Me.tyfp.TabIndex = 5
        Me.tyfp.Text = ""
        '
        'tymfp
        '
        Me.tymfp.Location = New System.Drawing.Point(156, 132)
        Me.tymfp.Name = "tymfp"
        Me.tymfp.Size = New System.Drawing.Size(50, 20)
        Me.tymfp.TabIndex = 6
        Me.tymfp.Text = ""
        '
        'lblScale
        '
        Me.lblScale.Location = New System.Drawing.Point(8, 158)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(90, 20)
        Me.lblScale.TabIndex = 0
        Me.lblScale.Text = "Scale Div / Ind"
        '
        'tScaleDiv
        '
        Me.tScaleDiv.Location = New System.Drawing.Point(100, 158)
        Me.tScaleDiv.Name = "tScaleDiv"
        Me.tScaleDiv.Size = New System.Drawing.Size(50, 20)
        Me.tScaleDiv.TabIndex = 7
        Me.tScaleDiv.Text = ""
        '
        'tScaleInd
        '
        Me.tScaleInd.Location = New System.Drawing.Point(156, 158)
        Me.tScaleInd.Name = "tScaleInd"
        Me.tScaleInd.Size = New System.Drawing.Size(50, 20)
        Me.tScaleInd.TabIndex = 8
        Me.tScaleInd.Text = ""
        '
        'chkDiff
        '
        Me.chkDiff.Location = New System.Drawing.Point(100, 184)
        Me.chkDiff.Name = "chkDiff"
        Me.chkDiff.Size = New System.Drawing.Size(150, 20)
        Me.chkDiff.TabIndex = 9
        Me.chkDiff.Text = "Differential"
        '
        'lblAlarm
        '
        Me.lblAlarm.Location = New System.Drawing.Point(12, 368)
        Me.lblAlarm.Name = "lblAlarm"
        Me.lblAlarm.Size = New System.Drawing.Size(90, 20)
        Me.lblAlarm.TabIndex = 0
        Me.lblAlarm.Text = "Alarm"
        Me.lblAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tAlarm
        '
        Me.tAlarm.Location = New System.Drawing.Point(110, 368)
        Me.tAlarm.Name = "tAlarm"
        Me.tAlarm.Size = New System.Drawing.Size(60, 20)
        Me.tAlarm.TabIndex = 7
        Me.tAlarm.Text = ""
        '
        'chkAlarmEnabled
        '
        Me.chkAlarmEnabled.Location = New System.Drawing.Point(190, 368)
        Me.chkAlarmEnabled.Name = "chkAlarmEnabled"
        Me.chkAlarmEnabled.Size = New System.Drawing.Size(90, 20)
        Me.chkAlarmEnabled.TabIndex = 8
        Me.chkAlarmEnabled.Text = "Enabled"
        '
        'chkShowAlarm
        '
        Me.chkShowAlarm.Location = New System.Drawing.Point(290, 368)
        Me.chkShowAlarm.Name = "chkShowAlarm"
        Me.chkShowAlarm.Size = New System.Drawing.Size(90, 20)
        Me.chkShowAlarm.TabIndex = 9
        Me.chkShowAlarm.Text = "Show"
        '
        'lblAlarmString
        '
        Me.lblAlarmString.Location = New System.Drawing.Point(12, 394)
        Me.lblAlarmString.Name = "lblAlarmString"
        Me.lblAlarmString.Size = New System.Drawing.Size(90, 20)
        Me.lblAlarmString.TabIndex = 0
        Me.lblAlarmString.Text = "Alarm Text"
        Me.lblAlarmString.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tAlarmString
        '
        Me.tAlarmString.Location = New System.Drawing.Point(110, 394)
        Me.tAlarmString.Name = "tAlarmString"
        Me.tAlarmString.Size = New System.Drawing.Size(200, 20)
        Me.tAlarmString.TabIndex = 10
        Me.tAlarmString.Text = ""
        '
        'lblAlarmAction
        '
        Me.lblAlarmAction.Location = New System.Drawing.Point(12, 420)
        Me.lblAlarmAction.Name = "lblAlarmAction"
        Me.lblAlarmAction.Size = New System.Drawing.Size(90, 20)
        Me.lblAlarmAction.TabIndex = 0
        Me.lblAlarmAction.Text = "Alarm Action"
        Me.lblAlarmAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxAlarmAction
        '
        Me.cbxAlarmAction.Location = New System.Drawing.Point(110, 420)
        Me.cbxAlarmAction.Name = "cbxAlarmAction"
        Me.cbxAlarmAction.Size = New System.Drawing.Size(200, 21)
        Me.cbxAlarmAction.TabIndex = 11
        Me.cbxAlarmAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblAlarmColor
        '
        Me.lblAlarmColor.Location = New System.Drawing.Point(12, 450)
        Me.lblAlarmColor.Name = "lblAlarmColor"
        Me.lblAlarmColor.Size = New System.Drawing.Size(100, 20)
        Me.lblAlarmColor.TabIndex = 12
        Me.lblAlarmColor.Caption = "   Alarm"
        '
        'lblXColor
        '
        Me.lblXColor.Location = New System.Drawing.Point(122, 450)
        Me.lblXColor.Name = "lblXColor"
        Me.lblXColor.Size = New System.Drawing.Size(100, 20)
        Me.lblXColor.TabIndex = 13
        Me.lblXColor.Caption = "   X"
        '
        'lblYColor
        '
        Me.lblYColor.Location = New System.Drawing.Point(232, 450)
        Me.lblYColor.Name = "lblYColor"
        Me.lblYColor.Size = New System.Drawing.Size(100, 20)
        Me.lblYColor.TabIndex = 14
        Me.lblYColor.Caption = "   Y"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(276, 482)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(357, 482)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmSensorProp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(444, 517)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CancelButton = Me.btnCancel
        Me.Text = "Sensor Properties"
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.theader)
        Me.Controls.Add(Me.lblFooter)
        Me.Controls.Add(Me.tfooter)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cbxType)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.cbxMode)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.tInterval)
        Me.Controls.Add(Me.chkWizard)
        Me.Controls.Add(Me.oData)
        Me.Controls.Add(Me.lblAlarm)
        Me.Controls.Add(Me.tAlarm)
        Me.Controls.Add(Me.chkAlarmEnabled)
        Me.Controls.Add(Me.chkShowAlarm)
        Me.Controls.Add(Me.lblAlarmString)
        Me.Controls.Add(Me.tAlarmString)
        Me.Controls.Add(Me.lblAlarmAction)
        Me.Controls.Add(Me.cbxAlarmAction)
        Me.Controls.Add(Me.lblAlarmColor)
        Me.Controls.Add(Me.lblXColor)
        Me.Controls.Add(Me.lblYColor)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "frmSensorProp"
        Me.oData.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
