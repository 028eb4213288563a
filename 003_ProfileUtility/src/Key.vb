Imports System.Security.Cryptography

Public Class Key
    Public Shared Function CreateKey(ByVal strPassword As String) As Byte()
        Dim srtKeyBuf() As Char = strPassword.ToCharArray()
        Dim srtKeyByteBuf(srtKeyBuf.GetUpperBound(0)) As Byte
        Dim lstKeyBytes As New System.Collections.Generic.List(Of Byte)
        Dim intLoop As Integer
        Dim intCode As Integer
        For intLoop = 0 To srtKeyBuf.GetUpperBound(0)
            ' A code that fits a byte keeps it, so keys of files already encrypted stay the same.
            intCode = Asc(srtKeyBuf(intLoop))
            If intCode >= 0 AndAlso intCode <= 255 Then
                lstKeyBytes.Add(CByte(intCode))
            Else
                lstKeyBytes.AddRange(System.BitConverter.GetBytes(srtKeyBuf(intLoop)))
            End If
        Next
        srtKeyByteBuf = lstKeyBytes.ToArray()

        Dim objSha As New System.Security.Cryptography.SHA512Managed()
        Dim bytHash() As Byte = objSha.ComputeHash(srtKeyByteBuf)

        Dim bytKey(31) As Byte
        For intLoop = 0 To 31
            bytKey(intLoop) = bytHash(intLoop)
        Next

        Return bytKey

    End Function

End Class
