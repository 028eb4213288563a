Imports System.Security.Cryptography

Public Class IVector

    Public Shared Function CreateIV(ByVal strPassword As String) As Byte()
        Dim srtKeyBuf() As Char = strPassword.ToCharArray()
        Dim srtKeyByteBuf(srtKeyBuf.GetUpperBound(0)) As Byte
        Dim lstKeyBytes As New System.Collections.Generic.List(Of Byte)
        Dim intLoop As Integer
        Dim intCode As Integer
        For intLoop = 0 To srtKeyBuf.GetUpperBound(0)
            ' A code that fits a byte keeps it, so IVs of files already encrypted stay the same.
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

        Dim bytIV(15) As Byte
        For intLoop = 32 To 47
            bytIV(intLoop - 32) = bytHash(intLoop)
        Next

        Return bytIV

    End Function

End Class
