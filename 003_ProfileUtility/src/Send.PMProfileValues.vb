Imports AxMBAXPLib


Partial Public Class Send

    ''' <summary>
    ''' Writes each row of ProfileEditor.TempProfile to the controller at SetupInfoTemp.NetworkAddr.
    ''' It then keeps a copy of the table on ControlMain and reselects the profile in the viewer and
    ''' the editor. Each step uses a 100-register block and each profile a 1000-register block, so
    ''' an address is 4500 + 1000 * profile index + 100 * row + field offset + RuiOffset. Example:
    ''' profile index 2, row 3, Minutes (+6) gives 4500 + 2000 + 300 + 6 = 6806, plus RuiOffset. Any
    ''' exception in the body is caught and shown in a message.
    ''' </summary>
    Public Shared Sub PMProfileValues(ByVal ControlMain As Profile.Utility.Main1, ByVal ComPort As AxMbaxp,
                                      ByVal SetupInfoTemp As SetupInfo, ByVal ProfileEditor As ProfileEditor, Profile1 As Profile.Utility.Profile1)
        'send profile values to PM controller
        Dim ProfileName As String = ""
        ' ProfileIndexValue is set only in the clearing branch. ProfileRegisterOffset stays 0 for
        ' any profile index outside 0 to 3, so the writes then go to the first profile's block.
        Dim ProfileIndexValue As Integer = 0
        Dim ProfileRegisterOffset As Integer = 0
        Dim StepOffset2 As Integer = 0

        ' One Try covers the whole send. A failure partway leaves earlier registers written and
        ' later ones untouched, and the Catch only clears the pause flag, hides the bar and shows
        ' the message.
        Try
            ' Only names ControlMain1 to ControlMain50 are given a viewer title here.
            Select Case ControlMain.Name
                ' The title found here is used only after the registers are written, to look for
                ' an open viewer form with that title.
                Case "ControlMain1"
                    ProfileName = "Profile Viewer 1"
                Case "ControlMain2"
                    ProfileName = "Profile Viewer 2"
                Case "ControlMain3"
                    ProfileName = "Profile Viewer 3"
                Case "ControlMain4"
                    ProfileName = "Profile Viewer 4"
                Case "ControlMain5"
                    ProfileName = "Profile Viewer 5"
                Case "ControlMain6"
                    ProfileName = "Profile Viewer 6"
                Case "ControlMain7"
                    ProfileName = "Profile Viewer 7"
                Case "ControlMain8"
                    ProfileName = "Profile Viewer 8"
                Case "ControlMain9"
                    ProfileName = "Profile Viewer 9"
                Case "ControlMain10"
                    ProfileName = "Profile Viewer 10"
                Case "ControlMain11"
                    ProfileName = "Profile Viewer 11"
                Case "ControlMain12"
                    ProfileName = "Profile Viewer 12"
                Case "ControlMain13"
                    ProfileName = "Profile Viewer 13"
                Case "ControlMain14"
                    ProfileName = "Profile Viewer 14"
                Case "ControlMain15"
                    ProfileName = "Profile Viewer 15"
                Case "ControlMain16"
                    ProfileName = "Profile Viewer 16"
                Case "ControlMain17"
                    ProfileName = "Profile Viewer 17"
                Case "ControlMain18"
                    ProfileName = "Profile Viewer 18"
                Case "ControlMain19"
                    ProfileName = "Profile Viewer 19"
                Case "ControlMain20"
                    ProfileName = "Profile Viewer 20"
                Case "ControlMain21"
                    ProfileName = "Profile Viewer 21"
                Case "ControlMain22"
                    ProfileName = "Profile Viewer 22"
                Case "ControlMain23"
                    ProfileName = "Profile Viewer 23"
                Case "ControlMain24"
                    ProfileName = "Profile Viewer 24"
                Case "ControlMain25"
                    ProfileName = "Profile Viewer 25"
                Case "ControlMain26"
                    ProfileName = "Profile Viewer 26"
                Case "ControlMain27"
                    ProfileName = "Profile Viewer 27"
                Case "ControlMain28"
                    ProfileName = "Profile Viewer 28"
                Case "ControlMain29"
                    ProfileName = "Profile Viewer 29"
                Case "ControlMain30"
                    ProfileName = "Profile Viewer 30"
                Case "ControlMain31"
                    ProfileName = "Profile Viewer 31"
                Case "ControlMain32"
                    ProfileName = "Profile Viewer 32"
                Case "ControlMain33"
                    ProfileName = "Profile Viewer 33"
                Case "ControlMain34"
                    ProfileName = "Profile Viewer 34"
                Case "ControlMain35"
                    ProfileName = "Profile Viewer 35"
                Case "ControlMain36"
                    ProfileName = "Profile Viewer 36"
                Case "ControlMain37"
                    ProfileName = "Profile Viewer 37"
                Case "ControlMain38"
                    ProfileName = "Profile Viewer 38"
                Case "ControlMain39"
                    ProfileName = "Profile Viewer 39"
                Case "ControlMain40"
                    ProfileName = "Profile Viewer 40"
                Case "ControlMain41"
                    ProfileName = "Profile Viewer 41"
                Case "ControlMain42"
                    ProfileName = "Profile Viewer 42"
                Case "ControlMain43"
                    ProfileName = "Profile Viewer 43"
                Case "ControlMain44"
                    ProfileName = "Profile Viewer 44"
                Case "ControlMain45"
                    ProfileName = "Profile Viewer 45"
                Case "ControlMain46"
                    ProfileName = "Profile Viewer 46"
                Case "ControlMain47"
                    ProfileName = "Profile Viewer 47"
                Case "ControlMain48"
                    ProfileName = "Profile Viewer 48"
                Case "ControlMain49"
                    ProfileName = "Profile Viewer 49"
                Case "ControlMain50"
                    ProfileName = "Profile Viewer 50"

            End Select

            ' If nothing is selected, SelectedItem is Nothing and ToString throws. The outer Catch
            ' then ends the call and shows the error.
            If ProfileEditor.StepTypeCmboBx.SelectedItem.ToString <> "Select Step Type" Then
                ' The bar reads 1 here, 2 once the clearing step is done or skipped, and then 3
                ' and upward per row.
                ProfileEditor.ProfileProgressBar1.Visible = True
                ProfileEditor.ProfileProgressBar1.Value = 1

                ' When EditProfileFlag is False, no steps are cleared and ProfileRegisterOffset
                ' is taken from the selected profile, as when editing.
                If False = ProfileEditor.EditProfileFlag Then
                    Dim NewProfileIndex As Integer = If(ProfileEditor.PMProfCmBx.Visible = True, ProfileEditor.PMProfCmBx.SelectedIndex, ProfileEditor.ProfileLstBx.SelectedIndex)
                    ' For example, index 3 gives 3000, while -1 (nothing selected) or 4 keeps the
                    ' offset at 0.
                    If NewProfileIndex >= 0 AndAlso NewProfileIndex <= 3 Then ProfileRegisterOffset = 1000 * NewProfileIndex
                Else

                    ' In this branch ProfileIndexValue also sets the viewer's selection after the
                    ' send.
                    If ProfileEditor.PMProfCmBx.Visible = True Then
                        ProfileIndexValue = ProfileEditor.PMProfCmBx.SelectedIndex
                    Else
                        ProfileIndexValue = ProfileEditor.ProfileLstBx.SelectedIndex
                    End If

                    ' Only indexes 0 to 3 are mapped. Any other index, including -1 when nothing
                    ' is selected, leaves the offset at 0.
                    Select Case ProfileIndexValue
                        Case 0
                            ProfileRegisterOffset = 0
                        Case 1
                            ProfileRegisterOffset = 1000
                        Case 2
                            ProfileRegisterOffset = 2000
                        Case 3
                            ProfileRegisterOffset = 3000
                    End Select

                    ' StepOffset moves the clearing write through the ten step blocks. For profile
                    ' index 1 on pass 3, the address is 4500 + 1000 + 300 = 5800, plus RuiOffset.
                    Dim StepOffset As Integer = 0
                    ' Ten step blocks 100 registers apart, so this writes 4500, 4600 … 5400 plus
                    ' the profile offset. Each write puts 50 into a step's type register.
                    For i = 0 To 9 'Clear the steps so no steps from a different Profile exist here
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + ProfileRegisterOffset + StepOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = 50
                        ComPort.UpdateOnce(0)
                        ' As in the row writes, the F4CommOK result does not stop the loop, so all
                        ' ten clearing writes are sent.
                        If WaitFor.F4CommOK(ComPort) = True Then
                        End If

                        StepOffset = StepOffset + 100
                    Next
                End If

                ' Both branches reach this point, so the bar shows 2 whether or not the steps were
                ' cleared.
                ProfileEditor.ProfileProgressBar1.Value = 2

                ' With an empty TempProfile the loop below runs zero times and the bar never
                ' passes 2. The copy to ControlMain and the reselection after the loop still run,
                ' with the empty table.
                Dim Bar As Integer = 3
                ' The row number in TempProfile is also the step number on the controller. Keep
                ' the table to ten rows: row 10 of profile 0 would land at 5500, the type register
                ' of the first step of profile 1.
                For RowValue = 0 To ProfileEditor.TempProfile.Rows.Count - 1 Step 1
                    StepOffset2 = RowValue + 1
                    ProfileEditor.ProfileProgressBar1.Value = Bar
                    ' The bar reads 3 on the first row and rises by one per row to 10, then stays
                    ' at 10 until it is hidden.
                    If Bar < 10 Then Bar = Bar + 1

                    ' A Nothing or DBNull value skips the step and its event outputs.
                    If ProfileEditor.TempProfile.Rows(RowValue)("StepType") IsNot Nothing AndAlso Not IsDBNull(ProfileEditor.TempProfile.Rows(RowValue)("StepType")) Then
                        ' Each case first writes the step's type code to register +0 of its block,
                        ' and then the fields for that type. Offsets used: +2 TargetSP1, +4/+6/+8
                        ' Hours/Minutes/Seconds, +10 Rate1, +12/+14 EventOut1/EventOut2, +16
                        ' WaitCond1, +20 wait value, +22/+24 JumpStep/JumpCount, +26 EndStep1, +28
                        ' wait channel, +54 TargetSP2, +80 AutoStartDAY.
                        Select Case ProfileEditor.TempProfile.Rows(RowValue)("StepType")

                            ' Ramp Time sends, in order: the type code, Hours, Minutes, Seconds,
                            ' TargetSP1 and TargetSP2, and then the event outputs shared by all
                            ' step types.
                            Case "Ramp Time"
                                ' Every write uses transaction slot 0 in three calls:
                                ' PresetSingleRegister or PresetMultipleRegisters sets the target,
                                ' Register or Float sets the value, and UpdateOnce sends it. All
                                ' writes share slot 0, so the value must be set after the preset
                                ' and before UpdateOnce. Moving one call changes which address
                                ' gets which value. The result of F4CommOK is not acted on, so the
                                ' next write follows whether it returns True or not.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 143
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' Hours, Minutes and Seconds go to +4, +6 and +8. For row 1 of
                                ' profile index 3, Hours is at 4504 + 100 + 3000 = 7604, plus
                                ' RuiOffset.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4504 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ' These casts to Short throw if a cell cannot convert or holds
                                ' more than 32767. The outer Catch then ends the whole send
                                ' partway through, with earlier steps already written.
                                ComPort.Register(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("Hours"), Short)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4506 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("Minutes"), Short)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4508 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("Seconds"), Short)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' A Single takes two 16-bit registers, which is why the count is 2
                                ' and the value goes through Float.
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4502 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ' CType to Single also throws on an empty (DBNull) or non-numeric
                                ' cell, and that ends the send through the outer Catch.
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("TargetSP1"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' For row 1 of profile index 2, TargetSP2 goes to 4554 + 100 +
                                ' 2000 = 6654, plus RuiOffset.
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4554 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("TargetSP2"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                            ' Soak sends only the type code and the three time fields, so no
                            ' setpoint register is written for a Soak step.
                            Case "Soak"
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 87
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4504 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ' Soak assigns the cells without CType and relies on implicit
                                ' conversion to the register type.
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Hours")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4506 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Minutes")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4508 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Seconds")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If


                            ' Ramp Rate sends the type code, TargetSP1, TargetSP2, Rate1 and
                            ' Rate2, and no time fields.
                            Case "Ramp Rate"


                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(81, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4502 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("TargetSP1"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4554 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("TargetSP2"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                ' For row 2 of profile index 0, Rate1 goes to 4510 + 200 = 4710,
                                ' plus RuiOffset.
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4510 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("Rate1"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' Rate2 is written at 4610 + 100 * row, which is 110 past the
                                ' step's type register. For row 0 of profile index 0 that is 4610.
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4610 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("Rate2"), Single)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                            ' Jump sends only the type code, then JumpStep at +22 and JumpCount at
                            ' +24, both converted to Short.
                            Case "Jump"
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 116
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' For row 4 of profile index 1, JumpStep goes to 4522 + 400 + 1000
                                ' = 5922 and JumpCount to 5924, plus RuiOffset.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4522 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("JumpStep"), Short)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4524 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("JumpCount"), Short)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                            ' End sends the type code and the end action at +26.
                            Case "End"

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(27, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' For row 9 of profile index 0, this is 4526 + 900 = 5426, inside
                                ' the last step block before profile 1 starts at 5500.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4526 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ' Only User, Off and Hold assign a value. For any other EndStep1
                                ' text, UpdateOnce is called with no assignment to Register(0, 0)
                                ' after this preset.
                                Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("EndStep1")
                                    Case "User"
                                        ComPort.Register(0, 0) = CType(100, System.UInt16)
                                    Case "Off"
                                        ComPort.Register(0, 0) = CType(62, System.UInt16)
                                    Case "Hold"
                                        ComPort.Register(0, 0) = CType(47, System.UInt16)
                                End Select
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                            ' Wait Event sends the type code, WaitCond1 at +16 and WaitCond2 at
                            ' +116, and no time or value fields.
                            Case "Wait Event"

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(144, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                                ' Each wait condition has its own Try. A missing WaitCond1 column
                                ' or a failed write skips only that condition, and the step still
                                ' gets its remaining fields and event outputs.
                                Try
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4516 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)

                                    ' None maps to 61, Off to 62 and On to 63. The event outputs
                                    ' use the same On and Off codes.
                                    Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString
                                        Case "None"
                                            ComPort.Register(0, 0) = 61
                                        Case "On"
                                            ComPort.Register(0, 0) = 63
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62
                                    End Select

                                    ' DBNull.ToString gives an empty string. An empty cell, or any
                                    ' text other than None, On or Off, reaches this send with no
                                    ' value assigned after the preset.
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                Catch
                                End Try

                                Try
                                    ' For row 3 of profile index 1, WaitCond2 goes to 4616 + 300 +
                                    ' 1000 = 5916, plus RuiOffset.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4616 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)

                                    Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString
                                        Case "None"
                                            ComPort.Register(0, 0) = 61
                                        Case "On"
                                            ComPort.Register(0, 0) = 63
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then
                                    End If

                                Catch
                                End Try

                            ' Wait Process sends the type code and then, for each channel whose
                            ' condition is Above or Below, the channel number and its value. None,
                            ' On or Off sends nothing for that channel.
                            Case "Wait Process"

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(209, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                                Try
                                    ' Only Above or Below sends anything for this channel. The
                                    ' code writes 1 to +28 first and then WaitValue1 to +20, and
                                    ' both sends use count 2.
                                    If ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString = "Above" Or ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString = "Below" Then
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4528 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = 1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then
                                        End If
                                        ' If WaitValue1 cannot convert to Single, this Try is left
                                        ' after the +28 write has already been sent, and only the
                                        ' value is skipped.
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4520 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("WaitValue1"), Single)
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    End If

                                Catch
                                End Try

                                Try
                                    ' Channel 2 uses the same +28 and +20 registers as channel 1,
                                    ' written with 2 and WaitValue2. When both conditions are
                                    ' Above or Below, these writes are sent after channel 1's.
                                    If ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString = "Above" Or ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString = "Below" Then
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4528 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = 2
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then
                                        End If
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4520 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("WaitValue2"), Single)
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    End If
                                Catch
                                End Try
                            ' Wait Both writes the event conditions (+16, +116) first and then the
                            ' process conditions (+28, +20), each in its own Try.
                            Case "Wait Both"

                                ' The type code goes first. The four Try blocks that follow repeat
                                ' the Wait Event and Wait Process writes in that order.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(210, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                                Try
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4516 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                    ' This Select knows only None, On and Off. A WaitCond1 of
                                    ' Above or Below reaches UpdateOnce with no value assigned
                                    ' here, and is handled by the process block further down.
                                    Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString
                                        Case "None"
                                            ComPort.Register(0, 0) = 61
                                        Case "On"
                                            ComPort.Register(0, 0) = 63
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                Catch
                                End Try

                                Try
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4616 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString
                                        Case "None"
                                            ComPort.Register(0, 0) = 61
                                        Case "On"
                                            ComPort.Register(0, 0) = 63
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then
                                    End If
                                Catch
                                End Try

                                Try
                                    ' If neither condition is Above or Below, no process registers
                                    ' are written for this step.
                                    If ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString = "Above" Or ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond1").ToString = "Below" Then
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4528 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = 1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then
                                        End If
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4520 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("WaitValue1"), Single)
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    End If
                                Catch

                                End Try

                                Try
                                    If ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString = "Above" Or ProfileEditor.TempProfile.Rows(RowValue).Item("WaitCond2").ToString = "Below" Then
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4528 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = 2
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then
                                        End If
                                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 4520 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                        ComPort.Float(0, 0) = CType(ProfileEditor.TempProfile.Rows(RowValue).Item("WaitValue2"), Single)
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then
                                        End If
                                    End If
                                Catch
                                End Try

                            ' Wait Time sends the type code, Hours, Minutes, Seconds and
                            ' AutoStartDAY.
                            Case "Wait Time"

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4500 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CType(1543, System.UInt16)
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                                ' Hours, Minutes and Seconds use the same +4, +6 and +8 addresses
                                ' and implicit conversion as Soak.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4504 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Hours")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4506 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Minutes")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4508 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("Seconds")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If
                                ' AutoStartDAY goes to +80 after the time fields and is assigned
                                ' without conversion.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4580 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(RowValue).Item("AutoStartDAY")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                        End Select

                        ' Event outputs are written for every step type, after the fields for that
                        ' type. As with EndStep1, text other than On or Off leaves Register(0, 0)
                        ' unassigned before the send.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4512 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ' For row 2 of profile index 1, EventOut1 goes to 4512 + 200 + 1000 = 5712
                        ' and EventOut2 to 5714, plus RuiOffset.
                        Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("EventOut1")
                            Case "On"
                                ComPort.Register(0, 0) = CType(63, System.UInt16)
                            Case "Off"
                                ComPort.Register(0, 0) = CType(62, System.UInt16)
                        End Select
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                        End If
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4514 + (100 * RowValue) + ProfileRegisterOffset + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        Select Case ProfileEditor.TempProfile.Rows(RowValue).Item("EventOut2")
                            Case "On"
                                ComPort.Register(0, 0) = CType(63, System.UInt16)
                            Case "Off"
                                ComPort.Register(0, 0) = CType(62, System.UInt16)
                        End Select
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                    End If

                Next

                ' This picks the same source as ProfileIndexValue with the test turned round: the
                ' combo box when it is visible, otherwise the list box.
                Dim ProfileListIndexValue As Integer = 0

                If ProfileEditor.PMProfCmBx.Visible = False Then
                    ProfileListIndexValue = ProfileEditor.ProfileLstBx.SelectedIndex
                Else
                    ProfileListIndexValue = ProfileEditor.PMProfCmBx.SelectedIndex
                End If

                ' DataTable.Copy copies the structure and the rows, so later edits to TempProfile
                ' do not change the stored table. Indexes outside 0 to 3 store nothing.
                Select Case ProfileListIndexValue
                    Case 0
                        ' A fresh copy is stored on every send, replacing the earlier table for
                        ' that profile index.
                        ControlMain.ProfileTable1 = ProfileEditor.TempProfile.Copy
                    Case 1
                        ControlMain.ProfileTable2 = ProfileEditor.TempProfile.Copy
                    Case 2
                        ControlMain.ProfileTable3 = ProfileEditor.TempProfile.Copy
                    Case 3
                        ControlMain.ProfileTable4 = ProfileEditor.TempProfile.Copy
                End Select

                ' If ControlMain.Name matched none of the names above, ProfileName is empty and
                ' only a form with an empty title counts as found.
                Dim ProfileViewerFound As Boolean = False

                ' Viewer forms are found by title, so ProfileName must match the viewer's Text
                ' exactly.
                For Each fm As Form In Application.OpenForms
                    If fm.Text = ProfileName Then
                        ProfileViewerFound = True
                    End If
                Next

                ' Only the title is checked. The index is set on the Profile1 passed in, not on
                ' the form that was matched.
                If ProfileViewerFound Then
                    ' ProfileIndexValue is set only when EditProfileFlag is True and is 0
                    ' otherwise.
                    Profile1.ProfileListBx.SelectedIndex = ProfileIndexValue

                End If

                ' The bar is hidden before the list box is reselected.
                ProfileEditor.ProfileProgressBar1.Visible = False

                ' Setting SelectedIndex to -1 clears the list selection. An index beyond the
                ' list's items throws ArgumentOutOfRangeException, which the Catch shows after the
                ' registers and the stored copy are already done.
                ProfileEditor.ProfileLstBx.SelectedIndex = ProfileListIndexValue
            Else
                ' This branch writes no registers and stores no table.
                MessageBox.Show("Please create a Profile before sending it to the PM Controller!")
            End If

            ' The flag is cleared on the normal path here and first thing in the Catch, so it is
            ' False however the method ends.
            MainStartup.PauseSerialComPort = False
        Catch ex As Exception
            MainStartup.PauseSerialComPort = False
            ' The bar is hidden here too, in case the exception came after it was made visible.
            ProfileEditor.ProfileProgressBar1.Visible = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
