''' <summary>The agent modules' name for Settings.LogEvent.</summary>
Friend Module LogError
    Friend Sub LogEvent(ByVal Message As String)
        Settings.LogEvent(Message)
    End Sub
End Module
