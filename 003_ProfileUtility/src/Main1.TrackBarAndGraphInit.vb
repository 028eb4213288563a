' Keeps a chart's time-range double slider and graph state in step with incoming data.
' UpdateTrackBar takes one chart series and resolves display times for its 16th and last points
' through GetStartTimeForDisplay, falling back to GetTimeDisplayForTrackbar. It then sizes
' DoubleTrackBar1 over the newest 450 points. InitializeGraph matches the start and pause buttons
' to RunState and the profile status string. On the first "Running" pass it picks a graph mode,
' resets the index, the time list and the axis labels, empties every series through ClearGraph and
' fills the scan labels from BatchInfo. A sample standard deviation helper and a tolerance-window
' opener keyed on the control's Name complete the class.
Imports System.Data.SqlClient
Imports MBAXPLib
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Strings
Imports MQTTnet
Imports MQTTnet.Client
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Math
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text.RegularExpressions

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ' Update TrackBar method
    Private Sub UpdateTrackBar(ByVal SeriesCount As Integer)
        ' The Catch is empty, so an exception partway through leaves the slider and labels in
        ' whatever state they had reached.
        Try
            Dim series As DataVisualization.Charting.Series

            ' Null checks for Chart and its Series collection
            If Chart1 Is Nothing OrElse Chart1.Series Is Nothing OrElse Chart1.Series.Count = 0 Then
                Return
            End If

            ' Ensure SeriesCount is within range
            If SeriesCount < 0 OrElse SeriesCount >= Chart1.Series.Count Then
                Return
            End If

            ' SeriesCount is used as an index into Chart1.Series; the range check above makes it
            ' valid here.
            series = Chart1.Series(SeriesCount)

            ' Ensure the series has at least 16 points
            If series.Points Is Nothing OrElse series.Points.Count < 16 Then
                ' Returning here does not touch visibility, so a slider already shown stays as it
                ' was while the series has fewer than 16 points.
                Return
            End If

            ' Ensure SeriesCount is valid
            If SeriesCount <> -1 Then
                ' Get minimum and maximum times based on the first and last visible data points
                Dim minIndex As Integer = Math.Min(15, series.Points.Count - 1)
                ' Because the series has at least 16 points, minIndex is always 15 (the 16th
                ' point), and maxIndex is the newest point.
                Dim maxIndex As Integer = series.Points.Count - 1

                ' Ambil waktu sebenarnya untuk minimum dan maksimum, bukan DataPointIndex
                Dim minTime As DateTime
                Dim maxTime As DateTime
                Dim minTimeDisplay As String
                Dim maxTimeDisplay As String

                ' TAMBAHAN BARU: Ambil waktu sebenarnya dari GetDateTimeFromIndex
                If GetStartTimeForDisplay(minIndex, minTime) Then
                    ' The format joins DataLogSettingsTemp.DateFormat with a 24-hour time; with
                    ' "dd/MM/yyyy" the text is day/month/year followed by hours, minutes and
                    ' seconds.
                    minTimeDisplay = minTime.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")
                Else
                    ' Fallback ke method lama jika gagal
                    minTimeDisplay = GetTimeDisplayForTrackbar(minIndex)
                End If

                ' Each end is resolved on its own, so one label can come from the fallback while
                ' the other does not.
                If GetStartTimeForDisplay(maxIndex, maxTime) Then
                    maxTimeDisplay = maxTime.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")
                Else
                    ' Fallback ke method lama jika gagal
                    maxTimeDisplay = GetTimeDisplayForTrackbar(maxIndex)
                End If


                ' Update TrackBar visibility and other settings
                If series.Points.Count >= 451 And GraphMode = 0 Then
                    ' minTracId ditampilkan hanya 1x double track bar digser ke kiri maksimal.
                    MinTimeLbl.Text = "Start: " & minTimeDisplay

                    ' Enable the DoubleTrackBar
                    DoubleTrackBar1.Visible = True
                    ' The slider and its four labels are shown only when the series has at least
                    ' 451 points and GraphMode is 0; otherwise the Else branch hides them.
                    MaxTimeLbl.Visible = True
                    MinTimeLbl.Visible = True
                    LeftValueLbl.Visible = True
                    RightValueLbl.Visible = True

                    ' Set minimum and maximum values
                    Dim minDataCount As Integer = 1 ' Number of data points to initialize the DoubleTrackBar1
                    ' The upper bound is one past the point count, so with 1000 points the
                    ' slider's Maximum becomes 1001.
                    Dim maxDataCount As Integer = series.Points.Count + 1

                    ' Initialize the DoubleTrackBar1 based on the current data range
                    Dim minValue As Integer = Math.Max(1, series.Points.Count - 450) ' Ensure valid range
                    ' This gives a 450-point window. With 1000 points it spans 550 to 1000, and
                    ' with exactly 451 points it spans 1 to 451.
                    Dim maxValue As Integer = series.Points.Count

                    ' Ensure minimum value is less than maximum value
                    If minValue >= maxValue Then
                        minValue = Math.Max(1, maxValue - 1)
                    End If

                    ' Update slider range without triggering ValueChanged event
                    If maxDataCount > DoubleTrackBar1.Maximum Then
                        ' Maximum is only raised here. Lowering it waits until both thumbs have
                        ' been placed further down.
                        DoubleTrackBar1.Maximum = maxDataCount
                    End If
                    If minDataCount <> DoubleTrackBar1.Minimum Then
                        ' Minimum is pinned to 1 in this branch, while ClearGraph sets it to 0.
                        DoubleTrackBar1.Minimum = minDataCount
                    End If

                    ' Ensure current slider positions are within range
                    If DoubleTrackBar1.ValueLeft >= maxValue Then


                        ' This pulls the left thumb back below the newest point; for example, a
                        ' ValueLeft of 1000 with maxValue 1000 becomes 999.
                        DoubleTrackBar1.ValueLeft = Math.Max(minDataCount, maxValue - 1)
                    End If

                    ' Only update right bar if graph is running, not paused
                    If GraphStatLbl.Text <> "Paused" Then
                        ' Update right slider to point to latest data
                        If maxValue >= DoubleTrackBar1.Minimum AndAlso maxValue <= DoubleTrackBar1.Maximum Then
                            ' The right thumb follows the newest point. While GraphStatLbl reads
                            ' "Paused" it is left where it was, and if maxValue falls outside the
                            ' range it goes to Maximum.
                            DoubleTrackBar1.ValueRight = maxValue
                        Else
                            DoubleTrackBar1.ValueRight = DoubleTrackBar1.Maximum
                        End If
                    End If
                    ' The flag is set after the earlier Maximum, ValueLeft and ValueRight writes
                    ' but before the remaining ones.
                    ProgramTrackBar = True
                    ' Set the left and right values of the DoubleTrackBar
                    If minValue >= DoubleTrackBar1.Minimum AndAlso minValue <= DoubleTrackBar1.Maximum Then
                        ' The left thumb is moved to the window start on every call, so it
                        ' replaces both the earlier clamp and any position the user dragged to.
                        DoubleTrackBar1.ValueLeft = minValue
                    Else
                        DoubleTrackBar1.ValueLeft = DoubleTrackBar1.Minimum
                    End If

                    ' Update the maximum and minimum range for DoubleTrackBar1
                    If maxDataCount < DoubleTrackBar1.Maximum Then
                        ' This shrinks a range left over from a longer series; for example, a
                        ' Maximum of 2001 drops to 601 when the series now has 600 points.
                        DoubleTrackBar1.Maximum = maxDataCount
                    End If

                    ' Update the minimum and maximum labels
                    UpdateTrackbarLabels(series)
                Else
                    ' MinTimeLbl keeps its text when hidden, so it still shows whatever was last
                    ' written into it.
                    DoubleTrackBar1.Visible = False
                    MaxTimeLbl.Visible = False
                    MinTimeLbl.Visible = False
                    LeftValueLbl.Visible = False
                    RightValueLbl.Visible = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Add this method to get start time without updating label (cleaner approach)
    Private Function GetStartTimeForDisplay(ByVal dataIndex As Integer, ByRef resultDateTime As DateTime) As Boolean
        ' The same index goes in as both start and end, and only the start result is kept. On
        ' failure or an exception the function returns False, leaving resultDateTime as the caller
        ' passed it, and the caller then uses its fallback text.
        Try
            Dim startTime As DateTime
            Dim endTime As DateTime

            If GetDateTimeFromIndex(dataIndex, dataIndex, startTime, endTime) Then
                resultDateTime = startTime
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Resets the slider to the range 0 to 450 with its thumbs at 1 and 450, then empties the
    ''' points of each named series. Errors from the slider setup are ignored, but the series
    ''' clearing is outside the Try, so a name missing from the chart raises an exception from the
    ''' Series indexer to the caller.
    ''' </summary>
    Public Sub ClearGraph(ByVal Chart As DataVisualization.Charting.Chart)
        Try
            ' Pastikan ProgramTrackBar bernilai true sebelum perubahan DoubleTrackBar1
            ProgramTrackBar = True
            DoubleTrackBar1.Minimum = 0
            DoubleTrackBar1.ValueLeft = 1
            DoubleTrackBar1.Maximum = 450
            DoubleTrackBar1.ValueRight = 450
        Catch

        End Try
        ' Only the points are removed; series styling and the axis custom labels are kept, and
        ' InitializeGraph clears those labels itself.
        Chart.Series("Zone 1").Points.Clear()
        Chart.Series("Zone 2").Points.Clear()
        Chart.Series("Zone 3").Points.Clear()
        Chart.Series("Zone 4").Points.Clear()
        Chart.Series("Zone 5").Points.Clear()
        Chart.Series("Zone 6").Points.Clear()
        Chart.Series("PID 1 Heat PWR").Points.Clear()
        Chart.Series("PID 1 Cool PWR").Points.Clear()
        Chart.Series("PID 2 Heat PWR").Points.Clear()
        Chart.Series("PID 2 Cool PWR").Points.Clear()
        Chart.Series("PID 3 Heat PWR").Points.Clear()
        Chart.Series("PID 3 Cool PWR").Points.Clear()
        Chart.Series("PID 4 Heat PWR").Points.Clear()
        Chart.Series("PID 4 Cool PWR").Points.Clear()
        Chart.Series("Limit 1").Points.Clear()
        Chart.Series("Limit 2").Points.Clear()
        Chart.Series("Current Setpoint").Points.Clear()
        Chart.Series("High Band").Points.Clear()
        Chart.Series("Low Band").Points.Clear()
        Chart.Series("Current Setpoint 2").Points.Clear()
        Chart.Series("High Band 2").Points.Clear()
        Chart.Series("Low Band 2").Points.Clear()
        Chart.Series("PID 1 Setpoint").Points.Clear()
        Chart.Series("PID 2 Setpoint").Points.Clear()
        Chart.Series("PID 3 Setpoint").Points.Clear()
        Chart.Series("PID 4 Setpoint").Points.Clear()
        Chart.Series("PID 1 Current SP").Points.Clear()
        Chart.Series("PID 2 Current SP").Points.Clear()
        Chart.Series("PID 3 Current SP").Points.Clear()
        Chart.Series("PID 4 Current SP").Points.Clear()
        Chart.Series("Analog 11").Points.Clear()
        Chart.Series("Analog 12").Points.Clear()
        Chart.Series("Analog 13").Points.Clear()
        Chart.Series("Analog 14").Points.Clear()
        Chart.Series("Analog 21").Points.Clear()
        Chart.Series("Analog 22").Points.Clear()
        Chart.Series("Analog 23").Points.Clear()
        Chart.Series("Analog 24").Points.Clear()
        Chart.Series("Analog 31").Points.Clear()
        Chart.Series("Analog 32").Points.Clear()
        Chart.Series("Analog 33").Points.Clear()
        Chart.Series("Analog 34").Points.Clear()
        Chart.Series("Analog 41").Points.Clear()
        Chart.Series("Analog 42").Points.Clear()
        Chart.Series("Analog 43").Points.Clear()
        Chart.Series("Analog 44").Points.Clear()
        Chart.Series("Analog 51").Points.Clear()
        Chart.Series("Analog 52").Points.Clear()
        Chart.Series("Analog 53").Points.Clear()
        Chart.Series("Analog 54").Points.Clear()
        Chart.Series("Analog 61").Points.Clear()
        Chart.Series("Analog 62").Points.Clear()
        Chart.Series("Analog 63").Points.Clear()
        Chart.Series("Analog 64").Points.Clear()

    End Sub

    ''' <summary>
    ''' Runs with the current profile status. It first makes the buttons match RunState, then, once
    ''' per start, resets the graph. LastRunState gates that reset: it becomes 1 at the end of the
    ''' block, so later calls while status is "Running" skip it until LastRunState changes.
    ''' </summary>
    Public Sub InitializeGraph(profileStatus As String, chartAreas As DataVisualization.Charting.ChartArea, chart As DataVisualization.Charting.Chart)
        ' RunState 1 with any status other than "Running" clicks start, and RunState 3 with any
        ' status other than "Paused" clicks pause.
        If RunState = 1 And profileStatus <> "Running" Then
            ButtonStartProfile.PerformClick()
        End If
        If RunState = 3 And profileStatus <> "Paused" Then
            ButtonPauseProfile.PerformClick()
            ' If the status is still "Running" in this same call, LastRunState 3 passes the check
            ' below, so the graph reset runs straight after the pause click.
            LastRunState = 3
            RemotePauseFlag = True
        End If

        If LastRunState <> 1 And profileStatus = "Running" Then 'Only Run once when profile statred

            ' BatchRunFlag selects mode 1; only mode 0 lets UpdateTrackBar show the slider.
            If SetupInfoTemp.BatchRunFlag Then
                GraphMode = 1
                SwitchGraphMode(1)
            Else
                GraphMode = 0
                SwitchGraphMode(0)
            End If
            StartTime1 = Now()
            ' This start text stays on MinTimeLbl until UpdateTrackBar overwrites it once the
            ' series reaches 451 points.
            MinTimeLbl.Text = "Start: " & StartTime1.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")
            ' The index, the time list and the axis custom labels are reset together, so time
            ' lookups for the new run start from empty.
            DataPointIndex = 0 ' Reset the index
            DataPointTimes.Clear() ' Clear previous times
            ' Clear previous custom labels and mappings
            chartAreas.AxisX.CustomLabels.Clear()

            ' Clear the graph before starting new data
            ClearGraph(chart)
            GraphStopFlag = True

            ' Scanwork yang akan ditampilkan pada alarm group box (grp bx permukaan chart atas)
            Dim bLocation As Integer = AlarmGrpBx.Location.X
            Dim cLocation As Integer = AlarmGrpBx.Location.Y

            ' BatchGrpBx takes the same screen position as AlarmGrpBx.
            BatchGrpBx.Location = New Point(bLocation, cLocation)

            ' Each BatchInfo row gives a caption in column 0 and a value in column 1. Up to eight
            ' rows map in order onto ScanLbl1 to ScanLbl8.
            If Me.BatchInfo.Rows.Count > 0 Then
                Dim dataRowCollection = Me.BatchInfo.Rows
                Dim scanLabels() As System.Windows.Forms.Label = {ScanLbl1, ScanLbl2, ScanLbl3, ScanLbl4, ScanLbl5, ScanLbl6, ScanLbl7, ScanLbl8}
                Dim isVisible = False

                ' With 3 rows the loop covers indexes 0 to 2; with 12 rows it stops at 7.
                For rIndex As Integer = 0 To Math.Min(7, dataRowCollection.Count - 1)
                    ' A DBNull cell converts to an empty string and is skipped. A skipped label
                    ' keeps the text it had before.
                    If Not String.IsNullOrEmpty(dataRowCollection(rIndex)(1).ToString()) Then
                        If rIndex = 0 Then ' Special handling for the first row (Operator)
                            scanLabels(rIndex).Text = "Operator: " & dataRowCollection(rIndex)(1).ToString()
                        ElseIf rIndex = 1 Then ' Special handling for the second scan item (ScanLbl2)
                            scanLabels(rIndex).Text = "Unload Operator: " & dataRowCollection(rIndex)(1).ToString()
                        Else
                            ' Rows from the third onward show the caption followed by the value,
                            ' separated by a space.
                            scanLabels(rIndex).Text = dataRowCollection(rIndex)(0).ToString() & " " & dataRowCollection(rIndex)(1).ToString()
                        End If

                        isVisible = True
                    End If
                Next

                ' The group box appears only if at least one of the rows read had a non-empty
                ' value.
                BatchGrpBx.Visible = isVisible  ' To hide Scan GroupBox
            Else
                BatchGrpBx.Visible = False  ' To hide Scan GroupBox right away if (read only)
            End If
            GraphStatLbl.Text = "Trending"
            GraphStatLbl.BackColor = Color.Lime
            ' Mode 1, or mode 0 without TrendRunFlag, shows the start time with the stop time
            ' hidden. Otherwise the time labels are hidden and only the pause button is offered.
            If GraphMode = 1 Or (GraphMode = 0 And SetupInfoTemp.TrendRunFlag = False) Then
                ' This reads the clock again instead of using StartTime1, so the two times can
                ' differ slightly.
                StartTimeValue.Text = Format(DateTime.Now, DataLogSettingsTemp.DateFormat & " HH:mm:ss")
                StartTimeValue.Visible = True
                StopTimeValue.Visible = False
                TrendStartLbl.Visible = True
                TrendStopLbl.Visible = True
            Else
                StartTimeValue.Visible = False
                StopTimeValue.Visible = False
                TrendStartLbl.Visible = False
                TrendStopLbl.Visible = False
                PauseBtn.Visible = True
                PlayBtn.Visible = False
            End If
            LastRunState = 1
        End If
    End Sub
    ''' <summary>
    ''' Copies RunState into LastRunState for values 1 to 6; any other value leaves LastRunState
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateLastRunState()
        ' Update LastRunState based on the current RunState value
        Select Case RunState
            Case 1
                LastRunState = 1
            Case 2
                LastRunState = 2
            Case 3
                LastRunState = 3
            Case 4
                LastRunState = 4
            Case 5
                LastRunState = 5
            Case 6
                LastRunState = 6
            Case Else
                ' Optionally log or handle unexpected RunState values.
        End Select
    End Sub

    ''' <summary>
    ''' Welford's one-pass sample standard deviation, dividing by n−1. Arrays of length 0 or 1
    ''' return 0. Example with {2,4,6}: the means run 2, 3, 4 and the sum runs 0, 2, 8, so the
    ''' result is sqrt(8/2) = 2.
    ''' </summary>
    Public Shared Function StandardDeviation(ByVal data As Double()) As Double
        If data.Length <= 1 Then
            Return 0
        End If

        Dim mean As Double = 0.0
        Dim sum As Double = 0.0

        Dim delta As Double
        For i As Integer = 0 To data.Length - 1
            delta = data(i) - mean
            mean += delta / (i + 1)
            sum += delta * (data(i) - mean)
        Next
        Return Math.Sqrt(sum / (data.Length - 1))
    End Function

    ''' <summary>
    ''' Picks the tolerance window that matches this control's Name, from ControlMain1 to
    ''' ControlMain20, sets its title and shows it; any other name does nothing.
    ''' </summary>
    Private Sub ToleranceMenuItem_Click(sender As Object, e As EventArgs) Handles ToleranceMenuItem.Click
        Select Case Me.Name
            Case "ControlMain1"
                ITolerance1.Text = "Tolerance 1"
                ITolerance1.Show()
            Case "ControlMain2"
                ITolerance2.Text = "Tolerance 2"
                ITolerance2.Show()
            Case "ControlMain3"
                ITolerance3.Text = "Tolerance 3"
                ITolerance3.Show()
            Case "ControlMain4"
                ITolerance4.Text = "Tolerance 4"
                ITolerance4.Show()
            Case "ControlMain5"
                ITolerance5.Text = "Tolerance 5"
                ITolerance5.Show()
            Case "ControlMain6"
                ITolerance6.Text = "Tolerance 6"
                ITolerance6.Show()
            Case "ControlMain7"
                ITolerance7.Text = "Tolerance 7"
                ITolerance7.Show()
            Case "ControlMain8"
                ITolerance8.Text = "Tolerance 8"
                ITolerance8.Show()
            Case "ControlMain9"
                ITolerance9.Text = "Tolerance 9"
                ITolerance9.Show()
            Case "ControlMain10"
                ITolerance10.Text = "Tolerance 10"
                ITolerance10.Show()
            Case "ControlMain11"
                ITolerance11.Text = "Tolerance 11"
                ITolerance11.Show()
            Case "ControlMain12"
                ITolerance12.Text = "Tolerance 12"
                ITolerance12.Show()
            Case "ControlMain13"
                ITolerance13.Text = "Tolerance 13"
                ITolerance13.Show()
            Case "ControlMain14"
                ITolerance14.Text = "Tolerance 14"
                ITolerance14.Show()
            Case "ControlMain15"
                ITolerance15.Text = "Tolerance 15"
                ITolerance15.Show()
            Case "ControlMain16"
                ITolerance16.Text = "Tolerance 16"
                ITolerance16.Show()
            Case "ControlMain17"
                ITolerance17.Text = "Tolerance 17"
                ITolerance17.Show()
            Case "ControlMain18"
                ITolerance18.Text = "Tolerance 18"
                ITolerance18.Show()
            Case "ControlMain19"
                ITolerance19.Text = "Tolerance 19"
                ITolerance19.Show()
            Case "ControlMain20"
                ITolerance20.Text = "Tolerance 20"
                ITolerance20.Show()
        End Select
    End Sub

End Class
