#Region " Imports "

Imports System
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO.Path
Imports Microsoft.Win32

Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms

Imports MireVia.RCW
Imports MireVia.adoHelper
Imports MireVia.WinAPI
Imports MireVia.NetAPI

Imports MireVia.clsMarsUI
Imports MireVia.clsMarsData
Imports MireVia.clsMarsAudit
Imports MireVia.clsMarsMessaging
Imports MireVia.clsMarsParser
Imports MireVia.clsMarsScheduler
Imports MireVia.clsMarsDynamics
Imports MireVia.clsDynamics
Imports System.Net.Mail


Imports System.Security.Principal

#End Region

Partial Public Class frmOutput
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
