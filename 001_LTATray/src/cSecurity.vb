Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Passphrase-keyed symmetric cipher with text output, shared by the tray, the site and the
''' control center. A value is Base64 of salt, IV, AES-CBC cipher text and an HMAC of them;
''' PSDecrypt throws when the key is wrong or the text was changed.
''' </summary>
Public Class cSecurity
    Private m_Passphrase As String

    Public Sub New(ByVal Passphrase As String)
        m_Passphrase = Passphrase
    End Sub

    Public Function PSEncrypt(ByVal PlainText As String) As String
        Dim salt(15) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(salt)
        End Using
        Using aes As Aes = MakeAes(salt), hmac As New HMACSHA256(MacKey(salt))
            aes.GenerateIV()
            Dim data As Byte() = Encoding.UTF8.GetBytes(PlainText)
            Dim cipher As Byte() = aes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
            Dim body As Byte() = salt.Concat(aes.IV).Concat(cipher).ToArray()
            Return Convert.ToBase64String(body.Concat(hmac.ComputeHash(body)).ToArray())
        End Using
    End Function

    Public Function PSDecrypt(ByVal CipherText As String) As String
        ' A missing registry value reads as "" (modRegistry.RegRead) and stays "".
        If CipherText = "" Then Return ""
        Dim all As Byte() = Convert.FromBase64String(CipherText)
        If all.Length < 16 + 16 + 16 + 32 Then Throw New CryptographicException("The text is not an encrypted value.")
        Dim salt As Byte() = all.Take(16).ToArray()
        Dim body As Byte() = all.Take(all.Length - 32).ToArray()
        Using aes As Aes = MakeAes(salt), hmac As New HMACSHA256(MacKey(salt))
            If Not hmac.ComputeHash(body).SequenceEqual(all.Skip(body.Length)) Then
                Throw New CryptographicException("Wrong key or damaged text.")
            End If
            aes.IV = body.Skip(16).Take(16).ToArray()
            Dim plain As Byte() = aes.CreateDecryptor().TransformFinalBlock(body, 32, body.Length - 32)
            Return Encoding.UTF8.GetString(plain)
        End Using
    End Function

    Private Function MakeAes(ByVal salt As Byte()) As Aes
        Dim aes As Aes = Aes.Create()
        aes.Key = DeriveKey(salt).Take(32).ToArray()
        Return aes
    End Function

    Private Function MacKey(ByVal salt As Byte()) As Byte()
        Return DeriveKey(salt).Skip(32).ToArray()
    End Function

    Private Function DeriveKey(ByVal salt As Byte()) As Byte()
        Using kdf As New Rfc2898DeriveBytes(Encoding.UTF8.GetBytes(m_Passphrase), salt, 1000)
            Return kdf.GetBytes(64)
        End Using
    End Function
End Class
