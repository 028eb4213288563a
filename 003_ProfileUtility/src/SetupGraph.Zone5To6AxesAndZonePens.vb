' Event handlers on the graph setup form that apply the user's pen and axis choices directly to
' ControlMain.Chart1 and record each choice in SetupInfoTemp. The axis combo handlers for zones 5
' and 6 move a zone series, together with a pair of PID setpoint series, between the primary and
' secondary Y axes. The pen checkbox handlers show or hide one series and enable or disable the
' axis combo that belongs to it. Every handler does nothing until IsLoaded is True, then calls
' SelectForm.Used with the form's title and its shared references before it touches the chart. The
' pen handlers also require a title other than "Setup Graph" or empty, while the axis handlers do
' not check the title.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 0 of AxisComboBox5 puts Zone 5 on the primary axis, and any other index puts it on the
    ''' secondary axis. The setpoint pair that moves with it is chosen by
    ''' SetupInfoTemp.ZoneLoopComboBox5, not by this combo, so both values must be set up before
    ''' this handler can move the right pair.
    ''' </summary>
    Private Sub AxisComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisComboBox5.SelectedIndexChanged
        ' While IsLoaded is False, the change is ignored completely, so neither the chart nor
        ' SetupInfoTemp is updated.
        If IsLoaded = True Then
            ' Any exception raised inside this block is caught and discarded, so the rest of the
            ' assignments are skipped, including the save to AxisSelect5, and the user is not
            ' told.
            Try
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' When ControlMain is Nothing, only SelectForm.Used runs and the selection is not
                ' stored in SetupInfoTemp.
                If ControlMain Is Nothing = False Then
                    If AxisComboBox5.SelectedIndex = 0 Then
                        ControlMain.Chart1.Series("Zone 5").YAxisType = AxisType.Primary
                        ' Loop values 0 to 3 map to PID 1 to 4, values 4 and 5 both map to PID 1,
                        ' and values 6 and 7 map to PID 2. For example, a value of 6 moves "PID 2
                        ' Setpoint" and "PID 2 Current SP". A value outside 0 to 7 matches no
                        ' case, so only Zone 5 moves.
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
                    Else
                        ' Same loop-to-PID mapping as the primary branch, but each series is
                        ' assigned to the secondary axis.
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
                        ' AxisY2 is switched to Auto only in this branch. Moving a series back to
                        ' the primary axis never disables AxisY2, so the secondary axis keeps
                        ' whatever state it already had.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If
                    ' The stored value is the raw combo index, so 0 means primary and any other
                    ' value means secondary, matching the test above.
                    SetupInfoTemp.AxisSelect5 = AxisComboBox5.SelectedIndex
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike zone 5, zone 6 always moves the PID 4 setpoint pair with it, whatever loop is
    ''' selected for it.
    ''' </summary>
    Private Sub AxisComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisComboBox6.SelectedIndexChanged
        If IsLoaded = True Then
            Try
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' When ControlMain is Nothing, the chart is not changed and AxisSelect6 keeps its
                ' old value.
                If ControlMain Is Nothing = False Then
                    If AxisComboBox6.SelectedIndex = 0 Then
                        ControlMain.Chart1.Series("Zone 6").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Primary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Primary
                    Else
                        ControlMain.Chart1.Series("Zone 6").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                        ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = AxisType.Secondary
                        ' As with zone 5, the secondary axis and RAutoScaleLbl are only turned on
                        ' here and are never turned off when the primary axis is chosen.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If
                    SetupInfoTemp.AxisSelect6 = AxisComboBox6.SelectedIndex
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Checking the box shows the "Zone 1" series and enables AxisComboBox1, and unchecking hides
    ''' the series and disables the combo. The series keeps its axis assignment either way, so
    ''' turning a pen back on restores it on the same axis.
    ''' </summary>
    Private Sub PenChkBx1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx1.CheckedChanged
        If IsLoaded = True Then
            ' And evaluates both comparisons, so the handler acts only when the title is neither
            ' "Setup Graph" nor empty. This block has no Try, so any exception raised here goes
            ' back to the caller.
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx1.Checked = True Then
                    ControlMain.Chart1.Series("Zone 1").Enabled = True
                    PenChkBx1.Text = "On"
                    AxisComboBox1.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 1").Enabled = False
                    PenChkBx1.Text = "Off"
                    AxisComboBox1.Enabled = False
                End If
                ' CheckState is stored rather than the Boolean Checked value, so the saved setting
                ' has the CheckState enumeration's values.
                SetupInfoTemp.PenCkBx1 = PenChkBx1.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as pen 1, for the "Zone 2" series and AxisComboBox2.
    ''' </summary>
    Private Sub PenChkBx2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx2.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx2.Checked = True Then
                    ControlMain.Chart1.Series("Zone 2").Enabled = True
                    PenChkBx2.Text = "On"
                    AxisComboBox2.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 2").Enabled = False
                    PenChkBx2.Text = "Off"
                    AxisComboBox2.Enabled = False
                End If
                ' Saved as a CheckState, like the other pens.
                SetupInfoTemp.PenCkBx2 = PenChkBx2.CheckState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as pen 1, for the "Zone 3" series and AxisComboBox3.
    ''' </summary>
    Private Sub PenChkBx3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx3.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx3.Checked = True Then
                    ControlMain.Chart1.Series("Zone 3").Enabled = True
                    PenChkBx3.Text = "On"
                    AxisComboBox3.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 3").Enabled = False
                    PenChkBx3.Text = "Off"
                    AxisComboBox3.Enabled = False
                End If
                SetupInfoTemp.PenCkBx3 = PenChkBx3.CheckState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as pen 1, for the "Zone 4" series and AxisComboBox4.
    ''' </summary>
    Private Sub PenChkBx4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx4.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx4.Checked = True Then
                    ControlMain.Chart1.Series("Zone 4").Enabled = True
                    PenChkBx4.Text = "On"
                    AxisComboBox4.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 4").Enabled = False
                    PenChkBx4.Text = "Off"
                    AxisComboBox4.Enabled = False
                End If
                SetupInfoTemp.PenCkBx4 = PenChkBx4.CheckState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as pen 1, for the "Zone 5" series and AxisComboBox5. Disabling the combo stops
    ''' further axis changes, but the axis already chosen for Zone 5 stays in place.
    ''' </summary>
    Private Sub PenChkBx5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx5.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx5.Checked = True Then
                    ControlMain.Chart1.Series("Zone 5").Enabled = True
                    PenChkBx5.Text = "On"
                    AxisComboBox5.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 5").Enabled = False
                    PenChkBx5.Text = "Off"
                    AxisComboBox5.Enabled = False
                End If
                SetupInfoTemp.PenCkBx5 = PenChkBx5.CheckState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as pen 1, for the "Zone 6" series and AxisComboBox6.
    ''' </summary>
    Private Sub PenChkBx6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx6.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx6.Checked = True Then
                    ControlMain.Chart1.Series("Zone 6").Enabled = True
                    PenChkBx6.Text = "On"
                    AxisComboBox6.Enabled = True
                Else
                    ControlMain.Chart1.Series("Zone 6").Enabled = False
                    PenChkBx6.Text = "Off"
                    AxisComboBox6.Enabled = False
                End If
                SetupInfoTemp.PenCkBx6 = PenChkBx6.CheckState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Pen 9 controls the "PID 1 Heat PWR" series. It has no axis combo, because turning it on
    ''' always puts the series on the secondary axis and sets fixed limits for that axis.
    ''' </summary>
    Private Sub PenChkBx9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PenChkBx9.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx9.Checked = True Then
                    ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = True
                    PenChkBx9.Text = "On"
                    ' The legend text uses the cascade secondary input name when
                    ' SingleSetpointEnabled1 is True, and the primary input name otherwise. The +
                    ' operator joins the two strings.
                    If ControlMain.SingleSetpointEnabled1 = True Then
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadeSecInput1 + " Heat PWR"
                    Else
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadePriInput1 + " Heat PWR"
                    End If

                    ControlMain.Chart1.Series("PID 1 Heat PWR").YAxisType = AxisType.Secondary
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                    ' The minimum is 0 only when PenChkBx10 is unchecked and F4ChannelNumber is
                    ' not 20. For example, with PenChkBx10 unchecked and channel 12 the range is 0
                    ' to 105. Checking PenChkBx10, or using channel 20, gives -105 to 105.
                    If (PenChkBx10.Checked = True) = False And
                              SetupInfoTemp.F4ChannelNumber <> 20 Then ' 0-100
                        ' The string literal is converted to a Double by Visual Basic's implicit
                        ' conversion when it is assigned to Minimum.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = "0"
                    Else ' -100 - 100
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = "-105"
                    End If
                    ' The maximum is 105 in both cases, which leaves a margin above the 100 end of
                    ' the range.
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = "105"

                    ' Showing RAutoScaleLbl here matches what the axis handlers do when they
                    ' enable the secondary axis.
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ' Unchecking only hides the series. The AxisY2 limits and RAutoScaleLbl stay
                    ' as they were, so they still apply to any other series on the secondary axis.
                    ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
                    PenChkBx9.Text = "Off"
                End If
                ' Saved as a CheckState, like the other pens.
                SetupInfoTemp.PenCkBx9 = PenChkBx9.CheckState
            End If
        End If
    End Sub

End Class
