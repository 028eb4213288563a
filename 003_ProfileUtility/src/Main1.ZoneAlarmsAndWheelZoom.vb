' Checks per-zone software alarms for up to eight zones and handles mouse-wheel zooming of the Y
' axis on Chart1. For alarms, a zone number selects that zone's settings and live value into a
' ZoneAlarmData snapshot. The high-alarm check compares them and then updates per-zone fields
' (clear, log and silence flags) and the matching label on the SoftAlarms window through
' SafeInvokeUI. The numbered Select Case helpers are the only mapping from a zone number to its
' fields and controls, and each treats a number outside 1 to 8 as no zone. For zooming, the wheel
' handler reads the visible window, fills MinYAxisValue and MaxYAxisValue from the axis or the
' series data when they are unset, and then rescales the view about the cursor within limits from
' CalculateMinimumZoomRange and that data extent. Many methods catch their own exceptions and
' either discard them or return a default value.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Office.Interop
Imports Profile.Utility.Constants

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Alarm System Refactored"

    ''' <summary>
    ''' Runs one zone's alarm check. A zone number outside 1 to 8 and settings that fail to convert
    ''' both yield Nothing, so the call does nothing. Any exception from the checks is discarded
    ''' here, so one zone's failure does not reach the caller.
    ''' </summary>
    Private Sub ProcessZoneAlarm(zoneNumber As Integer)
        Try
            ' Exit early if there is no alarm data for this zone
            Dim alarmData = GetZoneAlarmData(zoneNumber)
            If alarmData Is Nothing Then Return

            ' Process high alarm if enabled and parameters met
            If alarmData.HighAlarmEnabled Then
                ' The high check runs before the low check, so a zone with both enabled gets its
                ' high-alarm flags and label updated first within the same call.
                ProcessHighAlarm(zoneNumber, alarmData)
            End If

            ' Process low alarm if enabled and parameters met
            If alarmData.LowAlarmEnabled Then
                ProcessLowAlarm(zoneNumber, alarmData)
            End If

        Catch ex As Exception
            ' Silent failure - alarms should not crash the application
        End Try
    End Sub

    Private Function GetZoneAlarmData(zoneNumber As Integer) As ZoneAlarmData
        Try
            Dim alarmData As New ZoneAlarmData()

            ' Get alarm configuration from SetupInfoTemp
            Select Case zoneNumber
                ' Adding a zone means adding a case here and in every numbered helper below,
                ' because each keeps its own copy of the 1 to 8 mapping.
                Case 1
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx1
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx1
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh1)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow1)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV1)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx1
                    alarmData.ZoneName = SetupInfoTemp.ZoneName1
                Case 2
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx2
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx2
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh2)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow2)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV2)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx2
                    alarmData.ZoneName = SetupInfoTemp.ZoneName2
                Case 3
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx3
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx3
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh3)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow3)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV3)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx3
                    alarmData.ZoneName = SetupInfoTemp.ZoneName3
                Case 4
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx4
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx4
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh4)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow4)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV4)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx4
                    alarmData.ZoneName = SetupInfoTemp.ZoneName4
                Case 5
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx5
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx5
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh5)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow5)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV5)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx5
                    alarmData.ZoneName = SetupInfoTemp.ZoneName5
                Case 6
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx6
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx6
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh6)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow6)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV6)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx6
                    alarmData.ZoneName = SetupInfoTemp.ZoneName6
                Case 7
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx7
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx7
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh7)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow7)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV7)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx7
                    alarmData.ZoneName = SetupInfoTemp.ZoneName7
                Case 8
                    alarmData.HighAlarmEnabled = SetupInfoTemp.AlarmHighCkBx8
                    alarmData.LowAlarmEnabled = SetupInfoTemp.AlarmLowCkBx8
                    alarmData.HighAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmHigh8)
                    alarmData.LowAlarmValue = Convert.ToDouble(SetupInfoTemp.AlarmLow8)
                    alarmData.ProcessValue = Convert.ToDouble(ZonePV8)
                    alarmData.AudibleEnabled = SetupInfoTemp.AudibleCkBx8
                    alarmData.ZoneName = SetupInfoTemp.ZoneName8
                Case Else
                    Return Nothing
            End Select

            Return alarmData
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses a strict greater-than, so a value equal to the setpoint counts as normal. For example,
    ''' with a setpoint of 150, a reading of 150.0 takes the Else branch.
    ''' </summary>
    Private Sub ProcessHighAlarm(zoneNumber As Integer, zoneData As ZoneAlarmData)
        Try
            ' Check if high alarm condition is met
            If zoneData.ProcessValue > zoneData.HighAlarmValue Then
                ' Set alarm flags
                SetHighAlarmFlags(zoneNumber, True, True)

                ' Play audible alarm if enabled and not silenced
                If zoneData.AudibleEnabled AndAlso Not GetAlarmSilence(zoneNumber) Then
                    ' Beeps on every call while the value stays above the setpoint and the zone is
                    ' not silenced, so the repeat rate follows how often this check is called.
                    ' Console.Beep blocks the calling thread while it sounds. Silence is reset
                    ' whenever the value falls back to or below the setpoint, so a later excursion
                    ' beeps again.
                    Console.Beep()
                End If

                ' Build alarm message
                Dim alarmMessage As String = String.Format("{0} {1}:High Alarm - {2}",
                                                           zoneData.ZoneName, zoneNumber, Time)

                ' Update UI indicators
                SetAlarmUIState(zoneNumber, True, True, False)
            Else
                ' Clear silence flag when alarm condition no longer exists
                SetAlarmSilence(zoneNumber, False)

                ' Clear alarm if condition no longer exists
                If GetHighAlarmClearFlag(zoneNumber) Then
                    ' The clear flag set while in alarm works as a latch. Only a zone that
                    ' actually went into high alarm reaches this branch, and resetting the flag
                    ' here means the label is hidden once per excursion rather than on every
                    ' in-range call.
                    SetHighAlarmFlags(zoneNumber, False, False)
                    ' Passing isHighAlarm as True makes SetAlarmUIState hide the high label and
                    ' leave the low label alone.
                    SetAlarmUIState(zoneNumber, False, True, False)
                End If
            End If
        Catch ex As Exception
            ' Silent failure
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the zone's High Alarm or Low Alarm label on the Software Alarms window, on the
    ''' UI thread through SafeInvokeUI. A zone outside 1 to 8 yields Nothing from the lookups.
    ''' </summary>
    Private Sub SetAlarmUIState(zoneNumber As Integer, isActive As Boolean,
                                isHighAlarm As Boolean, isLowAlarm As Boolean)
        ' The lambda captures the arguments and runs through SafeInvokeUI, so this method can be
        ' called from another thread while the Visible change runs on the thread that owns this
        ' control.
        Try
            ' Use SafeInvokeUI for thread-safe UI updates
            SafeInvokeUI(Sub()
                             ' Update alarm group box
                             Dim alarmGroupBox = GetAlarmGroupBox(zoneNumber)

                             ' Update specific alarm indicators
                             If isHighAlarm Then
                                 ' When isHighAlarm is False, the low label is used instead, so
                                 ' one method serves both alarm kinds.
                                 Dim highAlarmLabel = GetHighAlarmLabel(zoneNumber)
                                 highAlarmLabel.Visible = isActive
                             Else
                                 Dim lowAlarmLabel = GetLowAlarmLabel(zoneNumber)
                                 lowAlarmLabel.Visible = isActive
                             End If
                         End Sub)
        Catch ex As Exception
            ' Silent failure
        End Try
    End Sub

    ''' <summary>
    ''' Maps a zone number to its group box on SoftAlarms and returns Nothing for any other number.
    ''' </summary>
    Private Function GetAlarmGroupBox(zoneNumber As Integer) As GroupBox
        Try
            Select Case zoneNumber
                Case 1 : Return SoftAlarms.AlarmGrpBx1
                Case 2 : Return SoftAlarms.AlarmGrpBx2
                Case 3 : Return SoftAlarms.AlarmGrpBx3
                Case 4 : Return SoftAlarms.AlarmGrpBx4
                Case 5 : Return SoftAlarms.AlarmGrpBx5
                Case 6 : Return SoftAlarms.AlarmGrpBx6
                Case 7 : Return SoftAlarms.AlarmGrpBx7
                Case 8 : Return SoftAlarms.AlarmGrpBx8
                Case Else : Return Nothing
            End Select
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps a zone number to its high-alarm label on SoftAlarms and returns Nothing for any other
    ''' number.
    ''' </summary>
    Private Function GetHighAlarmLabel(zoneNumber As Integer) As Label
        Try
            Select Case zoneNumber
                Case 1 : Return SoftAlarms.HighAlmLbl1
                Case 2 : Return SoftAlarms.HighAlmLbl2
                Case 3 : Return SoftAlarms.HighAlmLbl3
                Case 4 : Return SoftAlarms.HighAlmLbl4
                Case 5 : Return SoftAlarms.HighAlmLbl5
                Case 6 : Return SoftAlarms.HighAlmLbl6
                Case 7 : Return SoftAlarms.HighAlmLbl7
                Case 8 : Return SoftAlarms.HighAlmLbl8
                Case Else : Return Nothing
            End Select
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps a zone number to its low-alarm label on SoftAlarms and returns Nothing for any other
    ''' number.
    ''' </summary>
    Private Function GetLowAlarmLabel(zoneNumber As Integer) As Label
        Try
            Select Case zoneNumber
                Case 1 : Return SoftAlarms.LowAlmLbl1
                Case 2 : Return SoftAlarms.LowAlmLbl2
                Case 3 : Return SoftAlarms.LowAlmLbl3
                Case 4 : Return SoftAlarms.LowAlmLbl4
                Case 5 : Return SoftAlarms.LowAlmLbl5
                Case 6 : Return SoftAlarms.LowAlmLbl6
                Case 7 : Return SoftAlarms.LowAlmLbl7
                Case 8 : Return SoftAlarms.LowAlmLbl8
                Case Else : Return Nothing
            End Select
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region "Safer Control Logic"
    ''' <summary>
    ''' Sounds one beep per enabled open-loop flag. With all four set, a single call beeps four
    ''' times in sequence and blocks until all of them finish. No flag is changed here.
    ''' </summary>
    Private Sub ProcessOpenLoopAlarms()
        Try
            ' Handle open loop alarms with safety checks
            If OpenLoopAlarmEnable1 Then
                Console.Beep()
            End If

            If OpenLoopAlarmEnable2 Then
                Console.Beep()
            End If
            If OpenLoopAlarmEnable3 Then
                Console.Beep()
            End If
            If OpenLoopAlarmEnable4 Then
                Console.Beep()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "UI Helper Methods"

    ''' <summary>
    ''' Runs the action on the thread that created this control. Invoke is synchronous, so the
    ''' caller waits until the action finishes. Any exception the action throws comes back through
    ''' Invoke and is discarded by the Catch.
    ''' </summary>
    Private Sub SafeInvokeUI(action As Action)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(action)
            Else
                action.Invoke()
            End If
        Catch ex As Exception
            ' Silent failure
        End Try
    End Sub

#End Region

#Region "Alarm Flag Helper Methods"

    ''' <summary>
    ''' Writes the clear flag and the log flag for one zone in one step. A zone outside 1 to 8
    ''' matches no case, so nothing changes and no exception is raised.
    ''' </summary>
    Private Sub SetHighAlarmFlags(zoneNumber As Integer, clearFlag As Boolean, logFlag As Boolean)
        Select Case zoneNumber
            Case 1 : HighAlarmClearFlg1 = clearFlag : LogHighAlarmFlg1 = logFlag
            Case 2 : HighAlarmClearFlg2 = clearFlag : LogHighAlarmFlg2 = logFlag
            Case 3 : HighAlarmClearFlg3 = clearFlag : LogHighAlarmFlg3 = logFlag
            Case 4 : HighAlarmClearFlg4 = clearFlag : LogHighAlarmFlg4 = logFlag
            Case 5 : HighAlarmClearFlg5 = clearFlag : LogHighAlarmFlg5 = logFlag
            Case 6 : HighAlarmClearFlg6 = clearFlag : LogHighAlarmFlg6 = logFlag
            Case 7 : HighAlarmClearFlg7 = clearFlag : LogHighAlarmFlg7 = logFlag
            Case 8 : HighAlarmClearFlg8 = clearFlag : LogHighAlarmFlg8 = logFlag
        End Select
    End Sub

    ''' <summary>
    ''' Low-alarm counterpart of SetHighAlarmFlags, with the same handling of zone numbers outside 1
    ''' to 8.
    ''' </summary>
    Private Sub SetLowAlarmFlags(zoneNumber As Integer, clearFlag As Boolean, logFlag As Boolean)
        Select Case zoneNumber
            Case 1 : LowAlarmClearFlg1 = clearFlag : LogLowAlarmFlg1 = logFlag
            Case 2 : LowAlarmClearFlg2 = clearFlag : LogLowAlarmFlg2 = logFlag
            Case 3 : LowAlarmClearFlg3 = clearFlag : LogLowAlarmFlg3 = logFlag
            Case 4 : LowAlarmClearFlg4 = clearFlag : LogLowAlarmFlg4 = logFlag
            Case 5 : LowAlarmClearFlg5 = clearFlag : LogLowAlarmFlg5 = logFlag
            Case 6 : LowAlarmClearFlg6 = clearFlag : LogLowAlarmFlg6 = logFlag
            Case 7 : LowAlarmClearFlg7 = clearFlag : LogLowAlarmFlg7 = logFlag
            Case 8 : LowAlarmClearFlg8 = clearFlag : LogLowAlarmFlg8 = logFlag
        End Select
    End Sub

    ''' <summary>
    ''' Reads the latch that ProcessHighAlarm uses to decide whether an in-range reading must clear
    ''' a shown alarm. Unknown zones read as False, so they never trigger a clear.
    ''' </summary>
    Private Function GetHighAlarmClearFlag(zoneNumber As Integer) As Boolean
        Select Case zoneNumber
            Case 1 : Return HighAlarmClearFlg1
            Case 2 : Return HighAlarmClearFlg2
            Case 3 : Return HighAlarmClearFlg3
            Case 4 : Return HighAlarmClearFlg4
            Case 5 : Return HighAlarmClearFlg5
            Case 6 : Return HighAlarmClearFlg6
            Case 7 : Return HighAlarmClearFlg7
            Case 8 : Return HighAlarmClearFlg8
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Low-alarm counterpart of GetHighAlarmClearFlag; unknown zones likewise read as False.
    ''' </summary>
    Private Function GetLowAlarmClearFlag(zoneNumber As Integer) As Boolean
        Select Case zoneNumber
            Case 1 : Return LowAlarmClearFlg1
            Case 2 : Return LowAlarmClearFlg2
            Case 3 : Return LowAlarmClearFlg3
            Case 4 : Return LowAlarmClearFlg4
            Case 5 : Return LowAlarmClearFlg5
            Case 6 : Return LowAlarmClearFlg6
            Case 7 : Return LowAlarmClearFlg7
            Case 8 : Return LowAlarmClearFlg8
            Case Else : Return False
        End Select
    End Function

