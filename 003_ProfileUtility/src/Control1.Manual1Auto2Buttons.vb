' Two button handlers switch controller loop 1 to Manual and loop 2 to Auto through the ComPort
' Modbus control. Each handler asks for a fresh login when re-authentication is on, writes the
' mode register, polls until the port is idle, and then reads the register back. Only a read-back
' decides the label text, the chart axis change and the audit entry. A retained MQTT message is
' published after a confirmed change. Channel 20 uses a different path that writes a bit pattern
' to register 9 and skips the read-back. Both handlers share ControlMain.CommError,
' TempControlMode and the Login1 dialog.
Imports AxMBAXPLib
Imports MBAXPLib
Imports Nancy.TinyIoc
Imports MQTTnet
Imports MQTTnet.Client
Imports System.Drawing.Printing
Imports MQTTnet.Client.Disconnecting
Imports MQTTnet.Client.Options
Imports System.Runtime.CompilerServices
Imports PdfSharp.Pdf.Filters
Imports System.Windows.Forms.DataVisualization.Charting



Partial Public Class Control1
    Inherits System.Windows.Forms.Form

#Region "Form Control"
    ''' <summary>
    ''' Sets loop 1 to Manual. On success the power setpoint control is shown in place of the
    ''' closed-loop one. Any exception, including a failed MQTT publish awaited below, is caught and
    ''' shown in a message box.
    ''' </summary>
    Private Async Sub Manual1Btn_Click(sender As Object, e As EventArgs) Handles Manual1Btn.Click
        Try

            ' Runs first with this form and the shared objects, before the login check, so it runs
            ' even when the change is later refused.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Login1 is shown only when re-authentication is on. Otherwise the check below passes
            ' on the second operand alone.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If


            ' The change goes ahead when the dialog returned OK and LoginFlag is set, or when
            ' re-authentication is off. With And/Or both sides are evaluated, so
            ' Login1.DialogResult is read even when the dialog was not shown.
            If ((Login1.DialogResult = DialogResult.OK) And MainStartup.LoginFlag) Or (MainStartup.Menus.ReAuthenticationCkBx = False) Then
                ' Keeps the old label text so the audit entry can record the old mode and the new
                ' one.
                TempControlMode = Cmode1Label.Text
                ' Channel 20 counts as confirmed at once because its path has no read-back. For
                ' any other channel only a Manual read-back sets this flag.
                Dim modeConfirmed As Boolean = (SetupInfoTemp.F4ChannelNumber = 20)
                ' The setpoint controls are swapped before any write, so they change even if the
                ' write fails.
                PowerSP1.Visible = True
                ClosedLoopSP1.Visible = False
                If SetupInfoTemp.F4ChannelNumber <> 20 Then
                    ' Queues a one-register write to the loop 1 mode address, shifted by
                    ' RuiOffset, on request slot 0.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = 54 'Mode 1 = Manual

                    ComPort.UpdateOnce(0)

                    ' Counts loop passes, not time, up to TimeoutCount. It stops early once the
                    ' port is idle or CommError is set. When CommError is already set on entry the
                    ' loop does not run, i stays 0, and the check below clears the flag.
                    Dim i As Integer = 0
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                        i = i + 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("61-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' Any exit before the limit, idle port or not, resets CommError so later
                    ' requests are not blocked.
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' A failed write skips the read-back, the label update and the audit entry.
                    ' The MQTT publish below is skipped too.
                    If ComPort.GetResult(0) = 0 Then
                        ' Reads back the same address that was written, so the label shows what
                        ' the device holds, not what was sent.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1Addr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)

                        Dim m As Integer = 0
                        While ComPort.IsBusy(0) And m < MainStartup.TimeoutCount And ControlMain.CommError = False
                            m = m + 1
                            If m = MainStartup.TimeoutCount Then
                                MessageBox.Show("62-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If m < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        ' The register codes map as 10 Auto, 54 Manual and 62 Off; any other value
                        ' is shown as Error.
                        Select Case (ComPort.Register(0, 0))
                            Case 10
                                Cmode1Label.Text = "Auto"
                            Case 54
                                Cmode1Label.Text = "Manual"
                                modeConfirmed = True
                                'Chart 
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = AxisType.Secondary
                                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                                ControlMain.RAutoScaleLbl.Visible = True

                            Case 62
                                Cmode1Label.Text = "Off"
                            Case Else
                                Cmode1Label.Text = "Error"
                        End Select
                        ' The audit gets the old and new label text. A read-back of Error is
                        ' logged as Error.
                        If MainStartup.Menus.AuditEnableCkBx = True Then
                            AddAudit.Controller(ControlMain, TempControlMode, Cmode1Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                        End If
                    End If
                Else

                    ' Channel 20 writes register 9 instead of the mode address, with no busy wait,
                    ' result check or read-back.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)
                    ' Each case sends ManualStatus with bit 0 set: 0 or 1 gives 1, 2 or 3 gives 3,
                    ' 6 or 7 gives 7. A value outside 0 to 7 matches no case, and Register(0, 0)
                    ' keeps its previous content.
                    Select Case (ControlMain.ManualStatus)
                        Case 0
                            ComPort.Register(0, 0) = 1            ' Command Value In Manual 1 Command or Close
                        Case 1
                            ComPort.Register(0, 0) = 1            ' Command value in Manual 1 Close
                        Case 2
                            ComPort.Register(0, 0) = 3            ' Command value in Manual 2 Close
                        Case 3
                            ComPort.Register(0, 0) = 3            ' Command value in Manual 2 Close
                        Case 4
                            ComPort.Register(0, 0) = 5            ' Command Value In Manual 4 Close
                        Case 5
                            ComPort.Register(0, 0) = 5            ' Command value in Manual Close if Auto Off
                        Case 6
                            ComPort.Register(0, 0) = 7            ' Command Value In Manual 5 Open + Close
                        Case 7
                            ComPort.Register(0, 0) = 7            ' Command Value In Manual 5 Open + Close
                    End Select
                End If
                ' Runs on both paths. On channel 20 it is the only call that sends the queued
                ' write.
                ComPort.UpdateOnce(0)
                Login1.Dispose()
                ' Skipped when there is no client or the mode was not confirmed. A failed or
                ' unexpected read-back therefore publishes nothing.
                If MainStartup.mqClient IsNot Nothing AndAlso modeConfirmed Then
                    If MainStartup.mqClient.IsConnected Then

                        Dim strPayload As String
                        Dim strTopic As String
                        strPayload = "Man"
                        ' With F4tNumber 3 the topic is "F4T/C3/CMode1".
                        strTopic = "F4T/C" & SetupInfoTemp.F4tNumber.ToString & "/CMode1"
                        ' The retain flag makes the broker hand this last mode to clients that
                        ' subscribe later. At-least-once delivery means a subscriber may see it
                        ' more than once.
                        Dim appMsg = New MqttApplicationMessageBuilder() _
                                        .WithTopic(strTopic) _
                                        .WithPayload(strPayload) _
                                        .WithAtLeastOnceQoS _
                                        .WithRetainFlag(True) _
                                        .Build

                        ' The payload is always "Man", sent only when the read-back showed Manual
                        ' or on channel 20. Nothing is queued if the client is not connected.
                        Await MainStartup.mqClient.PublishAsync(appMsg)
                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception

            ' Only the message text is shown. The stack and the type of the exception are dropped.
            Dim message As String = ex.Message
            MessageBox.Show(message)
        End Try
    End Sub
    'Control Mode 2
    Private Async Sub Auto2Btn_Click(sender As Object, e As EventArgs) Handles Auto2Btn.Click
        ' Mirrors the Manual1 handler for loop 2, but asks for Auto and shows the closed-loop
        ' setpoint control instead of the power one.
        Try

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If


            ' This uses the same login rule as loop 1, including the read of DialogResult when no
            ' dialog was shown.
            If ((Login1.DialogResult = DialogResult.OK) And MainStartup.LoginFlag) Or (MainStartup.Menus.ReAuthenticationCkBx = False) Then
                TempControlMode = Cmode2Label.Text
                Dim modeConfirmed As Boolean = (SetupInfoTemp.F4ChannelNumber = 20)
                ' The controls are swapped before the write, as for loop 1, whatever the outcome.
                PowerSP2.Visible = False
                ClosedLoopSP2.Visible = True

                If SetupInfoTemp.F4ChannelNumber <> 20 Then
                    ' The write uses Mode2Addr, but the read-back below uses Mode2ActiveAddr, so
                    ' the confirmation comes from a different register than the one written.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode2Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)

                    ComPort.Register(0, 0) = 10 'Mode 2 = Auto 

                    ComPort.UpdateOnce(0)

                    ' The wait and the CommError handling match loop 1, with error codes 63 and 64
                    ' so the two steps can be told apart.
                    Dim i As Integer = 0
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                        i = i + 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("63-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode2ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)

                        Dim m As Integer = 0
                        While ComPort.IsBusy(0) And m < MainStartup.TimeoutCount And ControlMain.CommError = False
                            m = m + 1
                            If m = MainStartup.TimeoutCount Then
                                MessageBox.Show("64-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If m < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        ' Only 10 confirms the change here. Manual or Off leaves modeConfirmed
                        ' false and blocks the publish.
                        Select Case (ComPort.Register(0, 0))
                            Case 10
                                Cmode2Label.Text = "Auto"
                                modeConfirmed = True
                                'Chart
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                                Check.RightAxis(SetupInfoTemp, ControlMain)

                            Case 54
                                Cmode2Label.Text = "Manual"
                            Case 62
                                Cmode2Label.Text = "Off"
                            Case Else
                                Cmode2Label.Text = "Error"
                        End Select
                        ' ZoneName2 goes into the audit text, so entries for the two loops can be
                        ' told apart.
                        If MainStartup.Menus.AuditEnableCkBx = True Then
                            AddAudit.Controller(ControlMain, TempControlMode, Cmode2Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                        End If
                    End If
                Else

                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)
                    ' Each case sends ManualStatus with bit 1 cleared (ManualStatus And 5): 2
                    ' gives 0, 3 gives 1, 6 gives 4, 7 gives 5. This is the opposite of the bit
                    ' set by the Manual1 handler.
                    Select Case (ControlMain.ManualStatus)
                        Case 0
                            ComPort.Register(0, 0) = 0            ' Command Value In Manual 1 Command or Close
                        Case 1
                            ComPort.Register(0, 0) = 1            ' Command value in Manual 1 Close
                        Case 2
                            ComPort.Register(0, 0) = 0            ' Command value in Manual 2 Close
                        Case 3
                            ComPort.Register(0, 0) = 1            ' Command value in Manual 2 Close
                        Case 4
                            ComPort.Register(0, 0) = 4            ' Command Value In Manual 4 Close
                        Case 5
                            ComPort.Register(0, 0) = 5            ' Command value in Manual Close if Auto Off
                        Case 6
                            ComPort.Register(0, 0) = 4            ' Command Value In Manual 5 Open + Close
                        Case 7
                            ComPort.Register(0, 0) = 5            ' Command Value In Manual 5 Open + Close
                    End Select
                End If
                ' Runs on both paths, and sends the queued register 9 write on channel 20.
                ComPort.UpdateOnce(0)
                Login1.Dispose()
                If MainStartup.mqClient IsNot Nothing AndAlso modeConfirmed Then
                    If MainStartup.mqClient.IsConnected Then

                        Dim strPayload As String
                        Dim strTopic As String
                        ' The payload is always "Auto", sent only when the read-back showed Auto or on channel 20.
                        strPayload = "Auto"
                        ' The topic ends in CMode2, so loop 2 keeps a separate retained value from
                        ' loop 1.
                        strTopic = "F4T/C" & SetupInfoTemp.F4tNumber.ToString & "/CMode2"
                        Dim appMsg = New MqttApplicationMessageBuilder() _
                                        .WithTopic(strTopic) _
                                        .WithPayload(strPayload) _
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
            ' Errors raised after the write, such as a failed publish, also end up here. By then
            ' the device may already have changed mode.
            Dim message As String = ex.Message
            MessageBox.Show(message)
        End Try
    End Sub


#End Region

End Class
