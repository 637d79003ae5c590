' Detects the Windows version, compares a configured compatibility level against a given level,
' and toggles WOW64 file system redirection. DisableWOW and EnableWOW share wowvalue, so they are
' meant to be called in pairs, disable first, and both act only when the configured level is 1.
Imports System.Runtime.InteropServices

Module ModCompatiblity
    ''' <summary>
    ''' Holds the state filled in by Wow64DisableWow64FsRedirection, which EnableWOW passes back to
    ''' restore redirection.
    ''' </summary>
    Private wowvalue As Integer
    Friend Function DisableWOW()
        If CInt(Settings.GlobalSettings.Item(Settings.GSettings.Compatiblity)) = 1 Then
            LibWrap.Wow64DisableWow64FsRedirection(wowvalue)
        End If
    End Function
    Friend Function EnableWOW()
        If CInt(Settings.GlobalSettings.Item(Settings.GSettings.Compatiblity)) = 1 Then
            LibWrap.Wow64RevertWow64FsRedirection(wowvalue)
        End If
    End Function

    ''' <summary>
    ''' True when the configured level number is at or below OSLevel. The level is read from
    ''' settings on each call, not detected here.
    ''' </summary>
    Friend Function CompatOS(ByVal OSLevel As Compatiblity) As Boolean
        If (CInt(Settings.GlobalSettings.Item(Settings.GSettings.Compatiblity)) <= OSLevel) Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function CompatiblityLevel(Optional ByRef DC As Integer = 0) As Compatiblity
        Dim myOSInfo As OSVERSIONINFOEX
        Dim um As Integer
        ' The first call passes the full structure size from Len. If GetVersionEx returns zero, it
        ' retries with 148, the size of the shorter OSVERSIONINFO layout.
        myOSInfo.dwOSVersionInfoSize = Len(myOSInfo)
        um = LibWrap.GetVersionEx(myOSInfo)

        If um = 0 Then
            myOSInfo.dwOSVersionInfoSize = 148
            LibWrap.GetVersionEx(myOSInfo)
        End If

        DC = myOSInfo.bProductType
        ' Platform 2 is the NT family and 1 the 9x family, and any other platform id maps to
        ' WinXP. An NT major version other than 4, 5 or 6, or an unmatched 9x minor version,
        ' leaves the Select without a Return, so the function yields Compatiblity's zero value.
        Select Case myOSInfo.dwPlatformId
            ' Windows NT - Windows: 2000, XP, XP64, 2003, 2008, CE3.0, 2008-64, 2008-R2, Windows7, 7-64
            Case 2
                If myOSInfo.dwMajorVersion = 4 Then
                    Return Compatiblity.WinNT
                ElseIf myOSInfo.dwMajorVersion = 5 And myOSInfo.dwMinorVersion = 0 Then
                    Return Compatiblity.Win2000
                ElseIf myOSInfo.dwMajorVersion = 5 And myOSInfo.dwMinorVersion = 1 Then
                    Return Compatiblity.WinXP
                ElseIf myOSInfo.dwMajorVersion = 5 And myOSInfo.dwMinorVersion = 2 Then
                    ' XP64 - Windows XP x64 Edition 	Windows 5.2*, NT 5.2
                    Dim AmWOW64 As Integer
                    Try
                        ' Attempt to detect WOW64
                        LibWrap.IsWow64Process(Process.GetCurrentProcess.Handle, AmWOW64)
                        If AmWOW64 <> 0 Then
                            Return Compatiblity.WOW64
                        Else
                            Return Compatiblity.WinXP64
                        End If
                    Catch
                        Return Compatiblity.WinXP
                    End Try
                ElseIf myOSInfo.dwMajorVersion = 6 Then
                    Return Compatiblity.VISTA
                End If
                ' Windows 9X - Windows: 1995-2000, 01, 02, 03, ME
            Case 1
                If myOSInfo.dwMajorVersion = 4 And myOSInfo.dwMinorVersion = 0 Then
                    ' Win 95
                    Return Compatiblity.NotCompatible

                ElseIf myOSInfo.dwMajorVersion = 4 And myOSInfo.dwMinorVersion = 10 Then
                    ' Win 98
                    Return Compatiblity.Win98
                ElseIf myOSInfo.dwMajorVersion = 4 And myOSInfo.dwMinorVersion = 90 Then
                    ' Win Me
                    Return Compatiblity.WinME
                End If
            Case Else
                Return Compatiblity.WinXP
        End Select
        myOSInfo = Nothing
    End Function
End Module
