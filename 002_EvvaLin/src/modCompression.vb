' Compresses text with BZip2 and packs the result as the character count, a hyphen, then Base64 of
' the compressed bytes; Uncompress splits at the first hyphen to reverse it. Text passes through
' ASCII encoding, so non-ASCII characters do not survive the round trip.
Imports System.IO
Imports ICSharpCode.SharpZipLib.BZip2

Module modCompression
    Friend Function Compress(ByVal Data As String) As String
        Try
            Dim instream As MemoryStream = New MemoryStream
            Dim outstream As BZip2OutputStream = New BZip2OutputStream(instream)
            Dim buffer() As Byte = System.Text.Encoding.ASCII.GetBytes(Data.ToCharArray)
            outstream.Write(buffer, 0, buffer.Length)
            outstream.Flush()
            ' Closing before ToArray makes the BZip2 stream write its final block into the
            ' MemoryStream.
            outstream.Close()
            Return Len(Data) & "-" & Convert.ToBase64String(instream.ToArray)
        Catch e As Exception
            LogEvent("Compress " & e.Message)
        End Try
    End Function

    Friend Function Uncompress(ByVal Data As String) As String
        Try
            Dim outstream As MemoryStream = New MemoryStream(Convert.FromBase64String(Data.Substring(Data.IndexOf("-") + 1)))
            Dim instream As BZip2InputStream = New BZip2InputStream(outstream)
            Dim iLen As Long = CInt(Data.Substring(0, Data.IndexOf("-")))
            ' The length prefix sizes the buffer, so "5-…" gives a five-byte buffer.
            Dim buffer(CInt(iLen) - 1) As Byte
            instream.Read(buffer, 0, CInt(iLen))
            instream.Close()
            outstream.Close()
            Return System.Text.Encoding.ASCII.GetString(buffer)
        Catch
            Return ""
        End Try
    End Function
End Module
