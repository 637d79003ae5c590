' Declares part of the main form: the mnuViewReports menu item field, whose events frmMain methods
' can handle.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets frmMain methods bind to this item's events with Handles clauses.
    ''' </summary>
    Private WithEvents mnuViewReports As System.Windows.Forms.MenuItem

End Class
