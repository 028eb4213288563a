Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Variables"

#End Region

#Region "Zoom and Navigation Methods"


    ''' <summary>
    ''' Enhanced Zoom Reset that properly resets AutoScale functionality
    ''' </summary>
    Private Sub ResetToFullView()
        Try
            ' With no zoom before, no range is stored (0..0): the saved left axis limits are the
            ' full view ("NaN" for auto scale).
            If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
                MaxYAxisValue = Convert.ToDouble(SetupInfoTemp.YaxisMaxL)
                MinYAxisValue = Convert.ToDouble(SetupInfoTemp.YaxisMinL)
            End If
            ' Reset the zoom (this should always work initially)
            If MaxYAxisValue <> 0 OrElse MinYAxisValue <> 0 Then
                Chart1.ChartAreas(0).AxisY.Maximum = MaxYAxisValue
                Chart1.ChartAreas(0).AxisY.Minimum = MinYAxisValue
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
                ' The stored Y range is used here, before it is cleared at the end of the method.
                ' Moving the clearing earlier would zoom to 0..0.
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(MinYAxisValue, MaxYAxisValue)
            End If

            ' Reset X-axis zoom
            If Chart1.Series.Count > 0 Then
                ' Get the currently active series instead of always using series 0
                Dim activeSeriesIndex As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)

                ' Check if we have a valid active series
                If activeSeriesIndex = -1 Then
                    ' No active series found, skip X-axis logic
                    Exit Sub
                End If

                ' When the series has no points the method returns here. AutoScale, the trackbar
                ' and the stored Y range then stay as they were.
                If activeSeriesIndex <> -1 AndAlso Chart1.Series(activeSeriesIndex).Points.Count > 0 Then
                    ' This is the last point index (Count - 1), not the count. The trackbar code
                    ' adds 1 to convert it.
                    Dim totalPoints As Integer = Chart1.Series(activeSeriesIndex).Points.Count - 1
                    ' Set X-axis to show all data points with small margin
                    Chart1.ChartAreas(0).AxisX.Maximum = totalPoints + 10 ' Small margin for visibility
                    ' The left edge shows at most the last 450 points. With 1000 points,
                    ' totalPoints is 999, so the view spans 549 to 1009, which leaves 10 empty
                    ' slots on the right. SyncTrackbarWithFullReset uses the same 450 and must
                    ' change with it.
                    Chart1.ChartAreas(0).AxisX.Minimum = Math.Max(0, totalPoints - 450) ' Show recent data by default
                    Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
                Else
                    ' No data points or invalid series, skip AutoScale and AutoUpdate resets
                    Exit Sub
                End If
            End If

            ' Reset AutoScale settings to initial state
            HandleAutoScaleReset()

            ' NEW: Sync trackbar to show full data range
            SyncTrackbarWithFullReset()

            ' reset values 
            MaxYAxisValue = 0
            ' This runs only after HandleAutoScaleReset and the trackbar sync. Both of those may
            ' still read the stored range.
            MinYAxisValue = 0
            MaxReached = 0

        Catch ex As Exception
            ' Final fallback - just reset the zooms
            Try

                ' The fallback only resets the views. The stored Y range and MaxReached keep their
                ' values.
                Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()

                ' NEW: Sync trackbar even in fallback
                SyncTrackbarWithCurrentZoom()
            Catch
                ' Even reset failed, give up
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Separated AutoScale reset logic for better organization
    ''' </summary>
    Private Sub HandleAutoScaleReset()
        Try
            ' RE-ENABLE AUTOSCALE for left axis if its maximum is set to "NaN"
            If SetupInfoTemp.YaxisMaxL = "NaN" Then
                ' Re-enable AutoScale - this should restore both functionalities
                Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                ' Without this the automatic range could be forced to include zero instead of
                ' fitting the data.
                Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False

                ' Clear the stored Y-axis range
                MaxYAxisValue = 0
                MinYAxisValue = 0


                ' Update the label to show AutoScale is active
                LAutoScaleLbl.Text = "Left Auto Scale On"
                LAutoScaleLbl.ForeColor = Color.Green

            End If

            ' RE-ENABLE AUTOSCALE for right axis if its maximum is set to "NaN"  
            If SetupInfoTemp.YaxisMaxR = "NaN" Then
                ' Re-enable AutoScale for right axis
                Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
                Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
                Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset()
                Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False
                SetupInfoTemp.YaxisMaxR = "NaN"
                SetupInfoTemp.YaxisMinR = "NaN"

                ' Update the label to show AutoScale is active
                RAutoScaleLbl.Text = "Right Auto Scale On"
                RAutoScaleLbl.ForeColor = Color.Green
            End If
        Catch ex As Exception
            ' Handle any errors in AutoScale reset
        End Try
    End Sub

    ''' <summary>
    ''' Updates AutoScale labels to show current state
    ''' </summary>
    Private Sub UpdateAutoScaleLabels(isAutoScale As Boolean)
        Try

            '' When manual range is set, show that AutoScale is off
            If Not isAutoScale Then
                ' The left label switches to Off only when the left scale checkbox is unchecked.
                ' When isAutoScale is True, nothing changes.
                If Not Me.SetupGraph.LeftScaleCkBx.Checked Then
                    LAutoScaleLbl.Text = "Left Auto Scale Off"
                    LAutoScaleLbl.ForeColor = Color.Black
                End If
            End If
        Catch ex As Exception
            ' Handle label update errors
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes zoom tick intervals based on current zoom level
    ''' </summary>
    Private Sub RefreshZoomIntervals()
        Try
            ' Always reconfigure the format to update intervals for current zoom level
            ' This ensures proper decimal places and spacing regardless of scale state
            If SetupInfoTemp.LAutoScale Then
                ' The formatting is refreshed only while left AutoScale is on. Manual ranges keep
                ' their current intervals.
                ConfigureChartYAxisFormat()
            End If
        Catch ex As Exception
            ' Handle interval refresh errors
        End Try
    End Sub

