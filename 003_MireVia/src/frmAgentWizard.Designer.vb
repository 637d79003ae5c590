Partial Class frmAgentWizard
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        SQLAgent = False
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabStart As System.Windows.Forms.TabPage
    Friend WithEvents TabMaint As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMainNext As System.Windows.Forms.Button
    Friend WithEvents rbMMS As System.Windows.Forms.RadioButton
    Friend WithEvents rbMMPC As System.Windows.Forms.RadioButton
    Friend WithEvents rbMMSI As System.Windows.Forms.RadioButton
    Friend WithEvents rbMML As System.Windows.Forms.RadioButton
    Friend WithEvents rbMMF As System.Windows.Forms.RadioButton
    Friend WithEvents rbMMN As System.Windows.Forms.RadioButton
    Friend WithEvents rbMSM As System.Windows.Forms.RadioButton
    Friend WithEvents TabEvent As System.Windows.Forms.TabPage
    Friend WithEvents TabSystemInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabPerf As System.Windows.Forms.TabPage
    Friend WithEvents TabServices As System.Windows.Forms.TabPage
    Friend WithEvents TabFiles As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtParam As System.Windows.Forms.TextBox
    Friend WithEvents lblParam As System.Windows.Forms.Label
    Friend WithEvents TabWhere As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbPUDP As System.Windows.Forms.RadioButton
    Friend WithEvents rbPSNMP As System.Windows.Forms.RadioButton
    Friend WithEvents cbxComputers As System.Windows.Forms.ComboBox
    Friend WithEvents lblComputer As System.Windows.Forms.Label
    Friend WithEvents cbxLocations As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxClients As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxMaintTask As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEvtSource As System.Windows.Forms.TextBox
    Friend WithEvents txtEventID As System.Windows.Forms.TextBox
    Friend WithEvents txtEventMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbxSystemInfo As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbxPerfCounter As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPerfInstance As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbxSvcProcess As System.Windows.Forms.ComboBox
    Friend WithEvents lblSrvProcName As System.Windows.Forms.Label
    Friend WithEvents cbxSrvProcName As System.Windows.Forms.ComboBox
    Friend WithEvents ChkSrvProcType As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFileDir As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cbxEvtType As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEvtLogFile As System.Windows.Forms.ComboBox
    Friend WithEvents chkFileDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents chkFileDirExists As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TabHost As System.Windows.Forms.TabPage
    Friend WithEvents TabTCPUDP As System.Windows.Forms.TabPage
    Friend WithEvents TabSNMP As System.Windows.Forms.TabPage
    Friend WithEvents TabCompare As System.Windows.Forms.TabPage
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNetHost As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cbxComparor As System.Windows.Forms.ComboBox
    Friend WithEvents txtDataIn As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
