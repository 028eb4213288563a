Imports System.Security.Cryptography

Public Class Key
    Public Shared Function CreateKey(ByVal strPassword As String) As Byte()
        Dim srtKeyByteBuf() As Byte = PasswordBytes(strPassword)
        Dim intLoop As Integer

        Dim objSha As New System.Security.Cryptography.SHA512Managed()
        Dim bytHash() As Byte = objSha.ComputeHash(srtKeyByteBuf)

        Dim bytKey(31) As Byte
        For intLoop = 0 To 31
            bytKey(intLoop) = bytHash(intLoop)
        Next

        Return bytKey

    End Function

    ' The password's bytes that the key and the IV (IVector) are hashed from. A code that fits a
    ' byte keeps it, so keys and IVs of files already encrypted stay the same.
    Friend Shared Function PasswordBytes(ByVal strPassword As String) As Byte()
        Dim srtKeyBuf() As Char = strPassword.ToCharArray()
        Dim lstKeyBytes As New System.Collections.Generic.List(Of Byte)
        Dim intLoop As Integer
        Dim intCode As Integer
        For intLoop = 0 To srtKeyBuf.GetUpperBound(0)
            intCode = Asc(srtKeyBuf(intLoop))
            If intCode >= 0 AndAlso intCode <= 255 Then
                lstKeyBytes.Add(CByte(intCode))
            Else
                lstKeyBytes.AddRange(System.BitConverter.GetBytes(srtKeyBuf(intLoop)))
            End If
        Next
        Return lstKeyBytes.ToArray()
    End Function

End Class
