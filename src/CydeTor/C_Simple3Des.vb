Imports System.Security.Cryptography
Imports System.Text

Namespace CydeTor
''' <summary>
''' Triple DES for short texts such as a stored password. The key and IV are derived from the given key; the
''' cipher text is Base64.
''' </summary>
Public NotInheritable Class C_Simple3Des

    Private ReadOnly TripleDes As New TripleDESCryptoServiceProvider

    Public Sub New(ByVal key As String)
        ' 24 bytes of the key's hash make the key and the last 8 the IV.
        Dim hash As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
        TripleDes.Key = hash.Take(24).ToArray()
        TripleDes.IV = hash.Skip(24).ToArray()
    End Sub

    Public Function EncryptData(ByVal plaintext As String) As String
        Dim plaintextBytes As Byte() = Encoding.UTF8.GetBytes(plaintext)
        Return Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(plaintextBytes, 0, plaintextBytes.Length))
    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        Dim encryptedBytes As Byte() = Convert.FromBase64String(encryptedtext)
        Return Encoding.UTF8.GetString(TripleDes.CreateDecryptor().TransformFinalBlock(encryptedBytes, 0, encryptedBytes.Length))
    End Function

End Class
End Namespace
