Imports System.IO
Imports System.Net.Http
Imports System.Windows.Forms.DataVisualization.Charting
Imports Nancy.TinyIoc

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    '**********************************************************************************
    '*   ButtonPauseProfile_click Procedure:
    '*       Toggles between PAUSE and RESUME for profile execution.
    '*       Includes audit logging, controller communication, and login checks.
    '**********************************************************************************
    Private Sub ButtonPauseProfile_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonPauseProfile.Click

        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim PauseResult As DialogResult

        Try

            If ButtonPauseProfile.Text = "PAUSE" Then
                ' Confirmation is asked only for a local pause with StopNumber 0. Otherwise
                ' RemotePauseFlag is cleared and PauseResult keeps its default, which is not Yes,
                ' so the next check passes only through StopNumber <> 0.
                If RemotePauseFlag = False And MainStartup.StopNumber = 0 Then
                    PauseResult = MessageBox.Show("Are you sure you want to pause the Profile?", "Pause Profile", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Else
                    RemotePauseFlag = False
                End If

                If (PauseResult = Windows.Forms.DialogResult.Yes And ProfileStatusValue1.Text = "Running") Or MainStartup.StopNumber <> 0 Then
                    If MainStartup.Menus.ReAuthenticationCkBx = True Then
                        Login1.ShowDialog()     'Need this line to render dialog box
                    End If
                    ' Or evaluates every operand, so Login1.DialogResult is read even when the
                    ' dialog was not shown. LastRunState = 1 skips the "Running" text test below.
                    If (Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                        ' Send Stop command
                        If ProfileStatusValue1.Text = "Running" Or LastRunState = 1 Then
                            ' The profile name is read before the command is sent; the audit entry
                            ' is written only after the controller write succeeds. With no profile
                            ' selected, SelectedItem is Nothing, and the exception ends the handler
                            ' in the Catch.
                            Dim PausedProfileName As String = ProfileCmBx.SelectedItem.ToString.Trim
                            ' Channel routing: 0 writes 146 to 16566; 1–3 write 1 to F4HoldAddr;
                            ' only 10 falls in the next range and writes 146 to 4360 + RuiOffset;
                            ' every other number, including 4–9 and 11 and up, takes the PM610
                            ' path and writes 1 to register 15.
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 16566, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 146
                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, Address.F4HoldAddr, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 1
                            ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4360 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)  'HOLD
                                ComPort.Register(0, 0) = 146
                            Else ' PM610 
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 15, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 1
                            End If
                            ComPort.UpdateOnce(0)

                            ' A failed exchange only shows a message; the audit entry and user
                            ' note are added only on success.
                            If WaitFor.F4CommOK(ComPort) <> True Then
                                MessageBox.Show("Profile Pause Error")
                            Else
                                AddAudit.Controller(Me, "NA", "NA", "Profile " & PausedProfileName & " Paused", SetupInfoTemp, DataLogSettingsTemp)
                                If DataTimer.Enabled = True Then
                                    AddUser.Note("Profile Paused by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                                End If
                            End If
                        Else
                            MessageBox.Show("Profile is not currently running, Pause action aborted")
                        End If
                        ' Login1 is disposed on every confirmed path, even when re-authentication
                        ' is off and it was never shown.
                        Login1.Dispose()
                    Else
                        MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                        Login1.Dispose()
                    End If
                End If

            ElseIf ButtonPauseProfile.Text = "RESUME" Then

                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()     'Need this line to render dialog box
                End If
                If (Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag) Or MainStartup.Menus.ReAuthenticationCkBx = False Then

                    ' The comparison is case-sensitive, unlike the status handler, which
                    ' uppercases the text.
                    If ProfileStatusValue1.Text = "Paused" Then
                        ' With no selection, the first profile is selected so the audit text has a
                        ' name. This changes the visible combo box selection.
                        If Not ProfileCmBx.SelectedIndex = -1 Then
                            AddAudit.Controller(Me, "NA", "NA", "Profile " & ProfileCmBx.SelectedItem.ToString.Trim & " Resumed", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ProfileCmBx.SelectedIndex = 0
                            AddAudit.Controller(Me, "NA", "NA", "Profile " & ProfileCmBx.SelectedItem.ToString.Trim & " Resumed", SetupInfoTemp, DataLogSettingsTemp)
                        End If

                        ' Resume mirrors the pause branch. Channel 0 writes 147 to 16564, channel
                        ' 10 writes 147 to the same RUI address that pause sets to 146, and PM610
                        ' writes 0 to register 15 where pause wrote 1.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 16564, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = 147
                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, Address.F4ResumeAddr, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = 1
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4360 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0) 'HOLD
                            ComPort.Register(0, 0) = 147
                        Else ' PM610 
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 15, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = 0
                        End If
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) <> True Then
                            MessageBox.Show("Profile Resume Error, Try again")
                        End If

                        If DataTimer.Enabled = True Then
                            AddUser.Note("Profile Resumed by User", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                        End If
                    Else
                        MessageBox.Show("Profile is not paused, Resume action is aborted")
                    End If
                    Login1.Dispose()
                Else
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error processing profile pause/resume: " & ex.Message)
        End Try
    End Sub

    '**********************************************************************************
    '* ProfileStatusValue1_TextChanged Procedure:
    '*   Handles profile status changes and updates UI accordingly.
    '*   Coordinates status changes with appropriate UI updates and system state.
    '*   This procedure is the main entry point for handling profile status changes.
    '*   It ensures that the UI is updated correctly based on the new status.
    '*   The procedure also manages the data logging state and ensures that
    '*   the graph and data tables are updated as necessary.
    '**********************************************************************************
    Private Sub ProfileStatusValue1_TextChanged(sender As Object, e As EventArgs) Handles ProfileStatusValue1.TextChanged
        Try
            ' Status changes raised before the control has loaded are ignored.
            If Not Isloaded Then Exit Sub

            SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Dim ProfileStatusStr As String = ProfileStatusValue1.Text

            ' Update UI button text and colors based on status
            UpdateUIButtonsForStatus(ProfileStatusStr)

            ' Determine actual profile status from controller
            Dim controllerStatus = GetControllerProfileStatus()

            ' Handle status-specific logic
            Select Case ProfileStatusStr.ToUpper
                ' The controller read above runs for every status text, including CALENDAR, which
                ' has no case here and only affects the buttons.
                Case "RUNNING"
                    HandleRunningStatus(controllerStatus)
                Case "PAUSED"
                    HandlePausedStatus()
                Case "COMPLETED", "TERMINATED", "OFF", "IDLE"
                    HandleCompletedStatus(controllerStatus)
            End Select

        Catch ex As Exception
            MessageBox.Show("Error processing profile status change: " & ex.Message)
        End Try
    End Sub

    '*********************************************************************************
    '* Sub UpdateUIButtonsForStatus
    '* Updates the UI buttons based on the current profile status.
    '* - status: The current status string (e.g., "RUNNING", "PAUSED")
    '*********************************************************************************
    Private Sub UpdateUIButtonsForStatus(status As String)
        ' Any status not listed, empty included, shows START and hides pause. The pause text is
        ' reset so it reappears as PAUSE.
        Select Case status.ToUpper
            Case "RUNNING", "CALENDAR"
                ButtonStartProfile.Text = "STOP"
                ButtonStartProfile.ForeColor = Color.DarkRed
                ButtonPauseProfile.Visible = True
                ButtonPauseProfile.Text = "PAUSE"
            Case "PAUSED"
                ButtonStartProfile.Text = "STOP"
                ButtonStartProfile.ForeColor = Color.DarkRed
                ButtonPauseProfile.Visible = True
                ButtonPauseProfile.Text = "RESUME"
            Case Else
                ButtonStartProfile.Text = "START"
                ButtonStartProfile.ForeColor = Color.ForestGreen
                ButtonPauseProfile.Visible = False
                ButtonPauseProfile.Text = "PAUSE"
        End Select
    End Sub

    ''' <summary>
    ''' Retrieves the current profile status from the controller.
    ''' </summary>
    ''' <returns>A structure representing the controller's status.</returns>
    Private Function GetControllerProfileStatus() As ControllerStatusInfo

        ' StepType is always 5 from this function, so SetupDataLoggingForRunning takes its
        ' non-zero branch whenever CommunicationOK is True. ProfileStatus 0 and CommunicationOK
        ' True are also what every channel outside 1–8 and 20 gets back.
        Dim cntStat = New ControllerStatusInfo
        cntStat.ProfileStatus = 0
        cntStat.CommunicationOK = True
        cntStat.StepType = 5

        ' Only channels 1–8 read one holding register at 200. Channel 20 maps ProgramStatus text
        ' instead: Running 0, Paused 1, Completed 2, and any other text leaves 0.
        If Not SetupInfoTemp.F4ChannelNumber = 0 _
        AndAlso SetupInfoTemp.F4ChannelNumber < 9 Then

            Try
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 200, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)

                If WaitFor.F4CommOK(ComPort) Then
                    cntStat.ProfileStatus = ComPort.Register(0, 0)
                Else
                    cntStat.CommunicationOK = False
                End If

            Catch ex As Exception
                cntStat.CommunicationOK = False
            End Try

        ElseIf SetupInfoTemp.F4ChannelNumber = 20 Then

            Select Case modbusProcessor.DataModel.ProgramStatus
                Case "Running"
                    cntStat.ProfileStatus = 0
                Case "Paused"
                    cntStat.ProfileStatus = 1
                Case "Completed"
                    cntStat.ProfileStatus = 2
            End Select

        End If

        GetControllerProfileStatus = cntStat

    End Function

    ''' <summary>
    ''' Handles UI and logic for the Running profile status.
    ''' </summary>
    ''' <param name="controllerStatus">The current status structure.</param>
    Private Sub HandleRunningStatus(ByVal controllerStatus As ControllerStatusInfo)
        ' A new run (not a resume) starts its step summary anew.
        If Not ProfileRunFlag Then Reset.SummaryDataTable(Me)
        ProfileRunFlag = True
        ' Update graph controls
        TrendControlGrpBx.Visible = True
        PlayBtn.Hide()
        PlayBtn.Enabled = True
        PauseBtn.Show()
        GraphStatLbl.Text = "Trending"
        GraphStatLbl.BackColor = Color.Lime

        ' Setup data logging for running profile
        SetupDataLoggingForRunning(controllerStatus)
    End Sub

    ''' <summary>
    ''' Sets up data logging when profile is running.
    ''' </summary>
    ''' <param name="controllerStatus">The current status structure.</param>
    Private Sub SetupDataLoggingForRunning(ByVal controllerStatus As ControllerStatusInfo)
        ' Force the status for PM610 or RUI
        If SetupInfoTemp.F4ChannelNumber = 0 OrElse SetupInfoTemp.F4ChannelNumber > 9 Then
            ' Channel 0 and channels above 9 are forced to status 2, so for them only
            ' DataLogProfCkBx decides. Channels 1–8 need register 200 to read 2. Channel 9 is
            ' neither read nor forced, so it keeps 0 and exits at the check below.
            controllerStatus.ProfileStatus = 2
        End If

        If Not (DataLogSettingsTemp.DataLogProfCkBx AndAlso controllerStatus.ProfileStatus = 2) Then
            Exit Sub
        End If

        ' Handle step type setup
        If controllerStatus.StepType = 0 AndAlso controllerStatus.CommunicationOK Then
            ' Autostart step setup if no profile step is running
            AutoStartStep = True
        ElseIf Not controllerStatus.StepType = 0 AndAlso controllerStatus.CommunicationOK Then
            ' Resumed after pause or other event, set up data logging
            SetupDataLoggingFile()
            InitializeDataLogging()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the data logging file location and name.
    ''' </summary>
    Private Sub SetupDataLoggingFile()
        ' After a pause the prompt is skipped and the existing DataLogFile is reused. In that case
        ' this method does not clear PausedFlag.
        If DataLogSettingsTemp.PromptUserCkBx AndAlso Not PausedFlag Then
            ' Prompt user for filename
            DataLogUserValue.Visible = False
            ' A form that is already visible cannot be shown with ShowDialog, so it is hidden
            ' first.
            If DataLogUserValue.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Create filename based on user input
                Dim FilenameStr As String = If(DataLogSettingsTemp.EncryptCkBx, "_csv.encrypt", ".csv")
                ' Example: path "D:\Data", date part "X", user text "Run1" and encryption on give
                ' "D:\Data\X_Run1_csv.encrypt". Cancel leaves DataLogFile unchanged.
                DataLogFile = $"{DataLogSetup.DataLogPathLbl.Text}\{GetDate.Values(DataLogSettingsTemp, ControlMain, SetupInfoTemp)}_{MainStartup.UserValueText}{FilenameStr}"
                ViewData.FileLbl.Text = DataLogFile
            End If
            DataLogUserValue.Dispose()
            PausedFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Initializes data logging with a new file and clears displays.
    ''' </summary>
    Private Sub InitializeDataLogging()
        ViewData.FileLbl.Text = DataLogFile
        ' The DataSource is cleared first because a bound DataGridView refuses Rows.Clear.
        ViewData.DataViewerDGV.DataSource = Nothing
        ViewData.DataViewerDGV.Rows.Clear()
        ViewData.DataViewerDGV.Columns.Clear()

        If Not DataTimer.Enabled Then
            ' Create data file
            CreateDataFile.Save(DataLogSetup, Me, SetupInfoTemp, DataLogSettingsTemp)

            ' The header result sets EnableLbl to " ON " or " OFF ". StartDataTimer gates on that
            ' exact padded text, so this call must come before it.
            If Build.HeaderRow(Me, DataLogSettingsTemp, Alarm11, Limit, SetupInfoTemp, DataLogSetup) Then
                EnableDataLogging()
            Else
                DisableDataLogging()
            End If

            StartDataTimer()
            InitializeStepDataTracking()
        End If
    End Sub

    ''' <summary>
    ''' Enables data logging and updates UI.
    ''' </summary>
    Private Sub EnableDataLogging()
        EnableLbl.Text = " ON "
        EnableLbl.ForeColor = Color.Green
        EnableLbl.BackColor = Color.Transparent
        DataLogInit = True
        LastStep = False
        DataLogOffPxBx.Visible = False
        DataLogPxBx.Visible = True
        Database.SQLDataDGV.DataSource = SQLDataTable
    End Sub

    ''' <summary>
    ''' Disables data logging and updates UI.
    ''' </summary>
    Private Sub DisableDataLogging()
        EnableLbl.Text = " OFF "
        DataLogInit = False
        EnableLbl.ForeColor = Color.Gray
        EnableLbl.BackColor = Color.Transparent
        DataLogOffPxBx.Visible = True
        DataLogPxBx.Visible = False
    End Sub

    ''' <summary>
    ''' Starts the data log timer if conditions are met.
    ''' </summary>
    Private Sub StartDataTimer()
        If Not DataTimer.Enabled AndAlso
           Not String.IsNullOrEmpty(DataLogFile) AndAlso
           EnableLbl.Text = " ON " Then

            ' Set timer interval based on units
            Dim logIntervalValue As Double = If(DataLogSettingsTemp.LogIntervalValue <> "", DataLogSettingsTemp.LogIntervalValue, 0)
            ' Examples: 2 minutes gives 120000 ms and 1.5 hours gives 5400000 ms. Seconds of 4 or
            ' less, an empty or never-set value counting as 0, leave the previous Interval in place.
            ' A zero in minutes or hours gives Interval 0, which the Windows Forms Timer rejects.
            Select Case DataLogSettingsTemp.UnitsCmboBx
                Case 0 ' seconds
                    If logIntervalValue > 4 Then
                        DataTimer.Interval = logIntervalValue * 1000
                    End If
                Case 1 ' minutes
                    DataTimer.Interval = logIntervalValue * 1000 * 60
                Case 2 ' hours
                    DataTimer.Interval = logIntervalValue * 1000 * 60 * 60
            End Select

            ' Start the timer if we have meaningful data
            If DataRow.Length > 2 Then
                DataTimer.Enabled = True
            Else
                MessageBox.Show("Data Log Error, No Data Present! Data Logging is not enabled!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Initializes tracking variables for step data collection.
    ''' </summary>
    Private Sub InitializeStepDataTracking()
        SummaryStepData.Clear()
        StepDataPts = 0

        ' Initialize min/max values
        StepMaxOutPVError = -100000
        ' Min seeds at 100000 and max seeds at -100000, so the first sample replaces both while
        ' readings stay inside ±100000.
        StepMinOutPVError = 100000
        StepAvgDataError = 0
        StepStdDevError = 0
        PVStdDevError = 0
        StepMaxPVOuter = -100000
        StepMinPVOuter = 100000
        StepMinPVInner = 100000
        StepMaxPVInner = -100000
        StepMaxOutPVError2 = -100000
        StepMinOutPVError2 = 100000
        StepAvgDataError2 = 0
        StepStdDevError2 = 0
        StepMaxPVOuter2 = -100000
        StepMinPVOuter2 = 100000
        StepMaxPVInner2 = -100000
        StepMinPVInner2 = 100000

        ' Initialize profile-wide min/max values
        PVAvg = 0
        PVAvg2 = 0
        MaxPVOuter = -100000
        MinPVOuter = 100000
        MaxPVInner = -100000
        MinPVInner = 100000
        MaxPVOuter2 = -100000
        MinPVOuter2 = 100000
        MaxPVInner2 = -100000
        MinPVInner2 = 100000

        ' Reset current values
        PVOuterValue = 0
        PVError = 0
        PVData = 0
        PVOuterValue2 = 0
        PVError2 = 0
        PVData2 = 0
    End Sub

    ''' <summary>
    ''' Adds the row just logged to its profile step's row of SummaryStepData (the report's "Profile
    ''' Summary Data"): a new step number starts a new row. The step's process values of loop 1 and
    ''' their errors against its current set point are kept in PVRawData and StepRawData,
    ''' and the row holds their count, max, min, average and standard deviation, with the tolerance
    ''' band and the step's start and last time. A row whose values are not numbers is left out.
    ''' </summary>
    Friend Sub AddStepData()
        Dim PV, SP As Double
        If Not Double.TryParse(System.Text.RegularExpressions.Regex.Replace(ZoneValue1.Text, "[^\d.-]", ""), PV) OrElse
           Not Double.TryParse(System.Text.RegularExpressions.Regex.Replace(CurSPValue1.Text, "[^\d.-]", ""), SP) Then Exit Sub
        If SummaryStepData.Rows.Count = 0 OrElse StepNumber.Text <> StepCurrentNum Then
            StepCurrentNum = StepNumber.Text
            StepCurrentType = StepTypeValue1.Text
            StepStartTime = DateTime.Now
            StepDataPts = 0
            StepRawData = Nothing
            PVRawData = Nothing
            SummaryStepData.Rows.Add(CInt(Val(StepCurrentNum)), StepCurrentType)
        End If
        StepDataPts += 1
        ReDim Preserve StepRawData(StepDataPts - 1)
        ReDim Preserve PVRawData(StepDataPts - 1)
        StepRawData(StepDataPts - 1) = PV - SP
        PVRawData(StepDataPts - 1) = PV
        Dim Row As DataRow = SummaryStepData.Rows(SummaryStepData.Rows.Count - 1)
        Row("StepDataPts") = StepDataPts
        Row("StepMaxError") = StepRawData.Max()
        Row("StepMinError") = StepRawData.Min()
        Row("StepAvgError") = StepRawData.Average()
        Row("StepStdError") = StandardDeviation(StepRawData)
        Row("TolHigh") = If(SetupInfoTemp.BandHigh, DBNull.Value)
        Row("TolLow") = If(SetupInfoTemp.BandLow, DBNull.Value)
        Row("MaxPVOuter") = PVRawData.Max()
        Row("MinPVOuter") = PVRawData.Min()
        Row("StartTime") = StepStartTime
        Row("EndTime") = DateTime.Now
        Row("PVStdDev") = StandardDeviation(PVRawData)
        Row("TargetSP") = SP
        Row("PVAvg") = PVRawData.Average()
    End Sub

    ''' <summary>
    ''' Handles UI and logic for the Paused profile status.
    ''' </summary>
    Private Sub HandlePausedStatus()
        ' This flag makes SetupDataLoggingFile skip the filename prompt when the profile resumes.
        PausedFlag = True
        ButtonPauseProfile.Text = "RESUME"
    End Sub

    ''' <summary>
    ''' Handles UI and logic for the Completed/Off profile status.
    ''' </summary>
    ''' <param name="controllerStatus">The current status structure.</param>
    Private Sub HandleCompletedStatus(ByVal controllerStatus As ControllerStatusInfo)
        Dim profileStatus = ProfileStatusValue1.Text.ToUpper

        ' Double negation unpacked: completion runs only when the status is one of the four end
        ' states and the controller status is 0 (any channel but 20) or 2 (channel 20). A failed
        ' read leaves status 0, and channels 0, 9–19 and 21+ are never read, so for them the
        ' end-state text alone is enough.
        If Not (Not {"COMPLETED", "TERMINATED", "OFF", "IDLE"}.Contains(profileStatus) _
            Or (controllerStatus.ProfileStatus <> 0 _
            And SetupInfoTemp.F4ChannelNumber <> 20) _
            Or (Not controllerStatus.ProfileStatus = 2 _
            And SetupInfoTemp.F4ChannelNumber = 20)) Then

            ' Process completion
            ProcessProfileCompletion()

            ' Reset all flags one by one to ensure proper initialization
            ResetProfileFlags()

            ' Handle joined profiles
            HandleJoinedProfiles()

            ' Update setpoint labels
            UpdateSetpointLabelsAfterCompletion()

            ' Reset UI elements
            ResetProfileDisplayColors()
            ResetStepInformation()

            ' Handle post-completion actions
            HandlePostCompletionActions(profileStatus)

            ' Freeze chart if required
            If GraphMode = 1 Then
                FreezeChart()
            End If

            ' Update duration display
            UpdateDurationDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Freezes the chart, allowing zooming and panning without auto-scrolling.
    ''' </summary>
    Public Sub FreezeChart()
        Try
            ' Set flags to indicate chart is frozen and stopped
            IsChartFrozen = True
            IsChartStopped = True

            ' Ensure chart won't auto-update
            Chart1.SuspendLayout()

            ' Make sure chart is enabled for user interaction
            Chart1.Enabled = True

            ' Get reference to the chart area
            Dim chartArea As ChartArea = Chart1.ChartAreas(0)

            ' Get current axis ranges when freezing occurs
            Dim xMin As Double = chartArea.AxisX.Minimum
            Dim xMax As Double = chartArea.AxisX.Maximum
            Dim yMin As Double = chartArea.AxisY.Minimum
            Dim yMax As Double = chartArea.AxisY.Maximum

            ' Handle the case where min/max might be NaN
            If Double.IsNaN(xMin) OrElse Double.IsNaN(xMax) Then
                ' Axis Minimum and Maximum stay NaN while the chart auto-scales, so the X range is
                ' rebuilt from the point count. For example, 250 points gives 0 to 260.
                Dim index As Integer = Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph)

                If index <> -1 AndAlso Chart1.Series(index).Points.Count > 0 Then
                    ' Use available data points to set a reasonable range
                    xMin = 0
                    xMax = Chart1.Series(index).Points.Count + 10 ' Add some padding
                Else
                    ' Fallback to default range
                    xMin = 0
                    xMax = 100
                End If
            End If

            ' Explicitly set these values again
            chartArea.AxisX.Minimum = xMin
            chartArea.AxisX.Maximum = xMax

            ' Instead of fixed intervals, configure dynamic intervals that adapt on zoom
            ' This prevents label overlap when zoomed in too far
            chartArea.AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            chartArea.AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount

            ' Make sure zooming/panning is enabled
            chartArea.AxisX.ScaleView.Zoomable = True
            chartArea.AxisY.ScaleView.Zoomable = True

            ' Enable scrollbars for navigation
            chartArea.AxisX.ScrollBar.Enabled = True
            chartArea.AxisY.ScrollBar.Enabled = True
            chartArea.AxisX.ScrollBar.IsPositionedInside = True
            chartArea.AxisY.ScrollBar.IsPositionedInside = True

            ' Set minimum scroll size to prevent over-zooming
            chartArea.AxisX.ScaleView.SmallScrollMinSize = 1
            chartArea.AxisY.ScaleView.SmallScrollMinSize = 1

            ' Configure scrollbar appearance
            chartArea.AxisX.ScrollBar.BackColor = Color.LightGray
            chartArea.AxisY.ScrollBar.BackColor = Color.LightGray
            chartArea.AxisX.ScrollBar.ButtonColor = Color.Gray
            chartArea.AxisY.ScrollBar.ButtonColor = Color.Gray

            chartArea = Nothing

            ' Update UI to reflect frozen state
            If GraphStatLbl IsNot Nothing Then
                GraphStatLbl.Text = "IDLE: Waiting For Start"
                GraphStatLbl.BackColor = Color.White
                GraphStatLbl.ForeColor = Color.Navy
            End If

            ' Disable play/pause buttons since we're not in running mode
            If PauseBtn IsNot Nothing Then PauseBtn.Enabled = False
            If PlayBtn IsNot Nothing Then PlayBtn.Enabled = False
            If ForwardButton IsNot Nothing Then ForwardButton.Enabled = False
            If RewindButton IsNot Nothing Then RewindButton.Enabled = False

            ' Enable DoubleTrackBar for navigation in frozen chart
            If DoubleTrackBar1 IsNot Nothing Then
                DoubleTrackBar1.Enabled = True

                ' Update the trackbar to reflect the current chart view
                Try
                    ' A trackbar failure is ignored so the layout resume and redraw below still
                    ' run.
                    UpdateTrackbarForFrozenState()
                Catch
                End Try
            End If

            ' This pairs with SuspendLayout above. Invalidate followed by Update repaints
            ' immediately instead of waiting for the next paint message.
            Chart1.ResumeLayout(True)
            ConfigureChartYAxisFormat()
            Chart1.Invalidate()
            Chart1.Update()
        Catch ex As Exception
        End Try

    End Sub

End Class
