' Lets the operator type new values for four tuning settings of a networked controller (the values
' shown in OuterCoolPBLbl1, OuterIntLbl1, OuterDerLbl1 and SetpointLbl1), one button each. Every
' handler takes the same path: clear and open the Keyboard1 keypad, parse its text as a Single,
' write it to a register pair through slot 0 of ComPort, poll until the port is idle, read the
' same pair back, and show the read-back value. The old label text is kept in TempValue so
' AddAudit.Controller can log the old and new values. ControlMain.CommError is shared state: the
' polling loops set it on timeout and clear it on a timely finish, and each second loop reads it.
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label changes only from the read-back, so after a successful click it shows the value
    ''' the controller reports, not the typed text.
    ''' </summary>
    Private Sub OuterCoolPBBtn1_Click(sender As Object, e As EventArgs) Handles OuterCoolPBBtn1.Click
        Try
            Dim Temp As Single
            ' Clicks do nothing until IsLoaded is True.
            If IsLoaded = True Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Display1 is cleared first, so a keypad closed without typing leaves text that
                ' Single.TryParse rejects, and an earlier entry is never sent again.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' Captured before any port traffic, so the audit entry records the text shown
                ' before the change, with its display rounding.
                TempValue = OuterCoolPBLbl1.Text
                ' Writes happen only for channel number 0 or above 9. Channels 1 to 9, and text
                ' that does not parse, end the click with no message and no port traffic.
                If Single.TryParse(Keyboard1.Display1.Text, Temp) AndAlso Keyboard1.Display1.Text <> "" AndAlso (SetupInfoTemp.F4ChannelNumber = 0 OrElse SetupInfoTemp.F4ChannelNumber > 9) Then

                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' Channel 0 targets OuterCoolPBAddr1 shifted by RuiOffset. For example,
                        ' address 300 with offset 10 gives register 310. A count of 2 registers is
                        ' used because one Single spans two 16-bit Modbus registers.
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterCoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        ' Above channel 9, ZoneLoopComboBox1 picks the register: 0 selects
                        ' CoolPBAddr2, and any other value selects CoolPBAddr1. Both are shifted
                        ' by RuiOffset.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ' The value is placed in slot 0 after the request is set up and before
                    ' UpdateOnce sends it. Every handler here uses slot 0, and each one polls it
                    ' to idle before using it again.
                    ComPort.Float(0, 0) = Temp
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    ' This wait counts loop passes, not time. It ends when the port is no longer
                    ' busy or when the count reaches TimeoutCount, even with CommError still set
                    ' from an earlier timeout.
                    Do While ComPort.IsBusy(0) And (I < MainStartup.TimeoutCount)
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("276-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' CommError is cleared only when the port went idle before the count ran out.
                    If I < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' A result of 0 counts as success. Only then is the same register pair read
                    ' back, using the same channel and zone choice as the write.
                    If ComPort.GetResult(0) = 0 Then
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterCoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        Do While ComPort.IsBusy(0) And (K < MainStartup.TimeoutCount And ControlMain.CommError = False)
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("277-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' "{0:0}" rounds to a whole number, so a read-back of 12.6 shows as
                            ' 13. The audit receives this rounded text as the new value.
                            OuterCoolPBLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, OuterCoolPBLbl1.Text, "Change Outer Heat PB 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' The write succeeded but the read-back failed, so the label keeps its
                            ' old text and no audit entry is made.
                            MessageBox.Show("Outer Cool PB Error")
                        End If
                    Else
                        MessageBox.Show("Outer Cool PB Load Error")
                    End If
                End If
            End If
        Catch ex As System.Exception
            ' Any exception from the keypad, port or audit call ends the click here. If
            ' AddAudit.Controller threw, the label already shows the new value.
            MessageBox.Show("Outer Cool PB Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same write, poll, read-back and audit sequence as OuterCoolPBBtn1_Click, aimed at the
    ''' OuterIntAddr1, IntAddr2 and IntAddr1 registers.
    ''' </summary>
    Private Sub OuterIntBtn1_Click(sender As Object, e As EventArgs) Handles OuterIntBtn1.Click
        Try
            Dim Temp As Single
            If IsLoaded = True Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = OuterIntLbl1.Text
                ' And and Or evaluate both sides, but the outcome matches the first handler: empty
                ' or non-numeric text fails TryParse, and channels 1 to 9 are skipped.
                If Single.TryParse(Keyboard1.Display1.Text, Temp) And (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then

                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterIntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        ' Zone choice for channels above 9: ZoneLoopComboBox1 = 0 selects
                        ' IntAddr2, and any other value selects IntAddr1.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ComPort.Float(0, 0) = Temp
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And (I < MainStartup.TimeoutCount)
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("278-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' A nonzero result from the write means no read-back is attempted, and the
                    ' "Load Error" message below is shown instead.
                    If ComPort.GetResult(0) = 0 Then

                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ' The read must use the same address choice as the write so the label
                            ' reflects the register just changed.
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterIntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If

                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        ' Skipped entirely when CommError is already True. K then stays 0 and
                        ' CommError is cleared just below.
                        Do While ComPort.IsBusy(0) And (K < MainStartup.TimeoutCount And ControlMain.CommError = False)
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("279-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then

                            ' Rounded to a whole number for display. A read-back of 3.4 shows as
                            ' 3.
                            OuterIntLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, OuterIntLbl1.Text, "Change Outer Heat Int 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune Outer Heat Int 1 Error")
                        End If
                    Else
                        MessageBox.Show("Tune Outer Heat Int 1 Load Error")
                    End If
                End If
            End If
        Catch ex As System.Exception
            MessageBox.Show("Tune Outer Heat Int 1 Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence again, aimed at the OuterDerAddr1, DerAddr2 and DerAddr1 registers.
    ''' </summary>
    Private Sub OuterDerBtn1_Click(sender As Object, e As EventArgs) Handles OuterDerBtn1.Click
        Try
            Dim Temp As Single
            If IsLoaded = True Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = OuterDerLbl1.Text
                ' Only a parsed number and channel 0 or above 9 reach the port. Anything else ends
                ' the click silently.
                If Single.TryParse(Keyboard1.Display1.Text, Temp) And (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then

                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterDerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        ' For channels above 9, ZoneLoopComboBox1 = 0 selects DerAddr2, and any
                        ' other value selects DerAddr1, each plus RuiOffset.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ComPort.Float(0, 0) = Temp
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And (I < MainStartup.TimeoutCount)
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("280-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' The read-back runs only when the write reported 0.
                    If ComPort.GetResult(0) = 0 Then
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterDerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        ' Like the other second waits, this loop stops as soon as CommError is
                        ' True, so a timeout in the write phase means no wait here.
                        Do While ComPort.IsBusy(0) And (K < MainStartup.TimeoutCount And ControlMain.CommError = False)
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("281-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The displayed value is the rounded read-back, not the typed entry.
                            OuterDerLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, OuterDerLbl1.Text, "Change Outer Heat Derivative 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Outer Heat DER 1 Error")
                        End If
                    Else
                        MessageBox.Show("Outer Heat DER 1 Load Error")
                    End If
                End If
            End If
        Catch ex As System.Exception
            MessageBox.Show("Outer Heat DER 1 Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the three handlers above, this one has no channel or zone test and adds no RuiOffset.
    ''' Every parsed value goes straight to SetPoint1Addr.
    ''' </summary>
    Private Sub SetpointBtn1_Click(sender As Object, e As EventArgs) Handles SetpointBtn1.Click
        Try
            Dim Temp As Single
            If IsLoaded = True Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = SetpointLbl1.Text
                ' Only the parse decides whether anything is sent. Empty or non-numeric keypad
                ' text ends the click with no message.
                If Single.TryParse(Keyboard1.Display1.Text, Temp) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Temp
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    ' Bounded by TimeoutCount passes rather than time. Reaching the count shows
                    ' message 282 and sets CommError.
                    Do While ComPort.IsBusy(0) And (I < MainStartup.TimeoutCount)
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("282-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The read uses the same fixed register as the write, so the label
                        ' reflects what the controller stored.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        ' Does not run while CommError is True, so a write-phase timeout leaves K
                        ' at 0 and CommError is cleared below.
                        Do While ComPort.IsBusy(0) And (K < MainStartup.TimeoutCount And ControlMain.CommError = False)
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("283-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' One decimal place plus the Unit1 text. For example, 25.04 read back
                            ' shows as "25.0" followed by Unit1, and this text with its unit is
                            ' what the audit records.
                            SetpointLbl1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit1
                            AddAudit.Controller(ControlMain, TempValue, SetpointLbl1.Text, "Change Setpoint 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' Read-back failed after a good write, so the label keeps the old
                            ' setpoint text and nothing is audited.
                            MessageBox.Show("Setpoint 1 Error")
                        End If
                    Else
                        MessageBox.Show("Setpoint 1 Load Error")
                    End If
                End If
            End If
        Catch ex As System.Exception
            ' Exceptions from any step end here. The label is changed only if the failure came
            ' after the read-back.
            MessageBox.Show("Setpoint 1 Error: " & ex.Message)
        End Try
    End Sub

End Class
