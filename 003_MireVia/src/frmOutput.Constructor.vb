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

    ''' <summary>
    ''' Stores the computer ID and creates every lookup table before any handler can run. Handlers
    ''' read these tables directly: getFlags reads computersHash, and the startup list's handler
    ''' reads startupHash.
    ''' </summary>
    Public Sub New(ByVal ComputerID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_intComputerID = ComputerID
        ' objDB and objDBTimer are two separate db instances. The handlers shown here use only
        ' objDB.
        objDB = New db
        objDBTimer = New db
        ' Each Hashtable starts empty. btnDockWindow_Click builds a new frmOutput through this
        ' constructor, so a moved window gets its own fresh tables and does not share this one's.
        computersHash = New Hashtable : processesHash = New Hashtable : softwareHash = New Hashtable
        startupHash = New Hashtable : serviceHash = New Hashtable : logsHash = New Hashtable
        drivesHash = New Hashtable : drivesFrag = New Hashtable : printersHash = New Hashtable
        m_printerAttribs = New Hashtable : m_videoDetails = New Hashtable : m_nicDetails = New Hashtable
        m_nicIPs = New Hashtable : m_nicGateways = New Hashtable : m_networkDrives = New Hashtable
        usersHash = New Hashtable : m_ActiveCommands = New Hashtable : m_PendingCommands = New Hashtable
        m_DriveSmartStatus = New Hashtable
    End Sub

#End Region

End Class
