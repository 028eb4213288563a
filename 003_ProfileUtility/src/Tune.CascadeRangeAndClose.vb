' Lets the operator change setpoint 4 and the high and low range of two cascade channels on a
' networked controller, and handles leaving the form. Each button handler follows the same path:
' it takes a number from the shared Keyboard1 dialog, writes it as a two-register float through
' ComPort, waits for the port to go idle, reads the same registers back, shows the returned value
' on the matching label, and then passes the old and new text to AddAudit.Controller. The wait
' loops share ControlMain.CommError with the rest of the program, setting it on a timeout and
' clearing it when a wait ends early. A read happens only after a write reports result 0, and an
' audit entry is written only after the read does.
Imports System.Runtime.InteropServices.Marshal
Imports PDF = PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class Tune
    Inherits System.Windows.Forms.Form


#Region "Setpoint"

    '-------------------------------------------------------
    Private Sub SetpointBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetpointBtn4.Click
        ' Setpoint 4 is written at ControlMain.SetPoint4Addr with no RuiOffset, unlike the range
        ' handlers below, and its label keeps one decimal plus the unit text. Any exception in the
        ' sequence lands in the Catch, so the label and audit stay untouched if they had not yet
        ' run.
        Try
            ' Clicks before the form has finished loading do nothing.
            If IsLoaded = True Then
                Dim Setpoint As Single
                ' SelectForm.Used receives this form's title and the shared objects on each edit
                ' and again in Tune_FormClosing.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' Clearing the shared keypad first means a dialog closed without typing leaves
                ' empty text, so nothing is sent and no entry left over from another field is
                ' reused.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The label text is captured before any write so the audit entry can record the
                ' old value next to the new one.
                TempValue = SetpointLbl4.Text
                Dim Parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, Setpoint)
                ' Empty or non-numeric input, such as "abc", silently skips the write, the
                ' read-back and the audit.
                If Keyboard1.Display1.Text <> "" And Parsed Then
                    ' The request is set up first, the Single is placed in Float(0, 0) next, and
                    ' UpdateOnce(0) then starts the exchange. Two registers are written because a
                    ' 32-bit Single spans two 16-bit Modbus registers.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint4Addr, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Setpoint
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    ' The wait ends when the port goes idle or when TimeoutCount polls have passed,
                    ' even with CommError still set from an earlier timeout. With a TimeoutCount of
                    ' 100, the message appears on the hundredth poll.
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("296-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' A wait that ended before the limit counts as a working link, so an error
                    ' flag left by an earlier exchange is cleared here.
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' A GetResult(0) of 0 is taken as success; any other value skips the read-back
                    ' and shows the load error.
                    If ComPort.GetResult(0) = 0 Then
                        ' Reading the same two registers back makes the label show the value the
                        ' controller returns rather than the typed text.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint4Addr, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        ' This wait also stops at once if CommError is already set. In that case K
                        ' stays 0, and the next line clears the flag without any polling.
                        Do While ComPort.IsBusy(0) And K < MainStartup.TimeoutCount And ControlMain.CommError = False
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("297-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' One decimal is kept and Unit4 is appended: a returned 25.46 shows as
                            ' "25.5" followed by the unit text.
                            SetpointLbl4.Text = String.Format("{0:0.0}", ComPort.Float(0, 0)) & SetupInfoTemp.Unit4
                            ' The audit records the label text before and after, units included,
                            ' under the action name "Change Setpoint 4".
                            AddAudit.Controller(ControlMain, TempValue, SetpointLbl4.Text, "Change Setpoint 4", SetupInfoTemp, DataLogSettingsTemp)

                        Else
                            MessageBox.Show("Setpoint 4 Error")
                        End If
                    Else
                        MessageBox.Show("Setpoint 4 Load Error")
                    End If

                End If
            End If
        Catch err As Exception
            MessageBox.Show("Setpoint 4 Error: " & err.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Runs on every close, including the one from ReturnBtn, so SelectForm.Used sees the form
    ''' leaving as well as each edit.
    ''' </summary>
    Private Sub Tune_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which runs Tune_FormClosing above.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub

    ''' <summary>
    ''' Same write, wait, read-back and audit sequence as setpoint 4, but the register is
    ''' CascadeRangeHighAddr1 shifted by SetupInfoTemp.RuiOffset. There is no separate empty-text
    ''' test, since TryParse already fails on empty input, and the label shows a whole number with
    ''' no unit.
    ''' </summary>
    Private Sub RangeHighBtn1_Click(sender As Object, e As EventArgs) Handles RangeHighBtn1.Click
        Try
            If IsLoaded = True Then
                Dim Setpoint As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = RangeHighLbl1.Text
                If Single.TryParse(Keyboard1.Display1.Text, Setpoint) Then
                    ' The offset is added to both this write and the read-back below. The two must
                    ' stay equal, or the label would show a different register from the one
                    ' written; with a base of 100 and an offset of 10, both go to 110.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeHighAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Setpoint
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    ' The write wait is bounded only by TimeoutCount polls and, unlike the read
                    ' wait below, does not depend on the current CommError state.
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            ' Each timeout message carries its own number, so a report shows which
                            ' handler and which wait, write or read, ran out.
                            MessageBox.Show("298-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeHighAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        Do While ComPort.IsBusy(0) And K < MainStartup.TimeoutCount And ControlMain.CommError = False
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("299-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' {0:0} rounds to a whole number: a returned 149.6 shows as "150", so
                            ' a fractional range limit is displayed rounded even though the full
                            ' Single was written.
                            RangeHighLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, RangeHighLbl1.Text, "Change Range High 1", SetupInfoTemp, DataLogSettingsTemp)

                        Else
                            MessageBox.Show("Range High 1 Error")
                        End If
                    Else
                        MessageBox.Show("Range High 1 Load Error")
                    End If

                End If
            End If
        Catch err As Exception
            MessageBox.Show("Range High 1 Error: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Low-range counterpart of RangeHighBtn1_Click for channel 1. It uses CascadeRangeLowAddr1
    ''' plus RuiOffset for both the write and the read, with its own message numbers and audit
    ''' action name.
    ''' </summary>
    Private Sub RangeLowBtn1_Click(sender As Object, e As EventArgs) Handles RangeLowBtn1.Click
        Try
            If IsLoaded = True Then
                Dim Setpoint As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = RangeLowLbl1.Text
                If Single.TryParse(Keyboard1.Display1.Text, Setpoint) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeLowAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Setpoint
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("300-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeLowAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        Do While ComPort.IsBusy(0) And K < MainStartup.TimeoutCount And ControlMain.CommError = False
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("301-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' Rounded to a whole number like the high range: a returned 20.2 shows
                            ' as "20".
                            RangeLowLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, RangeLowLbl1.Text, "Change Range Low 1", SetupInfoTemp, DataLogSettingsTemp)

                        Else
                            MessageBox.Show("Range Low 1 Error")
                        End If
                    Else
                        MessageBox.Show("Range Low 1 Load Error")
                    End If

                End If
            End If
        Catch err As Exception
            MessageBox.Show("Range Low 1 Error: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 2 high range, identical in flow to RangeHighBtn1_Click but addressed at
    ''' CascadeRangeHighAddr2 plus RuiOffset.
    ''' </summary>
    Private Sub RangeHighBtn2_Click(sender As Object, e As EventArgs) Handles RangeHighBtn2.Click
        Try
            If IsLoaded = True Then
                Dim Setpoint As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = RangeHighLbl2.Text
                If Single.TryParse(Keyboard1.Display1.Text, Setpoint) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeHighAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Setpoint
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("302-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' If the write reports a nonzero result, no read is attempted and the label
                    ' keeps its old text.
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeHighAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        Do While ComPort.IsBusy(0) And K < MainStartup.TimeoutCount And ControlMain.CommError = False
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("303-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            RangeHighLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, RangeHighLbl2.Text, "Change Range High 2", SetupInfoTemp, DataLogSettingsTemp)

                        Else
                            MessageBox.Show("Range High 2 Error")
                        End If
                    Else
                        MessageBox.Show("Range High 2 Load Error")
                    End If

                End If
            End If
        Catch err As Exception
            MessageBox.Show("Range High 2 Error: " & err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Channel 2 low range at CascadeRangeLowAddr2 plus RuiOffset, following the same sequence as
    ''' the other range handlers.
    ''' </summary>
    Private Sub RangeLowBtn2_Click(sender As Object, e As EventArgs) Handles RangeLowBtn2.Click
        Try
            If IsLoaded = True Then
                Dim Setpoint As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = RangeLowLbl2.Text
                If Single.TryParse(Keyboard1.Display1.Text, Setpoint) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeLowAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = Setpoint
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("304-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeRangeLowAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim K As Integer = 0
                        Do While ComPort.IsBusy(0) And K < MainStartup.TimeoutCount And ControlMain.CommError = False
                            K = K + 1
                            If K = MainStartup.TimeoutCount Then
                                MessageBox.Show("305-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If K < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        ' The old and new label text reach the audit only after a successful
                        ' read-back, so a failed write or read leaves no audit entry.
                        If ComPort.GetResult(0) = 0 Then
                            RangeLowLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, RangeLowLbl2.Text, "Change Range Low 2", SetupInfoTemp, DataLogSettingsTemp)

                        Else
                            MessageBox.Show("Range Low 2 Error")
                        End If
                    Else
                        MessageBox.Show("Range Low 2 Load Error")
                    End If

                End If
            End If
        Catch err As Exception
            ' An exception anywhere in the handler, including inside the ComPort calls, ends up
            ' here with the field named in the message.
            MessageBox.Show("Range Low 2 Error: " & err.Message)
        End Try
    End Sub
End Class
