Partial Class frmHistory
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

    Friend WithEvents tabHistory_Software As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory_Commands As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory_Computers As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory_Drives As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory_Processes As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents imgListNav As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHistory))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabHistory_Commands = New System.Windows.Forms.TabPage()
        Me.tabHistory_Processes = New System.Windows.Forms.TabPage()
        Me.tabHistory_Computers = New System.Windows.Forms.TabPage()
        Me.tabHistory_Software = New System.Windows.Forms.TabPage()
        Me.tabHistory_Drives = New System.Windows.Forms.TabPage()
        Me.imgListNav = New System.Windows.Forms.ImageList(Me.components)
        Me.tabMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabMain.Controls.Add(Me.tabHistory_Commands)
        Me.tabMain.Controls.Add(Me.tabHistory_Processes)
        Me.tabMain.Controls.Add(Me.tabHistory_Computers)
        Me.tabMain.Controls.Add(Me.tabHistory_Software)
        Me.tabMain.Controls.Add(Me.tabHistory_Drives)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.HotTrack = True
        Me.tabMain.ImageList = Me.imgListNav
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(494, 295)
        Me.tabMain.TabIndex = 1
        '
        'tabHistory_Commands
        '
        Me.tabHistory_Commands.ImageIndex = 3
        Me.tabHistory_Commands.Location = New System.Drawing.Point(4, 26)
        Me.tabHistory_Commands.Name = "tabHistory_Commands"
        Me.tabHistory_Commands.Size = New System.Drawing.Size(486, 265)
        Me.tabHistory_Commands.TabIndex = 1
        Me.tabHistory_Commands.Tag = "h_commands"
        Me.tabHistory_Commands.Text = "Commands"
        Me.tabHistory_Commands.ToolTipText = "Displays the commands that were send to this computer, who sent them and what the" &
    " result was."
        '
        'tabHistory_Processes
        '
        Me.tabHistory_Processes.ImageIndex = 2
        Me.tabHistory_Processes.Location = New System.Drawing.Point(4, 26)
        Me.tabHistory_Processes.Name = "tabHistory_Processes"
        Me.tabHistory_Processes.Size = New System.Drawing.Size(575, 411)
        Me.tabHistory_Processes.TabIndex = 4
        Me.tabHistory_Processes.Tag = "h_processes"
        Me.tabHistory_Processes.Text = "Processes"
        Me.tabHistory_Processes.ToolTipText = "Displays the date and time processes started/stopped and who was logged in. Warni" &
    "ng the times are not EXACT to increase the accuracy of the time increase the pro" &
    "cess scan schedule."
        '
        'tabHistory_Computers
        '
        Me.tabHistory_Computers.ImageIndex = 8
        Me.tabHistory_Computers.Location = New System.Drawing.Point(4, 26)
        Me.tabHistory_Computers.Name = "tabHistory_Computers"
        Me.tabHistory_Computers.Size = New System.Drawing.Size(575, 411)
        Me.tabHistory_Computers.TabIndex = 2
        Me.tabHistory_Computers.Tag = "h_computers"
        Me.tabHistory_Computers.Text = "System"
        Me.tabHistory_Computers.ToolTipText = "Displays the hardware removal and additions."
        '
        'tabHistory_Software
        '
        Me.tabHistory_Software.BackColor = System.Drawing.SystemColors.Control
        Me.tabHistory_Software.ImageIndex = 0
        Me.tabHistory_Software.Location = New System.Drawing.Point(4, 26)
        Me.tabHistory_Software.Name = "tabHistory_Software"
        Me.tabHistory_Software.Size = New System.Drawing.Size(575, 411)
        Me.tabHistory_Software.TabIndex = 0
        Me.tabHistory_Software.Tag = "h_apps"
        Me.tabHistory_Software.Text = "Software"
        Me.tabHistory_Software.ToolTipText = "Shows when Software was installed or removed."
        '
        'tabHistory_Drives
        '
        Me.tabHistory_Drives.ImageIndex = 15
        Me.tabHistory_Drives.Location = New System.Drawing.Point(4, 26)
        Me.tabHistory_Drives.Name = "tabHistory_Drives"
        Me.tabHistory_Drives.Size = New System.Drawing.Size(575, 411)
        Me.tabHistory_Drives.TabIndex = 3
        Me.tabHistory_Drives.Tag = "h_drives"
        Me.tabHistory_Drives.Text = "Drives"
        Me.tabHistory_Drives.ToolTipText = "Shows changes to drives installed on the computer. Could show many added and remo" &
    "ved if the user has many USB Drives."
        '
        'imgListNav
        '
        Me.imgListNav.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgListNav.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgListNav.ImageStream = CType(resources.GetObject("imgListNav.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListNav.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmHistory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(494, 295)
        Me.Controls.Add(Me.tabMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHistory"
        Me.Text = "frmHistory"
        Me.tabMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
