' Copies the per-channel trend settings from this form into the shared MainStartup.Menus object,
' applies them to the series and axes of Chart1 on MainStartup.Monitor1, and writes Menus to an
' XML settings file before closing. The sample-rate and left-axis-maximum buttons read a value
' from the Keyboard1 dialog, check it, and push it both to the live monitor (its ChartTimer or
' AxisY) and into Menus. Because SampleBtn_Click and YmaxBtn_Click only update Menus in memory,
' their values reach disk only when ReturnBtn_Click later saves Menus. The CheckedChanged handlers
' only restyle each channel box as On or Off; the chart itself changes only when Return is
' clicked.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Microsoft
Imports System.IO
Imports System.Math
Imports System.Threading

Partial Public Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

#Region "Control Functions"

    ''' <summary>
    ''' Commits every setting on the form in one pass: Menus fields first, then the chart series and
    ''' axis titles, then the XML save, then closing the form. Nothing here validates the values;
    ''' whatever the controls hold is copied as-is.
    ''' </summary>
    Private Sub ReturnBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnBtn.Click

        ' Box names carry a row digit and a column digit (rows 1 to 6, columns 1 to 4), giving 24
        ' channel flags in Menus.
        MainStartup.Menus.AinPenCkBx11 = AinCkBx11.Checked
        MainStartup.Menus.AinPenCkBx12 = AinCkBx12.Checked
        MainStartup.Menus.AinPenCkBx13 = AinCkBx13.Checked
        MainStartup.Menus.AinPenCkBx14 = AinCkBx14.Checked
        MainStartup.Menus.AinPenCkBx21 = AinCkBx21.Checked
        MainStartup.Menus.AinPenCkBx22 = AinCkBx22.Checked
        MainStartup.Menus.AinPenCkBx23 = AinCkBx23.Checked
        MainStartup.Menus.AinPenCkBx24 = AinCkBx24.Checked
        MainStartup.Menus.AinPenCkBx31 = AinCkBx31.Checked
        MainStartup.Menus.AinPenCkBx32 = AinCkBx32.Checked
        MainStartup.Menus.AinPenCkBx33 = AinCkBx33.Checked
        MainStartup.Menus.AinPenCkBx34 = AinCkBx34.Checked
        MainStartup.Menus.AinPenCkBx41 = AinCkBx41.Checked
        MainStartup.Menus.AinPenCkBx42 = AinCkBx42.Checked
        MainStartup.Menus.AinPenCkBx43 = AinCkBx43.Checked
        MainStartup.Menus.AinPenCkBx44 = AinCkBx44.Checked

        ' Rows 5 and 6 follow the same pattern, completing the 24 flags.
        MainStartup.Menus.AinPenCkBx51 = AinCkBx51.Checked
        MainStartup.Menus.AinPenCkBx52 = AinCkBx52.Checked
        MainStartup.Menus.AinPenCkBx53 = AinCkBx53.Checked
        MainStartup.Menus.AinPenCkBx54 = AinCkBx54.Checked
        MainStartup.Menus.AinPenCkBx61 = AinCkBx61.Checked
        MainStartup.Menus.AinPenCkBx62 = AinCkBx62.Checked
        MainStartup.Menus.AinPenCkBx63 = AinCkBx63.Checked
        MainStartup.Menus.AinPenCkBx64 = AinCkBx64.Checked

        ' SelectedIndex is stored rather than the text, so the saved value depends on the item
        ' order in each combo box. A box with no selection stores -1.
        MainStartup.Menus.Axis11 = AxisCmBx11.SelectedIndex
        MainStartup.Menus.Axis12 = AxisCmBx12.SelectedIndex
        MainStartup.Menus.Axis13 = AxisCmBx13.SelectedIndex
        MainStartup.Menus.Axis14 = AxisCmBx14.SelectedIndex
        MainStartup.Menus.Axis21 = AxisCmBx21.SelectedIndex
        MainStartup.Menus.Axis22 = AxisCmBx22.SelectedIndex
        MainStartup.Menus.Axis23 = AxisCmBx23.SelectedIndex
        MainStartup.Menus.Axis24 = AxisCmBx24.SelectedIndex
        MainStartup.Menus.Axis31 = AxisCmBx31.SelectedIndex
        MainStartup.Menus.Axis32 = AxisCmBx32.SelectedIndex
        MainStartup.Menus.Axis33 = AxisCmBx33.SelectedIndex
        MainStartup.Menus.Axis34 = AxisCmBx34.SelectedIndex
        MainStartup.Menus.Axis41 = AxisCmBx41.SelectedIndex
        MainStartup.Menus.Axis42 = AxisCmBx42.SelectedIndex
        MainStartup.Menus.Axis43 = AxisCmBx43.SelectedIndex
        MainStartup.Menus.Axis44 = AxisCmBx44.SelectedIndex
        MainStartup.Menus.Axis51 = AxisCmBx51.SelectedIndex
        MainStartup.Menus.Axis52 = AxisCmBx52.SelectedIndex
        MainStartup.Menus.Axis53 = AxisCmBx53.SelectedIndex
        MainStartup.Menus.Axis54 = AxisCmBx54.SelectedIndex
        MainStartup.Menus.Axis61 = AxisCmBx61.SelectedIndex
        MainStartup.Menus.Axis62 = AxisCmBx62.SelectedIndex
        MainStartup.Menus.Axis63 = AxisCmBx63.SelectedIndex
        MainStartup.Menus.Axis64 = AxisCmBx64.SelectedIndex

        ' Box AinCkBxRC drives series "Monitor n" with n = (R - 1) * 4 + C. For example, AinCkBx32
        ' gives (3 - 1) * 4 + 2 = 10, so it drives "Monitor 10". An unchecked box both disables
        ' the series and removes it from the legend.
        If AinCkBx11.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 1").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 1").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 1").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 1").IsVisibleInLegend = False
        End If
        If AinCkBx12.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 2").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 2").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 2").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 2").IsVisibleInLegend = False
        End If
        If AinCkBx13.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 3").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 3").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 3").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 3").IsVisibleInLegend = False
        End If
        If AinCkBx14.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 4").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 4").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 4").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 4").IsVisibleInLegend = False
        End If

        ' Row 2 (AinCkBx21 to 24) maps to series Monitor 5 to 8.
        If AinCkBx21.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 5").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 5").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 5").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 5").IsVisibleInLegend = False
        End If
        If AinCkBx22.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 6").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 6").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 6").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 6").IsVisibleInLegend = False
        End If
        If AinCkBx23.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 7").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 7").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 7").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 7").IsVisibleInLegend = False
        End If
        If AinCkBx24.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 8").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 8").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 8").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 8").IsVisibleInLegend = False
        End If

        ' Row 3 maps to Monitor 9 to 12. For example, AinCkBx31 gives (3 - 1) * 4 + 1 = 9.
        If AinCkBx31.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 9").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 9").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 9").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 9").IsVisibleInLegend = False
        End If
        If AinCkBx32.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 10").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 10").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 10").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 10").IsVisibleInLegend = False
        End If
        If AinCkBx33.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 11").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 11").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 11").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 11").IsVisibleInLegend = False
        End If
        If AinCkBx34.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 12").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 12").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 12").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 12").IsVisibleInLegend = False
        End If

        ' Row 4 maps to Monitor 13 to 16.
        If AinCkBx41.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 13").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 13").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 13").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 13").IsVisibleInLegend = False
        End If
        If AinCkBx42.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 14").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 14").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 14").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 14").IsVisibleInLegend = False
        End If
        If AinCkBx43.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 15").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 15").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 15").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 15").IsVisibleInLegend = False
        End If
        If AinCkBx44.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 16").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 16").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 16").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 16").IsVisibleInLegend = False
        End If

        ' Row 5 maps to Monitor 17 to 20.
        If AinCkBx51.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 17").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 17").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 17").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 17").IsVisibleInLegend = False
        End If
        If AinCkBx52.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 18").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 18").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 18").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 18").IsVisibleInLegend = False
        End If
        If AinCkBx53.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 19").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 19").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 19").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 19").IsVisibleInLegend = False
        End If
        If AinCkBx54.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 20").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 20").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 20").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 20").IsVisibleInLegend = False
        End If

        ' Row 6 maps to Monitor 21 to 24, the last series handled here.
        If AinCkBx61.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 21").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 21").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 21").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 21").IsVisibleInLegend = False
        End If
        If AinCkBx62.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 22").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 22").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 22").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 22").IsVisibleInLegend = False
        End If
        If AinCkBx63.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 23").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 23").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 23").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 23").IsVisibleInLegend = False
        End If
        If AinCkBx64.Checked = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 24").Enabled = True
            MainStartup.Monitor1.Chart1.Series("Monitor 24").IsVisibleInLegend = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 24").Enabled = False
            MainStartup.Monitor1.Chart1.Series("Monitor 24").IsVisibleInLegend = False
        End If

        ' The typed titles are stored first. The left one is then rewritten below with a
        ' temperature unit suffix, so Menus ends up holding the suffixed form.
        MainStartup.Menus.AxisTitleL = LeftAxisNameTxBx.Text
        MainStartup.Menus.AxisTitleR = RightAxisNameTxBx.Text
        ' Both axes first get the raw text. Only the left axis title is reworked below and
        ' reassigned; the right axis keeps the text exactly as typed.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title = MainStartup.Menus.AxisTitleL
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title = MainStartup.Menus.AxisTitleR
        ' Two cases lead to the same suffixing. In the first, a title other than NoString gets a
        ' suffix only if it lacks the degree sign. In the second, a title equal to NoString always
        ' gets one.
        If MainStartup.Menus.AxisTitleL <> NoString Then
            ' Chr(176) is the degree sign. A title that already has it, such as "Temp °C", is kept
            ' as-is, so pressing Return repeatedly does not stack suffixes.
            If (MainStartup.Menus.AxisTitleL.ToString.Contains(Chr(176))) Then
                MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title
            Else
                ' A D4TDisplayUnits value of 30 selects the F suffix; any other value selects C.
                ' For example, the title "Temp" with 30 becomes "Temp °F".
                If MainStartup.D4TDisplayUnits = 30 Then
                    MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "F"
                Else
                    MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "C"
                End If
            End If
        Else
            ' In this branch the suffix is appended to whatever AxisY.Title currently holds, with
            ' a space in front.
            If MainStartup.D4TDisplayUnits = 30 Then
                MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "F"
            Else
                MainStartup.Menus.AxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "C"
            End If
        End If
        ' Only now does the chart's left axis show the suffixed title computed above.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title = MainStartup.Menus.AxisTitleL
        ' Either branch leaves Monitor 1 on the same axis type it started with; the series only
        ' passes through the other type between the first and last assignment.
        If MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Primary Then
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Primary
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Secondary
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Secondary
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Primary
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If
        ' Settings go under the machine-wide common application data folder, not a per-user
        ' folder. The directory is created when missing, so SaveXML gets an existing folder to
        ' write into.
        Dim cpath3 As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim settingsPath As String = Path.Combine(cpath3, "SettingsF4TM.xml")
        If Not Directory.Exists(cpath3) Then
            Directory.CreateDirectory(cpath3) ' If it doesnt exists then create the directory 
        End If
        ' SaveXML serialises the whole Menus object as a MenuMgr and returns a Boolean. The
        ' confirmation appears only when it returns True, but the form closes in both cases.
        If XmlFileHelper.SaveXML(settingsPath, MainStartup.Menus, GetType(MenuMgr)) Then
            MessageBox.Show("Graph Settings Updated!")
        End If
        ' FontDialog1 is disposed after Close has been requested on the form.
        Me.Close()
        FontDialog1.Dispose()

    End Sub
    ''' <summary>
    ''' Reads a new sample rate from the keypad and applies it to the monitor's ChartTimer in
    ''' milliseconds, in the unit chosen in UnitsCmboBx. Entries below 4 seconds are refused.
    ''' </summary>
    Private Sub SampleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleBtn.Click
        Try
            ' Every exception in this handler, including a non-numeric entry or a CInt overflow,
            ' lands in the Catch, which disposes the keypad and shows a message.
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' Display1 is cleared before the dialog opens, so an empty result means nothing was
            ' entered and no setting changes.
            Keyboard1.Display1.Text = ""
            Keyboard1.ShowDialog()
            If Keyboard1.Display1.Text = "" Then
                Keyboard1.Dispose()
            Else
                Dim val1 As Single
                Dim val2 As Single = 4
                ' The current SamRateValue text is normalised to one decimal before the entry is
                ' examined; if that text is not numeric, the Catch handles it.
                val1 = Convert.ToSingle(Convert.ToDecimal(SamRateValue.Text))
                SamRateValue.Text = String.Format("{0:0.0}", val1)
                ' The entry is converted to seconds with the unit factors used below, and the
                ' 4-second minimum applies to every unit.
                Dim EntrySeconds As Decimal = Convert.ToDecimal(Keyboard1.Display1.Text)
                ' Any unit text other than "Sec" or "Min" is treated as hours, matching the 60 *
                ' 60 factor in the Else branch further down.
                If (UnitsCmboBx.Text) = ("Min") Then EntrySeconds = EntrySeconds * 60
                If (UnitsCmboBx.Text) <> ("Sec") And (UnitsCmboBx.Text) <> ("Min") Then EntrySeconds = EntrySeconds * 3600
                ' For example, 2 with "Min" gives 120 seconds and passes, while 3 with "Sec" gives
                ' 3 seconds and is refused.
                If EntrySeconds >= val2 Then
                    If (UnitsCmboBx.Text) = ("Sec") Then
                        ' Interval is in milliseconds. For example, an entry of 5 with "Sec" gives
                        ' 5 * 1000 = 5000.
                        MainStartup.Monitor1.ChartTimer.Interval = CInt(CDbl(Keyboard1.Display1.Text) * 1000)
                        SamRateValue.Text = Keyboard1.Display1.Text
                    ElseIf (UnitsCmboBx.Text) = ("Min") Then
                        ' For example, an entry of 2 with "Min" gives 2 * 1000 * 60 = 120000.
                        MainStartup.Monitor1.ChartTimer.Interval = CInt(CDbl(Keyboard1.Display1.Text) * 1000 * 60)
                        SamRateValue.Text = Keyboard1.Display1.Text
                    Else
                        ' In hours, CInt overflows Integer above 2147483647 ms, which is about
                        ' 596.5 hours. An entry of 597 therefore goes to the Catch and leaves the
                        ' interval unchanged.
                        MainStartup.Monitor1.ChartTimer.Interval = CInt(CDbl(Keyboard1.Display1.Text) * 1000 * 60 * 60)
                        SamRateValue.Text = Keyboard1.Display1.Text
                    End If
                    ' The accepted entry is shown with one decimal, so "5" is displayed and stored
                    ' as "5.0".
                    val1 = Convert.ToSingle(Convert.ToDecimal(SamRateValue.Text))
                    SamRateValue.Text = String.Format("{0:0.0}", val1)
                    ' The unit index and the formatted value text are stored separately in Menus.
                    ' They are written to disk only by the save in ReturnBtn_Click.
                    MainStartup.Menus.GraphSampleRate = UnitsCmboBx.SelectedIndex
                    MainStartup.Menus.SampleRateValue = SamRateValue.Text
                Else
                    ' On refusal only the display is reset to "4.0". ChartTimer.Interval and the
                    ' Menus sample-rate fields keep their previous values.
                    MessageBox.Show("The minimum sample rate for the trend plot is 4.0 seconds!")
                    SamRateValue.Text = "4.0"
                End If
            End If
            Keyboard1.Dispose()
        Catch ex As Exception
            Keyboard1.Dispose()
            MessageBox.Show("The sample rate entry is not valid!")
        End Try
    End Sub
    ''' <summary>
    ''' Sets a fixed maximum for the left Y axis of the monitor chart from a keypad entry, which
    ''' must be strictly above the axis's current minimum.
    ''' </summary>
    Private Sub YmaxBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YmaxBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim result As Double = 0
        ' An empty entry exits early, after disposing the keypad.
        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        Else
            Try
                ' If reading the current minimum throws, 0 is used as the lower bound instead.
                result = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum
            Catch ex As Exception
                result = 0
            End Try
            ' The comparison is strict. For example, with a minimum of 0, an entry of 0 is refused
            ' and an entry of 100 sets the maximum to 100.
            If Convert.ToDouble(Keyboard1.Display1.Text) > result Then
                MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = Convert.ToDouble(Keyboard1.Display1.Text)
                ' The value is kept as the entered text, not as the parsed Double; it is persisted
                ' only when ReturnBtn_Click saves Menus.
                MainStartup.Menus.YaxisMaxL = Keyboard1.Display1.Text
                MainStartup.Monitor1.LAutoScaleLbl.ForeColor = Color.Black
                ' A manual maximum also clears LeftScaleCkBx and sets the monitor's LAutoScaleLbl
                ' back to black.
                LeftScaleCkBx.Checked = False
            Else
                MessageBox.Show(" Enter a value above the minimum axis value on the chart")
            End If
        End If
        Keyboard1.Dispose()
    End Sub
#End Region


    ''' <summary>
    ''' The text and colour reflect this box's own Checked state. ReturnBtn_Click reads Checked, not
    ''' this "On"/"Off" text.
    ''' </summary>
    Private Sub AinCkBx11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx11.CheckedChanged
        If AinCkBx11.Checked Then
            AinCkBx11.ForeColor = Color.DarkGreen
            AinCkBx11.Text = "On"
        Else
            AinCkBx11.ForeColor = Color.Black
            AinCkBx11.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Same styling for the box that drives series Monitor 2.
    ''' </summary>
    Private Sub AinCkBx12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx12.CheckedChanged
        If AinCkBx12.Checked Then
            AinCkBx12.ForeColor = Color.DarkGreen
            AinCkBx12.Text = "On"
        Else
            AinCkBx12.ForeColor = Color.Black
            AinCkBx12.Text = "Off"
        End If
    End Sub
    Private Sub AinCkBx13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx13.CheckedChanged
        If AinCkBx13.Checked Then
            AinCkBx13.ForeColor = Color.DarkGreen
            AinCkBx13.Text = "On"
        Else
            AinCkBx13.ForeColor = Color.Black
            AinCkBx13.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Styling for the last box of row 1, which drives series Monitor 4.
    ''' </summary>
    Private Sub AinCkBx14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx14.CheckedChanged
        If AinCkBx14.Checked Then
            AinCkBx14.ForeColor = Color.DarkGreen
            AinCkBx14.Text = "On"
        Else
            AinCkBx14.ForeColor = Color.Black
            AinCkBx14.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Row 2 boxes drive series Monitor 5 to 8 and use the same dark green and black styling.
    ''' </summary>
    Private Sub AinCkBx21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx21.CheckedChanged
        If AinCkBx21.Checked Then
            AinCkBx21.ForeColor = Color.DarkGreen
            AinCkBx21.Text = "On"
        Else
            AinCkBx21.ForeColor = Color.Black
            AinCkBx21.Text = "Off"
        End If
    End Sub
    Private Sub AinCkBx22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx22.CheckedChanged
        If AinCkBx22.Checked Then
            AinCkBx22.ForeColor = Color.DarkGreen
            AinCkBx22.Text = "On"
        Else
            AinCkBx22.ForeColor = Color.Black
            AinCkBx22.Text = "Off"
        End If
    End Sub
    Private Sub AinCkBx23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx23.CheckedChanged
        If AinCkBx23.Checked Then
            AinCkBx23.ForeColor = Color.DarkGreen
            AinCkBx23.Text = "On"
        Else
            AinCkBx23.ForeColor = Color.Black
            AinCkBx23.Text = "Off"
        End If
    End Sub
    Private Sub AinCkBx24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx24.CheckedChanged
        If AinCkBx24.Checked Then
            AinCkBx24.ForeColor = Color.DarkGreen
            AinCkBx24.Text = "On"
        Else
            AinCkBx24.ForeColor = Color.Black
            AinCkBx24.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Styling routine for the first row 3 box, which drives series Monitor 9, using the same On
    ''' and Off text as the other rows.
    ''' </summary>
    Private Sub AinCkBx31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AinCkBx31.Checked Then
            AinCkBx31.ForeColor = Color.DarkGreen
            AinCkBx31.Text = "On"
        Else
            AinCkBx31.ForeColor = Color.Black
            AinCkBx31.Text = "Off"
        End If
    End Sub
    Private Sub AinCkBx32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AinCkBx32.Checked Then
            AinCkBx32.ForeColor = Color.DarkGreen
            AinCkBx32.Text = "On"
        Else
            AinCkBx32.ForeColor = Color.Black
            AinCkBx32.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Row 3, column 3 box, which drives series Monitor 11.
    ''' </summary>
    Private Sub AinCkBx33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AinCkBx33.Checked Then
            AinCkBx33.ForeColor = Color.DarkGreen
            AinCkBx33.Text = "On"
        Else
            AinCkBx33.ForeColor = Color.Black
            AinCkBx33.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Row 3, column 4 box, which drives series Monitor 12.
    ''' </summary>
    Private Sub AinCkBx34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AinCkBx34.Checked Then
            AinCkBx34.ForeColor = Color.DarkGreen
            AinCkBx34.Text = "On"
        Else
            AinCkBx34.ForeColor = Color.Black
            AinCkBx34.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Row 4 boxes drive series Monitor 13 to 16. This one is Monitor 13.
    ''' </summary>
    Private Sub AinCkBx41_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx41.CheckedChanged
        If AinCkBx41.Checked Then
            AinCkBx41.ForeColor = Color.DarkGreen
            AinCkBx41.Text = "On"
        Else
            AinCkBx41.ForeColor = Color.Black
            AinCkBx41.Text = "Off"
        End If
    End Sub
    ''' <summary>
    ''' Styling for the box that drives series Monitor 14, the last handler in this part of the
    ''' class.
    ''' </summary>
    Private Sub AinCkBx42_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AinCkBx42.CheckedChanged
        If AinCkBx42.Checked Then
            AinCkBx42.ForeColor = Color.DarkGreen
            AinCkBx42.Text = "On"
        Else
            AinCkBx42.ForeColor = Color.Black
            AinCkBx42.Text = "Off"
        End If
    End Sub

End Class
