' Trims the oldest point from each of the first 48 chart series once series 0 reaches
' MainStartup.MaxDataPoints.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class RemoveData

    Public Shared Sub Points(ByVal ControlMain As Main1, SetupInfoTemp As SetupInfo)
    End Sub

    Public Shared Sub Data(ByVal ControlMain As Main1, SetupInfoTemp As SetupInfo)
        Try
            Dim ChartSeries As Integer
            ChartSeries = 0

            ' Clears out data if past a certain amount, change setting in application
            If ControlMain.Chart1.Series(ChartSeries).Points.Count >= MainStartup.MaxDataPoints Then
                ChartSeries = 0
                ' Series 0 to 47 are trimmed together, removing one point from each per call.
                Do While ChartSeries <= 47
                    If ControlMain.Chart1.Series(ChartSeries).Points.Count > 0 Then
                        ControlMain.Chart1.Series(ChartSeries).Points.RemoveAt(0)
                    End If
                    ChartSeries += 1
                Loop
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
