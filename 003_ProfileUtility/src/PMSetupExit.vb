' Pushes one controller's saved setup into the open forms and fixes the register addresses and
' display units the main screen uses. SaveAdresses is the only public entry point and calls the
' private helpers in a fixed order. The early helpers hide every optional control. The zone, event
' and alarm helpers then show the ones the setup asks for. UpdateSetpointGroupBox runs last and
' copies the final visibility of the zone labels onto the duplicate setpoint and process-value
' panel, so moving it earlier would copy a half-finished state.
Imports AxMBAXPLib
''' <summary>
''' Holds only shared methods and keeps no fields. All state it touches lives in the forms passed in
''' or in the default form instances MainStartup and Limit.
''' </summary>
Public Class PMSetupExit

    ''' <summary>
    ''' Runs each configuration step in order against the given forms. offset is used only to shift
    ''' the register read for the units. Any exception that escapes a step ends the whole sequence
    ''' silently, so the later steps and the ProfileUnits copies at the bottom are skipped. Helpers
    ''' without their own Try, such as ConfigureChartLegends or SaveEventData, can end the sequence
    ''' this way.
    ''' </summary>
    Public Shared Sub SaveAdresses(comPort As AxMbaxp, controlMain As Main1, setupInfoTemp As SetupInfo, controlForm As Control1, alarm1 As Alarm1, dataLogSetup As DataLogSetup,
                                   setupGraph As SetupGraph, profileEditor As ProfileEditor, tune As Tune, offset As Integer)
        Try
            ' Tab naming needs nothing from the controller, so it runs first and still happens
            ' even if the register read fails.
            UpdateMainStartupTabs(setupInfoTemp)
            ConfigureControlAddresses(controlMain)
            ' Sets controlMain.ProfileUnits1 from the controller reply. ConfigureZones overwrites
            ' it later from setupInfoTemp.Unit1 whenever zone 1 is configured.
            ReadControllerUnits(comPort, setupInfoTemp, controlMain, offset)
            ' Must run before ConfigureZones because it hides the loop 2 setpoint controls and the
            ' data-log check boxes that ConfigureZone2PidLoop shows again. Reversing the two would
            ' leave loop 2 hidden.
            ConfigureProfileAndLimitUI(controlMain, setupInfoTemp, dataLogSetup)
            ' Zone setup sets the SPLbl, Zone1Lbl and Zone2Lbl visibility that
            ' UpdateSetpointGroupBox copies at the end.
            ConfigureZones(controlMain, controlForm, setupInfoTemp, dataLogSetup, setupGraph, profileEditor, tune)
            ConfigureChartLegends(controlMain, setupInfoTemp)
            ' Runs after ConfigureProfileAndLimitUI, so its decision on controlMain.EventGrpBx
            ' replaces the one made from the profile setting.
            SaveEventData(controlMain, setupInfoTemp, dataLogSetup, profileEditor)
            ' SaveAlarmData and ConfigureToleranceBands both set controlMain.AlarmGrpBx from the
            ' same four AlarmButton values, so they always end in the same state.
            SaveAlarmData(controlMain, alarm1, setupInfoTemp, dataLogSetup)
            ConfigureToleranceBands(controlMain, setupInfoTemp)
            ConfigureLimitSettings(controlMain, setupInfoTemp)
            CheckChartEnabled(controlMain, setupInfoTemp)
            ' Must stay after every helper that changes zone label visibility, because it reads
            ' the current Visible values rather than the setup.
            UpdateSetpointGroupBox(controlMain, setupInfoTemp)
            ' Copies the configured units back into the setup object only after all screens are
            ' built. An early exception leaves these two fields unchanged.
            setupInfoTemp.ProfileUnits1 = setupInfoTemp.Unit1
            setupInfoTemp.ProfileUnits2 = setupInfoTemp.Unit2

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Renames the MainStartup tab that belongs to this controller number with the controller's
    ''' name. The dictionary covers numbers 1 to 50 only.
    ''' </summary>
    Private Shared Sub UpdateMainStartupTabs(setupInfoTemp As SetupInfo)
        Try
            ' F4T Setup
            Dim F4TabDict As New Dictionary(Of Integer, TabPage) From {
                {1, MainStartup.F4T1}, {2, MainStartup.F4T2}, {3, MainStartup.F4T3}, {4, MainStartup.F4T4}, {5, MainStartup.F4T5},
                {6, MainStartup.F4T6}, {7, MainStartup.F4T7}, {8, MainStartup.F4T8}, {9, MainStartup.F4T9}, {10, MainStartup.F4T10},
                {11, MainStartup.F4T11}, {12, MainStartup.F4T12}, {13, MainStartup.F4T13}, {14, MainStartup.F4T14}, {15, MainStartup.F4T15},
                {16, MainStartup.F4T16}, {17, MainStartup.F4T17}, {18, MainStartup.F4T18}, {19, MainStartup.F4T19}, {20, MainStartup.F4T20},
                {21, MainStartup.F4T21}, {22, MainStartup.F4T22}, {23, MainStartup.F4T23}, {24, MainStartup.F4T24}, {25, MainStartup.F4T25},
                {26, MainStartup.F4T26}, {27, MainStartup.F4T27}, {28, MainStartup.F4T28}, {29, MainStartup.F4T29}, {30, MainStartup.F4T30},
                {31, MainStartup.F4T31}, {32, MainStartup.F4T32}, {33, MainStartup.F4T33}, {34, MainStartup.F4T34}, {35, MainStartup.F4T35},
                {36, MainStartup.F4T36}, {37, MainStartup.F4T37}, {38, MainStartup.F4T38}, {39, MainStartup.F4T39}, {40, MainStartup.F4T40},
                {41, MainStartup.F4T41}, {42, MainStartup.F4T42}, {43, MainStartup.F4T43}, {44, MainStartup.F4T44}, {45, MainStartup.F4T45},
                {46, MainStartup.F4T46}, {47, MainStartup.F4T47}, {48, MainStartup.F4T48}, {49, MainStartup.F4T49}, {50, MainStartup.F4T50}
                }
            ' A number outside 1 to 50 finds no key, so no tab is renamed and no error is raised.
            If F4TabDict.ContainsKey(CInt(setupInfoTemp.F4tNumber)) Then
                F4TabDict(CInt(setupInfoTemp.F4tNumber)).Text = CStr(setupInfoTemp.F4tName)
                ' Only controller number 1 hands its ComPortArray to MainStartup. Other numbers
                ' rename their tab and stop there.
                If setupInfoTemp.F4tNumber = 1 Then
                    MainStartup.ComPortArray1 = setupInfoTemp.ComPortArray
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ' Set addresses
    Private Shared Sub ConfigureControlAddresses(controlMain As Main1)
        ' Stores fixed register numbers on controlMain for later polling code to use. Nothing here
        ' talks to the controller, and each call writes the same values again.
        Try
            ' Loop 1 and loop 2 values come in pairs. Most loop 2 addresses sit a fixed distance
            ' above the loop 1 address, but the distance varies by group, for example 90 for zone
            ' temperature and 80 for setpoint, so each one is set literally.
            controlMain.ZoneTempAddr1 = 360
            controlMain.ZoneTempAddr2 = 450
            controlMain.SetPoint1Addr = 2640
            controlMain.SetPoint2Addr = 2720
            controlMain.HeatPower1Addr = 2384
            controlMain.CoolPower1Addr = 2386
            controlMain.HeatPower2Addr = 2454
            controlMain.CoolPower2Addr = 2456
            controlMain.Mode1Addr = 2360
            controlMain.Mode2Addr = 2430
            controlMain.Mode1ActiveAddr = 2362
            controlMain.Mode2ActiveAddr = 2432
            controlMain.ProfileStatusAddr = 4342
            controlMain.StepTypeAddr = 4364
            controlMain.StepNumberAddr = 4346
            controlMain.StepTimeHrAddr = 4494
            controlMain.StepTimeMinAddr = 4492
            controlMain.StepTimeSecAddr = 4490
            controlMain.ProfileDayOfWeekAddr = 4580
            controlMain.CascadeRangeLowAddr1 = 3050
            controlMain.CascadeRangeHighAddr1 = 3052
            controlMain.CascadeFunctionAddr1 = 3040
            controlMain.OuterDeadBandAddr1 = 3048
            controlMain.RampActionAddr1 = 2666
            controlMain.RampScaleAddr1 = 2668
            controlMain.RampRateAddr1 = 2672
            controlMain.RampActionAddr2 = 2746
            controlMain.RampScaleAddr2 = 2748
            controlMain.RampRateAddr2 = 2752
            ' Both total time addresses are set to zero.
            controlMain.TotalTimeHrAddr = 0
            controlMain.TotalTimeMinAddr = 0
            ' Holds the same register as ProfileStatusAddr, 4342, so both properties read the same
            ' value.
            controlMain.CurrentProfileAddr = 4342
            ' The four alarm status addresses step by 60: 1896, 1956, 2016, 2076.
            controlMain.AlarmStatus1Addr = 1896
            controlMain.AlarmStatus2Addr = 1956
            controlMain.AlarmStatus3Addr = 2016
            controlMain.AlarmStatus4Addr = 2076
            controlMain.TargetSetpointAddr = 4362
            controlMain.TargetSetpointAddr2 = 4434
            controlMain.CurrentSetpointAddr = 4348
            controlMain.CurrentSP1Addr = 2652
            controlMain.CurrentSP2Addr = 2732
            ' High and low alarm addresses also step by 60 per alarm, and each low address is the
            ' high address plus 2, for example 1880 and 1882.
            controlMain.HighAlarm1Addr = 1880
            controlMain.HighAlarm2Addr = 1940
            controlMain.HighAlarm3Addr = 2000
            controlMain.HighAlarm4Addr = 2060
            controlMain.LowAlarm1Addr = 1882
            controlMain.LowAlarm2Addr = 1942
            controlMain.LowAlarm3Addr = 2002
            controlMain.LowAlarm4Addr = 2062
            controlMain.Event1Addr = 4366
            controlMain.Event2Addr = 4368
            controlMain.CascadeSingleSPAddr1 = 1925
            controlMain.HeatPBAddr1 = 2370
            controlMain.HeatPBAddr2 = 2440
            controlMain.CoolPBAddr1 = 2372
            controlMain.CoolPBAddr2 = 2442
            controlMain.IntAddr1 = 2374
            controlMain.IntAddr2 = 2444
            controlMain.DerAddr1 = 2376
            controlMain.DerAddr2 = 2446
            controlMain.DeadBandAddr1 = 2378
            controlMain.DeadBandAddr2 = 2448
            controlMain.AutoSPAddr1 = 2398
            controlMain.AutoSPAddr2 = 2468
            controlMain.AutoAgAddr1 = 2396
            controlMain.AutoAgAddr2 = 2466
            controlMain.AutoStatusAddr1 = 2412
            controlMain.AutoStatusAddr2 = 2482
            controlMain.ManualPwrAddr1 = 2642
            controlMain.ManualPwrAddr2 = 2722
            controlMain.AutotuneAddr1 = 2400
            controlMain.AutotuneAddr2 = 2470
            ' Holds the same register number as ZoneTempAddr2, 450.
            controlMain.LimitTempAddr = 450
            controlMain.HiLimitTempAddr = 726
            controlMain.LowLimitTempAddr = 724
            controlMain.ClearLimitAddr = 720
            controlMain.LimitStatusAddr = 730
        Catch ex As Exception

        End Try
    End Sub

    ' Controller communication
    Private Shared Sub ReadControllerUnits(comPort As AxMbaxp, setupInfoTemp As SetupInfo, controlMain As Main1, offset As Integer)
        ' Reads one holding register to learn the controller's temperature units, waits for the
        ' reply with a bounded busy loop, and stores a unit string on controlMain.
        Try

            ' Queues a read of one register at 2970 plus offset from the device at NetworkAddr.
            ' With offset 0 the register is 2970. The first argument 0 is the slot that
            ' UpdateOnce, IsBusy and Register refer to below.
            comPort.ReadHoldingRegisters(0, CShort(setupInfoTemp.NetworkAddr), 2970 + offset, 1, CInt(MainStartup.UpdateRate0))
            ' Triggers the queued request for slot 0 a single time instead of leaving it polling.
            comPort.UpdateOnce(0)
            ' Clears any earlier error first, because the wait loop below also stops when
            ' CommError is True.
            controlMain.CommError = False
            Dim I As Integer = 0
            While comPort.IsBusy(0) AndAlso I < MainStartup.TimeoutCount AndAlso not controlMain.CommError
                I = I + 1
                If I = MainStartup.TimeoutCount Then
                    MessageBox.Show("PM Communications Error, Please check serial port settings, Ethernet IP Address, or restart PC")
                    controlMain.CommError = true
                End If
            End While
            If I < MainStartup.TimeoutCount Then
                controlMain.CommError = False
            End If
            ' Register(0, 0) is read even after a timeout, so the Select below still runs and
            ' falls to its default.
            controlMain.Units = comPort.Register(0, 0)
            ' Units first holds the raw register value and is then replaced by a display string.
            ' The same string also goes into ProfileUnits1.
            Select Case controlMain.Units
                Case 30
                    controlMain.Units = Chr(176) & "F"
                    controlMain.ProfileUnits1 = Chr(176) & "F"
                Case 15
                    controlMain.Units = Chr(176) & "C"
                    controlMain.ProfileUnits1 = Chr(176) & "C"
                ' Every value other than 30 or 15, including a read that timed out, is shown as F.
                Case Else
                    controlMain.Units = Chr(176) & "F"
                    controlMain.ProfileUnits1 = Chr(176) & "F"
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ' UI config
    Private Shared Sub ConfigureProfileAndLimitUI(controlMain As Main1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup)
        ' Switches the main screen between profile mode and plain setpoint mode. It then hides
        ' every optional loop 2, event and monitor control on the main and data-log forms, so the
        ' later helpers only need to show what is used.
        Try
            ' Always hidden here. No later helper in this class shows it again.
            controlMain.OpenLoopDetectAlarmsMenuItem.Visible = False

            ' Profile controls are hidden only when profiles are unused and the channel number is
            ' above 9. ProfileUsed False with channel 10 hides them. Channel 9, or any channel
            ' with ProfileUsed True, keeps them.
            If Not setupInfoTemp.ProfileUsed AndAlso setupInfoTemp.F4ChannelNumber > 9 Then
                With controlMain
                    .ProfileGrpBx.Visible = False
                    .EventGrpBx.Visible = False
                    .ProfilesMenuItem.Visible = False
                    .Chart1.ChartAreas(0).AxisY2.Title = "Power %"
                    ' Moves the setpoint box into the space left by the hidden profile box, so it
                    ' must read ProfileGrpBx.Location in this branch.
                    .SetPointGrpBx.Location = .ProfileGrpBx.Location
                    .SetPointGrpBx.Visible = True
                End With
                ' Uses the row at index F4tNumber minus 1, so controller 3 fills row 2. If that
                ' row does not exist, the outer Catch skips the remaining hiding steps in this
                ' method.
                With MainStartup.DataGridView1.Rows(setupInfoTemp.F4tNumber - 1)
                    .Cells("ProfileStatus").Value = "NA"
                    .Cells("CurrentStep").Value = "NA"
                    .Cells("StepTime").Value = "NA"
                    .Cells("ActiveProfile").Value = "NA"
                    .Cells("TotalTime").Value = "NA"
                    .Cells("StepNumber").Value = "NA"
                End With
                ' Both branches move the limit label and value to the zone 3 position.
                ' ConfigureZone1PidLoop later hides the zone 3 controls themselves.
                If MainStartup.Win10Flag Then
                    controlMain.Limit1Lbl.Location = controlMain.Zone3Lbl.Location
                    controlMain.LimitValue1.Location = controlMain.ZoneValue3.Location
                Else
                    controlMain.Limit1Lbl.Location = controlMain.Zone3Lbl.Location
                    controlMain.LimitValue1.Location = controlMain.ZoneValue3.Location
                End If
            Else
                With controlMain
                    .ProfileGrpBx.Visible = True
                    .EventGrpBx.Visible = True
                    .ProfilesMenuItem.Visible = True
                    ' Only the profile branch changes the MainStartup editor menu item. The other
                    ' branch leaves it as it was.
                    MainStartup.ProfileEditorMenuItem.Visible = True
                    .Chart1.ChartAreas(0).AxisY2.Title = "Humidity % RH\Power %"
                    .SetPointGrpBx.Visible = False
                End With
            End If
            ' Hides the loop 2 setpoint displays, events 3 to 8 and the cascade inner readouts on
            ' every pass. ConfigureZone2PidLoop and ConfigureZone1Cascade show the ones they need.
            With controlMain
                .CurSPLbl1.Visible = False
                .CurSPLbl2.Visible = False
                .CurSPLbl3.Visible = False
                .CurSPLbl4.Visible = False
                .CurSPValue1.Visible = False
                .CurSPValue2.Visible = False
                .CurSPValue3.Visible = False
                .CurSPValue4.Visible = False
                .CurrentSetpoint2.Visible = False
                .TargetSetpoint2.Visible = False
                .TargetSPLbl2.Visible = False
                .CurrentSPLbl2.Visible = False
                .Limit2Lbl.Visible = False
                .LimitValue2.Visible = False
                .LimitLabel2.Visible = False
                .LimitStatus2.Visible = False
                .EventBtn3.Visible = False
                .EventBtn4.Visible = False
                .EventBtn5.Visible = False
                .EventBtn6.Visible = False
                .EventBtn7.Visible = False
                .EventBtn8.Visible = False
                .EventText3.Visible = False
                .EventText4.Visible = False
                .EventText5.Visible = False
                .EventText6.Visible = False
                .EventText7.Visible = False
                .EventText8.Visible = False
                .CascadeInner1.Visible = False
                .CascadeInner2.Visible = False
                .CascadeInnerValueLbl1.Visible = False
                .CascadeInnerValueLbl2.Visible = False
            End With
            ' Has its own Try so that a failure on the data-log form still lets the main form
            ' steps above stand.
            Try
                With dataLogSetup
                    ' Events 1 and 2 check boxes are hidden here too. SaveEventData shows them
                    ' again for the outputs that are in use.
                    .MonitorGrpBx.Visible = False
                    .CurSPCkBx1.Visible = False
                    .CurSPCkBx2.Visible = False
                    .CurSPCkBx3.Visible = False
                    .CurSPCkBx4.Visible = False
                    .TargetSPCkBx2.Visible = False
                    .CurrentSPCkBx2.Visible = False
                    .EventOutCkBx1.Visible = False
                    .EventOutCkBx2.Visible = False
                    .EventOutCkBx3.Visible = False
                    .EventOutCkBx4.Visible = False
                    .EventOutCkBx5.Visible = False
                    .EventOutCkBx6.Visible = False
                    .EventOutCkBx7.Visible = False
                    .EventOutCkBx8.Visible = False
                End With
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    ' Zone Configuration
    Private Shared Sub ConfigureZones(controlMain As Main1, controlForm As Control1, setupInfoTemp As SetupInfo,
                                      dataLogSetup As DataLogSetup, setupGraph As SetupGraph, profileEditor As ProfileEditor, tune As Tune)
        ' Chooses the layout for each control loop from the setup values. Zone 1 is configured
        ' only for ZoneButton1 "YES". Loop type 0 gives a single PID loop, type 1 a cascade loop,
        ' and any other value changes nothing.
        Try
            ' Zone 1 set to anything other than "YES" is not touched here, so its controls keep
            ' their earlier state.
            If setupInfoTemp.ZoneButton1 = "YES" Then
                If setupInfoTemp.ZoneLoopComboBox1 = 0 Then
                    ' An exception inside this call, which has no Try of its own, jumps to the
                    ' Catch below and skips the zone 2 setup.
                    ConfigureZone1PidLoop(controlMain, controlForm, setupInfoTemp, dataLogSetup, setupGraph, profileEditor, tune)
                ElseIf setupInfoTemp.ZoneLoopComboBox1 = 1 Then
                    ConfigureZone1Cascade(controlMain, controlForm, setupInfoTemp, dataLogSetup, setupGraph, profileEditor, tune)
                End If
            End If
            ' Zone 2 has three outcomes. "YES" with type 0 builds loop 2, "NO" hides it, and "YES"
            ' with any other type, or any other text, leaves it as it was.
            If setupInfoTemp.ZoneButton2 = "YES" AndAlso setupInfoTemp.ZoneLoopComboBox2 = 0 Then
                ConfigureZone2PidLoop(controlMain, controlForm, setupInfoTemp, dataLogSetup, setupGraph, profileEditor, tune)
            ElseIf setupInfoTemp.ZoneButton2 = "NO" Then
                DisableZone2(controlMain, setupGraph, profileEditor)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Names and shows the loop 1 controls on the control, main, data-log, graph setup, profile
    ''' editor and tune forms, using ZoneName1 for every caption.
    ''' </summary>
    Private Shared Sub ConfigureZone1PidLoop(controlMain As Main1, controlForm As Control1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup, setupGraph As SetupGraph, profileEditor As ProfileEditor, tune As Tune)
        With controlForm
            ' CStr turns the stored name into text for the caption. The plain text properties
            ' below instead use ZoneName1 joined with a fixed suffix.
            .Loop1Temp.Text = CStr(setupInfoTemp.ZoneName1)
            .ControlGrpBx1.Text = "Control Loop 1"
            .ControlGrpBx1.Visible = True
            .SingleSPCkBx1.Visible = False
            .Monitor1.Visible = False
            .MonitorLbl1.Visible = False
        End With
        With controlMain
            .Zone1Lbl.Text = CStr(setupInfoTemp.ZoneName1)
            ' Hides the zone 3 slot, which ConfigureProfileAndLimitUI may have given to the limit
            ' display when profiles are off.
            .Zone3Lbl.Visible = False
            .ZoneValue3.Visible = False
            .TargetSPLbl1.Text = setupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
            .CurrentSPLbl1.Text = setupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"
            .ControlLoopName1 = setupInfoTemp.ZoneName1
            .PV1Title = setupInfoTemp.ZoneName1
            .SPLbl1.Visible = True
            .CurSPLbl1.Visible = True
            .CurSPValue1.Visible = True
            .ZoneValue1.Visible = True
            .SPLbl1.Text = setupInfoTemp.ZoneName1 & " Setpoint"
            .CurSPLbl1.Text = setupInfoTemp.ZoneName1 & " Current SP"
            .PIDHeatLbl1.Visible = True
            .PIDHeatValue1.Visible = True
            .PIDHeatLbl1.Text = setupInfoTemp.ZoneName1 & " Heat PWR"
            .PIDCoolLbl1.Text = setupInfoTemp.ZoneName1 & " Cool PWR"
            ' Replaces the unit string read from the controller with the saved unit for loop 1.
            .ProfileUnits1 = CStr(setupInfoTemp.Unit1)
        End With
        ' Only the data-log part is guarded, so a failure there still lets the graph, profile
        ' editor and tune forms be set up.
        Try
            With dataLogSetup
                .ControlGrpBx1.Visible = True
                .ZoneOuterCkBx1.Visible = False
                .ZoneInnerCkBx1.Text = CStr(setupInfoTemp.ZoneName1)
                .ControlGrpBx1.Text = "Control Loop 1"
                .InputChkBx1.Visible = False
            End With
        Catch ex As Exception

        End Try

        ' Graph setup captions follow the same name-plus-suffix pattern as the main form labels,
        ' so they match the chart legends set later.
        With setupGraph
            .InputLbl1.Text = CStr(setupInfoTemp.ZoneName1)
            .SPLabel1.Visible = True
            .PID1Heat.Visible = True
            .PID1Cool.Visible = True
            .SPLabel1.Text = setupInfoTemp.ZoneName1 & " Setpoint"
            .PIDCurSP1.Text = setupInfoTemp.ZoneName1 & " Current SP"
            .PID1Heat.Text = setupInfoTemp.ZoneName1 & " Heat PWR"
            .PID1Cool.Text = setupInfoTemp.ZoneName1 & " Cool PWR"

        End With
        With profileEditor
            .ControlGrpBx1.Visible = True
            .ControlGrpBx1.Text = "Control Loop 1"
        End With
        ' Showing the loop 1 tuning box is the last step, so it is skipped if any earlier
        ' unguarded line fails.
        tune.PIDGrpBx1.Visible = True
    End Sub

    ''' <summary>
    ''' Sets up loop 1 as a cascade. ZoneName1 names the outer, primary input and ZoneName2 the
    ''' inner, secondary input, and the inner name is used for the PID power captions.
    ''' </summary>
    Private Shared Sub ConfigureZone1Cascade(controlMain As Main1, controlForm As Control1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup,
                                             setupGraph As SetupGraph, profileEditor As ProfileEditor, tune As Tune)
        With controlForm
            ' Writes the inner loop name into the Loop2Temp caption on the control form, even
            ' though only loop 1 is configured here.
            .Loop2Temp.Text = CStr(setupInfoTemp.ZoneName2)
            .ControlGrpBx1.Text = "Cascade Loop"
            .ControlGrpBx1.Visible = True
            .SingleSPCkBx1.Visible = True
            .Monitor1.Visible = True
            .MonitorLbl1.Visible = True
        End With
        With controlMain
            .Zone1Lbl.Text = CStr(setupInfoTemp.ZoneName1)
            ' Gives the inner readout its caption, but its Visible setting is left as
            ' ConfigureProfileAndLimitUI set it.
            .CascadeInner1.Text = CStr(setupInfoTemp.ZoneName2)
            .Zone2Lbl.Visible = True
            .ZoneValue2.Visible = True
            .TargetSPLbl1.Text = setupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
            .CurrentSPLbl1.Text = setupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"
            .ControlLoopName1 = setupInfoTemp.ZoneName1
            .CascadeSecInput1 = setupInfoTemp.ZoneName2
            .CascadePriInput1 = setupInfoTemp.ZoneName1
            .PV1Title = setupInfoTemp.ZoneName1
            .SPLbl1.Visible = True
            .CurSPLbl1.Visible = True
            .CurSPValue1.Visible = True
            ' Hides the second current setpoint display, because a cascade uses one profile
            ' setpoint.
            .CurSPLbl2.Visible = False
            .CurSPValue2.Visible = False
            .ProfileUnits1 = CStr(setupInfoTemp.Unit1)
            ' Both profile unit fields take Unit1, because the two inputs of the cascade belong to
            ' one loop.
            .ProfileUnits2 = CStr(setupInfoTemp.Unit1)
        End With
        Try
            With dataLogSetup
                .ControlGrpBx1.Text = "Cascade Loop"
                .ControlGrpBx1.Visible = True
                .ZoneInnerCkBx1.Visible = True
                .ZoneOuterCkBx1.Visible = True
                .ZoneInnerCkBx1.Text = CStr(setupInfoTemp.ZoneName2)
                .ZoneOuterCkBx1.Text = CStr(setupInfoTemp.ZoneName1)
                .InputChkBx1.Visible = False
            End With
        Catch ex As Exception

        End Try
        With setupGraph
            ' The graph's loop 1 captions show the inner name, while the main form's Zone1Lbl
            ' shows the outer name.
            .InputLbl1.Text = CStr(setupInfoTemp.ZoneName2)
            .SPLabel1.Visible = True
            .PID1Heat.Visible = True
            .PID1Cool.Visible = True
            .SPLabel1.Text = setupInfoTemp.ZoneName2 & " Setpoint"
            .PID1Heat.Text = setupInfoTemp.ZoneName2 & " Heat PWR"
            .PID1Cool.Text = setupInfoTemp.ZoneName2 & " Cool PWR"
            .PIDGrpBx1.Text = "Cascade Loop"

        End With
        With profileEditor
            .ControlGrpBx1.Visible = True
            .ControlGrpBx1.Text = "Cascade Loop 1"
        End With
        tune.PIDGrpBx1.Visible = True
    End Sub

    ''' <summary>
    ''' Shows and names every loop 2 control, including the ones ConfigureProfileAndLimitUI hid, and
    ''' sets two chart series from the saved pen choices.
    ''' </summary>
    Private Shared Sub ConfigureZone2PidLoop(controlMain As Main1, controlForm As Control1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup, setupGraph As SetupGraph, profileEditor As ProfileEditor, tune As Tune)
        With controlForm
            .Loop2Temp.Text = CStr(setupInfoTemp.ZoneName2)
            .ControlGrpBx2.Text = "Control Loop 2"
            .ControlGrpBx2.Visible = True
        End With
        With controlMain
            .Zone2Lbl.Text = CStr(setupInfoTemp.ZoneName2)
            .Zone2Lbl.Visible = True
            .ZoneValue2.Visible = True
            ' Series lookups are by name. A missing series name throws and ends the zone setup
            ' through the Catch in ConfigureZones.
            .Chart1.Series("Zone 2").Enabled = CBool(setupInfoTemp.PenCkBx2)
            .Chart1.Series("PID 2 Heat PWR").Enabled = CBool(setupInfoTemp.PenCkBx11)
            .SPLbl2.Visible = True
            .SPValue2.Visible = True
            .PIDCoolLbl2.Visible = True
            .PIDHeatLbl2.Visible = True
            .PIDCoolValue2.Visible = True
            .PIDHeatValue2.Visible = True
            .TargetSPLbl2.Text = setupInfoTemp.ZoneName2 & vbCrLf & "Profile Target SP"
            .CurrentSPLbl2.Text = setupInfoTemp.ZoneName2 & vbCrLf & "Profile Current SP"
            .ControlLoopName2 = setupInfoTemp.ZoneName2
            .SPLbl2.Text = setupInfoTemp.ZoneName2 & " Setpoint"
            .CurSPLbl2.Text = setupInfoTemp.ZoneName2 & " Current SP"
            .PV2Title = setupInfoTemp.ZoneName2
            .PIDHeatLbl2.Text = setupInfoTemp.ZoneName2 & " Heat PWR"
            .PIDCoolLbl2.Text = setupInfoTemp.ZoneName2 & " Cool PWR"
            ' Brings back the loop 2 profile setpoint displays that ConfigureProfileAndLimitUI
            ' hides on every pass.
            .CurrentSetpoint2.Visible = True
            .TargetSetpoint2.Visible = True
            .TargetSPLbl2.Visible = True
            .CurrentSPLbl2.Visible = True
            .ProfileUnits2 = CStr(setupInfoTemp.Unit2)
        End With
        Try
            With dataLogSetup
                .ControlGrpBx2.Text = "Control Loop 2"
                .ControlGrpBx2.Visible = True
                .ZoneOuterCkBx2.Visible = False
                .ZoneInnerCkBx2.Text = CStr(setupInfoTemp.ZoneName2)
                .InputChkBx2.Visible = False
                ' Brings back the two loop 2 data-log check boxes hidden in
                ' ConfigureProfileAndLimitUI.
                .TargetSPCkBx2.Visible = True
                .CurrentSPCkBx2.Visible = True
            End With
        Catch ex As Exception

        End Try
        With setupGraph
            .InputLbl2.Text = CStr(setupInfoTemp.ZoneName2)
            .SPLabel2.Visible = True
            .PID2Heat.Visible = True
            .PID2Cool.Visible = True
            .SPLabel2.Text = setupInfoTemp.ZoneName2 & " Setpoint"
            .PID2Heat.Text = setupInfoTemp.ZoneName2 & " Heat PWR"
            .PID2Cool.Text = setupInfoTemp.ZoneName2 & " Cool PWR"
            ' Shows the graph setup group for the loop 2 profile setpoint. DisableZone2 does not
            ' hide this group.
            .ProfileSPGrpBx2.Visible = True
        End With
        With profileEditor
            .ControlGrpBx2.Visible = True
            .ControlGrpBx2.Text = "Control Loop 2"
        End With
        tune.PIDGrpBx2.Visible = True
    End Sub

    ''' <summary>
    ''' Hides loop 2 on the main form, the graph setup form and the profile editor, and turns off
    ''' its two chart series whatever pens are saved.
    ''' </summary>
    Private Shared Sub DisableZone2(controlMain As Main1, setupGraph As SetupGraph, profileEditor As ProfileEditor)
        With controlMain
            .SPLbl2.Visible = False
            ' UpdateSetpointGroupBox later sets SPLabel2 again from SPLbl2, which is hidden just
            ' above, so the two end up in the same state.
            .SPLabel2.Visible = False
            .PIDHeatLbl2.Visible = False
            .PIDCoolLbl2.Visible = False
            .Zone2Lbl.Visible = False
            .ZoneValue2.Visible = False
            .SPValue2.Visible = False
            .PIDHeatValue2.Visible = False
            .PIDCoolValue2.Visible = False
            .Chart1.Series("Zone 2").Enabled = False
            .Chart1.Series("PID 2 Heat PWR").Enabled = False
        End With
        ' Only the current setpoint items are hidden on the graph setup form. Other loop 2
        ' captions there keep their earlier state.
        With setupGraph
            .PIDCurSP2.Visible = False
            .CurSPBtn2.Visible = False
            .CurSPCkBx2.Visible = False
        End With
        profileEditor.ControlGrpBx2.Visible = False
    End Sub
    ''' <summary>
    ''' Syncs the second setpoint and process-value panel with the zone labels already configured,
    ''' and hides all zone 3 and zone 4 controls.
    ''' </summary>
    Private Shared Sub UpdateSetpointGroupBox(controlMain As Main1, setupInfoTemp As SetupInfo)
        Try
            ' Assign visibility of items to save code when reconfiguring for different F4T.
            With controlMain
                ' Each value follows its matching zone control. If SPValue2 was hidden by
                ' DisableZone2, SP2Value is hidden too.
                .SP1Value.Visible = .SPValue1.Visible
                .SP2Value.Visible = .SPValue2.Visible
                .SP3Value.Visible = False
                .SP4Value.Visible = False
                .SPLabel1.Visible = .SPLbl1.Visible
                .SPLabel2.Visible = .SPLbl2.Visible
                .SPLabel3.Visible = False
                .SPLabel4.Visible = False
                .SPBtn1.Visible = .SPLbl1.Visible
                .SPBtn2.Visible = .SPLbl2.Visible
                .SPBtn3.Visible = False
                .SPBtn4.Visible = False
                ' The setpoint buttons stay visible but are enabled only while the control menu is
                ' enabled.
                .SPBtn1.Enabled = .ControlMenuItem.Enabled
                .SPBtn2.Enabled = .ControlMenuItem.Enabled
                ' Process values 1 and 2 follow Zone1Lbl and Zone2Lbl, which the zone helpers set.
                .PVValue1.Visible = .Zone1Lbl.Visible
                .PVLabel1.Visible = .Zone1Lbl.Visible
                .PVValue2.Visible = .Zone2Lbl.Visible
                .PVLabel2.Visible = .Zone2Lbl.Visible
                .PVValue3.Visible = False
                .PVLabel3.Visible = False
                .PVValue4.Visible = False
                .PVLabel4.Visible = False
                ' Zones 3 and 4 are hidden every time, because the setup only configures two
                ' loops.
                .Zone3Lbl.Visible = False
                .ZoneValue3.Visible = False
                .SPValue3.Visible = False
                .SPLbl3.Visible = False
                .PIDHeatLbl3.Visible = False
                .PIDHeatValue3.Visible = False
                .PIDCoolLbl3.Visible = False
                .PIDCoolValue3.Visible = False
                .Zone4Lbl.Visible = False
                .ZoneValue4.Visible = False
                .SPValue4.Visible = False
                .SPLbl4.Visible = False
                .PIDHeatLbl4.Visible = False
                .PIDHeatValue4.Visible = False
                .PIDCoolLbl4.Visible = False
                .PIDCoolValue4.Visible = False
                ' PV captions take the saved zone names even when the zone is hidden.
                .PVLabel1.Text = CStr(setupInfoTemp.ZoneName1)
                .PVLabel2.Text = CStr(setupInfoTemp.ZoneName2)
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes chart legend text for the loop 1 and loop 2 series from the zone names. Each series
    ''' is found by its exact name, and a missing name throws out to SaveAdresses.
    ''' </summary>
    Private Shared Sub ConfigureChartLegends(controlMain As Main1, setupInfoTemp As SetupInfo)
        With controlMain.Chart1.Series
            ' Both branches set the same text, so loop 1 legends end up the same for PID and
            ' cascade.
            If setupInfoTemp.ZoneLoopComboBox1 = 1 Then
                .Item("Current Setpoint").LegendText = setupInfoTemp.ZoneName1 & " Profile Current SP"
                .Item("PID 1 Setpoint").LegendText = setupInfoTemp.ZoneName1 & " Setpoint"
                .Item("PID 1 Heat PWR").LegendText = setupInfoTemp.ZoneName1 & " Heat PWR"
                .Item("PID 1 Cool PWR").LegendText = setupInfoTemp.ZoneName1 & " Cool PWR"
            Else
                .Item("Current Setpoint").LegendText = setupInfoTemp.ZoneName1 & " Profile Current SP"
                .Item("PID 1 Setpoint").LegendText = setupInfoTemp.ZoneName1 & " Setpoint"
                .Item("PID 1 Heat PWR").LegendText = setupInfoTemp.ZoneName1 & " Heat PWR"
                .Item("PID 1 Cool PWR").LegendText = setupInfoTemp.ZoneName1 & " Cool PWR"
            End If
            ' Legends for loop 2 are written even when zone 2 is disabled, so they are ready if it
            ' is turned on later.
            If setupInfoTemp.ZoneLoopComboBox2 = 0 Then
                .Item("Current Setpoint 2").LegendText = setupInfoTemp.ZoneName2 & " Profile Current SP"
                .Item("PID 2 Setpoint").LegendText = setupInfoTemp.ZoneName2 & " Setpoint"
                .Item("PID 2 Heat PWR").LegendText = setupInfoTemp.ZoneName2 & " Heat PWR"
                .Item("PID 2 Cool PWR").LegendText = setupInfoTemp.ZoneName2 & " Cool PWR"
            Else
                .Item("Current Setpoint 2").LegendText = setupInfoTemp.ZoneName2 & " Profile Current SP"
                .Item("PID 2 Setpoint").LegendText = setupInfoTemp.ZoneName2 & " Setpoint"
                .Item("PID 2 Heat PWR").LegendText = setupInfoTemp.ZoneName2 & " Heat PWR"
                .Item("PID 2 Cool PWR").LegendText = setupInfoTemp.ZoneName2 & " Cool PWR"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows event outputs 1 and 2 on the main, data-log and profile editor forms unless the output
    ''' is set to "Not Used", and gives each the saved event text.
    ''' </summary>
    Private Shared Sub SaveEventData(controlMain As Main1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup, profileEditor As ProfileEditor)
        controlMain.EventText1.Text = CStr(setupInfoTemp.EventText1)
        controlMain.EventText2.Text = CStr(setupInfoTemp.EventText2)
        ' The "Not Used" branch does not hide the data-log check box, because
        ' ConfigureProfileAndLimitUI already hid it earlier in the sequence.
        If setupInfoTemp.OutButton1 = "Not Used" Then
            controlMain.EventText1.Visible = False
            controlMain.EventBtn1.Visible = False
            profileEditor.EventCmboBx1.Visible = False
            profileEditor.EventOutLbl1.Visible = False
        Else
            controlMain.EventText1.Visible = True
            controlMain.EventBtn1.Visible = True
            ' The data-log event group is only ever shown here, never hidden. Once one output is
            ' used, it stays visible for later setups.
            dataLogSetup.EventGrpBx.Visible = True
            dataLogSetup.EventOutCkBx1.Visible = True
            ' Line feeds become spaces for the check box, so "Door" and "Open" on two lines read
            ' "Door Open". The profile editor label below keeps the original line breaks.
            dataLogSetup.EventOutCkBx1.Text = setupInfoTemp.EventText1.Replace(vbLf, " ")
            profileEditor.EventCmboBx1.Visible = True
            profileEditor.EventOutLbl1.Visible = True
            profileEditor.EventOutLbl1.Text = CStr(setupInfoTemp.EventText1)
        End If

        If setupInfoTemp.OutButton2 = "Not Used" Then
            controlMain.EventText2.Visible = False
            controlMain.EventBtn2.Visible = False
            profileEditor.EventCmboBx2.Visible = False
            profileEditor.EventOutLbl2.Visible = False
        Else
            controlMain.EventText2.Visible = True
            controlMain.EventBtn2.Visible = True
            dataLogSetup.EventGrpBx.Visible = True
            dataLogSetup.EventOutCkBx2.Visible = True
            dataLogSetup.EventOutCkBx2.Text = setupInfoTemp.EventText2.Replace(vbLf, " ")
            profileEditor.EventCmboBx2.Visible = True
            profileEditor.EventOutLbl2.Visible = True
            profileEditor.EventOutLbl2.Text = CStr(setupInfoTemp.EventText2)
        End If

        ' The main event group is hidden only when both outputs are "Not Used". This replaces what
        ' ConfigureProfileAndLimitUI chose from the profile setting.
        If setupInfoTemp.OutButton1 = "Not Used" AndAlso setupInfoTemp.OutButton2 = "Not Used" Then
            controlMain.EventGrpBx.Visible = False
        Else
            controlMain.EventGrpBx.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Copies the four alarm names to the main form, the alarm form and the data-log form. It then
    ''' shows or hides each alarm by its button value and always hides alarms 5 to 8.
    ''' </summary>
    Private Shared Sub SaveAlarmData(controlMain As Main1, alarm1 As Alarm1, setupInfoTemp As SetupInfo, dataLogSetup As DataLogSetup)
        With controlMain
            ' Line feeds are turned into spaces, and the alarm form label copies the
            ' already-flattened main label.
            .AlarmLbl1.Text = setupInfoTemp.AlarmText1.Replace(vbLf, " ")
            alarm1.AlarmLabel1.Text = .AlarmLbl1.Text
            .AlarmLbl2.Text = setupInfoTemp.AlarmText2.Replace(vbLf, " ")
            alarm1.AlarmLabel2.Text = .AlarmLbl2.Text
            .AlarmLbl3.Text = setupInfoTemp.AlarmText3.Replace(vbLf, " ")
            alarm1.AlarmLabel3.Text = .AlarmLbl3.Text
            .AlarmLbl4.Text = setupInfoTemp.AlarmText4.Replace(vbLf, " ")
            alarm1.AlarmLabel4.Text = .AlarmLbl4.Text
        End With

        With dataLogSetup
            ' All four data-log alarm groups start hidden. Each used alarm below shows only its
            ' own group.
            .AlarmGrpBx1.Visible = False
            .AlarmGrpBx2.Visible = False
            .AlarmGrpBx3.Visible = False
            .AlarmGrpBx4.Visible = False
            ' Produces two lines: the flattened alarm name, then "Status". An alarm text of "Over"
            ' and "Temp" on two lines becomes "Over Temp" above "Status".
            .AlarmStatCkBx1.Text = setupInfoTemp.AlarmText1.Replace(vbLf, " ") & vbLf & "Status"
            .AlarmStatCkBx2.Text = setupInfoTemp.AlarmText2.Replace(vbLf, " ") & vbLf & "Status"
            .AlarmStatCkBx3.Text = setupInfoTemp.AlarmText3.Replace(vbLf, " ") & vbLf & "Status"
            .AlarmStatCkBx4.Text = setupInfoTemp.AlarmText4.Replace(vbLf, " ") & vbLf & "Status"
            .AlarmHighCkBx1.Text = setupInfoTemp.AlarmText1.Replace(vbLf, " ") & vbLf & " High SP"
            .AlarmLowCkBx1.Text = setupInfoTemp.AlarmText1.Replace(vbLf, " ") & vbLf & " Low SP"
            .AlarmHighCkBx2.Text = setupInfoTemp.AlarmText2.Replace(vbLf, " ") & vbLf & " High SP"
            .AlarmLowCkBx2.Text = setupInfoTemp.AlarmText2.Replace(vbLf, " ") & vbLf & " Low SP"
            .AlarmHighCkBx3.Text = setupInfoTemp.AlarmText3.Replace(vbLf, " ") & vbLf & " High SP"
            .AlarmLowCkBx3.Text = setupInfoTemp.AlarmText3.Replace(vbLf, " ") & vbLf & " Low SP"
            .AlarmHighCkBx4.Text = setupInfoTemp.AlarmText4.Replace(vbLf, " ") & vbLf & " High SP"
            .AlarmLowCkBx4.Text = setupInfoTemp.AlarmText4.Replace(vbLf, " ") & vbLf & " Low SP"
        End With
        ' Only the exact text "Not Used" hides an alarm. Any other value, including an empty one,
        ' shows it.
        If setupInfoTemp.AlarmButton1 = "Not Used" Then
            controlMain.AlarmLbl1.Visible = False
            controlMain.AlarmStatus1.Visible = False
            alarm1.AlarmGrpBx1.Visible = False
            dataLogSetup.AlarmHighCkBx1.Visible = False
            dataLogSetup.AlarmLowCkBx1.Visible = False
            dataLogSetup.AlarmStatCkBx1.Visible = False
        Else
            controlMain.AlarmLbl1.Visible = True
            controlMain.AlarmStatus1.Visible = True
            alarm1.AlarmGrpBx1.Visible = True
            dataLogSetup.AlarmHighCkBx1.Visible = True
            dataLogSetup.AlarmLowCkBx1.Visible = True
            dataLogSetup.AlarmStatCkBx1.Visible = True
            dataLogSetup.AlarmGrpBx1.Visible = True
        End If

        If setupInfoTemp.AlarmButton2 = "Not Used" Then
            controlMain.AlarmLbl2.Visible = False
            controlMain.AlarmStatus2.Visible = False
            alarm1.AlarmGrpBx2.Visible = False
            dataLogSetup.AlarmHighCkBx2.Visible = False
            dataLogSetup.AlarmLowCkBx2.Visible = False
            dataLogSetup.AlarmStatCkBx2.Visible = False
        Else
            controlMain.AlarmLbl2.Visible = True
            controlMain.AlarmStatus2.Visible = True
            alarm1.AlarmGrpBx2.Visible = True
            dataLogSetup.AlarmHighCkBx2.Visible = True
            dataLogSetup.AlarmLowCkBx2.Visible = True
            dataLogSetup.AlarmStatCkBx2.Visible = True
            dataLogSetup.AlarmGrpBx2.Visible = True
        End If
        If setupInfoTemp.AlarmButton3 = "Not Used" Then
            controlMain.AlarmLbl3.Visible = False
            controlMain.AlarmStatus3.Visible = False
            alarm1.AlarmGrpBx3.Visible = False
            dataLogSetup.AlarmHighCkBx3.Visible = False
            dataLogSetup.AlarmLowCkBx3.Visible = False
            dataLogSetup.AlarmStatCkBx3.Visible = False
        Else
            controlMain.AlarmLbl3.Visible = True
            controlMain.AlarmStatus3.Visible = True
            alarm1.AlarmGrpBx3.Visible = True
            dataLogSetup.AlarmHighCkBx3.Visible = True
            dataLogSetup.AlarmLowCkBx3.Visible = True
            dataLogSetup.AlarmStatCkBx3.Visible = True
            dataLogSetup.AlarmGrpBx3.Visible = True
        End If
        If setupInfoTemp.AlarmButton4 = "Not Used" Then
            controlMain.AlarmLbl4.Visible = False
            controlMain.AlarmStatus4.Visible = False
            alarm1.AlarmGrpBx4.Visible = False
            dataLogSetup.AlarmHighCkBx4.Visible = False
            dataLogSetup.AlarmLowCkBx4.Visible = False
            dataLogSetup.AlarmStatCkBx4.Visible = False
        Else
            controlMain.AlarmLbl4.Visible = True
            controlMain.AlarmStatus4.Visible = True
            alarm1.AlarmGrpBx4.Visible = True
            dataLogSetup.AlarmHighCkBx4.Visible = True
            dataLogSetup.AlarmLowCkBx4.Visible = True
            dataLogSetup.AlarmStatCkBx4.Visible = True
            dataLogSetup.AlarmGrpBx4.Visible = True
        End If
        ' Slots 5 to 8 are hidden whatever the setup says.
        With controlMain
            .AlarmLbl5.Visible = False
            .AlarmStatus5.Visible = False
            .AlarmLbl6.Visible = False
            .AlarmStatus6.Visible = False
            .AlarmLbl7.Visible = False
            .AlarmStatus7.Visible = False
            .AlarmLbl8.Visible = False
            .AlarmStatus8.Visible = False
        End With
        ' The main alarm group is hidden only when all four alarms are "Not Used".
        If setupInfoTemp.AlarmButton1 = "Not Used" AndAlso setupInfoTemp.AlarmButton2 = "Not Used" AndAlso
            setupInfoTemp.AlarmButton3 = "Not Used" AndAlso setupInfoTemp.AlarmButton4 = "Not Used" Then
            controlMain.AlarmGrpBx.Visible = False
        Else
            controlMain.AlarmGrpBx.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the four tolerance band flags to controlMain, turns on each band series only when
    ''' both its band and its pen are enabled, and sets the alarm menu and grid column from the
    ''' alarm buttons.
    ''' </summary>
    Private Shared Sub ConfigureToleranceBands(controlMain As Main1, setupInfoTemp As SetupInfo)
        With controlMain
            .HighToleranceAlarm1 = setupInfoTemp.BandHighCkBx
            .HighToleranceAlarm2 = setupInfoTemp.BandHighCkBx2
            .LowToleranceAlarm1 = setupInfoTemp.BandLowCkBx
            .LowToleranceAlarm2 = setupInfoTemp.BandLowCkBx2
            ' Loop 1 bands share pen 17 and loop 2 bands share pen 24. BandHighCkBx True with
            ' PenCkBx17 False leaves "High Band" off.
            .Chart1.Series("High Band").Enabled = CBool(setupInfoTemp.BandHighCkBx) AndAlso CBool(setupInfoTemp.PenCkBx17)
            .Chart1.Series("High Band 2").Enabled = CBool(setupInfoTemp.BandHighCkBx2) AndAlso CBool(setupInfoTemp.PenCkBx24)
            .Chart1.Series("Low Band").Enabled = CBool(setupInfoTemp.BandLowCkBx) AndAlso CBool(setupInfoTemp.PenCkBx17)
            .Chart1.Series("Low Band 2").Enabled = CBool(setupInfoTemp.BandLowCkBx2) AndAlso CBool(setupInfoTemp.PenCkBx24)
            If setupInfoTemp.AlarmButton1 = "Not Used" AndAlso setupInfoTemp.AlarmButton2 = "Not Used" AndAlso setupInfoTemp.AlarmButton3 = "Not Used" AndAlso setupInfoTemp.AlarmButton4 = "Not Used" Then
                .AlarmGrpBx.Visible = False
                .Alarms14MenuItem.Visible = False
                ' Only the no-alarm branch touches the alarms 5 to 8 menu item, so when any alarm
                ' is used it keeps its earlier state.
                .Alarms58MenuItem.Visible = False
                ' Hides the AlarmState column of the MainStartup grid for every controller, not
                ' only the row for this one.
                MainStartup.DataGridView1.Columns("AlarmState").Visible = False
            Else
                .AlarmGrpBx.Visible = True
                .Alarms14MenuItem.Visible = True
                ' Rewrites the menu caption each time the alarms menu is shown.
                .Alarms14MenuItem.Text = "Alarms 1-4"
                MainStartup.DataGridView1.Columns("AlarmState").Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the limit group on the Limit form and the limit menu and group on the main form, or
    ''' hides all three.
    ''' </summary>
    Private Shared Sub ConfigureLimitSettings(controlMain As Main1, setupInfoTemp As SetupInfo)
        ' Either a "YES" limit button or the MCTLimit flag is enough to show the limit controls.
        If setupInfoTemp.LimitButton1 = "YES" Or setupInfoTemp.MCTLimit = True Then
            Limit.Limit1GrpBx.Visible = True
            controlMain.LimitMenuItem.Visible = True
            controlMain.LimitGrpBx.Visible = True
        Else
            Limit.Limit1GrpBx.Visible = False
            controlMain.LimitMenuItem.Visible = False
            controlMain.LimitGrpBx.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the chart only when at least one of the saved pen or band choices is on, and always
    ''' hides the analog inputs menu item.
    ''' </summary>
    Private Shared Sub CheckChartEnabled(controlMain As Main1, setupInfoTemp As SetupInfo)
        ' Combines 28 flags: pens 1 to 24 and the four band check boxes. chartDisabled is True
        ' only when every one of them is False.
        Dim chartDisabled As Boolean = Not (setupInfoTemp.PenCkBx1 OrElse setupInfoTemp.PenCkBx2 OrElse setupInfoTemp.PenCkBx3 OrElse setupInfoTemp.PenCkBx4 OrElse
                                           setupInfoTemp.PenCkBx5 OrElse setupInfoTemp.PenCkBx6 OrElse setupInfoTemp.PenCkBx7 OrElse setupInfoTemp.PenCkBx8 OrElse
                                           setupInfoTemp.PenCkBx9 OrElse setupInfoTemp.PenCkBx10 OrElse setupInfoTemp.PenCkBx11 OrElse setupInfoTemp.PenCkBx12 OrElse
                                           setupInfoTemp.PenCkBx13 OrElse setupInfoTemp.PenCkBx14 OrElse setupInfoTemp.PenCkBx15 OrElse setupInfoTemp.PenCkBx16 OrElse
                                           setupInfoTemp.PenCkBx17 OrElse setupInfoTemp.PenCkBx18 OrElse setupInfoTemp.PenCkBx19 OrElse setupInfoTemp.PenCkBx20 OrElse
                                           setupInfoTemp.PenCkBx21 OrElse setupInfoTemp.PenCkBx22 OrElse setupInfoTemp.PenCkBx23 OrElse setupInfoTemp.PenCkBx24 OrElse
                                           setupInfoTemp.BandHighCkBx OrElse setupInfoTemp.BandLowCkBx OrElse setupInfoTemp.BandHighCkBx2 OrElse setupInfoTemp.BandLowCkBx2)
        ' Only Enabled changes here. Chart1 stays visible even when no pen is chosen.
        controlMain.Chart1.Enabled = Not chartDisabled
        ' Hidden on every pass. No helper in this class shows it again.
        controlMain.AnalogInputsMenuItem.Visible = False
    End Sub
End Class
