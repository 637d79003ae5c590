Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Public-key work against the vendor: encrypting the CD key for the update server and checking
''' the licence signature. The vendor's public key (RSA key XML) is not in these sources, so
''' PublicKey is empty: EncryptData returns "" and VerifySignature returns False, and every
''' licence check refuses.
''' </summary>
Public Module RSAc
    Private Const PublicKey As String = ""

    Public Function EncryptData(ByVal Data As String) As String
        If PublicKey = "" Then Return ""
        Using rsa As New RSACryptoServiceProvider()
            rsa.FromXmlString(PublicKey)
            Return Convert.ToBase64String(rsa.Encrypt(Encoding.UTF8.GetBytes(Data), False))
        End Using
    End Function

    ''' <summary>A licence is Base64 of its text, a "|" and the Base64 SHA1 signature of that text.</summary>
    Public Function VerifySignature(ByVal License As String) As Boolean
        If PublicKey = "" OrElse License.IndexOf("|") < 0 Then Return False
        Try
            Dim parts As String() = License.Split("|"c)
            Using rsa As New RSACryptoServiceProvider()
                rsa.FromXmlString(PublicKey)
                Return rsa.VerifyData(Convert.FromBase64String(parts(0)), "SHA1", Convert.FromBase64String(parts(1)))
            End Using
        Catch ex As FormatException
            Return False
        End Try
    End Function
End Module
