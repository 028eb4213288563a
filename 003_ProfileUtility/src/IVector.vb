Imports System.Security.Cryptography

Public Class IVector

    Public Shared Function CreateIV(ByVal strPassword As String) As Byte()
        Dim srtKeyBuf() As Char = strPassword.ToCharArray()
        Dim srtKeyByteBuf(srtKeyBuf.GetUpperBound(0)) As Byte
        Dim intLoop As Integer
        For intLoop = 0 To srtKeyBuf.GetUpperBound(0)
            srtKeyByteBuf(intLoop) = CByte(Asc(srtKeyBuf(intLoop)))
        Next

        Dim objSha As New System.Security.Cryptography.SHA512Managed()
        Dim bytHash() As Byte = objSha.ComputeHash(srtKeyByteBuf)

        Dim bytIV(15) As Byte
        For intLoop = 32 To 47
            bytIV(intLoop - 32) = bytHash(intLoop)
        Next

        Return bytIV

    End Function

End Class
