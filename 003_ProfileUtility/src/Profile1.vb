''' <summary>
''' Profile viewer of one controller ("Profile Viewer N", opened as IProfile1_N). ProfileListBx is
''' filled with the controller's profile names ("n:name") when the panel starts and by the profile
''' editor. Choosing a profile gets the controller ready to hand out that profile and sets the panel's
''' read flags; the panel's ArrayTimer then calls GetF4Profile.F4Data, F4TData or PMData, which read
''' one step per call and draw the setpoints of all steps into Chart1 once the end step is read. The
''' active step and its remaining time are copied in by the status polling (StepLbl,
''' StepTimeRemaing). Closing only hides the window, so the list read at start stays in place.
''' </summary>
Public Class Profile1
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile11 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    ''' <summary>
    ''' Set once the window has loaded; the profile editor only edits the list after that.
    ''' </summary>
    Public IsLoaded As Boolean = False

    Private Sub Profile1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile11, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            InitLbl.Visible = (ProfileListBx.SelectedIndex = -1)
            StepLbl.Text = ControlMain.StepNumber.Text
            StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
            StripStatusLbl1.Text = "Active Profile: " & ControlMain.ProfileCmBx.SelectedItem
        Catch
        End Try
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' Starts reading the chosen profile. The number in front of the colon is the 1-based profile
    ''' number. F4T (channel 0): the profile's number from 48002 + 2 * index goes to 18888, which
    ''' makes the step blocks from 19094 (170 registers per step) show that profile. PM (channel 10):
    ''' the step addresses start at 4500 + 1000 * index. F4 (other channels): the profile number
    ''' goes to 4000 and step 1 to 4001. MCT4 (channel 20) has no profile read.
    ''' </summary>
    Private Sub ProfileListBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProfileListBx.SelectedIndexChanged
        If IsLoaded = False Or ProfileListBx.SelectedIndex = -1 Then Exit Sub
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile11, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Dim ProfileIndex As Integer = Integer.Parse(ProfileListBx.SelectedItem.ToString.Split(":"c)(0)) - 1
            If SetupInfoTemp.F4ChannelNumber = 20 Then Exit Sub
            InitLbl.Visible = False
            StatusStripProgressBar.Value = 0
            StatusStripProgressBar.Visible = True
            StripStatusLbl1.Text = "Profile Loading..."
            MainStartup.PauseSerialComPort = True
            ControlMain.ProfileEndCount = 0
            ControlMain.ProfileStepNumber2 = 0
            ControlMain.FillArrayFlag2 = False

            If SetupInfoTemp.F4ChannelNumber = 0 Then
                Dim ProfileNumber As Integer = 0
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 48002 + (ProfileIndex * 2), 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    ProfileNumber = ComPort.Register(0, 0)
                End If
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 18888, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = ProfileNumber
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                End If
                ControlMain.ProfileStepTimeDataAddr = ControlMain.ProfileTimeAddr1
                ControlMain.ProfileStepRateTempAddr = ControlMain.ProfileRateAddr1
                ControlMain.ProfileStepEventAddr = ControlMain.ProfileEventAddr1
                ControlMain.ProfileStepEventAddr2 = ControlMain.ProfileEventAddr2
                ControlMain.ProfileStepNumber = 0
                ControlMain.FillArrayFlag = True
                ControlMain.ShowGraphFlag2 = True
            ElseIf SetupInfoTemp.F4ChannelNumber = 10 Then
                ' The same base addresses ReadProfile.FromPM uses; PMData adds RuiOffset and moves
                ' them on by 100 per step.
                ControlMain.ProfileStepTypeAddr = 4500 + (ProfileIndex * 1000)
                ControlMain.ProfileTarget1SPAddr = 4502 + (ProfileIndex * 1000)
                ControlMain.ProfileTimeAddr = 4504 + (ProfileIndex * 1000)
                ControlMain.ProfileRateAddr = 4510 + (ProfileIndex * 1000)
                ControlMain.ProfileEvent1Addr = 4512 + (ProfileIndex * 1000)
                ControlMain.ProfileWaitProcessAddr = 4520 + (ProfileIndex * 1000)
                ControlMain.ProfileJumpStepAddr = 4522 + (ProfileIndex * 1000)
                ControlMain.ProfileTargetSP2Addr = 4554 + (ProfileIndex * 1000)
                ControlMain.ProfileWaitProcessInstAddr = 4528 + (ProfileIndex * 1000)
                ControlMain.ProfileDayOfWeekAddr = 4580 + (ProfileIndex * 1000)
                ControlMain.ProfileStepNumber = 0
                ControlMain.PMProfileError = False
                ControlMain.FillArrayFlag = True
                ControlMain.ShowGraphFlag3 = True
            Else
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = ProfileIndex + 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                End If
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 1
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                End If
                ControlMain.ProfileStepNumber = 1
                ControlMain.FillArrayFlag = True
                ControlMain.ShowGraphFlag = True
            End If
        Catch
            MainStartup.PauseSerialComPort = False
        End Try
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Hide()
    End Sub

    Private Sub Profile1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
