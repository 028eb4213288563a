''' <summary>
''' Passes fixed lists of numbers, one call per number, to an AxMbaxp control: Disable sends them to
''' UpdateDisable and Enable sends them to UpdateEnable, choosing each list from fields of a
''' SetupInfo. Both shared methods use the same decision path. When F4ChannelNumber is above 9, the
''' choice rests on ZoneLoopComboBox1, ZoneButton2 and ZoneLoopComboBox2. When it is 0, the choice
''' rests on F4TConfig and the Loop1 to Loop4 flags. Any other channel number sends nothing. The
''' class keeps no state, so each call stands alone and the caller decides when to run either
''' method. Every number list is written out inside its own branch, so changing a branch in one
''' method does not change the matching branch in the other.
''' </summary>
Public Class TuneComs
    ''' <summary>
    ''' Only reads SetupInfoTemp and makes one UpdateDisable call per listed number on the control
    ''' the caller passes in. Nothing here catches errors. If the control throws, the exception
    ''' reaches the caller, the calls already made are not undone by this method, and the remaining
    ''' numbers are not sent.
    ''' </summary>
    Public Shared Sub Disable(ByVal Comport As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)
        ' The test here (greater than 9) and the test further down (equal to 0) cannot both hold,
        ' so at most one section runs. A channel number from 1 through 9, or below 0, passes
        ' neither test, and the method returns without a single call.
        If SetupInfoTemp.F4ChannelNumber > 9 Then
            ' ZoneLoopComboBox1 is checked for 0 and for 1 with separate Ifs rather than ElseIf.
            ' The two values exclude each other, so at most one list is sent. Any other value
            ' sends nothing for this part, and the ZoneButton2 check below still runs.
            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                Comport.UpdateDisable(122)
                Comport.UpdateDisable(142)
                Comport.UpdateDisable(146)
                Comport.UpdateDisable(150)
            End If

            ' Worked example: F4ChannelNumber 12, ZoneLoopComboBox1 1, ZoneButton2 "YES" and
            ' ZoneLoopComboBox2 0. This gives the ten calls of this block followed by the four
            ' calls of the ZoneLoopComboBox2 = 0 block, fourteen UpdateDisable calls in that
            ' order.
            If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                Comport.UpdateDisable(126)
                Comport.UpdateDisable(128)
                Comport.UpdateDisable(130)
                Comport.UpdateDisable(142)
                Comport.UpdateDisable(146)
                Comport.UpdateDisable(150)
                Comport.UpdateDisable(154)
                Comport.UpdateDisable(155)
                Comport.UpdateDisable(160)
                Comport.UpdateDisable(138)
            End If

            ' The second group runs only when ZoneButton2 compares equal to "YES". Any other value
            ' skips the whole group, and ZoneLoopComboBox2 is then never read.
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                ' ZoneLoopComboBox2 follows the same 0-or-1 rule as ZoneLoopComboBox1. It is read
                ' separately, so the two combo values can pick different lists in the same call.
                If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then
                    Comport.UpdateDisable(123)
                    Comport.UpdateDisable(143)
                    Comport.UpdateDisable(147)
                    Comport.UpdateDisable(151)
                End If

                ' Eight numbers here (126, 128, 130, 142, 146, 155, 160 and 138) also appear in
                ' the ZoneLoopComboBox1 = 1 list. When both combo values are 1, those numbers are
                ' passed to UpdateDisable twice, because nothing in the method removes repeats.
                If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then
                    Comport.UpdateDisable(126)
                    Comport.UpdateDisable(128)
                    Comport.UpdateDisable(130)
                    Comport.UpdateDisable(142)
                    Comport.UpdateDisable(146)
                    Comport.UpdateDisable(151)
                    Comport.UpdateDisable(155)
                    Comport.UpdateDisable(160)
                    Comport.UpdateDisable(138)
                End If
            End If
        End If

        ' Channel number 0 takes this path. Here the numbers depend on F4TConfig and the Loop
        ' flags; the zone fields used above are not read.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' F4TConfig is matched against string literals: digits and the letters "A", "B" and
            ' "C". There is no Case Else, so an unlisted value leaves the method without any call.
            ' Inside a case, each Loop flag that case tests has its own independent If, so every
            ' flag equal to "YES" adds its list, in Loop1 to Loop4 order.
            Select Case SetupInfoTemp.F4TConfig
                ' Case "1" looks only at Loop1, and Loop2 to Loop4 are ignored even if set.
                ' F4TConfig "1" with Loop1 "YES" therefore sends exactly 122, 142, 146 and 150.
                Case "1"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(122)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                    End If
                ' Worked example: F4TConfig "2" with Loop1 "YES" and Loop2 "NO" sends only the
                ' four Loop1 numbers. With both flags "YES" it sends nine calls: the four below,
                ' then the five of the Loop2 block.
                Case "2"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(122)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                        Comport.UpdateDisable(130)
                    End If
                ' Case "3" tests Loop1, Loop2 and Loop3, and each block sends four numbers. With
                ' all three flags "YES", that makes twelve UpdateDisable calls.
                Case "3"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(122)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If
                ' Case "4" tests all four flags. With all of them set it makes 4 + 4 + 4 + 5 = 17
                ' calls, and 108 comes last from the Loop4 block.
                Case "4"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(122)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If

                    ' This Loop4 list, ending in 108, is the same one case "9" sends for its Loop4
                    ' flag.
                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateDisable(125)
                        Comport.UpdateDisable(145)
                        Comport.UpdateDisable(149)
                        Comport.UpdateDisable(153)
                        Comport.UpdateDisable(108)
                    End If
                ' From case "6" on, the Loop1 block sends the eleven-number list below instead of
                ' the four numbers used by cases "1" to "4". Cases "7" to "C" repeat this same
                ' Loop1 list unchanged.
                Case "6"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If
                ' Case "7" pairs the eleven-number Loop1 list with a four-number Loop2 list, so
                ' both flags set gives fifteen calls.
                Case "7"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    ' This Loop2 list (123, 143, 147, 151) is the same four-number set used by
                    ' cases "3", "4", "8" and "9".
                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                    End If
                ' Case "8" adds a Loop3 block to case "7". With Loop1, Loop2 and Loop3 all "YES"
                ' it sends 11 + 4 + 4 = 19 calls.
                Case "8"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If
                ' Case "9" uses the same lists as case "8" plus the five-number Loop4 block from
                ' case "4". All four flags set gives 11 + 4 + 4 + 5 = 24 calls.
                Case "9"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(123)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateDisable(125)
                        Comport.UpdateDisable(145)
                        Comport.UpdateDisable(149)
                        Comport.UpdateDisable(153)
                        Comport.UpdateDisable(108)
                    End If
                ' In cases "A" to "C", the Loop2 block sends a fifteen-number list instead of
                ' four. Case "A" with both flags set makes 11 + 15 = 26 calls.
                Case "A"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                        Comport.UpdateDisable(127)
                        Comport.UpdateDisable(129)
                        Comport.UpdateDisable(131)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                        Comport.UpdateDisable(157)
                        Comport.UpdateDisable(156)
                        Comport.UpdateDisable(159)
                        Comport.UpdateDisable(161)
                        Comport.UpdateDisable(139)
                    End If
                ' Case "B" uses the same Loop1 and Loop2 lists as case "A" and adds a Loop3 block.
                Case "B"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                        Comport.UpdateDisable(127)
                        Comport.UpdateDisable(129)
                        Comport.UpdateDisable(131)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                        Comport.UpdateDisable(157)
                        Comport.UpdateDisable(156)
                        Comport.UpdateDisable(159)
                        Comport.UpdateDisable(161)
                        Comport.UpdateDisable(139)
                    End If

                    ' The Loop2 list above already holds 124, 144, 148 and 152, and this block
                    ' sends the same four again. With Loop2 and Loop3 both "YES", each of those
                    ' numbers reaches UpdateDisable twice, for 11 + 15 + 4 = 30 calls in all.
                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If
                ' Case "C" is case "B" plus a Loop4 block, so the same double sending of 124, 144,
                ' 148 and 152 happens when Loop2 and Loop3 are both set.
                Case "C"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateDisable(126)
                        Comport.UpdateDisable(128)
                        Comport.UpdateDisable(130)
                        Comport.UpdateDisable(142)
                        Comport.UpdateDisable(146)
                        Comport.UpdateDisable(150)
                        Comport.UpdateDisable(154)
                        Comport.UpdateDisable(155)
                        Comport.UpdateDisable(158)
                        Comport.UpdateDisable(160)
                        Comport.UpdateDisable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                        Comport.UpdateDisable(127)
                        Comport.UpdateDisable(129)
                        Comport.UpdateDisable(131)
                        Comport.UpdateDisable(143)
                        Comport.UpdateDisable(147)
                        Comport.UpdateDisable(151)
                        Comport.UpdateDisable(157)
                        Comport.UpdateDisable(156)
                        Comport.UpdateDisable(159)
                        Comport.UpdateDisable(161)
                        Comport.UpdateDisable(139)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateDisable(124)
                        Comport.UpdateDisable(144)
                        Comport.UpdateDisable(148)
                        Comport.UpdateDisable(152)
                    End If

                    ' This Loop4 list holds 141 and leaves out 108, unlike the Loop4 blocks of
                    ' cases "4" and "9". With all four flags set, case "C" makes 11 + 15 + 4 + 5 =
                    ' 35 calls.
                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateDisable(125)
                        Comport.UpdateDisable(141)
                        Comport.UpdateDisable(145)
                        Comport.UpdateDisable(149)
                        Comport.UpdateDisable(153)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Takes the same inputs and follows the same branch structure as Disable, but calls
    ''' UpdateEnable. Its number lists are written out separately from Disable's, and several
    ''' branches hold a different set, so any list change has to be made and checked in both
    ''' methods. As in Disable, nothing is caught, and a throw from the control stops the remaining
    ''' calls.
    ''' </summary>
    Public Shared Sub Enable(ByVal Comport As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)
        ' The gating matches Disable. Above 9 uses the zone combo values, 0 uses F4TConfig, and 1
        ' through 9 or a negative number sends nothing.
        If SetupInfoTemp.F4ChannelNumber > 9 Then
            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                Comport.UpdateEnable(122)
                Comport.UpdateEnable(142)
                Comport.UpdateEnable(146)
                Comport.UpdateEnable(150)
            End If

            ' Worked example: F4ChannelNumber 10, ZoneLoopComboBox1 0, and ZoneButton2 anything
            ' other than "YES". This gives just the four calls 122, 142, 146 and 150 from the
            ' block above. A ZoneLoopComboBox1 of 1 would send this ten-number list instead.
            If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                Comport.UpdateEnable(126)
                Comport.UpdateEnable(128)
                Comport.UpdateEnable(130)
                Comport.UpdateEnable(142)
                Comport.UpdateEnable(146)
                Comport.UpdateEnable(150)
                Comport.UpdateEnable(154)
                Comport.UpdateEnable(155)
                Comport.UpdateEnable(160)
                Comport.UpdateEnable(138)
            End If

            ' ZoneLoopComboBox2 is read only when ZoneButton2 is "YES". Its two lists are sent
            ' regardless of which ZoneLoopComboBox1 list already went out, so numbers shared
            ' between them are sent twice.
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then
                    Comport.UpdateEnable(123)
                    Comport.UpdateEnable(143)
                    Comport.UpdateEnable(147)
                    Comport.UpdateEnable(151)
                End If

                If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then
                    Comport.UpdateEnable(126)
                    Comport.UpdateEnable(128)
                    Comport.UpdateEnable(130)
                    Comport.UpdateEnable(142)
                    Comport.UpdateEnable(146)
                    Comport.UpdateEnable(151)
                    Comport.UpdateEnable(155)
                    Comport.UpdateEnable(160)
                    Comport.UpdateEnable(138)
                End If
            End If
        End If

        ' Channel number 0 again switches on F4TConfig, with independent Loop flag tests inside
        ' each case.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' An F4TConfig value not listed below falls out of the Select with no UpdateEnable
            ' call, because there is no Case Else.
            Select Case SetupInfoTemp.F4TConfig
                Case "1"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(122)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                    End If
                ' In this method, case "2" sends four numbers per flag, so both flags set gives
                ' eight UpdateEnable calls.
                Case "2"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(122)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If
                ' Case "3" with Loop1, Loop2 and Loop3 all "YES" gives 4 + 4 + 4 = 12 calls.
                Case "3"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(122)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If
                ' With all four flags set this makes 4 + 4 + 4 + 5 = 17 calls, and 108 comes last
                ' from the Loop4 block.
                Case "4"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(122)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateEnable(125)
                        Comport.UpdateEnable(145)
                        Comport.UpdateEnable(149)
                        Comport.UpdateEnable(153)
                        Comport.UpdateEnable(108)
                    End If
                ' For cases "6" to "9", the Loop1 block sends the ten-number list below. Cases
                ' "7", "8" and "9" then add the four-number Loop2 and Loop3 blocks and the
                ' five-number Loop4 block, following the same pattern as cases "2" to "4".
                Case "6"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                        Comport.UpdateEnable(160)
                        Comport.UpdateEnable(138)
                    End If
                Case "7"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                        Comport.UpdateEnable(160)
                        Comport.UpdateEnable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If
                ' Case "8" with Loop1, Loop2 and Loop3 all set gives 10 + 4 + 4 = 18 calls.
                Case "8"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                        Comport.UpdateEnable(160)
                        Comport.UpdateEnable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If
                ' Worked example: case "9" with all four flags "YES" gives 10 + 4 + 4 + 5 = 23
                ' UpdateEnable calls, and 108 is the last one sent.
                Case "9"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                        Comport.UpdateEnable(160)
                        Comport.UpdateEnable(138)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(123)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateEnable(125)
                        Comport.UpdateEnable(145)
                        Comport.UpdateEnable(149)
                        Comport.UpdateEnable(153)
                        Comport.UpdateEnable(108)
                    End If
                ' In cases "A" to "C", both the Loop1 and Loop2 lists contain 126 and 127. With
                ' both flags set, those two numbers are passed to UpdateEnable twice, for 10 + 11
                ' = 21 calls in case "A".
                Case "A"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(138)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(129)
                        Comport.UpdateEnable(130)
                        Comport.UpdateEnable(131)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                        Comport.UpdateEnable(156)
                        Comport.UpdateEnable(157)
                        Comport.UpdateEnable(159)
                    End If
                ' Case "B" reuses the Loop1 and Loop2 lists of case "A" and adds a Loop3 block.
                Case "B"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(138)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(129)
                        Comport.UpdateEnable(130)
                        Comport.UpdateEnable(131)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                        Comport.UpdateEnable(156)
                        Comport.UpdateEnable(157)
                        Comport.UpdateEnable(159)
                    End If

                    ' Loop3 in cases "B" and "C" sends five numbers, including 140. Case "B" with
                    ' all three flags set therefore gives 10 + 11 + 5 = 26 calls.
                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(140)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If
                ' Case "C" is case "B" plus a Loop4 block, so the repeated 126 and 127 still apply
                ' when Loop1 and Loop2 are both set.
                Case "C"
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(128)
                        Comport.UpdateEnable(138)
                        Comport.UpdateEnable(142)
                        Comport.UpdateEnable(146)
                        Comport.UpdateEnable(150)
                        Comport.UpdateEnable(154)
                        Comport.UpdateEnable(155)
                        Comport.UpdateEnable(158)
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Comport.UpdateEnable(126)
                        Comport.UpdateEnable(127)
                        Comport.UpdateEnable(129)
                        Comport.UpdateEnable(130)
                        Comport.UpdateEnable(131)
                        Comport.UpdateEnable(143)
                        Comport.UpdateEnable(147)
                        Comport.UpdateEnable(151)
                        Comport.UpdateEnable(156)
                        Comport.UpdateEnable(157)
                        Comport.UpdateEnable(159)
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Comport.UpdateEnable(124)
                        Comport.UpdateEnable(140)
                        Comport.UpdateEnable(144)
                        Comport.UpdateEnable(148)
                        Comport.UpdateEnable(152)
                    End If

                    ' This Loop4 list holds 141 and not 108. All four flags set gives 10 + 11 + 5
                    ' + 5 = 31 calls.
                    If SetupInfoTemp.Loop4 = "YES" Then
                        Comport.UpdateEnable(125)
                        Comport.UpdateEnable(141)
                        Comport.UpdateEnable(145)
                        Comport.UpdateEnable(149)
                        Comport.UpdateEnable(153)
                    End If
            End Select
        End If
    End Sub
End Class
