Imports System.Drawing.Drawing2D

''' <summary>
''' A bar meter: the share Value of Total is filled from the bottom (or from the left) with the
''' hatch pattern in HatchColor over FillColor, and the caption is written along the bar.
''' </summary>
Public Class LT_Meter
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sets the direction of both the fill and the caption. Verticle fills upward and turns the
    ''' caption to read from bottom to top.
    ''' </summary>
    Public Enum Modes
        Verticle
        Horizontal
    End Enum

    Private m_Caption As String = ""
    Private m_FillColor As Color = Color.LimeGreen
    Private m_HatchColor As Color = Color.Green
    Private m_HatchStyle As HatchStyle = HatchStyle.SmallGrid
    Private m_Mode As Modes = Modes.Verticle
    ''' <summary>
    ''' The value that fills the whole bar. Zero or less leaves the bar empty.
    ''' </summary>
    Private m_Total As Integer = 100
    Private m_Value As Integer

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

    Public Property HatchColor() As Color
        Get
            Return m_HatchColor
        End Get
        Set(ByVal Value As Color)
            m_HatchColor = Value
            Invalidate()
        End Set
    End Property

    Public Property HatchStyle() As HatchStyle
        Get
            Return m_HatchStyle
        End Get
        Set(ByVal Value As HatchStyle)
            m_HatchStyle = Value
            Invalidate()
        End Set
    End Property

    Public Property Mode() As Modes
        Get
            Return m_Mode
        End Get
        Set(ByVal Value As Modes)
            m_Mode = Value
            Invalidate()
        End Set
    End Property

    Public Property Total() As Integer
        Get
            Return m_Total
        End Get
        Set(ByVal Value As Integer)
            m_Total = Value
            Invalidate()
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Integer)
            m_Value = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The share is clamped to 0..1 so that a Value above Total or below zero never overdraws.
        ' Value 30 of Total 120 gives 0.25, and Value 150 of 120 gives 1. VB's / divides as
        ' Double, so the integers do not truncate to 0.
        Dim dblShare As Double = If(m_Total > 0, Math.Min(Math.Max(m_Value / m_Total, 0), 1), 0)
        Dim rcFill As Rectangle
        If m_Mode = Modes.Verticle Then
            Dim intHeight As Integer = CInt(ClientSize.Height * dblShare)
            ' With a 200-pixel-high client, a share of 0.25 gives a 50-pixel fill starting at y
            ' 150, so the bar grows up from the bottom edge.
            rcFill = New Rectangle(0, ClientSize.Height - intHeight, ClientSize.Width, intHeight)
        Else
            rcFill = New Rectangle(0, 0, CInt(ClientSize.Width * dblShare), ClientSize.Height)
        End If
        ' An empty share gives a zero-size rectangle, which is skipped rather than filled.
        If rcFill.Width > 0 AndAlso rcFill.Height > 0 Then
            ' HatchColor draws the pattern lines and FillColor the background between them.
            Using br As New HatchBrush(m_HatchStyle, m_HatchColor, m_FillColor)
                e.Graphics.FillRectangle(br, rcFill)
            End Using
        End If
        ' The border is drawn after the fill so that it stays visible over it. Width and height
        ' minus one keep its right and bottom lines inside the client.
        e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        Using brText As New SolidBrush(ForeColor)
            If m_Mode = Modes.Verticle Then
                ' The graphics state is saved and restored so that the rotation applies only to
                ' the caption.
                Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
                ' Moving the origin to the bottom-left corner and turning by -90 degrees makes x
                ' run up the control. For that reason the layout rectangle swaps width and height:
                ' its width is the client height.
                e.Graphics.TranslateTransform(0, ClientSize.Height)
                e.Graphics.RotateTransform(-90)
                ' LineAlignment centres the caption across the bar, while along the bar it starts
                ' from the bottom.
                e.Graphics.DrawString(m_Caption, Font, brText, New RectangleF(0, 0, ClientSize.Height, ClientSize.Width), _
                                      New StringFormat With {.LineAlignment = StringAlignment.Center})
                e.Graphics.Restore(state)
            Else
                e.Graphics.DrawString(m_Caption, Font, brText, New RectangleF(0, 0, ClientSize.Width, ClientSize.Height), _
                                      New StringFormat With {.LineAlignment = StringAlignment.Center})
            End If
        End Using
    End Sub
End Class
