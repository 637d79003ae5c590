<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuoteParts
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtEditField As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents PartsMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents QuotesMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents lstPartQuotes As System.Windows.Forms.ListView
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuoteParts))
        Me.lstPartQuotes = New System.Windows.Forms.ListView()
        Me.PartsMenu = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtEditField = New System.Windows.Forms.TextBox()
        Me.QuotesMenu = New System.Windows.Forms.ContextMenu()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstPartQuotes
        '
        Me.lstPartQuotes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstPartQuotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPartQuotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstPartQuotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstPartQuotes.FullRowSelect = True
        Me.lstPartQuotes.GridLines = True
        Me.lstPartQuotes.Location = New System.Drawing.Point(0, 0)
        Me.lstPartQuotes.MultiSelect = False
        Me.lstPartQuotes.Name = "lstPartQuotes"
        Me.lstPartQuotes.Size = New System.Drawing.Size(474, 171)
        Me.lstPartQuotes.TabIndex = 1
        Me.lstPartQuotes.View = System.Windows.Forms.View.Details
        '
        'PartsMenu
        '
        Me.PartsMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Parts on Order"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Parts Arrived"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtEditField)
        Me.Panel2.Controls.Add(Me.lstPartQuotes)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(474, 171)
        Me.Panel2.TabIndex = 4
        '
        'txtEditField
        '
        Me.txtEditField.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEditField.Location = New System.Drawing.Point(420, 287)
        Me.txtEditField.Name = "txtEditField"
        Me.txtEditField.TabIndex = 2
        Me.txtEditField.Text = ""
        Me.txtEditField.Visible = False
        '
        'QuotesMenu
        '
        Me.QuotesMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Quote Sent"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "Quote Approved"
        '
        'frmQuoteParts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(474, 171)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmQuoteParts"
        Me.Tag = "Config"
        Me.Text = "Config"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
