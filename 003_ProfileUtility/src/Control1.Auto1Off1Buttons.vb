' Two click handlers switch control loop 1 of a controller between Auto and Off over a
' register-based serial or Ethernet link, then mirror the new mode to an MQTT broker. Each handler
' first calls SelectForm.Used and, if the re-authentication menu option is on, shows Login1. Each
' then writes the mode register on channel 0 of ComPort, polls until the port is not busy, reads
' the active-mode register back and updates Cmode1Label from it. ControlMain.CommError is shared
' state between the polling loops and other code. Audit entries and MQTT publishes depend on that
' read-back.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports MQTTnet
Imports MQTTnet.Adapter
Imports MQTTnet.Client
Imports MQTTnet.Client.Publishing
Imports MQTTnet.Formatter
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Data.SqlClient

Partial Public Class Control1
    Inherits System.Windows.Forms.Form
    Private Async Sub Auto1Btn_Click(sender As Object, e As EventArgs) Handles Auto1Btn.Click

        Try

            Dim TextTemp As String = Me.Text
            ' Runs before login or any port traffic, and Me.Text is then set from TextTemp after
            ' the call.
            SelectForm.Used(TextTemp, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = TextTemp

            If MainStartup.Menus.ReAuthenticationCkBx = True Then

                Login1.ShowDialog()
            End If

            ' And binds tighter than Or, so this reads as (dialog OK And LoginFlag) Or
            ' re-authentication off. Because And is not AndAlso, Login1.DialogResult is read even
            ' when no dialog was shown this time.
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then

                ' Keeps the label text from before the change so the audit entry can record old
                ' and new modes.
                TempControlMode = Cmode1Label.Text
                ' Starts True only on the monolithic path (channel number 20), which has no
                ' read-back; elsewhere it turns True only when the read-back returns 10.
                Dim AutoConfirmed As Boolean = (SetupInfoTemp.F4ChannelNumber = 20)

                PowerSP1.Visible = False
                ClosedLoopSP1.Visible = True
                ' Two Modes if F4 is monolithic (F4 number =20) use different method 
                If SetupInfoTemp.F4ChannelNumber <> 20 Then

                    ' Queues a one-register write to Mode1Addr shifted by RuiOffset; the value 10
                    ' placed in Register(0, 0) is what the Select below maps back to "Auto".
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = 10
                    ComPort.UpdateOnce(0)
                    Dim CommTimer As Integer = 0
                    ' The limit counts loop passes, not elapsed time, and the loop does not yield
                    ' to the UI while spinning.
                    While ComPort.IsBusy(0) And CommTimer < MainStartup.TimeoutCount And ControlMain.CommError = False
                        CommTimer = CommTimer + 1
                        If CommTimer = MainStartup.TimeoutCount Then
                            MessageBox.Show("57-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' With TimeoutCount 100, a loop that ends after 30 passes leaves CommTimer at
                    ' 30, so the error flag is cleared; reaching 100 leaves it set.
                    If CommTimer < MainStartup.TimeoutCount Then ControlMain.CommError = False

                    ' The read-back, label update and audit run only when the write reports a
                    ' result of 0; otherwise the label keeps its old text.
                    If ComPort.GetResult(0) = 0 Then
                        ' Reads one register from the active-mode address, which reports the mode
                        ' the controller actually took rather than the value written.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim CommTimer2 As Integer = 0
                        Do While ComPort.IsBusy(0) And CommTimer2 < MainStartup.TimeoutCount And ControlMain.CommError = False
                            CommTimer2 = CommTimer2 + 1
                            If CommTimer2 = MainStartup.TimeoutCount Then
                                MessageBox.Show("58-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If CommTimer2 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                        'not yet supported 3-Cascade,7-RSP                        
                        Select Case ComPort.Register(0, 0)
                            Case 10
                                Cmode1Label.Text = "Auto"
                                AutoConfirmed = True
                                ' Moves the setpoint series to the secondary axis before
                                ' Check.RightAxis adjusts that axis.
                                ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                                Check.RightAxis(SetupInfoTemp, ControlMain)
                            Case 54
                                Cmode1Label.Text = "Manual"
                            Case 62
                                Cmode1Label.Text = "Off"
                            Case Else
                                Cmode1Label.Text = "Error"
                        End Select

                        ' Auditing happens only on this non-monolithic path, after the read-back.
                        If MainStartup.Menus.AuditEnableCkBx = True Then

                            AddAudit.Controller(ControlMain, TempControlMode, Cmode1Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                        End If

                    End If
                Else

                    ' The monolithic path writes register 9 instead of the mode address and reads
                    ' nothing back.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 9, MainStartup.UpdateRate0)
                    ' Each pair of statuses maps to its even member, for example ManualStatus 5
                    ' writes 4 and 3 writes 2. For any other status Register(0, 0) is left as it
                    ' was, so the send below carries whatever value was already there.
                    Select Case ControlMain.ManualStatus
                        Case 0
                            ComPort.Register(0, 0) = 0
                        Case 1
                            ComPort.Register(0, 0) = 0
                        Case 2
                            ComPort.Register(0, 0) = 2
                        Case 3
                            ComPort.Register(0, 0) = 2
                        Case 4
                            ComPort.Register(0, 0) = 4
                        Case 5
                            ComPort.Register(0, 0) = 4
                        Case 6
                            ComPort.Register(0, 0) = 6
                        Case 7
                            ComPort.Register(0, 0) = 6
                        Case Else

                    End Select
                End If
                ' Runs on both paths; on the monolithic path it is the only send of the queued
                ' write.
                ComPort.UpdateOnce(0)
                ' Login1 is disposed on both the accepted and rejected branches of each handler.
                Login1.Dispose()

                ' The Nothing check comes first with AndAlso, so IsConnected is never read on a
                ' missing client.
                If Not MainStartup.mqClient Is Nothing AndAlso AutoConfirmed Then
                    If MainStartup.mqClient.IsConnected Then
                        ' Make sure you are publishing to the intended terminal.
                        Dim message As String = "Auto"
                        ' For example, F4tNumber 3 gives the topic "F4T/C3/CMode1", the same topic
                        ' Off1Btn_Click uses.
                        Dim topic As String = "F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/" + "CMode1"

                        ' At-least-once delivery may repeat the message. The retain flag makes the
                        ' broker hand the last mode to clients that subscribe later.
                        Dim msg = New MqttApplicationMessageBuilder() _
                      .WithTopic(topic) _
                      .WithPayload(message) _
                      .WithAtLeastOnceQoS() _
                      .WithRetainFlag(True) _
                      .Build()

                        ' "Auto" is published only when the read-back showed Auto, or on the
                        ' monolithic path, which has no read-back.
                        Await MainStartup.mqClient.PublishAsync(msg)

                    End If
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' As an Async Sub, the handler can report failures only here; this includes exceptions
            ' thrown by the awaited publish.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Async Sub Off1Btn_Click(sender As Object, e As EventArgs) Handles Off1Btn.Click

        Try

            Dim TextTemp As String = Me.Text
            SelectForm.Used(TextTemp, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = TextTemp

            If MainStartup.Menus.ReAuthenticationCkBx = True Then

                Login1.ShowDialog()
            End If

            ' As in Auto1Btn_Click, And binds tighter than Or, so with re-authentication off the
            ' change always goes ahead.
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempControlMode = Cmode1Label.Text
                ' Unlike the Auto handler, there is no monolithic branch here: the value 62, which
                ' the read-back maps to "Off", is always written to the mode address plus
                ' RuiOffset.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1Addr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 62
                ComPort.UpdateOnce(0)
                Dim CommTimer As Integer = 0


                While ComPort.IsBusy(0) And CommTimer < MainStartup.TimeoutCount And ControlMain.CommError = False
                    CommTimer = CommTimer + 1
                    If CommTimer = MainStartup.TimeoutCount Then
                        MessageBox.Show("59-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' As in Auto1Btn_Click, a CommError flag set before the loop is cleared here, because
                ' CommTimer stays 0.
                If CommTimer < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' As in the Auto handler, a non-zero write result skips the read-back, the label
                ' update and the audit.
                If ComPort.GetResult(0) = 0 Then
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Mode1ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    Dim CommTimer2 As Integer = 0
                    ' Like the write loop, this spins for up to TimeoutCount passes and stops
                    ' early once CommError is set.
                    Do While ComPort.IsBusy(0) And CommTimer2 < MainStartup.TimeoutCount And ControlMain.CommError = False
                        CommTimer2 = CommTimer2 + 1
                        If CommTimer2 = MainStartup.TimeoutCount Then
                            MessageBox.Show("60-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If CommTimer2 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                    'not yet supported '3-Cascade,7-RSP
                    Select Case ComPort.Register(0, 0)
                        Case 10
                            Cmode1Label.Text = "Auto"
                        Case 54
                            Cmode1Label.Text = "Manual"
                        Case 62
                            Cmode1Label.Text = "Off"
                            ' The axis switch happens only when the read-back confirms Off,
                            ' mirroring the Auto case in the other handler.
                            ControlMain.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                            Check.RightAxis(SetupInfoTemp, ControlMain)
                        Case Else
                            Cmode1Label.Text = "Error"
                    End Select

                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        AddAudit.Controller(ControlMain, TempControlMode, Cmode1Label.Text, "Change Control Mode " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                End If

                Login1.Dispose()

                ' The publish is gated on the label text, not on a flag. If the write failed and
                ' the label already read "Off" from an earlier state, "Off" is still published.
                If Not MainStartup.mqClient Is Nothing AndAlso Cmode1Label.Text = "Off" Then
                    If MainStartup.mqClient.IsConnected Then
                        ' Make sure you are publishing to the intended terminal.
                        Dim message As String = "Off"
                        Dim topic As String = "F4T/C" + SetupInfoTemp.F4tNumber.ToString + "/" + "CMode1"

                        Dim msg = New MqttApplicationMessageBuilder() _
                      .WithTopic(topic) _
                      .WithPayload(message) _
                      .WithAtLeastOnceQoS() _
                      .WithRetainFlag(True) _
                      .Build()

                        Await MainStartup.mqClient.PublishAsync(msg)

                    End If
                End If
            Else
                ' The rejection message shows whenever the combined login test is false, which can
                ' only happen with re-authentication on.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
