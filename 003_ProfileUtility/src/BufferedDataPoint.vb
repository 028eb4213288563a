' Holds one timestamped series sample with an integer X value and a text Y value.
Partial Public Class Main1

    Partial Public Structure BufferedDataPoint
        Public Timestamp As DateTime
        Public SeriesName As String
        Public XValue As Integer
        Public YValue As String

    End Structure


End Class
