''' <summary>
''' Turns a string holding an integer ARGB value into a Color.
''' </summary>
Public Class ConvertStringToColor

#Region "Methods"

    Public Shared Function Convert(ByVal String1 As String)

        Dim _String1 As String = String1

        Convert = Color.FromArgb(CInt(_String1))

    End Function

#End Region

End Class
