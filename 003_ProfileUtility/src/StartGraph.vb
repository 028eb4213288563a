' Resets and configures the main window's trend chart and its status panel at the start of a trend
' run, then starts the chart sampling timer. The one shared method, Trending, reads a SetupInfo
' record and writes into controls on the Main1 and SetupGraph forms. In order, it sets axis
' formats and limits, series widths, colours, legend text and axis sides, then label colours and
' visibility, and finally status text and graph mode. Series are looked up by fixed name strings,
' so the chart must already hold every named series. Points are cleared and every series is
' disabled before SetPen.Values runs, and the per-zone axis blocks run before a final pass that
' decides whether the right axis shows. The timer interval is set before ChartTimer is enabled.
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Trending is Shared, so callers run it without an instance and pass in every form and settings
''' object it touches.
''' </summary>
Public Class StartGraph
    ''' <summary>
    ''' Chamber, Humidity, PartTemp and Setpoint start as empty strings, while StartTime and
    ''' StopTime start as Nothing. Trending reads none of these instance fields; it works only
    ''' through its parameters and the shared GraphMode.
    ''' </summary>
    Public Chamber As String = ""
    Public Humidity As String = ""
    Public PartTemp As String = ""
    Public Setpoint As String = ""
    Public StartTime As String
    Public StopTime As String

    ''' <summary>
    ''' Shared by all StartGraph instances and read by Trending when it decides whether to stamp a
    ''' start time. A value of 1 always stamps it, and 0 stamps it only when
    ''' SetupInfoTemp.TrendRunFlag is False. This is a separate field from ControlMain.GraphMode,
    ''' which Trending writes near its end and which does not change this one.
    ''' </summary>
    Public Shared GraphMode As Integer

    Private OneTime As Integer = 0
    Private MaxReached As Integer = 0

    ''' <summary>
    ''' Prepares the chart and the panel controls for a new trend run. The whole body sits in one
    ''' Try whose Catch shows the error, so the first exception ends setup at that step with a message
    ''' and every later step is skipped, including the sample-rate setup and enabling ChartTimer at the
    ''' end. Steps here that can throw include a series name missing from Chart1, a non-numeric
    ''' Y-axis limit string, and setting SelectedIndex on an empty combo box.
    ''' </summary>
    Public Shared Sub Trending(SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupGraph As SetupGraph, MenuMgrTemp As MenuMgr, Analog As Analog)
        Try

            '******************************************************************************
            'Main Sub for enabling the zones being used.
            'Checking right and left Y axis to decide which to put the zone on and
            'which title to change.
            'Enabling Graphing with the start button.
            '******************************************************************************
            If ControlMain.Chart1 Is Nothing Then
                ' With no chart there is nothing to configure, so the method leaves before any
                ' control changes and before ChartTimer is enabled. No message appears, because
                ' this is a plain return rather than an exception reaching the Catch.
                Return
            End If

            ' The right-axis auto-scale label starts hidden. The zone blocks further down may show
            ' it again, and the DefaultVisibility pass near the end makes the final call on it.
            ControlMain.RAutoScaleLbl.Visible = False

            'Enabling IntervalType to prevent X axis from disappearing on start
            ControlMain.Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Number
            ' NaN lets the X axis take its maximum from the data instead of keeping a limit left
            ' over from an earlier run. The mode 0 branch further down applies the same two
            ' settings again.
            ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN

            ' InputScale picks how many decimal places both Y axes show in their labels, from 0 to
            ' 3. With InputScale 2 a reading of 12.5 is labelled with two places, as 12.50. Any
            ' other value matches no case and leaves both formats as they were.
            Select Case SetupInfoTemp.InputScale
                Case 0
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0}"
                Case 1
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.0}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.0}"
                Case 2
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.00}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.00}"
                Case 3
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.000}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.000}"
            End Select

            'Y Axis Setup - Set max & min
            If SetupInfoTemp.LAutoScale = False Then
                ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = Convert.ToDouble(SetupInfoTemp.YaxisMinL)
                ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = Convert.ToDouble(SetupInfoTemp.YaxisMaxL)
            Else
                ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
            End If
            ' Without this, automatic scaling can stretch the axis down to zero. With it, readings
            ' between 150 and 160 get an axis fitted near that band.
            ControlMain.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False

            'Y2 Axis Setup - Set max & min
            If SetupInfoTemp.RAutoScale = False Then
                ' The right axis follows the same rule, using RAutoScale and the right-hand limit
                ' strings. Whether the right axis is shown at all is decided separately, in the
                ' DefaultVisibility pass near the end.
                ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = Convert.ToDouble(SetupInfoTemp.YaxisMinR)
                ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = Convert.ToDouble(SetupInfoTemp.YaxisMaxR)
            Else
                ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
            End If

            ' This lets the user drag across the X axis to select a span. The zoom and cursor
            ' settings further down build on it.
            ControlMain.Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True

            'Enabling IntervalType to prevent X axis from disappearing on start
            ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.SizeType = DateTimeIntervalType.Number

            ' SendToBack changes only the chart's z-order among the controls that share its
            ' parent, placing it beneath them.
            ControlMain.Chart1.SendToBack()

            'Setting Series Line Width
            'Changing point to show or hide will decide if you want to see the line and points
            ControlMain.Chart1.Series("Zone 1").BorderWidth = 1
            ' Each series in this list gets a one-pixel line. The band series ("High Band", "Low
            ' Band" and their "2" twins) appear in neither this list nor the colour list. They
            ' keep the width and colour they already have, although they are still cleared and
            ' disabled below.
            ControlMain.Chart1.Series("Zone 2").BorderWidth = 1
            ControlMain.Chart1.Series("Zone 3").BorderWidth = 1
            ControlMain.Chart1.Series("Zone 4").BorderWidth = 1
            ControlMain.Chart1.Series("Zone 5").BorderWidth = 1
            ControlMain.Chart1.Series("Zone 6").BorderWidth = 1
            ControlMain.Chart1.Series("PID 1 Heat PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 1 Cool PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 2 Heat PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 2 Cool PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 3 Heat PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 3 Cool PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 4 Heat PWR").BorderWidth = 1
            ControlMain.Chart1.Series("PID 4 Cool PWR").BorderWidth = 1
            ControlMain.Chart1.Series("Limit 1").BorderWidth = 1
            ControlMain.Chart1.Series("Limit 2").BorderWidth = 1
            ControlMain.Chart1.Series("Current Setpoint").BorderWidth = 1
            ControlMain.Chart1.Series("Current Setpoint 2").BorderWidth = 1
            ControlMain.Chart1.Series("PID 1 Setpoint").BorderWidth = 1
            ControlMain.Chart1.Series("PID 2 Setpoint").BorderWidth = 1
            ControlMain.Chart1.Series("PID 3 Setpoint").BorderWidth = 1
            ControlMain.Chart1.Series("PID 4 Setpoint").BorderWidth = 1
            ControlMain.Chart1.Series("PID 1 Current SP").BorderWidth = 1
            ControlMain.Chart1.Series("PID 2 Current SP").BorderWidth = 1
            ControlMain.Chart1.Series("PID 3 Current SP").BorderWidth = 1
            ControlMain.Chart1.Series("PID 4 Current SP").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 11").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 12").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 13").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 14").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 21").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 22").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 23").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 24").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 31").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 32").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 33").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 34").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 41").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 42").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 43").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 44").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 51").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 52").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 53").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 54").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 61").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 62").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 63").BorderWidth = 1
            ControlMain.Chart1.Series("Analog 64").BorderWidth = 1

            'Making sure the legend fonts match the designated color.
            'Zone Series Lines
            ControlMain.Chart1.Series("Zone 1").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
            ' Colours are stored as strings and turned into Color values by
            ' ConvertStringToColor.Convert. Zones 1 to 6 take Color1 to Color6. Each Series
            ' indexer lookup throws if the chart has no series of that name, which ends setup at
            ' that step.
            ControlMain.Chart1.Series("Zone 2").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
            ControlMain.Chart1.Series("Zone 3").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
            ControlMain.Chart1.Series("Zone 4").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
            ControlMain.Chart1.Series("Zone 5").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color5)
            ControlMain.Chart1.Series("Zone 6").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color6)

            'PID Series Lines
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color9)
            ' The PID power series take Color9 to Color16 in heat/cool pairs: PID n heat takes
            ' Color(7+2n) and PID n cool takes Color(8+2n). For PID 3 that gives Color13 and
            ' Color14. The PID heat and cool value labels further down use the same indices, so
            ' each label matches its trace.
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color10)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color11)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color12)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color13)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color14)
            ControlMain.Chart1.Series("PID 4 Heat PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color15)
            ControlMain.Chart1.Series("PID 4 Cool PWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color16)

            'Profile Setpoint Series Lines
            ControlMain.Chart1.Series("Current Setpoint").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color17)
            ' The profile setpoint colours run from Color17 to Color24, but not in series order.
            ' Current Setpoint takes Color17, the two limits take Color18 and Color19, the four
            ' PID setpoints take Color20 to Color23, and Current Setpoint 2 takes Color24. The
            ' panel labels below use the same indices.
            ControlMain.Chart1.Series("Limit 1").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color18)
            ControlMain.Chart1.Series("Limit 2").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color19)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color20)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color21)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color22)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color23)
            ControlMain.Chart1.Series("Current Setpoint 2").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color24)

            'Current SP Series Lines
            ControlMain.Chart1.Series("PID 1 Current SP").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color25)
            ' The Current SP series for PID 1 to 4 take Color25 to Color28. CurSPValue1 to
            ' CurSPValue4 further down use the same colours.
            ControlMain.Chart1.Series("PID 2 Current SP").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color26)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color27)
            ControlMain.Chart1.Series("PID 4 Current SP").Color = ConvertStringToColor.Convert(SetupInfoTemp.Color28)

            'Analog Input Series Lines
            ControlMain.Chart1.Series("Analog 11").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor11)
            ' The analog series are named by two digits, from 11 through 64, and each takes the
            ' AInColor field ending in the same two digits.
            ControlMain.Chart1.Series("Analog 12").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor12)
            ControlMain.Chart1.Series("Analog 13").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor13)
            ControlMain.Chart1.Series("Analog 14").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor14)
            ControlMain.Chart1.Series("Analog 21").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor21)
            ControlMain.Chart1.Series("Analog 22").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor22)
            ControlMain.Chart1.Series("Analog 23").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor23)
            ControlMain.Chart1.Series("Analog 24").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor24)
            ControlMain.Chart1.Series("Analog 31").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor31)
            ControlMain.Chart1.Series("Analog 32").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor32)
            ControlMain.Chart1.Series("Analog 33").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor33)
            ControlMain.Chart1.Series("Analog 34").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor34)
            ControlMain.Chart1.Series("Analog 41").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor41)
            ControlMain.Chart1.Series("Analog 42").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor42)
            ControlMain.Chart1.Series("Analog 43").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor43)
            ControlMain.Chart1.Series("Analog 44").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor44)
            ControlMain.Chart1.Series("Analog 51").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor51)
            ControlMain.Chart1.Series("Analog 52").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor52)
            ControlMain.Chart1.Series("Analog 53").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor53)
            ControlMain.Chart1.Series("Analog 54").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor54)
            ControlMain.Chart1.Series("Analog 61").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor61)
            ControlMain.Chart1.Series("Analog 62").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor62)
            ControlMain.Chart1.Series("Analog 63").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor63)
            ControlMain.Chart1.Series("Analog 64").Color = ConvertStringToColor.Convert(SetupInfoTemp.AInColor64)

            ' The saved back and grid colours, on the areas Setup Graph's colour buttons set.
            ControlMain.Chart1.ChartAreas(0).BackColor = ConvertStringToColor.Convert(SetupInfoTemp.GraphBackColor)
            ' The background and grid colours each come from one stored string. The loop builds an
            ' inline array of grid objects so that one colour goes to each of them. The X axis
            ' minor grid is not in the array and keeps its own colour.
            For Each Lines As Grid In {ControlMain.Chart1.ChartAreas(0).AxisY.MinorGrid, ControlMain.Chart1.ChartAreas(0).AxisX.MajorGrid, ControlMain.Chart1.ChartAreas(0).AxisY.MajorGrid, ControlMain.Chart1.ChartAreas(0).AxisY2.MajorGrid, ControlMain.Chart1.ChartAreas(0).AxisY2.MinorGrid}
                Lines.LineColor = ConvertStringToColor.Convert(SetupInfoTemp.GridLineColor)
            Next

            ' Zone readouts are coloured in one of two ways. With a nonzero F4ChannelNumber, zone
            ' 1 always takes Color1, and Cascade1Used decides whether the cascade inner label
            ' takes Color2. When it does, zones 2 and 3 shift up one colour, so zone 2 gets Color3
            ' instead of Color2.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                If ControlMain.Cascade1Used Then
                    ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                    ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                    ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                Else
                    ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                    ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                End If
            End If


            ' With F4ChannelNumber 0, colouring follows the F4TConfig string code. The plain
            ' counts "1" to "4" colour that many zone labels, starting at Color1. The cascade
            ' codes insert inner-loop labels, each taking the next colour, so the later zones
            ' shift along. For "8", zone 1 gets Color1, the inner label Color2, zone 2 Color3 and
            ' zone 3 Color4. Codes not listed, such as "5", colour no zone label.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                Select Case SetupInfoTemp.F4TConfig
                    Case "1"
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                    Case "2"
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                    Case "3"
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                    Case "4"
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.ZoneValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                    Case "6" 'Cascade 1
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                    Case "7" 'Cascade 1 + 1
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                    Case "8" 'Cascade 1 + 2
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                    Case "9" 'Cascade 1 + 3
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                        ControlMain.ZoneValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color5)
                    ' The codes "A" to "C" add a second inner label, CascadeInnerValueLbl2, after
                    ' zone 2. With "C", Color1 to Color6 go in turn to zone 1, inner 1, zone 2,
                    ' inner 2, zone 3 and zone 4.
                    Case "A" 'Cascade 2
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.CascadeInnerValueLbl2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                    Case "B" 'Cascade 1 + 2 + 2
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.CascadeInnerValueLbl2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color5)
                    Case "C" 'Cascade 2 + 2
                        ControlMain.ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color1)
                        ControlMain.CascadeInnerValueLbl1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color2)
                        ControlMain.ZoneValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color3)
                        ControlMain.CascadeInnerValueLbl2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color4)
                        ControlMain.ZoneValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color5)
                        ControlMain.ZoneValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color6)
                End Select
            End If

            ' These panel readouts reuse the colour indices given to the matching chart series
            ' above, so each label matches its trace. They run for every F4ChannelNumber.
            ControlMain.PIDHeatValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color9)
            ControlMain.PIDCoolValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color10)

            ControlMain.PIDHeatValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color11)
            ControlMain.PIDCoolValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color12)

            ControlMain.PIDHeatValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color13)
            ControlMain.PIDCoolValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color14)

            ControlMain.PIDHeatValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color15)
            ControlMain.PIDCoolValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color16)

            ControlMain.CurrentSetpoint1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color17)
            ControlMain.LimitValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color18)
            ControlMain.LimitValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color19)

            ControlMain.SPValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color20)
            ControlMain.SPValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color21)
            ControlMain.SPValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color22)
            ControlMain.SPValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color23)

            ControlMain.CurrentSetpoint2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color24)
            ControlMain.CurSPValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color25)
            ControlMain.CurSPValue2.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color26)
            ControlMain.CurSPValue3.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color27)
            ControlMain.CurSPValue4.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.Color28)

            ' The two-thumb control is reset to a 0 to 450 scale, with its thumbs at 1 and 450.
            ControlMain.DoubleTrackBar1.Minimum = 0
            ControlMain.DoubleTrackBar1.ValueLeft = 1
            ControlMain.DoubleTrackBar1.Maximum = 450
            ControlMain.DoubleTrackBar1.ValueRight = 450

            'Need to clear the previous graph when start is pressed
            ControlMain.Chart1.Series("Zone 1").Points.Clear()
            ' Points are cleared from every series, the band series included, so each run starts
            ' with empty traces rather than adding to the previous run's.
            ControlMain.Chart1.Series("Zone 2").Points.Clear()
            ControlMain.Chart1.Series("Zone 3").Points.Clear()
            ControlMain.Chart1.Series("Zone 4").Points.Clear()
            ControlMain.Chart1.Series("Zone 5").Points.Clear()
            ControlMain.Chart1.Series("Zone 6").Points.Clear()
            ControlMain.Chart1.Series("PID 1 Heat PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 1 Cool PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 2 Heat PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 2 Cool PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 3 Heat PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 3 Cool PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 4 Heat PWR").Points.Clear()
            ControlMain.Chart1.Series("PID 4 Cool PWR").Points.Clear()
            ControlMain.Chart1.Series("Limit 1").Points.Clear()
            ControlMain.Chart1.Series("Limit 2").Points.Clear()
            ControlMain.Chart1.Series("Current Setpoint").Points.Clear()
            ControlMain.Chart1.Series("High Band").Points.Clear()
            ControlMain.Chart1.Series("Low Band").Points.Clear()
            ControlMain.Chart1.Series("Current Setpoint 2").Points.Clear()
            ControlMain.Chart1.Series("High Band 2").Points.Clear()
            ControlMain.Chart1.Series("Low Band 2").Points.Clear()
            ControlMain.Chart1.Series("PID 1 Setpoint").Points.Clear()
            ControlMain.Chart1.Series("PID 2 Setpoint").Points.Clear()
            ControlMain.Chart1.Series("PID 3 Setpoint").Points.Clear()
            ControlMain.Chart1.Series("PID 4 Setpoint").Points.Clear()
            ControlMain.Chart1.Series("PID 1 Current SP").Points.Clear()
            ControlMain.Chart1.Series("PID 2 Current SP").Points.Clear()
            ControlMain.Chart1.Series("PID 3 Current SP").Points.Clear()
            ControlMain.Chart1.Series("PID 4 Current SP").Points.Clear()
            ControlMain.Chart1.Series("Analog 11").Points.Clear()
            ControlMain.Chart1.Series("Analog 12").Points.Clear()
            ControlMain.Chart1.Series("Analog 13").Points.Clear()
            ControlMain.Chart1.Series("Analog 14").Points.Clear()
            ControlMain.Chart1.Series("Analog 21").Points.Clear()
            ControlMain.Chart1.Series("Analog 22").Points.Clear()
            ControlMain.Chart1.Series("Analog 23").Points.Clear()
            ControlMain.Chart1.Series("Analog 24").Points.Clear()
            ControlMain.Chart1.Series("Analog 31").Points.Clear()
            ControlMain.Chart1.Series("Analog 32").Points.Clear()
            ControlMain.Chart1.Series("Analog 33").Points.Clear()
            ControlMain.Chart1.Series("Analog 34").Points.Clear()
            ControlMain.Chart1.Series("Analog 41").Points.Clear()
            ControlMain.Chart1.Series("Analog 42").Points.Clear()
            ControlMain.Chart1.Series("Analog 43").Points.Clear()
            ControlMain.Chart1.Series("Analog 44").Points.Clear()
            ControlMain.Chart1.Series("Analog 51").Points.Clear()
            ControlMain.Chart1.Series("Analog 52").Points.Clear()
            ControlMain.Chart1.Series("Analog 53").Points.Clear()
            ControlMain.Chart1.Series("Analog 54").Points.Clear()
            ControlMain.Chart1.Series("Analog 61").Points.Clear()
            ControlMain.Chart1.Series("Analog 62").Points.Clear()
            ControlMain.Chart1.Series("Analog 63").Points.Clear()
            ControlMain.Chart1.Series("Analog 64").Points.Clear()

            ' Every series, bands included, is switched off here. Nothing later in this method
            ' sets a series' Enabled back to True, so which traces show is left to code outside
            ' this method.
            ControlMain.Chart1.Series("Zone 1").Enabled = False
            ControlMain.Chart1.Series("Zone 2").Enabled = False
            ControlMain.Chart1.Series("Zone 3").Enabled = False
            ControlMain.Chart1.Series("Zone 4").Enabled = False
            ControlMain.Chart1.Series("Zone 5").Enabled = False
            ControlMain.Chart1.Series("Zone 6").Enabled = False
            ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("Limit 1").Enabled = False
            ControlMain.Chart1.Series("Limit 2").Enabled = False
            ControlMain.Chart1.Series("Current Setpoint").Enabled = False
            ControlMain.Chart1.Series("High Band").Enabled = False
            ControlMain.Chart1.Series("Low Band").Enabled = False
            ControlMain.Chart1.Series("Current Setpoint 2").Enabled = False
            ControlMain.Chart1.Series("High Band 2").Enabled = False
            ControlMain.Chart1.Series("Low Band 2").Enabled = False
            ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 1 Current SP").Enabled = False
            ControlMain.Chart1.Series("PID 2 Current SP").Enabled = False
            ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False
            ControlMain.Chart1.Series("PID 4 Current SP").Enabled = False
            ControlMain.Chart1.Series("Analog 11").Enabled = False
            ControlMain.Chart1.Series("Analog 12").Enabled = False
            ControlMain.Chart1.Series("Analog 13").Enabled = False
            ControlMain.Chart1.Series("Analog 14").Enabled = False
            ControlMain.Chart1.Series("Analog 21").Enabled = False
            ControlMain.Chart1.Series("Analog 22").Enabled = False
            ControlMain.Chart1.Series("Analog 23").Enabled = False
            ControlMain.Chart1.Series("Analog 24").Enabled = False
            ControlMain.Chart1.Series("Analog 31").Enabled = False
            ControlMain.Chart1.Series("Analog 32").Enabled = False
            ControlMain.Chart1.Series("Analog 33").Enabled = False
            ControlMain.Chart1.Series("Analog 34").Enabled = False
            ControlMain.Chart1.Series("Analog 41").Enabled = False
            ControlMain.Chart1.Series("Analog 42").Enabled = False
            ControlMain.Chart1.Series("Analog 43").Enabled = False
            ControlMain.Chart1.Series("Analog 44").Enabled = False
            ControlMain.Chart1.Series("Analog 51").Enabled = False
            ControlMain.Chart1.Series("Analog 52").Enabled = False
            ControlMain.Chart1.Series("Analog 53").Enabled = False
            ControlMain.Chart1.Series("Analog 54").Enabled = False
            ControlMain.Chart1.Series("Analog 61").Enabled = False
            ControlMain.Chart1.Series("Analog 62").Enabled = False
            ControlMain.Chart1.Series("Analog 63").Enabled = False
            ControlMain.Chart1.Series("Analog 64").Enabled = False


            ' The limit names go to the panel labels here and to the legend entries below, so both
            ' show the same text.
            ControlMain.Limit1Lbl.Text = SetupInfoTemp.LimitName1
            ControlMain.Limit2Lbl.Text = SetupInfoTemp.LimitName2

            ' Copies whatever text the zone labels already hold. There are only four PV labels, so
            ' zones 5 and 6 have no counterpart here.
            ControlMain.PVLabel1.Text = ControlMain.Zone1Lbl.Text
            ControlMain.PVLabel2.Text = ControlMain.Zone2Lbl.Text
            ControlMain.PVLabel3.Text = ControlMain.Zone3Lbl.Text
            ControlMain.PVLabel4.Text = ControlMain.Zone4Lbl.Text

            'Assigning legend text
            ControlMain.Chart1.Series("Limit 1").LegendText = SetupInfoTemp.LimitName1
            ControlMain.Chart1.Series("Limit 2").LegendText = SetupInfoTemp.LimitName2

            'Assigning legend text
            ControlMain.Chart1.Series("Analog 11").LegendText = SetupInfoTemp.SlotTxBx11
            ' Each analog legend entry takes the SlotTxBx field ending in the same two digits as
            ' the series name.
            ControlMain.Chart1.Series("Analog 12").LegendText = SetupInfoTemp.SlotTxBx12
            ControlMain.Chart1.Series("Analog 13").LegendText = SetupInfoTemp.SlotTxBx13
            ControlMain.Chart1.Series("Analog 14").LegendText = SetupInfoTemp.SlotTxBx14
            ControlMain.Chart1.Series("Analog 21").LegendText = SetupInfoTemp.SlotTxBx21
            ControlMain.Chart1.Series("Analog 22").LegendText = SetupInfoTemp.SlotTxBx22
            ControlMain.Chart1.Series("Analog 23").LegendText = SetupInfoTemp.SlotTxBx23
            ControlMain.Chart1.Series("Analog 24").LegendText = SetupInfoTemp.SlotTxBx24
            ControlMain.Chart1.Series("Analog 31").LegendText = SetupInfoTemp.SlotTxBx31
            ControlMain.Chart1.Series("Analog 32").LegendText = SetupInfoTemp.SlotTxBx32
            ControlMain.Chart1.Series("Analog 33").LegendText = SetupInfoTemp.SlotTxBx33
            ControlMain.Chart1.Series("Analog 34").LegendText = SetupInfoTemp.SlotTxBx34
            ControlMain.Chart1.Series("Analog 41").LegendText = SetupInfoTemp.SlotTxBx41
            ControlMain.Chart1.Series("Analog 42").LegendText = SetupInfoTemp.SlotTxBx42
            ControlMain.Chart1.Series("Analog 43").LegendText = SetupInfoTemp.SlotTxBx43
            ControlMain.Chart1.Series("Analog 44").LegendText = SetupInfoTemp.SlotTxBx44
            ControlMain.Chart1.Series("Analog 51").LegendText = SetupInfoTemp.SlotTxBx51
            ControlMain.Chart1.Series("Analog 52").LegendText = SetupInfoTemp.SlotTxBx52
            ControlMain.Chart1.Series("Analog 53").LegendText = SetupInfoTemp.SlotTxBx53
            ControlMain.Chart1.Series("Analog 54").LegendText = SetupInfoTemp.SlotTxBx54
            ControlMain.Chart1.Series("Analog 61").LegendText = SetupInfoTemp.SlotTxBx61
            ControlMain.Chart1.Series("Analog 62").LegendText = SetupInfoTemp.SlotTxBx62
            ControlMain.Chart1.Series("Analog 63").LegendText = SetupInfoTemp.SlotTxBx63
            ControlMain.Chart1.Series("Analog 64").LegendText = SetupInfoTemp.SlotTxBx64

            'Changing legend text
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' For F4ChannelNumber 1 to 3, the first legend entry uses ZoneName1, or ZoneName3
                ' when ZoneLoopComboBox1 is 1, and the second always uses ZoneName2. With channel
                ' 2, loop 0 and ZoneName1 "Chamber", the entry reads "Chamber Profile Current SP".
                ' Channel 0, or 4 and above, uses PV1Title and PV2Title from the main form
                ' instead.
                If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                    ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Profile Current SP"
                Else
                    ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Profile Current SP"
                End If
                ControlMain.Chart1.Series("Current Setpoint 2").LegendText = SetupInfoTemp.ZoneName2 & " Profile Current SP"

            Else
                ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.PV1Title & " Profile Current SP"
                ControlMain.Chart1.Series("Current Setpoint 2").LegendText = ControlMain.PV2Title & " Profile Current SP"
            End If


            ' The units selection is reset to its first entry ahead of the SetPen.Values call.
            SetupGraph.UnitsCmboBx.SelectedIndex = 0

            ' The left axis title is set here and again after the zone blocks, both times from the
            ' same stored text.
            ControlMain.Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.AxisTitleL
            ' SetPen.Values receives the settings and both forms after every series has been
            ' cleared, coloured and disabled, and before the axis sides below are assigned.
            SetPen.Values(SetupInfoTemp, ControlMain, SetupGraph)

            'Put or delete these when start button is pressed.
            If SetupInfoTemp.AxisSelect9 = 0 Then 'left side
                ' The first band pair and Current Setpoint share the side chosen by AxisSelect9. A
                ' value of 0 puts all three on the left (primary) axis, and any other value puts
                ' them on the right. AxisSelect10 does the same for the second set.
                ControlMain.Chart1.Series("High Band").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Low Band").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Current Setpoint").YAxisType = AxisType.Primary
            Else
                ControlMain.Chart1.Series("High Band").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Low Band").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Current Setpoint").YAxisType = AxisType.Secondary
            End If

            'Put or delete these when start button is pressed.
            If SetupInfoTemp.AxisSelect10 = 0 Then 'left side
                ControlMain.Chart1.Series("High Band 2").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Low Band 2").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = AxisType.Primary
            Else
                ControlMain.Chart1.Series("High Band 2").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Low Band 2").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = AxisType.Secondary
            End If

            ' ZoomableY is a local fixed at True. Each zoom, cursor and selection switch below is
            ' therefore turned on, and the block that clears the cursor positions with NaN is
            ' skipped.
            Dim ZoomableY As Boolean = True

            ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
            Dim miheight As Integer = Screen.PrimaryScreen.Bounds.Height

            'Status right above the graph.
            If ControlMain.GraphStatLbl.Text = "Paused" Then
                ' These four X axis scroll and zoom settings apply here only while the status
                ' label reads "Paused". The same four are applied again below for every status, so
                ' the end state does not depend on this test.
                ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = ZoomableY
                ControlMain.Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = True
                ControlMain.Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
                ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.SmallScrollMinSize = 0
            End If

            ControlMain.Chart1.ChartAreas(0).CursorY.IsUserEnabled = ZoomableY
            ControlMain.Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = ZoomableY
            ' An interval of 0 keeps the cursor from snapping to fixed steps, so it follows the
            ' mouse along the axis.
            ControlMain.Chart1.ChartAreas(0).CursorY.Interval = 0

            'Enabling Scroll Bar on Y axis
            ControlMain.Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = ZoomableY
            ControlMain.Chart1.ChartAreas(0).AxisY.ScrollBar.IsPositionedInside = True
            ControlMain.Chart1.ChartAreas(0).AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll
            ControlMain.Chart1.ChartAreas(0).AxisY.ScaleView.SmallScrollMinSize = 0

            ControlMain.Chart1.ChartAreas(0).CursorX.IsUserEnabled = ZoomableY
            ControlMain.Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = ZoomableY
            ControlMain.Chart1.ChartAreas(0).CursorX.Interval = 0

            'Enabling Scroll Bar on X axis
            ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = ZoomableY 'Set to Enable
            ControlMain.Chart1.ChartAreas(0).AxisX.ScrollBar.IsPositionedInside = True 'Both Scroll Bar Lines up inside and below graph
            ControlMain.Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.SmallScroll 'Small scroll buttons showing
            ControlMain.Chart1.ChartAreas(0).AxisX.ScaleView.SmallScrollMinSize = 0

            If ZoomableY = False Then
                ControlMain.Chart1.ChartAreas(0).CursorX.SetCursorPosition(Double.NaN)
                ControlMain.Chart1.ChartAreas(0).CursorY.SetCursorPosition(Double.NaN)
            End If


            'start button start time.
            If GraphMode = 1 Or (GraphMode = 0 And Not SetupInfoTemp.TrendRunFlag) Then
                ' When stamped, the start time uses a 24-hour clock, so a start at 2:05:09 in the
                ' afternoon shows 14:05:09 after the date. When the shared GraphMode does not call
                ' for a stamp, all four time labels are hidden and the pause button is shown
                ' instead of play.
                ControlMain.StartTimeValue.Text = Format(DateTime.Now, "M/dd/yyyy HH:mm:ss")
                ControlMain.StartTimeValue.Visible = True
                ControlMain.StopTimeValue.Visible = False
                ControlMain.TrendStartLbl.Visible = True
                ControlMain.TrendStopLbl.Visible = False
            Else
                ControlMain.StartTimeValue.Visible = False
                ControlMain.StopTimeValue.Visible = False
                ControlMain.TrendStartLbl.Visible = False
                ControlMain.TrendStopLbl.Visible = False

                ControlMain.PauseBtn.Visible = True
                ControlMain.PlayBtn.Visible = False
            End If

            ' A running profile in mode 0 also shows pause and hides play, whether or not a start
            ' stamp was written above.
            If GraphMode = 0 And ControlMain.ProfileStatusValue1.Text = "Running" Then
                ControlMain.PauseBtn.Visible = True
                ControlMain.PlayBtn.Visible = False
            End If

            ' Only a nonzero F4ChannelNumber reaches the zone visibility blocks. These blocks only
            ' ever make controls visible, so a control hidden earlier stays hidden and one shown
            ' by an earlier run stays shown.
            If Not SetupInfoTemp.F4ChannelNumber = 0 Then
                'Setting the visibility of zones in the main menu & checkbox enabling and setting pen defauls.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ControlMain.ZoneValue1.Visible = True
                    ControlMain.Zone1Lbl.Visible = True

                    ' ZoneLoopComboBox1 values 0 and 1 both show the PID 1 heat and cool readouts,
                    ' the PID 1 pen controls on the setup form and setpoint 1. Value 2, or any
                    ' other value, changes nothing.
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0
                            ControlMain.PIDHeatLbl1.Visible = True
                            ControlMain.PIDHeatValue1.Visible = True
                            ControlMain.PIDCoolLbl1.Visible = True
                            ControlMain.PIDCoolValue1.Visible = True

                            SetupGraph.PID1Heat.Visible = True
                            SetupGraph.PID1Cool.Visible = True
                            SetupGraph.PenColorBtn9.Visible = True
                            SetupGraph.PenColorBtn10.Visible = True
                            SetupGraph.PenChkBx9.Visible = True
                            SetupGraph.PenChkBx10.Visible = True

                            'Turn on Setpoint 1 and other related components
                            ControlMain.SPValue1.Visible = True
                            ControlMain.SPLbl1.Visible = True

                            'Setting Checkboxes and Pen values
                            'These are the actual checkboxes that go to pens (Color Buttons or Pen thickness)
                            SetupGraph.PenChkBx20.Visible = True

                            SetupGraph.PenColorBtn20.Visible = True
                            SetupGraph.SPLabel1.Visible = True
                        Case 1
                            ControlMain.PIDHeatLbl1.Visible = True
                            ControlMain.PIDHeatValue1.Visible = True
                            ControlMain.PIDCoolLbl1.Visible = True
                            ControlMain.PIDCoolValue1.Visible = True

                            SetupGraph.PID1Heat.Visible = True
                            SetupGraph.PID1Cool.Visible = True
                            SetupGraph.PenColorBtn9.Visible = True
                            SetupGraph.PenColorBtn10.Visible = True
                            SetupGraph.PenChkBx9.Visible = True
                            SetupGraph.PenChkBx10.Visible = True

                            'Turn on Setpoint 1 and other related components
                            ControlMain.SPValue1.Visible = True
                            ControlMain.SPLbl1.Visible = True
                            'Setting Checkboxes
                            SetupGraph.PenChkBx20.Visible = True

                            SetupGraph.PenColorBtn20.Visible = True
                            SetupGraph.SPLabel1.Visible = True
                        Case 2

                    End Select
                End If

                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ControlMain.ZoneValue2.Visible = True
                    ControlMain.Zone2Lbl.Visible = True
                    ' For zone 2, only loop value 0 has any effect. It shows the PID 2 readouts,
                    ' pen controls 11 and 12, and setpoint 2.
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        Case 0
                            ControlMain.PIDHeatLbl2.Visible = True
                            ControlMain.PIDHeatValue2.Visible = True
                            ControlMain.PIDCoolLbl2.Visible = True
                            ControlMain.PIDCoolValue2.Visible = True

                            SetupGraph.PID2Heat.Visible = True
                            SetupGraph.PID2Cool.Visible = True
                            SetupGraph.PenColorBtn11.Visible = True
                            SetupGraph.PenColorBtn12.Visible = True
                            SetupGraph.PenChkBx11.Visible = True
                            SetupGraph.PenChkBx12.Visible = True

                            'Turn on Setpoint 2 and other related components
                            ControlMain.SPValue2.Visible = True
                            ControlMain.SPLbl2.Visible = True

                            'Setting checkboxes and Pen Values
                            SetupGraph.PenChkBx21.Visible = True
                            SetupGraph.PenColorBtn21.Visible = True
                            SetupGraph.SPLabel2.Visible = True
                        Case 1

                    End Select
                End If

                If SetupInfoTemp.ZoneButton3 = "YES" Then
                    ControlMain.ZoneValue3.Visible = True
                    ControlMain.Zone3Lbl.Visible = True
                    ' Zone 3 with loop value 0 shows the same PID 1 and setpoint 1 controls that
                    ' zone 1 does, not a PID 3 set.
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        Case 0
                            ControlMain.PIDHeatLbl1.Visible = True
                            ControlMain.PIDHeatValue1.Visible = True
                            ControlMain.PIDCoolLbl1.Visible = True
                            ControlMain.PIDCoolValue1.Visible = True

                            SetupGraph.PID1Heat.Visible = True
                            SetupGraph.PID1Cool.Visible = True
                            SetupGraph.PenColorBtn9.Visible = True
                            SetupGraph.PenColorBtn10.Visible = True
                            SetupGraph.PenChkBx9.Visible = True
                            SetupGraph.PenChkBx10.Visible = True

                            'Turn on Setpoint 1 and other related components
                            ControlMain.SPValue1.Visible = True
                            ControlMain.SPLbl1.Visible = True

                            'Setting Checkboxes
                            SetupGraph.PenChkBx20.Visible = True


                            SetupGraph.PenColorBtn20.Visible = True
                            SetupGraph.SPLabel1.Visible = True
                        Case 1

                    End Select
                End If

            End If
            ' These copies run after the zone blocks, so each mirror label, button and value
            ' follows the state those blocks just set. Slots 3 and 4 are never set in this method,
            ' so they copy whatever their sources already were.
            ControlMain.SPLabel1.Visible = ControlMain.SPLbl1.Visible
            ControlMain.SPLabel2.Visible = ControlMain.SPLbl2.Visible
            ControlMain.SPLabel3.Visible = ControlMain.SPLbl3.Visible
            ControlMain.SPLabel4.Visible = ControlMain.SPLbl4.Visible

            '2018.082
            ControlMain.SPBtn1.Visible = ControlMain.SPLbl1.Visible
            ControlMain.SPBtn2.Visible = ControlMain.SPLbl2.Visible
            ControlMain.SPBtn3.Visible = ControlMain.SPLbl3.Visible
            ControlMain.SPBtn4.Visible = ControlMain.SPLbl4.Visible

            ControlMain.SP1Value.Visible = ControlMain.SPValue1.Visible
            ControlMain.SP2Value.Visible = ControlMain.SPValue2.Visible
            ControlMain.SP3Value.Visible = ControlMain.SPValue3.Visible
            ControlMain.SP4Value.Visible = ControlMain.SPValue4.Visible

            ' Each zone block puts the zone trace on the left when its AxisSelect is 0 and its
            ' zone button is "YES", and otherwise on the right. ZoneLoopComboBox picks the PID
            ' setpoint pair that follows the zone: 0, 4 and 5 pick PID 1; 1, 6 and 7 pick PID 2; 2
            ' picks PID 3; and 3 picks PID 4. A value outside 0 to 7 moves only the zone trace.
            If SetupInfoTemp.AxisSelect1 = 0 And SetupInfoTemp.ZoneButton1 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select
            Else ' Right side
                ' This branch also catches a zone 1 that is not "YES". Such a zone is still moved
                ' to the right axis, and the right title, Auto enablement and auto-scale label are
                ' still set. The DefaultVisibility pass near the end can undo the last two.
                ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ' With Enabled set to Auto, the chart shows the right axis only when some series
                ' is plotted on it.
                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True
            End If
            ' Zones 2, 4, 5 and 6 repeat the same mapping in turn. When two zones map to the same
            ' PID, the later zone's side wins. For example, zone 1 on the left with loop 0 and
            ' zone 2 on the right with loop 0 leaves PID 1 Setpoint on the right.
            If SetupInfoTemp.AxisSelect2 = 0 And SetupInfoTemp.ZoneButton2 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 2").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select
            Else ' Right side
                ControlMain.Chart1.Series("Zone 2").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True

            End If

            If SetupInfoTemp.AxisSelect3 = 0 And SetupInfoTemp.ZoneButton3 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 3").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select

            ElseIf SetupInfoTemp.ZoneButton3 = "YES" Then ' Right side
                ' Zone 3 differs from the others: it tests ZoneButton3 again in its ElseIf. A zone
                ' 3 that is not "YES" therefore leaves its trace, its PID pair and the right axis
                ' untouched.
                ControlMain.Chart1.Series("Zone 3").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True

            End If

            If SetupInfoTemp.AxisSelect4 = 0 And SetupInfoTemp.ZoneButton4 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 4").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox4
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select
            Else ' Right side
                ControlMain.Chart1.Series("Zone 4").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox4
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True

            End If

            If SetupInfoTemp.AxisSelect5 = 0 And SetupInfoTemp.ZoneButton5 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 5").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox5
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select
            Else ' Right side
                ControlMain.Chart1.Series("Zone 5").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox5
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True
            End If

            If SetupInfoTemp.AxisSelect6 = 0 And SetupInfoTemp.ZoneButton6 = "YES" Then  'left side
                ControlMain.Chart1.Series("Zone 6").YAxisType = AxisType.Primary
                Select Case SetupInfoTemp.ZoneLoopComboBox6
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Primary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Primary
                End Select
            Else ' Right side
                ControlMain.Chart1.Series("Zone 6").YAxisType = AxisType.Secondary
                Select Case SetupInfoTemp.ZoneLoopComboBox6
                    Case 0
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 1
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 2
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    Case 3
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    Case 4
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 5
                        ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                    Case 6
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    Case 7
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                End Select

                ControlMain.Chart1.ChartAreas(0).AxisY2.Title = SetupInfoTemp.AxisTitleR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto

                ControlMain.RAutoScaleLbl.Visible = True
            End If

            ' The left title is applied again after the zone blocks, with the same stored text as
            ' before.
            ControlMain.Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.AxisTitleL

            'trending, not trending
            If ControlMain.ProfileStatusValue1.Text = "Running" And Not SetupInfoTemp.BatchRunFlag Then
                ' A running profile outside a batch run takes this branch and puts the main form
                ' into graph mode 1; everything else goes to mode 0. Both branches show the trend
                ' controls, hide play and set the status label to "Trending" on lime green.
                ControlMain.StopTimeValue.Visible = False
                ControlMain.TrendStopLbl.Visible = False
                ControlMain.TrendControlGrpBx.Show()
                ControlMain.PauseBtn.Show()
                ControlMain.PauseBtn.Visible = True
                ControlMain.ClearTrendBtn.Show()
                ControlMain.PlayBtn.Hide()
                ControlMain.RewindButton.Show()
                ControlMain.ForwardButton.Show()
                ControlMain.GraphStatLbl.Text = "Trending"
                ControlMain.GraphStatLbl.BackColor = Color.Lime
                ' IsChartFrozen is cleared only in mode 1; mode 0 leaves it as it was.
                ControlMain.IsChartFrozen = False
                ' The main form's GraphMode is set directly, and then SwitchGraphMode is called
                ' with the same value. The shared StartGraph.GraphMode read earlier is not
                ' changed.
                ControlMain.GraphMode = 1
                ControlMain.SwitchGraphMode(1)
            Else
                ' In mode 0, the X axis interval type and automatic maximum are reapplied after
                ' SwitchGraphMode(0) has run.
                ControlMain.GraphMode = 0
                ControlMain.SwitchGraphMode(0)
                ' With TrendRunFlag set, all four start and stop labels are hidden again. This
                ' overrides a start stamp shown above when the shared GraphMode was 1.
                If SetupInfoTemp.TrendRunFlag Then
                    ControlMain.StopTimeValue.Visible = False
                    ControlMain.StartTimeValue.Visible = False
                    ControlMain.TrendStartLbl.Visible = False
                    ControlMain.TrendStopLbl.Visible = False
                End If
                ControlMain.TrendControlGrpBx.Show()
                ControlMain.PauseBtn.Show()
                ControlMain.PauseBtn.Visible = True
                ControlMain.ClearTrendBtn.Show()
                ControlMain.PlayBtn.Hide()
                ' Play stays hidden but is left enabled, so it works once it is shown.
                ControlMain.PlayBtn.Enabled = True
                ControlMain.GraphStatLbl.Text = "Trending"
                ControlMain.GraphStatLbl.BackColor = Color.Lime
                ControlMain.Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Number
                ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            End If

            ' Channels 1 to 9 mark a profile as used. The flag is never cleared here, so a True
            ' from an earlier run or from the stored settings stays True for channel 0 or for 10
            ' and above.
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 10 Then
                SetupInfoTemp.ProfileUsed = True
            End If

            ' With no profile in use, both profile setpoint groups and the trend-run checkbox are
            ' hidden. With one in use, group 1 and the checkbox are shown, and group 2 keeps its
            ' current visibility.
            If SetupInfoTemp.ProfileUsed = False Then
                'Turn off the profile Current Setpoins as they are not used.
                SetupGraph.ProfileSPGrpBx1.Visible = False
                SetupGraph.ProfileSPGrpBx2.Visible = False
                SetupGraph.TrendRunCkBx.Visible = False
            Else
                SetupGraph.ProfileSPGrpBx1.Visible = True
                SetupGraph.TrendRunCkBx.Visible = True
            End If

            ' DefaultVisibility makes one decision for the right axis, replacing any Auto set by
            ' the zone blocks. A zone counts only when its AxisSelect is exactly 1 and its pen
            ' checkbox on the setup form is checked. A zone moved right by some other nonzero
            ' value does not count. With all zones on the left, both setpoint sides at 0 and no
            ' PID pen set, the axis and its auto-scale label are hidden.
            Dim DefaultVisibility As Boolean = False
            If SetupInfoTemp.AxisSelect1 = 1 AndAlso SetupGraph.PenChkBx1.Checked = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect2 = 1 AndAlso SetupGraph.PenChkBx2.Checked = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect3 = 1 AndAlso SetupGraph.PenChkBx3.Checked = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect4 = 1 AndAlso SetupGraph.PenChkBx4.Checked = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect5 = 1 AndAlso SetupGraph.PenChkBx5.Checked = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect6 = 1 AndAlso SetupGraph.PenChkBx6.Checked = True Then
                DefaultVisibility = True
            End If

            If SetupInfoTemp.AxisSelect9 = 1 Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.AxisSelect10 = 1 Then
                DefaultVisibility = True
            End If
            ' The PID power pens are read from the stored settings, and they count whatever side
            ' their series sit on.
            If SetupInfoTemp.PenCkBx9 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx10 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx11 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx12 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx13 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx14 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx15 = True Then
                DefaultVisibility = True
            End If
            If SetupInfoTemp.PenCkBx16 = True Then
                DefaultVisibility = True
            End If

            If DefaultVisibility = False Then
                ' AxisEnabled.False hides the right axis even if a series is still assigned to it.
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.False
                ControlMain.RAutoScaleLbl.Visible = False
            Else
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            End If

            ' SelectedItem is an Object compared with a string. When the first axis combo shows
            ' "Right", the left axis is pinned to 0 to 500, replacing the limits set at the top.
            ' Otherwise PID 1's setpoint pair is forced onto the left axis, replacing the side the
            ' zone blocks chose.
            If SetupGraph.AxisComboBox1.SelectedItem = "Right" Then
                ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = 0
                ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = 500
            Else
                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Primary

            End If
            ' When both stored left limits are the literal text "NaN", the left axis returns to
            ' automatic range even after a 0 to 500 pin above. The zoom view gets NaN bounds and
            ' the form's stored maximum and minimum are zeroed. A mixed pair, such as maximum
            ' "NaN" with minimum "0", skips this block.
            If SetupInfoTemp.YaxisMaxL = "NaN" And SetupInfoTemp.YaxisMinL = "NaN" Then
                ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False

                ControlMain.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)

                ControlMain.MaxYAxisValue = 0
                ControlMain.MinYAxisValue = 0

                ' The auto-scale label text and green colour are set only here, so with fixed
                ' limits the label keeps whatever text it already had.
                ControlMain.LAutoScaleLbl.Text = "Left Auto Scale On"
                ControlMain.LAutoScaleLbl.ForeColor = Color.Green
            End If

            ' The right axis follows the same rule, but nothing here changes the form's stored
            ' maximum and minimum.
            If SetupInfoTemp.YaxisMaxR = "NaN" And SetupInfoTemp.YaxisMinR = "NaN" Then
                ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
                ControlMain.Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False

                ControlMain.Chart1.ChartAreas(0).AxisY2.ScaleView.Zoom(Double.NaN, Double.NaN)

                ControlMain.RAutoScaleLbl.Text = "Right Auto Scale On"
                ControlMain.RAutoScaleLbl.ForeColor = Color.Green
            End If

            'This is where the graphing starts and it has to run for the correct startime.
            ControlMain.Time = Now
            ' Time marks the start of this run, and MinHourTimer is set ten seconds later, so a
            ' start at 09:00:00 gives 09:00:10. The flags below are raised before ChartTimer is
            ' enabled.
            ControlMain.MinHourTimer = DateAdd("s", 10, ControlMain.Time)

            ControlMain.GraphStopFlag = True 'This is to start graphing
            ControlMain.EOPTrendRunFlag = True

            ' A zero rate is replaced with a default: 4 when F4ChannelNumber is 0, and 5
            ' otherwise. The default is written back into the settings, so later reads of
            ' SampleRateValue see it too.
            If SetupInfoTemp.SampleRateValue = 0 Then
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    SetupInfoTemp.SampleRateValue = 4
                Else
                    SetupInfoTemp.SampleRateValue = 5
                End If
            End If

            Dim i = Convert.ToDouble(SetupInfoTemp.SampleRateValue)

            ' The interval is set only once the main form reports it is loaded. Before that,
            ' ChartTimer keeps its previous interval but is still enabled below.
            If ControlMain.Isloaded Then

                ' GraphSampleRate picks the unit, and the rate is parsed and scaled to
                ' milliseconds. A rate of 5 gives 5000 in seconds mode, 300000 in minutes mode and
                ' 18000000 in hours mode. Any other GraphSampleRate leaves the interval unchanged.
                Select Case SetupInfoTemp.GraphSampleRate

                    Case 0 'seconds
                        ControlMain.ChartTimer.Interval = Decimal.Parse(SetupInfoTemp.SampleRateValue) * 1000

                    Case 1 'minutes
                        ControlMain.ChartTimer.Interval = Decimal.Parse(SetupInfoTemp.SampleRateValue) * 1000 * 60

                    Case 2 'hours
                        ControlMain.ChartTimer.Interval = Decimal.Parse(SetupInfoTemp.SampleRateValue) * 1000 * 60 * 60

                End Select

            End If

            ' The timer is enabled last, after every series, flag and interval setting above is in
            ' place.
            ControlMain.ChartTimer.Enabled = True

            'This keeps track of the start time and when it starts to show the time on the chart.
            Dim time = DateTime.Now
            ' MinTimeLbl takes a fresh clock reading with a two-digit year, so it can differ from
            ' ControlMain.Time by a fraction of a second.
            ControlMain.MinTimeLbl.Text = "Start: " + time.ToString("MM/dd/yy HH:mm:ss")

        Catch ex As Exception
            ' Only the exception message is shown, not which step failed. The controls keep
            ' whatever partial setup was applied before the throw.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
