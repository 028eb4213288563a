''' <summary>
''' Sets up a Modbus polling port for one controller and reads its temperature units once.
''' StartPolling first defines numbered read slots. Each slot pairs a slot number with the node, a
''' register address (mostly shifted by the setup offset), a register count and a rate, and the
''' channel number picks those counts and addresses. It then sets the baud code, opens the
''' connection if needed, and uses slot 0 for blocking one-shot reads that fill ControlMain.Units0,
''' Units and CommError. Last, it enables some of the defined slots by channel and by the zone,
''' limit, alarm and loop choices, and calls TuneComs.Enable, Read.F4TUnits and F4TEnable.Comms on
''' some channels; the same slot numbers tie definitions to enables.
''' </summary>
Public Class ReadAllParameters

    ''' <summary>
    ''' Everything runs on the calling thread: the wait loops spin with no pause and the message
    ''' boxes are modal, so the caller is held until the reads finish or time out. Nothing is
    ''' returned; results land on ControlMain (UnitsAddr, CommError, Units0, Units) and in the
    ''' port's slot setup.
    ''' </summary>
    Public Shared Sub StartPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)

        ' An exception anywhere below ends the method with a message and sets CommError. Slots defined before the
        ' failing call stay defined, and every enable after it is skipped.
        Try
            ' NodeAddress is the device address passed on every read defined below.
            Dim NodeAddress As Integer = SetupInfoTemp.NetworkAddr
            ' offset is added to most register addresses, so with an offset of 100 a field at 1000
            ' is read from 1100. Reads that leave it out (the later profile names, StartAddr1,
            ' slot 180, the analog inputs) use the address as given.
            Dim offset As Integer = SetupInfoTemp.RuiOffset
            Dim PortName As String = SetupInfoTemp.F4tName

            ' Zone temperatures read 2 registers per slot on channel 0 and on channels 4 and up,
            ' and 1 register on channels 1 to 3. Slot 3 is defined only below channel 4. Slots 1
            ' and 12 read the same address and are enabled as a pair further down.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(1, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(12, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(2, NodeAddress, ControlMain.ZoneTempAddr2 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(3, NodeAddress, ControlMain.ZoneTempAddr3 + offset, 2, MainStartup.UpdateRate1)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ComPort.ReadHoldingRegisters(1, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 1, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(12, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 1, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(2, NodeAddress, ControlMain.ZoneTempAddr2 + offset, 1, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(3, NodeAddress, ControlMain.ZoneTempAddr3 + offset, 1, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(1, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(12, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(2, NodeAddress, ControlMain.ZoneTempAddr2 + offset, 2, MainStartup.UpdateRate1)
            End If
            ' Channels below 4 read 4 registers for slots 4 and 5. The others read 2 and also
            ' define slots 9 and 10, which are enabled only on channel 10.
            If SetupInfoTemp.F4ChannelNumber < 4 Then
                ComPort.ReadHoldingRegisters(4, NodeAddress, ControlMain.TargetSetpointAddr + offset, 4, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(5, NodeAddress, ControlMain.CurrentSetpointAddr + offset, 4, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(4, NodeAddress, ControlMain.TargetSetpointAddr + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(5, NodeAddress, ControlMain.CurrentSetpointAddr + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(5, NodeAddress, ControlMain.CurrentSP1Addr + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(9, NodeAddress, ControlMain.TargetSetpointAddr2 + offset, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(10, NodeAddress, ControlMain.CurrentSP2Addr + offset, 2, MainStartup.UpdateRate1)
            End If
            ' The limit status slot and slots 31 to 33 use UpdateRate2 as their rate, while almost
            ' every other slot uses UpdateRate1.
            ComPort.ReadHoldingRegisters(16, NodeAddress, ControlMain.LimitStatusAddr + offset, 1, MainStartup.UpdateRate2)
            ComPort.ReadHoldingRegisters(17, NodeAddress, ControlMain.ProfileRateAddr1 + offset, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(18, NodeAddress, ControlMain.ProfileTimeAddr1 + offset, 12, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(19, NodeAddress, ControlMain.CoolPower1Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(20, NodeAddress, ControlMain.ProfileEditNumber + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(21, NodeAddress, ControlMain.ActiveProfileAddr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(22, NodeAddress, ControlMain.ProfileStepCountAddr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(23, NodeAddress, ControlMain.CoolPower2Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(24, NodeAddress, ControlMain.ModbusUnitsAddr + offset, 1, MainStartup.UpdateRate1)
            'Read actual setpoint value
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(25, NodeAddress, ControlMain.SetPoint1Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 1
                ComPort.ReadHoldingRegisters(26, NodeAddress, ControlMain.SetPoint2Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 2
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                ComPort.ReadHoldingRegisters(25, NodeAddress, ControlMain.SetPoint1Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Setpoint 1
                ComPort.ReadHoldingRegisters(26, NodeAddress, ControlMain.SetPoint2Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Setpoint 2
            Else
                ComPort.ReadHoldingRegisters(25, NodeAddress, ControlMain.SetPoint1Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 1
                ComPort.ReadHoldingRegisters(26, NodeAddress, ControlMain.SetPoint2Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 2
            End If
            'Read which mode is running
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(27, NodeAddress, ControlMain.Mode1ActiveAddr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 1
                ComPort.ReadHoldingRegisters(28, NodeAddress, ControlMain.Mode2ActiveAddr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 2
            Else
                ComPort.ReadHoldingRegisters(27, NodeAddress, ControlMain.Mode1Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 1
                ComPort.ReadHoldingRegisters(28, NodeAddress, ControlMain.Mode2Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 2
            End If
            'OUTPUT1
            If SetupInfoTemp.F4ChannelNumber < 4 Then  'Only ask for the heat power percentage values
                ComPort.ReadHoldingRegisters(29, NodeAddress, ControlMain.HeatPower1Addr + offset, 10, MainStartup.UpdateRate1)
            ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                ComPort.ReadHoldingRegisters(29, NodeAddress, ControlMain.HeatPower1Addr + offset, 4, MainStartup.UpdateRate1)
            End If
            ' Slot 30 gets 10 registers on every channel. Channels 1 to 3, and channel 10 when
            ' ZoneButton2 is YES, call ReadHoldingRegisters on it again with a smaller count
            ' before enabling it.
            ComPort.ReadHoldingRegisters(30, NodeAddress, ControlMain.HeatPower2Addr + offset, 10, MainStartup.UpdateRate1)
            'Read limit temp values and status
            ComPort.ReadHoldingRegisters(31, NodeAddress, ControlMain.LimitTempAddr + offset, 2, MainStartup.UpdateRate2)
            ComPort.ReadHoldingRegisters(32, NodeAddress, ControlMain.HiLimitTempAddr + offset, 2, MainStartup.UpdateRate2)
            ComPort.ReadHoldingRegisters(33, NodeAddress, ControlMain.LowLimitTempAddr + offset, 2, MainStartup.UpdateRate2)
            'Read real events status
            ComPort.ReadHoldingRegisters(34, NodeAddress, ControlMain.Event1Addr + offset, 1, MainStartup.UpdateRate1)
            ' Together with slot 34 above, the event slots 34 to 41 read one register each and are
            ' enabled only on channels 1 to 3.
            ComPort.ReadHoldingRegisters(35, NodeAddress, ControlMain.Event2Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(36, NodeAddress, ControlMain.Event3Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(37, NodeAddress, ControlMain.Event4Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(38, NodeAddress, ControlMain.Event5Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(39, NodeAddress, ControlMain.Event6Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(40, NodeAddress, ControlMain.Event7Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(41, NodeAddress, ControlMain.Event8Addr + offset, 1, MainStartup.UpdateRate1)
            'High limit 1
            ComPort.ReadHoldingRegisters(42, NodeAddress, ControlMain.HighAlarm1Addr + offset, 4, MainStartup.UpdateRate1)
            'High limit 2
            ComPort.ReadHoldingRegisters(43, NodeAddress, ControlMain.HighAlarm2Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm D
            ComPort.ReadHoldingRegisters(44, NodeAddress, ControlMain.HighAlarm3Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm E
            ComPort.ReadHoldingRegisters(45, NodeAddress, ControlMain.HighAlarm4Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm F
            ComPort.ReadHoldingRegisters(46, NodeAddress, ControlMain.HighAlarm5Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm G
            ComPort.ReadHoldingRegisters(47, NodeAddress, ControlMain.HighAlarm6Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm H
            ComPort.ReadHoldingRegisters(48, NodeAddress, ControlMain.HighAlarm7Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm I
            ComPort.ReadHoldingRegisters(49, NodeAddress, ControlMain.HighAlarm8Addr + offset, 4, MainStartup.UpdateRate1)
            'Alarm status D
            ComPort.ReadHoldingRegisters(50, NodeAddress, ControlMain.AlarmStatus3Addr + offset, 1, MainStartup.UpdateRate1)
            ' The alarm status slots each read a single register, while the high alarm slots
            ' before them read 4.
            ComPort.ReadHoldingRegisters(51, NodeAddress, ControlMain.AlarmStatus4Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(52, NodeAddress, ControlMain.AlarmStatus5Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(53, NodeAddress, ControlMain.AlarmStatus6Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(54, NodeAddress, ControlMain.AlarmStatus7Addr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(55, NodeAddress, ControlMain.AlarmStatus8Addr + offset, 1, MainStartup.UpdateRate1)
            'Current profile names temp
            ComPort.ReadHoldingRegisters(56, NodeAddress, ControlMain.ProfileNameAddr1 + offset, 100, MainStartup.UpdateRate1)
            ' Slots 56 to 68 read 100 registers each, and slot 69 and slots 73 to 83 read 20. This
            ' method enables none of these name slots.
            ComPort.ReadHoldingRegisters(57, NodeAddress, ControlMain.ProfileNameAddr2 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(58, NodeAddress, ControlMain.ProfileNameAddr3 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(59, NodeAddress, ControlMain.ProfileNameAddr4 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(60, NodeAddress, ControlMain.ProfileNameAddr5 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(61, NodeAddress, ControlMain.ProfileNameAddr6 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(62, NodeAddress, ControlMain.ProfileNameAddr7 + offset, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(63, NodeAddress, ControlMain.ProfileNameAddr8 + offset, 100, MainStartup.UpdateRate1)
            ' From this slot through slot 69, and again for slots 73 to 83, the profile name
            ' address is passed with no offset added.
            ComPort.ReadHoldingRegisters(64, NodeAddress, ControlMain.ProfileNameAddr9, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(65, NodeAddress, ControlMain.ProfileNameAddr10, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(66, NodeAddress, ControlMain.ProfileNameAddr11, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(67, NodeAddress, ControlMain.ProfileNameAddr12, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(68, NodeAddress, ControlMain.ProfileNameAddr13, 100, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(69, NodeAddress, ControlMain.ProfileNameAddr14, 20, MainStartup.UpdateRate1)
            ' Slot 70 reads an 18-register block starting at the first cascade heat power field.
            ComPort.ReadHoldingRegisters(70, NodeAddress, ControlMain.CascadeHeatPwrAddr1 + offset, 18, MainStartup.UpdateRate1)
            ' Slot 71 is enabled only on channel 10, when zone 1 is on and ZoneLoopComboBox1 is 1.
            ComPort.ReadHoldingRegisters(71, NodeAddress, ControlMain.MathSourceEAddr + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(72, NodeAddress, ControlMain.RampRateAddr4 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(73, NodeAddress, ControlMain.ProfileNameAddr18, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(74, NodeAddress, ControlMain.ProfileNameAddr19, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(75, NodeAddress, ControlMain.ProfileNameAddr20, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(76, NodeAddress, ControlMain.ProfileNameAddr21, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(77, NodeAddress, ControlMain.ProfileNameAddr22, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(78, NodeAddress, ControlMain.ProfileNameAddr23, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(79, NodeAddress, ControlMain.ProfileNameAddr24, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(80, NodeAddress, ControlMain.ProfileNameAddr25, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(81, NodeAddress, ControlMain.ProfileNameAddr26, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(82, NodeAddress, ControlMain.ProfileNameAddr27, 20, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(83, NodeAddress, ControlMain.ProfileNameAddr28, 20, MainStartup.UpdateRate1)
            ' Ramp rate slots 84 to 87 read 2 registers and ramp action slots 88 to 91 read 3.
            ' Only 84, 85, 88 and 89 are enabled, on channel 10, through the zone 1 and zone 2
            ' buttons.
            ComPort.ReadHoldingRegisters(84, NodeAddress, ControlMain.RampRateAddr1 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(85, NodeAddress, ControlMain.RampRateAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(86, NodeAddress, ControlMain.RampRateAddr3 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(87, NodeAddress, ControlMain.RampRateAddr4 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(88, NodeAddress, ControlMain.RampActionAddr1 + offset, 3, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(89, NodeAddress, ControlMain.RampActionAddr2 + offset, 3, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(90, NodeAddress, ControlMain.RampActionAddr3 + offset, 3, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(91, NodeAddress, ControlMain.RampActionAddr4 + offset, 3, MainStartup.UpdateRate1)
            ' Of the current setpoint slots 92 to 95, only 92 and 93 are enabled, both by zone 1
            ' on channel 10.
            ComPort.ReadHoldingRegisters(92, NodeAddress, ControlMain.CurrentSP1Addr + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(93, NodeAddress, ControlMain.CurrentSP2Addr + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(94, NodeAddress, ControlMain.CurrentSP3Addr + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(95, NodeAddress, ControlMain.CurrentSP4Addr + offset, 2, MainStartup.UpdateRate1)
            ' The wait slot 96 reads 4 registers and is defined only for channels 1 to 3.
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 4 Then
                ComPort.ReadHoldingRegisters(96, NodeAddress, ControlMain.F4WaitAddr + offset, 4, MainStartup.UpdateRate1)
            End If
            'Program the I/O using var for temp
            ComPort.ReadHoldingRegisters(98, NodeAddress, ControlMain.VarAddr5 + offset, 4, MainStartup.UpdateRate1) 'var5
            ' Together with 98 above, slots 98 to 105 read 4 registers each. With the rate block
            ' in slot 106 they are defined on every channel but enabled only on channel 0, at the
            ' end of the method.
            ComPort.ReadHoldingRegisters(99, NodeAddress, ControlMain.VarAddr6 + offset, 4, MainStartup.UpdateRate1) 'var6
            ComPort.ReadHoldingRegisters(100, NodeAddress, ControlMain.VarAddr7 + offset, 4, MainStartup.UpdateRate1) 'var7
            ComPort.ReadHoldingRegisters(101, NodeAddress, ControlMain.VarAddr8 + offset, 4, MainStartup.UpdateRate1) 'var8
            ComPort.ReadHoldingRegisters(102, NodeAddress, ControlMain.VarAddr9 + offset, 4, MainStartup.UpdateRate1) 'var9
            ComPort.ReadHoldingRegisters(103, NodeAddress, ControlMain.VarAddr10 + offset, 4, MainStartup.UpdateRate1) 'var10
            ComPort.ReadHoldingRegisters(104, NodeAddress, ControlMain.VarAddr11 + offset, 4, MainStartup.UpdateRate1) 'var11
            ComPort.ReadHoldingRegisters(105, NodeAddress, ControlMain.VarAddr12 + offset, 4, MainStartup.UpdateRate1) 'var12
            ComPort.ReadHoldingRegisters(106, NodeAddress, ControlMain.RampRatesAddr + offset, 4, MainStartup.UpdateRate1) 'read rate 1-4
            ' Heat power slots 107 and 108 read 10 registers like slots 29 and 30, but they are
            ' not redefined or enabled here.
            ComPort.ReadHoldingRegisters(107, NodeAddress, ControlMain.HeatPower3Addr + offset, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(108, NodeAddress, ControlMain.HeatPower4Addr + offset, 10, MainStartup.UpdateRate1)
            'Read actual setpoint value
            ComPort.ReadHoldingRegisters(109, NodeAddress, ControlMain.SetPoint3Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 3
            ' Setpoints 3 and 4 always read 2 registers, unlike slots 25 and 26, whose count
            ' depends on the channel.
            ComPort.ReadHoldingRegisters(110, NodeAddress, ControlMain.SetPoint4Addr + offset, 2, MainStartup.UpdateRate1) 'Modbus Setpoint 4
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(111, NodeAddress, ControlMain.Mode3ActiveAddr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 3
                ComPort.ReadHoldingRegisters(112, NodeAddress, ControlMain.Mode4ActiveAddr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 4
            Else
                ComPort.ReadHoldingRegisters(111, NodeAddress, ControlMain.Mode3Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 3
                ComPort.ReadHoldingRegisters(112, NodeAddress, ControlMain.Mode4Addr + offset, 1, MainStartup.UpdateRate1) 'Modbus Mode 4
            End If
            ' Zone temperatures 4 to 6 read 3 registers each. Slots 113 to 115 are enabled by
            ' ZoneButton4 to 6 on channels other than 0 and 20, and slot 113 also on channel 0
            ' when Cascade2Used is set.
            ComPort.ReadHoldingRegisters(113, NodeAddress, ControlMain.ZoneTempAddr4 + offset, 3, MainStartup.UpdateRate1) 'Modbus Zone Temp4
            ComPort.ReadHoldingRegisters(114, NodeAddress, ControlMain.ZoneTempAddr5 + offset, 3, MainStartup.UpdateRate1) 'Modbus Zone Temp5
            ComPort.ReadHoldingRegisters(115, NodeAddress, ControlMain.ZoneTempAddr6 + offset, 3, MainStartup.UpdateRate1) 'Modbus Zone Temp6
            ' The third target and current setpoints read 4 registers whatever the channel.
            ComPort.ReadHoldingRegisters(116, NodeAddress, ControlMain.TargetSetpointAddr3 + offset, 4, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(117, NodeAddress, ControlMain.CurrentSetpointAddr3 + offset, 4, MainStartup.UpdateRate1)
            ' LimitButton2 enables the second limit's value, high and low slots together, and its
            ' status slot 121 in a separate test. These slots use UpdateRate1, while the first
            ' limit uses UpdateRate2.
            ComPort.ReadHoldingRegisters(118, NodeAddress, ControlMain.LimitTempAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(119, NodeAddress, ControlMain.HiLimitTempAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(120, NodeAddress, ControlMain.LowLimitTempAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(121, NodeAddress, ControlMain.LimitStatusAddr2 + offset, 1, MainStartup.UpdateRate1)
            ' Below channel 10, slots 122 to 125 point at the IntAddr fields. From 10 up, only 122
            ' and 123 exist, and they point at the heat proportional band. Channels 1 to 3 later
            ' point 122 and 123 at the band with 7 registers before enabling them.
            If SetupInfoTemp.F4ChannelNumber < 10 Then
                ComPort.ReadHoldingRegisters(122, NodeAddress, ControlMain.IntAddr1 + offset, 14, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(123, NodeAddress, ControlMain.IntAddr2 + offset, 14, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(124, NodeAddress, ControlMain.IntAddr3 + offset, 14, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(125, NodeAddress, ControlMain.IntAddr4 + offset, 14, MainStartup.UpdateRate1)
            Else
                ComPort.ReadHoldingRegisters(122, NodeAddress, ControlMain.HeatPBAddr1 + offset, 14, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(123, NodeAddress, ControlMain.HeatPBAddr2 + offset, 14, MainStartup.UpdateRate1)
            End If
            ' Cascade inner and outer controller blocks are 8 registers each. Only slots 126 and
            ' 127 are enabled, by the loop combo boxes on channels 1 to 3.
            ComPort.ReadHoldingRegisters(126, NodeAddress, ControlMain.CascadeInnerCtrAddr1 + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(127, NodeAddress, ControlMain.CascadeOuterCtrAddr1 + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(128, NodeAddress, ControlMain.CascadeInnerDeadBDAddr1 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(129, NodeAddress, ControlMain.CascadeInnerDeadBDAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(130, NodeAddress, ControlMain.CascadeInnerCtrAddr2 + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(131, NodeAddress, ControlMain.CascadeOuterCtrAddr2 + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(140, NodeAddress, ControlMain.DeadBandAddr3 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(141, NodeAddress, ControlMain.DeadBandAddr4 + offset, 2, MainStartup.UpdateRate1)
            ' Auto SP and auto Ag slots are enabled in pairs (142 with 146 for zone 1, 143 with
            ' 147 for zone 2) on channel 10. The auto status slots 150 to 153 are not enabled
            ' here.
            ComPort.ReadHoldingRegisters(142, NodeAddress, ControlMain.AutoSPAddr1 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(143, NodeAddress, ControlMain.AutoSPAddr2 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(144, NodeAddress, ControlMain.AutoSPAddr3 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(145, NodeAddress, ControlMain.AutoSPAddr4 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(146, NodeAddress, ControlMain.AutoAgAddr1 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(147, NodeAddress, ControlMain.AutoAgAddr2 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(148, NodeAddress, ControlMain.AutoAgAddr3 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(149, NodeAddress, ControlMain.AutoAgAddr4 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(150, NodeAddress, ControlMain.AutoStatusAddr1 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(151, NodeAddress, ControlMain.AutoStatusAddr2 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(152, NodeAddress, ControlMain.AutoStatusAddr3 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(153, NodeAddress, ControlMain.AutoStatusAddr4 + offset, 1, MainStartup.UpdateRate1)
            ' Outer deadband blocks read 6 registers. Slot 154 is enabled on channels 1 to 3 when
            ' ZoneLoopComboBox1 is 1 or ZoneLoopComboBox3 is 0.
            ComPort.ReadHoldingRegisters(154, NodeAddress, ControlMain.OuterDeadBandAddr1 + offset, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(155, NodeAddress, ControlMain.CascadeFunctionAddr1 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(156, NodeAddress, ControlMain.CascadeFunctionAddr2 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(157, NodeAddress, ControlMain.OuterDeadBandAddr2 + offset, 6, MainStartup.UpdateRate1)
            ' Slots 158 and 159 read 8 registers from the same mode-active addresses that slots 27
            ' and 28 use on channel 0.
            ComPort.ReadHoldingRegisters(158, NodeAddress, ControlMain.Mode1ActiveAddr + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(159, NodeAddress, ControlMain.Mode2ActiveAddr + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(160, NodeAddress, ControlMain.OuterDerAddr1 + offset, 2, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(161, NodeAddress, ControlMain.OuterDerAddr2 + offset, 2, MainStartup.UpdateRate1)
            ' The single-setpoint slot 162 is enabled on channels 1 to 8 always, on channel 0 only
            ' when CascadeUsed1 is True, and never on channel 9 and up.
            ComPort.ReadHoldingRegisters(162, NodeAddress, ControlMain.CascadeSingleSPAddr1 + offset, 1, MainStartup.UpdateRate1)
            ' Slot 164 takes its base address from MainStartup instead of ControlMain, still
            ' shifted by offset.
            ComPort.ReadHoldingRegisters(164, NodeAddress, MainStartup.MonitorTempAddr1 + offset, 8, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(165, NodeAddress, ControlMain.OpenLoopAddr1 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(166, NodeAddress, ControlMain.OpenLoopAddr2 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(167, NodeAddress, ControlMain.OpenLoopAddr3 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(168, NodeAddress, ControlMain.OpenLoopAddr4 + offset, 1, MainStartup.UpdateRate1)
            'Read for waiting to set the values fast on ramps
            ComPort.ReadHoldingRegisters(170, NodeAddress, ControlMain.StartAddr1, 75, 5000)

            ' Slot 180 reads 100 registers from absolute address 0 and exists only on channel 20,
            ' the only channel that enables it further down.
            If SetupInfoTemp.F4ChannelNumber = 20 Then
                ComPort.ReadHoldingRegisters(180, NodeAddress, 0, 100, MainStartup.UpdateRate1)
            Else

            End If
            ' Digital slots 184 to 187 read one register each and are enabled only on channels 1
            ' to 3.
            ComPort.ReadHoldingRegisters(184, NodeAddress, ControlMain.DigitalAddr1 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(185, NodeAddress, ControlMain.DigitalAddr2 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(186, NodeAddress, ControlMain.DigitalAddr3 + offset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(187, NodeAddress, ControlMain.DigitalAddr4 + offset, 1, MainStartup.UpdateRate1)
            'Input errors
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' Input error slots 188 to 195 are defined only on channel 0 and are not enabled
                ' in this method.
                ComPort.ReadHoldingRegisters(188, NodeAddress, ControlMain.InputErrorAddr1 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(189, NodeAddress, ControlMain.InputErrorAddr2 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(190, NodeAddress, ControlMain.InputErrorAddr3 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(191, NodeAddress, ControlMain.InputErrorAddr4 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(192, NodeAddress, ControlMain.InputErrorAddr5 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(193, NodeAddress, ControlMain.InputErrorAddr6 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(194, NodeAddress, ControlMain.InputErrorAddr7 + offset, 1, MainStartup.UpdateRate1) 'Input error
                ComPort.ReadHoldingRegisters(195, NodeAddress, ControlMain.InputErrorAddr8 + offset, 1, MainStartup.UpdateRate1) 'Input error
            Else

            End If
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' Analog input slots 200 to 223 are channel 0 only. Each reads 2 registers from
                ' its address as given, and none is enabled in this method.
                ComPort.ReadHoldingRegisters(200, NodeAddress, ControlMain.AnalogInAddr11, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(201, NodeAddress, ControlMain.AnalogInAddr12, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(202, NodeAddress, ControlMain.AnalogInAddr13, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(203, NodeAddress, ControlMain.AnalogInAddr14, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(204, NodeAddress, ControlMain.AnalogInAddr21, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(205, NodeAddress, ControlMain.AnalogInAddr22, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(206, NodeAddress, ControlMain.AnalogInAddr23, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(207, NodeAddress, ControlMain.AnalogInAddr24, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(208, NodeAddress, ControlMain.AnalogInAddr31, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(209, NodeAddress, ControlMain.AnalogInAddr32, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(210, NodeAddress, ControlMain.AnalogInAddr33, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(211, NodeAddress, ControlMain.AnalogInAddr34, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(212, NodeAddress, ControlMain.AnalogInAddr41, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(213, NodeAddress, ControlMain.AnalogInAddr42, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(214, NodeAddress, ControlMain.AnalogInAddr43, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(215, NodeAddress, ControlMain.AnalogInAddr44, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(216, NodeAddress, ControlMain.AnalogInAddr51, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(217, NodeAddress, ControlMain.AnalogInAddr52, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(218, NodeAddress, ControlMain.AnalogInAddr53, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(219, NodeAddress, ControlMain.AnalogInAddr54, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(220, NodeAddress, ControlMain.AnalogInAddr61, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(221, NodeAddress, ControlMain.AnalogInAddr62, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(222, NodeAddress, ControlMain.AnalogInAddr63, 2, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(223, NodeAddress, ControlMain.AnalogInAddr64, 2, MainStartup.UpdateRate1)
            Else

            End If
            ' Counts wait passes for the first one-shot read; each later wait keeps its own
            ' counter.
            Dim TimeoutCount As Integer

            'BaudRate settings from comport used
            Select Case SetupInfoTemp.BaudRate
                ' The port stores the baud rate as a code: 9600 maps to 5 and 19200 to 7. Any
                ' other SetupInfoTemp.BaudRate leaves the port's current setting as it was.
                Case 9600
                    ComPort.BaudRate = 5
                Case 19200
                    ComPort.BaudRate = 7
            End Select

            Dim TempError As String = ComPort.GetLastError()
            ' The connection opens only after every slot definition and the baud code are in
            ' place, and before the first UpdateOnce needs it.
            If (ComPort.IsConnected() = False) Then
                ComPort.OpenConnection()
            End If

            ' Picks the units register by channel family: 1328 for channel 0, 901 below channel 4,
            ' and 1838 otherwise. The value is kept on ControlMain and read with offset added.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ControlMain.UnitsAddr = 1328
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                ControlMain.UnitsAddr = 901
            Else
                ControlMain.UnitsAddr = 1838
            End If
            ' Slot 0 is reused as a scratch slot for one-shot reads. Here it reads one register at
            ' the units address with a rate of 25.
            ComPort.ReadHoldingRegisters(0, NodeAddress, ControlMain.UnitsAddr + offset, 1, 25) 'Temp 

            ' After UpdateOnce(0), the loop polls IsBusy(0). Only then is the value taken from
            ' Register(0, 0), the first register of slot 0.
            ComPort.UpdateOnce(0)
            ' Wait for data to return
            TimeoutCount = 0
            ControlMain.CommError = False
            ' Busy-waits with no sleep, so the limit is a pass count, not a duration, and VB's And
            ' evaluates all three tests on every pass. With MainStartup.TimeoutCount at 1000 and
            ' the port still busy, the 1000th pass shows the message and sets CommError, and the
            ' loop ends because 1000 is not below 1000.
            Do While ComPort.IsBusy(0) And TimeoutCount < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCount = TimeoutCount + 1
                If (TimeoutCount = MainStartup.TimeoutCount) Then
                    MessageBox.Show(ControlMain, "1-Communications Error, Please check serial port settings, Ethernet IP Address and/or restart PC", "Communications Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ControlMain.CommError = True
                End If
            Loop
            ' Any exit below the limit clears CommError, including a port that was never busy.
            ' With a limit of 0 the loop never runs, 0 < 0 is false, and CommError keeps the False
            ' set above.
            If TimeoutCount < MainStartup.TimeoutCount Then
                ControlMain.CommError = False
            End If

            ' On a timeout, a second plain message box follows the first and Units0 is forced to
            ' 0, so the raw register is never read.
            If ControlMain.CommError = False Then
                ControlMain.Units0 = ComPort.Register(0, 0)
            Else
                MessageBox.Show("Communication Error")
                ControlMain.Units0 = 0
            End If
            ' Channels 1 to 3 turn the raw register into the code used below: 0 becomes 30 and any
            ' nonzero value becomes 15. Because a timeout has already set Units0 to 0, these
            ' channels end up with 30 in that case.
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                If ControlMain.Units0 = 0 Then
                    ControlMain.Units0 = 30
                Else
                    ControlMain.Units0 = 15
                End If

            End If
            ' A Units0 of 0 skips the unit string and the follow-up reads, leaving
            ' ControlMain.Units unchanged. For example, channel 2 reading 0 gets 30 and "°F",
            ' while channel 0 reading 30 gets "°F" and any other nonzero value "°C".
            If ControlMain.Units0 <> 0 Then
                If ControlMain.Units0 = 30 Then
                    ControlMain.Units = Chr(176) & "F"
                Else
                    ControlMain.Units = Chr(176) & "C"
                End If

                ' Slot 0 is redefined for another one-shot read: 20 registers on channel 0 and 10
                ' on channels 1 to 3. On channel 4 and up neither branch runs, so slot 0 keeps the
                ' single-register units read and UpdateOnce repeats it.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(0, NodeAddress, ControlMain.CurrentProfileAddr + offset, 20, MainStartup.UpdateRate0)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                    ComPort.ReadHoldingRegisters(0, NodeAddress, (ControlMain.CurrentProfileAddr + offset), 10, MainStartup.UpdateRate0)
                End If

                ComPort.UpdateOnce(0)

                ' Wait for data to return
                Dim TimeoutCount2 As Integer = 0
                ' This loop also stops once CommError is True. If the flag is already True on
                ' entry, the body never runs, TimeoutCount2 stays 0, and the check after the loop
                ' resets CommError to False.
                Do While ComPort.IsBusy(0) And TimeoutCount2 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCount2 = TimeoutCount2 + 1
                    If (TimeoutCount2 = MainStartup.TimeoutCount) Then
                        MessageBox.Show("2-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                If TimeoutCount2 < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If

                ' Channel 0 makes a third one-shot read from ModbusUnitsAddr. A successful read
                ' overwrites Units0 with that raw value, but the Units string set above is not
                ' recomputed.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(0, NodeAddress, ControlMain.ModbusUnitsAddr + offset, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    ' Wait for data to return
                    Dim TimeoutCount3 As Integer = 0
                    Do While ComPort.IsBusy(0) And TimeoutCount3 < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCount3 = TimeoutCount3 + 1
                        If (TimeoutCount3 = MainStartup.TimeoutCount) Then
                            MessageBox.Show("3-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If TimeoutCount3 < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ControlMain.CommError = False Then
                        ControlMain.Units0 = ComPort.Register(0, 0)
                    End If
                Else

                End If
            End If

            ' Channels 1 to 3 enable the event, cool power and digital slots. They also reissue
            ' slots 29, 30, 122 and 123 with counts of 1, 1, 7 and 7 (the last two on the
            ' proportional band address) right before enabling each one.
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ComPort.UpdateEnable(34)
                ComPort.UpdateEnable(35)
                ComPort.UpdateEnable(36)
                ComPort.UpdateEnable(37)
                ComPort.UpdateEnable(38)
                ComPort.UpdateEnable(39)
                ComPort.UpdateEnable(40)
                ComPort.UpdateEnable(41)


                ComPort.UpdateEnable(19)    'cool power %
                ComPort.UpdateEnable(23)    'cool power %

                ComPort.ReadHoldingRegisters(29, NodeAddress, ControlMain.HeatPower1Addr + offset, 1, MainStartup.UpdateRate1)    'OUTPUT 1
                ComPort.UpdateEnable(29)

                ComPort.ReadHoldingRegisters(30, NodeAddress, ControlMain.HeatPower2Addr + offset, 1, MainStartup.UpdateRate1)    'OUTPUT2
                ComPort.UpdateEnable(30)

                ComPort.ReadHoldingRegisters(122, NodeAddress, ControlMain.HeatPBAddr1 + offset, 7, MainStartup.UpdateRate1)    'Proportional Band 
                ComPort.UpdateEnable(122)

                ComPort.ReadHoldingRegisters(123, NodeAddress, ControlMain.HeatPBAddr2 + offset, 7, MainStartup.UpdateRate1)    'Proportional Band 
                ComPort.UpdateEnable(123)

                ComPort.UpdateEnable(184)    'Output 1, heating
                ComPort.UpdateEnable(185)    'Output 1, cooling
                ComPort.UpdateEnable(186)    'Output 2, heating
                ComPort.UpdateEnable(187)    'Output 2, cooling

            End If


            'THESE ARE CHANNEL-INDEPENDENT
            'LIMITS

            'Bypass mode levels
            If SetupInfoTemp.F4ChannelNumber = 20 Then
                ' Only channel 20 enables slot 180, matching the only channel that defines it.
                ComPort.UpdateEnable(180)
            Else

            End If

            ' For a whole channel number this is channel 10 only. Each zone button reissues its
            ' output slot with 4 registers and enables that zone's mode, setpoint, proportional
            ' band, auto and ramp slots.
            If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                'OUTPUT3

                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' The count of 4 repeats the channel 10 definition of slot 29 made above,
                    ' while slot 30 below drops from 10 registers to 4.
                    ComPort.ReadHoldingRegisters(29, NodeAddress, ControlMain.HeatPower1Addr + offset, 4, MainStartup.UpdateRate1) 'OUTPUT 1
                    ComPort.UpdateEnable(29)

                    ComPort.UpdateEnable(27)    'mode1
                    ComPort.UpdateEnable(25) 'setpoint 1
                    ComPort.UpdateEnable(122) 'proportional band1
                    ComPort.UpdateEnable(142) 'Auto SP
                    ComPort.UpdateEnable(146) 'Auto Ag
                    ComPort.UpdateEnable(88) 'Ramp Here
                    ComPort.UpdateEnable(92)
                    ComPort.UpdateEnable(93)
                    ComPort.UpdateEnable(84)

                    ' Slot 71 is added only when zone loop 1's combo value is 1.
                    If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                        ComPort.UpdateEnable(71)
                    End If

                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    'OUTPUT4
                    ComPort.ReadHoldingRegisters(30, NodeAddress, ControlMain.HeatPower2Addr + offset, 4, MainStartup.UpdateRate1) 'OUTPUT 2
                    ComPort.UpdateEnable(30)

                    ComPort.UpdateEnable(28)    'mode2
                    ComPort.UpdateEnable(26) 'setpoint 2
                    ComPort.UpdateEnable(123) 'proportional band 2
                    ComPort.UpdateEnable(143) 'AUTO SP
                    ComPort.UpdateEnable(147) 'Auto Ag
                    ComPort.UpdateEnable(89) 'Ramp Here
                    ComPort.UpdateEnable(85)

                End If
            End If
            ' LimitButton1 enables the first limit's temperature, high, low and status slots, all
            ' of which carry UpdateRate2.
            If SetupInfoTemp.LimitButton1 = "YES" Then
                ComPort.UpdateEnable(31)
                ComPort.UpdateEnable(32)
                ComPort.UpdateEnable(33)
                ComPort.UpdateEnable(16)
            End If
            If SetupInfoTemp.LimitButton2 = "YES" Then
                ComPort.UpdateEnable(118)
                ComPort.UpdateEnable(119)
                ComPort.UpdateEnable(120)
            End If

            'Temperature readings
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber <> 20 Then
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ComPort.UpdateEnable(1)
                    ComPort.UpdateEnable(12)
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ComPort.UpdateEnable(2)
                End If
                If SetupInfoTemp.ZoneButton3 = "YES" Then
                    ComPort.UpdateEnable(3)
                End If
                If SetupInfoTemp.ZoneButton4 = "YES" Then
                    ComPort.UpdateEnable(113)
                End If
                If SetupInfoTemp.ZoneButton5 = "YES" Then
                    ComPort.UpdateEnable(114)
                End If
                If SetupInfoTemp.ZoneButton6 = "YES" Then
                    ComPort.UpdateEnable(115)
                End If
            End If

            If SetupInfoTemp.LimitButton1 = "YES" Then
                ComPort.UpdateEnable(16)
            End If
            If SetupInfoTemp.LimitButton2 = "YES" Then
                ComPort.UpdateEnable(121)
            End If
            ' Alarms 1 and 2 enable only their high alarm slot. Alarms 3 to 8 each also enable a
            ' status slot, pairing 50 with 44 up through 55 with 49.
            If SetupInfoTemp.AlarmUsed1 = True Then
                ComPort.UpdateEnable(42)
            End If
            If SetupInfoTemp.AlarmUsed2 = True Then
                ComPort.UpdateEnable(43)
            End If

            If SetupInfoTemp.AlarmUsed3 = True Then
                ComPort.UpdateEnable(50)
                ComPort.UpdateEnable(44)
            End If
            If SetupInfoTemp.AlarmUsed4 = True Then
                ComPort.UpdateEnable(51)
                ComPort.UpdateEnable(45)
            End If
            If SetupInfoTemp.AlarmUsed5 = True Then
                ComPort.UpdateEnable(52)
                ComPort.UpdateEnable(46)
            End If
            If SetupInfoTemp.AlarmUsed6 = True Then
                ComPort.UpdateEnable(53)
                ComPort.UpdateEnable(47)
            End If
            If SetupInfoTemp.AlarmUsed7 = True Then
                ComPort.UpdateEnable(54)
                ComPort.UpdateEnable(48)
            End If
            If SetupInfoTemp.AlarmUsed8 = True Then
                ComPort.UpdateEnable(55)
                ComPort.UpdateEnable(49)
            End If
            ' Target and current setpoint slots 4 and 5 are enabled on every channel except 20.
            If SetupInfoTemp.F4ChannelNumber <> 20 Then
                ComPort.UpdateEnable(4)
                ComPort.UpdateEnable(5)
            End If
            ' Slots 9 and 10 are defined only for channels 4 and up, so channel 10 enables slots
            ' that exist.
            If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                ComPort.UpdateEnable(9)
                ComPort.UpdateEnable(10)
            End If
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
                ComPort.UpdateEnable(162)  'single Setpoint
            End If
            If SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.CascadeUsed1 = True Then
                ComPort.UpdateEnable(162)  'single Setpoint
            End If
            ' Channel 0 with Cascade2Used also enables slot 113, so zone 4's temperature is polled
            ' there even though the zone button block skips channel 0.
            If SetupInfoTemp.F4ChannelNumber = 0 And ControlMain.Cascade2Used Then
                ComPort.UpdateEnable(163)
                ComPort.UpdateEnable(113)
            End If
            ' Every channel but 20 passes the port and setup to TuneComs.Enable after the enables
            ' above.
            If SetupInfoTemp.F4ChannelNumber <> 20 Then
                TuneComs.Enable(ComPort, SetupInfoTemp)
            Else

            End If
            ' Channel 0 calls Read.F4TUnits and then F4TEnable.Comms. With ComType True it then
            ' defines slot 232, one register at the first zone temperature, without enabling it
            ' here.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                Read.F4TUnits(SetupInfoTemp, ControlMain, ComPort)
                F4TEnable.Comms(SetupInfoTemp, ComPort)
                If SetupInfoTemp.ComType = True Then
                    ComPort.ReadHoldingRegisters(232, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 1, MainStartup.UpdateRate1) 'Modbus Zone Temp1 Heating
                Else

                End If
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                ' ZoneLoopComboBox1 values other than 0, 1 and 2 enable nothing from this block.
                ' Cases 0 and 1 share heat power, cool power and setpoint 1; case 0 adds the
                ' proportional band, and case 1 adds the inner and outer controller, outer
                ' deadband, loop function and outer band slots.
                Select Case SetupInfoTemp.ZoneLoopComboBox1

                    Case 0

                        ComPort.UpdateEnable(29)    'Heat Power
                        ComPort.UpdateEnable(19)    'cool power %

                        ComPort.UpdateEnable(25)  'Modbus Setpoint 1
                        ComPort.UpdateEnable(122)    'Proportional Band 1
                    Case 1
                        ComPort.UpdateEnable(29)    'Heat Power
                        ComPort.UpdateEnable(19)    'cool power %

                        ComPort.UpdateEnable(25)  'Modbus Setpoint 1

                        ComPort.UpdateEnable(126)  'inner controller
                        ComPort.UpdateEnable(127)  'outer controller
                        ComPort.UpdateEnable(154)  'OuterDeadband
                        ComPort.UpdateEnable(156)  'loopfunction2
                        ComPort.UpdateEnable(138)  'outer prop band

                    Case 2
                        ComPort.UpdateEnable(25)  'Modbus Setpoint 1
                End Select

                ' With loop 2 set to 0, output 2's heat power, cool power, setpoint 2 and band 2
                ' are enabled; with 1, only setpoint 2.
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ComPort.UpdateEnable(30)    'Heat Power
                        ComPort.UpdateEnable(23)    'cool power %
                        ComPort.UpdateEnable(26)  'Modbus Setpoint 2
                        ComPort.UpdateEnable(123)    'Proportional Band 2
                    Case 1
                        ComPort.UpdateEnable(26)  'Modbus Setpoint 2

                End Select

                ' Loop 3 enables slots 29, 19, 25, 126, 127 and 154 for 0, and only slot 25 for 1;
                ' other values add nothing.
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ComPort.UpdateEnable(29)    'Heat Power
                        ComPort.UpdateEnable(19)    'cool power %
                        ComPort.UpdateEnable(25)  'Modbus Setpoint 1


                        ComPort.UpdateEnable(126)  'inner controller
                        ComPort.UpdateEnable(127)  'outer controller

                        ComPort.UpdateEnable(154)  'OuterDeadband

                    Case 1
                        ComPort.UpdateEnable(25)  'Modbus Setpoint 1

                End Select



                ' With ComType True, channels 1 to 3 define and enable slot 233, one register at
                ' the first zone temperature address.
                If SetupInfoTemp.ComType = True Then
                    ComPort.ReadHoldingRegisters(233, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 1, MainStartup.UpdateRate1) 'Modbus Zone Temp1 Cooling
                    ComPort.UpdateEnable(233)    'Modbus Zone Temp1 Cooling
                Else

                End If
            Else
                ' Channel 10 does the same with slot 234. Channels 4 to 9, 11 and up, and 20 get
                ' neither slot.
                If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                    If SetupInfoTemp.ComType = True Then
                        ComPort.ReadHoldingRegisters(234, NodeAddress, ControlMain.ZoneTempAddr1 + offset, 1, MainStartup.UpdateRate1) 'Modbus Zone Temp4 Cooling
                        ComPort.UpdateEnable(234)    'Modbus Zone Temp4 Cooling
                    Else

                    End If
                End If
            End If

            'Ramps
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' Only channel 0 enables the var slots and the rate block, although their
                ' definitions above are the same on every channel.
                ComPort.UpdateEnable(98)  'var5
                ComPort.UpdateEnable(99)  'var6
                ComPort.UpdateEnable(100)  'var7
                ComPort.UpdateEnable(101)  'var8
                ComPort.UpdateEnable(102)  'var9
                ComPort.UpdateEnable(103)  'var10
                ComPort.UpdateEnable(104)  'var11
                ComPort.UpdateEnable(105)  'var12
                ComPort.UpdateEnable(106)  'read rate 1-4
            End If

        Catch ex As Exception
            ControlMain.CommError = True
            MessageBox.Show(ControlMain, ex.Message, "Communications Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
