Public Class EnableComs
    Public Shared Sub Address(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)
        Try
            ' A missing setup returns before any enable is sent, so the port keeps whatever
            ' enables it already had.
            If SetupInfoTemp Is Nothing Then Exit Sub
            'Insure that Disabling the Interpretation of Message Cancelled.
            If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                ' This range test is repeated at 139 and 299. Keep the three in step so this
                ' channel group gets its limits and its final poll settings.
                ComPort.UpdateEnable(30) 'General Poll
                ComPort.UpdateEnable(29) 'Overheight
                ComPort.UpdateEnable(25) 'Download Complete
                ComPort.UpdateEnable(26) 'Download Abort
                ComPort.UpdateEnable(27) 'Logged Off
                ComPort.UpdateEnable(28) 'Status Change
                ComPort.UpdateEnable(9)  'Lockout
                ComPort.UpdateEnable(10) 'Exit Lockout
                ComPort.UpdateEnable(5) 'Interpret Message
                ComPort.UpdateEnable(122) 'Interpret Message
                ComPort.UpdateEnable(123) 'Interpret Message
                ComPort.UpdateEnable(142) 'Interpret Message
                ComPort.UpdateEnable(92) 'Status Change - High
                ComPort.UpdateEnable(93) 'Status Change - Low
                ' Here the value 1 only adds demand capture for zone 1. For channels below 4, the
                ' same setting is read again by the Select Case further down.
                If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then  'Capture Demand Data from CV for zone 1
                    ComPort.UpdateEnable(71) 'Capture Demand Data from CV for zone 1
                End If
                'Enable Alert Logs when direction has changed.
                'These were disabled so alerts wouldn't turn on if they were active with a different direction.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ComPort.UpdateEnable(88) 'Direction Change - Zone 1
                    ComPort.UpdateEnable(84) 'Demand Alarm - Zone 1
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ComPort.UpdateEnable(89) 'Direction Change - Zone 2
                    ComPort.UpdateEnable(85) 'Demand Alarm - Zone 2
                End If
            End If

            ' This covers nonzero channel numbers below 4. The same test is repeated for the
            ' demand selection and for the final poll settings.
            If (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Then
                ComPort.UpdateEnable(34) 'F4 Alarm
                ComPort.UpdateEnable(35) 'F4 Cancel Alarm
                ComPort.UpdateEnable(36) 'F4 Event
                ComPort.UpdateEnable(37) 'F4 Cancel Event
                ComPort.UpdateEnable(38) 'F4 Alarm
                ComPort.UpdateEnable(39) 'F4 Cancel Alarm
                ComPort.UpdateEnable(40) 'F4 Event
                ComPort.UpdateEnable(41) 'F4 Cancel Event
                ComPort.UpdateEnable(96)
                ComPort.UpdateEnable(122) 'Interpret Message
                ComPort.UpdateEnable(123) 'Interpret Message
                ComPort.UpdateEnable(184) 'Create Alerts for invalid alarm number
                ComPort.UpdateEnable(185) 'Create Alerts for invalid alarm number
                ComPort.UpdateEnable(186) 'Create Alerts for invalid alarm number
                ComPort.UpdateEnable(187) 'Create Alerts for invalid alarm number
            End If
            ' Each slot checkbox maps to one code, 200 + 4*(row - 1) + (column - 1). For example,
            ' SlotCkBx34 gives 200 + 8 + 3 = 211.
            If SetupInfoTemp.F4ChannelNumber = 0 Then  'Slot Alarms
                If SetupInfoTemp.SlotCkBx11 = True Then
                    ComPort.UpdateEnable(200) 'Alarm 11
                End If
                If SetupInfoTemp.SlotCkBx12 = True Then
                    ComPort.UpdateEnable(201) 'Alarm 12
                End If
                If SetupInfoTemp.SlotCkBx13 = True Then
                    ComPort.UpdateEnable(202) 'Alarm 13
                End If
                If SetupInfoTemp.SlotCkBx14 = True Then
                    ComPort.UpdateEnable(203) 'Alarm 14
                End If

                If SetupInfoTemp.SlotCkBx21 = True Then
                    ComPort.UpdateEnable(204) 'Alarm 21
                End If
                If SetupInfoTemp.SlotCkBx22 = True Then
                    ComPort.UpdateEnable(205) 'Alarm 22
                End If
                If SetupInfoTemp.SlotCkBx23 = True Then
                    ComPort.UpdateEnable(206) 'Alarm 23
                End If
                If SetupInfoTemp.SlotCkBx24 = True Then
                    ComPort.UpdateEnable(207) 'Alarm 24
                End If

                If SetupInfoTemp.SlotCkBx31 = True Then
                    ComPort.UpdateEnable(208) 'Alarm 31
                End If
                If SetupInfoTemp.SlotCkBx32 = True Then
                    ComPort.UpdateEnable(209) 'Alarm 32
                End If
                If SetupInfoTemp.SlotCkBx33 = True Then
                    ComPort.UpdateEnable(210) 'Alarm 33
                End If
                If SetupInfoTemp.SlotCkBx34 = True Then
                    ComPort.UpdateEnable(211) 'Alarm 34
                End If

                If SetupInfoTemp.SlotCkBx41 = True Then
                    ComPort.UpdateEnable(212) 'Alarm 41
                End If
                If SetupInfoTemp.SlotCkBx42 = True Then
                    ComPort.UpdateEnable(213) 'Alarm 42
                End If
                If SetupInfoTemp.SlotCkBx43 = True Then
                    ComPort.UpdateEnable(214) 'Alarm 43
                End If
                If SetupInfoTemp.SlotCkBx44 = True Then
                    ComPort.UpdateEnable(215) 'Alarm 44
                End If

                If SetupInfoTemp.SlotCkBx51 = True Then
                    ComPort.UpdateEnable(216) 'Alarm 51
                End If
                If SetupInfoTemp.SlotCkBx52 = True Then
                    ComPort.UpdateEnable(217) 'Alarm 52
                End If
                If SetupInfoTemp.SlotCkBx53 = True Then
                    ComPort.UpdateEnable(218) 'Alarm 53
                End If
                If SetupInfoTemp.SlotCkBx54 = True Then
                    ComPort.UpdateEnable(219) 'Alarm 54
                End If

                If SetupInfoTemp.SlotCkBx61 = True Then
                    ComPort.UpdateEnable(220) 'Alarm 61
                End If
                If SetupInfoTemp.SlotCkBx62 = True Then
                    ComPort.UpdateEnable(221) 'Alarm 62
                End If
                If SetupInfoTemp.SlotCkBx63 = True Then
                    ComPort.UpdateEnable(222) 'Alarm 63
                End If
                If SetupInfoTemp.SlotCkBx64 = True Then
                    ComPort.UpdateEnable(223) 'Alarm 64
                End If
                ComPort.UpdateEnable(4)  'Cancel
                ComPort.UpdateEnable(5)  'Interpret Message
            End If

            ' Limit messages go only to channel 0 and to the group tested at 12. The general and
            ' total limit alarms at 171 do not depend on the channel.
            If SetupInfoTemp.F4ChannelNumber = 0 Or _
                (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
                If SetupInfoTemp.LimitButton1 = "YES" Then
                    ComPort.UpdateEnable(31) 'High Limits
                    ComPort.UpdateEnable(32) 'Low Limits
                    ComPort.UpdateEnable(33) 'Limits
                End If
                If SetupInfoTemp.LimitButton2 = "YES" Then
                    ComPort.UpdateEnable(118) 'High Limits
                    ComPort.UpdateEnable(119) 'Low Limits
                    ComPort.UpdateEnable(120) 'Limits
                End If

            End If
            ' Zone messages go to every channel except 0 and 20. That includes the group below 4
            ' and the group tested at 12.
            If SetupInfoTemp.F4ChannelNumber <> 0 And _
                SetupInfoTemp.F4ChannelNumber <> 20 Then
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ComPort.UpdateEnable(1) 'Zone Alarm
                    ComPort.UpdateEnable(12) 'Zone Event
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then ComPort.UpdateEnable(2) 'Zone Alarm
                If SetupInfoTemp.ZoneButton3 = "YES" Then ComPort.UpdateEnable(3) 'Zone Cancel

                ComPort.UpdateEnable(4) 'Zone Cancel
                ComPort.UpdateEnable(5) 'Interpret Message

                If SetupInfoTemp.ZoneButton4 = "YES" Then ComPort.UpdateEnable(113) 'Zone Cancel
                If SetupInfoTemp.ZoneButton5 = "YES" Then ComPort.UpdateEnable(114) 'Zone Cancel
                If SetupInfoTemp.ZoneButton6 = "YES" Then ComPort.UpdateEnable(115) 'Zone Cancel
                If SetupInfoTemp.ZoneButton7 = "YES" Then ComPort.UpdateEnable(116) 'Zone Cancel
                If SetupInfoTemp.ZoneButton8 = "YES" Then ComPort.UpdateEnable(117) 'Zone Cancel
            End If
            ' These and the AlarmUsed checks below run for every channel number.
            If SetupInfoTemp.LimitButton1 = "YES" Then ComPort.UpdateEnable(16) 'General Alarm
            If SetupInfoTemp.LimitButton2 = "YES" Then ComPort.UpdateEnable(121) 'Total Limit Alarm
            ' For AlarmUsed3 to AlarmUsed8, alarm n enables 47 + n and 41 + n. For example,
            ' AlarmUsed5 enables 52 and 46.
            If SetupInfoTemp.AlarmUsed1 = True Then ComPort.UpdateEnable(42) 'F4 Cancel Alarm
            If SetupInfoTemp.AlarmUsed2 = True Then ComPort.UpdateEnable(43) 'F4 Cancel Alarm
            If SetupInfoTemp.AlarmUsed3 = True Then
                ComPort.UpdateEnable(50) 'Interpret Message
                ComPort.UpdateEnable(44) 'Cancel Alarm
            End If
            If SetupInfoTemp.AlarmUsed4 = True Then
                ComPort.UpdateEnable(51) 'Interpret Message
                ComPort.UpdateEnable(45) 'Cancel Alarm
            End If
            If SetupInfoTemp.AlarmUsed5 = True Then
                ComPort.UpdateEnable(52) 'Interpret Message
                ComPort.UpdateEnable(46) 'Cancel Alarm
            End If
            If SetupInfoTemp.AlarmUsed6 = True Then
                ComPort.UpdateEnable(53) 'Interpret Message
                ComPort.UpdateEnable(47) 'Cancel Alarm
            End If
            If SetupInfoTemp.AlarmUsed7 = True Then
                ComPort.UpdateEnable(54) 'Interpret Message
                ComPort.UpdateEnable(48) 'Cancel Alarm
            End If
            If SetupInfoTemp.AlarmUsed8 = True Then
                ComPort.UpdateEnable(55) 'Interpret Message
                ComPort.UpdateEnable(49) 'Cancel Alarm
            End If


            ' Nonzero channels below 9 always get 162. Channel 0 gets 162 only when CascadeUsed1
            ' is set.
            If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
                ComPort.UpdateEnable(162) 'Interpret Message
            End If

            'Accumulate Ptrs for Enable F4T in Enable tuning later on
            'Disable alarm, event messages for Accumulate ptrs that are used for cascade products.
            If SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.CascadeUsed1 = True Then ComPort.UpdateEnable(162)
            If SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.CascadeUsed2 = True Then ComPort.UpdateEnable(163)
            ' Channel 0 gets its demand and pointer enables from F4TEnable.Comms instead of the
            ' combo box selection. Note that this call takes the setup first and the port second.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                Profile.Utility.F4TEnable.Comms(SetupInfoTemp, ComPort)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And _
                 SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' Combo box values not listed in these Select Case blocks enable nothing for that
                ' zone.
                Select Case SetupInfoTemp.ZoneLoopComboBox1
                    Case 0
                        ComPort.UpdateEnable(29) 'Demand
                        ComPort.UpdateEnable(25) 'Demand Complete
                        ComPort.UpdateEnable(122) 'Interpret Message
                        ComPort.UpdateEnable(19)  'Respond To Connect From F3.
                    Case 1
                        ComPort.UpdateEnable(29) 'Demand
                        ComPort.UpdateEnable(25) 'Demand Complete
                        ComPort.UpdateEnable(126) 'physical Message
                        ComPort.UpdateEnable(127) 'physical Message
                        ComPort.UpdateEnable(154) 'physical Message
                        ComPort.UpdateEnable(156) 'physical Message
                        ComPort.UpdateEnable(19)  'Respond To Connect From F3.
                    Case 2
                        ComPort.UpdateEnable(25) 'Demand Complete
                End Select
                Select Case SetupInfoTemp.ZoneLoopComboBox2
                    Case 0
                        ComPort.UpdateEnable(30) 'Demand
                        ComPort.UpdateEnable(23) 'Demand Complete
                        ComPort.UpdateEnable(26) 'Demand Aborted
                        ComPort.UpdateEnable(123) 'Interpret Message
                    Case 1
                        ComPort.UpdateEnable(26) 'Demand Aborted
                End Select
                Select Case SetupInfoTemp.ZoneLoopComboBox3

                    Case 0
                        ComPort.UpdateEnable(29) 'Demand
                        ComPort.UpdateEnable(19)  'Respond To Connect From F3.
                        ComPort.UpdateEnable(126) 'physical Message
                        ComPort.UpdateEnable(127) 'physical Message
                        ComPort.UpdateEnable(154) 'physical Message
                    ' This case is selected on purpose and enables nothing for zone 3.
                    Case 1
                End Select
            End If
            'Alarm Enables moved to the end because they are a special case and must override the other enables.
            'We can't disable the Interpretations because the Alarm number is stored in the message's data.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                ComPort.UpdateEnable(42) 'F4 Cancel Alarm
                ComPort.UpdateEnable(43) 'F4 Cancel Alarm
            End If
            ' Channel 0 turns on every cancel alarm and interpret code, whatever AlarmUsed says.
            ' The AlarmUsed checks above only matter for the other channels.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.UpdateEnable(44) 'Cancel Alarm
                ComPort.UpdateEnable(45) 'Cancel Alarm
                ComPort.UpdateEnable(46) 'Cancel Alarm
                ComPort.UpdateEnable(47) 'Cancel Alarm
                ComPort.UpdateEnable(48) 'Cancel Alarm
                ComPort.UpdateEnable(49) 'Cancel Alarm
                ComPort.UpdateEnable(50) 'Interpret Message
                ComPort.UpdateEnable(51) 'Interpret Message
                ComPort.UpdateEnable(52) 'Interpret Message
                ComPort.UpdateEnable(53) 'Interpret Message
                ComPort.UpdateEnable(54) 'Interpret Message
                ComPort.UpdateEnable(55) 'Interpret Message
                ComPort.UpdateEnable(98)
                ComPort.UpdateEnable(99)
                ComPort.UpdateEnable(100)
                ComPort.UpdateEnable(101)
                ComPort.UpdateEnable(102)
                ComPort.UpdateEnable(103)
                ComPort.UpdateEnable(104)
                ComPort.UpdateEnable(105)
                ComPort.UpdateEnable(106)

                ' For the group tested at 299, code 15 is also set there. Channel 0 is the only
                ' other channel that sets it.
                ComPort.UpdateEnable(15)
                ComPort.UpdateEnable(7)
            End If
            ' These five codes are enabled for every channel type, before tuning.
            ComPort.UpdateEnable(13)
            ComPort.UpdateEnable(11)
            ComPort.UpdateEnable(14)
            ComPort.UpdateEnable(8)
            ComPort.UpdateEnable(6)
            ' Tuning enables are applied after all channel enables, so the tuning step sees them
            ' already set. Unlike F4TEnable.Comms, this call takes the port first.
            Call Profile.Utility.TuneComs.Enable(ComPort, SetupInfoTemp)

            'if we are doing a download, disable the enables so that we can enable them after
            'by doing it this way, we are always properly enabled, no matter what a file
            'has as a configuration.
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' This only runs while a connection exists. Over TCP/IP, neither 233 nor 234 is
                ' changed.
                If ComPort.Connection <> MBAXPLib.enumConnection.TCP_IP Then
                    ' For channels below 4, 233 is enabled and 234 disabled. The block at 299 sets
                    ' them the opposite way. The two channel tests exclude each other, so only one
                    ' of the pair settings is applied.
                    ComPort.UpdateEnable(233) 'enable does not want to disable general poll for means that it disables everything listed.
                    ComPort.UpdateDisable(234) ' We now want to enable general poll
                End If
            End If

            If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                ComPort.UpdateEnable(15)
                ' The same connection check as at 293 applies here, so offline setups leave the
                ' 233/234 pair untouched.
                If ComPort.Connection <> MBAXPLib.enumConnection.TCP_IP Then
                    ComPort.UpdateEnable(234) 'enable does not want to disable general poll for means that it disables everything listed.
                    ComPort.UpdateDisable(233) ' We now want to enable general poll
                End If
            End If

        Catch ex As Exception
            ' Any exception from the control stops the remaining enables. Codes already sent stay
            ' applied, and the user only sees the message text.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
