' Handles the trend-graph settings on the setup form that drive the main window's chart: which Y
' axis the setpoint and band series use, whether each Y axis scales automatically or holds stored
' limits, and how often the trend is sampled. Each handler writes its choice to both places: the
' chart and labels on ControlMain, and SetupInfoTemp, so the drawn chart and the stored setup
' agree. The axis and scale handlers act only once IsLoaded is set and the form title is neither
' empty nor "Setup Graph". The handlers call SelectForm.Used with the shared forms and settings
' before their main work; the scale handlers make that call only when switching auto-scale on.
' Sample-rate entry goes through the modal Keyboard1 form. It is checked against a minimum chosen
' from the tab count and F4 channel number, restarts polling, and ends by recomputing the maximum
' trend time label.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SetupGraph
    Inherits Form

#Region "Setup Graph Buttons"

    ''' <summary>
    ''' Reads a span from the on-screen keyboard and moves the chart's X-axis maximum that far past
    ''' the current time. UnitsCmboBx index 0, 1 or 2 selects seconds, minutes or hours, so 30 with
    ''' index 1 puts the maximum 30 minutes from now as an OLE Automation date. It then reformats
    ''' the existing SamRateValue text and saves the unit index and that text into GraphSampleRate
    ''' and VarText9. No minimum rate is applied here.
    ''' </summary>
    Private Sub SampleBtn_Click(sender As Object, e As EventArgs)
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Clearing the display first lets an empty text after the dialog stand for a cancelled
        ' entry.
        Keyboard1.Display1.Text = ""

        Keyboard1.ShowDialog()

        'Check for Cancel from Keyboard Form
        If Keyboard1.Display1.Text <> "" Then
            Dim TimeSpan As Double = Convert.ToDouble(Keyboard1.Display1.Text)

            ' Any other unit index, such as -1 with nothing selected, leaves the axis maximum
            ' unchanged.
            Select Case UnitsCmboBx.SelectedIndex
                Case 0
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddSeconds(TimeSpan).ToOADate
                Case 1
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddMinutes(TimeSpan).ToOADate
                Case 2
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddHours(TimeSpan).ToOADate
            End Select

            ' The text is parsed as Decimal, narrowed to Single and written back with one decimal
            ' place, so "2" becomes "2.0".
            Dim value As Single = Convert.ToDecimal(SamRateValue.Text)

            SamRateValue.Text = String.Format("{0:0.0}", value)
            SetupInfoTemp.GraphSampleRate = UnitsCmboBx.SelectedIndex
            SetupInfoTemp.VarText9 = SamRateValue.Text
        End If
    End Sub

#End Region

#Region "Setup Graph Form Events"

    ''' <summary>
    ''' Index 0 puts the setpoint and both band series on the primary (left) Y axis, and any other
    ''' index moves all three to the secondary (right) axis. The index is kept in AxisSelect9 so the
    ''' choice stays with the setup.
    ''' </summary>
    Private Sub AxisCmboBx9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmboBx9.SelectedIndexChanged
        'Only run if this is the actual form.
        If IsLoaded AndAlso (Me.Text <> "Setup Graph" And Me.Text <> "") Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If AxisCmboBx9.SelectedIndex = 0 Then
                ControlMain.Chart1.Series("Current Setpoint").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("High Band").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Low Band").YAxisType = AxisType.Primary
            Else
                ControlMain.Chart1.Series("Current Setpoint").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("High Band").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Low Band").YAxisType = AxisType.Secondary
            End If
            SetupInfoTemp.AxisSelect9 = AxisCmboBx9.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Same as the handler above, but for the second set of setpoint and band series, stored in
    ''' AxisSelect10.
    ''' </summary>
    Private Sub AxisCmboBx10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmboBx10.SelectedIndexChanged
        'Only run if this is the actual form.
        If IsLoaded AndAlso (Me.Text <> "Setup Graph" And Me.Text <> "") Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If AxisCmboBx10.SelectedIndex = 0 Then
                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("High Band 2").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Low Band 2").YAxisType = AxisType.Primary
            Else
                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("High Band 2").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Low Band 2").YAxisType = AxisType.Secondary
            End If
            SetupInfoTemp.AxisSelect10 = AxisCmboBx10.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Checking the box returns the left Y axis to automatic scaling, and clearing it pins the axis
    ''' to the stored YaxisMinL and YaxisMaxL. Both require at least one enabled pen assigned to the
    ''' left axis (axis combo index 0); otherwise the check is undone. Exceptions outside the inner
    ''' Try blocks are shown in a message box.
    ''' </summary>
    Private Sub LeftScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LeftScaleCkBx.CheckedChanged
        Try
            If IsLoaded AndAlso (Me.Text <> "Setup Graph" And Me.Text <> "") Then
                If ((AxisComboBox1.SelectedIndex = 0 And PenChkBx1.Checked = True) Or                   'To disable the auto - scale we need to make sure there is at least one pen on the left Y-axis.
                    (AxisComboBox2.SelectedIndex = 0 And PenChkBx2.Checked = True) Or
                    (AxisComboBox3.SelectedIndex = 0 And PenChkBx3.Checked = True) Or
                    (AxisComboBox4.SelectedIndex = 0 And PenChkBx4.Checked = True) Or
                    (AxisComboBox5.SelectedIndex = 0 And PenChkBx5.Checked = True) Or
                    (AxisComboBox6.SelectedIndex = 0 And PenChkBx6.Checked = True)) Then
                    If LeftScaleCkBx.Checked = True Then
                        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                        Try
                            ' NaN on Minimum and Maximum tells the chart to take the limits from
                            ' the data. RecalculateAxesScale applies that at once, so the Y-axis
                            ' format is configured against the new range.
                            ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                            ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                            ControlMain.Chart1.ChartAreas(0).RecalculateAxesScale()
                            ControlMain.ConfigureChartYAxisFormat()
                            ControlMain.AxisRecalcFlag = False
                        Catch ex As Exception

                        End Try
                        ' These lines still run when the chart calls above failed, because that
                        ' block swallows its exceptions.
                        SetupInfoTemp.LAutoScale = True
                        ' ZoomReset clears any zoom on the left axis so the whole automatic range
                        ' is visible. ControlMain's MaxYAxisValue and MinYAxisValue are set back
                        ' to 0.
                        ControlMain.Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                        ControlMain.MaxYAxisValue = 0
                        ControlMain.MinYAxisValue = 0
                        ControlMain.LAutoScaleLbl.Text = "Left Auto Scale On"
                        ControlMain.LAutoScaleLbl.ForeColor = Color.Green
                    Else
                        SetupInfoTemp.LAutoScale = False
                        ControlMain.LAutoScaleLbl.Text = "Left Auto Scale Off"
                        ControlMain.LAutoScaleLbl.ForeColor = Color.Black

                        Try
                            ' Maximum is set before Minimum, and the values the chart then holds
                            ' are read back into SetupInfoTemp, so the stored limits match what is
                            ' drawn. Interval 0 leaves the gridline spacing to the chart.
                            ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = SetupInfoTemp.YaxisMaxL
                            ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = SetupInfoTemp.YaxisMinL
                            ControlMain.Chart1.ChartAreas(0).AxisY.Interval = 0
                            SetupInfoTemp.YaxisMaxL = ControlMain.Chart1.ChartAreas(0).AxisY.Maximum
                            SetupInfoTemp.YaxisMinL = ControlMain.Chart1.ChartAreas(0).AxisY.Minimum
                            ControlMain.AxisRecalcFlag = True
                        Catch ex As Exception

                        End Try
                    End If
                Else
                    ' If the box had just been checked, clearing it raises CheckedChanged again,
                    ' and that inner run shows the message.
                    If LeftScaleCkBx.Checked = True Then
                        LeftScaleCkBx.Checked = False
                    Else
                        MessageBox.Show("There needs to be a pen enabled and left Y-axis scale selected first!")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the left-scale handler for AxisY2, using pens on axis index 1. When auto-scale is
    ''' switched on here, it does not call RecalculateAxesScale, reset the zoom, or touch
    ''' ControlMain's MaxYAxisValue and MinYAxisValue.
    ''' </summary>
    Private Sub RightScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles RightScaleCkBx.CheckedChanged
        Try
            If IsLoaded AndAlso (Me.Text <> "Setup Graph" And Me.Text <> "") Then
                If ((AxisComboBox1.SelectedIndex = 1 And PenChkBx1.Checked = True) Or                   'To disable the auto - scale we need to make sure there is at least one pen on the right Y-axis.
                    (AxisComboBox2.SelectedIndex = 1 And PenChkBx2.Checked = True) Or
                    (AxisComboBox3.SelectedIndex = 1 And PenChkBx3.Checked = True) Or
                    (AxisComboBox4.SelectedIndex = 1 And PenChkBx4.Checked = True) Or
                    (AxisComboBox5.SelectedIndex = 1 And PenChkBx5.Checked = True) Or
                    (AxisComboBox6.SelectedIndex = 1 And PenChkBx6.Checked = True)) Then
                    If RightScaleCkBx.Checked = True Then
                        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                        Try
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
                            ControlMain.ConfigureChartYAxisFormat()
                            ControlMain.AxisRecalcFlag = False
                        Catch ex As Exception

                        End Try

                        SetupInfoTemp.RAutoScale = True
                        ControlMain.RAutoScaleLbl.Text = "Right Auto Scale On"
                        ControlMain.RAutoScaleLbl.ForeColor = Color.Green
                    Else
                        Try
                            ' The flag and label change inside the Try. If a limit assignment
                            ' throws, they stay updated, but the read-back and AxisRecalcFlag are
                            ' skipped.
                            SetupInfoTemp.RAutoScale = False
                            ControlMain.RAutoScaleLbl.Text = "Right Auto Scale Off"
                            ControlMain.RAutoScaleLbl.ForeColor = Color.Black
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = SetupInfoTemp.YaxisMaxR
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = SetupInfoTemp.YaxisMinR
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Interval = 0
                            SetupInfoTemp.YaxisMaxR = ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum
                            SetupInfoTemp.YaxisMinR = ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum
                            ControlMain.AxisRecalcFlag = True
                        Catch ex As Exception

                        End Try
                    End If
                Else
                    ' As on the left side, unchecking raises this handler again, and that second
                    ' run shows the message.
                    If RightScaleCkBx.Checked = True Then
                        RightScaleCkBx.Checked = False
                    Else
                        MessageBox.Show("There needs to be a pen enabled and right Y-axis scale selected first!")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SamRateValue_TextChanged(sender As Object, e As EventArgs) Handles SamRateValue.TextChanged
    End Sub

    ''' <summary>
    ''' The minimum rate and the UpdateRate values depend on the setup: 0.5 s when MainTab has nine
    ''' tabs, otherwise 4 s for F4 channel 0 and 5 s for any other channel. Polling restarts with
    ''' those rates before the cancel check, so it restarts even when the entry is cancelled. The
    ''' trend-time label is recomputed at the end every time, including when IsLoaded is false.
    ''' </summary>
    Private Sub SampleBtn_Click_1(sender As Object, e As EventArgs) Handles SampleBtn.Click
        Try
            If IsLoaded Then
                Dim MinimumValue As Decimal
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""

                Keyboard1.ShowDialog()

                If MainStartup.MainTab.TabCount = 9 Then
                    MinimumValue = 0.5D
                    MainStartup.UpdateRate1 = 350
                    MainStartup.UpdateRate2 = 355
                    MainStartup.UpdateRate3 = 360
                    MainStartup.UpdateRate4 = 621
                    MainStartup.UpdateRate5 = 362
                    MainStartup.UpdateRate6 = 367
                    MainStartup.UpdateRate7 = 368
                    MainStartup.UpdateRate8 = 369
                    MainStartup.UpdateRate9 = 313
                    MainStartup.UpdateRate10 = 314

                    ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
                Else
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        MinimumValue = 4
                        MainStartup.UpdateRate1 = 4000
                        MainStartup.UpdateRate2 = 4000
                        MainStartup.UpdateRate3 = 4000
                        MainStartup.UpdateRate4 = 4000
                        MainStartup.UpdateRate5 = 4000
                        MainStartup.UpdateRate6 = 4000
                        MainStartup.UpdateRate7 = 4000
                        MainStartup.UpdateRate8 = 4000
                        MainStartup.UpdateRate9 = 4000
                        MainStartup.UpdateRate10 = 4000
                    Else
                        MinimumValue = 5
                        MainStartup.UpdateRate1 = 4500
                        MainStartup.UpdateRate2 = 4500
                        MainStartup.UpdateRate3 = 4500
                        MainStartup.UpdateRate4 = 4500
                        MainStartup.UpdateRate5 = 4500
                        MainStartup.UpdateRate6 = 4500
                        MainStartup.UpdateRate7 = 4500
                        MainStartup.UpdateRate8 = 4500
                        MainStartup.UpdateRate9 = 4500
                        MainStartup.UpdateRate10 = 4500
                    End If
                    ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
                End If


                'Check for Cancel from Keyboard Form
                If Keyboard1.Display1.Text = "" Then
                    ' A cancelled entry leaves the rate, units and SetupInfoTemp as they were and
                    ' only disposes the keyboard form.
                    Keyboard1.Dispose()
                Else
                    ' The entry is converted to seconds with the same unit factors as the
                    ' trend-time label and compared with the minimum for every unit. A
                    ' non-numeric entry throws here and ends the handler through the outer Catch,
                    ' leaving the rate and the trend-time label unchanged.
                    Dim EntrySeconds As Decimal = Convert.ToDecimal(Keyboard1.Display1.Text)
                    ' For example, 0.05 with Min selected becomes 3 seconds, which is below a
                    ' 4-second minimum. An entry of 0.1 becomes 6 seconds and passes even the
                    ' 5-second minimum.
                    If UnitsCmboBx.SelectedIndex = 1 Then EntrySeconds = EntrySeconds * 60
                    If UnitsCmboBx.SelectedIndex = 2 Then EntrySeconds = EntrySeconds * 3600
                    If EntrySeconds >= MinimumValue Then
                        ' All three branches store the raw entry in the same way; the unit itself
                        ' is saved separately as GraphSampleRate.
                        If UnitsCmboBx.Text = "Sec" Then
                            SamRateValue.Text = Keyboard1.Display1.Text
                        ElseIf UnitsCmboBx.Text = "Min" Then
                            SamRateValue.Text = Keyboard1.Display1.Text
                        Else
                            SamRateValue.Text = Keyboard1.Display1.Text
                        End If

                        ' Reformatting to one decimal turns an entry of 2 into 2.0 before it is
                        ' saved as SampleRateValue. TimeChangeFlag is set only on this accepted
                        ' path.
                        Dim value As Single = Convert.ToDecimal(SamRateValue.Text)

                        SamRateValue.Text = String.Format("{0:0.0}", value)
                        SetupInfoTemp.GraphSampleRate = UnitsCmboBx.SelectedIndex
                        SetupInfoTemp.SampleRateValue = SamRateValue.Text
                        TimeChangeFlag = True
                    Else
                        ' The fallback follows the same minimum that was chosen above.
                        If MainStartup.MainTab.TabCount = 9 Then
                            MessageBox.Show("The minimum sample rate for the trend plot is 0.5 seconds!")
                            SamRateValue.Text = "0.5"
                        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
                            MessageBox.Show("The minimum sample rate for the trend plot is 4.0 seconds!")
                            SamRateValue.Text = "4.0"
                        Else
                            MessageBox.Show("The minimum sample rate for the trend plot is 5.0 seconds!")
                            SamRateValue.Text = "5.0"
                        End If
                        ' The minimum shown is in seconds, so the units go back to seconds.
                        UnitsCmboBx.SelectedIndex = 0


                        ' The fallback value and unit 0 are saved just like an accepted entry, but
                        ' TimeChangeFlag is not set.
                        SetupInfoTemp.GraphSampleRate = UnitsCmboBx.SelectedIndex
                        SetupInfoTemp.SampleRateValue = SamRateValue.Text

                    End If
                    Keyboard1.Dispose()
                End If
            End If

            ' Maximum trend time is MaxDataPoints samples times the rate in seconds, rounded to
            ' the nearest whole second (halves to even) by Convert.ToInt32. With 10000 points and
            ' 0.5 in seconds, that is 5000 s, shown as 1 Hours 23 Minutes 20 Seconds. A unit index
            ' outside 0 to 2 leaves the factor at 0 and gives 0 Seconds. A parse failure or Int32
            ' overflow is swallowed, and the label keeps its old text.
            Try
                Dim samRates As Integer = 0
                Dim SamRate As New Decimal
                SamRate = Decimal.Parse(SamRateValue.Text)
                Select Case UnitsCmboBx.SelectedIndex
                    Case 0
                        samRates = 1
                    Case 1
                        samRates = 60
                    Case 2
                        samRates = 3600
                End Select
                Dim calTime As TimeSpan = TimeSpan.FromSeconds(Convert.ToInt32((MainStartup.MaxDataPoints * SamRate * samRates)))
                ' Exactly one of these four conditions holds, so the label starts at the largest
                ' nonzero unit and lists every smaller unit after it. Below one minute it shows
                ' only the seconds, without the "Maximum Trend Time" prefix.
                If calTime.Days <> 0 Then CalcTimeLbl.Text = "Maximum Trend Time: " & calTime.Days.ToString & " Days " & calTime.Hours.ToString &
                " Hours " & calTime.Minutes.ToString & " Minutes " & calTime.Seconds & " Seconds"
                If calTime.Days = 0 And calTime.Hours <> 0 Then CalcTimeLbl.Text = "Maximum Trend Time: " & calTime.Hours.ToString & " Hours " & calTime.Minutes.ToString & " Minutes " & calTime.Seconds & " Seconds"
                If calTime.Days = 0 And calTime.Hours = 0 And calTime.Minutes <> 0 Then CalcTimeLbl.Text = "Maximum Trend Time: " & calTime.Minutes.ToString & " Minutes " & calTime.Seconds & " Seconds"
                If calTime.Days = 0 And calTime.Hours = 0 And calTime.Minutes = 0 Then CalcTimeLbl.Text = calTime.Seconds & " Seconds"
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
