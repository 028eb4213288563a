' Decodes a Base64 string and decrypts it with the shared decryptor and text encoding held by
' MainStartup, returning the plain text. Every skipped input, decoding error or decryption error
' returns the literal string "False" instead of throwing.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class Decrypt
    Public Shared Function EncryptText(ByVal EncryptedText As String)
        Try
            If EncryptedText IsNot Nothing Then
                ' Empty text, or text containing "Password", "SUPAdmin", "False" or "True", is not
                ' decrypted and falls through to return "False".
                If EncryptedText <> "" And EncryptedText.Contains("Password") = False And EncryptedText.Contains("SUPAdmin") = False And EncryptedText.Contains("False") = False And EncryptedText.Contains("True") = False Then
                    Dim cipherText As Byte() = Convert.FromBase64String(EncryptedText)
                    Dim ms As MemoryStream = New MemoryStream(cipherText)
                    Dim cs As CryptoStream = New CryptoStream(ms, MainStartup.decryptor, CryptoStreamMode.Read)
                    Dim decryptedBytes As Byte() = New Byte(cipherText.Length) {}

                    Try
                        ' Only the byte count reported by this single Read is turned into text, so
                        ' unused buffer bytes are ignored.
                        Dim decryptedCount As Integer = cs.Read(decryptedBytes, 0, decryptedBytes.Length)
                        ms.Close()
                        cs.Close()
                        Return MainStartup.enc.GetString(decryptedBytes, 0, decryptedCount)
                    Catch
                        Return "False"
                    End Try
                End If

                Return "False"
            Else
                Return "False"
            End If
        Catch
            Return "False"
        End Try
    End Function
End Class
