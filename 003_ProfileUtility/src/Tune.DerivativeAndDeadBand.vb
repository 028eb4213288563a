' Lets the operator change heat derivative values 2 to 4 and dead band values 1 to 3 on the
' controller from the Tune form. Every handler follows the same path. It calls SelectForm.Used and
' opens the Keyboard1 keypad, then parses the entry and writes it as a Single to two holding
' registers through ComPort channel 0. It polls IsBusy with a count limit, reads the same
' registers back, shows the read-back value rounded in its label and records an audit entry with
' the old and new label text. The handlers share the TempValue field and ControlMain.CommError,
' which every poll loop sets on timeout and clears on completion. On channel 0 the request set-up
' must come first, then set_Float, then UpdateOnce, and GetResult must be checked before the
' read-back starts.
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits heat derivative 2 at ControlMain.DerAddr2 plus SetupInfoTemp.RuiOffset. The write and
    ''' the read-back use the same address, so the label shows the value the controller returns
    ''' rather than the value typed on the keypad.
    ''' </summary>
    Private Sub DerBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerBtn2.Click
        Try
            ' Until the form's IsLoaded flag is True a click does nothing and shows no message, so
            ' clicks that arrive before loading has finished are ignored.
            If IsLoaded Then
                'Select Form used
                Dim Temp As String = Me.Text
                ' The caption is copied into Temp before SelectForm.Used receives the whole set of
                ' forms and settings. Temp is written back to Me.Text afterwards, so the title
                ' after the call is whatever Temp holds when Used returns.
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                ' ShowDialog blocks until the keypad closes. Because Display1 was just emptied,
                ' the text parsed below can only be what was entered in this dialog and not a
                ' leftover from an earlier edit.
                Keyboard1.ShowDialog()
                ' TempValue is taken after the dialog but before any register traffic, so it still
                ' holds the label's old text and becomes the previous value passed to
                ' AddAudit.Controller.
                TempValue = DerLbl2.Text
                Dim ValueTemp As Single
                ' An empty display means nothing was entered on the keypad, and no write or read
                ' is made. Text that is not a valid number is treated the same way.
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) Then
                    ' Two registers are written because a 32-bit Single spans two 16-bit holding
                    ' registers. The request is set up here, set_Float loads the value into slot
                    ' 0, and only UpdateOnce(0) sends the transaction.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                     MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    ' The limit is a count of IsBusy polls, not a time span. With TimeoutCount =
                    ' 1000 the message shows on the 1000th busy poll and CommError is set.
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        ' Example with TimeoutCount = 3 and a transfer that stays busy: i goes 1,
                        ' 2, 3. At 3 the message appears and CommError is set, and the loop then
                        ' ends because i is no longer below the limit.
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("243-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' A transfer that stops being busy before the limit clears CommError, so later
                    ' loops poll again.
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' GetResult is checked even after a timeout. The read-back is attempted only
                    ' when it reports 0; any other result is shown as a load error and the label
                    ' is left unchanged.
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ' The read-back targets the same register pair as the write, so the label
                        ' reflects the stored value even if it differs from what was typed.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                     MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' This loop also stops when CommError is already True. If the write loop
                        ' timed out but GetResult still returned 0, the body never runs, i1 stays
                        ' 0 and the check below clears CommError again.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("244-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' The {0:0} format rounds to a whole number with no decimals, so a
                            ' read-back of 12.6 appears as 13 in the label.
                            DerLbl2.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            ' The audit record pairs the label text from before the edit with the
                            ' read-back text, not with the value typed on the keypad.
                            AddAudit.Controller(ControlMain, TempValue, DerLbl2.Text,
                                                "Change Heat Derivative 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' A failed read leaves the label showing the old value and writes no
                            ' audit record, although the write was reported as successful.
                            MessageBox.Show("Tune DER Error")
                        End If
                    Else
                        MessageBox.Show("Tune DER Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception from SelectForm.Used, the dialog, the port calls or the audit is shown
            ' only as its message. Whatever state the label had reached by then is kept.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits heat derivative 3 in DerLbl3 with the same sequence as the derivative 2 handler. Here
    ''' ControlMain.DerAddr3 is used as is, without SetupInfoTemp.RuiOffset, for both the write and
    ''' the read.
    ''' </summary>
    Private Sub DirBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirBtn3.Click
        Try
            If IsLoaded Then
                'Select Form used
                Dim Temp As String = Me.Text
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' Every handler here overwrites the shared TempValue field before it uses it, so
                ' it only carries the old label text for the click that is running.
                TempValue = DerLbl3.Text
                Dim ValueTemp As Single
                ' A failed parse skips the whole exchange without any message, so the operator
                ' gets no sign that the entry was ignored.
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr3, 2,
                                                     MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    ' The write loop does not test CommError, so a flag left True by an earlier
                    ' click does not stop this poll. It only affects the read loop further down.
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("245-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' A poll that hits the limit leaves CommError True. Only a transfer that
                    ' stopped being busy before the limit clears it.
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr3, 2,
                                                     MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' Because of the Not ControlMain.CommError term, a timeout in the write
                        ' poll makes this loop exit at once. The check that follows then resets
                        ' CommError to False.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("246-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' DerLbl3 gets the controller's value formatted with no decimals, so a
                            ' read-back of 0.4 shows as 0.
                            DerLbl3.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, DerLbl3.Text,
                                                "Change Heat Derivative 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DER Error")
                        End If
                    Else
                        ' A load error means the write was not confirmed, so no read is attempted
                        ' and no audit entry is made.
                        MessageBox.Show("Tune DER Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits heat derivative 4 in DerLbl4 with the same flow as the derivative 3 handler. It uses
    ''' ControlMain.DerAddr4 without RuiOffset, messages 247 and 248, and the audit text for
    ''' derivative 4.
    ''' </summary>
    Private Sub DirBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirBtn4.Click
        Try
            If IsLoaded Then
                'Select Form used
                Dim Temp As String = Me.Text
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The old DerLbl4 text is stored before the write, so it still holds the pre-edit
                ' value even if the exchange later fails.
                TempValue = DerLbl4.Text
                Dim ValueTemp As Single
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr4, 2,
                                                     MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ' The value is loaded between the request set-up and this call because
                    ' UpdateOnce(0) is the step that sends the transaction.
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        If i = MainStartup.TimeoutCount Then
                            ' Each loop has its own message number, 247 for this write and 248 for
                            ' the read below. A reported error therefore identifies both the
                            ' handler and the step that timed out.
                            MessageBox.Show("247-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DerAddr4, 2,
                                                     MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' The read poll reuses MainStartup.TimeoutCount, so the write and the read
                        ' each get the same number of IsBusy checks.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("248-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' The label is updated only after a successful read, and the audit
                            ' entry is written right after it using the new label text.
                            DerLbl4.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, DerLbl4.Text,
                                                "Change Heat Derivative 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DER Error")
                        End If
                    Else
                        MessageBox.Show("Tune DER Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dead band 1 is the only handler here whose register depends on the channel set-up.
    ''' F4ChannelNumber 0 uses DeadBandAddr1 plus RuiOffset, and a channel above 9 picks
    ''' DeadBandAddr1 or DeadBandAddr2 by ZoneLoopComboBox1. Channels 1 to 9 are not written at all.
    ''' </summary>
    Private Sub DeadBandBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeadBandBtn1.Click
        Try
            If IsLoaded Then 'Need to load first 
                'Select Form used
                Dim Temp As String = Me.Text
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = DeadBandLbl1.Text
                Dim ValueTemp As Single
                ' VB's And and Or do not short-circuit, so TryParse runs even when the channel
                ' test fails. With F4ChannelNumber = 5 the condition is False, nothing is sent and
                ' no message appears; with F4ChannelNumber = 12 or 0 the exchange proceeds.
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) And (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then
                    ' The If and ElseIf cover exactly the two cases the outer test lets through,
                    ' so a write request is always set up before set_Float and UpdateOnce run.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                         ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2,
                                                         MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then 'Zone Loop
                        ' Example: channel 12 with ZoneLoopComboBox1 = 1 writes to DeadBandAddr2
                        ' plus RuiOffset, the same register the dead band 2 handler uses. With
                        ' ZoneLoopComboBox1 = 0 it writes to DeadBandAddr1 plus RuiOffset.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then 'Master Zone Loop 
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                             ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2,
                                                             MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                             ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                             MainStartup.UpdateRate0)
                        End If
                    End If
                    ' The value is loaded only after one of the three branches has set up the
                    ' request, whichever register it chose.
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        If i = MainStartup.TimeoutCount Then
                            ' When the limit is reached here, CommError stays True until a later
                            ' poll completes in time. That includes the read poll of this same
                            ' handler, which then exits at once.
                            MessageBox.Show("249-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ' The read repeats the channel and zone-loop choice made for the write, so
                        ' the value shown comes from the register just written. Changing one
                        ' branch without the other would display a different register than the one
                        ' that was set.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                         ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2,
                                                         MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then 'Zone Loop
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then 'Master Zone Loop 
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                             ControlMain.DeadBandAddr1 + SetupInfoTemp.RuiOffset, 2,
                                                             MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                             ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                             MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' With CommError left True by the write poll, this loop does not run. i1
                        ' stays 0, so the check below sets CommError back to False.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("250-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' DeadBandLbl1 shows the read-back rounded to a whole number, so a
                            ' stored 2.5 and a typed 2.5 can both appear without decimals in the
                            ' label.
                            DeadBandLbl1.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, DeadBandLbl1.Text,
                                                "Change Dead Band 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DB Error")
                        End If
                    Else
                        ' The write failed or was not confirmed, so no read is made and
                        ' DeadBandLbl1 keeps its old text.
                        MessageBox.Show("Tune DB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception in any step, including the channel checks, is reported only by its
            ' message. No audit entry is written for that click.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dead band 2 always goes to DeadBandAddr2 plus RuiOffset. Unlike dead band 1, it has no check
    ''' on F4ChannelNumber or ZoneLoopComboBox1.
    ''' </summary>
    Private Sub DeadBandBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeadBandBtn2.Click
        Try
            If IsLoaded Then
                'Select Form used
                Dim Temp As String = Me.Text
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = DeadBandLbl2.Text
                Dim ValueTemp As Single
                ' Only the parse gates the write here, so any channel set-up, including channels 1
                ' to 9, sends the value.
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                     MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    ' Message 251 marks a timeout in this handler's write. As in the other
                    ' handlers, the loop ends on the same poll that shows the message.
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("251-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' The read-back is started only after GetResult reports 0 for the write.
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DeadBandAddr2 + SetupInfoTemp.RuiOffset, 2,
                                                     MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' Message 252 marks a timeout in this read poll. It can only appear when
                        ' CommError was False on entry, because a True flag ends the loop before
                        ' any count is made.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("252-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' The audit uses the old label text captured before the edit and the
                            ' new text just formatted from the read-back.
                            DeadBandLbl2.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, DeadBandLbl2.Text,
                                                "Change Dead Band 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DB Error")
                        End If
                    Else
                        MessageBox.Show("Tune DB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dead band 3 uses ControlMain.DeadBandAddr3 without RuiOffset. Otherwise it follows the same
    ''' write, poll, read-back and audit steps as the other handlers.
    ''' </summary>
    Private Sub DeadBandBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeadBandBtn3.Click
        Try
            If IsLoaded Then
                'Select Form used
                Dim Temp As String = Me.Text
                SelectForm.Used(Temp, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22, FileName, Me, DataLogSetup,
                                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                                Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = Temp
                'Clear the Temporary Display
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = DeadBandLbl3.Text
                Dim ValueTemp As Single
                ' An entry that does not parse as a Single causes no port traffic, no message and
                ' no audit entry.
                If Single.TryParse(Keyboard1.Display1.Text, ValueTemp) Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DeadBandAddr3, 2,
                                                     MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, ValueTemp) 'Number to send
                    ComPort.UpdateOnce(0)
                    'Check to see if communication is complete
                    Dim i As Integer = 0
                    ' Message 253 belongs to this write poll, and a timeout here sets CommError.
                    While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount
                        i += 1
                        If i = MainStartup.TimeoutCount Then
                            MessageBox.Show("253-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If i < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' Only a GetResult of 0 leads on to the read-back; any other value ends with
                    ' the DB load error message.
                    If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                     ControlMain.DeadBandAddr3, 2,
                                                     MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        'Check to see if communication is complete
                        Dim i1 As Integer = 0
                        ' Message 254 belongs to this read poll, which is skipped entirely when
                        ' the write poll has already set CommError.
                        While ComPort.IsBusy(0) And i1 < MainStartup.TimeoutCount And Not ControlMain.CommError
                            i1 += 1
                            If i1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("254-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If i1 < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then 'Communication was sucessful
                            ' The label shows the controller's read-back value rounded to a whole
                            ' number, not the typed entry.
                            DeadBandLbl3.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, DeadBandLbl3.Text,
                                                "Change Dead Band 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune DB Error")
                        End If
                    Else
                        ' A failed write leaves DeadBandLbl3 and the audit log untouched, and only
                        ' this message reports it.
                        MessageBox.Show("Tune DB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions are shown as their message text only, with no number to tell them apart
            ' from those of the other handlers.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
