' Checks and applies edits to the A and B PID parameter boxes of the PidSets form, with one
' Validating handler per box. Each handler takes the PID set chosen in PidSetCmBx1 (index 0-4),
' parses and range-checks the entry, and scales it to the controller's integer form. It then
' stores the result in the matching element of ControlMain's PidSet1A1-5 or PidSet1B1-5 array and
' writes it to one device register at PB1AAddr1 or PB1BAddr1, plus a per-parameter offset, plus
' ten per set. Proportional band, deadband and hysteresis are multiplied by
' ControlMain.F4Divisor1, while integral and derivative are multiplied by 100 and their slot
' depends on ControlMain.PIDUnits. When auditing is on, the old and new values go to
' AddAudit.Controller, and a rejected entry shows a message and cancels validation without storing
' or sending anything.
Imports System.Windows.Forms

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates and applies proportional band A, which lives in element 0 of the selected set's
    ''' array and at offset 0 of that set's register block.
    ''' </summary>
    Private Sub PB1ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PB1ATxBx.Validating
        ' Decimal.TryParse fills this Short through a ByRef conversion, so a fractional entry is
        ' rounded to a whole number before any check, for example 12.6 becomes 13.
        Dim PB1A As Short
        ' Nothing runs until IsLoaded is True, so a box validated before then is accepted without
        ' parsing, storing or sending.
        If IsLoaded Then
            Dim PidSelA As Integer
            ' Index 0-4 of the combo box picks PID set 1-5, and the same index selects both the
            ' array below and the block of ten device registers.
            PidSelA = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0
            If Decimal.TryParse(PB1ATxBx.Text, PB1A) Then
                ' The entry must lie in 0-30000, and once multiplied by F4Divisor1 it must still
                ' fit a Short (at most 32767). CLng keeps that product from overflowing during the
                ' test itself. With an F4Divisor1 of 10, for example, 3276 passes and 3277 is
                ' rejected.
                If PB1A >= 0 And PB1A < 30001 And CLng(PB1A) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                    ' From here PB1A holds the scaled value, and that scaled value is what the
                    ' array, the device and the audit all receive.
                    PB1A = PB1A * ControlMain.F4Divisor1
                    ' Each case saves the old element for the audit before overwriting it. An
                    ' index outside 0-4 matches no case, so no array changes and the previous
                    ' value logged stays 0.
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1A1(0)
                            ControlMain.PidSet1A1(0) = PB1A
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1A2(0)
                            ControlMain.PidSet1A2(0) = PB1A
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1A3(0)
                            ControlMain.PidSet1A3(0) = PB1A
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1A4(0)
                            ControlMain.PidSet1A4(0) = PB1A
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1A5(0)
                            ControlMain.PidSet1A5(0) = PB1A
                    End Select
                    ' Each PID set spans ten registers, so set 3 (index 2) writes PB1AAddr1 + 20.
                    ' The three ComPort calls all work on slot 0 and run in this order: network
                    ' address and register address first, then the value, then UpdateOnce.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr1 + PidSelA * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, PB1A)
                    ComPort.UpdateOnce(0)
                    ' The audit records the scaled old and new values rather than the text as
                    ' typed.
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, PB1A.ToString, ("Changed PB A PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a PB Value between 0-30000!")
                    ' Cancelling the Validating event keeps focus in this box until an acceptable
                    ' value is entered.
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and applies integral/reset A, stored as the entry times 100 in the element and
    ''' register offset given by PIDUnits.
    ''' </summary>
    Private Sub Int1ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int1ATxBx.Validating
        If IsLoaded Then
            Dim Int1A As Decimal
            Dim PidSelA As Integer
            PidSelA = PidSetCmBx1.SelectedIndex
            Dim newVal As Decimal
            newVal = 0
            Dim currVal As Decimal
            currVal = 0
            Dim Integral1Max As Short
            Dim Integral1MaxValue2Dec As String
            Dim Integral1RegIdx As Integer
            Integral1Max = 0
            Integral1MaxValue2Dec = ""
            Integral1RegIdx = 0
            ' PIDUnits picks the range and the slot. A value of 0 allows entries up to 99.99 in
            ' slot 2, and any other value allows up to 300.00 in slot 1. Both limits are exclusive
            ' and are compared against the entry times 100.
            If ControlMain.PIDUnits = 0 Then
                Integral1Max = 10000
                Integral1MaxValue2Dec = "99.99"
                Integral1RegIdx = 2
            Else
                Integral1Max = 30001
                Integral1MaxValue2Dec = "300.00"
                Integral1RegIdx = 1
            End If

            ' currVal keeps the typed value for the audit, while the stored value is the entry
            ' times 100. For example, 12.34 becomes 1234 and, under PIDUnits 0, goes to slot 2.
            If Decimal.TryParse(Int1ATxBx.Text, Int1A) Then
                currVal = Int1A
                Int1A = Int1A * 100
                If Int1A >= 0 And Int1A < Integral1Max Then
                    ' Despite its name, newVal receives the element's previous content and becomes
                    ' the audit's old value; it stays 0 when the index matches no case.
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            newVal = ControlMain.PidSet1A1(Integral1RegIdx)
                            ControlMain.PidSet1A1(Integral1RegIdx) = Int1A
                        Case 1
                            newVal = ControlMain.PidSet1A2(Integral1RegIdx)
                            ControlMain.PidSet1A2(Integral1RegIdx) = Int1A
                        Case 2
                            newVal = ControlMain.PidSet1A3(Integral1RegIdx)
                            ControlMain.PidSet1A3(Integral1RegIdx) = Int1A
                        Case 3
                            newVal = ControlMain.PidSet1A4(Integral1RegIdx)
                            ControlMain.PidSet1A4(Integral1RegIdx) = Int1A
                        Case 4
                            newVal = ControlMain.PidSet1A5(Integral1RegIdx)
                            ControlMain.PidSet1A5(Integral1RegIdx) = Int1A
                    End Select
                    ' The register offset within the set's block equals the array slot, so with
                    ' PIDUnits 0 and set 2 the write goes to PB1AAddr1 + 2 + 10.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr1 + Integral1RegIdx + PidSelA * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Int1A)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The old stored value is divided back by 100 and shown with two decimals,
                        ' whereas the new value is logged exactly as typed.
                        newVal = newVal / 100
                        AddAudit.Controller(ControlMain, newVal.ToString("F2"), currVal.ToString, ("Changed Integral/Reset A PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Value between 0-" + Integral1MaxValue2Dec + "!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates and applies derivative/rate A, stored as the entry times 100 in slot 4 or 3
    ''' depending on PIDUnits.
    ''' </summary>
    Private Sub Der1ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der1ATxBx.Validating
        If IsLoaded Then
            Dim Der1A As Decimal
            Dim PidSelA As Integer
            PidSelA = PidSetCmBx1.SelectedIndex
            Dim newVal As Decimal
            newVal = 0
            Dim currVal As Decimal
            currVal = 0
            Dim Derivative1Max As Short
            Dim Derivative1MaxValue2Dec As String
            Dim Derivative1RegIdx As Integer
            Derivative1Max = 0
            Derivative1MaxValue2Dec = ""
            Derivative1RegIdx = 0

            ' The derivative limit does not depend on PIDUnits: entries must stay below 10.00,
            ' which is 1000 after scaling. Only the slot changes, 4 for PIDUnits 0 and 3
            ' otherwise, so it never shares a slot with the integral value chosen under the same
            ' PIDUnits.
            Derivative1Max = 1000
            Derivative1MaxValue2Dec = "9.99"
            If ControlMain.PIDUnits = 0 Then
                Derivative1RegIdx = 4
            Else
                Derivative1RegIdx = 3
            End If

            If Decimal.TryParse(Der1ATxBx.Text, Der1A) Then
                currVal = Der1A
                ' Scaling by 100 turns 1.5 into 150; 9.99 becomes 999 and passes, while 10 becomes
                ' 1000 and is rejected.
                Der1A = Der1A * 100
                If Der1A >= 0 And Der1A < Derivative1Max Then
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            newVal = ControlMain.PidSet1A1(Derivative1RegIdx)
                            ControlMain.PidSet1A1(Derivative1RegIdx) = Der1A
                        Case 1
                            newVal = ControlMain.PidSet1A2(Derivative1RegIdx)
                            ControlMain.PidSet1A2(Derivative1RegIdx) = Der1A
                        Case 2
                            newVal = ControlMain.PidSet1A3(Derivative1RegIdx)
                            ControlMain.PidSet1A3(Derivative1RegIdx) = Der1A
                        Case 3
                            newVal = ControlMain.PidSet1A4(Derivative1RegIdx)
                            ControlMain.PidSet1A4(Derivative1RegIdx) = Der1A
                        Case 4
                            newVal = ControlMain.PidSet1A5(Derivative1RegIdx)
                            ControlMain.PidSet1A5(Derivative1RegIdx) = Der1A
                    End Select
                    ' As with the integral, the register offset equals the array slot, so PIDUnits
                    ' 1 and set 1 write PB1AAddr1 + 3.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr1 + Derivative1RegIdx + PidSelA * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Der1A)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The old value is converted back to minutes with two decimals for the
                        ' audit, and the new value is logged as typed.
                        newVal = newVal / 100
                        AddAudit.Controller(ControlMain, newVal.ToString("F2"), currVal.ToString, ("Changed Derivative/Rate A PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Value between 0-" + Derivative1MaxValue2Dec + " minutes!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates and applies deadband A in element 5 of the selected set's array and offset 5 of
    ''' its register block.
    ''' </summary>
    Private Sub DB1ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB1ATxBx.Validating
        Dim DeadBand1A As Short
        If IsLoaded Then
            Dim PidSelA As Integer
            PidSelA = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0

            Dim RegIdx As Integer
            RegIdx = 5
            ' As in the PB handler, the Short receives the parsed number rounded to a whole value.
            If Decimal.TryParse(DB1ATxBx.Text, DeadBand1A) Then
                ' Here the entry multiplied by F4Divisor1 is what the 0-30000 check takes, so the
                ' limit applies to the scaled value.
                If DeadBand1A >= 0 And CLng(DeadBand1A) * ControlMain.F4Divisor1 < 30001 Then
                    ' With an F4Divisor1 of 10, an entry of 3000 scales to 30000 and is accepted,
                    ' whereas 3001 scales past the limit and is rejected.
                    DeadBand1A = DeadBand1A * ControlMain.F4Divisor1
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1A1(RegIdx)
                            ControlMain.PidSet1A1(RegIdx) = DeadBand1A
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1A2(RegIdx)
                            ControlMain.PidSet1A2(RegIdx) = DeadBand1A
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1A3(RegIdx)
                            ControlMain.PidSet1A3(RegIdx) = DeadBand1A
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1A4(RegIdx)
                            ControlMain.PidSet1A4(RegIdx) = DeadBand1A
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1A5(RegIdx)
                            ControlMain.PidSet1A5(RegIdx) = DeadBand1A
                    End Select
                    ' Slot 5 maps to offset 5 in the set's block; for set 4 that is PB1AAddr1 +
                    ' 35.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr1 + RegIdx + PidSelA * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, DeadBand1A)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' Both values logged here are already multiplied by F4Divisor1.
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, DeadBand1A.ToString, ("Changed DB A PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a DB Value between 0-30000!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and applies hysteresis A, scaled by F4Divisor1 and kept in element 6 of the
    ''' selected set's array.
    ''' </summary>
    Private Sub His1ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His1ATxBx.Validating
        Dim Hysteresis1A As Short
        If IsLoaded Then
            Dim PidSelA As Integer
            PidSelA = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0

            Dim RegIdx As Integer
            ' RegIdx addresses the array directly, while the device write below adds one to it.
            RegIdx = 6
            If Decimal.TryParse(His1ATxBx.Text, Hysteresis1A) Then
                ' The range test matches the PB handler: 0-30000 before scaling, and the scaled
                ' value must fit a Short.
                If Hysteresis1A >= 0 And Hysteresis1A < 30001 And CLng(Hysteresis1A) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                    Hysteresis1A = Hysteresis1A * ControlMain.F4Divisor1
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1A1(RegIdx)
                            ControlMain.PidSet1A1(RegIdx) = Hysteresis1A
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1A2(RegIdx)
                            ControlMain.PidSet1A2(RegIdx) = Hysteresis1A
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1A3(RegIdx)
                            ControlMain.PidSet1A3(RegIdx) = Hysteresis1A
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1A4(RegIdx)
                            ControlMain.PidSet1A4(RegIdx) = Hysteresis1A
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1A5(RegIdx)
                            ControlMain.PidSet1A5(RegIdx) = Hysteresis1A
                    End Select
                    ' Hysteresis is written to register offset 7 while the array uses slot 6.
                    ' Changing RegIdx therefore moves both, keeping them one apart; set 2 writes
                    ' PB1AAddr1 + 17.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr1 + RegIdx + 1 + PidSelA * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Hysteresis1A)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The logged old and new values are both in the scaled form kept in the
                        ' array.
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, Hysteresis1A.ToString, ("Changed Hysteresis A PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the PB A handler but uses the PidSet1B arrays and the block starting at PB1BAddr1.
    ''' </summary>
    Private Sub PB1BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PB1BTxBx.Validating
        Dim PB1B As Short
        If IsLoaded Then
            Dim PidSelB As Integer
            ' The B handlers read the set from the same PidSetCmBx1 as the A handlers, so an edit
            ' in either half applies to the same set number.
            PidSelB = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0
            If Decimal.TryParse(PB1BTxBx.Text, PB1B) Then
                ' The entry must be 0-30000 before scaling and must still fit a Short afterwards;
                ' with an F4Divisor1 of 10, 3277 is rejected.
                If PB1B >= 0 And PB1B < 30001 And CLng(PB1B) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                    PB1B = PB1B * ControlMain.F4Divisor1
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1B1(0)
                            ControlMain.PidSet1B1(0) = PB1B
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1B2(0)
                            ControlMain.PidSet1B2(0) = PB1B
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1B3(0)
                            ControlMain.PidSet1B3(0) = PB1B
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1B4(0)
                            ControlMain.PidSet1B4(0) = PB1B
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1B5(0)
                            ControlMain.PidSet1B5(0) = PB1B
                    End Select
                    ' The B block also uses a stride of ten, so set 5 (index 4) writes PB1BAddr1 +
                    ' 40.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr1 + PidSelB * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, PB1B)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The previous and new values are both the scaled figures held in the B
                        ' array.
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, PB1B.ToString, ("Changed PB B PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a PB Value between 0-30000!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the integral A handler for the B arrays and the register block at PB1BAddr1.
    ''' </summary>
    Private Sub Int1BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int1BTxBx.Validating
        If IsLoaded Then
            Dim Int1B As Decimal
            Dim PidSelB As Integer
            PidSelB = PidSetCmBx1.SelectedIndex
            Dim newVal As Decimal
            newVal = 0
            Dim currVal As Decimal
            currVal = 0
            Dim Integral1Max As Short
            Dim Integral1MaxValue2Dec As String
            Dim Integral1RegIdx As Integer
            Integral1Max = 0
            Integral1MaxValue2Dec = ""
            Integral1RegIdx = 0
            ' Same table as for A: PIDUnits 0 gives slot 2 and a limit below 10000 after scaling,
            ' while any other value gives slot 1 and a limit below 30001.
            If ControlMain.PIDUnits = 0 Then
                Integral1Max = 10000
                Integral1MaxValue2Dec = "99.99"
                Integral1RegIdx = 2
            Else
                Integral1Max = 30001
                Integral1MaxValue2Dec = "300.00"
                Integral1RegIdx = 1
            End If
            ' An entry of 250 under PIDUnits 1 scales to 25000 and is accepted, whereas 300.01
            ' scales to 30001 and fails.
            If Decimal.TryParse(Int1BTxBx.Text, Int1B) Then
                currVal = Int1B
                Int1B = Int1B * 100
                If Int1B >= 0 And Int1B < Integral1Max Then
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            newVal = ControlMain.PidSet1B1(Integral1RegIdx)
                            ControlMain.PidSet1B1(Integral1RegIdx) = Int1B
                        Case 1
                            newVal = ControlMain.PidSet1B2(Integral1RegIdx)
                            ControlMain.PidSet1B2(Integral1RegIdx) = Int1B
                        Case 2
                            newVal = ControlMain.PidSet1B3(Integral1RegIdx)
                            ControlMain.PidSet1B3(Integral1RegIdx) = Int1B
                        Case 3
                            newVal = ControlMain.PidSet1B4(Integral1RegIdx)
                            ControlMain.PidSet1B4(Integral1RegIdx) = Int1B
                        Case 4
                            newVal = ControlMain.PidSet1B5(Integral1RegIdx)
                            ControlMain.PidSet1B5(Integral1RegIdx) = Int1B
                    End Select
                    ' Offset equals slot here as well, so PIDUnits 0 and set 3 write PB1BAddr1 +
                    ' 22.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr1 + Integral1RegIdx + PidSelB * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Int1B)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The stored old value is divided back by 100 for a two-decimal audit
                        ' entry, and the new value is logged as entered.
                        newVal = newVal / 100
                        AddAudit.Controller(ControlMain, newVal.ToString("F2"), currVal.ToString, ("Changed Integral/Reset B PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Value between 0-" + Integral1MaxValue2Dec + "!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the derivative A handler for the B arrays and PB1BAddr1.
    ''' </summary>
    Private Sub Der1BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der1BTxBx.Validating
        If IsLoaded Then
            Dim Der1B As Decimal
            Dim PidSelB As Integer
            PidSelB = PidSetCmBx1.SelectedIndex
            Dim newVal As Decimal
            newVal = 0
            Dim currVal As Decimal
            currVal = 0
            Dim Derivative1Max As Short
            Dim Derivative1MaxValue2Dec As String
            Dim Derivative1RegIdx As Integer
            Derivative1Max = 0
            Derivative1MaxValue2Dec = ""
            Derivative1RegIdx = 0
            ' The 9.99 limit holds whatever PIDUnits is, and only the slot (4 or 3) follows
            ' PIDUnits.
            Derivative1Max = 1000
            Derivative1MaxValue2Dec = "9.99"
            If ControlMain.PIDUnits = 0 Then
                Derivative1RegIdx = 4
            Else
                Derivative1RegIdx = 3
            End If
            If Decimal.TryParse(Der1BTxBx.Text, Der1B) Then
                currVal = Der1B
                ' For example, 0.25 becomes 25 and is accepted, while a negative entry fails the
                ' lower bound.
                Der1B = Der1B * 100
                If Der1B >= 0 And Der1B < Derivative1Max Then
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            newVal = ControlMain.PidSet1B1(Derivative1RegIdx)
                            ControlMain.PidSet1B1(Derivative1RegIdx) = Der1B
                        Case 1
                            newVal = ControlMain.PidSet1B2(Derivative1RegIdx)
                            ControlMain.PidSet1B2(Derivative1RegIdx) = Der1B
                        Case 2
                            newVal = ControlMain.PidSet1B3(Derivative1RegIdx)
                            ControlMain.PidSet1B3(Derivative1RegIdx) = Der1B
                        Case 3
                            newVal = ControlMain.PidSet1B4(Derivative1RegIdx)
                            ControlMain.PidSet1B4(Derivative1RegIdx) = Der1B
                        Case 4
                            newVal = ControlMain.PidSet1B5(Derivative1RegIdx)
                            ControlMain.PidSet1B5(Derivative1RegIdx) = Der1B
                    End Select
                    ' The write goes to PB1BAddr1 plus the slot plus ten per set, so slot 4 in set
                    ' 2 is PB1BAddr1 + 14.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr1 + Derivative1RegIdx + PidSelB * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Der1B)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The old value is converted back from hundredths before logging.
                        newVal = newVal / 100
                        AddAudit.Controller(ControlMain, newVal.ToString("F2"), currVal.ToString, ("Changed Derivative/Rate B PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Value between 0-" + Derivative1MaxValue2Dec + " minutes!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and applies deadband B in element 5 of the selected B array and offset 5 of its
    ''' register block.
    ''' </summary>
    Private Sub DB1BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB1BTxBx.Validating
        Dim DeadBand1B As Short
        If IsLoaded Then
            Dim PidSelB As Integer
            PidSelB = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0
            Dim RegIdx As Integer
            RegIdx = 5
            If Decimal.TryParse(DB1BTxBx.Text, DeadBand1B) Then
                ' In this handler the 0-30000 limit applies to the entry before scaling, and the
                ' scaled value need only fit a Short; the A deadband handler instead limits the
                ' scaled value to 30000. With an F4Divisor1 of 10, 3000 passes both, but 3100
                ' passes only here.
                If DeadBand1B >= 0 And DeadBand1B < 30001 And CLng(DeadBand1B) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                    DeadBand1B = DeadBand1B * ControlMain.F4Divisor1
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1B1(RegIdx)
                            ControlMain.PidSet1B1(RegIdx) = DeadBand1B
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1B2(RegIdx)
                            ControlMain.PidSet1B2(RegIdx) = DeadBand1B
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1B3(RegIdx)
                            ControlMain.PidSet1B3(RegIdx) = DeadBand1B
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1B4(RegIdx)
                            ControlMain.PidSet1B4(RegIdx) = DeadBand1B
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1B5(RegIdx)
                            ControlMain.PidSet1B5(RegIdx) = DeadBand1B
                    End Select
                    ' Slot 5 maps to offset 5, so set 1 writes PB1BAddr1 + 5.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr1 + RegIdx + PidSelB * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, DeadBand1B)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' Both values logged are already scaled by F4Divisor1.
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, DeadBand1B.ToString, ("Changed DB B PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a DB Value between 0-30000!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates and applies hysteresis B in element 6 of the selected B array.
    ''' </summary>
    Private Sub His1BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His1BTxBx.Validating
        Dim Hysteresis1B As Short
        If IsLoaded Then
            Dim PidSelB As Integer
            PidSelB = PidSetCmBx1.SelectedIndex

            Dim PreviousSetpointValue As Short
            PreviousSetpointValue = 0
            Dim RegIdx As Integer
            ' As in the A handler, the array slot is 6, but the device write below uses offset 7.
            RegIdx = 6
            If Decimal.TryParse(His1BTxBx.Text, Hysteresis1B) Then
                ' Same bounds as the other F4Divisor1-scaled entries: 0-30000 unscaled, and the
                ' scaled value must fit a Short.
                If Hysteresis1B >= 0 And Hysteresis1B < 30001 And CLng(Hysteresis1B) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                    Hysteresis1B = Hysteresis1B * ControlMain.F4Divisor1
                    Select Case PidSetCmBx1.SelectedIndex
                        Case 0
                            PreviousSetpointValue = ControlMain.PidSet1B1(RegIdx)
                            ControlMain.PidSet1B1(RegIdx) = Hysteresis1B
                        Case 1
                            PreviousSetpointValue = ControlMain.PidSet1B2(RegIdx)
                            ControlMain.PidSet1B2(RegIdx) = Hysteresis1B
                        Case 2
                            PreviousSetpointValue = ControlMain.PidSet1B3(RegIdx)
                            ControlMain.PidSet1B3(RegIdx) = Hysteresis1B
                        Case 3
                            PreviousSetpointValue = ControlMain.PidSet1B4(RegIdx)
                            ControlMain.PidSet1B4(RegIdx) = Hysteresis1B
                        Case 4
                            PreviousSetpointValue = ControlMain.PidSet1B5(RegIdx)
                            ControlMain.PidSet1B5(RegIdx) = Hysteresis1B
                    End Select
                    ' Adding one to RegIdx points at offset 7 of the set's block, so set 5 writes
                    ' PB1BAddr1 + 47.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr1 + RegIdx + 1 + PidSelB * 10, MainStartup.UpdateRate0)
                    ComPort.set_Register(0, 0, Hysteresis1B)
                    ComPort.UpdateOnce(0)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        ' The audit stores the scaled old and new figures together with the set
                        ' number and the zone name.
                        AddAudit.Controller(ControlMain, PreviousSetpointValue.ToString, Hysteresis1B.ToString, ("Changed Hysteresis B PID Set " & (PidSetCmBx1.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

End Class
