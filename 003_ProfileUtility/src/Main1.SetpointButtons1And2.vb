' Lets the operator change two controller setpoints from this view, and also handles some mouse
' events on the chart. Each setpoint click opens the Keyboard1 dialog to get a number, writes it
' through ComPort, and polls ComPort until it is idle or a poll count runs out. It then reads the
' same register back and shows the value read back in the Control form.
' SetupInfoTemp.F4ChannelNumber picks the register layout: 1 to 3 send one scaled 16-bit register,
' and any other value sends a two-register float. A timeout sets the shared CommError flag; the
' next wait that checks the flag skips its polling and then clears it, and an audit row is written
' only after a successful write.
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Hides both mouse-value labels whenever the pointer leaves Chart1, so the last coordinates
    ''' shown do not stay on screen over the rest of the form.
    ''' </summary>
    Private Sub Chart1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.MouseLeave
        MouseValueX.Visible = False
        MouseValueY.Visible = False
    End Sub

    ''' <summary>
    ''' Paints only the item background from the event arguments; no item text, focus rectangle or
    ''' colour choice is drawn in this handler.
    ''' </summary>
    Private Sub AlarmListBx_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()
    End Sub

    Private Sub Chart1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles Chart1.MouseCaptureChanged
        ' ScaleView.ViewMinimum and ViewMaximum give the visible, possibly zoomed, range of the
        ' first chart area's Y axis rather than the full data range. Any exception, such as
        ' ChartAreas(0) failing on a chart with no chart areas, is dropped by the empty Catch.
        Try
            ' get the minimum and maximum values for X and Y, this can be optimised from a 
            ' binary array when the chart if refreshed.


            Dim YMaximum As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
            Dim YMinimum As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes setpoint 1 from the on-screen keypad and reads it back. The target is SetPoint1Addr
    ''' when loop 1 shows Auto or Auto1Btn reads Off, otherwise ManualPwrAddr1, and every outcome is
    ''' shown in Control.ClosedLoopSP1.
    ''' </summary>
    Private Sub SPBtn1_Click(sender As Object, e As EventArgs) Handles SPBtn1.Click


        ' The Catch reports any exception, including a CShort overflow or a COM error from
        ' ComPort, and ends the click without an audit entry.
        Try
            ' Single.TryParse fills this with the typed number; it keeps about seven significant
            ' digits, so 72.5 is held exactly.
            Dim newSP As Single
            ' Counts IsBusy polls in one wait loop and is set back to 0 before each wait, so each
            ' wait gets the full TimeoutCount.
            Dim TempS1 As Long
            ' Becomes True only when a write returns GetResult 0; it is the sole gate for the
            ' audit entry at the end of the click.
            Dim SP1Written As Boolean


            ' Called first in the click, with the same argument list as in SPBtn2_Click, before
            ' the keypad opens or any register is touched.
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename,
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Clearing Display1 before ShowDialog means the text parsed afterwards is only what
            ' was typed this time; without it, a value left from an earlier entry could be written
            ' again.
            Keyboard1.Display1.Text = ""
            ' ShowDialog blocks until the keypad closes, so none of the steps below run while the
            ' operator is still typing.
            Keyboard1.ShowDialog()

            ' The old SP1Value text becomes the before value passed to AddAudit.Controller; it is
            ' captured before any write or display update in this click.
            TempValue = SP1Value.Text

            ' Empty text, or text that is not a number, cancels. It returns before any
            ' register is written or any audit entry is made.
            If Not Single.TryParse(Keyboard1.Display1.Text, newSP) Then
                Keyboard1.Dispose()
                Exit Sub
            End If

            ' Channel number 0 uses the two-register float layout at the unshifted addresses
            ' SetPoint1Addr and ManualPwrAddr1.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ' Or evaluates both sides. Cmode1Label reading Auto or Auto1Btn reading Off sends
                ' the value to the setpoint register; any other pair of texts sends it to
                ' ManualPwrAddr1.
                If Control.Cmode1Label.Text = "Auto" Or Control.Auto1Btn.Text = "Off" Then
                    ' The call order is request, value, send: PresetMultipleRegisters sets up a
                    ' two-register write, set_Float places newSP as one float, and UpdateOnce
                    ' starts it. The first argument 0 matches the entry later checked by IsBusy
                    ' and GetResult.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                           SetPoint1Addr, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    ' Busy-polls IsBusy on the UI thread; the limit is a count of polls, not a
                    ' time. With TimeoutCount = 5000, the 5000th busy poll shows message 81 and
                    ' sets CommError, which ends the loop. If CommError is already True on entry,
                    ' the loop does not run at all.
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            ' Each message number from 81 to 100 appears once in this file, so a
                            ' reported number points to the exact wait that timed out.
                            MessageBox.Show("81-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    ' TempS1 stays below TimeoutCount when the device went idle in time, and also
                    ' when the loop was skipped because CommError was already set. Either way
                    ' CommError is cleared, so after a timeout only the next wait is skipped.
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' A result of 0 is treated as success. Any other result skips the read-back,
                    ' leaves SP1Written False and so prevents the audit entry.
                    If ComPort.GetResult(0) = 0 Then
                        SP1Written = True
                        ' Reads the same two registers back, so the display shows what the
                        ' controller now holds rather than the typed number.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                               SetPoint1Addr, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("82-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        ' {0:0.0} gives one decimal place: a read-back of 72.46 shows as 72.5
                        ' followed by Unit1.
                        Control.ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit1
                        ' ControlSP1 keeps a copy of the displayed text; the channel 1 to 3 branch
                        ' below does not update it.
                        ControlSP1 = Control.ClosedLoopSP1.Text
                    End If
                Else
                    ' Same write, wait, read-back and display steps aimed at ManualPwrAddr1; the
                    ' result still goes to ClosedLoopSP1 and is audited as Changed Setpoint 1.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                          ManualPwrAddr1, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("83-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        SP1Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                              ManualPwrAddr1, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("84-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit1
                        ControlSP1 = Control.ClosedLoopSP1.Text
                    End If
                End If
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then


                ' Channel numbers 1 to 3 use one 16-bit register, so the value is scaled to an
                ' integer. With F4Divisor1 = 10, typing 72.5 writes 725. CShort rounds halves to
                ' even and throws OverflowException outside -32768 to 32767 (3300 at a divisor of
                ' 10 gives 33000). The Catch reports that exception, so nothing is sent and no
                ' audit entry is written.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 300, MainStartup.UpdateRate0)
                ' Register 300 is set up with PresetSingleRegister, takes the scaled Short from
                ' set_Register, and is read back below with a count of one.
                ComPort.set_Register(0, 0, CShort(newSP * F4Divisor1))
                ComPort.UpdateOnce(0)
                TempS1 = 0
                Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                    TempS1 = TempS1 + 1
                    If TempS1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("85-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                        CommError = True
                    End If
                Loop
                If TempS1 < MainStartup.TimeoutCount Then
                    CommError = False
                End If

                If ComPort.GetResult(0) = 0 Then
                    SP1Written = True
                    ' Reads back only the one register at 300 that was just written.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 300, 1, MainStartup.UpdateRate0)

                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("86-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' Dividing by F4Divisor1 undoes the write scaling: a read-back of 725 with a
                    ' divisor of 10 shows as 72.5 plus Unit1. ClosedLoopSP1 and SPValue1 both get
                    ' this text, and ControlSP1 keeps its earlier value.
                    Control.ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / F4Divisor1) + SetupInfoTemp.Unit1
                    SPValue1.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / F4Divisor1) + SetupInfoTemp.Unit1

                End If
            Else
                ' Reached for channel numbers of 4 or more, and for negative ones. It repeats the
                ' channel 0 float path with every address shifted by RuiOffset: SetPoint1Addr 100
                ' with RuiOffset 1000 would write at 1100.
                If Control.Cmode1Label.Text = "Auto" Or Control.Auto1Btn.Text = "Off" Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                           SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("87-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' Same success test as the unshifted path: only a zero result sets SP1Written
                    ' and triggers the read-back.
                    If ComPort.GetResult(0) = 0 Then
                        SP1Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                               SetPoint1Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("88-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit1
                        ControlSP1 = Control.ClosedLoopSP1.Text
                    End If
                Else
                    ' Manual path for shifted channels, writing ManualPwrAddr1 + RuiOffset; the
                    ' read-back uses the same shifted address.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                          ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("89-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        SP1Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                              ManualPwrAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("90-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit1
                        ControlSP1 = Control.ClosedLoopSP1.Text
                    End If
                End If
            End If
            ' An audit row is written only when the controller accepted the write; cancelled entries
            ' exit earlier and leave no audit row.
            If SP1Written Then
                ' The before value is the old SP1Value text and the after value is the read-back
                ' text now in ClosedLoopSP1, not the typed number.
                AddAudit.Controller(Me, TempValue, Control.ClosedLoopSP1.Text, "Changed Setpoint 1", SetupInfoTemp, DataLogSettingsTemp)
            End If
            ' Keyboard1 is disposed on each way out of the click: here, on cancel and in the
            ' Catch.
            Keyboard1.Dispose()

        Catch ex As Exception
            ' Shows only the exception message; the read-back display may already have been
            ' updated by then.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as SPBtn1_Click for setpoint 2. It uses Cmode2Label, Auto2Btn, SetPoint2Addr,
    ''' ManualPwrAddr2, register 319, F4Divisor2 and Unit2, with message numbers 91 to 100, and a
    ''' thrown exception ends it in the Catch without an audit entry.
    ''' </summary>
    Private Sub SPBtn2_Click(sender As Object, e As EventArgs) Handles SPBtn2.Click

        Try
            Dim newSP As Single
            Dim TempS1 As Long
            ' Holds a copy of SetupInfoTemp.RuiOffset taken after the keypad closes; the channel 0
            ' branch adds it to its addresses.
            Dim RuiOffset As Int32
            Dim SP2Written As Boolean
            SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename,
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Keyboard1.Display1.Text = ""
            Keyboard1.ShowDialog()

            ' The old SP2Value text becomes the before value for the audit entry.
            TempValue = SP2Value.Text
            RuiOffset = SetupInfoTemp.RuiOffset
            ' An empty or non-numeric entry cancels here, before any register write and without an
            ' audit entry.
            If Not Single.TryParse(Keyboard1.Display1.Text, newSP) Then
                Keyboard1.Dispose()
                Exit Sub
            End If
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                If Control.Cmode2Label.Text = "Auto" Or Control.Auto2Btn.Text = "Off" Then
                    ' Unlike setpoint 1, the channel 0 path adds RuiOffset here, so it reaches the
                    ' same registers as the final Else branch of this method.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                   SetPoint2Addr + RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    ' Same poll-count wait as for setpoint 1; message 91 marks a timeout on this
                    ' write.
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("91-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' A zero result marks the write as done and starts the read-back of the same
                    ' two registers.
                    If ComPort.GetResult(0) = 0 Then
                        SP2Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                   SetPoint2Addr + RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("92-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit2
                        ControlSP2 = Control.ClosedLoopSP2.Text
                    End If
                Else
                    ' Write to ManualPwrAddr2 + RuiOffset when loop 2 is neither in Auto nor has
                    ' Auto2Btn reading Off.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                  ManualPwrAddr2 + RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("93-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        SP2Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                      ManualPwrAddr2 + RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("94-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit2
                        ControlSP2 = Control.ClosedLoopSP2.Text
                    End If
                End If

            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then


                ' Register 319 plays the part that 300 plays for setpoint 1 on channels 1 to 3.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 319, MainStartup.UpdateRate0)
                ' With F4Divisor2 = 10, 12.25 becomes 122.5 and CShort rounds it to even, giving
                ' 122. A product outside the Short range throws into the Catch, so nothing is
                ' sent.
                ComPort.set_Register(0, 0, CShort(newSP * F4Divisor2))
                ComPort.UpdateOnce(0)
                TempS1 = 0
                Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                    TempS1 = TempS1 + 1
                    If TempS1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("95-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                        CommError = True
                    End If
                Loop
                If TempS1 < MainStartup.TimeoutCount Then
                    CommError = False
                End If

                If ComPort.GetResult(0) = 0 Then
                    SP2Written = True
                    ' Reads back only the single register at 319.
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 319, 1, MainStartup.UpdateRate0)

                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("96-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' The read-back is divided by F4Divisor2, so 122 with a divisor of 10 shows as
                    ' 12.2 plus Unit2, showing the rounding applied on write. ControlSP2 is not
                    ' updated on this path.
                    Control.ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / F4Divisor2) + SetupInfoTemp.Unit2
                    SPValue2.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / F4Divisor2) + SetupInfoTemp.Unit2

                End If

            Else
                ' Channel numbers of 4 or more, or negative ones, use the float layout with
                ' RuiOffset read straight from SetupInfoTemp.
                If Control.Cmode2Label.Text = "Auto" Or Control.Auto2Btn.Text = "Off" Then
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                   SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("97-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    ' Only a zero result sets SP2Written; any other result leaves the display
                    ' unchanged.
                    If ComPort.GetResult(0) = 0 Then
                        SP2Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                   SetPoint2Addr + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("98-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit2
                        ControlSP2 = Control.ClosedLoopSP2.Text
                    End If
                Else
                    ' Manual-power write for shifted channels; as elsewhere, the read-back text
                    ' goes to ClosedLoopSP2.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr,
                                                  ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.set_Float(0, 0, newSP)
                    ComPort.UpdateOnce(0)
                    TempS1 = 0
                    Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                        TempS1 = TempS1 + 1
                        If TempS1 = MainStartup.TimeoutCount Then
                            MessageBox.Show("99-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            CommError = True
                        End If
                    Loop
                    If TempS1 < MainStartup.TimeoutCount Then
                        CommError = False
                    End If

                    If ComPort.GetResult(0) = 0 Then
                        SP2Written = True
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr,
                                                      ManualPwrAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        TempS1 = 0
                        Do While ComPort.IsBusy(0) And TempS1 < MainStartup.TimeoutCount And CommError = False
                            TempS1 = TempS1 + 1
                            If TempS1 = MainStartup.TimeoutCount Then
                                MessageBox.Show("100-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                CommError = True
                            End If
                        Loop
                        If TempS1 < MainStartup.TimeoutCount Then
                            CommError = False
                        End If

                        Control.ClosedLoopSP2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0)) + SetupInfoTemp.Unit2
                        ControlSP2 = Control.ClosedLoopSP2.Text
                    End If
                End If
            End If
            ' Audited as Changed Setpoint 2, with the old SP2Value text as the before value and
            ' the read-back text as the after value.
            If SP2Written Then
                AddAudit.Controller(Me, TempValue, Control.ClosedLoopSP2.Text, "Changed Setpoint 2", SetupInfoTemp, DataLogSettingsTemp)
            End If
            Keyboard1.Dispose()

        Catch ex As Exception
            ' Any exception, including a CShort overflow, ends the click here with no audit entry;
            ' the keypad is still disposed.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
        End Try
    End Sub

End Class
