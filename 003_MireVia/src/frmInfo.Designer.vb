<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tabAlerts As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tabAlerts_Offline As System.Windows.Forms.TabPage
    Friend WithEvents lstOffline As System.Windows.Forms.ListView
    Friend WithEvents colOffline_ComputerID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOffline_LastContact As System.Windows.Forms.ColumnHeader
    Friend WithEvents tmrAlert As System.Windows.Forms.Timer
    Friend WithEvents lstOutDated As System.Windows.Forms.ListView
    Friend WithEvents colVer_ComputerID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVer_ComputerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVer_ClientName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVer_Location As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVer_ServiceVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOffline_ComputerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOffline_ClientName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOffline_Location As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabAlerts_OutDated As System.Windows.Forms.TabPage
    Friend WithEvents colVer_Offline As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOffline_Version As System.Windows.Forms.ColumnHeader
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInfo))
        Me.tabAlerts = New System.Windows.Forms.TabControl
        Me.tabAlerts_OutDated = New System.Windows.Forms.TabPage
        Me.lstOutDated = New System.Windows.Forms.ListView
        Me.colVer_ComputerID = New System.Windows.Forms.ColumnHeader
        Me.colVer_ComputerName = New System.Windows.Forms.ColumnHeader
        Me.colVer_ClientName = New System.Windows.Forms.ColumnHeader
        Me.colVer_Location = New System.Windows.Forms.ColumnHeader
        Me.colVer_ServiceVersion = New System.Windows.Forms.ColumnHeader
        Me.colVer_Offline = New System.Windows.Forms.ColumnHeader
        Me.tabAlerts_Offline = New System.Windows.Forms.TabPage
        Me.lstOffline = New System.Windows.Forms.ListView
        Me.colOffline_ComputerID = New System.Windows.Forms.ColumnHeader
        Me.colOffline_ComputerName = New System.Windows.Forms.ColumnHeader
        Me.colOffline_ClientName = New System.Windows.Forms.ColumnHeader
        Me.colOffline_Location = New System.Windows.Forms.ColumnHeader
        Me.colOffline_LastContact = New System.Windows.Forms.ColumnHeader
        Me.colOffline_Version = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrAlert = New System.Windows.Forms.Timer(Me.components)
        Me.tabAlerts.SuspendLayout()
        Me.tabAlerts_OutDated.SuspendLayout()
        Me.tabAlerts_Offline.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabAlerts
        '
        Me.tabAlerts.Controls.Add(Me.tabAlerts_OutDated)
        Me.tabAlerts.Controls.Add(Me.tabAlerts_Offline)
        Me.tabAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabAlerts.ImageList = Me.ImageList1
        Me.tabAlerts.Location = New System.Drawing.Point(0, 0)
        Me.tabAlerts.Name = "tabAlerts"
        Me.tabAlerts.SelectedIndex = 0
        Me.tabAlerts.Size = New System.Drawing.Size(606, 357)
        Me.tabAlerts.TabIndex = 1
        '
        'tabAlerts_OutDated
        '
        Me.tabAlerts_OutDated.BackColor = System.Drawing.Color.Gray
        Me.tabAlerts_OutDated.Controls.Add(Me.lstOutDated)
        Me.tabAlerts_OutDated.ImageIndex = 2
        Me.tabAlerts_OutDated.Location = New System.Drawing.Point(4, 23)
        Me.tabAlerts_OutDated.Name = "tabAlerts_OutDated"
        Me.tabAlerts_OutDated.Size = New System.Drawing.Size(598, 330)
        Me.tabAlerts_OutDated.TabIndex = 2
        Me.tabAlerts_OutDated.Tag = "Out Dated"
        Me.tabAlerts_OutDated.Text = "Out Dated"
        Me.tabAlerts_OutDated.ToolTipText = "Lists all Outdated computers, Sometimes you might need to restart the service on" & _
            " the remote pc to get it to upgrade."
        '
        'lstOutDated
        '
        Me.lstOutDated.AutoArrange = False
        Me.lstOutDated.BackColor = System.Drawing.SystemColors.Window
        Me.lstOutDated.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colVer_ComputerID, Me.colVer_ComputerName, Me.colVer_ClientName, Me.colVer_Location, Me.colVer_ServiceVersion, Me.colVer_Offline})
        Me.lstOutDated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOutDated.FullRowSelect = True
        Me.lstOutDated.Location = New System.Drawing.Point(0, 0)
        Me.lstOutDated.MultiSelect = False
        Me.lstOutDated.Name = "lstOutDated"
        Me.lstOutDated.Size = New System.Drawing.Size(598, 330)
        Me.lstOutDated.TabIndex = 0
        Me.lstOutDated.Tag = "1"
        Me.lstOutDated.View = System.Windows.Forms.View.Details
        '
        'colVer_ComputerID
        '
        Me.colVer_ComputerID.Text = "Computer ID"
        Me.colVer_ComputerID.Width = 81
        '
        'colVer_ComputerName
        '
        Me.colVer_ComputerName.Text = "Computer Name"
        Me.colVer_ComputerName.Width = 99
        '
        'colVer_ClientName
        '
        Me.colVer_ClientName.Text = "Client"
        Me.colVer_ClientName.Width = 111
        '
        'colVer_Location
        '
        Me.colVer_Location.Text = "Location"
        Me.colVer_Location.Width = 120
        '
        'colVer_ServiceVersion
        '
        Me.colVer_ServiceVersion.Text = "Service Version"
        Me.colVer_ServiceVersion.Width = 150
        '
        'colVer_Offline
        '
        Me.colVer_Offline.Text = "Last Contact"
        '
        'tabAlerts_Offline
        '
        Me.tabAlerts_Offline.BackColor = System.Drawing.Color.Gray
        Me.tabAlerts_Offline.Controls.Add(Me.lstOffline)
        Me.tabAlerts_Offline.ImageIndex = 3
        Me.tabAlerts_Offline.Location = New System.Drawing.Point(4, 26)
        Me.tabAlerts_Offline.Name = "tabAlerts_Offline"
        Me.tabAlerts_Offline.Size = New System.Drawing.Size(598, 327)
        Me.tabAlerts_Offline.TabIndex = 1
        Me.tabAlerts_Offline.Tag = "Offline Computers"
        Me.tabAlerts_Offline.Text = "Offline Computers"
        Me.tabAlerts_Offline.ToolTipText = "Lists all Offline computers."
        '
        'lstOffline
        '
        Me.lstOffline.AutoArrange = False
        Me.lstOffline.BackColor = System.Drawing.SystemColors.Window
        Me.lstOffline.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colOffline_ComputerID, Me.colOffline_ComputerName, Me.colOffline_ClientName, Me.colOffline_Location, Me.colOffline_LastContact, Me.colOffline_Version})
        Me.lstOffline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOffline.FullRowSelect = True
        Me.lstOffline.Location = New System.Drawing.Point(0, 0)
        Me.lstOffline.MultiSelect = False
        Me.lstOffline.Name = "lstOffline"
        Me.lstOffline.Size = New System.Drawing.Size(598, 327)
        Me.lstOffline.TabIndex = 0
        Me.lstOffline.Tag = "1"
        Me.lstOffline.View = System.Windows.Forms.View.Details
        '
        'colOffline_ComputerID
        '
        Me.colOffline_ComputerID.Text = "Computer ID"
        Me.colOffline_ComputerID.Width = 81
        '
        'colOffline_ComputerName
        '
        Me.colOffline_ComputerName.Text = "Computer Name"
        Me.colOffline_ComputerName.Width = 99
        '
        'colOffline_ClientName
        '
        Me.colOffline_ClientName.Text = "Client"
        Me.colOffline_ClientName.Width = 111
        '
        'colOffline_Location
        '
        Me.colOffline_Location.Text = "Location"
        Me.colOffline_Location.Width = 120
        '
        'colOffline_LastContact
        '
        Me.colOffline_LastContact.Text = "Last Contact"
        Me.colOffline_LastContact.Width = 200
        '
        'colOffline_Version
        '
        Me.colOffline_Version.Text = "Version"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrAlert
        '
        Me.tmrAlert.Enabled = True
        Me.tmrAlert.Interval = 120000
        '
        'frmInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(606, 357)
        Me.Controls.Add(Me.tabAlerts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInfo"
        Me.Tag = "Alerts"
        Me.Text = "Evvalin  Info"
        Me.tabAlerts.ResumeLayout(False)
        Me.tabAlerts_OutDated.ResumeLayout(False)
        Me.tabAlerts_Offline.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
