''' <summary>
''' This is a stateless helper. It has only Shared members, so no instance is needed and nothing is
''' kept between calls.
''' </summary>
Public Class Disable

    ''' <summary>
    ''' Turns off the control's periodic reads that the configured controller does not use. Each
    ''' number passed to UpdateDisable is one of the control's request indices. This method only
    ''' ever disables and never re-enables, so running it again after a setup change cannot bring
    ''' back a read it turned off earlier. Several indices are passed more than once along a single
    ''' path.
    ''' </summary>
    Public Shared Sub Communications(SetupInfoTemp As SetupInfo, ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp)
        ' Any exception from the control or from the setup object is caught and dropped without a
        ' trace. A failure part-way leaves every index disabled before the failing call still
        ' disabled and every later one still polling, so the active reads can end up as a mix of
        ' both. A Nothing argument throws inside this Try and is swallowed, and the call then
        ' returns with nothing disabled.
        Try
            ' The whole method is gated here. Nothing is disabled unless F4tNumber is nonzero
            ' and the passed form's Name is not "ControlMain". And (not AndAlso) evaluates both
            ' operands, so ControlMain.Name is read even when the number check has already
            ' failed. Every channel number passes, 0 (F4T) included, and the channel-count checks
            ' below tell them apart.
            If SetupInfoTemp.F4tNumber <> 0 And ControlMain.Name <> "ControlMain" Then
                ' Not binds looser than the comparison, so this reads Not (F4ChannelNumber = 0)
                ' And F4ChannelNumber < 4. It holds for channel counts 1, 2 and 3.
                If Not SetupInfoTemp.F4ChannelNumber = 0 And SetupInfoTemp.F4ChannelNumber < 4 Then
                    ' For channel counts below 4 the same fixed set is always dropped, whatever
                    ' the zones and alarms are. That set is 34 to 41, 96, 19, 23, 29, 30, 122, 123
                    ' and 184 to 187.
                    ComPort.UpdateDisable(34)
                    ' Indices 34 to 41 form an unbroken run that no other line of the method
                    ' passes. So for channel count 0, and for counts of 4 and above, every one of
                    ' these eight is left untouched by this method. Changing which counts reach
                    ' this block therefore changes the fate of the whole run at once.
                    ComPort.UpdateDisable(35)
                    ComPort.UpdateDisable(36)
                    ComPort.UpdateDisable(37)
                    ComPort.UpdateDisable(38)
                    ComPort.UpdateDisable(39)
                    ComPort.UpdateDisable(40)
                    ComPort.UpdateDisable(41)
                    ' Index 96 is passed only here. Of its neighbours, 92 to 95 belong to the zone
                    ' loop lists used when the channel count is 0, and 92 and 93 also sit in the
                    ' fixed list for counts of 4 and above. That leaves 96 as the only index of
                    ' that stretch tied to counts 1 to 3.
                    ComPort.UpdateDisable(96)
                    ' Index 19 is passed again further down, in the branch for counts 1 to 3, for
                    ' zone 1 selections 0 and 1 and for zone 3 selection 0. Index 23 is passed
                    ' again there for zone 2 selection 0. Those later calls reach indices this
                    ' block has already disabled, so for counts 1 to 3 the loop selections never
                    ' decide whether 19 or 23 keeps polling.
                    ComPort.UpdateDisable(19)
                    ComPort.UpdateDisable(23)
                    ' For counts 1 to 3, 29 and 30 are always dropped here, so the later
                    ' per-selection calls that name them again on this path cannot change their
                    ' end state. This block does not run for count 0. On that path, 29 and 30 are
                    ' dropped only when some flagged zone's Select Case reaches a branch that
                    ' lists them.
                    ComPort.UpdateDisable(29)
                    ComPort.UpdateDisable(30)
                    ' Indices 122 and 123 follow the same pattern as 29 and 30. They are fixed
                    ' here for counts 1 to 3 and listed again in the later branch, 122 for zone 1
                    ' selection 0 and 123 for zone 2 selection 0.
                    ComPort.UpdateDisable(122)
                    ComPort.UpdateDisable(123)
                    ' Indices 184 to 187 appear nowhere else, so they are disabled for counts 1 to
                    ' 3 and left alone for every other channel count. Index 187 is also the
                    ' highest index the method ever passes.
                    ComPort.UpdateDisable(184)
                    ComPort.UpdateDisable(185)
                    ComPort.UpdateDisable(186)
                    ComPort.UpdateDisable(187)
                End If

                ' Zone flags are compared with the exact string "YES", and any other value leaves
                ' that zone's reads running. Zone 1 maps to indices 1 and 12, zone 2 to 2 and zone
                ' 3 to 3. Zones 4 to 8 map to 113 to 117, zone N to 109 + N, so zone 6 maps to
                ' 115.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' Index 1 is disabled straight away, before the wait on index 12 below. Index
                    ' 1 needs no idle check of its own.
                    ComPort.UpdateDisable(1)
                    ' This spins until index 12 reports not busy before disabling it, so an
                    ' exchange already in progress on that index is not cut off. The loop has no
                    ' sleep or timeout, so it holds the calling thread for as long as IsBusy(12)
                    ' stays true.
                    Do Until Not ComPort.IsBusy(12)
                    Loop
                    ' Index 12 is not passed anywhere else, so whether it stops polling depends
                    ' only on ZoneButton1, and this holds for every channel count that passes the
                    ' gate. If IsBusy(12) throws, the Catch ends the method with index 1 already
                    ' disabled and 12 still polling.
                    ComPort.UpdateDisable(12)
                End If
                ' These zone-flag checks sit outside the channel-count branches, so they run the
                ' same way for count 0, for 1 to 3 and for 4 and above. ZoneButton2 is read again
                ' only on the channel-0 path, where it also decides whether zone 2's loop
                ' selection is looked at.
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ' This is the same wait-then-disable pattern as for index 12, here for index 2
                    ' when zone 2 is flagged.
                    Do Until Not ComPort.IsBusy(2)
                    Loop
                    ' Index 2 appears only here. While IsBusy(2) keeps returning True, the loop
                    ' above never exits, so neither this call nor any later step of the method is
                    ' reached, including the alarm and tail steps.
                    ComPort.UpdateDisable(2)
                End If

                ' Unlike zones 1 and 2, zones 3 to 8 are disabled without first waiting on IsBusy.
                ' Index 3 and indices 113 to 117 are switched off straight away, whatever state
                ' the control reports for them.
                If SetupInfoTemp.ZoneButton3 = "YES" Then
                    ComPort.UpdateDisable(3)
                End If

                ' Each of 113 to 117 is passed only by its own zone check, so one flag decides one
                ' index. These five checks also run for counts 1 to 3 and for 4 and above, whose
                ' later branches never read zones 4 to 8. On those paths this is the only place
                ' those zones have any effect.
                If SetupInfoTemp.ZoneButton4 = "YES" Then
                    ComPort.UpdateDisable(113)
                End If

                If SetupInfoTemp.ZoneButton5 = "YES" Then
                    ComPort.UpdateDisable(114)
                End If

                If SetupInfoTemp.ZoneButton6 = "YES" Then
                    ComPort.UpdateDisable(115)
                End If

                If SetupInfoTemp.ZoneButton7 = "YES" Then
                    ComPort.UpdateDisable(116)
                End If

                ' Flag values are compared as whole strings, so a value such as "YES" with a
                ' trailing space fails the test and that zone's index keeps polling. After zone 8,
                ' control reaches the alarm block whatever the zone flags held.
                If SetupInfoTemp.ZoneButton8 = "YES" Then
                    ComPort.UpdateDisable(117)
                End If
                ' Indices 42 and 43 are dropped whatever the alarm settings are, before the
                ' per-alarm checks run.
                ComPort.UpdateDisable(42)
                ' Indices 42 and 43 are passed here and again just after the alarm checks. On
                ' every gated path each therefore gets two calls, with only the alarm pairs in
                ' between.
                ComPort.UpdateDisable(43)


                ' Alarms 3 to 8 each own a pair of indices, and alarm N maps to 47 + N and 41 + N.
                ' For example, alarm 3 maps to 50 and 44, and alarm 8 maps to 55 and 49. A pair is
                ' dropped when its AlarmUsed flag is True.
                If SetupInfoTemp.AlarmUsed3 = True Then
                    ' Alarm flags are tested against True, while the zone flags above are tested
                    ' against the string "YES". For alarm 3, AlarmUsed3 = True sends 50 and 44
                    ' here. False sends nothing here and leaves both to the unconditional calls
                    ' further down.
                    ComPort.UpdateDisable(50)
                    ComPort.UpdateDisable(44)
                End If

                If SetupInfoTemp.AlarmUsed4 = True Then
                    ComPort.UpdateDisable(51)
                    ComPort.UpdateDisable(45)
                End If

                ' From alarm 5 onward, each pair is passed nowhere else in the method. With
                ' AlarmUsed5 False, 52 and 46 keep polling, and with True both stop. The same
                ' holds for 53 and 47 under alarm 6, 54 and 48 under alarm 7, and 55 and 49 under
                ' alarm 8.
                If SetupInfoTemp.AlarmUsed5 = True Then
                    ComPort.UpdateDisable(52)
                    ComPort.UpdateDisable(46)
                End If

                If SetupInfoTemp.AlarmUsed6 = True Then
                    ComPort.UpdateDisable(53)
                    ComPort.UpdateDisable(47)
                End If

                If SetupInfoTemp.AlarmUsed7 = True Then
                    ComPort.UpdateDisable(54)
                    ComPort.UpdateDisable(48)
                End If

                ' Alarm 8 is the last pair, and 55 and 49 complete the range 44 to 55 that alarms
                ' 3 to 8 cover between them, 44 to 49 as second indices and 50 to 55 as first.
                If SetupInfoTemp.AlarmUsed8 = True Then
                    ComPort.UpdateDisable(55)
                    ComPort.UpdateDisable(49)
                End If
                ' These calls run whatever the alarm flags are. So 44, 45, 50 and 51 end up
                ' disabled either way, and AlarmUsed3 and AlarmUsed4 do not change the final
                ' state. Only alarms 5 to 8 depend on their own flags.
                ComPort.UpdateDisable(42)
                ComPort.UpdateDisable(43)
                ComPort.UpdateDisable(44)
                ComPort.UpdateDisable(45)
                ComPort.UpdateDisable(50)
                ComPort.UpdateDisable(51)

                ' Indices 4, 5 and 162 are dropped for every configuration that passes the gate,
                ' independent of zones, alarms and channel count.
                ComPort.UpdateDisable(4)
                ' Index 5 is passed here and again in the branch for counts of 4 and above, while
                ' 4 and 162 are passed only here. All three calls come before any channel-count
                ' test, so they run for count 0 as well.
                ComPort.UpdateDisable(5)
                ComPort.UpdateDisable(162)

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                End If
                ' Channel count 0 takes this branch. Index 24 is dropped first, then each of the
                ' eight zones can add one of the loop lists below. The end state on this path is
                ' the union of every list reached, so two zones that pick overlapping lists leave
                ' the shared indices disabled as soon as either one reaches them.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' Index 24 is disabled here and again in the channel-0 test near the end of
                    ' the method. Both calls rest on the same condition, so for any other count 24
                    ' keeps polling.
                    ComPort.UpdateDisable(24)

                    ' Because of AndAlso, ZoneLoopComboBox1 is read only when zone 1 is flagged.
                    ' Selection 8 is excluded by name, and any value outside 0 to 7 matches no
                    ' Case, so both disable nothing for zone 1. Zone 1 is the only zone whose
                    ' selections 0 to 2 ignore Cascade1Used.
                    If SetupInfoTemp.ZoneButton1 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox1 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox1
                            ' Selection 0 uses seven indices: 29, 25, 27, 92, 122, 88 and 84.
                            ' Zones 2 to 8 reuse this same list whenever selection 0 is chosen
                            ' with Cascade1Used False.
                            Case 0
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(122)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            ' Selection 1's list is selection 0's list with each index raised by
                            ' one: 29 becomes 30, 25 becomes 26, 27 becomes 28, 92 becomes 93, 122
                            ' becomes 123, 88 becomes 89 and 84 becomes 85. Zones 2 to 8 use this
                            ' list for selection 1 without cascade and for selection 0 with
                            ' cascade.
                            Case 1
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(123)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            ' Selection 2 drops eight indices, none of them shared with selections
                            ' 0 or 1: 107, 109, 111, 94, 124, 140, 90 and 86. Zones 2 to 8 use
                            ' this list for selection 2 without cascade and for selection 1 with
                            ' cascade.
                            Case 2
                                ComPort.UpdateDisable(107)
                                ComPort.UpdateDisable(109)
                                ComPort.UpdateDisable(111)
                                ComPort.UpdateDisable(94)
                                ComPort.UpdateDisable(124)
                                ComPort.UpdateDisable(140)
                                ComPort.UpdateDisable(90)
                                ComPort.UpdateDisable(86)
                            ' Selection 3's list is selection 2's list with each index raised by
                            ' one, for example 107 becomes 108 and 140 becomes 141. With
                            ' Cascade1Used True, zones 2 to 8 reach this list from two selections,
                            ' 2 and 3.
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            ' Selection 4 keeps six of selection 0's indices (29, 25, 27, 92, 88
                            ' and 84) and leaves out 122. It adds 126, 127, 154, 156 and 138, for
                            ' eleven calls in all.
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            ' Selection 5 is selection 4 without 138, and the two lists otherwise
                            ' match. Moving a zone between 4 and 5 therefore changes only the call
                            ' for 138.
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            ' Selection 6 keeps selection 1's 30, 26, 28, 93, 89 and 85, leaves
                            ' out 123, and adds 126, 127 and 157. Index 157 is passed only by
                            ' selections 6 and 7, in any zone, and 154 and 156 are not in this
                            ' list.
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            ' Selection 7 passes exactly the same nine indices as selection 6, in
                            ' the same order. Choosing 6 or 7 has the same effect for every zone.
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If

                    ' Zones 2 to 8 each repeat this block word for word, apart from their own flag
                    ' and selection properties. For selections 0, 1 and 2, Cascade1Used on the
                    ' passed form moves the zone one list up. Selection 0 takes selection 1's
                    ' list, 1 takes selection 2's, and 2 takes selection 3's. Selections 3 to 7
                    ' give the same lists as for zone 1.
                    If SetupInfoTemp.ZoneButton2 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox2 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox2
                            Case 0
                                ' With Cascade1Used False, zone 2 selection 0 passes 29, 25, 27,
                                ' 92, 122, 88 and 84, the same as zone 1 selection 0. With True it
                                ' passes 30, 26, 28, 93, 123, 89 and 85 instead. The same
                                ' Cascade1Used member is tested for every zone from 2 to 8, not a
                                ' separate value per zone.
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            ' As a worked case, zone 2 with selection 1 and Cascade1Used True
                            ' passes 107, 109, 111, 94, 124, 140, 90 and 86. That is the list zone
                            ' 1 would use for selection 2.
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            ' With cascade, selection 2 reaches the same list as selection 3. On
                            ' that setting, a zone set to 2 or 3 drops the same eight indices:
                            ' 108, 110, 112, 95, 125, 141, 91 and 87.
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            ' Selection 3 has no Cascade1Used test, so it stays on its own list
                            ' whatever the form reports. Within a zone, the form property is read
                            ' only for selections 0, 1 and 2.
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            ' Selections 4 to 7 also ignore Cascade1Used, so for these values
                            ' every zone from 1 to 8 passes the same indices.
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If

                    ' Zone 3 follows zone 2 exactly. For example, zone 3 flagged with selection 0
                    ' while Cascade1Used is True passes 30, 26, 28, 93, 123, 89 and 85. If zone 1
                    ' is also flagged with selection 1, those same seven are passed a second time.
                    If SetupInfoTemp.ZoneButton3 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox3 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox3
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If
                    ' Zone 4's loop selection, like those of zones 5 to 8 below, is read only when
                    ' the channel count is 0. On the other paths, zone 4 affects only index 113,
                    ' through the flag check near the top.
                    If SetupInfoTemp.ZoneButton4 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox4 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox4
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If

                    ' Zone 5 repeats the same table. With zones 2 and 5 both flagged at selection
                    ' 2 and Cascade1Used True, each passes 108, 110, 112, 95, 125, 141, 91 and 87,
                    ' so every index in that list gets two calls.
                    If SetupInfoTemp.ZoneButton5 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox5 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox5
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If
                    ' As a worked case for zone 6, selection 4 passes 29, 25, 27, 92, 126, 127,
                    ' 154, 156, 138, 88 and 84, whatever Cascade1Used holds.
                    If SetupInfoTemp.ZoneButton6 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox6 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox6
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If
                    ' Zone 7 uses the same table. An unflagged zone's selection is never read
                    ' because of AndAlso, so whatever value it holds has no effect on this path.
                    If SetupInfoTemp.ZoneButton7 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox7 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox7
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If

                    ' Zone 8 is the last of the table blocks. After it, the channel-0 path skips
                    ' the ElseIf and Else branches and continues with the shared tail steps after
                    ' the End If.
                    If SetupInfoTemp.ZoneButton8 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox8 <> 8 Then
                        Select Case SetupInfoTemp.ZoneLoopComboBox8
                            Case 0
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(29)
                                    ComPort.UpdateDisable(25)
                                    ComPort.UpdateDisable(27)
                                    ComPort.UpdateDisable(92)
                                    ComPort.UpdateDisable(122)
                                    ComPort.UpdateDisable(88)
                                    ComPort.UpdateDisable(84)
                                Else
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                End If
                            Case 1
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(30)
                                    ComPort.UpdateDisable(26)
                                    ComPort.UpdateDisable(28)
                                    ComPort.UpdateDisable(93)
                                    ComPort.UpdateDisable(123)
                                    ComPort.UpdateDisable(89)
                                    ComPort.UpdateDisable(85)
                                Else
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                End If
                            Case 2
                                If Not ControlMain.Cascade1Used Then
                                    ComPort.UpdateDisable(107)
                                    ComPort.UpdateDisable(109)
                                    ComPort.UpdateDisable(111)
                                    ComPort.UpdateDisable(94)
                                    ComPort.UpdateDisable(124)
                                    ComPort.UpdateDisable(140)
                                    ComPort.UpdateDisable(90)
                                    ComPort.UpdateDisable(86)
                                Else
                                    ComPort.UpdateDisable(108)
                                    ComPort.UpdateDisable(110)
                                    ComPort.UpdateDisable(112)
                                    ComPort.UpdateDisable(95)
                                    ComPort.UpdateDisable(125)
                                    ComPort.UpdateDisable(141)
                                    ComPort.UpdateDisable(91)
                                    ComPort.UpdateDisable(87)
                                End If
                            Case 3
                                ComPort.UpdateDisable(108)
                                ComPort.UpdateDisable(110)
                                ComPort.UpdateDisable(112)
                                ComPort.UpdateDisable(95)
                                ComPort.UpdateDisable(125)
                                ComPort.UpdateDisable(141)
                                ComPort.UpdateDisable(91)
                                ComPort.UpdateDisable(87)
                            Case 4
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(138)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 5
                                ComPort.UpdateDisable(29)
                                ComPort.UpdateDisable(25)
                                ComPort.UpdateDisable(27)
                                ComPort.UpdateDisable(92)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(154)
                                ComPort.UpdateDisable(156)
                                ComPort.UpdateDisable(88)
                                ComPort.UpdateDisable(84)
                            Case 6
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                            Case 7
                                ComPort.UpdateDisable(30)
                                ComPort.UpdateDisable(26)
                                ComPort.UpdateDisable(28)
                                ComPort.UpdateDisable(93)
                                ComPort.UpdateDisable(126)
                                ComPort.UpdateDisable(127)
                                ComPort.UpdateDisable(157)
                                ComPort.UpdateDisable(89)
                                ComPort.UpdateDisable(85)
                        End Select
                    End If
                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ' In this branch the channel count is below 4. Only the loop selections of
                    ' zones 1 to 3 are looked at, and each picks its own set. A selection with no
                    ' Case here, such as 3 for zone 1, leaves those reads running. For zone 1,
                    ' selection 0 drops 29, 19, 25, 122 and 138. Selection 1 drops 29, 19, 25,
                    ' 126, 127, 154, 156 and 138, and selection 2 drops only 25.
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        ' This branch does not test the zone flags at all, so zones 1 to 3 act on
                        ' their loop selections even when their ZoneButton value is not "YES". For
                        ' selection 0, the fixed block at the top already passed 29, 19 and 122,
                        ' so 25 and 138 are the indices it newly adds.
                        Case 0
                            ComPort.UpdateDisable(29)
                            ComPort.UpdateDisable(19)
                            ComPort.UpdateDisable(25)
                            ComPort.UpdateDisable(122)
                            ComPort.UpdateDisable(138)
                        ' Of selection 1's eight calls, 29 and 19 repeat the fixed block, so this
                        ' case newly adds 25, 126, 127, 154, 156 and 138.
                        Case 1
                            ComPort.UpdateDisable(29)
                            ComPort.UpdateDisable(19)
                            ComPort.UpdateDisable(25)
                            ComPort.UpdateDisable(126)
                            ComPort.UpdateDisable(127)
                            ComPort.UpdateDisable(154)
                            ComPort.UpdateDisable(156)
                            ComPort.UpdateDisable(138)
                        ' Index 25 is the only index shared by all three of zone 1's handled
                        ' selections on this path. Any of 0, 1 or 2 stops it, while 3 or any other
                        ' value leaves it polling.
                        Case 2
                            ComPort.UpdateDisable(25)
                    End Select

                    ' Zone 2 distinguishes only selections 0 and 1, and any other value disables
                    ' nothing here. Selection 0 drops 30, 23, 26, 123 and 139, while selection 1
                    ' drops only 26.
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        ' Of zone 2's selection 0 list, 30, 23 and 123 were already passed in the
                        ' fixed block, so it newly adds 26 and 139. Index 139 is passed nowhere
                        ' else in the method, so this is the only case that disables it.
                        Case 0
                            ComPort.UpdateDisable(30)
                            ComPort.UpdateDisable(23)
                            ComPort.UpdateDisable(26)
                            ComPort.UpdateDisable(123)
                            ComPort.UpdateDisable(139)
                        Case 1
                            ComPort.UpdateDisable(26)
                    End Select

                    ' For zone 3, selection 0 drops 29, 19, 126, 127, 154 and 138.
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        ' Here 29 and 19 repeat the fixed block, so zone 3 selection 0 newly adds
                        ' 126, 127, 154 and 138. It differs from zone 1 selection 1 only by
                        ' leaving out 25 and 156.
                        Case 0
                            ComPort.UpdateDisable(29)
                            ComPort.UpdateDisable(19)
                            ComPort.UpdateDisable(126)
                            ComPort.UpdateDisable(127)
                            ComPort.UpdateDisable(154)
                            ComPort.UpdateDisable(138)
                        Case 1

                    End Select
                Else
                    ' This branch is reached for channel counts of 4 and above, because the
                    ' branches above take 0 and 1 to 3. The set here is fixed and does not depend
                    ' on the zone loop selections, apart from the zone 1 check below. Zones 2 to 8
                    ' and their selections are not looked at in this branch.
                    ComPort.UpdateDisable(5)
                    ' Index 10 is passed here and again as the last call of this list. Index 5 was
                    ' already passed before the channel-count tests, so those two calls repeat
                    ' earlier ones. Index 9, passed further down this list, appears nowhere else.
                    ComPort.UpdateDisable(10)
                    ' The calls from 29 to 85 cover every index of the channel-0 selection 0 list
                    ' (29, 25, 27, 92, 122, 88 and 84). They also cover all of selection 1's
                    ' except 28 and 123, together with 138 and 142. So for counts of 4 and above,
                    ' 28 and 123 keep polling as far as this method goes.
                    ComPort.UpdateDisable(29)
                    ComPort.UpdateDisable(30)
                    ComPort.UpdateDisable(25)
                    ComPort.UpdateDisable(26)
                    ComPort.UpdateDisable(27)
                    ComPort.UpdateDisable(92)
                    ComPort.UpdateDisable(93)
                    ComPort.UpdateDisable(122)
                    ComPort.UpdateDisable(138)
                    ' Index 142 is passed only here, so it is disabled for counts of 4 and above
                    ' and for no other count.
                    ComPort.UpdateDisable(142)
                    ComPort.UpdateDisable(88)
                    ComPort.UpdateDisable(89)
                    ComPort.UpdateDisable(84)
                    ComPort.UpdateDisable(85)
                    ComPort.UpdateDisable(9)
                    ComPort.UpdateDisable(10)
                    ' Zone 1 with loop selection 1 also drops 71. No other zone or selection is
                    ' checked in this branch.
                    If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                        ' Index 71 is passed nowhere else. It stops only for counts of 4 and
                        ' above, and only when zone 1's selection equals 1, and ZoneButton1 is not
                        ' consulted for this test.
                        ComPort.UpdateDisable(71)

                    End If
                End If


                ' From here on the steps apply to every channel count that passed the gate.
                ' Indices 6, 11, 14, 13 and 8 are dropped in every such case.
                ComPort.UpdateDisable(6)
                ' Indices 6 and 11 are passed only here. These tail steps run after whichever
                ' channel-count branch was taken. A hang in an earlier IsBusy loop, or an
                ' exception in a branch, keeps them from running.
                ComPort.UpdateDisable(11)
                ' This waits for index 14 to go idle before disabling it, the same way as for 12
                ' and 2 above, and likewise has no timeout.
                Do Until Not ComPort.IsBusy(14)
                Loop
                ' Index 14 appears only here, and its wait is the one IsBusy loop that does not
                ' depend on a zone flag. Every call that passes the gate therefore waits for index
                ' 14 to go idle.
                ComPort.UpdateDisable(14)
                ' Index 13 is disabled without a wait. Only 12, 2 and 14 are waited on in this
                ' method.
                ComPort.UpdateDisable(13)

                ' Or evaluates both tests. Index 15 is dropped for channel count 0 and counts
                ' above 9, for example 10 or 12, and keeps polling for counts from 1 to 9.
                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.UpdateDisable(15)
                End If
                ' Index 8 is dropped for every configuration that passes the gate.
                ComPort.UpdateDisable(8)

                ' Index 7 is dropped only for count 0. The three tests here all check the same
                ' condition in turn, so for count 0 they disable 7, then 24, then 98 to 106, in
                ' that order.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.UpdateDisable(7)
                End If
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' This is the second call for 24 on the channel-0 path. The first came before
                    ' the zone tables.
                    ComPort.UpdateDisable(24)
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' Indices 98 to 106 form a run of nine consecutive indices, passed only here
                    ' and only for count 0. For every other count they are left as they were.
                    ComPort.UpdateDisable(98)
                    ComPort.UpdateDisable(99)
                    ComPort.UpdateDisable(100)
                    ComPort.UpdateDisable(101)
                    ComPort.UpdateDisable(102)
                    ComPort.UpdateDisable(103)
                    ComPort.UpdateDisable(104)
                    ComPort.UpdateDisable(105)
                    ComPort.UpdateDisable(106)
                End If
            End If

        Catch
        End Try
    End Sub

End Class
