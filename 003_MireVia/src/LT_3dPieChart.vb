''' <summary>
''' A tilted two-slice pie: Values(0) is the whole and Values(1) the part of it drawn in Colors(1);
''' the rest is drawn in Colors(0). Both arrays are returned live, so the callers set elements.
''' </summary>
Public Class LT_3dPieChart
    Inherits System.Windows.Forms.UserControl

    Public Enum modes
        Normal
    End Enum

    Private m_Colors() As Color = {Color.MidnightBlue, Color.Maroon}
    Private m_Values() As Integer = {1, 0}
    Private m_Mode As modes = modes.Normal

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Colors() As Color()
        Get
            Return m_Colors
        End Get
        Set(ByVal Value As Color())
            m_Colors = Value
            Invalidate()
        End Set
    End Property

    Public Property Values() As Integer()
        Get
            Return m_Values
        End Get
        Set(ByVal Value As Integer())
            m_Values = Value
            Invalidate()
        End Set
    End Property

    Public Property Mode() As modes
        Get
            Return m_Mode
        End Get
        Set(ByVal Value As modes)
            m_Mode = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim intDepth As Integer = Math.Max(ClientSize.Height \ 6, 1)
        Dim rc As New Rectangle(0, 0, Math.Max(ClientSize.Width - 1, 1), Math.Max(ClientSize.Height - intDepth - 1, 1))
        Dim sngPart As Single = 0
        If m_Values(0) > 0 Then sngPart = CSng(360 * Math.Min(Math.Max(m_Values(1) / m_Values(0), 0), 1))
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The side of the disc: the slices drawn darker, one pixel lower each time.
        Using brRestSide As New SolidBrush(ControlPaint.Dark(m_Colors(0))), brPartSide As New SolidBrush(ControlPaint.Dark(m_Colors(1)))
            For y As Integer = intDepth To 1 Step -1
                Dim rcSide As New Rectangle(rc.X, rc.Y + y, rc.Width, rc.Height)
                If sngPart < 360 Then e.Graphics.FillPie(brRestSide, rcSide, sngPart, 360 - sngPart)
                If sngPart > 0 Then e.Graphics.FillPie(brPartSide, rcSide, 0, sngPart)
            Next
        End Using
        Using brRest As New SolidBrush(m_Colors(0)), brPart As New SolidBrush(m_Colors(1))
            If sngPart < 360 Then e.Graphics.FillPie(brRest, rc, sngPart, 360 - sngPart)
            If sngPart > 0 Then e.Graphics.FillPie(brPart, rc, 0, sngPart)
        End Using
        e.Graphics.DrawEllipse(Pens.Black, rc)
    End Sub
End Class
