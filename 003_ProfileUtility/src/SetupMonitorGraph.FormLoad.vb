' The form's Load handler fills this setup form from the shared MainStartup.Menus settings and
' applies the same settings to the chart on MainStartup.Monitor1, so the dialog and the live graph
' start out matching. It runs in a fixed order. First it sets the colours for the 24 monitor
' buttons and for the chart background and grid, with defaults when none are stored. Then it draws
' the graph with StartD4T.Graph(Me), fills in the axis titles, and works out the maximum trend
' time from the sample rate. Next it restores each monitor's axis choice and assigns every
' "Monitor n" series to the left or right Y axis, and it applies any stored Y-axis limits.
' IsLoaded is set True only at the very end.
Partial Public Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler reads and writes global state, not just its own controls: where a setting is
    ''' missing it writes a default back into MainStartup.Menus, so the next load takes the stored
    ''' branch instead.
    ''' </summary>
    Private Sub SetupMonitorGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The buttons form a grid of 6 rows by 4 columns, and button AInBtn rc takes ColorM number
        ' (r-1)*4+c. For example AInBtn32 gets ColorM10 and AInBtn64 gets ColorM24. The same
        ' numbering links the buttons to the "Monitor n" series further down. VB names are
        ' case-insensitive, so AinBtn12 follows the same pattern.
        AInBtn11.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM1)

        AinBtn12.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM2)
        AinBtn13.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM3)
        AInBtn14.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM4)

        AInBtn21.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM5)
        AInBtn22.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM6)
        AInBtn23.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM7)
        AInBtn24.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM8)

        AInBtn31.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM9)
        AInBtn32.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM10)
        AInBtn33.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM11)
        AInBtn34.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM12)

        AInBtn41.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM13)
        AInBtn42.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM14)
        AInBtn43.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM15)
        AInBtn44.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM16)

        AInBtn51.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM17)
        AInBtn52.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM18)
        AInBtn53.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM19)
        AInBtn54.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM20)

        AInBtn61.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM21)
        AInBtn62.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM22)
        AInBtn63.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM23)
        AInBtn64.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.ColorM24)

        ' Only the background colour is checked. When it is Nothing, both background and grid
        ' defaults (white and light gray) are stored together as strings, so every conversion
        ' below gets a value on a first run.
        If MainStartup.Menus.MGraphBackColor Is Nothing Then
            MainStartup.Menus.MGraphBackColor = ColorToString.Convert(Color.White)
            MainStartup.Menus.MGraphGridColor = ColorToString.Convert(Color.LightGray)
        End If

        ' Only the first chart area (index 0) is styled. Every axis and grid setting in this
        ' handler targets that same area.
        MainStartup.Monitor1.Chart1.ChartAreas(0).BackColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphBackColor)

        BackColorBtn.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphBackColor)

        ' The one stored grid colour is used for both major and minor grid lines on X, Y and Y2,
        ' so all grid lines look the same. GridLineBtn shows that colour too.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)

        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)

        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.MinorGrid.LineColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)
        GridLineBtn.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.MGraphGridColor)
        '---- Draw Graph ------
        StartD4T.Graph(Me)


        ' The AxisY.Title read in the fallback is whatever the chart holds after
        ' StartD4T.Graph(Me) above has run. A stored left title is shown as-is. Otherwise a degree
        ' sign (Chr(176)) and a unit letter are added: F when D4TDisplayUnits is 30, C for any
        ' other value. For example, a title "Temp" becomes "Temp °F". The result is saved to
        ' Menus, so the suffix is not added again on the next load.
        If MainStartup.Menus.MAxisTitleL <> NoString Then
            LeftAxisNameTxBx.Text = MainStartup.Menus.MAxisTitleL
        Else
            If MainStartup.D4TDisplayUnits = 30 Then
                MainStartup.Menus.MAxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "F"
            Else
                MainStartup.Menus.MAxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & " " & Chr(176) & "C"
            End If
            LeftAxisNameTxBx.Text = MainStartup.Menus.MAxisTitleL
        End If

        ' The right-axis fallback copies the AxisY2 title without any unit suffix, and also saves
        ' it into Menus.
        If MainStartup.Menus.MAxisTitleR <> NoString Then
            RightAxisNameTxBx.Text = MainStartup.Menus.MAxisTitleR
        Else
            MainStartup.Menus.MAxisTitleR = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title
            RightAxisNameTxBx.Text = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title
        End If

        ' Both start at 0. If UnitsCmboBx has no item 0–2 selected (for example SelectedIndex -1),
        ' the factor stays 0, the computed time is zero, and the label reads "0 Seconds".
        Dim UnitSecondsMultiplierFactor As Decimal = 0
        Dim SampleRatio As Decimal = 0

        ' A stored sample rate replaces the text box value. Otherwise the box's existing text is
        ' parsed, and Decimal.Parse throws a FormatException if that text is empty or not a
        ' number.
        If MainStartup.Menus.MSampleRateValue <> "" Then
            SamRateValue.Text = MainStartup.Menus.MSampleRateValue
        End If
        SampleRatio = Decimal.Parse(SamRateValue.Text)

        ' The factor turns the sample rate into seconds, based on the selected unit: 1 for
        ' seconds, 60 for minutes, 3600 for hours.
        Select Case Me.UnitsCmboBx.SelectedIndex   'converts seconds to whatever unit is being used [Seconds, Minutes, Hours]
            Case 0 : UnitSecondsMultiplierFactor = 1 'displays trend time in whatever units selected for sample rate
            Case 1 : UnitSecondsMultiplierFactor = 60
            Case 2 : UnitSecondsMultiplierFactor = 3600
        End Select

        ' The total span in seconds is MaxDataPoints × rate × factor. CInt rounds it to a whole
        ' number of seconds and overflows if the result is above Integer.MaxValue. Worked example:
        ' 1000 points at 0.5 per sample in minutes gives 1000 × 0.5 × 60 = 30000 s, which is 8 h
        ' 20 min 0 s.
        Dim calctime As TimeSpan = TimeSpan.FromSeconds(CInt(MainStartup.MaxDataPoints * SampleRatio * UnitSecondsMultiplierFactor))


        ' The four checks below cannot both be true, so exactly one label format is used. It
        ' starts at the largest non-zero unit and always lists the smaller units after it, even
        ' when they are zero. Days has no upper limit, while Hours, Minutes and Seconds stay
        ' within 0–23 and 0–59.
        If calctime.Days <> 0 Then
            CalcTimeLbl.Text = "Maximum Trend Time: " + calctime.Days.ToString + " Days " + calctime.Hours.ToString + " Hours " + calctime.Minutes.ToString + " Minutes " + CStr(calctime.Seconds) + " Seconds"
        End If

        ' With the 30000 s example, Days is 0 and Hours is 8, so the label reads "Maximum Trend
        ' Time: 8 Hours 20 Minutes 0 Seconds".
        If calctime.Days = 0 And calctime.Hours <> 0 Then
            CalcTimeLbl.Text = "Maximum Trend Time: " + calctime.Hours.ToString + " Hours " + calctime.Minutes.ToString + " Minutes " + CStr(calctime.Seconds) + " Seconds"
        End If

        If calctime.Days = 0 And calctime.Hours = 0 And calctime.Minutes <> 0 Then
            CalcTimeLbl.Text = "Maximum Trend Time: " + calctime.Minutes.ToString + " Minutes " + CStr(calctime.Seconds) + " Seconds"
        End If

        ' This covers spans under one minute, including the zero span produced when no unit is
        ' selected.
        If calctime.Days = 0 And calctime.Hours = 0 And calctime.Minutes = 0 Then
            CalcTimeLbl.Text = "Maximum Trend Time: " + CStr(calctime.Seconds) + " Seconds"
        End If


        ' The stored rate is written to the text box again after the trend time has been computed.
        ' It matches the value parsed above, since both come from the same Menus setting.
        If MainStartup.Menus.MSampleRateValue <> "" Then
            SamRateValue.Text = MainStartup.Menus.MSampleRateValue
        End If

        SamRateValue.Text = String.Format("{0:0.0}", SamRateValue.Text.ToString)

        ' Each axis box is first set to item 0 and then to its stored Menus value, so the stored
        ' value is what it ends up showing. ComboBox throws ArgumentOutOfRangeException for a
        ' stored index below -1 or at or past the item count.
        AxisCmBx11.SelectedIndex = 0
        AxisCmBx12.SelectedIndex = 0
        AxisCmBx13.SelectedIndex = 0
        AxisCmBx14.SelectedIndex = 0

        AxisCmBx21.SelectedIndex = 0
        AxisCmBx22.SelectedIndex = 0
        AxisCmBx23.SelectedIndex = 0
        AxisCmBx24.SelectedIndex = 0

        AxisCmBx31.SelectedIndex = 0
        AxisCmBx32.SelectedIndex = 0
        AxisCmBx33.SelectedIndex = 0
        AxisCmBx34.SelectedIndex = 0

        AxisCmBx41.SelectedIndex = 0
        AxisCmBx42.SelectedIndex = 0
        AxisCmBx43.SelectedIndex = 0
        AxisCmBx44.SelectedIndex = 0

        AxisCmBx51.SelectedIndex = 0
        AxisCmBx52.SelectedIndex = 0
        AxisCmBx53.SelectedIndex = 0
        AxisCmBx54.SelectedIndex = 0

        AxisCmBx61.SelectedIndex = 0
        AxisCmBx62.SelectedIndex = 0
        AxisCmBx63.SelectedIndex = 0
        AxisCmBx64.SelectedIndex = 0


        ' AxisCmBx rc is paired with Menus.Axis rc, using the same 6 × 4 row and column numbering
        ' as the colour buttons.
        AxisCmBx11.SelectedIndex = MainStartup.Menus.Axis11
        AxisCmBx12.SelectedIndex = MainStartup.Menus.Axis12
        AxisCmBx13.SelectedIndex = MainStartup.Menus.Axis13
        AxisCmBx14.SelectedIndex = MainStartup.Menus.Axis14

        AxisCmBx21.SelectedIndex = MainStartup.Menus.Axis21
        AxisCmBx22.SelectedIndex = MainStartup.Menus.Axis22
        AxisCmBx23.SelectedIndex = MainStartup.Menus.Axis23
        AxisCmBx24.SelectedIndex = MainStartup.Menus.Axis24

        AxisCmBx31.SelectedIndex = MainStartup.Menus.Axis31
        AxisCmBx32.SelectedIndex = MainStartup.Menus.Axis32
        AxisCmBx33.SelectedIndex = MainStartup.Menus.Axis33
        AxisCmBx34.SelectedIndex = MainStartup.Menus.Axis34

        AxisCmBx41.SelectedIndex = MainStartup.Menus.Axis41
        AxisCmBx42.SelectedIndex = MainStartup.Menus.Axis42
        AxisCmBx43.SelectedIndex = MainStartup.Menus.Axis43
        AxisCmBx44.SelectedIndex = MainStartup.Menus.Axis44

        AxisCmBx51.SelectedIndex = MainStartup.Menus.Axis51
        AxisCmBx52.SelectedIndex = MainStartup.Menus.Axis52
        AxisCmBx53.SelectedIndex = MainStartup.Menus.Axis53
        AxisCmBx54.SelectedIndex = MainStartup.Menus.Axis54

        AxisCmBx61.SelectedIndex = MainStartup.Menus.Axis61
        AxisCmBx62.SelectedIndex = MainStartup.Menus.Axis62
        AxisCmBx63.SelectedIndex = MainStartup.Menus.Axis63
        AxisCmBx64.SelectedIndex = MainStartup.Menus.Axis64

        ' Index 0 puts the series on the primary (left) Y axis. Any other index, including -1 for
        ' no selection, puts it on the secondary (right) Y axis, which uses the AxisY2 title, grid
        ' and limits set in this handler. Box rc controls series "Monitor (r-1)*4+c", so row 1
        ' covers Monitors 1–4.
        If AxisCmBx11.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx12.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 2").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 2").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx13.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 3").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 3").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx14.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 4").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 4").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        ' Row 2 boxes control Monitors 5–8.
        If AxisCmBx21.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 5").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 5").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx22.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 6").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 6").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx23.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 7").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 7").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx24.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 8").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 8").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        ' Row 3 boxes control Monitors 9–12.
        If AxisCmBx31.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 9").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 9").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx32.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 10").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 10").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx33.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 11").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 11").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx34.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 12").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 12").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        ' Row 4 boxes control Monitors 13–16.
        If AxisCmBx41.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 13").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 13").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx42.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 14").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 14").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx43.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 15").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 15").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx44.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 16").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 16").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If


        ' Row 5 boxes control Monitors 17–20.
        If AxisCmBx51.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 17").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 17").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx52.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 18").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 18").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx53.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 19").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 19").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx54.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 20").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 20").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        ' Row 6 boxes control Monitors 21–24, which completes the 24 series that have colour
        ' buttons.
        If AxisCmBx61.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 21").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 21").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx62.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 22").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 22").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx63.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 23").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 23").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        If AxisCmBx64.SelectedIndex = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 24").YAxisType = DataVisualization.Charting.AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 24").YAxisType = DataVisualization.Charting.AxisType.Secondary
        End If

        ' Comparing with Nothing treats the setting type's default value as "not set". For a
        ' numeric setting that default is 0, so a stored limit of exactly 0 is skipped and the
        ' axis keeps the value it already had. The left limits go to AxisY.
        If MainStartup.Menus.MYaxisMinL <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = MainStartup.Menus.MYaxisMinL
        End If

        If MainStartup.Menus.MYaxisMaxL <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = MainStartup.Menus.MYaxisMaxL
        End If

        ' The right limits go to AxisY2 and follow the same rule: a default-valued setting leaves
        ' the axis as it is.
        If MainStartup.Menus.MYaxisMinR <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = MainStartup.Menus.MYaxisMinR
        End If

        If MainStartup.Menus.MYaxisMaxR <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = MainStartup.Menus.MYaxisMaxR
        End If

        ' The flag becomes True only after every control above has been filled, so it reads False
        ' during all of the SelectedIndex and Text assignments this handler makes.
        IsLoaded = True

    End Sub

End Class
