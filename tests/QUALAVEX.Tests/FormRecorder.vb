Imports System.Collections.Specialized
Imports System.Net

''' <summary>Test helper in the place of Dataserver.aspx: keeps each posted form and answers Reply.</summary>
Public Class FormRecorder
    Implements IDisposable
    ''' <summary>
    ''' The listener answers on the loopback address at the port the test chose.
    ''' </summary>
    Private ReadOnly m_Listener As New HttpListener()
    ''' <summary>
    ''' Forms are appended from the serving thread, one per request in arrival order; tests read
    ''' them after the agent call returns.
    ''' </summary>
    Public ReadOnly Forms As New List(Of NameValueCollection)
    Public Reply As String = "||||||1.0"
    Public ReadOnly Url As String

    Public Sub New(ByVal Port As Integer)
        Url = "http://127.0.0.1:" & Port & "/"
        m_Listener.Prefixes.Add(Url)
        m_Listener.Start()
        ' The thread runs in the background so it cannot keep the test process alive.
        Dim serving As New Threading.Thread(AddressOf Serve)
        serving.IsBackground = True
        serving.Start()
    End Sub

    ''' <summary>
    ''' The loop handles one request at a time: it parses the body as a URL-encoded form and answers
    ''' with Reply in ASCII. When Dispose closes the listener, GetContext throws and the empty Catch
    ''' ends the loop.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                Dim context As HttpListenerContext = m_Listener.GetContext()
                Using reader As New IO.StreamReader(context.Request.InputStream)
                    Forms.Add(Web.HttpUtility.ParseQueryString(reader.ReadToEnd()))
                End Using
                Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(Reply)
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                context.Response.Close()
            Loop
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Listener.Close()
    End Sub
End Class
