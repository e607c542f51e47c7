Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Separators of the licence record and the registration answer, and the data files' cipher.
''' </summary>
Friend NotInheritable Class Constants

    Public Const MainSeparator As String = "|"
    Public Const FieldSeparator As String = ";"
    Public Const mi As String = "|"

    ''' <summary>
    ''' The data files' cipher: AES keyed by the SHA-256 of the key text, the IV before the
    ''' cipher text, all in Base64. With no key there is nothing to decrypt, and it throws.
    ''' </summary>
    Friend NotInheritable Class XmlCipher

        Public Shared Function Decrypt(ByVal text As String, ByVal key As String) As String
            If String.IsNullOrEmpty(key) Then Throw New CryptographicException("No key")
            Dim data As Byte() = Convert.FromBase64String(text.Trim())
            Using aes As Aes = Aes.Create()
                Using sha As SHA256 = SHA256.Create()
                    aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(key))
                End Using
                Dim iv(15) As Byte
                Array.Copy(data, iv, 16)
                aes.IV = iv
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    Dim plain As Byte() = dec.TransformFinalBlock(data, 16, data.Length - 16)
                    Return Encoding.UTF8.GetString(plain)
                End Using
            End Using
        End Function

        Public Shared Function TestoCripta(ByVal text As String, ByVal key As String) As String
            Return Decrypt(text, key)
        End Function

    End Class

End Class
