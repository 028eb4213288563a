Imports System.Security.Cryptography

Public Class IVector

    ''' <summary>
    ''' Builds a 16-byte IV from the SHA-512 hash of the password's Key.PasswordBytes.
    ''' </summary>
    Public Shared Function CreateIV(ByVal strPassword As String) As Byte()
        Dim srtKeyByteBuf() As Byte = Key.PasswordBytes(strPassword)
        Dim intLoop As Integer

        Dim objSha As New System.Security.Cryptography.SHA512Managed()
        Dim bytHash() As Byte = objSha.ComputeHash(srtKeyByteBuf)

        Dim bytIV(15) As Byte
        ' Takes the digest's bytes 32–47, shifted to IV positions 0–15.
        For intLoop = 32 To 47
            bytIV(intLoop - 32) = bytHash(intLoop)
        Next

        Return bytIV

    End Function

End Class
