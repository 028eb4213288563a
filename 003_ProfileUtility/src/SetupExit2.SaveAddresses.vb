' Applies one controller's edited setup, held in a SetupInfo, to the open forms and the trend
' chart. The controller's name goes onto its MainStartup label, and each zone loop choice becomes
' a register address on ControlMain. Most zone, setpoint, tune, log and alarm controls are then
' hidden, and the zones switched on in the setup turn their chart series, labels and alarm boxes
' back on. PV names are built from the Setup form's loop labels before SetExit.SaveValues and the
' CheckSingleSP status calls run. The band series, chart enable, tolerance flags, units read
' through ComPort, right axis and variable buttons follow, in that order.
Partial Public Class SetupExit2

    ''' <summary>
    ''' Every form is passed in explicitly, but the body also reads and writes the default instances
    ''' MainStartup, Setup and SetupEdit. Those forms must therefore already hold the state for this
    ''' same controller when the method is called. SetupInfoTemp is changed in place: PenCkBx1 to
    ''' PenCkBx6, the four PV names and the PV numbers are overwritten. The caller's object carries
    ''' those values after the call returns.
    ''' </summary>
    Public Shared Sub SaveAdresses(SetupInfoTemp As SetupInfo, ControlMain As Main1, Control1 As Control1, Alarm1 As Alarm1, Alarm2 As Alarm2,
                                   SetupGraph As SetupGraph, Tune As Tune, DataLogSetup As DataLogSetup, SoftAlarms As SoftAlarms,
                                   ComPort As AxMBAXPLib.AxMbaxp, ProfileEditor As ProfileEditor, Profile1 As Profile1, Variables As Variables)

        ' Any exception outside the inner Try lands in the empty Catch at the very end. The steps
        ' after the failing line are then skipped without a message, so a fault in the band
        ' series, the units read or the variable buttons leaves those parts unapplied.
        Try
            ' The number picks which of the fifty MainStartup labels, F4T1 to F4T50, shows this
            ' controller's name. For example, F4tNumber 7 writes F4tName into F4T7.Text. A number
            ' outside 1 to 50 changes no label, and the method carries on.
            Select Case SetupInfoTemp.F4tNumber
                Case 1
                    MainStartup.F4T1.Text = SetupInfoTemp.F4tName
                Case 2
                    MainStartup.F4T2.Text = SetupInfoTemp.F4tName
                Case 3
                    MainStartup.F4T3.Text = SetupInfoTemp.F4tName
                Case 4
                    MainStartup.F4T4.Text = SetupInfoTemp.F4tName
                Case 5
                    MainStartup.F4T5.Text = SetupInfoTemp.F4tName
                Case 6
                    MainStartup.F4T6.Text = SetupInfoTemp.F4tName
                Case 7
                    MainStartup.F4T7.Text = SetupInfoTemp.F4tName
                Case 8
                    MainStartup.F4T8.Text = SetupInfoTemp.F4tName
                Case 9
                    MainStartup.F4T9.Text = SetupInfoTemp.F4tName
                Case 10
                    MainStartup.F4T10.Text = SetupInfoTemp.F4tName
                Case 11
                    MainStartup.F4T11.Text = SetupInfoTemp.F4tName
                Case 12
                    MainStartup.F4T12.Text = SetupInfoTemp.F4tName
                Case 13
                    MainStartup.F4T13.Text = SetupInfoTemp.F4tName
                Case 14
                    MainStartup.F4T14.Text = SetupInfoTemp.F4tName
                Case 15
                    MainStartup.F4T15.Text = SetupInfoTemp.F4tName
                Case 16
                    MainStartup.F4T16.Text = SetupInfoTemp.F4tName
                Case 17
                    MainStartup.F4T17.Text = SetupInfoTemp.F4tName
                Case 18
                    MainStartup.F4T18.Text = SetupInfoTemp.F4tName
                Case 19
                    MainStartup.F4T19.Text = SetupInfoTemp.F4tName
                Case 20
                    MainStartup.F4T20.Text = SetupInfoTemp.F4tName
                Case 21
                    MainStartup.F4T21.Text = SetupInfoTemp.F4tName
                Case 22
                    MainStartup.F4T22.Text = SetupInfoTemp.F4tName
                Case 23
                    MainStartup.F4T23.Text = SetupInfoTemp.F4tName
                Case 24
                    MainStartup.F4T24.Text = SetupInfoTemp.F4tName
                Case 25
                    MainStartup.F4T25.Text = SetupInfoTemp.F4tName
                Case 26
                    MainStartup.F4T26.Text = SetupInfoTemp.F4tName
                Case 27
                    MainStartup.F4T27.Text = SetupInfoTemp.F4tName
                Case 28
                    MainStartup.F4T28.Text = SetupInfoTemp.F4tName
                Case 29
                    MainStartup.F4T29.Text = SetupInfoTemp.F4tName
                Case 30
                    MainStartup.F4T30.Text = SetupInfoTemp.F4tName
                Case 31
                    MainStartup.F4T31.Text = SetupInfoTemp.F4tName
                Case 32
                    MainStartup.F4T32.Text = SetupInfoTemp.F4tName
                Case 33
                    MainStartup.F4T33.Text = SetupInfoTemp.F4tName
                Case 34
                    MainStartup.F4T34.Text = SetupInfoTemp.F4tName
                Case 35
                    MainStartup.F4T35.Text = SetupInfoTemp.F4tName
                Case 36
                    MainStartup.F4T36.Text = SetupInfoTemp.F4tName
                Case 37
                    MainStartup.F4T37.Text = SetupInfoTemp.F4tName
                Case 38
                    MainStartup.F4T38.Text = SetupInfoTemp.F4tName
                Case 39
                    MainStartup.F4T39.Text = SetupInfoTemp.F4tName
                Case 40
                    MainStartup.F4T40.Text = SetupInfoTemp.F4tName
                Case 41
                    MainStartup.F4T41.Text = SetupInfoTemp.F4tName
                Case 42
                    MainStartup.F4T42.Text = SetupInfoTemp.F4tName
                Case 43
                    MainStartup.F4T43.Text = SetupInfoTemp.F4tName
                Case 44
                    MainStartup.F4T44.Text = SetupInfoTemp.F4tName
                Case 45
                    MainStartup.F4T45.Text = SetupInfoTemp.F4tName
                Case 46
                    MainStartup.F4T46.Text = SetupInfoTemp.F4tName
                Case 47
                    MainStartup.F4T47.Text = SetupInfoTemp.F4tName
                Case 48
                    MainStartup.F4T48.Text = SetupInfoTemp.F4tName
                Case 49
                    MainStartup.F4T49.Text = SetupInfoTemp.F4tName
                Case 50
                    MainStartup.F4T50.Text = SetupInfoTemp.F4tName
            End Select
            ' Errors from here to the Catch below show one message box, and execution resumes at
            ' the band series checks after End Try. A failure part way through can therefore leave
            ' some controls hidden that the later steps in this block would have shown again.
            Try
                If SetupEdit.LPBtn1.Text = "YES" Then
                    If SetupEdit.LoopLbl1.Text.Contains("Cascade") Then
                    End If
                End If
                ' The combo index for zone 1 selects one of eight fixed addresses, which is stored
                ' in ControlMain.ZoneTempAddr1. For example, index 4 stores 4180 and index 7
                ' stores 4382. Index 8, or any index outside 0 to 7, assigns nothing, so the
                ' address left by an earlier setup stays in place.
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    Case 0
                        ControlMain.ZoneTempAddr1 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr1 = 2980
                    Case 2
                        ControlMain.ZoneTempAddr1 = 3140
                    Case 3
                        ControlMain.ZoneTempAddr1 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr1 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr1 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr1 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr1 = 4382
                    Case 8
                End Select
                ' Zone 2 uses the same index-to-address table as zone 1. The two fields stay
                ' independent, so two zones can hold the same address when they pick the same
                ' index.
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ControlMain.ZoneTempAddr2 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr2 = 2980
                    Case 2
                        ControlMain.ZoneTempAddr2 = 3140
                    Case 3
                        ControlMain.ZoneTempAddr2 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr2 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr2 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr2 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr2 = 4382
                    Case 8
                End Select
                ' Zone 3 uses the same table and keeps the same rule: an index with no assignment
                ' leaves the old ZoneTempAddr3 unchanged.
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ControlMain.ZoneTempAddr3 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr3 = 2980
                    Case 2
                        ControlMain.ZoneTempAddr3 = 3140
                    Case 3
                        ControlMain.ZoneTempAddr3 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr3 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr3 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr3 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr3 = 4382
                    Case 8
                End Select
                ' Zone 4 uses the same eight-address table as zones 1 to 3.
                Select Case SetupInfoTemp.ZoneLoopComboBox4
                    Case 0
                        ControlMain.ZoneTempAddr4 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr4 = 2980
                    Case 2
                        ControlMain.ZoneTempAddr4 = 3140
                    Case 3
                        ControlMain.ZoneTempAddr4 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr4 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr4 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr4 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr4 = 4382
                    Case 8
                End Select
                ' Zone 5 differs from the other zones only at index 2. When both Setup.Cascade1
                ' and Setup.Cascade2 are true, index 2 stores 2820, the index-0 address, instead
                ' of 3140. If either flag is false, index 2 stores 3140 as in the other zones.
                Select Case SetupInfoTemp.ZoneLoopComboBox5
                    Case 0
                        ControlMain.ZoneTempAddr5 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr5 = 2980
                    Case 2
                        If Setup.Cascade1 And Setup.Cascade2 Then
                            ControlMain.ZoneTempAddr5 = 2820
                        Else
                            ControlMain.ZoneTempAddr5 = 3140
                        End If

                    Case 3
                        ControlMain.ZoneTempAddr5 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr5 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr5 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr5 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr5 = 4382
                    Case 8
                End Select
                ' Zone 6 uses the plain table, with no cascade exception at index 2.
                Select Case SetupInfoTemp.ZoneLoopComboBox6
                    Case 0
                        ControlMain.ZoneTempAddr6 = 2820
                    Case 1
                        ControlMain.ZoneTempAddr6 = 2980
                    Case 2
                        ControlMain.ZoneTempAddr6 = 3140
                    Case 3
                        ControlMain.ZoneTempAddr6 = 3300
                    Case 4
                        ControlMain.ZoneTempAddr6 = 4180
                    Case 5
                        ControlMain.ZoneTempAddr6 = 4182
                    Case 6
                        ControlMain.ZoneTempAddr6 = 4380
                    Case 7
                        ControlMain.ZoneTempAddr6 = 4382
                    Case 8
                End Select


                ' Everything from here down to the soft alarm boxes is first set hidden. The zone
                ' checks further down then show only what this setup enables, so controls left
                ' visible by a previous controller's setup do not carry over.
                Control1.ControlGrpBx1.Visible = False
                Control1.ControlGrpBx2.Visible = False
                Control1.ControlGrpBx3.Visible = False
                Control1.ControlGrpBx4.Visible = False

                ProfileEditor.ControlGrpBx1.Visible = False
                ProfileEditor.ControlGrpBx2.Visible = False
                ProfileEditor.ControlGrpBx3.Visible = False
                ProfileEditor.ControlGrpBx4.Visible = False

                Control1.MonitorLbl1.Visible = False
                Control1.Monitor1.Visible = False
                Control1.MonitorLbl2.Visible = False
                Control1.Monitor2.Visible = False
                Control1.SingleSPCkBx1.Visible = False
                Control1.SingleSPCkBx2.Visible = False

                'Main Display
                ControlMain.Zone1Lbl.Visible = False
                ' The four zone label and value pairs start hidden. The zone 3, 4 and 6 branches
                ' below are the only places in this method that show them again.
                ControlMain.ZoneValue1.Visible = False
                ControlMain.Zone2Lbl.Visible = False
                ControlMain.ZoneValue2.Visible = False
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False
                ControlMain.Zone4Lbl.Visible = False
                ControlMain.ZoneValue4.Visible = False

                ' Setpoint, PID power and current setpoint controls for all four loops are hidden.
                ' Nothing later in this method makes them visible again.
                ControlMain.SPValue1.Visible = False
                ControlMain.SPLbl1.Visible = False
                ControlMain.SP1Value.Visible = False
                ControlMain.SPLabel1.Visible = False
                ControlMain.SPBtn1.Visible = False
                ControlMain.SPValue2.Visible = False
                ControlMain.SPLbl2.Visible = False
                ControlMain.SP2Value.Visible = False
                ControlMain.SPLabel2.Visible = False
                ControlMain.SPBtn2.Visible = False
                ControlMain.SPValue3.Visible = False
                ControlMain.SPLbl3.Visible = False
                ControlMain.SP3Value.Visible = False
                ControlMain.SPLabel3.Visible = False
                ControlMain.SPBtn3.Visible = False
                ControlMain.SPValue4.Visible = False
                ControlMain.SPLbl4.Visible = False
                ControlMain.SP4Value.Visible = False
                ControlMain.SPLabel4.Visible = False
                ControlMain.SPBtn4.Visible = False

                ControlMain.PIDHeatLbl1.Visible = False
                ControlMain.PIDHeatLbl2.Visible = False
                ControlMain.PIDHeatLbl3.Visible = False
                ControlMain.PIDHeatLbl4.Visible = False
                ControlMain.PIDHeatValue1.Visible = False
                ControlMain.PIDHeatValue2.Visible = False
                ControlMain.PIDHeatValue3.Visible = False
                ControlMain.PIDHeatValue4.Visible = False
                ControlMain.PIDCoolLbl1.Visible = False
                ControlMain.PIDCoolLbl2.Visible = False
                ControlMain.PIDCoolLbl3.Visible = False
                ControlMain.PIDCoolLbl4.Visible = False
                ControlMain.PIDCoolValue1.Visible = False
                ControlMain.PIDCoolValue2.Visible = False
                ControlMain.PIDCoolValue3.Visible = False
                ControlMain.PIDCoolValue4.Visible = False
                ControlMain.CurSPValue1.Visible = False
                ControlMain.CurSPLbl1.Visible = False
                ControlMain.CurSPValue2.Visible = False
                ControlMain.CurSPLbl2.Visible = False
                ControlMain.CurSPValue3.Visible = False
                ControlMain.CurSPLbl3.Visible = False
                ControlMain.CurSPValue4.Visible = False
                ControlMain.CurSPLbl4.Visible = False
                ' The cascade inner pairs are hidden here and then set again by the Setup.Cascade1
                ' and Setup.Cascade2 tests a few lines down. Their final state follows those two
                ' flags.
                ControlMain.CascadeInner1.Visible = False
                ControlMain.CascadeInnerValueLbl1.Visible = False
                ControlMain.CascadeInner2.Visible = False
                ControlMain.CascadeInnerValueLbl2.Visible = False

                'Tune and Profile
                Tune.PIDGrpBx1.Visible = False
                Tune.PIDGrpBx2.Visible = False
                Tune.PIDGrpBx3.Visible = False
                Tune.PIDGrpBx4.Visible = False
                Tune.OuterPIDGrpBx1.Visible = False
                Tune.OuterPIDGrpBx2.Visible = False

                ' The data log groups, the eight input boxes and the eight event output boxes all
                ' start hidden on every apply.
                DataLogSetup.ControlGrpBx1.Visible = False
                DataLogSetup.ControlGrpBx2.Visible = False
                DataLogSetup.ControlGrpBx3.Visible = False
                DataLogSetup.ControlGrpBx4.Visible = False
                DataLogSetup.InputChkBx1.Visible = False
                DataLogSetup.InputChkBx2.Visible = False
                DataLogSetup.InputChkBx3.Visible = False
                DataLogSetup.InputChkBx4.Visible = False
                DataLogSetup.InputChkBx5.Visible = False
                DataLogSetup.InputChkBx6.Visible = False
                DataLogSetup.InputChkBx7.Visible = False
                DataLogSetup.InputChkBx8.Visible = False
                DataLogSetup.LimitGrpBx1.Visible = False
                DataLogSetup.LimitGrpBx2.Visible = False
                DataLogSetup.MonitorGrpBx.Visible = False
                DataLogSetup.EventGrpBx.Visible = False
                DataLogSetup.EventOutCkBx1.Visible = False
                DataLogSetup.EventOutCkBx2.Visible = False
                DataLogSetup.EventOutCkBx3.Visible = False
                DataLogSetup.EventOutCkBx4.Visible = False
                DataLogSetup.EventOutCkBx5.Visible = False
                DataLogSetup.EventOutCkBx6.Visible = False
                DataLogSetup.EventOutCkBx7.Visible = False
                DataLogSetup.EventOutCkBx8.Visible = False
                DataLogSetup.TargetSPCkBx2.Visible = False
                DataLogSetup.CurrentSPCkBx2.Visible = False

                ' Trend run is always checked and the units combo is reset to its first entry,
                ' whatever they held before this setup was applied.
                SetupGraph.TrendRunCkBx.Checked = True
                SetupGraph.UnitsCmboBx.SelectedIndex = 0
                ' All eight soft alarm boxes start hidden. Only boxes 1 to 6 can be shown again,
                ' through the zone branches below. Boxes 7 and 8 stay hidden after this method.
                SoftAlarms.AlarmGrpBx1.Visible = False
                SoftAlarms.AlarmGrpBx2.Visible = False
                SoftAlarms.AlarmGrpBx3.Visible = False
                SoftAlarms.AlarmGrpBx4.Visible = False
                SoftAlarms.AlarmGrpBx5.Visible = False
                SoftAlarms.AlarmGrpBx6.Visible = False
                SoftAlarms.AlarmGrpBx7.Visible = False
                SoftAlarms.AlarmGrpBx8.Visible = False
                ' Each cascade flag on the Setup form drives its own inner label and value pair,
                ' so either one can be shown without the other.
                If Setup.Cascade1 Then
                    ControlMain.CascadeInner1.Visible = True
                    ControlMain.CascadeInnerValueLbl1.Visible = True

                Else
                    ControlMain.CascadeInner1.Visible = False
                    ControlMain.CascadeInnerValueLbl1.Visible = False

                End If
                If Setup.Cascade2 Then
                    ControlMain.CascadeInner2.Visible = True
                    ControlMain.CascadeInnerValueLbl2.Visible = True


                Else
                    ControlMain.CascadeInner2.Visible = False
                    ControlMain.CascadeInnerValueLbl2.Visible = False


                End If

                ' In Visual Basic Not binds tighter than And, so this reads as "ProfileUsed is
                ' False and F4ChannelNumber is 0". That case is setpoint mode: the profile group,
                ' event group and both profile menu items are hidden. Any other combination takes
                ' the profile branch below.
                If Not SetupInfoTemp.ProfileUsed And SetupInfoTemp.F4ChannelNumber = 0 Then
                    ControlMain.SetPointGrpBx.Visible = True
                    ' The setpoint group is moved to where the profile group sits, so it fills the
                    ' space the hidden profile group leaves behind.
                    ControlMain.SetPointGrpBx.Location = ControlMain.ProfileGrpBx.Location
                    ControlMain.ProfileGrpBx.Visible = False
                    ControlMain.EventGrpBx.Visible = False
                    ControlMain.ProfilesMenuItem.Visible = False
                    MainStartup.ProfileEditorMenuItem.Visible = False
                    ' Only the power scale remains on the right axis in setpoint mode, so its
                    ' title drops the humidity part used in profile mode.
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Title = "Power %"
                    ' F4tNumber is used as a one-based grid row, so controller 1 writes row 0. A
                    ' controller added after the first has no row yet here (its first poll adds it
                    ' just after), so only a row that is there is written, and the zones, pens and PV
                    ' names below are set either way.
                    If SetupInfoTemp.F4tNumber <= MainStartup.DataGridView1.Rows.Count Then
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("ProfileStatus").Value = "NA"
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("CurrentStep").Value = "NA"
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("StepTime").Value = "NA"
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("ActiveProfile").Value = "NA"
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("TotalTime").Value = "NA"
                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1).Cells("StepNumber").Value = "NA"
                    End If

                    ' The flag picks one of two fixed layouts: 75 and 120 when it is True, 140 and
                    ' 180 otherwise. Only the graph status label's position and the trend group's
                    ' height change between them. The profile branch does not touch these two
                    ' controls.
                    If MainStartup.Win10Flag = True Then
                        ControlMain.GraphStatLbl.Location = New System.Drawing.Point(44, 75)
                        ControlMain.TrendControlGrpBx.Size = New System.Drawing.Size(212, 120)
                    Else
                        ControlMain.GraphStatLbl.Location = New System.Drawing.Point(44, 140)
                        ControlMain.TrendControlGrpBx.Size = New System.Drawing.Size(212, 180)
                    End If
                Else
                    ' Profile mode shows the profile and event groups and both profile menu items.
                    ' The setpoint group's location is left as it is.
                    ControlMain.SetPointGrpBx.Visible = False
                    ControlMain.ProfileGrpBx.Visible = True
                    ControlMain.EventGrpBx.Visible = True
                    ControlMain.ProfilesMenuItem.Visible = True
                    MainStartup.ProfileEditorMenuItem.Visible = True

                    ControlMain.Chart1.ChartAreas(0).AxisY2.Title = "Humidity % RH\Power %"

                End If

                ' Both dead band buttons have their caption reset on every apply.
                Tune.DeadBandBtn1.Text = "Dead Band"
                Tune.DeadBandBtn2.Text = "Dead Band"

                ' ZoneButton1 must be exactly "YES", so any other text, including "Yes", counts as
                ' off. On, it enables series 0 and alarm box 1 and sets the left axis to Auto.
                ' Off, series 0 and the four named PID 1 series are disabled. The on branch leaves
                ' the PID 1 named series in whatever state they already had.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ControlMain.Chart1.Series(0).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(0).Enabled = True
                    SoftAlarms.AlarmGrpBx1.Visible = True
                Else
                    ControlMain.Zone1Lbl.Visible = False
                    ControlMain.ZoneValue1.Visible = False

                    ControlMain.Chart1.Series(0).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(0).Enabled = False

                    ControlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 1 Current SP").Enabled = False
                    ControlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = False
                    ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = False

                End If

                ' Zone 2 works the same way as zone 1, using series 1, alarm box 2 and the PID 2
                ' named series.
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    If Setup.Cascade1 Then

                    End If
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    ControlMain.Chart1.Series(1).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(1).Enabled = True
                    SoftAlarms.AlarmGrpBx2.Visible = True
                Else
                    ControlMain.ZoneValue2.Visible = False
                    ControlMain.Zone2Lbl.Visible = False
                    ControlMain.Chart1.Series(1).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(1).Enabled = False
                    ControlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 2 Current SP").Enabled = False
                    ControlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = False
                    ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = False
                End If

                ' There are three cases. With zones 3 and 1 both on, zone 3 uses series 2 and
                ' alarm box 3. With zone 3 on and zone 1 exactly "NO", zone 3 takes over series 0
                ' and alarm box 1, and series 2 is left untouched. Any other value, including zone
                ' 1 neither "YES" nor "NO", falls to the hide branch. For example, ZoneButton3
                ' "YES", ZoneButton1 "NO" and loop index 0 shows ZoneValue2 and enables series 0.
                If SetupInfoTemp.ZoneButton3 = "YES" And SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' Loop index 0 shows zone 3's reading in the zone 2 label pair. Any other
                    ' index shows it in the zone 3 pair.
                    If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                        ControlMain.ZoneValue2.Visible = True
                        ControlMain.Zone2Lbl.Visible = True
                    Else
                        ControlMain.ZoneValue3.Visible = True
                        ControlMain.Zone3Lbl.Visible = True
                    End If
                    ControlMain.Chart1.Series(2).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(2).Enabled = True
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    SoftAlarms.AlarmGrpBx3.Visible = True
                ElseIf SetupInfoTemp.ZoneButton3 = "YES" And SetupInfoTemp.ZoneButton1 = "NO" Then
                    If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                        ControlMain.ZoneValue2.Visible = True
                        ControlMain.Zone2Lbl.Visible = True
                    Else
                        ControlMain.ZoneValue3.Visible = True
                        ControlMain.Zone3Lbl.Visible = True
                    End If
                    ControlMain.Chart1.Series(0).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(0).Enabled = True
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    SoftAlarms.AlarmGrpBx1.Visible = True
                Else
                    ControlMain.ZoneValue3.Visible = False
                    ControlMain.Zone3Lbl.Visible = False
                    ControlMain.Chart1.Series(2).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(2).Enabled = False
                    ControlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False
                    ControlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
                    ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = False

                End If

                ' Within this branch the first test always passes on ZoneButton4, so the label
                ' pair is shown only when ZoneLoopComboBox4 is 3. Series 3 and alarm box 4 are
                ' turned on whatever the loop index.
                If SetupInfoTemp.ZoneButton4 = "YES" Then
                    If (SetupInfoTemp.ZoneButton4 = "YES" Or SetupInfoTemp.ZoneButton6 = "YES") And SetupInfoTemp.ZoneLoopComboBox4 = 3 Then
                        ControlMain.ZoneValue4.Visible = True
                        ControlMain.Zone4Lbl.Visible = True
                    Else
                        ControlMain.ZoneValue4.Visible = False
                        ControlMain.Zone4Lbl.Visible = False


                    End If

                    ControlMain.Chart1.Series(3).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(3).Enabled = True
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    SoftAlarms.AlarmGrpBx4.Visible = True
                Else
                    ControlMain.ZoneValue4.Visible = False
                    ControlMain.Zone4Lbl.Visible = False

                    ControlMain.Chart1.Series(3).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(3).Enabled = False
                    ControlMain.Chart1.Series("PID 4 Current SP").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 4 Current SP").Enabled = False
                    ControlMain.Chart1.Series("PID 4 Setpoint").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = False
                    ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 4 Heat PWR").IsVisibleInLegend = False
                    ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False
                    ControlMain.Chart1.Series("PID 4 Cool PWR").IsVisibleInLegend = False
                End If

                ' Zone 5 has no display label pair. Only its chart series 4 and alarm box 5 follow
                ' the button.
                If SetupInfoTemp.ZoneButton5 = "YES" Then
                    ControlMain.Chart1.Series(4).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(4).Enabled = True
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    SoftAlarms.AlarmGrpBx5.Visible = True
                Else
                    ControlMain.Chart1.Series(4).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(4).Enabled = False
                End If

                ' This branch runs after zone 4, so it overrides zone 4's choice for the shared
                ' label pair. For example, ZoneButton4 "YES" with loop index 1 hides ZoneValue4,
                ' and then ZoneButton6 "YES" shows it again.
                If SetupInfoTemp.ZoneButton6 = "YES" Then
                    ControlMain.ZoneValue4.Visible = True
                    ControlMain.Zone4Lbl.Visible = True

                    ControlMain.Chart1.Series(5).IsVisibleInLegend = True
                    ControlMain.Chart1.Series(5).Enabled = True
                    ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    SoftAlarms.AlarmGrpBx6.Visible = True
                Else
                    ControlMain.Chart1.Series(5).IsVisibleInLegend = False
                    ControlMain.Chart1.Series(5).Enabled = False
                End If
                ' Each zone put on the chart above is trended: its pen is on, and the panel's load
                ' (SetupEditExit.SaveAdresses) shows its software alarm zone by that pen.
                For Pen As Integer = 1 To 6 : CallByName(SetupInfoTemp, "PenCkBx" & Pen, CallType.Let, ControlMain.Chart1.Series(Pen - 1).Enabled) : Next

                ' The names are cleared so that a name from the previous setup does not remain for
                ' a setpoint that no loop connects to now. The PV number fields are not cleared,
                ' so an unmatched loop keeps its old number.
                SetupInfoTemp.PV1Name = ""
                SetupInfoTemp.PV2Name = ""
                SetupInfoTemp.PV3Name = ""
                SetupInfoTemp.PV4Name = ""

                ' Each loop n from 1 to 4 whose LPBtn is "YES" and whose SPLbl text contains the
                ' phrase for setpoint m writes CntrlTxBx n into PVmName and sets PVnNumber to m.
                ' For example, if SPLbl2 mentions SP3 and LPBtn2 is "YES", PV3Name becomes
                ' CntrlTxBx2.Text and PV2Number becomes 3.
                If Setup.SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP1") And Setup.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.PV1Name = Setup.CntrlTxBx1.Text
                    SetupInfoTemp.PV1Number = 1
                End If

                If Setup.SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP2") And Setup.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.PV2Name = Setup.CntrlTxBx1.Text
                    SetupInfoTemp.PV1Number = 2
                End If
                If Setup.SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP3") And Setup.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.PV3Name = Setup.CntrlTxBx1.Text
                    SetupInfoTemp.PV1Number = 3
                End If
                If Setup.SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP4") And Setup.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.PV4Name = Setup.CntrlTxBx1.Text
                    SetupInfoTemp.PV1Number = 4
                End If

                ' The checks run in loop order. When two loops name the same setpoint, the later
                ' loop's text wins. For example, loop 2 overwrites loop 1 in PV1Name when both
                ' mention SP1.
                If Setup.SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP1") And Setup.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.PV1Name = Setup.CntrlTxBx2.Text
                    SetupInfoTemp.PV2Number = 1
                End If

                If Setup.SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP2") And Setup.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.PV2Name = Setup.CntrlTxBx2.Text
                    SetupInfoTemp.PV2Number = 2
                End If
                If Setup.SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP3") And Setup.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.PV3Name = Setup.CntrlTxBx2.Text
                    SetupInfoTemp.PV2Number = 3
                End If
                If Setup.SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP4") And Setup.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.PV4Name = Setup.CntrlTxBx2.Text
                    SetupInfoTemp.PV2Number = 4
                End If

                If Setup.SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP1") And Setup.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.PV1Name = Setup.CntrlTxBx3.Text
                    SetupInfoTemp.PV3Number = 1
                End If

                If Setup.SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP2") And Setup.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.PV2Name = Setup.CntrlTxBx3.Text
                    SetupInfoTemp.PV3Number = 2
                End If
                If Setup.SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP3") And Setup.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.PV3Name = Setup.CntrlTxBx3.Text
                    SetupInfoTemp.PV3Number = 3
                End If
                If Setup.SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP4") And Setup.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.PV4Name = Setup.CntrlTxBx3.Text
                    SetupInfoTemp.PV3Number = 4
                End If

                ' Loop 4 is checked last, so its text replaces any earlier loop's name for the
                ' same setpoint.
                If Setup.SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP1") And Setup.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.PV1Name = Setup.CntrlTxBx4.Text
                    SetupInfoTemp.PV4Number = 1
                End If

                If Setup.SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP2") And Setup.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.PV2Name = Setup.CntrlTxBx4.Text
                    SetupInfoTemp.PV4Number = 2
                End If
                If Setup.SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP3") And Setup.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.PV3Name = Setup.CntrlTxBx4.Text
                    SetupInfoTemp.PV4Number = 3
                End If
                If Setup.SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP4") And Setup.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.PV4Name = Setup.CntrlTxBx4.Text
                    SetupInfoTemp.PV4Number = 4
                End If

                ' The titles are copied only after all sixteen checks have run, so each title
                ' holds the final name for its setpoint, or an empty string if no loop matched.
                ControlMain.PV1Title = SetupInfoTemp.PV1Name
                ControlMain.PV2Title = SetupInfoTemp.PV2Name
                ControlMain.PV3Title = SetupInfoTemp.PV3Name
                ControlMain.PV4Title = SetupInfoTemp.PV4Name

                ' This runs after the visibility, pen and PV name changes above, so SetupInfoTemp
                ' already carries this setup's pens and names when it is passed on. An exception
                ' here skips both status calls.
                SetExit.SaveValues(SetupInfoTemp, ControlMain, Control1, Alarm1, Alarm2, SetupGraph, Tune, DataLogSetup,
                                           SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)

                ' Both status calls get the same network address and run in this order, Status1
                ' before Status2. A failure in either goes to the message box below and skips any
                ' call after it.
                CheckSingleSP.Status1(SetupInfoTemp, ControlMain, SetupInfoTemp.NetworkAddr, Control1, ComPort, Profile1, Tolerance)
                CheckSingleSP.Status2(SetupInfoTemp, ControlMain, SetupInfoTemp.NetworkAddr, Control1, ComPort, Profile1, Tolerance)
            Catch ex As Exception
                ' Only the exception text is shown. The band series, units and variable steps
                ' after this block still run.
                MessageBox.Show("Setup could not be fully applied: " & ex.Message)
            End Try


            ' A band series needs both its band box and its pen. High Band and Low Band depend on
            ' PenCkBx17, while High Band 2 and Low Band 2 depend on PenCkBx24. For example,
            ' BandHighCkBx True with PenCkBx17 False leaves High Band disabled.
            If SetupInfoTemp.BandHighCkBx = True And SetupInfoTemp.PenCkBx17 = True Then
                ControlMain.Chart1.Series("High Band").Enabled = True
            Else
                ControlMain.Chart1.Series("High Band").Enabled = False
            End If

            If SetupInfoTemp.BandHighCkBx2 = True And SetupInfoTemp.PenCkBx24 = True Then
                ControlMain.Chart1.Series("High Band 2").Enabled = True
            Else
                ControlMain.Chart1.Series("High Band 2").Enabled = False
            End If

            If SetupInfoTemp.BandLowCkBx = True And SetupInfoTemp.PenCkBx17 = True Then
                ControlMain.Chart1.Series("Low Band").Enabled = True
            Else
                ControlMain.Chart1.Series("Low Band").Enabled = False
            End If

            If SetupInfoTemp.BandLowCkBx2 = True And SetupInfoTemp.PenCkBx24 = True Then
                ControlMain.Chart1.Series("Low Band 2").Enabled = True
            Else
                ControlMain.Chart1.Series("Low Band 2").Enabled = False
            End If


            ' The chart is disabled only when all twenty-four pens and all four band boxes are
            ' False. PenCkBx1 to PenCkBx6 were just copied from the zone series, so any zone
            ' turned on above keeps the chart enabled. If the inner block failed before that copy,
            ' the previous pen values count instead.
            If SetupInfoTemp.PenCkBx1 = False And SetupInfoTemp.PenCkBx2 = False And SetupInfoTemp.PenCkBx3 = False And SetupInfoTemp.PenCkBx4 = False And SetupInfoTemp.PenCkBx5 = False And SetupInfoTemp.PenCkBx6 = False And SetupInfoTemp.PenCkBx7 = False And SetupInfoTemp.PenCkBx8 = False And SetupInfoTemp.PenCkBx9 = False And SetupInfoTemp.PenCkBx10 = False And SetupInfoTemp.PenCkBx11 = False And SetupInfoTemp.PenCkBx12 = False And SetupInfoTemp.PenCkBx13 = False And SetupInfoTemp.PenCkBx14 = False And SetupInfoTemp.PenCkBx15 = False And SetupInfoTemp.PenCkBx16 = False And SetupInfoTemp.PenCkBx17 = False And SetupInfoTemp.PenCkBx18 = False And SetupInfoTemp.PenCkBx19 = False And SetupInfoTemp.PenCkBx20 = False And SetupInfoTemp.PenCkBx21 = False And SetupInfoTemp.PenCkBx22 = False And SetupInfoTemp.PenCkBx23 = False And SetupInfoTemp.BandHighCkBx = False And SetupInfoTemp.BandLowCkBx = False And SetupInfoTemp.PenCkBx24 = False And SetupInfoTemp.BandHighCkBx2 = False And SetupInfoTemp.BandLowCkBx2 = False Then

                ControlMain.Chart1.Enabled = False

            Else
                ControlMain.Chart1.Enabled = True


            End If
            ' The tolerance alarm flags follow the band boxes alone, unlike the band series above,
            ' which also require a pen.
            ControlMain.HighToleranceAlarm1 = SetupInfoTemp.BandHighCkBx
            ControlMain.HighToleranceAlarm2 = SetupInfoTemp.BandHighCkBx2
            ControlMain.LowToleranceAlarm1 = SetupInfoTemp.BandLowCkBx
            ControlMain.LowToleranceAlarm2 = SetupInfoTemp.BandLowCkBx2

            Dim k As Integer
            k = 0
            ' This reads one holding register at &H530 from the controller at NetworkAddr, and
            ' UpdateOnce(0) starts the read. The value is taken from Register(0, 0) after the wait
            ' below. CommError is cleared before the wait, so an earlier failure cannot end the
            ' loop at once.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, &H530, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            ControlMain.CommError = False
            k = 0
            ' The loop ends on the first of three conditions: the port is no longer busy, the
            ' count reaches TimeoutCount, or CommError is set. CommError is cleared just above, so
            ' a value left True from an earlier failure does not skip the wait.
            While ComPort.IsBusy(0) And k < MainStartup.TimeoutCount And Not ControlMain.CommError
                k = k + 1


                ' This test sits inside the loop, so the message appears only once, on the pass
                ' where k reaches TimeoutCount. Setting CommError then ends the loop. For example,
                ' with TimeoutCount 50 and the port still busy, the message shows on pass 50.
                If k = MainStartup.TimeoutCount Then
                    MessageBox.Show("F4T Communications Error Reading Temperature Units, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Any k below TimeoutCount clears CommError.
            If k < MainStartup.TimeoutCount Then
                ControlMain.CommError = False

            End If
            ' A register value of 30 selects F. Every other value, including whatever remains
            ' after a timed-out read, selects C. Units first holds the raw register value and is
            ' then replaced by character 176 followed by the unit letter.
            ControlMain.Units = ComPort.Register(0, 0)
            If ControlMain.Units = 30 Then
                ControlMain.Units = Chr(176) & "F"
            Else
                ControlMain.Units = Chr(176) & "C"
            End If


            ' The right axis check runs after Units and the pens are set, and after the profile or
            ' setpoint branch has titled the right axis.
            Check.RightAxis(SetupInfoTemp, ControlMain)

            ' Variable buttons 5 to 12 each follow the same rule. "Used" with type "Digital" shows
            ' the digital button and label. "Used" with any other type shows the analog pair.
            ' Anything other than "Used" hides all four controls. For example, VarButton7 "Used"
            ' with Var7Type "Analog" shows AVarBtn7 and AnalogLbl7.
            If SetupInfoTemp.VarButton5 = "Used" Then
                If SetupInfoTemp.Var5Type = "Digital" Then
                    Variables.VarBtn5.Visible = True
                    Variables.DigitalLbl5.Visible = True
                    Variables.AVarBtn5.Visible = False
                    Variables.AnalogLbl5.Visible = False
                Else
                    Variables.VarBtn5.Visible = False
                    Variables.DigitalLbl5.Visible = False
                    Variables.AVarBtn5.Visible = True
                    Variables.AnalogLbl5.Visible = True
                End If
            Else
                Variables.VarBtn5.Visible = False
                Variables.DigitalLbl5.Visible = False
                Variables.AVarBtn5.Visible = False
                Variables.AnalogLbl5.Visible = False
            End If

            ' Variable 6 uses the same rule as variable 5.
            If SetupInfoTemp.VarButton6 = "Used" Then
                If SetupInfoTemp.Var6Type = "Digital" Then
                    Variables.VarBtn6.Visible = True
                    Variables.DigitalLbl6.Visible = True
                    Variables.AVarBtn6.Visible = False
                    Variables.AnalogLbl6.Visible = False
                Else
                    Variables.VarBtn6.Visible = False
                    Variables.DigitalLbl6.Visible = False
                    Variables.AVarBtn6.Visible = True
                    Variables.AnalogLbl6.Visible = True
                End If
            Else
                Variables.VarBtn6.Visible = False
                Variables.DigitalLbl6.Visible = False
                Variables.AVarBtn6.Visible = False
                Variables.AnalogLbl6.Visible = False
            End If

            ' Variable 7 uses the same rule. Type text is compared exactly, so only "Digital"
            ' picks the digital pair.
            If SetupInfoTemp.VarButton7 = "Used" Then
                If SetupInfoTemp.Var7Type = "Digital" Then
                    Variables.VarBtn7.Visible = True
                    Variables.DigitalLbl7.Visible = True
                    Variables.AVarBtn7.Visible = False
                    Variables.AnalogLbl7.Visible = False
                Else
                    Variables.VarBtn7.Visible = False
                    Variables.DigitalLbl7.Visible = False
                    Variables.AVarBtn7.Visible = True
                    Variables.AnalogLbl7.Visible = True
                End If
            Else
                Variables.VarBtn7.Visible = False
                Variables.DigitalLbl7.Visible = False
                Variables.AVarBtn7.Visible = False
                Variables.AnalogLbl7.Visible = False
            End If

            ' Variable 8 uses the same rule.
            If SetupInfoTemp.VarButton8 = "Used" Then
                If SetupInfoTemp.Var8Type = "Digital" Then
                    Variables.VarBtn8.Visible = True
                    Variables.DigitalLbl8.Visible = True
                    Variables.AVarBtn8.Visible = False
                    Variables.AnalogLbl8.Visible = False
                Else
                    Variables.VarBtn8.Visible = False
                    Variables.DigitalLbl8.Visible = False
                    Variables.AVarBtn8.Visible = True
                    Variables.AnalogLbl8.Visible = True
                End If
            Else
                Variables.VarBtn8.Visible = False
                Variables.DigitalLbl8.Visible = False
                Variables.AVarBtn8.Visible = False
                Variables.AnalogLbl8.Visible = False
            End If

            ' Variable 9 uses the same rule.
            If SetupInfoTemp.VarButton9 = "Used" Then
                If SetupInfoTemp.Var9Type = "Digital" Then
                    Variables.VarBtn9.Visible = True
                    Variables.DigitalLbl9.Visible = True
                    Variables.AVarBtn9.Visible = False
                    Variables.AnalogLbl9.Visible = False
                Else
                    Variables.VarBtn9.Visible = False
                    Variables.DigitalLbl9.Visible = False
                    Variables.AVarBtn9.Visible = True
                    Variables.AnalogLbl9.Visible = True
                End If
            Else
                Variables.VarBtn9.Visible = False
                Variables.DigitalLbl9.Visible = False
                Variables.AVarBtn9.Visible = False
                Variables.AnalogLbl9.Visible = False
            End If

            ' Variable 10 uses the same rule.
            If SetupInfoTemp.VarButton10 = "Used" Then
                If SetupInfoTemp.Var10Type = "Digital" Then
                    Variables.VarBtn10.Visible = True
                    Variables.DigitalLbl10.Visible = True
                    Variables.AVarBtn10.Visible = False
                    Variables.AnalogLbl10.Visible = False
                Else
                    Variables.VarBtn10.Visible = False
                    Variables.DigitalLbl10.Visible = False
                    Variables.AVarBtn10.Visible = True
                    Variables.AnalogLbl10.Visible = True
                End If
            Else
                Variables.VarBtn10.Visible = False
                Variables.DigitalLbl10.Visible = False
                Variables.AVarBtn10.Visible = False
                Variables.AnalogLbl10.Visible = False
            End If

            ' Variable 11 uses the same rule.
            If SetupInfoTemp.VarButton11 = "Used" Then
                If SetupInfoTemp.Var11Type = "Digital" Then
                    Variables.VarBtn11.Visible = True
                    Variables.DigitalLbl11.Visible = True
                    Variables.AVarBtn11.Visible = False
                    Variables.AnalogLbl11.Visible = False
                Else
                    Variables.VarBtn11.Visible = False
                    Variables.DigitalLbl11.Visible = False
                    Variables.AVarBtn11.Visible = True
                    Variables.AnalogLbl11.Visible = True
                End If
            Else
                Variables.VarBtn11.Visible = False
                Variables.DigitalLbl11.Visible = False
                Variables.AVarBtn11.Visible = False
                Variables.AnalogLbl11.Visible = False
            End If

            ' Variable 12 uses the same rule, and it is the last of the buttons handled here.
            If SetupInfoTemp.VarButton12 = "Used" Then
                If SetupInfoTemp.Var12Type = "Digital" Then
                    Variables.VarBtn12.Visible = True
                    Variables.DigitalLbl12.Visible = True
                    Variables.AVarBtn12.Visible = False
                    Variables.AnalogLbl12.Visible = False
                Else
                    Variables.VarBtn12.Visible = False
                    Variables.DigitalLbl12.Visible = False
                    Variables.AVarBtn12.Visible = True
                    Variables.AnalogLbl12.Visible = True
                End If
            Else
                Variables.VarBtn12.Visible = False
                Variables.DigitalLbl12.Visible = False
                Variables.AVarBtn12.Visible = False
                Variables.AnalogLbl12.Visible = False
            End If

            ' And binds tighter than Or, so the menu is hidden when all eight buttons are exactly
            ' "Not Used" or when VarButton5 is Nothing. A value that is neither "Used" nor "Not
            ' Used" on any of buttons 6 to 12 falls to the Else branch and shows the menu. The
            ' hide branch changes only Visible and leaves Enabled as it was.
            If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then

                ControlMain.RemoteControlMenuItem.Visible = False
            Else

                ControlMain.RemoteControlMenuItem.Enabled = True
                ControlMain.RemoteControlMenuItem.Visible = True

            End If
        Catch
        End Try
    End Sub
End Class
