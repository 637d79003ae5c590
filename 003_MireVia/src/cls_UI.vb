''' <summary>
''' Keeps open child windows in a hashtable that other code fills; here its keys are the forms' Tag
''' strings. Close is an event handler that removes the sending form's taskbar button, takes the
''' form out of g_OpenWindows' list and disposes it, ignoring any error. CloseAll closes every form
''' in the list.
''' </summary>
Public Class clsWinControl
    Private m_WindowList As New Hashtable


    Public Sub New()

    End Sub

    Public Property List() As Hashtable
        Get
            Return m_WindowList
        End Get
        Set(ByVal Value As Hashtable)
            m_WindowList = Value
        End Set
    End Property

    Public Sub CloseAll()
        Dim frmTemp As Form

        ' A copy, because each form's Closing takes it out of the list.
        For Each frmTemp In New ArrayList(m_WindowList.Values)
            frmTemp.Close()
        Next
    End Sub

    ''' <summary>
    ''' Removes the entry from g_OpenWindows' list and not necessarily from this instance's own
    ''' list.
    ''' </summary>
    Public Sub Close(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim frmTemp As Form = CType(sender, Form)
            objFrmMain.del_TaskButton(frmTemp, objFrmMain.pnlTaskBar)

            g_OpenWindows.List.Remove(frmTemp.Tag.ToString())
            frmTemp.Dispose()
        Catch err As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Holds a System.Threading.Timer together with an integer slot, and does nothing with either value
''' itself.
''' </summary>
Public Class clsTimerState
    Private tmrTimer As System.Threading.Timer
    Private intSlot As Integer

    Public Sub New()
    End Sub

    Public Property myTimer() As System.Threading.Timer
        Get
            Return Me.tmrTimer
        End Get
        Set(ByVal Value As System.Threading.Timer)
            Me.tmrTimer = Value
        End Set
    End Property

    Public Property Slot() As Integer
        Get
            Return Me.intSlot
        End Get
        Set(ByVal Value As Integer)
            Me.intSlot = Value
        End Set
    End Property
End Class
