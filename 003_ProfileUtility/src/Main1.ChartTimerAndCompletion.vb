Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Threading
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Net.Http

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ' START all region in main.vb
#Region "Main Methods"

    Private Sub UpdateTrackbarForFrozenState()
        Try
            Dim SeriesIndex As Integer = CInt(Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph))

            ' Return early if we don't find an appropriate series
            If SeriesIndex = -1 Then Return

            ' Only continue if chart has data points and valid series
            If SeriesIndex <> -1 AndAlso Chart1.Series(SeriesIndex).Points.Count > 0 Then
                ' Update trackbar maximum length
                If DoubleTrackBar1.Maximum < Chart1.Series(SeriesIndex).Points.Count Then
                    ' The maximum only grows here. Frozen data never shrinks the trackbar range.
                    DoubleTrackBar1.Maximum = Chart1.Series(SeriesIndex).Points.Count
                End If

                ' Get current chart view position and sync trackbar
                Try
                    ' Use the direct minimum and maximum values which represent the visible portion
                    Dim visibleStart As Double = Chart1.ChartAreas(0).AxisX.Minimum
                    ' Minimum and Maximum are NaN while the axis scales automatically, and then
                    ' the trackbar is left as it is.
                    Dim visibleEnd As Double = Chart1.ChartAreas(0).AxisX.Maximum

                    ' Only update if values are valid
                    If Not Double.IsNaN(visibleStart) AndAlso Not Double.IsNaN(visibleEnd) Then
                        ' Set trackbar position without moving chart
                        DoubleTrackBar1.ValueLeft = Math.Max(0, CInt(visibleStart))
                        ' CInt rounds to the nearest integer, with halves going to even. The right
                        ' value is clamped so it never exceeds the trackbar maximum.
                        DoubleTrackBar1.ValueRight = Math.Min(DoubleTrackBar1.Maximum, CInt(visibleEnd))
                    End If
                Catch ex As Exception
                    ' If there's any issue, just use default values without affecting chart
                    DoubleTrackBar1.ValueLeft = 0
                    ' The fallback selects the whole range.
                    DoubleTrackBar1.ValueRight = DoubleTrackBar1.Maximum
                End Try
            End If
        Catch ex As Exception
            ' Rare error - can log this if needed
        End Try
    End Sub

    Public Sub StartChart()
        Try
            ' Reset frozen state when starting chart
            IsChartFrozen = False
            ' Both flags must be cleared, or IsChartReadyForData keeps rejecting points.
            IsChartStopped = False
            IsChartPaused = False
            Chart1.Enabled = True

            ' Temporarily disable chart updates while clearing data for better performance
            Chart1.SuspendLayout()

            ' Clear all series data points without removing the series
            Chart1.Series("Zone 1").Points.Clear()
            ' Each name must match a series in Chart1. A failed lookup jumps to the outer Catch
            ' and skips every later step, including ResumeLayout.
            Chart1.Series("Zone 2").Points.Clear()
            Chart1.Series("Zone 3").Points.Clear()
            Chart1.Series("Zone 4").Points.Clear()
            Chart1.Series("Zone 5").Points.Clear()
            Chart1.Series("Zone 6").Points.Clear()

            ' Clear PID and other control series
            Chart1.Series("PID 1 Heat PWR").Points.Clear()
            Chart1.Series("PID 1 Cool PWR").Points.Clear()
            Chart1.Series("PID 2 Heat PWR").Points.Clear()
            Chart1.Series("PID 2 Cool PWR").Points.Clear()
            Chart1.Series("PID 3 Heat PWR").Points.Clear()
            Chart1.Series("PID 3 Cool PWR").Points.Clear()
            Chart1.Series("PID 4 Heat PWR").Points.Clear()
            Chart1.Series("PID 4 Cool PWR").Points.Clear()

            ' Clear 2 Setpoint and other trend and batch series
            Chart1.Series("Limit 1").Points.Clear()
            Chart1.Series("Limit 2").Points.Clear()
            Chart1.Series("Current Setpoint").Points.Clear()
            Chart1.Series("PID 1 Setpoint").Points.Clear()
            Chart1.Series("PID 2 Setpoint").Points.Clear()
            Chart1.Series("PID 3 Setpoint").Points.Clear()
            Chart1.Series("PID 4 Setpoint").Points.Clear()

            Chart1.Series("High Band").Points.Clear()
            Chart1.Series("Low Band").Points.Clear()

            ' Reset SP2,HB2,LB2 Series to be Empty
            Chart1.Series("Current Setpoint 2").Points.Clear()
            Chart1.Series("High Band 2").Points.Clear()
            Chart1.Series("Low Band 2").Points.Clear()

            ' Clear PID Current setpoint series if they exist
            Chart1.Series("PID 1 Current SP").Points.Clear()
            Chart1.Series("PID 2 Current SP").Points.Clear()
            Chart1.Series("PID 3 Current SP").Points.Clear()
            Chart1.Series("PID 4 Current SP").Points.Clear()


            ' Clear batch analog data series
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

            ' Clear the data point storage
            If BufferedDataPoints IsNot Nothing Then BufferedDataPoints.Clear()
            DataPointTimes.Clear()
            ' The index restarts with the cleared buffers so new points count from zero.
            DataPointIndex = 0

            ' Configure X axis properly to avoid scaling issues
            With Chart1.ChartAreas(0)
                ' NaN for Maximum lets the chart size the axis to the data.
                .AxisX.Minimum = 0
                ' Set maximum to NaN so the axis maximum is calculated automatically.
                .AxisX.Maximum = Double.NaN

                ' Set appropriate zoomable settings based on mode
                If GraphMode = 0 Then
                    ' Trend mode - no zoom needed as data is always fully visible
                    .AxisX.ScaleView.Zoomable = False
                    ' In trend mode the 450-point window always fits, so there is nothing to
                    ' scroll.
                    .AxisX.ScrollBar.Enabled = False
                Else
                    ' Batch mode - enable zoom and scrollbar
                    .AxisX.ScaleView.Zoomable = True
                    .AxisX.ScrollBar.Enabled = True
                End If

                ' Maintain Y axis zoom and scroll settings
                .AxisY.ScaleView.Zoomable = True
                .AxisY.ScrollBar.Enabled = True

                .AxisX.MinorTickMark.Enabled = True
                .AxisY.MinorTickMark.Enabled = True
            End With

            Try
                ' Errors here are swallowed, so the buttons and trackbar below are still enabled.
                ManageDataPointMemory()

                UpdateChartTimeSampleRate()

                ConfigureChartAndXAxis(False)

            Catch ex As Exception
                ' Error handling only
            End Try

            ' Enable pause and play buttons
            If GraphStatLbl IsNot Nothing Then
                ' Only trend mode sets the label. In batch mode the previous text and back colour
                ' stay.
                If GraphMode = 0 Then
                    GraphStatLbl.Text = "Trending"
                    GraphStatLbl.BackColor = Color.Lime
                End If
                GraphStatLbl.ForeColor = Color.Black
            End If
            If PauseBtn IsNot Nothing Then
                PauseBtn.Enabled = True
                PauseBtn.Show()
            End If
            If PlayBtn IsNot Nothing Then
                PlayBtn.Enabled = True
                ' Pause shown and Play hidden marks the chart as running.
                PlayBtn.Hide()
            End If

            ' Configure forward/rewind buttons based on mode
            If ForwardButton IsNot Nothing Then
                ForwardButton.Enabled = (GraphMode <> 0) ' Disable in Trend mode
            End If
            If RewindButton IsNot Nothing Then
                RewindButton.Enabled = (GraphMode <> 0) ' Disable in Trend mode
            End If
            If DoubleTrackBar1 IsNot Nothing Then
                DoubleTrackBar1.Enabled = True
            End If

            ' Initialize DoubleTrackBar with a default range
            Try
                ResetTrackbarToFullRange()
            Catch ex As Exception
                ' Ignore trackbar initialization errors
            End Try

            ' Re-enable layout and force chart to update
            Chart1.ResumeLayout(True)
            ' Update paints at once instead of waiting for the next paint message.
            Chart1.Invalidate()
            Chart1.Update()
        Catch ex As Exception
            ' Ignore chart start errors
        End Try
    End Sub
    ''' <summary>
    ''' Checks if the chart is ready to receive new data points
    ''' </summary>
    ''' <returns>True if chart is ready for data, False otherwise</returns>
    Public Function IsChartReadyForData() As Boolean
        ' Only check if chart is frozen or stopped, not paused
        Return Not IsChartFrozen AndAlso Not IsChartStopped
    End Function

    ''' <summary>
    ''' Safely adds a data point to the chart after verifying the chart is not frozen
    ''' </summary>
    ''' <param name="seriesName">Name of the chart series</param>
    ''' <param name="xValue">X value (timestamp)</param>
    ''' <param name="yValue">Y value</param>
    Public Sub SafeAddDataPoint(seriesName As String, xValue As Object, yValue As Double)
        Try
            ' Only add data if chart is ready for data (not frozen or stopped)
            If IsChartReadyForData() Then
                ' Add the point and strip data if needed
                Dim series As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series(seriesName)
                If series IsNot Nothing Then
                    series.Points.AddXY(xValue, yValue)

                    ' For Trend mode, maintain a rolling window of the last 450 points
                    If GraphMode = 0 AndAlso series.Points.Count > 450 Then
                        ' Only one point is removed per add. Example: 450 points, add one gives
                        ' 451, remove the oldest gives 450. A series already above 450 stays at
                        ' its length instead of shrinking. Batch mode is never trimmed here.
                        series.Points.RemoveAt(0) ' Remove oldest point when we exceed 450
                    End If
                End If
            End If
        Catch ex As Exception
            ' Ignore errors when adding data points
        End Try
    End Sub

    ''' <summary>
    ''' Immediately freeze the chart (used for emergency or programmatic freeze during batch end)
    ''' </summary>
    Public Sub EmergencyStopChart()
        Try
            ' Mark chart as stopped - no new data will be accepted
            IsChartFrozen = True
            ' StartChart clears both flags. IsChartPaused is left as it is, so a later resume
            ' keeps its paused state.
            IsChartStopped = True
            ' IsChartPaused remains unchanged
            Chart1.Enabled = False

            ' Update UI to show frozen/stopped state - only if properly initialized
            If GraphStatLbl IsNot Nothing Then
                GraphStatLbl.Text = "EMERGENCY STOP"
                GraphStatLbl.BackColor = Color.DarkRed
                GraphStatLbl.ForeColor = Color.White
            End If
        Catch ex As Exception
            ' Ignore emergency freeze errors
        End Try
    End Sub

    ''' <summary>
    ''' Returns the current chart status as a string
    ''' </summary>
    ''' <returns>Status string (FROZEN/STOPPED, PAUSED, TRENDING, or BATCH)</returns>
    Public Function GetChartStatus() As String
        Try
            ' Return the current chart status
            If IsChartFrozen OrElse IsChartStopped Then
                ' Frozen or stopped takes precedence over paused, and any GraphMode other than 0
                ' is reported as BATCH.
                Return "FROZEN/STOPPED"
            ElseIf IsChartPaused Then
                Return "PAUSED"
            ElseIf GraphMode = 0 Then
                Return "TRENDING"
            Else
                Return "BATCH"
            End If
        Catch
            Return "UNKNOWN"
        End Try
    End Function

    ''' <summary>
    ''' Processes completion of a profile, recording end time and statistics
    ''' </summary>
    Private Sub ProcessProfileCompletion()
        ' Runs only for an active profile, so a second call after ResetProfileFlags changes
        ' nothing.
        If ProfileRunFlag = True Then
            Dim CurrentDate As DateTime = DateTime.Now
            Dim TimeString As String = CurrentDate.ToString("HH:mm:ss")
            Dim MonthName As String = DateAndTime.MonthName(CurrentDate.Month, False)

            ' DayOfWeek prints its enum name, while MonthName follows the current culture. The
            ' text is weekday, month, day, year, then 24-hour time.
            RunEndTime = $"{CurrentDate.DayOfWeek}, {MonthName} {CurrentDate.Day}, {CurrentDate.Year}, {TimeString}"

            ' Set completion status based on profile type
            If StepTypeValue1.Text = "End" Then
                ' The step type reads "End" only when the profile ran to its last step. Anything
                ' else counts as terminated.
                ProfileCompleted = 1  ' End of Profile
            Else
                ProfileCompleted = 2  ' Terminated
            End If

            ' Show the stop time in batch mode or when the trend does not keep running
            If GraphMode = 1 Or SetupInfoTemp.TrendRunFlag = False Then
                StopTimeValue.Text = Format(DateTime.Now, DataLogSettingsTemp.DateFormat & " HH:mm:ss")
                StopTimeValue.Visible = True
                TrendStopLbl.Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Resets profile-related flags after completion
    ''' </summary>
    Private Sub ResetProfileFlags()
        ProfileRunFlag = False
        PausedFlag = False
        WaitEventLbl.Visible = False
    End Sub

    ''' <summary>
    ''' Handles profile joining logic when profile completes
    ''' </summary>
    Private Sub HandleJoinedProfiles()
        ' Cleared first so it is False on every early return. HandlePostCompletionActions reads it
        ' afterwards.
        JoinProfileStart = False

        ' Skip if there's no need to join profiles
        If Not (SetupInfoTemp.JoinProfileCkBx AndAlso ProfileRunFlag AndAlso StepTypeValue1.Text = "End") Then
            Return
        End If

        For i As Integer = 0 To JoinedProfiles.Count - 1
            ' The last entry has no successor. If the current profile is last, no join starts and
            ' the UI is reset.
            If i = JoinedProfiles.Count - 1 Then Exit For

            ' The first matching entry wins if a name appears twice. This needs a selected item in
            ' ProfileCmBx.
            If ProfileCmBx.SelectedItem.ToString = JoinedProfiles(i).TrimEnd Then
                NextProfile = JoinedProfiles(i + 1).TrimEnd
                JoinProfileStart = True
                Exit For
            End If
        Next

        ' Reset UI if not joining profiles
        If Not JoinProfileStart Then
            ResetUIForCompletedSequence()
        End If
    End Sub

    ''' <summary>
    ''' Resets UI elements for a completed profile sequence
    ''' </summary>
    Private Sub ResetUIForCompletedSequence()
        PauseBtn.Hide()
        PlayBtn.Show()

        ButtonStartProfile.Text = "START"
        ButtonStartProfile.ForeColor = Color.ForestGreen
        ButtonPauseProfile.Visible = False
        ButtonPauseProfile.Text = "PAUSE"

        BatchGrpBx.Visible = False
        CalenderLbl.Text = ""

        GraphStatLbl.Text = "Paused"
        GraphStatLbl.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Updates setpoint labels after ramping completes
    ''' </summary>
    Private Sub UpdateSetpointLabelsAfterCompletion()
        If RampEnabled1 Then
            ' Replace changes every occurrence. Repeat calls do nothing because "Target SP" no
            ' longer contains "Setpoint".
            SPLbl1.Text = SPLbl1.Text.Replace("Setpoint", "Target SP")
            SetupGraph.SPLabel1.Text = SetupGraph.SPLabel1.Text.Replace("Setpoint", "Target SP")
        End If

        If RampEnabled2 Then
            SPLbl2.Text = SPLbl2.Text.Replace("Setpoint", "Target SP")
            SetupGraph.SPLabel2.Text = SetupGraph.SPLabel2.Text.Replace("Setpoint", "Target SP")
        End If
    End Sub

    ''' <summary>
    ''' Resets the display color of profile lines between profile adjustment windows and the main form
    ''' </summary>
    Private Sub ResetProfileDisplayColors()
        ' Reset profile display between the profile adjustment windows and this form.
        Dim SetProfileNm As String = NameOf(Profile1)
        Dim NmExists As Boolean = False

        For Each ProfileForm As Form In Application.OpenForms
            If ProfileForm.Name = SetProfileNm Then
                NmExists = True
                Exit For
            End If
        Next

        ' The count check keeps Profile1 indexes in range. Profile2 is not checked, so a shorter
        ' Profile2 ends the loop in the Catch with earlier points already recoloured.
        If NmExists AndAlso Profile1.Chart1.Series("Profile1").Points.Count >= ProfileEndCount Then
            ' Reset locations of points on profile lines in the adjustment windows
            Try
                For m = 0 To ProfileEndCount - 1
                    Profile1.Chart1.Series("Profile1").Points(m).Color = Color.Gray
                    Profile1.Chart1.Series("Profile2").Points(m).Color = Color.DodgerBlue
                Next
            Catch ex As Exception
                ' Ignore profile color reset errors
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets step information displayed on the UI
    ''' </summary>
    Private Sub ResetStepInformation()
        StepNumber.Text = "0"
        StepTimeRemainLbl.Text = "00:00:00"
        TotalTimeRaimLbl.Text = "00:00:--"
    End Sub

    ''' <summary>
    ''' Handles post-completion actions based on profile status
    ''' </summary>
    ''' <param name="status">Profile status (TERMINATED, COMPLETED, OFF, etc.)</param>
    Private Sub HandlePostCompletionActions(status As String)
        ' Nothing below runs while a joined profile is about to start, so logging shutdown,
        ' uploads and freezing wait for the last profile in the chain.
        If Not JoinProfileStart Then
            ' Update UI for profile end
            GraphStatLbl.Text = "Profile End"
            GraphStatLbl.BackColor = Color.Yellow
            ' The text and the report are asked for once, for a run seen here that ended (ProcessProfileCompletion
            ' sets ProfileCompleted only while ProfileRunFlag is set), not for a station that shows an end state at start.
            If ProfileCompleted > 0 AndAlso Cell1.ProfileButton.Text = "Text Profile End ON" Then GlobalVariables.SMSFlag = 3 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1

            ' Log profile completion if it was completed
            If DataTimer.Enabled = True Then
                ' TERMINATED gets no note, and no note is written when DataTimer is off.
                If status = "COMPLETED" OrElse status = "OFF" Then
                    AddUser.Note("Profile Completed", Me, ViewData, DataLogSetup, DataLogSettingsTemp)

                    ' Reset paused flag
                    PausedFlag = False
                End If
            End If

            ' Handle data logging OFF
            HandleDataLoggingShutdown()

            ' Handle FTP upload
            HandleFTPUpload()

            ' The report PDF is written on the next chart tick when the automatic report is on
            If ProfileCompleted > 0 Then ConfigureAutoReportStatus() : ReportGoFlag = MainStartup.SavePDFFlag : ProfileCompleted = 0

            ' Handle graph mode specific actions
            HandleGraphModeActions(status)

            ' Handle database upload
            HandleDatabaseUpload()

            ' Handle Trend freeze logic
            HandleTrendFreezing()
        End If
    End Sub

    ''' <summary>
    ''' Handles data logging shutdown at profile end
    ''' </summary>
    Private Sub HandleDataLoggingShutdown()
        ' Logging counts as on if either the text or the green colour says so.
        If DataLogSettingsTemp.DataLogProfCkBx AndAlso (EnableLbl.Text.Contains("ON") OrElse EnableLbl.ForeColor = Color.Green) Then
            ' The log ends as End Data Log ends it (timer stopped, end markers, encryption into
            ' the log's file) before the upload and the report.
            ViewData.FileLbl.Text = DataLogFile
            If DataTimer.Enabled Then ViewData.EndDataLog(Me, SetupInfoTemp, DataLogSetup, DataLogSettingsTemp)
            EnableLbl.Text = "OFF"
            EnableLbl.ForeColor = Color.Gray
            EnableLbl.BackColor = Color.Transparent
            ' Only the file name is kept, not the folder.
            DataFile = Path.GetFileName(DataLogFile)
            DataLogOffPxBx.Visible = True
            DataLogPxBx.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles FTP upload of log files
    ''' </summary>
    Private Sub HandleFTPUpload()
        If DataLogSettingsTemp.FTPChkBx Then
            Try
                ' Backslashes become forward slashes for the FTP path.
                Dim ftpSite As String = MainStartup.Menus.FTPSite.Replace("\", "/")
                Dim ftpUserName As String = MainStartup.Menus.FTPUserName
                Dim ftpPassword As String = Decrypt.EncryptText(MainStartup.Menus.FTPPW)

                Dim res = UploadFTPFiles(ftpSite, ftpUserName, ftpPassword, DataLogFile, False)
                If Not res Then
                    ' MessageBox.Show is modal, so the graph, database and freeze steps that
                    ' follow wait until it is dismissed.
                    MessageBox.Show("FTP Upload Failed after Profile Ended!")
                End If
            Catch ex As Exception
                MessageBox.Show("FTP Upload Error: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handles graph mode-specific post-completion actions
    ''' </summary>
    ''' <param name="status">Profile status</param>
    Private Sub HandleGraphModeActions(status As String)
        ' Other statuses leave the buttons unchanged.
        If {"TERMINATED", "COMPLETED", "OFF", "IDLE"}.Contains(status) Then
            If GraphMode = 0 Then
                ' Trending mode
                PauseBtn.Enabled = True
                PauseBtn.Show()
                PlayBtn.Hide()
                PausedFlag = False
                BatchGrpBx.Visible = False
                GraphStatLbl.Text = "Trending"
                GraphStatLbl.BackColor = Color.Lime
            ElseIf GraphMode = 1 Then
                ' Batch mode
                PlayBtn.Enabled = False
                PausedFlag = False
                BatchGrpBx.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles uploading data to the database
    ''' </summary>
    Private Sub HandleDatabaseUpload()
        ' The database upload runs only in trend mode.
        If DataLogSettingsTemp.DBCkBx AndAlso GraphMode = 0 Then
            Try
                ' Check if Database form is already open
                Dim IsDatabaseOpen As Boolean = False
                For Each form In My.Application.OpenForms
                    If form.Name = Database.Name Then
                        IsDatabaseOpen = True
                        Exit For
                    End If
                Next

                ' Show form and upload data if auto DB save is enabled
                SQLFlag = True

                If IsDatabaseOpen Then
                    ' If form was already open, just click the upload button
                    Database.Show()
                    Database.UpLoadBtn.PerformClick()
                    Database.Hide()
                Else
                    ' If we opened the form, show it, click the button, then hide it
                    Database.Show()
                    Database.UpLoadBtn.PerformClick()
                    Database.Hide()
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handles trend freezing at profile end
    ''' </summary>
    Private Sub HandleTrendFreezing()
        ' Freeze only when the trend is not set to keep running, no join is pending, and the
        ' status text is Completed or End.
        If Not SetupInfoTemp.TrendRunFlag AndAlso Not JoinProfileStart AndAlso
       (ProfileStatusValue1.Text = "Completed" OrElse ProfileStatusValue1.Text = "End") Then

            ConfigureFrozenTrend()
        Else
            ConfigureContinuousTrend()
        End If
    End Sub

    ''' <summary>
    ''' Configures chart for frozen trend at profile end
    ''' </summary>
    Public Sub ConfigureFrozenTrend()
        ' Set value tooltips for the first four series
        For i As Integer = 0 To 3
            ' This guards charts with fewer than four series.
            If i < Chart1.Series.Count Then
                ' Shows the point's Y value with one decimal place.
                Chart1.Series(i).ToolTip = "#VALY{0.0}"
            End If
        Next

        ' Update UI
        StopTimeValue.Text = Format(DateTime.Now, DataLogSettingsTemp.DateFormat & " HH:mm:ss")
        StopTimeValue.Visible = True
        TrendStopLbl.Visible = True

        TrendControlGrpBx.Visible = True

        PlayBtn.Show()
        PlayBtn.Enabled = False
        PauseBtn.Hide()

        GraphStatLbl.Text = "Paused"
        GraphStatLbl.BackColor = Color.Yellow

        ' The scrollbar lets the user browse the frozen data.
        Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
        Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        GraphStopFlag = False
    End Sub

    ''' <summary>
    ''' Configures chart for continuous trend
    ''' </summary>
    Private Sub ConfigureContinuousTrend()
        If GraphMode = 0 Then
            StopTimeValue.Visible = False
            TrendStopLbl.Visible = True
        End If
    End Sub
#End Region

    ' Chart Timer Dispatches Updates Based on Profile and Step State
#Region "Chart Related Timer Methods"  ' Handles Updating Chart when Logging to CSV 
    Public Sub ChartTimer_Tick(sender As Object, e As EventArgs) Handles ChartTimer.Tick
        ' To avoid re-entrant issues on the UI thread
        If Monitor.TryEnter(locObj3) Then
            Try
                ' Check InvokeRequired first to avoid unnecessary overhead
                If Me.InvokeRequired Then
                    ' Use BeginInvoke for non-blocking UI updates
                    Me.BeginInvoke(New MethodInvoker(AddressOf SafeTimerTick))
                Else
                    SafeTimerTick()
                End If
            Catch ex As Exception
                ' Silent exception - don't log via AddUser here as it might be causing recursion issues
            Finally
                Monitor.Exit(locObj3)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Updates UI states based on profile status
    ''' </summary>
    Private Sub UpdateUIStates(profileStatus As String)
        ' Only "Running" changes the buttons. Other statuses leave them as they are.
        Try
            ' Update Start/Stop button text and color
            If profileStatus = "Running" Then

                ' Update UI
                ButtonStartProfile.Text = "STOP"
                ButtonStartProfile.ForeColor = Color.DarkRed
                ButtonPauseProfile.Visible = True
                ButtonPauseProfile.Text = "PAUSE"

            End If

        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Processes run state changes from remote commands
    ''' </summary>
    Private Sub ProcessRunStateChanges(profileStatus As String)
        Try
            ' Update LastRunState when the run state is unchanged or a channel is set
            If RunState = LastRunState OrElse SetupInfoTemp.F4ChannelNumber <> 0 Then
                UpdateLastRunState()
            End If

            ' Handle remote commands
            Select Case RunState
                Case 1 ' Remote Start
                    ' The start button toggles between START and STOP, so clicking it while
                    ' running would stop the profile. The click is sent only when not already
                    ' running.
                    If profileStatus <> "Running" Then
                        SafeButtonClick(ButtonStartProfile)
                        LastRunState = 1
                    End If

                ' States 2, 4 and 6 are only recorded, with no button action.
                Case 2, 4, 6 ' Record state only
                    LastRunState = RunState

                Case 3 ' Remote Pause
                    ' Pause is sent only when not already paused, so a repeated command does not
                    ' toggle it back.
                    If profileStatus <> "Paused" Then
                        SafeButtonClick(ButtonPauseProfile)
                        LastRunState = 3
                        RemotePauseFlag = True
                    End If

                Case 5 ' Remote Stop
                    ' Stop reuses the start button, so it is clicked only while running. Otherwise
                    ' the click would start a run.
                    If profileStatus = "Running" Then
                        ' The flag is set before the click, so it is already set when the click
                        ' handler runs. PerformClick runs that handler synchronously.
                        RemoteStopFlag = True
                        SafeButtonClick(ButtonStartProfile)
                        LastRunState = 5
                    End If
            End Select

            ' Initialize the graph when running without a remote start
            If LastRunState <> 1 AndAlso profileStatus = "Running" Then
                InitializeGraph(profileStatus, Chart1.ChartAreas(0), Chart1)
            End If

        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Safely clicks a button from any thread
    ''' </summary>
    ''' <param name="button">Button to click</param>
    Private Sub SafeButtonClick(button As Button)
        Try
            If button IsNot Nothing Then
                If InvokeRequired Then
                    ' Invoke blocks the calling thread until the click handler has finished on the
                    ' UI thread.
                    Me.Invoke(New MethodInvoker(Sub() button.PerformClick()))
                Else
                    button.PerformClick()
                End If
            End If
        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Performs various chart operations (remove points, sample time, axis modifications, series visibility)
    ''' </summary>
    Private Sub UpdateChartOperations(SeriesCount As Integer, chartAreas As DataVisualization.Charting.ChartArea, profileStatus As String)
        ' The order matters. Memory is trimmed before the sample rate, bands and axis are computed
        ' from the remaining points.
        Try
            ' Remove data points based on a maximum limit (to prevent memory issues)
            ManageDataPointMemory()

            ' Update Y-axis values based on the defined maximum sampling rate
            UpdateChartTimeSampleRate()

            ' Update tolerance bands for series based on setpoints and process settings
            UpdateToleranceBands(SeriesCount, chartAreas, profileStatus)

            ' Configure chart X-axis (trending mode length)
            ConfigureChartAndXAxis(False)

            ' Update X-axis labels (time formatting)
            UpdateXAxisLabels()

        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Processes auto-save functionality for Main1
    ''' </summary>
    Private Sub ProcessAutoSave()
        Try
            ' The count restarts whenever auto-save is off or the status is not Running, so a
            ' pause starts the interval over.
            If SetupInfoTemp.AutoSave = True And ProfileStatusValue1.Text = "Running" Then
                ' The interval is in milliseconds, so a 500 ms timer adds 0.5 s per tick.
                AutoSaveElapsedTime += ChartTimer.Interval / 1000
                Dim AutoSaveIntervalValueInSecs As Double = 0
                ' AutoSaveTime values other than 0, 1 and 3 leave the interval at 0, so any
                ' elapsed time sets SummarySaveFlag.
                Select Case SetupInfoTemp.AutoSaveTime
                    Case 0
                        AutoSaveIntervalValueInSecs = SetupInfoTemp.AutoSaveFreq * 60 ' Minutes
                    Case 1
                        AutoSaveIntervalValueInSecs = SetupInfoTemp.AutoSaveFreq * 60 * 60 ' Hours
                    Case 3
                        AutoSaveIntervalValueInSecs = SetupInfoTemp.AutoSaveFreq * 60 * 60 * 24 ' Days
                End Select
                ' The counter is not reset when the flag is set. Example: AutoSaveFreq 5 with
                ' AutoSaveTime 0 gives 300 s, and with 1000 ms ticks the flag is first set on tick
                ' 301.
                If AutoSaveElapsedTime > AutoSaveIntervalValueInSecs Then
                    SummarySaveFlag = True
                End If
            Else
                ' Not saving - reset counter
                AutoSaveElapsedTime = 0
            End If
        Catch ex As Exception
            ' Silent exception handling - do not log to avoid recursion
        End Try
    End Sub

#End Region

    ' END all region in main.vb

End Class
