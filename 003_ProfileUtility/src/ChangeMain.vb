' Sets up periodic holding-register reads on an ActiveX port control for one controller and then
' hands the port on to a follow-up routine. Address first looks up the text of one of fifty
' MainStartup controls, chosen by SetupInfoTemp.F4tNumber. Only if that text is not empty does it
' queue the reads. Each read is tagged by a number in its first argument and starts at a
' ControlMain base address shifted by Offset. Its register count and MainStartup.UpdateRateN are
' picked from SetupInfoTemp.F4ChannelNumber, which splits into four groups: 0, below 4 but not 0,
' 4 to 9, and above 9. Delay1 is a separate helper that waits a number of seconds while the form's
' message loop keeps running.
Imports AxMBAXPLib
''' <summary>
''' Keeps no state of its own; both members are Shared, so callers use ChangeMain.Address and
''' ChangeMain.Delay1 without creating an instance.
''' </summary>
Public Class ChangeMain
    ''' <summary>
    ''' ComPort must already be usable, because every read goes through it and failures inside the
    ''' two Try blocks only raise a message box. ControlMain supplies every base address. Offset is
    ''' added to most of them, but not to slots 184 to 223 or to the slot 232 and 233 reads at the
    ''' end. Nothing is returned; the result is the set of reads scheduled on ComPort, plus whatever
    ''' the final hand-off call does.
    ''' </summary>
    Public Shared Sub Address(ComPort As AxMBAXPLib.AxMbaxp, ControlMain As Main1, SetupInfoTemp As SetupInfo, Offset As Integer)
        ' Copied once at entry. The first Try passes Temp and the second passes
        ' SetupInfoTemp.NetworkAddr itself; both carry the same device address.
        Dim Temp As Integer = SetupInfoTemp.NetworkAddr
        ' Info stays empty when F4tNumber is 0 or outside 1 to 50, because the Select below has no
        ' Case Else. An empty Info skips both Try blocks.
        Dim Info As String = ""

        ' A zero F4tNumber skips the lookup. Values such as 51 or a negative number pass this test
        ' but match no Case, so Info stays empty as well.
        If SetupInfoTemp.F4tNumber <> 0 Then
            ' Maps the number to the Text of the matching MainStartup control; for example,
            ' F4tNumber 7 reads MainStartup.F4T7.Text. The text itself is never used later, only
            ' whether it is empty.
            Select Case SetupInfoTemp.F4tNumber
                Case 1
                    Info = MainStartup.F4T1.Text
                Case 2
                    Info = MainStartup.F4T2.Text
                Case 3
                    Info = MainStartup.F4T3.Text
                Case 4
                    Info = MainStartup.F4T4.Text
                Case 5
                    Info = MainStartup.F4T5.Text
                Case 6
                    Info = MainStartup.F4T6.Text
                Case 7
                    Info = MainStartup.F4T7.Text
                Case 8
                    Info = MainStartup.F4T8.Text
                Case 9
                    Info = MainStartup.F4T9.Text
                Case 10
                    Info = MainStartup.F4T10.Text
                Case 11
                    Info = MainStartup.F4T11.Text
                Case 12
                    Info = MainStartup.F4T12.Text
                Case 13
                    Info = MainStartup.F4T13.Text
                Case 14
                    Info = MainStartup.F4T14.Text
                Case 15
                    Info = MainStartup.F4T15.Text
                Case 16
                    Info = MainStartup.F4T16.Text
                Case 17
                    Info = MainStartup.F4T17.Text
                Case 18
                    Info = MainStartup.F4T18.Text
                Case 19
                    Info = MainStartup.F4T19.Text
                Case 20
                    Info = MainStartup.F4T20.Text
                Case 21
                    Info = MainStartup.F4T21.Text
                Case 22
                    Info = MainStartup.F4T22.Text
                Case 23
                    Info = MainStartup.F4T23.Text
                Case 24
                    Info = MainStartup.F4T24.Text
                Case 25
                    Info = MainStartup.F4T25.Text
                Case 26
                    Info = MainStartup.F4T26.Text
                Case 27
                    Info = MainStartup.F4T27.Text
                Case 28
                    Info = MainStartup.F4T28.Text
                Case 29
                    Info = MainStartup.F4T29.Text
                Case 30
                    Info = MainStartup.F4T30.Text
                Case 31
                    Info = MainStartup.F4T31.Text
                Case 32
                    Info = MainStartup.F4T32.Text
                Case 33
                    Info = MainStartup.F4T33.Text
                Case 34
                    Info = MainStartup.F4T34.Text
                Case 35
                    Info = MainStartup.F4T35.Text
                Case 36
                    Info = MainStartup.F4T36.Text
                Case 37
                    Info = MainStartup.F4T37.Text
                Case 38
                    Info = MainStartup.F4T38.Text
                Case 39
                    Info = MainStartup.F4T39.Text
                Case 40
                    Info = MainStartup.F4T40.Text
                Case 41
                    Info = MainStartup.F4T41.Text
                Case 42
                    Info = MainStartup.F4T42.Text
                Case 43
                    Info = MainStartup.F4T43.Text
                Case 44
                    Info = MainStartup.F4T44.Text
                Case 45
                    Info = MainStartup.F4T45.Text
                Case 46
                    Info = MainStartup.F4T46.Text
                Case 47
                    Info = MainStartup.F4T47.Text
                Case 48
                    Info = MainStartup.F4T48.Text
                Case 49
                    Info = MainStartup.F4T49.Text
                Case 50
                    Info = MainStartup.F4T50.Text
            End Select
        End If

        ' Any non-empty text turns on polling for this controller. Blank text on the selected
        ' control leaves the port with at most the reads made in the final If block after this
        ' one.
        If Info <> "" Then
            ' The Catch reports any exception. If one call throws, every read after it in
            ' this block is never scheduled. The second Try still runs,
            ' because it is a separate block.
            Try
                ' Zone temperatures. Channel 0 reads zones 1 to 3 with two registers each. The
                ' middle test is "below 4 and not 0", so negative channel numbers join the 1-to-3
                ' group, which reads one register per zone. All other values read two registers,
                ' but only for zones 1 and 2. Slot 12 repeats slot 1's base and count in every
                ' branch.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(1, Temp, ControlMain.ZoneTempAddr1 + Offset, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(12, Temp, ControlMain.ZoneTempAddr1 + Offset, 2, MainStartup.UpdateRate1) ' used just for F4 Timer Enable - Temp 1
                    ComPort.ReadHoldingRegisters(2, Temp, ControlMain.ZoneTempAddr2 + Offset, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(3, Temp, ControlMain.ZoneTempAddr3 + Offset, 2, MainStartup.UpdateRate1)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ' Same three zones as channel 0, but one register each, so with a base of 300
                    ' and Offset 0 zone 1 covers only register 300 instead of 300 and 301.
                    ComPort.ReadHoldingRegisters(1, Temp, ControlMain.ZoneTempAddr1 + Offset, 1, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(12, Temp, ControlMain.ZoneTempAddr1 + Offset, 1, MainStartup.UpdateRate1) ' used just for F4 Timer Enable - Temp 1
                    ' The value returned by get_Register is discarded, so only the call itself has
                    ' any effect here. It comes right after slot 12 is set up and before zone 2.
                    ComPort.get_Register(12, 0)
                    ComPort.ReadHoldingRegisters(2, Temp, ControlMain.ZoneTempAddr2 + Offset, 1, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(3, Temp, ControlMain.ZoneTempAddr3 + Offset, 1, MainStartup.UpdateRate1)
                Else
                    ' Channels 4 and above never schedule slot 3, so zone 3 is not polled for
                    ' them.
                    ComPort.ReadHoldingRegisters(1, Temp, ControlMain.ZoneTempAddr1 + Offset, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(12, Temp, ControlMain.ZoneTempAddr1 + Offset, 2, MainStartup.UpdateRate1) ' used just for F4 Timer Enable - Temp 1
                    ComPort.ReadHoldingRegisters(2, Temp, ControlMain.ZoneTempAddr2 + Offset, 2, MainStartup.UpdateRate1)
                End If

                ' Setpoints. Channel 0 reads four registers for each of the two setpoints, and
                ' every other channel reads two.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(4, Temp, ControlMain.TargetSetpointAddr + Offset, 4, MainStartup.UpdateRate4)
                    ComPort.ReadHoldingRegisters(5, Temp, ControlMain.CurrentSetpointAddr + Offset, 4, MainStartup.UpdateRate4)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ' The 1-to-3 group matches the plain Else branch in size but leaves out slots
                    ' 9 and 10.
                    ComPort.ReadHoldingRegisters(4, Temp, ControlMain.TargetSetpointAddr + Offset, 2, MainStartup.UpdateRate4)
                    ComPort.ReadHoldingRegisters(5, Temp, ControlMain.CurrentSetpointAddr + Offset, 2, MainStartup.UpdateRate4)
                Else
                    ' Only channels 4 and above add slots 9 and 10. Slot 10 starts at
                    ' CurrentSP2Addr, the same base and count that slot 93 uses below, but at
                    ' UpdateRate4 instead of UpdateRate2.
                    ComPort.ReadHoldingRegisters(4, Temp, ControlMain.TargetSetpointAddr + Offset, 2, MainStartup.UpdateRate4)
                    ComPort.ReadHoldingRegisters(5, Temp, ControlMain.CurrentSetpointAddr + Offset, 2, MainStartup.UpdateRate4)
                    ComPort.ReadHoldingRegisters(9, Temp, ControlMain.TargetSetpointAddr2 + Offset, 2, MainStartup.UpdateRate4)
                    ComPort.ReadHoldingRegisters(10, Temp, ControlMain.CurrentSP2Addr + Offset, 2, MainStartup.UpdateRate4)
                End If

                ' The current-profile read shrinks from 20 registers for channel 0, to 10 for 1 to
                ' 3, to 3 for the rest. The second Try schedules slot 13 again for channels 0 to
                ' 3, with the same length but at UpdateRate10.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(13, Temp, ControlMain.CurrentProfileAddr + Offset, 20, MainStartup.UpdateRate6)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(13, Temp, ControlMain.CurrentProfileAddr + Offset, 10, MainStartup.UpdateRate6)
                Else
                    ComPort.ReadHoldingRegisters(13, Temp, ControlMain.CurrentProfileAddr + Offset, 3, MainStartup.UpdateRate6)
                End If

                ' From here on, calls without a channel test run for every channel value, with
                ' fixed counts.
                ComPort.ReadHoldingRegisters(16, Temp, ControlMain.LimitStatusAddr + Offset, 1, MainStartup.UpdateRate2)

                ' Slots 17 to 19 each use a different update rate: profile rate 10 registers,
                ' profile time 12 registers, cool power 1 a single register.
                ComPort.ReadHoldingRegisters(17, Temp, ControlMain.ProfileRateAddr1 + Offset, 10, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(18, Temp, ControlMain.ProfileTimeAddr1 + Offset, 12, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(19, Temp, ControlMain.CoolPower1Addr + Offset, 1, MainStartup.UpdateRate9)

                ' Slots 20 to 24 are single registers at UpdateRate5. Slot 24 is scheduled again
                ' in the second Try for channel 0 only, at UpdateRate8.
                ComPort.ReadHoldingRegisters(20, Temp, ControlMain.ProfileEditNumber + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(21, Temp, ControlMain.ActiveProfileAddr + Offset, 1, MainStartup.UpdateRate5)

                ComPort.ReadHoldingRegisters(22, Temp, ControlMain.ProfileStepCountAddr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(23, Temp, ControlMain.CoolPower2Addr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(24, Temp, ControlMain.ModbusUnitsAddr + Offset, 1, MainStartup.UpdateRate5)

                ' Setpoints 1 and 2. Only channel 0 uses UpdateRate6. Channels 1 to 3 read one
                ' register and channels 4 and above read two, both at UpdateRate1.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(25, Temp, ControlMain.SetPoint1Addr + Offset, 2, MainStartup.UpdateRate6)
                    ComPort.ReadHoldingRegisters(26, Temp, ControlMain.SetPoint2Addr + Offset, 2, MainStartup.UpdateRate6)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ' One register per setpoint, matching the single-register zone reads this
                    ' group uses above.
                    ComPort.ReadHoldingRegisters(25, Temp, ControlMain.SetPoint1Addr + Offset, 1, MainStartup.UpdateRate1)
                    ' Same discarded-result call as in the zone block, here placed between slots
                    ' 25 and 26.
                    ComPort.get_Register(12, 0)
                    ComPort.ReadHoldingRegisters(26, Temp, ControlMain.SetPoint2Addr + Offset, 1, MainStartup.UpdateRate1)
                Else
                    ' Two registers each at UpdateRate1, so these setpoints refresh at the same
                    ' rate as the zone temperatures for this group.
                    ComPort.ReadHoldingRegisters(25, Temp, ControlMain.SetPoint1Addr + Offset, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(26, Temp, ControlMain.SetPoint2Addr + Offset, 2, MainStartup.UpdateRate1)
                End If

                ' The same two bases are read again in slots 158 and 159, with 8 registers each at
                ' UpdateRate7.
                ComPort.ReadHoldingRegisters(27, Temp, ControlMain.Mode1ActiveAddr + Offset, 1, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(28, Temp, ControlMain.Mode2ActiveAddr + Offset, 1, MainStartup.UpdateRate10)

                ' Heat power 1. There is no Else, so channels 4 to 9 schedule nothing on slot 29.
                ' Channel 0 reads 10 registers, 1 to 3 read 1, and above 9 read 4.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(29, Temp, ControlMain.HeatPower1Addr + Offset, 10, MainStartup.UpdateRate9)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(29, Temp, ControlMain.HeatPower1Addr + Offset, 1, MainStartup.UpdateRate9)
                ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(29, Temp, ControlMain.HeatPower1Addr + Offset, 4, MainStartup.UpdateRate9)
                End If

                ' Heat power 2 follows the same split as slot 29: 10, 1, 4 or nothing.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(30, Temp, ControlMain.HeatPower2Addr + Offset, 10, MainStartup.UpdateRate9)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(30, Temp, ControlMain.HeatPower2Addr + Offset, 1, MainStartup.UpdateRate9)
                ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(30, Temp, ControlMain.HeatPower2Addr + Offset, 4, MainStartup.UpdateRate9)
                End If

                ' First limit group: two registers each at UpdateRate2 for every channel. The
                ' second limit group is slots 118 to 121.
                ComPort.ReadHoldingRegisters(31, Temp, ControlMain.LimitTempAddr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(32, Temp, ControlMain.HiLimitTempAddr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(33, Temp, ControlMain.LowLimitTempAddr + Offset, 2, MainStartup.UpdateRate2)

                ' Eight event words, one register each at UpdateRate4. Each base comes from its
                ' own ControlMain field, so the events are not assumed to be adjacent on the
                ' device.
                ComPort.ReadHoldingRegisters(34, Temp, ControlMain.Event1Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(35, Temp, ControlMain.Event2Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(36, Temp, ControlMain.Event3Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(37, Temp, ControlMain.Event4Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(38, Temp, ControlMain.Event5Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(39, Temp, ControlMain.Event6Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(40, Temp, ControlMain.Event7Addr + Offset, 1, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(41, Temp, ControlMain.Event8Addr + Offset, 1, MainStartup.UpdateRate4)

                ' High alarms 1 and 2 read four registers, except channels 1 to 3, which read two.
                ' The Else branch is identical to the channel 0 branch.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(42, Temp, ControlMain.HighAlarm1Addr + Offset, 4, MainStartup.UpdateRate6)
                    ComPort.ReadHoldingRegisters(43, Temp, ControlMain.HighAlarm2Addr + Offset, 4, MainStartup.UpdateRate6)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(42, Temp, ControlMain.HighAlarm1Addr + Offset, 2, MainStartup.UpdateRate6)
                    ComPort.ReadHoldingRegisters(43, Temp, ControlMain.HighAlarm2Addr + Offset, 2, MainStartup.UpdateRate6)
                Else
                    ComPort.ReadHoldingRegisters(42, Temp, ControlMain.HighAlarm1Addr + Offset, 4, MainStartup.UpdateRate6)
                    ComPort.ReadHoldingRegisters(43, Temp, ControlMain.HighAlarm2Addr + Offset, 4, MainStartup.UpdateRate6)
                End If

                ' High alarms 3 to 8 read four registers for every channel. Alarm 8 alone uses
                ' UpdateRate5 instead of UpdateRate6.
                ComPort.ReadHoldingRegisters(44, Temp, ControlMain.HighAlarm3Addr + Offset, 4, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(45, Temp, ControlMain.HighAlarm4Addr + Offset, 4, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(46, Temp, ControlMain.HighAlarm5Addr + Offset, 4, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(47, Temp, ControlMain.HighAlarm6Addr + Offset, 4, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(48, Temp, ControlMain.HighAlarm7Addr + Offset, 4, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(49, Temp, ControlMain.HighAlarm8Addr + Offset, 4, MainStartup.UpdateRate5)

                ' Alarm status words 3 to 8, one register each. Status 1 and 2 are read in the
                ' second Try instead, with lengths that depend on the channel.
                ComPort.ReadHoldingRegisters(50, Temp, ControlMain.AlarmStatus3Addr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(51, Temp, ControlMain.AlarmStatus4Addr + Offset, 1, MainStartup.UpdateRate5)

                ComPort.ReadHoldingRegisters(52, Temp, ControlMain.AlarmStatus5Addr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(53, Temp, ControlMain.AlarmStatus6Addr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(54, Temp, ControlMain.AlarmStatus7Addr + Offset, 1, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(55, Temp, ControlMain.AlarmStatus8Addr + Offset, 1, MainStartup.UpdateRate5)

                ' Profile name blocks 1 to 13 span 100 registers each; with a base of 1000 and
                ' Offset 0, block 1 covers 1000 through 1099. Their rates alternate between
                ' UpdateRate10 and UpdateRate9 in runs. Block 14 is 20 registers at UpdateRate8.
                ComPort.ReadHoldingRegisters(56, Temp, ControlMain.ProfileNameAddr1 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(57, Temp, ControlMain.ProfileNameAddr2 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(58, Temp, ControlMain.ProfileNameAddr3 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(59, Temp, ControlMain.ProfileNameAddr4 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(60, Temp, ControlMain.ProfileNameAddr5 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(61, Temp, ControlMain.ProfileNameAddr6 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(62, Temp, ControlMain.ProfileNameAddr7 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(63, Temp, ControlMain.ProfileNameAddr8 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(64, Temp, ControlMain.ProfileNameAddr9 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(65, Temp, ControlMain.ProfileNameAddr10 + Offset, 100, MainStartup.UpdateRate10)
                ComPort.ReadHoldingRegisters(66, Temp, ControlMain.ProfileNameAddr11 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(67, Temp, ControlMain.ProfileNameAddr12 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(68, Temp, ControlMain.ProfileNameAddr13 + Offset, 100, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(69, Temp, ControlMain.ProfileNameAddr14 + Offset, 20, MainStartup.UpdateRate8)

                ' Two 18-register CascadeHeatPwr blocks, with the single MathSourceE register
                ' between them, all at UpdateRate7.
                ComPort.ReadHoldingRegisters(70, Temp, ControlMain.CascadeHeatPwrAddr1 + Offset, 18, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(71, Temp, ControlMain.MathSourceEAddr + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(72, Temp, ControlMain.CascadeHeatPwrAddr2 + Offset, 18, MainStartup.UpdateRate7)

                ' Profile name blocks 18 to 28 are 20 registers each. Blocks 21 to 24 use
                ' UpdateRate6 and the rest UpdateRate7.
                ComPort.ReadHoldingRegisters(73, Temp, ControlMain.ProfileNameAddr18 + Offset, 20, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(74, Temp, ControlMain.ProfileNameAddr19 + Offset, 20, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(75, Temp, ControlMain.ProfileNameAddr20 + Offset, 20, MainStartup.UpdateRate7)

                ' Blocks 21 to 24 are the only 20-register name blocks at UpdateRate6.
                ComPort.ReadHoldingRegisters(76, Temp, ControlMain.ProfileNameAddr21 + Offset, 20, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(77, Temp, ControlMain.ProfileNameAddr22 + Offset, 20, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(78, Temp, ControlMain.ProfileNameAddr23 + Offset, 20, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(79, Temp, ControlMain.ProfileNameAddr24 + Offset, 20, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(80, Temp, ControlMain.ProfileNameAddr25 + Offset, 20, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(81, Temp, ControlMain.ProfileNameAddr26 + Offset, 20, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(82, Temp, ControlMain.ProfileNameAddr27 + Offset, 20, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(83, Temp, ControlMain.ProfileNameAddr28 + Offset, 20, MainStartup.UpdateRate7)

                ' Ramp rates for indexes 1 to 4, two registers each at UpdateRate9.
                ComPort.ReadHoldingRegisters(84, Temp, ControlMain.RampRateAddr1 + Offset, 2, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(85, Temp, ControlMain.RampRateAddr2 + Offset, 2, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(86, Temp, ControlMain.RampRateAddr3 + Offset, 2, MainStartup.UpdateRate9)
                ComPort.ReadHoldingRegisters(87, Temp, ControlMain.RampRateAddr4 + Offset, 2, MainStartup.UpdateRate9)

                ' Ramp actions for indexes 1 to 4, three registers each at UpdateRate8.
                ComPort.ReadHoldingRegisters(88, Temp, ControlMain.RampActionAddr1 + Offset, 3, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(89, Temp, ControlMain.RampActionAddr2 + Offset, 3, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(90, Temp, ControlMain.RampActionAddr3 + Offset, 3, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(91, Temp, ControlMain.RampActionAddr4 + Offset, 3, MainStartup.UpdateRate8)

                ' Current setpoints 1 to 4, two registers each at UpdateRate2, scheduled for every
                ' channel.
                ComPort.ReadHoldingRegisters(92, Temp, ControlMain.CurrentSP1Addr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(93, Temp, ControlMain.CurrentSP2Addr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(94, Temp, ControlMain.CurrentSP3Addr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(95, Temp, ControlMain.CurrentSP4Addr + Offset, 2, MainStartup.UpdateRate2)

                ' Slot 96 is read only by the 1-to-3 group, four registers from F4WaitAddr.
                If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 4 Then
                    ComPort.ReadHoldingRegisters(96, Temp, ControlMain.F4WaitAddr + Offset, 4, MainStartup.UpdateRate2)
                End If

                ' Variables 5 to 12 are four registers each at UpdateRate3.
                ComPort.ReadHoldingRegisters(98, Temp, ControlMain.VarAddr5 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(99, Temp, ControlMain.VarAddr6 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(100, Temp, ControlMain.VarAddr7 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(101, Temp, ControlMain.VarAddr8 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(102, Temp, ControlMain.VarAddr9 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(103, Temp, ControlMain.VarAddr10 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(104, Temp, ControlMain.VarAddr11 + Offset, 4, MainStartup.UpdateRate3)
                ComPort.ReadHoldingRegisters(105, Temp, ControlMain.VarAddr12 + Offset, 4, MainStartup.UpdateRate3)

                ' RampRates is four registers at UpdateRate1, the rate the zone temperatures use.
                ComPort.ReadHoldingRegisters(106, Temp, ControlMain.RampRatesAddr + Offset, 4, MainStartup.UpdateRate1)
                ' Heat power 3 and 4 read 10 registers for every channel, unlike heat power 1 and
                ' 2, whose length depends on the channel.
                ComPort.ReadHoldingRegisters(107, Temp, ControlMain.HeatPower3Addr + Offset, 10, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(108, Temp, ControlMain.HeatPower4Addr + Offset, 10, MainStartup.UpdateRate5)

                ' Setpoints 3 and 4 are two registers at UpdateRate2 for every channel.
                ComPort.ReadHoldingRegisters(109, Temp, ControlMain.SetPoint3Addr + Offset, 2, MainStartup.UpdateRate2)
                ComPort.ReadHoldingRegisters(110, Temp, ControlMain.SetPoint4Addr + Offset, 2, MainStartup.UpdateRate2)

                ' Mode 3 and 4 are one register each at UpdateRate7.
                ComPort.ReadHoldingRegisters(111, Temp, ControlMain.Mode3ActiveAddr + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(112, Temp, ControlMain.Mode4ActiveAddr + Offset, 1, MainStartup.UpdateRate7)

                ' Zones 4 to 8 read three registers each for every channel, while zones 1 to 3
                ' vary with the channel above.
                ComPort.ReadHoldingRegisters(113, Temp, ControlMain.ZoneTempAddr4 + Offset, 3, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(114, Temp, ControlMain.ZoneTempAddr5 + Offset, 3, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(115, Temp, ControlMain.ZoneTempAddr6 + Offset, 3, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(116, Temp, ControlMain.ZoneTempAddr7 + Offset, 3, MainStartup.UpdateRate4)
                ComPort.ReadHoldingRegisters(117, Temp, ControlMain.ZoneTempAddr8 + Offset, 3, MainStartup.UpdateRate4)

                ' Second limit group, two registers each at UpdateRate6, followed by its
                ' one-register status at UpdateRate1.
                ComPort.ReadHoldingRegisters(118, Temp, ControlMain.LimitTempAddr2 + Offset, 2, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(119, Temp, ControlMain.HiLimitTempAddr2 + Offset, 2, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(120, Temp, ControlMain.LowLimitTempAddr2 + Offset, 2, MainStartup.UpdateRate6)

                ' Unlike LimitStatusAddr in slot 16, this status uses UpdateRate1.
                ComPort.ReadHoldingRegisters(121, Temp, ControlMain.LimitStatusAddr2 + Offset, 1, MainStartup.UpdateRate1)
                ' Slots 122 and 123. Channel 0 reads IntAddr1 and IntAddr2 with 14 registers, and
                ' channels 1 to 3 read them with 6. Channels above 9 read HeatPBAddr1 and
                ' HeatPBAddr2 with 14 under the same slots. Channels 4 to 9 schedule nothing.
                ' Channel 0 also sets slots 124 and 125 here at UpdateRate5.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(122, Temp, ControlMain.IntAddr1 + Offset, 14, MainStartup.UpdateRate5)
                    ComPort.ReadHoldingRegisters(123, Temp, ControlMain.IntAddr2 + Offset, 14, MainStartup.UpdateRate5)
                    ComPort.ReadHoldingRegisters(124, Temp, ControlMain.IntAddr3 + Offset, 14, MainStartup.UpdateRate5)
                    ComPort.ReadHoldingRegisters(125, Temp, ControlMain.IntAddr4 + Offset, 14, MainStartup.UpdateRate5)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(122, Temp, ControlMain.IntAddr1 + Offset, 6, MainStartup.UpdateRate5)
                    ComPort.ReadHoldingRegisters(123, Temp, ControlMain.IntAddr2 + Offset, 6, MainStartup.UpdateRate5)
                ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(122, Temp, ControlMain.HeatPBAddr1 + Offset, 14, MainStartup.UpdateRate6) ' temp - not sure why Cascade Inner gain went here.
                    ComPort.ReadHoldingRegisters(123, Temp, ControlMain.HeatPBAddr2 + Offset, 14, MainStartup.UpdateRate6) ' temp - not sure why Cascade Inner gain went here.
                End If
                ' Slots 124 and 125 run after the If for every channel. For channel 0 they are
                ' therefore issued a second time, with the same base and count but UpdateRate6
                ' instead of UpdateRate5.
                ComPort.ReadHoldingRegisters(124, Temp, ControlMain.IntAddr3 + Offset, 14, MainStartup.UpdateRate6) ' temp - not sure why Cascade Inner gain went here.
                ComPort.ReadHoldingRegisters(125, Temp, ControlMain.IntAddr4 + Offset, 14, MainStartup.UpdateRate6) ' temp - not sure why Cascade Inner gain went here.
                ' Cascade blocks: inner and outer controller data are 8 registers each, inner dead
                ' bands 2, all at UpdateRate6.
                ComPort.ReadHoldingRegisters(126, Temp, ControlMain.CascadeInnerCtrAddr1 + Offset, 8, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(127, Temp, ControlMain.CascadeOuterCtrAddr1 + Offset, 8, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(128, Temp, ControlMain.CascadeInnerDeadBDAddr1 + Offset, 2, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(129, Temp, ControlMain.CascadeInnerDeadBDAddr2 + Offset, 2, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(130, Temp, ControlMain.CascadeInnerCtrAddr2 + Offset, 8, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(131, Temp, ControlMain.CascadeOuterCtrAddr2 + Offset, 8, MainStartup.UpdateRate6)
                ' HeatPB for indexes 3 and 4, then CoolPB and DeadBand for indexes 1 to 4, two
                ' registers each at UpdateRate5.
                ComPort.ReadHoldingRegisters(132, Temp, ControlMain.HeatPBAddr3 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(133, Temp, ControlMain.HeatPBAddr4 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(134, Temp, ControlMain.CoolPBAddr1 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(135, Temp, ControlMain.CoolPBAddr2 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(136, Temp, ControlMain.CoolPBAddr3 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(137, Temp, ControlMain.CoolPBAddr4 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(138, Temp, ControlMain.DeadBandAddr1 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(139, Temp, ControlMain.DeadBandAddr2 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(140, Temp, ControlMain.DeadBandAddr3 + Offset, 2, MainStartup.UpdateRate5)
                ComPort.ReadHoldingRegisters(141, Temp, ControlMain.DeadBandAddr4 + Offset, 2, MainStartup.UpdateRate5)
                ' AutoSP reads two registers, and AutoAg and AutoStatus one each, for indexes 1 to
                ' 4. AutoStatus uses UpdateRate8, the others UpdateRate7.
                ComPort.ReadHoldingRegisters(142, Temp, ControlMain.AutoSPAddr1 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(143, Temp, ControlMain.AutoSPAddr2 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(144, Temp, ControlMain.AutoSPAddr3 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(145, Temp, ControlMain.AutoSPAddr4 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(146, Temp, ControlMain.AutoAgAddr1 + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(147, Temp, ControlMain.AutoAgAddr2 + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(148, Temp, ControlMain.AutoAgAddr3 + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(149, Temp, ControlMain.AutoAgAddr4 + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(150, Temp, ControlMain.AutoStatusAddr1 + Offset, 1, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(151, Temp, ControlMain.AutoStatusAddr2 + Offset, 1, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(152, Temp, ControlMain.AutoStatusAddr3 + Offset, 1, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(153, Temp, ControlMain.AutoStatusAddr4 + Offset, 1, MainStartup.UpdateRate8)
                ' The two six-register OuterDeadBand blocks sit on either side of the one-register
                ' CascadeFunction reads.
                ComPort.ReadHoldingRegisters(154, Temp, ControlMain.OuterDeadBandAddr1 + Offset, 6, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(155, Temp, ControlMain.CascadeFunctionAddr1 + Offset, 1, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(156, Temp, ControlMain.CascadeFunctionAddr2 + Offset, 1, MainStartup.UpdateRate8)
                ComPort.ReadHoldingRegisters(157, Temp, ControlMain.OuterDeadBandAddr2 + Offset, 6, MainStartup.UpdateRate8)
                ' Same bases as slots 27 and 28, but 8 registers at UpdateRate7.
                ComPort.ReadHoldingRegisters(158, Temp, ControlMain.Mode1ActiveAddr + Offset, 8, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(159, Temp, ControlMain.Mode2ActiveAddr + Offset, 8, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(160, Temp, ControlMain.OuterDerAddr1 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(161, Temp, ControlMain.OuterDerAddr2 + Offset, 2, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(162, Temp, ControlMain.CascadeSingleSPAddr1 + Offset, 1, MainStartup.UpdateRate7)
                ComPort.ReadHoldingRegisters(163, Temp, ControlMain.CascadeSingleSPAddr2 + Offset, 1, MainStartup.UpdateRate7)
                ' Offset is not added from slot 184 onward, so these reads hit the same registers
                ' whatever Offset the caller passes. With Offset 100 and DigitalAddr1 500, slot
                ' 184 still starts at 500.
                ComPort.ReadHoldingRegisters(184, Temp, ControlMain.DigitalAddr1, 1, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(185, Temp, ControlMain.DigitalAddr2, 1, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(186, Temp, ControlMain.DigitalAddr3, 1, MainStartup.UpdateRate6)
                ComPort.ReadHoldingRegisters(187, Temp, ControlMain.DigitalAddr4, 1, MainStartup.UpdateRate6)

                ' Input error words for eight inputs are polled only for channel 0, one register
                ' each at UpdateRate10.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(188, Temp, ControlMain.InputErrorAddr1, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(189, Temp, ControlMain.InputErrorAddr2, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(190, Temp, ControlMain.InputErrorAddr3, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(191, Temp, ControlMain.InputErrorAddr4, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(192, Temp, ControlMain.InputErrorAddr5, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(193, Temp, ControlMain.InputErrorAddr6, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(194, Temp, ControlMain.InputErrorAddr7, 1, MainStartup.UpdateRate10)
                    ComPort.ReadHoldingRegisters(195, Temp, ControlMain.InputErrorAddr8, 1, MainStartup.UpdateRate10)
                End If

                ' Only channel 0 gets the 24 analog input reads in slots 200 to 223, two registers
                ' each at UpdateRate1. The field suffixes run 11 to 14 up to 61 to 64.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(200, Temp, ControlMain.AnalogInAddr11, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(201, Temp, ControlMain.AnalogInAddr12, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(202, Temp, ControlMain.AnalogInAddr13, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(203, Temp, ControlMain.AnalogInAddr14, 2, MainStartup.UpdateRate1)

                    ComPort.ReadHoldingRegisters(204, Temp, ControlMain.AnalogInAddr21, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(205, Temp, ControlMain.AnalogInAddr22, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(206, Temp, ControlMain.AnalogInAddr23, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(207, Temp, ControlMain.AnalogInAddr24, 2, MainStartup.UpdateRate1)

                    ComPort.ReadHoldingRegisters(208, Temp, ControlMain.AnalogInAddr31, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(209, Temp, ControlMain.AnalogInAddr32, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(210, Temp, ControlMain.AnalogInAddr33, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(211, Temp, ControlMain.AnalogInAddr34, 2, MainStartup.UpdateRate1)

                    ComPort.ReadHoldingRegisters(212, Temp, ControlMain.AnalogInAddr41, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(213, Temp, ControlMain.AnalogInAddr42, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(214, Temp, ControlMain.AnalogInAddr43, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(215, Temp, ControlMain.AnalogInAddr44, 2, MainStartup.UpdateRate1)

                    ComPort.ReadHoldingRegisters(216, Temp, ControlMain.AnalogInAddr51, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(217, Temp, ControlMain.AnalogInAddr52, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(218, Temp, ControlMain.AnalogInAddr53, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(219, Temp, ControlMain.AnalogInAddr54, 2, MainStartup.UpdateRate1)

                    ComPort.ReadHoldingRegisters(220, Temp, ControlMain.AnalogInAddr61, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(221, Temp, ControlMain.AnalogInAddr62, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(222, Temp, ControlMain.AnalogInAddr63, 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(223, Temp, ControlMain.AnalogInAddr64, 2, MainStartup.UpdateRate1)
                End If

            Catch ex As Exception
                ' Shows the exception text without stopping the method. The final If block after
                ' both Try blocks still runs.
                MsgBox("Register polling setup was not completed: " & ex.Message, MsgBoxStyle.Exclamation)
            End Try
            ' Passes SetupInfoTemp.NetworkAddr directly where the first block passed Temp; both
            ' hold the same address.
            Try
                ' Profile status. Channel 0 and channels above 9 read 6 registers. Channels below
                ' 4 other than 0 read 1 register, with get_Register calls on slots 14 and 12
                ' around it. Channels 4 to 9 schedule nothing.
                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then ' temp testing first input, or for pressure controllers only F4TEnable.comms..this entry is technically correct because you want a direct read.
                    ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStatusAddr + Offset, 6, MainStartup.UpdateRate3)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                    ' get_Register on slot 14 runs before slot 14 is set up again, and on slot 12
                    ' after it. Both results are discarded.
                    ComPort.get_Register(14, 0)
                    ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStatusAddr + Offset, 1, MainStartup.UpdateRate3)
                    ComPort.get_Register(12, 0)
                End If
                ' Step time: 6 registers for channel 0 or above 9, 3 for 1 to 3, none for 4 to 9.
                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, ControlMain.StepTimeSecAddr + Offset, 6, MainStartup.UpdateRate1)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then ' does not apply to CS80
                    ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, ControlMain.StepTimeSecAddr + Offset, 3, MainStartup.UpdateRate1)
                End If
                ' Step number reads 12 registers for channel 0 and 2 for 1 to 3.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepNumberAddr + Offset, 12, MainStartup.UpdateRate1)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepNumberAddr + Offset, 2, MainStartup.UpdateRate1)
                Else
                    ' Every other channel reuses slot 8 but reads 6 registers from StepTypeAddr
                    ' instead of StepNumberAddr.
                    ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepTypeAddr + Offset, 6, MainStartup.UpdateRate1)
                End If

                ' Alarm status 1 reads 5 registers for channels below 4 other than 0 and 1
                ' register otherwise. Here the 1-to-3 group reads more registers than channel 0,
                ' the reverse of most blocks above.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr + Offset, 1, MainStartup.UpdateRate6)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                    ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr + Offset, 5, MainStartup.UpdateRate6)
                Else
                    ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr + Offset, 1, MainStartup.UpdateRate6)
                End If

                ' Slot 13 is scheduled again at the first block's length but at UpdateRate10.
                ' Channels 4 and above skip this, so their 3-register read from the first Try is
                ' the only one.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, ControlMain.CurrentProfileAddr + Offset, 20, MainStartup.UpdateRate10)
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, ControlMain.CurrentProfileAddr + Offset, 10, MainStartup.UpdateRate10)
                End If

                ' Channel 0 alone repeats slot 24 at UpdateRate8 and adds alarm status 2 and the
                ' 10-register NumberFileSteps block.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(24, SetupInfoTemp.NetworkAddr, ControlMain.ModbusUnitsAddr + Offset, 1, MainStartup.UpdateRate8)
                    ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus2Addr + Offset, 1, MainStartup.UpdateRate8)
                    ComPort.ReadHoldingRegisters(7, SetupInfoTemp.NetworkAddr, ControlMain.NumberFileStepsAddr + Offset, 10, MainStartup.UpdateRate8)
                End If

                ' Channels above 9 also read alarm status 2; channels 1 to 9 never schedule slot
                ' 15.
                If SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus2Addr + Offset, 1, MainStartup.UpdateRate8)
                End If
            Catch ex As Exception
                ' As with the first block, the method continues to the final If block after this
                ' message.
                MsgBox("Profile status, step and alarm polling setup was not completed: " & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
        ' The hand-off runs even when Info was empty, and it sits outside both Try blocks, so an
        ' exception here reaches the caller. Channels below 4 other than 0 read slot 233 without
        ' Offset and then call EnableComs.Address.
        If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 4 Then
            ComPort.ReadHoldingRegisters(233, SetupInfoTemp.NetworkAddr, ControlMain.ZoneTempAddr1, 1, MainStartup.UpdateRate1)
            EnableComs.Address(ComPort, SetupInfoTemp)
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber = 8 Then
            ComPort.ReadHoldingRegisters(232, SetupInfoTemp.NetworkAddr, ControlMain.ZoneTempAddr1, 1, MainStartup.UpdateRate1)
            F4TEnable.Comms(SetupInfoTemp, ComPort)
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            ' For whole-number channels this branch is only 10. It is the only hand-off read that
            ' adds Offset, so with Offset 20 it starts 20 registers past the address slots 232 and
            ' 233 use. Channels 4 to 7, 9 and above 10 get no hand-off.
            ComPort.ReadHoldingRegisters(234, SetupInfoTemp.NetworkAddr, ControlMain.ZoneTempAddr1 + Offset, 1, MainStartup.UpdateRate1)
            EnableComs.Address(ComPort, SetupInfoTemp)
        End If
    End Sub
    ''' <summary>
    ''' Waits about DelayInSeconds seconds by checking the clock every 50 ms while calling
    ''' Application.DoEvents. The form keeps painting and handling input during the wait, and any
    ''' event handler, including one that re-enters this code, can run before the method returns.
    ''' </summary>
    Public Shared Sub Delay1(DelayInSeconds As Integer)
        Dim TimeRemaining As TimeSpan
        ' The target is wall-clock time, so a change to the system clock during the wait lengthens
        ' or shortens it. DelayInSeconds 3 gives roughly 60 passes of 50 ms.
        Dim TargetTime As Date = DateTime.Now.AddSeconds(DelayInSeconds)

        Do
            TimeRemaining = TargetTime.Subtract(DateTime.Now)
            ' Queued UI messages are handled once per pass, so they are delayed by at most about
            ' one 50 ms sleep.
            Application.DoEvents()

            ' The remaining time is measured before this sleep, so the wait can overrun by up to
            ' one sleep plus DoEvents time. A zero or negative DelayInSeconds still makes one full
            ' pass.
            System.Threading.Thread.Sleep(50)
        Loop While TimeRemaining.TotalSeconds > 0

    End Sub
End Class
