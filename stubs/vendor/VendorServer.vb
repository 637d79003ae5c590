' STAND-IN for the vendor's web server, which is not part of this project. It serves the two
' pages the programs call, on http://127.0.0.1:<port>/:
'   /License/GetUpdate.aspx  the update/licence page (001_LTATray): always refuses, "99|<message>".
'   /Version/version.asp     the version page (003_MireVia): headers WKSVersion and SVCVersion
'                            carry the versions given on the command line.
' Usage: mono VendorServer.exe <port> <WKSVersion> <SVCVersion>
Imports System.Net
Imports System.Text

Public Module VendorServer
    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Vendor stand-in on http://127.0.0.1:" & args(0) & "/")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As String = ""
            Select Case context.Request.Url.AbsolutePath.ToLower
                Case "/license/getupdate.aspx"
                    body = "99|No update: this licence server stand-in refuses every request."
                Case "/version/version.asp"
                    context.Response.Headers("WKSVersion") = args(1)
                    context.Response.Headers("SVCVersion") = args(2)
                    body = "WKSVersion " & args(1) & ", SVCVersion " & args(2)
                Case Else
                    context.Response.StatusCode = 404
            End Select
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " -> " & context.Response.StatusCode)
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(body)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
