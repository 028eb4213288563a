' Partial form code that fills the profile editor's wait-condition boxes, profile list and
' step-type list to suit the controller picked by SetupInfoTemp.F4ChannelNumber and by whether the
' editor is online. For online F4 Ultraplus units it reads four input-event registers over
' ComPort, and each status decides what its row offers; for F4 units the choices come from the
' digital-input names in the setup. Profile names come from the device through
' ControlMain.ProfileNameArray, or are fixed for Process Manager units. FinalizeInitialization
' then selects the first rows, sets IsLoaded and runs the profile selection handler by hand. Most
' methods here add or remove items without clearing first, so calling one a second time duplicates
' entries or removes a different item. GetProfile supplies an empty table whose columns hold one
' profile step per row.
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private Profile1 As Profile1
    Private PauseSerialComPort As Boolean
    Private Analog As Analog

#Region "Configuration Methods"

    ' Configures wait conditions for online F4 profiles.
    Private Sub ConfigureF4OnlineWaitConditions()
        ConfigureF4WaitCondition(WaitCondCmboBx1, SetupInfoTemp.ZoneButton1, SetupInfoTemp.DigitalInUsed1, SetupInfoTemp.DigitalInTxBx1)
        ConfigureF4WaitCondition(WaitCondCmboBx2, SetupInfoTemp.ZoneButton2, SetupInfoTemp.DigitalInUsed2, SetupInfoTemp.DigitalInTxBx2)
        ConfigureF4WaitCondition(WaitCondCmboBx3, SetupInfoTemp.ZoneButton3, SetupInfoTemp.DigitalInUsed3, SetupInfoTemp.DigitalInTxBx3)
        ' The fourth row never gets "Wait Analog", whatever the zone setting; it only offers its
        ' digital input, and only when that input is in use.
        If SetupInfoTemp.DigitalInUsed4 Then
            WaitCondCmboBx4.Items.Add(SetupInfoTemp.DigitalInTxBx4 & " On")
            WaitCondCmboBx4.Items.Add(SetupInfoTemp.DigitalInTxBx4 & " Off")
        End If
    End Sub
    ' Helper method to configure a specific wait condition ComboBox for F4 profiles.
    Private Sub ConfigureF4WaitCondition(ByVal comboBox As ComboBox, ByVal zoneButton As String, ByVal digitalInUsed As Boolean, ByVal digitalInText As String)
        ' When both checks pass, "Wait Analog" is added before the digital items, so it sits at
        ' index 0 and the On/Off pair follows.
        If zoneButton = "YES" Then
            comboBox.Items.Add("Wait Analog")
        End If
        If digitalInUsed Then
            comboBox.Items.Add(digitalInText & " On")
            comboBox.Items.Add(digitalInText & " Off")
        End If
    End Sub

    ' Configures wait conditions for online F4 Ultraplus profiles.
    Private Sub ConfigureF4TOnlineWaitConditions()
        ' The read must come first, because the configure step uses the InputEventNStatus fields
        ' that the read fills.
        ReadInputEventStatuses()
        ConfigureF4TWaitConditionsFromStatus()
    End Sub
    ' Reads the input event statuses from the device.
    Private Sub ReadInputEventStatuses()
        ' The four addresses step by 2. Each is a separate round trip, so a failing port can show
        ' up to four error boxes in a row.
        InputEvent1Status = ReadInputEventStatus(16544)
        InputEvent2Status = ReadInputEventStatus(16546)
        InputEvent3Status = ReadInputEventStatus(16548)
        InputEvent4Status = ReadInputEventStatus(16550)
    End Sub
    ' Helper method to read a specific input event status from the device.
    Private Function ReadInputEventStatus(ByVal registerAddress As Integer) As Integer
        Try
            ' Asks the unit at NetworkAddr for one register at the given address. UpdateOnce
            ' carries out the exchange, and the value is returned only when F4CommOK confirms the
            ' reply.
            ComPort.ReadHoldingRegisters(0S, CShort(SetupInfoTemp.NetworkAddr), registerAddress, 1S, CInt(MainStartup.UpdateRate1))
            ComPort.UpdateOnce(0S)
            If WaitFor.F4CommOK(ComPort) Then
                Return ComPort.Register(0S, 0S)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Input Event Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An exception returns 246, which ConfigureF4TInputEvent treats as a hidden row. A
            ' port failure therefore hides that event's controls and offers no choices.
            Return 246
        End Try
        ' Reached when no exception occurred but F4CommOK did not confirm the reply.
        Return 0
    End Function
    ' Configures wait conditions for F4 Ultraplus profiles based on input event statuses.
    Private Sub ConfigureF4TWaitConditionsFromStatus()
        ' Configure Input Event 1
        ConfigureF4TInputEvent(InputEvent1Status, WaitCondCmboBx1, WaitValueLbl1, WaitValueTxBx1, WaitLbl1)
        ' Configure Input Event 2
        ConfigureF4TInputEvent(InputEvent2Status, WaitCondCmboBx2, WaitValueLbl2, WaitValueTxBx2, WaitLbl2)
        ' Configure Input Event 3
        ConfigureF4TInputEvent(InputEvent3Status, WaitCondCmboBx3, WaitValueLbl3, WaitValueTxBx3, WaitLbl3)
        ' Configure Input Event 4
        ConfigureF4TInputEvent(InputEvent4Status, WaitCondCmboBx4, WaitValueLbl4, WaitValueTxBx4, WaitLbl4)
    End Sub
    ' Helper method to configure a specific input event based on its status.
    Private Sub ConfigureF4TInputEvent(ByVal eventStatus As Integer, ByVal comboBox As ComboBox, ByVal valueLabel As Label, ByVal valueTextBox As TextBox, ByVal waitLabel As Label)
        ' A status of 246 hides all four controls for that event and adds no items. A status of 61
        ' offers On/Off. Any other value, including the 0 returned when a read is not confirmed,
        ' offers Above/Below.
        Select Case eventStatus
            ' No items are cleared in any branch. A second call adds duplicate pairs, and a hidden
            ' row keeps whatever items it already had. No selection is set here, unlike
            ' AddWaitConditionsToComboBox.
            Case 246
                comboBox.Visible = False
                valueLabel.Visible = False
                valueTextBox.Visible = False
                waitLabel.Visible = False
            Case 61
                comboBox.Items.Add("On")
                comboBox.Items.Add("Off")
                comboBox.Visible = True
                valueLabel.Visible = True
                valueTextBox.Visible = True
                waitLabel.Visible = True
            Case Else
                comboBox.Items.Add("Above")
                comboBox.Items.Add("Below")
                comboBox.Visible = True
                valueLabel.Visible = True
                valueTextBox.Visible = True
                waitLabel.Visible = True
        End Select
    End Sub
    ' Adds F4 wait conditions to the wait condition comboboxes.
    Private Sub AddF4WaitConditions()
        ' These boxes get fixed generic input names rather than the setup's digital-input text,
        ' and each one ends with index 0 selected.
        AddWaitConditionsToComboBox(WaitCondCmboBx1, New String() {"Wait Analog", "Digital Input 1 On", "Digital Input 1 Off"})
        AddWaitConditionsToComboBox(WaitCondCmboBx2, New String() {"Wait Analog", "Digital Input 2 On", "Digital Input 2 Off"})
        AddWaitConditionsToComboBox(WaitCondCmboBx3, New String() {"Wait Analog", "Digital Input 3 On", "Digital Input 3 Off"})
        AddWaitConditionsToComboBox(WaitCondCmboBx4, New String() {"Digital Input 4 On", "Digital Input 4 Off"})
        ' Special case for Wait Condition 4
        If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber >= 9 Then
            WaitCondCmboBx4.Items.Insert(0, "Wait Analog")
        End If
    End Sub
    ' Adds F4 Ultraplus wait conditions to the wait condition comboboxes.
    Private Sub AddF4TWaitConditions()
        ' One array is shared by all four calls. Its strings are copied into each box, so every
        ' box gets the same four items with "On" selected.
        Dim commonConditions As String() = New String() {"On", "Off", "Above", "Below"}
        For Each comboBox As ComboBox In New ComboBox() {WaitCondCmboBx1, WaitCondCmboBx2, WaitCondCmboBx3, WaitCondCmboBx4}
            AddWaitConditionsToComboBox(comboBox, commonConditions)
        Next
    End Sub
    ' Helper method to add wait conditions to a specific combobox.
    Private Sub AddWaitConditionsToComboBox(ByVal comboBox As ComboBox, ByVal conditions As String())
        For Each condition As String In conditions
            comboBox.Items.Add(condition)
        Next
        ' Setting index 0 throws ArgumentOutOfRangeException when the box is still empty, so
        ' conditions must hold at least one entry.
        comboBox.SelectedIndex = 0
    End Sub
    ' Sets the visibility of wait condition fields for F4 profiles.
    Private Sub SetWaitConditionVisibility(ByVal wait1 As Boolean, ByVal wait2 As Boolean, ByVal wait3 As Boolean, ByVal wait4 As Boolean)
        ' Only the combo boxes change. Their value labels, text boxes and wait labels keep their
        ' current visibility, unlike the rows that ConfigureF4TInputEvent hides.
        WaitCondCmboBx1.Visible = wait1
        WaitCondCmboBx2.Visible = wait2
        WaitCondCmboBx3.Visible = wait3
        WaitCondCmboBx4.Visible = wait4
    End Sub

