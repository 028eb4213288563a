' Checks the cascade-loop PID fields on the form as the user leaves each text box, and sends each
' accepted value to the controller over Modbus. Each handler parses the text, range-checks and
' scales it, and saves it into one of five per-set arrays on ControlMain chosen by PidSetCmBx3. It
' then writes the same value to one holding register through ComPort and, when auditing is on,
' logs the old and new values through AddAudit. The A handlers use the PidSet3A arrays and the
' PB1AAddr3 base, and the B handlers use the PidSet3B arrays and PB1BAddr3. Each PID set occupies
' a block of ten registers.
Imports AxMBAXPLib

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    'Cascade Control Loop
    Private Sub PB3ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PB3ATxBx.Validating
        ' Keeps the array value from before the change so the audit entry can show old and new. It
        ' stays 0 when PidSetCmBx3 has an index outside 0-4, because no Case then matches and
        ' nothing is read.
        Dim PreviousPidSetting As Short = 0
        ' The selected set index chooses both the array through the Select Case and the
        ' ten-register block on the device through the address sum below.
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Num = 0
        Dim DefaultSetting As Short
        ' TryParse leaves Num at 0 when the text does not parse, so the range test below gives
        ' DefaultSetting 0 for bad or empty text. The later IsNumber test is what rejects such
        ' input.
        IsNumber = Decimal.TryParse(PB3ATxBx.Text, Num)
        ' Only values from 0 to 30000 are converted to Short here, which keeps the
        ' Decimal-to-Short conversion from overflowing. Anything else becomes -1 so the later test
        ' fails. A fraction is rounded by the conversion, so 30000.6 becomes 30001 and is refused.
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If
        If IsNumber = True Then
            ' The product is taken as Long so a large entry cannot overflow Short before the
            ' comparison, and the scaled result must fit a 16-bit register. For example, with
            ' F4Divisor1 at 10, 3276 gives 32760 and passes, while 3277 gives 32770 and is refused
            ' with the 0-30000 message.
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                ' Scaled in place so the array, the register and the audit all receive the same
                ' multiplied value.
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                ' Index 0 of the selected set's array holds the value audited as PB. The old value
                ' is read before it is overwritten.
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3A1(0)
                        ControlMain.PidSet3A1(0) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3A2(0)
                        ControlMain.PidSet3A2(0) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3A3(0)
                        ControlMain.PidSet3A3(0) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3A4(0)
                        ControlMain.PidSet3A4(0) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3A5(0)
                        ControlMain.PidSet3A5(0) = DefaultSetting
                End Select
                ' Each PID set takes ten registers, so the address is the A base plus ten times
                ' the set index; the third set (index 2) writes to PB1AAddr3 + 20. Slot 0 must be
                ' configured before its data is filled and the transaction is started.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1AAddr3 + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                ' The audit records the scaled values that were stored, not the text as typed, and
                ' numbers the set from 1 rather than 0.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade PB A PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' Cancelling the Validating event keeps focus in the box until a valid value is
                ' entered. Nothing has been stored or sent at this point.
                MessageBox.Show("Enter a PB Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            ' Text that does not parse, including an empty box, ends here without touching any
            ' array or register.
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If

    End Sub

    Private Sub Int3ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int3ATxBx.Validating
        ' Declared as Decimal, unlike the PB handler, because the old value is divided by 100 for
        ' the audit.
        Dim PreviousPidSetting As Decimal = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim NumScale As Decimal
        Num = 0
        NumScale = 0
        Dim Multiplier As Short = 0
        Dim UpperLimit As String = ""
        ' Decimals serves as the array index and register offset of this setting, not as a count
        ' of decimal places; its value depends on the unit setting.
        Dim Decimals As Integer = 0

        ' With PIDUnits 0 the setting sits at offset 2 and must be below 100.00. Otherwise it sits
        ' at offset 1 and may go up to 300.00. Multiplier is the exclusive bound on the value
        ' times 100.
        If ControlMain.PIDUnits = 0 Then '°F
            Multiplier = 10000
            UpperLimit = "99.99"
            Decimals = 2
        Else ' °C
            Multiplier = 30001
            UpperLimit = "300.00"
            Decimals = 1
        End If
        IsNumber = Decimal.TryParse(Int3ATxBx.Text, Num)
        If IsNumber = True Then
            ' NumScale keeps the number as typed for the audit, while Num becomes the hundredths
            ' count that is stored and sent; 12.34 becomes 1234.
            NumScale = Num
            Num = Num * 100
            ' With PIDUnits 0, 99.99 gives 9999 and passes, and 100 gives 10000 and fails. In the
            ' other mode 300.00 gives 30000, which is under 30001. Negative input fails the first
            ' test.
            If Num >= 0 And Num < Multiplier Then
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3A1(Decimals)
                        ControlMain.PidSet3A1(Decimals) = Num
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3A2(Decimals)
                        ControlMain.PidSet3A2(Decimals) = Num
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3A3(Decimals)
                        ControlMain.PidSet3A3(Decimals) = Num
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3A4(Decimals)
                        ControlMain.PidSet3A4(Decimals) = Num
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3A5(Decimals)
                        ControlMain.PidSet3A5(Decimals) = Num
                End Select
                ' The register is the A base plus the unit-dependent offset plus ten per set. For
                ' example, offset 2 in the second set (index 1) gives PB1AAddr3 + 12.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1AAddr3 + Decimals + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = Num  '"write" data to modbus data structure
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The stored old value is in hundredths, so it is divided by 100 and shown
                    ' with two decimals to match the typed new value; 1234 is logged as 12.34.
                    PreviousPidSetting = PreviousPidSetting / 100
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString("F2"), NumScale.ToString(), "Changed Cascade Integral/Reset A PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & UpperLimit & "!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If

    End Sub

    Private Sub Der3ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der3ATxBx.Validating
        Dim PreviousPidSetting As Decimal = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim NumScale As Decimal
        Num = 0
        NumScale = 0
        Dim Multiplier As Short = 0
        Dim UpperLimit As String = ""
        Dim Decimals As Integer = 0

        ' The bound is 1000 hundredths in both unit modes, so accepted entries run from 0 to 9.99.
        ' Only the offset changes with the units.
        Multiplier = 1000
        UpperLimit = "9.99"

        ' Offset 4 with PIDUnits 0 and offset 3 otherwise, both inside the set's ten-register
        ' block.
        If ControlMain.PIDUnits = 0 Then '°F
            Decimals = 4
        Else ' °C
            Decimals = 3
        End If
        IsNumber = Decimal.TryParse(Der3ATxBx.Text, Num)
        If IsNumber = True Then
            NumScale = Num
            ' Scaled to hundredths as in the integral handler: 2.5 is stored and sent as 250,
            ' while 10 gives 1000 and is refused.
            Num = Num * 100
            If Num >= 0 And Num < Multiplier Then
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3A1(Decimals)
                        ControlMain.PidSet3A1(Decimals) = Num
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3A2(Decimals)
                        ControlMain.PidSet3A2(Decimals) = Num
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3A3(Decimals)
                        ControlMain.PidSet3A3(Decimals) = Num
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3A4(Decimals)
                        ControlMain.PidSet3A4(Decimals) = Num
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3A5(Decimals)
                        ControlMain.PidSet3A5(Decimals) = Num
                End Select
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1AAddr3 + Decimals + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = Num  '"write" data to modbus data structure
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The old value is converted back from hundredths for the audit, so 250 is
                    ' logged as 2.50.
                    PreviousPidSetting = PreviousPidSetting / 100
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString("F2"), NumScale.ToString(), "Changed Cascade Derivative/Rate A PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & UpperLimit & " minutes!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Deadband entry for side A. It follows the same parse, round, range and F4Divisor1 steps as
    ''' the PB handler, but uses fixed offset 5.
    ''' </summary>
    Private Sub DB3ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB3ATxBx.Validating
        Dim PreviousPidSetting As Short = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim DefaultSetting As Short
        Dim Register As Integer
        Num = 0
        ' Offset 5 is used both as the array index and as the register offset, whatever the unit
        ' setting.
        Register = 5
        IsNumber = Decimal.TryParse(DB3ATxBx.Text, Num)
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If


        If IsNumber = True Then
            ' Same checks as the PB handler: a whole number from 0 to 30000 after rounding, whose
            ' product with F4Divisor1 still fits in Short.
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3A1(Register)
                        ControlMain.PidSet3A1(Register) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3A2(Register)
                        ControlMain.PidSet3A2(Register) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3A3(Register)
                        ControlMain.PidSet3A3(Register) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3A4(Register)
                        ControlMain.PidSet3A4(Register) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3A5(Register)
                        ControlMain.PidSet3A5(Register) = DefaultSetting
                End Select
                ' For the second set (index 1) this writes to PB1AAddr3 + 5 + 10.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1AAddr3 + Register + (PidSet * 10)), MainStartup.UpdateRate0)       'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' As with PB, the logged values are the scaled Short values, not the typed
                    ' text.
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade DB A PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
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
    ''' Hysteresis entry for side A, checked and scaled exactly like the deadband handler.
    ''' </summary>
    Private Sub His3ATxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His3ATxBx.Validating
        Dim PreviousPidSetting As Short = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim DefaultSetting As Short
        Dim Register As Integer
        Num = 0
        ' Index 6 holds this setting within the selected set's array.
        Register = 6
        IsNumber = Decimal.TryParse(His3ATxBx.Text, Num)
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If


        If IsNumber = True Then
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3A1(Register)
                        ControlMain.PidSet3A1(Register) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3A2(Register)
                        ControlMain.PidSet3A2(Register) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3A3(Register)
                        ControlMain.PidSet3A3(Register) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3A4(Register)
                        ControlMain.PidSet3A4(Register) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3A5(Register)
                        ControlMain.PidSet3A5(Register) = DefaultSetting
                End Select

                ' The device register is one past the array index: offset 7 of the set's block,
                ' while the array keeps the value at 6. For the first set the write goes to
                ' PB1AAddr3 + 7.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1AAddr3 + Register + 1 + (PidSet * 10)), MainStartup.UpdateRate0)       'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade Hysteresis A PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' The message gives 0-30000, but an entry whose product with F4Divisor1 exceeds
                ' Short.MaxValue also lands here.
                MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Side B mirror of the PB A handler. It stores into the PidSet3B arrays and writes relative to
    ''' PB1BAddr3, while the set index still comes from PidSetCmBx3.
    ''' </summary>
    Private Sub PB3BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PB3BTxBx.Validating
        Dim PreviousPidSetting As Short = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim DefaultSetting As Short
        Num = 0
        IsNumber = Decimal.TryParse(PB3BTxBx.Text, Num)
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If

        If IsNumber = True Then
            ' CLng keeps the multiplication from overflowing Short before the comparison, exactly
            ' as on side A.
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3B1(0)
                        ControlMain.PidSet3B1(0) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3B2(0)
                        ControlMain.PidSet3B2(0) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3B3(0)
                        ControlMain.PidSet3B3(0) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3B4(0)
                        ControlMain.PidSet3B4(0) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3B5(0)
                        ControlMain.PidSet3B5(0) = DefaultSetting
                End Select
                ' Side B register block: PB1BAddr3 plus ten per set, so the fifth set (index 4)
                ' writes to PB1BAddr3 + 40.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1BAddr3 + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade PB B PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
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
    ''' Side B integral. It uses the same unit-dependent bound and offset (2 or 1) as the A handler,
    ''' but targets the PidSet3B arrays and PB1BAddr3 + offset + ten per set.
    ''' </summary>
    Private Sub Int3BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Int3BTxBx.Validating
        Dim PreviousPidSetting As Decimal = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim NumScale As Decimal
        Num = 0
        NumScale = 0
        Dim Multiplier As Short = 0
        Dim UpperLimit As String = ""
        Dim Decimals As Integer = 0

        If ControlMain.PIDUnits = 0 Then '°F
            Multiplier = 10000
            UpperLimit = "99.99"
            Decimals = 2
        Else ' °C
            Multiplier = 30001
            UpperLimit = "300.00"
            Decimals = 1
        End If
        IsNumber = Decimal.TryParse(Int3BTxBx.Text, Num)
        If IsNumber = True Then
            NumScale = Num
            ' Hundredths again: with PIDUnits other than 0, 150.5 becomes 15050, which is under
            ' the 30001 bound.
            Num = Num * 100
            If Num >= 0 And Num < Multiplier Then
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3B1(Decimals)
                        ControlMain.PidSet3B1(Decimals) = Num
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3B2(Decimals)
                        ControlMain.PidSet3B2(Decimals) = Num
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3B3(Decimals)
                        ControlMain.PidSet3B3(Decimals) = Num
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3B4(Decimals)
                        ControlMain.PidSet3B4(Decimals) = Num
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3B5(Decimals)
                        ControlMain.PidSet3B5(Decimals) = Num
                End Select
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1BAddr3 + Decimals + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = Num  '"write" data to modbus data structure
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The old hundredths value is converted back for the log, so 15050 shows as
                    ' 150.50.
                    PreviousPidSetting = PreviousPidSetting / 100
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString("F2"), NumScale.ToString(), "Changed Cascade Integral/Reset B PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & UpperLimit & "!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Side B derivative, with the same 0-9.99 range and offset 4 or 3 as the A handler.
    ''' </summary>
    Private Sub Der3BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Der3BTxBx.Validating
        Dim PreviousPidSetting As Decimal = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim NumScale As Decimal
        Num = 0
        NumScale = 0
        Dim Multiplier As Short = 0
        Dim UpperLimit As String = ""
        Dim Decimals As Integer = 0

        Multiplier = 1000
        UpperLimit = "9.99"

        If ControlMain.PIDUnits = 0 Then '°F
            Decimals = 4
        Else ' °C
            Decimals = 3
        End If
        IsNumber = Decimal.TryParse(Der3BTxBx.Text, Num)
        If IsNumber = True Then
            NumScale = Num
            Num = Num * 100
            ' Input must be below 10.00; 9.99 gives 999 and passes.
            If Num >= 0 And Num < Multiplier Then
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3B1(Decimals)
                        ControlMain.PidSet3B1(Decimals) = Num
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3B2(Decimals)
                        ControlMain.PidSet3B2(Decimals) = Num
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3B3(Decimals)
                        ControlMain.PidSet3B3(Decimals) = Num
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3B4(Decimals)
                        ControlMain.PidSet3B4(Decimals) = Num
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3B5(Decimals)
                        ControlMain.PidSet3B5(Decimals) = Num
                End Select
                ' With offset 3 in the third set (index 2), this writes to PB1BAddr3 + 23.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1BAddr3 + Decimals + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = Num  '"write" data to modbus data structure
                ComPort.UpdateOnce(0)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    PreviousPidSetting = PreviousPidSetting / 100
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString("F2"), NumScale.ToString(), "Changed Cascade Derivative/Rate B PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Value between 0-" & UpperLimit & " minutes!")
                e.Cancel = True
            End If
        Else
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Side B deadband at fixed offset 5 in both the PidSet3B arrays and the PB1BAddr3 block.
    ''' </summary>
    Private Sub DB3BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DB3BTxBx.Validating
        Dim PreviousPidSetting As Short = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim DefaultSetting As Short
        Dim Register As Integer
        Num = 0
        Register = 5
        IsNumber = Decimal.TryParse(DB3BTxBx.Text, Num)
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If


        If IsNumber = True Then
            ' With F4Divisor1 at 10, 3000 scales to 30000 and passes, while 4000 would give 40000
            ' and is refused.
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3B1(Register)
                        ControlMain.PidSet3B1(Register) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3B2(Register)
                        ControlMain.PidSet3B2(Register) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3B3(Register)
                        ControlMain.PidSet3B3(Register) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3B4(Register)
                        ControlMain.PidSet3B4(Register) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3B5(Register)
                        ControlMain.PidSet3B5(Register) = DefaultSetting
                End Select
                ' For the first set (index 0) the write goes to PB1BAddr3 + 5.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1BAddr3 + Register + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade DB B PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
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
    ''' Side B hysteresis, handled like the A version but on the PidSet3B arrays.
    ''' </summary>
    Private Sub His3BTxBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles His3BTxBx.Validating
        Dim PreviousPidSetting As Short = 0
        Dim PidSet As Integer = PidSetCmBx3.SelectedIndex
        Dim IsNumber As Boolean
        Dim Num As Decimal
        Dim DefaultSetting As Short
        Dim Register As Integer
        Num = 0
        Register = 6
        IsNumber = Decimal.TryParse(His3BTxBx.Text, Num)
        If Num >= 0 And Num < 30001 Then
            DefaultSetting = Num
        Else
            DefaultSetting = -1
        End If


        If IsNumber = True Then
            ' The same whole-number range and Short-fit test as every PB, DB and hysteresis
            ' handler in this class.
            If DefaultSetting >= 0 And DefaultSetting < 30001 And CLng(DefaultSetting) * ControlMain.F4Divisor1 <= Short.MaxValue Then
                DefaultSetting = DefaultSetting * ControlMain.F4Divisor1
                Select Case PidSetCmBx3.SelectedIndex
                    Case 0
                        PreviousPidSetting = ControlMain.PidSet3B1(Register)
                        ControlMain.PidSet3B1(Register) = DefaultSetting
                    Case 1
                        PreviousPidSetting = ControlMain.PidSet3B2(Register)
                        ControlMain.PidSet3B2(Register) = DefaultSetting
                    Case 2
                        PreviousPidSetting = ControlMain.PidSet3B3(Register)
                        ControlMain.PidSet3B3(Register) = DefaultSetting
                    Case 3
                        PreviousPidSetting = ControlMain.PidSet3B4(Register)
                        ControlMain.PidSet3B4(Register) = DefaultSetting
                    Case 4
                        PreviousPidSetting = ControlMain.PidSet3B5(Register)
                        ControlMain.PidSet3B5(Register) = DefaultSetting
                End Select
                ' As on side A, the write lands at offset 7 of the block while the array index is
                ' 6. The second set writes to PB1BAddr3 + 17.
                ComPort.PresetSingleRegister(0, CType(SetupInfoTemp.NetworkAddr, Short), (ControlMain.PB1BAddr3 + Register + 1 + (PidSet * 10)), MainStartup.UpdateRate0)        'Preset register
                ComPort.Register(0, (0)) = DefaultSetting '"write" data to modbus data structure
                ComPort.UpdateOnce(0) 'initiate one modbus "transaction"
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' The audit logs the scaled Short values and the set number counted from 1.
                    AddAudit.Controller(ControlMain, PreviousPidSetting.ToString, DefaultSetting.ToString, "Changed Cascade Hysteresis B PID Set " & (PidSetCmBx3.SelectedIndex + 1).ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Enter a Hysteresis Value between 0-30000!")
                e.Cancel = True
            End If
        Else
            ' A non-numeric entry is refused before any array, register or audit entry changes.
            MessageBox.Show("Not a valid number, please enter a valid number!")
            e.Cancel = True
        End If
    End Sub

End Class
