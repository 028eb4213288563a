''' <summary>
''' Both functions read a SetupInfo's zone flags, loop selections and units, and decide which units
''' the two profile channels on a Main1 show. In some cases they also choose which zone name feeds a
''' cascade input. Each splits on F4ChannelNumber into three cases: zero, one to three, and any
''' other value. Within a case, zones are tested in a fixed order, and the first match sets result,
''' which keeps later zones from overwriting it. Loop1 writes ProfileUnits1 and Loop2 writes
''' ProfileUnits2, but both can write CascadeSecInput1, so the call that runs last decides its
''' value.
''' </summary>
Public Class ScanFor
    ''' <summary>
    ''' Returns 1 when zone 1 matches or when nothing matches, and 3 when zone 3 matches in the
    ''' one-to-three case. If an exception is raised, the empty Catch ends the function without a
    ''' Return, so the caller gets 0, the Integer default.
    ''' </summary>
    Public Shared Function Loop1(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1) As Integer
        Try
            Dim result As Integer = 0
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' ProfileUnits1 starts from the controller's own units, so it keeps that default
                ' when no zone below matches.
                ControlMain.ProfileUnits1 = ControlMain.Units
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' Loop selections 0 and 4 are handled the same way: they take zone 1's units
                    ' and name zone 1 as the primary cascade input.
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                            result = 1
                        Case 4
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                            result = 1
                    End Select
                End If
                ' Zone 3 is only checked when zone 1 did not already claim the loop.
                If SetupInfoTemp.ZoneButton3 = "YES" And result <> 1 Then
                    If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                        ControlMain.ProfileUnits1 = SetupInfoTemp.Unit3
                        ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName3
                        result = 1
                    End If
                End If
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' This case covers channel numbers 1, 2 and 3. It has no default reset, so
                ' ProfileUnits1 keeps its earlier value when nothing matches.
                If SetupInfoTemp.ZoneButton1 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            result = 1
                        Case 1
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName1
                            result = 1
                        ' Selection 3 claims the loop for zone 1 without changing units, which
                        ' stops zone 3 from being checked.
                        Case 3
                            result = 1
                    End Select
                End If

                If SetupInfoTemp.ZoneButton3 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        Case 0
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit3
                            ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName3
                            ' A result of 3 tells the caller that zone 3, not zone 1, supplied the
                            ' loop.
                            result = 3
                        Case 1
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit3
                            result = 3
                    End Select
                End If
            Else
                ' This case covers negative channel numbers and numbers of 4 or more, and only
                ' zone 1 is checked.
                If SetupInfoTemp.ZoneButton1 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            result = 1
                        Case 1
                            ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
                            ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName1
                            result = 1
                    End Select
                End If
            End If

            ' Example: with channel 2, zone 1 off, and zone 3 on with selection 1, the function
            ' returns 3. With no match it returns 1.
            If result <> 0 Then
                Return result
            Else
                Return 1
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Unlike Loop1, returns 0 when no zone matches. Otherwise it returns 2, or 3 when zone 3
    ''' supplies the loop in the one-to-three case.
    ''' </summary>
    Public Shared Function Loop2(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1) As Integer
        Try
            Dim result As Integer = 0
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ControlMain.ProfileUnits2 = ControlMain.Units
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then
                        ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                        result = 2
                    End If
                End If
                ' Zone 3 is only checked if zone 2 did not match with selection 1.
                If SetupInfoTemp.ZoneButton3 = "YES" And result <> 2 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        Case 0
                            If ControlMain.Cascade1Used = False Then
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            Else
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            End If
                            result = 2
                        ' Selection 2 is the only zone 3 choice here that switches to Unit5 when
                        ' Cascade1Used is set.
                        Case 2
                            If ControlMain.Cascade1Used = False Then
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            Else
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit5
                            End If
                            result = 2
                        Case 6
                            If ControlMain.Cascade1Used = False Then
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            Else
                                ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            End If
                            result = 2
                    End Select
                End If
                ' Zone 4 is reached only if neither zone 2 nor zone 3 matched, and it uses Unit6
                ' when Cascade2Used is set.
                If SetupInfoTemp.ZoneButton4 = "YES" And result <> 2 Then
                    If SetupInfoTemp.ZoneLoopComboBox4 = 1 Then
                        If ControlMain.Cascade2Used = False Then
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit4
                        Else
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit6
                        End If
                        result = 2
                    End If
                End If


            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                If SetupInfoTemp.ZoneButton2 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        Case 0
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                            result = 2
                        Case 1
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                            result = 2
                    End Select
                End If
                ' A zone 3 match gives result 3. Selection 0 also names zone 3 as the primary
                ' cascade input for the second loop.
                If SetupInfoTemp.ZoneButton3 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        Case 0
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName3
                            result = 3
                        Case 1
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit3
                            result = 3
                    End Select
                End If

            Else
                ' Covers channel numbers below zero or from 4 upward, where only zone 2 is
                ' checked.
                If SetupInfoTemp.ZoneButton2 = "YES" And result = 0 Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        Case 0
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                            result = 2

                        Case 1
                            ControlMain.ProfileUnits2 = SetupInfoTemp.Unit2
                            ' This writes CascadeSecInput1, the same field Loop1 sets from zone 1.
                            ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName2
                            result = 2
                    End Select
                End If
            End If
            ' Example: with channel 0, zone 2 off, and zone 4 on with selection 1 and Cascade2Used
            ' true, ProfileUnits2 becomes Unit6 and the function returns 2.
            If result <> 0 Then
                Return result
            Else
                Return 0
            End If
        Catch ex As Exception
        End Try
    End Function
End Class
