Imports System.Windows.Forms.DataVisualization.Charting

Public Class Find

    ''' <summary>
    ''' Returns the index of the first enabled series in Chart1, or -1 if none is enabled even after
    ''' SetPen.Values runs.
    ''' </summary>
    Public Shared Function ActiveSeries(SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupGraph As SetupGraph)
        'Used to identify which series was toggled for set pen
        Dim activeSeriesIndex As Integer
        Dim seriesCount As Integer = ControlMain.Chart1.Series.Count
        activeSeriesIndex = -1

        ' Loop through the series collection to find the enabled series
        For i As Integer = 0 To seriesCount - 1
            If ControlMain.Chart1.Series(i).Enabled = True Then
                activeSeriesIndex = i
                Exit For
            End If
        Next

        ' If no series is enabled, set the pen values and search again
        If activeSeriesIndex = -1 Then
            ' Nothing is enabled yet, so pen values are applied first; the second scan only finds
            ' a series if that call enabled one.
            SetPen.Values(SetupInfoTemp, ControlMain, SetupGraph)
            For j As Integer = 0 To seriesCount - 1
                If ControlMain.Chart1.Series(j).Enabled = True Then
                    activeSeriesIndex = j
                    Exit For
                End If
            Next
            Return activeSeriesIndex
        Else
            Return activeSeriesIndex
        End If


    End Function

    ''' <summary>
    ''' Same first-enabled scan on the data view chart, with no retry; -1 means no series is
    ''' enabled.
    ''' </summary>
    Public Shared Function DataViewActiveSeries(DataView1 As DataView)
        Dim seriesCount As Integer = DataView1.Chart1.Series.Count
        Dim activeSeriesIndex As Integer = -1

        ' Loop through the series in the chart to find the enabled one
        For i As Integer = 0 To seriesCount - 1
            If DataView1.Chart1.Series(i).Enabled = True Then
                activeSeriesIndex = i
                Exit For
            End If
        Next

        Return activeSeriesIndex
    End Function
End Class
