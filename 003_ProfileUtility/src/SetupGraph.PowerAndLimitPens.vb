' Event handlers that switch individual pens of ControlMain.Chart1 on and off as check boxes on
' this form change. The pens covered are cooling power for loop 1, heating and cooling power for
' loops 2 to 4, the current setpoint and two limits. Each handler acts only once IsLoaded is True
' and the caption is neither "Setup Graph" nor empty. It calls SelectForm.Used, enables or
' disables one named series, relabels its box "On" or "Off" and copies the box's CheckState into
' the matching SetupInfoTemp field. All power pens share the single AxisY2 of chart area 0, so the
' power pen checked most recently sets that axis's range.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Globalization.CultureInfo

Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows or hides the PID 1 Cool PWR series; when shown, it forces a fixed -100 to 100 range on
    ''' the shared secondary axis.
    ''' </summary>
    Private Sub PenChkBx10_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx10.CheckedChanged
        ' While IsLoaded is False the change is ignored entirely, so the chart, the box text and
        ' SetupInfoTemp keep their previous values.
        If IsLoaded = True Then
            ' VB's And does not short-circuit, so both comparisons always run; the handler does
            ' nothing when the caption is exactly "Setup Graph" or empty.
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                ' SelectForm.Used is called before any chart change, receiving this form's caption
                ' and the full set of forms and settings objects, including Me.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx10.Checked = True Then
                    ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = True
                    PenChkBx10.Text = "On"
                    ' The series is reassigned to AxisY2 every time it is switched on, so the
                    ' range set just below applies to it.
                    ControlMain.Chart1.Series("PID 1 Cool PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ' With Auto, the chart shows AxisY2 only while some enabled series is assigned
                    ' to it.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Minimum and Maximum are Double properties; the strings are converted
                    ' implicitly to -100.0 and 100.0 and replace any range another power pen left
                    ' on the shared axis.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ' Switching off only disables the series; the axis range and RAutoScaleLbl
                    ' stay as the last checked power pen left them.
                    ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
                    PenChkBx10.Text = "Off"
                End If
                ' CheckState is written in both branches, so PenCkBx10 matches the box after every
                ' handled change, checked or not.
                SetupInfoTemp.PenCkBx10 = PenChkBx10.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 2 Heat PWR series, choosing the secondary axis range from the PID 2
    ''' cool box and F4ChannelNumber.
    ''' </summary>
    Private Sub PenChkBx11_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx11.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx11.Checked = True Then
                    ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = True
                    PenChkBx11.Text = "On"
                    ControlMain.Chart1.Series("PID 2 Heat PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Example: with PenChkBx12 unchecked and F4ChannelNumber 4, the axis runs 0 to
                    ' 105. If PenChkBx12 is checked, or F4ChannelNumber is 20, it runs -105 to
                    ' 105.
                    If PenChkBx12.Checked = False And SetupInfoTemp.F4ChannelNumber <> 20 Then
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "0"
                    Else
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-105"
                    End If
                    ' The 105 top differs from the 100 used by the other power pens, so checking
                    ' this pen last leaves the shared axis topped at 105.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "105"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
                    PenChkBx11.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx11 = PenChkBx11.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 2 Cool PWR series with a fixed -100 to 100 secondary range.
    ''' </summary>
    Private Sub PenChkBx12_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx12.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx12.Checked = True Then
                    ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = True
                    PenChkBx12.Text = "On"
                    ControlMain.Chart1.Series("PID 2 Cool PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Checking this pen after PID 2 Heat replaces that pen's 0 to 105 or -105 to
                    ' 105 range with -100 to 100 until PID 2 Heat is checked again.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
                    PenChkBx12.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx12 = PenChkBx12.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 3 Heat PWR series; its axis minimum depends only on the PID 3 cool
    ''' box.
    ''' </summary>
    Private Sub PenChkBx13_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx13.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx13.Checked = True Then
                    ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = True
                    PenChkBx13.Text = "On"
                    ControlMain.Chart1.Series("PID 3 Heat PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Order matters on the shared axis. Checking PID 3 Heat with PenChkBx14
                    ' unchecked gives 0 to 100, and checking PID 3 Cool afterwards resets it to
                    ' -100 to 100. Unchecking PID 3 Cool later does not restore the 0 minimum.
                    If PenChkBx14.Checked = False Then
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "0"
                    Else
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    End If
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
                    PenChkBx13.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx13 = PenChkBx13.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 3 Cool PWR series with a fixed -100 to 100 secondary range.
    ''' </summary>
    Private Sub PenChkBx14_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx14.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx14.Checked = True Then
                    ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = True
                    PenChkBx14.Text = "On"
                    ControlMain.Chart1.Series("PID 3 Cool PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' The range is symmetric regardless of the PID 3 heat box, so it also covers
                    ' the heat pen's 0 to 100 span.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
                    PenChkBx14.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx14 = PenChkBx14.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 4 Heat PWR series, following the same pattern as PID 3 Heat but keyed
    ''' to PenChkBx16.
    ''' </summary>
    Private Sub PenChkBx15_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx15.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx15.Checked = True Then
                    ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = True
                    PenChkBx15.Text = "On"
                    ControlMain.Chart1.Series("PID 4 Heat PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Unlike PID 2 Heat, no channel-number test is made here: the minimum is 0
                    ' unless PenChkBx16 is checked, in which case it is -100.
                    If PenChkBx16.Checked = False Then
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "0"
                    Else
                        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    End If
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
                    PenChkBx15.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx15 = PenChkBx15.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the PID 4 Cool PWR series with a fixed -100 to 100 secondary range.
    ''' </summary>
    Private Sub PenChkBx16_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx16.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx16.Checked = True Then
                    ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = True
                    PenChkBx16.Text = "On"
                    ControlMain.Chart1.Series("PID 4 Cool PWR").YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ' Whichever of PID 4 Heat or PID 4 Cool is checked second decides the final
                    ' minimum of the shared axis.
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = "-100"
                    ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = "100"
                    ControlMain.RAutoScaleLbl.Visible = True
                Else
                    ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False
                    PenChkBx16.Text = "Off"
                End If
                SetupInfoTemp.PenCkBx16 = PenChkBx16.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the Current Setpoint series and may also switch on the tolerance band series;
    ''' no axis settings are changed.
    ''' </summary>
    Private Sub CurrentSPCkBx1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CurrentSPCkBx1.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                If CurrentSPCkBx1.Checked = True Then
                    ControlMain.Chart1.Series("Current Setpoint").Enabled = True
                    CurrentSPCkBx1.Text = "On"
                Else
                    ControlMain.Chart1.Series("Current Setpoint").Enabled = False
                    CurrentSPCkBx1.Text = "Off"
                End If
                ' High Band and Low Band are only ever switched on here, when the setpoint box is
                ' checked and the stored flag is True. Unchecking the setpoint, or a False flag,
                ' leaves each band's Enabled state unchanged.
                If CurrentSPCkBx1.Checked = True And SetupInfoTemp.HighBandTolCkBx1 = True Then ControlMain.Chart1.Series("High Band").Enabled = True
                If CurrentSPCkBx1.Checked = True And SetupInfoTemp.LowBandTolCkBx1 = True Then ControlMain.Chart1.Series("Low Band").Enabled = True

                ' The setpoint box's state is stored in PenCkBx17, the next pen slot after
                ' PenCkBx16, even though the box is named CurrentSPCkBx1.
                SetupInfoTemp.PenCkBx17 = CurrentSPCkBx1.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the Limit 1 series; no axis is assigned, so it stays on whichever axis it
    ''' already uses.
    ''' </summary>
    Private Sub PenChkBx18_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx18.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx18.Checked = True Then
                    ControlMain.Chart1.Series("Limit 1").Enabled = True
                    PenChkBx18.Text = "On"
                Else
                    ControlMain.Chart1.Series("Limit 1").Enabled = False
                    PenChkBx18.Text = "Off"
                End If
                ' Saved in both branches, as with the other pens, so PenCkBx18 matches the box
                ' after any handled change.
                SetupInfoTemp.PenCkBx18 = PenChkBx18.CheckState
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the Limit 2 series, with no axis or range change and no effect on
    ''' RAutoScaleLbl.
    ''' </summary>
    Private Sub PenChkBx19_CheckedChanged(sender As Object, e As EventArgs) Handles PenChkBx19.CheckedChanged
        If IsLoaded = True Then
            If Me.Text <> "Setup Graph" And Me.Text <> "" Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If PenChkBx19.Checked = True Then
                    ControlMain.Chart1.Series("Limit 2").Enabled = True
                    PenChkBx19.Text = "On"
                Else
                    ControlMain.Chart1.Series("Limit 2").Enabled = False
                    PenChkBx19.Text = "Off"
                End If
                ' PenCkBx19 receives the box's CheckState whether the pen was switched on or off.
                SetupInfoTemp.PenCkBx19 = PenChkBx19.CheckState
            End If
        End If
    End Sub

End Class
