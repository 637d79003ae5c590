Imports System.Runtime.InteropServices

''' <summary>
''' The Windows calls of the control center. Where a managed way does the same work, the call is
''' done that way, so it runs where user32, gdi32, kernel32 and shell32 are not to be had: file
''' search over PATH, shell execution through Process.Start, scroll positions from the control,
''' window capture through DrawToBitmap (GDI handles are kept in a table of this class). TAPI
''' dialling has no such way and stays a call into tapi32.dll, which fails where it is missing.
''' </summary>
Friend Class LibWrap

    Private Shared m_Handles As New Hashtable
    Private Shared m_NextHandle As Integer = &H10000

    ''' <summary>A device context: the window it belongs to, or the bitmap selected into it.</summary>
    Private Class DeviceContext
        Public Window As Control
        Public Bitmap As IntPtr
    End Class

    Friend Declare Function tapiRequestMakeCall Lib "tapi32.dll" (ByVal DestAddress As String, ByVal AppName As String, ByVal CalledParty As String, ByVal Comment As String) As Integer

    ''' <summary>
    ''' Looks for FileName (with Extension when it has none) in Path, or else in the program's
    ''' folder, the current folder and the folders of PATH. Writes the full name into Buffer and
    ''' returns its length, 0 when not found.
    ''' </summary>
    Friend Shared Function SearchPath(ByVal Path As String, ByVal FileName As String, ByVal Extension As String, ByVal BufferLength As Integer, ByRef Buffer As String, ByVal FilePart As Integer) As Integer
        Dim lstFolders As New List(Of String)
        If Not String.IsNullOrEmpty(Path) Then
            lstFolders.AddRange(Path.Split(IO.Path.PathSeparator))
        Else
            lstFolders.Add(AppDomain.CurrentDomain.BaseDirectory)
            lstFolders.Add(Environment.CurrentDirectory)
            lstFolders.AddRange(Environment.GetEnvironmentVariable("PATH").Split(IO.Path.PathSeparator))
        End If
        If Not String.IsNullOrEmpty(Extension) AndAlso IO.Path.GetExtension(FileName) = "" Then FileName &= Extension
        For Each strFolder As String In lstFolders
            If strFolder = "" Then Continue For
            Dim strFull As String = IO.Path.Combine(strFolder, FileName)
            If IO.File.Exists(strFull) AndAlso strFull.Length < BufferLength Then
                Buffer = IO.Path.GetFullPath(strFull).PadRight(BufferLength)
                Return IO.Path.GetFullPath(strFull).Length
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Opens, edits or prints lpFile with lpVerb; True when a program was started. Mono's shell
    ''' execution starts programs only, so on Linux a document or URL goes to xdg-open, which
    ''' starts the program the desktop has for it.
    ''' </summary>
    Friend Shared Function ShellExecuteEX(ByRef ExecInfo As SHELLEXECUTEINFO) As Boolean
        Try
            Dim psi As New ProcessStartInfo(ExecInfo.lpFile, If(ExecInfo.lpParameters, ""))
            psi.UseShellExecute = True
            If Not String.IsNullOrEmpty(ExecInfo.lpVerb) Then psi.Verb = ExecInfo.lpVerb
            If ExecInfo.nShow = 0 Then psi.WindowStyle = ProcessWindowStyle.Hidden
            If Environment.OSVersion.Platform = PlatformID.Unix Then psi = New ProcessStartInfo("xdg-open", """" & ExecInfo.lpFile & """") With {.UseShellExecute = False}
            Process.Start(psi)
            Return True
        Catch ex As Exception
            g_Logger.LogEvent("ShellExecute " & ExecInfo.lpFile & " " & ex.Message, Nothing)
            Return False
        End Try
    End Function

    ''' <summary>&amp;H8000 set (a negative value) while the key is down; covers Shift, Ctrl, Alt and the mouse buttons.</summary>
    Friend Shared Function GetAsyncKeyState(ByVal vKey As Keys) As Short
        Dim bDown As Boolean
        Select Case vKey
            Case Keys.ShiftKey, Keys.LShiftKey, Keys.RShiftKey : bDown = (Control.ModifierKeys And Keys.Shift) = Keys.Shift
            Case Keys.ControlKey, Keys.LControlKey, Keys.RControlKey : bDown = (Control.ModifierKeys And Keys.Control) = Keys.Control
            Case Keys.Menu, Keys.LMenu, Keys.RMenu : bDown = (Control.ModifierKeys And Keys.Alt) = Keys.Alt
            Case Keys.LButton : bDown = (Control.MouseButtons And MouseButtons.Left) = MouseButtons.Left
            Case Keys.RButton : bDown = (Control.MouseButtons And MouseButtons.Right) = MouseButtons.Right
            Case Keys.MButton : bDown = (Control.MouseButtons And MouseButtons.Middle) = MouseButtons.Middle
        End Select
        Return If(bDown, CShort(-32768), CShort(0))
    End Function

    Friend Shared Function Beep(ByVal Frequency As Integer, ByVal Duration As Integer) As Boolean
        Console.Beep(Frequency, Duration)
        Return True
    End Function

    ''' <summary>
    ''' Draws attention to the window of Info.hwnd by marking its title uCount times (on and off),
    ''' every dwTimeout milliseconds or the caret blink time.
    ''' </summary>
    Friend Shared Function FlashWindowEx(ByRef Info As FlashWInfo) As Boolean
        Dim frm As Form = TryCast(Control.FromHandle(Info.hwnd), Form)
        If frm Is Nothing Then Return False
        Dim intCount As Integer = Math.Max(Info.uCount, 1) * 2
        Dim intInterval As Integer = If(Info.dwTimeout > 0, Info.dwTimeout, SystemInformation.CaretBlinkTime)
        Dim strTitle As String = frm.Text
        Dim tmr As System.Threading.Timer = Nothing
        tmr = New System.Threading.Timer(Sub(state)
                                             intCount -= 1
                                             If intCount < 0 Then tmr.Dispose() : Exit Sub
                                             Dim strText As String = If(intCount Mod 2 = 1, "*** " & strTitle & " ***", strTitle)
                                             Try
                                                 frm.BeginInvoke(New MethodInvoker(Sub() frm.Text = strText))
                                             Catch ex As Exception
                                                 tmr.Dispose()
                                             End Try
                                         End Sub, Nothing, 0, intInterval)
        Return True
    End Function

    ''' <summary>
    ''' Scroll state of a TreeView or ListView: vertically the first visible node or item among all
    ''' that can be shown, horizontally the pixels a ListView is scrolled by.
    ''' </summary>
    Friend Shared Function GetScrollInfo(ByVal hWnd As IntPtr, ByVal Bar As Integer, ByRef Info As ScrollInfoStruct) As Boolean
        Dim ctl As Control = Control.FromHandle(hWnd)
        Info.nMin = 0 : Info.nMax = 0 : Info.nPage = 0 : Info.nPos = 0 : Info.nTrackPos = 0
        If TypeOf ctl Is TreeView Then
            Dim tv As TreeView = CType(ctl, TreeView)
            If Bar = ScrollBarDirection.SB_VERT Then
                Dim node As TreeNode = If(tv.Nodes.Count > 0, tv.Nodes(0), Nothing)
                Do While node IsNot Nothing
                    If node Is tv.TopNode Then Info.nPos = Info.nMax
                    Info.nMax += 1
                    node = node.NextVisibleNode
                Loop
                Info.nPage = tv.VisibleCount
            End If
        ElseIf TypeOf ctl Is ListView Then
            Dim lv As ListView = CType(ctl, ListView)
            If Bar = ScrollBarDirection.SB_VERT Then
                Info.nMax = lv.Items.Count
                If lv.TopItem IsNot Nothing Then Info.nPos = lv.TopItem.Index
            ElseIf lv.Items.Count > 0 Then
                For Each ch As ColumnHeader In lv.Columns
                    Info.nMax += ch.Width
                Next
                Info.nPos = -lv.Items(0).GetBounds(ItemBoundsPortion.Entire).Left
            End If
            Info.nPage = If(Bar = ScrollBarDirection.SB_VERT, lv.ClientSize.Height, lv.ClientSize.Width)
        Else
            Return False
        End If
        Info.nTrackPos = Info.nPos
        Return True
    End Function

    ''' <summary>Scrolls a TreeView or ListView vertically so that node or item Info.nPos is the first shown.</summary>
    Friend Shared Function SetScrollInfo(ByVal hWnd As IntPtr, ByVal Bar As Integer, ByRef Info As ScrollInfoStruct, ByVal Redraw As Boolean) As Integer
        Dim ctl As Control = Control.FromHandle(hWnd)
        If Bar <> ScrollBarDirection.SB_VERT Then Return 0
        If TypeOf ctl Is TreeView Then
            Dim tv As TreeView = CType(ctl, TreeView)
            Dim node As TreeNode = If(tv.Nodes.Count > 0, tv.Nodes(0), Nothing)
            For i As Integer = 1 To Info.nPos
                If node Is Nothing OrElse node.NextVisibleNode Is Nothing Then Exit For
                node = node.NextVisibleNode
            Next
            If node IsNot Nothing Then tv.TopNode = node
        ElseIf TypeOf ctl Is ListView Then
            Dim lv As ListView = CType(ctl, ListView)
            If Info.nPos < lv.Items.Count Then lv.TopItem = lv.Items(Info.nPos)
        End If
        If Redraw AndAlso ctl IsNot Nothing Then ctl.Refresh()
        Return Info.nPos
    End Function

    Private Shared Function NewHandle(ByVal Value As Object) As IntPtr
        SyncLock m_Handles
            m_NextHandle += 1
            m_Handles(New IntPtr(m_NextHandle)) = Value
            Return New IntPtr(m_NextHandle)
        End SyncLock
    End Function

    ''' <summary>A device context for the window hWnd.</summary>
    Friend Shared Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
        Return NewHandle(New DeviceContext With {.Window = Control.FromHandle(hWnd)})
    End Function

    ''' <summary>A memory device context, with no bitmap selected yet.</summary>
    Friend Shared Function CreateCompatibleDC(ByVal hDC As IntPtr) As IntPtr
        Return NewHandle(New DeviceContext)
    End Function

    ''' <summary>
    ''' A blank bitmap of the given size. Its handle is the native image of the Bitmap, so that
    ''' Image.FromHbitmap reads what BitBlt drew into it.
    ''' </summary>
    Friend Shared Function CreateCompatibleBitmap(ByVal hDC As IntPtr, ByVal Width As Integer, ByVal Height As Integer) As IntPtr
        Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
        Dim fld As Reflection.FieldInfo = Nothing
        For Each strName As String In New String() {"nativeImage", "nativeObject"}
            fld = GetType(Image).GetField(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If fld IsNot Nothing Then Exit For
        Next
        Dim h As IntPtr = If(fld IsNot Nothing, CType(fld.GetValue(bmp), IntPtr), bmp.GetHbitmap())
        SyncLock m_Handles
            m_Handles(h) = bmp
        End SyncLock
        Return h
    End Function

    ''' <summary>Selects a bitmap into a memory device context and returns the one selected before.</summary>
    Friend Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
        Dim dc As DeviceContext = TryCast(m_Handles(hDC), DeviceContext)
        If dc Is Nothing Then Return IntPtr.Zero
        Dim hOld As IntPtr = dc.Bitmap
        dc.Bitmap = hObject
        Return hOld
    End Function

    ''' <summary>
    ''' Copies Width x Height from (XSrc, YSrc) of the source window into the bitmap selected in the
    ''' destination context at (X, Y); the window paints itself through DrawToBitmap.
    ''' </summary>
    Friend Shared Function BitBlt(ByVal hDestDC As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal hSrcDC As IntPtr, ByVal XSrc As Integer, ByVal YSrc As Integer, ByVal Rop As Integer) As Boolean
        Dim dcDest As DeviceContext = TryCast(m_Handles(hDestDC), DeviceContext)
        Dim dcSrc As DeviceContext = TryCast(m_Handles(hSrcDC), DeviceContext)
        If dcDest Is Nothing OrElse dcSrc Is Nothing OrElse dcSrc.Window Is Nothing Then Return False
        Dim bmpDest As Bitmap = TryCast(m_Handles(dcDest.Bitmap), Bitmap)
        If bmpDest Is Nothing Then Return False
        Using bmpWindow As New Bitmap(Math.Max(dcSrc.Window.Width, 1), Math.Max(dcSrc.Window.Height, 1))
            dcSrc.Window.DrawToBitmap(bmpWindow, New Rectangle(0, 0, bmpWindow.Width, bmpWindow.Height))
            Using g As Graphics = Graphics.FromImage(bmpDest)
                g.DrawImage(bmpWindow, New Rectangle(X, Y, Width, Height), New Rectangle(XSrc, YSrc, Width, Height), GraphicsUnit.Pixel)
            End Using
        End Using
        Return True
    End Function

    Friend Shared Function DeleteDC(ByVal hDC As IntPtr) As Boolean
        Return Release(hDC)
    End Function

    Friend Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
        Return If(Release(hDC), 1, 0)
    End Function

    ''' <summary>Frees a bitmap made by CreateCompatibleBitmap.</summary>
    Friend Shared Function DeleteObject(ByVal hObject As IntPtr) As Boolean
        Dim bmp As Bitmap = TryCast(m_Handles(hObject), Bitmap)
        If Not Release(hObject) Then Return False
        If bmp IsNot Nothing Then bmp.Dispose()
        Return True
    End Function

    Private Shared Function Release(ByVal h As IntPtr) As Boolean
        SyncLock m_Handles
            If Not m_Handles.ContainsKey(h) Then Return False
            m_Handles.Remove(h)
            Return True
        End SyncLock
    End Function

End Class

<StructLayout(LayoutKind.Sequential)> Friend Structure ScrollInfoStruct
    Public cbSize As Integer
    Public fMask As Integer
    Public nMin As Integer
    Public nMax As Integer
    Public nPage As Integer
    Public nPos As Integer
    Public nTrackPos As Integer
End Structure

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Friend Structure SHELLEXECUTEINFO
    Public cbSize As Integer
    Public fMask As Integer
    Public lpVerb As String
    Public lpFile As String
    Public lpParameters As String
    Public nShow As Integer
End Structure

Friend Enum ScrollInfoMask
    SIF_RANGE = &H1
    SIF_PAGE = &H2
    SIF_POS = &H4
    SIF_TRACKPOS = &H10
End Enum

Friend Enum ScrollBarDirection
    SB_VERT = 1
End Enum

Friend Enum CDC_SB
    SB_HORZ = 0
End Enum

Friend Enum CDC_SIF
    SIF_ALL = &H17
End Enum

Friend Enum FlashWindowFlags
    FLASHW_ALL = 3
End Enum
