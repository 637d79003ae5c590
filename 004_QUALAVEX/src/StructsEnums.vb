' Declares managed mirrors of native structures and constants for interop: Windows security
' descriptors, ACLs and ACEs, access tokens and trustees, printer access and control codes, and
' WinSNMP values and syntaxes. Nothing here runs. The layouts matter only when these types are
' passed to, or marshalled from, native calls, so field order and sizes must match the native
' definitions. Structures without a StructLayout attribute get the default sequential layout.
' SMIVALUE and SMIVUNION use explicit offsets to overlay a union.
Imports System.Runtime.InteropServices

''' <summary>
''' bInheritHandle is an Integer because the native field is a 4-byte BOOL, and a managed Boolean
''' would not marshal to that width by default.
''' </summary>
Friend Structure SECURITY_ATTRIBUTES
    Dim nLength As Integer
    Dim lpSecurityDescriptor As IntPtr
    Dim bInheritHandle As Integer
End Structure
Friend Structure ACL_SIZE_INFORMATION
    Friend AceCount As Integer
    Friend AclBytesInUse As Integer
    Friend AclBytesFree As Integer
End Structure
Friend Structure ACL
    Friend AclRevision As Byte
    Friend Sbz1 As Byte
    Friend AclSize As Short
    Friend AceCount As Short
    Friend Sbz2 As Short
End Structure
Friend Structure ACE_HEADER
    Friend AceType As Byte
    Friend AceFlags As Byte
    Friend AceSize As Short
End Structure
''' <summary>
''' The SID begins at SidStart and runs on past the end of this structure in native memory, so the
''' size of this type does not cover a whole ACE; the ACE header's AceSize gives the real length.
''' </summary>
Friend Structure ACCESS_ALLOWED_ACE
    Friend Header As ACE_HEADER
    Friend Mask As Integer
    Friend SidStart As Integer
End Structure
''' <summary>
''' With default sequential layout, the IntPtr fields are aligned after Control, so this matches the
''' absolute descriptor form that holds pointers rather than offsets.
''' </summary>
Friend Structure SECURITY_DESCRIPTOR
    Friend Revision As Byte
    Friend Sbz1 As Byte
    Friend Control As Short
    Friend Owner As IntPtr
    Friend Group As IntPtr
    Friend sACL As IntPtr
    Friend Dacl As IntPtr
End Structure
Friend Enum PrinterAccessRights
    PRINTER_ACCESS_ADMINISTER = 4
    PRINTER_ACCESS_USE = 8
    STANDARD_RIGHTS_REQUIRED = &HF0000
    ''' <summary>
    ''' Combined value: &amp;HF0000 Or 4 Or 8 = &amp;HF000C.
    ''' </summary>
    PRINTER_ALL_ACCESS = STANDARD_RIGHTS_REQUIRED Or PRINTER_ACCESS_ADMINISTER Or PRINTER_ACCESS_USE
End Enum
Friend Enum Printer_Control_Commands
    PRINTER_SET_DEFAULT = 0
    PRINTER_CONTROL_PAUSE = 1
    ' Pause printing.
    PRINTER_CONTROL_RESUME = 2
    ' Resume printing after pausing.
    PRINTER_CONTROL_PURGE = 3
    ' Delete all print jobs.
    PRINTER_CONTROL_SET_STATUS = 4
    ' Set printer status.
    PRINTER_CONTROL_TESTPAGE = 5
End Enum
''' <summary>
''' Pack:=1 removes padding, so in a 64-bit process this is 8 + 4 = 12 bytes instead of 16.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure SID_AND_ATTRIBUTES
    Friend Sid As IntPtr
    Friend Attributes As Integer
End Structure
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure LUID
    Friend LowPart As Integer
    Friend HighPart As Integer
End Structure
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure LUID_AND_ATTRIBUTES
    Friend pLuid As LUID
    Friend Attributes As Integer
End Structure
''' <summary>
''' Only one LUID_AND_ATTRIBUTES is held inline, so this shape describes exactly one privilege; with
''' Pack:=1 it is 4 + 8 + 4 = 16 bytes.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure TOKEN_PRIVILEGES
    Friend PrivilegeCount As Integer
    Friend Privileges As LUID_AND_ATTRIBUTES
End Structure
''' <summary>
''' Only the first group entry is inline; any further entries in a native buffer lie after it and
''' must be read by offset.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure TOKEN_GROUPS
    Friend GroupCount As Integer
    Friend Groups As SID_AND_ATTRIBUTES
End Structure
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure TOKEN_USER
    Friend User As SID_AND_ATTRIBUTES
End Structure
Friend Enum SECURITY_INFORMATION
    OWNER_SECURITY_INFORMATION = &H1
    GROUP_SECURITY_INFORMATION = &H2
    DACL_SECURITY_INFORMATION = &H4
    SACL_SECURITY_INFORMATION = &H8
    ''' <summary>
    ''' In VB, &amp;H80000000 is the Integer -2147483648, which fits the enum's Integer base type.
    ''' </summary>
    PROTECTED_DACL_SECURITY_INFORMATION = &H80000000
    PROTECTED_SACL_SECURITY_INFORMATION = &H40000000
    UNPROTECTED_DACL_SECURITY_INFORMATION = &H20000000
    UNPROTECTED_SACL_SECURITY_INFORMATION = &H10000000
