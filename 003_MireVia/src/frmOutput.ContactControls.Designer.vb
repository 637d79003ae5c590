Partial Class frmOutput
    Inherits System.Windows.Forms.Form

    Friend WithEvents ColumnHeader70 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader71 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCFax As System.Windows.Forms.TextBox
    Friend WithEvents txtCCell As System.Windows.Forms.TextBox
    Friend WithEvents txtCPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCLN As System.Windows.Forms.TextBox
    Friend WithEvents txtCFN As System.Windows.Forms.TextBox
    Friend WithEvents grpExtraData As System.Windows.Forms.GroupBox
    Friend WithEvents btnEvvalin As System.Windows.Forms.Button
    Friend WithEvents Splitter18 As System.Windows.Forms.Splitter
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Splitter19 As System.Windows.Forms.Splitter
End Class
