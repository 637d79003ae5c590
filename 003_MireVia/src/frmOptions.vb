' Shows a user's window and colour preferences, and lets users with configuration update rights
' edit the shared settings held in the config and configoutlook tables. On load the form walks its
' control tree to fill tagged check boxes and colour swatches from g_configWindows and
' g_configColors. It then refreshes g_LTConfig through objdb and copies that and g_configOutlook
' into the text and check boxes. Window check boxes write back at once to g_configWindows and the
' registry. The shared settings are written only by the two save buttons, and each one reloads the
' globals afterwards. Closing stores the bounds and releases objdb and the tooltip created during
' load.
Imports TelraBex
Imports MySql.Data.MySqlClient
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkUpdateStatus As System.Windows.Forms.CheckBox
    Friend WithEvents chkProjects As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' LoadSettings sets each Legend's FillColor from g_configColors, keyed by its Tag.
    ''' </summary>
    Friend WithEvents lblUsedBar As Legend
    Friend WithEvents Panel43 As System.Windows.Forms.Panel
    Friend WithEvents lblCPUBar As Legend
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents lblMEMBar As Legend
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents lblFreeBar As Legend
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents lblNavOffline As Legend
    Friend WithEvents lblDrivesInfo As System.Windows.Forms.Label
    Friend WithEvents pnlDrivesLabel As System.Windows.Forms.Panel
    Friend WithEvents lblMissingDrive As Legend
    Friend WithEvents pnlMissingDrive As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel50 As System.Windows.Forms.Panel
    Friend WithEvents lblAlerts As System.Windows.Forms.Label
    Friend WithEvents lblTechCenterWaste As Legend
    Friend WithEvents Panel51 As System.Windows.Forms.Panel
    Friend WithEvents lblTechCenterWork As Legend
    Friend WithEvents lblAlert1 As Legend
    Friend WithEvents Panel52 As System.Windows.Forms.Panel
    Friend WithEvents chkTechCenter As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgentWizard As System.Windows.Forms.CheckBox
    Friend WithEvents Panel48 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTicketOld As Legend
    Friend WithEvents Panel53 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblAlert2 As Legend
    Friend WithEvents lblTimerActive As Legend
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkAutoFastTalk As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkOpenTicket As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents gbxCRM As System.Windows.Forms.GroupBox
    Friend WithEvents gbxOutlook As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents boxColors As System.Windows.Forms.GroupBox
    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabOptions_GUI As System.Windows.Forms.TabPage
    Friend WithEvents lblAlert3 As Legend
    Friend WithEvents tabOptions_Tickets As System.Windows.Forms.TabPage
    Friend WithEvents gbxMail As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMailEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
    Friend WithEvents lblAlert4 As Legend
    Friend WithEvents lblAgentOK As Legend
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pnlAgentOK As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAgentFail As Legend
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlAgentFail As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTicketOverDue As Legend
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHighPriority As Legend
    Friend WithEvents lblTicketUpdated As Legend
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkLoadWord As System.Windows.Forms.CheckBox
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowFastTalk As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowToolTips As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowPasswords As System.Windows.Forms.CheckBox
    Friend WithEvents boxWarning As System.Windows.Forms.GroupBox
    Friend WithEvents lblWindow As System.Windows.Forms.Label
    Friend WithEvents pnlWinHeader As System.Windows.Forms.Panel
    Friend WithEvents chkAlerts As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgents As System.Windows.Forms.CheckBox
    Friend WithEvents chkClients As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents chkContacts As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkUser As System.Windows.Forms.CheckBox
    Friend WithEvents chkComputer As System.Windows.Forms.CheckBox

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Created in the Load handler and disposed in the Closing handler, so Closing relies on Load
    ''' having run.
    ''' </summary>
    Private tTip As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' This one instance runs every query on this form and is closed in the Closing handler.
    ''' </summary>
    Private objdb As New db
    Private Schedule As New System.Collections.Hashtable

    ''' <summary>
    ''' Setting MdiParent after InitializeComponent makes the form a child window of the given
    ''' parent.
    ''' </summary>
    Public Sub New(ByVal parent As System.Windows.Forms.Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = parent
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The user's window and colour settings, and, for those who may change the configuration,
    ''' the system-wide ticketing, Outlook, LTShare and redirector settings.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paired with setObjectBounds in the Closing handler.
        Settings.getObjectBounds(Me)
        tTip = New ToolTip
        ' Starting the walk at the tab control reaches the controls on every tab page, not only
        ' the visible one.
        LoadSettings(tabOptions)
        ' Refreshes g_LTConfig through objdb before the text boxes below read it, so they reflect
        ' the database at load time.
        getLTConfig(objdb)
        txtMailEmail.Text = CStr(g_LTConfig("SupportEmail")) : txtMailServer.Text = CStr(g_LTConfig("MailServer"))
        txtMailUser.Text = CStr(g_LTConfig("MailUser")) : txtMailPass.Text = CStr(g_LTConfig("MailPass"))
        txtSitename.Text = CStr(g_LTConfig("SiteName")) : txtSubjectFilter.Text = CStr(g_LTConfig("SubjectFilter"))
        txtSupportMSG.Text = CStr(g_LTConfig("SupportMSG")) : txtSupportFinish.Text = CStr(g_LTConfig("SupportFinish"))
        txtMessageFooter.Text = CStr(g_LTConfig("MessageFooter"))
        txtLTshare.Text = CStr(g_LTConfig("LTShare")) : txtLLTshare.Text = CStr(g_LTConfig("LocalLTshare"))
        txtRHostname.Text = CStr(g_LTConfig("RedirectorHost")) : txtRPort.Text = CStr(g_LTConfig("RedirectorPort"))
        txtRPass.Text = CStr(g_LTConfig("RedirectorPass"))
        ' Needs at least 11 entries: index 0 is the system mailbox, 1 to 9 are the Outlook flags
        ' and 10 is the CRM URL. With fewer entries, none of these controls is touched and they
        ' keep their designer values.
        If g_configOutlook.Count > 10 Then
            txtSysMailbox.Text = CStr(g_configOutlook(0))
            For i As Integer = 1 To 9
                ' Flag i goes to check box i - 1, so i = 1 fills chkShowInterface and i = 9 fills
                ' chkTaskSystem.
                OutlookChecks()(i - 1).Checked = CBool(g_configOutlook(i))
            Next
            txtCRMURL.Text = CStr(g_configOutlook(10))
        End If
        ' Both shared-settings tabs are enabled or disabled together, depending on the user's
        ' update right for Config; tabOptions_GUI is left as it is.
        tabOptions_Tickets.Enabled = g_Permissions.AccessUpdate(Permissions.Config)
        TabOptions_Config.Enabled = tabOptions_Tickets.Enabled
    End Sub

    ''' <summary>
    ''' Each check box tagged with a window setting shows it, each colour swatch its colour.
    ''' </summary>
    Private Sub LoadSettings(ByVal Parent As Control)
        For Each ctl As Control In Parent.Controls
            ' Only check boxes whose Tag is a key of g_configWindows are set, and the rest keep
            ' their designer state. Setting Checked in code does not raise Click, so
            ' chkWindow_Click does not write these values back.
            If TypeOf ctl Is CheckBox AndAlso ctl.Tag IsNot Nothing AndAlso g_configWindows.ContainsKey(ctl.Tag) Then CType(ctl, CheckBox).Checked = CBool(g_configWindows(ctl.Tag))
            ' Unlike check boxes, every Legend is set with no Tag check. The stored value is
            ' converted with CInt and read as a 32-bit ARGB colour.
            If TypeOf ctl Is Legend Then CType(ctl, Legend).FillColor = Color.FromArgb(CInt(g_configColors(ctl.Tag)))
            ' Recurses into every child, so controls nested in group boxes, panels and tab pages
            ' are reached at any depth.
            LoadSettings(ctl)
        Next
    End Sub

    ''' <summary>
    ''' The Outlook check boxes in the order of g_configOutlook's flags 1 to 9.
    ''' </summary>
    Private Function OutlookChecks() As CheckBox()
        ' The order is a contract: position k holds flag k + 1 of g_configOutlook in Load and
        ' parameter @f(k + 1) in Button2_Click. Reordering this array moves settings between
        ' columns.
        Return New CheckBox() {chkShowInterface, chkAppSystem, chkTaskOpenEvery, chkTaskOpenPri, chkTaskOpenDue, chkTaskFinEvery, chkTaskFinPri, chkTaskFinDue, chkTaskSystem}
    End Function

    Private Sub frmOptions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Settings.setObjectBounds(Me)
        ' Passes the closing event on to g_OpenWindows, with this form as sender.
        g_OpenWindows.Close(sender, e)
        objdb.Close()
        tTip.Dispose()
    End Sub

    ''' <summary>
    ''' Whether these windows open inside the main window, kept for this user.
    ''' </summary>
    Private Sub chkWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConfig.Click, chkHistory.Click, chkReport.Click, chkSensors.Click, chkTickets.Click, chkTimesheet.Click
        ' Handles six check boxes, and each one's Tag is both the key in g_configWindows and the
        ' registry value name.
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' A CheckBox with AutoCheck set toggles before raising Click, so Checked here is already
        ' the new state.
        g_configWindows(chk.Tag) = chk.Checked
        ' CreateSubKey opens Config and then Windows under RegTech, creating either if absent. The
        ' in-memory table and the registry are updated together.
        RegTech.CreateSubKey("Config").CreateSubKey("Windows").SetValue(CStr(chk.Tag), chk.Checked)
    End Sub

    ''' <summary>
    ''' Saves the ticketing settings (mail, site, messages) for everyone.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The UPDATE has no WHERE clause, so every row of config gets these values. Text goes in
        ' as parameters, so quotes in the boxes are stored as typed. The LTShare and redirector
        ' columns are left alone here, because Button2 saves them.
        objdb.Execute("Update config Set SupportEmail=@Email,MailServer=@Server,MailUser=@User,MailPass=@Pass,SiteName=@Site,SubjectFilter=@Filter,SupportMSG=@Start,SupportFinish=@Finish,MessageFooter=@Footer", _
            New MySqlParameter("@Email", txtMailEmail.Text), New MySqlParameter("@Server", txtMailServer.Text), New MySqlParameter("@User", txtMailUser.Text), _
            New MySqlParameter("@Pass", txtMailPass.Text), New MySqlParameter("@Site", txtSitename.Text), New MySqlParameter("@Filter", txtSubjectFilter.Text), _
            New MySqlParameter("@Start", txtSupportMSG.Text), New MySqlParameter("@Finish", txtSupportFinish.Text), New MySqlParameter("@Footer", txtMessageFooter.Text))
        ' Reloads g_LTConfig so that it holds the saved values; g_SiteName is then taken straight
        ' from the text box.
        getLTConfig(objdb)
        g_SiteName = txtSitename.Text
    End Sub

    ''' <summary>
    ''' Saves the Outlook, CRM, LTShare and redirector settings for everyone.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim prms As New List(Of MySqlParameter) From {New MySqlParameter("@Mailbox", txtSysMailbox.Text), New MySqlParameter("@CRM", txtCRMURL.Text)}
        For i As Integer = 1 To 9
            ' Parameter names are built from i, so i = 4 gives @f4 from chkTaskOpenPri, which the
            ' SQL assigns to TaskOpenPri. Checked is sent as 1 and unchecked as 0.
            prms.Add(New MySqlParameter("@f" & i, If(OutlookChecks()(i - 1).Checked, 1, 0)))
        Next
        ' Like the config update, this has no WHERE clause and sets every row of configoutlook.
        objdb.Execute("Update configoutlook Set SystemMailbox=@Mailbox,ShowInterface=@f1,AppSystem=@f2,TaskOpenEvery=@f3,TaskOpenPri=@f4,TaskOpenDue=@f5,TaskFinEvery=@f6,TaskFinPri=@f7,TaskFinDue=@f8,TaskSystem=@f9,CRMURL=@CRM", prms.ToArray)
        ' The port passes through Val and then CInt. Val reads the leading number, so "8080x"
        ' gives 8080 and "abc" or an empty box gives 0. CInt then rounds, so "80.6" becomes 81.
        objdb.Execute("Update config Set LTShare=@Share,LocalLTshare=@Local,RedirectorHost=@Host,RedirectorPort=@Port,RedirectorPass=@RPass", _
            New MySqlParameter("@Share", txtLTshare.Text), New MySqlParameter("@Local", txtLLTshare.Text), New MySqlParameter("@Host", txtRHostname.Text), _
            New MySqlParameter("@Port", CInt(Val(txtRPort.Text))), New MySqlParameter("@RPass", txtRPass.Text))
        ' g_configOutlook is emptied so that its entries come only from the reload that follows.
        ' The Count > 10 check in Load reads it by position.
        g_configOutlook.Clear()
        Settings.GetConfigOutlook(objdb)
        ' Refreshes g_LTConfig so the LTShare and redirector values just saved are the ones it
        ' holds.
        getLTConfig(objdb)
    End Sub

End Class
