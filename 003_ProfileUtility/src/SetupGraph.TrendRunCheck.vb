' Switches ControlMain's chart between live running and a frozen trend whenever the trend-run
' checkbox changes, doing nothing until ControlMain exists and reports itself loaded.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form


    Private Sub TrendRunCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles TrendRunCkBx.CheckedChanged
        If ControlMain IsNot Nothing Then
            If ControlMain.Isloaded = True Then
                ' Unchecked resumes live charting: start the chart, reapply the Y-axis format, set
                ' the flag, and only then re-enable ChartTimer.
                If TrendRunCkBx.Checked = False Then
                    ControlMain.StartChart()
                    ControlMain.ConfigureChartYAxisFormat()
                    ControlMain.GraphStopFlag = True  'graph runs
                    ControlMain.ChartTimer.Enabled = True
                Else
                    ControlMain.ConfigureFrozenTrend()  'do not change Y axis for each batch, set fixed limits
                    ControlMain.InitializeGraph(ControlMain.ProfileStatusValue1.Text, ControlMain.Chart1.ChartAreas(0), Me.ControlMain.Chart1)
                    ' The index and the stored times are reset together before the chart is
                    ' cleared, so the frozen trend starts from its first point.
                    ControlMain.DataPointIndex = 0  ' Reset data point index
                    ControlMain.DataPointTimes.Clear()  ' Clear data point times
                    ControlMain.ClearGraph(ControlMain.Chart1)
                End If
            End If
        End If
    End Sub
End Class
