''' <summary>
''' A snapshot of one zone's software alarm settings and its process value, built by
''' Main1.GetZoneAlarmData and read by the high and low alarm checks.
''' </summary>
Public Class ZoneAlarmData
    Public Property HighAlarmEnabled As Boolean
    Public Property LowAlarmEnabled As Boolean
    Public Property HighAlarmValue As Double
    Public Property LowAlarmValue As Double
    Public Property ProcessValue As Double
    Public Property AudibleEnabled As Boolean
    Public Property ZoneName As String
End Class
