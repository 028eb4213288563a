' Handles the Manual and Off buttons for control loop 2. Each handler can ask for a fresh login
' through Login1, then writes a mode value to the controller on ComPort channel 0 and busy-waits
' for the transfer. It then reads the active mode back and turns that reading into Cmode2Label
' text. That label text drives the chart axis changes, an optional audit entry and a retained MQTT
' message on the loop's CMode2 topic. Both handlers share ControlMain.CommError and keep the
' label's prior text in TempControlMode, so the audit can record the old and new modes.
Imports System.Windows.Forms.DataVisualization.Charting
Imports MQTTnet
Imports MQTTnet.Client

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts loop 2 into manual by writing 54 to the mode register. When F4ChannelNumber is 20, it
    ''' instead uses a write-only path whose value comes from ControlMain.ManualStatus.
    ''' </summary>
    Private Async Sub Manual2Btn_Click(sender As Object, e As EventArgs) Handles Manual2Btn.Click
        Dim Pmessage As String
        Try
            Pmessage = Me.Text    'save caption for restore later
            ' The caption is saved before this call and set again after it, so any change Used
            ' makes to Me.Text is undone.
            SelectForm.Used(Pmessage, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11,
                            Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = Pmessage    'restore caption
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            ' And binds tighter than Or, so this reads as (DialogResult OK and LoginFlag set) or
            ' reauthentication off. With reauthentication off, the change goes ahead whatever
            ' Login1 last returned.
            If Login1.DialogResult = vbOK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempControlMode = Cmode2Label.Text
                ' These visibility switches happen before the write, so they stay changed even if
                ' the write or read-back fails.
                PowerSP2.Visible = True
                ClosedLoopSP2.Visible = False
                If SetupInfoTemp.F4ChannelNumber <> 20 Then  'No NA
                    ' The write is queued with PresetSingleRegister. The value goes into
                    ' Register(0, 0), and UpdateOnce then sends it, so these three steps must stay
                    ' in this order.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode2Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = 54
                    ComPort.UpdateOnce(0)
                    Dim i As Integer = 0
                    ' The loop only counts, so its length depends on TimeoutCount. For example,
                    ' with TimeoutCount 3, i goes 1, 2, 3; at 3 the message shows, CommError is
                    ' set, and the loop ends. If CommError is already True on entry, the loop is
                    ' skipped.
                    Do While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False 'Loop until function is completed or error
                        i = i + 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("65-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If

                    Loop
                    ' A count below TimeoutCount clears CommError. This includes the case where
                    ' the loop was skipped because an earlier error was still set.
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' The active mode is read back only when the write reported result 0.
                    ' Otherwise the label, chart and audit are left unchanged.
                    If ComPort.GetResult(0) = 0 Then  ' read operating parameters
                        ComPort.ReadHoldingRegisters(0,
                                               SetupInfoTemp.NetworkAddr, ControlMain.Mode2ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)                                    'get reading
                        Dim x As Integer = 0
                        Do While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount And ControlMain.CommError = False 'Loop until function is completed or error
                            x = x + 1
                            If x = MainStartup.TimeoutCount Then
                                MessageBox.Show("66-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If x < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If


                        ' The label shows what the controller reports, not what was written.
                        ' Reading 10 gives Auto, 62 gives Off, and any unlisted value gives Error.
                        Select Case ComPort.Register(0, 0)
                            Case 10
                                Cmode2Label.Text = "Auto"
                            Case 54
                                Cmode2Label.Text = "Manual"
                                ' In manual, the "PID 2 Setpoint" series moves to the secondary Y
                                ' axis, that axis is set to Auto, and the right auto-scale label
                                ' is shown.
                                ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                                ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                                ControlMain.RAutoScaleLbl.Visible = True

                            Case 62
                                Cmode2Label.Text = "Off"
                            Case Else
                                Cmode2Label.Text = "Error"
                        End Select



                        ' The audit entry records TempControlMode as the old mode and the label's
                        ' new text, so it can read Error when the read-back was unexpected.
                        If MainStartup.Menus.AuditEnableCkBx = True Then
                            AddAudit.Controller(ControlMain, TempControlMode, Cmode2Label.Text,
                                                "Change Control Mode " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp) 'add entry
                        End If
                    End If

                Else
                    ' This path writes register 9 with no busy-wait and no read-back, so
                    ' Cmode2Label is not updated here.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)
                    ' Statuses pair up: 0 and 2 give 2, 1 and 3 give 3, 4 and 6 give 6, and 5 and
                    ' 7 give 7. For example, ManualStatus 5 writes 7. A status outside 0–7 assigns
                    ' nothing, so Register(0, 0) keeps its earlier value.
                    Select Case ControlMain.ManualStatus
                        Case 0
                            ComPort.Register(0, 0) = 2  'Register 0 is mode to write
                        Case 1
                            ComPort.Register(0, 0) = 3
                        Case 2
                            ComPort.Register(0, 0) = 2
                        Case 3
                            ComPort.Register(0, 0) = 3
                        Case 4
                            ComPort.Register(0, 0) = 6
                        Case 5
                            ComPort.Register(0, 0) = 7
                        Case 6
                            ComPort.Register(0, 0) = 6
                        Case 7
                            ComPort.Register(0, 0) = 7
                    End Select
                End If
                ' This UpdateOnce runs after both branches. On the register 9 path, it is the call
                ' that sends the queued write.
                ComPort.UpdateOnce(0)
                ' Login1 is disposed whether or not it was shown.
                Login1.Dispose()
                If MainStartup.mqClient IsNot Nothing AndAlso (Cmode2Label.Text = "Manual" Or SetupInfoTemp.F4ChannelNumber = 20) Then
                    If MainStartup.mqClient.IsConnected Then
                        ' "Man" is published only when the read-back showed Manual, or on the
                        ' monolithic path, which has no read-back.
                        Dim payload = "Man"
                        ' The topic is built from F4tNumber; for example, F4tNumber 2 gives
                        ' "F4T/C2/CMode2". The retain flag makes the broker keep this as the last
                        ' value for new subscribers.
                        Dim topic As String = $"F4T/C{SetupInfoTemp.F4tNumber.ToString()}/CMode2"
                        Dim message = New MqttApplicationMessageBuilder() _
                        .WithTopic(topic) _
                        .WithPayload(payload) _
                        .WithAtLeastOnceQoS() _
                        .WithRetainFlag(True) _
                        .Build()
                        ' The publish is awaited inside the Try, so a publish failure ends in the
                        ' Catch message box.
                        Await MainStartup.mqClient.PublishAsync(message)
                    End If
                End If
                Exit Sub

            Else
                ' Reached when reauthentication is on and the login was not OK or LoginFlag is
                ' False. Nothing is written in this case.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception is shown as its message only. No state is rolled back, so widget
            ' changes made before the failure remain.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches loop 2 off by writing 62 to the mode register. Unlike Manual2Btn_Click, there is no
    ''' F4ChannelNumber check, so it always uses Mode2Addr plus RuiOffset.
    ''' </summary>
    Private Async Sub Off2Btn_Click(sender As Object, e As EventArgs) Handles Off2Btn.Click
        Dim Pmessage As String
        Try
            Pmessage = Me.Text    'save caption for restore later
            SelectForm.Used(Pmessage, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11,
                            Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = Pmessage    'restore caption
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = vbOK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The old label text is kept before the write so the audit entry has the mode as
                ' it was before the change.
                TempControlMode = Cmode2Label.Text
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode2Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 62
                ComPort.UpdateOnce(0)
                Dim i As Integer = 0
                ' This uses the same counting wait as the Manual handler. Its message number, 67,
                ' tells the two apart.
                Do While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And ControlMain.CommError = False 'Loop until function is completed or error
                    i = i + 1
                    If i = MainStartup.TimeoutCount Then
                        MessageBox.Show("67-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If

                Loop
                If i < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If

                ' Result 0 from the write is required before the mode is read back. Otherwise the
                ' label keeps its previous text, and no MQTT message is sent unless that text was
                ' already Off.
                If ComPort.GetResult(0) = 0 Then  ' read operating parameters
                    ComPort.ReadHoldingRegisters(0,
                                               SetupInfoTemp.NetworkAddr, ControlMain.Mode2ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)                                    'get reading
                    Dim x As Integer = 0
                    Do While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount And ControlMain.CommError = False 'Loop until function is completed or error
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            MessageBox.Show("68-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' Only a read-back of 62 changes the chart. Auto or Manual readings update the
                    ' label alone.
                    Select Case ComPort.Register(0, 0)
                        Case 10
                            Cmode2Label.Text = "Auto"
                        Case 54
                            Cmode2Label.Text = "Manual"
                        Case 62
                            Cmode2Label.Text = "Off"
                            ' In Off, the setpoint series moves to the secondary axis, and the
                            ' right-axis handling is then left to Check.RightAxis.
                            ControlMain.Chart1.Series("PID 2 Setpoint").YAxisType = AxisType.Secondary
                            Check.RightAxis(SetupInfoTemp, ControlMain)
                        Case Else
                            Cmode2Label.Text = "Error"
                    End Select

                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        AddAudit.Controller(ControlMain, TempControlMode, Cmode2Label.Text,
                                            "Change Control Mode " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp) 'add entry
                    End If
                End If

                Login1.Dispose()
                ' The MQTT check uses the label text, which may be left over from before this
                ' click if the read-back was skipped.
                If MainStartup.mqClient IsNot Nothing AndAlso Cmode2Label.Text = "Off" Then
                    If MainStartup.mqClient.IsConnected Then
                        ' "Off" is published only when the read-back showed Off.
                        Dim payload = "Off"
                        Dim topic As String = $"F4T/C{SetupInfoTemp.F4tNumber.ToString()}/CMode2"
                        Dim message = New MqttApplicationMessageBuilder() _
                        .WithTopic(topic) _
                        .WithPayload(payload) _
                        .WithAtLeastOnceQoS() _
                        .WithRetainFlag(True) _
                        .Build()
                        Await MainStartup.mqClient.PublishAsync(message)
                    End If
                End If
                Exit Sub
            Else
                ' The invalid-login path disposes Login1 and writes nothing to the controller.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
