Option Strict Off
Option Explicit On

Imports NordeLix
Imports RalveTor

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form
#Region "Component Designer generated code"


#End Region

End Class
