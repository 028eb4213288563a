Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Status and alarm snapshots"

    ''' <summary>
    ''' The controller's run state as read for a status change: ProfileStatus is the raw status
    ''' code, CommunicationOK is False when the read failed, StepType is the step type seen.
    ''' </summary>
    Private Structure ControllerStatusInfo
        Public ProfileStatus As Integer
        Public CommunicationOK As Boolean
        Public StepType As Integer
    End Structure

    ''' <summary>
    ''' One zone's software-alarm settings and reading, as GetZoneAlarmData builds it.
    ''' </summary>
    Private Class ZoneAlarmData
        Public HighAlarmEnabled As Boolean
        Public LowAlarmEnabled As Boolean
        Public HighAlarmValue As Double
        Public LowAlarmValue As Double
        Public ProcessValue As Double
        Public AudibleEnabled As Boolean
        Public ZoneName As String
    End Class

#End Region

#Region "Software alarms"

    ' F4T zones (picked by F4TConfig) run the same software-alarm check as the other controllers.
    Private Sub CheckZoneAlarm1()
        ProcessZoneAlarm(1)
    End Sub
    Private Sub CheckZoneAlarm2()
        ProcessZoneAlarm(2)
    End Sub
    Private Sub CheckZoneAlarm3()
        ProcessZoneAlarm(3)
    End Sub
    Private Sub CheckZoneAlarm4()
        ProcessZoneAlarm(4)
    End Sub
    Private Sub CheckZoneAlarm5()
        ProcessZoneAlarm(5)
    End Sub
    Private Sub CheckZoneAlarm6()
        ProcessZoneAlarm(6)
    End Sub

    ''' <summary>
    ''' The mirror of ProcessHighAlarm: a process value strictly below the low limit sets the low
    ''' flags and beeps unless silenced; once the value is back, the flags and indicator clear.
    ''' </summary>
    Private Sub ProcessLowAlarm(zoneNumber As Integer, zoneData As ZoneAlarmData)
        Try
            If zoneData.ProcessValue < zoneData.LowAlarmValue Then
                SetLowAlarmFlags(zoneNumber, True, True)
                If zoneData.AudibleEnabled AndAlso Not GetAlarmSilence(zoneNumber) Then
                    Console.Beep()
                End If
                SetAlarmUIState(zoneNumber, True, False, True)
            Else
                SetAlarmSilence(zoneNumber, False)
                If GetLowAlarmClearFlag(zoneNumber) Then
                    SetLowAlarmFlags(zoneNumber, False, False)
                    SetAlarmUIState(zoneNumber, False, False, True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Trend chart"

    ''' <summary>
    ''' One chart tick: button states, remote run-state commands, a pending joined profile, a
    ''' requested report, then one sample of every enabled pen and the chart housekeeping.
    ''' </summary>
    Private Sub SafeTimerTick()
        Try
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Dim profileStatus As String = ProfileStatusValue1.Text
            UpdateUIStates(profileStatus)
            ProcessRunStateChanges(profileStatus)
            If HandleProfileSequence() Then Exit Sub
            UpdateFormAndReport()
            Dim SeriesCount As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
            ' Batch mode plots only while a run is in progress; trend mode always plots.
            If GraphMode = 0 OrElse profileStatus = "Running" OrElse profileStatus = "Paused" Then
                ChartDataProcess(SeriesCount, profileStatus)
                UpdateChartOperations(SeriesCount, Chart1.ChartAreas(0), profileStatus)
            End If
            ProcessAutoSave()
            UpdateTrackBar(SeriesCount)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one polled value to a series at x index xValue. While the trend is paused the point is
    ''' buffered (PlayBtn adds it later); text that is not a number is not plotted.
    ''' </summary>
    Public Sub AddDataPointToChart(seriesName As String, xValue As Integer, yValue As String)
        Try
            TraceLogger.TraceDataPoint("AddDataPointToChart(String)", seriesName, xValue, yValue, Nothing)
            Dim value As Double
            If yValue Is Nothing OrElse Not Double.TryParse(yValue, value) Then Exit Sub
            value = ValidateChartValue(value, seriesName, 0)
            If IsChartPaused Then
                BufferedDataPoints.Add(New BufferedDataPoint With {.Timestamp = DateTime.Now, .SeriesName = seriesName, .XValue = xValue, .YValue = value.ToString()})
            ElseIf IsChartReadyForData() Then
                Chart1.Series(seriesName).Points.AddXY(xValue, value)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' NaN, infinity and values beyond ±1,000,000 are not drawable readings: they are counted and
    ''' replaced by fallback. Every other value passes unchanged.
    ''' </summary>
    Public Function ValidateChartValue(value As Double, seriesName As String, fallback As Double) As Double
        If Double.IsNaN(value) OrElse Double.IsInfinity(value) OrElse Math.Abs(value) > 1000000 Then
            InvalidChartValueCount += 1
            Return fallback
        End If
        Return value
    End Function

    ''' <summary>
    ''' Keeps every series and the time list at no more than MaxPoints samples by dropping the
    ''' oldest one.
    ''' </summary>
    Private Sub RemoveOldestDataPoint()
        Try
            For Each s As DataVisualization.Charting.Series In Chart1.Series
                If s.Points.Count > MaxPoints Then s.Points.RemoveAt(0)
            Next
            If DataPointTimes.Count > MaxPoints Then DataPointTimes.RemoveAt(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearAnalogSeries()
        For Each analogSeries As String In {"Analog 11", "Analog 12", "Analog 13", "Analog 14", "Analog 21", "Analog 22", "Analog 23", "Analog 24",
                                            "Analog 31", "Analog 32", "Analog 33", "Analog 34", "Analog 41", "Analog 42", "Analog 43", "Analog 44",
                                            "Analog 51", "Analog 52", "Analog 53", "Analog 54", "Analog 61", "Analog 62", "Analog 63", "Analog 64"}
            Chart1.Series(analogSeries).Points.Clear()
        Next
    End Sub
    Private Sub ClearLimitSeries()
        Chart1.Series("Limit 1").Points.Clear()
        Chart1.Series("Limit 2").Points.Clear()
    End Sub

    ''' <summary>
    ''' Shows the tolerance-band traces that are switched on and, while a run is in progress, flags
    ''' a loop whose process value left its band (SP + BandLow .. SP + BandHigh).
    ''' </summary>
    Private Sub UpdateToleranceBands(SeriesCount As Integer, chartAreas As DataVisualization.Charting.ChartArea, profileStatus As String)
        Try
            Chart1.Series("High Band").Enabled = CBool(SetupInfoTemp.BandHighCkBx) AndAlso CBool(SetupInfoTemp.PenCkBx17)
            Chart1.Series("Low Band").Enabled = CBool(SetupInfoTemp.BandLowCkBx) AndAlso CBool(SetupInfoTemp.PenCkBx17)
            Chart1.Series("High Band 2").Enabled = CBool(SetupInfoTemp.BandHighCkBx2) AndAlso CBool(SetupInfoTemp.PenCkBx24)
            Chart1.Series("Low Band 2").Enabled = CBool(SetupInfoTemp.BandLowCkBx2) AndAlso CBool(SetupInfoTemp.PenCkBx24)
            If profileStatus <> "Running" Then Exit Sub
            Dim pv As Double
            If Double.TryParse(ZonePV1, pv) Then
                ToleranceAlarmFlag1 = (HighToleranceAlarm1 AndAlso pv > BandHigh) OrElse (LowToleranceAlarm1 AndAlso pv < BandLow)
            End If
            If Double.TryParse(ZonePV2, pv) Then
                ToleranceAlarmFlag2 = (HighToleranceAlarm2 AndAlso pv > BandHigh2) OrElse (LowToleranceAlarm2 AndAlso pv < BandLow2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' X values are sample indices counted from 1 (sample x was taken at DataPointTimes(x - 1)); the
    ''' labels show the time each sample was taken, one per major tick across the visible range.
    ''' </summary>
    Private Sub UpdateXAxisLabels()
        Try
            If DataPointTimes.Count = 0 Then Exit Sub
            With Chart1.ChartAreas(0).AxisX
                Dim step1 As Double = If(.MajorTickMark.Interval > 0, .MajorTickMark.Interval, CalculateOptimalInterval())
                Dim first As Double = If(Double.IsNaN(.Minimum), 0, .Minimum)
                Dim last As Double = If(Double.IsNaN(.Maximum), DataPointTimes.Count, .Maximum)
                .CustomLabels.Clear()
                Dim x As Double = first
                While x <= last
                    Dim i As Integer = CInt(x) - 1
                    If i >= 0 AndAlso i < DataPointTimes.Count Then
                        .CustomLabels.Add(x - step1 / 2, x + step1 / 2, DataPointTimes(i).ToString("HH:mm:ss"))
                    End If
                    x += step1
                End While
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The major tick spacing for the fixed 0..MaxDisplayPoints trend scale: about ten divisions,
    ''' rounded to a nice step.
    ''' </summary>
    Private Function CalculateOptimalInterval() As Integer
        Return RoundToNiceInterval(Math.Max(1, CInt(MaxDisplayPoints / 10)))
    End Function

    ''' <summary>
    ''' A 1-2-5 step that splits the axis range into about ten divisions, never finer than the
    ''' display precision (10^-inputScale). 0 when the range is not known.
    ''' </summary>
    Public Function CalculateSmartInterval(axis As DataVisualization.Charting.Axis, inputScale As Integer) As Double
        Dim range As Double = axis.Maximum - axis.Minimum
        If Double.IsNaN(range) OrElse range <= 0 Then Return 0
        Dim raw As Double = range / 10
        Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
        Dim normalized As Double = raw / magnitude
        Dim nice As Double = If(normalized <= 1, 1, If(normalized <= 2, 2, If(normalized <= 5, 5, 10)))
        Return Math.Max(nice * magnitude, Math.Pow(10, -Math.Max(0, inputScale)))
    End Function

    ''' <summary>
    ''' 0 = continuous trend (rolling view, no zoom or scroll), 1 = batch (all data of a run,
    ''' zoomable with scroll bars).
    ''' </summary>
    Public Sub SwitchGraphMode(mode As Integer)
        Try
            GraphMode = mode
            With Chart1.ChartAreas(0)
                .AxisX.ScaleView.ZoomReset()
                .AxisX.Minimum = If(mode = 0, 0, Double.NaN)
                .AxisX.Maximum = Double.NaN
                .AxisX.ScaleView.Zoomable = (mode = 1)
                .AxisX.ScrollBar.Enabled = (mode = 1)
            End With
            ForwardButton.Enabled = (mode <> 0)
            RewindButton.Enabled = (mode <> 0)
            ConfigureChartAndXAxis(True)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Trackbar and duration"

    ''' <summary>
    ''' The sample times of two point indices (the same index gives one time twice). False when no
    ''' time was recorded for them.
    ''' </summary>
    Private Function GetDateTimeFromIndex(startIndex As Integer, endIndex As Integer, ByRef startTime As DateTime, ByRef endTime As DateTime) As Boolean
        If DataPointTimes.Count = 0 Then Return False
        If startIndex < 0 OrElse endIndex < 0 OrElse startIndex >= DataPointTimes.Count OrElse endIndex >= DataPointTimes.Count Then Return False
        startTime = DataPointTimes(startIndex)
        endTime = DataPointTimes(endIndex)
        Return True
    End Function

    Private Function GetTimeDisplayForTrackbar(dataIndex As Integer) As String
        Return GetTimeDisplayForIndex(dataIndex)
    End Function

    Private Sub UpdateTrackbarLabels(series As DataVisualization.Charting.Series)
        Try
            If series.Points.Count > 0 Then MaxTimeLbl.Text = "End: " & GetTimeDisplayForIndex(series.Points.Count - 1)
            UpdateTrackbarLabelsForCurrentState()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateTrackbarLabelsForCurrentState()
        UpdateLeftPositionLabel(DoubleTrackBar1.ValueLeft)
        UpdateRightPositionLabel(DoubleTrackBar1.ValueRight - 1)
        UpdateDurationDisplay()
    End Sub

    Private Sub ResetTrackbarToFullRange()
        Dim count As Integer = 0
        Dim activeSeriesIndex As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)
        If activeSeriesIndex <> -1 Then count = Chart1.Series(activeSeriesIndex).Points.Count
        ProgramTrackBar = True
        DoubleTrackBar1.Minimum = 0
        DoubleTrackBar1.Maximum = Math.Max(450, count + 1)
        DoubleTrackBar1.ValueLeft = 1
        DoubleTrackBar1.ValueRight = DoubleTrackBar1.Maximum
        ProgramTrackBar = False
    End Sub

    ''' <summary>
    ''' Shows how much time the visible part of the chart covers, from the sample times of its
    ''' first and last visible points.
    ''' </summary>
    Private Sub UpdateDurationDisplay()
        Try
            If DataPointTimes.Count < 2 Then
                DurationLabel.Text = "Viewable Area Duration (Time): No Data"
                Exit Sub
            End If
            Dim axis As DataVisualization.Charting.Axis = Chart1.ChartAreas(0).AxisX
            Dim first As Double = If(axis.ScaleView.IsZoomed, axis.ScaleView.ViewMinimum, axis.Minimum)
            Dim last As Double = If(axis.ScaleView.IsZoomed, axis.ScaleView.ViewMaximum, axis.Maximum)
            Dim startIndex As Integer = If(Double.IsNaN(first), 0, Math.Max(0, CInt(first)))
            Dim endIndex As Integer = If(Double.IsNaN(last), DataPointTimes.Count - 1, Math.Min(DataPointTimes.Count - 1, CInt(last)))
            If endIndex < startIndex Then endIndex = startIndex
            Dim span As TimeSpan? = GetActualTimeSpanFromIndices(startIndex, endIndex)
            If span.HasValue Then
                DurationLabel.Text = "Viewable Area Duration (Time): " & span.Value.ToString("hh\:mm\:ss")
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Profile start and stop"

    ''' <summary>
    ''' True when a batch field set up as enabled and required (ScanSetup) has no value in the
    ''' batch information entered for this run.
    ''' </summary>
    Private Function CheckBatch() As Boolean
        If SetupInfoTemp.BatchInputTable Is Nothing OrElse SetupInfoTemp.BatchInputTable.ToString() = "" Then Return False
        LoadBatchInformation()
        Dim inputSet As New DataSet
        Using reader As New StringReader(SetupInfoTemp.BatchInputTable)
            inputSet.ReadXml(reader)
        End Using
        If inputSet.Tables.Count = 0 Then Return False
        For Each fieldRow As DataRow In inputSet.Tables(0).Rows
            ' Columns come in threes: field name, Enable, Required.
            For column As Integer = 0 To inputSet.Tables(0).Columns.Count - 3 Step 3
                Dim fieldName As String = fieldRow(column).ToString().Trim()
                If fieldName <> "" AndAlso CBool(fieldRow(column + 1)) AndAlso CBool(fieldRow(column + 2)) Then
                    Dim entered = BatchInfo.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r(0).ToString().Trim() = fieldName)
                    If entered Is Nothing OrElse entered(1).ToString().Trim() = "" Then Return True
                End If
            Next
        Next
        Return False
    End Function

    Private Function SelectedProfileNumber() As String
        Return ProfileCmBx.SelectedItem.ToString().Split(":"c)(0).Trim()
    End Function

    ''' <summary>
    ''' The process values at the moment the run starts.
    ''' </summary>
    Private Sub StoreInitialProcessValues()
        InitialPV1 = ZonePV1
        InitialPV2 = ZonePV2
    End Sub

    ''' <summary>
    ''' Loads the batch information entered for this run; the first row is the operator.
    ''' </summary>
    Private Sub SetupBatchInformation()
        LoadBatchInformation()
        If BatchInfo.Rows.Count > 0 AndAlso BatchInfo.Columns.Count > 1 Then
            OperatorName = BatchInfo.Rows(0)(1).ToString()
        End If
    End Sub

    ''' <summary>
    ''' The profile to run, as picked in ProfileCmBx ("n:name").
    ''' </summary>
    Private Sub ConfigureControllerParameters()
        ActiveProfile = CInt(SelectedProfileNumber())
        ActiveProfileName = ProfileCmBx.SelectedItem.ToString()
        ProfileName = ActiveProfileName
        MainStartup.LocalProfileFlag = True
    End Sub

    ''' <summary>
    ''' Sends the start command of the controller family through the station's own link, as PAUSE
    ''' and RESUME send theirs: F4T (channel 0) the profile to 16558 and 1782 to 16562, F4 (1 to 3)
    ''' the profile to 4000, 1 to 4001 and 5 to 4002, PM (10) the profile to 4340 and 77 to 4360.
    ''' These are the values of F4TStart, F4Start and PMStart, the main window's start of a run
    ''' given on the command line, which close the program afterwards.
    ''' </summary>
    Private Sub StartControllerProfile()
        AddAudit.Controller(Me, "NA", "NA", "Profile " & ProfileCmBx.SelectedItem.ToString.Trim & " Started", SetupInfoTemp, DataLogSettingsTemp)
        Dim ProfileNum As Short = CShort(SelectedProfileNumber())
        Dim Sent As Boolean = True
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            Sent = WriteRegisters(16558, 1, {ProfileNum}) AndAlso WriteRegisters(16562, 1, New Short() {1782})
        ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
            Sent = WriteRegisters(4000, 1, {ProfileNum}) AndAlso WriteRegisters(4001, 1, New Short() {1}) AndAlso WriteRegisters(4002, 1, New Short() {5})
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            Sent = WriteRegisters(4340 + SetupInfoTemp.RuiOffset, 1, {ProfileNum}) AndAlso WriteRegisters(4360 + SetupInfoTemp.RuiOffset, 1, New Short() {77})
        End If
        If Not Sent Then MessageBox.Show("Profile Start Error")
        If DataTimer.Enabled = True Then
            AddUser.Note("Profile " & ProfileCmBx.SelectedItem.ToString.Trim & " Started by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Reads back which profile the F4T now runs (ActiveProfileAddr) and the profile's step count.
    ''' </summary>
    Private Sub ReadProfileStatus()
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ActiveProfileAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then ActiveProfile = ComPort.Register(0, 0)
        End If
        ReadTotalStepsInProfile()
    End Sub

    Private Sub SetupProfileTracking()
        Dim CurrentDate As DateTime = DateTime.Now
        RunStartTime = $"{CurrentDate.DayOfWeek}, {DateAndTime.MonthName(CurrentDate.Month, False)} {CurrentDate.Day}, {CurrentDate.Year}, {CurrentDate:HH:mm:ss}"
        ProfileRunFlag = True
        ProfileCompleted = 0
        LastRunState = 1
        StartTimeValue.Text = Format(CurrentDate, DataLogSettingsTemp.DateFormat & " HH:mm:ss")
        StartTimeValue.Visible = True
        TrendStartLbl.Visible = True
        StopTimeValue.Visible = False
    End Sub

    ''' <summary>
    ''' STOP: asks first (not for a remote stop), re-authenticates, then sends the stop command of
    ''' the controller family through the station's own link, with the values of F4TStop, F4Stop
    ''' and PMStop: F4T 148 to 16566, F4 1 to the terminate register, PM 148 to 4360.
    ''' </summary>
    Private Sub StopProfileSequence()
        If Not RemoteStopFlag AndAlso MainStartup.StopNumber = 0 Then
            If MessageBox.Show("Are you sure you want to stop the Profile?", "Stop Profile", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        RemoteStopFlag = False
        If Not HandleAuthentication() Then Exit Sub
        AddAudit.Controller(Me, "NA", "NA", "Profile " & ProfileCmBx.Text.Trim & " Stopped", SetupInfoTemp, DataLogSettingsTemp)
        Dim Sent As Boolean = True
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            Sent = WriteRegisters(16566, 1, New Short() {148})
        ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
            Sent = WriteRegisters(Address.F4TerminateAddr, 1, New Short() {1})
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            Sent = WriteRegisters(4360 + SetupInfoTemp.RuiOffset, 1, New Short() {148})
        End If
        If Not Sent Then MessageBox.Show("Profile Stop Error")
        If DataTimer.Enabled = True Then
            AddUser.Note("Profile Stopped by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
        End If
    End Sub

#End Region

#Region "Controller families at load"

    ''' <summary>
    ''' PM (ProfileMate): applies the saved setup to the panel and its windows, then starts the
    ''' cyclic reads.
    ''' </summary>
    Private Sub ConfigurePMController()
        PMSetupExit.SaveAdresses(ComPort, Me, SetupInfoTemp, Control, Alarm11, DataLogSetup, SetupGraph, ProfileEditor, Tune, SetupInfoTemp.RuiOffset)
        ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, Me)
    End Sub

    ''' <summary>
    ''' MCT4 and other controllers: starts the cyclic reads (channel 20 reads its whole map into
    ''' MCT4Data); the MCT4 labels are set later in Main1_Load.
    ''' </summary>
    Private Sub ConfigureMCT4Controller()
        ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, Me)
    End Sub

#End Region

#Region "FTP"

    ''' <summary>
    ''' Uploads one file to ftp://site/ (site may already start with ftp://). True on success.
    ''' </summary>
    Private Function UploadFTPFiles(site As String, userName As String, password As String, filePath As String, enableSsl As Boolean) As Boolean
        Try
            If String.IsNullOrEmpty(filePath) OrElse Not File.Exists(filePath) Then Return False
            Dim target As String = If(site.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase), site, "ftp://" & site).TrimEnd("/"c) & "/" & Path.GetFileName(filePath)
            Dim request As FtpWebRequest = CType(WebRequest.Create(target), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New NetworkCredential(userName, password)
            request.EnableSsl = enableSsl
            Dim content As Byte() = File.ReadAllBytes(filePath)
            Using stream As Stream = request.GetRequestStream()
                stream.Write(content, 0, content.Length)
            End Using
            Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                Return response.StatusCode = FtpStatusCode.ClosingData OrElse response.StatusCode = FtpStatusCode.FileActionOK
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Pop-out"

    Public Sub ShowPopOutButton()
        btnPopOut.Visible = True
    End Sub
    Public Sub HidePopOutButton()
        btnPopOut.Visible = False
    End Sub

#End Region

End Class