#End Region

#Region "NEW: Trackbar Synchronization Methods"

    ''' <summary>
    ''' Synchronizes trackbar with current X-axis zoom level
    ''' Called after zoom operations
    ''' </summary>
    Private Sub SyncTrackbarWithCurrentZoom()
        Try

            ' A hidden trackbar is left untouched, so its values may drift from the chart until
            ' the next sync while visible.
            If DoubleTrackBar1.Visible = False Then Exit Sub

            ' Get current X-axis zoom bounds
            Dim xMin As Double = Chart1.ChartAreas(0).AxisX.Minimum
            Dim xMax As Double = Chart1.ChartAreas(0).AxisX.Maximum

            ' Handle NaN (fully zoomed out case)
            If Double.IsNaN(xMin) OrElse Double.IsNaN(xMax) Then

                ' Nothing to synchronize
                Exit Sub
            End If

            ' Convert X-axis values to trackbar position
            ' X-axis values are 0-based indices, trackbar starts at 1
            Dim leftPos As Integer = Math.Max(1, Math.Min(CInt(xMin) + 1, DoubleTrackBar1.Maximum))
            Dim rightPos As Integer = Math.Max(1, Math.Min(CInt(xMax) + 1, DoubleTrackBar1.Maximum))

            ' Ensure left < right
            If leftPos >= rightPos Then
                ' This guarantees at least one position between the handles when the right handle
                ' has room to move.
                rightPos = Math.Min(leftPos + 1, DoubleTrackBar1.Maximum)
            End If

            ' Update trackbar silently
            ProgramTrackBar = True
            DoubleTrackBar1.ValueLeft = leftPos
            DoubleTrackBar1.ValueRight = rightPos
            ProgramTrackBar = False

            ' Update labels
            UpdateTrackbarLabelsForCurrentState()

        Catch ex As Exception
            ' Fail silently
        End Try
    End Sub

    ''' <summary>
    ''' Synchronizes trackbar with reset zoom level (fully zoomed out)
    ''' Called after ZoomReset operations - shows recent data like normal startup
    ''' </summary>
    Private Sub SyncTrackbarWithFullReset()
        Try

            If DoubleTrackBar1.Visible = False Then Exit Sub

            Dim activeSeriesIndex As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
            If activeSeriesIndex = -1 OrElse Chart1.Series(activeSeriesIndex).Points.Count = 0 Then
                Exit Sub
            End If

            Dim totalDataPoints As Integer = Chart1.Series(activeSeriesIndex).Points.Count

            ' Match the reset logic in ResetToFullView() exactly
            ' X-axis zoom should show recent data with small margin
            Dim leftPos As Integer = Math.Max(1, totalDataPoints - 450)
            Dim rightPos As Integer = totalDataPoints

            ' Ensure positions are within trackbar range
            leftPos = Math.Max(1, Math.Min(leftPos, DoubleTrackBar1.Maximum))
            rightPos = Math.Max(1, Math.Min(rightPos, DoubleTrackBar1.Maximum))

            ' Update trackbar silently
            ProgramTrackBar = True
            DoubleTrackBar1.ValueLeft = leftPos
            DoubleTrackBar1.ValueRight = rightPos
            ProgramTrackBar = False

            ' Update labels
            UpdateTrackbarLabelsForCurrentState()

        Catch ex As Exception
            ' Fail silently
        End Try
    End Sub

    ''' <summary>
    ''' Enhanced version of GetActualTimeSpan that works with specific indices
    ''' </summary>
    Private Function GetActualTimeSpanFromIndices(startIndex As Integer, endIndex As Integer) As TimeSpan?
        ' This returns Nothing only when an exception occurs. If no timestamps are found, it
        ' assumes 1 second per point: indices 10 and 70 give 60 s in either order, because Abs is
        ' used.
        Try
            ' Use the existing GetDateTimeFromIndex method
            Dim startDateTime As DateTime, endDateTime As DateTime

            If GetDateTimeFromIndex(startIndex, endIndex, startDateTime, endDateTime) Then
                Return endDateTime - startDateTime
            End If

            ' Fallback: estimate based on point count and guess time intervals
            Dim pointCount As Integer = Math.Abs(endIndex - startIndex)

            ' Default fallback: assume some reasonable time interval
            Dim estimatedSecondsPerPoint As Double = 1

            ' Calculate estimated TimeSpan
            Return TimeSpan.FromSeconds(pointCount * estimatedSecondsPerPoint)

        Catch ex As Exception
            ' Final fallback
            Return Nothing
        End Try
    End Function

#End Region


#Region "Mouse Events For Zooming Purposes"

    ''' <summary>
    ''' Updates the position of UI elements when the chart is drawn.
    ''' </summary>
    Private Sub Chart1_PostPaint(sender As Object, e As EventArgs) Handles Chart1.PostPaint
        Try

            Dim chartArea As ChartArea = Chart1.ChartAreas(0)

            Dim chartPositionX2 As Double = chartArea.AxisX.ValueToPixelPosition(chartArea.AxisX.Maximum)
            Dim chartPositionX1 As Double = chartArea.AxisX.ValueToPixelPosition(chartArea.AxisX.Minimum)
            Dim chartPositionY2 As Double = chartArea.AxisY.ValueToPixelPosition(chartArea.AxisY.Maximum)
            Dim chartPositionY1 As Double = chartArea.AxisY.ValueToPixelPosition(chartArea.AxisY.Minimum)

            ' The Y readout's right edge sits at the horizontal centre of the chart control.
            Dim relativePosY As Double = Chart1.Left + Chart1.Width / 2 - MouseValueY.Width
            Dim relativePosX As Integer = Chart1.Location.X

            ' The readout labels move only while the Y axis is not zoomed. During a zoom they stay
            ' where they were last placed.
            If Not Chart1.ChartAreas(0).AxisY.ScaleView.IsZoomed Then
                'Show values when scaleview is not zoomed
                If Not Double.IsNaN(chartPositionY2) And Not Double.IsNaN(chartPositionX2) And Not Double.IsNaN(chartPositionX1) Then

                    ' The readout is placed 8 pixels below the pixel position of the Y maximum.
                    Dim newWidthLabel As New Point(CInt(relativePosY), CInt(chartPositionY2 + 8))

                    ' The X readout starts 25 pixels to the right of the chart centre, on the same
                    ' row as the Y readout.
                    Dim newRPosLabel As New Point(CInt(relativePosY + MouseValueY.Width + 25), CInt(chartPositionY2 + 8))

                    Dim newLPosLabel As New Point(CInt(chartPositionX1 - 10 + relativePosX), CInt(chartPositionY2 - 20))

                    Dim newLAutoLabel As New Point(CInt(chartPositionX1 - MouseValueX.Width) - 11 + relativePosX, CInt(chartPositionY2) + 20)

                    MouseValueY.Location = newWidthLabel
                    MouseValueX.Location = newRPosLabel
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region


End Class
