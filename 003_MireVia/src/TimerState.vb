''' <summary>
''' The state a gauge hands to its polling timer: the timer itself, whether a poll is running,
''' and whether the gauge asked it to stop once that poll ends.
''' </summary>
Friend Class TimerState
    Public tmr As System.Threading.Timer
    Public Executing As Boolean
    Public Shutdown As Boolean
End Class
