' Hides the controller form, or lets an operator type a new loop 1 value and write it to the
' controller. The write handler can require a new login through Login1, takes the number from the
' Keyboard1 dialog, and then picks a register layout from SetupInfoTemp.F4ChannelNumber and the
' mode shown by Cmode1Label and Auto1Btn. Each path sets up a transfer in ComPort slot 0 and polls
' it until it is no longer busy. On a zero result it reads the same registers back, so the labels
' show what the device returned. ControlMain.CommError is shared between the polling loops, and
' every parsed entry ends with an audit record of the old and new label text.
Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hiding the form keeps it and its controls alive, so it can be shown again with the same
    ''' values.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Hide()
    End Sub

    Private Sub SPBtn1_Click(sender As Object, e As EventArgs) Handles SPBtn1.Click
        ' Any exception ends the change with a message. The Catch disposes the dialogs, and no
        ' audit entry is made.
        Try
            ' Runs with this form's caption and the shared objects before any dialog opens.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' Login1 is shown only when re-authentication is enabled. Its result is checked in the
            ' next condition.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            ' The change goes ahead in two cases. Either re-authentication is off, which makes the
            ' condition true whatever Login1 holds, or the dialog returned OK and
            ' MainStartup.LoginFlag is set.
            If (Login1.DialogResult = DialogResult.OK = True And MainStartup.LoginFlag) Or MainStartup.Menus.ReAuthenticationCkBx = False Then


                ' The current label text is saved before the keyboard opens. The labels are later
                ' replaced by the read-back value, and the audit entry needs the value from before
                ' the change.
                TempSP = (ClosedLoopSP1.Text)
                TempPowerSP = (PowerSP1.Text)
                ' The display is cleared so text left from an earlier use is not taken as this
                ' entry. Empty text after the dialog closes then means the entry was cancelled.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()

                Dim NewSP As Single
                ' Text that does not parse is treated as a cancel below, the same as empty text.
                Dim Parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, NewSP)

                ' Empty or unparsable keyboard text means the entry was cancelled, so nothing is
                ' written and nothing is audited.
                If Keyboard1.Display1.Text = "" Or Not Parsed Then
                    ' On the cancel path only the keyboard is disposed. Login1 is disposed after
                    ' this If block.
                    Keyboard1.Dispose()

                Else
                    ' Channel 0 and channel 10 write a float at ControlMain addresses plus
                    ' RuiOffset. Channels 1 to 3 write one scaled integer to register 300. Every
                    ' other number, including negatives, 4 to 9 and 11 or more, uses registers 36
                    ' and 37 scaled by InputScale.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' If either test matches, the value goes to the setpoint address.
                        ' Otherwise it is written as manual output power.
                        If Cmode1Label.Text = "Auto" Or Auto1Btn.Text = "OFF" Then
                            ' One float takes two registers, so the preset covers 2 registers from
                            ' SetPoint1Addr shifted by RuiOffset. The value is then placed in
                            ' Float(0, 0), and UpdateOnce starts the transfer.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = NewSP
                            ComPort.UpdateOnce(0)
                            ' The loop counts passes while the port is busy. If the count reaches
                            ' TimeoutCount, the message is shown once and CommError is set. If
                            ' CommError is already set on entry, the loop does not run and the
                            ' counter stays 0.
                            Dim WriteCounter As Integer = 0
                            While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                WriteCounter = WriteCounter + 1
                                If WriteCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("81-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            ' CommError is cleared only when the wait ended below the limit. This
                            ' includes the case where it was already set and the loop was skipped.
                            If WriteCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            ' A zero result counts as success, and only then is the value read
                            ' back. On any other result the labels keep their old text, so the
                            ' audit entry records the same old and new value.
                            If ComPort.GetResult(0) = 0 Then
                                ' The same two registers that were written are read back, so the
                                ' label shows the value the controller holds.
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim ReadCounter As Integer = 0
                                While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    ReadCounter = ReadCounter + 1
                                    If ReadCounter = MainStartup.TimeoutCount Then
                                        MessageBox.Show("82-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If ReadCounter < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ' The value is formatted to one decimal place and the zone unit is
                                ' added. For example, 25.34 with unit " F" gives "25.3 F". The
                                ' same text is copied to ControlMain.ControlSP1.
                                ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit1
                                ControlMain.ControlSP1 = ClosedLoopSP1.Text

                            End If
                        Else
                            ' Same two-register float write as the auto path, but sent to the
                            ' manual power address.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = NewSP
                            ComPort.UpdateOnce(0)
                            Dim WriteCounter As Integer = 0
                            While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                WriteCounter = WriteCounter + 1
                                If WriteCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("83-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If WriteCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim ReadCounter As Integer = 0
                                While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    ReadCounter = ReadCounter + 1
                                    If ReadCounter = MainStartup.TimeoutCount Then
                                        MessageBox.Show("84-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If ReadCounter < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ' In manual mode the value is output power, so it goes to the power
                                ' label with a percent sign instead of the zone unit.
                                PowerSP1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                                ControlMain.ControlSP1 = PowerSP1.Text

                            End If
                        End If

                    ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        ' A single register is written here, at the fixed address 300 with no
                        ' RuiOffset added.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 300, MainStartup.UpdateRate0)
                        ' CShort rounds to the nearest whole number and throws OverflowException
                        ' outside -32768 to 32767. With F4Divisor1 of 10, an entry of 25.34 is
                        ' written as 253. An overflow is reported by the Catch below, so nothing
                        ' is written and no audit entry is made.
                        ComPort.Register(0, 0) = CShort(NewSP * ControlMain.F4Divisor1)
                        ' The polling from here to the read-back follows the same rules as the
                        ' channel 0 loops.
                        ComPort.UpdateOnce(0)
                        Dim WriteCounter As Integer = 0
                        While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                            WriteCounter = WriteCounter + 1
                            If WriteCounter = MainStartup.TimeoutCount Then
                                MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If WriteCounter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' One register is read back because this path stores the value as a
                            ' single scaled integer.
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 300, 1, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            Dim ReadCounter As Integer = 0
                            While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                ReadCounter = ReadCounter + 1
                                If ReadCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("86-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If ReadCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            ' The read-back is divided by the divisor that was used to scale the
                            ' write. For example, a register value of 253 with F4Divisor1 of 10
                            ' shows as "25.3".
                            ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / ControlMain.F4Divisor1) & SetupInfoTemp.Unit1
                            ' This path updates ControlMain.SPValue1 directly, while the float
                            ' paths update ControlMain.ControlSP1.
                            ControlMain.SPValue1.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / ControlMain.F4Divisor1) & SetupInfoTemp.Unit1

                        End If

                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                        ' Channel 10 uses the same float registers and label logic as channel 0.
                        If Cmode1Label.Text = "Auto" Or Auto1Btn.Text = "Off" Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = NewSP
                            ComPort.UpdateOnce(0)
                            Dim WriteCounter As Integer = 0
                            While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                WriteCounter = WriteCounter + 1
                                If WriteCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("87-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If WriteCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim ReadCounter As Integer = 0
                                While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    ReadCounter = ReadCounter + 1
                                    If ReadCounter = MainStartup.TimeoutCount Then
                                        MessageBox.Show("88-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If ReadCounter < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit1
                                ControlMain.ControlSP1 = ClosedLoopSP1.Text

                            End If
                        Else
                            ' Manual power write for channel 10, read back from the same address
                            ' before PowerSP1 is updated.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = NewSP
                            ComPort.UpdateOnce(0)
                            Dim WriteCounter As Integer = 0
                            While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                WriteCounter = WriteCounter + 1
                                If WriteCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If WriteCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Dim ReadCounter As Integer = 0
                                While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    ReadCounter = ReadCounter + 1
                                    If ReadCounter = MainStartup.TimeoutCount Then
                                        MessageBox.Show("90-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If ReadCounter < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                PowerSP1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                                ControlMain.ControlSP1 = PowerSP1.Text

                            End If
                        End If

                    Else
                        ' The entry is scaled by InputScale times 10 before it is written. With
                        ' InputScale 1, an entry of 25.3 becomes 253, and the read-back below
                        ' divides by the same factor.
                        NewSP = NewSP * (SetupInfoTemp.InputScale * 10)

                        If Cmode1Label.Text = "Auto" Or Auto1Btn.Text = "Off" Then
                            ' Register 36 takes the automatic setpoint and 37 the manual value.
                            ' The same register is read back after the write.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 36, 1, MainStartup.UpdateRate0)
                            ' CShort rounds the scaled value to the nearest whole number. It has
                            ' the same overflow rule as the channel 1 to 3 path.
                            ComPort.Register(0, 0) = CShort(NewSP)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 37, 1, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = CShort(NewSP)

                        End If
                        ' Both register choices above share this one transfer and polling
                        ' sequence.
                        ComPort.UpdateOnce(0)
                        Dim WriteCounter As Integer = 0
                        While ComPort.IsBusy(0) And WriteCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                            WriteCounter = WriteCounter + 1
                            If WriteCounter = MainStartup.TimeoutCount Then
                                MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If WriteCounter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The mode is tested again so that the read-back targets the register
                            ' that was just written.
                            If Cmode1Label.Text = "Auto" Or Auto1Btn.Text = "Off" Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 36, 1, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 37, 1, MainStartup.UpdateRate0)
                            End If
                            ComPort.UpdateOnce(0)
                            Dim ReadCounter As Integer = 0
                            While ComPort.IsBusy(0) And ReadCounter < MainStartup.TimeoutCount And Not ControlMain.CommError
                                ReadCounter = ReadCounter + 1
                                If ReadCounter = MainStartup.TimeoutCount Then
                                    MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If ReadCounter < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If Cmode1Label.Text = "Auto" Or Auto1Btn.Text = "Off" Then
                                ' Dividing by the same factor reverses the scaling, so a register
                                ' value of 253 with InputScale 1 shows as "25.3" plus the unit.
                                ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & SetupInfoTemp.Unit1
                                ControlMain.ControlSP1 = ClosedLoopSP1.Text
                            Else
                                ' The manual value is shown in the power label with a percent
                                ' sign, in the same way as the float manual paths.
                                PowerSP1.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & " %"
                                ControlMain.ControlSP1 = PowerSP1.Text
                            End If
                        End If
                    End If

                    ' Only the exact text "Manual" records the power label. Any other mode text
                    ' records the setpoint label.
                    If Cmode1Label.Text = "Manual" Then
                        AddAudit.Controller(ControlMain, TempPowerSP, PowerSP1.Text, "Change Setpoint " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        AddAudit.Controller(ControlMain, TempSP, ClosedLoopSP1.Text, "Change Setpoint " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    ' The keyboard dialog is disposed after the write and the audit entry are
                    ' done.
                    Keyboard1.Dispose()
                End If
                ' Login1 is disposed on every path that reaches here, whether or not it was shown.
                Login1.Dispose()
            Else
                ' This is reached only when re-authentication is on and the login did not succeed.
                ' Nothing is written or audited.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If
        Catch ex As Exception
            ' The exception text is the only report. Labels already updated before the failure
            ' keep their new text.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try

    End Sub

End Class
