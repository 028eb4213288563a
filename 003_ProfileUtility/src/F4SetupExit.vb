Public Class F4SetupExit
    ''' <summary>
    ''' Every form it changes arrives as a parameter except MainStartup, Control1 and Alarm1, which
    ''' are reached through their default instances. SetupInfoTemp supplies all names, flags and
    ''' zone modes, while DataLogSettingsTemp only has logging flags cleared. ComPort is used
    ''' without being opened here, so the port and SetupInfoTemp.NetworkAddr must be ready before
    ''' the call. Nothing is returned; the results are the fields and control properties set on
    ''' ControlMain and the other forms, plus the registers written on the device.
    ''' </summary>
    Public Shared Sub SaveAdresses(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal ControlMain As Main1, ByVal SetupInfoTemp As SetupInfo, ByVal ControlForm As Control1, ByVal DataLogSetup As DataLogSetup, ByVal SetupGraph As SetupGraph, ByVal ProfileEditor As ProfileEditor, ByVal DataLogSettingsTemp As DataLogSettings)

        ' Counts busy-polling passes for each device request. The limit is
        ' MainStartup.TimeoutCount passes, not a span of time, so the real wait depends on how
        ' fast the loop spins. It is reset to 0 before every wait.
        Dim TimeCount As Integer
        ' Raw profile number read from the controller; it is used only to choose
        ' ControlMain.CurrentProfileAddr.
        Dim F4ProfileNumber As Short
        ' Starts True before the digital input writes and drops to False on any failed write, so a
        ' single message covers all four inputs.
        Dim DigitalOK As Boolean


        'No need to set Alarm org register, assume that it is set for high and low = special or something, do not set unless button is not used

        Select Case SetupInfoTemp.F4tNumber
            ' Renames the startup button that belongs to this controller slot. F4tNumber picks one
            ' of fifty buttons, so 7 updates MainStartup.F4T7. A number outside 1 to 50 matches no
            ' case and no button changes. This step runs even when the chart check below fails.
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

        ' All the remaining work, including every device request, happens only when the main form
        ' has a chart. If Chart1 is Nothing, the method ends after renaming the button. The code
        ' inside looks up Chart1 series by name, such as "Zone 3" or "PID 1 Heat PWR", so those
        ' series must exist in the chart.
        If Not ControlMain.Chart1 Is Nothing Then
            'Standard not ordered config 
            ControlMain.ZoneTempAddr1 = 100
            ' Fixed register addresses stored on ControlMain for its own reads. None of them comes
            ' from the setup object, so every setup gets the same map.
            ControlMain.ZoneTempAddr2 = 104
            ControlMain.ZoneTempAddr3 = 108
            ControlMain.SetPoint1Addr = 300
            ControlMain.SetPoint2Addr = 319
            ControlMain.HeatPower1Addr = 103
            ControlMain.CoolPower1Addr = 107
            ControlMain.HeatPower2Addr = 111
            ControlMain.CoolPower2Addr = 115
            ControlMain.Mode1Addr = 2730

            ControlMain.ProfileStatusAddr = 200
            ControlMain.StepTypeAddr = 4102
            ControlMain.StepNumberAddr = 4101
            ControlMain.StepTimeHrAddr = 4119
            ControlMain.StepTimeMinAddr = 4120
            ControlMain.StepTimeSecAddr = 4119

            ControlMain.TotalTimeHrAddr = 0
            ControlMain.TotalTimeMinAddr = 0
            ControlMain.AlarmStatus1Addr = 102
            ControlMain.AlarmStatus2Addr = 106



            'preset the setups to something that is LEast Important,
            'preset non trend type
            ControlMain.ZoneTempAddr1 = 100
            ' Second block of fixed addresses. It sets the zone and setpoint addresses to the same
            ' values as above and adds the target, current setpoint, alarm, event and integer
            ' addresses. The event addresses step by 10, from 2000 for event 1 to 2070 for event
            ' 8.
            ControlMain.ZoneTempAddr2 = 104
            ControlMain.ZoneTempAddr3 = 108
            ControlMain.TargetSetpointAddr = 4129
            ControlMain.TargetSetpointAddr2 = 4130
            ControlMain.CurrentSetpointAddr = 4122
            ControlMain.SetPoint1Addr = 300
            ControlMain.SetPoint2Addr = 319
            ControlMain.HighAlarm1Addr = 302
            ControlMain.HighAlarm2Addr = 321
            ControlMain.LowAlarm1Addr = 302
            ControlMain.LowAlarm2Addr = 321
            ControlMain.Event1Addr = 2000
            ControlMain.Event2Addr = 2010
            ControlMain.Event3Addr = 2020
            ControlMain.Event4Addr = 2030
            ControlMain.Event5Addr = 2040
            ControlMain.Event6Addr = 2050
            ControlMain.Event7Addr = 2060
            ControlMain.Event8Addr = 2070
            ControlMain.CascadeSingleSPAddr1 = 1925
            ControlMain.IntAddr1 = 500
            ControlMain.IntAddr2 = 2500

            ' Hides every zone, setpoint, cascade and PID widget on the main form, so the zone
            ' sections further down start from a blank layout and re-show only what is configured.
            ' A zone that is switched off therefore stays hidden without any extra code in its
            ' branch.
            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
            ControlMain.ZoneValue1.Visible = False
            ControlMain.Zone1Lbl.Visible = False
            ControlMain.ZoneValue2.Visible = False
            ControlMain.Zone2Lbl.Visible = False
            ControlMain.ZoneValue3.Visible = False
            ControlMain.Zone3Lbl.Visible = False
            ControlMain.ZoneValue4.Visible = False
            ControlMain.Zone4Lbl.Visible = False
            ControlMain.SPValue1.Visible = False
            ControlMain.SPLbl1.Visible = False
            ControlMain.SPValue2.Visible = False
            ControlMain.SPLbl2.Visible = False
            ControlMain.SPValue3.Visible = False
            ControlMain.SPLbl3.Visible = False
            ControlMain.SPValue4.Visible = False
            ControlMain.SPLbl4.Visible = False
            ControlMain.CascadeInner1.Visible = False
            ControlMain.CascadeInner2.Visible = False
            ControlMain.CascadeInnerValueLbl1.Visible = False
            ControlMain.CascadeInnerValueLbl2.Visible = False
            ControlMain.PIDHeatLbl1.Visible = False
            ControlMain.PIDHeatValue1.Visible = False
            ControlMain.PIDCoolLbl1.Visible = False
            ControlMain.PIDCoolValue1.Visible = False
            ControlMain.PIDHeatLbl2.Visible = False
            ControlMain.PIDHeatValue2.Visible = False
            ControlMain.PIDCoolLbl2.Visible = False
            ControlMain.PIDCoolValue2.Visible = False
            ControlMain.PIDHeatLbl3.Visible = False
            ControlMain.PIDHeatValue3.Visible = False
            ControlMain.PIDCoolLbl3.Visible = False
            ControlMain.PIDCoolValue3.Visible = False
            ControlMain.PIDHeatLbl4.Visible = False
            ControlMain.PIDHeatValue4.Visible = False
            ControlMain.PIDCoolLbl4.Visible = False
            ControlMain.PIDCoolValue4.Visible = False


            ' Writes 1 to register 4000 on the controller at NetworkAddr. The value is put into
            ' Register(0, 0) after the slot is configured and before UpdateOnce runs, so it is in
            ' place when the request is sent.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate0)
            ComPort.Register(0, 0) = 1
            ComPort.UpdateOnce(0)
            ' TimeCount must be reset before each wait; otherwise a count left over from the
            ' previous request would shorten this one.
            TimeCount = 0
            ' Busy-wait that loops while the slot is busy, the pass count is under the limit and
            ' no error is flagged. On the pass where the count reaches TimeoutCount, it shows the
            ' numbered message and sets CommError, which also ends the loop. Each wait below
            ' copies this pattern with its own message number, so a reported number points to the
            ' request that ran out of passes.
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("193-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            ' Clears CommError whenever the loop ended before the limit. The loop does not run at
            ' all when CommError is already True, so TimeCount stays 0 and this line clears the
            ' flag. Only the wait right after a timeout is skipped this way; the following one
            ' polls again.
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False


            ' Reads one holding register at the address held in ControlMain.F4ProfileNumberAddr.
            ' That field is not set in this method, so it must already hold an address when this
            ' runs.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4ProfileNumberAddr, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("194-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            F4ProfileNumber = ComPort.Register(0, 0)
            ' Set to False here; no case below sets it back.
            ControlMain.F4ProfileIsZero = False
            ' Maps the profile number to a block of ten registers: profile N gives 3500 + (N - 1)
            ' * 10, so profile 7 gives 3560 and profile 40 gives 3890. Profile 0 shares profile
            ' 1's block at 3500. A number above 40 or below 0 matches no case and leaves
            ' CurrentProfileAddr as it was before the call.
            Select Case F4ProfileNumber
                Case 0 'profile1
                    ControlMain.CurrentProfileAddr = 3500
                Case 1 'profile1
                    ControlMain.CurrentProfileAddr = 3500
                Case 2 'profile 2
                    ControlMain.CurrentProfileAddr = 3510
                Case 3 'profile 3
                    ControlMain.CurrentProfileAddr = 3520
                Case 4 'profile 4
                    ControlMain.CurrentProfileAddr = 3530
                Case 5 'profile 5
                    ControlMain.CurrentProfileAddr = 3540
                Case 6 'profile 6
                    ControlMain.CurrentProfileAddr = 3550
                Case 7 'profile 7
                    ControlMain.CurrentProfileAddr = 3560
                Case 8 'profile 8
                    ControlMain.CurrentProfileAddr = 3570
                Case 9 'profile 9
                    ControlMain.CurrentProfileAddr = 3580
                Case 10 'profile 10
                    ControlMain.CurrentProfileAddr = 3590
                Case 11 'profile 11
                    ControlMain.CurrentProfileAddr = 3600
                Case 12 'profile 12
                    ControlMain.CurrentProfileAddr = 3610
                Case 13 'profile 13
                    ControlMain.CurrentProfileAddr = 3620
                Case 14 'profile 14
                    ControlMain.CurrentProfileAddr = 3630
                Case 15 'profile 15
                    ControlMain.CurrentProfileAddr = 3640
                Case 16 'profile 16
                    ControlMain.CurrentProfileAddr = 3650
                Case 17 'profile 17
                    ControlMain.CurrentProfileAddr = 3660
                Case 18 'profile 18
                    ControlMain.CurrentProfileAddr = 3670
                Case 19 'profile 19
                    ControlMain.CurrentProfileAddr = 3680
                Case 20 'profile 20
                    ControlMain.CurrentProfileAddr = 3690
                Case 21 'profile 21
                    ControlMain.CurrentProfileAddr = 3700
                Case 22 'profile 22
                    ControlMain.CurrentProfileAddr = 3710
                Case 23 'profile 23
                    ControlMain.CurrentProfileAddr = 3720
                Case 24 'profile 24
                    ControlMain.CurrentProfileAddr = 3730
                Case 25 'profile 25
                    ControlMain.CurrentProfileAddr = 3740
                Case 26 'profile 26
                    ControlMain.CurrentProfileAddr = 3750
                Case 27 'profile 27
                    ControlMain.CurrentProfileAddr = 3760
                Case 28 'profile 28
                    ControlMain.CurrentProfileAddr = 3770
                Case 29 'profile 29
                    ControlMain.CurrentProfileAddr = 3780
                Case 30 'profile 30
                    ControlMain.CurrentProfileAddr = 3790
                Case 31 'profile 31
                    ControlMain.CurrentProfileAddr = 3800
                Case 32 'profile 32
                    ControlMain.CurrentProfileAddr = 3810
                Case 33 'profile 33
                    ControlMain.CurrentProfileAddr = 3820
                Case 34 'profile 34
                    ControlMain.CurrentProfileAddr = 3830
                Case 35 'profile 35
                    ControlMain.CurrentProfileAddr = 3840
                Case 36 'profile 36
                    ControlMain.CurrentProfileAddr = 3850
                Case 37 'profile 37
                    ControlMain.CurrentProfileAddr = 3860
                Case 38 'profile 38
                    ControlMain.CurrentProfileAddr = 3870
                Case 39 'profile 39
                    ControlMain.CurrentProfileAddr = 3880
                Case 40 'profile 40
                    ControlMain.CurrentProfileAddr = 3890
            End Select


            'if you change any options up or down the trend could be wrong.  clear the 1000 points before permitting edit in setup

            Try
                ' The empty Catch blocks around DataLogSetup and DataLogSettingsTemp work swallow
                ' any exception, so a failure on those objects does not stop the rest of the
                ' setup. DataLogSetup lines that sit outside a Try have no such cover.
                DataLogSetup.MonitorGrpBx.Visible = False
                DataLogSetup.CurSPCkBx1.Visible = False
                DataLogSetup.CurSPCkBx2.Visible = False
                DataLogSetup.CurSPCkBx3.Visible = False
                DataLogSetup.CurSPCkBx4.Visible = False
            Catch
            End Try
            'temp display mode is 901
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 901, 1, MainStartup.UpdateRate0)
            ' Sends the display-mode read and then waits the same way as the requests above.
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("196-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False

            ' Stores the raw display-mode register in Units; the next lines replace it with a text
            ' label.
            ControlMain.Units = ComPort.Register(0, 0)

            ' A register value of 0 means Fahrenheit and any other value means Celsius. The label
            ' is Chr(176), the degree sign, followed by the letter. ProfileUnits1 gets the same
            ' label here, but the zone 1 and zone 3 sections below replace it with Unit1 when they
            ' run.
            If ControlMain.Units = 0 Then
                ControlMain.Units = Chr(176) & "F"
                ControlMain.ProfileUnits1 = Chr(176) & "F"
            Else
                ControlMain.Units = Chr(176) & "C"
                ControlMain.ProfileUnits1 = Chr(176) & "C"
            End If

            'Get Divisors

            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4DivisorAddr1, 1, MainStartup.UpdateRate0)
            ' Sends the read of the first input's scale code from F4DivisorAddr1, an address set
            ' outside this method.
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("197-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            ' The reply is a scale code; the Select below turns it into the value actually kept.
            ControlMain.F4Divisor1 = ComPort.Register(0, 0)
            ' Turns the scale code into a power of ten: 0 gives 1, 1 gives 10, 2 gives 100 and 3
            ' gives 1000. A code outside 0 to 3 leaves the raw register value in F4Divisor1.
            Select Case ControlMain.F4Divisor1
                Case 0
                    ControlMain.F4Divisor1 = 1
                Case 1
                    ControlMain.F4Divisor1 = 10
                Case 2
                    ControlMain.F4Divisor1 = 100
                Case 3
                    ControlMain.F4Divisor1 = 1000
            End Select

            ' Same read and mapping for the second input, from F4DivisorAddr2; for example, code 1
            ' stores 10 in F4Divisor2.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4DivisorAddr2, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("198-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            ControlMain.F4Divisor2 = ComPort.Register(0, 0)
            Select Case ControlMain.F4Divisor2
                Case 0
                    ControlMain.F4Divisor2 = 1
                Case 1
                    ControlMain.F4Divisor2 = 10
                Case 2
                    ControlMain.F4Divisor2 = 100
                Case 3
                    ControlMain.F4Divisor2 = 1000
            End Select


            ' Same read and mapping for the third input, from F4DivisorAddr3.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4DivisorAddr3, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("199-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            ControlMain.F4Divisor3 = ComPort.Register(0, 0)
            Select Case ControlMain.F4Divisor3
                Case 0
                    ControlMain.F4Divisor3 = 1
                Case 1
                    ControlMain.F4Divisor3 = 10
                Case 2
                    ControlMain.F4Divisor3 = 100
                Case 3
                    ControlMain.F4Divisor3 = 1000
            End Select


            'Get Alarm Divisors

            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4AlarmDivAddr1, 1, MainStartup.UpdateRate0)
            ' Sends the read that tells which input the first alarm is tied to; the address comes
            ' from F4AlarmDivAddr1.
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("200-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            ' The raw source number is kept in F4Alarm1Source as well as being used to pick the
            ' divisor.
            ControlMain.F4Alarm1Source = ComPort.Register(0, 0)
            ' Alarm 1 takes the divisor of the input it watches: source 0, 1 or 2 picks
            ' F4Divisor1, 2 or 3, which is why the three divisor reads must come first. For
            ' example, source 1 with a second-input scale code of 2 gives F4AlarmDivisor1 = 100.
            ' Any other source value leaves F4AlarmDivisor1 unchanged from an earlier call.
            Select Case ControlMain.F4Alarm1Source
                Case 0
                    ControlMain.F4AlarmDivisor1 = ControlMain.F4Divisor1
                Case 1
                    ControlMain.F4AlarmDivisor1 = ControlMain.F4Divisor2
                Case 2
                    ControlMain.F4AlarmDivisor1 = ControlMain.F4Divisor3
            End Select

            ' Same read and selection for alarm 2, from F4AlarmDivAddr2 into F4Alarm2Source and
            ' F4AlarmDivisor2.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.F4AlarmDivAddr2, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            TimeCount = 0
            Do While ComPort.IsBusy(0) = True And TimeCount < MainStartup.TimeoutCount And ControlMain.CommError = False

                TimeCount = TimeCount + 1
                If TimeCount = MainStartup.TimeoutCount Then
                    MessageBox.Show("201-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If (TimeCount < MainStartup.TimeoutCount) Then ControlMain.CommError = False
            ControlMain.F4Alarm2Source = ComPort.Register(0, 0)
            Select Case ControlMain.F4Alarm2Source
                Case 0
                    ControlMain.F4AlarmDivisor2 = ControlMain.F4Divisor1
                Case 1
                    ControlMain.F4AlarmDivisor2 = ControlMain.F4Divisor2
                Case 2
                    ControlMain.F4AlarmDivisor2 = ControlMain.F4Divisor3
            End Select


            'Hide Curent SP stuff, this has to be called after the above values are read for the trend
            ControlMain.CurSPLbl1.Visible = False
            ' Besides the main form's current-SP widgets, this block resets SetupGraph,
            ' ProfileEditor and DataLogSetup. Their control groups, event checkboxes and loop-2
            ' tolerance checkboxes start hidden, and the zone, event and alarm sections below turn
            ' back on only the ones in use.
            ControlMain.CurSPLbl2.Visible = False
            ControlMain.CurSPLbl3.Visible = False
            ControlMain.CurSPLbl4.Visible = False
            ControlMain.CurSPValue1.Visible = False
            ControlMain.CurSPValue2.Visible = False
            ControlMain.CurSPValue3.Visible = False
            ControlMain.CurSPValue4.Visible = False
            ControlMain.CurrentSetpoint2.Visible = False
            ControlMain.TargetSetpoint2.Visible = False
            ControlMain.TargetSPLbl2.Visible = False
            ControlMain.CurrentSPLbl2.Visible = False
            ControlMain.SetPointGrpBx.Visible = False
            ' Only these two data-log checkboxes are guarded; the DataLogSetup lines after the Try
            ' run unguarded.
            Try
                DataLogSetup.TargetSPCkBx2.Visible = False
                DataLogSetup.CurrentSPCkBx2.Visible = False
            Catch
            End Try
            SetupGraph.AnalogGrpBx.Visible = False
            SetupGraph.CurSPBtn1.Visible = False
            SetupGraph.CurSPBtn2.Visible = False
            SetupGraph.CurSPBtn3.Visible = False
            SetupGraph.CurSPBtn4.Visible = False
            SetupGraph.CurSPCkBx1.Visible = False
            SetupGraph.CurSPCkBx2.Visible = False
            SetupGraph.CurSPCkBx3.Visible = False
            SetupGraph.CurSPBtn4.Visible = False
            SetupGraph.PIDCurSP1.Visible = False
            SetupGraph.PIDCurSP2.Visible = False
            SetupGraph.PIDCurSP3.Visible = False
            SetupGraph.PIDCurSP4.Visible = False
            SetupGraph.ProfileSPGrpBx2.Visible = False
            ' The graph setup is reset to a running trend and the first units choice every time a
            ' setup is applied, so choices made there earlier do not carry over.
            SetupGraph.TrendRunCkBx.Checked = True
            SetupGraph.UnitsCmboBx.SelectedIndex = 0
            ProfileEditor.ControlGrpBx1.Visible = False
            ProfileEditor.ControlGrpBx2.Visible = False
            DataLogSetup.ControlGrpBx1.Visible = False
            DataLogSetup.ControlGrpBx2.Visible = False
            DataLogSetup.EventOutCkBx1.Visible = False
            DataLogSetup.EventOutCkBx2.Visible = False
            DataLogSetup.EventOutCkBx3.Visible = False
            DataLogSetup.EventOutCkBx4.Visible = False
            DataLogSetup.EventOutCkBx5.Visible = False
            DataLogSetup.EventOutCkBx6.Visible = False
            DataLogSetup.EventOutCkBx7.Visible = False
            DataLogSetup.EventOutCkBx8.Visible = False
            DataLogSetup.HighTolCkBx2.Visible = False
            DataLogSetup.LowTolCkBx2.Visible = False

            ' Zone 1 section. ZoneButton1 must equal "YES" exactly. ZoneLoopComboBox1 then picks
            ' the mode: 0 control, 1 cascade, 2 monitor. Each mode sets its own labels, and only
            ' one of the three If blocks can match a given value.
            If SetupInfoTemp.ZoneButton1 = "YES" Then


                ' Plain control loop: zone 1 names loop 1 everywhere, the zone 3 readout is
                ' hidden, and the control form's single-setpoint and monitor widgets are hidden.
                ' The main-form loop-1 widgets hidden at the top are shown again.
                If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then  'Control
                    Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                    Control1.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                    Control1.ControlGrpBx1.Visible = True

                    ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                    ControlMain.Zone1Lbl.Visible = True
                    ControlMain.Zone3Lbl.Visible = False
                    ControlMain.ZoneValue3.Visible = False
                    ' The target and current SP captions put the zone name on one line and the
                    ' role on the next, using vbCrLf.
                    ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"
                    ControlMain.PV1Title = SetupInfoTemp.ZoneName1
                    ControlForm.SingleSPCkBx1.Visible = False
                    ControlForm.Monitor1.Visible = False
                    ControlForm.MonitorLbl1.Visible = False
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                    ControlMain.CurSPValue1.Visible = True
                    ControlMain.ZoneValue1.Visible = True
                    ControlMain.SPLbl1.Visible = True
                    ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Setpoint"
                    ControlMain.CurSPLbl1.Visible = True
                    ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"


                    ControlMain.PIDHeatLbl1.Visible = True
                    ControlMain.PIDCoolLbl1.Visible = True
                    ControlMain.PIDHeatValue1.Visible = True
                    ControlMain.PIDCoolValue1.Visible = True
                    ControlMain.SPValue1.Visible = True

                    ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = SetupInfoTemp.ZoneName1 & " Cool PWR"
                    ' Primary-input names for both loops are set here from zones 1 and 2, even
                    ' though this section only handles zone 1.
                    ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                    ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName2


                    'logging on setittings
                    Try
                        DataLogSetup.ControlGrpBx1.Visible = True
                        DataLogSetup.ZoneOuterCkBx1.Visible = False
                        ' Only the inner checkbox is labelled; the outer one stays hidden because
                        ' a plain loop has a single input.
                        DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.ZoneName1
                        DataLogSetup.ControlGrpBx1.Text = "Control Loop 1"
                        DataLogSetup.InputChkBx1.Visible = False
                    Catch

                    End Try
                    ' make sure not common off 
                    Try
                        ' Clears the monitored-input logging flag for input 1, so a zone used as a
                        ' control loop is not also logged as a monitor input.
                        DataLogSettingsTemp.InputCkBx1 = False
                    Catch

                    End Try

                    ' The graph-setup labels for loop 1 get the zone 1 name; the current SP
                    ' caption is set as well, though that widget was hidden above.
                    SetupGraph.SPLabel1.Visible = True
                    SetupGraph.PID1Heat.Visible = True
                    SetupGraph.PID1Cool.Visible = True

                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                    SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"

                    ProfileEditor.ControlGrpBx1.Visible = True
                    ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop 1"
                    ' Profile units come from the setup's Unit1 and replace the degree label
                    ' derived from the device above.
                    ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1


                End If
                ' Cascade mode: zone 1 is the inner loop and zone 3 the outer one. The loop name,
                ' primary input, PV title and profile SP captions use ZoneName3, while the zone 1
                ' readout and the inner cascade label use ZoneName1. HeatPBAddr1 moves to 2600 and
                ' the zone 3 readout becomes visible. The control form shows the single-setpoint
                ' and monitor widgets that the plain mode hides.
                If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then 'Cascade
                    Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName1
                    Control1.ControlGrpBx1.Text = "Cascade 1"
                    Control1.ControlGrpBx1.Visible = True
                    ControlMain.HeatPBAddr1 = 2600
                    ControlMain.CascadeInner1.Text = SetupInfoTemp.ZoneName1
                    ControlMain.Zone3Lbl.Visible = True
                    ControlMain.ZoneValue3.Visible = True
                    ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName3 & vbCrLf & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName3 & vbCrLf & "Profile Current SP"
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName3
                    ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName1
                    ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName3
                    ControlMain.PV1Title = SetupInfoTemp.ZoneName3
                    ControlForm.SingleSPCkBx1.Visible = True
                    ControlForm.Monitor1.Visible = True
                    ControlForm.MonitorLbl1.Visible = True
                    ControlMain.SPLbl1.Visible = True
                    ControlMain.PIDHeatValue1.Visible = True
                    ControlMain.PIDCoolValue1.Visible = True
                    ControlMain.SPValue1.Visible = True
                    ControlMain.CurSPLbl1.Visible = True
                    ControlMain.CurSPValue1.Visible = True

                    ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                    ControlMain.Zone1Lbl.Visible = True
                    ControlMain.ZoneValue1.Visible = True
                    ControlMain.PIDHeatLbl1.Visible = True
                    ControlMain.PIDCoolLbl1.Visible = True
                    ControlMain.PIDHeatValue1.Visible = True
                    ControlMain.PIDCoolValue1.Visible = True
                    'logging onn settings
                    Try
                        ' The data-log group becomes "Cascade 1" with the inner checkbox named
                        ' after zone 1. The outer checkbox is labelled by the zone 3 section
                        ' further down.
                        DataLogSetup.ControlGrpBx1.Text = "Cascade 1"
                        DataLogSetup.ControlGrpBx1.Visible = True
                        DataLogSetup.ZoneInnerCkBx1.Visible = True
                        DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.ZoneName1
                        DataLogSetup.InputChkBx1.Visible = False
                    Catch

                    End Try
                    ' make sure not common off 
                    Try
                        DataLogSettingsTemp.InputCkBx1 = False
                    Catch
                    End Try
                    ' Graph-setup loop-1 labels use ZoneName1 here; the zone 3 section overwrites
                    ' them with ZoneName3 when zone 3 is in mode 0.
                    SetupGraph.SPLabel1.Visible = True
                    SetupGraph.PID1Heat.Visible = True
                    SetupGraph.PID1Cool.Visible = True

                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                    ProfileEditor.ControlGrpBx1.Visible = True
                    ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                    ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1

                End If
                ' Monitor mode: loop 1 is read but not controlled. The control group on the
                ' control form is hidden, and the data-log monitor group shows an input checkbox
                ' named after zone 1. The main-form widgets hidden at the top stay hidden, since
                ' this branch shows none of them.
                If SetupInfoTemp.ZoneLoopComboBox1 = 2 Then 'Monitor
                    Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName1
                    Control1.ControlGrpBx1.Visible = False
                    ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                    ControlMain.PV1Title = SetupInfoTemp.ZoneName1

                    'if monitor then make the boxes visible
                    Try
                        DataLogSetup.MonitorGrpBx.Visible = True
                        DataLogSetup.InputChkBx1.Text = SetupInfoTemp.ZoneName1
                        DataLogSetup.InputChkBx1.Visible = True
                        DataLogSetup.ControlGrpBx1.Visible = False
                    Catch
                    End Try
                    ' Every loop-1 control logging flag is cleared, so a monitored zone logs only
                    ' its input value.
                    Try
                        DataLogSettingsTemp.ZoneInnerCkBx1 = False
                        DataLogSettingsTemp.ZoneOuterCkBx1 = False
                        DataLogSettingsTemp.TargetSPCkBx = False
                        DataLogSettingsTemp.CurrentSPCkBx = False
                        DataLogSettingsTemp.CurSPCkBx1 = False
                        DataLogSettingsTemp.ZoneHeatCkBx1 = False
                        DataLogSettingsTemp.ZoneCoolCkBx1 = False
                    Catch
                    End Try

                    ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                End If

            End If

            ' Zone 2 section. The loop-2 tolerance log checkboxes show whenever zone 2 is on, in
            ' either mode. Here ZoneLoopComboBox2 has only two modes: 0 control and 1 monitor.
            If SetupInfoTemp.ZoneButton2 = "YES" Then


                'LOGGING
                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True


                ' Control loop 2: all main-form loop-2 widgets are shown and named after zone 2,
                ' HeatPBAddr2 is set to 2500, and the second profile target/current SP readouts
                ' appear on the main form.
                If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then  'Control
                    Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName2
                    Control1.ControlGrpBx2.Text = "Control Loop 2"

                    ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName2
                    ControlMain.Zone2Lbl.Visible = True
                    ControlMain.ZoneValue2.Visible = True
                    ControlMain.SPLbl2.Visible = True

                    ControlMain.CurSPValue2.Visible = True
                    ControlMain.CurSPLbl2.Visible = True
                    ControlMain.SPValue2.Visible = True
                    ControlMain.PIDCoolLbl2.Visible = True
                    ControlMain.PIDHeatLbl2.Visible = True
                    ControlMain.PIDCoolValue2.Visible = True
                    ControlMain.PIDHeatValue2.Visible = True
                    ControlMain.HeatPBAddr2 = 2500
                    ControlMain.TargetSPLbl2.Text = SetupInfoTemp.ZoneName2 & vbCrLf & " Profile Target SP"
                    ControlMain.CurrentSPLbl2.Text = SetupInfoTemp.ZoneName2 & vbCrLf & "Profile Current SP"
                    ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2

                    ControlMain.SPLbl2.Text = SetupInfoTemp.ZoneName2 & " Target SP"
                    ControlMain.CurSPLbl2.Text = SetupInfoTemp.ZoneName2 & " Current SP"
                    ControlMain.PV2Title = SetupInfoTemp.ZoneName2

                    ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName2 & " Heat PWR"
                    ControlMain.PIDCoolLbl2.Text = SetupInfoTemp.ZoneName2 & " Cool PWR"
                    ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName2
                    'LOGGING

                    Try
                        ' The data-log group is titled "Control Loop 2" with a single inner
                        ' checkbox and the loop-2 target and current SP checkboxes shown.
                        DataLogSetup.ControlGrpBx2.Text = "Control Loop 2"
                        DataLogSetup.ControlGrpBx2.Visible = True
                        DataLogSetup.ZoneOuterCkBx2.Visible = False
                        DataLogSetup.ZoneInnerCkBx2.Text = SetupInfoTemp.ZoneName2
                        DataLogSetup.InputChkBx2.Visible = False
                        DataLogSetup.TargetSPCkBx2.Visible = True
                        DataLogSetup.CurrentSPCkBx2.Visible = True
                    Catch

                    End Try
                    ' make sure not common off 
                    Try  'see if it is a monitor first, if so ignore.
                        DataLogSettingsTemp.InputCkBx2 = False
                    Catch
                    End Try
                    'graph

                    SetupGraph.SPLabel2.Visible = True
                    SetupGraph.PID2Heat.Visible = True
                    SetupGraph.PID2Cool.Visible = True

                    SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName2 & " " & "Setpoint"
                    SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Heat PWR"
                    SetupGraph.PID2Cool.Text = SetupInfoTemp.ZoneName2 & " " & "Cool PWR"
                    SetupGraph.ProfileSPGrpBx2.Visible = True

                    ControlMain.CurrentSetpoint2.Visible = True
                    ControlMain.TargetSetpoint2.Visible = True
                    ControlMain.TargetSPLbl2.Visible = True
                    ControlMain.CurrentSPLbl2.Visible = True
                    ProfileEditor.ControlGrpBx2.Visible = True

                    ProfileEditor.ControlGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                    ' Loop-2 profile units come straight from the setup's Unit2.
                    ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                End If
                ' Monitor mode for zone 2: the control form's loop-2 group is hidden, the data-log
                ' monitor group titled "F4 Monitor" shows input 2, and the setpoint and PID
                ' widgets for loop 2 are hidden on the main form and the graph setup.
                If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then 'monitor
                    Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName2
                    Control1.ControlGrpBx2.Visible = False

                    ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName2
                    ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                    ControlMain.PV2Title = SetupInfoTemp.ZoneName2


                    Try
                        DataLogSetup.MonitorGrpBx.Visible = True
                        DataLogSetup.MonitorGrpBx.Text = "F4 Monitor"
                        DataLogSetup.InputChkBx2.Text = SetupInfoTemp.ZoneName2
                        DataLogSetup.InputChkBx2.Visible = True
                        ' The input 3 checkbox is hidden here; the zone 3 monitor branch further
                        ' down shows it again when that zone is a monitor.
                        DataLogSetup.InputChkBx3.Visible = False
                        DataLogSetup.ControlGrpBx2.Visible = False
                        DataLogSetup.MonitorGrpBx.Visible = True
                        DataLogSetup.InputChkBx2.Text = SetupInfoTemp.ZoneName2
                        DataLogSetup.InputChkBx2.Visible = True
                        DataLogSetup.ControlGrpBx2.Visible = False
                    Catch

                    End Try
                    Try
                        ' Every loop-2 control logging flag is cleared, so only the monitored
                        ' input is logged.
                        DataLogSettingsTemp.ZoneInnerCkBx2 = False
                        DataLogSettingsTemp.ZoneOuterCkBx2 = False
                        DataLogSettingsTemp.TargetSPCkBx2 = False
                        DataLogSettingsTemp.CurrentSPCkBx2 = False
                        DataLogSettingsTemp.CurSPCkBx2 = False
                        DataLogSettingsTemp.ZoneHeatCkBx2 = False
                        DataLogSettingsTemp.ZoneCoolCkBx2 = False
                    Catch

                    End Try

                    ControlMain.SPLbl2.Visible = False

                    ControlMain.PIDHeatLbl2.Visible = False
                    ControlMain.PIDCoolLbl2.Visible = False


                    ControlMain.SPValue2.Visible = False


                    ControlMain.PIDCoolValue2.Visible = False
                    ControlMain.PIDHeatValue2.Visible = False

                    SetupGraph.SPLabel2.Visible = False
                    SetupGraph.PID2Heat.Visible = False
                    SetupGraph.PID2Cool.Visible = False
                    ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                End If


            End If


            ' Zone 3 section. It runs after zones 1 and 2, so its labels replace theirs. A
            ' ZoneLoopComboBox3 value of 0 relabels loop 1 as a cascade named after zone 3, and 1
            ' makes zone 3 a monitor.
            If SetupInfoTemp.ZoneButton3 = "YES" Then


                ' Loop 1 is relabelled "Cascade 1" after zone 3 on the control form, main form,
                ' graph setup and profile editor. HeatPBAddr1 is set to 2600 and the zone 3
                ' readout shown, overwriting the zone 1 names set above. Profile units still come
                ' from Unit1.
                If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then  'Control
                    Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName3
                    Control1.ControlGrpBx1.Text = "Cascade 1"
                    Control1.ControlGrpBx1.Visible = True

                    ControlMain.HeatPBAddr1 = 2600
                    ControlMain.Zone3Lbl.Visible = True
                    ControlMain.Zone3Lbl.Text = SetupInfoTemp.ZoneName3
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName3
                    ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName3 & " Setpoint"
                    ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName3 & " Current SP"
                    ControlMain.PV1Title = SetupInfoTemp.ZoneName3
                    ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName3 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = SetupInfoTemp.ZoneName3 & " Cool PWR"

                    ' see if any of this is ok, if monitor then use all of it
                    Try
                        DataLogSetup.ControlGrpBx1.Text = "Cascade 1"
                        DataLogSetup.ControlGrpBx1.Visible = True
                        ' The outer checkbox that the plain-loop branch hides is shown here and
                        ' named after zone 3, next to the zone 1 inner checkbox.
                        DataLogSetup.ZoneOuterCkBx1.Visible = True
                        DataLogSetup.ZoneOuterCkBx1.Text = SetupInfoTemp.ZoneName3
                        DataLogSetup.InputChkBx3.Visible = False
                    Catch

                    End Try
                    ' make sure not common off 
                    Try
                        ' Clears the monitored-input logging flag for input 1, as in the zone 1
                        ' branches.
                        DataLogSettingsTemp.InputCkBx1 = False
                    Catch

                    End Try

                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName3 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName3 & " " & "Cool PWR"
                    ProfileEditor.ControlGrpBx1.Visible = True

                    ProfileEditor.ControlGrpBx1.Text = "Cascade Loop 1"
                    ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1


                End If
                ' Zone 3 as a monitor: loop 1 goes back to a plain control loop named after zone
                ' 1, with HeatPBAddr1 at 2600, and the zone 3 readout gets its name. The data-log
                ' monitor group shows input 3, and the chart's "Zone 3" series is turned on.
                If SetupInfoTemp.ZoneLoopComboBox3 = 1 Then ' monitor
                    Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                    Control1.ControlGrpBx1.Text = "Control Loop 1"
                    Control1.ControlGrpBx1.Visible = True

                    ControlMain.HeatPBAddr1 = 2600
                    ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                    ControlMain.Zone1Lbl.Visible = True
                    ControlMain.ZoneValue1.Visible = True
                    ControlMain.PV1Title = SetupInfoTemp.ZoneName1
                    ControlMain.Zone3Lbl.Text = SetupInfoTemp.ZoneName3
                    'LOGGING
                    Try
                        DataLogSetup.MonitorGrpBx.Visible = True
                        DataLogSetup.MonitorGrpBx.Text = "F4 Monitor"
                        DataLogSetup.InputChkBx3.Text = SetupInfoTemp.ZoneName3
                        DataLogSetup.InputChkBx3.Visible = True
                    Catch
                    End Try
                    ControlMain.Chart1.Series("Zone 3").Enabled = True
                Else
                    ' Any zone 3 mode other than monitor, including 0, hides the input 3 log
                    ' checkbox.
                    DataLogSetup.InputChkBx3.Visible = False
                End If
            End If


            ' ZoneButton2 equal to "NO" hides loop 2 on the main form, graph setup and profile
            ' editor and switches off two of its chart series. A value that is neither "YES" nor
            ' "NO" changes nothing in either zone 2 block.
            If SetupInfoTemp.ZoneButton2 = "NO" Then
                ControlMain.SPLbl2.Visible = False
                ControlMain.PIDHeatLbl2.Visible = False
                ControlMain.PIDCoolLbl2.Visible = False
                ControlMain.Zone2Lbl.Visible = False
                ControlMain.ZoneValue2.Visible = False
                ControlMain.SPValue2.Visible = False
                ControlMain.PIDHeatValue2.Visible = False
                ControlMain.PIDCoolValue2.Visible = False
                SetupGraph.PIDCurSP2.Visible = False
                SetupGraph.CurSPBtn2.Visible = False
                SetupGraph.CurSPCkBx2.Visible = False
                ControlMain.Chart1.Series("Zone 2").Enabled = False
                ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
                ProfileEditor.ControlGrpBx2.Visible = False
            End If

            ' When zone 3 is off, the loop-1 labels on the main, graph and control forms are reset
            ' to ZoneName1, the zone 3 readout is hidden, and the chart's "Zone 3" and "PID 1 Heat
            ' PWR" series are switched off. This overrides what the zone 1 cascade branch set for
            ' zone 3.
            If SetupInfoTemp.ZoneButton3 = "NO" Then


                ControlMain.SPLbl3.Visible = False

                ControlMain.PIDHeatLbl3.Visible = False
                ControlMain.PIDCoolLbl3.Visible = False
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False


                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False

                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Setpoint"
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"

                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Heat PWR"
                ControlMain.PIDCoolLbl1.Text = SetupInfoTemp.ZoneName1 & " Cool PWR"

                SetupGraph.PIDCurSP3.Visible = False
                SetupGraph.CurSPBtn3.Visible = False
                SetupGraph.CurSPCkBx3.Visible = False
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
                ControlMain.Chart1.Series("Zone 3").Enabled = False
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                Control1.ControlGrpBx1.Text = "Control Loop 1"
                Control1.ControlGrpBx1.Visible = True

                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False
                ' The control form's single-setpoint and monitor widgets are hidden again, undoing
                ' the cascade branch's choice.
                ControlForm.SingleSPCkBx1.Visible = False
                ControlForm.Monitor1.Visible = False
                ControlForm.MonitorLbl1.Visible = False
            End If

            ' Loop-1 legend names follow the same rule as the loop name: when zone 1 is in cascade
            ' mode (1), the outer zone 3 name is used; otherwise zone 1's name is used. For
            ' example, a ZoneName3 of "Chamber" gives the legend "Chamber Setpoint".
            If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Profile Current SP"
                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Setpoint"
                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " Heat PWR"
                ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName3 & " Cool PWR"
            Else
                ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Profile Current SP"
                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"
                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Heat PWR"
                ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName1 & " Cool PWR"
            End If

            ' Loop-2 legends are taken from ZoneName2 whether or not zone 2 is switched on.
            ControlMain.Chart1.Series("Current Setpoint 2").LegendText = SetupInfoTemp.ZoneName2 & " Profile Current SP"
            ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
            ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Heat PWR"
            ControlMain.Chart1.Series("PID 2 Cool PWR").LegendText = SetupInfoTemp.ZoneName2 & " Cool PWR"


            ControlMain.Chart1.Series("Current Setpoint 2").LegendText = SetupInfoTemp.ZoneName2 & " Profile Current SP"
            ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
            ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Heat PWR"
            ControlMain.Chart1.Series("PID 2 Cool PWR").LegendText = SetupInfoTemp.ZoneName2 & " Cool PWR"
            ' Loops 3 and 4 are not used by this setup, so their series get empty legend text and
            ' are switched off.
            ControlMain.Chart1.Series("PID 3 Current SP").LegendText = ""
            ControlMain.Chart1.Series("PID 3 Setpoint").LegendText = ""
            ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = ""
            ControlMain.Chart1.Series("PID 3 Cool PWR").LegendText = ""

            ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False
            ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False


            ControlMain.Chart1.Series("PID 4 Current SP").LegendText = ""
            ControlMain.Chart1.Series("PID 4 Setpoint").LegendText = ""
            ControlMain.Chart1.Series("PID 4 Heat PWR").LegendText = ""
            ControlMain.Chart1.Series("PID 4 Cool PWR").LegendText = ""
            ControlMain.Chart1.Series("PID 4 Current SP").Enabled = False
            ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False


            ' The event captions are copied first, so they are in place whatever visibility the
            ' output checks below choose.
            ControlMain.EventText1.Text = SetupInfoTemp.EventText1
            ControlMain.EventText2.Text = SetupInfoTemp.EventText2
            ControlMain.EventText3.Text = SetupInfoTemp.EventText3
            ControlMain.EventText4.Text = SetupInfoTemp.EventText4
            ControlMain.EventText5.Text = SetupInfoTemp.EventText5
            ControlMain.EventText6.Text = SetupInfoTemp.EventText6
            ControlMain.EventText7.Text = SetupInfoTemp.EventText7
            ControlMain.EventText8.Text = SetupInfoTemp.EventText8


            ' Each of the eight outputs is handled alike. "Not Used" hides its main-form text and
            ' button and its profile-editor choice and label. Any other value shows them, along
            ' with a data-log checkbox whose caption is the event text on one line.
            If SetupInfoTemp.OutButton1 = "Not Used" Then
                ControlMain.EventText1.Visible = False
                ControlMain.EventBtn1.Visible = False
                ProfileEditor.EventCmboBx1.Visible = False
                ProfileEditor.EventOutLbl1.Visible = False
            Else
                ControlMain.EventText1.Visible = True
                ControlMain.EventBtn1.Visible = True
                ' The data-log event group is shown by any used output and is not hidden anywhere
                ' in this method.
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx1.Visible = True
                ' Line breaks become spaces so the checkbox caption stays on one line. A text with
                ' CR LF between two words ends up with two spaces there, because CR and LF are
                ' each replaced before the CR LF pair is searched for.
                DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx1.Visible = True
                ProfileEditor.EventOutLbl1.Visible = True


                ' The profile-editor label keeps the original text, including its line breaks.
                ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1
            End If

            ' Output 2 follows the same rule with EventText2 and the second set of widgets.
            If SetupInfoTemp.OutButton2 = "Not Used" Then
                ControlMain.EventText2.Visible = False
                ControlMain.EventBtn2.Visible = False
                ProfileEditor.EventCmboBx2.Visible = False
                ProfileEditor.EventOutLbl2.Visible = False
            Else
                ControlMain.EventText2.Visible = True
                ControlMain.EventBtn2.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx2.Visible = True
                DataLogSetup.EventOutCkBx2.Text = SetupInfoTemp.EventText2.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx2.Visible = True
                ProfileEditor.EventOutLbl2.Visible = True
                ProfileEditor.EventOutLbl2.Text = SetupInfoTemp.EventText2
            End If

            ' Output 3 follows the same rule with EventText3.
            If SetupInfoTemp.OutButton3 = "Not Used" Then

                ControlMain.EventText3.Visible = False
                ControlMain.EventBtn3.Visible = False
                ProfileEditor.EventCmboBx3.Visible = False
                ProfileEditor.EventOutLbl3.Visible = False
            Else
                ControlMain.EventText3.Visible = True
                ControlMain.EventBtn3.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx3.Visible = True
                DataLogSetup.EventOutCkBx3.Text = SetupInfoTemp.EventText3.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx3.Visible = True
                ProfileEditor.EventOutLbl3.Visible = True
                ProfileEditor.EventOutLbl3.Text = SetupInfoTemp.EventText3
            End If

            ' Output 4 follows the same rule with EventText4.
            If SetupInfoTemp.OutButton4 = "Not Used" Then


                ControlMain.EventText4.Visible = False
                ControlMain.EventBtn4.Visible = False
                ProfileEditor.EventCmboBx4.Visible = False
                ProfileEditor.EventOutLbl4.Visible = False
            Else

                ControlMain.EventText4.Visible = True
                ControlMain.EventBtn4.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx4.Visible = True
                DataLogSetup.EventOutCkBx4.Text = SetupInfoTemp.EventText4.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx4.Visible = True
                ProfileEditor.EventOutLbl4.Visible = True

                ProfileEditor.EventOutLbl4.Text = SetupInfoTemp.EventText4
            End If

            ' Output 5 follows the same rule with EventText5.
            If SetupInfoTemp.OutButton5 = "Not Used" Then
                ControlMain.EventText5.Visible = False
                ControlMain.EventBtn5.Visible = False
                ProfileEditor.EventCmboBx5.Visible = False
                ProfileEditor.EventOutLbl5.Visible = False
            Else
                ControlMain.EventText5.Visible = True
                ControlMain.EventBtn5.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx5.Visible = True
                DataLogSetup.EventOutCkBx5.Text = SetupInfoTemp.EventText5.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx5.Visible = True
                ProfileEditor.EventOutLbl5.Visible = True
                ProfileEditor.EventOutLbl5.Text = SetupInfoTemp.EventText5
            End If

            ' Output 6 follows the same rule with EventText6.
            If SetupInfoTemp.OutButton6 = "Not Used" Then
                ControlMain.EventText6.Visible = False
                ControlMain.EventBtn6.Visible = False
                ProfileEditor.EventCmboBx6.Visible = False
                ProfileEditor.EventOutLbl6.Visible = False
            Else

                ControlMain.EventText6.Visible = True
                ControlMain.EventBtn6.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx6.Visible = True
                DataLogSetup.EventOutCkBx6.Text = SetupInfoTemp.EventText6.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx6.Visible = True
                ProfileEditor.EventOutLbl6.Visible = True
                ProfileEditor.EventOutLbl6.Text = SetupInfoTemp.EventText6
            End If

            ' Output 7 follows the same rule with EventText7.
            If SetupInfoTemp.OutButton7 = "Not Used" Then

                ControlMain.EventText7.Visible = False
                ControlMain.EventBtn7.Visible = False
                ProfileEditor.EventCmboBx7.Visible = False
                ProfileEditor.EventOutLbl7.Visible = False
            Else
                ControlMain.EventText7.Visible = True
                ControlMain.EventBtn7.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx7.Visible = True
                DataLogSetup.EventOutCkBx7.Text = SetupInfoTemp.EventText7.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx7.Visible = True

                ProfileEditor.EventOutLbl7.Visible = True
                ProfileEditor.EventOutLbl7.Text = SetupInfoTemp.EventText7
            End If
            ' Output 8 follows the same rule with EventText8.
            If SetupInfoTemp.OutButton8 = "Not Used" Then
                ControlMain.EventText8.Visible = False
                ControlMain.EventBtn8.Visible = False
                ProfileEditor.EventCmboBx8.Visible = False
                ProfileEditor.EventOutLbl8.Visible = False
            Else
                ControlMain.EventText8.Visible = True
                ControlMain.EventBtn8.Visible = True
                DataLogSetup.EventGrpBx.Visible = True
                DataLogSetup.EventOutCkBx8.Visible = True
                DataLogSetup.EventOutCkBx8.Text = SetupInfoTemp.EventText8.ToString.Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
                ProfileEditor.EventCmboBx8.Visible = True
                ProfileEditor.EventOutLbl8.Visible = True
                ProfileEditor.EventOutLbl8.Text = SetupInfoTemp.EventText8

            End If
            ' The main form's event group is hidden only when all eight outputs are "Not Used"; a
            ' single used output keeps it visible.
            If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And SetupInfoTemp.OutButton3 = "Not Used" And SetupInfoTemp.OutButton4 = "Not Used" And SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Then
                ControlMain.EventGrpBx.Visible = False
            Else
                ControlMain.EventGrpBx.Visible = True
            End If

            ' Line feeds in the alarm text become spaces. The alarm form copies the main label at
            ' this point, so it keeps this text even when a used alarm later renames the main
            ' label to AlarmName1.
            ControlMain.AlarmLbl1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ")
            Alarm1.AlarmLabel1.Text = ControlMain.AlarmLbl1.Text

            ControlMain.AlarmLbl2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ")
            Alarm1.AlarmLabel2.Text = ControlMain.AlarmLbl2.Text

            'LOGGING

            DataLogSetup.AlarmGrpBx1.Visible = False
            ' Data-log alarm groups 3 and 4 are always hidden here. Groups 1 and 2 are shown again
            ' below only for alarms in use.
            DataLogSetup.AlarmGrpBx2.Visible = False
            DataLogSetup.AlarmGrpBx3.Visible = False
            DataLogSetup.AlarmGrpBx4.Visible = False

            ' Each checkbox caption puts the alarm text on the first line and its role on a second
            ' line via vbLf. For example, an AlarmText1 of "High Temp" gives "High Temp" over
            ' "Status".
            DataLogSetup.AlarmStatCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + "Status"
            DataLogSetup.AlarmStatCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + "Status"
            DataLogSetup.AlarmHighCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " High SP"
            DataLogSetup.AlarmLowCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " Low SP"
            DataLogSetup.AlarmHighCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " High SP"
            DataLogSetup.AlarmLowCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " Low SP"

            ' A "Not Used" alarm hides its main-form label and status, its alarm-form group and
            ' its three log checkboxes. Any other value shows them and renames the main label from
            ' AlarmName1.
            If SetupInfoTemp.AlarmButton1 = "Not Used" Then
                ControlMain.AlarmLbl1.Visible = False
                ControlMain.AlarmStatus1.Visible = False
                Alarm1.AlarmGrpBx1.Visible = False
                DataLogSetup.AlarmHighCkBx1.Visible = False
                DataLogSetup.AlarmLowCkBx1.Visible = False
                DataLogSetup.AlarmStatCkBx1.Visible = False
            Else
                ControlMain.AlarmLbl1.Visible = True
                ControlMain.AlarmLbl1.Text = SetupInfoTemp.AlarmName1
                ControlMain.AlarmStatus1.Visible = True
                Alarm1.AlarmGrpBx1.Visible = True
                DataLogSetup.AlarmHighCkBx1.Visible = True
                DataLogSetup.AlarmLowCkBx1.Visible = True
                DataLogSetup.AlarmStatCkBx1.Visible = True
                DataLogSetup.AlarmGrpBx1.Visible = True
            End If
            ' Alarm 2 follows the same rule with AlarmName2 and the second set of widgets.
            If SetupInfoTemp.AlarmButton2 = "Not Used" Then
                ControlMain.AlarmLbl2.Visible = False
                ControlMain.AlarmStatus2.Visible = False
                Alarm1.AlarmGrpBx2.Visible = False

                DataLogSetup.AlarmHighCkBx2.Visible = False
                DataLogSetup.AlarmLowCkBx2.Visible = False
                DataLogSetup.AlarmStatCkBx2.Visible = False
            Else
                ControlMain.AlarmLbl2.Visible = True
                ControlMain.AlarmLbl2.Text = SetupInfoTemp.AlarmName2

                ControlMain.AlarmStatus2.Visible = True
                Alarm1.AlarmGrpBx2.Visible = True
                DataLogSetup.AlarmHighCkBx2.Visible = True
                DataLogSetup.AlarmLowCkBx2.Visible = True
                DataLogSetup.AlarmStatCkBx2.Visible = True
                DataLogSetup.AlarmGrpBx2.Visible = True
            End If
            ' The main alarm group shows when at least one of the two alarms is in use.
            If SetupInfoTemp.AlarmButton1 = "Not Used" And SetupInfoTemp.AlarmButton2 = "Not Used" Then
                ControlMain.AlarmGrpBx.Visible = False
            Else
                ControlMain.AlarmGrpBx.Visible = True
            End If

            ' Each band series is drawn only when its band checkbox and the matching pen are both
            ' ticked: pen 17 gates the loop-1 bands and pen 24 the loop-2 bands.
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

            ' When both alarms are off, both alarm menu items are hidden. When either is used, the
            ' first menu item and the AlarmState column of the startup grid are shown, and the
            ' second menu item is left as it was.
            If SetupInfoTemp.AlarmButton1 = "Not Used" And SetupInfoTemp.AlarmButton2 = "Not Used" Then
                ControlMain.AlarmGrpBx.Visible = False
                ControlMain.Alarms14MenuItem.Visible = False
                ControlMain.Alarms58MenuItem.Visible = False
            Else
                ControlMain.AlarmGrpBx.Visible = True
                ControlMain.Alarms14MenuItem.Visible = True
                MainStartup.DataGridView1.Columns.Item("AlarmState").Visible = True
            End If


            ' The whole chart is disabled only when all 24 pens and all four band checkboxes are
            ' off; a single ticked box keeps it enabled.
            If SetupInfoTemp.PenCkBx1 = False And SetupInfoTemp.PenCkBx2 = False And SetupInfoTemp.PenCkBx3 = False And SetupInfoTemp.PenCkBx4 = False And SetupInfoTemp.PenCkBx5 = False And SetupInfoTemp.PenCkBx6 = False And SetupInfoTemp.PenCkBx7 = False And SetupInfoTemp.PenCkBx8 = False And SetupInfoTemp.PenCkBx9 = False And SetupInfoTemp.PenCkBx10 = False And SetupInfoTemp.PenCkBx11 = False And SetupInfoTemp.PenCkBx12 = False And SetupInfoTemp.PenCkBx13 = False And SetupInfoTemp.PenCkBx14 = False And SetupInfoTemp.PenCkBx15 = False And SetupInfoTemp.PenCkBx16 = False And SetupInfoTemp.PenCkBx17 = False And SetupInfoTemp.PenCkBx18 = False And SetupInfoTemp.PenCkBx19 = False And SetupInfoTemp.PenCkBx20 = False And SetupInfoTemp.PenCkBx21 = False And SetupInfoTemp.PenCkBx22 = False And SetupInfoTemp.PenCkBx23 = False And SetupInfoTemp.BandHighCkBx = False And SetupInfoTemp.BandLowCkBx = False And SetupInfoTemp.PenCkBx24 = False And SetupInfoTemp.BandHighCkBx2 = False And SetupInfoTemp.BandLowCkBx2 = False Then
                ControlMain.Chart1.Enabled = False
            Else
                ControlMain.Chart1.Enabled = True
            End If

            ' The tolerance alarm flags mirror the band checkboxes directly, without the pen
            ' checks used for drawing the bands.
            ControlMain.HighToleranceAlarm1 = SetupInfoTemp.BandHighCkBx
            ControlMain.HighToleranceAlarm2 = SetupInfoTemp.BandHighCkBx2

            ControlMain.LowToleranceAlarm1 = SetupInfoTemp.BandLowCkBx
            ControlMain.LowToleranceAlarm2 = SetupInfoTemp.BandLowCkBx2

            ' Legend names for the three zone series come straight from the zone names, whether or
            ' not each zone is switched on.
            ControlMain.Chart1.Series("Zone 1").LegendText = SetupInfoTemp.ZoneName1
            ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.ZoneName2
            ControlMain.Chart1.Series("Zone 3").LegendText = SetupInfoTemp.ZoneName3
            'set digiital input stuff

            DigitalOK = True
            ' Each enabled digital input n gets two writes: 10 to register 1058 + 2n, then 1 to
            ' register 1059 + 2n. Input 1 uses 1060 and 1061, and input 4 uses 1066 and 1067.
            ' Completion is checked through WaitFor.F4CommOK instead of the inline polling loop,
            ' and a failed write does not stop the remaining ones.
            If SetupInfoTemp.DigitalInUsed1 = True Then
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1060, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 10
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If

                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1061, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If

            End If


            ' Input 2 uses registers 1062 and 1063.
            If SetupInfoTemp.DigitalInUsed2 = True Then
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1062, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 10
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If

                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1063, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If
            End If

            ' Input 3 uses registers 1064 and 1065.
            If SetupInfoTemp.DigitalInUsed3 = True Then
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1064, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 10
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If

                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1065, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If
            End If

            ' Input 4 uses registers 1066 and 1067.
            If SetupInfoTemp.DigitalInUsed4 = True Then
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1066, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 10
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If

                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1067, 1, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) <> True Then
                    DigitalOK = False
                End If
            End If
            ' One message reports that at least one of the digital input writes failed, without
            ' saying which.
            If DigitalOK = False Then
                MessageBox.Show("Communication Error trying to set digital input as Wait for Event")
            End If
            ' The analog inputs menu is hidden for every setup applied here.
            ControlMain.AnalogInputsMenuItem.Visible = False
            SetupInfoTemp.ProfileUnits1 = SetupInfoTemp.Unit1 'send these to the F4
            SetupInfoTemp.ProfileUnits2 = SetupInfoTemp.Unit2


        End If
    End Sub

End Class
