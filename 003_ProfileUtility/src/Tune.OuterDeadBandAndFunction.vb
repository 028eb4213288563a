' Handlers on the tuning form let the operator type outer dead band values on a keypad dialog and
' choose a cascade function from combo boxes, then send each to the controller over ComPort
' channel 0. Each dead band handler runs in a fixed order: stage a two-register preset, load the
' float, send it with UpdateOnce, and poll IsBusy for up to TimeoutCount passes. If that succeeds,
' it stages a read of the same address, polls again, then shows the value read back and writes an
' audit entry. ControlMain.CommError is shared across these waits. It is set when a wait hits its
' limit, cleared when a wait ends sooner, and it stops the read wait at once. The function
' handlers write one register and do not wait. Every handler does nothing unless IsLoaded is true,
' and each calls SelectForm.Used first.
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes outer dead band 1 only when F4ChannelNumber is 0 or above 9, so channels 1 to 9 just
    ''' show the keypad and stop. For channel 0 the address is OuterDeadBandAddr1. Above 9 it is
    ''' DeadBandAddr2 when ZoneLoopComboBox1 is 0, otherwise DeadBandAddr1. RuiOffset is added in
    ''' every case.
    ''' </summary>
    Private Sub OuterDBBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuterDBBtn1.Click
        Try
            If IsLoaded Then
                Dim value As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' The display is cleared before the dialog opens, so an earlier entry is never
                ' reused. An empty or non-numeric entry fails the check below and skips all port
                ' traffic.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The old label text is kept before any write so the audit entry can record both
                ' the old and new values.
                TempValue = OuterDBLbl1.Text
                Dim parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, value)
                If Keyboard1.Display1.Text <> "" AndAlso parsed AndAlso (SetupInfoTemp.F4ChannelNumber = 0 OrElse SetupInfoTemp.F4ChannelNumber > 9) Then
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' A count of 2 registers matches the 32-bit Single that is written through
                        ' Float(0, 0).
                        ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.OuterDeadBandAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ' The float goes into slot (0, 0) after the request is staged and before
                    ' UpdateOnce sends it.
                    ComPort.Float(0, 0) = value
                    ComPort.UpdateOnce(0)
                    Dim TimeoutPreset As Integer = 0
                    ' This counts loop passes, not elapsed time. It ends when the request
                    ' completes or when TimeoutCount passes are reached, even with CommError still
                    ' set from an earlier timeout.
                    Do While ComPort.IsBusy(0) And TimeoutPreset < MainStartup.TimeoutCount
                        TimeoutPreset += 1
                        If TimeoutPreset = MainStartup.TimeoutCount Then
                            MessageBox.Show("306-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' CommError is cleared only when the wait ended before the limit. For example,
                    ' with TimeoutCount 100, a request that stops being busy on pass 5 clears it.
                    ' Reaching pass 100 shows message 306 and leaves it set.
                    If TimeoutPreset < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' A result of 0 means the preset succeeded. The read-back then uses the same
                    ' address choice as the write, so the label reflects what the device stored.
                    If ComPort.GetResult(0) = 0 Then
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.OuterDeadBandAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Dim TimeoutLoad As Integer = 0
                        ' If CommError is already set, this loop exits with TimeoutLoad at 0. The
                        ' check below then clears CommError, and the result check decides what is
                        ' shown.
                        Do While ComPort.IsBusy(0) And TimeoutLoad < MainStartup.TimeoutCount And Not ControlMain.CommError
                            TimeoutLoad += 1
                            If TimeoutLoad = MainStartup.TimeoutCount Then
                                MessageBox.Show("307-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If TimeoutLoad < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The label shows the device's value, not the typed text, rounded to a
                            ' whole number. For example, 2.6 shows as "3". The audit entry pairs
                            ' the old label text with this new text.
                            OuterDBLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, OuterDBLbl1.Text, "Change Outer Dead Band 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' This branch runs when the read-back failed, after the preset
                            ' succeeded.
                            MessageBox.Show("Outer DB 1 Error")
                        End If
                    Else
                        ' This branch runs when the preset itself returned a nonzero result, so no
                        ' read is attempted.
                        MessageBox.Show("Outer DB 1 Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same write, poll, read-back and audit sequence as dead band 1, but there is no channel
    ''' check. The address is always OuterDeadBandAddr2 plus RuiOffset, and it uses messages 308 and
    ''' 309.
    ''' </summary>
    Private Sub OuterDBBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuterDBBtn2.Click
        Try
            If IsLoaded Then
                Dim value As Single
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = OuterDBLbl2.Text
                Dim parsed As Boolean = Single.TryParse(Keyboard1.Display1.Text, value)
                If Keyboard1.Display1.Text <> "" AndAlso parsed Then
                    ' A two-register preset again carries the single float value.
                    ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.OuterDeadBandAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = value
                    ComPort.UpdateOnce(0)
                    Dim TimeoutPreset As Integer = 0
                    Do While ComPort.IsBusy(0) And TimeoutPreset < MainStartup.TimeoutCount
                        TimeoutPreset += 1
                        If TimeoutPreset = MainStartup.TimeoutCount Then
                            MessageBox.Show("308-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If TimeoutPreset < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.OuterDeadBandAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim TimeoutLoad As Integer = 0
                        ' As in dead band 1, a CommError left set by an earlier timeout ends this
                        ' wait before any poll.
                        Do While ComPort.IsBusy(0) And TimeoutLoad < MainStartup.TimeoutCount And Not ControlMain.CommError
                            TimeoutLoad += 1
                            If TimeoutLoad = MainStartup.TimeoutCount Then
                                MessageBox.Show("309-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If TimeoutLoad < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The value is shown with the same whole-number formatting as dead
                            ' band 1, and the audit entry is labelled "Change Outer DB 2".
                            OuterDBLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, OuterDBLbl2.Text, "Change Outer DB 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Outer DB 2 Error")
                        End If
                    Else
                        MessageBox.Show("Outer DB 2 Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the selected index to a register code that depends on the channel. For channel 0, index
    ''' 0 gives 75 and index 1 gives 1807. Above 9, index 0 gives 1371 and index 1 gives 1372.
    ''' Channels 1 to 9, or any other index, leave the code at 0, and 0 is still written.
    ''' </summary>
    Private Sub FunctionCmboBx1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FunctionCmboBx1.SelectedIndexChanged
        Try
            Dim FunctionSetValue As Int16
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                FunctionSetValue = 0
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    If FunctionCmboBx1.SelectedIndex = 0 Then
                        FunctionSetValue = 75
                    End If
                    If FunctionCmboBx1.SelectedIndex = 1 Then
                        FunctionSetValue = 1807
                    End If
                ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                    If FunctionCmboBx1.SelectedIndex = 0 Then
                        FunctionSetValue = 1371
                    End If
                    If FunctionCmboBx1.SelectedIndex = 1 Then
                        FunctionSetValue = 1372
                    End If
                End If
                ' The write is sent once, with no wait for completion and no result check. Port
                ' exceptions are shown in a message.
                Try
                    ' A single-register preset at CascadeFunctionAddr1 plus RuiOffset is staged,
                    ' filled from Register(0, 0), then sent.
                    ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.CascadeFunctionAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = FunctionSetValue
                    ComPort.UpdateOnce(0)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sends cascade function 2 using the channel 0 codes, 75 or 1807, whatever the channel number.
    ''' Any other index writes 0.
    ''' </summary>
    Private Sub FunctionCmboBx2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FunctionCmboBx2.SelectedIndexChanged
        Try
            Dim FunctionSetValue As Int16
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                FunctionSetValue = 0
                If FunctionCmboBx2.SelectedIndex = 0 Then
                    FunctionSetValue = 75
                End If
                If FunctionCmboBx2.SelectedIndex = 1 Then
                    FunctionSetValue = 1807
                End If
                Try
                    ' When SetupInfoTemp is Nothing, nothing is sent. The network address and
                    ' RuiOffset both come from it.
                    If SetupInfoTemp IsNot Nothing Then
                        ' The write targets CascadeFunctionAddr2 plus RuiOffset. Like function 1,
                        ' it is sent once with no busy wait and no result check.
                        ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), ControlMain.CascadeFunctionAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = FunctionSetValue
                        ComPort.UpdateOnce(0)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
