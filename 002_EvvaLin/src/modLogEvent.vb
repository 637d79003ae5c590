Module modLogEvent
    ''' <summary>Writes a line to the site's log: standard error of the web server, which the start script keeps.</summary>
    Friend Sub LogEvent(ByVal Message As String)
        Console.Error.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " EvvaLin " & Message)
    End Sub
End Module
