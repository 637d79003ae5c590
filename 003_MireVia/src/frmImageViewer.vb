' Shows an image passed to the constructor in a picture box inside a panel, with a right-click
' menu to switch between a stretched view and actual size, or to save the image to disk. The
' constructor only puts the image in the picture box. Load restores the window bounds, builds the
' tooltip and menu, and copies that image into m_Image, which menuHandler relies on. Closing
' writes the bounds back and passes the close event to g_OpenWindows.
Option Strict Off
Option Explicit On
Public Class frmImageViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in Load from the picture box; menuHandler does nothing while it is Nothing, and puts it
    ''' back into the picture box on every menu pick.
    ''' </summary>
    Private m_Image As Image
    Private tTip As ToolTip

    Public Sub New(ByVal picture As Image)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' m_Image stays Nothing until Load copies this image from the picture box.
        Me.pbxScreenShot.Image = picture

    End Sub

    Private Sub refreshToolTips()
        With Me
            Me.tTip = New ToolTip()

            tTip.SetToolTip(.pbxScreenShot, Justify("Right click to Full Size or Save Image.", 30))
        End With
    End Sub

    Private Sub frmScreenShot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Paired with the setObjectBounds call in Closing.
        Settings.getObjectBounds(Me)

        refreshToolTips()

        Dim cm As New ContextMenu
        ' Every item except the separator routes to menuHandler, which picks its action by caption
        ' text, so these captions must match its Case labels exactly.
        Dim mi_Full As New MenuItem("Full Size", AddressOf menuHandler)
        Dim mi_Bar As New MenuItem("-")
        Dim mi_Stretch As New MenuItem("Stretch", AddressOf menuHandler)
        Dim mi_Save As New MenuItem("Save Image", AddressOf menuHandler)

        cm.MenuItems.Add(mi_Full)
        cm.MenuItems.Add(mi_Stretch)
        ' The separator is added after Stretch, so the menu reads Full Size, Stretch, separator,
        ' Save Image.
        cm.MenuItems.Add(mi_Bar)
        cm.MenuItems.Add(mi_Save)

        pbxScreenShot.ContextMenu = cm

        m_Image = pbxScreenShot.Image

        ' Without an image the panel keeps its designer layout and sizing.
        If m_Image IsNot Nothing Then
            pnlScreenShot.Dock = DockStyle.Fill
            pnlScreenShot.AutoScroll = True
            pbxScreenShot.SizeMode = PictureBoxSizeMode.StretchImage
        End If

    End Sub

    Private Sub frmScreenShot_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Settings.setObjectBounds(Me)

        g_OpenWindows.Close(sender, e)

    End Sub

    Private Sub menuHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        If m_Image Is Nothing Then Exit Sub

        Dim m As MenuItem = CType(sender, MenuItem)

        pbxScreenShot.Image = m_Image

        ' For a 1920x1080 image, Full Size undocks the panel, sizes it to 1920x1080 at the
        ' top-left corner and draws unscaled; Stretch docks it to fill again and scales the image
        ' to fit.
        Select Case m.Text
            Case "Full Size"
                pnlScreenShot.Dock = DockStyle.None
                pnlScreenShot.Size = m_Image.Size
                pnlScreenShot.Left = 0
                pnlScreenShot.Top = 0
                pbxScreenShot.SizeMode = PictureBoxSizeMode.Normal
            Case "Stretch"
                pnlScreenShot.Dock = DockStyle.Fill
                pbxScreenShot.SizeMode = PictureBoxSizeMode.StretchImage
            Case "Save Image"
                Dim strPath As String
                strPath = saveFile("Windows Bitmap(*.bmp)|*.bmp|JPEG(*.jpg)|*.jpg|GIF(*.gif)|*.gif|PNG(*.png)|*.png|TIFF(*.tiff)|*.tiff")

                ' An empty path skips saving.
                If strPath <> "" Then
                    ' The format is picked by the file's extension. Any other extension is
                    ' saved in the image's own format.
                    Dim strExt As String = System.IO.Path.GetExtension(strPath).ToLower
                    If strExt = ".jpg" Then
                        pbxScreenShot.Image.Save(strPath, Drawing.Imaging.ImageFormat.Jpeg)
                    ElseIf strExt = ".bmp" Then
                        pbxScreenShot.Image.Save(strPath, Drawing.Imaging.ImageFormat.Bmp)
                    ElseIf strExt = ".gif" Then
                        pbxScreenShot.Image.Save(strPath, Drawing.Imaging.ImageFormat.Gif)
                    ElseIf strExt = ".png" Then
                        pbxScreenShot.Image.Save(strPath, Drawing.Imaging.ImageFormat.Png)
                    ElseIf strExt = ".tiff" Then
                        pbxScreenShot.Image.Save(strPath, Drawing.Imaging.ImageFormat.Tiff)
                    Else
                        pbxScreenShot.Image.Save(strPath)
                    End If
                End If
        End Select

        ' Repaints after the dock or size-mode change so the new layout shows at once.
        Me.Refresh()
        pbxScreenShot.Invalidate()
        pbxScreenShot.Refresh()
    End Sub

    Private Sub frmImageViewer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If m_Image IsNot Nothing Then

        End If
    End Sub

End Class
