Imports System.Security.Cryptography

Public Class Key
    Public Shared Function CreateKey(ByVal strPassword As String) As Byte()
        Dim srtKeyBuf() As Char = strPassword.ToCharArray()
        Dim srtKeyByteBuf(srtKeyBuf.GetUpperBound(0)) As Byte
        Dim intLoop As Integer
        For intLoop = 0 To srtKeyBuf.GetUpperBound(0)
            srtKeyByteBuf(intLoop) = CByte(Asc(srtKeyBuf(intLoop)))
        Next

        Dim objSha As New System.Security.Cryptography.SHA512Managed()
        Dim bytHash() As Byte = objSha.ComputeHash(srtKeyByteBuf)

        Dim bytKey(31) As Byte
        For intLoop = 0 To 31
            bytKey(intLoop) = bytHash(intLoop)
        Next

        Return bytKey

    End Function

End Class
