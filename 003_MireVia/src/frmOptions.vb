Imports TelraBex
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are declared WithEvents so that Handles clauses in this class bind to whatever
    ''' instance the field currently holds. Assigning a new control to a field moves its handlers
    ''' from the old instance to the new one. Friend scope lets other code in the same assembly
    ''' reach the controls directly.
    ''' </summary>
    Friend WithEvents chkUpdateStatus As System.Windows.Forms.CheckBox
    Friend WithEvents chkProjects As System.Windows.Forms.CheckBox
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

    ''' <summary>
    ''' Holds designer-created components that are not child controls; Dispose releases it together
    ''' with its contents.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private tTip As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' The field initializer runs during construction, before the constructor body calls
    ''' InitializeComponent, so each options window gets its own db instance.
    ''' </summary>
    Private objdb As New db
    ''' <summary>
    ''' Hashtable keys and values are typed Object, so reads need a cast. Reading an absent key
    ''' returns Nothing rather than throwing, while Add with a key already present throws an
    ''' ArgumentException.
    ''' </summary>
    Private Schedule As New System.Collections.Hashtable

    ''' <summary>
    ''' Creates the options window as a child of the given form. The parent is assigned after
    ''' InitializeComponent has built the controls. The parent has to be an MDI container, or
    ''' assigning MdiParent throws an ArgumentException. Passing Nothing leaves the window as an
    ''' ordinary top-level form.
    ''' </summary>
    Public Sub New(ByVal parent As System.Windows.Forms.Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = parent
    End Sub

    ''' <summary>
    ''' With disposing True, from an explicit Dispose or Close, the designer container and
    ''' everything registered in it are released. With False, from the finalizer, managed objects
    ''' are left alone because they may already have been finalized. The Nothing check covers the
    ''' case where components was never assigned. MyBase.Dispose runs in both cases so the base form
    ''' still releases its window handle and child controls.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
