''' <summary>
''' Declares the SaveSetupExit class with an empty body and no members.
''' </summary>
Public Class SaveSetupExit

End Class
