''' <summary>
''' Loads one stored controller profile over a Modbus link into the profile editor, using two
''' routines that read different register layouts. Each routine takes the profile chosen in
''' ProfileLstBx, clears ProfileEditor.TempProfile and StepLstBx, and reads each step's registers
''' one request at a time, turning numeric codes into the text values held in TempProfile's columns.
''' Every read follows the same pattern: define request 0 on ComPort, run it with UpdateOnce(0), and
''' take Register or Float only when WaitFor.F4CommOK returns True, so a failed read leaves that
''' cell unset. After the loop, a copy of TempProfile goes into the ControlMain.ProfileTable field
''' that matches the selected list index, and the progress bar and step list are updated.
''' </summary>
Public Class ReadProfile
    ''' <summary>
    ''' Reads the selected profile using a fixed register map in which each step has a 170-register
    ''' block starting at 19094. It first writes the profile's select word to register 18888, then
    ''' reads the step count from 18920, then fills one TempProfile row per step. Rows are filled
    ''' with step-type-specific fields and then eight event outputs. Any exception, such as no
    ''' selection or a list item whose text before ":" is not numeric, ends the load and shows the
    ''' exception message.
    ''' </summary>
    Public Shared Sub FromF4T(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal ProfileEditor As ProfileEditor)
        Try
            Dim ProfileNumber As Integer
            Dim ProfileAddrOffset As Integer
            ' Holds the word read from the selected profile's register at 48002 + 2 × index, which
            ' is then written to register 18888; it is not a step event value.
            Dim EventOut1 As Integer
            Dim CurStep As Integer
            ' Holds what register 18888 reads back after the write, so the two values can be
            ' compared.
            Dim PrevEventOut1 As Integer
            Dim PrevStep As Integer
            Dim CommStatus As Integer
            Dim NumSteps As Integer
            Dim ProgressCount As Integer
            Dim StepType As Integer
            ' Reused after the step loop for the profile-wide register 19038; its reset inside the
            ' loop has no effect on the rows.
            Dim LogData As Integer
            ' Position of the first ":" in the list item text, which separates the profile number
            ' from the profile name.
            Dim NumCharPos As Integer

            ' Worked example: for the item "2:Bake", IndexOf gives 1 and Substring(2, 6 - 2) gives
            ' "Bake". If there is no ":", IndexOf gives -1 and the whole text becomes the name.
            If ProfileEditor.ProfileLstBx.SelectedIndex <> -1 Then
                NumCharPos = ProfileEditor.ProfileLstBx.SelectedItem.ToString.IndexOf(":")
                ProfileEditor.ProfileNameTxBx.Text = ProfileEditor.ProfileLstBx.SelectedItem.ToString.Substring(NumCharPos + 1, ProfileEditor.ProfileLstBx.SelectedItem.ToString.Length - (NumCharPos + 1))
            End If

            ' The table is cleared before any rows are added, so the row added in loop pass x is
            ' always Rows(x). The step-type lookups below depend on that.
            ProfileEditor.StepLstBx.Items.Clear()
            ProfileEditor.TempProfile.Clear()
            ' The progress bar shows 1 and 2 during setup, then 3 through 10 for the first eight
            ' steps. It stays at 10 after that.
            ProfileEditor.ProfileProgressBar1.Visible = True
            ProfileEditor.ProfileProgressBar1.Value = 1

            ' The number before ":" is one-based, so "2:Bake" gives ProfileNumber 1. With no
            ' selection, SelectedItem is Nothing and this line throws, which goes to the Catch
            ' below.
            ProfileNumber = (Integer.Parse(ProfileEditor.ProfileLstBx.SelectedItem.ToString.Split(":")(0)) - 1)
            ' Each profile has a two-register slot: profile index 1 gives 48002 + 2 = 48004.
            ProfileAddrOffset = (48002 + (ProfileNumber * 2))

            ' These start at 0 so that a failed read leaves a known value. In particular, a failed
            ' read of the profile word causes 0 to be written to register 18888.
            EventOut1 = 0
            PrevEventOut1 = 0
            PrevStep = 0
            ' Request 0 is set up as a one-register holding-register read from the device at
            ' NetworkAddr. Nothing is sent until UpdateOnce(0) runs it, and the result is then
            ' read through Register(0, 0).
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ProfileAddrOffset, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            ' Register(0, 0) is used only when F4CommOK returns True. Otherwise EventOut1 keeps
            ' its initial 0.
            If WaitFor.F4CommOK(ComPort) = True Then
                EventOut1 = ComPort.Register(0, 0)
            End If
            ' Request 0 is switched to a single-register write of 18888. The value is placed in
            ' Register(0, 0) before UpdateOnce sends it, so these three lines must stay in this
            ' order.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, MainStartup.UpdateRate0)
            ComPort.Register(0, 0) = EventOut1
            ComPort.UpdateOnce(0)
            ' The F4CommOK result for the write does not control anything. The read-back that
            ' follows is the value that gets compared.
            If WaitFor.F4CommOK(ComPort) = True Then
            End If
            ' Reads register 18888 back to confirm the write. All step reads below come after
            ' this, so they are never issued before 18888 has been written.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 18888, 1, MainStartup.UpdateRate1)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) = True Then
                PrevEventOut1 = ComPort.Register(0, 0)
            End If
            ' If the read-back differs from the value written, the write and read-back are
            ' repeated once. If they still differ, the load continues anyway.
            If PrevEventOut1 <> EventOut1 Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, MainStartup.UpdateRate1)
                ComPort.Register(0, 0) = EventOut1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 18888, 1, MainStartup.UpdateRate1)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    PrevEventOut1 = ComPort.Register(0, 0)
                End If
            End If

            ' Register 18920 gives the number of steps. If this read fails, NumSteps stays 0, the
            ' loop does not run, and the Rows(0) accesses after the loop throw into the Catch.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 18920, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) = True Then
                NumSteps = ComPort.Register(0, 0)
            End If

            ProfileEditor.ProfileProgressBar1.Value = 2
            ' ProgressCount moves ahead one per step and is applied to the bar only while it is
            ' below 11.
            ProgressCount = 3

            ' Each pass x reads one step's fields, and all of its addresses are base + x × 170.
            ' For example, step x = 3 has its type at 19094 + 510 = 19604.
            For x As Integer = 0 To NumSteps - 1
                If ProgressCount < 11 Then
                    ProfileEditor.ProfileProgressBar1.Value = ProgressCount
                End If
                ProgressCount += 1
                ' Reset for each step so that a failed type read gives 0. The value 0 matches no
                ' case in either Select, so the row gets no StepType and no type-specific fields,
                ' but its event outputs are still read.
                CurStep = 0
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19094 + (x * 170)), 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CurStep = ComPort.Register(0, 0)
                End If
                LogData = 0
                ' One new row per step keeps row index and step index equal, which the Rows(x)
                ' writes below rely on.
                Dim newDataRow As DataRow = ProfileEditor.TempProfile.NewRow()
                ProfileEditor.TempProfile.Rows.Add(newDataRow)
                ' Turns the raw step-type code into the StepType text stored in the row. A code
                ' not listed here leaves StepType empty.
                Select Case CurStep
                    Case 87
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Soak"
                    Case 1928
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Ramp Time"
                    Case 81
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Ramp Rate"
                    Case 1542
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Wait For"
                    Case 1927
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Instant Change"
                    Case 116
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Jump"
                    Case 27
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "End"
                End Select
                ' Adds the list entry for the step and reads the fields that belong to its type.
                ' Fields of other types stay empty in this row.
                Select Case CurStep
                    '""  ************START OF SOAK READS"  *************

                    '*******************************************
                    Case 87 '"SOAK STEP  "
                        ' These list entries are later thrown away and rebuilt from the StepType
                        ' column after the loop, so the rebuilt list is what finally appears.
                        ProfileEditor.StepLstBx.Items.Add("Soak")
                        ' Hours, minutes and seconds sit at offsets +2, +4 and +6 from the
                        ' step-type register. For step x = 1 these are 19266, 19268 and 19270.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19096 + (x * 170), 1, MainStartup.UpdateRate0) ' Hours
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Hours") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19098 + (x * 170)), 1, MainStartup.UpdateRate0) ' Minutes
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Minutes") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19100 + (x * 170), 1, MainStartup.UpdateRate0) ' Seconds
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Seconds") = ComPort.Register(0, 0)
                        End If
                        ' For each of the four guaranteed-soak enables, only the code 62 gives
                        ' "Off". Every other value, including 0, gives "On".
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19138 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "On"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19140 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "On"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19142 + (x * 170), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19144 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "On"
                            End If
                        End If
                        ' Each deviation takes two registers that Float(0, 0) returns as one
                        ' floating-point value. The four deviations sit just below the step-type
                        ' register, at 19086, 19088, 19090 and 19092 + x × 170.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19086 + (x * 170)), 2, MainStartup.UpdateRate0) '  Guaranteed Soak Deviation 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("GuarSoakDev1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19088 + (x * 170)), 2, MainStartup.UpdateRate0) '  Guaranteed Soak Deviation 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("GuarSoakDev2") = ComPort.Float(0, 0)
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19090 + (x * 170)), 2, MainStartup.UpdateRate0) '  Guaranteed Soak Deviation 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("GuarSoakDev3") = ComPort.Float(0, 0)
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19092 + (x * 170)), 2, MainStartup.UpdateRate0) '  Guaranteed Soak Deviation 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("GuarSoakDev4") = ComPort.Float(0, 0)
                        End If
                        '""  ************START OF WAIT FOR READS************
                        '*******************************************
                    Case 1542 'WAIT STEP"
                        ' Wait steps read four condition/value pairs. Each condition is a
                        ' single-register code, and each value is a two-register float read just
                        ' after it.
                        ProfileEditor.StepLstBx.Items.Add("Wait For")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19122 + (x * 170)), 1, MainStartup.UpdateRate0) ' Wait Event 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            ' Only event 1 also sets the editor's WaitCondCmboBx1. "On" and
                            ' "Above" both select index 1, and "Off" and "Below" both select index
                            ' 2, so the combo box cannot tell them apart. A code not listed leaves
                            ' WaitCond1 unset.
                            Select Case StepType
                                Case 61
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond1") = "None"
                                    ProfileEditor.WaitCondCmboBx1.SelectedIndex = 0
                                Case 63
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond1") = "On"
                                    ProfileEditor.WaitCondCmboBx1.SelectedIndex = 1
                                Case 62
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond1") = "Off"
                                    ProfileEditor.WaitCondCmboBx1.SelectedIndex = 2
                                Case 1964
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond1") = "Above"
                                    ProfileEditor.WaitCondCmboBx1.SelectedIndex = 1
                                Case 1965
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond1") = "Below"
                                    ProfileEditor.WaitCondCmboBx1.SelectedIndex = 2
                            End Select
                        End If
                        ' The check uses ControlMain.InputEvent1Status, not the condition register
                        ' just read. When that status is 61 (the code decoded as "None" above),
                        ' the value is not read, its label and text box are hidden, and WaitValue1
                        ' is set to 0.
                        If ControlMain.InputEvent1Status <> 61 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19124 + (x * 170)), 2, MainStartup.UpdateRate0) ' Wait Event 1 Value- Below or Above Value to wait for Event 1
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue1") = ComPort.Float(0, 0)
                            End If
                        Else
                            ProfileEditor.WaitValueLbl1.Visible = False
                            ProfileEditor.WaitValueTxBx1.Visible = False
                            ProfileEditor.TempProfile.Rows(x)("WaitValue1") = 0
                        End If
                        ' Events 2 to 4 use the same decoding as event 1 but do not change any
                        ' combo box.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19126 + (x * 170)), 1, MainStartup.UpdateRate0) ' Wait Event 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            Select Case StepType
                                Case 61
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond2") = "None"
                                Case 63
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond2") = "On"
                                Case 62
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond2") = "Off"
                                Case 1964
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond2") = "Above"
                                Case 1965
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond2") = "Below"
                            End Select
                        End If
                        ' The same gating as event 1, using ControlMain.InputEvent2Status together
                        ' with label 2 and text box 2.
                        If ControlMain.InputEvent2Status <> 61 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19128 + (x * 170)), 2, MainStartup.UpdateRate0) ' Wait Event 2 Value- Below or Above Value to wait for Event 2
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue2") = ComPort.Float(0, 0)
                            End If
                        Else
                            ProfileEditor.WaitValueLbl2.Visible = False
                            ProfileEditor.WaitValueTxBx2.Visible = False
                            ProfileEditor.TempProfile.Rows(x)("WaitValue2") = 0
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19130 + (x * 170)), 1, MainStartup.UpdateRate0) 'Wait Event 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            Select Case StepType
                                Case 61
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond3") = "None"
                                Case 63
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond3") = "On"
                                Case 62
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond3") = "Off"
                                Case 1964
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond3") = "Above"
                                Case 1965
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond3") = "Below"
                            End Select
                        End If
                        ' The same gating, using ControlMain.InputEvent3Status, label 3 and text
                        ' box 3.
                        If ControlMain.InputEvent3Status <> 61 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19132 + (x * 170)), 2, MainStartup.UpdateRate0) 'Wait Event 3 value - Below or Above Value
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue3") = ComPort.Float(0, 0)
                            End If
                        Else
                            ProfileEditor.WaitValueLbl3.Visible = False
                            ProfileEditor.WaitValueTxBx3.Visible = False
                            ProfileEditor.TempProfile.Rows(x)("WaitValue3") = 0
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19134 + (x * 170)), 1, MainStartup.UpdateRate0) 'Wait Event 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            Select Case StepType
                                Case 61
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond4") = "None"
                                Case 63
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond4") = "On"
                                Case 62
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond4") = "Off"
                                Case 1964
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond4") = "Above"
                                Case 1965
                                    ProfileEditor.TempProfile.Rows(x)("WaitCond4") = "Below"
                            End Select
                        End If
                        ' The same gating, using ControlMain.InputEvent4Status, label 4 and text
                        ' box 4.
                        If ControlMain.InputEvent4Status <> 61 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19136 + (x * 170)), 2, MainStartup.UpdateRate0) 'Wait Event 4 Value
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue4") = ComPort.Float(0, 0)
                            End If
                        Else
                            ProfileEditor.WaitValueLbl4.Visible = False
                            ProfileEditor.WaitValueTxBx4.Visible = False
                            ProfileEditor.TempProfile.Rows(x)("WaitValue4") = 0
                        End If
                        '""  ************START OF "Instant Change"  *************
                        '*******************************************
                    Case 1927 '"INSTANT CHANGE"
                        ' Instant Change reads the same four target registers as the ramp steps
                        ' (19114 to 19120 + x × 170, two registers each) and the same time
                        ' registers as Soak.
                        ProfileEditor.StepLstBx.Items.Add("Instant Change")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19114 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 1 SetPoint 
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19116 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 2 SetPoint
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP2") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19118 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 3 SetPoint
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP3") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19120 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 4 SetPoint
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP4") = ComPort.Float(0, 0)
                        End If
                        ' The time comes from the same registers as a Soak step's
                        ' Hours/Minutes/Seconds, but it is stored in the InstHR, InstMIN and
                        ' InstSEC columns. Code that reads an Instant Change row must look there.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19096 + (x * 170)), 1, MainStartup.UpdateRate0) ' Hours
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("InstHR") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19098 + (x * 170)), 1, MainStartup.UpdateRate0) ' Minutes
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("InstMIN") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19100 + (x * 170)), 1, MainStartup.UpdateRate0) ' Seconds
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("InstSEC") = ComPort.Register(0, 0)
                        End If

                        ' The four guaranteed-soak enables use the same 62 → "Off", anything else
                        ' → "On" rule as the Soak step.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19138 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "On"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19140 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "On"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19142 + (x * 170), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19144 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "On"
                            End If
                        End If

                        '""  ************START OF "JUMP STEP"  *************
                        '*******************************************
                    Case 116 '"JUMP STEP"
                        ' The jump target and the repeat count are single registers at offsets +8
                        ' and +10 from the step-type register. They are stored as the raw numbers.
                        ProfileEditor.StepLstBx.Items.Add("Jump")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19102 + (x * 170)), 1, MainStartup.UpdateRate0) ' Jump Step
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("JumpStep") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19104 + (x * 170)), 1, MainStartup.UpdateRate0) ' Jump Count
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("JumpCount") = ComPort.Register(0, 0)
                        End If

                        '""  ************START OF "Ramp Time"  *************
                        '**************************************************
                    Case 1928 ' "RAMP TIME"
                        ' Ramp Time reads the four targets as floats, then the time, then the soak
                        ' enables. It uses the same Hours/Minutes/Seconds columns as Soak.
                        ProfileEditor.StepLstBx.Items.Add("Ramp Time")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19114 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 1 Ramp Time - Desired Target
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19116 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 2 Ramp Time - Desired Target
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP2") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19118 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 3 Ramp Time - Desired Target
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP3") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19120 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 4 Ramp Time - Desired Target
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP4") = ComPort.Float(0, 0)
                        End If

                        ' The Hours/Minutes/Seconds registers are shared with the Soak layout (+2,
                        ' +4, +6 from the step type).
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19096 + (x * 170)), 1, MainStartup.UpdateRate0) ' Hours
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Hours") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19098 + (x * 170)), 1, MainStartup.UpdateRate0) ' Minutes
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Minutes") = ComPort.Register(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19100 + (x * 170)), 1, MainStartup.UpdateRate0) ' Seconds
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Seconds") = ComPort.Register(0, 0)
                        End If
                        ' The same soak-enable decoding as the Soak step.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19138 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19140 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19142 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19144 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "On"
                            End If
                        End If

                        '""  ************START OF "RATE STEP"  *************
                        '**************************************************
                    Case 81 '"RATE STEP"
                        ' Ramp Rate reads four two-register rate floats at 19106 to 19112 + x ×
                        ' 170. It does not read a time.
                        ProfileEditor.StepLstBx.Items.Add("Ramp Rate")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19106 + (x * 170)), 2, MainStartup.UpdateRate0) ' Rate 1 In EGU / hour up to 999
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Rate1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19108 + (x * 170)), 2, MainStartup.UpdateRate0) ' Rate 2 In EGU / hour
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Rate2") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19110 + (x * 170)), 2, MainStartup.UpdateRate0) ' Rate 3 In EGU / hour
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Rate3") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19112 + (x * 170)), 2, MainStartup.UpdateRate0) ' Rate 4 In EGU / hour
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Rate4") = ComPort.Float(0, 0)
                        End If
                        ' The targets come from the same addresses as the Ramp Time and Instant
                        ' Change steps.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19114 + (x * 170)), 2, MainStartup.UpdateRate0) '  Target 1 SetPoint, Ramp Rate is setpoint minus current PV / Rate
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19116 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 2 SetPoint, Ramp Rate is setpoint minus current PV / Rate
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP2") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19118 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 3 SetPoint, Ramp Rate is setpoint minus current PV / Rate
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP3") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19120 + (x * 170)), 2, MainStartup.UpdateRate0) ' Target 4 SetPoint, Ramp Rate is setpoint minus current PV / Rate
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP4") = ComPort.Float(0, 0)
                        End If
                        ' The same soak-enable decoding as the Soak step.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19138 + (x * 170)), 1, MainStartup.UpdateRate0) ' Guaranteed Soak Alarm Type 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab1") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19140 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab2") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19142 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab3") = "On"
                            End If
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19144 + (x * 170)), 1, MainStartup.UpdateRate0) '  Guaranteed Soak Alarm Type 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "Off"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("GuarSoakEnab4") = "On"
                            End If
                        End If

                        '""  ************START OF "END STEP"  *************
                        '**************************************************
                    Case 27 '"END STEP "
                        ' The End step's four setpoint states sit at 19170 to 19176 + x × 170.
                        ProfileEditor.StepLstBx.Items.Add("End")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19170 + (x * 170)), 1, MainStartup.UpdateRate0) ' End SPState 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            ' 62 gives "Off" and 47 gives "Hold". Any other code, including 0,
                            ' gives "User".
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep1") = "Off"
                            ElseIf StepType = 47 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep1") = "Hold"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("EndStep1") = "User"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19172 + (x * 170)), 1, MainStartup.UpdateRate0) ' End SPState 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep2") = "Off"
                            ElseIf StepType = 47 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep2") = "Hold"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("EndStep2") = "User"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19174 + (x * 170)), 1, MainStartup.UpdateRate0) ' End SPState 3
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep3") = "Off"
                            ElseIf StepType = 47 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep3") = "Hold"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("EndStep3") = "User"
                            End If
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19176 + (x * 170)), 1, MainStartup.UpdateRate0) ' End SPState 4
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            StepType = ComPort.Register(0, 0)
                            If StepType = 62 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep4") = "Off"
                            ElseIf StepType = 47 Then
                                ProfileEditor.TempProfile.Rows(x)("EndStep4") = "Hold"
                            Else
                                ProfileEditor.TempProfile.Rows(x)("EndStep4") = "User"
                            End If
                        End If
                End Select
                ' Runs for every step type after the type-specific reads, and also for rows whose
                ' type code was not recognised.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19146 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    ' Each event output decodes 62 as "Off" and 63 as "On". Any other value
                    ' becomes "Unchanged".
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut1") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut1") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut1") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19148 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 2
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut2") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut2") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut2") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19150 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 3
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut3") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut3") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut3") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19152 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 4
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut4") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut4") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut4") = "Unchanged"
                    End If
                End If
                ' Events 5 to 8 are not contiguous with events 1 to 4. They start at 19162 + x ×
                ' 170, leaving a gap after 19152.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19162 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 5
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut5") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut5") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut5") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19164 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 6
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut6") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut6") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut6") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19166 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 7
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut7") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut7") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut7") = "Unchanged"
                    End If
                End If
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, (19168 + (x * 170)), 1, MainStartup.UpdateRate0) ' Event 8
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CommStatus = ComPort.Register(0, 0)
                    If CommStatus = 62 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut8") = "Off"
                    ElseIf CommStatus = 63 Then
                        ProfileEditor.TempProfile.Rows(x)("EventOut8") = "On"
                    Else
                        ProfileEditor.TempProfile.Rows(x)("EventOut8") = "Unchanged"
                    End If
                End If
            Next
            '"END OF PROFILE VALUES LOAD TO SCREEN"
            '"OPERATION MODE"
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19038, 1, MainStartup.UpdateRate0)
            ' Runs the read of register 19038 that was set up just above.
            ComPort.UpdateOnce(0)
            LogData = 0
            ' Register 19038 applies to the whole profile, so the result is kept on row 0 only.
            ' 106 gives "Yes"; anything else gives "No".
            If WaitFor.F4CommOK(ComPort) = True Then
                ' The checkbox is set here as well as in the row. If this read fails, row 0 keeps
                ' no LogData and the checkbox is left as it was.
                LogData = ComPort.Register(0, 0)
                If LogData = 106 And LogData <> 0 Then
                    ProfileEditor.TempProfile.Rows(0)("LogData") = "Yes"
                    ProfileEditor.LogDataCkBx.Checked = True
                Else
                    ProfileEditor.TempProfile.Rows(0)("LogData") = "No"
                    ProfileEditor.LogDataCkBx.Checked = False
                End If
            End If
            'Added 06292021 to correct  issue with incorrect displayed profile name
            Select Case ProfileEditor.ProfileLstBx.SelectedIndex
                Case 0
                    ' Copy gives ControlMain its own DataTable, so later edits to TempProfile do
                    ' not change the stored profile. List indexes 0 to 39 map to ProfileTable1 to
                    ' ProfileTable40. Any other index stores nothing.
                    ControlMain.ProfileTable1 = ProfileEditor.TempProfile.Copy
                Case 1
                    ControlMain.ProfileTable2 = ProfileEditor.TempProfile.Copy
                Case 2
                    ControlMain.ProfileTable3 = ProfileEditor.TempProfile.Copy
                Case 3
                    ControlMain.ProfileTable4 = ProfileEditor.TempProfile.Copy
                Case 4
                    ControlMain.ProfileTable5 = ProfileEditor.TempProfile.Copy
                Case 5
                    ControlMain.ProfileTable6 = ProfileEditor.TempProfile.Copy
                Case 6
                    ControlMain.ProfileTable7 = ProfileEditor.TempProfile.Copy
                Case 7
                    ControlMain.ProfileTable8 = ProfileEditor.TempProfile.Copy
                Case 8
                    ControlMain.ProfileTable9 = ProfileEditor.TempProfile.Copy
                Case 9
                    ControlMain.ProfileTable10 = ProfileEditor.TempProfile.Copy
                Case 10
                    ControlMain.ProfileTable11 = ProfileEditor.TempProfile.Copy
                Case 11
                    ControlMain.ProfileTable12 = ProfileEditor.TempProfile.Copy
                Case 12
                    ControlMain.ProfileTable13 = ProfileEditor.TempProfile.Copy
                Case 13
                    ControlMain.ProfileTable14 = ProfileEditor.TempProfile.Copy
                Case 14
                    ControlMain.ProfileTable15 = ProfileEditor.TempProfile.Copy
                Case 15
                    ControlMain.ProfileTable16 = ProfileEditor.TempProfile.Copy
                Case 16
                    ControlMain.ProfileTable17 = ProfileEditor.TempProfile.Copy
                Case 17
                    ControlMain.ProfileTable18 = ProfileEditor.TempProfile.Copy
                Case 18
                    ControlMain.ProfileTable19 = ProfileEditor.TempProfile.Copy
                Case 19
                    ControlMain.ProfileTable20 = ProfileEditor.TempProfile.Copy
                Case 20
                    ControlMain.ProfileTable21 = ProfileEditor.TempProfile.Copy
                Case 21
                    ControlMain.ProfileTable22 = ProfileEditor.TempProfile.Copy
                Case 22
                    ControlMain.ProfileTable23 = ProfileEditor.TempProfile.Copy
                Case 23
                    ControlMain.ProfileTable24 = ProfileEditor.TempProfile.Copy
                Case 24
                    ControlMain.ProfileTable25 = ProfileEditor.TempProfile.Copy
                Case 25
                    ControlMain.ProfileTable26 = ProfileEditor.TempProfile.Copy
                Case 26
                    ControlMain.ProfileTable27 = ProfileEditor.TempProfile.Copy
                Case 27
                    ControlMain.ProfileTable28 = ProfileEditor.TempProfile.Copy
                Case 28
                    ControlMain.ProfileTable29 = ProfileEditor.TempProfile.Copy
                Case 29
                    ControlMain.ProfileTable30 = ProfileEditor.TempProfile.Copy
                Case 30
                    ControlMain.ProfileTable31 = ProfileEditor.TempProfile.Copy
                Case 31
                    ControlMain.ProfileTable32 = ProfileEditor.TempProfile.Copy
                Case 32
                    ControlMain.ProfileTable33 = ProfileEditor.TempProfile.Copy
                Case 33
                    ControlMain.ProfileTable34 = ProfileEditor.TempProfile.Copy
                Case 34
                    ControlMain.ProfileTable35 = ProfileEditor.TempProfile.Copy
                Case 35
                    ControlMain.ProfileTable36 = ProfileEditor.TempProfile.Copy
                Case 36
                    ControlMain.ProfileTable37 = ProfileEditor.TempProfile.Copy
                Case 37
                    ControlMain.ProfileTable38 = ProfileEditor.TempProfile.Copy
                Case 38
                    ControlMain.ProfileTable39 = ProfileEditor.TempProfile.Copy
                Case 39
                    ControlMain.ProfileTable40 = ProfileEditor.TempProfile.Copy
            End Select
            ' The bar is hidden only on this success path. An exception skips this line.
            ProfileEditor.ProfileProgressBar1.Visible = False
            If ProfileEditor.StepLstBx.Items.Count > 0 Then
                ProfileEditor.StepLstBx.SelectedIndex = 0
            End If
            ' Row 0 is the only row that holds the profile-wide LogData flag. The check for DBNull
            ' keeps CStr from failing when the 19038 read did not succeed.
            If ProfileEditor.TempProfile.Rows(0)("LogData") IsNot Nothing AndAlso Not IsDBNull(ProfileEditor.TempProfile.Rows(0)("LogData")) Then
                If CStr(ProfileEditor.TempProfile.Rows(0)("LogData")) = "Yes" Then
                    ProfileEditor.LogDataCkBx.Checked = True
                Else
                    ProfileEditor.LogDataCkBx.Checked = False
                End If
            End If
            ' Rebuilds the step list straight from the StepType column, so that list entries match
            ' table rows one-to-one. Rows with an unrecognised code contribute their empty
            ' StepType value instead of being skipped.
            ProfileEditor.StepLstBx.Items.Clear()
            For m = 0 To ProfileEditor.TempProfile.Rows.Count - 1 Step 1
                ProfileEditor.StepLstBx.Items.Add(ProfileEditor.TempProfile.Rows(m)("StepType"))
            Next
            ' Selects the first rebuilt entry. With an empty table this throws into the Catch.
            ProfileEditor.StepLstBx.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the selected profile using a second register layout. Each profile spans 1000 registers
    ''' and each step spans 100, all shifted by SetupInfoTemp.RuiOffset. It records the base
    ''' addresses in ControlMain, then walks up to 40 steps and stops at the first End or unused
    ''' step. Errors are caught without any message.
    ''' </summary>
    Public Shared Sub FromPM(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal ProfileEditor As ProfileEditor)
        Try
            Dim ProfileNumber As Integer
            Dim CurStep As Integer
            Dim ProgressCount As Integer
            Dim StrTemp As String
            Dim NumCharPos As Integer

            ' These base addresses are written into ControlMain fields and stay there after the
            ' method returns, so other code that uses these fields sees this layout.
            ' ProfileWaitProcessInstAddr is not assigned here and keeps whatever value ControlMain
            ' already holds.
            ControlMain.ProfileStepTypeAddr = 4500
            ControlMain.ProfileTarget1SPAddr = 4502
            ControlMain.ProfileTimeAddr = 4504
            ControlMain.ProfileRateAddr = 4510
            ControlMain.ProfileEvent1Addr = 4512
            ControlMain.ProfileWaitProcessAddr = 4520
            ControlMain.ProfileJumpStepAddr = 4522
            ControlMain.ProfileTargetSP2Addr = 4554
            ControlMain.ProfileDayOfWeekAddr = 4580

            ' Extracts the name in the same way as FromF4T: "2:Bake" gives "Bake".
            If ProfileEditor.ProfileLstBx.SelectedIndex <> -1 Then
                NumCharPos = ProfileEditor.ProfileLstBx.SelectedItem.ToString.IndexOf(":")
                ProfileEditor.ProfileNameTxBx.Text = ProfileEditor.ProfileLstBx.SelectedItem.ToString.Substring(NumCharPos + 1, ProfileEditor.ProfileLstBx.SelectedItem.ToString.Length - (NumCharPos + 1))
            End If

            ProfileEditor.StepLstBx.Items.Clear()
            ProfileEditor.TempProfile.Clear()
            ProfileEditor.ProfileProgressBar1.Visible = True
            ProfileEditor.ProfileProgressBar1.Value = 1

            ' Here the profile index is the zero-based list position, not the number parsed from
            ' the item text.
            ProfileNumber = ProfileEditor.ProfileLstBx.SelectedIndex
            ProgressCount = 3
            ' Same bar schedule as FromF4T: 1, 2, then 3 to 10 for the first eight steps.
            ProfileEditor.ProfileProgressBar1.Value = 2

            ' The loop has a fixed upper limit of 40 steps. It ends early through Exit For when an
            ' End step or an unused step is found.
            For x As Integer = 0 To 39 Step 1
                If ProgressCount < 11 Then
                    ProfileEditor.ProfileProgressBar1.Value = ProgressCount
                End If
                ProgressCount += 1
                ' Resetting to 0 means a failed type read falls into Case 0, 50 below. The load
                ' then stops with the unused-step message.
                CurStep = 0
                ' Worked address: profile index 1, step x = 3 gives 4500 + RuiOffset + 1000 + 300
                ' = 5800 + RuiOffset.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStepTypeAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CurStep = ComPort.Register(0, 0)
                End If

                ' As in FromF4T, one row per pass keeps Rows(x) aligned with step x.
                Dim newDataRow As DataRow = ProfileEditor.TempProfile.NewRow()
                ProfileEditor.TempProfile.Rows.Add(newDataRow)

                ' Step-type codes here differ from FromF4T's codes. 0 and 50 are both labelled
                ' "Unused".
                Select Case CurStep
                    Case 87
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Soak"
                    Case 143
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Ramp Time"
                    Case 81
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Ramp Rate"
                    Case 144
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Wait Event"
                    Case 209
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Wait Process"
                    Case 210
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Wait Both"
                    Case 1543
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Wait Time"
                    Case 116
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Jump"
                    Case 27
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "End"
                    Case 0, 50
                        ProfileEditor.TempProfile.Rows(x)("StepType") = "Unused"

                End Select

                ' Unlike FromF4T, the step list is not rebuilt afterwards, so the text added in
                ' each case below is what the list shows. That text can differ from the row's
                ' StepType, for example "Wait For" next to "Wait Event".
                Select Case CurStep
                    '""  ************START OF SOAK READS"  *************
                    '*******************************************
                    Case 87 '"SOAK STEP  "
                        ProfileEditor.StepLstBx.Items.Add("Soak")
                        ' Six registers are read at the time base. Hours, minutes and seconds are
                        ' taken from indexes 0, 2 and 4, so each value is two registers from the
                        ' next.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTimeAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 6, 500) ' Hours and Minutes and Seconds
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ' "{0:00}" pads to two digits, so 5 becomes "05". The row therefore
                            ' holds text, not the number FromF4T stores.
                            ProfileEditor.TempProfile.Rows(x)("Hours") = string.Format("{0:00}", ComPort.Register(0, 0))
                            ProfileEditor.TempProfile.Rows(x)("Minutes") = string.Format("{0:00}", ComPort.Register(0, 2))
                            ProfileEditor.TempProfile.Rows(x)("Seconds") = string.Format("{0:00}", ComPort.Register(0, 4))
                        End If
                    Case 144 'WAIT STEP"
                        ' Lists as "Wait For" although the row's StepType is "Wait Event".
                        ProfileEditor.StepLstBx.Items.Add("Wait For")
                        'WAIT EVENT 1
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileEvent1Addr + SetupInfoTemp.RuiOffset + 4 + (ProfileNumber * 1000) + (x * 100), 8, 500)
                        ComPort.UpdateOnce(0)
                        ' Eight registers are read starting 4 past the event base. The two wait
                        ' conditions are taken from indexes 4 and 6.
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ' The code is formatted to two digits, then 62 is replaced with "Off"
                            ' and 63 with "On". A value of 7 is stored as "07".
                            ProfileEditor.TempProfile.Rows(x)("WaitCond1") = string.Format("{0:00}", ComPort.Register(0, 4)).Replace("62", "Off").Replace("63", "On")
                            ProfileEditor.TempProfile.Rows(x)("WaitCond2") = string.Format("{0:00}", ComPort.Register(0, 6)).Replace("62", "Off").Replace("63", "On")
                        End If
                    Case 209 ' WAIT STEP
                        ' Both 209 and 210 list as "Wait Process". Their rows are labelled "Wait
                        ' Process" and "Wait Both" respectively.
                        ProfileEditor.StepLstBx.Items.Add("Wait Process")
                        Dim WaitForProcInst As Integer = 0
                        ' Reads which process instance the wait applies to. WaitForProcInst stays
                        ' 0 if the read fails.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileWaitProcessInstAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 1, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            WaitForProcInst = ComPort.Register(0, 0)
                        End If

                        'WAIT PROCESS 1
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileWaitProcessAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' WAIT PROC VALUE 1 READ PIECE 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ' Instance 1 stores the float in WaitValue1. Any other value,
                            ' including 0 after a failed read, stores it in WaitValue2.
                            If WaitForProcInst = 1 Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue1") = ComPort.Float(0, 0)
                            Else
                                ProfileEditor.TempProfile.Rows(x)("WaitValue2") = ComPort.Float(0, 0)
                            End If
                        End If
                    Case 210 ' WAIT STEP
                        ' Wait Both reads the process instance and its value the same way as 209,
                        ' then also reads the two event conditions.
                        ProfileEditor.StepLstBx.Items.Add("Wait Process")
                        Dim WaitForProcInst As Integer = 0
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileWaitProcessInstAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 1, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            WaitForProcInst = ComPort.Register(0, 0)
                        End If

                        'WAIT PROCESS 1
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileWaitProcessAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' WAIT PROC VALUE 1 READ PIECE 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            If WaitForProcInst = 1 Then
                                ProfileEditor.TempProfile.Rows(x)("WaitValue1") = ComPort.Float(0, 0)
                            Else
                                ProfileEditor.TempProfile.Rows(x)("WaitValue2") = ComPort.Float(0, 0)
                            End If
                        End If

                        ' This is the same read and decoding as the 144 case, at 4 past the event
                        ' base, indexes 4 and 6.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileEvent1Addr + SetupInfoTemp.RuiOffset + 4 + (ProfileNumber * 1000) + (x * 100), 8, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("WaitCond1") = string.Format("{0:00}", ComPort.Register(0, 4)).Replace("62", "Off").Replace("63", "On")
                            ProfileEditor.TempProfile.Rows(x)("WaitCond2") = string.Format("{0:00}", ComPort.Register(0, 6)).Replace("62", "Off").Replace("63", "On")
                        End If

                    ' Wait Time reads a day code and a time. The row keeps the raw code text, and
                    ' only the combo box gets the day name.
                    Case 1543 'WAITTIME STEP
                        ProfileEditor.StepLstBx.Items.Add("Wait Time")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileDayOfWeekAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 1, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            Dim DayOfWeekReg As Integer = ComPort.Register(0, 0)
                            ' "{0:0}" turns the register into plain digits, so 1560 is stored as
                            ' "1560".
                            ProfileEditor.TempProfile.Rows(x)("AutoStartDAY") = string.Format("{0:0}", DayOfWeekReg)
                        End If
                        StrTemp = ProfileEditor.TempProfile.Rows(x)("AutoStartDAY").ToString
                        ' Turns the stored code text into the day name used to find the combo-box
                        ' entry. For example, "1560" gives "Tuesday". An unlisted code leaves
                        ' StrTemp as the code itself.
                        Select Case StrTemp
                            Case "1567"
                                StrTemp = "Every Day"
                            Case "1566"
                                StrTemp = "Week Days"
                            Case "1565"
                                StrTemp = "Sunday"
                            Case "1559"
                                StrTemp = "Monday"
                            Case "1560"
                                StrTemp = "Tuesday"
                            Case "1561"
                                StrTemp = "Wednesday"
                            Case "1562"
                                StrTemp = "Thursday"
                            Case "1563"
                                StrTemp = "Friday"
                            Case "1564"
                                StrTemp = "Saturday"
                        End Select
                        ' FindString returns -1 when no entry starts with StrTemp. Assigning -1
                        ' clears the combo-box selection.
                        Dim CmboSelectionIndex As Integer = ProfileEditor.DayOfWeekCmboBx.FindString(StrTemp)
                        ProfileEditor.DayOfWeekCmboBx.SelectedIndex = CmboSelectionIndex

                        ' The time block and formatting are the same as in the Soak case.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTimeAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 6, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Hours") = string.Format("{0:00}", ComPort.Register(0, 0))
                            ProfileEditor.TempProfile.Rows(x)("Minutes") = string.Format("{0:00}", ComPort.Register(0, 2))
                            ProfileEditor.TempProfile.Rows(x)("Seconds") = string.Format("{0:00}", ComPort.Register(0, 4))
                        End If
                    Case 116 '"JUMP STEP"
                        ' Four registers are read. The jump target comes from index 0 and the
                        ' count from index 2, each padded to two digits.
                        ProfileEditor.StepLstBx.Items.Add("Jump")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileJumpStepAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 4, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("JumpStep") = string.Format("{0:00}", ComPort.Register(0, 0))
                            ProfileEditor.TempProfile.Rows(x)("JumpCount") = string.Format("{0:00}", ComPort.Register(0, 2))
                        End If
                    Case 143  ' "RAMP TIME"
                        ' Ramp Time reads two target floats, the first at 4502 and the second at
                        ' 4554 from the step base, and then the time block.
                        ProfileEditor.StepLstBx.Items.Add("Ramp Time")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTarget1SPAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' Target 1SP And Target 2 SP under programmable setpoint _3 
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTargetSP2Addr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' Target 1SP And Target 2 SP under programmable setpoint _3 
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP2") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTimeAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 6, 500) ' Hours and Minutes and Seconds
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Hours") = string.Format("{0:00}", ComPort.Register(0, 0))
                            ProfileEditor.TempProfile.Rows(x)("Minutes") = string.Format("{0:00}", ComPort.Register(0, 2))
                            ProfileEditor.TempProfile.Rows(x)("Seconds") = string.Format("{0:00}", ComPort.Register(0, 4))
                        End If
                    Case 81 '"RATE STEP"
                        ' Ramp Rate reads one rate float and the two targets. It reads no time.
                        ProfileEditor.StepLstBx.Items.Add("Ramp Rate")
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileRateAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' Rate 1
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("Rate1") = ComPort.Float(0, 0)
                        End If

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTarget1SPAddr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' Target 1SP  under programmable setpoint _3 
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP1") = ComPort.Float(0, 0)
                        End If
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileTargetSP2Addr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 2, 500) ' Target 2 SP under programmable setpoint _3 
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("TargetSP2") = ComPort.Float(0, 0)
                        End If
                    Case 27 '"END STEP "
                        ProfileEditor.StepLstBx.Items.Add("End")
                        ' The End step's setpoint state comes from 4 past the jump base, that is
                        ' 4526 from the step base.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileJumpStepAddr + SetupInfoTemp.RuiOffset + 4 + (ProfileNumber * 1000) + (x * 100), 1, 500) 'END STEP 1 READ
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("EndStep1") = string.Format("{0:00}", ComPort.Register(0, 0))
                            ' The stored text is rewritten with String.Replace. For example, 47
                            ' becomes "47" and then "SP Hold", and 62 becomes "Control Off".
                            ProfileEditor.TempProfile.Rows(x)("EndStep1") = ProfileEditor.TempProfile.Rows(x)("EndStep1").Replace("62", "Control Off").Replace("47", "SP Hold").Replace("100", "SP User")
                        End If
                        ' The End step reads its own event outputs, because the Exit For below
                        ' skips the shared event read at the bottom of the loop.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileEvent1Addr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 4, 500) 'EVENT OUT 1 and 2
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileEditor.TempProfile.Rows(x)("EventOut1") = string.Format("{0:00}", ComPort.Register(0, 0)).Replace("62", "Off").Replace("63", "On")
                            ProfileEditor.TempProfile.Rows(x)("EventOut2") = string.Format("{0:00}", ComPort.Register(0, 2)).Replace("62", "Off").Replace("63", "On")
                        End If
                        ' Leaves the step loop, so no rows are added after the End step.
                        Exit For

                    Case 0, 50
                        ' Adds a placeholder entry, selects it, and resets StepTypeCmboBx so the
                        ' user can choose a type. The row stays in the table with StepType
                        ' "Unused".
                        ProfileEditor.StepLstBx.Items.Add("Select Step Type")
                        ProfileEditor.StepLstBx.SelectedIndex = (ProfileEditor.StepLstBx.Items.Count - 1)
                        ProfileEditor.StepTypeCmboBx.SelectedIndex = 0
                        MessageBox.Show("Unused step detected before End Step, please edit profile and delete or change Unused step")
                        ' Stops reading at the unused step. Its event outputs are not read.
                        Exit For
                End Select
                ' Reads event outputs 1 and 2 for each step that did not exit above, taken from
                ' indexes 0 and 2 and decoded like the wait conditions.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileEvent1Addr + SetupInfoTemp.RuiOffset + (ProfileNumber * 1000) + (x * 100), 4, 500) 'EVENT OUT 1 and 2 (all steps)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    ProfileEditor.TempProfile.Rows(x)("EventOut1") = string.Format("{0:00}", ComPort.Register(0, 0)).Replace("62", "Off").Replace("63", "On")
                    ProfileEditor.TempProfile.Rows(x)("EventOut2") = string.Format("{0:00}", ComPort.Register(0, 2)).Replace("62", "Off").Replace("63", "On")
                End If

            Next
            ' A stored copy is kept only for list indexes 0 to 3. Profiles at higher indexes stay
            ' only in TempProfile.
            Select Case ProfileEditor.ProfileLstBx.SelectedIndex
                Case 0
                    ControlMain.ProfileTable1 = ProfileEditor.TempProfile.Copy
                Case 1
                    ControlMain.ProfileTable2 = ProfileEditor.TempProfile.Copy
                Case 2
                    ControlMain.ProfileTable3 = ProfileEditor.TempProfile.Copy
                Case 3
                    ControlMain.ProfileTable4 = ProfileEditor.TempProfile.Copy
            End Select
            ' As in FromF4T, the bar is hidden only when no exception occurred.
            ProfileEditor.ProfileProgressBar1.Visible = False
            If ProfileEditor.StepLstBx.Items.Count > 0 Then
                ProfileEditor.StepLstBx.SelectedIndex = 0
            End If
            ' This routine writes no LogData, so the checkbox changes only if the LogData column
            ' supplies a value for new rows.
            If ProfileEditor.TempProfile.Rows(0)("LogData") IsNot Nothing AndAlso Not IsDBNull(ProfileEditor.TempProfile.Rows(0)("LogData")) Then
                If CStr(ProfileEditor.TempProfile.Rows(0)("LogData")) = "Yes" Then
                    ProfileEditor.LogDataCkBx.Checked = True
                Else
                    ProfileEditor.LogDataCkBx.Checked = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
