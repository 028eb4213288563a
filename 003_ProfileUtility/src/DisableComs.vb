' Turns a SetupInfo profile into a series of UpdateDisable calls on the AxMbaxp control, each
' switching off one numbered channel. F4ChannelNumber splits the work into four bands: 0, 1 to 3,
' 4 to 9, and above 9. Zone, limit, alarm and cascade settings add further channels inside or
' across those bands. A number of 0 also passes the profile and control to F4TEnable.Comms, and
' every run ends with TuneComs.Disable plus channels that depend on the control's Connection
' value. Some channels, such as 5 and 122, are disabled in more than one block.
Imports AxMBAXPLib
Imports MBAXPLib
Public Class DisableComs
    ''' <summary>
    ''' Disables channels in a fixed order inside one Try, so the first exception stops every later
    ''' call, including TuneComs.Disable. The exception is only shown in a message box, not passed
    ''' to the caller. For F4ChannelNumber 12, four blocks run: the above-9 block, the limit block
    ''' for 0 or above 9, the nonzero zone block and the final above-9 block. The 0, 1 to 3 and 4 to
    ''' 9 paths are skipped.
    ''' </summary>
    Public Shared Sub Address(ByVal ComPort As AxMbaxp, ByVal ControlMain As Main1, ByVal SetupInfoTemp As SetupInfo)
        Try
            ' In the above-9 band these channels go off unconditionally, and 71, 88/84 and 89/85
            ' then follow the zone settings.
            If SetupInfoTemp.F4ChannelNumber > 9 Then
                '--------------------------------  Disable  -------------------------------------------------
                ComPort.UpdateDisable(30)
                ComPort.UpdateDisable(29)
                ComPort.UpdateDisable(25)
                ComPort.UpdateDisable(26)
                ComPort.UpdateDisable(27)
                ComPort.UpdateDisable(28)
                ComPort.UpdateDisable(9)
                ComPort.UpdateDisable(10)
                ComPort.UpdateDisable(5)

                ComPort.UpdateDisable(122)
                ComPort.UpdateDisable(123)
                ComPort.UpdateDisable(142)
                ComPort.UpdateDisable(92)
                ComPort.UpdateDisable(93)

                ' Only the value 1 of ZoneLoopComboBox1 adds channel 71 here; the 1 to 3 band
                ' handles this setting separately further down.
                If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                    ComPort.UpdateDisable(71)
                End If
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ComPort.UpdateDisable(88)
                    ComPort.UpdateDisable(84)
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ComPort.UpdateDisable(89)
                    ComPort.UpdateDisable(85)
                End If
            End If
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then ' Setback Channel used when F4 channel number is not a setback channel
                ComPort.UpdateDisable(34) : ComPort.UpdateDisable(35) : ComPort.UpdateDisable(36) : ComPort.UpdateDisable(37) : ComPort.UpdateDisable(38)
                ComPort.UpdateDisable(39) : ComPort.UpdateDisable(40) : ComPort.UpdateDisable(41) : ComPort.UpdateDisable(96) : ComPort.UpdateDisable(122)
                ComPort.UpdateDisable(123) : ComPort.UpdateDisable(184) : ComPort.UpdateDisable(185) : ComPort.UpdateDisable(186) : ComPort.UpdateDisable(187)
            End If
            ' For 0 this covers channels 188 to 195, 200 to 223, plus 4 and 5.
            If SetupInfoTemp.F4ChannelNumber = 0 Then ' when F4 channel number is a zero, disable all setback channels
                ComPort.UpdateDisable(188) : ComPort.UpdateDisable(189) : ComPort.UpdateDisable(190) : ComPort.UpdateDisable(191)
                ComPort.UpdateDisable(192) : ComPort.UpdateDisable(193) : ComPort.UpdateDisable(194) : ComPort.UpdateDisable(195) : ComPort.UpdateDisable(200)
                ComPort.UpdateDisable(201) : ComPort.UpdateDisable(202) : ComPort.UpdateDisable(203) : ComPort.UpdateDisable(204) : ComPort.UpdateDisable(205)
                ComPort.UpdateDisable(206) : ComPort.UpdateDisable(207) : ComPort.UpdateDisable(208) : ComPort.UpdateDisable(209) : ComPort.UpdateDisable(210)
                ComPort.UpdateDisable(211) : ComPort.UpdateDisable(212) : ComPort.UpdateDisable(213) : ComPort.UpdateDisable(214) : ComPort.UpdateDisable(215)
                ComPort.UpdateDisable(216) : ComPort.UpdateDisable(217) : ComPort.UpdateDisable(218) : ComPort.UpdateDisable(219) : ComPort.UpdateDisable(220)
                ComPort.UpdateDisable(221) : ComPort.UpdateDisable(222) : ComPort.UpdateDisable(223) : ComPort.UpdateDisable(4) : ComPort.UpdateDisable(5)
            End If

            ' Limit channels 31 to 33 and 118 to 120 are disabled only for 0 or above 9, so 1 to 9
            ' leave them alone. Channels 16 and 121 below follow the same buttons in every band.
            If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                If SetupInfoTemp.LimitButton1 = "YES" Then
                    ComPort.UpdateDisable(31) : ComPort.UpdateDisable(32) : ComPort.UpdateDisable(33)

                End If
                If SetupInfoTemp.LimitButton2 = "YES" Then
                    ComPort.UpdateDisable(118) : ComPort.UpdateDisable(119) : ComPort.UpdateDisable(120)

                End If
            End If
            ' Any nonzero number passes, so the 1 to 3, 4 to 9 and above-9 bands all come here.
            ' Channels 4 and 5 are disabled unconditionally in this block, and the 0 band reaches
            ' the same two channels in its own block.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                If SetupInfoTemp.ZoneButton1 = "YES" Then ComPort.UpdateDisable(1) : ComPort.UpdateDisable(12) '   Zone temp
                If SetupInfoTemp.ZoneButton2 = "YES" Then ComPort.UpdateDisable(2) ' zone temp2
                If SetupInfoTemp.ZoneButton3 = "YES" Then ComPort.UpdateDisable(3)
                ComPort.UpdateDisable(4) 'DXCZ1TYPE
                ComPort.UpdateDisable(5) 'AvgDXCZ1DT
                If SetupInfoTemp.ZoneButton4 = "YES" Then ComPort.UpdateDisable(113)
                If SetupInfoTemp.ZoneButton5 = "YES" Then ComPort.UpdateDisable(114)
                If SetupInfoTemp.ZoneButton6 = "YES" Then ComPort.UpdateDisable(115)
                If SetupInfoTemp.ZoneButton7 = "YES" Then ComPort.UpdateDisable(116)
                If SetupInfoTemp.ZoneButton8 = "YES" Then ComPort.UpdateDisable(117)
            End If
            If SetupInfoTemp.LimitButton1 = "YES" Then ComPort.UpdateDisable(16)
            If SetupInfoTemp.LimitButton2 = "YES" Then ComPort.UpdateDisable(121)
            ' AlarmUsed3 to AlarmUsed8 each disable a pair, from 50/44 up to 55/49. For 0 the
            ' whole range 44 to 55 is disabled later regardless of these flags.
            If SetupInfoTemp.AlarmUsed3 = True Then ComPort.UpdateDisable(50) : ComPort.UpdateDisable(44)
            If SetupInfoTemp.AlarmUsed4 = True Then ComPort.UpdateDisable(51) : ComPort.UpdateDisable(45)
            If SetupInfoTemp.AlarmUsed5 = True Then ComPort.UpdateDisable(52) : ComPort.UpdateDisable(46)
            If SetupInfoTemp.AlarmUsed6 = True Then ComPort.UpdateDisable(53) : ComPort.UpdateDisable(47)
            If SetupInfoTemp.AlarmUsed7 = True Then ComPort.UpdateDisable(54) : ComPort.UpdateDisable(48)
            If SetupInfoTemp.AlarmUsed8 = True Then ComPort.UpdateDisable(55) : ComPort.UpdateDisable(49)
            ' The bound is "<= 9", so 4 to 9 disable channel 162. Numbers above 9 do not get
            ' this block.
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber <= 9 Then
                ComPort.UpdateDisable(162)
            End If
            ' The cascade flags only matter when the number is 0. As a result, 162 is disabled for
            ' 1 to 9 always, and for 0 only when CascadeUsed1 is set.
            If SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.CascadeUsed1 = True Then '            Script which starts at R5 Channel 216
                ComPort.UpdateDisable(162)
            End If
            If SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.CascadeUsed2 = True Then '            Script which starts at R5 Channel 220
                ComPort.UpdateDisable(163)
            End If
            ' Only 0 and 1 to 3 take a branch; 4 to 9 and above 9 fall through without any
            ' zone-loop handling.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                F4TEnable.Comms(SetupInfoTemp, ComPort)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then '  Disable Zone Loop 1 for regular RnT
                ' ZoneLoopComboBox1 values other than 0, 1 or 2 disable nothing here. For example,
                ' 1 disables 29, 25, 126, 127, 154, 156 and 19.
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    Case 0
                        ComPort.UpdateDisable(29)
                        ComPort.UpdateDisable(25)
                        ComPort.UpdateDisable(122)
                        ComPort.UpdateDisable(19)
                    Case 1
                        ComPort.UpdateDisable(29)
                        ComPort.UpdateDisable(25)
                        ComPort.UpdateDisable(126)
                        ComPort.UpdateDisable(127)
                        ComPort.UpdateDisable(154)
                        ComPort.UpdateDisable(156)
                        ComPort.UpdateDisable(19)
                    Case 2
                        ComPort.UpdateDisable(25)
                End Select
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ComPort.UpdateDisable(30)
                        ComPort.UpdateDisable(23)
                        ComPort.UpdateDisable(26)
                        ComPort.UpdateDisable(123)
                    Case 1
                        ComPort.UpdateDisable(26)
                End Select
                ' Case 1 disables nothing for this setting, so only the value 0 adds channels.
                Select Case SetupInfoTemp.ZoneLoopComboBox3
                    Case 0
                        ComPort.UpdateDisable(29)
                        ComPort.UpdateDisable(19)
                        ComPort.UpdateDisable(126)
                        ComPort.UpdateDisable(127)
                        ComPort.UpdateDisable(154)
                    Case 1
                End Select
            End If
            If SetupInfoTemp.AlarmUsed1 = True Then ComPort.UpdateDisable(42)
            If SetupInfoTemp.AlarmUsed2 = True Then ComPort.UpdateDisable(43)

            ' With F4ChannelNumber 0 and every alarm flag unused, channels 44 to 55 still go off
            ' here, along with 98 to 106, 15 and 7.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.UpdateDisable(44)
                ComPort.UpdateDisable(45)
                ComPort.UpdateDisable(46)
                ComPort.UpdateDisable(47)
                ComPort.UpdateDisable(48)
                ComPort.UpdateDisable(49)
                ComPort.UpdateDisable(50)
                ComPort.UpdateDisable(51)
                ComPort.UpdateDisable(52)
                ComPort.UpdateDisable(53)
                ComPort.UpdateDisable(54)
                ComPort.UpdateDisable(55)
                ComPort.UpdateDisable(98)
                ComPort.UpdateDisable(99)
                ComPort.UpdateDisable(100)
                ComPort.UpdateDisable(101)
                ComPort.UpdateDisable(102)
                ComPort.UpdateDisable(103)
                ComPort.UpdateDisable(104)
                ComPort.UpdateDisable(105)
                ComPort.UpdateDisable(106)
                ComPort.UpdateDisable(15)
                ComPort.UpdateDisable(7)
            End If
            ' Includes 0 as well as 1 to 3, so 13 is disabled for every number below 4.
            If SetupInfoTemp.F4ChannelNumber < 4 Then
                ComPort.UpdateDisable(13)
            End If
            ' These four channels are disabled for every profile, whatever its settings.
            ComPort.UpdateDisable(11)
            ComPort.UpdateDisable(14)
            ComPort.UpdateDisable(8)
            ComPort.UpdateDisable(6)
            '---------------------------------------- Disable All Tuning Channels -------------------------------
            TuneComs.Disable(ComPort, SetupInfoTemp)             '   All tuning channels
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' Channels 233 and 234 are sent only when Connection is nonzero; with 0 the band
                ' still gets all its other disables.
                If (ComPort.Connection <> 0) Then
                    ComPort.UpdateDisable(233)
                End If
            End If
            ' Channel 15 is disabled here for above 9 and in the 0 block above, so 1 to 9 never
            ' disable it.
            If (SetupInfoTemp.F4ChannelNumber > 9) Then
                ComPort.UpdateDisable(15)
                If (ComPort.Connection <> 0) Then
                    ComPort.UpdateDisable(234)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
