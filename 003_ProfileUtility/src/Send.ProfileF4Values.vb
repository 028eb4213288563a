Imports System.Text

Partial Public Class Send

    ''' <summary>
    ''' Uploads the rows of ProfileEditor.TempProfile as one profile to the controller at
    ''' SetupInfoTemp.NetworkAddr, then mirrors it in ControlMain's profile tables and name lists.
    ''' Any exception is caught by the Catch, which clears MainStartup.PauseSerialComPort, calls
    ''' EnableComs.Address when comms were disabled, hides the progress bar and shows the error.
    ''' The final list refresh is then skipped. Nothing is
    ''' sent unless StepTypeCmboBx holds a step type other than the placeholder.
    ''' </summary>
    Public Shared Sub ProfileF4Values(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal ProfileEditor As ProfileEditor, ByVal Profile1 As Profile1)
        ' Starts True and is only ever set to False afterwards. One failed transaction anywhere
        ' decides which branch runs after the step loop.
        Dim F4CommGoodFlag As Boolean = True
        ' Controller profile number read back from register 4000 after the step claim. It holds
        ' the controller's 1-based number only until the profile number label is set. It is then
        ' made 0-based for the name registers, the Jump self-reference, the table store and the
        ' list updates. If the 4000 read fails it stays 0 and becomes -1. That skips the name
        ' writes and matches no case in the table store.
        Dim ProfileNum As Integer = 0
        Dim J As Integer
        ' Holds every scaled value sent to the controller. As a Short, any assigned value outside
        ' -32768..32767 throws OverflowException. A fractional result is rounded to the nearest
        ' whole number, with halves going to even.
        Dim Scale1 As Short = 0
        ' Power of ten applied to channel 1 values, TargetSP1 and WaitValue1. It is kept to 0..3
        ' after it is read.
        Dim TempScale1 As Integer = 0
        ' Power of ten applied to TargetSP2 and WaitValue2. It is kept to 0..3 after it is read.
        Dim Scale2 As Integer = 0
        ' Power of ten applied to WaitValue3. Unlike the other two, it is used as read, with no
        ' range limit.
        Dim Scale3 As Integer = 0
        ' Loop variable for the scan of Application.OpenForms near the end. It is typed as Form so
        ' the For Each can compare each window's Text with ControlMainString.
        Dim OpenForm As Form
        ' Only the Day branch of an Autostart row reads or writes this. No other step type touches
        ' it, and its value is sent to register 4008.
        Dim DAY As Short = 0
        ' Title of the viewer window tied to ControlMain. It is filled once before any
        ' communication and compared only after the upload. When the owning form's name is
        ' unmapped it stays empty, and then it matches only an open form whose Text is also empty.
        Dim ControlMainString As String = ""
        ' Free step count reported by register 1219. It stays 0 when both reads fail, which raises
        ' the no-memory prompt even though the cause was communication.
        Dim FirstBlankProfile As Integer = 0
        ' Row count of TempProfile for the memory check and the progress bar. Inside the step loop
        ' it is reused as the current 1-based step number.
        Dim TT As Integer = 0
        ' Despite its name this holds a register address, not a step count. It is the first of the
        ' ten name registers, 3500 + 10 × ProfileNum, computed once after ProfileNum becomes
        ' 0-based. The ten character writes are addressed as offsets 0..9 from it.
        Dim NumOfSteps As Integer = 0
        ' The 1-based step being written when the loop stopped. It stays 0 when the failure came
        ' before any step, so the error message then reports step 0.
        Dim ProfileStepNum As Integer = 0
        ' Each failure site sets its own number here and COMS2Error gets ComPort.GetLastError;
        ' both appear in the failure message. Failures before the loop do not stop execution, so
        ' this holds the last failure rather than the first. The final write to register 25
        ' records no code and leaves the earlier value, so 0 means no site recorded one.
        Dim COMS1Error As Integer = 0
        ' ComPort.GetLastError captured at the same site that sets COMS1Error. Both are
        ' overwritten together by each later failure, so the pair shown in the message always
        ' refers to one transaction.
        Dim COMS2Error As Integer = 0
        ' True only between the DisableComs.Address call and the matching EnableComs.Address call.
        ' The Catch reads it to decide whether comms must be re-enabled, so an exception outside
        ' that window makes no EnableComs.Address call.
        Dim ComsDisabled As Boolean = False
        ' Set True only in the success branch, after the write to register 25, whatever that
        ' write's result. With an open viewer window whose title matches, it gates the final
        ' Profile1 list refresh.
        Dim ProfileSent As Boolean = False

        ' Everything from the name lookup to the final pause reset runs inside this Try. Any
        ' exception jumps straight to the Catch and skips the rest, including the
        ' EnableComs.Address call on the normal path and the Profile1 refresh. Causes include a
        ' missing selection, a progress bar range, a Short overflow, a cell conversion or a list
        ' index.
        Try
            ' Maps the owning form's name to the window title it uses, so the open-forms scan at
            ' the end can tell whether that viewer is showing. Only ControlMain1..ControlMain50
            ' are mapped; any other name leaves ControlMainString empty.
            Select Case ControlMain.Name
                ' Each case compares ControlMain.Name as text, so a form named ControlMain7 gives
                ' Profile Viewer 7. This mapping only feeds the open-window scan at the end and
                ' changes nothing that is sent to the controller.
                Case "ControlMain1"
                    ControlMainString = "Profile Viewer 1"
                Case "ControlMain2"
                    ControlMainString = "Profile Viewer 2"
                Case "ControlMain3"
                    ControlMainString = "Profile Viewer 3"
                Case "ControlMain4"
                    ControlMainString = "Profile Viewer 4"
                Case "ControlMain5"
                    ControlMainString = "Profile Viewer 5"
                Case "ControlMain6"
                    ControlMainString = "Profile Viewer 6"
                Case "ControlMain7"
                    ControlMainString = "Profile Viewer 7"
                Case "ControlMain8"
                    ControlMainString = "Profile Viewer 8"
                Case "ControlMain9"
                    ControlMainString = "Profile Viewer 9"
                Case "ControlMain10"
                    ControlMainString = "Profile Viewer 10"
                Case "ControlMain11"
                    ControlMainString = "Profile Viewer 11"
                Case "ControlMain12"
                    ControlMainString = "Profile Viewer 12"
                Case "ControlMain13"
                    ControlMainString = "Profile Viewer 13"
                Case "ControlMain14"
                    ControlMainString = "Profile Viewer 14"
                Case "ControlMain15"
                    ControlMainString = "Profile Viewer 15"
                Case "ControlMain16"
                    ControlMainString = "Profile Viewer 16"
                Case "ControlMain17"
                    ControlMainString = "Profile Viewer 17"
                Case "ControlMain18"
                    ControlMainString = "Profile Viewer 18"
                Case "ControlMain19"
                    ControlMainString = "Profile Viewer 19"
                Case "ControlMain20"
                    ControlMainString = "Profile Viewer 20"
                Case "ControlMain21"
                    ControlMainString = "Profile Viewer 21"
                Case "ControlMain22"
                    ControlMainString = "Profile Viewer 22"
                Case "ControlMain23"
                    ControlMainString = "Profile Viewer 23"
                Case "ControlMain24"
                    ControlMainString = "Profile Viewer 24"
                Case "ControlMain25"
                    ControlMainString = "Profile Viewer 25"
                Case "ControlMain26"
                    ControlMainString = "Profile Viewer 26"
                Case "ControlMain27"
                    ControlMainString = "Profile Viewer 27"
                Case "ControlMain28"
                    ControlMainString = "Profile Viewer 28"
                Case "ControlMain29"
                    ControlMainString = "Profile Viewer 29"
                Case "ControlMain30"
                    ControlMainString = "Profile Viewer 30"
                Case "ControlMain31"
                    ControlMainString = "Profile Viewer 31"
                Case "ControlMain32"
                    ControlMainString = "Profile Viewer 32"
                Case "ControlMain33"
                    ControlMainString = "Profile Viewer 33"
                Case "ControlMain34"
                    ControlMainString = "Profile Viewer 34"
                Case "ControlMain35"
                    ControlMainString = "Profile Viewer 35"
                Case "ControlMain36"
                    ControlMainString = "Profile Viewer 36"
                Case "ControlMain37"
                    ControlMainString = "Profile Viewer 37"
                Case "ControlMain38"
                    ControlMainString = "Profile Viewer 38"
                Case "ControlMain39"
                    ControlMainString = "Profile Viewer 39"
                Case "ControlMain40"
                    ControlMainString = "Profile Viewer 40"
                Case "ControlMain41"
                    ControlMainString = "Profile Viewer 41"
                Case "ControlMain42"
                    ControlMainString = "Profile Viewer 42"
                Case "ControlMain43"
                    ControlMainString = "Profile Viewer 43"
                Case "ControlMain44"
                    ControlMainString = "Profile Viewer 44"
                Case "ControlMain45"
                    ControlMainString = "Profile Viewer 45"
                Case "ControlMain46"
                    ControlMainString = "Profile Viewer 46"
                Case "ControlMain47"
                    ControlMainString = "Profile Viewer 47"
                Case "ControlMain48"
                    ControlMainString = "Profile Viewer 48"
                Case "ControlMain49"
                    ControlMainString = "Profile Viewer 49"
                Case "ControlMain50"
                    ControlMainString = "Profile Viewer 50"
            End Select

            ' Set before the first transaction and cleared both on the normal exit and in the
            ' Catch, so every way out of this method resets it.
            MainStartup.PauseSerialComPort = True
            ' The flag was already initialised True. Setting it again here, right after the pause
            ' flag, makes the transaction sequence below start from a success state.
            F4CommGoodFlag = True

            J = ProfileEditor.ProfileLstBx.SelectedIndex

            ' With nothing selected, SelectedItem is Nothing and ToString throws, so the Catch
            ' clears the pause flag and nothing is sent. The placeholder text must match the combo
            ' box item exactly.
            If ProfileEditor.StepTypeCmboBx.SelectedItem.ToString <> "Select Step Type" Then

                ' Inner counter for the empty delay loops. It carries no data between uses.
                Dim kk As Integer
                ' Outer counter for the delay loops, bounded by MainStartup.TimeoutCount. A larger
                ' timeout setting therefore lengthens every pause in this method, not just the
                ' first.
                Dim uu As UInteger

                ' Scratch text reused throughout. It holds the four wait-condition cells joined
                ' together, then each single condition cell, then the event, GuarSoakEnab,
                ' EndStep1 and AutoStart labels. Each use assigns it fresh before testing it, so
                ' no value leaks from one test into the next.
                Dim UU1 As String = ""
                ' Number of editor rows, with the End step included. Each row becomes one
                ' controller step.
                TT = ProfileEditor.TempProfile.Rows.Count

                ' Value is reset to 0 before Maximum changes, so the new Maximum never falls below
                ' a Value left over from an earlier upload.
                ProfileEditor.ProfileProgressBar1.Value = 0
                ' Maximum equals the row count, so the per-step Value updates in the loop stay in
                ' range.
                ProfileEditor.ProfileProgressBar1.Maximum = TT
                ' From here the bar stays visible until the hide at the end of this block or the
                ' one in the Catch. The memory-refusal path also reaches the hide at the end of
                ' the block.
                ProfileEditor.ProfileProgressBar1.Visible = True

                ' Paired with EnableComs.Address near the end. Both run only on the path that
                ' passes the step-type check. After an exception between them the Catch re-enables.
                DisableComs.Address(ComPort, ControlMain, SetupInfoTemp)
                ' Set only after DisableComs.Address returns. If that call throws, the Catch sees
                ' False and makes no EnableComs.Address call.
                ComsDisabled = True
                ' Busy-wait with no clock: (TimeoutCount + 1) × 7 empty iterations. The pause
                ' scales with MainStartup.TimeoutCount and with machine speed.
                For uu = 0 To MainStartup.TimeoutCount
                    For kk = 0 To 6
                    Next
                Next

                ' Every transaction uses slot 0 of ComPort. The code defines the request, sets
                ' Register(0, 0) for writes, runs it once with UpdateOnce(0), and lets
                ' WaitFor.F4CommOK decide success. For writes, Register(0, 0) is set after the
                ' request is defined and before UpdateOnce, and every write here keeps that order.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1219, 1, MainStartup.UpdateRate0)
                ' Runs the slot 0 request once. Success is judged only by WaitFor.F4CommOK on the
                ' next line.
                ComPort.UpdateOnce(0)
                ' The value from this first read is replaced by the read that follows.
                If WaitFor.F4CommOK(ComPort) = True Then
                    ' The second read below overwrites this value whenever that read also
                    ' succeeds. If the second read fails, this value survives, but the cleared
                    ' flag then forces the refusal branch anyway.
                    FirstBlankProfile = ComPort.Register(0, 0)
                Else
                    ' Code 1 marks the first memory read. The flag stays False for the rest of the
                    ' method, so even a successful second read cannot re-enable the upload.
                    F4CommGoodFlag = False
                    COMS1Error = 1
                    COMS2Error = ComPort.GetLastError
                End If

                'Check to see if there are any blank profiles
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1219, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                ' This second read of register 1219 replaces the first result. A failure of either
                ' read clears the flag, and codes 1 and 2 tell them apart.
                If WaitFor.F4CommOK(ComPort) = True Then
                    ' A successful second read replaces FirstBlankProfile. This is the value the
                    ' memory check below compares with the row count.
                    FirstBlankProfile = ComPort.Register(0, 0)
                Else
                    ' Code 2 overwrites code 1 when both reads fail, so the report then names only
                    ' the second read.
                    F4CommGoodFlag = False
                    COMS1Error = 2
                    COMS2Error = ComPort.GetLastError
                End If
                Dim Result As DialogResult
                ' Result is assigned only here. Otherwise it keeps its default, which is not
                ' DialogResult.Yes, so the Yes branch of the next test can only follow this
                ' prompt.
                If FirstBlankProfile = 0 Then
                    ' The YesNo box returns Yes or No into Result. Yes lets the upload go ahead if
                    ' communication is intact. No leads to the not-enough-steps message, which
                    ' then reports 0 steps left.
                    Result = MessageBox.Show("Warning, the F4 Controller is communicating that there are no steps available in Memory.If you believe that there are steps remaining in memory then select YES otherwise select NO and delete some profiles to make room in the controller memory", "Profile Length Check", MessageBoxButtons.YesNo)
                End If

                ' The upload proceeds only with communication intact and either strictly more free
                ' steps than rows, or a Yes to the prompt above. For example, 12 rows need at
                ' least 13 free steps, and exactly 12 is refused. If the flag is already False the
                ' Else branch runs, so a failed read is reported with the not-enough-steps
                ' message.
                If (FirstBlankProfile > TT And F4CommGoodFlag = True) Or (Result = Windows.Forms.DialogResult.Yes And F4CommGoodFlag = True) Then

                    'Get the Temperature Scale Value of the F4 Controller
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 606, 1, MainStartup.UpdateRate0)
                    ' Runs the one-register read of 606 that supplies the channel 1 exponent.
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' The raw register value, checked by the Select below before it is used as
                        ' a power of ten.
                        TempScale1 = ComPort.Register(0, 0)
                        ' Only 0..3 are kept as exponents; anything else becomes 0 and channel 1
                        ' values are then sent unscaled. A failed read also leaves TempScale1 at
                        ' 0.
                        Select Case TempScale1
                            ' Values 0..3 fall into empty cases and are kept. For example, 2 makes
                            ' every channel 1 value be multiplied by 100 before it is sent.
                            Case 0
                            Case 1
                            Case 2
                            Case 3
                            Case Else
                                ' Any other reading, such as 7 or a negative number, is replaced
                                ' by 0. Multiplying by 10^0 then sends channel 1 values unchanged
                                ' apart from rounding.
                                TempScale1 = 0
                        End Select
                    Else
                        ' Code 3 marks the channel 1 scale read. The flag is now False, so the
                        ' step loop will not run. The remaining setup reads and writes below,
                        ' including the delete of an edited profile, are still sent.
                        F4CommGoodFlag = False
                        COMS1Error = 3
                        COMS2Error = ComPort.GetLastError
                    End If

                    'Get the Temperature Scale Value 2 of the F4 Controller
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 616, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' Raw channel 2 exponent, checked by the Select below.
                        Scale2 = ComPort.Register(0, 0)
                        ' Same 0..3 limit as TempScale1. Any other value, or a failed read, leaves
                        ' channel 2 values unscaled.
                        Select Case Scale2
                            Case 0
                            Case 1
                            Case 2
                            Case 3
                            Case Else
                                ' Out-of-range readings fall back to 0, so TargetSP2 and
                                ' WaitValue2 are then sent unscaled.
                                Scale2 = 0
                        End Select
                    Else
                        ' Code 4 marks the channel 2 scale read. Scale2 keeps its initial 0.
                        F4CommGoodFlag = False
                        COMS1Error = 4
                        COMS2Error = ComPort.GetLastError
                    End If

                    'Get the Temperature Scale Value 3 of the F4 Controller
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 626, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' Scale3 is used exactly as read. At Scale3 = 5 even a WaitValue3 of 1
                        ' gives 100000, which throws when assigned to the Short Scale1.
                        Scale3 = ComPort.Register(0, 0)
                    Else
                        ' Code 5 marks the third scale read. Scale3 stays at its initial 0.
                        F4CommGoodFlag = False
                        COMS1Error = 5
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' 1-based number of the profile selected in the editor list. With no selection
                    ' SelectedIndex is -1, so this is 0.
                    Dim EditProfileNum As Integer = ProfileEditor.ProfileLstBx.SelectedIndex + 1

                    ' Editing replaces the profile in place. It selects the profile in 4000,
                    ' deletes it with 3 in 4002, clears the local copy, writes 1 to 4001, then
                    ' selects the same number again. The delete acts on the currently selected
                    ' profile, so the select has to come first.
                    If ProfileEditor.EditProfileFlag = True Then
                        ' Defines the write of the profile number to 4000 on slot 0. The value is
                        ' supplied on the next line, before UpdateOnce sends it.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate0)
                        ' EditProfileNum is the editor's 1-based selection, so list index 4 sends
                        ' 5. With nothing selected in the list, the value 0 is sent.
                        ComPort.Register(0, 0) = EditProfileNum
                        ComPort.UpdateOnce(0)
                        ' Failures in this block only clear the flag. The remaining writes are
                        ' still sent, and the cleared flag then skips the step loop and leads to
                        ' the error report.
                        If WaitFor.F4CommOK(ComPort) = False Then
                            ' Code 6 marks the profile select. The delete below is still sent even
                            ' though the select failed.
                            F4CommGoodFlag = False
                            COMS1Error = 6
                            COMS2Error = ComPort.GetLastError
                        End If

                        ' Register 4002 takes three command values in this method: 3 here to
                        ' delete, 1 to claim steps and 2 to create each step. The value 3 is sent
                        ' whether or not the select above succeeded.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate0) 'F4 Delete Profile Register
                        ComPort.Register(0, 0) = 3 'Delete the current profile in the F4 controller memory
                        ComPort.UpdateOnce(0)
                        ' The message names one cause: the controller refuses the delete while
                        ' another profile has a jump step to this one. The local table below is
                        ' cleared only when no transaction so far has failed.
                        If WaitFor.F4CommOK(ComPort) = False Then
                            ' Code 7 marks the delete. Unlike the other failure sites in this
                            ' block, it also shows the user a message naming a likely cause.
                            F4CommGoodFlag = False
                            COMS1Error = 7
                            COMS2Error = ComPort.GetLastError
                            ' The message box blocks until it is dismissed. The remaining edit
                            ' writes are sent after it closes.
                            MessageBox.Show("Unable to delete profile, before writing a new profile!  Make sure that there is not another profile that has a jump step to this profile!")
                        End If

                        ' This clears the local table only for EditProfileNum 1..40; 0 or a number
                        ' above 40 clears nothing. It uses the 1-based number, unlike the store
                        ' after the loop, which uses the 0-based ProfileNum.
                        If F4CommGoodFlag = True Then
                        ' Clear empties the rows of the table object ControlMain currently holds.
                        ' The table is refilled only by the store after the loop, which replaces
                        ' the reference with a copy and picks the slot from the number read back
                        ' from 4000.
                        Select Case EditProfileNum
                            Case 1
                                ControlMain.ProfileTable1.Clear()
                            Case 2
                                ControlMain.ProfileTable2.Clear()
                            Case 3
                                ControlMain.ProfileTable3.Clear()
                            Case 4
                                ControlMain.ProfileTable4.Clear()
                            Case 5
                                ControlMain.ProfileTable5.Clear()
                            Case 6
                                ControlMain.ProfileTable6.Clear()
                            Case 7
                                ControlMain.ProfileTable7.Clear()
                            Case 8
                                ControlMain.ProfileTable8.Clear()
                            Case 9
                                ControlMain.ProfileTable9.Clear()
                            Case 10
                                ControlMain.ProfileTable10.Clear()
                            Case 11
                                ControlMain.ProfileTable11.Clear()
                            Case 12
                                ControlMain.ProfileTable12.Clear()
                            Case 13
                                ControlMain.ProfileTable13.Clear()
                            Case 14
                                ControlMain.ProfileTable14.Clear()
                            Case 15
                                ControlMain.ProfileTable15.Clear()
                            Case 16
                                ControlMain.ProfileTable16.Clear()
                            Case 17
                                ControlMain.ProfileTable17.Clear()
                            Case 18
                                ControlMain.ProfileTable18.Clear()
                            Case 19
                                ControlMain.ProfileTable19.Clear()
                            Case 20
                                ControlMain.ProfileTable20.Clear()
                            Case 21
                                ControlMain.ProfileTable21.Clear()
                            Case 22
                                ControlMain.ProfileTable22.Clear()
                            Case 23
                                ControlMain.ProfileTable23.Clear()
                            Case 24
                                ControlMain.ProfileTable24.Clear()
                            Case 25
                                ControlMain.ProfileTable25.Clear()
                            Case 26
                                ControlMain.ProfileTable26.Clear()
                            Case 27
                                ControlMain.ProfileTable27.Clear()
                            Case 28
                                ControlMain.ProfileTable28.Clear()
                            Case 29
                                ControlMain.ProfileTable29.Clear()
                            Case 30
                                ControlMain.ProfileTable30.Clear()
                            Case 31
                                ControlMain.ProfileTable31.Clear()
                            Case 32
                                ControlMain.ProfileTable32.Clear()
                            Case 33
                                ControlMain.ProfileTable33.Clear()
                            Case 34
                                ControlMain.ProfileTable34.Clear()
                            Case 35
                                ControlMain.ProfileTable35.Clear()
                            Case 36
                                ControlMain.ProfileTable36.Clear()
                            Case 37
                                ControlMain.ProfileTable37.Clear()
                            Case 38
                                ControlMain.ProfileTable38.Clear()
                            Case 39
                                ControlMain.ProfileTable39.Clear()
                            Case 40
                                ControlMain.ProfileTable40.Clear()
                        End Select
                        End If

                        ' Register 4001 also selects the step number inside the step loop. Here
                        ' the value 1 is written right after the delete.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = 1 'Create new profile
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = False Then
                            ' Code 8 marks the write of 1 to 4001.
                            F4CommGoodFlag = False
                            COMS1Error = 8
                            COMS2Error = ComPort.GetLastError
                        End If

                        ' This selects EditProfileNum again after the write to 4001, before the
                        ' step claim that follows.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate0)
                        ' Sends EditProfileNum again, the same value written at the start of this
                        ' block.
                        ComPort.Register(0, 0) = EditProfileNum
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = False Then
                            ' Code 9 marks the reselect. It is the last failure code used only on
                            ' the edit path.
                            F4CommGoodFlag = False
                            COMS1Error = 9
                            COMS2Error = ComPort.GetLastError
                        End If
                    End If
                    ' With zero rows the progress bar Maximum is 0. This assignment then throws
                    ' ArgumentOutOfRangeException, and the Catch ends the upload before anything
                    ' further is sent.
                    ProfileEditor.ProfileProgressBar1.Value = 1
                    ' Runs for both new and edited profiles. For a new profile this method has
                    ' written no profile number to 4000 before this.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate0)
                    ' A failure of the claim records code 10. The 4000 read that follows still
                    ' runs and may report no profile.
                    ComPort.Register(0, 0) = 1 'Claim all available program steps
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 10
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' From here the profile number comes back from the controller in register
                    ' 4000, not from the editor selection. A new profile gets whatever number the
                    ' controller reports. That number, not EditProfileNum, decides which local
                    ' table is filled after the loop.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4000, 1, MainStartup.UpdateRate0)
                    ' Runs the read of register 4000 whose single value becomes ProfileNum.
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' The code does not compare this value with EditProfileNum. Whatever comes
                        ' back sets the label, the name registers and the local slot.
                        ProfileNum = ComPort.Register(0, 0)

                        ' A returned 0 counts as a failure with code 11. COMS2Error then holds
                        ' ComPort.GetLastError even though the read itself went through.
                        If ProfileNum = 0 Then
                            F4CommGoodFlag = False
                            COMS1Error = 11
                            COMS2Error = ComPort.GetLastError
                        End If

                    Else
                        ' A failed read also uses code 11, so code 11 alone does not tell a failed
                        ' read from a returned 0.
                        F4CommGoodFlag = False
                        COMS1Error = 11
                        COMS2Error = ComPort.GetLastError
                    End If

                    'Write the Profile Name to the F4 Start at a preset number of 3500 plus 10 steps for every profile
                    ProfileEditor.ProfileNumberLbl.Text = "Profile Number: " & ProfileNum.ToString

                    ' ProfileNum is 0-based from here on. It indexes ControlMain's tables and name
                    ' lists, and ProfileNum + 1 rebuilds the 1-based number wherever the
                    ' controller or the user sees it. A controller answer of 3 becomes 2. The
                    ' label set above still shows the 1-based value.
                    ProfileNum = ProfileNum - 1

                    ' This is the first of ten consecutive name registers for this profile: 3500 +
                    ' 10 × ProfileNum. ProfileNum 2 gives 3520, so the name goes to 3520..3529.
                    NumOfSteps = 3500 + (ProfileNum * 10)

                    ' Despite its name this holds the profile name text, not a number.
                    Dim ProfileNumber As String

                    ASCIIEncoding.ASCII.GetBytes(ProfileEditor.ProfileNameTxBx.Text.ToUpper)

                    ' Upper-cased name text; each character becomes one register value below.
                    ProfileNumber = ProfileEditor.ProfileNameTxBx.Text.ToUpper

                    ' One entry per character, then space padding. Only its first ten entries are
                    ' written, to the ten name registers.
                    Dim ProfileValueArray As New List(Of Integer)
                    ' Holds one character code at a time before it is appended.
                    Dim ProfileValue As Integer = 0

                    ' Each character is sent as its character code. Convert.ToByte throws
                    ' OverflowException for a code above 255, and the Catch ends the upload. Only
                    ' list entries 0..9 are written, so a name longer than ten characters is cut
                    ' to its first ten.
                    For I = 0 To ProfileNumber.Length - 1
                        ProfileValue = Convert.ToByte(ProfileNumber(I))
                        ProfileValueArray.Add(ProfileValue)
                    Next

                    ' This pads with 32 (space) up to ten entries and runs zero times when the
                    ' name already has ten or more. "BAKE" becomes 66, 65, 75, 69 followed by six
                    ' 32s, and an empty name becomes ten 32s.
                    For I = ProfileNumber.Length To 9

                        ProfileValue = 32
                        ProfileValueArray.Add(ProfileValue)
                    Next

                    'Write the Profile Name to the F4 Controller through MODBUS 
                    ' Skipped when no profile number came back (ProfileNum -1): 3490.. holds no name.
                    If ProfileNum >= 0 Then

                    ' ProfileNum 0 puts the first character at 3500, and ProfileNum 39 puts it at
                    ' 3890.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps, MainStartup.UpdateRate0)
                    ' After the padding ProfileValueArray always has at least ten entries, so
                    ' indexes 0..9 are valid. A failure here does not stop the next character from
                    ' being sent, and codes 12..20 identify the position.
                    ComPort.Register(0, 0) = ProfileValueArray(0)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 12
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' Second character, at NumOfSteps + 1. That is 3501 for ProfileNum 0, and a
                    ' failure here records code 13.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 1, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(1)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 13
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' Third character, at NumOfSteps + 2. A failure here records code 14.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 2, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(2)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 14
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' A failure of the fourth character write records code 177.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 3, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(3)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 177
                        COMS2Error = ComPort.GetLastError
                    End If


                    ' Fifth character, index 4, resumes the sequence at code 15. Because the
                    ' fourth position uses 177, code 15 means position five, not position four.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 4, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(4)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 15
                        COMS2Error = ComPort.GetLastError
                    End If

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 5, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(5)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 16
                        COMS2Error = ComPort.GetLastError
                    End If

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 6, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(6)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 17
                        COMS2Error = ComPort.GetLastError
                    End If

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 7, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(7)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 18
                        COMS2Error = ComPort.GetLastError
                    End If

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 8, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(8)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 19
                        COMS2Error = ComPort.GetLastError
                    End If

                    ' Tenth and last name register, NumOfSteps + 9, which is 3529 for ProfileNum
                    ' 2. Characters past the tenth are never sent.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, NumOfSteps + 9, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = ProfileValueArray(9)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        F4CommGoodFlag = False
                        COMS1Error = 20
                        COMS2Error = ComPort.GetLastError
                    End If
                    End If

                    ' Resets the bar for per-step progress. Maximum is still the row count set
                    ' before the memory check.
                    ProfileEditor.ProfileProgressBar1.Value = 0
                    ' The label switches from setup to step progress. It is hidden again after the
                    ' loop, whatever the outcome.
                    ProfileEditor.FileLbl.Visible = True
                    ' The text is set here and Refresh forces an immediate repaint, so it appears
                    ' while the blocking transactions below run.
                    ProfileEditor.FileLbl.Text = "Writing Steps to F4"
                    ProfileEditor.FileLbl.Refresh()

                    ' Steps are written only when every earlier transaction succeeded. Before this
                    ' point a failure only clears the flag and the following writes still go out.
                    ' Inside the loop most failures Exit For. Nothing already sent is reverted,
                    ' and the report after the loop names the step that was reached.
                    If F4CommGoodFlag = True Then
                        ' One controller step per editor row, in row order; row index 0 becomes
                        ' step 1.
                        For ProfileRowCount As Integer = 0 To ProfileEditor.TempProfile.Rows.Count - 1
                            ' Kept for both the failure message after the loop and the one in the
                            ' Catch. An exception during a step therefore also reports that step's
                            ' number.
                            ProfileStepNum = ProfileRowCount + 1
                            ' TT now counts steps. The row count it held for the memory check is
                            ' not used again.
                            TT = ProfileRowCount + 1
                            ' The bar counts rows started, not rows finished. At row index 0 it
                            ' already shows 1 of TT.
                            ProfileEditor.ProfileProgressBar1.Value = ProfileRowCount + 1
                            ' Always true while Maximum still equals the row count, because
                            ' ProfileRowCount stops one short of it.
                            If ProfileRowCount < ProfileEditor.ProfileProgressBar1.Maximum Then
                                ' The third row, for example, shows Writing to Step:3.
                                ProfileEditor.FileLbl.Text = "Writing to Step:" & (ProfileRowCount + 1).ToString
                                ProfileEditor.FileLbl.Refresh()
                            End If
                            ' Selects the 1-based step before its type and settings are written.
                            ' All step registers written later in this iteration follow this
                            ' selection. A failure here, code 21, does not exit the loop.
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = ProfileRowCount + 1 'specifies the step to edit
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = False Then
                                ' Code 21 records a failed step select, but the loop goes on. The
                                ' rest of this step is still sent, and the flag, now False, turns
                                ' the final report into an error.
                                F4CommGoodFlag = False
                                COMS1Error = 21
                                COMS2Error = ComPort.GetLastError
                            End If

                            ' Empty delay of (TimeoutCount + 1) × 3 iterations between selecting
                            ' the step and creating it.
                            For uu = 0 To MainStartup.TimeoutCount
                                ' Three inner passes per outer pass. For TimeoutCount 9 that is 30
                                ' empty passes between the step select and the create.
                                For kk = 0 To 2
                                Next
                            Next

                            ' Every row except End gets a new step created with 2 in 4002, while
                            ' End rows go straight to the end-step registers. Both operands of And
                            ' are always evaluated.
                            If ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("StepType") <> "End" And ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("StepType") IsNot Nothing Then

                                ' Command 2 on 4002 is sent for every row that is not an End step,
                                ' right after that row's number was written to 4001.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate0)  'F4 Create a New Step Register
                                ComPort.Register(0, 0) = 2 'Create a new Step
                                ComPort.UpdateOnce(0)
                                ' One retry is made: on the first failure the same create command
                                ' is sent again, and only a second failure is recorded, as code
                                ' 22. That failure does not exit the loop, so the type and
                                ' settings are still attempted.
                                If WaitFor.F4CommOK(ComPort) = False Then
                                    Dim AReg As Short = ComPort.GetResult(0)

                                    ' The retry resends exactly the same request: register 4002,
                                    ' value 2, on slot 0.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate0)  'F4 Create a New Step Register
                                    ComPort.Register(0, 0) = 2 'Create a new Step
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        ' Code 22 is recorded only after both attempts fail.
                                        F4CommGoodFlag = False
                                        COMS1Error = 22
                                        COMS2Error = ComPort.GetLastError
                                    End If

                                End If

                            End If
                            ' The label decides both the value written to 4003 and which settings
                            ' follow: Autostart 0, Ramp Time 1, Ramp Rate 2, Soak 3, Jump 4. End
                            ' writes 4060 instead. A label matching none of these cases gets only
                            ' the step selection and creation above.
                            Select Case ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("StepType")
                                Case "Ramp Time"
                                    ' Ramp Time writes the type, wait conditions, events 1..8,
                                    ' hours, minutes, seconds, TargetSP1, and TargetSP2 when
                                    ' ZoneButton2 is YES. It also writes Ch1PIDSet, Ch2PIDSet,
                                    ' GuarSoakEnab1 and GuarSoakEnab2.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                    ComPort.Register(0, 0) = 1 'Value equals Ramp Time
                                    ComPort.UpdateOnce(0)
                                    ' Only Ramp Time retries a failed type write: it creates the
                                    ' step again and resends the type. A failed create exits the
                                    ' loop with code 23. A failed resend shows a message and sets
                                    ' code 24 but does not exit.
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        Dim AReg As Short = ComPort.GetResult(0)

                                        ' The recovery path sends the create command again before
                                        ' retrying the type. A Ramp Time row can therefore send
                                        ' create up to three times: once above, once in the retry
                                        ' above, and once here.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate0)  'F4 Create a New Step Register
                                        ComPort.Register(0, 0) = 2 'Create a new Step
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 23
                                            COMS2Error = ComPort.GetLastError
                                            ' Exit For leaves the step loop. ProfileStepNum still
                                            ' holds this row's step number for the report.
                                            Exit For
                                        End If

                                        ' The type is resent only when the extra create above
                                        ' succeeded, since a failed create has already left the
                                        ' loop.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                        ComPort.Register(0, 0) = 1 'Value equals Ramp Time
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 24
                                            COMS2Error = ComPort.GetLastError
                                            ' The message appears once per failing step. The loop
                                            ' then continues with the wait conditions of the same
                                            ' step.
                                            MessageBox.Show("messed up command")
                                        End If

                                    End If

                                    Dim WaitCondTO As Integer = ComPort.Timeout

                                    'Get the Wait Condition 1 String from table for Write block 'F4 Wait Conditions
                                    'F4 Wait Condition Register 1, 2, 3, and 4
                                    'F4 Wait Condition 1 Valve Value
                                    'F4 Wait Condition 1 SP Value
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString

                                    ' All four wait-condition cells are joined and searched
                                    ' together. String.Contains compares ordinally, so "None" does
                                    ' not match "On", and four "None" cells write 0 to 4012 in the
                                    ' Else below. Any On, Off or Wait Analog cell writes 1,
                                    ' however many conditions are set.
                                    If UU1.Contains("On") Or UU1.Contains("Off") Or UU1.Contains("Wait Analog") Then
                                        ' Each cell went through ToString before joining, and a
                                        ' DBNull cell becomes an empty string. For example, On
                                        ' followed by three empty cells still reaches this branch.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            ' Code 25 marks the condition-count write. Exit For
                                            ' skips the rest of this step and every remaining row.
                                            COMS1Error = 25
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                        ' Condition n goes to register 4012 + n, for n = 1..4. A
                                        ' cell containing On writes 2, one containing Off writes
                                        ' 1, and None writes 0. Any other text, Wait Analog and an
                                        ' empty cell included, leaves that register unwritten for
                                        ' this step.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        ' A cell passes both this test and the Off test below only
                                        ' if its text holds both words. Both writes then go out,
                                        ' and the later value 1 is the last one sent.
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 26
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 27
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        ' An equality test, unlike the Contains tests above, so a
                                        ' cell with other text around None writes nothing.
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 28
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2 repeats the same three tests against
                                        ' register 4014, with codes 29..31.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 29
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 30
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 31
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3 uses register 4015 and codes 32..34.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 32
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 33
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 34
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 4 uses register 4016 and codes 35..37. It is
                                        ' the last of the On/Off conditions.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 35
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If

                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 36
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 37
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Analog waits exist only for conditions 1..3. The enable
                                        ' register 4021, 4023 or 4025 gets 1, then the scaled
                                        ' value goes to 4022, 4024 or 4026. Condition 4 has no
                                        ' analog setting.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        ' An exact match is needed here, unlike the Contains tests
                                        ' above. A cell holding Wait Analog plus other text
                                        ' enables no analog wait.
                                        If UU1 = "Wait Analog" Then
                                            ' 4021 enables the analog wait for condition 1. Its
                                            ' value goes to 4022 only after this write succeeds,
                                            ' because a failure exits the loop first.
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4021, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 38
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Only condition 1 treats zero separately. Zero scales
                                            ' to 0 in the other branches as well, so the result is
                                            ' the same.
                                            If ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1") = 0 Then
                                                Scale1 = 0
                                            Else
                                                ' The Decimal times the Double power of ten gives a
                                                ' Double, which is then narrowed into the Short
                                                ' Scale1. WaitValue1 = 75.5 at TempScale1 = 1 sends
                                                ' 755, and 12.25 sends 122 after rounding 122.5 to
                                                ' even. 3276.8 gives 32768, which throws, and the
                                                ' Catch ends the upload.
                                                Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1")) * (10 ^ (TempScale1))
                                            End If
                                            ' Scale1 carries the scaled or zero value from just
                                            ' above into slot 0.
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4022, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 1
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 39
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2's analog wait writes its enable to 4023 and
                                        ' its value to 4024, with codes 40 and 41.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4023, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 40
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' WaitValue2 uses the channel 2 exponent Scale2; 40.25
                                            ' at Scale2 = 2 gives 4025.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue2")) * (10 ^ (Scale2))
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4024, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 2
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 41
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3's analog wait writes its enable to 4025 and
                                        ' its value to 4026, with codes 42 and 43.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4025, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 42
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' WaitValue3 uses Scale3, which has no 0..3 limit.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue3")) * (10 ^ (Scale3))
                                            ' With Scale3 = 1, a WaitValue3 of 12.5 arrives here
                                            ' as 125.
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4026, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 3
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 43
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                    Else
                                        ' Written when no cell mentions On, Off or Wait Analog.
                                        ' Registers 4013..4016 are then left as they are for this
                                        ' step.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 0 'There are no wait Conditions used
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            ' Code 44 marks the write of 0 wait conditions.
                                            COMS1Error = 44
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                    End If

                                    ' The cell is assigned to a String without ToString, so a cell
                                    ' holding DBNull throws InvalidCastException and the Catch
                                    ' ends the upload. Event outputs 1..8 go to registers
                                    ' 4030..4037: On writes 1 and anything else writes 0.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut1")
                                    ' Only the text On writes 1. Off, an empty string or any other
                                    ' label writes 0, so every event register 4030..4037 is
                                    ' written for every Ramp Time step.
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 45
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 46
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut2 maps to 4031, with codes 47 for On and 48
                                    ' otherwise.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut2")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 47
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 48
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut3 maps to 4032, with codes 49 and 50.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut3")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 49
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 50
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut4 maps to 4033, with codes 51 and 52.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut4")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 51
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 52
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut5 maps to 4034, with codes 53 and 54.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut5")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 53
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else

                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 54
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut6 maps to 4035, with codes 55 and 56.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut6")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 55
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 56
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut7 maps to 4036, with codes 57 and 58.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut7")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 57
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 58
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' EventOut8 maps to 4037, with codes 59 and 60. It is the last
                                    ' event register.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut8")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 59
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 60
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select
                                    ' Duration passes through the Short Scale1 as whole units:
                                    ' hours to 4009, minutes to 4010, seconds to 4011. A
                                    ' fractional cell value is rounded on the way in.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Hours")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4009, MainStartup.UpdateRate0) 'F4 Wait Duration Hours of Step 1 (Register 4009)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 61
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If
                                    ' Minutes go to 4010 as stored. The code does not carry
                                    ' minutes into hours, so a cell holding 90 is sent as 90.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Minutes")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4010, MainStartup.UpdateRate0) 'F4 Wait Duration Minutes of Step 1 (Register 4010)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 62
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If


                                    ' Seconds go last, to 4011. All three duration registers are
                                    ' written for every Ramp Time step, even when they are 0.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Seconds")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4011, MainStartup.UpdateRate0) 'F4 Wait Duration Seconds of Step 1 (Register 4011)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 63
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' TargetSP1 is sent as TargetSP1 × 10^TempScale1, rounded into
                                    ' the Short Scale1. At scale 1, 150 becomes 1500 and 12.25
                                    ' becomes 122. A result past 32767 throws and the Catch ends
                                    ' the upload.
                                    Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("TargetSP1")) * (10 ^ (TempScale1))
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4044, MainStartup.UpdateRate0) 'F4 Channel 1 Control Set Point (Register 4044)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 64
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' The channel 2 set point is sent only when ZoneButton2 holds
                                    ' the text YES. Otherwise 4045 is left unwritten for this
                                    ' step.
                                    If SetupInfoTemp.ZoneButton2 = "YES" Then


                                        ' TargetSP2 is scaled by Scale2 rather than TempScale1;
                                        ' 60.5 at Scale2 = 1 gives 605.
                                        Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("TargetSP2")) * (10 ^ (Scale2))
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4045, MainStartup.UpdateRate0) 'F4 Channel 2 Control Set Point (Register 4045)
                                        ComPort.Register(0, 0) = Scale1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 65
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If


                                    End If


                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4046, MainStartup.UpdateRate0) 'F4 Channel 1 PID Set (Register 4046)
                                    ' The cell goes straight to Register(0, 0) here, while the
                                    ' Soak and Ramp Rate branches pass it through Convert.ToInt16
                                    ' first.
                                    ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Ch1PIDSet")
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 66
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If


                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4047, MainStartup.UpdateRate0) 'F4 Channel 2 PID Set (Register 4047)
                                    ' Ch2PIDSet goes to 4047 for every Ramp Time step, whether or
                                    ' not ZoneButton2 is YES.
                                    ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Ch2PIDSet")
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 67
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' GuarSoakEnab1 and GuarSoakEnab2 go to 4048 and 4049: On
                                    ' writes 1 and anything else writes 0.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("GuarSoakEnab1")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 68
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 69
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                    End Select


                                    ' GuarSoakEnab2 goes to 4049 for every Ramp Time step, even
                                    ' when ZoneButton2 is not YES and TargetSP2 was skipped.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("GuarSoakEnab2")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4049, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 70
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4049, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 71
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                    End Select

                                ' Soak writes the same wait conditions, events, duration, PID sets
                                ' and GuarSoakEnab flags as Ramp Time, but no set points. A failed
                                ' type write exits at once, with no retry.
                                Case "Soak"
                                    ' Type 3 marks a Soak step. As elsewhere, Register(0, 0) is
                                    ' filled after the request is defined and before it is sent.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                    ComPort.Register(0, 0) = 3 'Value equals Soak
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        ' Code 72 ends the loop at once. Unlike Ramp Time, Soak
                                        ' makes no second attempt at the type.
                                        COMS1Error = 72
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If


                                    'Get the Wait Condition 1 String from table for Write block 'F4 Wait Conditions
                                    'F4 Wait Condition Register 1, 2, 3, and 4
                                    'F4 Wait Condition 1 Valve Value
                                    'F4 Wait Condition 1 SP Value
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString

                                    ' Same wait-condition encoding as Ramp Time, with failure
                                    ' codes 73..92.
                                    If UU1.Contains("On") Or UU1.Contains("Off") Or UU1.Contains("Wait Analog") Then
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 73
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                        ' Condition 1 for Soak goes to 4013, with codes 74..76.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 74
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 75
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        ' An equality test, so only a cell that is None as a whole
                                        ' writes 0.
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 76
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2 for Soak goes to 4014, with codes 77..79.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 77
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 78
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 79
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3 for Soak goes to 4015, with codes 80..82.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 80
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 81
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 82
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 4 for Soak goes to 4016, with codes 83..85.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 83
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If

                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 84
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 85
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 1's analog wait writes its enable to 4021 and
                                        ' its value to 4022, with codes 86 and 87.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4021, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 86
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Zero is special-cased only for condition 1, the same
                                            ' as in Ramp Time.
                                            If ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1") = 0 Then
                                                Scale1 = 0
                                            Else
                                                ' Same scaling as Ramp Time: WaitValue1 ×
                                                ' 10^TempScale1, rounded into the Short.
                                                Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1")) * (10 ^ (TempScale1))
                                            End If
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4022, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 1
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 87
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2's analog wait writes its enable to 4023 and
                                        ' its value to 4024, with codes 88 and 89.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4023, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 88
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Scaled by Scale2 and rounded into the Short Scale1,
                                            ' the same as in Ramp Time.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue2")) * (10 ^ (Scale2))
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4024, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 2
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 89
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3's analog wait writes its enable to 4025 and
                                        ' its value to 4026, with codes 90 and 91.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4025, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 90
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Scaled by Scale3, which is used as read with no 0..3
                                            ' limit.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue3")) * (10 ^ (Scale3))
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4026, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 3
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            ' Success falls through the empty branch. Only a
                                            ' failure records code 91 and exits.
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 91
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                    Else
                                        ' Written when no cell mentions On, Off or Wait Analog.
                                        ' Registers 4013..4016 are then left as they are.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 0 'There are no wait Conditions used
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 92
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                    End If

                                    ' Soak reads its event and GuarSoakEnab cells with ToString. A
                                    ' DBNull cell therefore becomes an empty string and writes 0
                                    ' instead of throwing.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut1").ToString
                                    ' Event registers 4030..4037 get 1 for On and 0 otherwise,
                                    ' with Soak codes 93..107. The off write for event 3 uses 176
                                    ' in place of the next code in that run.
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 93
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 94
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut2").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 95
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 96
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut3").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 97
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            ' A failure for event 3 off records code 176 and exits.
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 176
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut4").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 98
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 99
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut5").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 100
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 101
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut6").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 102
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 103
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut7").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 104
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 105
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut8").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 106
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 107
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select
                                    ' Duration as in Ramp Time: whole hours, minutes and seconds
                                    ' rounded through the Short Scale1 into 4009..4011.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Hours")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4009, MainStartup.UpdateRate0) 'F4 Wait Duration Hours of Step 1 (Register 4009)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 108
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Minutes")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4010, MainStartup.UpdateRate0) 'F4 Wait Duration Minutes of Step 1 (Register 4010)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 109
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Seconds")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4011, MainStartup.UpdateRate0) 'F4 Wait Duration Seconds of Step 1 (Register 4011)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 110
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' Convert.ToInt16 throws OverflowException outside the Short
                                    ' range, and a failed conversion ends the upload in the Catch.
                                    Scale1 = Convert.ToInt16(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Ch1PIDSet"))
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4046, MainStartup.UpdateRate0) 'F4 Channel 1 PID Set (Register 4046)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 111
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' Ch2PIDSet passes through the same Int16 conversion as
                                    ' Ch1PIDSet, so a whole number such as 2 is sent unchanged.
                                    Scale1 = Convert.ToInt16(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Ch2PIDSet"))
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4047, MainStartup.UpdateRate0) 'F4 Channel 2 PID Set (Register 4047)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 112
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' GuarSoakEnab1 and GuarSoakEnab2 go to 4048 and 4049, with
                                    ' codes 113..116. An empty cell writes 0.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("GuarSoakEnab1").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 113
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 114
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                    End Select


                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("GuarSoakEnab2").ToString
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4049, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 115
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4049, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 116
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                    End Select


                                ' Ramp Rate writes wait conditions, events, Rate1, TargetSP1,
                                ' Ch1PIDSet and GuarSoakEnab1. It has no duration, TargetSP2,
                                ' Ch2PIDSet or GuarSoakEnab2 writes, and a failed type write exits
                                ' with no retry.
                                Case "Ramp Rate"
                                    ' Type 2 marks Ramp Rate. A failure records code 117.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                    ComPort.Register(0, 0) = 2 'Value equals Ramp Rate
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 117
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    'Get the Wait Condition 1 String from table for Write block 'F4 Wait Conditions
                                    'F4 Wait Condition Register 1, 2, 3, and 4
                                    'F4 Wait Condition 1 Valve Value
                                    'F4 Wait Condition 1 SP Value
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString & ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString

                                    ' Same wait-condition encoding as Ramp Time, with failure
                                    ' codes 118..137.
                                    If UU1.Contains("On") Or UU1.Contains("Off") Or UU1.Contains("Wait Analog") Then
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 118
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                        ' Condition 1 for Ramp Rate goes to 4013, with codes
                                        ' 119..121.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 119
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 120
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4013, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 121
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2 for Ramp Rate goes to 4014, with codes
                                        ' 122..124.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 122
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 123
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4014, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 124
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3 for Ramp Rate goes to 4015, with codes
                                        ' 125..127.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 125
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 126
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4015, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 127
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 4 for Ramp Rate goes to 4016, with codes
                                        ' 128..130.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond4").ToString
                                        If UU1.Contains("On") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 2
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 128
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1.Contains("Off") Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 129
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        End If
                                        If UU1 = "None" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4016, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 130
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 1's analog wait writes its enable to 4021 and
                                        ' its value to 4022, with codes 131 and 132.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond1").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4021, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 131
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Zero is special-cased only for condition 1, the same
                                            ' as in the other step types.
                                            If ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1") = 0 Then
                                                Scale1 = 0
                                            Else
                                                Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue1")) * (10 ^ (TempScale1))
                                            End If
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4022, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 1
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 132
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 2's analog wait writes its enable to 4023 and
                                        ' its value to 4024, with codes 133 and 134.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond2").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4023, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 133
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Scaled by Scale2 and rounded into the Short Scale1.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue2")) * (10 ^ (Scale2))
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4024, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 2
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 134
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                        ' Condition 3's analog wait writes its enable to 4025 and
                                        ' its value to 4026, with codes 135 and 136.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitCond3").ToString
                                        If UU1 = "Wait Analog" Then
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4025, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 135
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            ' Scaled by Scale3, which is used as read with no 0..3
                                            ' limit.
                                            Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("WaitValue3")) * (10 ^ (Scale3))
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4026, MainStartup.UpdateRate0) 'F4 Set Point for Wait Condition 3
                                            ComPort.Register(0, 0) = Scale1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 136
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                        End If
                                    Else
                                        ' Written when no cell mentions On, Off or Wait Analog.
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4012, MainStartup.UpdateRate0) 'F4 Number of WaitConditons used
                                        ComPort.Register(0, 0) = 0 'There are no wait Conditions used
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 137
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                    End If

                                    ' Event cells are assigned without ToString, as in Ramp Time,
                                    ' so a cell holding DBNull throws here.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut1")
                                    ' Event registers 4030..4037 get 1 for On and 0 otherwise,
                                    ' with codes 138..153 in pairs per event.
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 138
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4030, MainStartup.UpdateRate0) 'Event Out1 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 139
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut2")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 140
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4031, MainStartup.UpdateRate0) 'Event Out2 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 141
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut3")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 142
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4032, MainStartup.UpdateRate0) 'Event Out3 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 143
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut4")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 144
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4033, MainStartup.UpdateRate0) 'Event Out4 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 145
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut5")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 146
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4034, MainStartup.UpdateRate0) 'Event Out5 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 147
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut6")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 148
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4035, MainStartup.UpdateRate0) 'Event Out6 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 149
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut7")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 150
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4036, MainStartup.UpdateRate0) 'Event Out7 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 151
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EventOut8")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 152
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4037, MainStartup.UpdateRate0) 'Event Out8 ON/OFF
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 153
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select
                                    ' Rate1 is sent in tenths, so 2.5 becomes 25. Convert.ToInt16
                                    ' rounds the product to the nearest whole number, halves to
                                    ' even, and a product that rounds past 32767 throws
                                    ' OverflowException.
                                    Scale1 = Convert.ToInt16(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Rate1") * 10)
                                    ' Ramp Rate is the only step type in this method that writes
                                    ' register 4043.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4043, MainStartup.UpdateRate0) 'F4 Setting PID Rate of Step 1 (Register 4043)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 154
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' TargetSP1 is scaled by TempScale1 the same way as in Ramp
                                    ' Time.
                                    Scale1 = Convert.ToDecimal(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("TargetSP1")) * (10 ^ (TempScale1))
                                    ' Ramp Rate writes only the channel 1 set point. 4045 is left
                                    ' unwritten even when ZoneButton2 is YES.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4044, MainStartup.UpdateRate0) 'F4 Channel 1 Control Set Point (Register 4044)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 155
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    Scale1 = Convert.ToInt16(ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("Ch1PIDSet"))
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4046, MainStartup.UpdateRate0) 'F4 Channel 1 PID Set (Register 4046)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 156
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If


                                    ' GuarSoakEnab1 is read without ToString, as the event cells
                                    ' are here, so a DBNull cell throws. Only 4048 is written for
                                    ' Ramp Rate.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("GuarSoakEnab1")
                                    Select Case UU1
                                        Case "On"
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 157
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        Case Else
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4048, MainStartup.UpdateRate0)
                                            ComPort.Register(0, 0) = 0
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 158
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                    End Select


                                ' Jump writes the target profile to 4050, JumpStep to 4051 and
                                ' JumpCount to 4052. Each passes through the Short Scale1.
                                Case "Jump"
                                    ' Type 4 marks Jump. A failure records code 159.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                    ComPort.Register(0, 0) = 4 'Value equals Jump
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 159
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' JumpProfile is narrowed into the Short Scale1 on assignment.
                                    ' A cell that cannot convert throws, and the Catch ends the
                                    ' upload.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("JumpProfile")

                                    ' A JumpProfile of 0 means this profile. ProfileNum + 1 turns
                                    ' the 0-based index back into the controller's 1-based number,
                                    ' so with ProfileNum 2 the jump targets profile 3.
                                    If Scale1 = 0 Then
                                        Scale1 = ProfileNum + 1
                                    End If
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4050, MainStartup.UpdateRate0)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 160
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' JumpStep goes to 4051 after the same Short conversion. The
                                    ' code does not check it against the number of steps in the
                                    ' target profile.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("JumpStep")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4051, MainStartup.UpdateRate0)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 161
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' JumpCount goes to 4052. Success falls through the empty
                                    ' branch, and a failure records 162 and exits.
                                    Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("JumpCount")
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4052, MainStartup.UpdateRate0)
                                    ComPort.Register(0, 0) = Scale1
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    Else
                                        F4CommGoodFlag = False
                                        COMS1Error = 162
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If
                                ' No create command was sent for an End row. Its settings follow
                                ' the 4001 write of this row's step number.
                                Case "End"
                                    ' ZZ1 is declared inside the case, so each End row starts from
                                    ' 0.
                                    Dim ZZ1 As Integer = 0
                                    ' The end action goes to 4060: Hold 0, Off 1, All Off 2, Idle
                                    ' 3. An unlisted label leaves ZZ1 at 0 (Hold), and a cell that
                                    ' is Nothing gives 2.
                                    If ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EndStep1") IsNot Nothing Then
                                        ' Assigned without ToString, so a DBNull cell throws and
                                        ' the Catch ends the upload.
                                        UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EndStep1")
                                        Select Case UU1
                                            Case "Hold"
                                                ZZ1 = 0
                                            Case "Off"
                                                ZZ1 = 1
                                            Case "All Off"
                                                ZZ1 = 2
                                            Case "Idle"
                                                ZZ1 = 3
                                        End Select
                                    Else
                                        ZZ1 = 2
                                    End If

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4060, MainStartup.UpdateRate0) 'F4 Set the End Step Type
                                    ComPort.Register(0, 0) = ZZ1 'Value equals user selected End Step
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 163
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' Only Idle writes the two end set points, to 4061 and 4062.
                                    ' They are taken as stored, with no 10^ scaling, unlike
                                    ' TargetSP1 and TargetSP2.
                                    If ZZ1 = 3 Then
                                        Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EndF4SP1")
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4061, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = Scale1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = False Then
                                            F4CommGoodFlag = False
                                            COMS1Error = 164
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                        ' EndF4SP2 goes to 4062 unscaled, even when ZoneButton2 is
                                        ' not YES.
                                        Scale1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("EndF4SP2")
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4062, MainStartup.UpdateRate0)
                                        ComPort.Register(0, 0) = Scale1
                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        Else
                                            F4CommGoodFlag = False
                                            COMS1Error = 165
                                            COMS2Error = ComPort.GetLastError
                                            Exit For
                                        End If
                                    End If

                                ' Autostart writes 0 to 4003, then 4004 selects the mode. Day mode
                                ' writes the weekday to 4008, and any other mode writes month, day
                                ' and year to 4005..4007. Both modes then write the start time to
                                ' 4009..4011, the same registers Ramp Time and Soak use for their
                                ' duration.
                                Case "Autostart"
                                    ' Type 0 marks Autostart. A failure records code 166.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4003, MainStartup.UpdateRate0) 'F4 Set the Step Type
                                    ComPort.Register(0, 0) = 0 'Value equals Autostart
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = False Then
                                        F4CommGoodFlag = False
                                        COMS1Error = 166
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ' 4004 is defined before its value is known. Each case below
                                    ' fills Register(0, 0) and sends it.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4004, MainStartup.UpdateRate0)
                                    ' Read without ToString, so a DBNull AutoStart cell throws.
                                    UU1 = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStart")
                                    Select Case UU1
                                        ' Day mode writes 1 to 4004 and then the weekday to 4008.
                                        ' Month, day and year are not written in this mode.
                                        Case "Day"
                                            ComPort.Register(0, 0) = 1
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 167
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If
                                            Dim FF As String = ""
                                            ' DAY is declared outside the loop, so it is reset
                                            ' here to keep a value from an earlier row from being
                                            ' reused.
                                            DAY = 0
                                            ' Also assigned without ToString, so a DBNull weekday
                                            ' cell throws.
                                            FF = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartDOW")
                                            ' Weekday codes run Every Day 0, then Sunday 1 through
                                            ' Saturday 7; an unmatched label sends 0.
                                            Select Case FF
                                                Case "Every Day"
                                                    DAY = 0
                                                Case "Sunday"
                                                    DAY = 1
                                                Case "Monday"
                                                    DAY = 2
                                                Case "Tuesday"
                                                    DAY = 3
                                                Case "Wednesday"
                                                    DAY = 4
                                                Case "Thursday"
                                                    DAY = 5
                                                Case "Friday"
                                                    DAY = 6
                                                Case "Saturday"
                                                    DAY = 7
                                            End Select
                                            ' 4008 receives DAY, so Wednesday, for example, sends
                                            ' 4.
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4008, MainStartup.UpdateRate0) 'F4 Set the Autostart Day of the week
                                            ComPort.Register(0, 0) = DAY
                                            ComPort.UpdateOnce(0)
                                            ' Success falls through the empty branch. A failure
                                            ' records 168 and exits, skipping the start time
                                            ' writes.
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 168
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                        ' Any label other than Day, an empty one included, takes
                                        ' this branch. The 0 on the next line goes to the 4004
                                        ' request defined before the Select, and month, day and
                                        ' year follow.
                                        Case Else
                                            ComPort.Register(0, 0) = 0 'Day of the Week 0 to run every day
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = False Then
                                                F4CommGoodFlag = False
                                                COMS1Error = 169
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                            Dim II As String = ""
                                            Dim MONTH As Integer = 0
                                            ' The month label from the row. For example, MAR sends
                                            ' 3 to 4005.
                                            II = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartMONTH")
                                            ' Month codes run None 0, then JAN 1 through DEC 12;
                                            ' an unmatched label sends 0.
                                            Select Case II
                                                Case "None"
                                                    MONTH = 0
                                                Case "JAN"
                                                    MONTH = 1
                                                Case "FEB"
                                                    MONTH = 2
                                                Case "MAR"
                                                    MONTH = 3
                                                Case "APR"
                                                    MONTH = 4
                                                Case "MAY"
                                                    MONTH = 5
                                                Case "JUN"
                                                    MONTH = 6
                                                Case "JUL"
                                                    MONTH = 7
                                                Case "AUG"
                                                    MONTH = 8
                                                Case "SEP"
                                                    MONTH = 9
                                                Case "OCT"
                                                    MONTH = 10
                                                Case "NOV"
                                                    MONTH = 11
                                                Case "DEC"
                                                    MONTH = 12
                                            End Select
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4005, MainStartup.UpdateRate0) 'F4 Set the Autostart MONTH of the year
                                            ComPort.Register(0, 0) = MONTH
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 170
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                            ' 4006 is defined here, and its value comes straight
                                            ' from the AutoStartDAY cell.
                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4006, MainStartup.UpdateRate0) 'F4 Set the Autostart DAY of the day of the month
                                            ' Day of month and year are sent as stored in the row,
                                            ' with no range check here.
                                            ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartDAY")
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 171
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If


                                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4007, MainStartup.UpdateRate0) 'F4 Set the Autostart YEAR
                                            ' The year is sent in whatever form the cell holds,
                                            ' with no conversion or offset applied by this code.
                                            ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartYEAR")
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            Else
                                                F4CommGoodFlag = False
                                                COMS1Error = 172
                                                COMS2Error = ComPort.GetLastError
                                                Exit For
                                            End If

                                    End Select

                                    ' The start time uses 4009..4011 in both modes, with codes
                                    ' 173..175.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4009, MainStartup.UpdateRate0)
                                    ' The start time cells go straight to Register(0, 0), without
                                    ' the Short conversion the duration values pass through.
                                    ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartHR")
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    Else
                                        F4CommGoodFlag = False
                                        COMS1Error = 173
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4010, MainStartup.UpdateRate0)
                                    ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartMIN")
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    Else
                                        F4CommGoodFlag = False
                                        COMS1Error = 174
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4011, MainStartup.UpdateRate0)
                                    ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(ProfileRowCount).Item("AutoStartSEC")
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    Else
                                        F4CommGoodFlag = False
                                        COMS1Error = 175
                                        COMS2Error = ComPort.GetLastError
                                        Exit For
                                    End If

                            End Select

                        Next
                    End If

                    ' Reached after the loop, or at once when an earlier transaction failed.
                    ProfileEditor.FileLbl.Visible = False
                    ' On failure nothing local is updated, and a table already cleared for an
                    ' edited profile stays cleared. The controller keeps whatever was already
                    ' written, including the deletion of an edited profile.
                    If F4CommGoodFlag = False Then
                        ' ProfileStepNum is the 1-based step being written when the upload
                        ' stopped, or 0 when the failure came before the step loop.
                        MessageBox.Show("Error loading Profile in Step: " & ProfileStepNum.ToString & " Profile will not be saved Com Error Code 1:" & COMS1Error.ToString & " Error Code 2:" & COMS2Error.ToString)
                        F4CommGoodFlag = False
                        ' The editor's step list is emptied only on this failure path. TempProfile
                        ' itself is not cleared here, so its rows remain for another attempt.
                        ProfileEditor.StepLstBx.Items.Clear()
                    Else
                        ' Sent only after every step succeeded. A failure here clears the flag but
                        ' records no codes, and the local tables and lists below are still
                        ' updated.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 25, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = 0
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = False Then
                            F4CommGoodFlag = False
                        End If
                        ProfileSent = True

                        ' Empty delay of (TimeoutCount + 1) × 4 iterations before the local copies
                        ' are updated; kk and uu swap roles here.
                        For kk = 0 To MainStartup.TimeoutCount
                            For uu = 0 To 3
                            Next
                        Next

                        ' ProfileNum is 0-based, so case k stores into ProfileTable(k + 1); for
                        ' example, 0 fills ProfileTable1. Only slots 0..39 are stored, and a
                        ' higher number from the controller updates no table. The Clear for an
                        ' edited profile used the 1-based EditProfileNum instead.
                        Select Case ProfileNum
                            Case 0
                                ' Copy gives ControlMain a table with its own rows. Later edits to
                                ' TempProfile in the editor do not change what is stored for this
                                ' profile.
                                ControlMain.ProfileTable1 = (ProfileEditor.TempProfile.Copy)
                            Case 1
                                ControlMain.ProfileTable2 = (ProfileEditor.TempProfile.Copy)
                            Case 2
                                ControlMain.ProfileTable3 = (ProfileEditor.TempProfile.Copy)
                            Case 3
                                ControlMain.ProfileTable4 = (ProfileEditor.TempProfile.Copy)
                            Case 4
                                ControlMain.ProfileTable5 = (ProfileEditor.TempProfile.Copy)
                            Case 5
                                ControlMain.ProfileTable6 = (ProfileEditor.TempProfile.Copy)
                            Case 6
                                ControlMain.ProfileTable7 = (ProfileEditor.TempProfile.Copy)
                            Case 7
                                ControlMain.ProfileTable8 = (ProfileEditor.TempProfile.Copy)
                            Case 8
                                ControlMain.ProfileTable9 = (ProfileEditor.TempProfile.Copy)
                            Case 9
                                ControlMain.ProfileTable10 = (ProfileEditor.TempProfile.Copy)
                            Case 10
                                ControlMain.ProfileTable11 = (ProfileEditor.TempProfile.Copy)
                            Case 11
                                ControlMain.ProfileTable12 = (ProfileEditor.TempProfile.Copy)
                            Case 12
                                ControlMain.ProfileTable13 = (ProfileEditor.TempProfile.Copy)
                            Case 13
                                ControlMain.ProfileTable14 = (ProfileEditor.TempProfile.Copy)
                            Case 14
                                ControlMain.ProfileTable15 = (ProfileEditor.TempProfile.Copy)
                            Case 15
                                ControlMain.ProfileTable16 = (ProfileEditor.TempProfile.Copy)
                            Case 16
                                ControlMain.ProfileTable17 = (ProfileEditor.TempProfile.Copy)
                            Case 17
                                ControlMain.ProfileTable18 = (ProfileEditor.TempProfile.Copy)
                            Case 18
                                ControlMain.ProfileTable19 = (ProfileEditor.TempProfile.Copy)
                            Case 19
                                ControlMain.ProfileTable20 = (ProfileEditor.TempProfile.Copy)
                            Case 20
                                ControlMain.ProfileTable21 = (ProfileEditor.TempProfile.Copy)
                            Case 21
                                ControlMain.ProfileTable22 = (ProfileEditor.TempProfile.Copy)
                            Case 22
                                ControlMain.ProfileTable23 = (ProfileEditor.TempProfile.Copy)
                            Case 23
                                ControlMain.ProfileTable24 = (ProfileEditor.TempProfile.Copy)
                            Case 24
                                ControlMain.ProfileTable25 = (ProfileEditor.TempProfile.Copy)
                            Case 25
                                ControlMain.ProfileTable26 = (ProfileEditor.TempProfile.Copy)
                            Case 26
                                ControlMain.ProfileTable27 = (ProfileEditor.TempProfile.Copy)
                            Case 27
                                ControlMain.ProfileTable28 = (ProfileEditor.TempProfile.Copy)
                            Case 28
                                ControlMain.ProfileTable29 = (ProfileEditor.TempProfile.Copy)
                            Case 29
                                ControlMain.ProfileTable30 = (ProfileEditor.TempProfile.Copy)
                            Case 30
                                ControlMain.ProfileTable31 = (ProfileEditor.TempProfile.Copy)
                            Case 31
                                ControlMain.ProfileTable32 = (ProfileEditor.TempProfile.Copy)
                            Case 32
                                ControlMain.ProfileTable33 = (ProfileEditor.TempProfile.Copy)
                            Case 33
                                ControlMain.ProfileTable34 = (ProfileEditor.TempProfile.Copy)
                            Case 34
                                ControlMain.ProfileTable35 = (ProfileEditor.TempProfile.Copy)
                            Case 35
                                ControlMain.ProfileTable36 = (ProfileEditor.TempProfile.Copy)
                            Case 36
                                ControlMain.ProfileTable37 = (ProfileEditor.TempProfile.Copy)
                            Case 37
                                ControlMain.ProfileTable38 = (ProfileEditor.TempProfile.Copy)
                            Case 38
                                ControlMain.ProfileTable39 = (ProfileEditor.TempProfile.Copy)
                            Case 39
                                ControlMain.ProfileTable40 = (ProfileEditor.TempProfile.Copy)
                        End Select

                        ' Names are refreshed only for F4ChannelNumber 1..3. Each list must
                        ' already have an item at index ProfileNum; indexing past the end throws,
                        ' and the Catch skips the rest.
                        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                            Dim ProfileName As String = ProfileEditor.ProfileNameTxBx.Text.ToUpper

                            ' Entries read "<number>:<NAME>" with the 1-based number, such as
                            ' "3:BAKE" for ProfileNum 2. The same text goes into all three lists.
                            ProfileEditor.ProfileLstBx.Items(ProfileNum) = (ProfileNum + 1).ToString + ":" + ProfileEditor.ProfileNameTxBx.Text.ToUpper
                            ' ProfileNameArray uses the same 0-based index. The final Profile1
                            ' refresh copies its entry from here.
                            ControlMain.ProfileNameArray(ProfileNum) = (ProfileNum + 1).ToString + ":" + ProfileEditor.ProfileNameTxBx.Text.ToUpper
                            ' Setting Items by index replaces the existing entry at that position
                            ' rather than adding a new one.
                            ControlMain.ProfileCmBx.Items(ProfileNum) = (ProfileNum + 1).ToString + ":" + ProfileEditor.ProfileNameTxBx.Text.ToUpper

                            ' Setting SelectedIndex and then SelectedItem with the matching text
                            ' selects the same entry twice.
                            ProfileEditor.ProfileLstBx.SelectedIndex = ProfileNum
                            ' Profile1's list is selected by index even when its viewer window is
                            ' not open. A list with fewer than ProfileNum + 1 items throws here.
                            Profile1.ProfileListBx.SelectedIndex = ProfileNum

                            Profile1.ProfileListBx.SelectedItem = (ProfileNum + 1).ToString + ":" + ProfileEditor.ProfileNameTxBx.Text.ToUpper
                            ' Refresh repaints the editor list so the renamed entry shows
                            ' immediately.
                            ProfileEditor.ProfileLstBx.Refresh()

                        End If

                    End If
                Else
                    ' TT still holds the row count here because the step loop never ran. For
                    ' example, 12 free steps and 12 rows reports 12 left and 12 steps.
                    MessageBox.Show("There are not enough steps available for this profile in the F4 controller's memory. The controller is reporting that there are only " + FirstBlankProfile.ToString + " left in the F4 controller's memory. Your profile contains " + TT.ToString + " steps. Please delete some profiles to free up memory and steps!")
                End If

                ' Runs after a successful upload, after a failed one and after the memory refusal.
                ' It does not run when an exception reached the Catch.
                EnableComs.Address(ComPort, SetupInfoTemp)
                ' Cleared only after the call returns. If EnableComs.Address itself threw, the
                ' flag would still be True, and the Catch would call it a second time.
                ComsDisabled = False
                ' Deselects the editor list on every path that reaches this point.
                ProfileEditor.ProfileLstBx.SelectedIndex = (-1)
                ' Becomes True if any open window's title matches ControlMainString.
                Dim Ox As Boolean = False
                ' The Profile1 list is refreshed only when an open window's title equals
                ' ControlMainString exactly.
                For Each OpenForm In Application.OpenForms
                    If OpenForm.Text = ControlMainString Then
                        Ox = True
                    End If
                Next
                ' Runs only after the profile was stored, so ProfileNum is its 0-based index.
                If Ox = True And ProfileSent = True Then
                    ' The viewer's entry is copied from ProfileNameArray, which was set from the
                    ' same upper-cased name in the success branch.
                    Profile1.ProfileListBx.Items(ProfileNum) = ControlMain.ProfileNameArray(ProfileNum)
                    ' Going through -1 makes SelectedIndex change even when ProfileNum was already
                    ' selected. The list therefore raises SelectedIndexChanged for this entry
                    ' again.
                    Profile1.ProfileListBx.SelectedIndex = (-1)
                    Profile1.ProfileListBx.SelectedIndex = (ProfileNum)
                End If
                ' Hidden on every path through this block that did not throw, including the memory
                ' refusal.
                ProfileEditor.ProfileProgressBar1.Visible = False
            Else
                ' Shown when the step type is still the placeholder. Nothing was sent and
                ' DisableComs.Address was not called.
                MessageBox.Show("Please create a Profile before sending it to the F4T/F4!")
            End If
            ' Clears the pause on every path that did not throw.
            MainStartup.PauseSerialComPort = False

        Catch ex As Exception
            ' The only cleanup on an exception. It calls EnableComs.Address when comms were
            ' disabled, hides the progress bar and shows the error.
            MainStartup.PauseSerialComPort = False
            ' Re-enabling depends on ComsDisabled, so an exception before DisableComs.Address
            ' makes no EnableComs.Address call. One such case is the missing step-type selection.
            If ComsDisabled = True Then
                EnableComs.Address(ComPort, SetupInfoTemp)
            End If
            ' The bar is hidden even if the exception came before it was shown.
            ProfileEditor.ProfileProgressBar1.Visible = False
            ' ProfileStepNum is 0 for exceptions before the step loop. An overflowing TargetSP1 on
            ' the second row, for example, shows Error loading Profile in Step: 2 followed by the
            ' exception message.
            MessageBox.Show("Error loading Profile in Step: " & ProfileStepNum.ToString & " " & ex.Message)
        End Try

    End Sub

End Class
