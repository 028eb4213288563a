''' <summary>
''' Startup routine that loads all controller settings through the Modbus control passed in. It
''' keeps no state of its own; results land in ControlMain and in the control's slots.
''' </summary>
Public Class PMReadAll
    ''' <summary>
    ''' Defines every periodic Modbus read for the unit at SetupInfoTemp.NetworkAddr, then makes up
    ''' to three one-shot reads on slot 0 to set ControlMain.Units0 and ControlMain.Units. After
    ''' that it enables polling for the slots the setup selects. The one-shot reads block the caller
    ''' until each finishes or the loop limit is reached.
    ''' </summary>
    Public Shared Sub Parameters(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)
        ' Any exception ends the routine with a message. Slots already defined or enabled before
        ' the failure stay as they are, and later steps are skipped.
        Try
            ' NetAddr is the only unit address this routine uses: every periodic read and all
            ' three one-shot reads on slot 0 go to it. CInt rounds a fractional value to the
            ' nearest even whole number, so 2.5 gives 2 and 3.5 gives 4, and that unit is then
            ' addressed with no message.
            Dim NetAddr As Integer
            ' A NetworkAddr that CInt cannot convert throws before any read is defined. The Catch
            ' below then shows it and nothing is scheduled.
            NetAddr = CInt(SetupInfoTemp.NetworkAddr)
            ' ***************************************************************************** setup ControlMain.ZoneTempAddr1  *****************************************************
            ComPort.ReadHoldingRegisters(1, NetAddr, ControlMain.ZoneTempAddr1, 2, MainStartup.UpdateRate1)
            ' The first argument of every ReadHoldingRegisters call is a slot number. The
            ' UpdateEnable calls further down refer to these same numbers. Renumbering a read
            ' means changing every UpdateEnable that uses its slot, including those in the
            ' zone-loop tables. The reads in this block are only defined here; a slot is polled
            ' only after UpdateEnable is called for it.
            ComPort.ReadHoldingRegisters(2, NetAddr, ControlMain.ZoneTempAddr2, 2, MainStartup.UpdateRate1)
            ' Zones 1 to 3 read two registers each from their own temperature address. Zones 4 to
            ' 8 carry on at slot 113 with the same two-register length, not at slot 4.
            ComPort.ReadHoldingRegisters(3, NetAddr, ControlMain.ZoneTempAddr3, 2, MainStartup.UpdateRate1)
            ' Slots 4 and 5 read four registers each, twice the length of a zone temperature read.
            ' Neither slot is defined again later, so this four-register length is the one that
            ' gets polled.
            ComPort.ReadHoldingRegisters(4, NetAddr, ControlMain.TargetSetpointAddr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(5, NetAddr, ControlMain.CurrentSetpointAddr, 4, MainStartup.UpdateRate1)
            ' Slot 16 reads one register of limit status. It is enabled under the same
            ' LimitButton1 test as slots 31 to 33, so the four first-limit slots are either all
            ' polled or none is.
            ComPort.ReadHoldingRegisters(16, NetAddr, ControlMain.LimitStatusAddr, 1, MainStartup.UpdateRate1)
            ' This routine calls UpdateEnable for none of slots 17, 18, 20, 21, 22 and 24, so
            ' those reads are defined but not polled by anything done here. Slot 17 reads ten
            ' registers and slot 18 twelve, each from its first profile address.
            ComPort.ReadHoldingRegisters(17, NetAddr, ControlMain.ProfileRateAddr1, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(18, NetAddr, ControlMain.ProfileTimeAddr1, 12, MainStartup.UpdateRate1)
            ' Slot 19, like slot 23 below, reads one cool power register. Both are enabled on
            ' nonzero channels only, so on channel 0 this routine polls neither.
            ComPort.ReadHoldingRegisters(19, NetAddr, ControlMain.CoolPower1Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(20, NetAddr, ControlMain.ProfileEditNumber, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(21, NetAddr, ControlMain.ActiveProfileAddr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(22, NetAddr, ControlMain.ProfileStepCountAddr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(23, NetAddr, ControlMain.CoolPower2Addr, 1, MainStartup.UpdateRate1)
            ' Slot 24 reads one register at ModbusUnitsAddr. On channel 0 the same address is also
            ' read once through slot 0 after the units checks, and that reading replaces Units0.
            ComPort.ReadHoldingRegisters(24, NetAddr, ControlMain.ModbusUnitsAddr, 1, MainStartup.UpdateRate1)
            ' Setpoint slots 25 and 26 read two registers each, and mode slots 27 and 28 read one
            ' each. The channel 0 zone table enables 25 and 27 for loop 1 choices and 26 and 28
            ' for loop 2 choices. Loops 3 and 4 use slots 109 to 112 instead.
            ComPort.ReadHoldingRegisters(25, NetAddr, ControlMain.SetPoint1Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(26, NetAddr, ControlMain.SetPoint2Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(27, NetAddr, ControlMain.Mode1Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(28, NetAddr, ControlMain.Mode2Addr, 1, MainStartup.UpdateRate1)
            ' Slots 29 and 30 read ten heat power registers here. Channel 0 keeps this length, so
            ' the length polled depends on F4ChannelNumber: ten registers on channel 0 and one on
            ' any other channel.
            ComPort.ReadHoldingRegisters(29, NetAddr, ControlMain.HeatPower1Addr, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(30, NetAddr, ControlMain.HeatPower2Addr, 10, MainStartup.UpdateRate1)
            ' Limit temperature slots 31 to 33 read two registers each, from the live, high and
            ' low limit addresses. The second limit repeats this layout at slots 118 to 120.
            ComPort.ReadHoldingRegisters(31, NetAddr, ControlMain.LimitTempAddr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(32, NetAddr, ControlMain.HiLimitTempAddr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(33, NetAddr, ControlMain.LowLimitTempAddr, 2, MainStartup.UpdateRate1)
            ' Event slots 34 to 41 read one register each, in event order, so event N sits in slot
            ' 33 + N. For example, event 8 is slot 41.
            ComPort.ReadHoldingRegisters(34, NetAddr, ControlMain.Event1Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(35, NetAddr, ControlMain.Event2Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(36, NetAddr, ControlMain.Event3Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(37, NetAddr, ControlMain.Event4Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(38, NetAddr, ControlMain.Event5Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(39, NetAddr, ControlMain.Event6Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(40, NetAddr, ControlMain.Event7Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(41, NetAddr, ControlMain.Event8Addr, 1, MainStartup.UpdateRate1)
            ' High alarm slots 42 to 49 read four registers each, one slot per alarm in order.
            ComPort.ReadHoldingRegisters(42, NetAddr, ControlMain.HighAlarm1Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(43, NetAddr, ControlMain.HighAlarm2Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(44, NetAddr, ControlMain.HighAlarm3Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(45, NetAddr, ControlMain.HighAlarm4Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(46, NetAddr, ControlMain.HighAlarm5Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(47, NetAddr, ControlMain.HighAlarm6Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(48, NetAddr, ControlMain.HighAlarm7Addr, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(49, NetAddr, ControlMain.HighAlarm8Addr, 4, MainStartup.UpdateRate1)
            ' Slot 50 is defined with a fixed update rate of 3000, unlike the other slots, which
            ' use MainStartup.UpdateRate1.
            ComPort.ReadHoldingRegisters(50, NetAddr, ControlMain.AlarmStatus3Addr, 1, 3000)
            ' Slots 51 to 55 each read one status register, the same length as slot 50.
            ComPort.ReadHoldingRegisters(51, NetAddr, ControlMain.AlarmStatus4Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(52, NetAddr, ControlMain.AlarmStatus5Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(53, NetAddr, ControlMain.AlarmStatus6Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(54, NetAddr, ControlMain.AlarmStatus7Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(55, NetAddr, ControlMain.AlarmStatus8Addr, 1, MainStartup.UpdateRate1)
            ' Profile name slots 56 to 68 read 100 registers each, while slot 69 and slots 73 to
            ' 87 read 20. This routine enables none of these name slots.
            ComPort.ReadHoldingRegisters(56, NetAddr, ControlMain.ProfileNameAddr1, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(57, NetAddr, ControlMain.ProfileNameAddr2, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(58, NetAddr, ControlMain.ProfileNameAddr3, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(59, NetAddr, ControlMain.ProfileNameAddr4, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(60, NetAddr, ControlMain.ProfileNameAddr5, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(61, NetAddr, ControlMain.ProfileNameAddr6, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(62, NetAddr, ControlMain.ProfileNameAddr7, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(63, NetAddr, ControlMain.ProfileNameAddr8, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(64, NetAddr, ControlMain.ProfileNameAddr9, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(65, NetAddr, ControlMain.ProfileNameAddr10, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(66, NetAddr, ControlMain.ProfileNameAddr11, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(67, NetAddr, ControlMain.ProfileNameAddr12, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(68, NetAddr, ControlMain.ProfileNameAddr13, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(69, NetAddr, ControlMain.ProfileNameAddr14, 20, MainStartup.UpdateRate1)
            ' Slots 70 to 72 read 18 registers each, and this routine enables none of them.
            ComPort.ReadHoldingRegisters(70, NetAddr, ControlMain.CascadeHeatPwrAddr1, 18, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(71, NetAddr, ControlMain.CascadeHeatPwrAddr2, 18, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(72, NetAddr, ControlMain.CascadeHeatPwrAddr2, 18, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(73, NetAddr, ControlMain.ProfileNameAddr18, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(74, NetAddr, ControlMain.ProfileNameAddr19, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(75, NetAddr, ControlMain.ProfileNameAddr20, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(76, NetAddr, ControlMain.ProfileNameAddr21, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(77, NetAddr, ControlMain.ProfileNameAddr22, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(78, NetAddr, ControlMain.ProfileNameAddr23, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(79, NetAddr, ControlMain.ProfileNameAddr24, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(80, NetAddr, ControlMain.ProfileNameAddr25, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(81, NetAddr, ControlMain.ProfileNameAddr26, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(82, NetAddr, ControlMain.ProfileNameAddr27, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(83, NetAddr, ControlMain.ProfileNameAddr28, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(84, NetAddr, ControlMain.ProfileNameAddr29, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(85, NetAddr, ControlMain.ProfileNameAddr30, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(86, NetAddr, ControlMain.ProfileNameAddr31, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(87, NetAddr, ControlMain.ProfileNameAddr32, 20, MainStartup.UpdateRate1)
            ' Ramp action slots 88 to 91 read one register each, one per loop. The zone table
            ' enables 88 for loop 1 choices, 89 for loop 2 choices, 90 for case 2 and 91 for case
            ' 3.
            ComPort.ReadHoldingRegisters(88, NetAddr, ControlMain.RampActionAddr1, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(89, NetAddr, ControlMain.RampActionAddr2, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(90, NetAddr, ControlMain.RampActionAddr3, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(91, NetAddr, ControlMain.RampActionAddr4, 1, MainStartup.UpdateRate1)
            ' Current setpoint slots 92 to 95 read two registers each. They follow the same
            ' per-loop order as the ramp action slots, so loop N uses slot 91 + N in the channel 0
            ' zone table.
            ComPort.ReadHoldingRegisters(92, NetAddr, ControlMain.CurrentSP1Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(93, NetAddr, ControlMain.CurrentSP2Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(94, NetAddr, ControlMain.CurrentSP3Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(95, NetAddr, ControlMain.CurrentSP4Addr, 2, MainStartup.UpdateRate1)
            ' Slot 96 takes UnitsAddr as it stands on entry, because the assignment of 1328 or 901
            ' comes after this line. The one-shot units read below uses the new address, but slot
            ' 96 keeps the entry one. Moving this line below that assignment would change what
            ' slot 96 reads.
            ComPort.ReadHoldingRegisters(96, NetAddr, ControlMain.UnitsAddr, 1, MainStartup.UpdateRate1)
            ' A Var9Type of exactly "Digital" reads one register. Any other value, including an
            ' empty one, reads two. Var10Type to Var12Type follow the same rule for slots 99 to
            ' 101.
            If SetupInfoTemp.Var9Type = "Digital" Then
                ' Slots 98 to 101 are defined in either branch, and this routine enables none of
                ' them. Both branches use the same start address; only the register count differs.
                ComPort.ReadHoldingRegisters(98, NetAddr, ControlMain.VarAddr9, 1, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(98, NetAddr, ControlMain.VarAddr9, 2, MainStartup.UpdateRate1)
            End If
            If SetupInfoTemp.Var10Type = "Digital" Then
                ComPort.ReadHoldingRegisters(99, NetAddr, ControlMain.VarAddr10, 1, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(99, NetAddr, ControlMain.VarAddr10, 2, MainStartup.UpdateRate1)
            End If
            If SetupInfoTemp.Var11Type = "Digital" Then
                ComPort.ReadHoldingRegisters(100, NetAddr, ControlMain.VarAddr11, 1, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(100, NetAddr, ControlMain.VarAddr11, 2, MainStartup.UpdateRate1)
            End If
            If SetupInfoTemp.Var12Type = "Digital" Then
                ComPort.ReadHoldingRegisters(101, NetAddr, ControlMain.VarAddr12, 1, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(101, NetAddr, ControlMain.VarAddr12, 2, MainStartup.UpdateRate1)
            End If
            ' Heat power slots 107 and 108 read ten registers each for loops 3 and 4. Unlike slots
            ' 29 and 30 they are never defined again, so whenever the zone table enables them they
            ' poll all ten registers.
            ComPort.ReadHoldingRegisters(107, NetAddr, ControlMain.HeatPower3Addr, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(108, NetAddr, ControlMain.HeatPower4Addr, 10, MainStartup.UpdateRate1)
            ' Loops 3 and 4 take setpoint slots 109 and 110 and mode slots 111 and 112, in the
            ' same pattern as slots 25 to 28 for loops 1 and 2. The channel 0 zone table uses them
            ' in cases 2 and 3.
            ComPort.ReadHoldingRegisters(109, NetAddr, ControlMain.SetPoint3Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(110, NetAddr, ControlMain.SetPoint4Addr, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(111, NetAddr, ControlMain.Mode3Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(112, NetAddr, ControlMain.Mode4Addr, 1, MainStartup.UpdateRate1)
            ' Zones 4 to 8 read two registers each, the same length as zones 1 to 3.
            ComPort.ReadHoldingRegisters(113, NetAddr, ControlMain.ZoneTempAddr4, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(114, NetAddr, ControlMain.ZoneTempAddr5, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(115, NetAddr, ControlMain.ZoneTempAddr6, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(116, NetAddr, ControlMain.ZoneTempAddr7, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(117, NetAddr, ControlMain.ZoneTempAddr8, 2, MainStartup.UpdateRate1)
            ' The second limit uses the same lengths as the first: two registers for each
            ' temperature and one for status.
            ComPort.ReadHoldingRegisters(118, NetAddr, ControlMain.LimitTempAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(119, NetAddr, ControlMain.HiLimitTempAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(120, NetAddr, ControlMain.LowLimitTempAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(121, NetAddr, ControlMain.LimitStatusAddr2, 1, MainStartup.UpdateRate1)
            ' Slots 122 to 125 read 14 registers each, one slot per loop. On channel 0 the zone
            ' table enables them with this length for cases 0 to 3. On nonzero channels slots 122
            ' and 123 are defined again from other addresses, while 124 and 125 keep this
            ' definition and are not enabled.
            ComPort.ReadHoldingRegisters(122, NetAddr, ControlMain.IntAddr1, 14, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(123, NetAddr, ControlMain.IntAddr2, 14, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(124, NetAddr, ControlMain.IntAddr3, 14, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(125, NetAddr, ControlMain.IntAddr4, 14, MainStartup.UpdateRate1)
            ' Cascade slots 126 and 127 read eight registers each. They are the cascade controller
            ' slots the zone tables enable, on channel 0 and on nonzero channels alike.
            ComPort.ReadHoldingRegisters(126, NetAddr, ControlMain.CascadeInnerCtrAddr1, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(127, NetAddr, ControlMain.CascadeOuterCtrAddr1, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(128, NetAddr, ControlMain.CascadeInnerDeadBDAddr1, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(129, NetAddr, ControlMain.CascadeInnerDeadBDAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(130, NetAddr, ControlMain.CascadeInnerCtrAddr2, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(131, NetAddr, ControlMain.CascadeOuterCtrAddr2, 8, MainStartup.UpdateRate1)
            ' Slots 132 to 141 read two registers each: HeatPB for loops 3 and 4, CoolPB for all
            ' four loops and DeadBand for all four loops. Of these, this routine enables only dead
            ' band slots 138, 140 and 141, and only through the zone tables.
            ComPort.ReadHoldingRegisters(132, NetAddr, ControlMain.HeatPBAddr3, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(133, NetAddr, ControlMain.HeatPBAddr4, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(134, NetAddr, ControlMain.CoolPBAddr1, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(135, NetAddr, ControlMain.CoolPBAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(136, NetAddr, ControlMain.CoolPBAddr3, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(137, NetAddr, ControlMain.CoolPBAddr4, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(138, NetAddr, ControlMain.DeadBandAddr1, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(139, NetAddr, ControlMain.DeadBandAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(140, NetAddr, ControlMain.DeadBandAddr3, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(141, NetAddr, ControlMain.DeadBandAddr4, 2, MainStartup.UpdateRate1)
            ' The Auto slots come in groups of four, one per loop. Setpoint slots 142 to 145 read
            ' two registers, and AutoAg slots 146 to 149 and status slots 150 to 153 read one.
            ' This routine enables none of them.
            ComPort.ReadHoldingRegisters(142, NetAddr, ControlMain.AutoSPAddr1, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(143, NetAddr, ControlMain.AutoSPAddr2, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(144, NetAddr, ControlMain.AutoSPAddr3, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(145, NetAddr, ControlMain.AutoSPAddr4, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(146, NetAddr, ControlMain.AutoAgAddr1, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(147, NetAddr, ControlMain.AutoAgAddr2, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(148, NetAddr, ControlMain.AutoAgAddr3, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(149, NetAddr, ControlMain.AutoAgAddr4, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(150, NetAddr, ControlMain.AutoStatusAddr1, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(151, NetAddr, ControlMain.AutoStatusAddr2, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(152, NetAddr, ControlMain.AutoStatusAddr3, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(153, NetAddr, ControlMain.AutoStatusAddr4, 1, MainStartup.UpdateRate1)
            ' Slot 154 reads six registers and is enabled for the loop 1 cascade choices. Its
            ' counterpart, slot 157, is enabled only by zone 1's cases 6 and 7.
            ComPort.ReadHoldingRegisters(154, NetAddr, ControlMain.OuterDeadBandAddr1, 6, MainStartup.UpdateRate1)
            ' CascadeFunction slots 155 and 156 read one register each. Slot 156 is enabled by
            ' zone 1's cases 4 and 5 and by choice 1 of ZoneLoopComboBox1 on nonzero channels.
            ' Slot 155 is not enabled here.
            ComPort.ReadHoldingRegisters(155, NetAddr, ControlMain.CascadeFunctionAddr1, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(156, NetAddr, ControlMain.CascadeFunctionAddr2, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(157, NetAddr, ControlMain.OuterDeadBandAddr2, 6, MainStartup.UpdateRate1)
            ' CascadeControlMode slots 158 and 159 read eight registers each, and OuterDer slots
            ' 160 and 161 read two each. This routine enables none of these four.
            ComPort.ReadHoldingRegisters(158, NetAddr, ControlMain.CascadeControlModeAddr1, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(159, NetAddr, ControlMain.CascadeControlModeAddr2, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(160, NetAddr, ControlMain.OuterDerAddr1, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(161, NetAddr, ControlMain.OuterDerAddr2, 2, MainStartup.UpdateRate1)
            ' Slots 162 and 163 read one register each; of the pair, this routine enables only
            ' slot 162.
            ComPort.ReadHoldingRegisters(162, NetAddr, ControlMain.CascadeSingleSPAddr1, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(163, NetAddr, ControlMain.CascadeSingleSPAddr2, 1, MainStartup.UpdateRate1)
            ' This block is addressed from MainStartup.MonitorTempAddr1, not from ControlMain, and
            ' spans 8 registers.
            ComPort.ReadHoldingRegisters(164, NetAddr, MainStartup.MonitorTempAddr1, 8, MainStartup.UpdateRate1)

            ' ControlMain.UnitsAddr is overwritten here, so code that reads it after this routine
            ' sees the address for the configured channel rather than its value on entry.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' Channel 0 selects address 1328, and every other channel, negative numbers
                ' included, selects 901. Slot 0 below reads one register from whichever address
                ' was chosen.
                ControlMain.UnitsAddr = 1328
            Else
                ControlMain.UnitsAddr = 901
            End If
            ' Slot 0 is the one-shot slot. Each ReadHoldingRegisters(0, ...) defines it again with
            ' new registers, UpdateOnce(0) starts a single transfer, and Register(0, 0) returns
            ' the first register read. This call reads one register from the units address chosen
            ' just above.
            ComPort.ReadHoldingRegisters(0, NetAddr, ControlMain.UnitsAddr, 1, MainStartup.UpdateRate0)
            ' The transfer starts right after slot 0 is defined again, so the busy check in the
            ' wait below refers to this units request.
            ComPort.UpdateOnce(0)

            ' One counter serves all three waits in this routine; it is set back to 0 before the
            ' second and the third.
            Dim count As Integer = 0
            ControlMain.CommError = False
            ' This wait counts loop passes, not time, and blocks the caller the whole while. It
            ' ends when slot 0 stops being busy, CommError turns True, or count reaches
            ' MainStartup.TimeoutCount. Reaching the limit shows the 206 message once and sets
            ' CommError, which also ends the loop.
            Do While ComPort.IsBusy(0) And count < MainStartup.TimeoutCount And ControlMain.CommError = False
                ' Worked example: with TimeoutCount at 500, a read that finishes after 499 passes
                ' leaves count at 499 and shows no message. If the read is still busy, pass 500
                ' brings count to the limit, the 206 message shows and CommError becomes True. A
                ' TimeoutCount of 0 or less means the loop never runs, count stays 0 and the
                ' reading is taken at once.
                count = count + 1
                If count = MainStartup.TimeoutCount Then
                    MessageBox.Show("206-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            ' count stays below the limit whenever the read finished in time, so CommError is
            ' cleared here. CommError is cleared before the wait, so a value left True on entry
            ' does not skip it.
            If count < MainStartup.TimeoutCount Then
                ' After a timeout, count equals TimeoutCount exactly, so this test fails and
                ' CommError stays True for the checks below.
                ControlMain.CommError = False
            End If
            ' When CommError is set, Units0 is not read and keeps whatever value it had before
            ' this call. The checks below then act on that earlier value.
            If ControlMain.CommError = False Then
                ' The value read comes from the units address chosen above: 1328 on channel 0 and
                ' 901 on every other channel.
                ControlMain.Units0 = ComPort.Register(0, 0)
            Else : MessageBox.Show("207-Communication Error")
            End If
            ' For an F4ChannelNumber from 1 to 3, or any negative value, the raw reading becomes a
            ' code. A raw 0 becomes 30 (°F) and any other value becomes 15 (°C); for example, a
            ' raw 1 becomes 15 and °C is shown. Units0 can never stay 0 on these channels, so they
            ' never reach the not-connected message below.
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' For example, channel 2 with a raw reading of 7 ends with Units0 at 15.
                If ControlMain.Units0 = 0 Then
                    ControlMain.Units0 = 30
                Else
                    ControlMain.Units0 = 15
                End If
            End If
            ' A Units0 of 0 is taken to mean there is no connection, and no units text is set.
            ' Only exactly 30 selects °F; every other nonzero value, including raw readings on
            ' channel 0 or channels 4 and up, selects °C.
            If ControlMain.Units0 = 0 Then
                ' Only the Else branch is skipped after this message. The polling setup after the
                ' matching End If still runs, so slots are enabled even when no units were read.
                MsgBox("You Are Not Connected To The PM, Please Check Your IP ControlMain., Connection And or reboot the PM or PC.", MsgBoxStyle.Critical, "Error")
            Else
                If ControlMain.Units0 = 30 Then
                    ' Units is built from Chr(176) followed by one letter, and only the letter
                    ' differs between the two branches.
                    ControlMain.Units = Chr(176) + "F"
                Else
                    ControlMain.Units = Chr(176) + "C"
                End If


                ' Channel 0 reads 20 registers of the current profile and other channels read 10.
                ' The result sits in slot 0 until the next read of slot 0 replaces it.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' Both branches start at CurrentProfileAddr; only the register count depends
                    ' on the channel. The UpdateOnce call after this block starts the transfer for
                    ' whichever length was defined.
                    ComPort.ReadHoldingRegisters(0, NetAddr, ControlMain.CurrentProfileAddr, 20, MainStartup.UpdateRate0)
                Else
                    ComPort.ReadHoldingRegisters(0, NetAddr, ControlMain.CurrentProfileAddr, 10, MainStartup.UpdateRate0)
                End If


                ' This is the same bounded wait as above. The 208 message tells a timeout here
                ' apart from the units read.
                ComPort.UpdateOnce(0)
                ' count starts again at 0, so this wait has its own full budget of TimeoutCount
                ' passes. CommError is not set False before this wait, so the loop runs only while
                ' the value left by the earlier wait is False.
                count = 0
                Do While ComPort.IsBusy(0) And count < MainStartup.TimeoutCount And ControlMain.CommError = False
                    count = count + 1
                    ' As in the first wait, the 208 message shows on the pass where count reaches
                    ' the limit, so it appears once per timeout.
                    If count = MainStartup.TimeoutCount Then
                        MessageBox.Show("208-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                ' The rule is the same as after the first wait: a count below the limit clears
                ' CommError, and a count equal to the limit leaves it True.
                If count < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If

                ' Only channel 0 makes this third one-shot read. The 209 message marks a timeout
                ' at this step.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' On channel 0 this is the next read of slot 0, so it is the one that replaces
                    ' the current profile registers read above.
                    ComPort.ReadHoldingRegisters(0, NetAddr, ControlMain.ModbusUnitsAddr, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    count = 0
                    ' This third wait has the same bounds and the same CommError condition as the
                    ' second.
                    Do While ComPort.IsBusy(0) And count < MainStartup.TimeoutCount And ControlMain.CommError = False
                        count = count + 1
                        If count = MainStartup.TimeoutCount Then
                            MessageBox.Show("209-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If count < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' On channel 0, Units0 is overwritten with the first register read from
                    ' ModbusUnitsAddr. Units was already set from the earlier reading, so this new
                    ' value does not change the °F/°C text within this routine.
                    ControlMain.Units0 = ComPort.Register(0, 0)
                End If
            End If
            ' On any nonzero channel, slots 29, 30, 122 and 123 are defined again before they are
            ' enabled. Slots 29 and 30 drop from 10 registers to 1. Slots 122 and 123 switch from
            ' IntAddr1 and IntAddr2 at 14 registers to HeatPBAddr1 and HeatPBAddr2 at 7. Event
            ' slots 34 to 41 and cool-power slots 19 and 23 are polled only on these channels.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' These enables come after every read definition above. Each slot therefore starts
                ' polling with the definition it was given earlier, except the four slots that are
                ' defined again just below.
                ComPort.UpdateEnable(34)
                ComPort.UpdateEnable(35)
                ComPort.UpdateEnable(36)
                ComPort.UpdateEnable(37)
                ComPort.UpdateEnable(38)
                ComPort.UpdateEnable(39)
                ComPort.UpdateEnable(40)
                ComPort.UpdateEnable(41)
                ComPort.UpdateEnable(19)
                ComPort.UpdateEnable(23)

                ' Each of these four slots is defined again directly before its UpdateEnable.
                ' Polling therefore starts with the shorter definition and not with the ten- or
                ' fourteen-register one set above.
                ComPort.ReadHoldingRegisters(29, NetAddr, ControlMain.HeatPower1Addr, 1, MainStartup.UpdateRate1)
                ComPort.UpdateEnable(29)
                ComPort.ReadHoldingRegisters(30, NetAddr, ControlMain.HeatPower2Addr, 1, MainStartup.UpdateRate1)
                ComPort.UpdateEnable(30)

                ' HeatPBAddr1 and HeatPBAddr2 are read only here, at seven registers each and only
                ' on nonzero channels. The HeatPB addresses for loops 3 and 4 are read at two
                ' registers through slots 132 and 133.
                ComPort.ReadHoldingRegisters(122, NetAddr, ControlMain.HeatPBAddr1, 7, MainStartup.UpdateRate1)
                ComPort.UpdateEnable(122)
                ComPort.ReadHoldingRegisters(123, NetAddr, ControlMain.HeatPBAddr2, 7, MainStartup.UpdateRate1)
                ComPort.UpdateEnable(123)
            End If
            ' A LimitButton1 of exactly "YES" polls limit temperature slots 31 to 33. Its status
            ' slot 16 is enabled further down under the same test.
            If SetupInfoTemp.LimitButton1 = "YES" Then
                ComPort.UpdateEnable(31)
                ComPort.UpdateEnable(32)
                ComPort.UpdateEnable(33)
            End If
            ' A LimitButton2 of exactly "YES" polls the second limit's temperature slots 118 to
            ' 120. Its status slot 121 is enabled further down.
            If SetupInfoTemp.LimitButton2 = "YES" Then
                ComPort.UpdateEnable(118)
                ComPort.UpdateEnable(119)
                ComPort.UpdateEnable(120)
            End If
            If SetupInfoTemp.LimitButton2 = "YES" Then
                ComPort.UpdateEnable(118)
                ComPort.UpdateEnable(119)
                ComPort.UpdateEnable(120)
            End If
            ' Zones 1 to 3 map to slots 1 to 3.
            If SetupInfoTemp.ZoneButton1 = "YES" Then
                ' The zone temperature enables run on every channel. On channel 0 the same
                ' ZoneButton values also drive the zone loop table further down.
                ComPort.UpdateEnable(1)
            End If
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                ComPort.UpdateEnable(2)
            End If
            If SetupInfoTemp.ZoneButton3 = "YES" Then
                ComPort.UpdateEnable(3)
            End If
            ' Zones 4 to 8 map to slots 113 to 117, not to consecutive numbers after 3.
            If SetupInfoTemp.ZoneButton4 = "YES" Then
                ComPort.UpdateEnable(113)
            End If
            If SetupInfoTemp.ZoneButton5 = "YES" Then
                ComPort.UpdateEnable(114)
            End If
            If SetupInfoTemp.ZoneButton6 = "YES" Then
                ComPort.UpdateEnable(115)
            End If
            If SetupInfoTemp.ZoneButton7 = "YES" Then
                ComPort.UpdateEnable(116)
            End If
            If SetupInfoTemp.ZoneButton8 = "YES" Then
                ComPort.UpdateEnable(117)
            End If
            If SetupInfoTemp.LimitButton1 = "YES" Then
                ComPort.UpdateEnable(16)
            End If
            If SetupInfoTemp.LimitButton2 = "YES" Then
                ComPort.UpdateEnable(121)
            End If
            ' Alarm slots 42 and 43 are always polled. Alarms 3 to 8 are polled only when their
            ' AlarmButton is exactly "Used".
            ComPort.UpdateEnable(42)
            ComPort.UpdateEnable(43)
            ' Each alarm N from 3 to 8 enables two slots: its status slot 47 + N and its
            ' high-alarm slot 41 + N. For example, alarm 3 enables 50 and 44.
            If SetupInfoTemp.AlarmButton3 = "Used" Then
                ComPort.UpdateEnable(50)
                ComPort.UpdateEnable(44)
            End If
            If SetupInfoTemp.AlarmButton4 = "Used" Then
                ComPort.UpdateEnable(51)
                ComPort.UpdateEnable(45)
            End If
            If SetupInfoTemp.AlarmButton5 = "Used" Then
                ComPort.UpdateEnable(52)
                ComPort.UpdateEnable(46)
            End If
            If SetupInfoTemp.AlarmButton6 = "Used" Then
                ComPort.UpdateEnable(53)
                ComPort.UpdateEnable(47)
            End If
            If SetupInfoTemp.AlarmButton7 = "Used" Then
                ComPort.UpdateEnable(54)
                ComPort.UpdateEnable(48)
            End If
            If SetupInfoTemp.AlarmButton8 = "Used" Then
                ComPort.UpdateEnable(55)
                ComPort.UpdateEnable(49)
            End If
            ' The target setpoint, current setpoint and cascade single-setpoint slots are polled
            ' on every channel, whatever the setup choices.
            ComPort.UpdateEnable(4)
            ComPort.UpdateEnable(5)
            ComPort.UpdateEnable(162)

            ' On channel 0, each zone marked "YES" enables the slots of the loop chosen in its
            ' ZoneLoopComboBox. Several zones can pick the same loop, and the same slots are then
            ' enabled more than once.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' On channel 0, a zone marked "YES" ends up with both its temperature slot,
                ' enabled above, and the loop slots chosen here. What gets polled is the union
                ' over all zones. For example, zone 1 on choice 2 and zone 2 on choice 3, both
                ' "YES", together enable the loop 3 and the loop 4 slots.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' A combo value of 8 skips the zone. Values outside 0 to 7 match no Case and
                    ' also enable nothing.
                    If SetupInfoTemp.ZoneLoopComboBox1 <> 8 Then
                        ' Cases 0 to 3 select loops 1 to 4. Each enables the loop's heat power,
                        ' setpoint, mode, current setpoint, ramp action and 14-register block, for
                        ' example slots 29, 25, 27, 92, 122 and 88 for case 0. Cases 2 and 3 also
                        ' enable dead band slots 140 and 141. Cases 4 and 5 add cascade slots 126,
                        ' 127 and 154 to loop 1. Cases 6 and 7 add cascade slots 126 and 127 to
                        ' loop 2. For zone 1 only, case 4 also enables 156 and 138, case 5 enables
                        ' 156, and cases 6 and 7 enable 157.
                        Select Case SetupInfoTemp.ZoneLoopComboBox1
                            ' Case 0 runs only on channel 0, where slots 29 and 122 keep their
                            ' ten- and fourteen-register definitions from the top of the routine.
                            Case 0
                                ComPort.UpdateEnable(29)
                                ComPort.UpdateEnable(25)
                                ComPort.UpdateEnable(27)
                                ComPort.Update()
                                ComPort.UpdateEnable(92)
                                ComPort.UpdateEnable(122)
                                ComPort.UpdateEnable(88)
        ' Loop 2 follows case 0 with each slot moved to its loop 2 counterpart: 30 for 29, 26 for
        ' 25, 28 for 27, 93 for 92, 123 for 122 and 89 for 88.
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        ' Loop 3 draws on the later slot range: heat power 107, setpoint 109, mode 111, current
        ' setpoint 94, the 14-register block 124 and ramp action 90.
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        ' Case 3 is case 2 moved up by one slot throughout, for example heat power 108 instead of
        ' 107 and dead band 141 instead of 140.
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
                            ' Case 4 keeps the loop 1 slots of case 0 except the 14-register slot
                            ' 122, which it replaces with the cascade slots.
                            Case 4
                                ComPort.UpdateEnable(29)
                                ComPort.UpdateEnable(25)
                                ComPort.UpdateEnable(27)
                                ComPort.UpdateEnable(92)
                                ComPort.UpdateEnable(126)
                                ComPort.UpdateEnable(127)
                                ComPort.UpdateEnable(154)
                                ComPort.UpdateEnable(156)
                                ComPort.UpdateEnable(138)
                                ComPort.UpdateEnable(88)
        ' Case 5 differs from case 4 only in leaving out dead band slot 138.
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(156)
            ComPort.UpdateEnable(88)
        ' Cases 6 and 7 enable exactly the same slots, so for zone 1 the two choices poll the same
        ' way.
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(157)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(157)
            ComPort.UpdateEnable(89)
                        End Select
                    End If
                End If

                ' Zones 2 to 8 use the same table as zone 1, except that their cascade cases
                ' enable only 126, 127 and, for cases 4 and 5, 154.
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ' Zone 2 reads ZoneLoopComboBox2 through the same table shape. As for zone 1,
                    ' a value of 8, or one outside 0 to 7, enables nothing for this zone.
                    If SetupInfoTemp.ZoneLoopComboBox2 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox2
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        ' For zones 2 to 8, cases 4 and 5 enable the same eight slots, and cases 6 and 7 the same
        ' seven. Each pair therefore polls the same way.
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If
                ' Zone 3 repeats the zone 2 table with ZoneLoopComboBox3. A change to one of these
                ' tables has to be made in all seven copies, from zone 2 to zone 8, to keep them
                ' alike.
                If SetupInfoTemp.ZoneButton3 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox3 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox3
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If
                ' Zone 4 is the first zone whose temperature slot lies outside 1 to 3 (slot 113),
                ' but its loop table is the same as for zones 2 and 3.
                If SetupInfoTemp.ZoneButton4 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox4 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox4
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If

                ' Zone 5 uses ZoneLoopComboBox5 with the same table; its temperature slot is 114.
                If SetupInfoTemp.ZoneButton5 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox5 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox5
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If
                ' Zone 6 uses ZoneLoopComboBox6 with the same table; its temperature slot is 115.
                If SetupInfoTemp.ZoneButton6 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox6 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox6
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If
                ' Zone 7 uses ZoneLoopComboBox7 with the same table; its temperature slot is 116.
                If SetupInfoTemp.ZoneButton7 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox7 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox7
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If
                End If
                ' Zone 8 uses ZoneLoopComboBox8 and is the last table. After it the channel 0
                ' branch ends, and nothing else is enabled on that channel.
                If SetupInfoTemp.ZoneButton8 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox8 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox8
        Case 0
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(122)
            ComPort.UpdateEnable(88)
        Case 1
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(123)
            ComPort.UpdateEnable(89)
        Case 2
            ComPort.UpdateEnable(107)
            ComPort.UpdateEnable(109)
            ComPort.UpdateEnable(111)
            ComPort.UpdateEnable(94)
            ComPort.UpdateEnable(124)
            ComPort.UpdateEnable(140)
            ComPort.UpdateEnable(90)
        Case 3
            ComPort.UpdateEnable(108)
            ComPort.UpdateEnable(110)
            ComPort.UpdateEnable(112)
            ComPort.UpdateEnable(95)
            ComPort.UpdateEnable(125)
            ComPort.UpdateEnable(141)
            ComPort.UpdateEnable(91)
        Case 4
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 5
            ComPort.UpdateEnable(29)
            ComPort.UpdateEnable(25)
            ComPort.UpdateEnable(27)
            ComPort.UpdateEnable(92)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(154)
            ComPort.UpdateEnable(88)
        Case 6
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
        Case 7
            ComPort.UpdateEnable(30)
            ComPort.UpdateEnable(26)
            ComPort.UpdateEnable(28)
            ComPort.UpdateEnable(93)
            ComPort.UpdateEnable(126)
            ComPort.UpdateEnable(127)
            ComPort.UpdateEnable(89)
                        End Select

                    End If

                End If
            Else
                ' On nonzero channels only combo boxes 1 to 3 are read. The ZoneButton settings
                ' and the value 8 are not checked here. Values the Select lists do not name enable
                ' nothing.
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    ' This branch runs only on nonzero channels. Slot 29 therefore polls the
                    ' single register of HeatPower1Addr, and slot 122 polls seven registers from
                    ' HeatPBAddr1, as defined again above.
                    Case 0
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(122)
                    ' Choice 1 swaps slot 122 for cascade slots 126, 127 and 154 and
                    ' CascadeFunction slot 156, and keeps heat power 29 and setpoint 25.
                    Case 1
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(156)
                    ' Choice 2 polls only the loop 1 setpoint; heat power and the other loop 1
                    ' slots are left off.
                    Case 2
                        ComPort.UpdateEnable(25)
                End Select

                ' Combo box 2 choice 0 enables loop 2 heat power, setpoint and 14-register block.
                ' Choice 1 enables only setpoint slot 26.
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ' Slot 123 here is the seven-register HeatPBAddr2 read that was set up for
                        ' nonzero channels.
                        ComPort.UpdateEnable(123)
                    Case 1
                        ComPort.UpdateEnable(26)
                End Select

                ' Combo box 3 choice 0 enables loop 1 heat power, setpoint and cascade slots 126,
                ' 127 and 154. Choice 1 enables only setpoint slot 25.
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                    Case 1
                        ComPort.UpdateEnable(25)
                End Select


            End If
        Catch ex As Exception
            ' Only the message text is shown and the exception is not rethrown, so the caller
            ' returns normally. CommError and Units0 keep whatever values were set before the
            ' failure.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
