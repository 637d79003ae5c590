Partial Class frmAgentWizard
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnContactBack As System.Windows.Forms.Button
    Friend WithEvents btnContactNext As System.Windows.Forms.Button
    Friend WithEvents btnMessageBack As System.Windows.Forms.Button
    Friend WithEvents btnMessageNext As System.Windows.Forms.Button
    Friend WithEvents lblSummary As System.Windows.Forms.TextBox
    Friend WithEvents lblTCPTitle As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnGroupEd As System.Windows.Forms.Button
    Friend WithEvents txtAgentName As System.Windows.Forms.TextBox

End Class
