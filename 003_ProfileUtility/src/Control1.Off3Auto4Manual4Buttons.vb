' Three button handlers change control loops 3 and 4 between Off, Auto and Manual. Each handler
' stamps the form through SelectForm.Used and may re-authenticate through Login1. It then writes a
' mode code to one register over ComPort channel 0, waits for the transfer, and reads the loop's
' active-mode register back. The label is set from the code the device reports, not the code that
' was sent, and that label decides the audit entry and the MQTT publish. The handlers share
' ControlMain.CommError, Register(0, 0) as a one-word buffer, and TempControlMode.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports AxMBAXPLib
Imports MBAXPLib
Imports Nancy.Session
Imports Profile.Utility.My

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    Private Async Sub OffBtn3_Click(sender As Object, e As EventArgs) Handles OffBtn3.Click
        Try
            Dim userButton As String = Text
            ' Text is written back from userButton after this call, so if Used takes the string
            ' ByRef, whatever it stores there becomes the form caption.
            SelectForm.Used(userButton, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22,
                            FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database,
                            ReportSettingsTemp, Tolerance, PidSets)
            Text = userButton
            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
            ' VB gives And higher precedence than Or, so this reads (OK And LoginFlag) Or
            ' re-authentication off. With re-authentication off the change always goes ahead.
            ' Neither operator short-circuits, so every operand is evaluated.
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The label text before the change is kept so the audit entry can record the old
                ' mode beside the new one.
                TempControlMode = CMode3Label.Text
                ' The write request is defined first. Its value goes into Register(0, 0)
                ' afterwards, and UpdateOnce sends a single transfer with it.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3Addr, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 62 'Off Code
                ComPort.UpdateOnce(0)
                Dim i As Integer = 0
                ' This counts loop passes, not elapsed time, and runs on the UI thread because
                ' nothing is awaited here. Example with TimeoutCount = 100: if IsBusy stays true
                ' for 100 passes, i reaches 100, message 73 is shown and CommError is set, which
                ' also ends the loop. If CommError was already True on entry, the loop is skipped
                ' and i stays 0.
                Do While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                    i = i + 1
                    If (i = MainStartup.TimeoutCount) Then
                        MessageBox.Show("73-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                ' Any wait that ends early clears CommError, including a skipped wait, because
                ' then i = 0. A timeout leaves the flag set for the next request.
                If i < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' Zero is treated as success. On any other result the label keeps its previous
                ' text, no audit entry is written, and the MQTT block below still tests that old
                ' text.
                If ComPort.GetResult(0) = 0 Then 'Check communications
                    ' The read reuses buffer 0, so Register(0, 0) now holds the mode the device
                    ' reports at Mode3ActiveAddr instead of the 62 just written.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3ActiveAddr, 1,
                                                 MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    Dim r As Integer = 0
                    Do While ComPort.IsBusy(0) And r < MainStartup.TimeoutCount And ControlMain.CommError = False
                        r = r + 1
                        If (r = MainStartup.TimeoutCount) Then
                            MessageBox.Show("74-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If r < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' The codes map as 10 Auto, 54 Manual and 62 Off. Any other value shows
                    ' "Error", which then matches none of the MQTT conditions.
                    Select Case ComPort.Register(0, 0)
                        Case 10
                            CMode3Label.Text = "Auto"
                        Case 54
                            CMode3Label.Text = "Manual"
                        Case 62
                            CMode3Label.Text = "Off"
                            ' Only the Off result moves the PID 3 setpoint series to the secondary
                            ' Y axis before Check.RightAxis runs with the setup and main form.
                            ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                            Check.RightAxis(SetupInfoTemp, ControlMain)
                        Case Else
                            CMode3Label.Text = "Error"
                    End Select
                    'Audit Trail
                    If (MainStartup.Menus.AuditEnableCkBx = True) Then _
                        AddAudit.Controller(ControlMain, TempControlMode, CMode3Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                End If
                ' Login1 is disposed in both branches whether or not the login dialog was shown.
                Login1.Dispose()

                'MQTT code
                If MainStartup.mqClient IsNot Nothing AndAlso CMode3Label.Text = "Off" Then
                    If MainStartup.mqClient.IsConnected Then

                        Dim msg = "Off"
                        ' The topic embeds the controller number, e.g. F4tNumber 2 gives
                        ' "F4T/C2/CMode3".
                        Dim ssTop = "F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/CMode3"
                        ' Retained at QoS 1, so the broker keeps the latest mode for subscribers
                        ' that connect later and delivers it at least once.
                        Dim appMsg = New MQTTnet.MqttApplicationMessageBuilder() _
                           .WithTopic(ssTop) _
                           .WithPayload(msg) _
                           .WithAtLeastOnceQoS _
                           .WithRetainFlag(True) _
                           .Build
                        ' This is the only awaited step. A publish failure surfaces in the Catch
                        ' below as a message box.
                        Await MainStartup.mqClient.PublishAsync(appMsg)

                    End If
                End If
            Else
                ' This is reached only when re-authentication is on and the dialog did not return
                ' OK with LoginFlag set.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Exceptions are shown and swallowed, so CommError and the label keep whatever state
            ' they had reached.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Async Sub Auto4Btn_Click(sender As Object, e As EventArgs) Handles Auto4Btn.Click
        Try
            Dim userButton As String = Text
            SelectForm.Used(userButton, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22,
                            FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database,
                            ReportSettingsTemp, Tolerance, PidSets)
            Text = userButton
            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempControlMode = CMode4Label.Text
                ' The power and closed-loop setpoint controls are swapped before the device
                ' confirms. They stay swapped even if the write or read-back fails.
                PowerSP4.Visible = False
                ClosedLoopSP4.Visible = True
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4Addr, MainStartup.UpdateRate0)
                ' Code 10 requests Auto. It is the same code the read-back maps to "Auto" below.
                ComPort.Register(0, 0) = 10 'Auto code
                ComPort.UpdateOnce(0)
                Dim i As Integer = 0
                Do While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                    i = i + 1
                    If (i = MainStartup.TimeoutCount) Then
                        ' The number at the start of each timeout message is unique to its wait
                        ' loop, so 75 marks the loop-4 Auto write and 76 its read-back.
                        MessageBox.Show("75-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                If i < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' As with loop 3, a nonzero result skips the read-back, the label update and the
                ' audit entry.
                If ComPort.GetResult(0) = 0 Then 'Check communications
                    ' Mode4ActiveAddr is read here, not Mode4Addr, so the label reflects the mode
                    ' the device accepted.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4ActiveAddr, 1,
                                                 MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    Dim r As Integer = 0
                    Do While ComPort.IsBusy(0) And r < MainStartup.TimeoutCount And ControlMain.CommError = False
                        r = r + 1
                        If (r = MainStartup.TimeoutCount) Then
                            MessageBox.Show("76-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If r < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    Select Case ComPort.Register(0, 0)
                        Case 10
                            CMode4Label.Text = "Auto"
                            ' For loop 4 the axis move and right-axis check happen on Auto. For
                            ' loop 3 they happen on Off.
                            ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                            Check.RightAxis(SetupInfoTemp, ControlMain)
                        Case 54
                            CMode4Label.Text = "Manual"
                        Case 62
                            CMode4Label.Text = "Off"
                        Case Else
                            CMode4Label.Text = "Error"
                    End Select
                    'Audit Trail
                    If (MainStartup.Menus.AuditEnableCkBx = True) Then _
                        AddAudit.Controller(ControlMain, TempControlMode, CMode4Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                End If
                Login1.Dispose()

                'MQTT code
                If MainStartup.mqClient IsNot Nothing AndAlso CMode4Label.Text = "Auto" Then
                    If MainStartup.mqClient.IsConnected Then

                        Dim msg = "Auto"
                        ' Both loop-4 handlers share the CMode4 topic, so their retained messages
                        ' overwrite each other at the broker.
                        Dim ssTop = "F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/CMode4"
                        Dim appMsg = New MQTTnet.MqttApplicationMessageBuilder() _
                           .WithTopic(ssTop) _
                           .WithPayload(msg) _
                           .WithAtLeastOnceQoS _
                           .WithRetainFlag(True) _
                           .Build
                        Await MainStartup.mqClient.PublishAsync(appMsg)

                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Async Sub Manual4Btn_Click(sender As Object, e As EventArgs) Handles Manual4Btn.Click
        Try
            Dim userButton As String = Text
            SelectForm.Used(userButton, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22,
                            FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database,
                            ReportSettingsTemp, Tolerance, PidSets)
            Text = userButton
            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempControlMode = CMode4Label.Text
                ' This is the mirror of Auto. The manual power setpoint is shown and the
                ' closed-loop setpoint hidden before the device answers.
                PowerSP4.Visible = True
                ClosedLoopSP4.Visible = False
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4Addr, MainStartup.UpdateRate0)
                ' Code 54 requests Manual and matches the "Manual" case of the read-back.
                ComPort.Register(0, 0) = 54 'Manual Code
                ComPort.UpdateOnce(0)
                Dim i As Integer = 0
                Do While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                    i = i + 1
                    If (i = MainStartup.TimeoutCount) Then
                        MessageBox.Show("77-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                If i < MainStartup.TimeoutCount Then ControlMain.CommError = False
                If ComPort.GetResult(0) = 0 Then 'Check communications
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4ActiveAddr, 1,
                                                 MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    Dim r As Integer = 0
                    ' The r counter and messages 77/78 behave the same way as the write wait:
                    ' timeout sets CommError, and an early exit clears it at the next line.
                    Do While ComPort.IsBusy(0) And r < MainStartup.TimeoutCount And ControlMain.CommError = False
                        r = r + 1
                        If (r = MainStartup.TimeoutCount) Then
                            MessageBox.Show("78-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If r < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    Select Case ComPort.Register(0, 0)
                        Case 10
                            CMode4Label.Text = "Auto"
                        Case 54
                            CMode4Label.Text = "Manual"
                            ' On Manual, this handler enables the secondary axis directly and
                            ' shows RAutoScaleLbl instead of calling Check.RightAxis.
                            ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = AxisType.Secondary
                            ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                            ControlMain.RAutoScaleLbl.Visible = True
                        Case 62
                            CMode4Label.Text = "Off"
                        Case Else
                            CMode4Label.Text = "Error"
                    End Select
                    'Audit Trail
                    If (MainStartup.Menus.AuditEnableCkBx = True) Then _
                        AddAudit.Controller(ControlMain, TempControlMode, CMode4Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                End If
                Login1.Dispose()

                'MQTT code
                If MainStartup.mqClient IsNot Nothing AndAlso CMode4Label.Text = "Manual" Then
                    If MainStartup.mqClient.IsConnected Then

                        ' The payload is the short form "Man", while the label and audit use
                        ' "Manual".
                        Dim msg = "Man"
                        Dim ssTop = "F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/CMode4"
                        Dim appMsg = New MQTTnet.MqttApplicationMessageBuilder() _
                           .WithTopic(ssTop) _
                           .WithPayload(msg) _
                           .WithAtLeastOnceQoS _
                           .WithRetainFlag(True) _
                           .Build
                        Await MainStartup.mqClient.PublishAsync(appMsg)

                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                ' The refused attempt sends nothing to the device and leaves the label unchanged.
                ' It also leaves the setpoint controls untouched, because they are only toggled
                ' inside the accepted branch.
                Login1.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
