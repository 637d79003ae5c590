' The main window of the program, set up as an MDI container that holds the other forms opened
' inside it. While the form is being built, a field initializer first opens or creates the
' per-user registry key Client under HKCU\SOFTWARE, before the constructor body runs. The
' constructor then calls InitializeComponent, switches on MDI hosting and shows objFrmLoading. The
' form owns the registry key until Dispose closes it, along with the designer's components
' container.
Imports Microsoft.Win32
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The value ends with a space, so any text appended to it stays separated from the prefix.
    ''' </summary>
    Private Const TITLE_PREFIX As String = "EvvaLin Control Center "
    'Variables
    'Database Object
    Dim objDB As db
    ''' <summary>
    ''' This is a second db instance, held apart from objDB.
    ''' </summary>
    Dim objDBTmr As db
    ''' <summary>
    ''' Friend, so other code in the same assembly can reach it. A non-generic Hashtable stores keys
    ''' and values as Object, so callers must cast what they read back.
    ''' </summary>
    Friend m_Buttons As New Hashtable
    ''' <summary>
    ''' All three counters start at 0 until assigned.
    ''' </summary>
    Dim m_ComputerCount, m_ClientCount, m_LocationCount As Integer
    ''' <summary>
    ''' Holds Nothing until a node is assigned, so code reading it must allow for no active node.
    ''' </summary>
    Dim m_ActiveNode As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Public, so callers outside the assembly can set it as well. It starts as False.
    ''' </summary>
    Public bShowIDs As Boolean
    'Tree Handling
    Dim m_TreeAction As System.Windows.Forms.TreeViewAction

    'Registry
    Dim BaseKey As RegistryKey = Registry.CurrentUser
    ''' <summary>
    ''' Runs as a field initializer, so it executes before the constructor body and before
    ''' InitializeComponent. If HKCU\SOFTWARE cannot be opened for writing, OpenSubKey returns
    ''' Nothing and construction of the form fails with a NullReferenceException. CreateSubKey opens
    ''' EvvaLin\Client if it already exists and creates it otherwise, so repeated starts reuse the
    ''' same key. The key is opened writable so per-user settings can be saved back to it.
    ''' </summary>
    Dim RegTech As RegistryKey = OpenClientKey(BaseKey)

    ''' <summary>
    ''' Shared, so it reads no instance state and only depends on the root key passed in.
    ''' </summary>
    Private Shared Function OpenClientKey(ByVal root As RegistryKey) As RegistryKey
        ' The Using blocks close the intermediate SOFTWARE and EvvaLin handles as soon as the
        ' Client key has been obtained.
        Using software As RegistryKey = root.OpenSubKey("SOFTWARE", True)
            Using evva As RegistryKey = software.CreateSubKey("EvvaLin")
                ' The returned Client key is its own RegistryKey and is not disposed by the Using
                ' blocks. The form keeps it in RegTech and closes it in Dispose.
                Return evva.CreateSubKey("Client")
            End Using
        End Using
    End Function

    'Scroll
    Dim Scroll As Integer, LastClick As Date
    ''' <summary>
    ''' Starts as Nothing. Compare it with Is Nothing or String.IsNullOrEmpty rather than assuming
    ''' an empty string.
    ''' </summary>
    Dim TreeLeftClick As String
    ''' <summary>
    ''' Kept as text in year-month-day hour:minute:second form. Because every part is zero-padded
    ''' and ordered from year down, strings in this form sort in the same order as the times they
    ''' spell.
    ''' </summary>
    Dim lastalert As String = "1901-06-04 09:12:45"


#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets handler methods attach through Handles clauses. These fields are created and
    ''' wired inside InitializeComponent and stay Nothing before that call.
    ''' </summary>
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents treeMain As System.Windows.Forms.TreeView
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlTaskBar As System.Windows.Forms.Panel
    Friend WithEvents pnlTree As System.Windows.Forms.Panel
    Friend WithEvents btnTreeClose As System.Windows.Forms.Button
    Friend WithEvents pnlFill As System.Windows.Forms.Panel
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents NavSplitter As System.Windows.Forms.Splitter
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInstallApp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCommands As System.Windows.Forms.MenuItem
    Friend WithEvents pnlNavTitle As System.Windows.Forms.Panel
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents lblNavTitle As System.Windows.Forms.Label
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScripting As System.Windows.Forms.MenuItem
    Friend WithEvents toolAgents As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents imgListMenu As System.Windows.Forms.ImageList
    Friend WithEvents toolRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuCCommands As System.Windows.Forms.MenuItem
    Friend WithEvents imgListExtensions As System.Windows.Forms.ImageList
    Friend WithEvents barTools As System.Windows.Forms.ToolBar
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents toolSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem59 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents toolBlank01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tmrTreeClick As System.Windows.Forms.Timer
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents toolNetMap As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuTask As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents toolTimeSheet As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents toolTickets As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem56 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLocationList As System.Windows.Forms.MenuItem
    Friend WithEvents toolSensor As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLinks As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents toolAlerts As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents mniStatus As System.Windows.Forms.MenuItem
    Friend WithEvents mniOUTOffice As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents imgListNav As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents mniTimers As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem62 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents toolDashBoard As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents barStatus As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem53 As System.Windows.Forms.MenuItem
    Friend WithEvents mniOUTOfficeAF As System.Windows.Forms.MenuItem
    Friend WithEvents toolUserDash As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents mniOUTOfficeGM As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem60 As System.Windows.Forms.MenuItem
    Friend WithEvents mniOUTOfficeNS As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents mniOUTOfficeTZ As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReportGen As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
#End Region



    ''' <summary>
    ''' By the time this body runs past MyBase.New, the field initializers have already opened the
    ''' registry key. Any failure there surfaces as an exception from New, before
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor has to finish before the designer creates child controls on
        ' this form. IsMdiContainer is set after InitializeComponent, so the designer's controls
        ' already exist when the form turns into an MDI host. objFrmLoading is shown from the
        ' constructor, so it appears before this form is displayed.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


        'Set As Container for MDI View
        Me.IsMdiContainer = True

        'Show Loading Form
        objFrmLoading.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are released only on an explicit Dispose, not on the finalizer path,
        ' where the objects they refer to may already have been finalized.
        If disposing Then
            ' components stays Nothing when the designer added no container-owned components, so
            ' the check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' RegTech is checked for Nothing before Close, so Dispose still completes without an
            ' exception if the key field was never set.
            If Not (RegTech Is Nothing) Then
                ' Close releases the registry handle opened by OpenClientKey and writes any
                ' pending changes made through it.
                RegTech.Close()
            End If
        End If
        ' The base Dispose is called on both paths and after this form's own cleanup, so Form can
        ' release its window handle and controls last.
        MyBase.Dispose(disposing)
    End Sub

End Class
