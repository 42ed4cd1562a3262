Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The reversible cipher behind cifrar/decifrar of every program: AES with a key of its own,
''' text in Base64. Text that is not its cipher throws on decryption, so the callers return it
''' unchanged.
''' </summary>
Public Class ClsCrypto
    Public Function clsCrypto(ByVal txt As String, ByVal cifrar As Boolean) As String
        Using aes As Aes = Aes.Create()
            Dim chave As New Rfc2898DeriveBytes("ClsCrypto/BI", Encoding.UTF8.GetBytes("QuaviNoBI"), 1000)
            aes.Key = chave.GetBytes(32)
            aes.IV = chave.GetBytes(16)
            If cifrar Then
                Dim dados As Byte() = Encoding.UTF8.GetBytes(txt)
                Return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(dados, 0, dados.Length))
            End If
            Dim cifra As Byte() = Convert.FromBase64String(txt)
            Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(cifra, 0, cifra.Length))
        End Using
    End Function
End Class
