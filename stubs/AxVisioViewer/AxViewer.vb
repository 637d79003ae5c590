' Stand-in for the Visio viewer ActiveX control, a drawing renderer that can't be had here: it
' shows which drawing (SRC) it holds, with its size and date, and a double-click opens the file
' with the program the system has for it. Only the members that the control center uses.
Public Class AxViewer
    Inherits UserControl
    Implements System.ComponentModel.ISupportInitialize

    Private m_SRC As String
    Private m_Zoom As Double = -1

    ''' <summary>The drawing file shown; Nothing when there is none.</summary>
    Public Property SRC() As String
        Get
            Return m_SRC
        End Get
        Set(ByVal Value As String)
            m_SRC = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>The zoom factor; -1 fits the whole page.</summary>
    Public Property Zoom() As Double
        Get
            Return m_Zoom
        End Get
        Set(ByVal Value As Double)
            m_Zoom = Value
            Invalidate()
        End Set
    End Property

    Public Property OcxState() As AxHost.State
    Public Property ContainingControl() As ContainerControl

    ''' <summary>Lets go of the drawing.</summary>
    Public Sub Unload()
        SRC = Nothing
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        SuspendLayout()
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        ResumeLayout()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim strText As String = "No drawing"
        If Not String.IsNullOrEmpty(m_SRC) Then
            strText = "Drawing: " & IO.Path.GetFileName(m_SRC)
            If IO.File.Exists(m_SRC) Then
                Dim fi As New IO.FileInfo(m_SRC)
                strText &= vbCrLf & fi.Length.ToString("#,0") & " bytes, " & fi.LastWriteTime.ToString & vbCrLf & "Double-click to open it."
            End If
        End If
        TextRenderer.DrawText(e.Graphics, strText, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Not String.IsNullOrEmpty(m_SRC) AndAlso IO.File.Exists(m_SRC) Then
            ' Mono's shell execution starts programs only: on Linux xdg-open picks the program.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start(New ProcessStartInfo("xdg-open", """" & m_SRC & """") With {.UseShellExecute = False})
            Else
                Process.Start(New ProcessStartInfo(m_SRC) With {.UseShellExecute = True})
            End If
        End If
    End Sub
End Class