#End Region

#Region "Profile List Initialization"

    ' Initializes the profile list based on the controller type.
    Private Sub InitializeProfileList()
        ' Offline, nothing is loaded. Online, channel 0 means F4 Ultraplus, 1 to 3 means F4, and
        ' 10 or more means Process Manager. Channels 4 to 9 and negative values load nothing; for
        ' example, channel 9 leaves the list empty.
        If Not OffLineEditorFlag Then
            ' F4 Profile List Initialization - Online
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                LoadF4TProfiles()
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                LoadF4Profiles()
            ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                LoadPMProfiles()
            End If
        End If
    End Sub

    ' Loads F4Ultraplus profiles into the profile list.
    Private Sub LoadF4TProfiles()
        ' After the call, indices 0 to 39 of ControlMain.ProfileNameArray are read, so that array
        ' must hold at least 40 entries.
        ReadF4Profile.F4TNames(ControlMain, ComPort, SetupInfoTemp, Profile1, Me)
        For i As Integer = 0 To 39
            ' Entries equal to NoString are skipped, so list positions do not follow array
            ' indices. If only names 0 and 5 are set, they appear at list positions 0 and 1.
            If ControlMain.ProfileNameArray(i) <> NoString Then
                ProfileLstBx.Items.Add(ControlMain.ProfileNameArray(i).ToString)
            End If
        Next
    End Sub
    ' Loads F4 profiles into the profile list.
    Private Sub LoadF4Profiles()
        ' Communications are disabled and the pause flag is set before the eight reads, then both
        ' are undone afterwards. Nothing wraps the reads, so an exception in any of them skips the
        ' re-enable and leaves the flag True. This sets MainStartup.PauseSerialComPort, not the
        ' field of the same name on this form.
        Disable.Communications(SetupInfoTemp, ControlMain, ComPort)
        MainStartup.PauseSerialComPort = True
        ' Each call moves the address on by 50 and the second argument on by 5, giving eight
        ' blocks that start at 0, 5, ..., 35. Unlike LoadF4TProfiles, this method adds nothing to
        ' ProfileLstBx itself; the form is passed to each Names call.
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3500, 0, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3550, 5, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3600, 10, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3650, 15, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3700, 20, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3750, 25, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3800, 30, Me)
        ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3850, 35, Me)
        EnableComs.Address(ComPort, SetupInfoTemp)
        MainStartup.PauseSerialComPort = False
    End Sub
    ' Loads Process Manager profiles into the profile list.
    Private Sub LoadPMProfiles()
        ' These are fixed "number:name" entries; no device read is made for Process Manager units.
        ProfileLstBx.Items.Add("1:Profile 1")
        ProfileLstBx.Items.Add("2:Profile 2")
        ProfileLstBx.Items.Add("3:Profile 3")
        ProfileLstBx.Items.Add("4:Profile 4")
    End Sub

    ' Finalizes the initialization of the form, setting default selections.
    Private Sub FinalizeInitialization()
        If ProfileLstBx.Items.Count > 0 Then
            ' Both guards are needed because setting index 0 on an empty list throws.
            ProfileLstBx.SelectedIndex = 0
        End If
        If StepLstBx.Items.Count > 0 Then
            StepLstBx.SelectedIndex = 0
        End If
        ' Setting SelectedIndex above may raise the selection handler while IsLoaded is still
        ' False. The direct call afterwards makes sure it runs once more with the flag True.
        IsLoaded = True
        ProfileLstBx_SelectedIndexChanged(ProfileLstBx, EventArgs.Empty)
    End Sub

    ' Configures joined profiles for F4 and Process Manager controllers.
    Private Sub ConfigureJoinedProfiles()
        If SetupInfoTemp.JoinProfileCkBx IsNot Nothing Then
            ' CBool converts whatever value is stored; a value it cannot convert raises an
            ' exception here.
            JoinProfileCkBx.Checked = CBool(SetupInfoTemp.JoinProfileCkBx)
        End If
        If SetupInfoTemp.JoinedProfiles IsNot Nothing Then
            ' Items are appended without clearing JoinProfileLstBx. An empty array runs the loop
            ' zero times. The Object loop variable makes the array indexing late-bound.
            For ListIndex As Object = 0 To SetupInfoTemp.JoinedProfiles.Length - 1
                JoinProfileLstBx.Items.Add(SetupInfoTemp.JoinedProfiles(ListIndex))
            Next
        End If
    End Sub

