Option Strict Off
Option Explicit On
Partial Class LTGauge
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If Not m_Timer Is Nothing Then m_Timer.Dispose()
        If Not m_XData Is Nothing Then m_XData.Dispose()
        If Not m_YData Is Nothing Then m_YData.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <NonSerialized()> Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'LTGauge
        '
        Me.Name = "LTGauge"
        Me.Size = New System.Drawing.Size(80, 16)

    End Sub

End Class
