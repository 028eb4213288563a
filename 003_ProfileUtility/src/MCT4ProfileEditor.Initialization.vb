Partial Public Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds this editor to its unit's setup, panel and port from the title ("Profile Editor N"),
    ''' as ProfileEditor.SetupOnlineEditor does. The offline title has no digits and binds nothing.
    ''' </summary>
    Private Sub SetupInfoTempInit()
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                        Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                        DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
    End Sub

    Private Sub InitializeDefaultValues()
        HourTxBx.Text = "0"
        MinTxBx.Text = "0"
        SecTxBx.Text = "0"
        SP1TxBx.Text = "0"
        SP2TxBx.Text = "0"
        SP3TxBx.Text = "0"
        FinalSPTxBx1.Text = "0"
        FinalSPTxBx2.Text = "0"
        FinalSPTxBx3.Text = "0"
        HoldBackLimTxBx1.Text = "0"
        HoldBackLimTxBx2.Text = "0"
        HoldBackLimTxBx3.Text = "0"
        JumpStepTxBx.Text = "1"
        JumpCntTxBx.Text = "1"
        ProfileProgressBar1.Visible = False
        FileLbl.Visible = False
        For Each comboBox As ComboBox In New ComboBox() {EventCmboBx1, EventCmboBx2, EventCmboBx3, EventCmboBx4, EventCmboBx5, EventCmboBx6, EventCmboBx7, EventCmboBx8, EventCmboBx9, RampUnitCmBx, DwellUnitCmBx}
            If comboBox.Items.Count > 0 Then comboBox.SelectedIndex = 0
        Next
    End Sub

    Private Sub InitializeControllerSpecificSettings()
        UpdateProfileBtn.Text = "Update Profile" & vbCrLf & "MCT4 Controller"
        If SetupInfoTemp Is Nothing Then Exit Sub
        ' The loop names head the setpoint boxes of the three MCT4 loops.
        SP1Lbl.Text = SetupInfoTemp.PV1Name
        SP2Lbl.Text = SetupInfoTemp.PV2Name
        SP3Lbl.Text = SetupInfoTemp.PV3Name
    End Sub

    ''' <summary>
    ''' Event labels come from the setup online and are numbered offline; an output marked "Not
    ''' Used" is hidden, as in ProfileEditor.
    ''' </summary>
    Private Sub InitializeEventOutputs()
        Dim Labels() As Label = {EventOutLbl1, EventOutLbl2, EventOutLbl3, EventOutLbl4, EventOutLbl5, EventOutLbl6, EventOutLbl7, EventOutLbl8, EventOutLbl9}
        Dim Combos() As ComboBox = {EventCmboBx1, EventCmboBx2, EventCmboBx3, EventCmboBx4, EventCmboBx5, EventCmboBx6, EventCmboBx7, EventCmboBx8, EventCmboBx9}
        For i As Integer = 0 To 8
            Labels(i).Text = "Event Output " & (i + 1).ToString
        Next
        If OffLineEditorFlag Or SetupInfoTemp Is Nothing Then Exit Sub
        Dim Texts() As String = {SetupInfoTemp.EventText1, SetupInfoTemp.EventText2, SetupInfoTemp.EventText3, SetupInfoTemp.EventText4, SetupInfoTemp.EventText5, SetupInfoTemp.EventText6, SetupInfoTemp.EventText7, SetupInfoTemp.EventText8}
        Dim Buttons() As String = {SetupInfoTemp.OutButton1, SetupInfoTemp.OutButton2, SetupInfoTemp.OutButton3, SetupInfoTemp.OutButton4, SetupInfoTemp.OutButton5, SetupInfoTemp.OutButton6, SetupInfoTemp.OutButton7, SetupInfoTemp.OutButton8}
        For i As Integer = 0 To 7
            Labels(i).Visible = Buttons(i) <> "Not Used"
            Combos(i).Visible = Buttons(i) <> "Not Used"
            If Labels(i).Visible Then Labels(i).Text = Texts(i)
        Next
    End Sub

    ''' <summary>
    ''' The MCT4 waits through its hold-back settings: each loop starts with hold-back off.
    ''' </summary>
    Private Sub InitializeWaitConditions()
        For Each comboBox As ComboBox In New ComboBox() {HoldBackCmBx1, HoldBackCmBx2, HoldBackCmBx3}
            If comboBox.Items.Count > 0 Then comboBox.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>
    ''' Lists the steps of TempProfile in StepLstBx, one entry per row, so a list index is a row
    ''' index.
    ''' </summary>
    Private Sub InitializeProfileList()
        StepLstBx.Items.Clear()
        For Each Row As DataRow In TempProfile.Rows
            StepLstBx.Items.Add(If(Row.IsNull("StepType"), "Select Step Type", Row("StepType").ToString))
        Next
    End Sub

    Private Sub FinalizeInitialization()
        If StepLstBx.Items.Count > 0 Then
            StepLstBx.SelectedIndex = 0
        End If
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' The profile table: ProfileEditor's columns, a ninth event output, and the MCT4 hold-back,
    ''' final setpoint and ramp/dwell unit columns.
    ''' </summary>
    Private Function GetProfile() As DataTable
        Dim tblProfile As New DataTable()
        For Each Name As String In {"ProfileName", "Password", "LogData", "StepType", "WaitCond1", "WaitCond2", "WaitCond3", "WaitCond4",
                                    "GuarSoakEnab1", "GuarSoakEnab2", "GuarSoakEnab3", "GuarSoakEnab4", "EventOut1", "EventOut2", "EventOut3", "EventOut4",
                                    "EventOut5", "EventOut6", "EventOut7", "EventOut8", "EventOut9", "EndStep1", "EndStep2", "EndStep3", "EndStep4",
                                    "WaitAnlg1", "WaitAnlg2", "WaitAnlg3", "WaitEvent1", "WaitEvent2", "WaitEvent3", "WaitEvent4", "AutoStart",
                                    "AutoStartDAY", "AutoStartMONTH", "AutoStartYEAR", "AutoStartDOW", "HoldBack1", "HoldBack2", "HoldBack3", "RampUnits", "DwellUnits"}
            tblProfile.Columns.Add(New DataColumn(Name, GetType(String)))
        Next
        For Each Name As String In {"GuarSoakDev1", "GuarSoakDev2", "GuarSoakDev3", "GuarSoakDev4", "Rate1", "Rate2", "Rate3", "Rate4",
                                    "TargetSP1", "TargetSP2", "TargetSP3", "TargetSP4", "WaitValue1", "WaitValue2", "WaitValue3", "WaitValue4",
                                    "HoldBackLimitLoop1", "HoldBackLimitLoop2", "HoldBackLimitLoop3", "FinalSP1", "FinalSP2", "FinalSP3"}
            tblProfile.Columns.Add(New DataColumn(Name, GetType(Double)))
        Next
        For Each Name As String In {"Hours", "Minutes", "Seconds", "JumpStep", "JumpCount", "Ch1PIDSet", "Ch2PIDSet", "EndF4SP1", "EndF4SP2",
                                    "SoakHR", "SoakMIN", "SoakSEC", "WaitAnlgValue1", "WaitAnlgValue2", "WaitAnlgValue3", "AutoStartHR",
                                    "AutoStartMIN", "AutoStartSEC", "JumpProfile", "InstHR", "InstMIN", "InstSEC"}
            tblProfile.Columns.Add(New DataColumn(Name, GetType(Integer)))
        Next
        Return tblProfile
    End Function

End Class
