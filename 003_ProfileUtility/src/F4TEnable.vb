''' <summary>
''' Converts one SetupInfo into a series of UpdateEnable calls on an AxMbaxp control, each call
''' naming one numbered entry. Comms is the only member and is Shared, so the class keeps no state
''' between calls and everything comes from the two arguments. The setup's model code picks which
''' loop blocks exist, and the LoopN flags pick which of those blocks run. Channel, limit, slot,
''' connection and alarm checks then add further entries around fixed groups that are always
''' enabled. Every step only adds entries, in one fixed order, so calling Comms again with the same
''' setup repeats the same calls.
''' </summary>
Public Class F4TEnable
    ''' <summary>
    ''' Turns on polling for every reading the given setup needs, calling UpdateEnable once per
    ''' entry. Nothing here turns an entry off, so whatever was enabled before this call is left as
    ''' the control has it.
    ''' </summary>
    Public Shared Sub Comms(ByVal SetupInfoTemp As SetupInfo, ByVal ComPort As AxMBAXPLib.AxMbaxp)

        ' Everything runs inside one Try, so any exception stops the sequence at the failing call.
        ' Entries after that call are not enabled, and the exception is passed on to the caller. A Nothing
        ' SetupInfoTemp or ComPort fails on the first member access, so nothing at all is enabled.
        Try

            ' Each model code checks only the loop flags it supports. "1" and "6" check Loop1.
            ' "2", "7" and "A" check Loop1–2. "3", "8" and "B" check Loop1–3. "4", "9" and "C"
            ' check Loop1–4. A higher LoopN set to "YES" on a smaller model is ignored.
            Select Case SetupInfoTemp.F4TConfig

                ' Case Is = "1" is an ordinary equality test, the same as Case "1". Matching
                ' follows Option Compare, and under Binary comparison, the VB default, a lowercase
                ' "a", "b" or "c" matches no case. Codes such as "5", "0" or any other string also
                ' match nothing. In that case no loop entry is enabled and execution goes straight
                ' on to the PV check after End Select.
                Case Is = "1"

                    ' Only the exact string "YES" passes. Under Binary comparison, "Yes", "yes" or
                    ' "YES" with a trailing space all skip the block. A Nothing Loop1 compares as
                    ' not equal under VB string rules, so it also skips the block instead of
                    ' throwing.
                    If SetupInfoTemp.Loop1 = "YES" Then

                        ' These nine Loop1 entries are the same list, in the same order, that
                        ' codes "2", "3" and "4" use. A change to this list has to be copied by
                        ' hand into those three cases.
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(27)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(122)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                ' Worked example: code "2" with Loop1 "NO" and Loop2 "YES" skips the first block
                ' and enables eight entries: 2, 30, 26, 28, 93, 123, 89 and 85. It then continues
                ' to the shared steps after End Select.
                Case Is = "2"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(27)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(122)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                    ' Each loop block is tested on its own. Loop2 is polled when its flag is "YES"
                    ' even if Loop1 is not.
                    If SetupInfoTemp.Loop2 = "YES" Then
                        ' This list is the Loop1 list with 12 dropped and every other entry raised
                        ' by one: 1→2, 29→30, 25→26, 27→28, 92→93, 122→123, 88→89 and 84→85. Codes
                        ' "3" and "4" repeat it unchanged.
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(123)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                ' Code "3" is code "2" plus a Loop3 block. Every block is still tested on its own,
                ' so Loop3 can be enabled while Loop1 and Loop2 are both off.
                Case Is = "3"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(27)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(122)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(123)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        ' Codes "3" and "4" share this Loop3 list: 3, 107, 109, 111, 94, 124, 140,
                        ' 90, 86. Codes "8" and "9" start from the same nine entries and add 113
                        ' at the end.
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(124)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                    End If

                ' Code "4" is the only code from "1" to "4" that reads Loop4. With all four flags
                ' set to "YES", it makes 9 + 8 + 9 + 9 = 35 UpdateEnable calls before End Select.
                Case Is = "4"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(27)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(122)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(123)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(124)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        ' Loops 1 to 3 start their lists with 1, 2 and 3, but this Loop4 list
                        ' starts at 113. From the second entry on, each entry is one more than the
                        ' Loop3 entry in the same position: 107→108, 109→110, 111→112, 94→95,
                        ' 124→125, 140→141, 90→91 and 86→87.
                        ComPort.UpdateEnable(113)
                        ComPort.UpdateEnable(108)
                        ComPort.UpdateEnable(110)
                        ComPort.UpdateEnable(112)
                        ComPort.UpdateEnable(95)
                        ComPort.UpdateEnable(125)
                        ComPort.UpdateEnable(141)
                        ComPort.UpdateEnable(91)
                        ComPort.UpdateEnable(87)
                    End If

                ' This group of codes ("6" to "C") uses a different Loop1 entry list from codes
                ' "1" to "4". Adding a loop reading to one group does not carry over to the other.
                Case Is = "6"

                    ' This Loop1 list keeps the first four entries of the "1"–"4" list (1, 12, 29,
                    ' 25), adds entries such as 158, 126, 127, 154, 155 and 138, and includes 2.
                    ' In this group, therefore, entry 2 depends on Loop1 rather than on Loop2
                    ' alone.
                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                ' Worked example: code "7" with Loop1 "NO" and Loop2 "YES" enables the seven Loop2
                ' entries, starting with 3. Entry 2 is not enabled at all, because for code "7" it
                ' sits only inside the Loop1 block.
                Case Is = "7"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                    End If

                    ' Codes "7" and "8" use this same seven-entry Loop2 list. Code "9" uses it
                    ' too, with 139 inserted after 93.
                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                Case Is = "8"

                    ' For code "8", all three loop blocks are tested independently. Setting only
                    ' Loop3 to "YES" enables the ten Loop3 entries, from 3 to 113, and nothing
                    ' from Loop1 or Loop2.
                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(124)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                        ComPort.UpdateEnable(113)
                    End If

                ' Code "9" checks all four loop flags. With only Loop1 and Loop4 set to "YES", it
                ' enables the fourteen Loop1 entries and then the Loop4 list, which begins with
                ' 114 rather than the 113 used by code "4".
                Case Is = "9"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(28)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(139)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(124)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                        ComPort.UpdateEnable(113)
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        ' Apart from its first entry, this Loop4 list draws on the same numbers as
                        ' code "4": 108, 110, 112, 95, 125, 141, 91 and 87.
                        ComPort.UpdateEnable(114)
                        ComPort.UpdateEnable(108)
                        ComPort.UpdateEnable(110)
                        ComPort.UpdateEnable(112)
                        ComPort.UpdateEnable(95)
                        ComPort.UpdateEnable(125)
                        ComPort.UpdateEnable(141)
                        ComPort.UpdateEnable(95)
                        ComPort.UpdateEnable(125)
                        ComPort.UpdateEnable(141)
                        ComPort.UpdateEnable(91)
                        ComPort.UpdateEnable(87)
                    End If

                ' Codes "A", "B" and "C" use a longer Loop2 list. It includes 126 and 127, which
                ' their Loop1 list also enables. It also includes 156, 157 and 159, which no Loop1
                ' list uses.
                Case Is = "A"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                    End If

                    ' This Loop2 list also calls UpdateEnable(2). So on codes "A" to "C", setting
                    ' only Loop2 to "YES" still enables entry 2, unlike codes "7" to "9".
                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(159)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(157)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(93)
                        ' This is the only position where this list differs from code "B": it has
                        ' 130 where "B" has 123. Code "C" has neither and instead has 113 just
                        ' before 156.
                        ComPort.UpdateEnable(130)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(156)
                    End If

                ' Codes "B" and "C" share one eight-entry Loop3 list that ends in 114. It has
                ' neither the leading 3 nor the 124 found in the Loop3 lists of codes "3", "4",
                ' "8" and "9".
                Case Is = "B"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                    End If
                    ' This block follows the Loop1 block with no blank line but is still a
                    ' separate If. Loop2 is tested whatever the outcome of Loop1.
                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(159)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(157)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(123)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(156)
                    End If
                    If SetupInfoTemp.Loop3 = "YES" Then
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                        ComPort.UpdateEnable(114)
                    End If

                ' With all four flags set to "YES", code "C" makes 14 + 18 + 8 + 7 = 47
                ' UpdateEnable calls from its loop blocks.
                Case Is = "C"

                    If SetupInfoTemp.Loop1 = "YES" Then
                        ComPort.UpdateEnable(1)
                        ComPort.UpdateEnable(12)
                        ComPort.UpdateEnable(29)
                        ComPort.UpdateEnable(25)
                        ComPort.UpdateEnable(158)
                        ComPort.UpdateEnable(92)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(154)
                        ComPort.UpdateEnable(155)
                        ComPort.UpdateEnable(138)
                        ComPort.UpdateEnable(88)
                        ComPort.UpdateEnable(84)
                        ComPort.UpdateEnable(2)
                    End If
                    If SetupInfoTemp.Loop2 = "YES" Then
                        ComPort.UpdateEnable(3)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(159)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(126)
                        ComPort.UpdateEnable(127)
                        ComPort.UpdateEnable(157)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(2)
                        ComPort.UpdateEnable(30)
                        ComPort.UpdateEnable(26)
                        ComPort.UpdateEnable(93)
                        ComPort.UpdateEnable(89)
                        ComPort.UpdateEnable(85)
                        ComPort.UpdateEnable(113)
                        ComPort.UpdateEnable(156)
                    End If
                    If SetupInfoTemp.Loop3 = "YES" Then
                        ComPort.UpdateEnable(107)
                        ComPort.UpdateEnable(109)
                        ComPort.UpdateEnable(111)
                        ComPort.UpdateEnable(94)
                        ComPort.UpdateEnable(140)
                        ComPort.UpdateEnable(90)
                        ComPort.UpdateEnable(86)
                        ComPort.UpdateEnable(114)
                    End If
                    If SetupInfoTemp.Loop4 = "YES" Then
                        ' This Loop4 list is code "4"'s Loop4 list without 113, 125 and 141, with
                        ' 115 added at the end.
                        ComPort.UpdateEnable(108)
                        ComPort.UpdateEnable(110)
                        ComPort.UpdateEnable(112)
                        ComPort.UpdateEnable(95)
                        ComPort.UpdateEnable(91)
                        ComPort.UpdateEnable(87)
                        ComPort.UpdateEnable(115)
                    End If
            End Select

            ' This runs after the model Select, so it applies to every model code, including
            ' unmatched ones. Either count being nonzero enables both 116 and 117. Only when both
            ' are 0 are they left off.
            If (SetupInfoTemp.PV3Number <> 0 Or SetupInfoTemp.PV4Number <> 0) Then
                ' Example: PV3Number 0 and PV4Number 2 gives False Or True, so both calls run. A
                ' negative count is also nonzero and passes the test in the same way.
                ComPort.UpdateEnable(116)
                ComPort.UpdateEnable(117)
            End If


            ' For whole-number channel values this admits only 0 and 10. For example, 9 and 11
            ' fail, and 10 passes because 10 > 9 and 10 < 11. VB's Or and And evaluate both sides
            ' here, which is harmless because each side is a plain comparison.
            If (SetupInfoTemp.F4ChannelNumber = 0 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11)) Then
                ' The limit flags are read only inside the channel test. With any other channel
                ' number, LimitButton1 and LimitButton2 set to "YES" still enable nothing.
                If SetupInfoTemp.LimitButton1 = "YES" Then
                    ' The two limit flags are independent, so both groups can be added in one
                    ' call. For example, F4ChannelNumber 10 with LimitButton1 "YES" and
                    ' LimitButton2 "NO" enables only 31, 32, 33 and 16.
                    ComPort.UpdateEnable(31)
                    ComPort.UpdateEnable(32)
                    ComPort.UpdateEnable(33)
                    ComPort.UpdateEnable(16)
                End If
                If SetupInfoTemp.LimitButton2 = "YES" Then
                    ' The LimitButton2 group is four consecutive entries, 118 to 121. The
                    ' LimitButton1 group above is not consecutive.
                    ComPort.UpdateEnable(118)
                    ComPort.UpdateEnable(119)
                    ComPort.UpdateEnable(120)
                    ComPort.UpdateEnable(121)
                End If
            End If

            ' 98 through 106 are enabled for every setup, with no model, loop or flag check.
            ComPort.UpdateEnable(98)
            ' These entries come after the model and limit steps. If any earlier UpdateEnable call
            ' throws, all of 98 to 106 stay unset by this call.
            ComPort.UpdateEnable(99)
            ComPort.UpdateEnable(100)
            ComPort.UpdateEnable(101)
            ComPort.UpdateEnable(102)
            ComPort.UpdateEnable(103)
            ComPort.UpdateEnable(104)
            ComPort.UpdateEnable(105)
            ComPort.UpdateEnable(106)

            ' Slot checkbox rc (slot r, position c, each 1–4 or 1–6 as named) maps to entry 200 +
            ' 4 × (r − 1) + (c − 1). For example, SlotCkBx23 gives 200 + 4 + 2 = 206, and
            ' SlotCkBx64 gives 200 + 20 + 3 = 223. A new slot box must keep this layout to avoid
            ' overlapping another slot's entry.
            If SetupInfoTemp.SlotCkBx11 = True Then
                ' Each slot box is tested on its own, so any mix of the 24 boxes may be set.
                ' SlotCkBx11 alone gives only 200. All 24 set gives every entry from 200 to 223,
                ' in ascending order.
                ComPort.UpdateEnable(200)
            End If

            If SetupInfoTemp.SlotCkBx12 = True Then
                ComPort.UpdateEnable(201)
            End If

            If SetupInfoTemp.SlotCkBx13 = True Then
                ComPort.UpdateEnable(202)
            End If

            If SetupInfoTemp.SlotCkBx14 = True Then
                ComPort.UpdateEnable(203)
            End If

            If SetupInfoTemp.SlotCkBx21 = True Then
                ComPort.UpdateEnable(204)
            End If

            If SetupInfoTemp.SlotCkBx22 = True Then
                ComPort.UpdateEnable(205)
            End If

            If SetupInfoTemp.SlotCkBx23 = True Then
                ComPort.UpdateEnable(206)
            End If

            If SetupInfoTemp.SlotCkBx24 = True Then
                ComPort.UpdateEnable(207)
            End If

            If SetupInfoTemp.SlotCkBx31 = True Then
                ComPort.UpdateEnable(208)
            End If

            If SetupInfoTemp.SlotCkBx32 = True Then
                ComPort.UpdateEnable(209)
            End If

            If SetupInfoTemp.SlotCkBx33 = True Then
                ComPort.UpdateEnable(210)
            End If

            If SetupInfoTemp.SlotCkBx34 = True Then
                ComPort.UpdateEnable(211)
            End If

            If SetupInfoTemp.SlotCkBx41 = True Then
                ComPort.UpdateEnable(212)
            End If

            If SetupInfoTemp.SlotCkBx42 = True Then
                ComPort.UpdateEnable(213)
            End If

            If SetupInfoTemp.SlotCkBx43 = True Then
                ComPort.UpdateEnable(214)
            End If

            If SetupInfoTemp.SlotCkBx44 = True Then
                ComPort.UpdateEnable(215)
            End If

            If SetupInfoTemp.SlotCkBx51 = True Then
                ComPort.UpdateEnable(216)
            End If

            If SetupInfoTemp.SlotCkBx52 = True Then
                ComPort.UpdateEnable(217)
            End If

            If SetupInfoTemp.SlotCkBx53 = True Then
                ComPort.UpdateEnable(218)
            End If

            If SetupInfoTemp.SlotCkBx54 = True Then
                ComPort.UpdateEnable(219)
            End If

            If SetupInfoTemp.SlotCkBx61 = True Then
                ComPort.UpdateEnable(220)
            End If

            If SetupInfoTemp.SlotCkBx62 = True Then
                ComPort.UpdateEnable(221)
            End If

            If SetupInfoTemp.SlotCkBx63 = True Then
                ComPort.UpdateEnable(222)
            End If

            If SetupInfoTemp.SlotCkBx64 = True Then
                ' SlotCkBx64 is the last box tested, and 223 is the highest entry the slot mapping
                ' produces.
                ComPort.UpdateEnable(223)
            End If

            ' The test uses the control's Connection state at the moment of this call. If Comms
            ' runs before the port is connected, 232 is skipped and is not enabled later by this
            ' routine.
            If ComPort.Connection Then ComPort.UpdateEnable(232)

            ' These ten entries are always enabled, whatever the model, loops or flags.
            ComPort.UpdateEnable(14)
            ' These calls are not in numeric order. The order matters only because an exception
            ' stops the remaining calls in this list.
            ComPort.UpdateEnable(11)
            ComPort.UpdateEnable(8)
            ComPort.UpdateEnable(6)
            ComPort.UpdateEnable(13)
            ComPort.UpdateEnable(24)
            ComPort.UpdateEnable(15)
            ComPort.UpdateEnable(7)
            ComPort.UpdateEnable(4)
            ComPort.UpdateEnable(5)
            'Alarm Page
            ComPort.UpdateEnable(42)
            ComPort.UpdateEnable(43)
            ' 42 and 43 are enabled unconditionally above. No AlarmUsed1 or AlarmUsed2 flag is
            ' consulted.
            If SetupInfoTemp.AlarmUsed3 = True Then
                ' For AlarmUsedN, the pair is 47 + N and then 41 + N. AlarmUsed3 gives 50 and 44,
                ' and AlarmUsed6 gives 53 and 47. The second entries run from 44 to 49, so they
                ' never repeat 42 or 43 above.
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

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its original stack trace.
            ' This Catch therefore adds no handling of its own, and the caller sees the failure as
            ' if there were no Try.
            Throw
        End Try


    End Sub
End Class
