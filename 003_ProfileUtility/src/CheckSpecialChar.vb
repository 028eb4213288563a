''' <summary>
''' Returns True as soon as the input holds a quote, *, |, \, :, &lt;, &gt;, ? or /; Nothing or
''' empty input gives False.
''' </summary>
Public Class CheckSpecialChar

    Public Shared Function Check(ByVal inputString As String) As Boolean
        Dim illegal As String = """*|\:<>?/"
        If inputString IsNot Nothing Then
            For Each a As Char In inputString
                If illegal.Contains(a) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function

End Class
