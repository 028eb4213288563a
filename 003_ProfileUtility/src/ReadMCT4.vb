''' <summary>
''' An empty class with no fields or methods of its own.
''' </summary>
Public Class ReadMCT4

End Class
