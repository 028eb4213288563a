''' <summary>
''' Declares a shared Now routine taking one string argument, ControlMainName.
''' </summary>
Public Class InitForms
    Public Shared Sub Now(ByVal ControlMainName As String)

    End Sub

End Class
