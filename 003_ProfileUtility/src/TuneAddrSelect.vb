' Lets the operator change six tuning values on a networked controller from this form, with one
' button handler per value. Each handler takes a number from the Keyboard1 dialog and writes it as
' a float over two holding registers through request slot 0 of ComPort. It waits for the reply by
' polling, then reads the same registers back and shows the read-back value in the matching label.
' The shared ControlMain.CommError flag is set on a timeout and cleared on any reply in time, so
' the handlers affect each other through it. The label's old text, kept in the shared TempValue
' field, and its new text go to AddAudit.Controller only after both transfers succeed.
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes the value at ControlMain.OuterHeatPBAddr2 shifted by SetupInfoTemp.RuiOffset. The
    ''' steps run in this order: ask, write, wait, check, read back, wait, check, show, audit.
    ''' </summary>
    Private Sub OuterHeatPBBtn2_Click(sender As Object, e As EventArgs) Handles OuterHeatPBBtn2.Click
        Try
            ' Clicks that arrive while IsLoaded is False do nothing at all, not even the dialog.
            If IsLoaded = True Then
                Dim CPValue As Single
                ' Runs before any input is taken, so it happens on every click, even when the user
                ' then types nothing or text that does not parse.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Cleared first so that the parse below sees only what was typed in this dialog
                ' session, not the entry left from an earlier click.
                Keyboard1.Display1.Text = ""
                ' ShowDialog blocks this handler until the keypad closes, so Display1.Text holds
                ' the finished entry.
                Keyboard1.ShowDialog()
                ' The old label text is taken before the write so the audit can record before and
                ' after. TempValue is a form-level field shared by all six handlers and is
                ' overwritten even when the entry is then abandoned.
                TempValue = OuterHeatPBLbl2.Text
                ' If the entered text does not parse, the handler leaves before any Modbus traffic
                ' and before any audit record, as it does for an empty entry below.
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ' A Single is 32 bits and a Modbus holding register is 16, so the count is 2. With
                ' OuterHeatPBAddr2 at 100 and RuiOffset at 20, the write goes to registers 120 and
                ' 121.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterHeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ' The float is placed in the first data position of slot 0 after the request is
                ' set up and before UpdateOnce(0) starts it.
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                ' t counts passes of a loop that has no sleep, so TimeoutCount is a number of
                ' polls whose length in time depends on how fast IsBusy returns.
                Dim t As Integer = 0
                ' The wait counts polls while request 0 is busy, even when CommError is still set
                ' from an earlier timeout. With TimeoutCount 500, a reply after 37 polls leaves t at
                ' 37.
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    ' The message is shown once, on the pass that brings t to TimeoutCount; the
                    ' While test then fails and the loop ends.
                    If t = MainStartup.TimeoutCount Then
                        ' Each wait in this class has its own number from 284 to 295: the even one
                        ' for the write and the odd one for the read-back. The number shows which
                        ' step of which handler timed out.
                        MessageBox.Show("284-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' Any exit before TimeoutCount clears the shared CommError flag. So each new click tries the
                ' port again instead of staying locked out by an earlier timeout.
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' A result of 0 is taken as success. Any other result skips the read-back and ends
                ' in the Load Error message, which leaves the label unchanged.
                If ComPort.GetResult(0) = 0 Then
                    ' The read uses the same address and count as the write, so the label shows
                    ' what the controller now holds rather than what was typed.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterHeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    ' Reset so that the read-back gets its own full TimeoutCount of polls.
                    t = 0
                    ' This loop also stops when CommError is set. If the flag is still True on
                    ' entry, no poll is made, t stays 0 and the check below clears the flag.
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("285-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' One decimal place plus Unit2: a read-back of 12.34 shows as "12.3"
                        ' followed by the unit text.
                        OuterHeatPBLbl2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) & SetupInfoTemp.Unit2
                        ' The audit is reached only when both transfers report 0, so a failed
                        ' write or read leaves no audit record.
                        AddAudit.Controller(ControlMain, TempValue, OuterHeatPBLbl2.Text, "Change Outer Heat PB 2", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        ' Reached when the write succeeded but the read-back did not, so the
                        ' controller may hold the new value while the label still shows the old
                        ' one.
                        MessageBox.Show("Outer Heat PB 2 Error")
                    End If
                Else
                    MessageBox.Show("Outer Heat PB Load Error")
                End If

            End If
        Catch ex As Exception
            ' Any exception ends the handler with its message; the label keeps whatever text it
            ' had when the exception occurred.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same write, read-back and audit steps as the heat handler, at OuterCoolPBAddr2 plus
    ''' RuiOffset, but the label is shown as a whole number with no unit.
    ''' </summary>
    Private Sub OuterCoolPBBtn2_Click(sender As Object, e As EventArgs) Handles OuterCoolPBBtn2.Click
        Try
            If IsLoaded = True Then
                Dim CPValue As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = OuterCoolLbl2.Text
                ' An entry that does not parse, such as text typed in error, ends the handler here
                ' with no traffic.
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ' The offset is added here as in the other three outer handlers; only the setpoint
                ' handlers write to their address unchanged.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterCoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                Dim t As Integer = 0
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    If t = MainStartup.TimeoutCount Then
                        ' Write-side timeout of this handler; 287 below marks its read-back
                        ' timeout.
                        MessageBox.Show("286-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' The result is checked even after a timeout, so the path taken then depends on
                ' what GetResult(0) reports.
                If ComPort.GetResult(0) = 0 Then
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterCoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    t = 0
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("287-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' "{0:0}" rounds to a whole number: 7.6 shows as "8". The audit then
                        ' records that rounded text as the new value.
                        OuterCoolLbl2.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                        AddAudit.Controller(ControlMain, TempValue, OuterCoolLbl2.Text, "Change Outer Cool PB 2", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Outer Cool PB 1 Error")
                    End If
                Else
                    ' The write did not report success, so no read-back is made and OuterCoolLbl2
                    ' keeps its old text.
                    MessageBox.Show("Ouer Cool PB 1 Load Error")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the value at OuterIntAddr2 plus RuiOffset with the same write-then-confirm sequence;
    ''' the audit text names it Outer Integral 2.
    ''' </summary>
    Private Sub OuterIntBtn2_Click(sender As Object, e As EventArgs) Handles OuterIntBtn2.Click
        Try
            If IsLoaded = True Then
                Dim CPValue As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The label text at this moment, for example "5", becomes the old value in the
                ' audit if both transfers succeed.
                TempValue = OuterIntLbl2.Text
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterIntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                Dim t As Integer = 0
                ' This first wait does not look at CommError, so it polls even when an earlier
                ' click left the flag set.
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    If t = MainStartup.TimeoutCount Then
                        MessageBox.Show("288-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' Only a write reported as 0 leads to the read-back below.
                If ComPort.GetResult(0) = 0 Then
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterIntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    t = 0
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("289-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' The label is rounded to a whole number with no unit, as in the cool and
                        ' derivative handlers: 4.49 shows as "4".
                        OuterIntLbl2.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                        AddAudit.Controller(ControlMain, TempValue, OuterIntLbl2.Text, "Change Outer Integral 2", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Outer Cool PB 2 Error")
                    End If
                Else
                    MessageBox.Show("Outer Cool PB 2 Load Error")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the value at OuterDerAddr2 plus RuiOffset with the same sequence; its waits use
    ''' message numbers 290 and 291.
    ''' </summary>
    Private Sub OuterDerBtn2_Click(sender As Object, e As EventArgs) Handles OuterDerBtn2.Click
        Try
            If IsLoaded = True Then
                Dim CPValue As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = OuterDerLbl2.Text
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ' The count of 2 registers matches the single float stored at index 0 of slot 0 on
                ' the next line.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterDerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                Dim t As Integer = 0
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    If t = MainStartup.TimeoutCount Then
                        MessageBox.Show("290-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' A reply within TimeoutCount polls clears CommError for every handler that reads
                ' it.
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                If ComPort.GetResult(0) = 0 Then
                    ' The read-back targets the same two registers just written.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterDerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    t = 0
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("291-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' The whole-number text shown here is also what the audit records on the
                        ' next line.
                        OuterDerLbl2.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                        AddAudit.Controller(ControlMain, TempValue, OuterDerLbl2.Text, "Change Outer Derivative 2", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Outer DER 2 Error")
                    End If
                Else
                    MessageBox.Show("Outer DER 2 Load Error")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the setpoint at ControlMain.SetPoint2Addr directly, with no RuiOffset added, then
    ''' reads it back and audits it like the other handlers.
    ''' </summary>
    Private Sub SetpointBtn2_Click(sender As Object, e As EventArgs) Handles SetpointBtn2.Click
        Try
            If IsLoaded = True Then
                Dim CPValue As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The old text still carries its unit suffix, so the audit compares two texts that
                ' each end in a unit.
                TempValue = SetpointLbl2.Text
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ' Unlike the four outer handlers, this address is used as it stands.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr, 2, MainStartup.UpdateRate0)
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                Dim t As Integer = 0
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    If t = MainStartup.TimeoutCount Then
                        MessageBox.Show("292-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' Clears CommError only when the write reply came in time.
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                If ComPort.GetResult(0) = 0 Then
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint2Addr, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    t = 0
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("293-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' The unit suffix depends on ControlMain.Cascade1Used: Unit2 when it is
                        ' False and Unit3 when it is True. A read-back of 75.25 shows as "75.3"
                        ' followed by that unit text.
                        If ControlMain.Cascade1Used = False Then
                            SetpointLbl2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) & SetupInfoTemp.Unit2
                        Else
                            SetpointLbl2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) & SetupInfoTemp.Unit3
                        End If
                        AddAudit.Controller(ControlMain, TempValue, SetpointLbl2.Text, "Change Setpoint 2", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Setpoint 2 Error")
                    End If
                Else
                    ' The write did not report success, so SetpointLbl2 keeps its old text and no
                    ' audit is made.
                    MessageBox.Show("Setpoint 2 Load Error")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the setpoint at ControlMain.SetPoint3Addr, again with no offset, and uses waits 294
    ''' and 295.
    ''' </summary>
    Private Sub SetpointBtn3_Click(sender As Object, e As EventArgs) Handles SetpointBtn3.Click
        Try
            If IsLoaded = True Then
                Dim CPValue As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
               SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' Captured before the parse, so a cancelled entry still replaces TempValue while
                ' leaving the label and controller untouched.
                TempValue = SetpointLbl3.Text
                If Not Single.TryParse(Keyboard1.Display1.Text, CPValue) Then Exit Sub
                If Keyboard1.Display1.Text = "" Then Exit Sub
                ' Two registers hold the single float at index 0 of slot 0, as in every handler
                ' here.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint3Addr, 2, MainStartup.UpdateRate0)
                ComPort.set_Float(0, 0, CPValue)
                ComPort.UpdateOnce(0)
                Dim t As Integer = 0
                While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount
                    t = t + 1
                    If t = MainStartup.TimeoutCount Then
                        MessageBox.Show("294-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                If ComPort.GetResult(0) = 0 Then
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint3Addr, 2, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    t = 0
                    ' A CommError left set by the first wait stops this wait at once, with t still
                    ' 0.
                    While ComPort.IsBusy(0) And t < MainStartup.TimeoutCount And Not ControlMain.CommError
                        t = t + 1
                        If t = MainStartup.TimeoutCount Then
                            MessageBox.Show("295-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If t < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ' This setpoint always takes Unit3, with no cascade check: a read-back of
                        ' 20 shows as "20.0" followed by Unit3.
                        SetpointLbl3.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) & SetupInfoTemp.Unit3
                        AddAudit.Controller(ControlMain, TempValue, SetpointLbl3.Text, "Change Setpoint 3", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Setpoint 3 Error")
                    End If
                Else
                    ' Shown when the write reports anything other than 0; the read-back and audit
                    ' are skipped.
                    MessageBox.Show("Setpoint 3 Load Error")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
