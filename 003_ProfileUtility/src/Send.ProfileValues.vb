' Writes the step table in ProfileEditor.TempProfile to a controller as Modbus register requests
' through the AxMbaxp control, then rebuilds the profile lists. Send.ProfileValues settles the
' profile number first, from the editor's slot choice or from the lowest number 1 to 40 not yet
' stored. It writes that number to register 18888, then sends command words to 18890, the name,
' the log flag and the steps. Each table row fills a block of registers 170 apart, with fields
' chosen by its step type. Every request reuses ComPort handle 0, which is configured, filled and
' sent in turn, and any exception ends the send in one Catch that names the step reached.
Imports AxMBAXPLib
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports MBAXPLib
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.IO.Ports
Imports System.Reflection.Emit
Imports System.Drawing.Printing
Partial Public Class Send

    ''' <summary>
    ''' Every controller request goes to unit SetupInfoTemp.NetworkAddr on handle 0 and passes
    ''' My.Forms.MainStartup.UpdateRate0. ControlMain supplies the viewer title through its Name,
    ''' receives a copy of the sent table in one of its ProfileTable fields and provides
    ''' ProfileNameArray for the rebuilt lists. Profile1's list is rebuilt only when a form titled
    ''' after ControlMain is open. The method returns nothing. Its outcome shows in the controller
    ''' registers, the copied table, the two list boxes and the message boxes.
    ''' </summary>
    Public Shared Sub ProfileValues(ControlMain As Main1, ComPort As AxMbaxp, SetupInfoTemp As SetupInfo, ProfileEditor As ProfileEditor, Profile1 As Profile1)
        ' Holds two things in turn: first the profile count read from register 48000, then the new
        ' profile number picked by the search for a free number. The first role ends before the
        ' second begins, so nothing reads the count once the search starts.
        Dim NumberProfiles As Integer = 0
        ' The profile number read back from the edited slot. It stays 0 when EditProfileFlag is
        ' False or when that read fails. A 0 sends the code into the free-number search instead of
        ' reusing the slot's number.
        Dim value As Integer = 0
        ' Title of the viewer window, derived from ControlMain.Name. Near the end it is compared
        ' with the Text of every open form to decide whether Profile1's list is rebuilt.
        Dim formTitle As String = ""
        ' Set only inside the EditProfileFlag branch, from the selected or found slot. On that
        ' path it is the number written to 18888 and the prefix searched for in the viewer list at
        ' the end. Outside that branch it keeps 0.
        Dim TempProfileSlotNumber As Integer = 0
        ' Never reassigned. It only serves as the value that each ProfileNameArray entry is
        ' compared with when the lists are rebuilt, and matching entries are left out.
        Dim tempProfileName As String = String.Empty
        ' One-based number of the step being sent, used only in the Catch message. It stays 0
        ' until the step loop starts, so a failure while picking the slot or writing the name or
        ' the log flag is reported as step 0.
        Dim i As Integer = 0
        ' A single handler covers the whole send. Any exception hides the progress bar and shows
        ' the step number, and no further requests are made. Requests sent before the failure are
        ' not undone by this code.
        Try
            ' Turns the caller's name into the title of its viewer window: "ControlMain7" gives
            ' "Profile Viewer 7", and so on up to 50. There is no Case Else, so any other name
            ' leaves formTitle at its initial value.
            Select Case ControlMain.Name
                Case "ControlMain1"
                    formTitle = "Profile Viewer 1"
                Case "ControlMain2"
                    formTitle = "Profile Viewer 2"
                Case "ControlMain3"
                    formTitle = "Profile Viewer 3"
                Case "ControlMain4"
                    formTitle = "Profile Viewer 4"
                Case "ControlMain5"
                    formTitle = "Profile Viewer 5"
                Case "ControlMain6"
                    formTitle = "Profile Viewer 6"
                Case "ControlMain7"
                    formTitle = "Profile Viewer 7"
                Case "ControlMain8"
                    formTitle = "Profile Viewer 8"
                Case "ControlMain9"
                    formTitle = "Profile Viewer 9"
                Case "ControlMain10"
                    formTitle = "Profile Viewer 10"

                Case "ControlMain11"
                    formTitle = "Profile Viewer 11"
                Case "ControlMain12"
                    formTitle = "Profile Viewer 12"
                Case "ControlMain13"
                    formTitle = "Profile Viewer 13"
                Case "ControlMain14"
                    formTitle = "Profile Viewer 14"
                Case "ControlMain15"
                    formTitle = "Profile Viewer 15"
                Case "ControlMain16"
                    formTitle = "Profile Viewer 16"
                Case "ControlMain17"
                    formTitle = "Profile Viewer 17"
                Case "ControlMain18"
                    formTitle = "Profile Viewer 18"
                Case "ControlMain19"
                    formTitle = "Profile Viewer 19"
                Case "ControlMain20"
                    formTitle = "Profile Viewer 20"
                Case "ControlMain21"
                    formTitle = "Profile Viewer 21"
                Case "ControlMain22"
                    formTitle = "Profile Viewer 22"
                Case "ControlMain23"
                    formTitle = "Profile Viewer 23"
                Case "ControlMain24"
                    formTitle = "Profile Viewer 24"
                Case "ControlMain25"
                    formTitle = "Profile Viewer 25"
                Case "ControlMain26"
                    formTitle = "Profile Viewer 26"
                Case "ControlMain27"
                    formTitle = "Profile Viewer 27"
                Case "ControlMain28"
                    formTitle = "Profile Viewer 28"
                Case "ControlMain29"
                    formTitle = "Profile Viewer 29"
                Case "ControlMain30"
                    formTitle = "Profile Viewer 30"

                Case "ControlMain31"
                    formTitle = "Profile Viewer 31"
                Case "ControlMain32"
                    formTitle = "Profile Viewer 32"
                Case "ControlMain33"
                    formTitle = "Profile Viewer 33"
                Case "ControlMain34"
                    formTitle = "Profile Viewer 34"
                Case "ControlMain35"
                    formTitle = "Profile Viewer 35"
                Case "ControlMain36"
                    formTitle = "Profile Viewer 36"
                Case "ControlMain37"
                    formTitle = "Profile Viewer 37"
                Case "ControlMain38"
                    formTitle = "Profile Viewer 38"
                Case "ControlMain39"
                    formTitle = "Profile Viewer 39"
                Case "ControlMain40"
                    formTitle = "Profile Viewer 40"
                Case "ControlMain41"
                    formTitle = "Profile Viewer 41"
                Case "ControlMain42"
                    formTitle = "Profile Viewer 42"
                Case "ControlMain43"
                    formTitle = "Profile Viewer 43"
                Case "ControlMain44"
                    formTitle = "Profile Viewer 44"
                Case "ControlMain45"
                    formTitle = "Profile Viewer 45"
                Case "ControlMain46"
                    formTitle = "Profile Viewer 46"
                Case "ControlMain47"
                    formTitle = "Profile Viewer 47"
                Case "ControlMain48"
                    formTitle = "Profile Viewer 48"
                Case "ControlMain49"
                    formTitle = "Profile Viewer 49"
                Case "ControlMain50"
                    formTitle = "Profile Viewer 50"

            End Select

            'Find Next Empty Profile Slot
            Dim ProfileSelected As Integer = 0
            ' The send goes ahead only when the step-type box shows something other than its
            ' placeholder text. Otherwise the Else branch at the end shows a message, and nothing
            ' is sent or changed.
            If ProfileEditor.StepTypeCmboBx.SelectedItem.ToString <> "Select Step Type" Then

                ' From here on, each early exit, the normal end and the Catch all hide the bar
                ' again. Any change that adds an exit must hide it too.
                ProfileEditor.ProfileProgressBar1.Visible = True
                ProfileEditor.ProfileProgressBar1.Value = 1

                ' Edit path. It works out which slot is being edited, reads the profile number
                ' that slot holds and preloads 18888 with the slot number. When EditProfileFlag is
                ' False the block is skipped, value stays 0, and the send always takes a new
                ' number from the free-number search.
                If ProfileEditor.EditProfileFlag = True Then

                    If ProfileEditor.ProfileLstBx.SelectedIndex = -1 Then
                        ' With nothing selected, FindAvailableProfileSlot chooses the slot. Its
                        ' result is used exactly like a parsed list prefix: as a 1-based slot
                        ' number for the register read and for 18888.
                        ProfileSelected = FindAvailableProfileSlot(ProfileEditor)
                    Else
                        ' The list skips empty names, so the 1-based slot number is taken from the
                        ' entry's "<slot>:" prefix, as the editor's profile read does. The slot
                        ' register read below is at 48002 + (slot - 1) * 2, so slot 5 reads 48010.
                        ProfileSelected = Int32.Parse(ProfileEditor.ProfileLstBx.SelectedItem.ToString.Split(":")(0))

                    End If

                    ' Kept separately because it outlives this block. The Else branch that reuses
                    ' an existing number writes it to 18888 again, and the viewer selection at the
                    ' end searches for it.
                    TempProfileSlotNumber = ProfileSelected
                    ' The label shows the slot number, not the profile number that the read below
                    ' may return.
                    ProfileEditor.ProfileNumberLbl.Text = "Profile Number: " & TempProfileSlotNumber.ToString
                    'read the profile number stored in the selected slot
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 48002 + (ProfileSelected - 1) * 2, 1, My.Forms.MainStartup.UpdateRate0)
                    ' UpdateOnce sends the read configured just before it. The next request writes
                    ' over Register(0, 0), so the result is taken from the buffer before any other
                    ' ComPort call.
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' The register is copied only after a successful check. If the check
                        ' fails, value keeps 0. The code below then treats the slot as unused and
                        ' searches for a free number, even on the edit path.
                        value = ComPort.Register(0, 0)
                    End If

                    'Build Profile Number Register

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, My.Forms.MainStartup.UpdateRate0)

                    ' The buffer is filled after PresetSingleRegister sets handle 0 up as a
                    ' one-register write to 18888, and before UpdateOnce sends it. Every write in
                    ' this method keeps that order: configure, fill, send.
                    ComPort.Register(0, 0) = CShort(TempProfileSlotNumber)                 '1 to 40
                    ComPort.UpdateOnce(0)
                    ' The result of the check is not acted on here, or after any other write in
                    ' this method. The empty If lets the next request go out whatever it returns;
                    ' only the reads act on it.
                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If
                    'Build Command -- Build Profile

                    If ProfileEditor.ProfileLstBx.SelectedIndex <> -1 Then
                        ' Runs only when a list entry is selected, so a slot chosen by
                        ' FindAvailableProfileSlot gets no 1772 command. By the time this command
                        ' word reaches 18890, 18888 already holds the slot number.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18890, My.Forms.MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = 1772 'Build Profile
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                    End If
                End If

                ' Zero means there is no number to reuse: the code is not editing, the slot read
                ' failed, or the slot held 0. That case reads the stored numbers and picks a new
                ' one. Any other value keeps the slot number and takes the Else branch.
                If value = 0 Then

                    '-----get number of profiles from F4T
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 48000, 1, My.Forms.MainStartup.UpdateRate0)
                    ' Register 48000 is read as the count of stored profiles. The count sets how
                    ' many number registers are read next.
                    ComPort.UpdateOnce(0)
                    ' Only a successful read replaces NumberProfiles, and the -32000 test is
                    ' nested inside, so it applies only to a value actually read.
                    If WaitFor.F4CommOK(ComPort) = True Then
                        ' If the count read fails, NumberProfiles stays 0. The array below is then
                        ' sized 0 To -1 and is empty, no slot reads happen, and the search picks
                        ' 1.
                        NumberProfiles = ComPort.Register(0, 0)
                        ' -32000 is the value the code treats as an unusable count. A message is
                        ' shown and the send stops there.
                        If NumberProfiles = -32000 Then
                            MessageBox.Show("Profile Count Register In F4T Is Not correct!  Update F4T Firmware!")
                            ProfileEditor.ProfileProgressBar1.Visible = False
                            Exit Sub
                        End If
                    End If

                    '----get an open slot for the profile
                    Dim NumberProfilesList(0 To (NumberProfiles - 1)) As Integer
                    ' Reads one register per stored profile, 2 addresses apart starting at 48002.
                    ' With a count of 3 it reads 48002, 48004 and 48006 into NumberProfilesList(0)
                    ' to (2).
                    For num = 0 To NumberProfiles - 1
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 48002 + num * 2, 1, My.Forms.MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            NumberProfilesList(num) = ComPort.Register(0, 0)
                        Else
                            ' A failed read stops the send before any number is written on this
                            ' path. On the edit path, 18888 was already written before this point,
                            ' and so was 18890 when a list entry was selected.
                            MessageBox.Show("Profile numbers could not be read from the F4T!")
                            ProfileEditor.ProfileProgressBar1.Visible = False
                            Exit Sub
                        End If
                    Next

                    ' The first number from 1 to 40 missing from the list becomes the new profile
                    ' number and replaces the count held in NumberProfiles. A failed read has
                    ' already ended the send above. If all 40 are present the loop ends without a
                    ' match, NumberProfiles stays 0, and the send stops without writing a slot.
                    NumberProfiles = 0
                    ' Worked case: if the slots read back 1, 2 and 4, Array.IndexOf finds 1 and 2,
                    ' returns -1 for 3, and NumberProfiles becomes 3. Stored numbers above 40, or
                    ' repeated numbers, do not change which gap is found.
                    For num = 1 To 40
                        If Array.IndexOf(NumberProfilesList, num) = -1 Then
                            NumberProfiles = num

                            Exit For
                        End If
                    Next
                    ' Reached only when every number from 1 to 40 is in the list. The send ends
                    ' here, after the count and number reads but before any write on this path.
                    If NumberProfiles = 0 Then
                        MessageBox.Show("No free profile number is left in the F4T!")
                        ProfileEditor.ProfileProgressBar1.Visible = False
                        Exit Sub
                    End If

                    '-----Build Profile Number Register 
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, My.Forms.MainStartup.UpdateRate0)
                    ' The number written is 1 to 40.
                    ComPort.Register(0, 0) = CShort(NumberProfiles)
                    ' Sends the new number to 18888 before the 1375 command word below is written
                    ' to 18890.
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If
                Else
                    ' The slot held a nonzero number. The slot number itself is written to 18888
                    ' again, the same value the edit block wrote, and no free-number search is
                    ' made.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, My.Forms.MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = CShort(TempProfileSlotNumber)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If
                End If


                'create build command -- Initialize Profile
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18890, My.Forms.MainStartup.UpdateRate0)
                ' Both branches meet here, so 1375 reaches 18890 on every send. It always comes
                ' after 18888 has been written on the chosen branch, and before the name, the log
                ' flag and any step.
                ComPort.Register(0, 0) = 1375
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then

                End If
                'write profile name  
                ' --Build Profile Name Register
                Dim Bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(ProfileEditor.ProfileNameTxBx.Text)
                ' Encoding.ASCII maps any character outside 7-bit ASCII to "?", so no byte above
                ' 127 from the name reaches the controller.
                Dim NameBytes As Byte() = New Byte(0 To 20 - 1) {}
                ' Copies at most 20 bytes because Math.Min caps the upper bound at 19. A
                ' 25-character name loses its last 5 characters. An empty name gives an upper
                ' bound of -1 and copies nothing.
                For ff As Integer = 0 To Math.Min(Bytes.Length - 1, 20 - 1)
                    NameBytes(ff) = Bytes(ff)
                Next
                ' Pads with spaces from the end of the name up to byte 19. For "Cure" (4 bytes),
                ' bytes 4 to 19 become 32. A name of 20 bytes or more makes the start exceed 19,
                ' and the loop does nothing.
                For ii As Integer = Bytes.Length To 20 - 1
                    NameBytes(ii) = Asc(" "c)
                Next
                ' Configures a 20-register write starting at 18606 and fills one register per
                ' character, so each register carries one byte as its value. For example, "C" is
                ' sent as 67 in the first register and "u" as 117 in the next.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 18606, CShort(NameBytes.Length), My.Forms.MainStartup.UpdateRate0)
                ' CShort(ff) indexes the buffer 0 to 19, matching the request length of
                ' NameBytes.Length fixed when the write was configured.
                For ff As Integer = 0 To NameBytes.Length - 1
                    ComPort.Register(0, CShort(ff)) = NameBytes(ff)
                Next
                ' A single UpdateOnce sends all 20 name registers in one request.
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then

                End If
                ' The table stores the untrimmed text, not the padded or truncated bytes. A name
                ' longer than 20 characters stays whole in the table while the controller gets 20.
                ' TempProfile must have a first row, or this assignment throws and the Catch
                ' reports step 0.
                ProfileEditor.TempProfile.Rows(0)(0) = ProfileEditor.ProfileNameTxBx.Text
                Dim logDataCH As Integer = 0

                'log data yes or no
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19038, My.Forms.MainStartup.UpdateRate0)
                ' The first row also carries the LogData flag. Only the exact text "Yes" selects
                ' 106. Any other text, and a DBNull field, selects 59.
                If ProfileEditor.TempProfile.Rows(0)("LogData").ToString = "Yes" Then
                    logDataCH = 106
                Else
                    logDataCH = 59
                End If
                ' Written once per profile to 19038, outside the per-step blocks, so one setting
                ' covers every step.
                ComPort.Register(0, 0) = CShort(logDataCH)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then

                End If
                'create profile NUMBER build command -- Fill Step ( SP1=20,SP2=20, Soak1=0.0,Soak2=0.0, etc..)
                Dim ProgressBarValue As Integer = 3
                Dim ProfileName As String = System.Text.Encoding.ASCII.GetString(Bytes)
                ' Each row of TempProfile is one step, sent in table order, and row k uses
                ' registers from 19086 + 170k upward. For example, row 2 writes its step type to
                ' 19094 + 340 = 19434. Fields left DBNull are skipped, with some exceptions: the
                ' step type, the time fields and the jump fields are written without a DBNull test
                ' for the types that use them.
                For StepIndex As Integer = 0 To ProfileEditor.TempProfile.Rows.Count - 1
                    'write profile step number build command -- Fill Step ( SP1=20,SP2=20, Soak1=0.0,Soak2=0.0, etc..)
                    i = StepIndex + 1
                    ' The bar shows 3 for the first step and rises by one per step until it
                    ' reaches 10 at the eighth. Every later step leaves it at 10.
                    ProfileEditor.ProfileProgressBar1.Value = ProgressBarValue
                    If ProgressBarValue < 10 Then
                        ProgressBarValue = ProgressBarValue + 1
                    End If
                    ' The event-output writes sit inside this If, after the Select Case, so they
                    ' run for every step type. A StepType text that matches none of the cases
                    ' writes only its event outputs.
                    If ProfileEditor.TempProfile.Rows(StepIndex).Item("StepType") IsNot Nothing Then

                        ' Offsets within a step block, from 19086: soak deviations 19086 to 19092;
                        ' step type 19094; hours, minutes and seconds 19096 to 19100; jump step
                        ' and count 19102 and 19104; rates 19106 to 19112; targets 19114 to 19120;
                        ' wait condition and value pairs 19122 to 19136; soak enables 19138 to
                        ' 19144; events 19146 to 19152 and 19162 to 19168; end actions 19170 to
                        ' 19176. Each case writes its step-type code first.
                        Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("StepType")
                            ' Ramp Time writes code 1928, then the three time fields, then any
                            ' targets and soak enables that are not DBNull. The time fields have
                            ' no DBNull test, so a Ramp Time row needs numeric Hours, Minutes and
                            ' Seconds.
                            Case "Ramp Time"
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 1928
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Hrs
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19096 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ' The Object from the row is converted implicitly for the
                                ' register. "2" or 2 both send 2. DBNull, or text that is not a
                                ' number, throws, and the Catch reports this step's number.
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("Hours")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Min
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19098 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("Minutes")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Sec
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19100 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("Seconds")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                '----------------------------------------
                                'Is Setpoint Number 1 for this step
                                'Write Target SetPoints
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1") IsNot DBNull.Value Then
                                    'Write SP#1
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19114 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ' Each target is a Single spread over two registers, which is
                                    ' why the write covers two addresses and the targets sit 2
                                    ' apart. For row 1, SP2 goes to 19116 + 170 = 19286 and 19287.
                                    ' set_Float places the value in the handle 0 buffer before
                                    ' UpdateOnce sends it.
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Is Setpoint Number 2 for this step
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2") IsNot DBNull.Value Then
                                    'Write SP#2
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19116 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Is Setpoint Number 3 for this step
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3") IsNot DBNull.Value Then
                                    'Write SP#3
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19118 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Is Setpoint Number 4 for this step
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4") IsNot DBNull.Value Then
                                    'Write SP#4
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19120 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then
                                    End If
                                End If

                                'If soak enable 1 is not empty
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1") IsNot DBNull.Value Then

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19138 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    ' Only "On" (63) and "Off" (62) set a value. The write to
                                    ' 19138 + 170k is configured before the value is chosen. The
                                    ' same pair of codes serves all four soak-enable registers in
                                    ' every step type.
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                ' Write Enable Guarantee soak channel 2
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2") IsNot DBNull.Value Then

                                    ' Channels 2 to 4 repeat channel 1 at 19140, 19142 and 19144
                                    ' plus 170k, one register each.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19140 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'Write Enable Guarantee soak channel 3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3") IsNot DBNull.Value Then

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19142 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'Write Enable Guarantee soak channel 4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4") IsNot DBNull.Value Then

                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19144 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then
                                    End If
                                End If

                            ' Instant Change fills the same registers as Ramp Time, with code
                            ' 1927. Its times come from the InstHR, InstMIN and InstSEC columns
                            ' instead of Hours, Minutes and Seconds, and these three also have no
                            ' DBNull test.
                            Case "Instant Change"
                                'Write step type
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 1927
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'Write Instant HRs
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19096 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ' InstHR, InstMIN and InstSEC go through the same implicit
                                ' conversion as Hours in Ramp Time, so a non-numeric or DBNull
                                ' field ends the send in the Catch.
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("InstHR")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Instant Min
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19098 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("InstMIN")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'write instant SEC

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19100 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("InstSEC")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                '------------------------------------
                                'Write SP1
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1") IsNot DBNull.Value Then
                                    'Write SP#1
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19114 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ' Targets here use the same float layout and addresses as in
                                    ' Ramp Time.
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Write SP2
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2") IsNot DBNull.Value Then
                                    'Write SP#2
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19116 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Write SP3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3") IsNot DBNull.Value Then
                                    'Write SP#3
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19118 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'Write SP4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4") IsNot DBNull.Value Then
                                    'Write SP#4
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19120 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write soak enable command

                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1") IsNot DBNull.Value Then
                                    ' Soak enables use the same registers and the same On/Off
                                    ' codes as in Ramp Time.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19138 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19140 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19142 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19144 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                            ' Soak writes code 87, then the three time fields, the soak enables
                            ' and the deviations. The deviations sit below the step-type register
                            ' at the start of the block. No target setpoints are written for a
                            ' Soak step.
                            Case "Soak"

                                'write soak command build command -- Update Step ( Step Type=Soak, Hrs=0:00, Min=5, Sec=0, etc..)
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 87
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'Write Soak HRs
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19096 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ' Hours goes through an explicit CShort, while Minutes and Seconds
                                ' are converted implicitly. Both give the same number for numeric
                                ' values, and both throw on DBNull.
                                ComPort.Register(0, 0) = CShort(ProfileEditor.TempProfile.Rows(StepIndex).Item("Hours"))
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Soak Min
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19098 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("Minutes")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'Write Soak SEC
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19100 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = ProfileEditor.TempProfile.Rows(StepIndex).Item("Seconds")
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19138 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If


                                'write soak GuarSoakEnable Setpoint
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19140 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write soak GuarSoakEnable Setpoint
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19142 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write soak GuarSoakEnable Setpoint
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19144 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write soak GuarSoakDev1
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev1") IsNot DBNull.Value Then
                                    ' Each deviation is a float over two registers starting at
                                    ' 19086 + 170k. For row 0, channel 1 uses 19086 and 19087 and
                                    ' channel 2 starts at 19088, so the four values fill 19086 to
                                    ' 19093, just below the step type at 19094.
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19086 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev1")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'write soak GuarsSoakDev2
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev2") IsNot DBNull.Value Then
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19088 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev2")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                ' write soak Guarsoak3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev3") IsNot DBNull.Value Then
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19090 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev3")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                ' write soak guarsoak4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev4") IsNot DBNull.Value Then
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19092 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakDev4")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                            ' Ramp Rate writes code 81, then the targets, the four rates and the
                            ' soak enables. No time fields are written for this type.
                            Case "Ramp Rate"
                                'write rate command build command -- Update Step ( Step Type=Rate 1-4, SP1=80, etc.. )
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 81
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'write rate SP1 number
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1") IsNot DBNull.Value Then
                                    'Write SP#1
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19114 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP1")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'write rate SP2 number
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2") IsNot DBNull.Value Then
                                    'Write SP#2
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19116 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP2")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'write rate SP3 number
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3") IsNot DBNull.Value Then
                                    'Write SP#3
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19118 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP3")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'write rate SP4 number
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4") IsNot DBNull.Value Then
                                    'Write SP#4
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19120 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("TargetSP4")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'order is important here

                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate1") IsNot DBNull.Value Then
                                    'Write Rate 1
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19106 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ' Rates are floats over two registers each, at 19106 to 19112
                                    ' plus 170k, directly below the targets that start at 19114.
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate1")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate2") IsNot DBNull.Value Then
                                    'Write Rate 2
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19108 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate2")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate3") IsNot DBNull.Value Then
                                    'Write Rate 3
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19110 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate3")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate4") IsNot DBNull.Value Then
                                    'Write Rate 4
                                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19112 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                    ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("Rate4")))
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write soak enable command
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19138 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab1")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                '-------Write enable guaranteed soak
                                'guaranteed soak setpoint 2 
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19140 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab2")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'guaranteed soak setpoint 3 
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19142 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab3")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'guaranteed soak setpoint 4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19144 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("GuarSoakEnab4")
                                        Case "On"
                                            ComPort.Register(0, 0) = 63  ' guarantee soak enabled
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'guarantee soak disabled
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                            ' Jump writes code 116, then the target step to 19102 and the count to
                            ' 19104. Both go through CShort without a DBNull test. A Jump row with
                            ' either field empty therefore throws, and the Catch reports this
                            ' step, so the table must hold both values.
                            Case "Jump"
                                'write Jump command build command -- Update Step ( Step Type=Jump, Jump Step, Jump Count =1 )
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 116
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'write Jump Command Step Number
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19102 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ' JumpStep is sent as stored; nothing here compares it with the
                                ' number of rows in the table.
                                ComPort.Register(0, 0) = CShort(ProfileEditor.TempProfile.Rows(StepIndex).Item("JumpStep"))
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If


                                'write Jump Count optional
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19104 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = CShort(ProfileEditor.TempProfile.Rows(StepIndex).Item("JumpCount"))
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then
                                End If

                            ' End writes code 27, then one action per channel to 19170 to 19176
                            ' plus 170k: "User" 100, "Off" 62, "Hold" 47. The Off code is the same
                            ' 62 used for soak-disable and event-off.
                            Case "End"

                                'End step  build command -- Update Step ( Step Type=end, End1=Hold, End2=Hold, etc..)
                                'write step to end
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 27
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                'write end1
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep1") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19170 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep1")
                                        Case "User"
                                            ComPort.Register(0, 0) = 100 'user
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'Controller off
                                        Case "Hold"
                                            ComPort.Register(0, 0) = 47 ' hold
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep2") IsNot DBNull.Value Then
                                    'write end2
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19172 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep2")
                                        Case "User"
                                            ComPort.Register(0, 0) = 100 'user
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'Controller off
                                        Case "Hold"
                                            ComPort.Register(0, 0) = 47 ' hold
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If

                                'write end3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep3") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19174 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep3")
                                        Case "User"
                                            ComPort.Register(0, 0) = 100 'user
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'Controller Off
                                        Case "Hold"
                                            ComPort.Register(0, 0) = 47 ' hold
                                    End Select
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                                'write end4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep4") IsNot DBNull.Value Then
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19176 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                    Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EndStep4")
                                        Case "User"
                                            ComPort.Register(0, 0) = 100 'user
                                        Case "Off"
                                            ComPort.Register(0, 0) = 62 'Controller off
                                        Case "Hold"
                                            ComPort.Register(0, 0) = 47 ' hold
                                    End Select

                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) = True Then

                                    End If
                                End If
                            ' Wait For writes code 1542, then up to four conditions and their
                            ' values. The conditions sit 4 apart, at 19122, 19126, 19130 and 19134
                            ' plus 170k. Each is followed by a two-register float value at 19124,
                            ' 19128, 19132 or 19136.
                            Case "Wait For"
                                'write Wait For command build command -- Update Step ( Step Type=Wait For, Wait Channel=Above, Wait Value=25, Wait Condition=Const, etc.. )
                                'write wait for
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19094 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 1542
                                ComPort.UpdateOnce(0)
                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If

                                'write wait for condition 1
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond1") IsNot DBNull.Value Then
                                    ' Unlike the other writes, each condition and value write has
                                    ' its own Try with an empty Catch. An exception there skips
                                    ' only that write: the outer Catch is not reached, i is not
                                    ' reported, and the remaining fields are still sent.
                                    Try
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19122 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                        ' Codes: "None" 61, "On" 63, "Off" 62, "Above" 1964,
                                        ' "Below" 1965. ToString makes the match text-based, and
                                        ' any other text sets no value here.
                                        Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond1").ToString
                                            Case "None"
                                                ComPort.Register(0, 0) = 61
                                            Case "On"
                                                ComPort.Register(0, 0) = 63
                                            Case "Off"
                                                ComPort.Register(0, 0) = 62
                                            Case "Above"
                                                ComPort.Register(0, 0) = 1964
                                            Case "Below"
                                                ComPort.Register(0, 0) = 1965
                                        End Select

                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    Catch

                                    End Try

                                End If

                                'write wait for condition 2
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond2") IsNot DBNull.Value Then
                                    Try
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19126 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                        Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond2").ToString

                                            Case "None"
                                                ComPort.Register(0, 0) = 61
                                            Case "On"
                                                ComPort.Register(0, 0) = 63
                                            Case "Off"
                                                ComPort.Register(0, 0) = 62
                                            Case "Above"
                                                ComPort.Register(0, 0) = 1964
                                            Case "Below"
                                                ComPort.Register(0, 0) = 1965
                                        End Select

                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    Catch

                                    End Try
                                End If

                                'write wait for condition 3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond3") IsNot DBNull.Value Then
                                    Try
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19130 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                                        Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond3").ToString

                                            Case "None"
                                                ComPort.Register(0, 0) = 61
                                            Case "On"
                                                ComPort.Register(0, 0) = 63
                                            Case "Off"
                                                ComPort.Register(0, 0) = 62
                                            Case "Above"
                                                ComPort.Register(0, 0) = 1964
                                            Case "Below"
                                                ComPort.Register(0, 0) = 1965
                                        End Select

                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    Catch

                                    End Try
                                End If

                                'write wait for condition 4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond4") IsNot DBNull.Value Then
                                    Try
                                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19134 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)

                                        Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond4").ToString

                                            Case "None"
                                                ComPort.Register(0, 0) = 61
                                            Case "On"
                                                ComPort.Register(0, 0) = 63
                                            Case "Off"
                                                ComPort.Register(0, 0) = 62
                                            Case "Above"
                                                ComPort.Register(0, 0) = 1964
                                            Case "Below"
                                                ComPort.Register(0, 0) = 1965
                                        End Select

                                        ComPort.UpdateOnce(0)
                                        If WaitFor.F4CommOK(ComPort) = True Then

                                        End If
                                    Catch

                                    End Try
                                End If

                                'write wait for value 1
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue1") IsNot DBNull.Value Then
                                    Try

                                        ' A value is sent only when its condition is "Above" or
                                        ' "Below". For example, WaitCond1 "Above" with WaitValue1
                                        ' 25 on row 1 sends 25.0 to 19124 + 170 = 19294 and 19295.
                                        ' With WaitCond1 "On", the value is skipped even when
                                        ' WaitValue1 is filled.
                                        If (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond1").ToString = "Above") Or (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond1").ToString = "Below") Then
                                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19124 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                            ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue1")))
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            End If
                                        End If
                                    Catch

                                    End Try
                                End If

                                'write wait for value 2
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue2") IsNot DBNull.Value Then
                                    Try

                                        If (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond2").ToString = "Above") Or (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond2").ToString = "Below") Then
                                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19128 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                            ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue2")))
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            End If
                                        End If
                                    Catch

                                    End Try
                                End If

                                'write wait for value 3
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue3") IsNot DBNull.Value Then
                                    Try
                                        If (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond3").ToString = "Above") Or (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond3").ToString = "Below") Then
                                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19132 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                            ' Converting to a Single first gives the same value
                                            ' that the direct CSng passes in the other three
                                            ' channels.
                                            Dim TempItem As Single = CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue3"))
                                            ComPort.set_Float(0, 0, TempItem)
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            End If
                                        End If

                                    Catch

                                    End Try
                                End If

                                'write wait for value 4
                                If ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue4") IsNot DBNull.Value Then
                                    Try
                                        If (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond4").ToString = "Above") Or (ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitCond4").ToString = "Below") Then
                                            ' Channel 4 follows the same rule, with its value at
                                            ' 19136 + 170k.
                                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 19136 + StepIndex * 170, 2, My.Forms.MainStartup.UpdateRate0)
                                            ComPort.set_Float(0, 0, CSng(ProfileEditor.TempProfile.Rows(StepIndex).Item("WaitValue4")))
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            End If
                                            ComPort.UpdateOnce(0)
                                            If WaitFor.F4CommOK(ComPort) = True Then

                                            End If
                                        End If

                                    Catch

                                    End Try
                                End If

                        End Select
                        'event output commands
                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut1") IsNot DBNull.Value Then
                            'write event 1 command
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19146 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            ' Event outputs: "On" 63, "Off" 62, "Unchanged" 1557. Each of the
                            ' eight is written only when its column is not DBNull, so an empty
                            ' column sends nothing to that register.
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut1")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select

                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut2") IsNot DBNull.Value Then
                            'write event 2 command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19148 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut2")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut3") IsNot DBNull.Value Then
                            'write event 3 command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19150 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut3")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut4") IsNot DBNull.Value Then
                            'write event 4 Command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19152 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut4")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        ' Events 5 to 8 move to 19162 to 19168 plus 170k, so this method writes
                        ' nothing to 19154 to 19160 of each block.
                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut5") IsNot DBNull.Value Then
                            'write event 5 Command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19162 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut5")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut6") IsNot DBNull.Value Then
                            'write event 6 Command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19164 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut6")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If

                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut7") IsNot DBNull.Value Then
                            'write event 7 Command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19166 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut7")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If
                        If ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut8") IsNot DBNull.Value Then
                            'write event 8 Command

                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 19168 + StepIndex * 170, My.Forms.MainStartup.UpdateRate0)
                            Select Case ProfileEditor.TempProfile.Rows(StepIndex).Item("EventOut8")
                                Case "On"
                                    ComPort.Register(0, 0) = 63
                                Case "Off"
                                    ComPort.Register(0, 0) = 62
                                Case "Unchanged"
                                    ComPort.Register(0, 0) = 1557
                            End Select
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                        End If
                    End If
                Next

                ' Stores a copy of the sent table in ControlMain by list position: index 0 fills
                ' ProfileTable1, index 39 fills ProfileTable40. With nothing selected the index is
                ' -1, no Case matches and no table is replaced. DataTable.Copy copies structure
                ' and rows, so later edits to TempProfile do not change the stored table.
                Select Case ProfileEditor.ProfileLstBx.SelectedIndex 'update current opened profile with new table
                    Case 0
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
                ' Saved before Items.Clear, which leaves the list with no selection. The index is
                ' put back after the list is rebuilt.
                Dim ProfileListIdx As Integer = ProfileEditor.ProfileLstBx.SelectedIndex
                ProfileEditor.ProfileLstBx.Items.Clear()
                ' The names are re-read only when F4ChannelNumber is 0, with the call placed
                ' between DisableComs.Address and EnableComs.Address. For any other channel
                ' number, the lists are rebuilt from ProfileNameArray without that re-read.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    DisableComs.Address(ComPort, ControlMain, SetupInfoTemp)
                    ReadF4Profile.F4TNames(ControlMain, ComPort, SetupInfoTemp, Profile1, ProfileEditor)
                    EnableComs.Address(ComPort, SetupInfoTemp)
                End If
                Dim formOpen As Boolean = False
                ' Looks through Application.OpenForms for a window whose Text equals formTitle. A
                ' match means the viewer for this ControlMain is open, and its list is rebuilt
                ' alongside the editor's.
                For Each Form As Form In Application.OpenForms
                    If Form.Text = formTitle Then
                        formOpen = True
                    End If
                Next
                If formOpen Then
                    ' Cleared only when that viewer is open; otherwise Profile1's list stays as it
                    ' was.
                    Profile1.ProfileListBx.Items.Clear()

                End If
                For NameIndex As Integer = 0 To 39
                    ' Entries equal to tempProfileName are skipped. VB string comparison treats
                    ' Nothing as equal to String.Empty, so an unset array entry is skipped as well
                    ' and never reaches ToString.
                    If ControlMain.ProfileNameArray(NameIndex) <> tempProfileName Then
                        ' Both lists receive the same entries in the same order, so an index in
                        ' the editor's list points at the same entry in the viewer's list.
                        ProfileEditor.ProfileLstBx.Items.Add(ControlMain.ProfileNameArray(NameIndex).ToString())
                        If formOpen Then
                            Profile1.ProfileListBx.Items.Add(ControlMain.ProfileNameArray(NameIndex).ToString())
                        End If

                    End If
                Next
                If formOpen Then

                    ' Selects the entry "<slot>:" in the open viewer, wherever empty names put it in
                    ' the list; a new profile, whose TempProfileSlotNumber stays 0, selects nothing.
                    Profile1.ProfileListBx.SelectedIndex = Profile1.ProfileListBx.FindString(TempProfileSlotNumber.ToString & ":")
                End If
                ProfileEditor.ProfileProgressBar1.Visible = False
                ProfileEditor.SendF4Btn.Visible = True
                ' Restores the selection by index into the rebuilt list, so it points at whatever
                ' entry now holds that position. An index past the new item count throws into the
                ' Catch after every step was already sent. An index of -1 leaves nothing selected.
                ProfileEditor.ProfileLstBx.SelectedIndex = ProfileListIdx
            Else
                ' Shown while the step-type box still shows its placeholder. The progress bar was
                ' never made visible on this path.
                MessageBox.Show("Please create a Profile before sending it To the F4T/F4!")

            End If
        Catch ex As Exception
            ProfileEditor.ProfileProgressBar1.Visible = False
            ' i is the 1-based number of the last step the loop started. A failure on the row at
            ' StepIndex 3 reports step 4, and one before the loop reports 0. A failure after the
            ' loop reports the row count. Exceptions from Wait For fields are swallowed locally
            ' and never reach this handler.
            MessageBox.Show(ex.Message & " There was an Error downloading the profile To the controller at Step number: " & i.ToString & " The profile was not updated!")

        End Try

    End Sub


End Class
