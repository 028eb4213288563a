' Ten Validating handlers check values typed for the channel 2 PID parameters (proportional band,
' integral, derivative, dead band and hysteresis, each in an A and a B group) and commit each
' accepted value immediately. Each handler parses and range-checks the text, scales it to its
' stored integer form, saves it in whichever of five ControlMain arrays PidSetCmBx2 selects, and
' writes it to a single controller register through ComPort. When auditing is switched on, it then
' adds an audit entry. The register is the group base (PB1AAddr2 or PB1BAddr2) plus ten times the
' set index plus the parameter's offset, so array slots and register offsets must stay in step.
' Rejected input shows a message and sets e.Cancel, which keeps focus in the box.
Imports System.ComponentModel
Imports AxMBAXPLib
Imports Profile

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Int16.TryParse only accepts whole numbers inside the Short range, so text such as "12.5" or
    ''' "40000" gets the "Not a valid number" message rather than the range message.
    ''' </summary>
    Private Sub PB2ATxBx_Validating(sender As Object, e As CancelEventArgs) Handles PB2ATxBx.Validating
        Dim TempValue As Short
        ' The set index is read once and reused for the register address, where each PID set spans
        ' ten registers; set 3 (index 2) starts 20 registers past PB1AAddr2.
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        ' Stays 0 when the combo index is outside 0-4, since no Case then matches and the audit
        ' entry reports 0 as the old value.
        Dim PreviousValue As Int16 = 0

        If Int16.TryParse(PB2ATxBx.Text, TempValue) Then 'Validate 16-Bit Integer
            ' VB's And does not short-circuit, so all three tests run; CLng widens before
            ' multiplying so the test itself cannot overflow, and for a non-negative multiplier
            ' passing it means the scaled result still fits back into the Short.
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                ' Scaling comes after the range check, so 0-30000 limits the typed value, not the
                ' stored one. The product must also fit in a Short, so with a multiplier of 10,
                ' 5000 (50000 stored) is refused like a value out of range.
                TempValue = TempValue * ControlMain.F4Divisor2
                ' Slot 0 of each set's array holds the proportional band; the five Case branches
                ' differ only in which array they touch.
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2A1(0)
                        ControlMain.PidSet2A1(0) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2A2(0)
                        ControlMain.PidSet2A2(0) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2A3(0)
                        ControlMain.PidSet2A3(0) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2A4(0)
                        ControlMain.PidSet2A4(0) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2A5(0)
                        ControlMain.PidSet2A5(0) = TempValue
                End Select
                ' The proportional band sits at offset 0 of its set's block, so set 5 (index 4) is
                ' written to PB1AAddr2 + 40.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr2 + (X * 10), MainStartup.UpdateRate0)
                ' The preset for slot 0 comes first, then its value is loaded, then UpdateOnce is
                ' called for that slot; the value placed here is the scaled one, matching the
                ' array.
                ComPort.Register(0, 0) = TempValue
                ComPort.UpdateOnce(0)
                ' The array and register are already updated whether or not auditing is on. Both
                ' old and new values are logged in scaled form, so with a multiplier of 10, typing
                ' 25 logs "250".
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 PB A PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a PB Value between 0-30000!")
                ' Cancelling the Validating event keeps focus in the box until a valid value is
                ' entered.
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Integral values are typed with up to two decimals and stored as hundredths; PIDUnits decides
    ''' both the upper limit and which array slot and register offset receive the value.
    ''' </summary>
    Private Sub Int2ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int2ATxBx.Validating
        Dim TempDvalue As Decimal
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Decimal = 0
        Dim SharedVariable As Decimal = 0 'This Shared Variable is used to get the value into the DataLog.
        Dim Entry As Short = 0
        Dim Range As String = ""
        Dim DecimalPosition As Integer = 0

        ' Entry is an exclusive bound on the hundredfold value. With PIDUnits 0, 99.99 becomes
        ' 9999 and passes, while 100 becomes 10000 and fails. Otherwise, 300.00 becomes 30000 and
        ' passes against 30001.
        If ControlMain.PIDUnits = 0 Then
            Entry = 10000
            Range = "99.99"
            DecimalPosition = 2
        Else
            Entry = 30001
            Range = "300.00"
            DecimalPosition = 1
        End If
        If Decimal.TryParse(Int2ATxBx.Text, TempDvalue) Then 'Validate Decimal Number
            ' The typed figure is kept before scaling so the audit shows it as entered, e.g. 12.5,
            ' while 1250 is stored.
            SharedVariable = TempDvalue 'Store value for the Audit Trail.
            TempDvalue = TempDvalue * 100
            ' Negative input parses but fails here, so it reaches the range message that quotes
            ' Range.
            If TempDvalue >= 0 And TempDvalue < Entry Then
                ' The integral lands in slot 2 for PIDUnits 0 and in slot 1 otherwise, leaving the
                ' other slot of the pair untouched.
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2A1(DecimalPosition)
                        ControlMain.PidSet2A1(DecimalPosition) = TempDvalue
                    Case 1
                        PreviousValue = ControlMain.PidSet2A2(DecimalPosition)
                        ControlMain.PidSet2A2(DecimalPosition) = TempDvalue
                    Case 2
                        PreviousValue = ControlMain.PidSet2A3(DecimalPosition)
                        ControlMain.PidSet2A3(DecimalPosition) = TempDvalue
                    Case 3
                        PreviousValue = ControlMain.PidSet2A4(DecimalPosition)
                        ControlMain.PidSet2A4(DecimalPosition) = TempDvalue
                    Case 4
                        PreviousValue = ControlMain.PidSet2A5(DecimalPosition)
                        ControlMain.PidSet2A5(DecimalPosition) = TempDvalue
                End Select
                ' DecimalPosition doubles as the register offset, so set 2 (index 1) with PIDUnits
                ' not 0 writes to PB1AAddr2 + 11.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempDvalue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The old stored value is divided by 100 to report it in typed units; a stored
                    ' 1250 is logged as "12.50" beside the new value as it was typed.
                    PreviousValue = PreviousValue / 100
                    AddAudit.Controller(ControlMain, PreviousValue.ToString("F2"), SharedVariable.ToString, "Changed Ch. 2 Integral/Reset A PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' Range is chosen alongside Entry above, so the message limit matches the test
                ' that rejected the input.
                MessageBox.Show("Enter a Value between 0-" & Range & "!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Derivative values are handled like the integral (hundredths, PIDUnits-selected slot), but
    ''' with one fixed limit for both unit modes.
    ''' </summary>
    Private Sub Der2ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der2ATxBx.Validating
        Dim TempDvalue As Decimal
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Decimal = 0
        Dim SharedVariable As Decimal = 0 'This Shared Variable is used to get the value into the DataLog.
        Dim Entry As Short = 0
        Dim Range As String = ""
        Dim DecimalPosition As Integer = 0

        ' 9.99 becomes 999 and passes, while 10 becomes 1000 and fails. With PIDUnits 0 the pair
        ' uses slots 2 and 4 for integral and derivative, and otherwise slots 1 and 3.
        Entry = 1000
        Range = "9.99"
        If ControlMain.PIDUnits = 0 Then
            DecimalPosition = 4
        Else
            DecimalPosition = 3
        End If
        If Decimal.TryParse(Der2ATxBx.Text, TempDvalue) Then 'Validate Decimal Number
            SharedVariable = TempDvalue 'Store value for the Audit Trail.
            ' Scaling happens before the range test, so the bound of 1000 applies to hundredths,
            ' not to the typed minutes.
            TempDvalue = TempDvalue * 100
            If TempDvalue >= 0 And TempDvalue < Entry Then
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2A1(DecimalPosition)
                        ControlMain.PidSet2A1(DecimalPosition) = TempDvalue
                    Case 1
                        PreviousValue = ControlMain.PidSet2A2(DecimalPosition)
                        ControlMain.PidSet2A2(DecimalPosition) = TempDvalue
                    Case 2
                        PreviousValue = ControlMain.PidSet2A3(DecimalPosition)
                        ControlMain.PidSet2A3(DecimalPosition) = TempDvalue
                    Case 3
                        PreviousValue = ControlMain.PidSet2A4(DecimalPosition)
                        ControlMain.PidSet2A4(DecimalPosition) = TempDvalue
                    Case 4
                        PreviousValue = ControlMain.PidSet2A5(DecimalPosition)
                        ControlMain.PidSet2A5(DecimalPosition) = TempDvalue
                End Select
                ' Set 5 (index 4) with PIDUnits 0 writes to PB1AAddr2 + 4 + 40, i.e. PB1AAddr2 +
                ' 44.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempDvalue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Like the integral handler, the old value is logged in typed units with two
                    ' decimals while the new value keeps the text form of the decimal that was
                    ' parsed.
                    PreviousValue = PreviousValue / 100
                    AddAudit.Controller(ControlMain, PreviousValue.ToString("F2"), SharedVariable.ToString, "Changed Ch.2 Derivative/Rate A PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & Range & " minutes!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The dead band follows the proportional band's integer path (same limit and multiplier) but
    ''' uses a fixed slot that PIDUnits does not change.
    ''' </summary>
    Private Sub DB2ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB2ATxBx.Validating
        Dim TempValue As Short
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Int16 = 0
        ' Slot 5 is the register offset as well, the same in both unit modes.
        Dim DecimalPosition As Integer = 5

        If Int16.TryParse(DB2ATxBx.Text, TempValue) Then 'Validate Integer Number
            ' The same product test as the proportional band applies; with a multiplier of 10,
            ' typing 3277 yields 32770, exceeds Short.MaxValue and is refused with the range
            ' message.
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                TempValue = TempValue * ControlMain.F4Divisor2
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2A1(DecimalPosition)
                        ControlMain.PidSet2A1(DecimalPosition) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2A2(DecimalPosition)
                        ControlMain.PidSet2A2(DecimalPosition) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2A3(DecimalPosition)
                        ControlMain.PidSet2A3(DecimalPosition) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2A4(DecimalPosition)
                        ControlMain.PidSet2A4(DecimalPosition) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2A5(DecimalPosition)
                        ControlMain.PidSet2A5(DecimalPosition) = TempValue
                End Select
                ' Set 2 (index 1) writes its dead band to PB1AAddr2 + 5 + 10 = PB1AAddr2 + 15.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempValue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' As with the proportional band, both logged values are the scaled ones, not
                    ' the typed figure.
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 DB A PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a DB Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Hysteresis is validated and scaled exactly like the dead band, but its array slot and
    ''' register offset are not the same number.
    ''' </summary>
    Private Sub His2ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His2ATxBx.Validating
        Dim TempValue As Short
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Int16 = 0
        ' Slot 6 is the array index only; the register offset is one higher, as the address below
        ' shows.
        Dim DecimalPosition As Integer = 6

        If Int16.TryParse(His2ATxBx.Text, TempValue) Then 'Validate Integer Number
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                TempValue = TempValue * ControlMain.F4Divisor2
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2A1(DecimalPosition)
                        ControlMain.PidSet2A1(DecimalPosition) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2A2(DecimalPosition)
                        ControlMain.PidSet2A2(DecimalPosition) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2A3(DecimalPosition)
                        ControlMain.PidSet2A3(DecimalPosition) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2A4(DecimalPosition)
                        ControlMain.PidSet2A4(DecimalPosition) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2A5(DecimalPosition)
                        ControlMain.PidSet2A5(DecimalPosition) = TempValue
                End Select
                ' The extra + 1 puts hysteresis at offset 7 of the set's block while the array
                ' uses slot 6, so set 1 (index 0) writes to PB1AAddr2 + 7 and set 4 (index 3) to
                ' PB1AAddr2 + 37.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1AAddr2 + DecimalPosition + 1 + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempValue
                ' Only the single register prepared above is sent; the other parameters of the set
                ' are not resent.
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 Hysteresis A PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The B-group proportional band repeats the A-group logic with the PidSet2B arrays and the
    ''' PB1BAddr2 base, so both groups keep the same slot and offset layout.
    ''' </summary>
    Private Sub PB2BTxBx_Validating(sender As Object, e As CancelEventArgs) Handles PB2BTxBx.Validating
        Dim TempValue As Short
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Int16 = 0

        If Int16.TryParse(PB2BTxBx.Text, TempValue) Then 'Validate 16-Bit Integer
            ' Valid input runs from 0 up to the smaller of 30000 and Short.MaxValue divided by the
            ' multiplier; with a multiplier of 1 the full 0-30000 is allowed.
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                TempValue = TempValue * ControlMain.F4Divisor2
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2B1(0)
                        ControlMain.PidSet2B1(0) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2B2(0)
                        ControlMain.PidSet2B2(0) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2B3(0)
                        ControlMain.PidSet2B3(0) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2B4(0)
                        ControlMain.PidSet2B4(0) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2B5(0)
                        ControlMain.PidSet2B5(0) = TempValue
                End Select
                ' Set 3 (index 2) writes its B proportional band to PB1BAddr2 + 20.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr2 + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempValue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The description names group B so its audit entries can be told apart from
                    ' the A group's otherwise identical text.
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 PB B PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a PB Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The B-group integral mirrors the A-group handler, selecting limit and slot from the same
    ''' PIDUnits flag but updating PidSet2B arrays.
    ''' </summary>
    Private Sub Int2BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int2BTxBx.Validating
        Dim TempDvalue As Decimal
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Decimal = 0
        Dim SharedVariable As Decimal = 0 'This Shared Variable is used to get the value into the DataLog.
        Dim Entry As Short = 0
        Dim Range As String = ""
        Dim DecimalPosition As Integer = 0

        ' Because PIDUnits is read on each validation, a change of units between edits moves later
        ' integral writes to the other slot and register offset.
        If ControlMain.PIDUnits = 0 Then
            Entry = 10000
            Range = "99.99"
            DecimalPosition = 2
        Else
            Entry = 30001
            Range = "300.00"
            DecimalPosition = 1
        End If
        If Decimal.TryParse(Int2BTxBx.Text, TempDvalue) Then 'Validate Decimal Number
            SharedVariable = TempDvalue 'Store value for the Audit Trail.
            TempDvalue = TempDvalue * 100
            ' With PIDUnits not 0, 250.5 becomes 25050, passes against 30001 and is stored; 300.01
            ' becomes 30001 and fails.
            If TempDvalue >= 0 And TempDvalue < Entry Then
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2B1(DecimalPosition)
                        ControlMain.PidSet2B1(DecimalPosition) = TempDvalue
                    Case 1
                        PreviousValue = ControlMain.PidSet2B2(DecimalPosition)
                        ControlMain.PidSet2B2(DecimalPosition) = TempDvalue
                    Case 2
                        PreviousValue = ControlMain.PidSet2B3(DecimalPosition)
                        ControlMain.PidSet2B3(DecimalPosition) = TempDvalue
                    Case 3
                        PreviousValue = ControlMain.PidSet2B4(DecimalPosition)
                        ControlMain.PidSet2B4(DecimalPosition) = TempDvalue
                    Case 4
                        PreviousValue = ControlMain.PidSet2B5(DecimalPosition)
                        ControlMain.PidSet2B5(DecimalPosition) = TempDvalue
                End Select
                ' Set 4 (index 3) with PIDUnits 0 writes to PB1BAddr2 + 2 + 30 = PB1BAddr2 + 32.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempDvalue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Scaling the old value back keeps both sides of the audit entry in the units
                    ' the user typed.
                    PreviousValue = PreviousValue / 100
                    AddAudit.Controller(ControlMain, PreviousValue.ToString("F2"), SharedVariable.ToString, "Changed Ch.2 Integral/Reset B PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & Range & "!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The B-group derivative mirrors the A-group handler against the PidSet2B arrays and
    ''' PB1BAddr2.
    ''' </summary>
    Private Sub Der2BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der2BTxBx.Validating
        Dim TempDvalue As Decimal
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Decimal = 0
        Dim SharedVariable As Decimal = 0 'This Shared Variable is used to get the value into the DataLog.
        Dim Entry As Short = 0
        Dim Range As String = ""
        Dim DecimalPosition As Integer = 0

        ' The 0-9.99 limit does not depend on units; only the slot does, 4 for PIDUnits 0 and 3
        ' otherwise.
        Entry = 1000
        Range = "9.99"
        If ControlMain.PIDUnits = 0 Then
            DecimalPosition = 4
        Else
            DecimalPosition = 3
        End If
        If Decimal.TryParse(Der2BTxBx.Text, TempDvalue) Then 'Validate Decimal Number
            SharedVariable = TempDvalue 'Store value for the Audit Trail.
            TempDvalue = TempDvalue * 100
            ' An entry of 0 passes (0 is not below 0) and is written like any other value.
            If TempDvalue >= 0 And TempDvalue < Entry Then
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2B1(DecimalPosition)
                        ControlMain.PidSet2B1(DecimalPosition) = TempDvalue
                    Case 1
                        PreviousValue = ControlMain.PidSet2B2(DecimalPosition)
                        ControlMain.PidSet2B2(DecimalPosition) = TempDvalue
                    Case 2
                        PreviousValue = ControlMain.PidSet2B3(DecimalPosition)
                        ControlMain.PidSet2B3(DecimalPosition) = TempDvalue
                    Case 3
                        PreviousValue = ControlMain.PidSet2B4(DecimalPosition)
                        ControlMain.PidSet2B4(DecimalPosition) = TempDvalue
                    Case 4
                        PreviousValue = ControlMain.PidSet2B5(DecimalPosition)
                        ControlMain.PidSet2B5(DecimalPosition) = TempDvalue
                End Select
                ' Set 1 (index 0) with PIDUnits not 0 writes to PB1BAddr2 + 3.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempDvalue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    PreviousValue = PreviousValue / 100
                    AddAudit.Controller(ControlMain, PreviousValue.ToString("F2"), SharedVariable.ToString, "Changed Ch.2 Derivative/Rate B PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' The unit word "minutes" is added only in the derivative messages; the integral
                ' messages give just the number.
                MessageBox.Show("Enter a Value between 0-" & Range & " minutes!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The B-group dead band mirrors the A-group handler, fixed at slot and offset 5 in the
    ''' PidSet2B arrays.
    ''' </summary>
    Private Sub DB2BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB2BTxBx.Validating
        Dim TempValue As Short
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Int16 = 0
        Dim DecimalPosition As Integer = 5

        If Int16.TryParse(DB2BTxBx.Text, TempValue) Then 'Validate Integer Number
            ' Parsing and range failures get different messages, so a non-numeric entry never
            ' shows the 0-30000 hint.
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                TempValue = TempValue * ControlMain.F4Divisor2
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2B1(DecimalPosition)
                        ControlMain.PidSet2B1(DecimalPosition) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2B2(DecimalPosition)
                        ControlMain.PidSet2B2(DecimalPosition) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2B3(DecimalPosition)
                        ControlMain.PidSet2B3(DecimalPosition) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2B4(DecimalPosition)
                        ControlMain.PidSet2B4(DecimalPosition) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2B5(DecimalPosition)
                        ControlMain.PidSet2B5(DecimalPosition) = TempValue
                End Select
                ' Set 5 (index 4) writes its B dead band to PB1BAddr2 + 45.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr2 + DecimalPosition + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempValue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The old value comes from the array as it was before the Select Case
                    ' overwrote it.
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 DB B PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a DB Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The B-group hysteresis mirrors the A-group handler, keeping the array slot 6 versus register
    ''' offset 7 split.
    ''' </summary>
    Private Sub His2BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His2BTxBx.Validating
        Dim TempValue As Short
        Dim X As Integer = PidSetCmBx2.SelectedIndex
        Dim PreviousValue As Int16 = 0
        Dim DecimalPosition As Integer = 6

        If Int16.TryParse(His2BTxBx.Text, TempValue) Then 'Validate Integer Number
            ' The multiplier is read from ControlMain on each validation, so the accepted range
            ' follows its current value.
            If TempValue >= 0 And TempValue < 30001 And CLng(TempValue) * ControlMain.F4Divisor2 <= Short.MaxValue Then
                TempValue = TempValue * ControlMain.F4Divisor2
                Select Case PidSetCmBx2.SelectedIndex
                    Case 0
                        PreviousValue = ControlMain.PidSet2B1(DecimalPosition)
                        ControlMain.PidSet2B1(DecimalPosition) = TempValue
                    Case 1
                        PreviousValue = ControlMain.PidSet2B2(DecimalPosition)
                        ControlMain.PidSet2B2(DecimalPosition) = TempValue
                    Case 2
                        PreviousValue = ControlMain.PidSet2B3(DecimalPosition)
                        ControlMain.PidSet2B3(DecimalPosition) = TempValue
                    Case 3
                        PreviousValue = ControlMain.PidSet2B4(DecimalPosition)
                        ControlMain.PidSet2B4(DecimalPosition) = TempValue
                    Case 4
                        PreviousValue = ControlMain.PidSet2B5(DecimalPosition)
                        ControlMain.PidSet2B5(DecimalPosition) = TempValue
                End Select
                ' Set 2 (index 1) writes its B hysteresis to PB1BAddr2 + 6 + 1 + 10 = PB1BAddr2 +
                ' 17.
                ComPort.PresetSingleRegister(0S, SetupInfoTemp.NetworkAddr, ControlMain.PB1BAddr2 + DecimalPosition + 1 + (X * 10), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = TempValue
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The entry is added only after the register write, and only when the audit
                    ' check box in the main menus is ticked.
                    AddAudit.Controller(ControlMain, PreviousValue.ToString, TempValue.ToString, "Changed Ch.2 Hysteresis B PID Set " & (PidSetCmBx2.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' Setting e.Cancel after the message keeps focus in the box, so the bad text stays
                ' for correction and nothing is stored or sent.
                MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

End Class
