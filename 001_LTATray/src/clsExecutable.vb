''' <summary>
''' Runs a program in the current directory, waits for it to end and returns what it wrote to
''' standard output and standard error.
''' </summary>
Public Class clsExecutable
    Private m_Path As String
    Private m_Arguments As String

    Public Sub New(ByVal Path As String, ByVal Arguments As String)
        m_Path = Path
        m_Arguments = Arguments
    End Sub

    Public Function Run() As String
        Dim info As New ProcessStartInfo(m_Path, m_Arguments)
        info.UseShellExecute = False
        info.CreateNoWindow = True
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        info.WorkingDirectory = System.IO.Directory.GetCurrentDirectory()
        Using proc As Process = Process.Start(info)
            Dim errors As System.Threading.Tasks.Task(Of String) = proc.StandardError.ReadToEndAsync()
            Dim output As String = proc.StandardOutput.ReadToEnd()
            proc.WaitForExit()
            Return output & errors.Result
        End Using
    End Function
End Class
