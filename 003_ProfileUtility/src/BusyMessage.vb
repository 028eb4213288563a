''' <summary>
''' Declares the BusyMessage class with an empty body and no members.
''' </summary>
Public Class BusyMessage

End Class
