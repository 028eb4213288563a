' Finishes preparing a controller profile panel and handles starting a profile from it. The
' Configure and Load helpers read controller data over ComPort, set up labels, the data-log timer,
' batch data, the profile list and the chart axes, and PerformFinalUIUpdates shows the panel once
' they are done. SetupInfoTemp is the shared settings record, and its F4ChannelNumber picks which
' controller path each helper takes. The start button checks the profile status text, then
' validates and re-authenticates before it runs a fixed series of graph, batch, controller and
' chart steps.
Imports AxMBAXPLib
Imports Profile.Utility.GlobalVar.ConfigurationModule
Imports Profile.Utility.Log4_Net.Log4NetConfig
Imports System.Security
Imports System.Linq.Expressions
Imports System.IO
Imports Microsoft.SqlServer.Server
Imports Profile.Utility.Report
Imports Profile.Utility.ScalingConfig
Imports Profile.Utility.ConfigurationModule
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles
Imports System.Data.OleDb
Imports Profile.Utility.GlobalVar
Imports Profile.Utility.ErrorMessage
Imports Profile.Utility.MainAccessCode

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Picks the step-count reader by channel number: 0 uses StepsF4T, 1 to 8 uses StepsF4, and
    ''' anything else, including negative values, uses StepsPM. Any exception from the read leaves
    ''' "--" in the label instead of a count.
    ''' </summary>
    Private Sub ReadTotalStepsInProfile()
        Try
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                TotalStepLbl.Text = ReadTotal.StepsF4T(Me, ComPort, SetupInfoTemp)
            ElseIf SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
                TotalStepLbl.Text = ReadTotal.StepsF4(Me, ComPort, SetupInfoTemp)
            Else
                TotalStepLbl.Text = ReadTotal.StepsPM(Me, ComPort, SetupInfoTemp)
            End If
        Catch ex As Exception
            TotalStepLbl.Text = "--"
        End Try
    End Sub
    ''' <summary>
    ''' Each rate label puts its process-variable title above "Ramp Rate:" on a second line. Only
    ''' channel 0 reads ramp units from the controller; every other channel hides both rate labels
    ''' and both value labels.
    ''' </summary>
    Private Sub ConfigureRateLabels()
        RateLbl1.Text = $"{PV1Title}{vbCrLf}Ramp Rate:"
        RateLbl2.Text = $"{PV2Title}{vbCrLf}Ramp Rate:"
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ConfigureF4TRampUnits()
        Else
            RateLbl1.Visible = False
            RateValueLbl1.Visible = False
            RateLbl2.Visible = False
            RateValueLbl2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Makes two single-register reads, one for each ramp unit. Each read queues a read into slot
    ''' 0, runs one update, and waits for a good reply before it reads the register value. A failed
    ''' wait leaves the existing RampTimeUnits value unchanged, and exceptions are ignored.
    ''' </summary>
    Private Sub ConfigureF4TRampUnits()
        Try
            ' The register address depends on Cascade1Used. When cascade is off, this read uses
            ' 2796, which is the same address the second read uses when cascade is on.
            Dim MultiplierAddr As Integer = If(Cascade1Used, 4056, 2796)
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), MultiplierAddr, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Dim Multiplier1 As Integer = ComPort.Register(CShort(0), 0)
                ' A register value of 57 gives a per-minute unit, and any other value gives a
                ' per-hour unit.
                RampTimeUnits1 = If(Multiplier1 = 57, $"{ProfileUnits1}/MIN", $"{ProfileUnits1}/HR")
            End If
            Dim RampTimeUnit As Integer = If(Cascade1Used, 2796, 2956)
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), RampTimeUnit, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Dim RateTime2 As Integer = ComPort.Register(CShort(0), 0)
                RampTimeUnits2 = If(RateTime2 = 57, $"{ProfileUnits2}/MIN", $"{ProfileUnits2}/HR")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Converts the stored log interval to milliseconds for DataTimer. An empty value leaves the
    ''' timer as it is. A non-numeric value raises from CDbl, because nothing in this method catches
    ''' it.
    ''' </summary>
    Private Sub ConfigureDataLogInterval()
        If DataLogSettingsTemp.LogIntervalValue <> "" Then
            Dim value = CDbl(DataLogSettingsTemp.LogIntervalValue)
            Dim interval As Integer
            ' Units 0, 1 and 2 mean seconds, minutes and hours. For example, value 2.5 with units
            ' 1 gives 2.5 × 1000 × 60 = 150000 ms, and any other unit code falls back to 5000 ms.
            Select Case DataLogSettingsTemp.UnitsCmboBx
                Case 0
                    interval = CInt(value * 1000)
                Case 1
                    interval = CInt(value * 1000 * 60)
                Case 2
                    interval = CInt(value * 1000 * 60 * 60)
                Case Else
                    interval = 5000
            End Select
            DataTimer.Interval = interval
        End If
    End Sub
    ''' <summary>
    ''' Shows the logging state from DataTimer.Enabled, so it must run after the timer has been
    ''' enabled or disabled. LastStep is cleared only on the ON path.
    ''' </summary>
    Private Sub ConfigureDataLogStatus()
        If DataTimer.Enabled Then
            EnableLbl.Text = " ON "
            EnableLbl.ForeColor = Color.Green
            EnableLbl.BackColor = Color.Transparent
            LastStep = False
            DataLogOffPxBx.Visible = False
            DataLogPxBx.Visible = True
        Else
            EnableLbl.Text = "OFF"
            EnableLbl.ForeColor = Color.Gray
            EnableLbl.BackColor = Color.Transparent
            DataLogOffPxBx.Visible = True
            DataLogPxBx.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Loads data before the panel appears. SetupGraph is closed first, then this control is shown,
    ''' and the Analog window is kept on top.
    ''' </summary>
    Private Sub PerformFinalUIUpdates()
        LoadBatchInformation()
        ConfigurePMProfileList()
        ConfigureDatabaseLogin()
        ConfigureChartYAxisFormat()
        If SetupInfoTemp.AnalogLoad = True Then SetNameText()
        SetupGraph.Close()
        Me.Show()
        Analog.TopMost = True
    End Sub
    ''' <summary>
    ''' Shows the analog-input window whose number matches this control's name, from ControlMain1 to
    ''' ControlMain25. Any other name shows nothing.
    ''' </summary>
    Private Sub SetNameText()
        Select Case Name
            Case "ControlMain1"
                IAnalog1.Text = "Analog Inputs 1"
                IAnalog1.Show()
            Case "ControlMain2"
                IAnalog2.Text = "Analog Inputs 2"
                IAnalog2.Show()
            Case "ControlMain3"
                IAnalog3.Text = "Analog Inputs 3"
                IAnalog3.Show()
            Case "ControlMain4"
                IAnalog4.Text = "Analog Inputs 4"
                IAnalog4.Show()
            Case "ControlMain5"
                IAnalog5.Text = "Analog Inputs 5"
                IAnalog5.Show()
            Case "ControlMain6"
                IAnalog6.Text = "Analog Inputs 6"
                IAnalog6.Show()
            Case "ControlMain7"
                IAnalog7.Text = "Analog Inputs 7"
                IAnalog7.Show()
            Case "ControlMain8"
                IAnalog8.Text = "Analog Inputs 8"
                IAnalog8.Show()
            Case "ControlMain9"
                IAnalog9.Text = "Analog Inputs 9"
                IAnalog9.Show()
            Case "ControlMain10"
                IAnalog10.Text = "Analog Inputs 10"
                IAnalog10.Show()
            Case "ControlMain11"
                IAnalog11.Text = "Analog Inputs 11"
                IAnalog11.Show()
            Case "ControlMain12"
                IAnalog12.Text = "Analog Inputs 12"
                IAnalog12.Show()
            Case "ControlMain13"
                IAnalog13.Text = "Analog Inputs 13"
                IAnalog13.Show()
            Case "ControlMain14"
                IAnalog14.Text = "Analog Inputs 14"
                IAnalog14.Show()
            Case "ControlMain15"
                IAnalog15.Text = "Analog Inputs 15"
                IAnalog15.Show()
            Case "ControlMain16"
                IAnalog16.Text = "Analog Inputs 16"
                IAnalog16.Show()
            Case "ControlMain17"
                IAnalog17.Text = "Analog Inputs 17"
                IAnalog17.Show()
            Case "ControlMain18"
                IAnalog18.Text = "Analog Inputs 18"
                IAnalog18.Show()
            Case "ControlMain19"
                IAnalog19.Text = "Analog Inputs 19"
                IAnalog19.Show()
            Case "ControlMain20"
                IAnalog20.Text = "Analog Inputs 20"
                IAnalog20.Show()
            Case "ControlMain21"
                IAnalog21.Text = "Analog Inputs 21"
                IAnalog21.Show()
            Case "ControlMain22"
                IAnalog22.Text = "Analog Inputs 22"
                IAnalog22.Show()
            Case "ControlMain23"
                IAnalog23.Text = "Analog Inputs 23"
                IAnalog23.Show()
            Case "ControlMain24"
                IAnalog24.Text = "Analog Inputs 24"
                IAnalog24.Show()
            Case "ControlMain25"
                IAnalog25.Text = "Analog Inputs 25"
                IAnalog25.Show()
        End Select
    End Sub
    ''' <summary>
    ''' Parses the XML text in BatchTable into a DataSet and keeps its first table as BatchInfo. A
    ''' null value, a parse error or a result with no tables leaves BatchInfo unchanged.
    ''' </summary>
    Private Sub LoadBatchInformation()
        If SetupInfoTemp.BatchTable IsNot Nothing Then
            Try
                Dim batchDataSet As New DataSet
                Using reader As New StringReader(SetupInfoTemp.BatchTable)
                    batchDataSet.ReadXml(reader)
                End Using
                If batchDataSet.Tables.Count > 0 Then
                    BatchInfo = batchDataSet.Tables(0)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The range check admits only channel 10. That channel fills the list from the 40
    ''' ProfileNameArray slots, skips blank names and labels each entry with its 1-based slot. For
    ''' example, a name in slot 2 becomes "3:name".
    ''' </summary>
    Private Sub ConfigurePMProfileList()
        If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            For Temp As Integer = 0 To 39
                If ProfileNameArray(Temp) <> "" Then
                    ProfileCmBx.Items.Add($"{Temp + 1}:{ProfileNameArray(Temp)}")
                End If
            Next
            If ProfileCmBx.Items.Count > 0 Then
                ProfileCmBx.SelectedIndex = 0
            End If
        ElseIf SetupInfoTemp.F4ChannelNumber = 20 Then
            If ProfileCmBx.Items.Count > 0 Then
                ProfileCmBx.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Database form is shown so that the click on its login button can run, and it is hidden
    ''' again afterwards. SQLFlag is set before that click.
    ''' </summary>
    Private Sub ConfigureDatabaseLogin()
        If SetupInfoTemp.LoginDBCkBx Then
            Database.Show()
            SQLFlag = True
            Database.LoginBtn.PerformClick()
            Database.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Chooses the y-axis label format from InputScale, which sets the number of decimal places (0
    ''' to 3). Any other scale uses one decimal place. The same format goes on both y axes.
    ''' </summary>
    Public Sub ConfigureChartYAxisFormat()
        Dim yAxisFormat As String
        Select Case SetupInfoTemp.InputScale
            Case 0
                yAxisFormat = "{0}"
            Case 1
                yAxisFormat = "{0.0}"
            Case 2
                yAxisFormat = "{0.00}"
            Case 3
                yAxisFormat = "{0.000}"
            Case Else
                yAxisFormat = "{0.0}"
        End Select
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = yAxisFormat
        Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = yAxisFormat
        ' When auto-scale is on for an axis, only a positive result from CalculateSmartInterval is
        ' applied, and that axis is set to a fixed interval count. Errors are ignored, so the
        ' label formats set above still stay in place.
        Try
            If SetupInfoTemp.LAutoScale Then
                Dim smartInterval = CalculateSmartInterval(Chart1.ChartAreas(0).AxisY, SetupInfoTemp.InputScale)
                If smartInterval > 0 Then
                    Chart1.ChartAreas(0).AxisY.Interval = smartInterval
                    Chart1.ChartAreas(0).AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount
                End If
            End If
            If SetupInfoTemp.RAutoScale Then
                Dim smartInterval = CalculateSmartInterval(Chart1.ChartAreas(0).AxisY2, SetupInfoTemp.InputScale)
                If smartInterval > 0 Then
                    Chart1.ChartAreas(0).AxisY2.Interval = smartInterval
                    Chart1.ChartAreas(0).AxisY2.IntervalAutoMode = IntervalAutoMode.FixedCount
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the next smaller value from the 1-2-5 series, with minInterval as the lower limit.
    ''' For example, 30 gives magnitude 10 and normalized 3, so the result is 2 × 10 = 20.
    ''' </summary>
    Public Function GetPreviousNiceInterval(currentInterval As Double, minInterval As Double) As Double
        Dim magnitude As Double = Math.Pow(10, Math.Floor(Math.Log10(currentInterval)))
        Dim normalized As Double = currentInterval / magnitude
        Dim niceInterval As Double
        ' Normalized values lie between 1 and 10, so each branch returns a value below
        ' currentInterval. At exactly 1 the magnitude drops one decade: 10 gives 5 × 1 = 5.
        If normalized > 5 Then
            niceInterval = 5
        ElseIf normalized > 2 Then
            niceInterval = 2
        ElseIf normalized > 1 Then
            niceInterval = 1
        Else
            magnitude /= 10
            niceInterval = 5
        End If
        Return Math.Max(niceInterval * magnitude, minInterval)
    End Function

    ''' <summary>
    ''' SelectForm.Used runs before the status check, and it gets this control and every related
    ''' form. The status text then decides whether the click starts or stops the profile. Any
    ''' exception is shown to the user in a message box.
    ''' </summary>
    Private Sub ButtonStartProfile_Click(sender As Object, e As EventArgs) Handles ButtonStartProfile.Click
        Try
            SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If IsProfileReadyToStart() Then
                StartProfileSequence()
            Else
                StopProfileSequence()
            End If
        Catch ex As Exception
            MessageBox.Show("Error changing profile state: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only these four exact status texts count as ready to start. Any other text, such as
    ''' "Running" or "Paused", sends the click to StopProfileSequence.
    ''' </summary>
    Private Function IsProfileReadyToStart() As Boolean
        Return {"Completed", "Terminated", "Off", "Idle"}.Contains(ProfileStatusValue1.Text)
    End Function
    ''' <summary>
    ''' The checks run in order, and the first one that fails shows its own message. The
    ''' SelectedIndex check comes before SelectedItem is read, so SelectedItem is never Nothing when
    ''' ToString runs.
    ''' </summary>
    Private Function ValidateProfileStart() As Boolean
        If CheckBatch() Then
            MessageBox.Show("Required batch field is blank!")
            Return False
        End If
        If ProfileCmBx.SelectedIndex = -1 Then
            MessageBox.Show("There is no profile selected, please select a profile before starting!")
            Return False
        End If
        If ProfileCmBx.SelectedItem.ToString() = "Profile Not Loaded" Then
            MessageBox.Show("There is no profile loaded, please load a profile before starting!")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' When re-authentication is off, this returns True without showing a dialog. When it is on,
    ''' both an OK dialog result and MainStartup.LoginFlag are needed, and Login1 is disposed on
    ''' both paths.
    ''' </summary>
    Private Function HandleAuthentication() As Boolean
        If MainStartup.Menus.ReAuthenticationCkBx = True Then
            Login1.ShowDialog()
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag Then
                Login1.Dispose()
                Return True
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' A paused profile, or a running one with LastRunState 1, stops the start here. Validation
    ''' runs before authentication, so the login dialog appears only for a valid selection.
    ''' </summary>
    Private Sub StartProfileSequence()
        If ProfileStatusValue1.Text = "Paused" Then
            MessageBox.Show("A Profile is Paused, Use the Resume Button to continue running the program")
            Exit Sub
        ElseIf ProfileStatusValue1.Text = "Running" And LastRunState = 1 Then
            MessageBox.Show("A Profile is already running and in progress")
            Exit Sub
        End If
        If ValidateProfileStart() AndAlso HandleAuthentication() Then
            ' The steps run in this order. Graph settings and cleared series are prepared before
            ' the controller is configured and started, and the y-axis format is applied again
            ' after StartChart. An exception stops the remaining steps and shows a message.
            Try
                InitializeGraphSettings()
                ClearChartData()
                StoreInitialProcessValues()
                SetupBatchInformation()
                ConfigureControllerParameters()
                StartControllerProfile()
                ReadProfileStatus()
                SetupProfileTracking()
                StartChart()
                ConfigureChartYAxisFormat()
                DurationLabel.Text = "Viewable Area Duration (Time): No Data"
            Catch ex As Exception
                MessageBox.Show("Error starting profile: " & ex.Message)
            End Try
        End If
    End Sub
    Private Sub InitializeGraphSettings()
        SetProfileGraph.Parameters(Me)
        ' The batch-run flag chooses graph mode 1 instead of 0.
        If SetupInfoTemp.BatchRunFlag Then
            GraphMode = 1
            SwitchGraphMode(1)
        Else
            GraphMode = 0
            SwitchGraphMode(0)
        End If
        ' A sample rate of 0 is replaced with a default: 4 for channel 0 and 5 for any other
        ' channel.
        If SetupInfoTemp.SampleRateValue = 0 Then
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                SetupInfoTemp.SampleRateValue = 4
            Else
                SetupInfoTemp.SampleRateValue = 5
            End If
        End If
        Dim CurrentDate As DateTime = Date.Now()
        ' The start label uses the configured date format followed by a 24-hour time.
        MinTimeLbl.Text = $"Start: {CurrentDate.ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")}"
        Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Number
    End Sub

    Private Sub ClearChartData()
        Try
            ' ProgramTrackBar is set before the track bar is changed. The range is reset to 0 to
            ' 450 with the handles at 1 and 450, and any error here is ignored so the series
            ' clearing below still runs.
            ProgramTrackBar = True
            DoubleTrackBar1.Minimum = 0
            DoubleTrackBar1.ValueLeft = 1
            DoubleTrackBar1.Maximum = 450
            DoubleTrackBar1.ValueRight = 450
        Catch ex As Exception
        End Try
        ClearTemperatureSeries()
        ClearPowerSeries()
        ClearSetpointSeries()
        ClearAnalogSeries()
        ClearLimitSeries()
    End Sub
    ''' <summary>
    ''' The series names must match series defined on Chart1, since each one is looked up by name.
    ''' </summary>
    Private Sub ClearTemperatureSeries()
        For Each zone As String In {"Zone 1", "Zone 2", "Zone 3", "Zone 4", "Zone 5", "Zone 6"}
            Chart1.Series(zone).Points.Clear()
        Next
    End Sub
    Private Sub ClearPowerSeries()
        For Each power As String In {"PID 1 Heat PWR", "PID 1 Cool PWR", "PID 2 Heat PWR", "PID 2 Cool PWR",
                                 "PID 3 Heat PWR", "PID 3 Cool PWR", "PID 4 Heat PWR", "PID 4 Cool PWR"}
            Chart1.Series(power).Points.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Clears both setpoint bands and each PID setpoint series, so a new run starts with no earlier
    ''' points on the chart.
    ''' </summary>
    Private Sub ClearSetpointSeries()
        For Each setpoint As String In {"Current Setpoint", "High Band", "Low Band",
                                        "Current Setpoint 2", "High Band 2", "Low Band 2",
                                        "PID 1 Setpoint", "PID 2 Setpoint", "PID 3 Setpoint", "PID 4 Setpoint",
                                        "PID 1 Current SP", "PID 2 Current SP", "PID 3 Current SP", "PID 4 Current SP"}
            Chart1.Series(setpoint).Points.Clear()
        Next
    End Sub
End Class
