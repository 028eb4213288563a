''' <summary>
''' Four ramp unit choices, two time formats and two rates, numbered zero to three.
''' </summary>
Public Enum RampUnits
    HoursMinutes = 0
    MinutesSeconds = 1
    UnitsPerMinute = 2
    UnitsPerHour = 3
End Enum