#End Region

#Region "Alarm Silence Helper Methods"

    ''' <summary>
    ''' Silence is kept per zone, and unknown zones report not silenced. ProcessHighAlarm reads this
    ''' before beeping and resets it to False once the value is back in range.
    ''' </summary>
    Private Function GetAlarmSilence(zoneNumber As Integer) As Boolean
        Select Case zoneNumber
            Case 1 : Return AlarmSilence1
            Case 2 : Return AlarmSilence2
            Case 3 : Return AlarmSilence3
            Case 4 : Return AlarmSilence4
            Case 5 : Return AlarmSilence5
            Case 6 : Return AlarmSilence6
            Case 7 : Return AlarmSilence7
            Case 8 : Return AlarmSilence8
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Zone numbers outside 1 to 8 match no case and are ignored.
    ''' </summary>
    Private Sub SetAlarmSilence(zoneNumber As Integer, value As Boolean)
        Select Case zoneNumber
            Case 1 : AlarmSilence1 = value
            Case 2 : AlarmSilence2 = value
            Case 3 : AlarmSilence3 = value
            Case 4 : AlarmSilence4 = value
            Case 5 : AlarmSilence5 = value
            Case 6 : AlarmSilence6 = value
            Case 7 : AlarmSilence7 = value
            Case 8 : AlarmSilence8 = value
        End Select
    End Sub

#End Region

#Region "Chart Controls Refactored"

    ''' <summary>
    ''' Each wheel notch rescales the Y view about the value under the cursor. Scrolling down widens
    ''' it by half; scrolling up halves it. Both keep the new window centred on the cursor value
    ''' rather than on the old centre. MinYAxisValue and MaxYAxisValue hold the data extent used as
    ''' the zoom-out limit, and they are filled only while both are still zero.
    ''' </summary>
    Private Sub Chart1_MouseWheel(sender As Object, e As MouseEventArgs) Handles Chart1.MouseWheel
        Try
            ' Passes this control and the shared setup objects to SelectForm.Used on every wheel
            ' event, including events that end without zooming.
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename,
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog,
                            Database, ReportSettingsTemp, Tolerance, PidSets)

            Dim screen_height As Integer = Screen.PrimaryScreen.Bounds.Height
            Dim currentMin As Double
            Dim currentMax As Double
            Dim currentRange As Double
            Dim valueRange As Double
            Dim zoomHappened As Boolean = False

            ' Get current Y-axis bounds
            currentMin = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
            ' ScaleView bounds give the visible window, which can be narrower than the axis
            ' Minimum and Maximum. Every step size below is taken from this visible width.
            currentMax = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
            currentRange = currentMax - currentMin

            ' Get the actual value range we want to display
            If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
                ' Values not set yet - use current axis bounds
                If Not Double.IsNaN(Chart1.ChartAreas(0).AxisY.Minimum) And Not Double.IsNaN(Chart1.ChartAreas(0).AxisY.Maximum) Then
                    ' Both values at zero count as unset. The axis limits are used when both are
                    ' explicit numbers; a NaN limit (the chart's automatic setting) sends the work
                    ' to CalculateDataRange instead.
                    MaxYAxisValue = Chart1.ChartAreas(0).AxisY.Maximum
                    MinYAxisValue = Chart1.ChartAreas(0).AxisY.Minimum
                Else
                    ' Fallback: calculate from data range
                    CalculateDataRange()
                End If
            End If

            ' A valueRange of zero disables zoom-out below. This happens, for example, when every
            ' plotted value is equal and CalculateDataRange adds no padding.
            valueRange = MaxYAxisValue - MinYAxisValue

            ' Handle zoom out (mouse wheel down) - WITH BOUNDARY CHECKS
            If e.Delta < 0 AndAlso valueRange <> 0 Then
                ' Worked example: a view of 20 to 80 (width 60) with the cursor at 50 gives a
                ' zoomAmount of 15 and a proposed 5 to 95, which is 1.5 times the old width.
                Dim zoomOutFactor As Double = 0.25
                Dim zoomAmount As Double = currentRange * zoomOutFactor

                ' Calculate what the new range would be
                Dim mouseyvalue As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(CType(e.Location.Y, Integer))
                Dim proposedNewYMin As Double = mouseyvalue - (currentRange / 2) - zoomAmount
                Dim proposedNewYMax As Double = mouseyvalue + (currentRange / 2) + zoomAmount

                ' Add 10% tolerance beyond actual data range for smooth zoom-out
                Dim tolerance As Double = valueRange * 0.1
                ' Limit example: a data extent of 0 to 100 gives a tolerance of 10. Any proposal
                ' reaching -10 or below, or 110 or above, resets to the full view. The 5 to 95
                ' proposal stays inside and zooms normally, while a 0 to 100 view with the cursor
                ' at 50 would propose -25 to 125 and reset.
                Dim maxAllowedMin As Double = MinYAxisValue - tolerance
                Dim maxAllowedMax As Double = MaxYAxisValue + tolerance

                ' Check if proposed range exceeds the data range
                If proposedNewYMin <= maxAllowedMin Or proposedNewYMax >= maxAllowedMax Then
                    ' Force full view reset when trying to zoom out beyond data range
                    ResetToFullView()
                    ' The message box is modal, so the handler waits here until it is dismissed.
                    ' The reset has already been applied before it appears.
                    MessageBox.Show("Full zoom range reached - resetting to complete view")
                    zoomHappened = True
                Else
                    ' Normal zoom out
                    ApplyYAxisZoom(proposedNewYMin, proposedNewYMax)
                    UpdateAutoScaleLabels(False)
                    zoomHappened = True
                End If

            End If

            ' Handle zoom in (mouse wheel up)
            If e.Delta > 0 Then
                ' Runs only on the first zoom-in. If the extent is still unset, it is seeded from
                ' the current view, so the extent then equals what was visible at that moment.
                If MaxReached = 0 Then
                    MaxReached = 1
                    If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
                        MaxYAxisValue = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
                        MinYAxisValue = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
                    End If
                End If

                ' Check minimum zoom range before zooming in
                Dim minZoomRange As Double = CalculateMinimumZoomRange()

                ' Zooming in needs two checks to pass. The current width must exceed the minimum,
                ' and the halved width must also reach it. With a minimum of 2 and a current width
                ' of 3, the first check passes but the new width of 1.5 fails, so the message
                ' shows and the view stays as it was.
                If currentRange > minZoomRange Then
                    Dim zoomInFactor As Double = 0.25
                    Dim zoomAmount As Double = currentRange * zoomInFactor

                    ' Calculate the zoom location based on mouse position
                    Dim mouseyvalue As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(CType(e.Location.Y, Integer))
                    ' Worked example: a view of 20 to 80 with the cursor at 50 gives 35 to 65,
                    ' half the old width. With the cursor at 75, the result is 60 to 90, so the
                    ' new window can extend past the old view.
                    Dim newYMin As Double = mouseyvalue - (currentRange / 2) + zoomAmount
                    Dim newYMax As Double = mouseyvalue + (currentRange / 2) - zoomAmount

                    ' Ensure we don't zoom in too far
                    If newYMax - newYMin >= minZoomRange Then
                        ApplyYAxisZoom(newYMin, newYMax)
                        UpdateAutoScaleLabels(False)
                        ' Only zoom-in records its window in OldMaxy and OldMiny; zoom-out and the
                        ' full-view reset leave them unchanged.
                        OldMaxy = newYMax
                        OldMiny = newYMin
                        zoomHappened = True
                    Else
                        MessageBox.Show("Maximum zoom level reached - cannot zoom in further")
                    End If
                Else
                    MessageBox.Show("Maximum zoom level reached - cannot zoom in further")
                End If

            End If

            ' Sync trackbar with new zoom level if zoom occurred
            If zoomHappened Then
                ' The trackbar is resynchronised only when the axis was actually changed or reset.
                SyncTrackbarWithCurrentZoom()
            End If

            ' These two refreshes run after every wheel event, even when no zoom happened or a
            ' limit message was shown.
            UpdateDurationDisplay()
            RefreshZoomIntervals()

        Catch ex As Exception
            ' Any exception from the steps above ends in this message, and any axis change made
            ' before the failure stays in place.
            MessageBox.Show("Please position cursor on graph to zoom in or out. Error: " & ex.Message)
        End Try
    End Sub

    ' Calculates the data range across the visible series
    Private Sub CalculateDataRange()
        Try
            ' Starting at the extremes lets the first finite value replace both. If no enabled
            ' series holds a finite value, both keep their start values, which the check below
            ' detects.
            Dim actualMin As Double = Double.MaxValue
            Dim actualMax As Double = Double.MinValue

            ' Find min/max values across all visible series
            For Each series As Series In Chart1.Series
                If series.Enabled AndAlso series.Points.Count > 0 Then
                    For Each point As DataPoint In series.Points
                        ' Every Y value of each point is scanned, so points carrying several Y
                        ' values contribute all of them. NaN and infinite values are skipped.
                        For Each yValue As Double In point.YValues
                            If Not Double.IsNaN(yValue) AndAlso Not Double.IsInfinity(yValue) Then
                                actualMin = Math.Min(actualMin, yValue)
                                actualMax = Math.Max(actualMax, yValue)
                            End If
                        Next
                    Next
                End If
            Next

            ' Add some padding to the range
            If actualMin = Double.MaxValue Or actualMax = Double.MinValue Then
                ' No usable data falls back to an extent of 0 to 100.
                MinYAxisValue = 0
                MaxYAxisValue = 100
            Else
                ' Padding example: data from 20 to 70 gives a padding of 5 and an extent of 15 to
                ' 75. Data holding one repeated value gives zero padding, so min equals max.
                Dim padding As Double = (actualMax - actualMin) * 0.1
                MinYAxisValue = actualMin - padding
                MaxYAxisValue = actualMax + padding
            End If

        Catch ex As Exception
            ' Any exception gives the same 0 to 100 default.
            MinYAxisValue = 0
            MaxYAxisValue = 100
        End Try
    End Sub

    ' Calculates the minimum zoom range
    Private Function CalculateMinimumZoomRange() As Double
        Try
            Dim baseMinRange As Double

            ' Base minimum on the input scale
            Select Case SetupInfoTemp.InputScale
                Case 0 : baseMinRange = 2.0      ' 2 degree minimum for temperature
                Case 1 : baseMinRange = 0.5      ' 0.5 unit minimum for pressure
                Case 2 : baseMinRange = 0.1      ' 0.1 unit for fine pressure
                Case 3 : baseMinRange = 0.02     ' 0.02 unit for very fine pressure
                Case Else : baseMinRange = 1.0   ' Default minimum
            End Select

            ' Also consider a percentage of the current visible range
            Dim currentVisibleRange As Double = MaxYAxisValue - MinYAxisValue
            ' Worked example: an extent of 0 to 1000 gives 10, which beats every base floor. An
            ' extent of 0 to 100 with InputScale 0 gives 1, so the base of 2.0 wins.
            Dim percentageMinRange As Double = currentVisibleRange * 0.01 ' 1% minimum

            ' Return the larger of the two minimums
            Return Math.Max(baseMinRange, percentageMinRange)

        Catch ex As Exception
            Return 1.0 ' Safe default
        End Try
    End Function

    ' Safe Y-axis zoom application
    Private Sub ApplyYAxisZoom(ByVal newYMin As Double, ByVal newYMax As Double)
        ' Any NaN or infinite bound, or any pair whose max is not above its min, returns early and
        ' leaves the axis exactly as it was.
        Try
            ' Validate inputs
            If Double.IsNaN(newYMin) Or Double.IsNaN(newYMax) Or
               Double.IsInfinity(newYMin) Or Double.IsInfinity(newYMax) Then
                Return
            End If

            ' Ensure min < max
            If newYMax <= newYMin Then
                Return
            End If

            ' Apply zoom to the axis bounds
            Chart1.ChartAreas(0).AxisY.Minimum = newYMin
            ' The axis Minimum and Maximum are fixed to the new bounds as well as the view. Later
            ' reads of these limits, such as the wheel handler's unset case, then see the zoomed
            ' window rather than NaN.
            Chart1.ChartAreas(0).AxisY.Maximum = newYMax

            ' Force the scale view to update
            Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
            ' Zoomable is set before Zoom so the scale view takes the new window. ViewMinimum and
            ' ViewMaximum, which the next wheel event reads, then match these bounds.
            Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(newYMin, newYMax)


        Catch ex As Exception
            ' Silent failure - don't crash the app
        End Try
    End Sub

#End Region

End Class
