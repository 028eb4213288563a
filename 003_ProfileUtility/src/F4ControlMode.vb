''' <summary>
''' Empty class with no members, state or behavior.
''' </summary>
Public Class F4ControlMode

End Class
