''' <summary>
''' Declares an empty public class; it has no members or state.
''' </summary>
Public Class Class1
End Class
