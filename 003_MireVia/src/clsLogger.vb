''' <summary>
''' The control center's log: each event is appended as one dated line to MireVia.log in the
''' user's local application data folder (EvvaLin). Details, when given, follow the message.
''' </summary>
Friend Class clsLogger
    Private m_FileName As String
    Private ReadOnly m_Lock As New Object

    Public Sub New()
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "EvvaLin")
        IO.Directory.CreateDirectory(strFolder)
        m_FileName = IO.Path.Combine(strFolder, "MireVia.log")
    End Sub

    Friend Sub LogEvent(ByVal Message As String, ByVal Details As Object)
        Dim strLine As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Message
        If Details IsNot Nothing Then strLine &= " " & Details.ToString
        SyncLock m_Lock
            Try
                IO.File.AppendAllText(m_FileName, strLine & Environment.NewLine)
            Catch ex As Exception
                Debug.WriteLine(strLine)
            End Try
        End SyncLock
    End Sub
End Class
