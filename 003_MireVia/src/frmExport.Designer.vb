Partial Public Class frmExport
    Inherits System.Windows.Forms.Form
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtEditField As System.Windows.Forms.TextBox
    Friend WithEvents lstData As System.Windows.Forms.ListView
    Friend WithEvents lstExportTemplates As System.Windows.Forms.ListBox
    Friend WithEvents lstClients As System.Windows.Forms.ListBox
    Friend WithEvents chkExternalID As System.Windows.Forms.CheckBox
    Friend WithEvents btnMarkBilled As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceStart As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents bntPreview As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnToggleAll As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents pnlInvoices As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeProjects As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExport))
        Me.lstData = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtEditField = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCheckAll = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnToggleAll = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstClients = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstExportTemplates = New System.Windows.Forms.ListBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkExternalID = New System.Windows.Forms.CheckBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnExport = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.bntPreview = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlInvoices = New System.Windows.Forms.GroupBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtInvoiceStart = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnMarkBilled = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkIncludeProjects = New System.Windows.Forms.CheckBox
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlInvoices.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstData
        '
        Me.lstData.AutoArrange = False
        Me.lstData.CheckBoxes = True
        Me.lstData.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstData.FullRowSelect = True
        Me.lstData.GridLines = True
        Me.lstData.Location = New System.Drawing.Point(0, 19)
        Me.lstData.MultiSelect = False
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(558, 321)
        Me.lstData.TabIndex = 1
        Me.lstData.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(729, 410)
        Me.Panel2.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(729, 340)
        Me.Panel3.TabIndex = 10
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtEditField)
        Me.Panel5.Controls.Add(Me.lstData)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(171, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(558, 340)
        Me.Panel5.TabIndex = 12
        '
        'txtEditField
        '
        Me.txtEditField.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEditField.Location = New System.Drawing.Point(84, 82)
        Me.txtEditField.Multiline = True
        Me.txtEditField.Name = "txtEditField"
        Me.txtEditField.Size = New System.Drawing.Size(100, 20)
        Me.txtEditField.TabIndex = 2
        Me.txtEditField.Text = ""
        Me.txtEditField.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.btnCheckAll)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.btnToggleAll)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.DockPadding.Bottom = 3
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(558, 19)
        Me.Panel6.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Location = New System.Drawing.Point(154, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 3
        '
        'btnCheckAll
        '
        Me.btnCheckAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCheckAll.Location = New System.Drawing.Point(85, 0)
        Me.btnCheckAll.Name = "btnCheckAll"
        Me.btnCheckAll.Size = New System.Drawing.Size(69, 16)
        Me.btnCheckAll.TabIndex = 1
        Me.btnCheckAll.Text = "Check All"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Location = New System.Drawing.Point(69, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 2
        '
        'btnToggleAll
        '
        Me.btnToggleAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnToggleAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnToggleAll.Location = New System.Drawing.Point(0, 0)
        Me.btnToggleAll.Name = "btnToggleAll"
        Me.btnToggleAll.Size = New System.Drawing.Size(69, 16)
        Me.btnToggleAll.TabIndex = 0
        Me.btnToggleAll.Text = "Toggle All"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(162, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(9, 340)
        Me.Splitter1.TabIndex = 10
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstClients)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lstExportTemplates)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(162, 340)
        Me.Panel1.TabIndex = 9
        '
        'lstClients
        '
        Me.lstClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstClients.Location = New System.Drawing.Point(0, 169)
        Me.lstClients.Name = "lstClients"
        Me.lstClients.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstClients.Size = New System.Drawing.Size(162, 160)
        Me.lstClients.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 35)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Select Clients"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lstExportTemplates
        '
        Me.lstExportTemplates.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstExportTemplates.Items.AddRange(New Object() {"Invoices", "Contacts", "Clients", "Visio Computer Export", "Computers Raw", "TimeSlips"})
        Me.lstExportTemplates.Location = New System.Drawing.Point(0, 0)
        Me.lstExportTemplates.Name = "lstExportTemplates"
        Me.lstExportTemplates.Size = New System.Drawing.Size(162, 134)
        Me.lstExportTemplates.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.chkExternalID)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.pnlInvoices)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 340)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(729, 70)
        Me.Panel4.TabIndex = 11
        '
        'chkExternalID
        '
        Me.chkExternalID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkExternalID.Location = New System.Drawing.Point(13, 41)
        Me.chkExternalID.Name = "chkExternalID"
        Me.chkExternalID.TabIndex = 5
        Me.chkExternalID.Text = "Use External ID"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnExport)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Controls.Add(Me.bntPreview)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(643, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(86, 70)
        Me.Panel8.TabIndex = 11
        '
        'btnExport
        '
        Me.btnExport.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnExport.Location = New System.Drawing.Point(0, 34)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(86, 22)
        Me.btnExport.TabIndex = 6
        Me.btnExport.Text = "Export"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 6)
        Me.Label4.TabIndex = 10
        '
        'bntPreview
        '
        Me.bntPreview.Dock = System.Windows.Forms.DockStyle.Top
        Me.bntPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bntPreview.Location = New System.Drawing.Point(0, 6)
        Me.bntPreview.Name = "bntPreview"
        Me.bntPreview.Size = New System.Drawing.Size(86, 22)
        Me.bntPreview.TabIndex = 9
        Me.bntPreview.Text = "Preview"
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 6)
        Me.Label7.TabIndex = 11
        '
        'pnlInvoices
        '
        Me.pnlInvoices.Controls.Add(Me.Panel7)
        Me.pnlInvoices.Controls.Add(Me.chkIncludeProjects)
        Me.pnlInvoices.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlInvoices.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.pnlInvoices.Location = New System.Drawing.Point(0, 0)
        Me.pnlInvoices.Name = "pnlInvoices"
        Me.pnlInvoices.Size = New System.Drawing.Size(516, 70)
        Me.pnlInvoices.TabIndex = 10
        Me.pnlInvoices.TabStop = False
        Me.pnlInvoices.Text = "Invoice Options"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtRate)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.txtInvoiceStart)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.btnMarkBilled)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(3, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(510, 22)
        Me.Panel7.TabIndex = 13
        '
        'txtRate
        '
        Me.txtRate.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtRate.Location = New System.Drawing.Point(284, 0)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(53, 20)
        Me.txtRate.TabIndex = 11
        Me.txtRate.Text = "75.00"
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(184, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Unit Cost"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInvoiceStart
        '
        Me.txtInvoiceStart.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtInvoiceStart.Location = New System.Drawing.Point(100, 0)
        Me.txtInvoiceStart.Name = "txtInvoiceStart"
        Me.txtInvoiceStart.Size = New System.Drawing.Size(84, 20)
        Me.txtInvoiceStart.TabIndex = 9
        Me.txtInvoiceStart.Text = "1"
        Me.txtInvoiceStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Starting Invoice #"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnMarkBilled
        '
        Me.btnMarkBilled.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMarkBilled.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMarkBilled.Location = New System.Drawing.Point(395, 0)
        Me.btnMarkBilled.Name = "btnMarkBilled"
        Me.btnMarkBilled.Size = New System.Drawing.Size(108, 22)
        Me.btnMarkBilled.TabIndex = 7
        Me.btnMarkBilled.Text = "Mark Slips Billed"
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(503, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(7, 22)
        Me.Label8.TabIndex = 13
        '
        'chkIncludeProjects
        '
        Me.chkIncludeProjects.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkIncludeProjects.Location = New System.Drawing.Point(136, 42)
        Me.chkIncludeProjects.Name = "chkIncludeProjects"
        Me.chkIncludeProjects.Size = New System.Drawing.Size(213, 25)
        Me.chkIncludeProjects.TabIndex = 8
        Me.chkIncludeProjects.Text = "Include Unfinished Projects"
        '
        'frmExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(737, 418)
        Me.Controls.Add(Me.Panel2)
        Me.DockPadding.All = 4
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExport"
        Me.Tag = "Export"
        Me.Text = "Export"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.pnlInvoices.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
