' Moves the chart series for zones 2, 3 and 4 between the primary and secondary Y axes when the
' user picks an axis in the matching combo box, and saves the choice in SetupInfoTemp.AxisSelect2,
' AxisSelect3 or AxisSelect4. Each handler acts only while the shared IsLoaded flag is True. It
' first calls SelectForm.Used with the form's references and then works only if ControlMain is
' set. Index 0 means primary and any other index means secondary; the zone series moves together
' with the setpoint series of the PID loop that SetupInfoTemp.ZoneLoopComboBoxN selects.
' Exceptions are caught and dropped, so a failure partway leaves the chart partly changed and the
' stored selection unchanged.
Imports AxMBAXPLib
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
    ''' <summary>
    ''' Shared by every SetupGraph instance rather than kept per form. While it is False, all three
    ''' handlers below do nothing, so index changes made then, such as filling or presetting the
    ''' combo boxes, touch neither the chart nor SetupInfoTemp.
    ''' </summary>
    Public Shared IsLoaded As Boolean
#End Region


    ''' <summary>
    ''' Applies the zone 2 axis choice to the chart. For zone 2 only, it also moves the setpoint and
    ''' band series when the F4 channel number qualifies, and shows the right-scale controls on this
    ''' form.
    ''' </summary>
    Private Sub AxisComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisComboBox2.SelectedIndexChanged
        If IsLoaded = True Then
            Try
                ' Runs before ControlMain and SetupInfoTemp are read, and the form passes itself
                ' as one of the arguments. Everything after this call depends on the ControlMain
                ' and SetupInfoTemp references that exist once it returns.
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' With no main form there is no chart to change, and AxisSelect2 is not saved
                ' either.
                If ControlMain Is Nothing = False Then

                    ' Any index other than 0 takes the secondary branch. That includes -1 when
                    ' nothing is selected, which then also gets stored as AxisSelect2 = -1.
                    If CType(AxisComboBox2.SelectedIndex, Integer) = 0 Then

                        ControlMain.Chart1.Series("Zone 2").YAxisType = DataVisualization.Charting.AxisType.Primary

                        ' ZoneLoopComboBox2 picks which PID loop's "Setpoint" and "Current SP"
                        ' series follow zone 2. Values 0 to 3 map to PID 1 to PID 4 in order, 4
                        ' and 5 map to PID 1, and 6 and 7 map to PID 2. For example, 3 moves "PID
                        ' 4 Setpoint", while 5 moves "PID 1 Setpoint". Any other value moves only
                        ' the zone series.
                        Select Case SetupInfoTemp.ZoneLoopComboBox2
                            Case 0
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 1
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 3
                                ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                            ' Cases 4 and 5 reuse the PID 1 series, and cases 6 and 7 below reuse
                            ' PID 2. This mapping must stay the same in the secondary branch so
                            ' that both directions move the same pair.
                            Case 4
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                            Case 5
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                            Case 7
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                        End Select
                    Else
                        ' Only the zone 2 handler shows these right-scale controls. Nothing in
                        ' this file hides them again when the primary axis is chosen later.
                        RightScaleCkBx.Visible = True
                        YRHmaxBtn.Visible = True
                        YRHminBtn.Visible = True
                        ' The zone series is moved before the PID pair. If a named series is
                        ' missing, the exception jumps to the outer Catch after this move, and the
                        ' remaining series and AxisSelect2 are left as they were.
                        ControlMain.Chart1.Series("Zone 2").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        ' Same value-to-loop mapping as the primary branch above. In case 1 the
                        ' two PID 2 series are set in the other order, which does not change the
                        ' result.
                        Select Case SetupInfoTemp.ZoneLoopComboBox2
                            Case 0
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 1
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 3
                                ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 4
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Case 5
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Case 7
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        End Select

                        ' Setting the second Y axis to Auto lets the chart show it once series are
                        ' assigned to it. The primary branch never resets this, so the axis and
                        ' RAutoScaleLbl stay as set after switching back.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = (DataVisualization.Charting.AxisEnabled.Auto)
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If
                    ' This inner Try keeps a failure in the band series from reaching the outer
                    ' Catch, which would skip saving AxisSelect2.
                    Try
                        ' The band series are moved only for channel numbers below 4 other than 0,
                        ' or for exactly 20. For example, 3 and 20 qualify, while 0, 4 and 21 do
                        ' not, and for those the band series keep whatever axis they had.
                        If (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Or SetupInfoTemp.F4ChannelNumber = 20 Then
                            If CType(AxisComboBox2.SelectedIndex, Integer) = 0 Then
                                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("High Band 2").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("Low Band 2").YAxisType = DataVisualization.Charting.AxisType.Primary
                            Else
                                ControlMain.Chart1.Series("Current Setpoint 2").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("High Band 2").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("Low Band 2").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ' Shows the same right-scale controls as the earlier secondary
                                ' branch. The repeat means they still appear for a qualifying
                                ' channel if that branch was cut short.
                                RightScaleCkBx.Visible = True
                                YRHmaxBtn.Visible = True
                                YRHminBtn.Visible = True
                            End If
                        End If
                    Catch
                    End Try


                    ' Saved only after every series assignment has finished. The value is the raw
                    ' SelectedIndex, so 0 means primary and any other number means secondary when
                    ' it is read back.
                    SetupInfoTemp.AxisSelect2 = CType(AxisComboBox2.SelectedIndex, Integer)

                End If

            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the zone 2 handler, but with a narrower loop mapping. It has no band-series
    ''' step and does not show the right-scale controls on this form.
    ''' </summary>
    Private Sub AxisComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisComboBox3.SelectedIndexChanged
        If IsLoaded = True Then
            Try

                ' Called first so that ControlMain and SetupInfoTemp are the references that the
                ' code below uses.
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                If ControlMain Is Nothing = False Then

                    If CType(AxisComboBox3.SelectedIndex, Integer) = 0 Then

                        ControlMain.Chart1.Series("Zone 3").YAxisType = DataVisualization.Charting.AxisType.Primary

                        ' Only three ZoneLoopComboBox3 values move a PID pair: 0 and 6 move PID 2,
                        ' and 2 moves PID 3. For a value such as 1 or 4, only "Zone 3" changes
                        ' axis.
                        Select Case SetupInfoTemp.ZoneLoopComboBox3
                            Case 0
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                        End Select
                    Else
                        ' Unlike zone 2, this branch does not make RightScaleCkBx, YRHmaxBtn or
                        ' YRHminBtn visible. They appear only if the zone 2 handler has shown
                        ' them.
                        ControlMain.Chart1.Series("Zone 3").YAxisType = DataVisualization.Charting.AxisType.Secondary

                        Select Case SetupInfoTemp.ZoneLoopComboBox3
                            Case 0
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        End Select
                        ' Same effect as in the zone 2 handler: the second Y axis is set to Auto
                        ' and RAutoScaleLbl is shown. The primary branch does not undo either one.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = (DataVisualization.Charting.AxisEnabled.Auto)
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If

                    ' Reached only if every series lookup above succeeded; otherwise AxisSelect3
                    ' keeps its earlier value.
                    SetupInfoTemp.AxisSelect3 = CType(AxisComboBox3.SelectedIndex, Integer)
                End If

            Catch ex As Exception
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Applies the zone 4 axis choice the same way as zone 3. It uses its own loop mapping and has
    ''' no band-series or right-scale-control step.
    ''' </summary>
    Private Sub AxisComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxisComboBox4.SelectedIndexChanged
        If IsLoaded = True Then
            Try
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Me, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If ControlMain Is Nothing = False Then


                    If CType(AxisComboBox4.SelectedIndex, Integer) = 0 Then

                        ControlMain.Chart1.Series("Zone 4").YAxisType = DataVisualization.Charting.AxisType.Primary


                        ' The zone 4 mapping differs from zone 2 only at value 1, which moves PID
                        ' 3 instead of PID 2. So 0, 4 and 5 map to PID 1, 1 and 2 map to PID 3, 3
                        ' maps to PID 4, and 6 and 7 map to PID 2.
                        Select Case SetupInfoTemp.ZoneLoopComboBox4
                            Case 0
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 1
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 3
                                ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 4
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary


                            Case 5
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary

                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary


                            Case 7
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Primary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Primary
                        End Select

                    Else
                        ControlMain.Chart1.Series("Zone 4").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        ' Mirrors the primary mapping value for value, so that switching axes back
                        ' and forth always moves the same pair of series.
                        Select Case SetupInfoTemp.ZoneLoopComboBox4
                            Case 0
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 1
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 2
                                ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 3 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 3
                                ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 4 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 4
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary


                            Case 5
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 1 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary

                            Case 6
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary


                            Case 7
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                ControlMain.Chart1.Series("PID 2 Current SP").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        End Select

                        ' Set only after the zone and PID series are on the secondary axis, and
                        ' only when no lookup above has thrown.
                        ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = (DataVisualization.Charting.AxisEnabled.Auto)
                        ControlMain.RAutoScaleLbl.Visible = True
                    End If

                    ' Saved last, after the chart changes have succeeded; an exception above
                    ' leaves AxisSelect4 at its previous value.
                    SetupInfoTemp.AxisSelect4 = CType(AxisComboBox4.SelectedIndex, Integer)

                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
