''' <summary>
''' Two dwell-time unit choices, numbered zero and one in declared order.
''' </summary>
Public Enum DwellUnits
    HoursMinutes = 0
    MinutesSeconds = 1
End Enum