End Enum
''' <summary>
''' No values are given, so members count up from 0, from TRUSTEE_IS_SID = 0 to
''' TRUSTEE_IS_OBJECTS_AND_NAME = 4.
''' </summary>
Friend Enum TRUSTEE_FORM
    TRUSTEE_IS_SID
    TRUSTEE_IS_NAME
    TRUSTEE_BAD_FORM
    TRUSTEE_IS_OBJECTS_AND_SID
    TRUSTEE_IS_OBJECTS_AND_NAME
End Enum
Friend Enum MULTIPLE_TRUSTEE_OPERATION
    NO_MULTIPLE_TRUSTEE
    TRUSTEE_IS_IMPERSONATE
End Enum
''' <summary>
''' Each enum field marshals as a 4-byte integer; ptstrName is a raw pointer, so the marshaller
''' neither allocates nor frees the name behind it.
''' </summary>
<StructLayout(LayoutKind.Sequential)> Friend Structure TRUSTEE
    Friend pMultipleTrustee As IntPtr
    ' Set to Nothing
    Friend MultipleTrusteeOperation As MULTIPLE_TRUSTEE_OPERATION
    ' Enum
    Friend TrusteeForm As TRUSTEE_FORM
    ' Enum
    Friend TrusteeType As TRUSTEE_TYPE
    ' Enum
    Friend ptstrName As IntPtr
End Structure
''' <summary>
''' ByValTStr embeds fixed character buffers of 64, 64, 32 and 32 inline. A longer string is cut to
''' fit, leaving room for the terminating null.
''' </summary>
Friend Structure VENDORINFO
    <MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Friend vendorName As String
    <MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> Friend vendorContact As String
    <MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Friend vendorVersionId As String
    <MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)> Friend vendorVersionDate As String
    Friend vendorEnterprise As Integer
End Structure
Friend Enum SNMPAPI_PDU
    SNMP_PDU_GET = &HA0
    SNMP_PDU_GETNEXT = &HA1
    SNMP_PDU_RESPONSE = &HA2
    SNMP_PDU_SET = &HA3
    SNMP_PDU_V1TRAP = &HA4
    SNMP_PDU_GETBULK = &HA5
    SNMP_PDU_INFORM = &HA6
    SNMP_PDU_TRAP = &HA7
End Enum
Friend Enum SNMPAPI_RETRANSMIT
    SNMPAPI_OFF = 0
    SNMPAPI_ON = 1
End Enum
''' <summary>
''' SNMP_SYNTAX_INT and SNMP_SYNTAX_INT32 share the value 2, so turning 2 back into a name cannot
''' tell them apart.
''' </summary>
Friend Enum SNMPAPI_SYNTAX
    SNMP_SYNTAX_SEQUENCE = &H30
    SNMP_SYNTAX_INT = &H2
    SNMP_SYNTAX_INT32 = &H2
    SNMP_SYNTAX_BITS = &H3
    SNMP_SYNTAX_OCTETS = &H4
    SNMP_SYNTAX_NULL = &H5
    SNMP_SYNTAX_OID = &H6
    SNMP_SYNTAX_IPADDR = &H40
    SNMP_SYNTAX_CNTR32 = &H41
    SNMP_SYNTAX_GAUGE32 = &H42
    SNMP_SYNTAX_TIMETICKS = &H43
    SNMP_SYNTAX_OPAQUE = &H44
    SNMP_SYNTAX_NSAPADDR = &H45
    SNMP_SYNTAX_CNTR64 = &H46
    SNMP_SYNTAX_UINT32 = &H47
    SNMP_SYNTAX_NOSUCHOBJECT = &H80
    SNMP_SYNTAX_NOSUCHINSTANCE = &H81
    SNMP_SYNTAX_ENDOFMIBVIEW = &H82
End Enum
''' <summary>
''' type sits at offset 0 and the union at offset 4, so the structure is at least 4 bytes plus the
''' largest union member.
''' </summary>
<StructLayout(LayoutKind.Explicit)> Friend Structure SMIVALUE '_VarBind
    <FieldOffset(0)> Friend type As SNMPAPI_SYNTAX '      // Used for answers
    <FieldOffset(4)> Friend val As SMIVUNION
End Structure
''' <summary>
''' Every member overlaps at offset 0. Only the one matching SMIVALUE.type is meaningful, such as
''' str for octet strings, oid for object identifiers or hNumber for 64-bit counters.
''' </summary>
<StructLayout(LayoutKind.Explicit)> Friend Structure SMIVUNION
    <FieldOffset(0)> Friend sNumber As Integer
    <FieldOffset(0)> Friend uNumber As UInteger
    <FieldOffset(0)> Friend hNumber As Long
    <FieldOffset(0)> Friend str As SMIOCTETS
    <FieldOffset(0)> Friend oid As SMIOID
    <FieldOffset(0)> Friend empty As Byte
End Structure
''' <summary>
''' size counts the bytes at the octets pointer.
''' </summary>
Friend Structure SMIOCTETS
    Friend size As UInteger
    Friend octets As IntPtr
End Structure
''' <summary>
''' size counts 32-bit elements at dwords, not bytes.
''' </summary>
Friend Structure SMIOID
    Friend size As UInteger
    Friend dwords As IntPtr
End Structure
Friend Enum SNMPAPI_TRANSLATE
    SNMPAPI_TRANSLATED = 0
    SNMPAPI_UNTRANSLATED_V1 = 1
    SNMPAPI_UNTRANSLATED_V2 = 2
End Enum
