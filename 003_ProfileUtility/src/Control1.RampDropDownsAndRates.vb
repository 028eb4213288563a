' Operators change ramp settings on a controller through the handlers below, which write to
' registers through ComPort and record each change with AddAudit.Controller. Every write handler
' works the same way: it may ask for a fresh login, writes the register, calls WaitFor.F4CommOK,
' and then logs the old and new value. The shared TempValue holds the old value. DropDown handlers
' set it from the item selected before the list opens, and the rate buttons set it from their
' label before the keypad opens. The audit comparison therefore depends on TempValue being set
' before the write handler reaches it.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

#Region "   Variables"
#End Region


#Region "   Drop Down Lists"


    ''' <summary>
    ''' Writes the ramp action for zone 2 when the selection changes. Position 4 is a deliberate
    ''' no-op, so choosing it sends nothing and logs nothing.
    ''' </summary>
    Private Sub RampActionCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampActionCmboBx2.SelectedIndexChanged
        Try
            ' Does nothing until IsLoaded is True, so filling or presetting the list while the
            ' form loads never reaches the controller.
            If (IsLoaded = False) Then
            ElseIf (RampActionCmboBx2.SelectedIndex = 4) Then
                'no operation
            Else
                ' The login dialog appears only when re-authentication is enabled. When it is
                ' disabled, the "Or ReAuthenticationCkBx = False" branch below lets the write
                ' through without consulting Login1.
                If (MainStartup.Menus.ReAuthenticationCkBx = True) Then : Login1.ShowDialog() : End If
                If ((Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False) Then
                    ' Temp stays 0 for any index the Select Case does not list, such as -1 with
                    ' nothing selected, and that 0 is what gets written.
                    Dim Temp As Integer = 0

                    Select Case RampActionCmboBx2.SelectedIndex
                        ' Each list position maps to a fixed code that is sent unchanged, so
                        ' position 0 writes &H3E (62) and position 3 writes &HD (13).
                        Case 0 : Temp = &H3E                           'ramp
                        Case 1 : Temp = &H58                           'soak
                        Case 2 : Temp = &H55                           'cycle
                        Case 3 : Temp = &HD                            'end
                    End Select

                    ' The target register is RampActionAddr2 shifted by RuiOffset. The request on
                    ' slot 0 is set up first, then its value goes into Register(0, 0), and only
                    ' then is UpdateOnce called, so this order must be kept.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampActionAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = Temp
                    ComPort.UpdateOnce(0)
                    ' The result is not branched on, so the audit below runs whether this returns
                    ' True or False.
                    If WaitFor.F4CommOK(ComPort) = True Then
                    End If

                    ' Logs TempValue as the old value and the newly selected text as the new
                    ' value, and skips the entry when TempValue is empty.
                    If Not TempValue Is RampActionCmboBx2.SelectedItem.ToString And Not TempValue Is "" Then
                        AddAudit.Controller(ControlMain, TempValue, RampActionCmboBx2.SelectedItem.ToString, "Change Ramp Action " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                    End If

                    ' Login1 is disposed on the success, rejected-login and exception paths alike.
                    Login1.Dispose()
                Else
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one from the ComPort calls, is shown to the user and ends
            ' the handler without an audit entry.
            MessageBox.Show(ex.Message)
            Login1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Saves the selection before the user opens the list, so a later change handler can log it as
    ''' the previous value.
    ''' </summary>
    Private Sub RampActionCmboBx3_DropDown(sender As Object, e As EventArgs) Handles RampActionCmboBx3.DropDown
        TempValue = RampActionCmboBx3.SelectedItem
    End Sub
    Private Sub RampActionCmboBx4_DropDown(sender As Object, e As EventArgs) Handles RampActionCmboBx4.DropDown
        TempValue = RampActionCmboBx4.SelectedItem
    End Sub
    ''' <summary>
    ''' The scale lists use the same capture, which gives their change handlers the value in place
    ''' before the new choice is made.
    ''' </summary>
    Private Sub RampScaleCmboBx1_DropDown(sender As Object, e As EventArgs) Handles RampScaleCmboBx1.DropDown
        TempValue = RampScaleCmboBx1.SelectedItem
    End Sub
    Private Sub RampScaleCmboBx2_DropDown(sender As Object, e As EventArgs) Handles RampScaleCmboBx2.DropDown
        TempValue = RampScaleCmboBx2.SelectedItem
    End Sub
    Private Sub RampScaleCmboBx3_DropDown(sender As Object, e As EventArgs) Handles RampScaleCmboBx3.DropDown
        TempValue = RampScaleCmboBx3.SelectedItem
    End Sub
    Private Sub RampScaleCmboBx4_DropDown(sender As Object, e As EventArgs) Handles RampScaleCmboBx4.DropDown
        TempValue = RampScaleCmboBx4.SelectedItem
    End Sub
#End Region


    ''' <summary>
    ''' Sets the zone 1 ramp rate from a number typed on the on-screen keypad and writes it as a
    ''' float across two registers starting at RampRateAddr1. Unlike the ramp action write,
    ''' RuiOffset is not added to this address.
    ''' </summary>
    Private Sub RampRateBtn1_Click(sender As Object, e As EventArgs) Handles RampRateBtn1.Click
        Try
            ' Hands this form and the shared objects to SelectForm.Used before any login prompt or
            ' write.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If (MainStartup.Menus.ReAuthenticationCkBx = True) Then : Login1.ShowDialog() : End If
            If ((Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False) Then
                ' The old value is the rate shown on the label, read before the keypad opens so
                ' the audit compares the displayed rate with the new entry.
                TempValue = RampRateLbl1.Text()
                ' The display is cleared first, so if it is still empty after the dialog closes,
                ' nothing is written or audited.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim temp0 As Single
                Single.TryParse(Keyboard1.Display1.Text, temp0)
                If Keyboard1.Display1.Text = "" Then
                    Keyboard1.Dispose()
                Else
                    Dim SetPoint As Double = 0
                    ' Only text that parses as a Double is written. For example, "12.5" gives
                    ' SetPoint = 12.5, which goes into Float(0, 0) and is sent. "abc" shows the
                    ' message and sends nothing.
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.RampRateAddr1, &H2, MainStartup.UpdateRate0) 'Start Address , Number of Registers
                        ComPort.Float(0, 0) = SetPoint
                        ComPort.UpdateOnce(0)
                    Else
                        MessageBox.Show("Ramp Rate is not a valid entry")
                    End If
                    ' This is also reached when parsing failed and nothing was sent, and its
                    ' result does not change what follows.
                    If WaitFor.F4CommOK(ComPort) = True Then
                    End If
                    ' The entry is parsed again, so invalid text is never audited. A label of "10"
                    ' with an entry of "10.0" gives SetPoint.ToString = "10", which matches and
                    ' logs nothing. An entry of "12.5" logs old "10" and new "12.5".
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) AndAlso TempValue <> SetPoint.ToString AndAlso TempValue <> "" Then
                        AddAudit.Controller(ControlMain, TempValue, SetPoint.ToString, "Change Ramp Rate " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    ' The keypad is disposed on both the empty and the non-empty path, and again
                    ' in the exception handler.
                    Keyboard1.Dispose()
                End If
                Login1.Dispose()
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Both dialogs are disposed here because the exception may come before or after the
            ' keypad was shown.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as RampRateBtn1_Click, but for zone 2, writing to RampRateAddr2 and auditing under
    ''' ZoneName2.
    ''' </summary>
    Private Sub RampRateBtn2_Click(sender As Object, e As EventArgs) Handles RampRateBtn2.Click
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If (MainStartup.Menus.ReAuthenticationCkBx = True) Then : Login1.ShowDialog() : End If
            If ((Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False) Then
                ' The old value comes from RampRateLbl2, so the audit compares against zone 2's
                ' displayed rate.
                TempValue = RampRateLbl2.Text()
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim temp0 As Single
                Single.TryParse(Keyboard1.Display1.Text, temp0)
                If Keyboard1.Display1.Text = "" Then
                    Keyboard1.Dispose()
                Else
                    Dim SetPoint As Double = 0
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.RampRateAddr2, &H2, MainStartup.UpdateRate0) 'Start Address , Number of Registers
                        ComPort.Float(0, 0) = SetPoint
                        ComPort.UpdateOnce(0)
                    Else
                        MessageBox.Show("Ramp Rate is not a valid entry")
                    End If
                    If WaitFor.F4CommOK(ComPort) = True Then
                    End If
                    ' Text that is empty, unparseable or unchanged, such as "5.0" against a label
                    ' of "5", produces no audit entry.
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) AndAlso TempValue <> SetPoint.ToString AndAlso TempValue <> "" Then
                        AddAudit.Controller(ControlMain, TempValue, SetPoint.ToString, "Change Ramp Rate " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    Keyboard1.Dispose()
                End If
                Login1.Dispose()
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as RampRateBtn1_Click, but for zone 3, writing to RampRateAddr3 and auditing under
    ''' ZoneName3.
    ''' </summary>
    Private Sub RampRateBtn3_Click(sender As Object, e As EventArgs) Handles RampRateBtn3.Click
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If (MainStartup.Menus.ReAuthenticationCkBx = True) Then : Login1.ShowDialog() : End If
            If ((Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False) Then
                TempValue = RampRateLbl3.Text()
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim temp0 As Single
                Single.TryParse(Keyboard1.Display1.Text, temp0)
                If Keyboard1.Display1.Text = "" Then
                    Keyboard1.Dispose()
                Else
                    Dim SetPoint As Double = 0
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) Then
                        ' The two-register count fits one float value, written without RuiOffset
                        ' just as in the other rate buttons.
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.RampRateAddr3, &H2, MainStartup.UpdateRate0) 'Start Address , Number of Registers
                        ComPort.Float(0, 0) = SetPoint
                        ComPort.UpdateOnce(0)
                    Else
                        MessageBox.Show("Ramp Rate is not a valid entry")
                    End If
                    If WaitFor.F4CommOK(ComPort) = True Then
                    End If
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) AndAlso TempValue <> SetPoint.ToString AndAlso TempValue <> "" Then
                        AddAudit.Controller(ControlMain, TempValue, SetPoint.ToString, "Change Ramp Rate " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    Keyboard1.Dispose()
                End If
                Login1.Dispose()
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as RampRateBtn1_Click, but for zone 4, writing to RampRateAddr4 and auditing under
    ''' ZoneName4.
    ''' </summary>
    Private Sub RampRateBtn4_Click(sender As Object, e As EventArgs) Handles RampRateBtn4.Click
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If (MainStartup.Menus.ReAuthenticationCkBx = True) Then : Login1.ShowDialog() : End If
            If ((Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False) Then
                TempValue = RampRateLbl4.Text()
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim temp0 As Single
                Single.TryParse(Keyboard1.Display1.Text, temp0)
                If Keyboard1.Display1.Text = "" Then
                    Keyboard1.Dispose()
                Else
                    Dim SetPoint As Double = 0
                    ' Only text that parses as a Double is sent, so "7.25" writes 7.25 and invalid
                    ' text shows the message and writes nothing.
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) Then
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.RampRateAddr4, &H2, MainStartup.UpdateRate0) 'Start Address , Number of Registers
                        ComPort.Float(0, 0) = SetPoint
                        ComPort.UpdateOnce(0)
                    Else
                        MessageBox.Show("Ramp Rate is not a valid entry")
                    End If
                    If WaitFor.F4CommOK(ComPort) = True Then
                    End If
                    ' The audit is written only when the parsed value's text differs from the
                    ' label text captured earlier and that captured text is not empty.
                    If Double.TryParse(Keyboard1.Display1.Text, SetPoint) AndAlso TempValue <> SetPoint.ToString AndAlso TempValue <> "" Then
                        AddAudit.Controller(ControlMain, TempValue, SetPoint.ToString, "Change Ramp Rate " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    Keyboard1.Dispose()
                End If
                Login1.Dispose()
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                Login1.Dispose()
            End If

        Catch ex As Exception
            ' Exceptions are reported and both dialogs are disposed, so no keypad or login
            ' instance is left open after a failure.
            MessageBox.Show(ex.Message)
            Keyboard1.Dispose()
            Login1.Dispose()
        End Try
    End Sub
End Class
