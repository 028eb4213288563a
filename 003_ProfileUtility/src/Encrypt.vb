''' <summary>
''' Encrypts a string through a CryptoStream using the shared MainStartup.encryptor and
''' MainStartup.enc, and returns Base64 text. Null or empty input is returned unchanged.
''' </summary>
Public Class Encrypt
    Public Shared Function PlainText(sPlainText As String) As Object
        If Not String.IsNullOrEmpty(sPlainText) Then
            Dim mStream As New System.IO.MemoryStream()
            Dim csEncrypt As New System.Security.Cryptography.CryptoStream(mStream, MainStartup.encryptor, System.Security.Cryptography.CryptoStreamMode.Write)
            Dim PlainBytes As Byte() = MainStartup.enc.GetBytes(sPlainText)
            csEncrypt.Write(PlainBytes, 0, PlainBytes.Length)
            ' The final padded block is written only by this call, so it must come before reading
            ' mStream.
            csEncrypt.FlushFinalBlock()
            sPlainText = Convert.ToBase64String(mStream.ToArray())
            mStream.Close()
            csEncrypt.Close()
        End If
        Return sPlainText
    End Function

End Class
