' Declares managed mirrors of native Windows structures and one enum, so they can be passed to or
' read back from unmanaged calls through marshaling. Every structure keeps its fields in
' declaration order, so the order and sizes written here set the byte layout the native side sees.
' List-shaped data is reached through pointer fields that the calling code follows entry by entry.
Imports System.Runtime.InteropServices

<StructLayout(LayoutKind.Sequential)> _
Friend Structure HOSTENT
    Public hName As Int32
    Public hAliases As Int32
    Public hAddrType As Short
    Public hLength As Short
    Public hAddrList As Int32
End Structure

#Region "ACL Stuff"
<StructLayout(LayoutKind.Sequential)> Friend Structure ACE_HEADER
    Friend AceType As Byte
    Friend AceFlags As Byte
    ''' <summary>
    ''' AceSize counts the whole entry in bytes, header included, so the next entry begins AceSize
    ''' bytes after this one.
    ''' </summary>
    Friend AceSize As Short
End Structure

<StructLayout(LayoutKind.Sequential)> Friend Structure ACCESS_ALLOWED_ACE
    Friend Header As ACE_HEADER
    Friend Mask As Integer
    ''' <summary>
    ''' SidStart holds only the first four bytes of a variable-length SID that continues past this
    ''' structure in memory.
    ''' </summary>
    Friend SidStart As Integer
End Structure


<StructLayout(LayoutKind.Sequential)> Friend Structure ACL
    Friend AclRevision As Byte
    Friend Sbz1 As Byte
    Friend AclSize As Short
    ''' <summary>
    ''' AceCount tells how many entries follow the eight-byte header, and AclSize covers the header
    ''' plus all of them.
    ''' </summary>
    Friend AceCount As Short
    Friend Sbz2 As Short
End Structure

Friend Enum ACCESS_MODE
    NOT_USED_ACCESS = 0
    GRANT_ACCESS
    SET_ACCESS
    DENY_ACCESS
    REVOKE_ACCESS
    SET_AUDIT_SUCCESS
    SET_AUDIT_FAILURE
End Enum

<StructLayout(LayoutKind.Sequential)> Friend Structure ACL_SIZE_INFORMATION
    Friend AceCount As Integer
    Friend AclBytesInUse As Integer
    Friend AclBytesFree As Integer
End Structure
#End Region

<StructLayout(LayoutKind.Sequential)> Friend Structure DEVMODE
    ''' <summary>
    ''' With no CharSet given, both fixed strings marshal as ANSI, 32 bytes each including the
    ''' terminator.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Friend dmDeviceName As String
    Friend dmSpecVersion As Short
    Friend dmDriverVersion As Short
    Friend dmSize As Short
    Friend dmDriverExtra As Short
    Friend dmFields As Int32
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
    Friend dmBitsPerPel As Int32
    Friend dmPelsWidth As Int32
    Friend dmPelsHeight As Int32
    Friend dmDisplayFlags As Int32
    Friend dmDisplayFrequency As Int32
End Structure

<StructLayout(LayoutKind.Sequential)> _
Friend Structure FlashWInfo
    ''' <summary>
    ''' cbSize must hold Marshal.SizeOf of this structure before the call; because hwnd is an
    ''' IntPtr, that size depends on process bitness.
    ''' </summary>
    Friend cbSize As Int32
    Friend hwnd As IntPtr
    Friend dwFlags As Int32
    Friend uCount As Int32
    Friend dwTimeout As Int32
End Structure

#Region "IP Adapter Stuff"
<StructLayout(LayoutKind.Sequential)> Friend Structure IPAddrString
    Friend NextPointer As IntPtr

    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=16)> Friend IPAddressString As String
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=16)> Friend IPMaskString As String
    Friend Context As Integer
End Structure

Friend Structure IPAdapterInfo
    Friend NextPointer As IntPtr
    Friend ComboIndex As Integer

    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Friend AdapterName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=132)> Friend Description As String
    Friend AddressLength As Integer

    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Friend Address() As Byte
    Friend Index As Integer
    Friend Type As Integer
    Friend DhcpEnabled As Integer
    Friend CurrentIPAddress As IntPtr
    ''' <summary>
    ''' Each list's first entry is embedded here by value, and its NextPointer leads to any further
    ''' entries, ending at zero.
    ''' </summary>
    Friend IPAddressList As IPAddrString
    Friend GatewayList As IPAddrString
    Friend DhcpServer As IPAddrString
    Friend HaveWins As Boolean
    Friend PrimaryWinsServer As IPAddrString
    Friend SecondaryWinsServer As IPAddrString
    Friend LeaseObtained As Integer
    Friend LeaseExpires As Integer
End Structure

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Friend Structure IPInterfaceInfo
    Friend NumAdapters As Integer
    ''' <summary>
    ''' Only the first adapter entry is declared inline; entries beyond it, up to NumAdapters, lie
    ''' after it in the same native buffer.
    ''' </summary>
    Friend Adapter As IPAdapterIndexMap
End Structure

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Friend Structure IPAdapterIndexMap
    Friend Index As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Friend Name As String
End Structure
#End Region
