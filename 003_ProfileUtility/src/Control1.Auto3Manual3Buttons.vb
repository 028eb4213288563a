' Switches the third control loop of a controller between Auto and Manual when one of two buttons
' is clicked, talking to it through ComPort register requests on slot 0. Each handler does the
' same steps. It restores the form title around SelectForm.Used, optionally re-authenticates
' through Login1, and writes a mode value. It then polls until the port is idle or a pass count
' runs out. On channels other than 20 it reads the active mode back into CMode3Label and can add
' an audit entry. A successful write ends with a retained MQTT publish. ControlMain.CommError is
' shared with other code and is cleared before each transfer so only that transfer can set it.
Imports System
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Math


Imports System.Windows.Forms.VisualStyles.VisualStyleElement.CheckBox
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Logging.Log
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Auto handler. ClosedLoopSP3 is shown and PowerSP3 hidden before any write, so the visible
    ''' setpoint control changes even when the write later fails.
    ''' </summary>
    Private Async Sub Auto3Btn_Click(sender As Object, e As EventArgs) Handles Auto3Btn.Click
        Dim textb As String
        Try

            ' The title is captured here and written back once SelectForm.Used returns, so the
            ' form keeps the title it had before that call.
            textb = Me.Text
            SelectForm.Used(textb, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, _
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, _
                            SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = textb

            ' With ReAuthenticationCkBx off, no dialog is shown and Login1.DialogResult keeps
            ' whatever value it already held.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()

            ' And binds tighter than Or, so this reads (OK And LoginFlag) Or re-authentication
            ' off; with re-authentication off the check passes whatever Login1 returned.
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The label text before the change is kept so the audit entry can record both the
                ' old and the new mode.
                TempControlMode = CMode3Label.Text
                ' modeSet stays False unless the write succeeds, and it alone decides whether the
                ' MQTT publish runs.
                Dim modeSet As Boolean = False

                PowerSP3.Visible = False
                ClosedLoopSP3.Visible = True


                ' Channel 20 takes the Else branch, which writes register 9 and does no read-back.
                If SetupInfoTemp.F4ChannelNumber <> 20 Then

                    ' The request is set up first, Register(0,0) is filled with the value, and
                    ' UpdateOnce(0) then sends it; 10 is the value the read-back below maps to
                    ' Auto.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3Addr, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = 10
                    ControlMain.CommError = False
                    ComPort.UpdateOnce(0)
                    Dim T0 As Integer = 0
                    ' The timeout counts loop passes, not time, and the UI thread is held until
                    ' the loop ends. CommError is cleared first, so only this transfer can set it.
                    Do Until (ComPort.IsBusy(0) = False Or T0 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                        ' Example: with TimeoutCount 500, pass 500 shows the error and sets
                        ' CommError, which ends the loop; T0 stays 500, so the clear below is
                        ' skipped.
                        T0 = T0 + 1
                        If T0 = MainStartup.TimeoutCount Then
                            MessageBox.Show("69-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' Any run that ends before the count clears CommError.
                    If T0 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                    ' GetResult(0) is checked even when the loop above ended by timeout.
                    Select Case ComPort.GetResult(0)
                        Case MBAXPLib.MBAX_Results.eCOMPLETED
                            'End of command completed successfully

                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3ActiveAddr, 1, MainStartup.UpdateRate0)
                            ' Register(0,0) is read afterwards as the mode the controller reports,
                            ' one register from Mode3ActiveAddr.
                            ComPort.UpdateOnce(0)
                            Dim T1 As Integer = 0
                            Do Until (ComPort.IsBusy(0) = False Or T1 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                                T1 = T1 + 1
                                If T1 = MainStartup.TimeoutCount Then
                                    MessageBox.Show("70-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            Loop
                            If T1 < MainStartup.TimeoutCount Then ControlMain.CommError = False
                            ' Read-back mapping: 10 is Auto, 54 is Manual, 62 is Off, and any
                            ' other value shows Error.
                            Select Case ComPort.Register(0, 0)
                                Case = 10
                                    CMode3Label.Text = "Auto"
                                    ' Only the Auto result moves the PID 3 Setpoint series to the
                                    ' secondary axis and calls Check.RightAxis.
                                    ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                                    Check.RightAxis(SetupInfoTemp, ControlMain)
                                Case = 54

                                    CMode3Label.Text = "Manual"
                                Case = 62
                                    CMode3Label.Text = "Off"
                                Case Else
                                    CMode3Label.Text = "Error"
                            End Select

                            ' The audit runs only after a completed write and read-back, with the
                            ' old label, the new label and the zone 3 name.
                            If MainStartup.Menus.AuditEnableCkBx = True Then AddAudit.Controller(ControlMain, TempControlMode, CMode3Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                            ' modeSet follows the write's pass count T0, not the read-back's T1,
                            ' so a read-back timeout still allows the publish.
                            modeSet = T0 < MainStartup.TimeoutCount
                        ' On any other result the label is left as it was and modeSet stays False.
                        Case Else

                            'End of command, but parameter programming failed
                            MessageBox.Show("Control mode was not changed, the controller did not accept the write.")

                    End Select
                Else
                    ' Channel 20 uses register 9 with a value derived from ManualStatus. For Auto,
                    ' 4→0, 5→1, 6→2, 7→3, and 0, 1, 2 and 3 stay as they are. Other values leave
                    ' Register(0,0) unchanged.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)

                    Select Case ControlMain.ManualStatus
                        Case 0
                            ComPort.Register(0, 0) = 0
                        Case 1
                            ComPort.Register(0, 0) = 1
                        Case 2
                            ComPort.Register(0, 0) = 2
                        Case 3
                            ComPort.Register(0, 0) = 3
                        Case 4
                            ComPort.Register(0, 0) = 0
                        Case 5
                            ComPort.Register(0, 0) = 1
                        Case 6
                            ComPort.Register(0, 0) = 2
                        Case 7
                            ComPort.Register(0, 0) = 3
                        Case Else

                    End Select
                    ' The flag is cleared right before UpdateOnce so that a stale error from
                    ' earlier traffic cannot end the loop at once.
                    ControlMain.CommError = False
                    ComPort.UpdateOnce(0)
                    Dim T2 As Integer = 0
                    Do Until (ComPort.IsBusy(0) = False Or T2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                        T2 = T2 + 1
                        If T2 = MainStartup.TimeoutCount Then
                            MessageBox.Show("69-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If T2 < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' Success here needs both no timeout and a completed result; there is no
                    ' read-back, so CMode3Label and the audit are not updated on channel 20.
                    If T2 < MainStartup.TimeoutCount AndAlso ComPort.GetResult(0) = MBAXPLib.MBAX_Results.eCOMPLETED Then
                        modeSet = True
                    Else
                        MessageBox.Show("Control mode was not changed, the controller did not accept the write.")
                    End If
                End If


                ' Login1 is disposed before the publish, and also on the rejected-login path; an
                ' exception thrown before this line skips the Dispose.
                Login1.Dispose()

                ' This publish runs only when the write completed, and its payload is fixed.
                If modeSet AndAlso Not MainStartup.mqClient Is Nothing Then
                    ' When the client is missing or disconnected, the publish is skipped with no
                    ' message.
                    If MainStartup.mqClient.IsConnected Then
                        Dim mValues As String = "Auto"
                        ' Example topic: F4tNumber 2 gives "F4T/C2/CMode3".
                        Dim tempCommand As String = "F4T/C" & SetupInfoTemp.F4tNumber.ToString & "/CMode3"
                        ' QoS at-least-once with the retain flag set, so a client subscribing
                        ' later still receives the last mode sent.
                        Dim mmessage = New MQTTnet.MqttApplicationMessageBuilder().WithTopic(tempCommand).WithPayload(mValues).WithAtLeastOnceQoS().WithRetainFlag(True).Build
                        Await MainStartup.mqClient.PublishAsync(mmessage)
                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If
        Catch ex As Exception
            ' Any exception in the handler, including one from the awaited publish, ends up here
            ' as a message box, because this Async Sub returns nothing a caller could observe.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Manual handler, a mirror of the Auto one: it writes 54 instead of 10, shows PowerSP3, and
    ''' publishes "Man".
    ''' </summary>
    Private Async Sub Manual3Btn_Click(sender As Object, e As EventArgs) Handles Manual3Btn.Click
        Dim textb As String
        Try

            textb = Me.Text
            SelectForm.Used(textb, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, _
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, _
                            SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = textb

            If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()

            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempControlMode = CMode3Label.Text
                Dim modeSet As Boolean = False

                PowerSP3.Visible = True
                ClosedLoopSP3.Visible = False

                If SetupInfoTemp.F4ChannelNumber <> 20 Then
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3Addr, MainStartup.UpdateRate0)
                    ' 54 is the value that the read-back maps to Manual.
                    ComPort.Register(0, 0) = 54
                    ControlMain.CommError = False
                    ComPort.UpdateOnce(0)
                    Dim T0 As Integer = 0
                    Do Until (ComPort.IsBusy(0) = False Or T0 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                        T0 = T0 + 1
                        If T0 = MainStartup.TimeoutCount Then
                            MessageBox.Show("71-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If T0 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                    Select Case ComPort.GetResult(0)
                        Case MBAXPLib.MBAX_Results.eCOMPLETED
                            'End of command completed successfully

                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode3ActiveAddr, 1, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            Dim T1 As Integer = 0
                            Do Until (ComPort.IsBusy(0) = False Or T1 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                                T1 = T1 + 1
                                If T1 = MainStartup.TimeoutCount Then
                                    MessageBox.Show("72-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            Loop
                            If T1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                            ' The mapping is the same as in the Auto handler, but only the Manual
                            ' result changes the chart here.
                            Select Case ComPort.Register(0, 0)
                                Case = 10
                                    CMode3Label.Text = "Auto"

                                Case = 54
                                    CMode3Label.Text = "Manual"

                                    ' On a Manual read-back, the setpoint series goes to the
                                    ' secondary axis, that axis is set to Auto enabling, and
                                    ' RAutoScaleLbl is shown; Check.RightAxis is not called.
                                    ControlMain.Chart1.Series("PID 3 Setpoint").YAxisType = AxisType.Secondary
                                    ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = AxisEnabled.Auto
                                    ControlMain.RAutoScaleLbl.Visible = True
                                Case = 62
                                    CMode3Label.Text = "Off"
                                Case Else
                                    CMode3Label.Text = "Error"
                            End Select

                            If MainStartup.Menus.AuditEnableCkBx = True Then AddAudit.Controller(ControlMain, TempControlMode, CMode3Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                            ' As in the Auto handler, only the write's pass count decides modeSet.
                            modeSet = T0 < MainStartup.TimeoutCount
                        Case Else

                            'End of command, but parameter programming failed
                            MessageBox.Show("Control mode was not changed, the controller did not accept the write.")

                    End Select
                Else
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)

                    ' For Manual on channel 20, 0→4, 1→5, 2→6 and 3→7, and 4 to 7 stay as they
                    ' are; other values leave Register(0,0) unchanged. Example: ManualStatus 2
                    ' sends 6, and the Auto handler on status 6 sends 2, so the two sets differ by
                    ' 4.
                    Select Case ControlMain.ManualStatus
                        Case 0
                            ComPort.Register(0, 0) = 4
                        Case 1
                            ComPort.Register(0, 0) = 5
                        Case 2
                            ComPort.Register(0, 0) = 6
                        Case 3
                            ComPort.Register(0, 0) = 7
                        Case 4
                            ComPort.Register(0, 0) = 4
                        Case 5
                            ComPort.Register(0, 0) = 5
                        Case 6
                            ComPort.Register(0, 0) = 6
                        Case 7
                            ComPort.Register(0, 0) = 7
                        Case Else

                    End Select
                    ControlMain.CommError = False
                    ComPort.UpdateOnce(0)
                    Dim T2 As Integer = 0
                    ' Same pass-count wait as above: the UI thread is held until the port is idle,
                    ' the count is reached, or CommError is set.
                    Do Until (ComPort.IsBusy(0) = False Or T2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True)
                        T2 = T2 + 1
                        If T2 = MainStartup.TimeoutCount Then
                            MessageBox.Show("71-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If T2 < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' A failed or timed-out write shows the message and leaves modeSet False, so
                    ' nothing is published.
                    If T2 < MainStartup.TimeoutCount AndAlso ComPort.GetResult(0) = MBAXPLib.MBAX_Results.eCOMPLETED Then
                        modeSet = True
                    Else
                        MessageBox.Show("Control mode was not changed, the controller did not accept the write.")
                    End If
                End If

                Login1.Dispose()

                If modeSet AndAlso Not MainStartup.mqClient Is Nothing Then
                    If MainStartup.mqClient.IsConnected Then
                        ' The payload is "Man" here, against "Auto" in the other handler, on the
                        ' same CMode3 topic.
                        Dim mValues As String = "Man"
                        Dim tempCommand As String = "F4T/C" & SetupInfoTemp.F4tNumber.ToString & "/CMode3"
                        Dim mmessage = New MQTTnet.MqttApplicationMessageBuilder().WithTopic(tempCommand).WithPayload(mValues).WithAtLeastOnceQoS().WithRetainFlag(True).Build
                        Await MainStartup.mqClient.PublishAsync(mmessage)
                    End If
                End If
            Else
                ' A rejected login changes nothing: no write, no label update and no publish.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
