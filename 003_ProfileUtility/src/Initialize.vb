''' <summary>
''' Applies saved setup values to the trend chart form: cursors, axis fonts and colours, grid and
''' background colours, Y-axis limits, series visibility and the trend control buttons. FastGraph is
''' the only entry point. It also copies the pen, background and grid colours onto the colour
''' buttons of the SetupGraph form so both forms match. It fills missing background colour, grid
''' colour and Y limits into the SetupInfo object it is given, so the caller sees those defaults
''' afterwards. The Y limits are set from the stored strings first, and the "NaN" auto-scale block
''' near the end can override them.
''' </summary>
Public Class Initialize

    Public Shared Sub FastGraph(ByVal SetupInfoTemp As SetupInfo, ByVal FastChart As FastChart)

        ' This starts at 0 and is not changed before the checks at 73 and 88, so those checks
        ' depend only on the setup flags and the profile status text.
        Dim LocalTrendAvail As Integer = 0

        'Init FastChart Graph
        FastChart.Chart1.ChartAreas(0).CursorX.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        FastChart.Chart1.ChartAreas(0).CursorY.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        FastChart.Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
        FastChart.Chart1.ChartAreas(0).CursorY.IsUserEnabled = True
        ' The font strings are parsed by FontConverter. When a string is Nothing, the axis keeps
        ' its current font and colour. The colour is stored as an ARGB integer, and the right axis
        ' (Y2) gets the same font and colour as the left.
        If (SetupInfoTemp.YAxisFont IsNot Nothing) Then
            Dim contObj As New System.Drawing.FontConverter()
            FastChart.Chart1.ChartAreas(0).AxisY.LabelStyle.Font = DirectCast(contObj.ConvertFromString(SetupInfoTemp.YAxisFont), System.Drawing.Font)
            FastChart.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(SetupInfoTemp.YAxisColor)
            FastChart.Chart1.ChartAreas(0).AxisY2.LabelStyle.Font = DirectCast(contObj.ConvertFromString(SetupInfoTemp.YAxisFont), System.Drawing.Font)
            FastChart.Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.FromArgb(SetupInfoTemp.YAxisColor)
        End If
        If (SetupInfoTemp.XAxisFont IsNot Nothing) Then
            Dim contObj As New System.Drawing.FontConverter()
            FastChart.Chart1.ChartAreas(0).AxisX.LabelStyle.Font = DirectCast(contObj.ConvertFromString(SetupInfoTemp.XAxisFont), System.Drawing.Font)
            FastChart.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(SetupInfoTemp.XAxisColor)
        End If

        ' The four pen colour buttons on SetupGraph take the four stored pen colours, so the setup
        ' dialog shows what the chart will use.
        SetupGraph.PenColorBtn1.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor1)
        SetupGraph.PenColorBtn2.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor2)
        SetupGraph.PenColorBtn3.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor3)
        SetupGraph.PenColorBtn4.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor4)

        ' The background and grid colours are defaulted together, and only when the background
        ' colour is missing. The defaults are written back into SetupInfoTemp.
        If (SetupInfoTemp.GraphBackColor Is Nothing) Then
            SetupInfoTemp.GraphBackColor = ColorToString.Convert(System.Drawing.Color.White)
            SetupInfoTemp.GridLineColor = ColorToString.Convert(System.Drawing.Color.LightGray)
        End If
        FastChart.Chart1.ChartAreas(0).BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GraphBackColor)
        SetupGraph.BackColorBtn.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GraphBackColor)
        ' The X minor grid is drawn in the background colour, so it blends in. Every other grid
        ' line uses the grid colour.
        FastChart.Chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GraphBackColor)
        FastChart.Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
        FastChart.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
        FastChart.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
        FastChart.Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
        FastChart.Chart1.ChartAreas(0).AxisY2.MinorGrid.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
        SetupGraph.GridLineBtn.BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)

        FastChart.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
        ' Labels always show two decimals; for example, 12.5 displays as "12.50".
        FastChart.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0:0.00}"

        ' Missing limits default to 0 to 100. They are stored back as strings because the limits
        ' are kept as text.
        If (SetupInfoTemp.YFastaxisMaxL Is Nothing) Then
            SetupInfoTemp.YFastaxisMaxL = "100"
        End If
        If (SetupInfoTemp.YFastaxisMinL Is Nothing) Then
            SetupInfoTemp.YFastaxisMinL = "0"
        End If
        FastChart.Chart1.ChartAreas(0).AxisY.Minimum = System.Convert.ToDouble(SetupInfoTemp.YFastaxisMinL)
        FastChart.Chart1.ChartAreas(0).AxisY.Maximum = System.Convert.ToDouble(SetupInfoTemp.YFastaxisMaxL)
        FastChart.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
        ' The right axis is fixed at 0 to 100 whatever the setup values are.
        FastChart.Chart1.ChartAreas(0).AxisY2.Minimum = 0
        FastChart.Chart1.ChartAreas(0).AxisY2.Maximum = 100

        ' These series are looked up by name, so the chart must already contain all four.
        FastChart.Chart1.Series("PV").BorderWidth = 1
        FastChart.Chart1.Series("CurrentSP").BorderWidth = 1
        FastChart.Chart1.Series("TargetSP").BorderWidth = 1
        FastChart.Chart1.Series("PercentPWR").BorderWidth = 1
        FastChart.Chart1.ChartAreas(0).CursorY.IsUserEnabled = True
        FastChart.Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' An interval of 0 lets the Y cursor move freely instead of snapping to steps.
        FastChart.Chart1.ChartAreas(0).CursorY.Interval = 0

        FastChart.Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
        FastChart.Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = True
        FastChart.Chart1.ChartAreas(0).AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        FastChart.Chart1.ChartAreas(0).AxisY.ScaleView.SmallScrollMinSize = 0

        ' Because LocalTrendAvail is 0 here, the start time is stamped and shown only when
        ' TrendRunFlag is off. The format gives an unpadded month, a two-digit day and 24-hour
        ' time.
        If LocalTrendAvail = 1 Or (LocalTrendAvail = 0 And (Not SetupInfoTemp.TrendRunFlag)) Then
            FastChart.StartTimeValue.Text = Format(Date.Now, "M/dd/yyyy HH:mm:ss")
            FastChart.StartTimeValue.Visible = True
            FastChart.StopTimeValue.Visible = False
            FastChart.TrendStartLbl.Visible = True
            FastChart.TrendStopLbl.Visible = False
        Else
            FastChart.StartTimeValue.Visible = False
            FastChart.StopTimeValue.Visible = False
            FastChart.TrendStartLbl.Visible = False
            FastChart.TrendStopLbl.Visible = False
            FastChart.PauseBtn.Visible = True
            FastChart.PlayBtn.Visible = False
        End If

        ' A running profile always shows Pause rather than Play, even if the branch above left
        ' them unchanged.
        If LocalTrendAvail = 0 And FastChart.ProfileStatusValue1.Text = "Running" Then
            FastChart.PauseBtn.Visible = True
            FastChart.PlayBtn.Visible = False
        End If

        ' Both branches show the trend group, Pause and Clear, hide Play and set the label to
        ' "Trending". Only a running profile that is not a batch run also shows Rewind and
        ' Forward. The other branch hides the time labels when TrendRunFlag is set and re-enables
        ' Play.
        If FastChart.ProfileStatusValue1.Text = "Running" And (Not SetupInfoTemp.BatchRunFlag) Then

            FastChart.StopTimeValue.Visible = False
            FastChart.TrendStopLbl.Visible = False
            FastChart.TrendControlGrpBx.Show()
            FastChart.PauseBtn.Show()
            FastChart.PauseBtn.Visible = True
            FastChart.ClearTrendBtn.Show()
            FastChart.PlayBtn.Hide()
            FastChart.RewindButton.Show()
            FastChart.ForwardButton.Show()
            FastChart.GraphStatLbl.Text = "Trending"
            FastChart.GraphStatLbl.BackColor = Color.Lime
            LocalTrendAvail = 1
        Else
            LocalTrendAvail = 0
            If SetupInfoTemp.TrendRunFlag Then
                FastChart.StopTimeValue.Visible = False
                FastChart.StartTimeValue.Visible = False
                FastChart.TrendStartLbl.Visible = False
                FastChart.TrendStopLbl.Visible = False
            End If

            FastChart.TrendControlGrpBx.Show()
            FastChart.PauseBtn.Show()
            FastChart.PauseBtn.Visible = True
            FastChart.ClearTrendBtn.Show()
            FastChart.PlayBtn.Hide()
            FastChart.PlayBtn.Enabled = True
            FastChart.GraphStatLbl.Text = "Trending"
            FastChart.GraphStatLbl.BackColor = Color.Lime
        End If

        ' Auto-scale applies only when both limits are the text "NaN". Then the fixed limits set
        ' above are replaced by NaN, the zoom is reset, and the form's stored min and max are
        ' zeroed.
        If SetupInfoTemp.YFastaxisMaxL = "NaN" And SetupInfoTemp.YFastaxisMinL = "NaN" Then
            FastChart.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
            FastChart.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            FastChart.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
            FastChart.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
            FastChart.MaxYAxisValue = 0
            FastChart.MinYAxisValue = 0
            FastChart.LAutoScaleLbl.Text = "Left Auto Scale On"
            FastChart.LAutoScaleLbl.ForeColor = Color.Green
        End If

        ' Each pen checkbox flag switches one series on or off, in the order PV, CurrentSP,
        ' TargetSP, PercentPWR.
        If SetupInfoTemp.FastPenCkBx1 = True Then FastChart.Chart1.Series("PV").Enabled = True Else FastChart.Chart1.Series("PV").Enabled = False
        If SetupInfoTemp.FastPenCkBx2 = True Then FastChart.Chart1.Series("CurrentSP").Enabled = True Else FastChart.Chart1.Series("CurrentSP").Enabled = False
        If SetupInfoTemp.FastPenCkBx3 = True Then FastChart.Chart1.Series("TargetSP").Enabled = True Else FastChart.Chart1.Series("TargetSP").Enabled = False
        If SetupInfoTemp.FastPenCkBx4 = True Then FastChart.Chart1.Series("PercentPWR").Enabled = True Else FastChart.Chart1.Series("PercentPWR").Enabled = False
        FastChart.TrendEnableCkBx.Checked = SetupInfoTemp.FastTrendEnableFlag

        '****************End of FastGraph updates****************************
    End Sub
End Class
