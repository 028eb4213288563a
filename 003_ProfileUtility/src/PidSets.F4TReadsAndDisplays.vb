' Pulls PID tuning values, crossover values and setpoint-set data for four PID loop sets and one
' cascade loop from the controller through Modbus holding-register reads, then shows them on this
' form. Every read uses the same three steps: queue ReadHoldingRegisters into slot 0, send it with
' UpdateOnce(0), then copy out of slot 0 only when WaitFor.F4CommOK reports success. All reads
' share slot 0, and each block is copied out before the next request is queued into it. The
' ReadF4TData and ReadCasF4TData1 methods fill arrays and fields on the Main1 instance.
' InitF4TDisplays and InitCrossoverDisplays only format those values into controls, so the reads
' must run first for the boxes to show current device data.
Imports MBAXPLib
Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one loop's block into the set-1 arrays (F4TPidSets1 and PIDSetCrsOverValue1) and into
    ''' index 0 of CrossOvrType1, PIDSetsTotal1 and PidSetActive1. ControlLoopNumber only picks the
    ''' device addresses. The destination is fixed by which ReadF4TData method is called, so callers
    ''' pair loop numbers with methods 1 to 4 themselves. A read whose F4CommOK check fails is
    ''' skipped and its fields keep their earlier values, while the later reads still run.
    ''' </summary>
    Public Shared Sub ReadF4TData1(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlLoopNumber As Integer)
        ' Each loop's registers sit 160 addresses after the previous loop's, so loop 0 reads at
        ' the base address and loop 2 reads at base + 320.
        Dim AddrIncr As Integer = 160

        'Read F4T Pid Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Int1Addr + ControlLoopNumber * AddrIncr, 12, MainStartup.UpdateRate0)
        ' UpdateOnce(0) sends the request just queued in slot 0, and F4CommOK then decides whether
        ' anything is copied out of that slot.
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' The 12 registers hold six floats of two registers each. Floats 0 and 1 go to array
            ' positions 2 and 3, floats 3 and 5 go to positions 0 and 1, and floats 2 and 4 are
            ' not kept. InitF4TDisplays depends on this order when it fills its four text boxes.
            ControlMain.F4TPidSets1(2) = ComPort.Float(0, 0) 'Integral
            ControlMain.F4TPidSets1(3) = ComPort.Float(0, 1) 'Derivative
            ControlMain.F4TPidSets1(0) = ComPort.Float(0, 3)
            ControlMain.F4TPidSets1(1) = ComPort.Float(0, 5)
        End If


        'Read F4T Others
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HPB2Addr + ControlLoopNumber * AddrIncr, 32, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        ' i walks the 16 floats (32 registers) while F4Count walks destination positions 4 to 19.
        ' So float 0 lands at position 4 and float 15 at position 19, right after the four values
        ' placed above.
        Dim i As Integer = 0
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 4 To 19
                ControlMain.F4TPidSets1(F4Count) = ComPort.Float(0, i)
                Dim temp1 As Double = ComPort.Float(0, i)
                i = i + 1
            Next
        End If

        'Get Cross-Over Type
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrTypeAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' The crossover type is one raw register, not a float, so Register is read instead of
            ' Float.
            ControlMain.CrossOvrType1(0) = ComPort.Register(0, 0)
        End If

        ' Eight registers give four floats, and InitCrossoverDisplays shows these when a "PID 1"
        ' zone is selected.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrAddr + ControlLoopNumber * AddrIncr, 8, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetCrsOverValue1(0) = ComPort.Float(0, 0)
            ControlMain.PIDSetCrsOverValue1(1) = ComPort.Float(0, 1)
            ControlMain.PIDSetCrsOverValue1(2) = ComPort.Float(0, 2)
            ControlMain.PIDSetCrsOverValue1(3) = ComPort.Float(0, 3)
        End If


        'Get Number of PID Setpoints 
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PidSetNumAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' Index 0 of the shared PIDSetsTotal1 and PidSetActive1 arrays belongs to this method;
            ' ReadF4TData2 to 4 use indexes 1 to 3.
            ControlMain.PIDSetsTotal1(0) = ComPort.Register(0, 0)
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetActiveAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PidSetActive1(0) = ComPort.Register(0, 0)
        End If

    End Sub
    ''' <summary>
    ''' Same sequence as ReadF4TData1, but it writes F4TPidSets2, PIDSetCrsOverValue2 and index 1 of
    ''' the shared CrossOvrType1, PIDSetsTotal1 and PidSetActive1 arrays. Here the crossover values
    ''' are read before the crossover type. Each read is independent, so this order does not change
    ''' what is stored.
    ''' </summary>
    Public Shared Sub ReadF4TData2(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlLoopNumber As Integer)
        Dim AddrIncr As Integer = 160

        'Read F4T Pid Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Int1Addr + ControlLoopNumber * AddrIncr, 12, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.F4TPidSets2(2) = ComPort.Float(0, 0) 'Integral
            ControlMain.F4TPidSets2(3) = ComPort.Float(0, 1) 'Derivative
            ControlMain.F4TPidSets2(0) = ComPort.Float(0, 3)
            ControlMain.F4TPidSets2(1) = ComPort.Float(0, 5)
        End If


        'Read F4T Others
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HPB2Addr + ControlLoopNumber * AddrIncr, 32, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        Dim i As Integer = 0
        ' The same 16-float copy into positions 4 to 19 as in ReadF4TData1, only aimed at
        ' F4TPidSets2.
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 4 To 19
                ControlMain.F4TPidSets2(F4Count) = ComPort.Float(0, i)
                i = i + 1
            Next
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrAddr + ControlLoopNumber * AddrIncr, 8, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetCrsOverValue2(0) = ComPort.Float(0, 0)
            ControlMain.PIDSetCrsOverValue2(1) = ComPort.Float(0, 1)
            ControlMain.PIDSetCrsOverValue2(2) = ComPort.Float(0, 2)
            ControlMain.PIDSetCrsOverValue2(3) = ComPort.Float(0, 3)
        End If


        'Get Cross-Over Type
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrTypeAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.CrossOvrType1(1) = ComPort.Register(0, 0)
        End If

        'Get Number of PID Setpoints 
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PidSetNumAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetsTotal1(1) = ComPort.Register(0, 0)
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetActiveAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PidSetActive1(1) = ComPort.Register(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Third variant: it targets F4TPidSets3, PIDSetCrsOverValue3 and index 2 of the shared type,
    ''' total and active arrays.
    ''' </summary>
    Public Shared Sub ReadF4TData3(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlLoopNumber As Integer)
        Dim AddrIncr As Integer = 160

        'Read F4T Pid Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Int1Addr + ControlLoopNumber * AddrIncr, 12, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.F4TPidSets3(2) = ComPort.Float(0, 0) 'Integral
            ControlMain.F4TPidSets3(3) = ComPort.Float(0, 1) 'Derivative
            ControlMain.F4TPidSets3(0) = ComPort.Float(0, 3)
            ControlMain.F4TPidSets3(1) = ComPort.Float(0, 5)
        End If

        'Read F4T Others
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HPB2Addr + ControlLoopNumber * AddrIncr, 32, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        Dim i As Integer = 0
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 4 To 19
                ControlMain.F4TPidSets3(F4Count) = ComPort.Float(0, i)
                i = i + 1
            Next
        End If

        ' These four crossover floats are what InitCrossoverDisplays shows for a "PID 3" zone.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrAddr + ControlLoopNumber * AddrIncr, 8, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetCrsOverValue3(0) = ComPort.Float(0, 0)
            ControlMain.PIDSetCrsOverValue3(1) = ComPort.Float(0, 1)
            ControlMain.PIDSetCrsOverValue3(2) = ComPort.Float(0, 2)
            ControlMain.PIDSetCrsOverValue3(3) = ComPort.Float(0, 3)
        End If


        'Get Cross-Over Type
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrTypeAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.CrossOvrType1(2) = ComPort.Register(0, 0)
        End If

        'Get Number of PID Setpoints 
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PidSetNumAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetsTotal1(2) = ComPort.Register(0, 0)
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetActiveAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PidSetActive1(2) = ComPort.Register(0, 0)
        End If

    End Sub
    ''' <summary>
    ''' Fourth variant: it targets F4TPidSets4, PIDSetCrsOverValue4 and index 3 of the shared type,
    ''' total and active arrays. The shared arrays therefore need at least four elements.
    ''' </summary>
    Public Shared Sub ReadF4TData4(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlLoopNumber As Integer)
        Dim AddrIncr As Integer = 160

        'Read F4T Pid Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Int1Addr + ControlLoopNumber * AddrIncr, 12, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.F4TPidSets4(2) = ComPort.Float(0, 0) 'Integral
            ControlMain.F4TPidSets4(3) = ComPort.Float(0, 1) 'Derivative
            ControlMain.F4TPidSets4(0) = ComPort.Float(0, 3)
            ControlMain.F4TPidSets4(1) = ComPort.Float(0, 5)
        End If


        'Read F4T Others
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HPB2Addr + ControlLoopNumber * AddrIncr, 32, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        Dim i As Integer = 0
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 4 To 19
                ControlMain.F4TPidSets4(F4Count) = ComPort.Float(0, i)
                i = i + 1
            Next
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrAddr + ControlLoopNumber * AddrIncr, 8, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetCrsOverValue4(0) = ComPort.Float(0, 0)
            ControlMain.PIDSetCrsOverValue4(1) = ComPort.Float(0, 1)
            ControlMain.PIDSetCrsOverValue4(2) = ComPort.Float(0, 2)
            ControlMain.PIDSetCrsOverValue4(3) = ComPort.Float(0, 3)
        End If

        'Get Cross-Over Type
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetCrsOvrTypeAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.CrossOvrType1(3) = ComPort.Register(0, 0)
        End If

        'Get Number of PID Setpoints 
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PidSetNumAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDSetsTotal1(3) = ComPort.Register(0, 0)
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDSetActiveAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' This is the last slot of the shared active-set array, and it is filled only when
            ' this read succeeds.
            ControlMain.PidSetActive1(3) = ComPort.Register(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Reads the cascade loop in order: 20 inner floats, 24 outer floats, then the crossover type,
    ''' the setpoint-set count and the active set as single registers stored in scalar fields.
    ''' Unlike the PID variants there is only one destination set. A failed read again leaves the
    ''' earlier values in place.
    ''' </summary>
    Public Shared Sub ReadCasF4TData1(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlLoopNumber As Integer)
        ' With a step of 200 per loop, ControlLoopNumber 1 reads from each cascade base address +
        ' 200.
        Dim AddrIncr As Integer = 200 'Cas F4T HMI Setpoints are 200 bytes (40 words)

        'Read Cascade F4T Pid Inner Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Cascade1InnerAddr + ControlLoopNumber * AddrIncr, 40, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' The 40 registers hold 20 floats, copied in order into CasF4TPidSetsIn1(0) through
            ' CasF4TPidSetsIn1(19).
            For F4Count = 0 To 19
                ControlMain.CasF4TPidSetsIn1(F4Count) = ComPort.Float(0, F4Count)
            Next
        End If

        'Read Cascade F4T Pid Outer Settings
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.Cascade1OuterAddr + ControlLoopNumber * AddrIncr, 48, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' The 48 registers give 24 floats for CasF4TPidSetsOut1. Positions 0 to 3 are what
            ' InitCrossoverDisplays shows for the Cascade zone.
            For F4Count = 0 To 23
                ControlMain.CasF4TPidSetsOut1(F4Count) = ComPort.Float(0, F4Count)
            Next
        End If

        Dim TempCascade As Double = ControlMain.CasF4TPidSetsOut1(0)

        'Get Cross-Over Type
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeCrossOvrTypeAddr + (ControlLoopNumber * AddrIncr), 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 0 To 3
                ControlMain.CasCrossOvrType1 = ComPort.Register(0, 0)  'Named % Point or Actual
            Next
        End If

        'Get Number of PID Setpoints 
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadePidSetNumAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            For F4Count = 0 To 3
                ControlMain.CasPIDSetsTotal1 = ComPort.Register(0, 0)
            Next
        End If

        'Get Active Setpoint
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeActiveAddr + ControlLoopNumber * AddrIncr, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' Stored in a scalar field, where the PID variants use an element of a per-set array.
            ControlMain.CasPidSetActive1 = ComPort.Register(0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Resets three combo boxes, reads the units register, sets the two unit labels, shows the
    ''' set-1 PID values and then reselects the first zone. It expects ReadF4TData1 to have filled
    ''' F4TPidSets1 already, since only that array is shown here.
    ''' </summary>
    Public Shared Sub InitF4TDisplays(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, PidSets As PidSets)
        PidSets.PIDCmBx1T.SelectedIndex = 0
        PidSets.PIDCmBx2T.SelectedIndex = 0
        PidSets.PIDCmBx3T.SelectedIndex = 0

        '\\read the F4T PID Units
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDF4TUnitsAddr, 1, MainStartup.UpdateRate0)
        ' The units register is read at a fixed address with no loop offset, so a single value
        ' sets the labels no matter which loop is shown.
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ControlMain.PIDUnits = ComPort.Register(0, 0)
        End If
        ' Only a value of 30 gives the F suffix; any other value gives C. If the read fails,
        ' PIDUnits keeps its earlier value and the labels follow that older value.
        If ControlMain.PIDUnits = 30 Then
            PidSets.HPB1UnitLbl.Text = Chr(176) & "F"
            PidSets.CPB1UnitLbl.Text = Chr(176) & "F"
        Else
            PidSets.HPB1UnitLbl.Text = Chr(176) & "C"
            PidSets.CPB1UnitLbl.Text = Chr(176) & "C"
        End If

        'Display F4T PID Settings
        PidSets.HPB1TxBx.Text = ControlMain.F4TPidSets1(0).ToString("F2")
        ' F2 rounds to two decimals, so 3.5 shows as 3.50. HPB1 and CPB1 show floats 3 and 5 of
        ' the first register block, and Int1 and Der1 show floats 0 and 1.
        PidSets.CPB1TxBx.Text = ControlMain.F4TPidSets1(1).ToString("F2")
        PidSets.Int1TxBx.Text = ControlMain.F4TPidSets1(2).ToString("F2")
        PidSets.Der1TxBx.Text = ControlMain.F4TPidSets1(3).ToString("F2")

        ' Passing through -1 makes sure the index really changes even if 0 was already selected.
        ' Assigning the same index again raises no SelectedIndexChanged.
        PidSets.ZoneCmBx.SelectedIndex = -1
        PidSets.ZoneCmBx.SelectedIndex = 0 'This command forces the "SelectedIndexChanged" method of ZoneCmBx to execute

    End Sub
    ''' <summary>
    ''' Copies the four crossover values for the zone chosen in ZoneCmBx into the four crossover
    ''' text boxes, formatted with three decimals (0.5 shows as 0.500). ZoneCmBx must have a
    ''' selected item, because SelectedItem.ToString is called on it directly.
    ''' </summary>
    Public Shared Sub InitCrossoverDisplays(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, PidSets As PidSets)

        ' Matching is by substring, and each check is a separate If. An item text that matches
        ' none leaves the boxes unchanged, and a text that matches several is filled by the last
        ' matching branch.
        If PidSets.ZoneCmBx.SelectedItem.ToString.Contains("PID 1") Then
            PidSets.Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue1(0).ToString("F3") 'Setpoint 1
            PidSets.Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue1(1).ToString("F3") 'Setpoint 2
            PidSets.Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue1(2).ToString("F3") 'Setpoint 3
            PidSets.Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue1(3).ToString("F3") 'Setpoint 4
        End If
        If PidSets.ZoneCmBx.SelectedItem.ToString.Contains("PID 2") Then
            PidSets.Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue2(0).ToString("F3") 'Setpoint 1
            PidSets.Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue2(1).ToString("F3") 'Setpoint 2
            PidSets.Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue2(2).ToString("F3") 'Setpoint 3
            PidSets.Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue2(3).ToString("F3") 'Setpoint 4
        End If
        If PidSets.ZoneCmBx.SelectedItem.ToString.Contains("PID 3") Then
            PidSets.Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue3(0).ToString("F3") 'Setpoint 1
            PidSets.Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue3(1).ToString("F3") 'Setpoint 2
            PidSets.Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue3(2).ToString("F3") 'Setpoint 3
            PidSets.Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue3(3).ToString("F3") 'Setpoint 4
        End If
        If PidSets.ZoneCmBx.SelectedItem.ToString.Contains("PID 4") Then
            PidSets.Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue4(0).ToString("F3") 'Setpoint 1
            PidSets.Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue4(1).ToString("F3") 'Setpoint 2
            PidSets.Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue4(2).ToString("F3") 'Setpoint 3
            PidSets.Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue4(3).ToString("F3") 'Setpoint 4
        End If
        ' The Cascade zone shows the first four outer cascade floats from ReadCasF4TData1 rather
        ' than a separate crossover array.
        If PidSets.ZoneCmBx.SelectedItem.ToString.Contains("Cascade") Then
            PidSets.Crossover1TxBx.Text = ControlMain.CasF4TPidSetsOut1(0).ToString("F3") 'Setpoint 1
            PidSets.Crossover2TxBx.Text = ControlMain.CasF4TPidSetsOut1(1).ToString("F3") 'Setpoint 2
            PidSets.Crossover3TxBx.Text = ControlMain.CasF4TPidSetsOut1(2).ToString("F3") 'Setpoint 3
            PidSets.Crossover4TxBx.Text = ControlMain.CasF4TPidSetsOut1(3).ToString("F3") 'Setpoint 4
        End If

    End Sub

End Class
