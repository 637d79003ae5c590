Partial Class frmClients
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chPass As System.Windows.Forms.ColumnHeader
    Friend WithEvents chloc As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnMapQuest As System.Windows.Forms.Button
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents tpgProjects As System.Windows.Forms.TabPage
    Friend WithEvents lstProjects As System.Windows.Forms.ListView
    Friend WithEvents ProjectMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents txtSupportHours As System.Windows.Forms.TextBox
    Friend WithEvents cbxSupportContract As System.Windows.Forms.ComboBox
    Friend WithEvents txtExternalID As System.Windows.Forms.TextBox
    Friend WithEvents chkSupport As System.Windows.Forms.CheckBox
    Friend WithEvents btnCRM As System.Windows.Forms.Button
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter6 As System.Windows.Forms.Splitter
    Friend WithEvents btnPhone As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
