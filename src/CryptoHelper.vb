''' <summary>
''' Turns a stored proxy password back into plain text. A stored password is the Base64 text of
''' the plain one encrypted with AES-128 in CBC mode with PKCS7 padding, under Key and IV.
''' </summary>
Public Class CryptoHelper

    Private Shared ReadOnly Key As Byte() = Text.Encoding.ASCII.GetBytes("FunniesProxyKey1")
    Private Shared ReadOnly IV As Byte() = Text.Encoding.ASCII.GetBytes("FunniesProxyIV01")

    Public Function Decrypt(ByVal Stored As String) As String
        If Stored = String.Empty Then Return String.Empty
        Using Cipher As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
            Dim Data As Byte() = Convert.FromBase64String(Stored)
            Using Decryptor As Security.Cryptography.ICryptoTransform = Cipher.CreateDecryptor(Key, IV)
                Return Text.Encoding.UTF8.GetString(Decryptor.TransformFinalBlock(Data, 0, Data.Length))
            End Using
        End Using
    End Function

End Class
