''' <summary>
''' Profile step kinds numbered zero to three, with EndStep as the last value.
''' </summary>
Public Enum StepType
    Ramp = 0
    Soak = 1
    Jump = 2
    EndStep = 3
End Enum
