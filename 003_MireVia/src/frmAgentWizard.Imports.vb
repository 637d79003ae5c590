Imports System.Math
Imports LTAPIv1
Imports LTAPIv1.ltapi
Imports LTAPIv1.ltapiEnum

Partial Public Class frmAgentWizard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
