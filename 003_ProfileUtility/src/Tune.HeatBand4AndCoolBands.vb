' Lets the user change the heat PB 4 and cool PB 1 to 4 values on the controller reached through
' ComPort channel 0, with one click handler per value. Each handler takes a number from the
' KeyBoard1 dialog and writes it as a Single to two registers. It waits for the write by counting
' IsBusy polls, reads the same registers back, and shows the read-back value in the matching
' label. It then records an audit entry holding the old and new label text. The handlers share
' TempValue, ComPort.Float(0, 0) and ControlMain.CommError, which each wait sets on timeout and
' clears on an answer.
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region

#Region "Main1"
    ''' <summary>
    ''' Writes heat PB 4 at ControlMain.HeatPBAddr4, with no RuiOffset added, then reads it back for
    ''' HeatPBLbl4.
    ''' </summary>
    Private Sub HeatPBBtn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeatPBBtn4.Click
        Try

            Dim HeatPB4ReadValue As Single
            ' When IsLoaded is False the click does nothing: no dialog, no write and no message.
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' The display is cleared so an earlier entry is not parsed again. If the dialog
                ' closes with nothing typed, TryParse fails on the empty text and the handler ends
                ' without writing or warning.
                KeyBoard1.Display1.Text = ""
                KeyBoard1.ShowDialog()
                ' The label still holds the old value here, because it is only updated after a
                ' successful read-back, so TempValue becomes the "before" text for the audit
                ' entry.
                TempValue = HeatPBLbl4.Text
                'Read PB Value
                If Single.TryParse(KeyBoard1.Display1.Text, HeatPB4ReadValue) Then
                    ' The write is set up in a fixed order: first the register range, which is two
                    ' registers to carry the one Single value, then the value in Float(0, 0), then
                    ' UpdateOnce(0) to run it. After that, IsBusy(0) is polled until the write
                    ' finishes or the count runs out.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr4, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = HeatPB4ReadValue
                    ComPort.UpdateOnce(0)
                    Dim x As Integer = 0
                    ' The timeout counts polls, not time. With a TimeoutCount of 500, the 500th
                    ' poll shows the message and sets CommError, and the loop then ends. It waits
                    ' even when CommError is still True from an earlier timeout.
                    While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            MessageBox.Show("223-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' An answer before the limit clears CommError.
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' A nonzero result means the write failed. The label and audit are left alone
                    ' and only "Tune PB Load Error" is shown.
                    If ComPort.GetResult(0) = 0 Then
                        ' The same address is read back, so the label shows what the controller
                        ' now holds rather than the typed text.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim z As Integer = 0
                        ' Unlike the write wait, this loop does not run at all while CommError is
                        ' True. In that case z stays 0, and the check below then sets CommError
                        ' back to False.
                        While ComPort.IsBusy(0) And z < MainStartup.TimeoutCount And Not (ControlMain.CommError)
                            z = z + 1
                            If z = MainStartup.TimeoutCount Then
                                MessageBox.Show("224-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If z < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        ' This second result check is for the read. On failure the write has
                        ' already reached the controller, but the label keeps its old text and no
                        ' audit entry is made.
                        If ComPort.GetResult(0) = 0 Then
                            ' The format "{0:0}" rounds to a whole number, so a read-back of 12.6
                            ' shows as "13" and 12.4 as "12". A fractional value is kept on the
                            ' controller but not shown.
                            HeatPBLbl4.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit pairs TempValue (the old label text) with the newly
                            ' formatted label text under the fixed description "Change Heat PB 4".
                            AddAudit.Controller(ControlMain, TempValue, HeatPBLbl4.Text, "Change Heat PB 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune PB Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes cool PB 1, but only for an F4ChannelNumber of 0 or above 9. For values above 9,
    ''' ZoneLoopComboBox1 picks the register.
    ''' </summary>
    Private Sub CoolPBBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoolPBBtn1.Click
        Try

            Dim CoolPB1ReadValue As Single
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                KeyBoard1.Display1.Text = ""
                KeyBoard1.ShowDialog()
                TempValue = CoolPBLbl1.Text

                ' The plain And evaluates both sides, so the text is parsed even when the channel
                ' check fails. For F4ChannelNumber 1 to 9, the handler ends silently with no write
                ' and no message.
                If Single.TryParse(KeyBoard1.Display1.Text, CoolPB1ReadValue) And (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then

                    ' With F4ChannelNumber 0 the address is always CoolPBAddr1 plus RuiOffset, and
                    ' ZoneLoopComboBox1 is ignored.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then 'Check if Format 4 Setup 
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        ' Example: F4ChannelNumber 12 with ZoneLoopComboBox1 = 1 writes to
                        ' CoolPBAddr2 + RuiOffset. With ZoneLoopComboBox1 = 0 it writes to
                        ' CoolPBAddr1 + RuiOffset.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If

                    ' The value is loaded only after one of the branches above has set the
                    ' register range. The outer condition guarantees that one of them has run.
                    ComPort.Float(0, 0) = CoolPB1ReadValue

                    ComPort.UpdateOnce(0)
                    Dim x As Integer = 0
                    ' Same poll-count wait as the heat handler.
                    While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            MessageBox.Show("225-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' As in the heat handler, CommError is cleared only when the busy flag dropped
                    ' before the poll count reached TimeoutCount.
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' A nonzero result skips the read-back and shows "Tune PB Load Cool Error".
                    If ComPort.GetResult(0) = 0 Then

                        ' The read address must be chosen by the same rules as the write above, or
                        ' the label would show a different register than the one just written. Any
                        ' change to one branch must be made to both.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then 'Check if Format 4 Setup
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then

                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If

                        ComPort.UpdateOnce(0)
                        Dim z As Integer = 0
                        ' This wait is skipped while CommError is True, just as in the heat
                        ' handler's read-back.
                        While ComPort.IsBusy(0) And z < MainStartup.TimeoutCount And Not (ControlMain.CommError)
                            z = z + 1
                            If z = MainStartup.TimeoutCount Then
                                MessageBox.Show("226-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If z < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ' The read-back value is rounded to a whole number for the label, the
                            ' same as for heat PB 4.
                            CoolPBLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit records the old text and the new text with the description
                            ' "Change Cool PB 1".
                            AddAudit.Controller(ControlMain, TempValue, CoolPBLbl1.Text, "Change Cool PB 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune PB Cool Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Load Cool Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Cool PB 2"
    ''' <summary>
    ''' Writes cool PB 2 at CoolPBAddr2 plus RuiOffset on every call. Unlike cool PB 1, it has no
    ''' F4ChannelNumber check.
    ''' </summary>
    Private Sub CoolPBBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoolPBBtn2.Click
        Try

            Dim CoolPB2ReadValue As Single
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                KeyBoard1.Display1.Text = ""
                ' The dialog is modal, so the code below runs only after it closes.
                KeyBoard1.ShowDialog()
                TempValue = CoolPBLbl2.Text

                ' Input that does not parse, such as empty or non-numeric text, ends the handler
                ' without a write or a message.
                If Single.TryParse(KeyBoard1.Display1.Text, CoolPB2ReadValue) Then

                    ' The address includes RuiOffset, and the read below must use the same sum to
                    ' read back the register just written.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = CoolPB2ReadValue
                    ComPort.UpdateOnce(0)
                    Dim x As Integer = 0
                    ' Waits by poll count.
                    While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            MessageBox.Show("227-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' A zero result means the write succeeded, and the same register range is then
                    ' read back.
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim z As Integer = 0
                        ' This wait also stops early if CommError is already True, leaving z at 0.
                        While ComPort.IsBusy(0) And z < MainStartup.TimeoutCount And Not (ControlMain.CommError)
                            z = z + 1
                            If z = MainStartup.TimeoutCount Then
                                MessageBox.Show("228-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If z < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ' The label shows the rounded read-back value, not the typed value.
                            CoolPBLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, CoolPBLbl2.Text, "Change Cool PB 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune PB Cool Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Load Cool Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Cool PB 3"
    ''' <summary>
    ''' Writes cool PB 3 at ControlMain.CoolPBAddr3 with no RuiOffset, for any F4ChannelNumber.
    ''' </summary>
    Private Sub CoolPBBtn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoolPBBtn3.Click
        Try

            Dim CoolPB3ReadValue As Single
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                KeyBoard1.Display1.Text = ""
                KeyBoard1.ShowDialog()
                ' The old label text is captured before any write, so it becomes the audit's
                ' previous value.
                TempValue = CoolPBLbl3.Text

                If Single.TryParse(KeyBoard1.Display1.Text, CoolPB3ReadValue) Then

                    ' Two registers carry the one Single placed in Float(0, 0) on the next line.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr3, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = CoolPB3ReadValue
                    ComPort.UpdateOnce(0)
                    Dim x As Integer = 0
                    ' Waits by poll count.
                    While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            ' Each wait in this file has its own message number, 223 to 232, so a
                            ' reported number tells which handler, and whether its write or its
                            ' read, timed out.
                            MessageBox.Show("229-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    ' A failed write shows "Tune PB Load Cool Error" and leaves the label
                    ' unchanged.
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr3, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim z As Integer = 0
                        While ComPort.IsBusy(0) And z < MainStartup.TimeoutCount And Not (ControlMain.CommError)
                            z = z + 1
                            If z = MainStartup.TimeoutCount Then
                                MessageBox.Show("230-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If z < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ' Rounded the same way as the other labels, so 7.5 is shown as a whole
                            ' number.
                            CoolPBLbl3.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, CoolPBLbl3.Text, "Change Cool PB 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune PB Cool Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Load Cool Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Cool PB 4"
    ''' <summary>
    ''' Writes cool PB 4 at ControlMain.CoolPBAddr4 with no RuiOffset, for any F4ChannelNumber.
    ''' </summary>
    Private Sub CoolPBBtn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoolPBBtn4.Click
        Try

            Dim CoolPB4ReadValue As Single
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                KeyBoard1.Display1.Text = ""
                KeyBoard1.ShowDialog()
                ' TempValue is shared with the other handlers and is overwritten on each click, so
                ' it only holds this label's old text until the audit call below.
                TempValue = CoolPBLbl4.Text

                If Single.TryParse(KeyBoard1.Display1.Text, CoolPB4ReadValue) Then

                    ' The register range is set before the value and before UpdateOnce(0), the
                    ' same order as in every other handler.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr4, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = CoolPB4ReadValue
                    ComPort.UpdateOnce(0)
                    Dim x As Integer = 0
                    ' Waits by poll count.
                    While ComPort.IsBusy(0) And x < MainStartup.TimeoutCount
                        x = x + 1
                        If x = MainStartup.TimeoutCount Then
                            MessageBox.Show("231-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' If the busy flag dropped before TimeoutCount polls, the link is treated as
                    ' answering again and CommError is cleared.
                    If x < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CoolPBAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim z As Integer = 0
                        ' The read-back wait is skipped entirely while CommError is True.
                        While ComPort.IsBusy(0) And z < MainStartup.TimeoutCount And Not (ControlMain.CommError)
                            z = z + 1
                            If z = MainStartup.TimeoutCount Then
                                MessageBox.Show("232-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If z < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) = 0 Then
                            ' The label changes only after both the write and the read-back report
                            ' a zero result.
                            CoolPBLbl4.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit entry holds the old and new text of CoolPBLbl4 under the
                            ' description "Change Cool PB 4".
                            AddAudit.Controller(ControlMain, TempValue, CoolPBLbl4.Text, "Change Cool PB 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune PB Cool Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Load Cool Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region

End Class
