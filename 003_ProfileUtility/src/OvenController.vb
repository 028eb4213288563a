''' <summary>
''' Holds an oven setpoint, allowed deviation and current temperature, and checks that temperature
''' against the band setpoint ± deviation. ReadTemperatureFromSensor only returns the stored
''' CurrentTemperature.
''' </summary>
Public Class OvenController

    Public Property TemperatureSetpoint As Double = 350
    Public Property TemperatureDeviation As Double = 5
    Public Property CurrentTemperature As Double = 350
    Public Property AlarmEnabled As Boolean = True

    Public Function IsTemperatureInRange() As Boolean
        ' With the defaults of 350 and 5 the band is 345 to 355, with both ends counted as in
        ' range. A negative deviation empties the band, so the check returns False.
        Dim lowerBound As Double = TemperatureSetpoint - TemperatureDeviation
        Dim upperBound As Double = TemperatureSetpoint + TemperatureDeviation
        Return CurrentTemperature >= lowerBound AndAlso CurrentTemperature <= upperBound
    End Function

    Public Function GetTemperatureRange() As (Double, Double)
        Return (TemperatureSetpoint - TemperatureDeviation, TemperatureSetpoint + TemperatureDeviation)
    End Function

    Public Function ReadTemperatureFromSensor() As Double
        Return CurrentTemperature
    End Function
End Class
