' Stand-in for Devv.Core.Crypto.Cipher (outside code that no registry serves): password-based
' AES encryption of text, the result as Base64 text. The book file, notes, lists, task lists and
' search all go through AESEncrypt and AESDecrypt.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Devv.Core.Crypto

    Public Class Cipher

        Private Const SaltSize As Integer = 16
        Private Const IvSize As Integer = 16
        Private Const MacSize As Integer = 32
        Private Const Iterations As Integer = 10000

        Public Sub New()
        End Sub

        ' The password and a random salt give a 32-byte AES key and a 32-byte HMAC key.
        Private Shared Sub DeriveKeys(ByVal password As String, ByVal salt As Byte(), ByRef aesKey As Byte(), ByRef macKey As Byte())
            Using kdf As New Rfc2898DeriveBytes(If(password, ""), salt, Iterations)
                aesKey = kdf.GetBytes(32)
                macKey = kdf.GetBytes(32)
            End Using
        End Sub

        ''' <summary>
        ''' Base64 of salt, IV, the AES-CBC cipher text of the UTF-8 text and an HMAC-SHA256 over
        ''' the first three.
        ''' </summary>
        Public Shared Function AESEncrypt(ByVal text As String, ByVal password As String) As String
            Dim salt(SaltSize - 1) As Byte
            Using rng As New RNGCryptoServiceProvider()
                rng.GetBytes(salt)
            End Using
            Dim aesKey As Byte() = Nothing
            Dim macKey As Byte() = Nothing
            DeriveKeys(password, salt, aesKey, macKey)

            Dim iv As Byte()
            Dim cipherText As Byte()
            Using engine As Aes = Aes.Create()
                engine.Key = aesKey
                engine.GenerateIV()
                engine.Mode = CipherMode.CBC
                engine.Padding = PaddingMode.PKCS7
                iv = engine.IV
                Using enc As ICryptoTransform = engine.CreateEncryptor()
                    Dim plain As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
                    cipherText = enc.TransformFinalBlock(plain, 0, plain.Length)
                End Using
            End Using

            Dim body As New MemoryStream()
            body.Write(salt, 0, salt.Length)
            body.Write(iv, 0, iv.Length)
            body.Write(cipherText, 0, cipherText.Length)
            Dim signed As Byte() = body.ToArray()
            Dim mac As Byte()
            Using h As New HMACSHA256(macKey)
                mac = h.ComputeHash(signed)
            End Using

            Dim result(signed.Length + mac.Length - 1) As Byte
            Buffer.BlockCopy(signed, 0, result, 0, signed.Length)
            Buffer.BlockCopy(mac, 0, result, signed.Length, mac.Length)
            Return Convert.ToBase64String(result)
        End Function

        ''' <summary>
        ''' Throws a CryptographicException when the password is wrong or the text was not made by
        ''' AESEncrypt (the HMAC does not match), and a FormatException when it is not Base64.
        ''' </summary>
        Public Shared Function AESDecrypt(ByVal text As String, ByVal password As String) As String
            Dim data As Byte() = Convert.FromBase64String(If(text, "").Trim())
            If data.Length < SaltSize + IvSize + MacSize + 16 Then
                Throw New CryptographicException("The text is not encrypted content.")
            End If

            Dim salt(SaltSize - 1) As Byte
            Buffer.BlockCopy(data, 0, salt, 0, SaltSize)
            Dim aesKey As Byte() = Nothing
            Dim macKey As Byte() = Nothing
            DeriveKeys(password, salt, aesKey, macKey)

            Dim signedLength As Integer = data.Length - MacSize
            Dim expected As Byte()
            Using h As New HMACSHA256(macKey)
                expected = h.ComputeHash(data, 0, signedLength)
            End Using
            Dim diff As Integer = 0
            For i As Integer = 0 To MacSize - 1
                diff = diff Or (expected(i) Xor data(signedLength + i))
            Next
            If diff <> 0 Then
                Throw New CryptographicException("Wrong password.")
            End If

            Dim iv(IvSize - 1) As Byte
            Buffer.BlockCopy(data, SaltSize, iv, 0, IvSize)
            Using engine As Aes = Aes.Create()
                engine.Key = aesKey
                engine.IV = iv
                engine.Mode = CipherMode.CBC
                engine.Padding = PaddingMode.PKCS7
                Using dec As ICryptoTransform = engine.CreateDecryptor()
                    Dim plain As Byte() = dec.TransformFinalBlock(data, SaltSize + IvSize, signedLength - SaltSize - IvSize)
                    Return Encoding.UTF8.GetString(plain)
                End Using
            End Using
        End Function

    End Class

End Namespace
