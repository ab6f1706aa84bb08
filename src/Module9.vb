Imports System.Security.Cryptography
Imports System.Text

Module Module9

    ''' <summary>
    ''' The cipher of the program's own data files, field by field: TripleDES over UTF-16 text, the
    ''' result in Base64. Key and IV come from the SHA1 hash of the given key string, so a file
    ''' reads back only with the key string it was written with.
    ''' </summary>
    Public NotInheritable Class Simple3Des
        Private ReadOnly TripleDes As New TripleDESCryptoServiceProvider

        Public Sub New(ByVal key As String)
            Dim hash() As Byte
            Using sha As New SHA1CryptoServiceProvider
                hash = sha.ComputeHash(Encoding.Unicode.GetBytes(key))
            End Using
            ' The 24-byte key is the 20 hash bytes and 4 zero bytes; the IV the last 8 hash bytes.
            Dim desKey(23) As Byte
            Dim desIV(7) As Byte
            Array.Copy(hash, desKey, hash.Length)
            Array.Copy(hash, hash.Length - 8, desIV, 0, 8)
            TripleDes.Key = desKey
            TripleDes.IV = desIV
        End Sub

        Public Function EncryptData(ByVal plaintext As String) As String
            Dim plainBytes() As Byte = Encoding.Unicode.GetBytes(plaintext)
            Using encryptor As ICryptoTransform = TripleDes.CreateEncryptor()
                Return Convert.ToBase64String(encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length))
            End Using
        End Function

        ''' <summary>An empty field (or a value never stored) reads as "".</summary>
        Public Function DecryptData(ByVal encryptedtext As String) As String
            If encryptedtext = "" Then Return ""
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)
            Using decryptor As ICryptoTransform = TripleDes.CreateDecryptor()
                Return Encoding.Unicode.GetString(decryptor.TransformFinalBlock(encryptedBytes, 0, encryptedBytes.Length))
            End Using
        End Function
    End Class

End Module
