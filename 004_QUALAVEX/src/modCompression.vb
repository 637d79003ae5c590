' Packs a string as its character count, a hyphen and the Base64 of its BZip2-compressed ASCII
' bytes, and unpacks that form. Both functions return "" on any failure.
Imports System
Imports System.IO
Imports ICSharpCode.SharpZipLib.BZip2
Module modCompression
    Friend Function Compress(ByVal Data As String) As String
        Try
            Dim mStream As New MemoryStream
            Dim bzStream As New BZip2OutputStream(mStream)
            ' ASCII encoding turns characters above 127 into "?".
            Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(Data.ToCharArray)
            bzStream.Write(bytes, 0, bytes.Length)
            bzStream.Flush()
            bzStream.Close()
            ' Closing the BZip2 stream writes its final block, and ToArray still works on a closed
            ' MemoryStream.
            Return CStr(Len(Data)) & "-" & Convert.ToBase64String(mStream.ToArray())
        Catch
            Return ""
        End Try
    End Function
    Friend Function Uncompress(ByVal Data As String) As String
        Try

            ' Find Begin of Compressed Data
            Dim mStream As New MemoryStream(Convert.FromBase64String(Data.Substring(Data.IndexOf("-") + 1)))
            Dim bzStream As New BZip2InputStream(mStream)
            ' Input without a hyphen makes this Substring throw, so the result is "".
            Dim bytesize As Long = CLng(Data.Substring(0, Data.IndexOf("-")))
            Dim bytes(CInt(bytesize) - 1) As Byte
            bzStream.Read(bytes, 0, CInt(bytesize))
            bzStream.Close()
            mStream.Close()
            Return System.Text.Encoding.ASCII.GetString(bytes)
        Catch
            Return ""
        End Try
    End Function
End Module
