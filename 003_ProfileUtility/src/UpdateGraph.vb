' Applies the choices made in the graph setup dialog to the main trend chart in one pass. For each
' pen it shows or hides a named Chart1 series and its legend entry. It moves setpoint and power
' series to the secondary Y axis where asked, and builds legend texts from input and zone names.
' It then saves the dialog's check box states into SetupInfoTemp, copies tolerance and alarm
' values into ControlMain, sets the X axis time window from the sample rate and switches between
' batch and continuous trending. SetupInfoTemp is both read and written in the same call, and
' several flags are read before they are refreshed, so the order of steps decides whether a change
' shows at once or only on the next call.
#Region "Imports"

Imports System.Windows.Forms.DataVisualization.Charting

#End Region

''' <summary>
''' Holds no state of its own. Its single Shared method works only on the three objects it is
''' handed, so it is called without creating an instance.
''' </summary>
Public Class UpdateGraph

    ''' <summary>
    ''' Copies the dialog's settings onto the main window's chart and into SetupInfoTemp. SetupGraph
    ''' supplies the live check boxes, combo boxes and mode button. SetupInfoTemp holds stored pen
    ''' flags, band widths and names. ControlMain owns Chart1 plus the flags, tolerances and labels
    ''' the trend display reads. Every series is looked up by its exact name. A name the series
    ''' collection does not hold raises an error, which the Catch absorbs, and then everything after
    ''' that lookup is skipped.
    ''' </summary>
    Public Shared Sub Settings(SetupInfoTemp As SetupInfo, SetupGraph As SetupGraph, ControlMain As Main1)
        ' Any exception inside this block ends the method at that point and the empty Catch
        ' discards it. Chart and SetupInfoTemp changes already made stay in place, while later
        ' steps such as the X axis window and the trend mode switch are not applied.
        Try
            ' Returns before touching anything when this text box is empty, so the chart,
            ' SetupInfoTemp and ControlMain stay exactly as they were. Only the empty string stops
            ' it; a box holding just spaces carries on.
            If SetupGraph.AInTxBx11.Text = "" Then Exit Sub

            ' A zone series is shown only when its box is both checked and visible, so a checked
            ' box that is hidden in the dialog still hides the series. Enabled and
            ' IsVisibleInLegend are always set as a pair, so a hidden line leaves no legend entry
            ' behind. VB's And evaluates both operands, which does no harm here because both are
            ' plain property reads.
            If SetupGraph.PenChkBx1.Checked = True And SetupGraph.PenChkBx1.Visible Then
                ControlMain.Chart1.Series("Zone 1").Enabled = True
                ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 1").Enabled = False
                ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx2.Checked = True And SetupGraph.PenChkBx2.Visible Then
                ControlMain.Chart1.Series("Zone 2").Enabled = True
                ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 2").Enabled = False
                ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx3.Checked = True And SetupGraph.PenChkBx3.Visible Then
                ControlMain.Chart1.Series("Zone 3").Enabled = True
                ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 3").Enabled = False
                ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx4.Checked = True And SetupGraph.PenChkBx4.Visible Then
                ControlMain.Chart1.Series("Zone 4").Enabled = True
                ControlMain.Chart1.Series("Zone 4").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 4").Enabled = False
                ControlMain.Chart1.Series("Zone 4").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx5.Checked = True And SetupGraph.PenChkBx5.Visible Then
                ControlMain.Chart1.Series("Zone 5").Enabled = True
                ControlMain.Chart1.Series("Zone 5").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 5").Enabled = False
                ControlMain.Chart1.Series("Zone 5").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx6.Checked = True And SetupGraph.PenChkBx6.Visible Then
                ControlMain.Chart1.Series("Zone 6").Enabled = True
                ControlMain.Chart1.Series("Zone 6").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Zone 6").Enabled = False
                ControlMain.Chart1.Series("Zone 6").IsVisibleInLegend = False
            End If
            ' Unlike the zone pens, the PID setpoint pens read flags stored in SetupInfoTemp
            ' rather than the dialog boxes. Those flags are refreshed from PenChkBx20 to
            ' PenChkBx23 only near the end of this method. Within one call, the setpoint series
            ' therefore follow the values SetupInfoTemp held on entry, and a box changed in the
            ' dialog takes effect on the following call.
            If SetupInfoTemp.PenCkBx20 = True Then
                ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = True
                ControlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = True
                ' Index 1 of the axis combo moves both the setpoint and its Current SP series to
                ' the secondary Y axis, keeping target and live setpoint on one scale. No branch
                ' in this method moves them back to Primary, so any other index leaves the series
                ' on whatever axis they already had.
                If SetupGraph.AxisComboBox1.SelectedIndex = 1 And SetupGraph.AxisComboBox1.Visible Then
                    ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                    ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = AxisType.Secondary
                End If
            Else
                ' Turning the pen off hides only the setpoint series. PID 1 Current SP is governed
                ' separately by PIDCurSPCkBx1 further down.
                ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = False
                ControlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = False
            End If
            If SetupInfoTemp.PenCkBx21 = True Then
                ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = True
                ControlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = True
                ' Cascade1Used shifts which axis combo belongs to which loop. Without it, PID 2, 3
                ' and 4 use combos 2, 3 and 4; with it, they use combos 3, 5 and 6. For example,
                ' with Cascade1Used true and AxisComboBox5 visible on index 1, PID 3 goes to the
                ' secondary axis whatever AxisComboBox3 shows.
                If Not ControlMain.Cascade1Used Then
                    If SetupGraph.AxisComboBox2.SelectedIndex = 1 And SetupGraph.AxisComboBox2.Visible Then
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    End If
                Else
                    If SetupGraph.AxisComboBox3.SelectedIndex = 1 And SetupGraph.AxisComboBox3.Visible Then
                        ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = AxisType.Secondary
                    End If
                End If
            Else
                ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = False
                ControlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = False
            End If
            If SetupInfoTemp.PenCkBx22 = True Then
                ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = True
                ControlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = True
                If Not ControlMain.Cascade1Used Then
                    If SetupGraph.AxisComboBox3.SelectedIndex = 1 And SetupGraph.AxisComboBox3.Visible Then
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    End If
                Else
                    If SetupGraph.AxisComboBox5.SelectedIndex = 1 And SetupGraph.AxisComboBox5.Visible Then
                        ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = AxisType.Secondary
                    End If
                End If
            Else
                ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
                ControlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = False
            End If
            If SetupInfoTemp.PenCkBx23 = True Then
                ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = True
                ControlMain.Chart1.Series("PID 4 Setpoint").IsVisibleInLegend = True
                ' PID 4 follows the same pattern, reading AxisComboBox4 normally and AxisComboBox6
                ' when Cascade1Used is set.
                If Not ControlMain.Cascade1Used Then
                    If SetupGraph.AxisComboBox4.SelectedIndex = 1 And SetupGraph.AxisComboBox4.Visible Then
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    End If
                Else
                    If SetupGraph.AxisComboBox6.SelectedIndex = 1 And SetupGraph.AxisComboBox6.Visible Then
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                    End If
                End If
            Else
                ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = False
                ControlMain.Chart1.Series("PID 4 Setpoint").IsVisibleInLegend = False
            End If
            ' The PID 1 setpoint legend is built from two independent flags.
            ' SingleSetpointEnabled1 picks the input name: CascadeSecInput1 when set,
            ' CascadePriInput1 otherwise. RampEnabled1 picks the suffix. With both set and
            ' CascadeSecInput1 holding "X", the legend reads "X Target SP"; with neither set, it
            ' reads CascadePriInput1 followed by " Setpoint". The text is set even while the
            ' series is disabled, so it is ready when the pen is turned on.
            If ControlMain.SingleSetpointEnabled1 Then
                If ControlMain.RampEnabled1 Then
                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " " & "Target SP"
                Else
                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " " & "Setpoint"
                End If
            Else
                If ControlMain.RampEnabled1 Then
                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " " & "Target SP"
                Else
                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " " & "Setpoint"
                End If
            End If

            ' The Current SP series read PIDCurSPCkBx1 to PIDCurSPCkBx4 from SetupInfoTemp. Those
            ' flags are refreshed from the dialog's CurSPCkBx boxes only later in this call, so,
            ' like the setpoint pens, these series reflect the stored state on entry. No Visible
            ' test is applied to them.
            If SetupInfoTemp.PIDCurSPCkBx1 = True Then
                ControlMain.Chart1.Series("PID 1 Current SP").Enabled = True
                ControlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("PID 1 Current SP").Enabled = False
                ControlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = False
            End If

            If SetupInfoTemp.PIDCurSPCkBx2 = True Then
                ControlMain.Chart1.Series("PID 2 Current SP").Enabled = True
                ControlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("PID 2 Current SP").Enabled = False
                ControlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = False
            End If

            If SetupInfoTemp.PIDCurSPCkBx3 = True Then
                ControlMain.Chart1.Series("PID 3 Current SP").Enabled = True
                ControlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False
                ControlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = False
            End If

            If SetupInfoTemp.PIDCurSPCkBx4 = True Then
                ControlMain.Chart1.Series("PID 4 Current SP").Enabled = True
                ControlMain.Chart1.Series("PID 4 Current SP").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("PID 4 Current SP").Enabled = False
                ControlMain.Chart1.Series("PID 4 Current SP").IsVisibleInLegend = False
            End If

            ' Heat and cool power pens map to dialog boxes in pairs: PenChkBx9 and 10 for PID 1,
            ' 11 and 12 for PID 2, 13 and 14 for PID 3, 15 and 16 for PID 4. The odd box is heat
            ' and the even box is cool. Enabling any of them places that series on the secondary Y
            ' axis.
            If SetupGraph.PenChkBx9.Checked = True And SetupGraph.PenChkBx9.Visible Then
                ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = True
                ControlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = True
                ' Only the PID 1 heat series gets a loop-specific legend, using the same
                ' input-name choice as the PID 1 setpoint legend. The PID 2 to 4 heat series and
                ' all cool series keep the legend text they already had.
                If ControlMain.SingleSetpointEnabled1 = True Then
                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadeSecInput1 & " " & "Heat PWR"
                Else
                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadePriInput1 & " " & "Heat PWR"
                End If

                ControlMain.Chart1.Series("PID 1 Heat PWR").YAxisType = AxisType.Secondary
                ' AxisEnabled.Auto lets the chart draw the secondary axis only while some series
                ' is bound to it. This method sets Auto and never sets it to anything else, so
                ' disabling a pen does not by itself change this setting.
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ' RAutoScaleLbl is shown whenever this power pen is on. Nothing in this method
                ' hides it again when every power pen is off.
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
                ControlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx11.Checked = True And SetupGraph.PenChkBx11.Visible Then
                ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = True
                ControlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 2 Heat PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
                ControlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx13.Checked = True And SetupGraph.PenChkBx13.Visible Then
                ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = True
                ControlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 3 Heat PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
                ControlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx15.Checked = True And SetupGraph.PenChkBx15.Visible Then
                ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = True
                ControlMain.Chart1.Series("PID 4 Heat PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 4 Heat PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
                ControlMain.Chart1.Series("PID 4 Heat PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx10.Checked = True And SetupGraph.PenChkBx10.Visible Then
                ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = True
                ControlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 1 Cool PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
            Else
                ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
                ControlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx12.Checked = True And SetupGraph.PenChkBx12.Visible Then
                ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = True
                ControlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 2 Cool PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
                ControlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx14.Checked = True And SetupGraph.PenChkBx14.Visible Then
                ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = True
                ControlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 3 Cool PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
                ControlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx16.Checked = True And SetupGraph.PenChkBx16.Visible Then
                ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = True
                ControlMain.Chart1.Series("PID 4 Cool PWR").IsVisibleInLegend = True
                ControlMain.Chart1.Series("PID 4 Cool PWR").YAxisType = AxisType.Secondary
                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                ControlMain.RAutoScaleLbl.Visible = True
            Else
                ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False
                ControlMain.Chart1.Series("PID 4 Cool PWR").IsVisibleInLegend = False
            End If
            ' Limit 1 and Limit 2 come from PenChkBx18 and PenChkBx19. No PenChkBx17 is read in
            ' this method; the stored PenCkBx17 is fed from CurrentSPCkBx1 further down.
            If SetupGraph.PenChkBx18.Checked = True And SetupGraph.PenChkBx18.Visible Then
                ControlMain.Chart1.Series("Limit 1").Enabled = True
                ControlMain.Chart1.Series("Limit 1").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Limit 1").Enabled = False
                ControlMain.Chart1.Series("Limit 1").IsVisibleInLegend = False
            End If
            If SetupGraph.PenChkBx19.Checked = True And SetupGraph.PenChkBx19.Visible Then
                ControlMain.Chart1.Series("Limit 2").Enabled = True
                ControlMain.Chart1.Series("Limit 2").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Limit 2").Enabled = False
                ControlMain.Chart1.Series("Limit 2").IsVisibleInLegend = False
            End If
            ' Current Setpoint, and the high and low bands that depend on it, are driven directly
            ' by the dialog boxes rather than by stored flags.
            If SetupGraph.CurrentSPCkBx1.Checked = True And SetupGraph.CurrentSPCkBx1.Visible Then
                ControlMain.Chart1.Series("Current Setpoint").Enabled = True
                ControlMain.Chart1.Series("Current Setpoint").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Current Setpoint").Enabled = False
                ControlMain.Chart1.Series("Current Setpoint").IsVisibleInLegend = False
            End If

            ' A band line appears only when its own box is checked and its Current Setpoint pen is
            ' checked and visible. Unchecking CurrentSPCkBx1 therefore hides both bands even if
            ' their boxes stay checked. BandHigh is copied into HighTol1 only in this enabled
            ' branch, so while the band is off, ControlMain keeps the last tolerance it was given.
            If SetupGraph.CurrentSPCkBx1.Checked = True And SetupGraph.CurrentSPCkBx1.Visible And SetupGraph.HighBandChkBx.Checked = True Then
                ControlMain.Chart1.Series("High Band").Enabled = True
                ControlMain.Chart1.Series("High Band").IsVisibleInLegend = True
                ControlMain.HighTol1 = SetupInfoTemp.BandHigh
            Else
                ControlMain.Chart1.Series("High Band").Enabled = False
                ControlMain.Chart1.Series("High Band").IsVisibleInLegend = False
            End If

            ' The same rule holds for the low band: LowTol1 takes BandLow only while the band is
            ' shown.
            If SetupGraph.CurrentSPCkBx1.Checked = True And SetupGraph.CurrentSPCkBx1.Visible And SetupGraph.LowBandChkBx.Checked = True Then
                ControlMain.Chart1.Series("Low Band").Enabled = True
                ControlMain.Chart1.Series("Low Band").IsVisibleInLegend = True
                ControlMain.LowTol1 = SetupInfoTemp.BandLow

            Else
                ControlMain.Chart1.Series("Low Band").Enabled = False
                ControlMain.Chart1.Series("Low Band").IsVisibleInLegend = False
            End If

            ' The second current setpoint and its two bands repeat the same rules. They use
            ' CurrentSPCkBx2, HighBandChkBx2 and LowBandChkBx2, with BandHigh2 and BandLow2
            ' feeding HighTol2 and LowTol2.
            If SetupGraph.CurrentSPCkBx2.Checked = True And SetupGraph.CurrentSPCkBx2.Visible Then
                ControlMain.Chart1.Series("Current Setpoint 2").Enabled = True
                ControlMain.Chart1.Series("Current Setpoint 2").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Current Setpoint 2").Enabled = False
                ControlMain.Chart1.Series("Current Setpoint 2").IsVisibleInLegend = False
            End If

            If SetupGraph.CurrentSPCkBx2.Checked = True And SetupGraph.CurrentSPCkBx2.Visible And SetupGraph.HighBandChkBx2.Checked = True Then
                ControlMain.Chart1.Series("High Band 2").Enabled = True
                ControlMain.Chart1.Series("High Band 2").IsVisibleInLegend = True
                ControlMain.HighTol2 = SetupInfoTemp.BandHigh2
            Else
                ControlMain.Chart1.Series("High Band 2").Enabled = False
                ControlMain.Chart1.Series("High Band 2").IsVisibleInLegend = False
            End If

            If SetupGraph.CurrentSPCkBx2.Checked = True And SetupGraph.CurrentSPCkBx2.Visible And SetupGraph.LowBandChkBx2.Checked = True Then
                ControlMain.Chart1.Series("Low Band 2").Enabled = True
                ControlMain.Chart1.Series("Low Band 2").IsVisibleInLegend = True
                ControlMain.LowTol2 = SetupInfoTemp.BandLow2
            Else
                ControlMain.Chart1.Series("Low Band 2").Enabled = False
                ControlMain.Chart1.Series("Low Band 2").IsVisibleInLegend = False
            End If
            ' The 24 analog pens follow a two-digit scheme: box AinCkBxNM drives series "Analog
            ' NM", with N running 1 to 6 and M running 1 to 4. Each needs its box checked and
            ' visible, as with the zone pens.
            If SetupGraph.AinCkBx11.Checked = True And SetupGraph.AinCkBx11.Visible Then
                ControlMain.Chart1.Series("Analog 11").Enabled = True
                ControlMain.Chart1.Series("Analog 11").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 11").Enabled = False
                ControlMain.Chart1.Series("Analog 11").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx12.Checked = True And SetupGraph.AinCkBx12.Visible Then
                ControlMain.Chart1.Series("Analog 12").Enabled = True
                ControlMain.Chart1.Series("Analog 12").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 12").Enabled = False
                ControlMain.Chart1.Series("Analog 12").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx13.Checked = True And SetupGraph.AinCkBx13.Visible Then
                ControlMain.Chart1.Series("Analog 13").Enabled = True
                ControlMain.Chart1.Series("Analog 13").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 13").Enabled = False
                ControlMain.Chart1.Series("Analog 13").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx14.Checked = True And SetupGraph.AinCkBx14.Visible Then
                ControlMain.Chart1.Series("Analog 14").Enabled = True
                ControlMain.Chart1.Series("Analog 14").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 14").Enabled = False
                ControlMain.Chart1.Series("Analog 14").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx21.Checked = True And SetupGraph.AinCkBx21.Visible Then
                ControlMain.Chart1.Series("Analog 21").Enabled = True
                ControlMain.Chart1.Series("Analog 21").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 21").Enabled = False
                ControlMain.Chart1.Series("Analog 21").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx22.Checked = True And SetupGraph.AinCkBx22.Visible Then
                ControlMain.Chart1.Series("Analog 22").Enabled = True
                ControlMain.Chart1.Series("Analog 22").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 22").Enabled = False
                ControlMain.Chart1.Series("Analog 22").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx23.Checked = True And SetupGraph.AinCkBx23.Visible Then
                ControlMain.Chart1.Series("Analog 23").Enabled = True
                ControlMain.Chart1.Series("Analog 23").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 23").Enabled = False
                ControlMain.Chart1.Series("Analog 23").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx24.Checked = True And SetupGraph.AinCkBx24.Visible Then
                ControlMain.Chart1.Series("Analog 24").Enabled = True
                ControlMain.Chart1.Series("Analog 24").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 24").Enabled = False
                ControlMain.Chart1.Series("Analog 24").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx31.Checked = True And SetupGraph.AinCkBx31.Visible Then
                ControlMain.Chart1.Series("Analog 31").Enabled = True
                ControlMain.Chart1.Series("Analog 31").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 31").Enabled = False
                ControlMain.Chart1.Series("Analog 31").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx32.Checked = True And SetupGraph.AinCkBx32.Visible Then
                ControlMain.Chart1.Series("Analog 32").Enabled = True
                ControlMain.Chart1.Series("Analog 32").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 32").Enabled = False
                ControlMain.Chart1.Series("Analog 32").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx33.Checked = True And SetupGraph.AinCkBx33.Visible Then
                ControlMain.Chart1.Series("Analog 33").Enabled = True
                ControlMain.Chart1.Series("Analog 33").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 33").Enabled = False
                ControlMain.Chart1.Series("Analog 33").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx34.Checked = True And SetupGraph.AinCkBx34.Visible Then
                ControlMain.Chart1.Series("Analog 34").Enabled = True
                ControlMain.Chart1.Series("Analog 34").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 34").Enabled = False
                ControlMain.Chart1.Series("Analog 34").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx41.Checked = True And SetupGraph.AinCkBx41.Visible Then
                ControlMain.Chart1.Series("Analog 41").Enabled = True
                ControlMain.Chart1.Series("Analog 41").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 41").Enabled = False
                ControlMain.Chart1.Series("Analog 41").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx42.Checked = True And SetupGraph.AinCkBx42.Visible Then
                ControlMain.Chart1.Series("Analog 42").Enabled = True
                ControlMain.Chart1.Series("Analog 42").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 42").Enabled = False
                ControlMain.Chart1.Series("Analog 42").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx43.Checked = True And SetupGraph.AinCkBx43.Visible Then
                ControlMain.Chart1.Series("Analog 43").Enabled = True
                ControlMain.Chart1.Series("Analog 43").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 43").Enabled = False
                ControlMain.Chart1.Series("Analog 43").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx44.Checked = True And SetupGraph.AinCkBx44.Visible Then
                ControlMain.Chart1.Series("Analog 44").Enabled = True
                ControlMain.Chart1.Series("Analog 44").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 44").Enabled = False
                ControlMain.Chart1.Series("Analog 44").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx51.Checked = True And SetupGraph.AinCkBx51.Visible Then
                ControlMain.Chart1.Series("Analog 51").Enabled = True
                ControlMain.Chart1.Series("Analog 51").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 51").Enabled = False
                ControlMain.Chart1.Series("Analog 51").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx52.Checked = True And SetupGraph.AinCkBx52.Visible Then
                ControlMain.Chart1.Series("Analog 52").Enabled = True
                ControlMain.Chart1.Series("Analog 52").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 52").Enabled = False
                ControlMain.Chart1.Series("Analog 52").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx53.Checked = True And SetupGraph.AinCkBx53.Visible Then
                ControlMain.Chart1.Series("Analog 53").Enabled = True
                ControlMain.Chart1.Series("Analog 53").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 53").Enabled = False
                ControlMain.Chart1.Series("Analog 53").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx54.Checked = True And SetupGraph.AinCkBx54.Visible Then
                ControlMain.Chart1.Series("Analog 54").Enabled = True
                ControlMain.Chart1.Series("Analog 54").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 54").Enabled = False
                ControlMain.Chart1.Series("Analog 54").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx61.Checked = True And SetupGraph.AinCkBx61.Visible Then
                ControlMain.Chart1.Series("Analog 61").Enabled = True
                ControlMain.Chart1.Series("Analog 61").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 61").Enabled = False
                ControlMain.Chart1.Series("Analog 61").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx62.Checked = True And SetupGraph.AinCkBx62.Visible Then
                ControlMain.Chart1.Series("Analog 62").Enabled = True
                ControlMain.Chart1.Series("Analog 62").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 62").Enabled = False
                ControlMain.Chart1.Series("Analog 62").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx63.Checked = True And SetupGraph.AinCkBx63.Visible Then
                ControlMain.Chart1.Series("Analog 63").Enabled = True
                ControlMain.Chart1.Series("Analog 63").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 63").Enabled = False
                ControlMain.Chart1.Series("Analog 63").IsVisibleInLegend = False
            End If
            If SetupGraph.AinCkBx64.Checked = True And SetupGraph.AinCkBx64.Visible Then
                ControlMain.Chart1.Series("Analog 64").Enabled = True
                ControlMain.Chart1.Series("Analog 64").IsVisibleInLegend = True
            Else
                ControlMain.Chart1.Series("Analog 64").Enabled = False
                ControlMain.Chart1.Series("Analog 64").IsVisibleInLegend = False
            End If

            'Mode Dependent
            SetupInfoTemp.TrendRunFlag = Not SetupGraph.TrendRunCkBx.Checked
            ' BatchTrendFlag takes SetupInfoTemp.BatchRunFlag before that flag is rewritten from
            ' TrendModeBtn at the end of this method. On this call it therefore receives the mode
            ' stored on entry, not the one just chosen. TrendRunFlag, set just above, is the
            ' inverse of TrendRunCkBx, so a checked box stores False.
            ControlMain.BatchTrendFlag = SetupInfoTemp.BatchRunFlag

            ' The three assignments run only when Zone 1 is enabled and leave the series on the
            ' primary axis. The middle assignment to Secondary leaves no lasting value.
            If ControlMain.Chart1.Series("Zone 1").Enabled Then
                ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Primary
                ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Secondary
                ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Primary
            End If

            ' F4ChannelNumber picks where the band legend names come from: at 0, PV1Name and
            ' PV2Name are used; at any other value, ZoneName1 and ZoneName2. For example, with
            ' F4ChannelNumber 2 and ZoneName1 "Oven", the first high band reads "Oven High Band".
            ' Legends are set whether or not the bands are enabled.
            If SetupInfoTemp.F4ChannelNumber = 0 Then

                ControlMain.Chart1.Series("High Band").LegendText = SetupInfoTemp.PV1Name & " " & "High Band"
                ControlMain.Chart1.Series("Low Band").LegendText = SetupInfoTemp.PV1Name & " " & "Low Band"
                ControlMain.Chart1.Series("High Band 2").LegendText = SetupInfoTemp.PV2Name & " " & "High Band"
                ControlMain.Chart1.Series("Low Band 2").LegendText = SetupInfoTemp.PV2Name & " " & "Low Band"
            Else
                ControlMain.Chart1.Series("High Band").LegendText = SetupInfoTemp.ZoneName1 & " " & "High Band"
                ControlMain.Chart1.Series("Low Band").LegendText = SetupInfoTemp.ZoneName1 & " " & "Low Band"
                ControlMain.Chart1.Series("High Band 2").LegendText = SetupInfoTemp.ZoneName2 & " " & "High Band"
                ControlMain.Chart1.Series("Low Band 2").LegendText = SetupInfoTemp.ZoneName2 & " " & "Low Band"
            End If
            ' From here the dialog's states are saved into SetupInfoTemp, so the next call and
            ' other readers of SetupInfoTemp see them. The saved values are raw Checked states
            ' without the Visible test used above. A checked but hidden box is therefore
            ' remembered, and its series returns on a later call once the box is visible.
            SetupInfoTemp.BandHighCkBx = SetupGraph.HighBandChkBx.Checked
            SetupInfoTemp.BandHighCkBx2 = SetupGraph.HighBandChkBx2.Checked
            SetupInfoTemp.BandLowCkBx = SetupGraph.LowBandChkBx.Checked
            SetupInfoTemp.BandLowCkBx2 = SetupGraph.LowBandChkBx2.Checked
            ' PenCkBx17 and PenCkBx24 hold the two current setpoint pens, under a different naming
            ' from the CurrentSPCkBx boxes they come from.
            SetupInfoTemp.PenCkBx17 = SetupGraph.CurrentSPCkBx1.Checked
            SetupInfoTemp.PenCkBx24 = SetupGraph.CurrentSPCkBx2.Checked

            ' The four tolerance alarm flags flow the other way, from SetupInfoTemp into
            ' ControlMain. No dialog control is read for them here.
            ControlMain.HighToleranceAlarm1 = SetupInfoTemp.HighBandTolCkBx1
            ControlMain.HighToleranceAlarm2 = SetupInfoTemp.HighBandTolCkBx2
            ControlMain.LowToleranceAlarm1 = SetupInfoTemp.LowBandTolCkBx1
            ControlMain.LowToleranceAlarm2 = SetupInfoTemp.LowBandTolCkBx2

            SetupInfoTemp.PenCkBx1 = SetupGraph.PenChkBx1.Checked
            SetupInfoTemp.PenCkBx2 = SetupGraph.PenChkBx2.Checked
            SetupInfoTemp.PenCkBx3 = SetupGraph.PenChkBx3.Checked
            SetupInfoTemp.PenCkBx4 = SetupGraph.PenChkBx4.Checked
            SetupInfoTemp.PenCkBx5 = SetupGraph.PenChkBx5.Checked
            SetupInfoTemp.PenCkBx6 = SetupGraph.PenChkBx6.Checked
            SetupInfoTemp.PenCkBx9 = SetupGraph.PenChkBx9.Checked
            SetupInfoTemp.PenCkBx10 = SetupGraph.PenChkBx10.Checked
            SetupInfoTemp.PenCkBx11 = SetupGraph.PenChkBx11.Checked
            SetupInfoTemp.PenCkBx12 = SetupGraph.PenChkBx12.Checked
            SetupInfoTemp.PenCkBx13 = SetupGraph.PenChkBx13.Checked
            SetupInfoTemp.PenCkBx14 = SetupGraph.PenChkBx14.Checked
            SetupInfoTemp.PenCkBx15 = SetupGraph.PenChkBx15.Checked
            SetupInfoTemp.PenCkBx16 = SetupGraph.PenChkBx16.Checked
            SetupInfoTemp.PenCkBx18 = SetupGraph.PenChkBx18.Checked
            SetupInfoTemp.PenCkBx19 = SetupGraph.PenChkBx19.Checked
            ' These four writes feed the setpoint pen checks near the top of the method. A change
            ' to PenChkBx20 to PenChkBx23 therefore reaches the chart on the following call.
            SetupInfoTemp.PenCkBx20 = SetupGraph.PenChkBx20.Checked
            SetupInfoTemp.PenCkBx21 = SetupGraph.PenChkBx21.Checked
            SetupInfoTemp.PenCkBx22 = SetupGraph.PenChkBx22.Checked
            SetupInfoTemp.PenCkBx23 = SetupGraph.PenChkBx23.Checked
            ' Likewise, the Current SP flags read earlier are refreshed only here, from CurSPCkBx1
            ' to CurSPCkBx4.
            SetupInfoTemp.PIDCurSPCkBx1 = SetupGraph.CurSPCkBx1.Checked
            SetupInfoTemp.PIDCurSPCkBx2 = SetupGraph.CurSPCkBx2.Checked
            SetupInfoTemp.PIDCurSPCkBx3 = SetupGraph.CurSPCkBx3.Checked
            SetupInfoTemp.PIDCurSPCkBx4 = SetupGraph.CurSPCkBx4.Checked
            SetupInfoTemp.AinPenCkBx11 = SetupGraph.AinCkBx11.Checked
            SetupInfoTemp.AinPenCkBx12 = SetupGraph.AinCkBx12.Checked
            SetupInfoTemp.AinPenCkBx13 = SetupGraph.AinCkBx13.Checked
            SetupInfoTemp.AinPenCkBx14 = SetupGraph.AinCkBx14.Checked
            SetupInfoTemp.AinPenCkBx21 = SetupGraph.AinCkBx21.Checked
            SetupInfoTemp.AinPenCkBx22 = SetupGraph.AinCkBx22.Checked
            SetupInfoTemp.AinPenCkBx23 = SetupGraph.AinCkBx23.Checked
            SetupInfoTemp.AinPenCkBx24 = SetupGraph.AinCkBx24.Checked
            SetupInfoTemp.AinPenCkBx31 = SetupGraph.AinCkBx31.Checked
            SetupInfoTemp.AinPenCkBx32 = SetupGraph.AinCkBx32.Checked
            SetupInfoTemp.AinPenCkBx33 = SetupGraph.AinCkBx33.Checked
            SetupInfoTemp.AinPenCkBx34 = SetupGraph.AinCkBx34.Checked
            SetupInfoTemp.AinPenCkBx41 = SetupGraph.AinCkBx41.Checked
            SetupInfoTemp.AinPenCkBx42 = SetupGraph.AinCkBx42.Checked
            SetupInfoTemp.AinPenCkBx43 = SetupGraph.AinCkBx43.Checked
            SetupInfoTemp.AinPenCkBx44 = SetupGraph.AinCkBx44.Checked
            SetupInfoTemp.AinPenCkBx51 = SetupGraph.AinCkBx51.Checked
            SetupInfoTemp.AinPenCkBx52 = SetupGraph.AinCkBx52.Checked
            SetupInfoTemp.AinPenCkBx53 = SetupGraph.AinCkBx53.Checked
            SetupInfoTemp.AinPenCkBx54 = SetupGraph.AinCkBx54.Checked
            SetupInfoTemp.AinPenCkBx61 = SetupGraph.AinCkBx61.Checked
            SetupInfoTemp.AinPenCkBx62 = SetupGraph.AinCkBx62.Checked
            SetupInfoTemp.AinPenCkBx63 = SetupGraph.AinCkBx63.Checked
            SetupInfoTemp.AinPenCkBx64 = SetupGraph.AinCkBx64.Checked
            ' Writes the six zone pen flags just saved back to the boxes they were read from a few
            ' lines earlier, so the boxes keep their state. A WinForms CheckBox raises
            ' CheckedChanged only when the value actually changes, so these lines fire no handler.
            SetupGraph.PenChkBx1.Checked = SetupInfoTemp.PenCkBx1
            SetupGraph.PenChkBx2.Checked = SetupInfoTemp.PenCkBx2
            SetupGraph.PenChkBx3.Checked = SetupInfoTemp.PenCkBx3
            SetupGraph.PenChkBx4.Checked = SetupInfoTemp.PenCkBx4
            SetupGraph.PenChkBx5.Checked = SetupInfoTemp.PenCkBx5
            SetupGraph.PenChkBx6.Checked = SetupInfoTemp.PenCkBx6


            Dim fps As Double
            fps = System.Convert.ToDouble(SetupInfoTemp.SampleRateValue)

            ' GraphSampleRate selects the time unit for the X axis window: 0 for seconds, 1 for
            ' minutes, 2 for hours. Any other value leaves AxisX as it was. The window runs from
            ' 10 units before now to fps times 450 units after now, stored as OLE Automation dates
            ' because the chart's date axis works in that form. For example, with fps 2 and
            ' GraphSampleRate 0, the axis spans from 10 seconds ago to 900 seconds, or 15 minutes,
            ' ahead.
            Select Case SetupInfoTemp.GraphSampleRate

                Case 0
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddSeconds(fps * 450).ToOADate
                    ControlMain.Chart1.ChartAreas(0).AxisX.Minimum = Now.AddSeconds(-10).ToOADate
                Case 1
                    ' With fps 0.5, the maximum is 225 minutes ahead and the minimum 10 minutes
                    ' back.
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddMinutes(fps * 450).ToOADate
                    ControlMain.Chart1.ChartAreas(0).AxisX.Minimum = Now.AddMinutes(-10).ToOADate

                Case 2
                    ' With fps 1, the window reaches 450 hours, about 18.75 days, ahead. If the
                    ' added hours would pass DateTime's range, AddHours throws, and the Catch ends
                    ' the method before the mode switch.
                    ControlMain.Chart1.ChartAreas(0).AxisX.Maximum = Now.AddHours(fps * 450).ToOADate
                    ControlMain.Chart1.ChartAreas(0).AxisX.Minimum = Now.AddHours(-10).ToOADate

            End Select
            ' The mode is read from the button's caption. Any text containing "Batch", matched
            ' case-sensitively, selects batch mode 1; everything else selects continuous mode 0.
            ' GraphMode is assigned before SwitchGraphMode is called with the same value, so the
            ' field already matches when that method runs.
            If SetupGraph.TrendModeBtn.Text.Contains("Batch") Then
                ControlMain.TrendModeLbl.Text = "Mode: Batch"
                ControlMain.GraphMode = 1
                ControlMain.SwitchGraphMode(1)
                ' This is the value saved for later calls. The label, GraphMode and
                ' SwitchGraphMode above already act on the new mode in this call.
                SetupInfoTemp.BatchRunFlag = True
            Else
                ControlMain.TrendModeLbl.Text = "Mode: Continuous"
                ControlMain.GraphMode = 0
                ControlMain.SwitchGraphMode(0)
                SetupInfoTemp.BatchRunFlag = False
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
