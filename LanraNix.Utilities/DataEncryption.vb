Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Reversible encryption of stored values such as tax ids. Encrypt gives Base64 text of a random
''' 16-byte IV followed by the AES-256-CBC cipher text; Decrypt reads that form back. An empty
''' value stays empty both ways.
''' </summary>
Public NotInheritable Class DataEncryption

    Private Const KeyPhrase As String = "LanraNix.TaxSoftware.DataEncryption"
    Private Shared ReadOnly KeySalt As Byte() = Encoding.UTF8.GetBytes("LanraNix.Utilities")
    Private Shared ReadOnly Key As Byte() = New Rfc2898DeriveBytes(KeyPhrase, KeySalt, 10000).GetBytes(32)

    Private Sub New()
    End Sub

    Public Shared Function Encrypt(plainText As String) As String
        If String.IsNullOrEmpty(plainText) Then Return String.Empty
        Using aes As Aes = Aes.Create()
            aes.Key = Key
            aes.GenerateIV()
            Using output As New MemoryStream()
                output.Write(aes.IV, 0, aes.IV.Length)
                Using crypto As New CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim data As Byte() = Encoding.UTF8.GetBytes(plainText)
                    crypto.Write(data, 0, data.Length)
                End Using
                Return Convert.ToBase64String(output.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Throws FormatException or CryptographicException when the text is not in the form Encrypt
    ''' writes.
    ''' </summary>
    Public Shared Function Decrypt(cipherText As String) As String
        If String.IsNullOrEmpty(cipherText) Then Return String.Empty
        Dim data As Byte() = Convert.FromBase64String(cipherText)
        Using aes As Aes = Aes.Create()
            If data.Length <= aes.BlockSize \ 8 Then Throw New CryptographicException("The value is not an encrypted value.")
            Dim iv(aes.BlockSize \ 8 - 1) As Byte
            Array.Copy(data, iv, iv.Length)
            aes.Key = Key
            aes.IV = iv
            Using input As New MemoryStream(data, iv.Length, data.Length - iv.Length)
                Using crypto As New CryptoStream(input, aes.CreateDecryptor(), CryptoStreamMode.Read)
                    Using reader As New StreamReader(crypto, Encoding.UTF8)
                        Return reader.ReadToEnd()
                    End Using
                End Using
            End Using
        End Using
    End Function

End Class
