Imports System.Runtime.InteropServices

''' <summary>
''' The kernel32 calls of ModCompatiblity, beside the API declarations of clsApi. They exist on
''' Windows only; elsewhere a call throws DllNotFoundException.
''' </summary>
Friend Class LibWrap
    Inherits clsApi
    ''' <summary>
    ''' OldValue receives the state that Wow64RevertWow64FsRedirection needs to restore redirection;
    ''' both calls act on the calling thread only.
    ''' </summary>
    Friend Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef OldValue As Integer) As Boolean
    Friend Declare Function Wow64RevertWow64FsRedirection Lib "kernel32" (ByVal OldValue As Integer) As Boolean
    ''' <summary>
    ''' The Ansi alias matches the 128-byte ANSI szCSDVersion below; dwOSVersionInfoSize must hold
    ''' the structure's size before the call, or the call fails.
    ''' </summary>
    Friend Declare Ansi Function GetVersionEx Lib "kernel32" Alias "GetVersionExA" (ByRef VersionInfo As OSVERSIONINFOEX) As Integer
    ''' <summary>
    ''' Wow64Process is set nonzero when hProcess runs as a 32-bit process on 64-bit Windows.
    ''' </summary>
    Friend Declare Function IsWow64Process Lib "kernel32" (ByVal hProcess As IntPtr, ByRef Wow64Process As Integer) As Boolean
End Class

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> Friend Structure OSVERSIONINFOEX
    Friend dwOSVersionInfoSize As Integer
    Friend dwMajorVersion As Integer
    Friend dwMinorVersion As Integer
    Friend dwBuildNumber As Integer
    Friend dwPlatformId As Integer
    <VBFixedString(128), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Friend szCSDVersion As String
    Friend wServicePackMajor As Short
    Friend wServicePackMinor As Short
    Friend wSuiteMask As Short
    Friend bProductType As Byte
    Friend bReserved As Byte
End Structure
