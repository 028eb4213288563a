' Lets an operator edit a dead band and four auto-tune setpoints on a networked controller, and
' start or cancel autotune on loops 1 and 2. Each edit handler follows the same path. It opens the
' shared Keyboard1 keypad, parses the typed number and writes it to ComPort slot 0. It then reads
' the register back and shows the value the controller now holds. Every handler checks IsLoaded
' first and calls SelectForm.Used before it touches the port. Slot 0 of ComPort is reused by every
' handler, and ControlMain.CommError is set or cleared from each handler's wait loops.
Imports System
Imports System.Windows.Forms
Imports System.IO.Ports

Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a new fourth dead band, reads it back to confirm it, and records an audit entry with
    ''' the old and new label text.
    ''' </summary>
    Private Sub DeadBandBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeadBandBtn4.Click
        ' This displays the keypad and gets the new deadband.
        Dim NewHys1 As Single
        Try
            ' When IsLoaded is False the click does nothing at all: no keypad appears and nothing
            ' is sent.
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Clearing the display before ShowDialog means a value left over from an earlier
                ' keypad use is not taken as this entry if the operator closes the keypad without
                ' typing.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The label is captured before anything is written, so the audit entry gets the
                ' value shown before the change.
                TempValue = Me.DeadBandLbl4.Text
                ' An empty display means nothing was entered, and text that is not a number is
                ' no value, so no register is touched and no audit entry is made.
                If Single.TryParse(Keyboard1.Display1.Text, NewHys1) Then
                    ' Sets up a two-register write in slot 0 at DeadBandAddr4, used without the
                    ' RuiOffset shift. Setting up the request, then storing the value in Float(0,
                    ' 0), then calling UpdateOnce is the order every write here uses.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DeadBandAddr4, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = NewHys1
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("255" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    ' The read-back is only attempted when the write reported result 0. Any other
                    ' result skips straight to the load error message.
                    If ComPort.GetResult(0) = 0 Then
                        ' Reads the same two registers back into slot 0, so Float(0, 0) then holds
                        ' the controller's value rather than the typed one.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.DeadBandAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        I = 0
                        ' The extra CommError test stops this wait at once if the flag is already
                        ' set.
                        Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And Not ControlMain.CommError
                            I = I + 1
                            If I = MainStartup.TimeoutCount Then
                                MessageBox.Show("256" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' "{0:0}" rounds to a whole number, so a read-back of 12.6 shows as
                            ' "13". The label reflects the controller, not the keypad text.
                            Me.DeadBandLbl4.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit uses the label text captured before the write and the
                            ' rounded read-back, so both sides are as displayed.
                            AddAudit.Controller(ControlMain, TempValue, Me.DeadBandLbl4.Text, "Change Dead Band 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            ' Reached when the write succeeded but the read-back reported a
                            ' non-zero result. The label keeps its old text and no audit entry is
                            ' made.
                            MessageBox.Show("Tune DB Error")
                        End If
                    Else
                        ' Reached when the write itself reported a non-zero result, including
                        ' after a timed-out wait.
                        MessageBox.Show("Tune DB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in the sequence is shown as its message. CommError keeps whatever
            ' value it had reached, and the label is left unchanged.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes auto-tune setpoint 1 and confirms it by reading it back, in the same write, wait,
    ''' read, wait, display and audit sequence as the dead band handler.
    ''' </summary>
    Private Sub AutoSPBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSPBtn1.Click
        ' This displays the keypad and then takes the result and sends it it the controller.
        Dim NewSP As Single
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = Me.AutoTuneLbl1.Text
                ' Text that does not parse as a Single sends nothing and leaves the label and
                ' audit untouched.
                If Single.TryParse(Keyboard1.Display1.Text, NewSP) Then
                    ' The register address is AutoSPAddr1 shifted by SetupInfoTemp.RuiOffset. The
                    ' read-back below uses the same shifted address, so both requests hit one
                    ' register pair.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = NewSP
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("258" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    ' Same reset rule as the other waits: CommError is cleared only when the busy
                    ' wait ended before the count ran out.
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        I = 0
                        Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And Not ControlMain.CommError
                            I = I + 1
                            If I = MainStartup.TimeoutCount Then
                                MessageBox.Show("259" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' Rounded to a whole number for display, for example 99.5 read back
                            ' shows as "100" under banker's-free custom formatting.
                            Me.AutoTuneLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit records the label text from before the keypad and the
                            ' read-back text after it.
                            AddAudit.Controller(ControlMain, TempValue, Me.AutoTuneLbl1.Text, "Change Auto Tune SP 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune Auto SP Error")
                        End If
                    Else
                        MessageBox.Show("Tune Auto SP Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes and confirms auto-tune setpoint 2 with the same sequence as setpoint 1.
    ''' </summary>
    Private Sub AutoSPBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSPBtn2.Click
        ' This displays the keypad and then takes the result and sends it it the controller.
        Dim NewSP As Single
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = Me.AutoTuneLbl2.Text
                If Single.TryParse(Keyboard1.Display1.Text, NewSP) Then
                    ' Like setpoint 1, the address is AutoSPAddr2 plus RuiOffset, and the
                    ' read-back uses the identical sum.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = NewSP
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("260" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        I = 0
                        Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And Not ControlMain.CommError
                            I = I + 1
                            If I = MainStartup.TimeoutCount Then
                                MessageBox.Show("261" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        ' A non-zero read-back result leaves AutoTuneLbl2 showing the old value
                        ' and makes no audit entry.
                        If ComPort.GetResult(0) = 0 Then
                            Me.AutoTuneLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, Me.AutoTuneLbl2.Text, "Change Auto Tune SP 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune Auto Tune SP Error")
                        End If
                    Else
                        MessageBox.Show("Tune Auto Tune SP Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes and confirms auto-tune setpoint 3 with the same write-then-read-back sequence.
    ''' </summary>
    Private Sub AutoSPBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSPBtn3.Click
        ' This displays the keypad and then takes the result and sends it it the controller.
        Dim NewSP As Single
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = Me.AutoTuneLbl3.Text
                If Single.TryParse(Keyboard1.Display1.Text, NewSP) Then
                    ' This address is AutoSPAddr3 used as it stands, with no RuiOffset added, in
                    ' both the write and the read-back.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr3, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = NewSP
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("262" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr3, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        I = 0
                        ' Skips waiting entirely if CommError is already set, so GetResult below
                        ' decides the outcome from whatever state slot 0 is in.
                        Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And Not ControlMain.CommError
                            I = I + 1
                            If I = MainStartup.TimeoutCount Then
                                MessageBox.Show("263" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' Displays the controller's stored value rounded to a whole number.
                            Me.AutoTuneLbl3.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, Me.AutoTuneLbl3.Text, "Change Auto Tune SP 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune Auto Tune SP Error")
                        End If
                    Else
                        MessageBox.Show("Tune PB Auto Tune SP Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes and confirms auto-tune setpoint 4 with the same write-then-read-back sequence.
    ''' </summary>
    Private Sub AutoSPBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSPBtn4.Click
        ' This displays the keypad and then takes the result and sends it it the controller.
        Dim NewSP As Single
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = Me.AutoTuneLbl4.Text
                If Single.TryParse(Keyboard1.Display1.Text, NewSP) Then
                    ' AutoSPAddr4 is used without RuiOffset, matching the read-back request below.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr4, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = NewSP
                    ComPort.UpdateOnce(0)
                    Dim I As Integer = 0
                    Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                        I = I + 1
                        If I = MainStartup.TimeoutCount Then
                            MessageBox.Show("264" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    Loop
                    If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                    If ComPort.GetResult(0) = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoSPAddr4, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        I = 0
                        Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And Not ControlMain.CommError
                            I = I + 1
                            If I = MainStartup.TimeoutCount Then
                                MessageBox.Show("265" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        Loop
                        If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        If ComPort.GetResult(0) = 0 Then
                            ' Only runs after both the write and the read-back report result 0.
                            Me.AutoTuneLbl4.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            AddAudit.Controller(ControlMain, TempValue, Me.AutoTuneLbl4.Text, "Change Auto Tune SP 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("Tune Auto Tune SP Error")
                        End If
                    Else
                        MessageBox.Show("Tune Auto Tune SP Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles autotune for loop 1, using the button caption as the only record of which command to
    ''' send next. No value is read back.
    ''' </summary>
    Private Sub StartBtn1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtn1.Click
        Dim I As Integer
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Sets up a single-register write in slot 0 at AutotuneAddr1 plus RuiOffset. The
                ' value is chosen below, before UpdateOnce sends it.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutotuneAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ' A caption containing "Start" sends the start value. Any other caption sends the
                ' cancel value, so the caption text must keep the word "Start" for the start
                ' branch to be reachable.
                If StartBtn1.Text.Contains("Start") Then
                    ' The caption and the audit entry change before the write is sent, so both
                    ' happen whether or not the controller accepts the command.
                    StartBtn1.Text = "Cancel Autotune"
                    ' 106 is the value written when starting.
                    ComPort.Register(0, 0) = 106
                    ' "NA" is passed for both old and new values because a command, not a setting,
                    ' is being recorded.
                    AddAudit.Controller(ControlMain, "NA", "NA", "Start Autotune 1", SetupInfoTemp, DataLogSettingsTemp)
                Else
                    StartBtn1.Text = "Start Autotune"
                    ' 59 is the value written when cancelling.
                    ComPort.Register(0, 0) = 59
                    AddAudit.Controller(ControlMain, "NA", "NA", "Cancel Autotune 1", SetupInfoTemp, DataLogSettingsTemp)
                End If
                ' Sends the single register set up above with the value just stored in Register(0,
                ' 0).
                ComPort.UpdateOnce(0)
                I = 0
                ' Uses the same counted busy wait as the edit handlers. Reaching TimeoutCount
                ' shows the message and sets CommError.
                Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                    I = I + 1
                    If I = MainStartup.TimeoutCount Then
                        MessageBox.Show("266" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' Only a failure is reported. On success nothing else happens, since the caption
                ' was already switched.
                If ComPort.GetResult(0) <> 0 Then
                    MessageBox.Show("Start/Cancel Tune Error")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles autotune for loop 2 exactly as StartBtn1 does for loop 1, with its own address,
    ''' caption and audit text.
    ''' </summary>
    Private Sub StartBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtn2.Click
        Dim I As Integer
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' AutotuneAddr2 is shifted by RuiOffset, as loop 1's address is.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutotuneAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ' The caption on StartBtn2 alone tracks loop 2's state, independently of
                ' StartBtn1.
                If StartBtn2.Text.Contains("Start") Then
                    StartBtn2.Text = "Cancel Autotune"
                    ComPort.Register(0, 0) = 106
                    AddAudit.Controller(ControlMain, "NA", "NA", "Start Autotune 2", SetupInfoTemp, DataLogSettingsTemp)
                Else
                    StartBtn2.Text = "Start Autotune"
                    ComPort.Register(0, 0) = 59
                    AddAudit.Controller(ControlMain, "NA", "NA", "Cancel Autotune 2", SetupInfoTemp, DataLogSettingsTemp)
                End If
                ComPort.UpdateOnce(0)
                I = 0
                Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount
                    I = I + 1
                    If I = MainStartup.TimeoutCount Then
                        MessageBox.Show("267" & "-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                ' Clears CommError when the wait ended before TimeoutCount passes, even if an
                ' earlier handler had set it.
                If I < MainStartup.TimeoutCount Then ControlMain.CommError = False
                ' A non-zero result shows the error but does not restore the caption switched
                ' above.
                If ComPort.GetResult(0) <> 0 Then
                    MessageBox.Show("Start/Cancel Tune Error")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
