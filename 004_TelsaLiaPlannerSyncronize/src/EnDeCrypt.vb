Imports System.Security.Cryptography
Imports System.Text

Namespace Encryption
    ''' <summary>
    ''' Symmetric encryption of the stored planner password: Encrypt gives Base64 text that Decrypt
    ''' with the same passphrase turns back. Nothing stays Nothing.
    ''' </summary>
    Public Class EnDeCrypt
        ''' <summary>
        ''' The salt is fixed, so the same passphrase always derives the same key and IV, and
        ''' Decrypt can rebuild them from the passphrase alone.
        ''' </summary>
        Private Shared ReadOnly Salt As Byte() = Encoding.ASCII.GetBytes("TelsaLia.Planner")

        Private Shared Function CreateAlgorithm(ByVal passphrase As String) As SymmetricAlgorithm
            ' PBKDF2 with 1000 iterations over passphrase and salt gives one byte stream, from
            ' which key and IV are taken in turn.
            Dim key As New Rfc2898DeriveBytes(passphrase, Salt, 1000)
            Dim aes As SymmetricAlgorithm = Aes.Create()
            ' The first 32 bytes of the stream become the 256-bit key and the next 16 the IV, so
            ' swapping these two lines would make older ciphertext undecryptable.
            aes.Key = key.GetBytes(32)
            aes.IV = key.GetBytes(16)
            Return aes
        End Function

        Public Shared Function Encrypt(ByVal text As String, ByVal passphrase As String) As String
            If text Is Nothing Then Return Nothing
            Dim data As Byte() = Encoding.UTF8.GetBytes(text)
            Using aes As SymmetricAlgorithm = CreateAlgorithm(passphrase)
                ' With key and IV fixed per passphrase, the same text always encrypts to the same
                ' Base64 string.
                Return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function

        Public Shared Function Decrypt(ByVal text As String, ByVal passphrase As String) As String
            If text Is Nothing Then Return Nothing
            ' Text that is not Base64 throws FormatException here, before any decryption is tried.
            Dim data As Byte() = Convert.FromBase64String(text)
            Using aes As SymmetricAlgorithm = CreateAlgorithm(passphrase)
                ' A wrong passphrase yields a different key, so the padding check in
                ' TransformFinalBlock can throw CryptographicException instead of returning text.
                Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
            End Using
        End Function
    End Class
End Namespace
