' Brings a controller connection online inside the Main1 control and sets up its screen from the
' values in SetupInfoTemp. F4ChannelNumber selects the controller family throughout: 0 follows the
' F4T path, values from 1 to 3 the F4 path, values above 9 and below 11 the PM path, and other
' values the MCT4 path. Each step reads or writes controller registers through ComPort, polling
' slot 0 with UpdateOnce and then WaitFor.F4CommOK. A failed read or write sets CommError and does
' not stop startup. Addresses are set before profiles and alarm names are read, and those reads
' happen before the UI is shaped, the alarm timer starts and data logging begins.
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Windows.Forms.DataVisualization.Charting
Imports PdfSharp.Pdf
Partial Public Class Main1
    Inherits UserControl

    ''' <summary>
    ''' Routes setup by F4ChannelNumber. The F4 test is plain "&lt; 4", so a negative value also
    ''' takes the F4 path. Any exception from the routed call or the unit copy is shown in a message
    ''' box and is not passed on.
    ''' </summary>
    Private Sub ConfigureControllerAddresses()
        Try
            'F4
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ConfigureF4TController()
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                ConfigureF4Controller()
            ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then 'if Loop 1 is profilemate
                ConfigurePMController()
            Else 'MCT4
                ConfigureMCT4Controller()
            End If
            ' The F4T path is skipped here, so its loop units are not copied from Unit1 and Unit2.
            ' For other controllers, PV2Number is set to 2 only when Loop2 is exactly "YES". It is
            ' never reset when Loop2 has any other value.
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                SetupInfoTemp.LoopUnits1 = SetupInfoTemp.Unit1
                SetupInfoTemp.LoopUnits2 = SetupInfoTemp.Unit2
                If SetupInfoTemp.Loop2 = "YES" Then
                    SetupInfoTemp.PV2Number = 2
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Configuration Exception", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End Try
    End Sub

    ''' <summary>
    ''' The addresses are saved first and the F4T names are read after them. ChangeMain.Address then
    ''' runs with 0 as its last argument, the same call ReadF4Profiles makes once its name reads are
    ''' done.
    ''' </summary>
    Private Sub ConfigureF4TController()
        SetupEditExit.SaveAdresses(SetupInfoTemp, Me, Control, Alarm11, Alarm22, SetupGraph, Tune, DataLogSetup, SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)
        ReadF4Profile.F4TNames(Me, ComPort, SetupInfoTemp, Profile1, ProfileEditor)
        ChangeMain.Address(ComPort, Me, SetupInfoTemp, 0)
    End Sub
    Private Sub ConfigureF4Controller()
        F4SetupExit.SaveAdresses(ComPort, Me, SetupInfoTemp, Control, DataLogSetup, SetupGraph, ProfileEditor, DataLogSettingsTemp)
    End Sub

    Private Sub SaveIPAddressForMonitoring()
        ' Addresses that are empty or contain "Slave" are not added for monitoring. Stations that
        ' share an address (one link, several network addresses) keep one entry. The watch pings
        ' the dotted address inside a text such as a legacy F4's "Server #: 127.0.0.1 .ID:1".
        If Not String.IsNullOrEmpty(SetupInfoTemp.IPAddress) AndAlso Not SetupInfoTemp.IPAddress.Contains("Slave") Then
            ' The match takes the first group of four dot-separated digit runs. It does not check
            ' that each part is from 0 to 255, and an empty result means no such group was found.
            Dim IP As String = System.Text.RegularExpressions.Regex.Match(SetupInfoTemp.IPAddress, "\d+(\.\d+){3}").Value
            ' When no dotted address is found, the whole text is used as the key. Writing through
            ' the indexer replaces an earlier entry for the same key, so the last station saved
            ' gives the entry its name.
            MainStartup.SavedIPs(If(IP = "", SetupInfoTemp.IPAddress, IP)) = SetupInfoTemp.F4tName
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: ControllerName is set before ReadControllerProfiles runs. The alarm
    ''' timer is enabled only after profile and alarm names have been read. GraphMode is 1 for batch
    ''' runs, which wait for a start, and 0 for continuous trending.
    ''' </summary>
    Private Sub InitializeTrendingAndTimers()
        EOPTrendRunFlag = True  'graphs are logged and trended historically
        InitializeProfileNameArray()

        ConfigureAutoScaleLabels()
        CalenderLbl.Text = ""
        ConfigureDigitalInputsVisibility()
        ControllerName = SetupInfoTemp.F4tName
        ReadControllerProfiles()

        If SetupInfoTemp.BatchRunFlag Then
            GraphMode = 1
            TrendModeLbl.Text = "Mode: Batch"
            GraphStatLbl.Text = "IDLE: Waiting For Start"
            GraphStatLbl.BackColor = Color.White
            SwitchGraphMode(1)
        Else
            GraphMode = 0
            TrendModeLbl.Text = "Mode: Continuous"
            GraphStatLbl.Text = "Trending"
            GraphStatLbl.BackColor = Color.LimeGreen
            SwitchGraphMode(0)
        End If

        AlarmTimer.Enabled = True
    End Sub

    Private Sub InitializeProfileNameArray()
    End Sub
    Private Sub ConfigureAutoScaleLabels()
        If SetupInfoTemp.LAutoScale Then
            LAutoScaleLbl.Text = "Left Auto Scale On"
            LAutoScaleLbl.ForeColor = Color.Green
        Else
            LAutoScaleLbl.Text = "Left Auto Scale Off"
            LAutoScaleLbl.ForeColor = Color.Black
        End If

        If SetupInfoTemp.RAutoScale Then
            RAutoScaleLbl.Text = "Right Auto Scale On"
            RAutoScaleLbl.ForeColor = Color.Green
        Else
            RAutoScaleLbl.Text = "Right Auto Scale Off"
            RAutoScaleLbl.ForeColor = Color.Black
        End If
    End Sub
    Private Sub ConfigureDigitalInputsVisibility()
        ' The group is shown only on the F4 path, where the channel is below 4 and not 0. F4T, PM
        ' and MCT4 controllers all hide it.
        DigitalInGpBx.Visible = SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0
    End Sub
    ''' <summary>
    ''' ProfileStepNumber is set to 0 for the F4T and 1 for the PM. It is left untouched on the F4
    ''' path. On the MCT4 path nothing at all is read.
    ''' </summary>
    Private Sub ReadControllerProfiles()
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            ReadF4Profiles()
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ReadF4TAlarmNames()
            ProfileStepNumber = 0
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            ReadPMProfiles()
            ProfileStepNumber = 1
        End If
    End Sub
    Private Sub ReadF4Profiles()
        ' Serial polling is paused and communications are disabled before the name reads. After
        ' the reads, ChangeMain.Address restores addressing and the pause flag is cleared. If a
        ' name read throws, this method exits before the flag is cleared.
        MainStartup.PauseSerialComPort = True

        Disable.Communications(SetupInfoTemp, Me, ComPort)

        ' There are eight reads in all. Each read moves the register base up by 50 and the
        ' starting index up by 5, so 3500 fills from index 0 and 3850 fills from index 35.
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3500, 0, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3550, 5, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3600, 10, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3650, 15, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3700, 20, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3750, 25, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3800, 30, ProfileEditor)
        ReadF4Profile.Names(Me, ComPort, SetupInfoTemp, Profile1, 3850, 35, ProfileEditor)

        ChangeMain.Address(ComPort, Me, SetupInfoTemp, 0)
        MainStartup.PauseSerialComPort = False
    End Sub
    Private Sub ReadF4TAlarmNames()
        ' An exception from either call is swallowed silently. If ReadAll fails, F4TEnable.Comms
        ' is skipped, and neither CommError nor a message is raised.
        Try
            AlarmNames.ReadAll(ComPort, SetupInfoTemp, Me)
            ' Polling was set up before the alarms in use were read: their states and setpoints
            ' are polled from now on.
            F4TEnable.Comms(SetupInfoTemp, ComPort)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub ReadPMProfiles()
        ' The PM path uses four fixed names instead of reading them. ProfileNameArray must
        ' therefore hold at least four entries.
        ProfileNameArray(0) = "Profile 1"
        ProfileNameArray(1) = "Profile 2"
        ProfileNameArray(2) = "Profile 3"
        ProfileNameArray(3) = "Profile 4"
    End Sub

    ''' <summary>
    ''' The order of these calls matters. The graph form is shown and trending starts before
    ''' InitializeGraphAndDisplay clicks its return button and hides it. The profile UI is
    ''' configured last, so it can use the status labels set up before it.
    ''' </summary>
    Private Sub ConfigureUserInterface()
        ConfigureControllerSpecificDisplays()
        ConfigureUserAccess()
        ConfigureVisibilityAndTiming()
        InitializeGraphAndDisplay()
        ConfigureProfileUI()
    End Sub
    Private Sub ConfigureControllerSpecificDisplays()
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            InitF4.Displays(Me, DataLogSetup)
            RemoteControlMenuItem.Visible = False         'Disable HMI and display F4 hmi by default
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Or SetupInfoTemp.F4ChannelNumber = 20 Then
            RemoteControlMenuItem.Visible = False
            TotalTimeLbl.Visible = False
            TotalTimeRaimLbl.Visible = False
        End If
        If SetupInfoTemp.F4ChannelNumber <> 0 Then
        End If
    End Sub
    Private Sub ConfigureUserAccess()
        Display.MainMenus()
        Display.Menus(SetupInfoTemp, Me)

        ' Only the four exact strings shown here are matched. Any other value, including an empty
        ' one, falls back to the same no-login setup as "None".
        Select Case MainStartup.Menus.AutoLoginCmbBx
            Case "None"
                ConfigureNoUserLogin()
            Case "Operator"
                Menu1.OpDisplay(SetupInfoTemp, Me)
            Case "Technician"
                Menu1.TechDisplay(SetupInfoTemp, Me)
            Case "Supervisor"
                Menu1.SupDisplay(SetupInfoTemp, Me)
            Case Else
                ConfigureNoUserLogin()
        End Select
    End Sub
    Private Sub ConfigureNoUserLogin()
        MainStartup.UserLoginLbl.Text = "Current User: None"
        MainStartup.UserLoggedInFlg = False
        Display.StartUpMenus()
        SetMenu.StartupDisplays()
    End Sub

    Private Sub ConfigureVisibilityAndTiming()

        LoadingData.Visible = True
        Me.Visible = True
        SetupGraph.Show()
        StartGraph.Trending(SetupInfoTemp, Me, SetupGraph, MainStartup.Menus, Analog)


        DurationLabel.Text = "Viewable Area Duration (Time): No Data"
        ChartTimer.Enabled = True
    End Sub
    Private Sub InitializeGraphAndDisplay()
        ' The flag is true only while the click runs, so the ReturnBtn handler can tell this
        ' startup click apart from one made by the user. The form is then hidden again.
        ShowGraphPopupFlag = True
        SetupGraph.ReturnBtn.PerformClick()
        ShowGraphPopupFlag = False
        SetupGraph.Hide()
    End Sub
    Private Sub ConfigurePenCheckboxes()
        ' The stored flags for pens 1 to 5 are cleared when their check boxes are hidden. Pen 6's
        ' stored flag is never cleared here.
        If (SetupGraph.PenChkBx1.Visible = False) Then
            SetupInfoTemp.PenCkBx1 = False
        End If
        If (SetupGraph.PenChkBx2.Visible = False) Then
            SetupInfoTemp.PenCkBx2 = False
        End If
        If (SetupGraph.PenChkBx3.Visible = False) Then
            SetupInfoTemp.PenCkBx3 = False
        End If
        If (SetupGraph.PenChkBx4.Visible = False) Then
            SetupInfoTemp.PenCkBx4 = False
        End If
        If (SetupGraph.PenChkBx5.Visible = False) Then
            SetupInfoTemp.PenCkBx5 = False
        End If
        ' This runs only when FirstTimeFlag2 is 1. Resetting it to 0 first means every visible pen
        ' box, 1 through 6, is checked once, and later calls leave the user's choices alone.
        If (MainStartup.FirstTimeFlag2 = 1) Then
            MainStartup.FirstTimeFlag2 = 0
            'Makes all visible checkboxes checked at start
            If (SetupGraph.PenChkBx1.Visible = True) Then
                SetupGraph.PenChkBx1.Checked = True
            End If
            If (SetupGraph.PenChkBx1.Visible = True) Then
                SetupGraph.PenChkBx1.Checked = True
            End If
            If (SetupGraph.PenChkBx2.Visible = True) Then
                SetupGraph.PenChkBx2.Checked = True
            End If
            If (SetupGraph.PenChkBx3.Visible = True) Then
                SetupGraph.PenChkBx3.Checked = True
            End If
            If (SetupGraph.PenChkBx4.Visible = True) Then
                SetupGraph.PenChkBx4.Checked = True
            End If
            If (SetupGraph.PenChkBx5.Visible = True) Then
                SetupGraph.PenChkBx5.Checked = True
            End If
            If (SetupGraph.PenChkBx6.Visible = True) Then
                SetupGraph.PenChkBx6.Checked = True
            End If
        End If
    End Sub
    Private Sub ConfigureProfileUI()
        ConfigureSingleSetpointStatus()
        ConfigureCurrentProfile()
        ConfigureProfileButtons()
        LoadJoinedProfiles()
        ConfigureAutoReportStatus()
    End Sub
    Private Sub ConfigureSingleSetpointStatus()
        ' SingleSP1 is only ever set to True here, never cleared. It applies when
        ' ZoneLoopComboBox1 is 0 and the channel is from 1 to 8. That range covers the F4 and part
        ' of the MCT4 range but not the PM's 10.
        If SetupInfoTemp.ZoneLoopComboBox1 = 0 And SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
            SingleSP1 = True
        End If


        ' CInt throws if NetworkAddr cannot be converted to an integer. No handler here catches
        ' that.
        CheckSingleSP.Status1(SetupInfoTemp, Me, CInt(SetupInfoTemp.NetworkAddr), Control, ComPort, Profile1, Tolerance)
    End Sub

    Private Sub ConfigureCurrentProfile()
        ' This runs before every branch, so the version labels stay hidden unless the F4 read
        ' below shows them.
        SWVersionLbl.Visible = False
        SWRevisionLbl.Visible = False

        ' F4 is tested before channel 0 here. Any value outside the F4, PM and F4T tests goes to
        ' the MCT4 routine, which has an empty body.
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            ConfigureF4CurrentProfile()
        ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            ConfigurePMCurrentProfile()
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ConfigureF4TCurrentProfile()
        Else
            ConfigureMCT4CurrentProfile()
        End If
    End Sub

    Private Sub ConfigureF4CurrentProfile()
        Try
            ' If either read fails, the fallback values are profile 1 and step 0. The combo box
            ' then selects index 0 and SetF4ProfileNumber still runs.
            Dim currentProfile As Integer = ReadCurrentProfileF4()
            Dim currentStep As Integer = ReadCurrentStepF4()

            If currentProfile = 0 Then
                currentProfile = 1
                ProfileCmBx.SelectedIndex = 0
            Else
                ' The combo index is the profile number minus 1, so profile 3 selects index 2. An
                ' index past the list throws, and the Catch turns that into CommError.
                ProfileCmBx.SelectedIndex = currentProfile - 1
            End If


            ' SetF4ProfileNumber is called only when no step is active. It reads profile and step
            ' again itself before it writes anything.
            If currentStep = 0 Then
                SetF4ProfileNumber(currentProfile)
            End If

            ReadF4SoftwareVersion()
        Catch ex As Exception
            CommError = True
        End Try
    End Sub
    Private Sub ConfigureMCT4CurrentProfile()
    End Sub

    Private Function ReadCurrentProfileF4() As Integer
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4100, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) Then
            Return ComPort.Register(0, 0)
        Else
            CommError = True
        End If
        Return 1 ' Default to profile 1 if the communication is not successful
    End Function

    Private Function ReadCurrentStepF4() As Integer
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4101, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) Then
            Return ComPort.Register(0, 0)
        Else
            CommError = True
        End If
        Return 0 ' Default to step 0 if the communication is not successful
    End Function
    ''' <summary>
    ''' The profile and step are re-read from 4100 and 4101, and the combo box is updated. Only when
    ''' the step is 0 is the profile written back to register 4000. After that, the software number
    ''' and revision are read into labels under the alarm group box.
    ''' </summary>
    Private Sub SetF4ProfileNumber(profileNumber As Integer)
        Dim CurrentProf As Integer = 0
        Dim CurrentStep As Integer = 0

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4100, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            CurrentProf = ComPort.Register(0, 0)
        Else
            ComPort.GetResult(0)
            CommError = True
        End If

        ' A profile of 0 clears the combo selection here, although 1 is still the value written.
        ' ConfigureF4CurrentProfile selects index 0 for that same case.
        If CurrentProf = 0 Then  ' if current profile is 0 then clear the combobox selection
            CurrentProf = 1
            ProfileCmBx.SelectedIndex = -1
        Else ' set the combobox index to the current profile -1
            ProfileCmBx.SelectedIndex = CurrentProf - 1
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4101, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            CurrentStep = ComPort.Register(0, 0)
        Else
            ComPort.GetResult(0)
            CommError = True
        End If

        If CurrentStep = 0 Then

            ' The write is set up first, then the value is placed in register slot 0, and only
            ' after that does UpdateOnce send it. Setting the value after UpdateOnce would send
            ' whatever was already in the slot. A failed write calls GetResult and sets CommError,
            ' and the success branch does nothing.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate0)
            ComPort.Register(0, 0) = CurrentProf
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) = True Then
            Else
                ComPort.GetResult(0)
                CommError = True
            End If
        End If

        SWVersionLbl.Visible = True
        SWRevisionLbl.Visible = True
        ' The number label sits 70 pixels below the alarm group's top and the revision label 90
        ' pixels below it. Both are inset 5 pixels from its left edge.
        SWRevisionLbl.Top = AlarmGrpBx.Top + 90
        SWVersionLbl.Top = AlarmGrpBx.Top + 70
        SWRevisionLbl.Left = AlarmGrpBx.Left + 5
        SWVersionLbl.Left = AlarmGrpBx.Left + 5

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 3, 2, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        Dim addressB As Short = 0
        Dim swRev As Short = 0
        If WaitFor.F4CommOK(ComPort) = True Then
            swRev = ComPort.Register(0, 1)
            addressB = ComPort.Register(0, 0)
            ' The revision register holds hundredths. For example, a raw value of 215 becomes
            ' 2.15, and the F2 format always shows two decimals.
            SWRevisionLbl.Text = "F4 Software Revision: " & (Convert.ToDecimal(swRev.ToString()) / 100).ToString("F2")
            SWVersionLbl.Text = "F4 Software Number: " & addressB.ToString
        Else
            ComPort.GetResult(0)
            CommError = True
        End If
    End Sub
    ''' <summary>
    ''' The layout and text here match the end of SetF4ProfileNumber. This method shows the labels
    ''' only when the read succeeds, so on failure they stay hidden.
    ''' </summary>
    Private Sub ReadF4SoftwareVersion()
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 3, 2, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) Then
            Dim swRev As Short = ComPort.Register(0, 1)
            Dim addressB As Short = ComPort.Register(0, 0)
            SWRevisionLbl.Text = $"F4 Software Revision: {(Convert.ToDecimal(swRev) / 100):F2}"
            SWVersionLbl.Text = $"F4 Software Number: {addressB}"

            SWRevisionLbl.Top = AlarmGrpBx.Top + 90
            SWVersionLbl.Top = AlarmGrpBx.Top + 70
            SWRevisionLbl.Left = AlarmGrpBx.Left + 5
            SWVersionLbl.Left = AlarmGrpBx.Left + 5

            SWVersionLbl.Visible = True
            SWRevisionLbl.Visible = True
        Else
            CommError = True
        End If
    End Sub

    Private Sub ConfigurePMCurrentProfile()
        Try
            ' RuiOffset shifts the profile register from its base of 4344. For example, an offset
            ' of 0 reads register 4344.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4344 + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Dim currentProfile As Integer = ComPort.Register(0, 0)


                If currentProfile = 0 Then
                    currentProfile = 1
                    ProfileCmBx.SelectedIndex = -1
                Else
                    If ProfileCmBx.Items.Count > 0 Then
                        ' The PM index is the profile number - 1, as on the F4, so
                        ' profile 2 selects index 1. An index past the last item throws
                        ' ArgumentOutOfRangeException, which the Catch turns into CommError.
                        ProfileCmBx.SelectedIndex = currentProfile - 1
                    Else
                        ProfileCmBx.SelectedIndex = -1
                    End If
                End If
            Else
                CommError = True
            End If
        Catch ex As Exception
            CommError = True
        End Try
    End Sub
    Private Sub ConfigureF4TCurrentProfile()
        Try
            ' This F4T path reads its current profile from register 16588. The combo box is
            ' indexed by the profile number minus 1 here as well.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16588, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Dim currentProfile As Integer = ComPort.Register(0, 0)

                If currentProfile = 0 Then
                    currentProfile = 1
                    ' A controller with no profile names leaves the list empty, and nothing is selected.
                    If ProfileCmBx.Items.Count > 0 Then ProfileCmBx.SelectedIndex = 0
                Else
                    If ProfileCmBx.Items.Count > 0 Then
                        ' Same number - 1 indexing as the PM path; an out-of-range value ends in
                        ' the Catch with CommError set.
                        ProfileCmBx.SelectedIndex = currentProfile - 1
                    Else
                        ProfileCmBx.SelectedIndex = -1
                    End If
                End If
            Else
                CommError = True
            End If
        Catch ex As Exception
            CommError = True
        End Try
    End Sub

    ''' <summary>
    ''' The buttons follow the text of the status label. Any text other than "Running" or "Paused"
    ''' gives the START state with the pause button hidden.
    ''' </summary>
    Private Sub ConfigureProfileButtons()
        Select Case ProfileStatusValue1.Text
            Case "Running"
                ButtonStartProfile.Text = "STOP"
                ButtonStartProfile.ForeColor = Color.DarkRed
                ButtonPauseProfile.Visible = True
                ButtonPauseProfile.Text = "PAUSE"
            Case "Paused"
                ButtonStartProfile.Text = "STOP"
                ButtonStartProfile.ForeColor = Color.DarkRed
                ButtonPauseProfile.Visible = True
                ButtonPauseProfile.Text = "RESUME"
            Case Else
                ButtonStartProfile.Text = "START"
                ButtonStartProfile.ForeColor = Color.ForestGreen
                ButtonPauseProfile.Visible = False
                ButtonPauseProfile.Text = "PAUSE"
        End Select
    End Sub

    ''' <summary>
    ''' Names are added to the existing JoinedProfiles collection without clearing it first. A
    ''' second call would therefore add every name again. If the setup has no array, nothing is
    ''' added.
    ''' </summary>
    Private Sub LoadJoinedProfiles()
        If SetupInfoTemp.JoinedProfiles IsNot Nothing Then
            For i As Integer = 0 To SetupInfoTemp.JoinedProfiles.Length - 1
                JoinedProfiles.Add(SetupInfoTemp.JoinedProfiles(i))
            Next
        End If
    End Sub
    Private Sub ConfigureAutoReportStatus()
        MainStartup.SavePDFFlag = ReportSettingsTemp.ReportCkBx
    End Sub
    ''' <summary>
    ''' BackupPath is set before the log interval is configured. ArrayTimer is enabled before the
    ''' log status is shown.
    ''' </summary>
    Private Sub ConfigureDataLogging()
        ConfigureSetpointVisibility()
        ConfigureRateLabels()
        BackupPath = DataLogSettingsTemp.BackUpFile
        ConfigureDataLogInterval()
        ArrayTimer.Enabled = True
        ConfigureDataLogStatus()
    End Sub
    Private Sub ConfigureSetpointVisibility()
        ' "Profile Status" counts as a live state alongside "Running" and "Paused", so the step
        ' total is read for it too. The setpoint fields are copied only when Zone1Lbl is visible.
        If ProfileStatusValue1.Text = "Running" Or ProfileStatusValue1.Text = "Paused" Or ProfileStatusValue1.Text = "Profile Status" Then
            If Zone1Lbl.Visible = True Then
                CurSPLbl1.Visible = True
                CurSPValue1.Visible = True
                CurSPValue1.Text = CurrentSetpoint1.Text
                SPValue1.Text = TargetSetpoint1.Text
            End If
            ReadTotalStepsInProfile()
        Else
            TotalStepLbl.Text = "--"
        End If
    End Sub
End Class
