Partial Class frmServerStatus
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbluptime As System.Windows.Forms.Label
    Friend WithEvents lblConnections As System.Windows.Forms.Label
    Friend WithEvents lblReceive As System.Windows.Forms.Label
    Friend WithEvents lblSent As System.Windows.Forms.Label
    Friend WithEvents lblThreads As System.Windows.Forms.Label
    Friend WithEvents lblKeyReads As System.Windows.Forms.Label
    Friend WithEvents lblQuerys As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmServerStatus))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblQuerys = New System.Windows.Forms.Label
        Me.lblKeyReads = New System.Windows.Forms.Label
        Me.lblThreads = New System.Windows.Forms.Label
        Me.lblSent = New System.Windows.Forms.Label
        Me.lblReceive = New System.Windows.Forms.Label
        Me.lblConnections = New System.Windows.Forms.Label
        Me.lbluptime = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblQuerys)
        Me.Panel1.Controls.Add(Me.lblKeyReads)
        Me.Panel1.Controls.Add(Me.lblThreads)
        Me.Panel1.Controls.Add(Me.lblSent)
        Me.Panel1.Controls.Add(Me.lblReceive)
        Me.Panel1.Controls.Add(Me.lblConnections)
        Me.Panel1.Controls.Add(Me.lbluptime)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(354, 180)
        Me.Panel1.TabIndex = 0
        '
        'lblQuerys
        '
        Me.lblQuerys.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblQuerys.Location = New System.Drawing.Point(0, 161)
        Me.lblQuerys.Name = "lblQuerys"
        Me.lblQuerys.Size = New System.Drawing.Size(354, 23)
        Me.lblQuerys.TabIndex = 6
        '
        'lblKeyReads
        '
        Me.lblKeyReads.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblKeyReads.Location = New System.Drawing.Point(0, 138)
        Me.lblKeyReads.Name = "lblKeyReads"
        Me.lblKeyReads.Size = New System.Drawing.Size(354, 23)
        Me.lblKeyReads.TabIndex = 5
        '
        'lblThreads
        '
        Me.lblThreads.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblThreads.Location = New System.Drawing.Point(0, 115)
        Me.lblThreads.Name = "lblThreads"
        Me.lblThreads.Size = New System.Drawing.Size(354, 23)
        Me.lblThreads.TabIndex = 4
        '
        'lblSent
        '
        Me.lblSent.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSent.Location = New System.Drawing.Point(0, 92)
        Me.lblSent.Name = "lblSent"
        Me.lblSent.Size = New System.Drawing.Size(354, 23)
        Me.lblSent.TabIndex = 3
        '
        'lblReceive
        '
        Me.lblReceive.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblReceive.Location = New System.Drawing.Point(0, 69)
        Me.lblReceive.Name = "lblReceive"
        Me.lblReceive.Size = New System.Drawing.Size(354, 23)
        Me.lblReceive.TabIndex = 2
        '
        'lblConnections
        '
        Me.lblConnections.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblConnections.Location = New System.Drawing.Point(0, 46)
        Me.lblConnections.Name = "lblConnections"
        Me.lblConnections.Size = New System.Drawing.Size(354, 23)
        Me.lblConnections.TabIndex = 1
        '
        'lbluptime
        '
        Me.lbluptime.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbluptime.Location = New System.Drawing.Point(0, 23)
        Me.lbluptime.Name = "lbluptime"
        Me.lbluptime.Size = New System.Drawing.Size(354, 23)
        Me.lbluptime.TabIndex = 0
        '
        'lblVersion
        '
        Me.lblVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVersion.Location = New System.Drawing.Point(0, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(354, 23)
        Me.lblVersion.TabIndex = 12
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'frmServerStatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 180)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmServerStatus"
        Me.Text = "Server Status"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
