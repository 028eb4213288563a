' Configures the X axis of Chart1 for live trend and batch or historical views, and handles two
' buttons: one clears the chart's named series and one toggles event 1 through ComPort.
' ConfigureChartAndXAxis is the central routine. It reads the active series' point count, chooses
' a fixed live scale, a scrolling live scale or a batch scale, can reset the live-session
' counters, and stores the point count and modes in static locals at the end. The smaller helpers
' size labels, round intervals, align label starts and set plot margins. The event handler writes
' a register, polls ComPort.IsBusy against MainStartup.TimeoutCount, calls UpdateOnce, and retries
' once when the result is 10.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl


#Region "Form Declarations"
#End Region


#Region "IO Declarations Before Program Run"
#End Region

    ''' <summary>
    ''' Configures chart X-Axis scaling and intervals.
    ''' Preserves F4 zoom when it's active.
    ''' </summary>
    ''' <param name="forceReconfigure">Force reconfiguration even if cached (use sparingly)</param>
    Public Sub ConfigureChartAndXAxis(Optional forceReconfigure As Boolean = False)
        ' Every failure inside is swallowed by the empty Catch, so a bad chart state leaves the
        ' axis as it was and nothing reaches the caller.
        Try
            ' CRITICAL: If user is manually zooming with F4, don't reconfigure
            If manualZoomMode AndAlso Not forceReconfigure Then
                Return  ' Exit immediately - preserve zoom
            End If

            ' Every later step indexes ChartAreas(0), so a chart with no area ends the call here.
            If Chart1 Is Nothing OrElse Chart1.ChartAreas.Count = 0 Then Exit Sub

            ' VB Static locals in an instance method keep their value per control instance between
            ' calls. The -1 and empty starting values make the first comparison always count as a
            ' change.
            Static _lastConfiguredPointCount As Integer = -1
            Static _lastDynMode As String = ""
            Static _lastGraphMode As Integer = -1

            ' Get active series BEFORE any drawing
            Dim activeSeriesIndex As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
            ' -1 from Find.ActiveSeries means no series qualifies; the index is then used directly
            ' against Chart1.Series below, so this guard keeps it in range.
            If activeSeriesIndex = -1 Then Exit Sub

            ' Calculate required interval and mode
            Dim currentPointCount As Integer = 0
            If Chart1.Series.Count > 0 Then
                ' Only the active series sets the count. Other series may hold a different number
                ' of points.
                currentPointCount = Chart1.Series(activeSeriesIndex).Points.Count
            End If

            Dim dynMode As String
            ' The 500-point limit here matches the split between the fixed and scrolling live
            ' layouts below. For example, 500 points gives TREND_CUSTOM and 501 points gives
            ' TREND_AUTO.
            If GraphMode = 0 Then
                dynMode = If(currentPointCount <= 500, "TREND_CUSTOM", "TREND_AUTO")
            Else
                dynMode = "BATCH_CUSTOM"
            End If

            ' Check whether something changed since the last configuration
            Dim needsReconfigure As Boolean = forceReconfigure OrElse _lastConfiguredPointCount <> currentPointCount OrElse _lastDynMode <> dynMode OrElse _lastGraphMode <> GraphMode

            ' DO FULL CONFIGURATION
            With Chart1.ChartAreas(0)
                ' ElementPosition values are percentages. The area fills 90% of the chart, and the
                ' inner plot is inset 10% from the left and uses 60% of the area's height, which
                ' leaves room for the labels below. AdjustChartAreaForLabels writes the same two
                ' properties, so whichever runs last decides the layout.
                .Position = New ElementPosition(5, 5, 90, 90)
                .InnerPlotPosition = New ElementPosition(10, 5, 80, 60)
            End With

            With Chart1.ChartAreas(0).AxisX
                .Enabled = AxisEnabled.True
                .LineColor = Color.Black
                .LineWidth = 2
                .IsMarginVisible = True
                ' NaN lets the chart choose where the axis crosses instead of pinning it to a
                ' value.
                .Crossing = Double.NaN

                ' Configure axis based on mode
                If GraphMode = 0 Then ' Live View Mode
                    ' Live view has two phases. Up to 500 points the axis is a fixed
                    ' 0..MaxDisplayPoints scale; above that the scrolling layout applies.
                    If currentPointCount <= 500 Then
                        ' NO DATA or LOADING PHASE: Set up complete fixed scale
                        If forceReconfigure OrElse currentPointCount = 0 Then
                            ' Reset counters for new graph session
                            DataPointIndex = 0
                            ' This reset runs only on a forced call or an empty active series. A
                            ' new live session therefore starts with index 0, no stored times and
                            ' a cleared chart before any point is added.
                            DataPointTimes.Clear()

                            ClearGraph(Chart1)  ' Clear before adding data
                            'Reset StopFlag
                            GraphStopFlag = True
                        End If

                        ' Set axis configuration properties if needed
                        .IntervalType = DateTimeIntervalType.Number
                        ' Interval 0 hands spacing back to the chart's automatic logic; only the
                        ' tick marks get explicit intervals below.
                        .Minimum = 0
                        .Maximum = MaxDisplayPoints
                        .Interval = 0
                        .LabelStyle.Interval = 0
                        .LabelStyle.IntervalOffset = 0
                        .LabelStyle.Format = ""

                        ' The minor ticks are one fifth of this interval. For example, an optimal
                        ' interval of 50 puts a minor tick every 10.
                        Dim optimalInterval = CalculateOptimalInterval()

                        ' Configure tick marks
                        .MajorTickMark.Enabled = True
                        .MajorTickMark.Interval = optimalInterval
                        .MajorTickMark.IntervalOffset = 0
                        .MajorTickMark.IntervalType = DateTimeIntervalType.Number
                        .MajorTickMark.Size = 1
                        .MinorTickMark.Enabled = True
                        .MinorTickMark.Interval = optimalInterval / 5.0
                        .MinorTickMark.IntervalOffset = 0
                        .MinorTickMark.IntervalType = DateTimeIntervalType.Number
                        .MinorTickMark.Size = 0.5

                    Else
                        ' SCROLLING PHASE: Fixed range, same interval as above
                        .CustomLabels.Clear()

                        ' Fixed maximum that never changes - ensure data stays in place
                        Dim maxDisplayPointsNow As Integer = 8
                        ' The divisor is fixed at 8, so the interval grows with the data: 1000
                        ' points gives Ceiling(125) = 125.
                        Dim effectiveMaxDisplay = maxDisplayPointsNow

                        ' Configure major tick marks with calculated scaling
                        Dim scaledMajorInterval = Math.Max(1, Math.Ceiling(currentPointCount / effectiveMaxDisplay))
                        ' The floor of 80 wins for smaller counts. For example, 600 points gives
                        ' Ceiling(75) = 75, which is raised to 80.
                        scaledMajorInterval = Math.Max(scaledMajorInterval, 80)
                        .MajorTickMark.Enabled = True
                        .MajorTickMark.Interval = scaledMajorInterval
                        .MajorTickMark.IntervalOffset = 0
                        .MajorTickMark.IntervalType = DateTimeIntervalType.Number
                        .MajorTickMark.Size = 1

                        ' Configure labels using the same interval
                        .LabelStyle.Interval = scaledMajorInterval
                        .LabelStyle.Format = ""
                        .LabelStyle.IntervalOffset = 0
                        .LabelStyle.IntervalType = DateTimeIntervalType.Number

                        ' Configure minor tick marks
                        .MinorTickMark.Enabled = True
                        ' With the major interval of 80, minor ticks fall every 20.
                        .MinorTickMark.Interval = scaledMajorInterval / 4
                        .MinorTickMark.IntervalOffset = 0
                        .MinorTickMark.IntervalType = DateTimeIntervalType.Number
                        .MinorTickMark.Size = 0.5

                        ' Set axis range - align max to be a multiple of the major tick interval
                        .Minimum = 0
                        ' The maximum is rounded up to a whole number of major intervals. For
                        ' example, a MaxDisplayPoints of 450 with an interval of 80 gives
                        ' Ceiling(5.625) * 80 = 480.
                        .Maximum = Math.Ceiling(MaxDisplayPoints / scaledMajorInterval) * scaledMajorInterval

                    End If
                Else ' Batch Mode or Historical View Mode
                    ' Configure axis properties first for batch mode
                    .IntervalType = DateTimeIntervalType.Number
                    .Minimum = 0
                    ' The range keeps 50 points of headroom and never goes below 100. For example,
                    ' 30 points gives a maximum of 100 and 700 points gives 750.
                    .Maximum = Math.Max(currentPointCount + 50, 100)
                    .Interval = 0
                    .LabelStyle.Interval = 0
                    .LabelStyle.IntervalOffset = 0
                    .LabelStyle.Format = ""

                    ' Simple tick configuration for batch/historical mode
                    Dim tickInterval As Double
                    ' The tick spacing steps up with the point count: 10 up to 100 points, 50 up
                    ' to 500, and 100 up to 1000.
                    If currentPointCount <= 100 Then
                        tickInterval = 10
                    ElseIf currentPointCount <= 500 Then
                        tickInterval = 50
                    ElseIf currentPointCount <= 1000 Then
                        tickInterval = 100
                    Else
                        ' Above 1000 points the spacing is a tenth of the count. For example, 2500
                        ' points gives a major tick every 250 and a minor tick every 50.
                        tickInterval = Math.Max(100, currentPointCount / 10.0)
                    End If

                    .MajorTickMark.Enabled = True
                    .MajorTickMark.Interval = tickInterval
                    .MajorTickMark.IntervalOffset = 0
                    .MajorTickMark.IntervalType = DateTimeIntervalType.Number
                    .MajorTickMark.Size = 1
                    .MinorTickMark.Enabled = True
                    .MinorTickMark.Interval = tickInterval / 5.0
                    .MinorTickMark.IntervalOffset = 0
                    .MinorTickMark.IntervalType = DateTimeIntervalType.Number
                    .MinorTickMark.Size = 0.5
                End If

                ' Label configuration
                .LabelStyle.Enabled = True
                .LabelStyle.IntervalType = DateTimeIntervalType.Number
                .LabelStyle.IsEndLabelVisible = True
                .LabelStyle.IsStaggered = False
                ' A new Font is created only when the current one differs in name, size or style.
                ' Repeated calls then keep the existing Font object instead of replacing it each
                ' time.
                If .LabelStyle.Font Is Nothing OrElse .LabelStyle.Font.OriginalFontName <> "Microsoft Sans Serif" OrElse .LabelStyle.Font.SizeInPoints <> 8 OrElse .LabelStyle.Font.Style <> FontStyle.Regular Then .LabelStyle.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
                ' Auto-fit is switched off and both font limits are pinned at 8. This keeps the
                ' chart from shrinking or wrapping labels as density changes.
                .IsLabelAutoFit = False
                .LabelAutoFitStyle = LabelAutoFitStyles.None
                .LabelStyle.TruncatedLabels = False
                .LabelAutoFitMinFontSize = 8
                .LabelAutoFitMaxFontSize = 8

                ' Grid configuration
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.LightGray
                .MajorGrid.Interval = 0 ' Use tick marks
                .MajorGrid.IntervalOffset = 0

                ' Final label interval adjustment for density - USE SERIES POINT COUNT
                Dim seriesPointCount As Integer = 0
                ' This count comes from the first enabled series that has points, which need not
                ' be the active series used above.
                If Chart1.Series.Count > 0 Then
                    For Each tempSeries As Series In Chart1.Series
                        If tempSeries.Enabled AndAlso tempSeries.Points.Count > 0 Then
                            seriesPointCount = tempSeries.Points.Count
                            Exit For
                        End If
                    Next
                End If

                If seriesPointCount > 0 Then
                    ' More reasonable label spacing: roughly every 1/7 of total points
                    Dim labelSpacing As Double = Math.Max(1, Math.Ceiling(seriesPointCount / 7.0))
                    ' This overrides every earlier LabelStyle.Interval, including the
                    ' scrolling-phase value, and aims for about seven labels. For example, 350
                    ' points gives Ceiling(50) = 50. With no points the mode-specific value stays.
                    .LabelStyle.Interval = labelSpacing
                    .LabelStyle.IntervalType = DateTimeIntervalType.Number
                End If
            End With

            ' Invalidate only queues a repaint. A forced call also runs Update, which paints
            ' synchronously so the new scale appears before this method returns.
            Chart1.Invalidate()

            ' Force immediate update for reconfiguration
            If forceReconfigure Then
                Chart1.Update()
            End If

            ' Cache current values
            _lastConfiguredPointCount = currentPointCount
            ' These values are written only after a successful pass, so an exception leaves the
            ' previous cache in place.
            _lastDynMode = dynMode
            _lastGraphMode = GraphMode

        Catch ex As Exception
            ' Handle error silently to prevent UI disruption
        End Try
    End Sub

    ''' <summary>
    ''' Calculates the label width required on the X-axis
    ''' </summary>
    Private Function CalculateEnhancedLabelWidth(axisRange As Double, labelInterval As Integer,
                                             graphMode As Integer, useAngledLabels As Boolean) As Double
        ' The width is a base of 12 or a range of one eighth, whichever is larger, scaled by mode
        ' (1.2 outside live view), interval (at least 0.8, growing as interval/50) and angle (0.7
        ' for angled labels). For example, range 400, interval 100, live, flat: Max(12, 50) * 1 *
        ' 2 * 1 = 100.
        Try
            ' Base character width (pixels) - smaller for numeric labels
            Dim baseCharWidth As Double = 12

            ' Calculate relative scale factor (smaller for tight ranges)
            Dim relativeScale As Double = axisRange / 8.0

            ' Mode-specific adjustments
            Dim modeAdjustment As Double = If(graphMode = 0, 1.0, 1.2)

            ' Interval adjustment - labels get wider with larger intervals
            Dim intervalAdjustment As Double = Math.Max(0.8, labelInterval / 50.0)

            ' For angled labels, reduce required width
            Dim angleAdjustment As Double = If(useAngledLabels, 0.7, 1.0)

            ' Calculate required width using multiple factors
            Dim calculatedWidth As Double =
            Math.Max(baseCharWidth, relativeScale) *
            modeAdjustment * intervalAdjustment * angleAdjustment

            ' Apply reasonable limits
            Dim minWidth As Double = Math.Max(If(useAngledLabels, 6, 8), axisRange / 50.0)
            ' Flat labels may use a third of the range and angled labels a fifth. In the example
            ' above, the cap is 133.3, so the result stays 100.
            Dim maxWidth As Double = axisRange / If(useAngledLabels, 5, 3)

            ' When the range is small the cap can drop below the floor. For example, range 12
            ' gives a cap of 4 against a floor of 8, and the outer Max then returns the floor of
            ' 8.
            Return Math.Max(minWidth, Math.Min(maxWidth, calculatedWidth))
        Catch ex As Exception
            ' Safe fallback
            Return Math.Max(If(useAngledLabels, 6, 8), axisRange / 20.0) ' Max 5 points wide
        End Try
    End Function

    ''' <summary>
    ''' Rounds a value to a "nice" interval for cleaner label display
    ''' </summary>
    Private Function RoundToNiceInterval(rawInterval As Integer) As Integer
        ' Round to nice numbers for better readability
        If rawInterval <= 1 Then Return 1
        ' Values of 1 or less, including zero and negatives, return 1. The steps then jump to 5,
        ' 10, 20, 50 and 100.
        If rawInterval <= 5 Then Return 5
        If rawInterval <= 10 Then Return 10
        If rawInterval <= 20 Then Return 20
        If rawInterval <= 50 Then Return 50
        If rawInterval <= 100 Then Return 100
        ' The / operator divides as Double, so the Ceiling rounds up. For example, 101 gives 150
        ' and 137 gives 150.
        Return CInt(Math.Ceiling(rawInterval / 50.0)) * 50 ' Round up to a multiple of 50 for larger values
    End Function

    ''' <summary>
    ''' Finds the optimal starting point for label positioning to avoid clustering
    ''' </summary>
    Private Function GetOptimalStartPosition(startIndex As Integer, interval As Integer) As Integer
        ' Try to align with round numbers when possible
        Dim alignedStart As Integer = startIndex
        ' An interval of 1 or less returns startIndex unchanged.
        If interval > 1 Then
            ' Align to interval boundaries when possible
            alignedStart = CInt(Math.Ceiling(startIndex / interval)) * interval
        End If
        ' The start is rounded up to the next multiple of the interval, using Double division. For
        ' example, start 23 with interval 10 gives 30, and start 40 stays 40.
        Return Math.Max(startIndex, alignedStart)
    End Function

    ''' <summary>
    ''' Consolidated method to adjust chart area for labels
    ''' </summary>
    Private Sub AdjustChartAreaForLabels(useAngledLabels As Boolean)
        Try
            With Chart1.ChartAreas(0)
                ' Angled labels get a shorter chart area (80 against 85) and a shorter inner plot
                ' (60 against 70), which leaves more room below the axis. The top inset is 10 in
                ' both cases, where ConfigureChartAndXAxis uses 5.
                If useAngledLabels Then
                    ' More bottom space for angled labels
                    .Position = New ElementPosition(5, 5, 90, 80)
                    .InnerPlotPosition = New ElementPosition(10, 10, 80, 60)
                Else
                    .Position = New ElementPosition(5, 5, 90, 85)
                    .InnerPlotPosition = New ElementPosition(10, 10, 80, 70)
                End If
            End With
        Catch ex As Exception
            ' Handle error silently
        End Try
    End Sub

    ''' <summary>
    ''' A length equal to or below value.Length returns the first length characters. A negative
    ''' length makes Substring throw ArgumentOutOfRangeException, and a Nothing value throws on
    ''' value.Length.
    ''' </summary>
    Public Function Truncate(value As String, length As Integer) As String
        If length > value.Length Then
            Return value
        Else
            Return value.Substring(0, length)
        End If
    End Function

    Private Sub ClearTrendBtn_Click(sender As Object, e As EventArgs) Handles ClearTrendBtn.Click
        ' Runs before the confirmation prompt, so it executes even when the user answers No.
        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor,
                        SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to clear the graph?  All data will be lost on the graph", MsgBoxStyle.YesNo, "Clear Trend")
        If result <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            ' ProgramTrackBar is raised before DoubleTrackBar1 is reset. Minimum is set first,
            ' then the left thumb, then Maximum, then the right thumb, giving a 0..450 range with
            ' thumbs at 1 and 450. Any failure here is swallowed and the series are still cleared.
            ProgramTrackBar = True
            DoubleTrackBar1.Minimum = 0
            DoubleTrackBar1.ValueLeft = 1
            DoubleTrackBar1.Maximum = 450
            DoubleTrackBar1.ValueRight = 450
        Catch ex As Exception
        End Try
        ' Each series is looked up by name outside any Try, so a name missing from Chart1.Series
        ' raises an exception and skips the remaining clears. Only point collections are emptied;
        ' axis settings and the live-session counters are left as they are.
        Chart1.Series("Zone 1").Points.Clear()
        Chart1.Series("Zone 2").Points.Clear()
        Chart1.Series("Zone 3").Points.Clear()
        Chart1.Series("Zone 4").Points.Clear()
        Chart1.Series("Zone 5").Points.Clear()
        Chart1.Series("Zone 6").Points.Clear()
        Chart1.Series("PID 1 Heat PWR").Points.Clear()
        Chart1.Series("PID 1 Cool PWR").Points.Clear()
        Chart1.Series("PID 2 Heat PWR").Points.Clear()
        Chart1.Series("PID 2 Cool PWR").Points.Clear()
        Chart1.Series("PID 3 Heat PWR").Points.Clear()
        Chart1.Series("PID 3 Cool PWR").Points.Clear()
        Chart1.Series("PID 4 Heat PWR").Points.Clear()
        Chart1.Series("PID 4 Cool PWR").Points.Clear()
        Chart1.Series("Limit 1").Points.Clear()
        Chart1.Series("Limit 2").Points.Clear()
        Chart1.Series("Current Setpoint").Points.Clear()
        Chart1.Series("PID 1 Setpoint").Points.Clear()
        Chart1.Series("PID 2 Setpoint").Points.Clear()
        Chart1.Series("PID 3 Setpoint").Points.Clear()
        Chart1.Series("PID 4 Setpoint").Points.Clear()
        Chart1.Series("High Band").Points.Clear()
        Chart1.Series("Low Band").Points.Clear()
        Chart1.Series("Current Setpoint 2").Points.Clear()
        Chart1.Series("High Band 2").Points.Clear()
        Chart1.Series("Low Band 2").Points.Clear()
        Chart1.Series("PID 1 Current SP").Points.Clear()
        Chart1.Series("PID 2 Current SP").Points.Clear()
        Chart1.Series("PID 3 Current SP").Points.Clear()
        Chart1.Series("PID 4 Current SP").Points.Clear()
        Chart1.Series("Analog 11").Points.Clear()
        Chart1.Series("Analog 12").Points.Clear()
        Chart1.Series("Analog 13").Points.Clear()
        Chart1.Series("Analog 14").Points.Clear()
        Chart1.Series("Analog 21").Points.Clear()
        Chart1.Series("Analog 22").Points.Clear()
        Chart1.Series("Analog 23").Points.Clear()
        Chart1.Series("Analog 24").Points.Clear()
        Chart1.Series("Analog 31").Points.Clear()
        Chart1.Series("Analog 32").Points.Clear()
        Chart1.Series("Analog 33").Points.Clear()
        Chart1.Series("Analog 34").Points.Clear()
        Chart1.Series("Analog 41").Points.Clear()
        Chart1.Series("Analog 42").Points.Clear()
        Chart1.Series("Analog 43").Points.Clear()
        Chart1.Series("Analog 44").Points.Clear()
        Chart1.Series("Analog 51").Points.Clear()
        Chart1.Series("Analog 52").Points.Clear()
        Chart1.Series("Analog 53").Points.Clear()
        Chart1.Series("Analog 54").Points.Clear()
        Chart1.Series("Analog 61").Points.Clear()
        Chart1.Series("Analog 62").Points.Clear()
        Chart1.Series("Analog 63").Points.Clear()
        Chart1.Series("Analog 64").Points.Clear()
    End Sub

    Private Sub EventBtn1_Click(sender As Object, e As EventArgs) Handles EventBtn1.Click
        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor,
                        SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The toggle is allowed when setup is not read-only, or on channel 20 even when it is. Or
        ' evaluates both sides.
        If SetupInfoTemp.ReadOnly1 = False Or SetupInfoTemp.F4ChannelNumber = 20 Then
            If DataTimer.Enabled = True Then
                ' A user note is logged only while DataTimer runs. Line feeds in the event text
                ' become spaces so the note stays on one line.
                AddUser.Note(SetupInfoTemp.EventText1.Replace(vbLf, " ") + " Changed by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            End If
            ' The audit text is chosen from the caption before it flips below.
            If EventBtn1.Text = "ON" Then
                AddAudit.Controller(Me, "NA", "NA", "Event 1 Set On", SetupInfoTemp, DataLogSettingsTemp)
            Else
                AddAudit.Controller(Me, "NA", "NA", "Event 1 Set Off", SetupInfoTemp, DataLogSettingsTemp)
            End If
            ' Channel 0, or a channel strictly between 9 and 11, adds RuiOffset to the event
            ' address. Every other channel writes Event1Addr as is.
            If SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, Event1Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                If EventBtn1.Text = "ON" Then
                    ' The register value is set after the preset is queued. The caption then
                    ' flips, with ForestGreen marking ON and black marking OFF.
                    ComPort.set_Register(0, 0, 62)
                    EventBtn1.Text = "OFF"
                    EventBtn1.ForeColor = Color.Black
                Else
                    ComPort.set_Register(0, 0, 63)
                    EventBtn1.Text = "ON"
                    EventBtn1.ForeColor = Color.ForestGreen
                End If
            Else
                ' The same toggle without the offset uses the values 0 and 1 instead of 62 and 63.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, Event1Addr, MainStartup.UpdateRate0)
                If EventBtn1.Text = "ON" Then
                    ComPort.set_Register(0, 0, 0)
                    EventBtn1.Text = "OFF"
                    EventBtn1.ForeColor = Color.Black
                Else
                    ComPort.set_Register(0, 0, 1)
                    EventBtn1.Text = "ON"
                    EventBtn1.ForeColor = Color.ForestGreen
                End If
            End If
            ' Each wait loop spins without sleeping for up to MainStartup.TimeoutCount checks of
            ' IsBusy(0). On the last check it shows a numbered error and sets CommError, which
            ' ends this loop and the later ones at once.
            Dim iTimerCounts As Integer = 0
            Do While ComPort.IsBusy(0) And iTimerCounts < MainStartup.TimeoutCount And Me.CommError = False
                iTimerCounts = iTimerCounts + 1
                If iTimerCounts = MainStartup.TimeoutCount Then
                    MessageBox.Show("27-Communications Error, Please check serial port settings, Ethernet IP Address and or restart PC")

                    Me.CommError = True
                End If
            Loop
            ' Any exit before the limit clears CommError. Because a CommError already True skips
            ' the loop with the count at 0, this line also clears an earlier error.
            If iTimerCounts < MainStartup.TimeoutCount Then
                Me.CommError = False
            End If
            ' UpdateOnce starts the actual transfer, and the second wait then covers that
            ' exchange.
            ComPort.UpdateOnce(0)
            iTimerCounts = 0
            Do While ComPort.IsBusy(0) And iTimerCounts < MainStartup.TimeoutCount And Me.CommError = False
                iTimerCounts = iTimerCounts + 1
                If iTimerCounts = MainStartup.TimeoutCount Then
                    MessageBox.Show("28-Communications Error, Please check serial port settings, Ethernet IP Address and or restart PC")

                    Me.CommError = True
                End If
            Loop
            If iTimerCounts < MainStartup.TimeoutCount Then
                Me.CommError = False
            End If
            Dim iResult As Short
            ' A result of 0 ends the handler. 10 triggers the single retry below, and any other
            ' non-zero value is left alone.
            iResult = ComPort.GetResult(0)
            If iResult <> 0 Then
                If iResult = 10 Then 'If it failed, try once more
                    ' The retry repeats the same address choice inline, then runs UpdateOnce and
                    ' one more timed wait, with message 29 on timeout. No further retry follows.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, If(SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11), Event1Addr + SetupInfoTemp.RuiOffset, Event1Addr), MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    iTimerCounts = 0
                    Do While ComPort.IsBusy(0) And iTimerCounts < MainStartup.TimeoutCount And Me.CommError = False
                        iTimerCounts = iTimerCounts + 1
                        If iTimerCounts = MainStartup.TimeoutCount Then
                            MessageBox.Show("29-Communications Error, Please check serial port settings, Ethernet IP Address and or restart PC")

                            Me.CommError = True
                        End If
                    Loop
                    If iTimerCounts < MainStartup.TimeoutCount Then
                        Me.CommError = False
                    End If
                    iResult = ComPort.GetResult(0)
                End If
            End If
        End If
    End Sub

End Class
