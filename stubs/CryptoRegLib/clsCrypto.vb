' Stand-in for CryptoRegLib.clsCrypto, the outside encryption library, which cannot be had here.
' A reversible AES cipher keyed by the key string: it agrees with itself only, so it reads the
' data files this program writes, never those written with the original library.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class clsCrypto

    Private Shared Function MakeCipher(ByVal key As String) As Aes
        Dim oAes As Aes = Aes.Create()
        Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(If(key, ""))
        Using sha As SHA256 = SHA256.Create()
            oAes.Key = sha.ComputeHash(keyBytes)
        End Using
        Using md5 As MD5 = MD5.Create()
            oAes.IV = md5.ComputeHash(keyBytes)
        End Using
        Return oAes
    End Function

    Private Shared Function Transform(ByVal data As Byte(), ByVal key As String, ByVal encrypt As Boolean) As Byte()
        Using oAes As Aes = MakeCipher(key)
            Using t As ICryptoTransform = If(encrypt, oAes.CreateEncryptor(), oAes.CreateDecryptor())
                Return t.TransformFinalBlock(data, 0, data.Length)
            End Using
        End Using
    End Function

    Public Function StringEncrypt(ByVal text As String, ByVal key As String) As String
        If String.IsNullOrEmpty(text) Then Return text
        Return Convert.ToBase64String(Transform(Encoding.UTF8.GetBytes(text), key, True))
    End Function

    Public Function StringDecrypt(ByVal text As String, ByVal key As String) As String
        If String.IsNullOrEmpty(text) Then Return text
        Return Encoding.UTF8.GetString(Transform(Convert.FromBase64String(text), key, False))
    End Function

    Public Sub FileDecrypt(ByVal sourceFile As String, ByVal destinationFile As String, ByVal key As String)
        File.WriteAllBytes(destinationFile, Transform(File.ReadAllBytes(sourceFile), key, False))
    End Sub

End Class
