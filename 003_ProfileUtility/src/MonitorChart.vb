' Plots up to 24 monitor readings against time and lets the user pause, zoom, page, annotate,
' print and save the trend as a PDF. Each ChartTimer tick reads 24 values from labels on the
' MonitorValues form. While the status label says "Paused" it buffers them; otherwise it plots the
' buffer and then the new reading as OLE-date points in the series "Monitor 1" to "Monitor 24".
' GraphMode 0 keeps a zoomed X window on the newest point and labels time with strip lines, while
' GraphMode 1 shows all data with the chart's own labels. Mouse handlers, Rewind and Forward
' change the same ScaleView that the tick later moves or resets.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Public Class MonitorChart
    Public Shared MinYAxisValue As String = ""
    Public Shared MaxYAxisValue As String = ""
    ''' <summary>
    ''' Holds the data point last hit-tested under the mouse. Its X value (an OLE date) and its
    ''' first Y value feed the hover labels and the text of a selected annotation.
    ''' </summary>
    Dim SelectedDataPoint As DataPoint
    Public IsLoaded As Boolean = False   ' Used for the control update timer
    ''' <summary>
    ''' Stays 0 until the first wheel event, which sets it to 1 after recording the Y range limits
    ''' below, so those limits are captured only once.
    ''' </summary>
    Dim MaxReached As Integer = 0
    ''' <summary>
    ''' Upper Y limit recorded from the visible Y maximum on the first wheel event. Zooming out with
    ''' the wheel past it, or past MinYAxisValue2, resets the zoom instead of widening the view.
    ''' Nothing in this class clears it, so the limit from the first wheel use stays for the life of
    ''' the form.
    ''' </summary>
    Public MaxYAxisValue2 As Double = 0.0
    ''' <summary>
    ''' Lower Y limit captured alongside MaxYAxisValue2. Both are recorded only while both are still
    ''' 0.
    ''' </summary>
    Public MinYAxisValue2 As Double = 0.0
    ''' <summary>
    ''' Top of the Y view set by the last wheel zoom-in, centred on the value under the cursor.
    ''' </summary>
    Public OldMaxy As Double = 0.0
    ''' <summary>
    ''' Bottom of the Y view set by the last wheel zoom-in. Together with OldMaxy it spans half of
    ''' the previously visible range.
    ''' </summary>
    Public OldMiny As Double = 0.0
    Dim FirstTime1 As Boolean = False
    Dim FirstTime2 As Boolean = False
    Dim FirstTime3 As Boolean = False
    Dim FirstTime4 As Boolean = False
    Dim FirstTime5 As Boolean = False
    Dim FirstTime6 As Boolean = False
    Dim FirstTime7 As Boolean = False
    Dim FirstTime8 As Boolean = False
    Dim FirstTime9 As Boolean = False
    Dim FirstTime10 As Boolean = False
    Dim FirstTime11 As Boolean = False
    Dim FirstTime12 As Boolean = False
    Dim FirstTime13 As Boolean = False
    Dim FirstTime14 As Boolean = False
    Dim FirstTime15 As Boolean = False
    Dim FirstTime16 As Boolean = False
    Dim FirstTime17 As Boolean = False
    Dim FirstTime18 As Boolean = False
    Dim FirstTime19 As Boolean = False
    Dim FirstTime20 As Boolean = False
    Dim FirstTime21 As Boolean = False
    Dim FirstTime22 As Boolean = False
    Dim FirstTime23 As Boolean = False
    Dim FirstTime24 As Boolean = False
    Dim isUserScrolling As Boolean = False
    Dim isUserZooming As Boolean = False
    Dim lastAutoScrollTime As DateTime = DateTime.Now
    ''' <summary>
    ''' Re-entrancy guard for HandleContinuousModeSafe. It is set on entry and cleared in the
    ''' Finally block, so a nested call made while one is running returns at once.
    ''' </summary>
    Dim isHandlingContinuousMode = False
    Dim lastContinuousModeCall As DateTime = DateTime.MinValue
    Dim lastRollingWindowUpdate As DateTime = DateTime.MinValue
    ''' <summary>
    ''' X position the continuous view was last moved to. Starting as NaN makes the first comparison
    ''' unequal, because NaN never equals any value, so the first follow always sets the position.
    ''' </summary>
    Dim lastWindowStartPosition As Double = Double.NaN
    ''' <summary>
    ''' True between a mouse press in the bottom 30 pixels of the chart and the matching release.
    ''' While it is true, the continuous view does not follow new data.
    ''' </summary>
    Dim userInteractingWithScrollBar As Boolean = False
    ''' <summary>
    ''' Time of the last scroll-bar press or release. Starting at DateTime.MinValue puts it far
    ''' beyond the 3-second hold-off, so the continuous view can move from the first tick.
    ''' </summary>
    Dim lastUserInteraction As DateTime = DateTime.MinValue
    Private currentTime As DateTime = DateTime.Now
    Private Chart2Accumulator As String
    Private Chart1Accumulator As String
    Private Time As String
    ''' <summary>
    ''' Screen position of the main form, read at load to place the MonitorValues window beside it.
    ''' </summary>
    Private MainStart As Point
    ''' <summary>
    ''' 0 means continuous mode and 1 means batch mode. The timer tick, ResetZoom, PlayBtn_Click,
    ''' AlwaysUseStripLineLabels and EnforceScrollBarPolicy all branch on it.
    ''' </summary>
    Private GraphMode As Integer = 0
    Private MaxTimeOld As Integer = 0
    Private MaxTime As Integer = 0
    Private StopWatch2 As New Stopwatch
    Private rs As New Resize
    ''' <summary>
    ''' One timestamped set of 24 readings kept while the trend is paused, so points taken during a
    ''' pause keep their own times when they are plotted later.
    ''' </summary>
    Private Structure ChartDataBuffer
        Public Timestamp As DateTime
        Public Values() As Double
        Public Sub New(newTimestamp As DateTime, newValues() As Double)
            Me.Timestamp = newTimestamp
            ' ReDim with an upper bound of 23 gives 24 slots, one per monitor series, whatever
            ' length the caller passes.
            ReDim Me.Values(23)
            ' Copies at most 24 values. A 10-element input fills slots 0 to 9 and leaves 10 to 23
            ' at 0, a longer input is cut at slot 23, an empty one copies nothing, and a Nothing
            ' array throws on Length.
            For i As Integer = 0 To Math.Min(23, newValues.Length - 1)
                Me.Values(i) = newValues(i)
            Next
        End Sub
    End Structure
    ''' <summary>
    ''' Readings taken while paused, oldest first. The next active tick plots them in order and
    ''' clears the list, and its length is held to maxDataPoints by dropping the oldest entry.
    ''' </summary>
    Private dataBuffer As New List(Of ChartDataBuffer)
    Private continuousWindowSize As Integer = 500
    ''' <summary>
    ''' Cap applied both to the paused buffer and to each monitor series. With 20000, adding the
    ''' 20001st point removes the oldest one.
    ''' </summary>
    Private maxDataPoints As Integer = 20000
    ''' <summary>
    ''' True from a left-button press on the chart until its release. During that time MouseMove
    ''' grows the selection rectangle instead of showing hover values, and Paint draws the
    ''' rectangle.
    ''' </summary>
    Private isSelecting As Boolean = False
    Private selectionStart As Point
    Private selectionEnd As Point
    ''' <summary>
    ''' Normalised drag rectangle in chart client pixels, with a positive width and height whichever
    ''' way the mouse moved.
    ''' </summary>
    Private selectionRectangle As Rectangle
    ''' <summary>
    ''' Cursor in effect before a drag selection switched it to a cross; it is put back on mouse
    ''' release.
    ''' </summary>
    Private originalCursor As System.Windows.Forms.Cursor
    ''' <summary>
    ''' Sets up the form in a fixed order. PreventCrashOnOpen, InitMonitor.Graph and
    ''' InitializeChartSafely run before ChartTimer is enabled, so the first tick finds empty series
    ''' and reset axes. IsLoaded turns true only after everything else has run.
    ''' </summary>
    Private Sub MonitorChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Resize window
        rs.FindAllControls(Me)
        rs.ResizeAllControls(Me, 1433, 872, MainStartup.NetworkTab.Size)
        ScaleGroupBox(Me.TrendControlGrpBx, 220, 162)

        'Scale Menu Text
        rs.ScaleAllItems(Me.MenuStrip2, MainStartup.fontScale)

        ' Prevent crash on first open
        PreventCrashOnOpen()

        ' Makes the chart control swallow its non-critical rendering exceptions instead of raising
        ' them.
        Chart1.SuppressExceptions = True
        MonitorValues.Show()
        MainStart = MainStartup.Location
        ' Places the MonitorValues window 1600 pixels to the right of and 55 pixels below the main
        ' form's top-left corner.
        MonitorValues.Location = New Point(MainStart.X + 1600, MainStart.Y + 55)
        InitMonitor.Graph(Me)

        'Setup Mode To Correct Setting
        If TrendMode.Text.Contains("Batch") Then
            ' The button text shows the current mode, so text containing "Batch" starts the form
            ' in batch mode and any other text in continuous mode.
            GraphMode = 1
        Else
            GraphMode = 0
        End If

        ' Use our new safe initialization
        InitializeChartSafely()
        'Add mouse down/up detection for scroll bar handling
        SetupScrollBarDetection()
        ' The extra MouseDown and MouseUp handlers wired just above run alongside Chart1_MouseDown
        ' and Chart1_MouseUp, so both handlers fire on each press and each release.
        Chart1.Invalidate()
        ' The timer starts last so that no tick reads or plots before the chart is reset.
        ChartTimer.Enabled = True
        IsLoaded = True
    End Sub
    Private Sub ScaleGroupBox(ByVal groupBox As GroupBox, ByVal groupWidth As Integer, ByVal groupHeight As Integer)
        ' Finds all the controls in the GroupBox
        rs.FindAllControls(groupBox)
        ' Resizes the controls in the GroupBox
        rs.ResizeAllGroupBoxControls(groupBox, groupWidth, groupHeight)
    End Sub
    Private Sub GraphSetupMenuItem_Click(sender As Object, e As EventArgs) Handles GraphSetupMenuItem.Click
        SetupMonitorGraph.Show()
    End Sub
    Private Sub MonitorValuesMenuItem_Click(sender As Object, e As EventArgs) Handles MonitorValuesMenuItem.Click
        ' A MonitorDevice of 0 is treated as no monitor device set up, so the values window is not
        ' shown.
        If MainStartup.Menus.MonitorDevice <> 0 Then
            MonitorValues.Show()
        Else
            MessageBox.Show("Please setup a Monitor Device First")
        End If
    End Sub
    ''' <summary>
    ''' Does two jobs. During a left-button drag that began on the chart, it only resizes the
    ''' selection rectangle. Otherwise it shows the time and value of the data point under the
    ''' cursor and rewrites the text of any selected annotation. Any exception in the hover path is
    ''' swallowed.
    ''' </summary>
    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove
        ' Handle selection rectangle drawing
        If isSelecting AndAlso e.Button = MouseButtons.Left Then
            selectionEnd = e.Location
            ' Create selection rectangle
            Dim x As Integer = Math.Min(selectionStart.X, selectionEnd.X)
            Dim y As Integer = Math.Min(selectionStart.Y, selectionEnd.Y)
            Dim rectWidth As Integer = Math.Abs(selectionEnd.X - selectionStart.X)
            Dim rectHeight As Integer = Math.Abs(selectionEnd.Y - selectionStart.Y)
            selectionRectangle = New Rectangle(x, y, rectWidth, rectHeight)
            ' Redraw the chart with selection rectangle
            Chart1.Invalidate()
            ' Returning here keeps the hover readout from updating mid-drag. The Invalidate just
            ' above makes Chart1_Paint draw the rectangle.
            Return
        End If
        ' Original mouse move code for tooltips
        Try
            ' The hover readout runs only on an enabled chart, and values are shown only when the
            ' hit test lands on a data point.
            If Chart1.Enabled = True Then
                Dim chartAreaX As Integer = Chart1.ChartAreas(0).Position.X
                Dim chartAreaY As Integer = Chart1.ChartAreas(0).Position.Y
                Dim chartWidth As Integer = Chart1.Width
                Dim chartHeight As Integer = Chart1.Height
                Dim centerX As Integer = chartAreaX + (chartAreaX + chartWidth) / 2
                Dim centerY As Integer = chartAreaY + chartHeight

                If e.X > chartAreaX And e.X < chartAreaX + chartWidth And
              e.Y > chartAreaY And e.Y < chartAreaY + chartHeight Then
                    Dim ht As HitTestResult = Chart1.HitTest(e.X, e.Y)
                    If Chart1.HitTest(e.X, e.Y) IsNot Nothing Then
                        ht = Chart1.HitTest(e.X, e.Y)
                    End If
                    Dim currentSeries As Series
                    ' Picks the first enabled series. That series only gates whether the readout
                    ' runs (it must have points); the value shown comes from whichever series the
                    ' hit test found.
                    For Each currentSeries In Chart1.Series
                        If currentSeries.Enabled Then
                            Exit For
                        End If
                    Next
                    If currentSeries.Points.Count > 0 And currentSeries.Enabled = True Then
                        If ht.PointIndex <= Chart1.Series(currentSeries.Name).Points.Count Then
                            SelectedDataPoint = Nothing

                            ' Only a hit on a data point updates the readout; a hit on any other
                            ' chart element leaves the last values showing.
                            If ht.ChartElementType = ChartElementType.DataPoint Then
                                SelectedDataPoint = CType(ht.Object, DataPoint)
                                MouseValueX.Visible = True
                                MouseValueY.Visible = True
                                MouseValueX.BringToFront()
                                MouseValueY.BringToFront()

                                ' X values are stored as OLE dates, so FromOADate turns the point
                                ' back into a clock time for the label.
                                Dim tempDateTime1 As DateTime = DateTime.FromOADate(SelectedDataPoint.XValue)
                                Dim TimeString As String = "Time: " + tempDateTime1.ToString("HH:mm:ss")
                                MouseValueX.Text() = TimeString
                                ' MAX 1 DECIMAL PLACE
                                Dim tempSingx As Double = Val(SelectedDataPoint.YValues(0))
                                MouseValueY.ForeColor = SelectedDataPoint.Color
                                MouseValueY.BringToFront()
                                ' A series with empty legend text is shown as a tolerance band;
                                ' any other series shows its legend text. Values show one decimal
                                ' place, so 12.345 reads "12.3".
                                If ht.Series.LegendText <> "" Then
                                    MouseValueY.Text() = ht.Series.LegendText & ":  " & String.Format("{0:n1}", tempSingx)
                                Else ' legendtext is empty assume tolerance band, show tolerance values
                                    MouseValueY.Text = "Tolerance Band: " & String.Format("{0:n1}", tempSingx)
                                End If

                                ' Select annotation Call back when series selected

                                Try
                                    ' Ties a selected annotation to the hovered point. The first
                                    ' loop moves the first selected annotation's anchor onto that
                                    ' point, and the second rewrites that annotation's text with
                                    ' the series name, value and time. The DirectCast needs a
                                    ' TextAnnotation; the callout and rectangle annotations
                                    ' created in this class both derive from it, and any other
                                    ' type throws into the empty Catch.
                                    If ht.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then

                                        ' Find and select the corresponding annotation
                                        Dim dp As DataPoint = Chart1.Series(ht.Series.Name).Points(ht.PointIndex)
                                        Dim callout As Annotation = Nothing

                                        ' Select annotation attached to this specific data point FIRST
                                        For Each annotation As Annotation In Chart1.Annotations
                                            If annotation.IsSelected Then
                                                callout = annotation
                                                ' FORCE Reassign Annotation to correct dataPoint
                                                callout.AnchorDataPoint = Chart1.Series(ht.Series.Name).Points(ht.PointIndex)
                                                Exit For
                                            End If
                                        Next

                                        For Each annotation As Annotation In Chart1.Annotations
                                            If annotation.IsSelected Then
                                                Dim mycallout As TextAnnotation = DirectCast(annotation, TextAnnotation)
                                                Dim tempDateTime As DateTime = DateTime.FromOADate(SelectedDataPoint.XValue)
                                                ' Builds text with a blank first and last line
                                                ' around the value and time, for example "Monitor 1:
                                                ' 23.4" and then "Time: 10:07:43". ResizeToContent
                                                ' then fits the annotation box to that text.
                                                mycallout.Text = vbCrLf & ht.Series.LegendText & ":  " & String.Format("{0:n1}", tempSingx) & vbCrLf & "Time: " & tempDateTime.ToString("HH:mm:ss") & vbCrLf
                                                callout.ResizeToContent()

                                                Exit For
                                            End If
                                        Next

                                        ' Redraws so the re-anchored and rewritten annotation
                                        ' shows at once.
                                        Chart1.Invalidate()
                                    Else
                                        Me.Cursor = Cursors.Default
                                    End If
                                Catch  ' Error
                                End Try

                            End If
                        End If
                    End If
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim callout As New RectangleAnnotation
        callout.BackColor = Color.White
        callout.ForeColor = Color.DarkGreen
        callout.IsMultiline = True
        callout.ToolTip = "rectangle annotation"
        callout.Width = 20
        callout.Height = 4
        callout.X = 50
        callout.Y = 50
        callout.AllowAnchorMoving = True
        callout.AllowMoving = True
        callout.AllowSelecting = True
        callout.AllowTextEditing = True
        callout.AllowResizing = True
        callout.Text = "Add Annotation"
        callout.Font = New Font("Arial", 12, FontStyle.Bold)
        Chart1.Annotations.Add(callout)
    End Sub

    ''' <summary>
    ''' Switches between continuous and batch mode and restarts the trend from empty. Buffered and
    ''' plotted points are dropped and the hover labels are cleared before the new mode is set up.
    ''' The button text is both the label and the record of the mode, so the text set below must
    ''' match the comparison exactly, line breaks included.
    ''' </summary>
    Private Sub TrendMode_Click(sender As Object, e As EventArgs) Handles TrendMode.Click
        ' STEP 1: COMPLETE RESET - Clear chart and make it suitable for mode switch

        ' 1. CLEAR EVERYTHING FIRST
        Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
        ' Drops readings held during a pause so none of them are flushed into the new mode's view.
        dataBuffer.Clear()
        ClearAllSeriesPoints()
        Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
        GraphStatLbl.Text = "Trending"
        GraphStatLbl.BackColor = Color.Lime
        ' CLEAR MOUSEVALUE LABELS
        MouseValueY.Text = "----"
        MouseValueY.ForeColor = Color.Black
        MouseValueX.ForeColor = Color.Black
        MouseValueX.Text = "----"

        ' CHANGE GRAPH MODE
        TrendControlGrpBx.Visible = True
        ' Both setup routines called below set GraphMode again, so its final value follows the
        ' branch taken. The timer interval is then re-read from the sample-rate settings so it
        ' applies in either mode.
        GraphMode = 1

        ' 2. SET CHART TIMER INTERVAL
        SetChartTimerInterval()

        ' 3. SWITCHING MODES
        If TrendMode.Text = "Trend In" & vbCrLf & "Continuous" & vbCrLf & "Mode" Then ' Continuous Mode
            ' The button said continuous, so batch mode is set up and the text now says batch; the
            ' Else branch does the reverse.
            TrendMode.Text = "Trend In" & vbCrLf & "Batch" & vbCrLf & "Mode"
            SetupBatchMode()
        Else
            TrendMode.Text = "Trend In" & vbCrLf & "Continuous" & vbCrLf & "Mode"

            ' Setup Continuous Mode, calls SetupUIControls() internally
            SetupContinuousMode()
        End If
        ' In batch mode with no zoom active, this turns the scroll bars off and returns the view
        ' to the full data range.
        EnforceScrollBarPolicy()
    End Sub
    ''' <summary>
    ''' Puts the trend controls into the running state: the pause button shown, the play button
    ''' hidden, and the status "Trending" in green. ChartTimer_Tick reads that status text to decide
    ''' whether to plot.
    ''' </summary>
    Private Sub SetupUIControls()
        TrendControlGrpBx.Show()
        PauseBtn.Show()
        PauseBtn.Visible = True
        ClearTrendBtn.Show()
        PlayBtn.Hide()
        PlayBtn.Enabled = True
        GraphStatLbl.Text = "Trending"
        GraphStatLbl.BackColor = Color.Lime
    End Sub
    ''' <summary>
    ''' Converts the sample-rate text into a timer interval in milliseconds. A unit of "Sec" or an
    ''' empty unit means seconds, "Min" means minutes, and any other unit means hours. For example,
    ''' "2" with "Min" gives 2 * 1000 * 60 = 120000, and "0.5" with "Sec" gives 500. Decimal.Parse
    ''' throws on non-numeric text, the timer rejects an interval of 0, and nothing here catches
    ''' either error.
    ''' </summary>
    Private Sub SetChartTimerInterval()
        If SetupMonitorGraph.UnitsCmboBx.Text = "Sec" Or SetupMonitorGraph.UnitsCmboBx.Text = "" Then
            ChartTimer.Interval = Decimal.Parse(SetupMonitorGraph.SamRateValue.Text) * 1000
        ElseIf SetupMonitorGraph.UnitsCmboBx.Text = "Min" Then
            ChartTimer.Interval = Decimal.Parse(SetupMonitorGraph.SamRateValue.Text) * 1000 * 60
        Else
            ChartTimer.Interval = Decimal.Parse(SetupMonitorGraph.SamRateValue.Text) * 1000 * 60 * 60
        End If
    End Sub
    ''' <summary>
    ''' Empties the 24 monitor series by name. Any exception ends the loop through the Catch, so
    ''' series after the failing one keep their points.
    ''' </summary>
    Private Sub ClearAllSeriesPoints()
        Try
            For i As Integer = 1 To 24
                Dim series As Series = Chart1.Series("Monitor " & i.ToString())
                If series IsNot Nothing AndAlso series.Points IsNot Nothing Then
                    series.Points.Clear()
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs once per sample period and is where readings enter the chart. It reads 24 values, then
    ''' buffers them and stops if paused. Otherwise it plots the buffered values and then the
    ''' current ones, moves or resets the view according to the mode, and applies the scroll-bar
    ''' rule. Finally it trims old points, and every tenth tick it removes points with bad
    ''' coordinates. An exception anywhere in the tick clears all plotted data through
    ''' ClearCorruptedData.
    ''' </summary>
    Private Sub ChartTimer_Tick(sender As Object, e As EventArgs) Handles ChartTimer.Tick
        Try
            ' STEP 1: GET CURRENT MONITOR VALUES
            Dim currentValues(23) As Double
            ' Each slot pairs monitor N's enable flag with a label on the MonitorValues form. The
            ' labels run ValueLbl11 to ValueLbl64, four per row over six rows, so slot 0 is
            ' ValueLbl11 and slot 4 is ValueLbl21. A disabled monitor or an unreadable label gives
            ' 0.
            currentValues(0) = GetMonitorValue(MainStartup.Menus.D4TEnable1, MonitorValues.ValueLbl11)
            currentValues(1) = GetMonitorValue(MainStartup.Menus.D4TEnable2, MonitorValues.ValueLbl12)
            currentValues(2) = GetMonitorValue(MainStartup.Menus.D4TEnable3, MonitorValues.ValueLbl13)
            currentValues(3) = GetMonitorValue(MainStartup.Menus.D4TEnable4, MonitorValues.ValueLbl14)
            currentValues(4) = GetMonitorValue(MainStartup.Menus.D4TEnable5, MonitorValues.ValueLbl21)
            currentValues(5) = GetMonitorValue(MainStartup.Menus.D4TEnable6, MonitorValues.ValueLbl22)
            currentValues(6) = GetMonitorValue(MainStartup.Menus.D4TEnable7, MonitorValues.ValueLbl23)
            currentValues(7) = GetMonitorValue(MainStartup.Menus.D4TEnable8, MonitorValues.ValueLbl24)
            currentValues(8) = GetMonitorValue(MainStartup.Menus.D4TEnable9, MonitorValues.ValueLbl31)
            currentValues(9) = GetMonitorValue(MainStartup.Menus.D4TEnable10, MonitorValues.ValueLbl32)
            currentValues(10) = GetMonitorValue(MainStartup.Menus.D4TEnable11, MonitorValues.ValueLbl33)
            currentValues(11) = GetMonitorValue(MainStartup.Menus.D4TEnable12, MonitorValues.ValueLbl34)
            currentValues(12) = GetMonitorValue(MainStartup.Menus.D4TEnable13, MonitorValues.ValueLbl41)
            currentValues(13) = GetMonitorValue(MainStartup.Menus.D4TEnable14, MonitorValues.ValueLbl42)
            currentValues(14) = GetMonitorValue(MainStartup.Menus.D4TEnable15, MonitorValues.ValueLbl43)
            currentValues(15) = GetMonitorValue(MainStartup.Menus.D4TEnable16, MonitorValues.ValueLbl44)
            currentValues(16) = GetMonitorValue(MainStartup.Menus.D4TEnable17, MonitorValues.ValueLbl51)
            currentValues(17) = GetMonitorValue(MainStartup.Menus.D4TEnable18, MonitorValues.ValueLbl52)
            currentValues(18) = GetMonitorValue(MainStartup.Menus.D4TEnable19, MonitorValues.ValueLbl53)
            currentValues(19) = GetMonitorValue(MainStartup.Menus.D4TEnable20, MonitorValues.ValueLbl54)
            currentValues(20) = GetMonitorValue(MainStartup.Menus.D4TEnable21, MonitorValues.ValueLbl61)
            currentValues(21) = GetMonitorValue(MainStartup.Menus.D4TEnable22, MonitorValues.ValueLbl62)
            currentValues(22) = GetMonitorValue(MainStartup.Menus.D4TEnable23, MonitorValues.ValueLbl63)
            currentValues(23) = GetMonitorValue(MainStartup.Menus.D4TEnable24, MonitorValues.ValueLbl64)

            ' Count how many monitors are enabled and have values
            Dim enabledCount As Integer = 0
            Dim nonZeroCount As Integer = 0
            For j = 0 To 23
                If CBool(MainStartup.Menus.GetType().GetProperty($"D4TEnable{j + 1}").GetValue(MainStartup.Menus)) Then
                    enabledCount += 1
                    If currentValues(j) <> 0 Then
                        nonZeroCount += 1
                    End If
                End If
            Next

            ' STEP 2: ADD DATA POINT (this handles both paused and active states)
            Dim currentTime As DateTime = DateTime.Now
            ' The paused state is read from the status label text that PauseBtn_Click sets, so
            ' that text and this comparison must stay the same. The reading time above is a local
            ' variable that shadows the field of the same name, so the field is not touched.
            If GraphStatLbl.Text = "Paused" Then
                dataBuffer.Add(New ChartDataBuffer(currentTime, currentValues))
                ' Keeps at most maxDataPoints buffered readings by dropping the oldest. With 20000
                ' readings and a 1-second rate, that holds about five and a half hours of pause.
                If dataBuffer.Count > maxDataPoints Then
                    dataBuffer.RemoveAt(0)
                End If
                Return ' Don't add to chart while paused
            Else
                ' Chart is active - ALWAYS flush buffered data first, then add current data
                If dataBuffer.Count > 0 Then
                    ' Buffered readings keep their original timestamps, so the plot shows the
                    ' pause period at its real times rather than as a gap. The buffer is cleared
                    ' afterwards so each reading is plotted once.
                    For Each bufferedData In dataBuffer
                        AddDataPointToChart(bufferedData.Timestamp, bufferedData.Values)
                    Next
                    dataBuffer.Clear()
                End If
                AddDataPointToChart(currentTime, currentValues)
            End If

            ' STEP 3: HANDLE VIEW BASED ON MODE
            If GraphMode = 1 Then
                Dim hasScrollBar As Boolean = Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled
            End If
            Try
                ' Continuous mode follows the newest point only while the chart is visible. In
                ' batch mode, a positioned X view means the user zoomed or scrolled; both axes are
                ' then reset, so a batch zoom lasts only until the next tick.
                If GraphMode = 0 AndAlso Chart1.Visible Then
                    ' Continuous mode - use safe handling
                    HandleContinuousModeSafe()

                ElseIf GraphMode = 1 AndAlso Not Double.IsNaN(Chart1.ChartAreas(0).AxisX.ScaleView.Position) Then
                    ' Reset batch mode zoom (if zoomed)
                    Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
                    Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                End If
            Catch ex As Exception
                ' Any failure while moving the view wipes every series and the buffer, not just
                ' the faulty points.
                ClearCorruptedData()
            End Try

            ' STEP 4: UPDATE ALL AXIS LABELS AND STRIPLINES FOR ANY NEW POINTS
            EnforceScrollBarPolicy()


            ' STEP 5: REFRESH DISPLAY
            Static refreshCounter As Integer = 0
            refreshCounter += 1
            If refreshCounter >= 50 Then
                Dim currentArea = Chart1.ChartAreas(0)
                refreshCounter = 0
            End If

            ' Limit total data points to prevent crashes
            LimitTotalDataPoints()
            ' Periodically clean up corrupted data
            Static dataIntegrityCounter As Integer = 0
            dataIntegrityCounter += 1
            ' Runs the bad-point check on every tenth tick, because the counter is set back to 0
            ' below once it reaches 10.
            If dataIntegrityCounter >= 10 Then ' Check every 10 cycles
                Try
                    ' Remove corrupted data points FIRST
                    RemoveCorruptedDataPoints()
                    If dataIntegrityCounter >= 50 Then
                        DumpChartState()
                        dataIntegrityCounter = 0
                    End If
                Catch ex As Exception
                    ClearCorruptedData()
                End Try
                If dataIntegrityCounter >= 10 Then
                    dataIntegrityCounter = 0
                End If
            End If
        Catch ex As Exception
            Try
                ClearCorruptedData()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the X-axis labels with custom labels at clock-aligned times across the current
    ''' scale view, with major and minor ticks at the same spacing. The interval grows with the view
    ''' width: up to 60 s gives 10 s, up to 180 s gives 30 s, up to 360 s gives 60 s, up to 900 s
    ''' gives 120 s, and wider views get 300 s. On any exception it falls back to evenly spaced
    ''' labels.
    ''' </summary>
    Private Sub CreateProperlyPositionedCustomLabels(viewSizeSeconds As Double)
        ' Create custom labels that are always visible within the current view
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            Dim viewStart = chartArea.AxisX.ScaleView.Position
            Dim viewSize = chartArea.AxisX.ScaleView.Size
            Dim viewEnd = viewStart + viewSize
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = False
            ' Determine interval based on view size
            Dim intervalSeconds As Integer
            If viewSizeSeconds <= 60 Then
                intervalSeconds = 10 ' 10-second intervals
            ElseIf viewSizeSeconds <= 180 Then
                intervalSeconds = 30
            ElseIf viewSizeSeconds <= 360 Then
                intervalSeconds = 60
            ElseIf viewSizeSeconds <= 900 Then
                intervalSeconds = 120
            Else
                intervalSeconds = 300
            End If
            ' OLE date units are days, so seconds are divided by 86400; a 30-second interval is 30
            ' / 86400 ≈ 0.000347.
            Dim intervalOADate = intervalSeconds / 86400.0 ' Convert to OADate units
            Dim viewStartTime As DateTime = DateTime.FromOADate(viewStart)
            Dim viewEndTime As DateTime = DateTime.FromOADate(viewEnd)
            ' Calculate first label time - round to interval boundary
            Dim totalSecondsSinceMidnight As Integer = viewStartTime.Hour * 3600 + viewStartTime.Minute * 60 + viewStartTime.Second
            Dim roundedSeconds As Integer = (totalSecondsSinceMidnight \ intervalSeconds) * intervalSeconds
            Dim roundedStartTime As DateTime = New DateTime(viewStartTime.Year, viewStartTime.Month, viewStartTime.Day).AddSeconds(roundedSeconds)
            If roundedStartTime > viewStartTime Then
                roundedStartTime = roundedStartTime.AddSeconds(-intervalSeconds)
            End If
            Dim currentLabelTime As DateTime = roundedStartTime
            Dim labelCount As Integer = 0
            Dim maxLabels As Integer = 25
            ' Walks one interval past the view end and stops after 25 labels, so a misread view
            ' size cannot add labels without limit.
            While currentLabelTime <= viewEndTime.AddSeconds(intervalSeconds) AndAlso labelCount < maxLabels
                Dim labelPosition As Double = currentLabelTime.ToOADate()

                ' Keeps labels up to one interval outside the view on each side, so the edges
                ' still get a label when the view is scrolled.
                If labelPosition >= viewStart - intervalOADate AndAlso
                   labelPosition <= viewEnd + intervalOADate Then
                    Dim customLabel As New CustomLabel()
                    ' Each label spans half an interval on either side of its time, so
                    ' neighbouring labels meet without overlapping.
                    Dim tickWidth = intervalOADate / 2 ' Width of each tick
                    customLabel.FromPosition = labelPosition - tickWidth
                    customLabel.ToPosition = labelPosition + tickWidth
                    customLabel.Text = currentLabelTime.ToString("HH:mm:ss")
                    customLabel.ForeColor = Color.Black
                    chartArea.AxisX.CustomLabels.Add(customLabel)
                    labelCount += 1
                End If
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End While

            ' CONFIGURE TICK MARKS
            chartArea.AxisX.MajorTickMark.Enabled = True
            ' Major ticks use the same interval as the labels and minor ticks use half of it, so
            ' each label sits on a major tick.
            chartArea.AxisX.MajorTickMark.Interval = intervalOADate
            chartArea.AxisX.MajorTickMark.IntervalType = DateTimeIntervalType.Auto
            chartArea.AxisX.MajorTickMark.Size = 1.5F
            chartArea.AxisX.MajorTickMark.LineColor = Color.Black

            ' ADD MINOR TICKS FOR BETTER VISUAL CONTINUITY
            chartArea.AxisX.MinorTickMark.Enabled = True
            chartArea.AxisX.MinorTickMark.Interval = intervalOADate / 2
            chartArea.AxisX.MinorTickMark.IntervalType = DateTimeIntervalType.Auto
            chartArea.AxisX.MinorTickMark.Size = 0.75F
            chartArea.AxisX.MinorTickMark.LineColor = Color.Gray

            ' ENSURE AXIS LINE IS VISIBLE
            chartArea.AxisX.LineColor = Color.Black
            chartArea.AxisX.LineWidth = 1
            chartArea.AxisX.IsMarginVisible = True

            ' VERIFY LABELS ARE ACTUALLY VISIBLE
            Dim visibleLabelCount As Integer = 0
            For Each label In chartArea.AxisX.CustomLabels
                Dim labelCenter = (label.FromPosition + label.ToPosition) / 2
                If labelCenter >= viewStart AndAlso labelCenter <= viewEnd Then
                    visibleLabelCount += 1
                End If
            Next
            ' Calculate the expected number of labels for the current view
            Dim expectedLabels As Double = Math.Ceiling(viewSizeSeconds / intervalSeconds) + 1

        Catch ex As Exception
            ' The fallback labels are spread evenly over the view instead of falling on clock
            ' boundaries.
            Try
                CreateEvenlySpacedLabelsAcrossEntireRange()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Places a fixed number of evenly spaced custom labels over the current scale view. Each label
    ''' shows the clock time at its position rather than a rounded time. Views up to 360 s get 6
    ''' labels, views up to 900 s get 8, and wider views get 10.
    ''' </summary>
    Private Sub CreateEvenlySpacedLabelsAcrossEntireRange()
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            Dim viewStart = chartArea.AxisX.ScaleView.Position
            Dim viewSize = chartArea.AxisX.ScaleView.Size
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = False
            ' CALCULATE OPTIMAL NUMBER OF LABELS BASED ON VIEW SIZE
            Dim totalSeconds = viewSize * 24 * 60 * 60 ' Convert view size to seconds
            ' Determine number of labels and interval
            Dim numLabels As Integer
            ' The scale view size is in days and is multiplied by 86400 to get seconds; 0.0034722
            ' days is 300 s.
            If totalSeconds <= 60 Then ' 1 minute or less
                numLabels = 6
            ElseIf totalSeconds <= 180 Then ' 3 minutes or less
                numLabels = 6
            ElseIf totalSeconds <= 360 Then ' 6 minutes or less
                numLabels = 6
            ElseIf totalSeconds <= 900 Then
                numLabels = 8
            Else
                numLabels = 10
            End If
            ' Calculate even spacing across the ENTIRE VIEW RANGE
            For i = 0 To numLabels - 1
                ' Position evenly across the entire current view
                Dim positionRatio = CDbl(i) / (numLabels - 1) ' 0 to 1 across the view
                ' Spreads the positions from the view start at ratio 0 to the view end at ratio 1.
                ' With 6 labels, the ratios are 0, 0.2, 0.4, 0.6, 0.8 and 1.
                Dim labelPosition = viewStart + (viewSize * positionRatio)
                ' Convert to time for text
                Dim labelTime As DateTime = DateTime.FromOADate(labelPosition)
                ' Each label spans viewSize / numLabels, half on each side. A 300 s view with 6
                ' labels puts a label every 60 s, each spanning 50 s.
                Dim tickSpacing = viewSize / (numLabels * 2)
                ' Create custom label
                Dim customLabel As New CustomLabel()
                customLabel.FromPosition = labelPosition - tickSpacing
                customLabel.ToPosition = labelPosition + tickSpacing
                customLabel.Text = labelTime.ToString("HH:mm:ss")
                customLabel.ForeColor = Color.Black
                chartArea.AxisX.CustomLabels.Add(customLabel)
            Next
            ' Major ticks use the same spacing as the labels, viewSize / (numLabels - 1).
            Dim tickIntervalPosition = viewSize / (numLabels - 1)
            chartArea.AxisX.MajorTickMark.Enabled = True
            chartArea.AxisX.MajorTickMark.Interval = tickIntervalPosition
            chartArea.AxisX.MajorTickMark.IntervalType = DateTimeIntervalType.Auto
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Refits the Y range to the visible data first, then relabels the X axis for the zoomed view.
    ''' </summary>
    Private Sub FixBothAxesForScaleView()
        ' Fix both X and Y axes after zoom
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            ' 1. FIX Y-AXIS SCALING FIRST (since it affects X positioning)
            FixYAxisScaling()
            ' 2. FIX X-AXIS LABELS AND TICKS FOR ZOOMED VIEW
            FixXAxisLabelsForScaleView()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' When the X view has no position, the axis returns to its unlabelled automatic state.
    ''' Otherwise it tries the chart's own labels at a forced interval, and builds custom labels
    ''' only if that attempt throws.
    ''' </summary>
    Private Sub FixXAxisLabelsForScaleView()
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            ' Make sure we have a valid zoom view
            If Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                EnsureNormalLabeling()
                Exit Sub
            End If
            ' Converts the view width from days to seconds for the interval choice.
            Dim viewSizeSeconds = chartArea.AxisX.ScaleView.Size * 24 * 60 * 60
            ' Clear existing labels and create new ones for the zoomed view
            If Not TryForcedAutomaticLabeling(viewSizeSeconds) Then
                CreateCustomTimeLabels(viewSizeSeconds)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the chart's own X labels back on as HH:mm:ss at -45 degrees and forces the label and
    ''' major-tick interval from the view width. Up to 60 s gives 10 s, up to 300 s gives 30 s, up
    ''' to 600 s gives 60 s, up to 1800 s gives 300 s, and wider views get 600 s. Any exception
    ''' returns False so the caller can build custom labels instead. An overload with no parameters,
    ''' further down, uses a fixed 30 s interval.
    ''' </summary>
    Private Function TryForcedAutomaticLabeling(viewSizeSeconds As Double) As Boolean
        ' Force automatic labeling by aggressively resetting intervals and view properties
        ' Returns True if successful, False if fallback is needed
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            ' Clear everything first
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = True
            chartArea.AxisX.LabelStyle.Format = "HH:mm:ss"
            chartArea.AxisX.LabelStyle.Angle = -45
            chartArea.AxisX.LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
            chartArea.AxisX.LabelStyle.ForeColor = Color.Black
            ' FORCE specific interval based on view size
            Dim intervalSeconds As Double
            If viewSizeSeconds <= 60 Then
                intervalSeconds = 10 ' 10 second intervals
            ElseIf viewSizeSeconds <= 300 Then
                intervalSeconds = 30  ' 30 second intervals
            ElseIf viewSizeSeconds <= 600 Then
                intervalSeconds = 60 ' 1 minute intervals
            ElseIf viewSizeSeconds <= 1800 Then
                intervalSeconds = 300 ' 5 minute intervals
            Else
                intervalSeconds = 600 ' 10 minute intervals
            End If
            Dim intervalOADate = intervalSeconds / 86400.0
            ' MULTIPLE attempts to force the interval
            chartArea.AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount  ' Try fixed count instead of fixed size
            ' The interval is in days because the X values are OLE dates, so a 30 s interval is 30
            ' / 86400.
            chartArea.AxisX.Interval = intervalOADate
            chartArea.AxisX.IntervalType = DateTimeIntervalType.Auto

            ' Force tick marks
            chartArea.AxisX.MajorTickMark.Enabled = True
            chartArea.AxisX.MajorTickMark.Interval = intervalOADate
            chartArea.AxisX.MajorTickMark.IntervalType = DateTimeIntervalType.Auto
            chartArea.AxisX.MajorTickMark.Size = 1.5F
            chartArea.AxisX.MajorTickMark.LineColor = Color.Black
            chartArea.AxisX.LineColor = Color.Black
            chartArea.AxisX.LineWidth = 1
            chartArea.AxisX.IsMarginVisible = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds custom labels inside the current scale view, at most 20, spaced 10, 30, 60 or 120 s
    ''' for views up to 60, 300 or 600 s and wider. Only the seconds field is rounded. A view
    ''' starting at 10:07:43 with 30 s spacing starts counting at 10:07:30, which lies before the
    ''' view and is skipped, so the first label is 10:08:00. With 120 s spacing the seconds round to
    ''' 0, so labels fall on the view's starting minute plus multiples of two minutes.
    ''' </summary>
    Private Sub CreateCustomTimeLabels(viewSizeSeconds As Double)
        Try
            Dim chartArea = Chart1.ChartAreas(0)

            ' Calculate the view range
            Dim viewStart = chartArea.AxisX.ScaleView.Position
            Dim viewSize = chartArea.AxisX.ScaleView.Size
            Dim viewEnd = viewStart + viewSize

            ' Clear existing labels
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = False

            ' Improved interval calculation for better label density
            Dim intervalSeconds As Integer
            If viewSizeSeconds <= 60 Then
                intervalSeconds = 10  ' 10-second intervals
            ElseIf viewSizeSeconds <= 300 Then
                intervalSeconds = 30  ' 30-second intervals
            ElseIf viewSizeSeconds <= 600 Then
                intervalSeconds = 60  ' 1-minute intervals
            Else
                intervalSeconds = 120 ' 2-minute intervals
            End If

            ' Get actual current time range
            Dim viewStartTime As DateTime = DateTime.FromOADate(viewStart)
            Dim viewEndTime As DateTime = DateTime.FromOADate(viewEnd)

            ' Round start time to interval boundary
            Dim roundedSecond As Integer = (viewStartTime.Second \ intervalSeconds) * intervalSeconds
            Dim currentTime As DateTime = New DateTime(viewStartTime.Year, viewStartTime.Month, viewStartTime.Day, viewStartTime.Hour, viewStartTime.Minute, roundedSecond)

            Dim labelCount As Integer = 0
            While currentTime <= viewEndTime AndAlso labelCount < 20
                Dim labelPosition As Double = currentTime.ToOADate()

                ' Ensure this label is within the current view
                If labelPosition >= viewStart AndAlso labelPosition <= viewEnd Then
                    ' Only times inside the view get a label, unlike the clock-aligned variant,
                    ' which allows one interval of slack. The half-width below is half the
                    ' interval in days, so each label spans one full interval centred on its time.
                    Dim labelWidth As Double = (intervalSeconds / 2) / 86400.0 ' Center the label

                    Dim customLabel As New CustomLabel()
                    customLabel.FromPosition = labelPosition - labelWidth
                    customLabel.ToPosition = labelPosition + labelWidth
                    customLabel.Text = currentTime.ToString("HH:mm:ss")
                    customLabel.ForeColor = Color.Black
                    chartArea.AxisX.CustomLabels.Add(customLabel)

                    labelCount += 1
                End If

                currentTime = currentTime.AddSeconds(intervalSeconds)
            End While

            ' Configure tick marks
            chartArea.AxisX.MajorTickMark.Enabled = True
            chartArea.AxisX.MajorTickMark.Interval = intervalSeconds / 86400.0

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fits the left Y axis to the data in view. It first clears the Y zoom and sets Minimum and
    ''' Maximum to NaN so the chart autoscales. It then scans every enabled series for finite Y
    ''' values whose X lies inside the current X view, or all points when the X view has no
    ''' position. When it finds a real range, it sets the axis to that range plus padding; when it
    ''' finds no data or all values are equal, the axis stays on autoscale.
    ''' </summary>
    Private Sub FixYAxisScaling()
        ' Fix the Y-axis scaling after X-axis manipulation
        Try
            Dim chartArea = Chart1.ChartAreas(0)

            ' Reset Y-axis zoom to allow proper scaling - THIS IS KEY FOR BATCH MODE
            If chartArea.AxisY.ScaleView.IsZoomed Then
                chartArea.AxisY.ScaleView.ZoomReset()
            End If

            ' Reset Y-axis bounds to let it auto-scale properly
            chartArea.AxisY.Minimum = Double.NaN
            chartArea.AxisY.Maximum = Double.NaN

            ' FORCE Y-AXIS RANGE to data range instead of starting at 0
            Dim minY As Double = Double.MaxValue
            Dim maxY As Double = Double.MinValue
            Dim foundData As Boolean = False

            ' Calculate Y-axis range from visible data points AND current X-axis view
            Dim xViewMin As Double
            Dim xViewMax As Double

            If Not Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                ' We're in a zoomed/scrolled view - only consider Y values visible in X-axis range
                xViewMin = chartArea.AxisX.ScaleView.Position
                xViewMax = xViewMin + chartArea.AxisX.ScaleView.Size
            Else
                ' Not zoomed - consider all data
                xViewMin = Double.MinValue
                xViewMax = Double.MaxValue
            End If

            For Each chartSeries As Series In Chart1.Series
                If chartSeries.Enabled AndAlso chartSeries.Points.Count > 0 Then
                    For Each point As DataPoint In chartSeries.Points
                        ' Only consider Y values for points visible in current X-axis view
                        If point.XValue >= xViewMin AndAlso point.XValue <= xViewMax Then
                            Dim yValue As Double = point.YValues(0)
                            If Not Double.IsNaN(yValue) AndAlso Not Double.IsInfinity(yValue) Then
                                minY = Math.Min(minY, yValue)
                                maxY = Math.Max(maxY, yValue)
                                foundData = True
                            End If
                        End If
                    Next
                End If
            Next

            If foundData AndAlso minY <> maxY Then
                ' Add padding to prevent values from being exactly at edges
                Dim padding As Double = Math.Max((maxY - minY) * 0.1, 1.0)
                ' The padding is 10% of the range but at least 1. Data from 20 to 80 gives padding
                ' 6 and an axis from 14 to 86, while data from 20 to 25 gives padding 1 and an
                ' axis from 19 to 26.
                chartArea.AxisY.Minimum = minY - padding
                chartArea.AxisY.Maximum = maxY + padding
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties every series and the buffer and returns both axes' limits and views to NaN, which
    ''' the chart treats as automatic. Load therefore starts from a clean state whatever the
    ''' designer left in the chart.
    ''' </summary>
    Public Sub PreventCrashOnOpen()
        ' Call this after MonitorChart_Load to prevent immediate crash
        Try
            Chart1.SuspendLayout()

            ' Clear any existing data that might cause problems
            For Each series As Series In Chart1.Series
                series.Points.Clear()
            Next

            ' Clear data buffer
            dataBuffer.Clear()

            ' Reset chart area to default state
            Dim chartArea = Chart1.ChartAreas(0)
            chartArea.AxisX.Minimum = Double.NaN
            chartArea.AxisX.Maximum = Double.NaN
            chartArea.AxisY.Minimum = Double.NaN
            chartArea.AxisY.Maximum = Double.NaN
            chartArea.AxisX.ScaleView.Position = Double.NaN
            chartArea.AxisX.ScaleView.Size = Double.NaN
            chartArea.AxisY.ScaleView.Position = Double.NaN
            chartArea.AxisY.ScaleView.Size = Double.NaN
            ' Reset selection state
            isSelecting = False
            selectionRectangle = New Rectangle(0, 0, 0, 0)
            ' Layout resumes without an immediate layout pass; the later setup steps in Load
            ' invalidate the chart.
            Chart1.ResumeLayout(False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads one monitor value from a label's text. It returns 0 when the monitor is disabled, the
    ''' label is missing or empty, the text does not parse in the current culture, or the text
    ''' parses to NaN or infinity. A failed read and a real reading of 0 therefore both plot as 0.
    ''' For example, "12.5" gives 12.5 and "----" gives 0.
    ''' </summary>
    Private Function GetMonitorValue(isEnabled As Boolean, valueLabel As Label) As Double
        Try
            If Not isEnabled Then Return 0

            If valueLabel Is Nothing Then Return 0
            Dim textValue = valueLabel.Text
            If String.IsNullOrEmpty(textValue) Then Return 0
            Dim result As Double = 0
            If Double.TryParse(textValue, result) Then
                ' TryParse accepts the culture's NaN and infinity symbols, so this check keeps
                ' such text off the chart.
                If Double.IsNaN(result) OrElse Double.IsInfinity(result) Then
                    Return 0
                End If
                Return result
            End If
            Return 0
        Catch
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Redraws the strip-line time labels for the current X view. It does nothing when the X view
    ''' has no position, which is the unzoomed state.
    ''' </summary>
    Public Sub ForceLabelsNow()
        Try
            Dim chartArea = Chart1.ChartAreas(0)

            If Not Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                Dim viewSizeSeconds = chartArea.AxisX.ScaleView.Size * 24 * 60 * 60
                ForceCustomLabelsNow(viewSizeSeconds)

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The seconds argument is not used here; the strip-line routine works out the view width
    ''' itself.
    ''' </summary>
    Private Sub ForceCustomLabelsNow(viewSizeSeconds As Double)
        ' USE CONSISTENT STRIPLINE VERSION
        Try
            AlwaysUseStripLineLabels()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Public entry point that redraws the strip-line labels; it does nothing in batch mode.
    ''' </summary>
    Public Sub TestConsistentStripLines()
        ' Call this function to test the consistent stripline approach
        Try
            AlwaysUseStripLineLabels()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prepares the X axis for strip-line time labels. It turns off the chart's own labels, custom
    ''' labels and tick marks while keeping the axis line visible, then draws labels for the current
    ''' view. SetupContinuousMode calls it when continuous mode starts.
    ''' </summary>
    Public Sub InitializeStripLineLabelingSystem()
        ' Call this once after the chart is set up to initialize the labeling approach
        Try
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)
            ' FORCE DISABLE arbitrary X-axis labels but KEEP AXIS LINE VISIBLE
            chartArea.AxisX.LabelStyle.Enabled = False
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.MajorTickMark.Enabled = False
            chartArea.AxisX.MinorTickMark.Enabled = False
            ' ENSURE the X-axis line itself is visible
            chartArea.AxisX.LineColor = Color.Black
            chartArea.AxisX.LineWidth = 1
            chartArea.AxisX.IsMarginVisible = True
            ' Apply our consistent stripline labeling
            AlwaysUseStripLineLabels()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws the continuous-mode time labels as strip lines, and returns at once in batch mode so
    ''' batch labels are never replaced. Otherwise it turns off the chart's labels and ticks and
    ''' removes all strip lines, so labels never pile up across calls. It adds new labels only when
    ''' the X view has a position, leaving an unpositioned view without time labels.
    ''' HandleContinuousModeSafe calls it on each continuous-mode call, and MoveTimeView calls it
    ''' after each move.
    ''' </summary>
    Private Sub AlwaysUseStripLineLabels()
        Try
            If GraphMode <> 0 Then
                Return
            End If
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)
            ' FORCE DISABLE arbitrary X-axis labels but KEEP AXIS LINE VISIBLE
            chartArea.AxisX.LabelStyle.Enabled = False
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.MajorTickMark.Enabled = False
            chartArea.AxisX.MinorTickMark.Enabled = False
            ' Always clear existing stripline labels to prevent overlap
            chartArea.AxisX.StripLines.Clear()

            If Not Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                Dim viewSizeSeconds = chartArea.AxisX.ScaleView.Size * 24 * 60 * 60
                ' Use the unified, continuous labeling function
                CreateStripLineLabelsForRange(chartArea.AxisX.ScaleView.Position, chartArea.AxisX.ScaleView.Size, viewSizeSeconds)
            End If
            Chart1.Invalidate()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds one strip-line label per clock-aligned time inside the given view, at most 15, spaced
    ''' 15, 30, 60 or 120 s for views up to 120, 300 or 600 s and wider. The start and size are OLE
    ''' dates in days; the seconds argument only picks the spacing.
    ''' </summary>
    Private Sub CreateStripLineLabelsForRange(viewStart As Double, viewSize As Double, viewSizeSeconds As Double)
        ' Create stripline labels for a specific view range
        Try
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)
            chartArea.AxisX.StripLines.Clear()
            ' Determine interval based on view size
            Dim intervalSeconds As Integer
            If viewSizeSeconds <= 120 Then
                intervalSeconds = 15 ' seconds
            ElseIf viewSizeSeconds <= 300 Then
                intervalSeconds = 30 ' seconds
            ElseIf viewSizeSeconds <= 600 Then
                intervalSeconds = 60 ' seconds
            Else
                intervalSeconds = 120 ' seconds
            End If
            ' Calculate the end of the view and get the first interval
            Dim viewEnd = viewStart + viewSize
            Dim viewStartTime As DateTime = DateTime.FromOADate(viewStart)
            Dim viewEndTime As DateTime = DateTime.FromOADate(viewEnd)
            ' Round to the interval
            Dim totalSecondsSinceMidnight As Integer = viewStartTime.Hour * 3600 + viewStartTime.Minute * 60 + viewStartTime.Second
            Dim roundedSeconds As Integer = (totalSecondsSinceMidnight \ intervalSeconds) * intervalSeconds
            Dim currentLabelTime As DateTime = New DateTime(viewStartTime.Year, viewStartTime.Month, viewStartTime.Day).AddSeconds(roundedSeconds)
            If currentLabelTime < viewStartTime Then
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End If
            ' Create labels for the visible range
            Dim labelCount As Integer = 0
            ' Stops at the view end or after 15 labels, whichever comes first; a 120 s view with
            ' 15 s spacing gives at most 9 labels.
            While currentLabelTime <= viewEndTime AndAlso labelCount < 15
                Dim labelPosition = currentLabelTime.ToOADate()
                If labelPosition >= viewStart AndAlso labelPosition <= viewStart + viewSize Then
                    CreateSingleStripLineLabel(labelPosition, currentLabelTime)
                    labelCount += 1
                End If
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Labels the whole data range rather than the view. The range is the first and last X values
    ''' of the first enabled series that has points. The spacing is 30 s for up to 5 minutes of
    ''' data, 2 minutes for up to 30 minutes, 5 minutes for up to an hour and 10 minutes beyond
    ''' that, with at most 20 labels.
    ''' </summary>
    Private Sub CreateStripLineLabelsForFullRange()
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            chartArea.AxisX.StripLines.Clear()
            Dim firstLastSeries As Series = Nothing
            ' Find the first visible series with data
            For Each chartSeries As Series In Chart1.Series
                If chartSeries.Enabled AndAlso chartSeries.Points.Count > 0 Then
                    firstLastSeries = chartSeries
                    Exit For
                End If
            Next
            If firstLastSeries Is Nothing OrElse firstLastSeries.Points.Count = 0 Then
                Return
            End If
            ' Calculate time intervals to create good stripLine labels
            Dim firstPoint As DataPoint = firstLastSeries.Points(0)
            Dim lastPoint As DataPoint = firstLastSeries.Points(firstLastSeries.Points.Count - 1)
            Dim firstTime As DateTime = DateTime.FromOADate(firstPoint.XValue)
            Dim lastTime As DateTime = DateTime.FromOADate(lastPoint.XValue)
            ' The data span in seconds runs from the first to the last point of that series, since
            ' points are appended in time order.
            Dim timeSpan As Double = (lastTime - firstTime).TotalSeconds
            ' Determine interval based on data span
            Dim intervalSeconds As Integer
            If timeSpan <= 300 Then  ' 5 minutes or less
                intervalSeconds = 30
            ElseIf timeSpan <= 1800 Then  ' 30 minutes or less
                intervalSeconds = 120  ' 2-minute intervals
            ElseIf timeSpan <= 3600 Then  ' 1 hour or less
                intervalSeconds = 300  ' 5-minute intervals
            Else
                intervalSeconds = 600  ' 10-minute intervals
            End If
            ' Round first time to interval
            Dim totalSecondsSinceMidnight As Integer = firstTime.Hour * 3600 + firstTime.Minute * 60 + firstTime.Second
            ' Uses the same clock alignment as the view labels: round down from midnight, then
            ' step forward once if the result is before the first point.
            Dim roundedSeconds As Integer = (totalSecondsSinceMidnight \ intervalSeconds) * intervalSeconds
            Dim currentLabelTime As DateTime = New DateTime(firstTime.Year, firstTime.Month, firstTime.Day).AddSeconds(roundedSeconds)
            If currentLabelTime < firstTime Then
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End If
            'Create labels for the full dataset range
            Dim labelCount As Integer = 0
            While currentLabelTime <= lastTime AndAlso labelCount < 20
                Dim labelPosition As Double = currentLabelTime.ToOADate()
                ' Only create if within data range
                If labelPosition >= firstPoint.XValue AndAlso labelPosition <= lastPoint.XValue Then
                    CreateSingleStripLineLabel(labelPosition, currentLabelTime)
                    labelCount += 1
                End If
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End While

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a strip line at one X position that carries only text. Interval 0 makes it a single
    ''' strip at IntervalOffset, and the zero width with a transparent back colour leaves just the
    ''' HH:mm:ss text.
    ''' </summary>
    Private Sub CreateSingleStripLineLabel(position As Double, labelTime As DateTime)
        ' Create a single, minimal stripline label
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            Dim stripLine As New StripLine()
            stripLine.IntervalOffset = position
            stripLine.Interval = 0
            stripLine.StripWidth = 0.0  ' Completely invisible line
            stripLine.BackColor = Color.Transparent  ' Invisible line
            stripLine.Text = labelTime.ToString("HH:mm:ss")
            stripLine.TextAlignment = StringAlignment.Center
            stripLine.TextOrientation = TextOrientation.Horizontal
            stripLine.ForeColor = Color.Black
            stripLine.Font = New Font("Arial", 8, FontStyle.Regular)
            stripLine.TextLineAlignment = StringAlignment.Far
            chartArea.AxisX.StripLines.Add(stripLine)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes every strip line on the X axis, which also removes the continuous-mode time labels,
    ''' then repaints.
    ''' </summary>
    Public Sub ClearTestStripLines()
        ' Clear stripline labels
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            chartArea.AxisX.StripLines.Clear()
            Chart1.Invalidate()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the strip lines and, when the X view has a position, draws the variant with faint
    ''' visible lines and aligned tick marks.
    ''' </summary>
    Public Sub TestStripLineLabels()
        ' Test function with proper initial state
        Try

            ClearTestStripLines()

            Dim chartArea = Chart1.ChartAreas(0)
            If Not Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                Dim viewSizeSeconds = chartArea.AxisX.ScaleView.Size * 24 * 60 * 60
                CreateStripLineLabels(viewSizeSeconds)

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Overload with no parameters. It turns the chart's own X labels on in bold red with a fixed
    ''' 30 s interval and red tick marks, then repaints at once through Invalidate, Update and
    ''' Refresh. It does nothing when the X view has no position.
    ''' </summary>
    Public Sub TryForcedAutomaticLabeling()
        Try
            ' Get current view
            Dim chartArea = Chart1.ChartAreas(0)

            If Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                Return
            End If

            ' CLEAR EVERYTHING FIRST
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = True
            chartArea.AxisX.LabelStyle.Format = "HH:mm:ss"
            chartArea.AxisX.LabelStyle.Angle = -45
            chartArea.AxisX.LabelStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            chartArea.AxisX.LabelStyle.ForeColor = Color.Red

            Dim viewSizeSeconds = chartArea.AxisX.ScaleView.Size * 86400

            ' FORCE A 30 SECOND INTERVAL
            Dim intervalSeconds As Integer = 30

            ' 30 seconds as a fraction of a day, the unit of the OLE date X values: 30 / 86400 ≈
            ' 0.000347.
            Dim forceInterval = intervalSeconds / 86400.0
            ' MULTIPLE attempts to force the interval
            chartArea.AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount  ' Try fixed count instead of fixed size
            chartArea.AxisX.Interval = forceInterval
            chartArea.AxisX.IntervalType = DateTimeIntervalType.Auto

            ' Force tick marks
            chartArea.AxisX.MajorTickMark.Enabled = True
            chartArea.AxisX.MajorTickMark.Interval = forceInterval
            chartArea.AxisX.MajorTickMark.Size = 2.0F
            chartArea.AxisX.MajorTickMark.LineColor = Color.Red

            ' Force immediate visibility
            Chart1.Invalidate()
            Chart1.Update()
            Chart1.Refresh()

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Relabels the X axis for a scrolled or zoomed view with clock-aligned custom labels, then
    ''' refits the left Y axis to the data now in view. The scroll-bar timer calls it once the user
    ''' lets go of the scroll bar.
    ''' </summary>
    Private Sub ApplyAxisLabelsAfterScaleViewUpdate(viewSizeSeconds As Double)
        ' Create custom labels that appear at proper tick/data locations
        Try
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)

            ' FORCE DISABLE arbitrary X-axis labels but KEEP AXIS LINE VISIBLE
            chartArea.AxisX.LabelStyle.Enabled = False
            chartArea.AxisX.CustomLabels.Clear()

            ' Create custom labels positioned properly
            CreateProperlyPositionedCustomLabels(viewSizeSeconds)

            ' Call the Y-axis fix after setting up labels
            FixYAxisScaling()

            Chart1.Invalidate()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wires the extra mouse handlers that track scroll-bar use. Each call adds another pair of
    ''' handlers; Load calls it once.
    ''' </summary>
    Public Sub SetupScrollBarDetection()
        Try
            ' Track when user starts interacting with scroll bar
            AddHandler Chart1.MouseDown, AddressOf Chart1_MouseDownForScrollBar

            ' Add mouse up event to detect when user releases scroll bar
            AddHandler Chart1.MouseUp, AddressOf Chart1_MouseUpForScrollBar
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Chart1_MouseDownForScrollBar(sender As Object, e As MouseEventArgs)
        Try
            Dim chartArea = Chart1.ChartAreas(0)

            ' If mouse down is on the scroll bar area, flag user interaction
            If e.Y > Chart1.Height - 30 Then ' Bottom 30 pixels for scroll bar area
                ' A press in the bottom 30 pixels counts as scroll-bar use; on a chart 600 pixels
                ' high, that is any Y above 570. The same press also starts a drag selection
                ' through Chart1_MouseDown.
                userInteractingWithScrollBar = True
                lastUserInteraction = DateTime.Now
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Chart1_MouseUpForScrollBar(sender As Object, e As MouseEventArgs)
        Try
            ' Only a release that follows a scroll-bar press counts. Stamping the time starts the
            ' 3-second hold-off in HandleContinuousModeSafe.
            If userInteractingWithScrollBar Then
                userInteractingWithScrollBar = False
                lastUserInteraction = DateTime.Now
                ' Fix labels after user finishes scroll bar interaction
                ScheduleLabelFixAfterScrollBar()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the label and Y-axis fix 200 ms after the scroll bar is released, once the chart has
    ''' applied the new position.
    ''' </summary>
    Private Sub ScheduleLabelFixAfterScrollBar()
        Try
            ' Wait a short time then fix labels (in case user is still interacting)
            Dim scrollTimer As New Timer()
            ' The timer is a Windows Forms timer, so its Tick runs on the UI thread and may touch
            ' the chart. It stops and disposes itself on the first tick, which makes it a
            ' one-shot.
            scrollTimer.Interval = 200 ' 200ms delay
            AddHandler scrollTimer.Tick, Sub(sender, e)
                                             Try
                                                 scrollTimer.Stop()
                                                 scrollTimer.Dispose()

                                                 ' If we're in a zoom state, fix the axis labels
                                                 If Not Double.IsNaN(Chart1.ChartAreas(0).AxisX.ScaleView.Position) Then
                                                     ' Only a positioned X view gets relabelled; an
                                                     ' unzoomed view keeps its current labels.
                                                     Dim viewSizeSeconds = Chart1.ChartAreas(0).AxisX.ScaleView.Size * 24 * 60 * 60
                                                     ApplyAxisLabelsAfterScaleViewUpdate(viewSizeSeconds)
                                                 End If

                                             Catch ex As Exception
                                             End Try
                                         End Sub
            scrollTimer.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DiagnoseVisibilityIssue()
        Try
            ' Check if Chart1 is being hidden by another control
            Dim parentControl = Chart1.Parent

            ' Check if other controls are overlapping
            Dim overlappingControls As Integer = 0
            If Chart1.Parent IsNot Nothing Then
                For Each control As Control In Chart1.Parent.Controls
                    If control IsNot Chart1 Then
                        If control.Bounds.IntersectsWith(Chart1.Bounds) Then
                            overlappingControls += 1
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub DumpChartState()
        Try
            ' Check each series
            For i As Integer = 0 To Math.Min(3, Chart1.Series.Count - 1)
                Dim series = Chart1.Series(i)
                If series.Points.Count > 0 Then
                    Dim firstPoint = series.Points(0)
                    Dim lastPoint = series.Points(series.Points.Count - 1)
                End If
            Next

            ' Check ChartArea
            Dim chartArea = Chart1.ChartAreas(0)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Forces the chart to be visible, enabled and on top of its sibling controls, then repaints it
    ''' at once with Refresh and Update.
    ''' </summary>
    Public Sub EnsureChartVisible()
        Try
            Chart1.Visible = True
            Chart1.Enabled = True
            Chart1.BringToFront()
            Chart1.Refresh()
            Chart1.Update()
        Catch ex As Exception
            ' Ignore errors in visibility check
        End Try
    End Sub
    ''' <summary>
    ''' Wipes the trend. Every series loses all of its points, not just bad ones, both axes go back
    ''' to automatic limits and unzoomed views, and buffered readings are dropped. It is the
    ''' fallback in several Catch blocks, so an exception there loses the whole trend.
    ''' </summary>
    Public Sub ClearCorruptedData()
        ' Clear corrupted data and recreate cleanly
        Try
            Chart1.SuspendLayout()

            ' Clear all series
            For Each series As Series In Chart1.Series
                series.Points.Clear()
            Next

            ' Reset chart area to default state
            Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
            Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            Chart1.ChartAreas(0).AxisX.ScaleView.Position = Double.NaN
            Chart1.ChartAreas(0).AxisX.ScaleView.Size = Double.NaN
            Chart1.ChartAreas(0).AxisY.ScaleView.Position = Double.NaN
            Chart1.ChartAreas(0).AxisY.ScaleView.Size = Double.NaN
            ' Clear data buffer
            dataBuffer.Clear()

            ' ResumeLayout(True) performs any pending layout at once, and Invalidate then repaints
            ' the empty chart.
            Chart1.ResumeLayout(True)
            Chart1.Invalidate()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Trims each of the 24 monitor series to maxDataPoints by removing points from the front,
    ''' where the oldest points are, since points are appended in time order. After a large buffer
    ''' flush this can remove many points in one call.
    ''' </summary>
    Private Sub LimitTotalDataPoints()
        ' Prevent memory overflow with too many data points
        Try
            For i As Integer = 1 To 24
                Dim series As Series = Chart1.Series("Monitor " & i.ToString())
                If series IsNot Nothing AndAlso series.Points IsNot Nothing Then
                    While series.Points.Count > maxDataPoints
                        series.Points.RemoveAt(0)
                    End While
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Freezes the plot. The status text "Paused" makes ChartTimer_Tick buffer readings instead of
    ''' plotting them, while the timer keeps running. Zooming and scroll bars are turned on for all
    ''' axes so the frozen data can be inspected.
    ''' </summary>
    Private Sub PauseBtn_Click(sender As Object, e As EventArgs) Handles PauseBtn.Click
        Try
            GraphStatLbl.Text = "Paused"
            GraphStatLbl.BackColor = Color.Yellow
            PauseBtn.Hide()
            PlayBtn.Show()
            PlayBtn.Visible = True
            Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
            Chart1.ChartAreas(0).AxisY2.ScaleView.Zoomable = True
            Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
            Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = True
            Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = True
            Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resumes plotting. The next tick sees "Trending", flushes the buffered readings with their
    ''' original times and then plots the new one. Continuous mode keeps its scroll bars; batch mode
    ''' shows them only while an axis is zoomed, which matches EnforceScrollBarPolicy.
    ''' </summary>
    Private Sub PlayBtn_Click(sender As Object, e As EventArgs) Handles PlayBtn.Click
        Try
            GraphStatLbl.Text = "Trending"
            GraphStatLbl.BackColor = Color.Lime
            PlayBtn.Hide()
            PauseBtn.Show()
            PauseBtn.Visible = True
            If GraphMode = 0 Then
                Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
                Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = True
            Else
                If Chart1.ChartAreas(0).AxisX.ScaleView.IsZoomed OrElse
               Chart1.ChartAreas(0).AxisY.ScaleView.IsZoomed Then
                    ' Zoom detected - enable scroll bars
                    Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
                    Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = True
                Else
                    ' No zoom - disable scroll bars
                    Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = False
                    Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears the custom and strip-line labels, turns the chart's own labels and both kinds of tick
    ''' mark off, and returns the X interval to automatic with a variable label count.
    ''' </summary>
    Private Sub EnsureNormalLabeling()
        ' Ensure normal automatic labeling is restored
        Try
            Dim chartArea = Chart1.ChartAreas(0)


            ' Clear any custom labels
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = False
            chartArea.AxisX.StripLines.Clear()

            ' Reset tick marks
            chartArea.AxisX.MajorTickMark.Enabled = False

            chartArea.AxisX.MinorTickMark.Enabled = False

            chartArea.AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount
            ' An interval of 0 leaves the label spacing to the chart.
            chartArea.AxisX.Interval = 0  ' Let the chart decide

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Empties the trend without changing mode. Buffered and plotted points are removed and both
    ''' axes return to automatic limits and unzoomed views. ResetZoom then clears any zoom and, in
    ''' continuous mode, refreshes the labels.
    ''' </summary>
    Private Sub ClearTrendBtn_Click(sender As Object, e As EventArgs) Handles ClearTrendBtn.Click
        Try

            dataBuffer.Clear()
            ClearAllSeriesPoints()
            Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
            Chart1.ChartAreas(0).AxisX.ScaleView.Position = Double.NaN
            Chart1.ChartAreas(0).AxisX.ScaleView.Size = Double.NaN
            Chart1.ChartAreas(0).AxisY.ScaleView.Position = Double.NaN
            Chart1.ChartAreas(0).AxisY.ScaleView.Size = Double.NaN
            ResetZoom()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Makes the chart visible and empty and sets up its axis labels. If anything throws, it still
    ''' resumes layout so the chart is not left suspended.
    ''' </summary>
    Public Sub InitializeChartSafely()
        Try
            Chart1.SuspendLayout()

            ' Ensure chart is visible first
            Chart1.Visible = True
            Chart1.Enabled = True
            Chart1.BringToFront()

            ' Clear any corrupted data FIRST
            ClearCorruptedData()
            ' Runs after the full clear, when there are no points left to check.
            RemoveCorruptedDataPoints()

            Dim area = Chart1.ChartAreas(0)
            area.AxisX.Maximum = Double.NaN
            area.AxisX.Minimum = Double.NaN
            area.AxisY.Maximum = Double.NaN
            area.AxisY.Minimum = Double.NaN
            area.AxisX.ScaleView.Position = Double.NaN
            area.AxisX.ScaleView.Size = Double.NaN
            area.AxisY.ScaleView.Position = Double.NaN
            area.AxisY.ScaleView.Size = Double.NaN

            ' Initialize axis labeling
            ResetAxisLabeling()

            ' Initialize selection rectangle
            isSelecting = False
            selectionRectangle = New Rectangle(0, 0, 0, 0)

            Chart1.ResumeLayout(True)
        Catch ex As Exception
            ' Try to ensure basic visibility even on error
            Try
                Chart1.ResumeLayout(True)
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Removes points with bad coordinates and then repaints, but only when the chart has at least
    ''' one series and one chart area. Any failure wipes the trend.
    ''' </summary>
    Private Sub SafeChartRefresh()
        ' Use this instead of Chart1.Invalidate() in problematic areas
        Try
            RemoveCorruptedDataPoints()
            ' Only refresh if chart is in stable state
            If Chart1.Series.Count > 0 AndAlso Chart1.ChartAreas.Count > 0 Then
                Chart1.Invalidate()
            End If
        Catch ex As Exception
            ClearCorruptedData()  ' Fallback

        End Try
    End Sub
    ''' <summary>
    ''' Sets up the look of the X axis, the left Y axis and, when it is enabled, the right Y axis. X
    ''' shows HH:mm:ss at -45 degrees with automatic spacing in seconds, Y shows one decimal place,
    ''' and both have dotted light-grey major grids. The right axis is styled in blue only when it
    ''' is already enabled, since its enabled state is set elsewhere. If anything throws, it falls
    ''' back to turning on the X and Y labels with the time format.
    ''' </summary>
    Private Sub ResetAxisLabeling()
        Try
            Dim chartArea = Chart1.ChartAreas(0)

            ' === X-AXIS CONFIGURATION ===
            With chartArea.AxisX
                ' Enable and configure axis
                .Enabled = AxisEnabled.True
                .LabelStyle.Enabled = True
                .MajorTickMark.Enabled = True
                .MinorTickMark.Enabled = True

                ' Format and appearance
                .LabelStyle.Format = "HH:mm:ss"
                .LabelStyle.Angle = -45
                .LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
                .LabelStyle.ForeColor = Color.Black

                ' Set automatic interval behavior for variable zoom
                .IntervalType = DateTimeIntervalType.Seconds
                ' Interval 0 lets the chart choose the label spacing, and VariableCount lets the
                ' number of labels change with the zoom width.
                .Interval = 0  ' Let chart auto-calculate
                .IntervalAutoMode = IntervalAutoMode.VariableCount

                ' Tick marks
                .MajorTickMark.IntervalType = DateTimeIntervalType.Seconds
                .MajorTickMark.Interval = 0  ' Auto-calculate to match labels
                .MajorTickMark.Size = 1.5F
                .MajorTickMark.LineColor = Color.Black

                .MinorTickMark.IntervalType = DateTimeIntervalType.Seconds
                .MinorTickMark.Interval = 0  ' Auto-calculate
                .MinorTickMark.Size = 0.75F
                .MinorTickMark.LineColor = Color.Gray

                ' Grid lines (make them visible but subtle)
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.LightGray
                .MajorGrid.LineDashStyle = ChartDashStyle.Dot
                .MinorGrid.Enabled = False  ' Keep minor grid off for cleaner look

                ' Axis title
                .Title = "Time (HH:MM:SS)"
                .TitleFont = New Font("Arial", 10, FontStyle.Bold)
                .TitleForeColor = Color.Black

                ' Label positioning
                .LabelStyle.IsStaggered = False
                .IsMarginVisible = True

                ' Axis line
                .LineColor = Color.Black
                .LineWidth = 1

                ' Auto-fit labels but allow some flexibility
                .IsLabelAutoFit = True
                .LabelAutoFitMaxFontSize = 12
                .LabelAutoFitMinFontSize = 6
                ' Lets the chart shrink, grow, stagger or rotate labels in 30-degree steps, within
                ' 6 to 12 point fonts, to keep them from overlapping.
                .LabelAutoFitStyle = LabelAutoFitStyles.IncreaseFont Or
                        LabelAutoFitStyles.DecreaseFont Or
                        LabelAutoFitStyles.StaggeredLabels Or
                        LabelAutoFitStyles.LabelsAngleStep30
            End With


            ' === Y-AXIS CONFIGURATION ===
            With chartArea.AxisY
                ' Enable and configure axis
                .Enabled = AxisEnabled.True
                .LabelStyle.Enabled = True
                .MajorTickMark.Enabled = True
                .MinorTickMark.Enabled = True

                .LabelStyle.Format = "F1"
                .LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
                .LabelStyle.ForeColor = Color.Black
                .IntervalAutoMode = IntervalAutoMode.VariableCount
                .Interval = 0
                ' Tick marks
                .MajorTickMark.Size = 1.5F
                .MajorTickMark.LineColor = Color.Black
                .MinorTickMark.Size = 0.75F
                .MinorTickMark.LineColor = Color.Gray

                ' Grid lines (make them visible but subtle)
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.LightGray
                .MajorGrid.LineDashStyle = ChartDashStyle.Dot
                .MinorGrid.Enabled = False  ' Keep minor grid off for cleaner look

                ' Axis title
                If MainStartup.Menus.AxisTitleL <> "" Then
                    ' Uses the stored left-axis title when one exists. Otherwise it builds a title
                    ' from the Y-axis title of MainStartup.Monitor1's chart plus a degree sign,
                    ' with F when D4TDisplayUnits equals 30 and C otherwise, and stores it. That
                    ' branch does not set the title here, so the stored text appears on the next
                    ' call.
                    .Title = CStr(MainStartup.Menus.AxisTitleL)
                Else

                    If MainStartup.D4TDisplayUnits = 30 Then
                        MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "F"
                    Else
                        MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "C"
                    End If
                End If

                .TitleFont = New Font("Arial", 10, FontStyle.Bold)
                .TitleForeColor = Color.Black


                ' Label positioning
                .IsMarginVisible = True

                ' Axis line
                .LineColor = Color.Black
                .LineWidth = 1


                ' Auto-fit labels
                .IsLabelAutoFit = True

            End With
            ' === CONFIGURE RIGHT Y-AXIS (Y2) ===
            If chartArea.AxisY2.Enabled = AxisEnabled.True Then
                With chartArea.AxisY2
                    ' Never set .Enabled here, let the MonitorValues Update Code handle it

                    ' Match left axis configuration
                    .LabelStyle.Enabled = True
                    .MajorTickMark.Enabled = True
                    .MinorTickMark.Enabled = True
                    .LabelStyle.Format = "F1"
                    .LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
                    .LabelStyle.ForeColor = Color.Blue
                    .IntervalAutoMode = IntervalAutoMode.VariableCount
                    .Interval = 0
                    .MajorTickMark.Size = 1.5F
                    .MajorTickMark.LineColor = Color.Blue
                    .MinorTickMark.Size = 0.75F
                    .MinorTickMark.LineColor = Color.LightBlue
                    .MajorGrid.Enabled = False  ' No grid lines for right axis
                    .MinorGrid.Enabled = False
                    .IsMarginVisible = True
                    .LineColor = Color.Blue
                    .LineWidth = 1
                    .IsLabelAutoFit = True
                End With
            End If
            ' RECALCULATE AXIS SCALE
            chartArea.RecalculateAxesScale()

            ' RESTORE ORIGINAL LABEL TRUNCATION FOR PROPER SPACING
            chartArea.AxisX.LabelStyle.TruncatedLabels = False
            chartArea.AxisY.LabelStyle.TruncatedLabels = False

            ' ENABLE SCROLL BAR VISIBILITY FOR ZOOMED VIEWS
            chartArea.AxisX.ScaleView.SmallScrollMinSize = 0.001
            ' Smallest scroll step, set on X just above and here on Y. On the X axis, where the
            ' units are days, 0.001 is 86.4 s; on Y it is 0.001 in value units.
            chartArea.AxisY.ScaleView.SmallScrollMinSize = 0.001

        Catch ex As Exception
            ' Fallback configuration - ensure basic visibility
            Try
                Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "HH:mm:ss"
                Chart1.ChartAreas(0).AxisX.LabelStyle.Enabled = True
                Chart1.ChartAreas(0).AxisY.LabelStyle.Enabled = True
            Catch
                ' Ignore fallback errors
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' The left button starts a drag selection from the press point with a cross cursor; the right
    ''' button resets the zoom. Chart1_MouseDownForScrollBar also runs on the same press.
    ''' </summary>
    Private Sub Chart1_MouseDown(sender As Object, e As MouseEventArgs) Handles Chart1.MouseDown
        If e.Button = MouseButtons.Left Then
            isSelecting = True
            selectionStart = e.Location
            selectionEnd = e.Location
            selectionRectangle = New Rectangle(0, 0, 0, 0)
            originalCursor = Chart1.Cursor
            Chart1.Cursor = Cursors.Cross
        ElseIf e.Button = MouseButtons.Right Then
            ' Right click still resets zoom
            ResetZoom()
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag selection and zooms only when the rectangle is more than 10 pixels in both
    ''' directions, so a click or a thin drag such as 8 by 40 pixels does not zoom. The cursor is
    ''' restored and the rectangle cleared either way.
    ''' </summary>
    Private Sub Chart1_MouseUp(sender As Object, e As MouseEventArgs) Handles Chart1.MouseUp
        If isSelecting AndAlso e.Button = MouseButtons.Left Then
            isSelecting = False
            Chart1.Cursor = originalCursor
            ' Apply zoom if selection is large enough
            If selectionRectangle.Width > 10 AndAlso selectionRectangle.Height > 10 Then
                ApplyRectangleZoom()
            End If
            selectionRectangle = New Rectangle(0, 0, 0, 0)
            Chart1.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Undoes the zoom on the X axis, the left Y axis and, when it is enabled, the right Y axis. In
    ''' continuous mode it then lets HandleContinuousModeSafe place the view and redraw the labels.
    ''' If the reset throws, it sets the views to NaN directly, which the chart treats as unzoomed.
    ''' </summary>
    Private Sub ResetZoom()
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            ' RESET ZOOM LOGIC
            chartArea.AxisX.ScaleView.ZoomReset()
            chartArea.AxisY.ScaleView.ZoomReset()
            If chartArea.AxisY2.Enabled = AxisEnabled.True Then
                chartArea.AxisY2.ScaleView.ZoomReset()
            End If


            If GraphMode = 0 Then
                ' CONTINUOUS MODE: Let HandleContinuousModeSafe control everything
                HandleContinuousModeSafe()
            End If
        Catch ex As Exception
            Try
                Chart1.ChartAreas(0).AxisX.ScaleView.Position = Double.NaN
                Chart1.ChartAreas(0).AxisX.ScaleView.Size = Double.NaN
                Chart1.ChartAreas(0).AxisY.ScaleView.Position = Double.NaN
                Chart1.ChartAreas(0).AxisY.ScaleView.Size = Double.NaN
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Sets batch mode, where all data is shown with the chart's own HH:mm:ss labels and zoom is
    ''' allowed on all axes. Scroll bars start off, because EnforceScrollBarPolicy turns them on
    ''' only while an axis is zoomed.
    ''' </summary>
    Private Sub SetupBatchMode()
        '  BATCH MODE CONFIGURATION
        GraphMode = 1 ' Batch Mode - show all data

        ' ENABLE ZOOM AND SCROLL CONTROLS FOR BATCH MODE
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
        Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
        Chart1.ChartAreas(0).AxisY2.ScaleView.Zoomable = True

        ' BATCH MODE: Start with scroll bars DISABLED (will enable on zoom)
        Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = False
        Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = False
        Chart1.ChartAreas(0).AxisY2.ScrollBar.Enabled = False

        ' RESET SCALEVIEW TO SHOW ALL DATA
        Chart1.ChartAreas(0).AxisX.ScaleView.Position = Double.NaN
        ' NaN position, size and limits return the X axis to the full data range, dropping any
        ' view left over from continuous mode.
        Chart1.ChartAreas(0).AxisX.ScaleView.Size = Double.NaN
        Chart1.ChartAreas(0).AxisY.ScaleView.Position = Double.NaN
        Chart1.ChartAreas(0).AxisY.ScaleView.Size = Double.NaN

        ' FORCE X-AXIS BACK TO ALL DATA
        Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
        Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN

        'RESTORE X-AXIS LABELS and STRIPLINES
        SetupNormalAxisLabeling()
        SetupUIControls()
    End Sub
    ''' <summary>
    ''' Runs only in batch mode. When neither the X nor the left Y axis is zoomed, it turns all
    ''' scroll bars off and, if the X view still has a position, clears the views so the whole data
    ''' range shows. Continuous mode is left as it is, and errors are swallowed.
    ''' </summary>
    Private Sub EnforceScrollBarPolicy()
        Try
            ' BATCH MODE: Only disable scroll bars when NOT zoomed
            If GraphMode = 1 Then
                ' Check if any zoom is active (X or Y axis)
                Dim hasZoom As Boolean = Chart1.ChartAreas(0).AxisX.ScaleView.IsZoomed OrElse
                                     Chart1.ChartAreas(0).AxisY.ScaleView.IsZoomed

                If Not hasZoom Then
                    ' No zoom active - disable scroll bars and reset to full view
                    Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = False
                    Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = False
                    Chart1.ChartAreas(0).AxisY2.ScrollBar.Enabled = False

                    ' Force reset to full data view
                    If Not Double.IsNaN(Chart1.ChartAreas(0).AxisX.ScaleView.Position) Then
                        Chart1.ChartAreas(0).AxisX.ScaleView.Position = Double.NaN
                        Chart1.ChartAreas(0).AxisX.ScaleView.Size = Double.NaN
                        Chart1.ChartAreas(0).AxisY.ScaleView.Position = Double.NaN
                        Chart1.ChartAreas(0).AxisY.ScaleView.Size = Double.NaN
                    End If
                End If
            End If

        Catch ex As Exception
            ' Ignore errors in enforcement
        End Try
    End Sub

    ' Force immediate mode setup (no delays)
    Private Sub SetupContinuousMode()


        '  CONTINUOUS MODE CONFIGURATION
        GraphMode = 0 'Not Batch Mode

        ' ENABLE ZOOM AND SCROLL CONTROLS FOR CONTINUOUS MODE
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
        ' Continuous mode keeps zoom enabled on all axes and shows scroll bars from the start,
        ' inside the plot area, so the user can narrow the window that then follows the newest
        ' point.
        Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
        Chart1.ChartAreas(0).AxisY2.ScaleView.Zoomable = True

        ' CONTINUOUS MODE: Show scroll bars from the start
        Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
        Chart1.ChartAreas(0).AxisY.ScrollBar.Enabled = True
        Chart1.ChartAreas(0).AxisY2.ScrollBar.Enabled = True
        Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = True
        Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = True

        ' Force scroll bar positioning immediately
        Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
        Chart1.ChartAreas(0).AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll

        ' A minimum small-scroll size of 0 lets the scroll arrows move by any amount, unlike the
        ' 0.001 set by ResetAxisLabeling.
        Chart1.ChartAreas(0).AxisX.ScaleView.SmallScrollMinSize = 0
        Chart1.ChartAreas(0).AxisY.ScaleView.SmallScrollMinSize = 0

        ' SET UP THE STRIPLINE LABELING SYSTEM
        InitializeStripLineLabelingSystem()

        SetupUIControls()
    End Sub
    ''' <summary>
    ''' Restores the batch-mode X labels. Strip lines and custom labels are removed, and the chart's
    ''' own HH:mm:ss labels come back at -45 degrees with automatic spacing and major ticks; minor
    ''' ticks stay off.
    ''' </summary>
    Private Sub SetupNormalAxisLabeling()
        Try
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)

            ' Ensure normal labeling method and disable stripLines
            chartArea.AxisX.StripLines.Clear()
            chartArea.AxisX.LabelStyle.Enabled = True
            chartArea.AxisX.LabelStyle.Format = "HH:mm:ss"
            chartArea.AxisX.LabelStyle.Angle = -45
            chartArea.AxisX.LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
            chartArea.AxisX.LabelStyle.ForeColor = Color.Black

            ' Enable automatic tick marks
            chartArea.AxisX.MajorTickMark.Enabled = True
            chartArea.AxisX.MajorTickMark.Size = 1.5F
            chartArea.AxisX.MajorTickMark.LineColor = Color.Black
            chartArea.AxisX.MinorTickMark.Enabled = False

            ' Restore automatic interval settings
            chartArea.AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount
            chartArea.AxisX.Interval = 0
            chartArea.AxisX.IntervalType = DateTimeIntervalType.Auto

            ' Clear any custom labels
            chartArea.AxisX.CustomLabels.Clear()

            ' ENSURE X-AXIS LINE IS VISIBLE IN NORMAL MODE
            chartArea.AxisX.LineColor = Color.Black
            chartArea.AxisX.LineWidth = 1
            chartArea.AxisX.IsMarginVisible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides the hover readout when the mouse leaves the chart, so stale values do not stay on
    ''' screen.
    ''' </summary>
    Private Sub Chart1_MouseLeave(sender As Object, e As EventArgs) Handles Chart1.MouseLeave
        MouseValueX.Visible = False
        MouseValueY.Visible = False
    End Sub
    ''' <summary>
    ''' Routes chart printing through PrintDocument1, whose PrintPage handler draws the scaled chart
    ''' and a title, and sets landscape orientation. After the user confirms the dialog, it opens a
    ''' print preview rather than printing straight away.
    ''' </summary>
    Private Sub PrintGraphMenuItem_Click(sender As Object, e As EventArgs) Handles PrintGraphMenuItem.Click
        Me.Chart1.Printing.PrintDocument = Me.PrintDocument1
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.PrinterSettings = Me.PrintDocument1.PrinterSettings
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.ShowNetwork = True
        'set orientation
        PrintDialog1.Document.DefaultPageSettings.Landscape = True
        'display dialog, allow printing
        If (Me.PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Chart1.Printing.PrintPreview()
            Me.PrintDialog1.Dispose()
        Else
            PrintDialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever mouse capture changes, as at the end of a drag, and shows that left auto scale
    ''' is off. If the visible Y range is 0.5 or less, for example 10.0 to 10.4, it reports that
    ''' maximum zoom has been reached.
    ''' </summary>
    Private Sub Chart1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles Chart1.MouseCaptureChanged
        Dim maxy = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
        Dim miny = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
        LAutoScaleLbl.Text = "Left Auto Scale Off"
        LAutoScaleLbl.ForeColor = Color.Black
        If maxy - miny <= 0.5 Then
            MessageBox.Show("Maximum Zoom Reached")
            Return
        End If

    End Sub
    ''' <summary>
    ''' Saves a one-page landscape PDF holding a title line and the chart image. The chart is
    ''' rendered to a BMP stream and the same image is placed on the clipboard. The image is then
    ''' re-encoded as PNG for PDFsharp and drawn at 20, 105 points. The PDF is written only if the
    ''' user picks a file in the save dialog, and is then opened with the associated program when
    ''' there is one.
    ''' </summary>
    Private Sub SaveGraphAsPDFFileMenuItem_Click(sender As Object, e As EventArgs) Handles SaveGraphAsPDFFileMenuItem.Click
        Dim pdf As PdfDocument = New PdfDocument
        pdf.Info.Title = "Created with PDFsharp"
        Dim page As PdfPage = pdf.AddPage

        'Landscape
        page.Orientation = PageOrientation.Landscape
        ' Page size in points; 900 by 675 points is 12.5 by 9.375 inches.
        page.Height = 675
        page.Width = 900

        Dim gfx As XGraphics = XGraphics.FromPdfPage(page)

        '    *********** CAPTURE THE CHART IMAGE AS A STREAM OF DATA   ****************
        Dim stream As MemoryStream = New MemoryStream
        ' Gives the chart area a solid black one-pixel border before capture so the image has a
        ' frame; the border stays on the chart afterwards.
        Chart1.ChartAreas(0).BorderColor = Color.Black
        Chart1.ChartAreas(0).BorderDashStyle = ChartDashStyle.Solid
        Chart1.ChartAreas(0).BorderWidth = 1
        Chart1.SaveImage(stream, ChartImageFormat.Bmp)

        '              *************  COPY THE CHART TO THE CLIPBOARD   *****************
        Clipboard.Clear()
        ' The clipboard is cleared just above, so the chart image replaces whatever was on it.
        Dim chartbitmap As Bitmap
        chartbitmap = New Bitmap(stream)
        Clipboard.SetImage(chartbitmap)
        chartbitmap.Dispose()

        ' Sets the PDFsharp font resolver only when none is set yet, since it is a global setting.
        If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver()
        Dim font3 As XFont = New XFont("Microsoft Sans Serif", 12, XFontStyleEx.Bold)
        '  ************ PDF WILL NOT WORK WITHOUT A XRECT IN THE DRAWSTRING ASSIGNMENT   ************
        gfx.DrawString(MainStartup.MainTab.SelectedTab.Text & " Trend Chart" & "                    Date: " &
                       Me.DateLabel.Text, font3, XBrushes.Navy, New XRect(20, 10, page.Width.Point, page.Height.Point), XStringFormats.TopLeft)

        '     ************* RETRIEVE THE CHART (the image put on the clipboard; Mono's clipboard gives no image back)   *************
        Dim ximage As Image
        ximage = New Bitmap(stream)
        '      *************  PASTE THE CHART IMAGE INTO GFX   *************
        Dim png As New MemoryStream : ximage.Save(png, System.Drawing.Imaging.ImageFormat.Png)
        gfx.DrawImage(PdfSharp.Drawing.XImage.FromStream(png), 20, 105)

        '*********     ********************** SAVE THE PDF ************************  
        Me.SaveFD.OverwritePrompt = True
        Dim SaveFD As New SaveFileDialog
        SaveFD.Filter = "PDF File|*.pdf"
        SaveFD.Title = "Save as PDF File"
        If (SaveFD.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim strFileName As String = SaveFD.FileName
            pdf.Save(strFileName)
            ' Opens the saved file with the program Windows associates with .pdf. Mono has no such
            ' association for a document (Win32Exception); the saved file is kept, as in BatchInfo.
            Try
                Process.Start(strFileName)
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            SaveFD.Dispose()
        Else
            SaveFD.Dispose()
        End If

        Me.SaveFD.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one movable, resizable, editable callout annotation at a fixed chart-relative position,
    ''' but only once some enabled series has more than 10 points. Exit For stops after the first
    ''' such series, so each click adds at most one annotation. If a font was saved, that font and
    ''' colour are applied; if no series qualifies, a message says nothing was posted.
    ''' </summary>
    Private Sub AnnotateBtn_Click(sender As Object, e As EventArgs) Handles AnnotateBtn.Click

        Dim PostAnnotation As Boolean = False
        Dim Font As System.Drawing.Font
        Dim ForeColor As System.Drawing.Color
        For Each series As Series In Chart1.Series
            If series.Enabled And series.Points.Count > 10 Then  ' *** ALLOW THE CALLOUT ONCE THE GRAPH HAS MORE THAN 10 POINTS
                Dim calloutAnnotation1 As New CalloutAnnotation
                PostAnnotation = True

                ' Set the callout annotation properties.
                calloutAnnotation1.AnchorX = 18
                calloutAnnotation1.AnchorY = 26
                calloutAnnotation1.Width = 15
                calloutAnnotation1.Height = 7.77
                calloutAnnotation1.Text = "Annotation" & vbCrLf
                calloutAnnotation1.BackColor = Color.LightYellow
                calloutAnnotation1.AllowMoving = True
                calloutAnnotation1.AllowAnchorMoving = True
                calloutAnnotation1.AllowSelecting = True
                calloutAnnotation1.AllowTextEditing = True
                calloutAnnotation1.AllowResizing = True
                calloutAnnotation1.IsMultiline = True

                ' The saved font is a FontConverter string and the colour is an ARGB integer
                ' stored as text, the same forms AnnFontBtn_Click writes.
                If MainStartup.Menus.AnnoFont IsNot Nothing Then
                    'Load the Saved Font
                    Dim converter As New FontConverter()
                    Font = CType(converter.ConvertFromString(CStr(MainStartup.Menus.AnnoFont)), System.Drawing.Font)
                    ForeColor = System.Drawing.Color.FromArgb(CInt(MainStartup.Menus.AnnoColor))
                    calloutAnnotation1.Font = Font
                    calloutAnnotation1.ForeColor = ForeColor
                End If
                Chart1.Annotations.Add(calloutAnnotation1)
                Exit For
            End If

        Next

        If PostAnnotation = False Then
            MessageBox.Show("There are not enough data points (must be greater than 10) to post an annotation or there are no plots enabled")
        End If

    End Sub

    ''' <summary>
    ''' AnnoFont and AnnoColor are stored whether or not annotations are on the chart. The settings
    ''' file is written when the dialog closes with a choice, not on Cancel.
    ''' </summary>
    Private Sub AnnFontBtn_Click(sender As Object, e As EventArgs) Handles AnnFontBtn.Click
        '**********************DESIGN CHARACTERISTICS DIALOG BOX****************************************
        Dim fname As String = "SettingsF4TM.XML"
        ' Lets the user pick a colour along with the font so both can be applied to the
        ' annotations.
        FontDialog1.ShowColor = True
        Dim converter As New FontConverter()

        ' VB compares a String with Nothing as if it were an empty string, so an empty saved font
        ' also skips loading the previous choice.
        If MainStartup.Menus.AnnoFont <> Nothing Then
            'Load Saved Annotate Font Properties
            FontDialog1.Font = CType(converter.ConvertFromString(CStr(MainStartup.Menus.AnnoFont)), System.Drawing.Font)
            FontDialog1.Color = System.Drawing.Color.FromArgb(CInt(MainStartup.Menus.AnnoColor))
        End If

        ' Any result other than Cancel stores the font and colour, applies them to every
        ' annotation already on the chart, and then writes the settings file.
        If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            MainStartup.Menus.AnnoFont = converter.ConvertToString(FontDialog1.Font)
            ' The colour is kept as its ARGB integer in text form; Color.FromArgb(CInt(...)) reads
            ' it back.
            MainStartup.Menus.AnnoColor = FontDialog1.Color.ToArgb().ToString()
            For Each annotation As Annotation In Chart1.Annotations
                ' Apply same Font to all annotations Globally
                annotation.Font = FontDialog1.Font
                annotation.ForeColor = FontDialog1.Color
            Next
            FontDialog1.Dispose()
        Else
            FontDialog1.Dispose()
            Exit Sub
        End If

        ' The settings file lives in a Settings folder under the common application data folder,
        ' which is created here if missing. The file holds the whole MainStartup.Menus object, not
        ' just the font.
        Dim SettingsF4TMDirectoryPath As String = Path.Combine(
                                              Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim SettingsF4TMfilePath As String = Path.Combine(SettingsF4TMDirectoryPath, fname)

        If Not Directory.Exists(SettingsF4TMDirectoryPath) Then
            'Folder Does Not Currently Exist, Create Folder
            Directory.CreateDirectory(SettingsF4TMDirectoryPath)
        End If

        ' A confirmation message is shown only when the save reports success.
        If XmlFileHelper.SaveXML(SettingsF4TMfilePath, MainStartup.Menus, GetType(MenuMgr)) Then
            MessageBox.Show("Annotate Font Settings Updated!")
        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete while this button has focus removes the first selected annotation. The same
    ''' handler body is repeated for the other trend buttons, so Delete works whichever of them has
    ''' focus. With nothing selected, it passes Nothing to Remove.
    ''' </summary>
    Private Sub AnnotateBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles AnnotateBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling as on AnnotateBtn, for when the font button has focus.
    ''' </summary>
    Private Sub AnnFontBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles AnnFontBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the rewind button has focus.
    ''' </summary>
    Private Sub RewindButton_KeyDown(sender As Object, e As KeyEventArgs) Handles RewindButton.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the play button has focus.
    ''' </summary>
    Private Sub PlayBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles PlayBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the forward button has focus.
    ''' </summary>
    Private Sub ForwardButton_KeyDown(sender As Object, e As KeyEventArgs) Handles ForwardButton.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the clear button has focus.
    ''' </summary>
    Private Sub ClearTrendBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles ClearTrendBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the mode button has focus.
    ''' </summary>
    Private Sub TrendMode_KeyDown(sender As Object, e As KeyEventArgs) Handles TrendMode.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub

    ''' <summary>
    ''' Same Delete handling, for when the zoom-out button has focus.
    ''' </summary>
    Private Sub ZoomOutBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles ZoomOutBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim anno As Annotation = Nothing
            For Each annotation In Chart1.Annotations
                If annotation.IsSelected Then
                    anno = annotation
                    Exit For
                End If
            Next
            Chart1.Annotations.Remove(anno)
        End If
    End Sub
    ''' <summary>
    ''' The zoom-out button, a double-click and a right-click all reset the zoom in the same way.
    ''' </summary>
    Private Sub ZoomOutBtn_Click(sender As Object, e As EventArgs) Handles ZoomOutBtn.Click
        ResetZoom()
    End Sub
    ''' <summary>
    ''' Draws the drag selection on top of the chart once it exceeds 5 pixels in both directions. It
    ''' uses a dashed blue outline and a light-blue fill with alpha 50 of 255, about 20% opaque, so
    ''' the data stays visible underneath.
    ''' </summary>
    Private Sub Chart1_Paint(sender As Object, e As PaintEventArgs) Handles Chart1.Paint
        ' Draw selection rectangle if selecting
        If isSelecting AndAlso selectionRectangle.Width > 5 AndAlso selectionRectangle.Height > 5 Then
            Try
                ' Draw inside chart bounds to prevent disposal issues
                Using pen As New Pen(Color.Blue, 1)
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    e.Graphics.DrawRectangle(pen, selectionRectangle)
                End Using
                ' Fill with semi-transparent color
                Using brush As New SolidBrush(Color.FromArgb(50, Color.LightBlue))
                    e.Graphics.FillRectangle(brush, selectionRectangle)
                End Using
            Catch ex As Exception
                ' Ignore painting errors
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Zooms the axes to the area under the drag rectangle by converting its pixel edges to axis
    ''' values. Because pixel Y grows downward, the rectangle's bottom gives the lower Y value and
    ''' its top the higher one. Any NaN, infinite or empty range leaves the view unchanged. When the
    ''' right Y axis is enabled, it is zoomed on its own scale to the same pixel band. Any exception
    ''' resets the zoom.
    ''' </summary>
    Private Sub ApplyRectangleZoom()
        Try
            Dim chartArea = Chart1.ChartAreas(0)
            If selectionRectangle.Width <= 0 OrElse selectionRectangle.Height <= 0 Then
                Exit Sub
            End If
            ' Convert rectangle bounds to axis values with error checking
            Dim xMin As Double = chartArea.AxisX.PixelPositionToValue(selectionRectangle.Left)
            Dim xMax As Double = chartArea.AxisX.PixelPositionToValue(selectionRectangle.Right)
            Dim yMin As Double = chartArea.AxisY.PixelPositionToValue(selectionRectangle.Bottom)
            Dim yMax As Double = chartArea.AxisY.PixelPositionToValue(selectionRectangle.Top)
            ' Validate that we got valid values
            If Double.IsNaN(xMin) OrElse Double.IsNaN(xMax) OrElse
           Double.IsNaN(yMin) OrElse Double.IsNaN(yMax) OrElse
           Double.IsInfinity(xMin) OrElse Double.IsInfinity(xMax) OrElse
           Double.IsInfinity(yMin) OrElse Double.IsInfinity(yMax) Then
                Exit Sub
            End If
            ' Ensure proper ordering
            If xMin > xMax Then
                ' Swaps the bounds if the conversion gave them in the other order, since Zoom
                ' needs the smaller value first.
                Dim temp = xMin : xMin = xMax : xMax = temp
            End If
            If yMin > yMax Then
                Dim temp = yMin : yMin = yMax : yMax = temp
            End If
            ' Ensure minimum zoom bounds
            If (xMax - xMin) <= 0 OrElse (yMax - yMin) <= 0 Then
                Exit Sub
            End If
            ' Apply zoom using ScaleView (this maintains the labeling)
            If xMin <> xMax Then
                chartArea.AxisX.ScaleView.Zoom(xMin, xMax)
            End If
            If yMin <> yMax Then
                chartArea.AxisY.ScaleView.Zoom(yMin, yMax)
            End If
            ' Apply zoom to right Y-axis if it exists
            If chartArea.AxisY2.Enabled = AxisEnabled.True Then

                ' The right axis has its own scale, so the same pixel rows convert to different
                ' values than on the left axis.
                Dim yMin2 As Double = chartArea.AxisY2.PixelPositionToValue(selectionRectangle.Bottom)
                Dim yMax2 As Double = chartArea.AxisY2.PixelPositionToValue(selectionRectangle.Top)
                If Not Double.IsNaN(yMin2) AndAlso Not Double.IsNaN(yMax2) AndAlso
               Not Double.IsInfinity(yMin2) AndAlso Not Double.IsInfinity(yMax2) Then

                    If yMin2 > yMax2 Then
                        Dim temp2 = yMin2 : yMin2 = yMax2 : yMax2 = temp2
                    End If

                    If yMin2 <> yMax2 Then
                        chartArea.AxisY2.ScaleView.Zoom(yMin2, yMax2)
                    End If
                End If
            End If

        Catch ex As Exception
            ResetZoom()
        End Try
    End Sub
    ''' <summary>
    ''' Draws clock-aligned time labels as strip lines, with a faint visible line at each time and
    ''' major ticks at the same spacing. The spacing is 15, 30, 60 or 120 s for views up to 120, 300
    ''' or 600 s and wider, with at most 12 labels. It clears custom labels and strip lines first,
    ''' and stops there when the X view has no position.
    ''' </summary>
    Private Sub CreateStripLineLabels(viewSizeSeconds As Double)
        Try
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)

            ' Clear everything first
            chartArea.AxisX.CustomLabels.Clear()
            chartArea.AxisX.LabelStyle.Enabled = False
            chartArea.AxisX.StripLines.Clear()

            If Double.IsNaN(chartArea.AxisX.ScaleView.Position) Then
                Exit Sub
            End If

            Dim viewStart = chartArea.AxisX.ScaleView.Position
            Dim viewSize = chartArea.AxisX.ScaleView.Size
            Dim viewEnd = viewStart + viewSize

            ' Determine interval
            Dim intervalSeconds As Integer
            If viewSizeSeconds <= 120 Then
                intervalSeconds = 15
            ElseIf viewSizeSeconds <= 300 Then
                intervalSeconds = 30
            ElseIf viewSizeSeconds <= 600 Then
                intervalSeconds = 60
            Else
                intervalSeconds = 120
            End If

            Dim viewStartTime As DateTime = DateTime.FromOADate(viewStart)
            Dim viewEndTime As DateTime = DateTime.FromOADate(viewEnd)

            Dim totalSecondsSinceMidnight As Integer = viewStartTime.Hour * 3600 + viewStartTime.Minute * 60 + viewStartTime.Second
            Dim roundedSeconds As Integer = (totalSecondsSinceMidnight \ intervalSeconds) * intervalSeconds
            Dim currentLabelTime As DateTime = New DateTime(viewStartTime.Year, viewStartTime.Month, viewStartTime.Day).AddSeconds(roundedSeconds)

            If currentLabelTime < viewStartTime Then
                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End If

            ' PROPER LOOP: Check if label time <= view end time
            Dim labelCount As Integer = 0
            While currentLabelTime <= viewEndTime AndAlso labelCount < 12
                Dim labelPosition = currentLabelTime.ToOADate()

                If labelPosition >= viewStart AndAlso labelPosition <= viewEnd Then
                    ' Create a visible stripline at this position
                    Dim stripLine As New StripLine()
                    stripLine.IntervalOffset = labelPosition
                    stripLine.Interval = 0
                    ' A width of 0.00001 days is about 0.86 s, which draws a hairline at the label
                    ' time; alpha 10 keeps it faint.
                    stripLine.StripWidth = 0.00001
                    stripLine.BackColor = Color.FromArgb(10, Color.Gray)  ' Subtle visible line
                    stripLine.Text = currentLabelTime.ToString("HH:mm:ss")
                    stripLine.TextAlignment = StringAlignment.Center
                    stripLine.TextOrientation = TextOrientation.Horizontal
                    stripLine.ForeColor = Color.Black
                    stripLine.Font = New Font("Arial", 8, FontStyle.Regular)
                    stripLine.TextLineAlignment = StringAlignment.Far

                    chartArea.AxisX.StripLines.Add(stripLine)
                    labelCount += 1
                End If

                currentLabelTime = currentLabelTime.AddSeconds(intervalSeconds)
            End While


            ' Configure tick marks to align with labels
            chartArea.AxisX.MajorTickMark.Enabled = True
            ' Major ticks use the label spacing converted to days, so each label sits on a tick.
            chartArea.AxisX.MajorTickMark.Interval = intervalSeconds / 86400.0
            chartArea.AxisX.MajorTickMark.Size = 1.5F
            chartArea.AxisX.MajorTickMark.LineColor = Color.Black

            ' ENSURE X-AXIS LINE IS ALWAYS VISIBLE
            chartArea.AxisX.LineColor = Color.Black
            chartArea.AxisX.LineWidth = 1
            chartArea.AxisX.IsMarginVisible = True

            Chart1.Invalidate()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Chart1_DoubleClick(sender As Object, e As EventArgs) Handles Chart1.DoubleClick
        ' Double-click to reset zoom
        ResetZoom()
    End Sub
    ''' <summary>
    ''' Prints the chart as large as the page margins allow while keeping its shape, centred along
    ''' the spare direction. MarginBounds is in hundredths of an inch, and with pixel units DpiX /
    ''' 100 converts it. At 600 dpi, a 900 by 650 margin area becomes 5400 by 3900 pixels. A 1200 by
    ''' 600 chart has ratio 2, wider than 5400 / 3900 ≈ 1.38, so it is drawn 5400 pixels wide and
    ''' 2700 high, starting at Y 600 + 1950 - 1350 = 1200.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Allow Chart to Print on Even 8 1/2 x 11 Paper
        e.Graphics.PageUnit = GraphicsUnit.Pixel
        Dim blowPercentX As Single = e.Graphics.DpiX / 100
        Dim blowPercentY As Single = e.Graphics.DpiY / 100

        Dim xMargin As Integer = CInt(e.MarginBounds.Width * blowPercentX)
        Dim yMargin As Integer = CInt(e.MarginBounds.Height * blowPercentY)

        Dim actualX, actualY, actualWidth, actualHeight As Integer

        Dim chartWidthHeightRatio As Single = Chart1.ClientSize.Width / Chart1.ClientSize.Height

        If chartWidthHeightRatio > xMargin / yMargin Then
            actualWidth = xMargin
            actualHeight = CInt(actualWidth / chartWidthHeightRatio)
            actualY = CInt(e.MarginBounds.Top * blowPercentY + CInt(yMargin / 2 - actualHeight / 2))
            actualX = CInt(e.MarginBounds.Left * blowPercentX)
        Else
            actualHeight = yMargin
            actualWidth = CInt(actualHeight * chartWidthHeightRatio)
            actualY = CInt(e.MarginBounds.Top * blowPercentY)
            actualX = CInt(e.MarginBounds.Left * blowPercentX + CInt(xMargin / 2 - actualWidth / 2))
        End If
        Dim ms As MemoryStream = Nothing
        Using ms2 As New MemoryStream
            ' The chart is saved as an EMF metafile so it is drawn as vector graphics at printer
            ' resolution rather than as a screen-sized bitmap.
            Me.Chart1.SaveImage(ms2, ChartImageFormat.Emf)
            ms = New MemoryStream(ms2.GetBuffer)
            Using emf As New Imaging.Metafile(ms)
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                e.Graphics.DrawImage(emf, actualX, actualY, actualWidth, actualHeight)
            End Using

        End Using
        '               ************** ADD TITLE AND DATE TO PRINT PAGE ********************
        Dim font3 As New Font("Arial", 14, FontStyle.Bold)
        ' Adds the title and date at pixel position 43, 10 in the page's top-left corner, above
        ' the margin area.
        e.Graphics.DrawString(MainStartup.MainTab.SelectedTab.Text & " Trend Chart" & "            Date: " &
                Me.DateLabel.Text, font3, Brushes.Navy, 43, 10)
    End Sub
    ''' <summary>
    ''' Adds one reading to series "Monitor 1" to "Monitor 24", X as the OLE date of the reading.
    ''' </summary>
    Private Sub AddDataPointToChart(timestamp As DateTime, values() As Double)
        ' The values array must have at least 24 elements. Every series gets the same OLE-date X
        ' for one reading, and FindByName returns Nothing for a missing name, so an absent series
        ' is skipped.
        For i As Integer = 0 To 23
            Dim series As Series = Chart1.Series.FindByName("Monitor " & (i + 1).ToString())
            If series IsNot Nothing Then
                series.Points.AddXY(timestamp.ToOADate(), values(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Continuous mode follows the newest reading: a zoomed X view is moved so its right edge is the
    ''' last point, then the strip-line labels are redrawn. Nothing moves while the user scrolls,
    ''' zooms or touched the scroll bar in the last 3 s, or while a call is still running.
    ''' </summary>
    Private Sub HandleContinuousModeSafe()
        If isHandlingContinuousMode Then Return
        If isUserScrolling OrElse isUserZooming OrElse userInteractingWithScrollBar OrElse (DateTime.Now - lastUserInteraction).TotalSeconds < 3 Then Return
        isHandlingContinuousMode = True
        Try
            lastContinuousModeCall = DateTime.Now
            Dim area As ChartArea = Chart1.ChartAreas(0)
            ' The newest X is the largest last-point X across all series. Points are appended in
            ' time order, so each series' last point is its newest.
            Dim lastX As Double = Double.NaN
            For Each series As Series In Chart1.Series
                If series.Points.Count > 0 Then
                    Dim x As Double = series.Points(series.Points.Count - 1).XValue
                    If Double.IsNaN(lastX) OrElse x > lastX Then lastX = x
                End If
            Next
            If Not Double.IsNaN(lastX) AndAlso Not Double.IsNaN(area.AxisX.ScaleView.Size) Then
                ' Right-aligns the window on the newest point. With a 5-minute view (0.0034722
                ' days) and a newest point at 10:12:00, the view starts at 10:07:00. A view with
                ' NaN size is not moved.
                Dim newPosition As Double = lastX - area.AxisX.ScaleView.Size
                ' Skips the assignment when the start has not changed, as when no new point
                ' arrived.
                If newPosition <> lastWindowStartPosition Then
                    area.AxisX.ScaleView.Position = newPosition
                    lastWindowStartPosition = newPosition
                    lastRollingWindowUpdate = DateTime.Now
                End If
            End If
            ' The labels are redrawn on each call, even when the view did not move.
            AlwaysUseStripLineLabels()
        Finally
            isHandlingContinuousMode = False
        End Try
    End Sub

    ''' <summary>
    ''' Removes points whose X or Y is NaN or infinite, which the chart cannot draw.
    ''' </summary>
    Private Sub RemoveCorruptedDataPoints()
        Try
            For Each series As Series In Chart1.Series
                ' Walks backward so that RemoveAt does not shift unchecked points into the current
                ' index. Going forward, removing index 3 would move index 4 into slot 3 and skip
                ' it.
                For i As Integer = series.Points.Count - 1 To 0 Step -1
                    Dim point As DataPoint = series.Points(i)
                    ' A point with no Y values is also removed, since reading YValues(0) would
                    ' throw.
                    If Double.IsNaN(point.XValue) OrElse Double.IsInfinity(point.XValue) OrElse point.YValues.Length = 0 OrElse
                       Double.IsNaN(point.YValues(0)) OrElse Double.IsInfinity(point.YValues(0)) Then
                        series.Points.RemoveAt(i)
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rewind and Forward pause the trend and move the X view one view width back or forward. With
    ''' no zoom the view first becomes the newest half of the data.
    ''' </summary>
    Private Sub RewindButton_Click(sender As Object, e As EventArgs) Handles RewindButton.Click
        MoveTimeView(-1)
    End Sub

    Private Sub ForwardButton_Click(sender As Object, e As EventArgs) Handles ForwardButton.Click
        MoveTimeView(1)
    End Sub

    ''' <summary>
    ''' Pages the X view one view width in the given direction, -1 for back and 1 for forward. It
    ''' finds the data range from the first and last points of every series. It then pauses the
    ''' trend so new data cannot move the view, and keeps the view inside that range.
    ''' </summary>
    Private Sub MoveTimeView(direction As Integer)
        Try
            Dim area As ChartArea = Chart1.ChartAreas(0)
            Dim minX As Double = Double.MaxValue
            Dim maxX As Double = Double.MinValue
            For Each series As Series In Chart1.Series
                If series.Points.Count > 0 Then
                    minX = Math.Min(minX, series.Points(0).XValue)
                    maxX = Math.Max(maxX, series.Points(series.Points.Count - 1).XValue)
                End If
            Next
            ' No points, or all points at one instant, leave nothing to page through.
            If minX >= maxX Then Exit Sub
            PauseBtn_Click(PauseBtn, EventArgs.Empty)
            If Double.IsNaN(area.AxisX.ScaleView.Size) Then
                ' An unzoomed view first becomes the newest half of the data. Data from 10:00 to
                ' 10:20 gives a view from 10:10 to 10:20, so a first Rewind shows 10:00 to 10:10.
                area.AxisX.ScaleView.Zoom(minX + (maxX - minX) / 2, maxX)
            End If
            Dim size As Double = area.AxisX.ScaleView.Size
            Dim position As Double = area.AxisX.ScaleView.Position + direction * size
            ' At an edge, a message replaces the move. Otherwise the new start is clamped between
            ' the first point and the last point minus the view width, so a step past the end
            ' stops with the last point at the right edge.
            If direction < 0 AndAlso area.AxisX.ScaleView.Position <= minX Then
                MessageBox.Show("Start of Chart Reached!")
            ElseIf direction > 0 AndAlso area.AxisX.ScaleView.Position + size >= maxX Then
                MessageBox.Show("End of Chart Reached!")
            Else
                area.AxisX.ScaleView.Position = Math.Max(minX, Math.Min(position, maxX - size))
                AlwaysUseStripLineLabels()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The wheel zooms the Y axis around the cursor, a quarter of the range a notch, as FastChart's.
    ''' </summary>
    Private Sub Chart1_MouseWheel(sender As Object, e As MouseEventArgs) Handles Chart1.MouseWheel
        Try
            Dim currentMin As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
            Dim currentMax As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
            Dim currentRange As Double = currentMax - currentMin
            Dim mouseYValue As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Location.Y)
            ' Each notch moves each edge by a quarter of the visible range. Zooming in halves the
            ' span and zooming out makes it 1.5 times as wide, both centred on the value under the
            ' cursor.
            Dim zoomAmount As Double = currentRange * 0.25
            ' On the first wheel use, the visible Y range becomes the outer limit for zooming out,
            ' unless those limits were already set.
            If MaxReached = 0 Then
                MaxReached = 1
                If MaxYAxisValue2 = 0 And MinYAxisValue2 = 0 Then
                    MaxYAxisValue2 = currentMax
                    MinYAxisValue2 = currentMin
                End If
            End If
            If e.Delta > 0 Then
                ' Refuses a zoom-in that would leave a span of 0.5 or less. A span of 0.9 would
                ' become 0.45, so it stops with a message.
                If currentRange - 2 * zoomAmount <= 0.5 Then
                    MessageBox.Show("Maximum Zoom Reached")
                    Exit Sub
                End If
                ' With a range of 0 to 100 and the cursor at 40, the zoom amount is 25 and the new
                ' view is 15 to 65.
                OldMaxy = mouseYValue + (currentRange / 2) - zoomAmount
                OldMiny = mouseYValue - (currentRange / 2) + zoomAmount
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(OldMiny, OldMaxy)
                LAutoScaleLbl.Text = "Left Auto Scale Off"
                LAutoScaleLbl.ForeColor = Color.Black
            ElseIf e.Delta < 0 Then
                ' With the same range and cursor position, zooming out gives -35 to 115.
                Dim newMin As Double = mouseYValue - (currentRange / 2) - zoomAmount
                Dim newMax As Double = mouseYValue + (currentRange / 2) + zoomAmount
                ' Going past either recorded limit resets the zoom fully through the zoom-out
                ' button instead of widening the view further.
                If newMin <= MinYAxisValue2 Or newMax >= MaxYAxisValue2 Then
                    ZoomOutBtn_Click(ZoomOutBtn, EventArgs.Empty)
                Else
                    Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(newMin, newMax)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Please position cursor on graph to zoom in or out. Error: " & ex.Message)
        End Try
    End Sub
End Class
