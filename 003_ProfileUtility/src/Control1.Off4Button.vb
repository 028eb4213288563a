' Turns zone 4's controller to Off when its Off button is clicked, after an optional re-login. It
' writes the Off code to the mode register through ComPort slot 0 and then reads back the active
' mode. It polls ComPort.IsBusy up to MainStartup.TimeoutCount times after each request. It then
' updates CMode4Label, writes an audit entry and publishes the mode over MQTT. Register(0, 0)
' holds both the value to send and the value read back, and ControlMain.CommError is shared with
' the polling loops.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MQTTnet
Imports MQTTnet.Client
Imports Nancy

Partial Public Class Control1
    Inherits Form

    ''' <summary>
    ''' Async Sub, so the MQTT publish is awaited without blocking the UI thread.
    ''' </summary>
    Private Async Sub OffBtn4_Click(sender As Object, e As EventArgs) Handles OffBtn4.Click
        Try
            Dim caption As String = Me.Text
            ' The caption is saved before SelectForm.Used and written back afterwards, so the form
            ' keeps its title text.
            SelectForm.Used(caption, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = caption

            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
            ' The change goes ahead when re-authentication is off, or when the dialog returned OK
            ' and LoginFlag is set.
            If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The old label text is kept so the audit entry can record the mode before and
                ' after the change.
                TempControlMode = CMode4Label.Text
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4Addr, MainStartup.UpdateRate0)
                ' The 62 put in slot 0 is the value the queued write sends, and it matches the Off
                ' case below.
                ComPort.Register(0, 0) = 62
                ComPort.UpdateOnce(0)
                ControlMain.CommError = False
                Dim Count As Integer = 0
                ' CommError is cleared first so this loop waits for the pending write.
                While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount And Not ControlMain.CommError
                    Count += 1
                    ' On the last count, an error is shown and CommError is set, which also ends
                    ' the loop.
                    If Count = MainStartup.TimeoutCount Then
                        MessageBox.Show("79-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While

                ' CommError is cleared only when the write finished before the timeout.
                If Count < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' A nonzero result skips the read-back and the audit, so the label keeps its old
                ' text.
                If ComPort.GetResult(0) = 0 Then
                    ' The single register read lands in Register(0, 0) and replaces the 62 written
                    ' earlier.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode4ActiveAddr, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    Dim Count1 As Integer = 0
                    While ComPort.IsBusy(0) And Count1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                        Count1 += 1
                        If Count1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("80-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While

                    If Count1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                    ' For example, a read-back of 62 gives "Off", 10 gives "Auto", 54 gives
                    ' "Manual", and 7 gives "Error".
                    Select Case ComPort.Register(0, 0)

                        Case 10
                            CMode4Label.Text = "Auto"
                        Case 54
                            CMode4Label.Text = "Manual"
                        Case 62
                            CMode4Label.Text = "Off"
                            ' In Off mode, the PID 4 setpoint series moves to the secondary axis
                            ' before Check.RightAxis runs.
                            ControlMain.Chart1.Series("PID 4 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Check.RightAxis(SetupInfoTemp, ControlMain)
                        Case Else
                            CMode4Label.Text = "Error"
                    End Select

                    If MainStartup.Menus.AuditEnableCkBx = True Then AddAudit.Controller(ControlMain, TempControlMode, CMode4Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                End If
                ' Login1 is disposed on both branches.
                Login1.Dispose()

                If MainStartup.mqClient IsNot Nothing Then
                    If MainStartup.mqClient.IsConnected = True And CMode4Label.Text = "Off" Then
                        ' "Off" is published only when the controller reports Off. The retain
                        ' flag means new subscribers get this as the last mode.
                        Dim mqString As String = "Off"
                        ' With F4tNumber 2, the topic is "F4T/C2/CMode4".
                        Dim mqTopic As String = ("F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/CMode4")
                        Dim message = New MqttApplicationMessageBuilder().WithTopic(mqTopic).WithPayload(mqString).WithAtLeastOnceQoS().WithRetainFlag(True).Build()
                        Await MainStartup.mqClient.PublishAsync(message)
                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Any exception, including one from PublishAsync, ends up here and is shown in a
            ' message box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
