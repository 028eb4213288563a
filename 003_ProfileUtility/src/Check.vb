' Decides whether the chart's right-hand Y axis should be shown, and then shows or hides it.
' RightAxis reads the visibility of zone, cascade and set point labels on the passed Main1 form.
' It checks these against the pen checkboxes and axis selections in a SetupInfo object and against
' each loop's control mode. If any one of them calls for the right axis, a single flag is raised.
' It then changes the form's AxisY2 settings, the autoscale label and the "Zone 1" series, holding
' no state of its own between calls.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Check
    ''' <summary>
    ''' Requires Chart1 to have at least one chart area and a series named "Zone 1", since both are
    ''' looked up directly further down.
    ''' </summary>
    Public Shared Sub RightAxis(SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Any exception is passed on to the caller, but a failure partway through leaves the axis
        ' and label changes made before it in place.
        Try
            ' Only ever set to True, so the order of the checks below does not matter; a single
            ' match is enough.
            Dim FoundR As Boolean = False
            ' A nonzero channel number checks all four zones and ignores F4TConfig entirely.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' An AxisSelect value of 1 is what counts as asking for the right axis. Visibility
                ' and the checkbox are joined with a non-short-circuit And, so both are always
                ' evaluated.
                If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                If (ControlMain.ZoneValue4.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True
            Else
                ' F4TConfig is compared as a string, and a value not listed here adds no pens. The
                ' axis then depends only on the set point, extra pen and manual mode checks below.
                Select Case SetupInfoTemp.F4TConfig
                    Case "1"
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                    Case "2"
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                    Case "3"
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                    Case "4"
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue4.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True

                    ' In cascade layouts, pen 2 follows the first inner loop label instead of a
                    ' zone, so later zones shift up by one pen. For example, in "8" pen 3 follows
                    ' ZoneValue2 and pen 4 follows ZoneValue3.
                    Case "6" 'Cascade 6
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True

                    Case "7" 'Cascade 7
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True

                    Case "8" 'Cascade 8
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True

                    Case "9" 'Cascade 9
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue4.Visible And SetupInfoTemp.PenCkBx5 = True) AndAlso SetupInfoTemp.AxisSelect5 = 1 Then FoundR = True


                    ' From "A" onward a second inner loop label takes pen 4, pushing ZoneValue3 to
                    ' pen 5 in "B" and "C".
                    Case "A" 'CascadeA
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl2.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True


                    Case "B" 'CascadeB
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl2.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx5 = True) AndAlso SetupInfoTemp.AxisSelect5 = 1 Then FoundR = True


                    ' The only layout that reaches pen 6 and AxisSelect6.
                    Case "C" 'CascadeC
                        If (ControlMain.ZoneValue1.Visible And SetupInfoTemp.PenCkBx1 = True) AndAlso SetupInfoTemp.AxisSelect1 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl1.Visible And SetupInfoTemp.PenCkBx2 = True) AndAlso SetupInfoTemp.AxisSelect2 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue2.Visible And SetupInfoTemp.PenCkBx3 = True) AndAlso SetupInfoTemp.AxisSelect3 = 1 Then FoundR = True
                        If (ControlMain.CascadeInnerValueLbl2.Visible And SetupInfoTemp.PenCkBx4 = True) AndAlso SetupInfoTemp.AxisSelect4 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue3.Visible And SetupInfoTemp.PenCkBx5 = True) AndAlso SetupInfoTemp.AxisSelect5 = 1 Then FoundR = True
                        If (ControlMain.ZoneValue4.Visible And SetupInfoTemp.PenCkBx6 = True) AndAlso SetupInfoTemp.AxisSelect6 = 1 Then FoundR = True

                End Select
            End If
            ' Set point pens are tested by AxisSelect9 and AxisSelect10 alone, with no checkbox,
            ' whatever the channel or config.
            If ControlMain.CurSPValue1.Visible Then
                If SetupInfoTemp.AxisSelect9 = 1 Then FoundR = True
            End If
            If ControlMain.CurSPValue2.Visible Then
                If SetupInfoTemp.AxisSelect10 = 1 Then FoundR = True
            End If
            ' Pens 9 to 16 pair two per zone (9 and 10 with zone 1, up to 15 and 16 with zone 4).
            ' Only the checkbox is tested, so a checked pen on a visible zone turns the right axis
            ' on by itself.
            If ControlMain.ZoneValue1.Visible Then
                If SetupInfoTemp.PenCkBx9 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue1.Visible Then
                If SetupInfoTemp.PenCkBx10 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue2.Visible Then
                If SetupInfoTemp.PenCkBx11 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue2.Visible Then
                If SetupInfoTemp.PenCkBx12 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue3.Visible Then
                If SetupInfoTemp.PenCkBx13 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue3.Visible Then
                If SetupInfoTemp.PenCkBx14 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue4.Visible Then
                If SetupInfoTemp.PenCkBx15 = True Then FoundR = True
            End If
            If ControlMain.ZoneValue4.Visible Then
                If SetupInfoTemp.PenCkBx16 = True Then FoundR = True
            End If


            ' Any loop in manual mode forces the right axis on, whatever the pens. The match is an
            ' exact string comparison against "Manual".
            If ControlMain.ControlMode1 = "Manual" Then FoundR = True
            If ControlMain.ControlMode2 = "Manual" Then FoundR = True
            If ControlMain.ControlMode3 = "Manual" Then FoundR = True
            If ControlMain.ControlMode4 = "Manual" Then FoundR = True
            If Not FoundR Then 'No axis checked
                ' Disables the axis outright, so it stays hidden even if a series is still
                ' assigned to it.
                ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = AxisEnabled.False
                ControlMain.RAutoScaleLbl.Visible = False
            Else 'Axis checked, make sure its autoscale correctly
                ControlMain.RAutoScaleLbl.Visible = True
                ' With autoscale off, the stored limits are applied, e.g. YaxisMinR 0 and
                ' YaxisMaxR 500 give a fixed 0 to 500 scale. With autoscale on, the current limits
                ' are left untouched here.
                If SetupInfoTemp.RAutoScale = False Then
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = SetupInfoTemp.YaxisMinR
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = SetupInfoTemp.YaxisMaxR
                End If
                ' Auto lets the chart draw the axis only while some series is plotted on it,
                ' unlike the hard False used above.
                ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = AxisEnabled.Auto
            End If
            'Done with setting Autoscale for right axis. Need to move the series to different axis to account for hidden values.
            ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Primary
            ' The net result leaves Zone 1 on the primary axis; only the switch to secondary and
            ' back matters.
            ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Secondary
            ControlMain.Chart1.Series("Zone 1").YAxisType = AxisType.Primary
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace for the caller.
            Throw
        End Try

    End Sub

End Class
