' Configures the monitor form's trend chart from settings held in MainStartup.Menus, then starts
' its refresh timer. The single shared method, Graph, reads enable flags, colors, names and axis
' choices for twenty-four series named "Monitor 1" to "Monitor 24", plus axis bounds, titles and
' fonts. It writes them onto MainStartup.Monitor1.Chart1 and onto the form's labels and buttons.
' The X axis becomes a two-minute time window starting now; each Y axis either takes its stored
' bounds or switches to auto scale when both stored bounds are the text "NaN". Order matters:
' StartD4T.Graph is called partway through, and the axis assignments, bounds and fonts written
' after it are the last values this method gives the chart.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Holds only the shared Graph routine; it keeps no state of its own and writes into forms and
''' fields that belong to MainStartup, SetupGraph and MonitorChart.
''' </summary>
Public Class InitMonitor

    ''' <summary>
    ''' Applies every stored chart setting to MainStartup.Monitor1 in a fixed sequence: series
    ''' visibility, colors, legend names, X-axis window, Y-axis bounds and auto scale, titles,
    ''' buttons, the call to StartD4T.Graph, per-series Y-axis choice, bound reapplication and
    ''' fonts. Each series is looked up by its exact name, so the chart must already hold series
    ''' named "Monitor 1" through "Monitor 24" for these lookups to succeed.
    ''' </summary>
    Public Shared Sub Graph(Monitor As MonitorChart)
        ' Each enable flag drives two properties together, so a disabled series is hidden both
        ' from the plot and from the legend, and the legend never lists a series that is not
        ' drawn. The same pattern repeats for flags 1 to 24, each paired with the series of the
        ' same number.
        If MainStartup.Menus.D4TEnable1 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 1").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 1").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 1").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 1").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable2 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 2").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 2").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 2").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 2").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable3 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 3").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 3").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 3").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 3").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable4 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 4").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 4").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 4").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 4").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable5 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 5").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 5").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 5").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 5").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable6 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 6").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 6").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 6").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 6").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable7 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 7").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 7").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 7").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 7").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable8 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 8").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 8").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 8").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 8").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable9 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 9").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 9").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 9").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 9").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable10 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 10").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 10").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 10").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 10").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable11 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 11").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 11").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 11").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 11").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable12 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 12").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 12").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 12").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 12").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable13 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 13").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 13").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 13").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 13").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable14 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 14").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 14").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 14").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 14").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable15 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 15").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 15").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 15").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 15").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable16 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 16").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 16").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 16").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 16").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable17 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 17").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 17").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 17").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 17").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable18 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 18").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 18").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 18").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 18").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable19 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 19").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 19").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 19").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 19").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable20 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 20").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 20").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 20").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 20").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable21 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 21").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 21").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 21").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 21").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable22 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 22").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 22").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 22").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 22").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable23 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 23").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 23").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 23").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 23").Enabled = False
        End If
        If MainStartup.Menus.D4TEnable24 = True Then
            MainStartup.Monitor1.Chart1.Series("Monitor 24").IsVisibleInLegend = True
            MainStartup.Monitor1.Chart1.Series("Monitor 24").Enabled = True
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 24").IsVisibleInLegend = False
            MainStartup.Monitor1.Chart1.Series("Monitor 24").Enabled = False
        End If

        ' Colors are stored as text and turned into Color values by ConvertStringToColor.Convert.
        ' They are assigned to all twenty-four series whether or not the series is enabled, so a
        ' hidden series still carries its configured color.
        MainStartup.Monitor1.Chart1.Series("Monitor 1").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM1)
        MainStartup.Monitor1.Chart1.Series("Monitor 2").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM2)
        MainStartup.Monitor1.Chart1.Series("Monitor 3").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM3)
        MainStartup.Monitor1.Chart1.Series("Monitor 4").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM4)
        MainStartup.Monitor1.Chart1.Series("Monitor 5").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM5)
        MainStartup.Monitor1.Chart1.Series("Monitor 6").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM6)
        MainStartup.Monitor1.Chart1.Series("Monitor 7").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM7)
        MainStartup.Monitor1.Chart1.Series("Monitor 8").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM8)
        MainStartup.Monitor1.Chart1.Series("Monitor 9").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM9)
        MainStartup.Monitor1.Chart1.Series("Monitor 10").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM10)
        MainStartup.Monitor1.Chart1.Series("Monitor 11").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM11)
        MainStartup.Monitor1.Chart1.Series("Monitor 12").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM12)
        MainStartup.Monitor1.Chart1.Series("Monitor 13").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM13)
        MainStartup.Monitor1.Chart1.Series("Monitor 14").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM14)
        MainStartup.Monitor1.Chart1.Series("Monitor 15").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM15)
        MainStartup.Monitor1.Chart1.Series("Monitor 16").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM16)
        MainStartup.Monitor1.Chart1.Series("Monitor 17").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM17)
        MainStartup.Monitor1.Chart1.Series("Monitor 18").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM18)
        MainStartup.Monitor1.Chart1.Series("Monitor 19").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM19)
        MainStartup.Monitor1.Chart1.Series("Monitor 20").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM20)
        MainStartup.Monitor1.Chart1.Series("Monitor 21").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM21)
        MainStartup.Monitor1.Chart1.Series("Monitor 22").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM22)
        MainStartup.Monitor1.Chart1.Series("Monitor 23").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM23)
        MainStartup.Monitor1.Chart1.Series("Monitor 24").Color = ConvertStringToColor.Convert(MainStartup.Menus.ColorM24)

        ' The legend shows the user-given monitor names instead of the internal series names. The
        ' series are still addressed by their internal names "Monitor N" everywhere in this
        ' method, so renaming a monitor does not change any lookup here.
        MainStartup.Monitor1.Chart1.Series("Monitor 1").LegendText = MainStartup.Menus.MonitorName1
        MainStartup.Monitor1.Chart1.Series("Monitor 2").LegendText = MainStartup.Menus.MonitorName2
        MainStartup.Monitor1.Chart1.Series("Monitor 3").LegendText = MainStartup.Menus.MonitorName3
        MainStartup.Monitor1.Chart1.Series("Monitor 4").LegendText = MainStartup.Menus.MonitorName4
        MainStartup.Monitor1.Chart1.Series("Monitor 5").LegendText = MainStartup.Menus.MonitorName5
        MainStartup.Monitor1.Chart1.Series("Monitor 6").LegendText = MainStartup.Menus.MonitorName6
        MainStartup.Monitor1.Chart1.Series("Monitor 7").LegendText = MainStartup.Menus.MonitorName7
        MainStartup.Monitor1.Chart1.Series("Monitor 8").LegendText = MainStartup.Menus.MonitorName8
        MainStartup.Monitor1.Chart1.Series("Monitor 9").LegendText = MainStartup.Menus.MonitorName9
        MainStartup.Monitor1.Chart1.Series("Monitor 10").LegendText = MainStartup.Menus.MonitorName10
        MainStartup.Monitor1.Chart1.Series("Monitor 11").LegendText = MainStartup.Menus.MonitorName11
        MainStartup.Monitor1.Chart1.Series("Monitor 12").LegendText = MainStartup.Menus.MonitorName12
        MainStartup.Monitor1.Chart1.Series("Monitor 13").LegendText = MainStartup.Menus.MonitorName13
        MainStartup.Monitor1.Chart1.Series("Monitor 14").LegendText = MainStartup.Menus.MonitorName14
        MainStartup.Monitor1.Chart1.Series("Monitor 15").LegendText = MainStartup.Menus.MonitorName15
        MainStartup.Monitor1.Chart1.Series("Monitor 16").LegendText = MainStartup.Menus.MonitorName16
        MainStartup.Monitor1.Chart1.Series("Monitor 17").LegendText = MainStartup.Menus.MonitorName17
        MainStartup.Monitor1.Chart1.Series("Monitor 18").LegendText = MainStartup.Menus.MonitorName18
        MainStartup.Monitor1.Chart1.Series("Monitor 19").LegendText = MainStartup.Menus.MonitorName19
        MainStartup.Monitor1.Chart1.Series("Monitor 20").LegendText = MainStartup.Menus.MonitorName20
        MainStartup.Monitor1.Chart1.Series("Monitor 21").LegendText = MainStartup.Menus.MonitorName21
        MainStartup.Monitor1.Chart1.Series("Monitor 22").LegendText = MainStartup.Menus.MonitorName22
        MainStartup.Monitor1.Chart1.Series("Monitor 23").LegendText = MainStartup.Menus.MonitorName23
        MainStartup.Monitor1.Chart1.Series("Monitor 24").LegendText = MainStartup.Menus.MonitorName24

        ' The date label shows only today's date in the current culture's long form; times of day
        ' appear on the X-axis labels instead.
        MainStartup.Monitor1.DateLabel.Text = DateTime.Now.ToLongDateString
        Dim NowTS As DateTime = DateTime.Now

        ' With the interval type set to seconds, an Interval of 15 puts a gridline and label every
        ' 15 seconds. Over the two-minute window set below that gives 120 / 15 = 8 steps, so 9
        ' labels from the start time to the end time inclusive.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Seconds
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.Interval = 15

        ' Labels show a 24-hour clock time such as 14:05:30. The view can be zoomed along X and
        ' gets a scrollbar drawn outside the plot area, and the axis runs in normal left-to-right
        ' order.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "HH:mm:ss"
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = True
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = False
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.IsReversed = False

        ' The chart's X values are OLE Automation dates, a Double counting days, so the window is
        ' expressed with ToOADate. Two minutes add 2 / 1440, about 0.001389, to the minimum; for
        ' example, a start of 12:00:00 gives a window ending at 12:02:00.
        Dim ts as date = DateTime.Now
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.Minimum = ts.ToOADate()
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.Maximum = ts.AddMinutes(2).ToOADate()

        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "HH:mm:ss"
        ' The format "{0.0}" shows Y labels with one decimal place, so a value of 21.47 appears as
        ' 21.5.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.0}"
        If MainStartup.Menus.MYaxisMinL IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = Convert.ToDouble(MainStartup.Menus.MYaxisMinL)
        Else
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
        End If
        If MainStartup.Menus.MYaxisMaxL IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = Convert.ToDouble(MainStartup.Menus.MYaxisMaxL)
        Else
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
        End If
        If MainStartup.Menus.MYaxisMinR IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = Convert.ToDouble(MainStartup.Menus.MYaxisMinR)
        Else
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
        End If
        If MainStartup.Menus.MYaxisMaxR IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = Convert.ToDouble(MainStartup.Menus.MYaxisMaxR)
        Else
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
        End If
        ' Turning off IsStartedFromZero lets automatic scaling fit the data range on both Y axes,
        ' so readings such as 95 to 105 are not squeezed above an axis that starts at 0.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False

        ' The chart is moved behind the form's other controls. The refresh timer then starts with
        ' a period of 2000 ms, so it ticks 60 times per two-minute window.
        MainStartup.Monitor1.Chart1.SendToBack()
        MainStartup.Monitor1.ChartTimer.Interval = 2000
        MainStartup.Monitor1.ChartTimer.Enabled = True

        ' The units combo box on SetupGraph is put back to its first entry each time the chart is
        ' set up.
        SetupGraph.UnitsCmboBx.SelectedIndex = 0
        ' Auto scale for the right axis is chosen only when both stored right bounds are the exact
        ' text "NaN"; a single numeric bound leaves the values set above in place. A bound that is
        ' Nothing compares equal to an empty string in Visual Basic, so it never matches "NaN".
        ' The operator is And, not AndAlso, so both comparisons always run.
        If MainStartup.Menus.MYaxisMaxR = "NaN" And MainStartup.Menus.MYaxisMinR = "NaN" Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
            ' ZoomReset followed by Zoom(NaN, NaN) clears any zoomed view on this axis so the full
            ' automatic range shows. The label then turns green to report that auto scale is on.
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset()
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.ScaleView.Zoom(Double.NaN, Double.NaN)
            MainStartup.Monitor1.RAutoScaleLbl.Text = "Right Auto Scale On"
            MainStartup.Monitor1.RAutoScaleLbl.ForeColor = Color.Green
            ' The stored title is rebuilt only in auto-scale mode. If it already holds a degree
            ' sign (Chr(176)), it is replaced by the chart's current right-axis title; otherwise
            ' the unit is appended to that chart title. A D4TDisplayUnits value of 30 picks "F"
            ' and any other value picks "C", so a chart title "Temp " with units 30 becomes "Temp
            ' °F". The block further down then copies the stored title back onto the axis.
            If MainStartup.Menus.MAxisTitleR.ToString.Contains(Chr(176)) Then
                MainStartup.Menus.MAxisTitleR = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title
            ElseIf MainStartup.D4TDisplayUnits = 30 Then
                MainStartup.Menus.MAxisTitleR = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title & Chr(176) & "F"
            Else
                MainStartup.Menus.MAxisTitleR = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title & Chr(176) & "C"
            End If
        End If

        ' The left axis follows the same rule and steps as the right axis above. This branch also
        ' sets MonitorChart's shared MaxYAxisValue and MinYAxisValue to 0, which the right branch
        ' does not touch.
        If MainStartup.Menus.MYaxisMaxL = "NaN" And MainStartup.Menus.MYaxisMinL = "NaN" Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
            MonitorChart.MaxYAxisValue = 0
            MonitorChart.MinYAxisValue = 0
            MainStartup.Monitor1.LAutoScaleLbl.Text = "Left Auto Scale On"
            MainStartup.Monitor1.LAutoScaleLbl.ForeColor = Color.Green
            ' Same title rule as for the right axis, using the left (primary) axis title and
            ' MAxisTitleL, with 30 again selecting "F" and anything else "C".
            If MainStartup.Menus.MAxisTitleL.ToString.Contains(Chr(176)) Then
                MainStartup.Menus.MAxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title
            ElseIf MainStartup.D4TDisplayUnits = 30 Then
                MainStartup.Menus.MAxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & Chr(176) & "F"
            Else
                MainStartup.Menus.MAxisTitleL = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title & Chr(176) & "C"
            End If
        End If
        ' Stored titles, including any rebuilt just above, are written to the axes. A title that
        ' is Nothing leaves the chart's current title unchanged.
        If MainStartup.Menus.MAxisTitleL IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Title = MainStartup.Menus.MAxisTitleL
        End If
        If MainStartup.Menus.MAxisTitleR IsNot Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Title = MainStartup.Menus.MAxisTitleR
        End If
        ' The chart starts in the running state: Pause is shown and Play is hidden. TrendMode gets
        ' a three-line caption through the vbCrLf breaks.
        MainStartup.Monitor1.PauseBtn.Visible = True
        MainStartup.Monitor1.PlayBtn.Visible = False
        MainStartup.Monitor1.TrendMode.Text = "Trend In" + vbCrLf + "Batch" + vbCrLf + "Mode"
        ' StartD4T.Graph runs after the axes, titles and timer are set and before the per-series
        ' axis choices, bound reapplication and fonts. Those later settings are therefore what the
        ' chart holds when this method returns.
        StartD4T.Graph(SetupMonitorGraph)
        ' The axis flags are numbered in groups of four: AxisRC selects the axis for series (R -
        ' 1) * 4 + C, so Axis11 to Axis14 cover Monitor 1 to 4 and Axis64 covers Monitor 24. For
        ' instance, Axis32 maps to (3 - 1) * 4 + 2 = Monitor 10. A value of 0 puts the series on
        ' the primary (left) Y axis, and any other value puts it on the secondary (right) one.
        If MainStartup.Menus.Axis11 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 1").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis12 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 2").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 2").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis13 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 3").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 3").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis14 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 4").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 4").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis21 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 5").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 5").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis22 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 6").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 6").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis23 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 7").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 7").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis24 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 8").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 8").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis31 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 9").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 9").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis32 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 10").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 10").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis33 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 11").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 11").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis34 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 12").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 12").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis41 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 13").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 13").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis42 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 14").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 14").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis43 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 15").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 15").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis44 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 16").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 16").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis51 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 17").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 17").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis52 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 18").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 18").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis53 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 19").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 19").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis54 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 20").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 20").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis61 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 21").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 21").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis62 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 22").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 22").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis63 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 23").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 23").YAxisType = AxisType.Secondary

        End If
        If MainStartup.Menus.Axis64 = 0 Then
            MainStartup.Monitor1.Chart1.Series("Monitor 24").YAxisType = AxisType.Primary
        Else
            MainStartup.Monitor1.Chart1.Series("Monitor 24").YAxisType = AxisType.Secondary

        End If

        ' Stored bounds are written again after StartD4T.Graph, so they override whatever the
        ' chart held at that point. In Visual Basic, a string compared with <> Nothing is compared
        ' with the empty string, so only non-empty bounds pass; the value is then converted to
        ' Double implicitly. Left bounds come first, then right.
        If MainStartup.Menus.MYaxisMinL <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = MainStartup.Menus.MYaxisMinL
        End If
        If MainStartup.Menus.MYaxisMaxL <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = MainStartup.Menus.MYaxisMaxL
        End If

        If MainStartup.Menus.MYaxisMinR <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = MainStartup.Menus.MYaxisMinR
        End If
        If MainStartup.Menus.MYaxisMaxR <> Nothing Then
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = MainStartup.Menus.MYaxisMaxR
        End If

        ' FontConverter.ConvertFromString rebuilds a Font from its stored text form. One stored
        ' font and one ARGB integer color serve both Y axes, so left and right labels always look
        ' alike, and the color is applied only when a font is stored.
        If MainStartup.Menus.MYAxisFont IsNot Nothing Then
            Dim YAxisFont As New FontConverter()
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.Font = YAxisFont.ConvertFromString(MainStartup.Menus.MYAxisFont)
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(MainStartup.Menus.MYAxisColor)

            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.LabelStyle.Font = YAxisFont.ConvertFromString(MainStartup.Menus.MYAxisFont)
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.FromArgb(MainStartup.Menus.MYAxisColor)
        End If
        ' The X axis has its own stored font and color, applied the same way and likewise only
        ' when a font string exists.
        If MainStartup.Menus.MXAxisFont IsNot Nothing Then
            Dim XAxisFont As New FontConverter()
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.Font = XAxisFont.ConvertFromString(MainStartup.Menus.MXAxisFont)
            MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(MainStartup.Menus.MXAxisColor)

        End If
        ' The X axis direction is set to normal once more as the last step, after StartD4T.Graph
        ' has run, so time runs left to right when this method finishes.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.IsReversed = False

    End Sub

End Class
