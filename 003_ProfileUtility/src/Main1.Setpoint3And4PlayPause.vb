Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Global Declarations"

    ' *(06092015) -- a list of points to plot when user pauses process data display.
#End Region
    'These are used to add a 3rd and 4th setpoint to the control numeric

#Region "Track,Scaled Data,Curves"
    Private Sub SPBtn3_Click(sender As Object, e As EventArgs) Handles SPBtn3.Click
        ' *(1-27-09)--This will Display the SP 3 Value
        Try
            Dim sp3 As Single ' *(1-13-2015)-- Need local var for PresetMultipleRegisters()
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Keyboard1.Display1.Text = ""
            Keyboard1.ShowDialog()
            ' TempValue is the SP3 label text at the time of entry, passed to the audit as the
            ' prior value.
            TempValue = SP3Value.Text
            ' An empty entry, or one that is not a number, skips the write.
            If Not Single.TryParse(Keyboard1.Display1.Text, sp3) Then
                Keyboard1.Dispose()
            Else
                ' Auto mode, or the auto button showing "Off", writes the closed-loop setpoint.
                ' Any other state writes manual power to ManualPwrAddr3.
                If Control.CMode3Label.Text = "Auto" Or Control.Auto3Btn.Text = "Off" Then
                    ' A Single spans two 16-bit registers, so 2 registers start at SetPoint3Addr.
                    ' Request slot 0 is configured first, then loaded with the value, then sent by
                    ' UpdateOnce.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, SetPoint3Addr, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- SetPoint3Array 0 start of array, 2 for two registers
                    ComPort.Float(0, 0) = sp3 ' *(1-13-2015)-- Now sending conversions to single precision float to one array index instead of sending 2 integers.
                    ComPort.UpdateOnce(0)
                    Dim cnt As Integer
                    cnt = 0
                    ' The wait is bounded by TimeoutCount loop passes, not by time. If CommError
                    ' is already set, the loop never runs, cnt stays 0, and the check below clears
                    ' the flag so the next request waits normally.
                    While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                        cnt = cnt + 1
                        If cnt = MainStartup.TimeoutCount Then
                            ' Codes 101 to 108 are distinct so an operator report shows which of
                            ' the eight waits timed out.
                            MessageBox.Show("105-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    End While
                    ' CommError is cleared only when the wait ended before reaching the limit.
                    If cnt < MainStartup.TimeoutCount Then
                        CommError = False
                    End If
                    ' The value is read back only when the write reports result 0. Otherwise
                    ' ClosedLoopSP3 and ControlSP3 keep their old text.
                    If ComPort.GetResult(0) = 0 Then
                        ' Slot 0 is reused for the read-back, so Float(0, 0) now holds what the
                        ' controller stored, not what was typed.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SetPoint3Addr, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- ReadSetPointsArray 0 start of array, 2 for two registers
                        ComPort.UpdateOnce(0)
                        Dim readCnt As Integer
                        readCnt = 0
                        While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                            readCnt = readCnt + 1
                            If readCnt = MainStartup.TimeoutCount Then
                                MessageBox.Show("106-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        End While
                        If readCnt < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        ' One decimal plus the unit, e.g. 125.46 with Unit3 "F" shows "125.5F".
                        ' ControlSP3 keeps a copy of this label text.
                        Control.ClosedLoopSP3.Text = String.Concat(String.Format("{0:0.0}", ComPort.Float(0, 0)), SetupInfoTemp.Unit3)  ' *(1-9-2015)-- converting bacl to float from two integers.
                        ControlSP3 = Control.ClosedLoopSP3.Text
                    End If
                Else
                    ' Manual branch: same write, wait, result check and read-back as the Auto
                    ' branch, against the manual power address. The result still lands in
                    ' ClosedLoopSP3.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ManualPwrAddr3, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- SetPoint3Array 0 start of array, 2 for two registers
                    ComPort.Float(0, 0) = sp3 ' *(1-13-2015)-- Now sending conversions to single precision float to one array index instead of sending 2 integers.
                    ComPort.UpdateOnce(0)
                    Dim cnt As Integer
                    cnt = 0
                    While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                        cnt = cnt + 1
                        If cnt = MainStartup.TimeoutCount Then
                            MessageBox.Show("107-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    End While
                    If cnt < MainStartup.TimeoutCount Then
                        CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ManualPwrAddr3, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- ReadSetPointsArray 0 start of array, 2 for two registers
                        ComPort.UpdateOnce(0)
                        Dim readCnt As Integer
                        readCnt = 0
                        While ComPort.IsBusy(0) = True And (readCnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                            readCnt = readCnt + 1
                            If readCnt = MainStartup.TimeoutCount Then
                                MessageBox.Show("108-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        End While
                        If readCnt < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP3.Text = String.Concat(String.Format("{0:0.0}", ComPort.Float(0, 0)), SetupInfoTemp.Unit3)  ' *(1-9-2015)-- converting bacl to float from two integers.
                        ControlSP3 = Control.ClosedLoopSP3.Text
                    End If
                End If

                ' The audit entry is written whenever the keypad returned a number, whether or not the
                ' write or read-back succeeded.
                AddAudit.Controller(Me, TempValue, Keyboard1.Display1.Text, "Changed Setpoint 3", SetupInfoTemp, DataLogSettingsTemp)
                ' Keyboard1 is disposed on both the empty and non-empty paths once the entry has
                ' been handled.
                Keyboard1.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SPBtn4_Click(sender As Object, e As EventArgs) Handles SPBtn4.Click
        ' *(1-27-09)--This will Display the SP 4 Value
        Try
            Dim sp4 As Single ' *(1-13-2015)-- Need local var for PresetMultipleRegisters()
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Keyboard1.Display1.Text = ""
            Keyboard1.ShowDialog()
            TempValue = SP4Value.Text
            ' An empty entry, or one that is not a number, skips the write.
            If Not Single.TryParse(Keyboard1.Display1.Text, sp4) Then
                Keyboard1.Dispose()
            Else
                ' Auto mode, or the auto button showing "Off", writes SetPoint4Addr. Otherwise
                ' manual power goes to ManualPwrAddr4, and both paths read back into
                ' ClosedLoopSP4.
                If Control.CMode4Label.Text = "Auto" Or Control.Auto4Btn.Text = "Off" Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, SetPoint4Addr, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- SetPoint4Array 0 start of array, 2 for two registers
                    ComPort.Float(0, 0) = sp4 ' *(1-13-2015)-- Now sending conversions to single precision float to one array index instead of sending 2 integers.
                    ComPort.UpdateOnce(0)
                    Dim cnt As Integer
                    cnt = 0
                    While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                        cnt = cnt + 1
                        If cnt = MainStartup.TimeoutCount Then
                            MessageBox.Show("101-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    End While
                    If cnt < MainStartup.TimeoutCount Then
                        CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, SetPoint4Addr, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- ReadSetPointsArray 0 start of array, 2 for two registers
                        ComPort.UpdateOnce(0)
                        Dim readCnt As Integer
                        readCnt = 0
                        While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                            readCnt = readCnt + 1
                            If readCnt = MainStartup.TimeoutCount Then
                                MessageBox.Show("102-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        End While
                        If readCnt < MainStartup.TimeoutCount Then
                            CommError = False
                        End If
                        ' e.g. 80.04 with Unit4 "%" shows "80.0%".
                        Control.ClosedLoopSP4.Text = String.Concat(String.Format("{0:0.0}", ComPort.Float(0, 0)), SetupInfoTemp.Unit4)  ' *(1-9-2015)-- converting bacl to float from two integers.
                        ControlSP4 = Control.ClosedLoopSP4.Text
                    End If
                Else
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ManualPwrAddr4, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- SetPoint4Array 0 start of array, 2 for two registers
                    ComPort.Float(0, 0) = sp4 ' *(1-13-2015)-- Now sending conversions to single precision float to one array index instead of sending 2 integers.
                    ComPort.UpdateOnce(0)
                    Dim cnt As Integer
                    cnt = 0
                    While ComPort.IsBusy(0) = True And (cnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                        cnt = cnt + 1
                        If cnt = MainStartup.TimeoutCount Then
                            MessageBox.Show("103-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    End While
                    If cnt < MainStartup.TimeoutCount Then
                        CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ManualPwrAddr4, 2, MainStartup.UpdateRate0) ' *(1-9-2015)-- ReadSetPointsArray 0 start of array, 2 for two registers
                        ComPort.UpdateOnce(0)
                        Dim readCnt As Integer
                        readCnt = 0
                        While ComPort.IsBusy(0) = True And (readCnt < MainStartup.TimeoutCount) And CommError = False ' *(11-7-2013)-- While loop to make previous program wait for a response
                            readCnt = readCnt + 1
                            If readCnt = MainStartup.TimeoutCount Then
                                MessageBox.Show("104-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        End While
                        If readCnt < MainStartup.TimeoutCount Then
                            CommError = False
                        End If
                        Control.ClosedLoopSP4.Text = String.Concat(String.Format("{0:0.0}", ComPort.Float(0, 0)), SetupInfoTemp.Unit4)  ' *(1-9-2015)-- converting bacl to float from two integers.
                        ControlSP4 = Control.ClosedLoopSP4.Text
                    End If
                End If

                ' Logged whenever a number was entered, independent of the communication result.
                AddAudit.Controller(Me, TempValue, Keyboard1.Display1.Text, "Changed Setpoint 4", SetupInfoTemp, DataLogSettingsTemp)
                Keyboard1.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PauseBtn_Click_1(sender As Object, e As EventArgs) Handles PauseBtn.Click
        If Isloaded = True Then
            Try
                SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' The buffer is cleared right after pausing, so a later Play replays only points
                ' gathered during this pause.
                IsChartPaused = True
                ' *(06092015) -- clear any previously buffered data
                BufferedDataPoints.Clear()
                ' *(6-9-2015)-- Get current visible X min/max from chart
                Dim xMin As Double = Chart1.ChartAreas(0).AxisX.Minimum
                Dim xMax As Double = Chart1.ChartAreas(0).AxisX.Maximum

                ' *(6-9-2015)-- If NaN (i.e. not yet defined), calculate sensible defaults (the last 450 points)
                If Double.IsNaN(xMin) OrElse Double.IsNaN(xMax) Then
                    Dim defaultVisiblePoints As Integer = 450
                    If DataPointIndex <= defaultVisiblePoints Then
                        xMin = 0
                        xMax = DataPointIndex + 2
                    Else
                        xMin = DataPointIndex - defaultVisiblePoints
                        xMax = DataPointIndex + 2
                    End If
                End If

                ' *(06092015) -- Configure X axis zoomable scroll bar.
                With Me.Chart1.ChartAreas(0).AxisX
                    .IntervalType = DateTimeIntervalType.Number
                    .Interval = 0
                    .LabelStyle.Interval = 0
                    .ScaleView.Zoomable = True
                    .ScrollBar.IsPositionedInside = True   ' *(06092015) -- Sets the appearance of the scroll bar buttons.
                    .ScaleView.SmallScrollMinSize = 1
                    ' The view size equals the current visible span, so the scroll bar opens on
                    ' the same range that was on screen.
                    .ScaleView.Size = xMax - xMin
                    .LabelStyle.Enabled = True
                    ' *(6-9-2015)-- Add these LabelStyle properties that can improve top or bottom aligned text
                    .IsLabelAutoFit = False
                    .LabelAutoFitStyle = LabelAutoFitStyles.None
                    .LabelStyle.TruncatedLabels = False
                End With

                ' *(06092015) -- Stops refreshing the graph when the pause button is clicked.
                Me.PauseBtn.Hide()
                Me.PlayBtn.Show()
                ' *(6-10-2015)-- Update status indicator text and color to indicate pause state.
                Me.GraphStatLbl.Text = "Paused"
                Me.GraphStatLbl.BackColor = Color.Yellow
                Me.ForwardButton.Enabled = True
                Me.RewindButton.Enabled = True
                Dim gGraphNumber As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
                ' -1 means no active series; the track bar is then left where it is.
                If gGraphNumber = -1 Then
                Else
                    ' *(06092015) -- Find the global active series graph number.
                    Dim numPts As Integer = Me.Chart1.Series(gGraphNumber).Points.Count - 450

                    ' *(06092015) -- Set the track bar to the start of the final 450 data points.
                    If GraphMode = 0 Then
                        Try
                            ' ProgramTrackBar is set before ValueLeft changes and is not cleared
                            ' in this method.
                            ProgramTrackBar = True
                            If numPts > 0 Then
                                Me.DoubleTrackBar1.ValueLeft = numPts
                            Else
                                ' With 450 or fewer points the left slider goes to 1.
                                Me.DoubleTrackBar1.ValueLeft = 1
                            End If
                        Catch
                        End Try
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub PlayBtn_Click_1(sender As Object, e As EventArgs) Handles PlayBtn.Click
        If Isloaded = True Then
            Try
                SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' The flag is cleared before the replay and the axis reset.
                IsChartPaused = False
                ' *(06092015) -- Add any buffered points to the chart before resuming.

                If BufferedDataPoints.Count > 0 Then
                    For Each dataPoint As BufferedDataPoint In BufferedDataPoints
                        ' Buffered points whose series is no longer in the chart are dropped
                        ' rather than added.
                        If Chart1.Series.IndexOf(dataPoint.SeriesName) <> -1 Then
                            Chart1.Series(dataPoint.SeriesName).Points.AddXY(dataPoint.XValue, dataPoint.YValue)
                        End If
                    Next
                    ' *(06092015) -- Clear the buffer to avoid excessive memory usage.
                    BufferedDataPoints.Clear()
                End If

                ' *(06092015) -- Reset any zoom/scroll in effect before resuming real time chart generation.
                With Me.Chart1.ChartAreas(0).AxisX
                    .ScaleView.Zoomable = False
                    .ScrollBar.IsPositionedInside = False   ' *(06092015) -- Sets the appearance of the scroll bar buttons.
                    ' Zoom and scrolling are turned off and reset before the live view resumes.
                    .ScaleView.ZoomReset()
                End With

                Me.PauseBtn.Show()
                Me.PlayBtn.Hide()
                ' *(6-10-2015)-- Update status indicator text and color to indicate trend state.
                ' *(11-9-2015)-- Disabled custom color LIME (0, 240, 0) for the standard LIME for consistensy
                Me.GraphStatLbl.Text = "Trending"
                Me.GraphStatLbl.BackColor = Color.Lime
                Me.ForwardButton.Enabled = False
                Me.RewindButton.Enabled = False

                ' *(6-12-2015)-- Re-apply default min/max to chart and X axis.
                Me.ConfigureChartAndXAxis(False)
                With Me.Chart1.ChartAreas(0).AxisX
                    .Minimum = Double.NaN
                    .Maximum = Double.NaN
                End With
            Catch ex As Exception

            End Try
        End If
    End Sub
    ' Processes the passed value to ensure it is within a valid range for charting.
    Private Sub AddNumericDataPointToChart(ByVal seriesName As String, ByVal xValue As Integer, ByVal yValue As Double)
        Try
            ' A full stack trace with file information is captured on every point added.
            TraceLogger.TraceDataPoint("AddNumericDataPointToChart(Double)", seriesName, xValue, yValue, New System.Diagnostics.StackTrace(True).ToString())
            Dim processedValue As Double = ValidateChartValue(yValue, seriesName, 0)
            ' The flag passed is true when validation changed the value.
            TraceLogger.TraceValidation(seriesName, yValue, processedValue, processedValue <> yValue, "Validated in AddNumericDataPointToChart")
            ' The checked value is passed on as text formatted with the current culture, e.g. 12.5
            ' becomes "12,5" where the comma is the decimal separator.
            AddDataPointToChart(seriesName, xValue, processedValue.ToString())
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
