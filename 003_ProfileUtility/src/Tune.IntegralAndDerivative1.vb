' Handles the Tune form buttons that change integral settings 1 to 4 and derivative setting 1 by
' writing a typed number to the controller and reading it back. Each handler runs the same
' sequence. It opens the shared Keyboard1 dialog and parses its text, then queues a write through
' ComPort slot 0 and spins until IsBusy clears or the pass limit is reached. If GetResult is zero,
' it queues a read of the same address and shows the value read back. All handlers share
' ControlMain.CommError and ComPort.Float(0, 0), which carries the value out and back; the audit
' entry is added only after a successful read-back.
Imports System
Imports System.Threading.Thread


Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes integral 1. The register address depends on F4ChannelNumber and ZoneLoopComboBox1,
    ''' and that same choice is made again for the read-back.
    ''' </summary>
    Private Sub IntBtn1_Click(sender As Object, e As EventArgs) Handles IntBtn1.Click
        Try
            ' Clicks that arrive while IsLoaded is not True do nothing at all, so no dialog,
            ' traffic or message.
            If IsLoaded = True Then
                Dim temp As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Clearing the display first means a value typed for an earlier button is never
                ' reused; if the dialog closes with nothing typed, the text stays empty and
                ' nothing is sent.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The label still holds the previous value here, because it is only overwritten
                ' after a successful read-back; AddAudit later receives this as the old value.
                TempValue = IntLbl1.Text
                ' Example: "12.5" parses to 12.5 and continues; "abc" or "" fails, and the handler
                ' ends silently with no write and no message.
                Dim parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, temp)
                If Keyboard1.Display1.Text <> "" AndAlso parsed Then
                    ' Channel 0 and channels above 9 both use an address plus RuiOffset. Above 9,
                    ' ZoneLoopComboBox1 = 0 selects IntAddr1 and any other value selects IntAddr2.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' The count 2 matches the two 16-bit Modbus registers that one 32-bit
                        ' Single occupies.
                        ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    Else
                        ' Channel numbers 1 to 9, and any negative number, leave the handler here
                        ' before anything is written, with no message shown.
                        Exit Sub
                    End If

                    ' The request is set up first, then the value is placed in slot 0's float
                    ' buffer, and only then is UpdateOnce called. IsBusy polling follows that
                    ' call.
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Timeout As Integer = 0
                    ' TimeoutCount is a number of loop passes, not a time. The loop polls IsBusy
                    ' with no pause between passes, even when CommError is still set from an earlier
                    ' timeout.
                    Do Until ComPort.IsBusy(0) = False Or Timeout >= MainStartup.TimeoutCount
                        Timeout += 1
                        ' The message appears once, on the pass that reaches the limit, and that
                        ' same count ends the loop. Example: with TimeoutCount 5000 and the port
                        ' still busy, pass 5000 shows code 233 and sets CommError. If TimeoutCount
                        ' is 0, the loop runs no passes and no message appears.
                        If Timeout = MainStartup.TimeoutCount Then
                            MessageBox.Show("233-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' Any wait that ends before the limit clears the shared error flag. GetResult
                    ' below decides whether the write actually succeeded.
                    If Timeout < MainStartup.TimeoutCount Then
                        ' With TimeoutCount 0, Timeout is 0 and the test is false, so CommError
                        ' keeps whatever value it had before.
                        ControlMain.CommError = False
                    End If
                    ' A nonzero result skips the read-back and shows "Tune INT Load Error", and
                    ' the label keeps its old text.
                    If ComPort.GetResult(0) = 0 Then
                        ' This repeats the address choice made for the write. Channels 1 to 9
                        ' cannot reach this point because the handler already exited for them.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Dim Timeout2 As Integer = 0

                        ' This wait also stops when CommError is True. If the flag is already set
                        ' on entry, the loop runs no passes, Timeout2 stays 0, and the check below
                        ' clears the flag.
                        Do Until ComPort.IsBusy(0) = False Or Timeout2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True
                            Timeout2 += 1
                            If Timeout2 = MainStartup.TimeoutCount Then
                                ' Each wait in this file has its own number, from 233 to 242, so a
                                ' reported message shows which handler and which step ran out of
                                ' passes.
                                MessageBox.Show("234-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If Timeout2 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The label shows the value read back from the controller, not the
                            ' typed one, rounded to a whole number. Example: a read-back of 12.6
                            ' shows "13".
                            IntLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit records the formatted label texts, old and new, not the
                            ' raw Single values.
                            AddAudit.Controller(ControlMain, TempValue, IntLbl1.Text, "Change Heat Integral 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' This is reached when the write succeeded but the read-back failed,
                            ' so the controller may hold the new value while the label still shows
                            ' the old one.
                            MessageBox.Show("Tune INT Error")
                        End If
                    Else
                        MessageBox.Show("Tune INT Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception, whether from SelectForm.Used, the dialog, parsing or the port calls,
            ' ends the handler with only its message. CommError keeps the last value it was given.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes integral 2. Unlike IntBtn1, it checks neither the channel number nor empty text and
    ''' always uses IntAddr2 plus RuiOffset.
    ''' </summary>
    Private Sub IntBtn2_Click(sender As Object, e As EventArgs) Handles IntBtn2.Click
        Try
            If IsLoaded = True Then
                Dim temp As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The old label text is captured before the write, for the audit entry.
                TempValue = IntLbl2.Text

                ' An empty or non-numeric entry fails here and ends the handler silently.
                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' The address here does not depend on F4ChannelNumber or ZoneLoopComboBox1.
                    ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Timeout As Integer = 0
                    Do Until ComPort.IsBusy(0) = False Or Timeout >= MainStartup.TimeoutCount
                        Timeout += 1
                        ' Code 235 marks a write that is still busy after TimeoutCount passes.
                        If Timeout = MainStartup.TimeoutCount Then
                            MessageBox.Show("235-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' A wait that finishes before the limit clears CommError even if an earlier
                    ' handler had set it.
                    If Timeout < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The read-back uses the same address as the write, so the label reflects
                        ' what the controller now holds.
                        ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim Timeout2 As Integer = 0

                        ' The loop ends as soon as the port is idle, the limit is reached, or
                        ' CommError is set.
                        Do Until ComPort.IsBusy(0) = False Or Timeout2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True
                            Timeout2 += 1
                            If Timeout2 = MainStartup.TimeoutCount Then
                                MessageBox.Show("236-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If Timeout2 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' Example: a read-back of 7.4 displays "7".
                            IntLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, IntLbl2.Text, "Change Heat Integral 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune INT Error")
                        End If
                    Else
                        ' Reached when the write's GetResult is nonzero; no read is attempted.
                        MessageBox.Show("Tune INT Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes integral 3. It follows IntBtn2's sequence but addresses IntAddr3 without adding
    ''' RuiOffset.
    ''' </summary>
    Private Sub IntBtn3_Click(sender As Object, e As EventArgs) Handles IntBtn3.Click
        Try
            If IsLoaded = True Then
                Dim temp As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The previous label text goes to the audit as the old value.
                TempValue = IntLbl3.Text

                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' No RuiOffset is added here, unlike the IntAddr1 and IntAddr2 writes.
                    ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr3, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Timeout As Integer = 0
                    Do Until ComPort.IsBusy(0) = False Or Timeout >= MainStartup.TimeoutCount
                        Timeout += 1
                        If Timeout = MainStartup.TimeoutCount Then
                            ' Code 237 marks a write that is still busy after TimeoutCount passes.
                            MessageBox.Show("237-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If Timeout < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The read-back uses the same unoffset IntAddr3 as the write.
                        ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr3, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim Timeout2 As Integer = 0
                        Do Until ComPort.IsBusy(0) = False Or Timeout2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True
                            Timeout2 += 1
                            If Timeout2 = MainStartup.TimeoutCount Then
                                ' Code 238 marks a read-back that is still busy after TimeoutCount
                                ' passes.
                                MessageBox.Show("238-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If Timeout2 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The displayed value is rounded to a whole number from the value read
                            ' back.
                            IntLbl3.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, IntLbl3.Text, "Change Heat Integral 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune INT Error")
                        End If
                    Else
                        MessageBox.Show("Tune INT Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes integral 4. It follows IntBtn3's sequence with IntAddr4, again without RuiOffset.
    ''' </summary>
    Private Sub IntBtn4_Click(sender As Object, e As EventArgs) Handles IntBtn4.Click
        Try
            If IsLoaded = True Then
                Dim temp As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The old text is saved before the label can change.
                TempValue = IntLbl4.Text

                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' IntAddr4 is used as it stands, with no offset added.
                    ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr4, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Timeout As Integer = 0
                    Do Until ComPort.IsBusy(0) = False Or Timeout >= MainStartup.TimeoutCount
                        Timeout += 1
                        If Timeout = MainStartup.TimeoutCount Then
                            ' Code 239 marks a write that is still busy after TimeoutCount passes.
                            MessageBox.Show("239-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If Timeout < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The read-back uses the same address, so a mismatch would show the
                        ' controller's value, not the typed one.
                        ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.IntAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim Timeout2 As Integer = 0
                        Do Until ComPort.IsBusy(0) = False Or Timeout2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True
                            Timeout2 += 1
                            If Timeout2 = MainStartup.TimeoutCount Then
                                ' Code 240 marks a read-back that is still busy after TimeoutCount
                                ' passes.
                                MessageBox.Show("240-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If Timeout2 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The label is updated only when both the write and the read-back
                            ' report a zero result.
                            IntLbl4.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, IntLbl4.Text, "Change Heat Integral 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune INT Error")
                        End If
                    Else
                        ' Reached when the write's GetResult is nonzero.
                        MessageBox.Show("Tune INT Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes derivative 1. Addresses are chosen as in IntBtn1, using DerAddr1 and DerAddr2, but
    ''' there is no separate empty-text test; TryParse alone rejects an empty entry.
    ''' </summary>
    Private Sub DerBtn1_Click(sender As Object, e As EventArgs) Handles DerBtn1.Click
        Try
            If IsLoaded = True Then
                Dim temp As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The previous derivative text is saved for the audit entry.
                TempValue = DerLbl1.Text

                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' Channel 0 uses DerAddr1 plus RuiOffset. Above 9, ZoneLoopComboBox1 selects
                    ' DerAddr1 when it is 0 and DerAddr2 otherwise.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    Else
                        ' Channels 1 to 9 and negative numbers end the handler here, with nothing
                        ' written and no message.
                        Exit Sub
                    End If


                    ' The value goes into slot 0's float buffer after the write request is set up
                    ' and before UpdateOnce is called.
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Timeout As Integer = 0

                    Do Until ComPort.IsBusy(0) = False Or Timeout >= MainStartup.TimeoutCount
                        Timeout += 1
                        If Timeout = MainStartup.TimeoutCount Then
                            ' Code 241 marks a derivative write that is still busy after
                            ' TimeoutCount passes.
                            MessageBox.Show("241-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If Timeout < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The address choice is repeated so the value is read back from the
                        ' register just written.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Dim Timeout2 As Integer = 0

                        Do Until ComPort.IsBusy(0) = False Or Timeout2 >= MainStartup.TimeoutCount Or ControlMain.CommError = True
                            Timeout2 += 1
                            If Timeout2 = MainStartup.TimeoutCount Then
                                ' Code 242 marks a derivative read-back that is still busy after
                                ' TimeoutCount passes.
                                MessageBox.Show("242-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If Timeout2 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' Example: a read-back of 0.4 displays "0".
                            DerLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit label here reads "Change Heat Derivative 1", and the error
                            ' messages use "DER" instead of "INT".
                            AddAudit.Controller(ControlMain, TempValue, DerLbl1.Text, "Change Heat Derivative 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DER Error")
                        End If
                    Else
                        MessageBox.Show("Tune DER Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions end the handler after showing their message, as in the integral handlers.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