#End Region

#Region "Profile Editor Mode"

    ' Configures the step types for F4Ultraplus controllers.
    Private Sub ConfigureF4TStepTypes()
        ' Removes by position, so StepTypeCmboBx must hold at least nine items, and which step
        ' goes depends on the designer's order. A second call removes a different item.
        StepTypeCmboBx.Items.RemoveAt(8)
    End Sub
    ' Configures the step types for Process Manager controllers.
    Private Sub ConfigurePMStepTypes()
        ' Removing by value does nothing if "Autostart" is not in the list. The four wait types
        ' are then appended at the end.
        StepTypeCmboBx.Items.Remove("Autostart")
        StepTypeCmboBx.Items.Add("Wait Event")
        StepTypeCmboBx.Items.Add("Wait Process")
        StepTypeCmboBx.Items.Add("Wait Both")
        StepTypeCmboBx.Items.Add("Wait Time")
        ' Inserting at index 1 moves every later day down one place.
        DayOfWeekCmboBx.Items.Insert(1, "Week Days")
        ' Matches by the DayOfWeek enum name, such as "Tuesday", so a day is selected only if the
        ' list holds that exact text.
        DayOfWeekCmboBx.SelectedItem = DateTime.Now.DayOfWeek.ToString()
    End Sub

    ' Configures combo boxes for Process Manager controllers.
    Private Sub ConfigurePMComboBoxes()
        RemoveUnchangedFromEventComboBoxes()
        ' The higher index is removed first so that index 1 still points at the original second
        ' item. Removing 1 first would shift the list, and RemoveAt(7) would then take the
        ' original item 8. Both positions refer to the list as it stands at call time, so earlier
        ' removes or inserts on this box change which items go.
        StepTypeCmboBx.Items.RemoveAt(7)
        StepTypeCmboBx.Items.RemoveAt(1)
        WaitCondCmboBx1.Items.Add("Event 1 On")
        WaitCondCmboBx1.Items.Add("Event 1 Off")
        WaitCondCmboBx2.Items.Add("Event 2 On")
        WaitCondCmboBx2.Items.Add("Event 2 Off")
        ' Index 0 is the box's first item, which is "Event 1 On" only when the box was empty
        ' before these adds.
        WaitCondCmboBx1.SelectedIndex = 0
        WaitCondCmboBx2.SelectedIndex = 0
    End Sub

    ' Sets up the profile list for Process Manager controllers.
    Private Sub SetupPMProfiles()
        ProfileLstBx.Items.Clear()
        ' After Clear the list is empty, and -1 leaves no profile selected.
        ProfileLstBx.SelectedIndex = -1
        ' StepLstBx must hold at least one item, because setting index 0 on an empty list throws.
        StepLstBx.SelectedIndex = 0
    End Sub

    ' Retrieves the schema of the profile data table.
    Private Function GetProfile() As DataTable
        ' Each call builds a new table with columns only and no rows; nothing here reads a
        ' database. Code that fills rows must use these exact column names. A value that cannot
        ' convert to a column's type, such as text in WaitAnlgValue1, which is Integer while
        ' WaitValue1 is Double, raises an exception when assigned.
        Dim tblProfileFromDB As New DataTable()
        With tblProfileFromDB
            .Columns.Add(New DataColumn("ProfileName", GetType(String)))
            .Columns.Add(New DataColumn("Password", GetType(String)))
            .Columns.Add(New DataColumn("LogData", GetType(String)))
            .Columns.Add(New DataColumn("GuarSoakDev1", GetType(Double)))
            .Columns.Add(New DataColumn("GuarSoakDev2", GetType(Double)))
            .Columns.Add(New DataColumn("GuarSoakDev3", GetType(Double)))
            .Columns.Add(New DataColumn("GuarSoakDev4", GetType(Double)))
            .Columns.Add(New DataColumn("StepType", GetType(String)))
            .Columns.Add(New DataColumn("Hours", GetType(Integer)))
            .Columns.Add(New DataColumn("Minutes", GetType(Integer)))
            .Columns.Add(New DataColumn("Seconds", GetType(Integer)))
            .Columns.Add(New DataColumn("JumpStep", GetType(Integer)))
            .Columns.Add(New DataColumn("JumpCount", GetType(Integer)))
            .Columns.Add(New DataColumn("Rate1", GetType(Double)))
            .Columns.Add(New DataColumn("Rate2", GetType(Double)))
            .Columns.Add(New DataColumn("Rate3", GetType(Double)))
            .Columns.Add(New DataColumn("Rate4", GetType(Double)))
            .Columns.Add(New DataColumn("TargetSP1", GetType(Double)))
            .Columns.Add(New DataColumn("TargetSP2", GetType(Double)))
            .Columns.Add(New DataColumn("TargetSP3", GetType(Double)))
            .Columns.Add(New DataColumn("TargetSP4", GetType(Double)))
            .Columns.Add(New DataColumn("WaitCond1", GetType(String)))
            .Columns.Add(New DataColumn("WaitValue1", GetType(Double)))
            .Columns.Add(New DataColumn("WaitCond2", GetType(String)))
            .Columns.Add(New DataColumn("WaitValue2", GetType(Double)))
            .Columns.Add(New DataColumn("WaitCond3", GetType(String)))
            .Columns.Add(New DataColumn("WaitValue3", GetType(Double)))
            .Columns.Add(New DataColumn("WaitCond4", GetType(String)))
            .Columns.Add(New DataColumn("WaitValue4", GetType(Double)))
            .Columns.Add(New DataColumn("GuarSoakEnab1", GetType(String)))
            .Columns.Add(New DataColumn("GuarSoakEnab2", GetType(String)))
            .Columns.Add(New DataColumn("GuarSoakEnab3", GetType(String)))
            .Columns.Add(New DataColumn("GuarSoakEnab4", GetType(String)))
            .Columns.Add(New DataColumn("EventOut1", GetType(String)))
            .Columns.Add(New DataColumn("EventOut2", GetType(String)))
            .Columns.Add(New DataColumn("EventOut3", GetType(String)))
            .Columns.Add(New DataColumn("EventOut4", GetType(String)))
            .Columns.Add(New DataColumn("EventOut5", GetType(String)))
            .Columns.Add(New DataColumn("EventOut6", GetType(String)))
            .Columns.Add(New DataColumn("EventOut7", GetType(String)))
            .Columns.Add(New DataColumn("EventOut8", GetType(String)))
            .Columns.Add(New DataColumn("EndStep1", GetType(String)))
            .Columns.Add(New DataColumn("EndStep2", GetType(String)))
            .Columns.Add(New DataColumn("EndStep3", GetType(String)))
            .Columns.Add(New DataColumn("EndStep4", GetType(String)))
            .Columns.Add(New DataColumn("Ch1PIDSet", GetType(Integer)))
            .Columns.Add(New DataColumn("Ch2PIDSet", GetType(Integer)))
            .Columns.Add(New DataColumn("EndF4SP1", GetType(Integer)))
            .Columns.Add(New DataColumn("EndF4SP2", GetType(Integer)))
            .Columns.Add(New DataColumn("SoakHR", GetType(Integer)))
            .Columns.Add(New DataColumn("SoakMIN", GetType(Integer)))
            .Columns.Add(New DataColumn("SoakSEC", GetType(Integer)))
            ' There are three analog-wait pairs but four WaitEvent columns, so code that fills
            ' these by channel must stop analog at 3.
            .Columns.Add(New DataColumn("WaitAnlg1", GetType(String)))
            .Columns.Add(New DataColumn("WaitAnlgValue1", GetType(Integer)))
            .Columns.Add(New DataColumn("WaitAnlg2", GetType(String)))
            .Columns.Add(New DataColumn("WaitAnlgValue2", GetType(Integer)))
            .Columns.Add(New DataColumn("WaitAnlg3", GetType(String)))
            .Columns.Add(New DataColumn("WaitAnlgValue3", GetType(Integer)))
            .Columns.Add(New DataColumn("WaitEvent1", GetType(String)))
            .Columns.Add(New DataColumn("WaitEvent2", GetType(String)))
            .Columns.Add(New DataColumn("WaitEvent3", GetType(String)))
            .Columns.Add(New DataColumn("WaitEvent4", GetType(String)))
            .Columns.Add(New DataColumn("AutoStart", GetType(String)))
            .Columns.Add(New DataColumn("AutoStartHR", GetType(Integer)))
            .Columns.Add(New DataColumn("AutoStartMIN", GetType(Integer)))
            .Columns.Add(New DataColumn("AutoStartSEC", GetType(Integer)))
            .Columns.Add(New DataColumn("AutoStartDAY", GetType(String)))
            .Columns.Add(New DataColumn("AutoStartMONTH", GetType(String)))
            .Columns.Add(New DataColumn("AutoStartYEAR", GetType(String)))
            .Columns.Add(New DataColumn("AutoStartDOW", GetType(String)))
            .Columns.Add(New DataColumn("JumpProfile", GetType(Integer)))
            .Columns.Add(New DataColumn("InstHR", GetType(Integer)))
            .Columns.Add(New DataColumn("InstMIN", GetType(Integer)))
            .Columns.Add(New DataColumn("InstSEC", GetType(Integer)))
        End With
        Return tblProfileFromDB
    End Function

#End Region

End Class
