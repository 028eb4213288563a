''' <summary>
''' Resets the trend chart on the given Main1 form for a new trending session. It restores the range
''' track bar to its full span, empties each named chart series, and puts the status labels, mouse
''' readouts and trend controls into their trending state. The single shared call keeps no state of
''' its own. It reads the profile status text from the same form to decide whether the stop-time
''' fields are shown. Any exception is swallowed, so a failure part way through leaves the earlier
''' steps applied and skips the rest.
''' </summary>
Public Class SetProfileGraph
    ''' <summary>
    ''' Works only on the form passed in, so the caller must hand over the instance whose chart and
    ''' labels should be reset.
    ''' </summary>
    Public Shared Sub Parameters(ByVal MainControl As Main1)

        Try
            'Trend Range
            MainControl.DoubleTrackBar1.Minimum = 0
            ' The left thumb starts at 1, not at the minimum of 0, so the selected span runs from
            ' 1 to 450.
            MainControl.DoubleTrackBar1.ValueLeft = 1
            MainControl.DoubleTrackBar1.Maximum = 450
            ' Maximum is assigned before ValueRight, so 450 already lies inside the range when the
            ' right thumb is set to it.
            MainControl.DoubleTrackBar1.ValueRight = 450
            'Clear Trends on Chart
            MainControl.Chart1.Series("Zone 1").Points.Clear()
            MainControl.Chart1.Series("Zone 2").Points.Clear()
            MainControl.Chart1.Series("Zone 3").Points.Clear()
            MainControl.Chart1.Series("Zone 4").Points.Clear()
            MainControl.Chart1.Series("Zone 5").Points.Clear()
            MainControl.Chart1.Series("Zone 6").Points.Clear()
            MainControl.Chart1.Series("PID 1 Heat PWR").Points.Clear()
            MainControl.Chart1.Series("PID 1 Cool PWR").Points.Clear()
            MainControl.Chart1.Series("PID 2 Heat PWR").Points.Clear()
            MainControl.Chart1.Series("PID 2 Cool PWR").Points.Clear()
            MainControl.Chart1.Series("PID 3 Heat PWR").Points.Clear()
            MainControl.Chart1.Series("PID 3 Cool PWR").Points.Clear()
            MainControl.Chart1.Series("PID 4 Heat PWR").Points.Clear()
            MainControl.Chart1.Series("PID 4 Cool PWR").Points.Clear()
            MainControl.Chart1.Series("Limit 1").Points.Clear()
            MainControl.Chart1.Series("Limit 2").Points.Clear()
            MainControl.Chart1.Series("Current Setpoint").Points.Clear()
            MainControl.Chart1.Series("High Band").Points.Clear()
            MainControl.Chart1.Series("Low Band").Points.Clear()
            MainControl.Chart1.Series("Current Setpoint 2").Points.Clear()
            MainControl.Chart1.Series("High Band 2").Points.Clear()
            MainControl.Chart1.Series("Low Band 2").Points.Clear()
            MainControl.Chart1.Series("PID 1 Setpoint").Points.Clear()
            MainControl.Chart1.Series("PID 2 Setpoint").Points.Clear()
            MainControl.Chart1.Series("PID 3 Setpoint").Points.Clear()
            MainControl.Chart1.Series("PID 4 Setpoint").Points.Clear()
            MainControl.Chart1.Series("PID 1 Current SP").Points.Clear()
            MainControl.Chart1.Series("PID 2 Current SP").Points.Clear()
            MainControl.Chart1.Series("PID 3 Current SP").Points.Clear()
            MainControl.Chart1.Series("PID 4 Current SP").Points.Clear()
            MainControl.Chart1.Series("Analog 11").Points.Clear()
            MainControl.Chart1.Series("Analog 12").Points.Clear()
            MainControl.Chart1.Series("Analog 13").Points.Clear()
            MainControl.Chart1.Series("Analog 14").Points.Clear()
            MainControl.Chart1.Series("Analog 21").Points.Clear()
            MainControl.Chart1.Series("Analog 22").Points.Clear()
            MainControl.Chart1.Series("Analog 23").Points.Clear()
            MainControl.Chart1.Series("Analog 24").Points.Clear()
            MainControl.Chart1.Series("Analog 31").Points.Clear()
            MainControl.Chart1.Series("Analog 32").Points.Clear()
            MainControl.Chart1.Series("Analog 33").Points.Clear()
            MainControl.Chart1.Series("Analog 34").Points.Clear()
            MainControl.Chart1.Series("Analog 41").Points.Clear()
            MainControl.Chart1.Series("Analog 42").Points.Clear()
            MainControl.Chart1.Series("Analog 43").Points.Clear()
            MainControl.Chart1.Series("Analog 44").Points.Clear()
            MainControl.Chart1.Series("Analog 51").Points.Clear()
            MainControl.Chart1.Series("Analog 52").Points.Clear()
            MainControl.Chart1.Series("Analog 53").Points.Clear()
            MainControl.Chart1.Series("Analog 54").Points.Clear()
            MainControl.Chart1.Series("Analog 61").Points.Clear()
            MainControl.Chart1.Series("Analog 62").Points.Clear()
            MainControl.Chart1.Series("Analog 63").Points.Clear()
            MainControl.Chart1.Series("Analog 64").Points.Clear()


            'Set Trend Status
            MainControl.StartTimeValue.Visible = True
            MainControl.TrendStartLbl.Visible = True

            ' The status text must equal "Running" exactly, including case. Any other text,
            ' including an empty one, hides the stop-time label and value.
            If MainControl.ProfileStatusValue1.Text = "Running" Then

                ' While a profile runs there is no stop time yet, so this text is shown in the
                ' value field instead.
                MainControl.StopTimeValue.Text = "Profile Running"
                MainControl.TrendStopLbl.Visible = True
                MainControl.StopTimeValue.Visible = True
            Else

                MainControl.TrendStopLbl.Visible = False
                MainControl.StopTimeValue.Visible = False

            End If
            
            'added to set x-axis auto
            MainControl.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            ' Because the axis maximum was set to NaN just before this, the chart scales the
            ' x-axis from the data again, dropping any fixed maximum left from an earlier view.
            MainControl.GraphStatLbl.Text = "Trending"
            MainControl.GraphStatLbl.BackColor = Color.Lime
            ' The mouse readouts return to a placeholder in black, so no value or colour from the
            ' previous trend stays on screen.
            MainControl.MouseValueY.Text = "----"
            MainControl.MouseValueY.ForeColor = Color.Black
            MainControl.MouseValueX.ForeColor = Color.Black
            MainControl.MouseValueX.Text = "----"
            ' The trend controls are shown last, so they appear only once every earlier step has
            ' completed without an exception.
            MainControl.TrendControlGrpBx.Visible = True

        Catch
        End Try
    End Sub
End Class
