' Declares native structures and two library entry points: flashing a window through User32 and
' listing printers through Winspool. The structures follow native layouts field by field. Those
' without attributes use the default sequential layout, so field order and type widths set the
' marshalled form. clsApi is Partial, and these two declarations are added to that class.
Imports System.Runtime.InteropServices

#Region "WindowsAPIs"

''' <summary>
''' Flags allows combining members with Or, such as SLGP_SHORTPATH Or SLGP_RAWPATH = 5.
''' </summary>
<Flags> Friend Enum SLGP_FLAGS
    SLGP_SHORTPATH = &H1
    SLGP_UNCPRIORITY = &H2
    SLGP_RAWPATH = &H4
End Enum

''' <summary>
''' Pointer-valued fields are held as 4-byte Integers here.
''' </summary>
Friend Structure HOSTENT
    Dim hName As Integer
    Dim hAliases As Integer
    Dim hAddrType As Short
    Dim hLength As Short
    Dim hAddrList As Integer
End Structure

Friend Structure IPAddrString
    Friend NextPointer As IntPtr
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Friend IPAddressString As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Friend IPMaskString As String
    Friend Context As Integer
End Structure

''' <summary>
''' cbSize must hold the structure's marshalled size before the call, for example from
''' Marshal.SizeOf.
''' </summary>
Friend Structure FlashWInfo
    Friend cbSize As Integer
    Friend hwnd As IntPtr
    Friend dwFlags As Integer
    Friend uCount As Integer
    Friend dwTimeout As Integer
End Structure

''' <summary>
''' cbSize must be set to this structure's size, 8 bytes, before the native call fills dwTime.
''' </summary>
Friend Structure LASTINPUTINFO
    Friend cbSize As Integer
    Friend dwTime As Integer
End Structure
Friend Structure PRINTER_DEFAULTS
    Friend pDatatype As String
    Friend pDevMode As Integer
    Friend DesiredAccess As Integer
End Structure
Friend Structure PROCESS_INFORMATION
    Public hProcess As Integer
    Public hThread As Integer
    Public dwProcessId As Integer
    Public dwThreadId As Integer
End Structure
Friend Structure RECT
    Friend left As Integer
    Friend top As Integer
    Friend right As Integer
    Friend bottom As Integer
End Structure
#Region "DevModeStructure"
''' <summary>
''' dmDeviceName and dmFormName are fixed 32-character buffers. dmSize records the size of this
''' public part, so driver-specific bytes counted by dmDriverExtra can follow it.
''' </summary>
<StructLayout(LayoutKind.Sequential)> Friend Structure DEVMODE
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Friend dmDeviceName As String
    Friend dmSpecVersion As Short
    Friend dmDriverVersion As Short
    Friend dmSize As Short
    Friend dmDriverExtra As Short
    Friend dmFields As Integer
    Friend dmOrientation As Short
    Friend dmPaperSize As Short
    Friend dmPaperLength As Short
    Friend dmPaperWidth As Short
    Friend dmScale As Short
    Friend dmCopies As Short
    Friend dmDefaultSource As Short
    Friend dmPrintQuality As Short
    Friend dmColor As Short
    Friend dmDuplex As Short
    Friend dmYResolution As Short
    Friend dmTTOption As Short
    Friend dmCollate As Short
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Friend dmFormName As String
    Friend dmUnusedPadding As Short
    Friend dmBitsPerPel As Integer
    Friend dmPelsWidth As Integer
    Friend dmPelsHeight As Integer
    Friend dmDisplayFlags As Integer
    Friend dmDisplayFrequency As Integer
End Structure
#End Region

Partial Public Class clsApi
    Friend Declare Function FlashWindowEx Lib "User32.dll" (ByRef pf As FlashWInfo) As Boolean
    ''' <summary>
    ''' The ANSI entry point is used. When cbBuf is too small, the native call reports the required
    ''' size in pcbNeeded, so pPrinters is sized from a first call; pcReturned gives the number of
    ''' entries written.
    ''' </summary>
    Friend Declare Function EnumPrinters Lib "Winspool.drv" Alias "EnumPrintersA" (ByVal flags As Integer, ByVal pName As String, ByVal level As Integer, ByVal pPrinters As IntPtr, ByVal cbBuf As Integer, ByRef pcbNeeded As Integer, ByRef pcReturned As Integer) As Integer
End Class
#End Region
