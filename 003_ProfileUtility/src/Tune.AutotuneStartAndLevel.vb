' Turns clicks and combo box changes on the tune form into register writes to the controller at
' SetupInfoTemp.NetworkAddr. The writes start or cancel autotune on loops 3 and 4, set autotune
' aggressiveness on loops 1 to 4, and enter an outer heat proportional band. Every handler does
' nothing until IsLoaded is True and then calls SelectForm.Used. Each then follows one pattern on
' ComPort slot 0: set up the command, fill its register buffer, issue it with UpdateOnce, poll
' IsBusy for up to MainStartup.TimeoutCount passes, and check GetResult. The poll sets
' ControlMain.CommError to True when the count runs out and to False when the device answers in
' time. AddAudit.Controller records start and cancel before they are sent, but records
' aggressiveness on loops 3 and 4 and the band only after a zero result.
Imports System
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports Microsoft.VisualBasic.Logging


Partial Public Class Tune
    Inherits System.Windows.Forms.Form

#Region "Cmbx Select AutoTune Aggressiveness "


    ''' <summary>
    ''' Starts or cancels autotune on loop 3 by writing one register at AutotuneAddr3. It then waits
    ''' for the device and reports a timeout or device error. Any exception is shown in a message.
    ''' </summary>
    Private Sub StartBtn3_Click(sender As Object, e As EventArgs) Handles StartBtn3.Click
        Try
            If IsLoaded Then
                Dim counter As Integer
                ' SelectForm.Used is given this form's title and the shared setup objects before
                ' the port is touched; every handler here repeats this call with the same argument
                ' list.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' Slot 0 is set up for a one-register write to AutotuneAddr3 on the controller at
                ' NetworkAddr. The value follows in set_Register and UpdateOnce issues the
                ' command, so these three calls keep this order.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutotuneAddr3, MainStartup.UpdateRate0)
                ' The button caption is the only record of autotune state here. A caption
                ' containing "Start" selects 106 and anything else selects 59. The caption flips
                ' before the device answers, so it stays flipped even if the write fails or an
                ' exception is thrown.
                If StartBtn3.Text.Contains("Start") Then
                    StartBtn3.Text = "Cancel Autotune"
                    ComPort.set_Register(0, 0, 106)
                    ' The audit entry is written before the command is sent, so it records the
                    ' request whether or not the device accepts it.
                    AddAudit.Controller(ControlMain, "NA", "NA", "Start Autotune 3", SetupInfoTemp, DataLogSettingsTemp)
                Else
                    StartBtn3.Text = "Start Autotune"
                    ComPort.set_Register(0, 0, 59)
                    AddAudit.Controller(ControlMain, "NA", "NA", "Cancel Autotune 3", SetupInfoTemp, DataLogSettingsTemp)
                End If
                ComPort.UpdateOnce(0)
                counter = 0
                ' The wait counts loop passes rather than time and does not yield to the UI, so
                ' how long TimeoutCount lasts depends on machine speed. It waits even when
                ' CommError is still True from an earlier timeout.
                While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                    counter += 1
                    If counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("268-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' Worked example: with TimeoutCount 500, a reply after 120 passes leaves counter
                ' at 120, so CommError is cleared. A device still busy at pass 500 shows message
                ' 268, sets CommError and leaves counter at 500, so it is not cleared. If
                ' TimeoutCount is 0 or less, the loop never runs and CommError keeps its old
                ' value.
                If counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' GetResult is read whether or not the wait timed out, and any nonzero result
                ' shows this message.
                If ComPort.GetResult(0) <> 0 Then
                    MessageBox.Show("Start/Cancel Tune Error")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same start or cancel sequence as StartBtn3_Click, but against AutotuneAddr4 with its own
    ''' caption, audit text and timeout code 269. The two handlers are separate copies, so a change
    ''' to one does not reach the other.
    ''' </summary>
    Private Sub StartBtn4_Click(sender As Object, e As EventArgs) Handles StartBtn4.Click
        Try
            If IsLoaded Then
                Dim counter As Integer
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutotuneAddr4, MainStartup.UpdateRate0)
                ' String.Contains is case-sensitive, so only a caption holding "Start" with that
                ' capital writes 106. Any other caption writes 59.
                If StartBtn4.Text.Contains("Start") Then
                    StartBtn4.Text = "Cancel Autotune"
                    ComPort.set_Register(0, 0, 106)
                    AddAudit.Controller(ControlMain, "NA", "NA", "Start Autotune 4", SetupInfoTemp, DataLogSettingsTemp)
                Else
                    StartBtn4.Text = "Start Autotune"
                    ComPort.set_Register(0, 0, 59)
                    AddAudit.Controller(ControlMain, "NA", "NA", "Cancel Autotune 4", SetupInfoTemp, DataLogSettingsTemp)
                End If
                ComPort.UpdateOnce(0)
                counter = 0
                ' Passes are counted as in StartBtn3_Click. Message code 269 tells this wait apart
                ' from the others in this file.
                While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                    counter += 1
                    If counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("269-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                If ComPort.GetResult(0) <> 0 Then
                    MessageBox.Show("Start/Cancel Tune Error")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen autotune aggressiveness for loop 1. UpdateOnce is issued twice before the
    ''' wait, and an exception in either Try ends the handler with its message.
    ''' </summary>
    Private Sub AutoCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AutoCmboBx1.SelectedIndexChanged
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                If IsLoaded Then
                    ' Index mapping: 0 writes 21, 1 writes 99 and 2 writes 69. Any other index,
                    ' such as -1 when the selection is cleared, leaves 0, and that 0 is still
                    ' written.
                    Dim AutoCmbxCanSet As Short = 0
                    If Me.AutoCmboBx1.SelectedIndex = 0 Then
                        AutoCmbxCanSet = 21
                    End If
                    If Me.AutoCmboBx1.SelectedIndex = 1 Then
                        AutoCmbxCanSet = 99
                    End If
                    If Me.AutoCmboBx1.SelectedIndex = 2 Then
                        AutoCmbxCanSet = 69
                    End If
                    ' The inner Try covers only the port sequence. The mapping above and
                    ' SelectForm.Used are covered by the outer Try.
                    Try
                        ' The loop 1 aggressiveness address is shifted by RuiOffset before use.
                        ' PresetSingleRegister, then set_Register, fill slot 0 as in the start
                        ' handlers.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoAgAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ComPort.set_Register(0, 0, AutoCmbxCanSet)
                        ComPort.UpdateOnce(0)
                        ComPort.UpdateOnce(0)
                        Dim counter As Integer = 0
                        While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                            counter += 1
                            If counter = MainStartup.TimeoutCount Then
                                MessageBox.Show("270-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If counter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        ' Loop 1 writes no audit entry on success; only a failure is reported.
                        If ComPort.GetResult(0) <> 0 Then
                            MessageBox.Show("AutoTune Aggressiveness Error")
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loop 2 copy of the loop 1 aggressiveness handler. It keeps the same 0, 1, 2 to 21, 99, 69
    ''' mapping, uses AutoAgAddr2 plus RuiOffset, issues UpdateOnce twice, shows code 271 on timeout
    ''' and writes no audit entry.
    ''' </summary>
    Private Sub AutoCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AutoCmboBx2.SelectedIndexChanged
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Dim AutoCmbxCanSet As Short = 0
                If IsLoaded Then
                    If Me.AutoCmboBx2.SelectedIndex = 0 Then
                        AutoCmbxCanSet = 21
                    End If
                    If Me.AutoCmboBx2.SelectedIndex = 1 Then
                        AutoCmbxCanSet = 99
                    End If
                    If Me.AutoCmboBx2.SelectedIndex = 2 Then
                        AutoCmbxCanSet = 69
                    End If
                    Try

                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoAgAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ComPort.set_Register(0, 0, AutoCmbxCanSet)
                        ComPort.UpdateOnce(0)
                        ComPort.UpdateOnce(0)
                        Dim counter As Integer = 0
                        While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                            counter += 1
                            If counter = MainStartup.TimeoutCount Then
                                MessageBox.Show("271-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If counter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If

                        If ComPort.GetResult(0) <> 0 Then
                            MessageBox.Show("AutoTune Aggressivness Error")
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Loop 3 copy of the aggressiveness handler. It differs from loops 1 and 2 by using
    ''' AutoAgAddr3 without RuiOffset and by writing an audit entry when the result is 0.
    ''' </summary>
    Private Sub AutoCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AutoCmboBx3.SelectedIndexChanged
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                If IsLoaded Then
                    Dim AutoCmbxCanSet As Short = 0
                    If Me.AutoCmboBx3.SelectedIndex = 0 Then
                        AutoCmbxCanSet = 21
                    End If
                    If Me.AutoCmboBx3.SelectedIndex = 1 Then
                        AutoCmbxCanSet = 99
                    End If
                    If Me.AutoCmboBx3.SelectedIndex = 2 Then
                        AutoCmbxCanSet = 69
                    End If
                    Try
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoAgAddr3, MainStartup.UpdateRate0)
                        ComPort.set_Register(0, 0, AutoCmbxCanSet)
                        ComPort.UpdateOnce(0)
                        ComPort.UpdateOnce(0)
                        Dim counter As Integer = 0
                        While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                            counter += 1
                            If counter = MainStartup.TimeoutCount Then
                                MessageBox.Show("272-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If counter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        ' Only a zero result is audited, so the log holds applied changes rather
                        ' than attempts. The entry carries NA for both the old and the new value.
                        If ComPort.GetResult(0) = 0 Then
                            AddAudit.Controller(ControlMain, "NA", "NA", "Change Autotune Aggressiveness 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("AutoTune Aggressivness 3 Error")
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loop 4 copy of the loop 3 handler, using AutoAgAddr4 without RuiOffset, timeout code 273 and
    ''' audit text for loop 4.
    ''' </summary>
    Private Sub AutoCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AutoCmboBx4.SelectedIndexChanged
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Dim AutoCmbxCanSet As Short = 0
                If IsLoaded Then
                    If Me.AutoCmboBx4.SelectedIndex = 0 Then
                        AutoCmbxCanSet = 21
                    End If
                    If Me.AutoCmboBx4.SelectedIndex = 1 Then
                        AutoCmbxCanSet = 99
                    End If
                    If Me.AutoCmboBx4.SelectedIndex = 2 Then
                        AutoCmbxCanSet = 69
                    End If
                    Try
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.AutoAgAddr4, MainStartup.UpdateRate0)
                        ComPort.set_Register(0, 0, AutoCmbxCanSet)
                        ComPort.UpdateOnce(0)
                        ComPort.UpdateOnce(0)
                        Dim counter As Integer = 0
                        While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                            counter += 1
                            If counter = MainStartup.TimeoutCount Then
                                MessageBox.Show("273-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If counter < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            AddAudit.Controller(ControlMain, "NA", "NA", "Change Autotune Aggressiveness 4", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            MessageBox.Show("AutoTune Aggressiveness 4 Error")
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Cmbx Select Params"

    ''' <summary>
    ''' Prompts for an outer heat proportional band on the keypad and writes it as a float. It then
    ''' reads back or rewrites the value and shows the result. An exception is shown in a message.
    ''' </summary>
    Private Sub OuterHeatPBBtn1_Click(sender As Object, e As EventArgs) Handles OuterHeatPBBtn1.Click
        Try
            If IsLoaded Then
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                Dim counter As Integer
                Dim Temp As Single
                ' Clearing the keypad display first means a dialog closed without typing leaves
                ' empty text. That text fails TryParse below, so nothing is sent.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The current label text is kept as the old value for the audit entry, which is
                ' written only after a successful second step.
                TempValue = OuterHeatPBLbl1.Text
                ' Text that is not a number, or channels 1 to 9, which have no address here,
                ' send nothing.
                If Not Single.TryParse(Keyboard1.Display1.Text, Temp) Or Not (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then Exit Sub

                If Keyboard1.Display1.Text <> "" Then
                    ' Channel 0 uses the outer heat address. Channels above 9 use HeatPBAddr2 when
                    ' ZoneLoopComboBox1 is 0, else HeatPBAddr1.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterHeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                End If
                ' Two registers were set up, and set_Float places the parsed single in slot 0 for
                ' them. For example, the text 12.5 gives Temp 12.5, and that float is what
                ' UpdateOnce issues.
                ComPort.set_Float(0, 0, Temp)
                ComPort.UpdateOnce(0)

                counter = 0
                While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                    counter += 1
                    If counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("274-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' A nonzero result from the write skips the second step entirely. It shows the
                ' load error below and leaves the label and the audit untouched.
                If ComPort.GetResult(0) = 0 Then
                    ' In the second step, channel 0 reads the two registers back from the outer
                    ' heat address. Channels above 9 send the same preset again instead of
                    ' reading, so for them the label shows what get_Float holds after that second
                    ' write.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.OuterHeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ComPort.UpdateOnce(0)

                    ' The second wait has its own code 275, so a timeout here can be told apart
                    ' from one on the write.
                    counter = 0
                    While ComPort.IsBusy(0) And counter < MainStartup.TimeoutCount
                        counter += 1
                        If counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("275-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The format {0:0} rounds to a whole number, so 12.6 read back shows as 13
                        ' and 2.4 shows as 2. The audit then pairs the old label text with this
                        ' rounded text.
                        OuterHeatPBLbl1.Text = String.Format("{0:0}", ComPort.get_Float(0, 0))
                        AddAudit.Controller(ControlMain, TempValue, Me.OuterHeatPBLbl1.Text, "Change Outer Heat PB 1", SetupInfoTemp, DataLogSettingsTemp)
                    Else
                        MessageBox.Show("Outer Heat PB 1 Error")
                    End If
                Else
                    MessageBox.Show("Outer Heat PB 1 Load Error")
                End If
            End If
        Catch ex As Exception
            ' Exceptions from the keypad dialog, the port calls or the audit end here. The label
            ' keeps its old text unless it had already been updated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
