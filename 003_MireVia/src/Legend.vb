''' <summary>
''' A colour key: a swatch of FillColor followed by the caption, as beside a chart or a colour
''' setting.
''' </summary>
Public Class Legend
    Inherits System.Windows.Forms.UserControl

    Private m_Caption As String = ""
    Private m_FillColor As Color = Color.Black

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal Value As String)
            m_Caption = Value
            Invalidate()
        End Set
    End Property

    Public Property FillColor() As Color
        Get
            Return m_FillColor
        End Get
        Set(ByVal Value As Color)
            m_FillColor = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The swatch is a square three pixels shorter than the client, at least 1, and (Height -
        ' side) \ 2 centres it vertically: a 20-pixel-high control gives a 17-pixel square at y 1.
        Dim intSide As Integer = Math.Max(ClientSize.Height - 3, 1)
        Dim rcSwatch As New Rectangle(1, (ClientSize.Height - intSide) \ 2, intSide, intSide)
        Using br As New SolidBrush(m_FillColor)
            e.Graphics.FillRectangle(br, rcSwatch)
        End Using
        ' The outline spans one pixel more than the fill, covering pixels 1 to 18 in that example,
        ' so it stays inside the control.
        e.Graphics.DrawRectangle(Pens.Black, rcSwatch)
        ' The caption starts two pixels right of the swatch and takes the rest of the width, at
        ' least 1. Text that does not fit is cut with an ellipsis.
        TextRenderer.DrawText(e.Graphics, m_Caption, Font, New Rectangle(rcSwatch.Right + 2, 0, Math.Max(ClientSize.Width - rcSwatch.Right - 2, 1), ClientSize.Height), _
                              ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
    End Sub
End Class
