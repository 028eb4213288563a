''' <summary>
''' Two named vertical-resolution capability codes, each with a fixed integer value.
''' </summary>
Public Enum DeviceCap
    VERTRES = 10
    DESKTOPVERTRES = 117
End Enum
