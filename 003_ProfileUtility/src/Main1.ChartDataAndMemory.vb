Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Main1
    Inherits UserControl

    ' Fire a SelectionChangeCommitted event to process the change for this specific control only.
    Private Sub FireSelectionChangeCommitted()
        ' Simulate the SelectionChangeCommitted event
        ' without disturbing other active controls on the form

        ' Fire the SelectionChangeCommitted event handler for the ComboBoxes for THIS control only.
        Dim e As New EventArgs
        ' SelectionChangeCommitted is raised only by user interaction and not by setting
        ' SelectedItem in code. Calling the handler directly runs the same processing for this
        ' control alone.
        ProfileCmBx_SelectionChangeCommitted(ProfileCmBx, e)

    End Sub

    Private Sub UpdateFormAndReport()
        ' Use |SelectForm| to update the form and produce a report.
        SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If ReportGoFlag = True Then
            ' The flag is cleared before the click, so each request produces one PDF.
            ReportGoFlag = False
            ' The station's own report window ("Report N", as View Report opens it) writes the PDF.
            ReportTemp = CType(CallByName(My.Forms, "IReport" & Me.Name.Replace("ControlMain", ""), CallType.Get), Report)
            ReportTemp.Text = "Report " & Me.Name.Replace("ControlMain", "")
            ReportTemp.Show()
            ReportTemp.PDFBtn.PerformClick()
        End If
    End Sub

    Private Function HandleProfileSequence() As Boolean
        If JoinProfileStart And ProfileStatusValue1.Text = "Completed" Then
            ' The flag is cleared before the start button is clicked, so one completion starts the
            ' next profile only once.
            JoinProfileStart = False
            ProfileCmBx.SelectedItem = NextProfile
            ButtonStartProfile.PerformClick()
            AddUser.Note("Profile " & NextProfile & " Started Next In Profile Sequence", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
            Return True
        End If
        Return False
    End Function

    Private Function TryOpenFile(filePath As String) As Boolean
        Try
            ' FileMode.Append creates the file if it is missing, so this check can leave an empty
            ' file behind. FileShare.None makes the open fail while any other handle is open on
            ' the file.
            Using fs As New FileStream(filePath, FileMode.Append, FileAccess.Write, FileShare.None)
                ' Returning inside Using closes the stream before the caller gets True.
                Return True
            End Using
        Catch ex As IOException
            MainStartup.Instance.LogFileOperation(filePath, "CheckAccess", False, ex.Message)
            Return False
        Catch ex As Exception
            MainStartup.Instance.LogFileOperation(filePath, "CheckAccess", False, ex.Message)
            Return False
        End Try
    End Function

    Private Sub ManageDataPointMemory()
        'Manage the memory usage of the chart by limiting the number of data points
        'This keeps recent data while preventing memory-related crashes
        If GraphMode = 0 Then
            Dim SeriesCount As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)

            ' Thinning starts only once the active series passes MaxDisplayPoints + 1000 points,
            ' and it is skipped when ActiveSeries returns -1. AndAlso keeps Series(-1) from ever
            ' being indexed.
            If SeriesCount <> -1 AndAlso Chart1.Series(SeriesCount).Points.Count > (MaxDisplayPoints + 1000) Then
                ' Number of points to remove (oldest points)
                Dim pointsToRemove As Integer = CInt(MaxDisplayPoints * 0.8)

                ' Create a new list that contains only every nth point
                Dim skipFactor As Integer = Math.Max(2, CInt(Math.Ceiling(Chart1.Series(SeriesCount).Points.Count / pointsToRemove)))
                Dim newTimes As New List(Of DateTime)

                ' The skip factor comes from the active series but is applied to every series. The
                ' points only stay matched by index when all series hold the same count.
                For Each s In Chart1.Series
                    ' Remember the points we want to keep
                    Dim newPoints As New List(Of DataPoint)
                    For i As Integer = 0 To s.Points.Count - 1 Step skipFactor
                        newPoints.Add(s.Points(i))
                        ' Also keep corresponding time points
                        If s Is Chart1.Series(SeriesCount) AndAlso i < DataPointTimes.Count Then
                            newTimes.Add(DataPointTimes(i))
                        End If
                    Next

                    ' Clear all points and add back only the ones we want to keep
                    s.Points.Clear()
                    For i As Integer = 0 To newPoints.Count - 1
                        s.Points.Add(newPoints(i))
                        ' Renumbering X as 0..n-1 removes the gaps left by thinning. New points
                        ' plotted at DataPointIndex then continue the sequence.
                        s.Points(i).XValue = i
                    Next
                Next

                ' Update our time array
                DataPointTimes.Clear()
                DataPointTimes.AddRange(newTimes)
                ' DataPointIndex becomes the X value of the next point added.
                DataPointIndex = Chart1.Series(SeriesCount).Points.Count

                ' Update the X-axis view
                With Chart1.ChartAreas(0).AxisX
                    .Minimum = 0
                    .Maximum = Math.Max(MaxDisplayPoints, DataPointIndex + 10)
                End With
            End If
        Else
            Dim SeriesCount As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
            ' Manage Minute mode data points using similar algorithm to Hour mode
            If SeriesCount <> -1 Then

                If Chart1.Series(SeriesCount).Points.Count > (MaxDisplayPoints * 5) Then

                    Dim pointsToRemove As Integer = CInt(MaxDisplayPoints * 4.5)

                    ' With MaxDisplayPoints = 1000 and 5001 points: ceil(5001 / 4500) = 2, so 2501
                    ' points are kept, below the 5000 trigger.
                    Dim skipFactor As Integer = Math.Max(2, CInt(Math.Ceiling(Chart1.Series(SeriesCount).Points.Count / pointsToRemove)))
                    Dim newTimes As New List(Of DateTime)

                    ' Process all series in the chart
                    For Each s In Chart1.Series
                        Dim newPoints As New List(Of DataPoint)
                        ' Keep every nth point for all series
                        For i As Integer = 0 To s.Points.Count - 1 Step skipFactor
                            newPoints.Add(s.Points(i))
                            ' Save time points only once and for all series
                            If s Is Chart1.Series(SeriesCount) AndAlso i < DataPointTimes.Count Then
                                newTimes.Add(DataPointTimes(i))
                            End If
                        Next

                        ' Clear all points and add back the ones we want to keep
                        s.Points.Clear()
                        For i As Integer = 0 To newPoints.Count - 1
                            s.Points.Add(newPoints(i))
                            ' Reset X values to maintain sequence
                            s.Points(i).XValue = i
                        Next
                    Next

                    ' Update the time array without running out of sequence
                    DataPointTimes.Clear()
                    DataPointTimes.AddRange(newTimes)
                    DataPointIndex = Chart1.Series(SeriesCount).Points.Count

                    ' Update view bounds
                    With Chart1.ChartAreas(0).AxisX
                        .Minimum = 0
                        .Maximum = DataPointIndex + 50
                    End With
                ElseIf Chart1.Series(SeriesCount).Points.Count > 10 Then
                    ' Just update the view bounds without trimming points
                    With Chart1.ChartAreas(0).AxisX
                        .Minimum = 0
                        .Maximum = Chart1.Series(SeriesCount).Points.Count + 50
                    End With
                End If
            End If
        End If
    End Sub

    Private Sub UpdateChartTimeSampleRate()
        ' Update the chart time based on the current graph mode
        Try
            Time = DateTime.Now
            ' While paused in hour mode, nothing is redrawn but the end-time label still updates.
            If GraphMode = 0 And GraphStatLbl.Text <> "Paused" Then

                ' Only update the chart if enough time has passed since the last sample
                If LastSampleTime.HasValue Then
                    ' In hour mode, a redraw is skipped until ChartSampleRate milliseconds have
                    ' passed since the last redraw. This return also leaves MaxTimeLbl unchanged.
                    If (Time - LastSampleTime.Value).TotalMilliseconds < ChartSampleRate Then
                        ' Skip chart update but continue with data collection
                        Return
                    End If
                End If
                ' LastSampleTime moves only when a redraw happens, so the interval is measured
                ' from the last redraw and not from the last call.
                LastSampleTime = Time
                Chart1.Invalidate()
            ElseIf GraphMode = 1 Then
                Chart1.Invalidate()
            End If

            ' An invalid DateFormat throws here. The exception is discarded and the label keeps
            ' its old text.
            MaxTimeLbl.Text = "End: " & Time.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")

        Catch ex As Exception
        End Try
    End Sub


    Private Sub ChartDataProcess(SeriesCount As Integer, profileStatus As String)
        ' Data processing for the chart
        ' This section processes the data for the chart, including setpoints, power and status readings.
        ' It also updates the chart with the latest data points.

        Try

            ' While a profile runs or is paused, the profile setpoint is plotted. Otherwise the
            ' controller's current setpoint is plotted.
            If SetupInfoTemp.ProfileUsed And (profileStatus = "Running" Or profileStatus = "Paused") Then
                SetpointTemperature = CurrentSetpoint1.Text
            Else
                SetpointTemperature = CurSPValue1.Text
            End If

            ' Everything except digits, '.' and '-' is removed. "25.0 °C" becomes "25.0", and
            ' "----" passes through unchanged.
            SetpointTemperature = Regex.Replace(SetpointTemperature, "[^\d.-]", "")
            ' Only the two setpoint temperatures default to "0". The other readings are left empty
            ' when nothing numeric remains.
            If SetpointTemperature = String.Empty Or SetpointTemperature = "." Then
                SetpointTemperature = "0"
            End If

            If SetupInfoTemp.ProfileUsed And (profileStatus = "Running" Or profileStatus = "Paused") Then
                SetpointTemperature2 = CurrentSetpoint2.Text
            Else
                SetpointTemperature2 = CurSPValue2.Text
            End If
            SetpointTemperature2 = Regex.Replace(SetpointTemperature2, "[^\d.-]", "")
            If SetpointTemperature2 = String.Empty Or SetpointTemperature2 = "." Then
                SetpointTemperature2 = "0"
            End If

            ' Read the % Power color values from the labels on the InterfaceDesigner fields.
            TempHeatPwr = Regex.Replace(PIDHeatValue1.Text, "[^\d.-]", "")
            If TempHeatPwr = "." Then TempHeatPwr = ""
            TempCoolPwr = Regex.Replace(PIDCoolValue1.Text, "[^\d.-]", "")
            If TempCoolPwr = "." Then TempCoolPwr = ""
            HumHeatPwr = Regex.Replace(PIDHeatValue2.Text, "[^\d.-]", "")
            If HumHeatPwr = "." Then HumHeatPwr = ""
            HumCoolPwr = Regex.Replace(PIDCoolValue2.Text, "[^\d.-]", "")
            If HumCoolPwr = "." Then HumCoolPwr = ""

            ' Read the Limit color values.
            Limit1 = Regex.Replace(LimitValue1.Text, "[^\d.-]", "")
            If Limit1 = "." Then Limit1 = ""
            Limit2 = Regex.Replace(LimitValue2.Text, "[^\d.-]", "")
            If Limit2 = "." Then Limit2 = ""

            ' Read the PM Write Power Out from fields on the InterfaceDesigner fields
            ' PM 3 and 4 are set up as one temp heat channel (channel 3 is heat, channel 4 = cool).
            Pwr3 = Regex.Replace(PIDHeatValue3.Text, "[^\d.-]", "")
            If Pwr3 = "." Then Pwr3 = ""
            CoolPwr3 = Regex.Replace(PIDCoolValue3.Text, "[^\d.-]", "")
            If CoolPwr3 = "." Then CoolPwr3 = ""
            Pwr4 = Regex.Replace(PIDHeatValue4.Text, "[^\d.-]", "")
            If Pwr4 = "." Then Pwr4 = ""
            CoolPwr4 = Regex.Replace(PIDCoolValue4.Text, "[^\d.-]", "")
            If CoolPwr4 = "." Then CoolPwr4 = ""

            ' Read the Setpoint1 value (depends on the channel number and control mode).
            If SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
                If ControlMode1 = "Auto" Or ControlMode1 = "Off" Then
                    Setpoint1 = Regex.Replace(SPValue1.Text, "[^\d.-]", "")
                    If Setpoint1 = "." Then Setpoint1 = ""
                Else ' in Manual Setpoint Mode
                    Setpoint1 = Regex.Replace(PIDHeatValue1.Text, "[^\d.-]", "")
                    If Setpoint1 = "." Then Setpoint1 = ""
                End If
            End If

            ' Channel numbers below 4, other than 0, always read SPValue1 regardless of control
            ' mode.
            If (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Then
                Setpoint1 = Regex.Replace(SPValue1.Text, "[^\d.-]", "")
                If Setpoint1 = "." Then Setpoint1 = ""
            End If

            ' Read the Setpoint2 value (depends on the channel number and control mode).
            If SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
                If ControlMode2 = "Auto" Or ControlMode2 = "Off" Then
                    Setpoint2 = Regex.Replace(SPValue2.Text, "[^\d.-]", "")
                    If Setpoint2 = "." Then Setpoint2 = ""
                Else ' in Manual Setpoint Mode
                    Setpoint2 = Regex.Replace(PIDHeatValue2.Text, "[^\d.-]", "")
                    If Setpoint2 = "." Then Setpoint2 = ""
                End If
            End If
            ' Channel 20 does not pass the test above. This block makes channel 20 always use
            ' SPValue2, even in manual mode.
            If SetupInfoTemp.F4ChannelNumber = 20 Then
                Setpoint2 = Regex.Replace(SPValue2.Text, "[^\d.-]", "")
                If Setpoint2 = "." Then Setpoint2 = ""
            End If

            If (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Then
                Setpoint2 = Regex.Replace(SPValue2.Text, "[^\d.-]", "")
                If Setpoint2 = "." Then Setpoint2 = ""
            End If


            ' Read the Setpoint3 value
            If ControlMode3 = "Auto" Or ControlMode3 = "Off" Then
                Setpoint3 = Regex.Replace(SPValue3.Text, "[^\d.-]", "")
                If Setpoint3 = "." Then Setpoint3 = ""
            Else ' in Manual Setpoint Mode
                Setpoint3 = Regex.Replace(PIDHeatValue3.Text, "[^\d.-]", "")
                If Setpoint3 = "." Then Setpoint3 = ""
            End If

            ' Read the Setpoint4 value
            If ControlMode4 = "Auto" Or ControlMode4 = "Off" Then
                Setpoint4 = Regex.Replace(SPValue4.Text, "[^\d.-]", "")
                If Setpoint4 = "." Then Setpoint4 = ""
            Else ' in Manual Setpoint Mode
                Setpoint4 = Regex.Replace(PIDHeatValue4.Text, "[^\d.-]", "")
                If Setpoint4 = "." Then Setpoint4 = ""
            End If

            ' Read the Current Setpoints from the InterfaceDesigner fields
            CurrentSP1 = Regex.Replace(CurSPValue1.Text, "[^\d.-]", "")
            If CurrentSP1 = "." Then CurrentSP1 = ""
            CurrentSP2 = Regex.Replace(CurSPValue2.Text, "[^\d.-]", "")
            If CurrentSP2 = "." Then CurrentSP2 = ""
            CurrentSP3 = Regex.Replace(CurSPValue3.Text, "[^\d.-]", "")
            If CurrentSP3 = "." Then CurrentSP3 = ""
            CurrentSP4 = Regex.Replace(CurSPValue4.Text, "[^\d.-]", "")
            If CurrentSP4 = "." Then CurrentSP4 = ""

            ' PlotCount increases on every call, including calls that do not plot. The PlotCount >
            ' 2 condition below therefore drops the first two readings.
            PlotCount += 1

            '===================================================================================

            ' Note: This test needs to be performed to exclude readings from the DP and Cooler Power
            '   PID if (or when) they are paired with a secondary cooler PID that will be paired with the DP.
            '   The "X" status can be read if the PID is first set up and then turned off.
            '   We test the "X/H/C" condition of the Power and Setpoint text only and not of the "X" or "----"
            '   value of the reading (Var5, Var6, etc).


            ' Skip the first readings (or we won't plot data correctly).
            If ((Not ZoneValue1.Text.Contains("X")) Or (Not ZoneValue1.Visible)) And
               ((Not ZoneValue2.Text.Contains("X")) Or (Not ZoneValue2.Visible)) And
               ((Not ZoneValue3.Text.Contains("X")) Or (Not ZoneValue3.Visible)) And
               ((Not ZoneValue4.Text.Contains("X")) Or (Not ZoneValue4.Visible)) And
               ((Not SetpointTemperature.Contains("X")) Or (Not CurrentSetpoint1.Visible)) And
               ((Not SetpointTemperature2.Contains("X")) Or (Not CurrentSetpoint2.Visible)) And
               ((Not TempHeatPwr.Contains("X")) Or (Not PIDHeatValue1.Visible)) And
               ((Not TempCoolPwr.Contains("X")) Or (Not PIDCoolValue1.Visible)) And
               ((Not HumHeatPwr.Contains("X")) Or (Not PIDHeatValue2.Visible)) And
               ((Not HumCoolPwr.Contains("X")) Or (Not PIDCoolValue2.Visible)) And
               ((Not Pwr3.Contains("X")) Or (Not PIDHeatValue3.Visible)) And
               ((Not Pwr4.Contains("X")) Or (Not PIDHeatValue4.Visible)) And
               ((Not CoolPwr3.Contains("X")) Or (Not PIDCoolValue3.Visible)) And
               ((Not CoolPwr4.Contains("X")) Or (Not PIDCoolValue4.Visible)) And
               ((Not Limit1.Contains("X")) Or (Not LimitValue1.Visible)) And
               ((Not Limit2.Contains("X")) Or (Not LimitValue2.Visible)) And
               ((Not Setpoint1.Contains("X")) Or (Not SPValue1.Visible)) And
               ((Not Setpoint2.Contains("X")) Or (Not SPValue2.Visible)) And
               ((Not Setpoint3.Contains("X")) Or (Not SPValue3.Visible)) And
               ((Not Setpoint4.Contains("X")) Or (Not SPValue4.Visible)) And
               ((Not CurrentSP1.Contains("X")) Or (Not CurSPValue1.Visible)) And
               ((Not CurrentSP2.Contains("X")) Or (Not CurSPValue2.Visible)) And
               ((Not CurrentSP3.Contains("X")) Or (Not CurSPValue3.Visible)) And
               ((Not CurrentSP4.Contains("X")) Or (Not CurSPValue4.Visible)) And PlotCount > 2 Then ' Count readings to not plot with first plotted reading

                ' The label switches color on each written point, so it blinks while data is being
                ' plotted.
                If ChartWriteLbl.ForeColor = Color.LightSeaGreen Then 'indicates that a data point is being written
                    ChartWriteLbl.ForeColor = Color.LightGray
                Else
                    ChartWriteLbl.ForeColor = Color.LightSeaGreen

                End If

                ' Readings containing "--" are not parsed, and the band values from the previous
                ' point stay in use.
                If Not SetpointTemperature.Contains("X") And Not SetpointTemperature.Contains("--") Then
                    Try
                        ' convert setpoint temperature (string) to temperature band value high/temp (double)
                        TempSPTemp = Double.Parse(SetpointTemperature)
                    Catch
                        MessageBox.Show("Error2 String:" & SetpointTemperature)
                    End Try

                    Try
                        ' convert temperature band high (string) to band high (double)
                        BandHigh = Double.Parse(SetupInfoTemp.BandHigh)
                    Catch
                        BandHigh = 0
                        MessageBox.Show("Error3")
                    End Try


                    Try
                        ' convert temperature band low (string) to band low (double)
                        BandLow = Double.Parse(SetupInfoTemp.BandLow)
                    Catch
                        BandLow = 0
                        MessageBox.Show("Error4")
                    End Try

                    ' Add bandhigh/bandlow to setpoint for adjusted Band High and band low used to trip SpikeGoFlgTemp timers and plot test tolerance bands on graph.
                    BandHigh = BandHigh + TempSPTemp
                    BandLow = BandLow + TempSPTemp

                    ' convert band high (double) to band high (string) to be plotted and record test limit.
                    BandHighTxt = Convert.ToString(BandHigh)

                    ' convert band low (double) to band low (string) to be plotted and record test limit.
                    BandLowTxt = Convert.ToString(BandLow)
                End If

                ' on Humidity Chamber
                If Not SetpointTemperature2.Contains("X") And Not SetpointTemperature2.Contains("--") Then

                    Try
                        ' convert setpoint2 temperature (string) to temperature band value high2/temp (double)
                        TempSPTemp2 = Double.Parse(SetpointTemperature2)
                    Catch
                        MessageBox.Show("Error5 String:" & SetpointTemperature2)
                    End Try


                    Try
                        ' convert temperature2 band high (string) to band high (double)
                        BandHigh2 = Double.Parse(SetupInfoTemp.BandHigh2)
                    Catch
                        BandHigh2 = 0
                        MessageBox.Show("Error6")
                    End Try

                    Try
                        ' convert temperature2 band low (string) to band low (double)
                        BandLow2 = Double.Parse(SetupInfoTemp.BandLow2)
                    Catch
                        BandLow2 = 0
                        MessageBox.Show("Error6")
                    End Try

                    ' Add bandhigh/bandlow to setpoint for adjusted Band High and band low used to trip SpikeGoFlgTemp timers and plot test tolerance bands on graph.
                    BandHigh2 = BandHigh2 + TempSPTemp2
                    BandLow2 = BandLow2 + TempSPTemp2

                    ' convert band high (double) to band high (string) to be plotted and record test limit.
                    BandHighTxt2 = Convert.ToString(BandHigh2)

                    ' convert band low (double) to band low (string) to be plotted and record test limit.
                    BandLowTxt2 = Convert.ToString(BandLow2)
                End If


                Try
                    ' Protect the alignment of the Setpoint Temperature value with the Current Setpoint Temperature and associated Power readings on the graph
                    '   during Profile transitions.
                    If ((profileStatus = "Running" Or profileStatus = "Paused") And
                       (CurrentSetpoint1.Text <> "---" And CurrentSetpoint1.Text <> "----" Or
                        CurrentSetpoint2.Text <> "---" And CurrentSetpoint2.Text <> "----") Or
                       Not SetupInfoTemp.ProfileUsed) AndAlso SeriesCount <> -1 AndAlso
                       (Chart1.Series(SeriesCount).Points.Count = 1 And Chart1.Series("Current Setpoint").Points.Count = 0) Then

                        Try
                            ' This flag is set before the trackbar values change.
                            ProgramTrackBar = True
                            DoubleTrackBar1.Minimum = 0
                            DoubleTrackBar1.ValueLeft = 1
                            DoubleTrackBar1.Maximum = 450
                            DoubleTrackBar1.ValueRight = 450
                        Catch
                            ' On initial startup only!
                        End Try

                    End If

                    ' Write the Data points to the Chart.
                    WriteGraphPoints(SetupInfoTemp)

                    ' Resumes chart updates after the points are written. This is skipped when
                    ' WriteGraphPoints throws.
                    Chart1.Series.ResumeUpdates() 'Restart plotting data points
                Catch
                    MessageBox.Show("Plotting points error")
                End Try

                LoadingData.Visible = False

            Else
                ' The loading indicator stays visible for the first two readings and whenever any
                ' visible field has not passed the check above.
                LoadingData.Visible = True

            End If

        Catch
            MessageBox.Show("Error1")

        End Try

    End Sub

End Class
