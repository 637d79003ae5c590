Imports System.Drawing.Drawing2D

''' <summary>
''' An on/off lamp: filled with onColor or offColor through the Hatch pattern, with ON or OFF
''' written on it.
''' </summary>
Public Class Indicator
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Chooses which of the two colours OnPaint fills with and whether the lamp reads ON or OFF.
    ''' </summary>
    Private m_isON As Boolean
    Private m_onColor As Color = Color.LimeGreen
    Private m_offColor As Color = Color.Red
    Private m_Hatch As HatchStyle = HatchStyle.LightDownwardDiagonal

    Public Sub New()
        MyBase.New()
        ' Double buffering stops flicker on each repaint. ResizeRedraw repaints the whole control
        ' on a resize, so the lamp rectangle, which follows the client size, is never left partly
        ' drawn.
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property isON() As Boolean
        Get
            Return m_isON
        End Get
        Set(ByVal Value As Boolean)
            m_isON = Value
            ' Each setter invalidates, so a change shows at the next paint without the caller
            ' refreshing.
            Invalidate()
        End Set
    End Property

    Public Property onColor() As Color
        Get
            Return m_onColor
        End Get
        Set(ByVal Value As Color)
            m_onColor = Value
            Invalidate()
        End Set
    End Property

    Public Property offColor() As Color
        Get
            Return m_offColor
        End Get
        Set(ByVal Value As Color)
            m_offColor = Value
            Invalidate()
        End Set
    End Property

    Public Property Hatch() As HatchStyle
        Get
            Return m_Hatch
        End Get
        Set(ByVal Value As HatchStyle)
            m_Hatch = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The lamp is inset one pixel and made three pixels smaller than the client so that its
        ' one-pixel outline stays inside: a 20 x 20 control gives (1,1,17,17), outlined over
        ' pixels 1 to 18. Max keeps the size at least 1 on a tiny control.
        Dim rc As New Rectangle(1, 1, Math.Max(ClientSize.Width - 3, 1), Math.Max(ClientSize.Height - 3, 1))
        Dim clr As Color = If(m_isON, m_onColor, m_offColor)
        ' The hatch lines are a darker shade of the fill colour, drawn over the plain colour as
        ' background.
        Using br As New HatchBrush(m_Hatch, ControlPaint.Dark(clr), clr)
            e.Graphics.FillRectangle(br, rc)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, rc)
        TextRenderer.DrawText(e.Graphics, If(m_isON, "ON", "OFF"), Font, rc, Color.White, _
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
