Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class User


    '====================================================================================================================
    Public Shared Function Encrypt(ByVal clearText As String) As String
        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(clearText)
        Using encryptor As Aes = Aes.Create()
            Dim pdb As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(EncryptionKey, New Byte() {0, 0, 0, 0, 0, _
                0, 0, 0, 0, 0, 0, 0, 0})
            ' The key takes the first 32 derived bytes and the IV the next 16, so swapping these
            ' two calls, here or in Decrypt, gives different values and decryption fails.
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As MemoryStream = New MemoryStream()
                Using cs As CryptoStream = New CryptoStream(ms, encryptor.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(clearBytes, 0, clearBytes.Length)
                    ' Closing the CryptoStream flushes the final padded block into ms; reading ms
                    ' before this would lose that block.
                    cs.Close()
                End Using
                clearText = Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
        Return clearText
    End Function

    '====================================================================================================================
    Public Shared Function Decrypt(ByVal cipherText As String) As String
        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        ' Input that is not Base64 throws FormatException here; a wrong key or corrupted data
        ' surfaces as a CryptographicException when the stream closes.
        Dim cipherBytes As Byte() = Convert.FromBase64String(cipherText)
        Using encryptor As Aes = Aes.Create()
            Dim pdb As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(EncryptionKey, New Byte() {0, 0, 0, 0, 0, _
                0, 0, 0, 0, 0, 0, 0, 0})
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As MemoryStream = New MemoryStream()
                Using cs As CryptoStream = New CryptoStream(ms, encryptor.CreateDecryptor(), CryptoStreamMode.Write)
                    cs.Write(cipherBytes, 0, cipherBytes.Length)
                    cs.Close()
                End Using
                ' Decoding must use Encoding.Unicode to match Encrypt.
                cipherText = Encoding.Unicode.GetString(ms.ToArray())
            End Using
        End Using
        Return cipherText
    End Function

    '====================================================================================================================



End Class
