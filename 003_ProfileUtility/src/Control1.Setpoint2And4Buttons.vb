' Lets an operator change the setpoint or manual power of zone 2 or zone 4 on a controller reached
' through ComPort. Each button handler first optionally re-authenticates through Login1 and reads
' a number from the Keyboard1 keypad. It then writes that number to controller holding registers
' and waits for the transfer by polling. If the write reports success, it reads the same registers
' back and shows the value that was read. Last, it passes the label text from before and after the
' change to AddAudit.Controller. ControlMain.CommError is shared by every wait: a wait that runs
' out sets it, and any wait that ends sooner clears it.
Imports System.Drawing.Drawing2D
Imports Profile.Utility.ExtensionMethods
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes zone 2. SetupInfoTemp.F4ChannelNumber chooses the register layout: channels 0 and 10
    ''' use a float register pair, channels below 4 other than 0 use one scaled integer at 319, and
    ''' every other number uses one scaled integer at 41 or 42. Within a layout, the mode label and
    ''' Auto2Btn decide between setpoint and manual power, except at register 319.
    ''' </summary>
    Private Sub SPBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPBtn2.Click
        ' Any exception ends the handler with a message. A write already sent stays in the
        ' controller, and no audit record is made.
        Try
            ' The caption is saved before SelectForm.Used and put back afterwards, so any change
            ' that call makes to Me.Text does not last past it.
            Dim Held = Me.Text
            SelectForm.Used(Held, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Me.Text = Held
            ' The login dialog is shown only when re-authentication is switched on; otherwise
            ' Login1 is never shown here.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            ' And binds tighter than Or, so this reads as (login OK And LoginFlag) Or
            ' re-authentication off. With re-authentication off the test passes whatever Login1
            ' holds. Both operators evaluate every operand, so Login1.DialogResult is read even
            ' when the dialog was not shown.
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                TempSP = ClosedLoopSP2.Text '   Keep so it can be reported in the Audit Trail
                TempPowerSP = PowerSP2.Text '  Keep so it can be reported in the Audit Trail

                ' The display is cleared first so text left from an earlier entry is not taken as
                ' a new value when the keypad closes.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()

                Dim value As Single
                ' When parsing fails, value is 0, but the test below stops that 0 from being
                ' written.
                Dim parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, value)

                ' An empty display means the keypad was closed without an entry. Nothing is
                ' written and no audit record is made for this zone, nor when the text is not a number.
                If Keyboard1.Display1.Text = "" Or Not parsed Then
                    Keyboard1.Dispose()
                Else
                    ' Channel 0 writes a Single across two registers, at the zone's address
                    ' shifted by RuiOffset.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' The setpoint register is chosen when the mode label reads Auto or the
                        ' button reads OFF. In every other case the typed number is treated as
                        ' manual power.
                        If Cmode2Label.Text = "Auto" Or Auto2Btn.Text = "OFF" Then
                            ' Slot 0 is set up as a two-register write, the value is placed in
                            ' Float(0, 0), and UpdateOnce then starts one transfer of that slot.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = value
                            ComPort.UpdateOnce(0)
                            ' The wait is counted in loop passes, not in time, and nothing sleeps
                            ' between passes. It ends when the transfer is no longer busy, when
                            ' the count reaches TimeoutCount, or when CommError is set. The
                            ' message is shown only on the pass that reaches the count.
                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("91-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            ' Any wait that ends before the count clears CommError. When CommError
                            ' is already set on entry, the loop is skipped and Timeout stays 0, so
                            ' the flag is cleared here as long as TimeoutCount is above 0.
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            ' A result of 0 lets the readback run. Any other result leaves both
                            ' labels and ControlSP2 unchanged.
                            If ComPort.GetResult(0) = 0 Then
                                ' The same two registers are read back, so the label shows the
                                ' value held by the controller rather than the typed one.
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Timeout = 0
                                While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    Timeout = Timeout + 1
                                    If Timeout = MainStartup.TimeoutCount Then
                                        MessageBox.Show("92-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If Timeout < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If

                                ' PV2Number 2, 3 or 4 takes the units from ProfileUnits2, and any
                                ' other number takes them from Unit2. For example, 25.46 read back
                                ' is shown as 25.5 followed by the units.
                                If ControlMain.PV2Number = 2 Or ControlMain.PV2Number = 3 Or ControlMain.PV2Number = 4 Then
                                    ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & ControlMain.ProfileUnits2
                                    ' ControlSP2 receives the whole label text, including the
                                    ' units suffix.
                                    ControlMain.ControlSP2 = ClosedLoopSP2.Text
                                Else
                                    ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit2
                                    ControlMain.ControlSP2 = ClosedLoopSP2.Text
                                End If
                            End If
                        Else
                            ' The manual power value goes to the zone's power address, shifted by
                            ' RuiOffset like the setpoint.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = value
                            ComPort.UpdateOnce(0)
                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("93-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            ' Only a write result of 0 leads to the power register being read
                            ' back.
                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Timeout = 0
                                While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    Timeout = Timeout + 1
                                    If Timeout = MainStartup.TimeoutCount Then
                                        MessageBox.Show("94-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If Timeout < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If

                                ' Manual power is shown with a percent sign in the power label
                                ' and copied to ControlSP2.
                                PowerSP2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                                ControlMain.ControlSP2 = PowerSP2.Text
                            End If
                        End If
                    ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        ' Every channel below 4 other than 0 arrives here, negative numbers
                        ' included. One 16-bit register at 319 is written whatever the Auto or
                        ' Manual state, so this branch never changes manual power.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 319, MainStartup.UpdateRate0)
                        ' The F4 register holds a scaled 16-bit integer. For example, 25.46 with
                        ' F4Divisor2 = 10 gives 254.6, which CShort rounds to 255. A product
                        ' outside -32768..32767 throws, the Catch ends the handler, and
                        ' nothing is written.
                        ComPort.Register(0, 0) = CShort(value * ControlMain.F4Divisor2)
                        ComPort.UpdateOnce(0)
                        Dim Timeout As Integer = 0
                        While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                            Timeout = Timeout + 1
                            If Timeout = MainStartup.TimeoutCount Then
                                MessageBox.Show("95-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Timeout < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ' One register at 319 is read back, matching the single-register
                            ' write.
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 319, 1, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            Timeout = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("96-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            ' The raw register is divided by F4Divisor2 for display. For example,
                            ' 255 with a divisor of 10 shows as 25.5 followed by Unit2.
                            ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / ControlMain.F4Divisor2) & SetupInfoTemp.Unit2
                            ' This branch copies the text to ControlMain.SPValue2 and leaves
                            ' ControlMain.ControlSP2 as it was.
                            ControlMain.SPValue2.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / ControlMain.F4Divisor2) & SetupInfoTemp.Unit2
                        End If

                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                        ' This branch is reached only for F4ChannelNumber 10. It writes the same
                        ' float registers as channel 0, but its setpoint always shows Unit2.
                        If Cmode2Label.Text = "Auto" Or Auto2Btn.Text = "Off" Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = value
                            ComPort.UpdateOnce(0)
                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("97-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            ' As in the other branches, the readback and the label update happen
                            ' only when the write result is 0.
                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Timeout = 0
                                While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    Timeout = Timeout + 1
                                    If Timeout = MainStartup.TimeoutCount Then
                                        MessageBox.Show("98-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If Timeout < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                ' The units always come from Unit2 here, whatever PV2Number holds.
                                ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit2
                                ControlMain.ControlSP2 = ClosedLoopSP2.Text
                            End If
                        Else
                            ' In manual mode, channel 10 writes power to the same shifted
                            ' two-register address as channel 0.
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            ComPort.Float(0, 0) = value
                            ComPort.UpdateOnce(0)
                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("99-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            If ComPort.GetResult(0) = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)
                                Timeout = 0
                                While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                    Timeout = Timeout + 1
                                    If Timeout = MainStartup.TimeoutCount Then
                                        MessageBox.Show("100-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If Timeout < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                                PowerSP2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                                ControlMain.ControlSP2 = PowerSP2.Text
                            End If
                        End If
                    Else
                        ' This covers every channel number not handled above, including 4 to 9, 11
                        ' and up, and negative values. For example, with InputScale 1, an entry of
                        ' 12.3 is sent as 123. The same register is read back after the write.
                        value = value * (SetupInfoTemp.InputScale * 10)

                        ' The already scaled value goes to register 41 as a setpoint or to
                        ' register 42 as manual power, one register each.
                        If Cmode2Label.Text = "Auto" Or Auto2Btn.Text = "Off" Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 41, 1, MainStartup.UpdateRate0)
                            ' With InputScale 2 the factor is 20, so an entry of 12.3 is placed in
                            ' the register as about 246.
                            ComPort.Register(0, 0) = value
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 42, 1, MainStartup.UpdateRate0)
                            ComPort.Register(0, 0) = value
                        End If
                        ComPort.UpdateOnce(0)
                        Dim Timeout As Integer = 0
                        While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                            Timeout = Timeout + 1
                            If Timeout = MainStartup.TimeoutCount Then
                                ' The write wait and the readback wait in this branch both show
                                ' code 89, so the number alone does not say which of them ran out.
                                MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Timeout < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The mode test is repeated to pick the address to read back, so it
                            ' must match the choice made for the write.
                            If Cmode2Label.Text = "Auto" Or Auto2Btn.Text = "Off" Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 41, 1, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 42, 1, MainStartup.UpdateRate0)
                            End If
                            ComPort.UpdateOnce(0)
                            Timeout = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            If Cmode2Label.Text = "Auto" Or Auto2Btn.Text = "Off" Then
                                ' The register is divided by the same factor used to scale the
                                ' entry. For example, 246 with InputScale 2 gives 12.3, shown with
                                ' Unit2.
                                ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & SetupInfoTemp.Unit2
                                ControlMain.ControlSP2 = ClosedLoopSP2.Text
                            Else
                                ' In manual mode the readback goes to the power label with a
                                ' percent sign, and ControlSP2 receives that text.
                                PowerSP2.Text = String.Format("{0:0.0}", ComPort.Register(0, 0) / (SetupInfoTemp.InputScale * 10)) & " %"
                                ControlMain.ControlSP2 = PowerSP2.Text
                            End If
                        End If
                    End If

                    ' The audit record is made whenever a number was entered, even after a failed
                    ' write or a timeout. Only a label text of "Manual" selects the power texts.
                    ' When the labels did not change, the old and new texts passed here are the
                    ' same. In channels 1 to 3 the power label is never updated, so a Manual
                    ' record there repeats the earlier power text.
                    If Cmode2Label.Text = "Manual" Then
                        AddAudit.Controller(ControlMain, TempPowerSP, PowerSP2.Text, "Change Setpoint " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        AddAudit.Controller(ControlMain, TempSP, ClosedLoopSP2.Text, "Change Setpoint " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                    End If

                    ' The keypad is disposed on both the entry path and the no-entry path above.
                    Keyboard1.Dispose()

                End If
                ' Login1 is disposed here whether or not it was shown.
                Login1.Dispose()
            Else
                ' A failed re-authentication ends the handler before the keypad opens, so nothing
                ' is written or audited.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Only the message is shown here, and Keyboard1 and Login1 are left as they were when
            ' the exception was thrown.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Changes zone 4 in the same order as zone 2. It has no channel switch: it always writes a
    ''' float pair at SetPoint4Addr or ManualPwrAddr4, without adding RuiOffset, and it shows units
    ''' from Unit4.
    ''' </summary>
    Private Sub SPBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPBtn4.Click
        Try
            Dim Held = Me.Text
            SelectForm.Used(Held, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = Held
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            ' The same precedence applies as for zone 2: the login result and LoginFlag must both
            ' pass, unless re-authentication is off.
            If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The texts from before the change are kept in the same shared fields the zone 2
                ' handler uses, and they are overwritten on each click.
                TempSP = ClosedLoopSP4.Text '   Keep so it can be reported in the Audit Trail
                TempPowerSP = PowerSP4.Text '  Keep so it can be reported in the Audit Trail

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()

                Dim value As Single
                Dim parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, value)

                ' An empty or unparsable entry skips the write and the audit, and only the keypad
                ' is disposed.
                If Keyboard1.Display1.Text = "" Or Not parsed Then
                    Keyboard1.Dispose()
                Else
                    ' The Auto label or an OFF button selects the setpoint register. Anything else
                    ' writes manual power.
                    If CMode4Label.Text = "Auto" Or Auto4Btn.Text = "OFF" Then
                        ' Unlike zone 2, the address is used without RuiOffset.
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint4Addr, 2, MainStartup.UpdateRate0)
                        ComPort.Float(0, 0) = value
                        ComPort.UpdateOnce(0)
                        Dim Timeout As Integer = 0
                        While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                            Timeout = Timeout + 1
                            If Timeout = MainStartup.TimeoutCount Then
                                MessageBox.Show("101-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Timeout < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        ' The readback happens only when the write result is 0. Otherwise
                        ' ClosedLoopSP4 and ControlSP4 keep their earlier text.
                        If ComPort.GetResult(0) = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint4Addr, 2, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            Timeout = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("102-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            ' The value read back is shown with one decimal and Unit4, for example
                            ' 80.25 as 80.3 followed by the units, and the same text goes to
                            ' ControlSP4.
                            ClosedLoopSP4.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit4
                            ControlMain.ControlSP4 = ClosedLoopSP4.Text
                        End If
                    Else
                        ' Manual power for zone 4 uses two registers at ManualPwrAddr4, again
                        ' without RuiOffset.
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.Float(0, 0) = value
                        ComPort.UpdateOnce(0)
                        Dim Timeout As Integer = 0
                        While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                            Timeout = Timeout + 1
                            If Timeout = MainStartup.TimeoutCount Then
                                MessageBox.Show("103-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Timeout < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ManualPwrAddr4, 2, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            Timeout = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And Not ControlMain.CommError
                                Timeout = Timeout + 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("104-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If
                            ' The power readback is shown with a percent sign, and ControlSP4
                            ' receives that text in place of a setpoint.
                            PowerSP4.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & " %"
                            ControlMain.ControlSP4 = PowerSP4.Text
                        End If
                    End If
                    ' This runs only when a value was entered on the keypad.
                    If CMode4Label.Text = "Manual" Then
                        ' The choice of record depends on the label alone. When the write or
                        ' readback failed, the texts passed here are the values from before the
                        ' change.
                        AddAudit.Controller(ControlMain, TempPowerSP, PowerSP4.Text, "Change Setpoint " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        AddAudit.Controller(ControlMain, TempSP, ClosedLoopSP4.Text, "Change Setpoint " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    Keyboard1.Dispose()
                End If

                ' Login1 is disposed after both the entry path and the no-entry path.
                Login1.Dispose()
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Besides showing the message, this handler also disposes both dialogs when an
            ' exception is thrown.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try

    End Sub


End Class
