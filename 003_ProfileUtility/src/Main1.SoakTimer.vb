Partial Public Class Main1

    ''' <summary>
    ''' This station's soak timer window; it stays while the panel lives, so its parts keep counting.
    ''' </summary>
    Private SoakTimerWindow As MainForm

    ''' <summary>
    ''' Opens this station's soak timer window ("ControlMain7" shows "Soak Timer 7"). The oven
    ''' controller takes the saved soak timer setup when it is first made, and SecondTimer feeds it
    ''' the monitored process value.
    ''' </summary>
    Private Sub AddSoakTimerMenuItem_Click(sender As Object, e As EventArgs) Handles AddSoakTimerMenuItem.Click
        SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If ovenController Is Nothing Then
            ovenController = New OvenController()
            Dim Value As Double
            If Double.TryParse(CStr(SetupInfoTemp.MonitorTempSP), Value) Then ovenController.TemperatureSetpoint = Value
            If Double.TryParse(CStr(SetupInfoTemp.MonitorDev), Value) Then ovenController.TemperatureDeviation = Value
            ovenController.AlarmEnabled = SetupInfoTemp.MonitorAudible
        End If
        If SoakTimerWindow Is Nothing OrElse SoakTimerWindow.IsDisposed Then
            SoakTimerWindow = New MainForm(ovenController, SetupInfoTemp)
            SoakTimerWindow.Text = "Soak Timer " & Me.Name.Replace("ControlMain", "")
        End If
        SecondTimer.Start()
        SoakTimerWindow.Show()
        SoakTimerWindow.Activate()
    End Sub

End Class
