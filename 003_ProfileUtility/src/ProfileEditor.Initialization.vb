' Builds the ProfileEditor form's starting state when it loads: scaling, a working profile table,
' default field values, controller-specific layout, event output labels and wait conditions. The
' Load handler runs these steps in a fixed order because later steps read state set by earlier
' ones. The offline or online setup fills ControlMain, SetupInfoTemp and OffLineEditorFlag. Those
' values then decide which UI state, controller branch and event or wait configuration apply.
' SetupInfoTemp.F4ChannelNumber picks the controller branch: 0 selects the F4T setup, 1 to 3 the
' F4 setup, and any other value the PM setup.
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents CalendarStartBtn As System.Windows.Forms.Button
    Friend WithEvents RefreshBtn As System.Windows.Forms.Button
    Friend WithEvents F4TPanel As System.Windows.Forms.Panel
    Friend WithEvents ProfileLstBx As System.Windows.Forms.ListBox

#Region "Form Event Handler Methods"

    ''' <summary>
    ''' Order matters: InitializeTemporaryProfile must run before InitializeDefaultValues, because
    ''' InitializeUIState reads OffLineEditorFlag and the step list filled there. The controller
    ''' step runs after the defaults, so its combo box changes overwrite the default selections.
    ''' </summary>
    Private Sub ProfileEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Initialize core components
            InitializeScaling()
            InitializeTemporaryProfile()
            InitializeDateTime()
            InitializeDefaultValues()

            ' Setup controller-specific configurations
            InitializeControllerSpecificSettings()
            InitializeEventOutputs()
            InitializeWaitConditions()
            InitializeProfileList()
        Catch ex As Exception
            ' An exception in any step skips every step after it and shows the message in a box
            ' titled with the form's Text, so the form can open partly configured.
            System.Windows.Forms.MessageBox.Show(ex.Message, Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Initialization - Setup"

    Private Sub InitializeScaling()
        ' When the OS version is 6.1 or MainStartup.Menus.DisplayScale is True, the form keeps its
        ' designed size and fonts.
        Dim osVersion As Version = Environment.OSVersion.Version

        ' Skip scaling for Windows 7 (6.1) or when display scaling is set
        If (osVersion.Major = 6 And osVersion.Minor = 1) Or MainStartup.Menus.DisplayScale = True Then
            Return
        End If
        ' The new size multiplies the current size by both the MainStartup axis scale and the font
        ' factor. For example, width 800, widthScale 1.25 and factor 0.75 give CInt(800 * 1.25 *
        ' 0.75) = 750.
        Dim fontSizeScale = CalculateScaleFactor()
        Dim newSize As New Size(width:=CInt(Me.Size.Width * MainStartup.widthScale * fontSizeScale), height:=CInt(Me.Height * MainStartup.heightScale * fontSizeScale))

        ApplyScalingToControls(newSize, fontSizeScale)
    End Sub

    Private Function CalculateScaleFactor() As Single
        ' Returns 1 when the width scale does not enlarge the form; otherwise 1 when TestScale is
        ' exactly 1.5 and 0.75 for any other TestScale.
        If MainStartup.widthScale <= 1 Then Return 1.0F
        If MainStartup.TestScale = 1.5 Then Return 1 Else Return 3 / 4
    End Function

    Private Sub ApplyScalingToControls(ByVal newSize As Size, scaleFactor As Single)
        ' Scale main form
        rs.FindAllControls(Me)
        ' The form's current Width and Height are passed along with newSize, which was computed
        ' before any resizing. Me.Size is only assigned at the end, so every control is scaled
        ' against the same original dimensions.
        rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)

        ' Scale panels
        ScalePanel(F4TPanel, 181, 461)
        ' Each panel and group box is rescaled with its own fixed width and height pair rather
        ' than the form size.
        ScalePanel(Panel1, 181, 461)

        ScaleGroupBox(JumpGrpBx, 214, 170)
        ScaleGroupBox(EndGrpBx, 275, 163)

        ' Scale controls groups
        ScaleGroupBox(ControlGrpBx1, 154, 152)
        ScaleGroupBox(ControlGrpBx2, 154, 152)
        ScaleGroupBox(ControlGrpBx3, 154, 152)
        ScaleGroupBox(ControlGrpBx4, 154, 152)

        ' Scale specialized groups
        ScaleGroupBox(EventOutGrpBx, 393, 162)
        ScaleGroupBox(WaitForGrpBx, 652, 90)
        ScaleGroupBox(AutostartGpBx, 211, 151)
        ScaleGroupBox(TimeGrpBx, 258, 62)

        ' Scale list boxes
        rs.ScaleAllListItems(JoinProfileLstBx, MainStartup.fontScale)

        ' Apply final size
        Me.Size = newSize
    End Sub

    Private Sub ScalePanel(panel As Panel, width As Integer, height As Integer)
        ' FindAllControls runs on the container before each resize call, matching the call order
        ' used for the whole form.
        rs.FindAllControls(panel)
        rs.ResizeAllObjectControls(panel, width, height)
    End Sub

    Private Sub ScaleGroupBox(groupBox As GroupBox, width As Integer, height As Integer)
        rs.FindAllControls(groupBox)
        rs.ResizeAllGroupBoxControls(groupBox, width, height)
    End Sub
    Private Sub InitializeTemporaryProfile()
        ' The ProfileLoading form is shown and hidden at once, so it ends hidden.
        ProfileLoading.Show()
        ProfileLoading.Hide()

        ' Setup control main and port based on edit mode
        If Text = "Profile Editor Main" Then
            SetupOfflineEditor()
        Else
            SetupOnlineEditor()
        End If

        ' Create temporary profile
        TempProfile = GetProfile().Copy()
        Dim NewRow As DataRow = TempProfile.NewRow
        TempProfile.Rows.Add(NewRow)
        ' Offline it is the first step, listed as Create New Profile lists it; InitializeUIState
        ' selects it.
        If OffLineEditorFlag Then StepLstBx.Items.Add("Select Step Type")
        TempProfile.TableName = "ProfileDataTable"
    End Sub

    Private Sub SetupOfflineEditor()
        ' In offline mode the controller objects come from MainStartup's offline instances, and
        ' Profile1 is taken from IProfile1_1.
        ControlMain = MainStartup.ControlMainOffLine
        ControlMain.Name = ("ControlMainOffLine")
        SetupInfoTemp = MainStartup.SetupInfoOffLine
        Profile1 = IProfile1_1
        HideOnlineOnlyControls()
        ' ShowDialog blocks until ProfileEditSelection closes. OffLineEditorFlag is set only
        ' afterwards, so the flag is still unset while that dialog is open.
        ProfileEditSelection.ShowDialog()
        OffLineEditorFlag = True
    End Sub

    Private Sub SetupOnlineEditor()
        ' The online path hands the form's Text, this form and many setup objects to
        ' SelectForm.Used. Later steps then read SetupInfoTemp and ControlMain as they stand after
        ' this call.
        SelectForm.Used(Text, ControlMain, ComPort, _
                    SetupInfoTemp, _
                    Control, _
                    Alarm11, Alarm22, _
                    FileName, _
                    Tune, _
                    DataLogSetup, _
                    Limit, _
                    ViewData, _
                    Profile1, _
                    SetupEdit, _
                    F4SetupEdit, _
                    SoftAlarms, _
                    Me, _
                    SetupGraph, _
                    PMSetupEdit, _
                    DataLogSettingsTemp, _
                    Variables, _
                    Analog, _
                    Database, _
                    ReportSettingsTemp, _
                    Tolerance, _
                    PidSets)
    End Sub

    Private Sub HideOnlineOnlyControls()

        JumpProfileLbl.Visible = False
        JumpProfileTxBx.Visible = False

        F4TPanel.Visible = False
        SendF4Btn.Visible = False
        RefreshBtn.Visible = False
        CalendarStartBtn.Visible = False
        CreateProfileBtn.Visible = False

        ViewProfileBtn.Visible = False

        UpdateProfileBtn.Visible = False
        JoinProfileCkBx.Visible = False
        ProfileSeqLbl.Visible = False
        JoinProfileLstBx.Visible = False
        AddProfileBtn.Visible = False
        RemoveProfileBtn.Visible = False
        InfoLbl.Visible = False
        ' DeleteStepBtn takes the location of the hidden UpdateProfileBtn.
        DeleteStepBtn.Location = UpdateProfileBtn.Location

    End Sub

    Private Sub InitializeDateTime()
        ' A single Date.Now snapshot feeds every field, so the day, year, hour, minute and second
        ' all come from one instant.
        Dim dateTime As Date = Date.Now
        AutoDayTxBx.Text = dateTime.Day.ToString
        AutoYearTxBx.Text = dateTime.Year.ToString
        AutoHourTxBx.Text = dateTime.Hour.ToString
        AutoMinuteTxBx.Text = dateTime.Minute.ToString
        AutoSecondTxBx.Text = dateTime.Second.ToString

        ' SelectedItem is matched against the English day name from DayOfWeek.ToString, for
        ' example "Tuesday".
        DayOfWeekCmboBx.SelectedItem = dateTime.DayOfWeek.ToString
        ' The index is Month minus 1, so January selects item 0 and December item 11. MonthCmboBx
        ' must list the months in that order.
        MonthCmboBx.SelectedIndex = dateTime.Month - 1
    End Sub

    Private Sub InitializeDefaultValues()
        ' Initialize text boxes
        HourTxBx.Text = "0"
        MinTxBx.Text = "0"
        SecTxBx.Text = "0"

        ' Initialize ramp rate values
        RampRate1TxBx.Text = "0"
        RampRate2TxBx.Text = "0"
        RampRate3TxBx.Text = "0"
        RampRate4TxBx.Text = "0"

        ' Initialize setpoint values
        SP1TxBx.Text = "0"
        SP2TxBx.Text = "0"
        SP3TxBx.Text = "0"
        SP4TxBx.Text = "0"

        ' Initialize PID values
        PID1TxBx.Text = "1"
        PID2TxBx.Text = "6"

        ' Initialize wait and guarantee soak values
        WaitValueTxBx1.Text = "0"
        WaitValueTxBx2.Text = "0"
        WaitValueTxBx3.Text = "0"
        WaitValueTxBx4.Text = "0"

        GSDevTxBx1.Text = "0"
        GSDevTxBx2.Text = "0"
        GSDevTxBx3.Text = "0"
        GSDevTxBx4.Text = "0"

        ' Initialize UI state
        InitializeUIState()

        ' Initialize combo boxes
        InitializeComboBoxDefaults()
    End Sub
    Private Sub InitializeUIState()
        ' Hide progress bar and various sections initially
        ProfileProgressBar1.Visible = False
        JumpGrpBx.Visible = False
        EndGrpBx.Visible = False
        TimeGrpBx.Visible = False

        ' Hide control groups
        ControlGrpBx1.Visible = False
        ControlGrpBx2.Visible = False
        ControlGrpBx3.Visible = False
        ControlGrpBx4.Visible = False

        ' Hide output groups
        EventOutGrpBx.Visible = False
        RampRatelbl1.Visible = False
        RampRate1TxBx.Visible = False

        ' Hide wait condition group
        WaitForGrpBx.Visible = False

        ' Hide autostart group
        AutostartGpBx.Visible = False

        ' Hide file label
        FileLbl.Visible = False

        ' Show update button for non-offline editors
        If Not OffLineEditorFlag Then
            ' Offline the button stays hidden, as HideOnlineOnlyControls left it.
            UpdateProfileBtn.Visible = True
        End If

        ' Select first step in list if available
        If StepLstBx.Items.Count > 0 Then
            StepLstBx.SelectedIndex = 0
        End If
    End Sub
    Private Sub InitializeComboBoxDefaults()
        ' Wait condition combo boxes
        SetComboBoxDefault(WaitCondCmboBx1, 0)
        SetComboBoxDefault(WaitCondCmboBx2, 0)
        SetComboBoxDefault(WaitCondCmboBx3, 0)
        SetComboBoxDefault(WaitCondCmboBx4, 0)

        ' Event combo boxes
        SetComboBoxDefault(EventCmboBx1, 0)
        SetComboBoxDefault(EventCmboBx2, 0)
        SetComboBoxDefault(EventCmboBx3, 0)
        SetComboBoxDefault(EventCmboBx4, 0)
        SetComboBoxDefault(EventCmboBx5, 0)
        SetComboBoxDefault(EventCmboBx6, 0)
        SetComboBoxDefault(EventCmboBx7, 0)
        SetComboBoxDefault(EventCmboBx8, 0)

        ' Guarantee soak combo boxes
        SetComboBoxDefault(GuarSoak1CmboBx, 0)
        SetComboBoxDefault(GuarSoak2CmboBx, 0)
        SetComboBoxDefault(GuarSoak3CmboBx, 0)
        SetComboBoxDefault(GuarSoak4CmboBx, 0)
    End Sub
    Private Sub SetComboBoxDefault(comboBox As ComboBox, index As Integer)
        ' Keeps an empty or short combo box unselected instead of throwing. For example, index 0
        ' on a box with no items changes nothing.
        If comboBox.Items.Count > index Then
            comboBox.SelectedIndex = index
        End If
    End Sub

#End Region

#Region "Initialization - Online Setup"

    Private Sub InitializeControllerSpecificSettings()
        ' Channel number 0 selects F4T, 1 to 3 select F4, and 4 or more (or a negative number)
        ' select PM. For example, channel 5 runs ConfigurePMController.
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            ConfigureF4Controller()
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ConfigureF4TController()
        Else
            ConfigurePMController()
        End If

        ' Runs after the branch, so its button text and hour limit apply whichever controller was
        ' configured.
        SetControllerSpecificLabels()
    End Sub
    Private Sub ConfigureF4Controller()
        ' Set basic UI text
        UpdateProfileBtn.Text = "Update Profile" & vbCrLf & "F4 Controller"
        DeleteProfileBtn.Text = "Delete Profile" & vbCrLf & "F4 Controller"
        ProfileLbl.Text = "F4 Profiles"
        SendF4Btn.Text = "Send Profile" & vbCrLf & " to F4"

        ' Hide unavailable controls
        ControlGrpBx3.Visible = False
        ControlGrpBx4.Visible = False

        ' Show F4-specific controls
        ShowF4SpecificControls()

        ' Hide F4T-specific controls
        HideF4TSpecificControls()

        ' Configure combo boxes
        ConfigureF4ComboBoxes()
        ' F4 profile names are limited to 10 characters.
        ProfileNameTxBx.MaxLength = 10
        CalendarStartBtn.Visible = False
        LogDataCkBx.Visible = False


    End Sub

    Private Sub ConfigureF4TController()
        ' Set basic UI text
        UpdateProfileBtn.Text = "Update Profile" & vbCrLf & "F4T Controller"
        DeleteProfileBtn.Text = "Delete Profile" & vbCrLf & "F4T Controller"

        ' Configure cascade control labels
        ConfigureCascadeControlLabels()

        ' Show F4T-specific controls
        ShowF4TSpecificControls()

        ' Hide F4-specific controls
        HideF4SpecificControls()

        ' Configure calendar autostart
        ConfigureCalendarAutostart()

        ' Show profile sequencing controls if not in offline editor
        If Text <> "Profile Editor Main" Then
            ShowProfileSequencingControls()
        End If

        ' Configure step types
        ConfigureF4TStepTypes()

        ' Configure joined profiles
        ConfigureJoinedProfiles()
    End Sub

    Private Sub ConfigurePMController()



        ' Set basic UI text
        UpdateProfileBtn.Text = "Update Profile" & vbCrLf & "PM Controller"
        DeleteProfileBtn.Text = "Delete Profile" & vbCrLf & "PM Controller"
        ProfileLbl.Text = "PM Profiles"
        ' The PM profile name box is read-only and limited to 10 characters.
        ProfileNameTxBx.ReadOnly = True
        ProfileNameTxBx.MaxLength = 10

        ' Hide unavailable controls
        HidePMUnusedControls()

        ' Show PM-specific controls
        ShowPMSpecificControls()

        ' Configure combo boxes
        ConfigurePMComboBoxes()

        ' Configure step types
        ConfigurePMStepTypes()

        ' Setup PM profiles
        SetupPMProfiles()
    End Sub

    Private Sub SetControllerSpecificLabels()
        ' These ranges differ from InitializeControllerSpecificSettings: 1 to 9 get the F4 text
        ' here, so channel 5 gets "Profile to F4" and an hour limit of 2 even though the PM branch
        ' ran. Only 10 and above get the PM text.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            SendF4Btn.Text = "Send/Copy" & vbCrLf & "Profile to F4T"
            ' The hour field allows 3 digits for F4T, 2 for F4 and 4 for PM.
            HourTxBx.MaxLength = 3
            PMProfCmBx.Visible = False
            PMLlb.Visible = False
        ElseIf SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 10 Then
            SendF4Btn.Text = "Send/Copy" & vbCrLf & "Profile to F4"
            HourTxBx.MaxLength = 2
            PMProfCmBx.Visible = False
            PMLlb.Visible = False
        Else
            SendF4Btn.Text = "Send/Copy" & vbCrLf & "Profile to PM"
            HourTxBx.MaxLength = 4
        End If

        ' Set wait and end labels
        SetWaitAndEndLabels()
    End Sub

    Private Sub SetWaitAndEndLabels()
        ' Set wait labels
        WaitLbl1.Text = "Wait For" & vbCrLf & SetupInfoTemp.DigitalInTxBx1
        WaitLbl2.Text = "Wait For" & vbCrLf & SetupInfoTemp.DigitalInTxBx2
        WaitLbl3.Text = "Wait For" & vbCrLf & SetupInfoTemp.DigitalInTxBx3
        WaitLbl4.Text = "Wait For" & vbCrLf & SetupInfoTemp.DigitalInTxBx4

        ' Set end labels
        EndLbl1.Text = "End Action" & vbCrLf & SetupInfoTemp.PV1Name
        EndLbl2.Text = "End Action" & vbCrLf & SetupInfoTemp.PV2Name
        EndLbl3.Text = "End Action" & vbCrLf & SetupInfoTemp.PV3Name
        EndLbl4.Text = "End Action" & vbCrLf & SetupInfoTemp.PV4Name
    End Sub

    Private Sub ShowF4SpecificControls()
        JumpProfileLbl.Visible = True
        JumpProfileTxBx.Visible = True
        JumpCountLbl.Visible = True
        JumpInfoLbl.Visible = True

        ' Show wait conditions
        SetWaitConditionVisibility(True, True, True, True)
    End Sub

    Private Sub HideF4TSpecificControls()
        ' F4 keeps only the first end action and hides the wait value entry fields, leaving wait
        ' conditions as combo selections only.
        EndCmboBx2.Visible = False
        EndCmboBx3.Visible = False
        EndCmboBx4.Visible = False
        EndLbl2.Visible = False
        EndLbl3.Visible = False
        EndLbl4.Visible = False

        WaitValueLbl1.Visible = False
        WaitValueLbl2.Visible = False
        WaitValueLbl3.Visible = False
        WaitValueLbl4.Visible = False
        WaitValueTxBx1.Visible = False
        WaitValueTxBx2.Visible = False
        WaitValueTxBx3.Visible = False
        WaitValueTxBx4.Visible = False
    End Sub

    Private Sub ConfigureF4ComboBoxes()
        ' Remove unchanged from event combo boxes
        RemoveUnchangedFromEventComboBoxes()

        ' Add F4-specific end actions
        EndCmboBx1.Items.RemoveAt(0)
        EndCmboBx1.Items.Add("All Off")
        EndCmboBx1.Items.Add("Idle")

        ' Remove unsupported step types
        StepTypeCmboBx.Items.RemoveAt(7)
        StepTypeCmboBx.Items.RemoveAt(1)
    End Sub

    Private Sub ShowF4TSpecificControls()
        ' Hides the jump-profile controls for F4T.
        JumpProfileLbl.Visible = False
        JumpProfileTxBx.Visible = False
        JumpInfoLbl.Visible = False
    End Sub

    Private Sub HideF4SpecificControls()
        ' Hide calendar controls
        MonthLbl.Visible = False
        YearLbl.Visible = False
        DayLbl.Visible = False
        RefreshBtn.Visible = False

        AutoYearTxBx.Visible = False
        AutoDayTxBx.Visible = False
        MonthCmboBx.Visible = False
        DayDateCmboBx.Visible = False
        DayDateLbl.Visible = False

        AutoSecondTxBx.Visible = False
        SecondLbl.Visible = False
    End Sub

    Private Sub ConfigureCascadeControlLabels()
        If ControlMain.Cascade1Used Then
            ' When loop 1 uses cascade, a single setpoint titles the group "<CASInnerName1>
            ' Control Loop", otherwise "<PV1Title> Cascade Loop". Loop 2 follows the same rule;
            ' loops 3 and 4 keep their titles.
            ControlGrpBx1.Text = If(ControlMain.SingleSP1,
                               SetupInfoTemp.CASInnerName1 & " Control Loop",
                               ControlMain.PV1Title & " Cascade Loop")
        End If

        If ControlMain.Cascade2Used Then
            ControlGrpBx2.Text = If(ControlMain.SingleSP2,
                               SetupInfoTemp.CASInnerName2 & " Control Loop",
                               ControlMain.PV2Title & " Cascade Loop")
        End If
    End Sub

    Private Sub ConfigureCalendarAutostart()
        AutostartGpBx.Text = "Calendar Start"
        ' The group is hidden here even though its title is set; ShowStepControls shows it in
        ' loops 3 and 4's place. The day-of-week controls are shown for F4T.
        AutostartGpBx.Visible = False ' Initially hidden
        ' Aligned with the left edge of ControlGrpBx3, so the calendar group sits where control
        ' loop 3 would be.
        AutostartGpBx.Left = ControlGrpBx3.Left
        DOWLbl.Visible = True
        DayOfWeekCmboBx.Visible = True

        ' Configure day of week options
        DayOfWeekCmboBx.Items.RemoveAt(0)
        DayOfWeekCmboBx.SelectedItem = Date.Now.DayOfWeek.ToString
    End Sub

    Private Sub ShowProfileSequencingControls()
        ' Shows the controls that HideOnlineOnlyControls hides, apart from the jump-profile
        ' controls.
        JoinProfileCkBx.Visible = True
        ProfileSeqLbl.Visible = True
        JoinProfileLstBx.Visible = True
        AddProfileBtn.Visible = True
        RemoveProfileBtn.Visible = True
        InfoLbl.Visible = True
    End Sub

    Private Sub HidePMUnusedControls()
        ' Hide unavailable cascade control groups
        ControlGrpBx3.Visible = False
        ControlGrpBx4.Visible = False
        RefreshBtn.Visible = False

        ' Hide F4-specific end action combo boxes
        EndCmboBx2.Visible = False
        EndCmboBx3.Visible = False
        EndCmboBx4.Visible = False
        EndLbl2.Visible = False
        EndLbl3.Visible = False
        EndLbl4.Visible = False

        ' hide guarentee soak labels and combos
        GSoakLbl1.Visible = False
        GSoakLbl2.Visible = False
        GSoakLbl3.Visible = False
        GSoakLbl4.Visible = False
        GuarSoak1CmboBx.Visible = False
        GuarSoak2CmboBx.Visible = False
        GuarSoak3CmboBx.Visible = False
        GuarSoak4CmboBx.Visible = False

        'hide the send F4 button
        SendF4Btn.Visible = False
        PMProfCmBx.Visible = False
        PMLlb.Visible = False

        'hide the log data checkbox
        LogDataCkBx.Visible = False
        CalendarStartBtn.Visible = False
    End Sub

    Private Sub ShowPMSpecificControls()

        ' Shows the jump-profile controls and CreateProfileBtn for PM, and hides wait conditions 3
        ' and 4, leaving two wait inputs.
        JumpProfileLbl.Visible = True
        JumpProfileTxBx.Visible = True
        JumpInfoLbl.Visible = True
        CreateProfileBtn.Visible = True


        'hide the third and fourth wait condition labels and combo boxes
        WaitLbl3.Visible = False
        WaitLbl4.Visible = False
        WaitCondCmboBx3.Visible = False
        WaitCondCmboBx4.Visible = False

    End Sub

#End Region

#Region "Initialization - Event and Wait Conditions"

    Private Sub InitializeEventOutputs()
        ' OffLineEditorFlag is already set at this point, because SetupOfflineEditor ran earlier
        ' in the Load sequence.
        If OffLineEditorFlag Then
            ConfigureOfflineEventOutputs()
        Else
            ConfigureOnlineEventOutputs()
        End If
    End Sub

    Private Sub ConfigureOfflineEventOutputs()
        ' Offline, the labels get generic numbered captions, and their visibility is left as the
        ' form and InitializeUIState set it.
        EventOutLbl1.Text = "Event Output 1"
        EventOutLbl2.Text = "Event Output 2"
        EventOutLbl3.Text = "Event Output 3"
        EventOutLbl4.Text = "Event Output 4"
        EventOutLbl5.Text = "Event Output 5"
        EventOutLbl6.Text = "Event Output 6"
        EventOutLbl7.Text = "Event Output 7"
        EventOutLbl8.Text = "Event Output 8"
    End Sub

    Private Sub ConfigureOnlineEventOutputs()
        ' Set event output text labels
        EventOutLbl1.Text = SetupInfoTemp.EventText1
        EventOutLbl2.Text = SetupInfoTemp.EventText2
        EventOutLbl3.Text = SetupInfoTemp.EventText3
        EventOutLbl4.Text = SetupInfoTemp.EventText4
        EventOutLbl5.Text = SetupInfoTemp.EventText5
        EventOutLbl6.Text = SetupInfoTemp.EventText6
        EventOutLbl7.Text = SetupInfoTemp.EventText7
        EventOutLbl8.Text = SetupInfoTemp.EventText8

        ' Configure event output visibility based on button status
        ConfigureEventOutputVisibility()
    End Sub

    Private Sub ConfigureEventOutputVisibility()
        ' Each call passes matching numbers, so output N is paired with OutButtonN, EventCmboBxN
        ' and EventOutLblN.
        ConfigureEventOutput(1, SetupInfoTemp.OutButton1, EventCmboBx1, EventOutLbl1)
        ConfigureEventOutput(2, SetupInfoTemp.OutButton2, EventCmboBx2, EventOutLbl2)
        ConfigureEventOutput(3, SetupInfoTemp.OutButton3, EventCmboBx3, EventOutLbl3)
        ConfigureEventOutput(4, SetupInfoTemp.OutButton4, EventCmboBx4, EventOutLbl4)
        ConfigureEventOutput(5, SetupInfoTemp.OutButton5, EventCmboBx5, EventOutLbl5)
        ConfigureEventOutput(6, SetupInfoTemp.OutButton6, EventCmboBx6, EventOutLbl6)
        ConfigureEventOutput(7, SetupInfoTemp.OutButton7, EventCmboBx7, EventOutLbl7)
        ConfigureEventOutput(8, SetupInfoTemp.OutButton8, EventCmboBx8, EventOutLbl8)

        ' Check if any event outputs are visible to show the group box
        CheckEventGroupBoxVisibility()
    End Sub

    Private Sub ConfigureEventOutput(eventNum As Integer, buttonStatus As String, comboBox As ComboBox, label As Label)
        ' An output whose setting is the text "Not Used" hides both its combo and label. Any other
        ' value shows them and sets the label from GetEventText.
        If buttonStatus = "Not Used" Then
            comboBox.Visible = False
            label.Visible = False
        Else
            comboBox.Visible = True
            label.Visible = True
            label.Text = GetEventText(eventNum)
        End If
    End Sub

    Private Function GetEventText(eventNum As Integer) As String
        ' Maps output numbers 1 to 8 to their EventText fields; any other number gives an empty
        ' string.
        Select Case eventNum
            Case 1 : Return SetupInfoTemp.EventText1
            Case 2 : Return SetupInfoTemp.EventText2
            Case 3 : Return SetupInfoTemp.EventText3
            Case 4 : Return SetupInfoTemp.EventText4
            Case 5 : Return SetupInfoTemp.EventText5
            Case 6 : Return SetupInfoTemp.EventText6
            Case 7 : Return SetupInfoTemp.EventText7
            Case 8 : Return SetupInfoTemp.EventText8
            Case Else : Return ""
        End Select
    End Function

    Private Sub CheckEventGroupBoxVisibility()
        ' The group box is shown when at least one of the eight labels reports Visible, and hidden
        ' when none does.
        Dim anyVisible As Boolean = EventOutLbl1.Visible Or EventOutLbl2.Visible Or
                                EventOutLbl3.Visible Or EventOutLbl4.Visible Or
                                EventOutLbl5.Visible Or EventOutLbl6.Visible Or
                                EventOutLbl7.Visible Or EventOutLbl8.Visible

        EventOutGrpBx.Visible = anyVisible
    End Sub

    Private Sub RemoveUnchangedFromEventComboBoxes()
        Dim eventComboBoxes As ComboBox() = {EventCmboBx1, EventCmboBx2, EventCmboBx3, EventCmboBx4,
                                         EventCmboBx5, EventCmboBx6, EventCmboBx7, EventCmboBx8}

        For Each comboBox As ComboBox In eventComboBoxes
            ' Only boxes with more than two items lose the item at index 2. Every box is set to
            ' index 0, so each needs at least one item.
            If comboBox.Items.Count > 2 Then
                comboBox.Items.RemoveAt(2) ' Remove "Unchanged" option
            End If
            comboBox.SelectedIndex = 0 ' Set to first option
        Next
    End Sub

    Private Sub InitializeWaitConditions()
        ' Offline and online use separate wait-condition setups. Each one chooses between F4 and
        ' F4T by channel number.
        If OffLineEditorFlag Then
            ConfigureOfflineWaitConditions()
        Else
            ConfigureOnlineWaitConditions()
        End If
    End Sub

    Private Sub ConfigureOfflineWaitConditions()
        ' For F4 controller (F4ChannelNumber > 0 and < 9)
        If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
            AddF4WaitConditions()
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ' For F4T controller (F4ChannelNumber = 0)
            AddF4TWaitConditions()
        End If
    End Sub

    Private Sub ConfigureOnlineWaitConditions()
        ' For F4 controller (F4ChannelNumber > 0 and < 9)
        If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
            ConfigureF4OnlineWaitConditions()
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ' For F4T controller (F4ChannelNumber = 0)
            ConfigureF4TOnlineWaitConditions()
        End If
    End Sub

#End Region

End Class
