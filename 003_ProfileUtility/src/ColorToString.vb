''' <summary>
''' Returns a Color's packed 32-bit ARGB value as signed decimal text.
''' </summary>
Public Class ColorToString
    Public Shared Function Convert(ByVal Color1 As Color)
        Return Color1.ToArgb.ToString
    End Function
End Class
