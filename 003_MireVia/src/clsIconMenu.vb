' Provides an owner-drawn menu item that paints an optional icon at the left, with its text and
' any shortcut after a tab to the right. Windows Forms calls OnMeasureItem for the size and
' OnDrawItem for each paint. Both take text from AppendShortcut, use the same StringFormat
' settings and offset by IconSize, so measured and painted layouts agree. Disabled items get grey
' text and a greyed icon copy, and selected items get highlight colours. The item owns its font
' and icon and frees them in Dispose.
Imports System.ComponentModel

Public Class clsIconMenu
    Inherits MenuItem
    Dim font As Drawing.Font ' The Font used to draw the text
    ''' <summary>
    ''' Dispose releases this icon, so the item takes over the Icon given to its constructor, and
    ''' that Icon should not be shared with other items.
    ''' </summary>
    Dim icon As Icon ' The Icon to draw
    Dim borderWidth As Integer = 1
    Dim borderColor As Color = Color.DarkBlue

#Region " Constructors "

    Public Sub New(ByVal menuText As String, ByVal handler As EventHandler, ByVal shortcut As Shortcut, ByVal ico As Icon)
        MyBase.New(menuText, handler, shortcut)
        icon = ico


        font = New Font("Tahoma", 8)
        ' OwnerDraw makes Windows Forms call OnMeasureItem and OnDrawItem for this item instead of
        ' drawing it natively.
        OwnerDraw = True

    End Sub

    Public Sub New(ByVal menuText As String, ByVal handler As EventHandler, ByVal shortcut As Shortcut)
        MyBase.New(menuText, handler, shortcut)
        ' With no icon, IconSize falls back to the system small-icon size, so the text still lines
        ' up with items that have icons.
        icon = Nothing

        font = New Font("Tahoma", 8)
        OwnerDraw = True
    End Sub

    Public Sub New(ByVal menuText As String, ByVal handler As EventHandler)
        MyBase.New(menuText, handler)
        icon = Nothing

        font = New Font("Tahoma", 8)
        OwnerDraw = True
    End Sub

    Public Sub New(ByVal menuText As String)
        MyBase.New(menuText)
        icon = Nothing

        font = New Font("Tahoma", 8)
        OwnerDraw = True
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Runs for every disposal, also when the parent menu disposes the item through a MenuItem
    ''' reference. It releases the font and icon before the base disposal.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (font Is Nothing) Then font.Dispose()
            font = Nothing
            If Not (icon Is Nothing) Then
                icon.Dispose()
            End If
            icon = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Protected Override Methods "

    Protected Overrides Sub OnMeasureItem(ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        MyBase.OnMeasureItem(e)

        Dim sFormat As New StringFormat()
        sFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        ' Show turns an & prefix into an underlined letter, and the tab stops lay out the tab that
        ' AppendShortcut puts before the shortcut. OnDrawItem builds the same format, so measured
        ' and drawn text match.
        sFormat.SetTabStops(50, New Single() {0})

        ' With a 16×16 icon the item is 18 pixels tall, which leaves one pixel above and below the
        ' icon drawn at Top + 1.
        e.ItemHeight = IconSize().Height + 2
        ' Text is measured up to 1000 pixels wide. For example, 80 pixels of text and a 16-pixel
        ' icon give 106, which leaves 5 pixels after text drawn at Left + icon width + 5.
        e.ItemWidth = CInt(e.Graphics.MeasureString(AppendShortcut(), font, 1000, sFormat).Width) + IconSize().Width + 10

        sFormat.Dispose()
        sFormat = Nothing
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim textBrush As Brush
        Dim sFormat As StringFormat

        Try
            Dim gradientBrush As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.DottedDiamond, _
                                                                  SystemColors.Highlight, _
                                                                  SystemColors.Control)

            MyBase.OnDrawItem(e)

            ' Disabled and Selected items, and items with NoAccelerator set, take the first branch.
            ' Otherwise the Else branch paints the item in normal colours. Disabled is tested before
            ' Selected, so a disabled item never shows the highlight.
            If (e.State And DrawItemState.NoAccelerator) <> 0 OrElse (e.State And (DrawItemState.Disabled Or DrawItemState.Selected)) <> 0 Then
                ' This first pass draws the normal look. The nested checks repaint the whole
                ' bounds for the disabled or selected state, and a NoAccelerator item that is
                ' neither keeps this look.
                e.Graphics.FillRectangle(SystemBrushes.Control, e.Bounds)

                sFormat = New StringFormat()
                sFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
                sFormat.SetTabStops(50, New Single() {0})

                textBrush = New SolidBrush(SystemColors.ControlText)
                e.Graphics.DrawString(AppendShortcut, font, textBrush, e.Bounds.Left + IconSize().Width + 5, e.Bounds.Top + 2, sFormat)

                If Not (icon Is Nothing) Then
                    e.Graphics.DrawIcon(icon, e.Bounds.Left + 1, e.Bounds.Top + 1)
                End If



                If (e.State And DrawItemState.Disabled) <> 0 Then

                    e.Graphics.FillRectangle(SystemBrushes.Control, e.Bounds)

                    ' The first format and brush are disposed before being replaced, so the single
                    ' cleanup at the end frees the last ones.
                    sFormat.Dispose()
                    sFormat = New StringFormat()
                    sFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
                    sFormat.SetTabStops(50, New Single() {0})

                    textBrush.Dispose()
                    textBrush = New SolidBrush(SystemColors.GrayText)
                    e.Graphics.DrawString(AppendShortcut, font, textBrush, e.Bounds.Left + IconSize().Width + 5, e.Bounds.Top + 2, sFormat)

                    If Not (icon Is Nothing) Then

                        ' ToBitmap gives a separate copy, so greying its pixels leaves the icon
                        ' untouched, and the copy is disposed once drawn.
                        Dim bm As Bitmap = icon.ToBitmap
                        For nCountW As Integer = 0 To bm.Size.Width - 1
                            For nCountH As Integer = 0 To bm.Size.Height - 1
                                Dim pixel As Color
                                pixel = bm.GetPixel(nCountW, nCountH)
                                ' Greying is a bitwise AND of each ARGB value with GrayText, so
                                ' channels can only fall. For example, a pixel of (200, 100, 50)
                                ' against a grey of (128, 128, 128) becomes (128, 0, 0).
                                bm.SetPixel(nCountW, nCountH, Color.FromArgb(pixel.ToArgb And SystemColors.GrayText.ToArgb))
                            Next
                        Next

                        e.Graphics.DrawImage(bm, e.Bounds.Left + 1, e.Bounds.Top + 1, bm.Width, bm.Height)
                        bm.Dispose()
                    End If

                ElseIf (e.State And DrawItemState.Selected) <> 0 Then

                    e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)

                    sFormat.Dispose()
                    sFormat = New StringFormat()
                    sFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
                    sFormat.SetTabStops(50, New Single() {0})

                    textBrush.Dispose()
                    textBrush = New SolidBrush(SystemColors.HighlightText)
                    e.Graphics.DrawString(AppendShortcut, font, textBrush, e.Bounds.Left + IconSize().Width + 5, e.Bounds.Top + 2, sFormat)

                    If Not (icon Is Nothing) Then
                        e.Graphics.DrawIcon(icon, e.Bounds.Left + 1, e.Bounds.Top + 1)
                    End If

                End If
            Else

                e.Graphics.FillRectangle(SystemBrushes.Control, e.Bounds)

                sFormat = New StringFormat()
                sFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
                sFormat.SetTabStops(50, New Single() {0})

                textBrush = New SolidBrush(SystemColors.ControlText)
                e.Graphics.DrawString(AppendShortcut, font, textBrush, e.Bounds.Left + IconSize().Width + 5, e.Bounds.Top + 2, sFormat)

                If Not (icon Is Nothing) Then
                    e.Graphics.DrawIcon(icon, e.Bounds.Left + 1, e.Bounds.Top + 1)
                End If

            End If
            ' Both outer branches assign textBrush and sFormat, so these releases have objects to
            ' free. An exception before this point is only written to debug output.
            textBrush.Dispose()
            textBrush = Nothing
            sFormat.Dispose()
            sFormat = Nothing
            gradientBrush.Dispose()
            gradientBrush = Nothing
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try

    End Sub
#End Region

#Region " Private Methods "

    Private Function AppendShortcut() As String
        Dim strFull As String = Me.Text

        ' And evaluates both tests. The shortcut is appended only when ShowShortcut is on and a
        ' shortcut is set; for example, &Open with CtrlO becomes &Open, a tab, then Ctrl+O.
        If Me.ShowShortcut And Me.Shortcut <> System.Windows.Forms.Shortcut.None Then

            Dim keys1 As Keys = Me.Shortcut

            strFull = strFull & Convert.ToChar(9) & _
                                TypeDescriptor.GetConverter(GetType(System.Windows.Forms.Keys)).ConvertToString(keys1)

        End If

        Return strFull
    End Function

    Private Function IconSize() As Size
        If icon Is Nothing Then
            Return SystemInformation.SmallIconSize
        End If
        Return icon.Size
    End Function

#End Region

End Class
