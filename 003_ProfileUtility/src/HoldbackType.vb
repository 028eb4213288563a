''' <summary>
''' Holdback modes with explicit values, where only zero and three are defined.
''' </summary>
Public Enum HoldbackType
    Disabled = 0

    DeviationBand = 3
End Enum
