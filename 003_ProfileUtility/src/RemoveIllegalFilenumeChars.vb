''' <summary>
''' Declares a public class with no members, so it holds no state and does no work.
''' </summary>
Public Class RemoveIllegalFilenumeChars

End Class
