' Handles a click on the loop 1 single-setpoint checkbox. After an optional re-login, it writes
' the new state to the controller through ComPort request 0, waits for that request, and then
' renames labels, chart legends and group boxes on several forms to match.
' SetupInfoTemp.F4ChannelNumber picks the path: 0 writes 63 or 62 and takes the final checkbox
' state from the value read back, 1 to 3 and any negative number write 1 or 0, and 4 or more write
' nothing. Each wait polls IsBusy(0) at most MainStartup.TimeoutCount times and shares the
' ControlMain.CommError flag. When SetupInfoTemp is set and no step throws, the pass ends with an
' audit entry holding the old and new checkbox state.
Imports AxMBAXPLib
Imports System.Math
Imports System.IO.Ports
Imports MBAXPLib
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged runs after Checked has already flipped, so inside this handler Checked is the
    ''' state the user asked for and its negation is the old one. Every place below that sets
    ''' Checked without wanting a second run detaches this handler first and reattaches it
    ''' afterwards.
    ''' </summary>
    Private Sub SingleSPCkBx1_CheckedChanged(sender As Object, e As EventArgs) Handles SingleSPCkBx1.CheckedChanged
        ' The caption is saved before SelectForm.Used and written back after it, so the form ends
        ' with the caption it had before that call.
        Dim OldText As String
        OldText = Me.Text
        SelectForm.Used(OldText, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, _
                        DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Me.Text = OldText
        ' Any exception below ends the handler with its message shown. Steps already done stay
        ' done, and everything after the failing step is skipped.
        Try
            ' When IsLoaded is False nothing below runs: no login, no write, no revert and no
            ' audit, so the checkbox simply keeps the clicked state.
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    ' The login dialog is shown only when re-authentication is switched on;
                    ' otherwise the Or in the next test lets the change through without looking at
                    ' the dialog result.
                    Login1.ShowDialog()
                End If
                ' With re-authentication on, both an OK dialog result and MainStartup.LoginFlag
                ' are needed; with it off, the change always goes ahead.
                If (Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then

                    ' TempValue holds the pre-click state as the text "True" or "False", because
                    ' Checked already shows the new state; it becomes the old value in the audit
                    ' entry. Example: a click that checks the box leaves Checked True, so
                    ' TempValue becomes "False".
                    If SingleSPCkBx1.Checked = False Then
                        TempValue = "True"
                    Else
                        TempValue = "False"
                    End If
                    ' With no SetupInfoTemp, nothing is written, no label changes and no audit is
                    ' made; only Login1 is disposed.
                    If SetupInfoTemp IsNot Nothing Then

                        ' The register written is CascadeSingleSPAddr1 plus RuiOffset at
                        ' SetupInfoTemp.NetworkAddr; a base of 100 with an offset of 5 gives
                        ' register 105. The 1-to-3 branch uses the same register with different
                        ' values.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            If SingleSPCkBx1.Checked = True Then
                                Try
                                    ' Request 0 is set up with address and register first, then
                                    ' its value is placed with set_Register, and UpdateOnce(0)
                                    ' comes last so it acts on the completed request.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)

                                    ' Checking writes 63 and unchecking writes 62; these are also
                                    ' the only two values the read-back Select Case acts on.
                                    ComPort.set_Register(0, 0, 63)

                                    ComPort.UpdateOnce(0)
                                Catch
                                    ' If any of the three calls throws, the checkbox goes back to
                                    ' unchecked with the handler detached, and the method exits
                                    ' with no wait, relabelling or audit entry.
                                    MessageBox.Show("Communications Error, Parameter will not be changed!")
                                    RemoveHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    SingleSPCkBx1.Checked = False
                                    AddHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    Login1.Dispose()
                                    Exit Sub
                                End Try
                                ' The wait counts polls, not time: it calls IsBusy(0) up to
                                ' TimeoutCount times with no delay between them. It is skipped
                                ' entirely when CommError is already True, and then q stays 0.
                                Dim q As Integer = 0
                                While ComPort.IsBusy(0) = True And q < MainStartup.TimeoutCount And ControlMain.CommError = False
                                    q = q + 1
                                    If q = MainStartup.TimeoutCount Then
                                        ' On the last allowed poll the message is shown once and
                                        ' CommError is set, which ends this loop and makes the
                                        ' later waits in this handler skip their polling. Each
                                        ' wait has its own numbered message, 109 to 114, so the
                                        ' text shows which wait ran out.
                                        MessageBox.Show("109-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                ' q below TimeoutCount means the request finished in time or the
                                ' loop never ran; either way CommError is cleared. Example: with
                                ' TimeoutCount 1000 and the request busy for 12 polls, q ends at
                                ' 12 and CommError becomes False.
                                If q < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                End If
                            Else
                                Try
                                    ' Unchecking uses the same request setup as the checked path;
                                    ' on failure the checkbox is put back to checked instead.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)

                                    ComPort.set_Register(0, 0, 62)

                                    ComPort.UpdateOnce(0)
                                Catch
                                    MessageBox.Show("Communications Error, Parameter will not be changed!")
                                    RemoveHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    SingleSPCkBx1.Checked = True
                                    AddHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    Login1.Dispose()
                                    Exit Sub
                                End Try
                                Dim q As Integer = 0
                                While ComPort.IsBusy(0) = True And q < MainStartup.TimeoutCount And ControlMain.CommError = False
                                    q = q + 1
                                    If q = MainStartup.TimeoutCount Then
                                        MessageBox.Show("110-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                ' Only this unchecked path clears SingleSP1 right after its wait;
                                ' the checked path leaves SingleSP1 to the read-back below.
                                If q < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                    ControlMain.SingleSP1 = False
                                End If

                            End If

                            ' A second wait runs after either branch and before the register is
                            ' read back. If the first wait timed out, CommError is True, so this
                            ' loop is skipped with n at 0 and CommError is cleared again here.
                            Dim n As Integer = 0
                            While ComPort.IsBusy(0) = True And n < MainStartup.TimeoutCount And ControlMain.CommError = False
                                n = n + 1
                                If n = MainStartup.TimeoutCount Then
                                    MessageBox.Show("111-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If n < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If

                            ' The checkbox and SingleSP1 follow the value read back, not the value
                            ' the user clicked. 62 clears both, 63 sets both, and any other value
                            ' leaves both as they are. The handler is detached while Checked is
                            ' assigned, so the assignment does not run this handler again.
                            Select Case ComPort.get_Register(0, 0)
                                Case 62
                                    RemoveHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    SingleSPCkBx1.Checked = False
                                    AddHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    ControlMain.SingleSP1 = False
                                Case 63
                                    RemoveHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    SingleSPCkBx1.Checked = True
                                    AddHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                                    ControlMain.SingleSP1 = True
                                Case Else

                            End Select
                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                            If SingleSPCkBx1.Checked = True Then
                                Try
                                    ' Here the value is 1 rather than 63, and UpdateOnce is called
                                    ' after the If, outside this Try.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                    ComPort.set_Register(0, 0, 1)
                                Catch
                                End Try
                                ' An exception in the two calls above is dropped with no message
                                ' and no revert, so the checkbox keeps the clicked state and the
                                ' wait still runs.
                                Dim q As Integer = 0
                                While ComPort.IsBusy(0) = True And q < MainStartup.TimeoutCount And ControlMain.CommError = False
                                    q = q + 1
                                    If q = MainStartup.TimeoutCount Then
                                        MessageBox.Show("112-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                        ControlMain.CommError = True
                                    End If
                                End While
                                If q < MainStartup.TimeoutCount Then
                                    ControlMain.CommError = False
                                    ' SingleSP1 becomes True as soon as this first wait ends in
                                    ' time, which is before UpdateOnce has been called.
                                    ControlMain.SingleSP1 = True
                                End If
                            Else
                                Try
                                    ' Unchecking writes 0 with the same setup; errors are again
                                    ' dropped silently, and SingleSP1 is left for the last wait to
                                    ' set.
                                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                    ComPort.set_Register(0, 0, 0)
                                Catch
                                End Try

                            End If
                            ' UpdateOnce is outside any inner Try here, so if it throws, the outer
                            ' Catch shows the message and the relabelling and audit are skipped.
                            ComPort.UpdateOnce(0)


                            ' This n wait is the only one in this branch that follows UpdateOnce.
                            Dim n As Integer = 0
                            While ComPort.IsBusy(0) = True And n < MainStartup.TimeoutCount And ControlMain.CommError = False
                                n = n + 1
                                If n = MainStartup.TimeoutCount Then
                                    MessageBox.Show("113-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If n < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                            End If


                            ' After the n loop ends on IsBusy(0) False or CommError True, this
                            ' loop exits at once with o at 0 unless request 0 is busy again.
                            ' CommError is then cleared and SingleSP1 copies the checkbox, even
                            ' when the n loop had timed out.
                            Dim o As Integer = 0
                            While ComPort.IsBusy(0) = True And o < MainStartup.TimeoutCount And ControlMain.CommError = False
                                o = o + 1
                                If o = MainStartup.TimeoutCount Then
                                    MessageBox.Show("114-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If o < MainStartup.TimeoutCount Then
                                ControlMain.CommError = False
                                ControlMain.SingleSP1 = SingleSPCkBx1.Checked
                            End If

                        End If

                        ' The relabelling repeats the channel test. Channel 0 names the loop after
                        ' the cascade inputs, channels 1 to 3 and negatives use zone names for the
                        ' loop series, and the last two branches cover 4 and above. Checked here
                        ' is the state after any read-back change.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ' Checked labels the loop after CascadeSecInput1 and the inner name
                            ' CASInnerName1; unchecked uses CascadePriInput1 and the PV names.
                            If SingleSPCkBx1.Checked = True Then
                                ' PV1Number chooses which of the four profile group boxes and
                                ' data-log checkboxes is renamed. Only 1 and 2 also rename
                                ' ControlMain's profile target and current labels, and any number
                                ' outside 1 to 4 renames none of them.
                                Select Case SetupInfoTemp.PV1Number
                                    Case 1
                                        ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.CASInnerName1
                                        DataLogSetup.TargetSPCkBx.Text = SetupInfoTemp.PV1Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx.Text = SetupInfoTemp.PV1Name & vbNewLine & "Current SP"
                                        ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                                        ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                                    Case 2
                                        ProfileEditor.ControlGrpBx2.Text = SetupInfoTemp.CASInnerName1
                                        DataLogSetup.TargetSPCkBx2.Text = SetupInfoTemp.PV2Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx2.Text = SetupInfoTemp.PV2Name & vbNewLine & "Current SP"
                                        ControlMain.TargetSPLbl2.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                                        ControlMain.CurrentSPLbl2.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                                    Case 3
                                        ProfileEditor.ControlGrpBx3.Text = SetupInfoTemp.CASInnerName1
                                        DataLogSetup.TargetSPCkBx3.Text = SetupInfoTemp.PV3Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx3.Text = SetupInfoTemp.PV3Name & vbNewLine & "Current SP"
                                    Case 4
                                        ProfileEditor.ControlGrpBx4.Text = SetupInfoTemp.CASInnerName1
                                        DataLogSetup.TargetSPCkBx4.Text = SetupInfoTemp.PV4Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx4.Text = SetupInfoTemp.PV4Name & vbNewLine & "Current SP"
                                End Select
                                ' If any line here throws, for example on a series name the chart
                                ' lacks, the empty Catch drops the rest of this block and the
                                ' handler goes on after it.
                                Try
                                    ControlMain.Chart1.Series("PID 1 Current SP").LegendText = ControlMain.CascadeSecInput1 & " Current SP"
                                    ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Current SP"
                                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadeSecInput1 & " Heat PWR"
                                    ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = ControlMain.CascadeSecInput1 & " Cool PWR"
                                    Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                                Catch
                                End Try
                                ' This legend is set outside the Try, so a missing "PID 1
                                ' Setpoint" series goes to the outer Catch and skips the remaining
                                ' labels and the audit. RampEnabled1 chooses between the "Target
                                ' SP" and "Setpoint" suffix.
                                If ControlMain.RampEnabled1 = True Then
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Target SP"
                                Else
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Setpoint"
                                End If
                                ' The label keeps its kind and only the prefix changes. A label
                                ' reading "Zone Target SP" becomes CascadeSecInput1 & " Target
                                ' SP", and any text without "Target SP" becomes a "Setpoint"
                                ' label.
                                If SetupGraph.SPLabel1.Text.Contains("Target SP") Then
                                    SetupGraph.SPLabel1.Text = ControlMain.CascadeSecInput1 & " Target SP"
                                Else
                                    SetupGraph.SPLabel1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                                End If
                                SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                                SetupGraph.PIDCurSP1.Text = ControlMain.CascadeSecInput1 & " Current SP"
                                SetupGraph.PID1Heat.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                                SetupGraph.PID1Cool.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                                Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                                ' The axis title is set again outside the Try, so it is applied
                                ' even when an earlier series line in that Try threw.
                                Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                                ' Only the checked channel-0 path sets ControlLoopName1; the
                                ' unchecked channel-0 path leaves it as it was.
                                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                                If ControlMain.SPLbl1.Text.Contains("Target SP") Then
                                    ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Target SP"
                                Else
                                    ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                                End If
                                ControlMain.CurSPLbl1.Text = ControlMain.CascadeSecInput1 & " Current SP"
                                ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                                ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                            Else
                                ' PV1Number makes the same choice as in the checked branch, but
                                ' the group boxes take the plain PV names and the ControlMain
                                ' profile labels join with a space instead of a line break.
                                Select Case SetupInfoTemp.PV1Number
                                    Case 1
                                        ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.PV1Name
                                        DataLogSetup.TargetSPCkBx.Text = SetupInfoTemp.PV1Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx.Text = SetupInfoTemp.PV1Name & vbNewLine & "Current SP"
                                        ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " Profile Target SP"
                                        ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " Profile Current SP"
                                    Case 2
                                        ProfileEditor.ControlGrpBx2.Text = SetupInfoTemp.PV2Name
                                        DataLogSetup.TargetSPCkBx2.Text = SetupInfoTemp.PV2Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx2.Text = SetupInfoTemp.PV2Name & vbNewLine & "Current SP"
                                        ControlMain.TargetSPLbl2.Text = ControlMain.CascadePriInput1 & " Profile Target SP"
                                        ControlMain.CurrentSPLbl2.Text = ControlMain.CascadePriInput1 & " Profile Current SP"
                                    Case 3
                                        ProfileEditor.ControlGrpBx3.Text = SetupInfoTemp.PV3Name
                                        DataLogSetup.TargetSPCkBx3.Text = SetupInfoTemp.PV3Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx3.Text = SetupInfoTemp.PV3Name & vbNewLine & "Current SP"

                                    Case 4
                                        ProfileEditor.ControlGrpBx4.Text = SetupInfoTemp.PV4Name
                                        DataLogSetup.TargetSPCkBx4.Text = SetupInfoTemp.PV4Name & vbNewLine & "Target SP"
                                        DataLogSetup.CurrentSPCkBx4.Text = SetupInfoTemp.PV4Name & vbNewLine & "Current SP"
                                End Select


                                Try

                                    ControlMain.Chart1.Series("PID 1 Current SP").LegendText = ControlMain.CascadePriInput1 & " Current SP"
                                    ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Current SP"
                                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadePriInput1 & " Heat PWR"
                                    ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = ControlMain.CascadePriInput1 & " Cool PWR"
                                    Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                                Catch
                                End Try

                                ' As in the checked branch, this lookup is outside the Try, so a
                                ' missing series ends the handler through the outer Catch.
                                If ControlMain.RampEnabled1 = True Then
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Target SP"
                                Else
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Setpoint"
                                End If
                                If SetupGraph.SPLabel1.Text.Contains("Target SP") Then
                                    SetupGraph.SPLabel1.Text = ControlMain.CascadePriInput1 & " Target SP"
                                Else
                                    SetupGraph.SPLabel1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                                End If
                                SetupGraph.PIDCurSP1.Text = ControlMain.CascadePriInput1 & " Current SP"

                                SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                                SetupGraph.PID1Heat.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                                SetupGraph.PID1Cool.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                                Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"

                                ' ControlMain.SPLbl1 keeps its "Target SP" or "Setpoint" wording
                                ' the same way SetupGraph.SPLabel1 does.
                                If ControlMain.SPLbl1.Text.Contains("Target SP") Then
                                    ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Target SP"
                                Else
                                    ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                                End If
                                ControlMain.CurSPLbl1.Text = ControlMain.CascadePriInput1 & " Current SP"
                                ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                                ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                            End If
                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                            ' For channels 1 to 3, the setpoint, heat and cool series and
                            ' SetupGraph labels take ZoneName1 when checked and ZoneName3 when
                            ' unchecked, while profile and tolerance texts take the cascade input
                            ' names. Unlike channel 0, ControlMain.SPLbl1 always becomes a
                            ' "Setpoint" label here.
                            If SingleSPCkBx1.Checked = True Then
                                ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                                ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                                Try
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"
                                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Heat PWR"
                                    ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName1 & " Cool PWR"
                                    ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Current SP"
                                    Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                                Catch
                                End Try
                                SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                                SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                                SetupGraph.PIDGrpBx1.Text = ControlMain.CascadeSecInput1 & " Control Loop"
                                Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                                ' Only the checked path of this branch sets ControlLoopName1.
                                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                                ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                                ControlMain.CurSPLbl1.Text = ControlMain.CascadeSecInput1 & " Current SP"
                                ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                                ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                            Else
                                ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Target SP"
                                ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Current SP"
                                Try
                                    ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Current SP"
                                    ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Setpoint"
                                    ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " Heat PWR"
                                    ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName3 & " Cool PWR"
                                    Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                                Catch
                                End Try
                                SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName3 & " " & "Setpoint"
                                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Heat PWR"
                                SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName3 & " " & "Cool PWR"
                                SetupGraph.PIDGrpBx1.Text = ControlMain.CascadePriInput1 & " Control Loop"
                                ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                                ControlMain.CurSPLbl1.Text = ControlMain.CascadePriInput1 & " Current SP"
                                ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                                ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                                Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                            End If
                        ElseIf SingleSPCkBx1.Checked = True Then
                            ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                            ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                            Try
                                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
                                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Heat PWR"
                                ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName2 & " Cool PWR"
                                ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Profile Current SP"
                                Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                            Catch
                            End Try
                            ControlMain.SingleSP1 = True
                            SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                            SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName2 & " " & "Setpoint"
                            SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Heat PWR"
                            SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName2 & " " & "Cool PWR"
                            ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName2
                            ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                            ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                            ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                            Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                        Else
                            ' The unchecked path leaves ControlLoopName1 unchanged and clears
                            ' SingleSP1 at its end.
                            ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Target SP"
                            ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Current SP"
                            Try
                                ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Profile Current SP"
                                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"
                                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Heat PWR"
                                ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName1 & " Cool PWR"
                                Profile1.Chart1.ChartAreas(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                            Catch
                            End Try
                            SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                            SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                            SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                            SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                            ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                            ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                            ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                            Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                            ControlMain.SingleSP1 = False
                        End If

                        ' The audit records TempValue as the old value and the checkbox's final
                        ' state as the new one. On channel 0 the final state comes from the
                        ' read-back, so it can differ from what was clicked. Example: checking the
                        ' box gives old "False" and new "True" when the read-back is 63, while any
                        ' other read-back leaves the clicked state.
                        AddAudit.Controller(ControlMain, TempValue, Me.SingleSPCkBx1.Checked.ToString, "Single Setpoint CheckBox " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                    End If


                    ' Login1 is disposed here, on the refused path and on the two
                    ' communication-error exits, even when re-authentication was off and the
                    ' dialog never showed.
                    Login1.Dispose()

                Else

                    ' When the login fails or is cancelled, nothing is written and no audit is
                    ' recorded, and the checkbox is put back to its previous state.
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    RemoveHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                    ' Negating Checked restores the pre-click state, because the handler runs
                    ' after the flip; detaching the handler keeps this revert from starting
                    ' another login and write.
                    SingleSPCkBx1.Checked = Not SingleSPCkBx1.Checked
                    AddHandler SingleSPCkBx1.CheckedChanged, AddressOf SingleSPCkBx1_CheckedChanged
                    Login1.Dispose()

                End If
            End If



        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
