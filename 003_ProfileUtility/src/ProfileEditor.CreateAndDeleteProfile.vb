' Handles creating and deleting controller profiles, and editing a step's jump target and PID
' sets, on the ProfileEditor form. Create resets the editor to a one-row TempProfile. The
' TextChanged handlers index TempProfile by StepLstBx.SelectedIndex and write into that row.
' Delete asks for confirmation, writes an audit entry, then writes to the controller over ComPort
' in one of three register schemes chosen by SetupInfoTemp.F4ChannelNumber. It updates
' ControlMain's profile tables and the profile lists on this form, on ControlMain and on Profile1
' only when the checked writes succeed. Each device write follows the same order:
' PresetSingleRegister or PresetMultipleRegisters, set_Register, UpdateOnce, then WaitFor.F4CommOK
' to decide the flag, and every handler is gated on IsLoaded and ends in an empty Catch that stops
' it without a message.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Imports AxMBAXPLib
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The button's caption picks the mode: "Create New Profile" clears the editor for a blank
    ''' profile, while any other caption takes the Else branch, which re-enables Update, restores
    ''' that caption and hides SendF4Btn and, above channel 9, the PM controls.
    ''' </summary>
    Private Sub CreateProfileBtn_Click(sender As Object, e As EventArgs) Handles CreateProfileBtn.Click
        ' Nothing runs until IsLoaded is true, so clicks or text changes raised before then leave
        ' TempProfile and the lists untouched.
        If IsLoaded Then

            Try

                ' Every handler in this file makes this same call first, before it reads or
                ' changes any form state.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                    Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                   Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' The PM label and combo box are shown only when F4ChannelNumber is above 9: 10
                ' shows them, 9 hides them.
                If CreateProfileBtn.Text = "Create New Profile" Then
                    'Visible Controls

                    If SetupInfoTemp.F4ChannelNumber > 9 Then
                        PMLlb.Visible = True
                        PMProfCmBx.Visible = True
                    Else
                        PMLlb.Visible = False
                        PMProfCmBx.Visible = False
                    End If
                    ProfileNumberLbl.Text = ""
                    UpdateProfileBtn.Enabled = False
                    ' UpdateProfileBtn was already disabled above, so both modes leave it off;
                    ' only SendF4Btn's visibility depends on OffLineEditorFlag.
                    If Not OffLineEditorFlag Then
                        SendF4Btn.Visible = True
                        UpdateProfileBtn.Enabled = False
                    Else
                        SendF4Btn.Visible = False
                    End If
                    StepLstBx.Items.Clear()
                    StepLstBx.Items.Add("Select Step Type")

                    TempProfile.Clear()
                    ' The single blank row matches the "Select Step Type" entry at index 0, so the
                    ' TextChanged handlers have a row to write to. It is selected once it exists,
                    ' so it takes the values its boxes show.
                    Dim TempProfileRow As DataRow = TempProfile.NewRow
                    TempProfile.Rows.Add(TempProfileRow)
                    StepLstBx.SelectedIndex = 0
                    'Format Controls for initial appearence

                    JumpGrpBx.Visible = False
                    ' All step group boxes, the first ramp rate label and its box start hidden.
                    EndGrpBx.Visible = False
                    TimeGrpBx.Visible = False
                    ControlGrpBx1.Visible = False
                    ControlGrpBx2.Visible = False
                    ControlGrpBx3.Visible = False
                    ControlGrpBx4.Visible = False
                    EventOutGrpBx.Visible = False
                    RampRatelbl1.Visible = False
                    RampRate1TxBx.Visible = False
                    WaitForGrpBx.Visible = False

                    ' The table name and the name box both start as "NewProfile".
                    TempProfile.TableName = "NewProfile"
                    ProfileNameTxBx.Text = "NewProfile"
                    ' The integer zeros are converted to the text "0" for each time, ramp rate and
                    ' set point box.
                    HourTxBx.Text = 0
                    MinTxBx.Text = 0
                    SecTxBx.Text = 0
                    RampRate1TxBx.Text = 0
                    RampRate2TxBx.Text = 0
                    RampRate3TxBx.Text = 0
                    RampRate4TxBx.Text = 0
                    SP1TxBx.Text = 0
                    SP2TxBx.Text = 0
                    SP3TxBx.Text = 0
                    SP4TxBx.Text = 0

                    ' When eight step types are loaded, the eighth (index 7) is removed, so a new
                    ' profile offers seven; a list of any other length is left as it is.
                    If StepTypeCmboBx.Items.Count = 8 Then
                        StepTypeCmboBx.Items.RemoveAt(7)
                    End If

                    ' Clearing the profile selection detaches the editor from whichever stored
                    ' profile was shown before.
                    ProfileLstBx.SelectedIndex = -1
                    ' Above channel 9 the PM combo box also starts at its first entry.
                    If SetupInfoTemp.F4ChannelNumber > 9 Then
                        PMProfCmBx.Visible = True
                        PMLlb.Visible = True
                        PMProfCmBx.SelectedIndex = 0
                    End If
                Else
                    ' Leaving create mode makes UpdateProfileBtn usable again and hides SendF4Btn
                    ' in both online and offline modes.
                    UpdateProfileBtn.Enabled = True
                    CreateProfileBtn.Text = "Create New Profile"
                    SendF4Btn.Visible = False
                    If SetupInfoTemp.F4ChannelNumber > 9 Then
                        PMProfCmBx.Visible = False
                        PMLlb.Visible = False
                    End If

                End If

            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the profile selected in ProfileLstBx on the controller and, when the checked device
    ''' writes succeed, in memory and in the profile lists.
    ''' </summary>
    Private Sub DeleteProfileBtn_Click(sender As Object, e As EventArgs) Handles DeleteProfileBtn.Click
        If IsLoaded Then
            ' flag turns False on any failed communication and gates the in-memory and list
            ' updates that follow each device sequence.
            Dim flag As Boolean
            Try

                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                    Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                   Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Only Yes proceeds; No and Cancel both show the cancelled message.
                If MessageBox.Show("Are you sure you want to delete the selected Profile? All steps will be erased!", "Profile Delete?", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                    If ProfileLstBx.SelectedIndex <> -1 Then
                        ' The audit entry is written as soon as a profile is selected, before any
                        ' device write, so it is logged even when the delete then fails.
                        AddAudit.Controller(ControlMain, "", "", "Delete Profile: " & ProfileLstBx.SelectedItem.ToString, SetupInfoTemp, DataLogSettingsTemp)

                        ' DeleteProfileFlag is set here and is not cleared anywhere in this
                        ' handler.
                        DeleteProfileFlag = True
                        flag = True
                        ' The value 0 uses the slot-word scheme below, 1 to 3 use registers 4000
                        ' and 4002, and any other value uses the ten-register loop from 4500 plus
                        ' an offset.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            Dim WordResult As Int32
                            Dim AddressToChange As Integer
                            ' The list skips empty names, so the slot comes from the entry's
                            ' "<slot>:" prefix, as the profile read does.
                            Dim Slot As Integer = Int32.Parse(ProfileLstBx.SelectedItem.ToString.Split(":")(0)) - 1
                            ' Profiles sit two registers apart from 48002: slot "4:" reads 48008.
                            ' That single word is then written to 18888 on NetworkAddr and on node
                            ' 1.
                            AddressToChange = 48002 + (Slot * 2)
                            ' One holding register is read from NetworkAddr; its value is taken
                            ' only after F4CommOK confirms the exchange.
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, AddressToChange, 1, MainStartup.UpdateRate1)
                            ComPort.UpdateOnce(0)

                            ' A failed read clears flag, so none of the three writes below is
                            ' sent.
                            If WaitFor.F4CommOK(ComPort) = True Then
                                WordResult = ComPort.get_Register(0, 0)
                            Else
                                flag = False
                            End If

                            ' Once the writes start, a failed write only clears flag; the writes
                            ' after it are still sent.
                            If flag Then
                                'Delete Step:
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, MainStartup.UpdateRate1)
                                ' Reached only when the read above passed, so WordResult is the
                                ' slot's number, not its initial 0.
                                ComPort.set_Register(0, 0, WordResult)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    flag = False
                                End If
                                'Addr
                                ComPort.PresetSingleRegister(0, 1, 18888, MainStartup.UpdateRate1)
                                ' The same word goes to register 18888 again, this time addressed
                                ' to node 1 instead of NetworkAddr.
                                ComPort.set_Register(0, 0, WordResult)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    flag = False
                                End If
                                'Update Rate
                                ComPort.PresetSingleRegister(0, 1, 18890, MainStartup.UpdateRate1)
                                ' Register 18890 on node 1 then receives the fixed value 1772.
                                ComPort.set_Register(0, 0, 1772)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    flag = False
                                End If
                            End If
                            If flag Then
                                ' The name entry is cleared at Slot, taken from the "<slot>:"
                                ' prefix, while the list removals below use the list position; the
                                ' two differ when empty names were skipped.
                                ControlMain.ProfileNameArray(Slot) = ""
                                If Profile1.IsLoaded Then
                                    ' The same index removes from both lists, so Profile1's list
                                    ' must hold its entries in the same order as ProfileLstBx.
                                    Profile1.ProfileListBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                    ' Going through -1 before 0 makes the selection change even
                                    ' when index 0 was already selected, so SelectedIndexChanged
                                    ' fires for the new first entry.
                                    Profile1.ProfileListBx.SelectedIndex = -1
                                    Profile1.ProfileListBx.SelectedIndex = 0
                                End If
                                If ProfileLstBx.Items.Count <> 0 Then
                                    ' ControlMain.ProfileCmBx is trimmed before ProfileLstBx,
                                    ' because removing the selected ProfileLstBx entry changes
                                    ' SelectedIndex.
                                    ControlMain.ProfileCmBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                    ProfileLstBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                    ' The first remaining profile is selected. If none is left,
                                    ' the step list falls back to its placeholder and SendF4Btn is
                                    ' hidden.
                                    If ProfileLstBx.Items.Count <> 0 Then
                                        ProfileLstBx.SelectedIndex = 0
                                    Else
                                        StepLstBx.Items.Clear()
                                        StepLstBx.Items.Add("Select Step Type")
                                        StepLstBx.SelectedIndex = 0
                                        SendF4Btn.Visible = False
                                    End If

                                    ProfileLstBx.Refresh()
                                Else
                                    StepLstBx.Items.Clear()
                                    StepLstBx.Items.Add("Select Step Type")
                                    StepLstBx.SelectedIndex = 0
                                    SendF4Btn.Visible = False
                                End If
                                MessageBox.Show("Profile has been deleted!")
                            End If
                        Else
                            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                'Delete Profile
                                'Choose Profile That you want to edit

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate1)
                                ' Register 4000 receives the one-based profile number: list index
                                ' 2 writes 3.
                                ComPort.set_Register(0, 0, ProfileLstBx.SelectedIndex + 1)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    flag = False
                                End If

                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4002, MainStartup.UpdateRate1)
                                ' The value 3 goes to 4002 after the selection. If that write
                                ' fails, GetResult(0) is read, and a result of 3 shows the
                                ' jump-reference message.
                                ComPort.set_Register(0, 0, 3)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    Dim x As Int16 = ComPort.GetResult(0)
                                    flag = False
                                    If x = 3 Then
                                        MessageBox.Show("Unable to Delete Profile, make sure there is not another Profile that has a jump command to the Profile being deleted")
                                    End If
                                End If
                                ' The name rewrite below is sent whether or not the writes above
                                ' succeeded.
                                Dim SelectedProfile As Integer = ProfileLstBx.SelectedIndex
                                ' Each profile name takes 10 registers from 3500: list index 4
                                ' starts at 3540.
                                Dim StartAddr As Integer = 3500 + (SelectedProfile * 10)
                                ' The placeholder name is "PROFILE" plus the one-based number,
                                ' sent as one ASCII byte per register; ProfileNameCheck holds the
                                ' same text as a string.
                                Dim ProfileNameTemp As Byte() = System.Text.Encoding.ASCII.GetBytes("PROFILE" & (ProfileLstBx.SelectedIndex + 1).ToString)
                                Dim ProfileNameCheck As String = "PROFILE" & (ProfileLstBx.SelectedIndex + 1).ToString
                                Dim l As Integer = 0
                                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, StartAddr, 10, MainStartup.UpdateRate1)
                                For l = 0 To ProfileNameTemp.Length - 1
                                    ComPort.set_Register(0, l, ProfileNameTemp(l))
                                Next
                                ' After the first loop, l equals the byte count, so padding starts
                                ' right after the name. "PROFILE5" fills registers 0 to 7, and 8
                                ' and 9 get 32, an ASCII space; "PROFILE40" has 9 bytes, which
                                ' still leaves one pad register.
                                For m As Integer = l To 9
                                    ComPort.set_Register(0, m, 32)
                                Next
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) <> True Then
                                    flag = False
                                End If
                                ' In-memory tables and all three lists change only when every
                                ' checked write in this branch succeeded.
                                If flag Then
                                    'Delete the correct profile table
                                    Select Case ProfileLstBx.SelectedIndex
                                        ' List indexes 0 to 39 each clear their own
                                        ' ControlMain.ProfileTable; a higher index clears none.
                                        Case 0
                                            ControlMain.ProfileTable1.Clear()
                                        Case 1
                                            ControlMain.ProfileTable2.Clear()
                                        Case 2
                                            ControlMain.ProfileTable3.Clear()
                                        Case 3
                                            ControlMain.ProfileTable4.Clear()
                                        Case 4
                                            ControlMain.ProfileTable5.Clear()
                                        Case 5
                                            ControlMain.ProfileTable6.Clear()
                                        Case 6
                                            ControlMain.ProfileTable7.Clear()
                                        Case 7
                                            ControlMain.ProfileTable8.Clear()
                                        Case 8
                                            ControlMain.ProfileTable9.Clear()
                                        Case 9
                                            ControlMain.ProfileTable10.Clear()
                                        Case 10
                                            ControlMain.ProfileTable11.Clear()
                                        Case 11
                                            ControlMain.ProfileTable12.Clear()
                                        Case 12
                                            ControlMain.ProfileTable13.Clear()
                                        Case 13
                                            ControlMain.ProfileTable14.Clear()
                                        Case 14
                                            ControlMain.ProfileTable15.Clear()
                                        Case 15
                                            ControlMain.ProfileTable16.Clear()
                                        Case 16
                                            ControlMain.ProfileTable17.Clear()
                                        Case 17
                                            ControlMain.ProfileTable18.Clear()
                                        Case 18
                                            ControlMain.ProfileTable19.Clear()
                                        Case 19
                                            ControlMain.ProfileTable20.Clear()
                                        Case 20
                                            ControlMain.ProfileTable21.Clear()
                                        Case 21
                                            ControlMain.ProfileTable22.Clear()
                                        Case 22
                                            ControlMain.ProfileTable23.Clear()
                                        Case 23
                                            ControlMain.ProfileTable24.Clear()
                                        Case 24
                                            ControlMain.ProfileTable25.Clear()
                                        Case 25
                                            ControlMain.ProfileTable26.Clear()
                                        Case 26
                                            ControlMain.ProfileTable27.Clear()
                                        Case 27
                                            ControlMain.ProfileTable28.Clear()
                                        Case 28
                                            ControlMain.ProfileTable29.Clear()
                                        Case 29
                                            ControlMain.ProfileTable30.Clear()
                                        Case 30
                                            ControlMain.ProfileTable31.Clear()
                                        Case 31
                                            ControlMain.ProfileTable32.Clear()
                                        Case 32
                                            ControlMain.ProfileTable33.Clear()
                                        Case 33
                                            ControlMain.ProfileTable34.Clear()
                                        Case 34
                                            ControlMain.ProfileTable35.Clear()
                                        Case 35
                                            ControlMain.ProfileTable36.Clear()
                                        Case 36
                                            ControlMain.ProfileTable37.Clear()
                                        Case 37
                                            ControlMain.ProfileTable38.Clear()
                                        Case 38
                                            ControlMain.ProfileTable39.Clear()
                                        Case 39
                                            ControlMain.ProfileTable40.Clear()
                                    End Select
                                    ' The step list is left empty, with no placeholder entry and
                                    ' no selection.
                                    StepLstBx.Items.Clear()
                                    StepLstBx.SelectedIndex = -1


                                    ' profilenum keeps the deleted profile's index, because the
                                    ' removals below lose ProfileLstBx's selection.
                                    Dim profilenum As Integer = 0
                                    If ProfileLstBx.SelectedIndex > -1 Then
                                        profilenum = ProfileLstBx.SelectedIndex
                                        ' The deleted profile keeps its position under the
                                        ' placeholder name: index 4 becomes "5:PROFILE5".
                                        ' Profile1's list gets the same name without the number
                                        ' prefix.
                                        ControlMain.ProfileNameArray(profilenum) = (profilenum + 1).ToString & ":PROFILE" & (profilenum + 1).ToString
                                        If Profile1.IsLoaded Then
                                            Profile1.ProfileListBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                            Profile1.ProfileListBx.Items.Insert(profilenum, "PROFILE" & (profilenum + 1).ToString)
                                            Profile1.ProfileListBx.SelectedIndex = 0
                                        End If
                                        ' Each list swaps its entry by removing and inserting at
                                        ' the same index. ProfileCmBx is changed before
                                        ' ProfileLstBx, whose removal ends the selection this line
                                        ' reads.
                                        ControlMain.ProfileCmBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                        ControlMain.ProfileCmBx.Items.Insert(profilenum, (profilenum + 1).ToString & ":PROFILE" & (profilenum + 1).ToString)
                                        ProfileLstBx.Items.RemoveAt(ProfileLstBx.SelectedIndex)
                                        ProfileLstBx.Items.Insert(profilenum, (profilenum + 1).ToString & ":PROFILE" & (profilenum + 1).ToString)
                                    End If


                                    ' Going through -1 then 0 forces a fresh selection change on
                                    ' Profile1's list, even if it was already at index 0.
                                    If Profile1.IsLoaded Then
                                        Profile1.ProfileListBx.SelectedIndex = -1

                                        Profile1.ProfileListBx.SelectedIndex = 0
                                    End If
                                    ' Nothing stays selected in ProfileLstBx, while the name box
                                    ' and number label show the renamed profile from profilenum.
                                    ProfileLstBx.SelectedIndex = -1

                                    ProfileNameTxBx.Text = ("PROFILE" & (profilenum + 1).ToString)
                                    ProfileNumberLbl.Text = ("Profile Number: " & (profilenum + 1).ToString)


                                    MessageBox.Show("Profile has been deleted")

                                End If
                            Else
                                Dim ProfNum As Integer = 0

                                Dim addrOffset As Integer = 0
                                ProfNum = ProfileLstBx.SelectedIndex
                                ' Only list indexes 0 to 3 get an offset (0, 10000, 20000, 30000);
                                ' any other index keeps 0 and so writes the first profile's block.
                                Select Case ProfNum
                                    Case 0
                                        addrOffset = 0
                                    Case 1
                                        addrOffset = 10000
                                    Case 2
                                        addrOffset = 20000
                                    Case 3
                                        addrOffset = 30000
                                End Select
                                'Delete Profile
                                Dim k As Integer = 0
                                Dim ProfAddr As Integer = 0
                                ' Ten writes of 50 go to node 1, 1000 registers apart: index 2
                                ' hits 24500, 25500 and so on up to 33500. A failed write clears
                                ' flag, but the loop still sends the rest.
                                For k = 0 To 9 Step 1
                                    ComPort.PresetSingleRegister(0, 1, 4500 + addrOffset + ProfAddr, MainStartup.UpdateRate1)
                                    ComPort.set_Register(0, 0, 50)
                                    ComPort.UpdateOnce(0)
                                    If WaitFor.F4CommOK(ComPort) <> True Then
                                        flag = False
                                    End If
                                    ProfAddr = ProfAddr + 1000
                                Next
                                ' Only tables 1-4 are cleared in this branch, and only if every
                                ' write above succeeded.
                                If flag Then
                                    Select Case ProfileLstBx.SelectedIndex
                                        Case 0
                                            ControlMain.ProfileTable1.Clear()
                                        Case 1
                                            ControlMain.ProfileTable2.Clear()
                                        Case 2
                                            ControlMain.ProfileTable3.Clear()
                                        Case 3
                                            ControlMain.ProfileTable4.Clear()
                                    End Select
                                    ' The step list and step type box return to their first
                                    ' entries; the profile lists and ProfileNameArray are not
                                    ' changed in this branch.
                                    StepLstBx.Items.Clear()
                                    StepLstBx.Items.Add("Select Step Type")
                                    StepLstBx.SelectedIndex = 0
                                    StepTypeCmboBx.SelectedIndex = 0
                                    MessageBox.Show("Profile has been deleted")
                                End If
                            End If
                            'End FP-PM If

                        End If
                    Else
                        ' Reached when Yes is chosen with no profile selected; nothing is logged
                        ' or sent.
                        MessageBox.Show("Please Select a Profile, before trying to delete it in the Controller!")
                    End If
                Else
                    MessageBox.Show("Delete Profile Canceled!")
                End If

            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the number typed in JumpProfileTxBx in the JumpProfile column of the TempProfile row
    ''' matching the selected step.
    ''' </summary>
    Private Sub JumpProfileTxBx_TextChanged(sender As Object, e As EventArgs) Handles JumpProfileTxBx.TextChanged
        If IsLoaded Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                    Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                   Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim RowNum As Integer = StepLstBx.SelectedIndex
                    If JumpProfileTxBx.Text <> NoString Then
                        ' Only values below 41 pass: 41 shows the 1-40 message, while 40 is
                        ' stored. Non-numeric text makes Convert.ToInt32 throw, and the empty
                        ' Catch ends the handler with no message.
                        Dim ChkJumpProfile As Boolean = Convert.ToInt32(JumpProfileTxBx.Text) < 41
                        If ChkJumpProfile = True Then
                            Dim JumpProfileValidation As Integer
                            If Integer.TryParse(JumpProfileTxBx.Text, JumpProfileValidation) Then
                                ' The row index equals the StepLstBx position, so TempProfile rows
                                ' must stay aligned with the list entries; an index past the last
                                ' row throws and is absorbed by the Catch.
                                TempProfile.Rows(RowNum).Item("JumpProfile") = JumpProfileValidation
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Enter A Step Number that is between 1-40")
                        End If


                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Maps the channel 1 PID set the user types, 1 to 5, to a zero-based value in Ch1PIDSet of the
    ''' selected step's row.
    ''' </summary>
    Private Sub PID1TxBx_TextChanged(sender As Object, e As EventArgs) Handles PID1TxBx.TextChanged
        If IsLoaded Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                    Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                   Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try

                If StepLstBx.SelectedIndex <> -1 Then
                    Dim rownum As Integer
                    rownum = StepLstBx.SelectedIndex
                    If PID1TxBx.Text <> NoString Then
                        Dim Chk1 As Integer
                        Dim pid1 As Integer
                        ' Non-numeric text throws here and is absorbed by the Catch, so the row
                        ' keeps its previous value.
                        Chk1 = Convert.ToInt32(PID1TxBx.Text)
                        ' Only 1 to 5 pass; 0 or 6 shows the range message and leaves the row
                        ' unchanged.
                        If Chk1 < 6 And Chk1 > 0 Then

                            If Integer.TryParse(PID1TxBx.Text, pid1) Then

                                ' The value is stored zero-based: entering 3 stores 2.
                                pid1 = pid1 - 1
                                TempProfile.Rows(rownum).Item("Ch1PIDSet") = pid1
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Enter A PID Set Number that is between 1-5")
                        End If
                    ElseIf PID1TxBx.Text = "" Then
                        ' If this branch is reached with an empty box, 0 is stored, the same value
                        ' as set 1.
                        TempProfile.Rows(rownum).Item("Ch1PIDSet") = 0
                    End If
                End If

            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Channel 2 uses PID sets 6 to 10, stored zero-based in Ch2PIDSet of the selected step's row.
    ''' </summary>
    Private Sub PID2TxBx_TextChanged(sender As Object, e As EventArgs) Handles PID2TxBx.TextChanged
        If IsLoaded Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                    Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                   Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try

                If StepLstBx.SelectedIndex <> -1 Then
                    Dim rownum As Integer
                    rownum = StepLstBx.SelectedIndex
                    If PID2TxBx.Text <> NoString Then
                        Dim Chk2 As Integer
                        Dim pid2 As Integer
                        Chk2 = Convert.ToInt32(PID2TxBx.Text)
                        ' Only 6 to 10 pass; 5 or 11 shows the range message and leaves the row
                        ' unchanged.
                        If Chk2 < 11 And Chk2 > 5 Then
                            If Integer.TryParse(PID2TxBx.Text, pid2) Then
                                ' Subtracting 6 makes 6 store 0 and 8 store 2, so both channels
                                ' keep their stored sets in the range 0 to 4.
                                pid2 = pid2 - 6
                                TempProfile.Rows(rownum).Item("Ch2PIDSet") = pid2
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Enter A PID Set Number that is between 6-10")
                        End If
                    ElseIf PID2TxBx.Text = "" Then
                        ' If this branch is reached with an empty box, 0 is stored, the same value
                        ' as set 6.
                        TempProfile.Rows(rownum).Item("Ch2PIDSet") = 0
                    End If
                End If

            Catch
            End Try
        End If
    End Sub


End Class
