' Handles the zone 3 setpoint button: after an optional re-login, it takes a number from the
' on-screen keyboard, writes it to the controller on channel 0 of ComPort and reads the same
' address back to refresh the zone 3 label. When SetupInfoTemp.F4ChannelNumber is 0 the value goes
' as a float over two registers at the setpoint or manual power address from ControlMain.
' Otherwise it is scaled into a single register, 46 or 47. Each request is followed by a busy-wait
' bounded by MainStartup.TimeoutCount that sets or clears the shared ControlMain.CommError flag.
' Each accepted entry then ends with an audit record of the old and new text.
Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    Private Sub SPBtn3_Click(sender As Object, e As EventArgs) Handles SPBtn3.Click
        Try


            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' When re-authentication is enabled, the login dialog must be passed again before each
            ' change; when it is off, no dialog is shown.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If

            ' And binds tighter than Or here, so the test reads as (login OK and LoginFlag set) or
            ' re-authentication off; with re-authentication off, the dialog result is not
            ' consulted.
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The current label texts are kept so the audit entry can show the value before
                ' the change.
                TempSP = Me.ClosedLoopSP3.Text
                TempPowerSP = Me.PowerSP3.Text
                ' Clearing the display first means an empty result after the dialog closes stands
                ' for no entry.
                Keyboard1.Display1.Text = ""
                ' Added if statement to check result of keyboard entery and flag
                Keyboard1.ShowDialog()
                Dim Floatx As Single
                ' If the text is not a number, nothing is written or read back.
                Dim Parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, Floatx)
                ' Empty or non-numeric input only disposes the keyboard; no register is touched
                ' and no audit entry is written.
                If Keyboard1.Display1.Text = "" OrElse Not Parsed Then
                    Keyboard1.Dispose()
                Else
                    If SetupInfoTemp.F4ChannelNumber = 0 Then

                        ' Auto mode, or the auto button showing OFF, selects the closed-loop
                        ' setpoint address; any other state writes the manual power address.
                        If CMode3Label.Text = "Auto" Or Auto3Btn.Text = "OFF" Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint3Addr, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = Floatx
                            ComPort.UpdateOnce(0)
                            Dim i As Integer
                            ' Counts polls while the port is busy; reaching TimeoutCount shows the
                            ' numbered error once and sets CommError, which also stops every later
                            ' wait loop from running. If CommError is already set, the loop is
                            ' skipped, i stays 0 and the flag is cleared below.
                            While ComPort.IsBusy(0) = True And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                                i += 1
                                If i = MainStartup.TimeoutCount Then
                                    MessageBox.Show("105-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            ' A request that finished before the limit clears any earlier
                            ' communication error.
                            If i < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            Dim j As Integer
                            j = (ComPort.GetResult(0))
                            ' A nonzero result skips the read-back, so the label keeps its old
                            ' text.
                            If j <> 0 Then
                            Else
                                ' The same two registers are read back so the label shows what the
                                ' controller holds, not what was typed.
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint3Addr, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim k As Integer
                                While ComPort.IsBusy(0) = True And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                                    k += 1
                                    If k = MainStartup.TimeoutCount Then
                                        MessageBox.Show("106-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If k < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ' One decimal place, then the zone 3 unit; for example a read-back
                                ' of 72.46 shows as 72.5 followed by Unit3.
                                Me.ClosedLoopSP3.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit3
                                ' ControlMain gets the same text as the label, so both show the
                                ' same setpoint.
                                ControlMain.ControlSP3 = Me.ClosedLoopSP3.Text
                            End If
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr3, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = Floatx
                            ComPort.UpdateOnce(0)
                            Dim i As Integer
                            While ComPort.IsBusy(0) = True And i < MainStartup.TimeoutCount And ControlMain.CommError = False
                                i += 1
                                If i = MainStartup.TimeoutCount Then
                                    MessageBox.Show("107-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If i < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            Dim j As Integer
                            j = (ComPort.GetResult(0))
                            If j <> 0 Then
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr3, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim k As Integer
                                While ComPort.IsBusy(0) = True And k < MainStartup.TimeoutCount And ControlMain.CommError = False
                                    k += 1
                                    If k = MainStartup.TimeoutCount Then
                                        MessageBox.Show("108-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If k < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ' Manual power is shown with one decimal and a percent sign, for
                                ' example 40 becomes "40.0 %".
                                Me.PowerSP3.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                                ControlMain.ControlSP3 = Me.PowerSP3.Text
                            End If
                        End If
                        Keyboard1.Dispose()
                    Else
                        ' Multiple values by scaling factor before sending to TCU
                        Floatx = Floatx * (SetupInfoTemp.InputScale * 10)
                        ' Example: with InputScale 1 an entry of 25.5 becomes 255 in the register.
                        ' Register 46 is written in auto mode and 47 otherwise, one register each.
                        If CMode3Label.Text = "Auto" Or Auto3Btn.Text = "Off" Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 46, 1, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = Floatx
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 47, 1, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = Floatx

                        End If

                        ' The same register is read back after the write.
                        ComPort.UpdateOnce(0)
                        ' This wait covers the write; the read of the same register is sent only
                        ' if the write's result is 0.
                        Dim j As Integer
                        While ComPort.IsBusy(0) = True And j < MainStartup.TimeoutCount And ControlMain.CommError = False
                            j += 1
                            If j = MainStartup.TimeoutCount Then
                                MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If j < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        ' Both this read and the write above choose the register by the same mode
                        ' test, so the value is read back from the register just written.
                        If ComPort.GetResult(0) = 0 Then
                            If CMode3Label.Text = "Auto" Or Auto3Btn.Text = "Off" Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 46, 1, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 47, 1, MainStartup.UpdateRate0)
                            End If
                            ComPort.UpdateOnce(0)
                            Dim k As Integer
                            While ComPort.IsBusy(0) = True And k < MainStartup.TimeoutCount And ControlMain.CommError = False
                                k += 1
                                If k = MainStartup.TimeoutCount Then
                                    MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If k < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If CMode3Label.Text = "Auto" Or Auto3Btn.Text = "Off" Then
                                ' Dividing by the same factor reverses the scaling; a register
                                ' value of 255 with InputScale 1 shows as 25.5 plus Unit3.
                                Me.ClosedLoopSP3.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & SetupInfoTemp.Unit3
                                ControlMain.ControlSP3 = Me.ClosedLoopSP3.Text
                            Else
                                Me.PowerSP3.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & " %"
                                ControlMain.ControlSP3 = Me.PowerSP3.Text
                            End If
                        End If
                    End If
                    ' The mode label picks which pair to audit: power text in manual mode,
                    ' closed-loop text otherwise. If the write failed, the new text equals the
                    ' saved old text.
                    If CMode3Label.Text = "Manual" Then
                        AddAudit.Controller(ControlMain, TempPowerSP, PowerSP3.Text, "Change Setpoint " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        AddAudit.Controller(ControlMain, TempSP, ClosedLoopSP3.Text, "Change Setpoint " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    Keyboard1.Dispose()
                End If

                Login1.Dispose()
            Else
                ' A failed or cancelled login leaves the setpoint unchanged; Login1 is disposed on
                ' both paths.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Any exception in the sequence is shown as its message and the handler returns
            ' without retrying.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
