' Fills the PID settings form from values already held by the main window, after first asking the
' controller which PID unit convention and temperature units it uses. One shared method receives
' the main window, the Modbus port control, the setup information and the form instance, so it
' works on whichever form it is given. The unit read must come first, because the PIDUnits value
' it stores decides both the integral unit labels and which array slots feed the integral and
' derivative boxes. Loops one and three share the first profile units, divisor and format, while
' loop two uses the second set.
Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every displayed value comes from the six PidSet arrays on ControlMain, one A and one B array
    ''' per loop, and nothing is written back to the controller.
    ''' </summary>
    Public Shared Sub InitF4Displays(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, PidSets As PidSets)
        ' Setting index 0 needs each combo box to hold at least one item, otherwise the assignment
        ' throws.
        PidSets.PidSetCmBx1.SelectedIndex = 0 'F43015
        PidSets.PidSetCmBx2.SelectedIndex = 0
        PidSets.PidSetCmBx3.SelectedIndex = 0 'end F43015

        ' Requests two consecutive holding registers starting at PIDUnitsAddr from the unit at
        ' NetworkAddr into slot 0 of the port's register buffer; the first holds the PID unit code
        ' and the second the temperature units.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDUnitsAddr, 2, MainStartup.UpdateRate0)
        ' Triggers the single read on slot 0, whose results are only used once the wait below
        ' reports success.
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
            ' On a failed wait PIDUnits and TempUnits keep their earlier values, and the rest of
            ' the method still runs with them.
            ControlMain.PIDUnits = ComPort.Register(0, 0)
            ControlMain.TempUnits = ComPort.Register(0, 1)
        End If

        ' Same units for setpoint and dry bulb, humidity, and penalty box levels as in Main window
        PidSets.PB1AUnitLbl.Text = ControlMain.ProfileUnits1
        ' Loop two's band, dead band and hysteresis labels follow the second profile units; loops
        ' one and three use the first.
        PidSets.PB2AUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.PB3AUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.DB1AUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.DB2AUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.DB3AUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.His1AUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.His2AUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.His3AUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.PB1BUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.PB2BUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.PB3BUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.DB1BUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.DB2BUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.DB3BUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.His1BUnitLbl.Text = ControlMain.ProfileUnits1
        PidSets.His2BUnitLbl.Text = ControlMain.ProfileUnits2
        PidSets.His3BUnitLbl.Text = ControlMain.ProfileUnits1
        'finally set PID Integral label according to PIDUnits value
        If ControlMain.PIDUnits = 1 Then
            ' A PIDUnits code of 1 shows the integral as a time in minutes; any other code,
            ' including 0, takes the per-minute labels.
            PidSets.Int1AUnitLbl.Text = "min"
            PidSets.Int2AUnitLbl.Text = "min"
            PidSets.Int3AUnitLbl.Text = "min"
            PidSets.Int1BUnitLbl.Text = "min"
            PidSets.Int2BUnitLbl.Text = "min"
            PidSets.Int3BUnitLbl.Text = "min"
        Else
            PidSets.Int1AUnitLbl.Text = "/min"
            PidSets.Int2AUnitLbl.Text = "/min"
            PidSets.Int3AUnitLbl.Text = "/min"
            PidSets.Int1BUnitLbl.Text = "/min"
            PidSets.Int2BUnitLbl.Text = "/min"
            PidSets.Int3BUnitLbl.Text = "/min"
        End If
        'End 0529104

        PidSets.PB1ATxBx.Text = (ControlMain.PidSet1A1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        ' The unit code also picks the array slots: code 1 reads indices 1 and 3, any other code
        ' reads 2 and 4, so each array carries both forms of the integral and derivative.
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int1ATxBx.Text = (CType(ControlMain.PidSet1A1(1).ToString, Double) / 100).ToString("F2")
            ' Integral and derivative are held in hundredths whatever the loop's divisor, so a raw
            ' 250 becomes 2.50 after the divide by 100 and the "F2" format.
            PidSets.Der1ATxBx.Text = (CType(ControlMain.PidSet1A1(3).ToString, Double) / 100).ToString("F2")
        Else
            ' In Visual Basic the / operator already yields a Double, so this gives the same text
            ' as the CType form on the neighbouring lines.
            PidSets.Int1ATxBx.Text = (ControlMain.PidSet1A1(2) / 100).ToString("F2")
            PidSets.Der1ATxBx.Text = (CType(ControlMain.PidSet1A1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB1ATxBx.Text = (ControlMain.PidSet1A1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        PidSets.His1ATxBx.Text = (ControlMain.PidSet1A1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        ' The B set repeats the A set's pattern with loop one's divisor and format.
        PidSets.PB1BTxBx.Text = (ControlMain.PidSet1B1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int1BTxBx.Text = (CType(ControlMain.PidSet1B1(1).ToString, Double) / 100).ToString("F2")
            PidSets.Der1BTxBx.Text = (CType(ControlMain.PidSet1B1(3).ToString, Double) / 100).ToString("F2")
        Else
            PidSets.Int1BTxBx.Text = (CType(ControlMain.PidSet1B1(2).ToString, Double) / 100).ToString("F2")
            PidSets.Der1BTxBx.Text = (CType(ControlMain.PidSet1B1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB1BTxBx.Text = (ControlMain.PidSet1B1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        PidSets.His1BTxBx.Text = (ControlMain.PidSet1B1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)

        ' Loop two switches to F4Divisor2 and DecString2 for its band values, while its integral
        ' and derivative keep the fixed divide by 100.
        PidSets.PB2ATxBx.Text = (ControlMain.PidSet2A1(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int2ATxBx.Text = (CType(ControlMain.PidSet2A1(1).ToString, Double) / 100).ToString("F2")
            PidSets.Der2ATxBx.Text = (CType(ControlMain.PidSet2A1(3).ToString, Double) / 100).ToString("F2")
        Else
            PidSets.Int2ATxBx.Text = (CType(ControlMain.PidSet2A1(2).ToString, Double) / 100).ToString("F2")
            PidSets.Der2ATxBx.Text = (CType(ControlMain.PidSet2A1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB2ATxBx.Text = (ControlMain.PidSet2A1(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)
        PidSets.His2ATxBx.Text = (ControlMain.PidSet2A1(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)
        PidSets.PB2BTxBx.Text = (ControlMain.PidSet2B1(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int2BTxBx.Text = (CType(ControlMain.PidSet2B1(1).ToString, Double) / 100).ToString("F2")
            PidSets.Der2BTxBx.Text = (CType(ControlMain.PidSet2B1(3).ToString, Double) / 100).ToString("F2")
        Else
            PidSets.Int2BTxBx.Text = (CType(ControlMain.PidSet2B1(2).ToString, Double) / 100).ToString("F2")
            PidSets.Der2BTxBx.Text = (CType(ControlMain.PidSet2B1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB2BTxBx.Text = (ControlMain.PidSet2B1(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)
        PidSets.His2BTxBx.Text = (ControlMain.PidSet2B1(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

        ' Loop three reuses loop one's divisor and format rather than a set of its own.
        PidSets.PB3ATxBx.Text = (ControlMain.PidSet3A1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int3ATxBx.Text = (CType(ControlMain.PidSet3A1(1).ToString, Double) / 100).ToString("F2")
            PidSets.Der3ATxBx.Text = (CType(ControlMain.PidSet3A1(3).ToString, Double) / 100).ToString("F2")
        Else
            PidSets.Int3ATxBx.Text = (CType(ControlMain.PidSet3A1(2).ToString, Double) / 100).ToString("F2")
            PidSets.Der3ATxBx.Text = (CType(ControlMain.PidSet3A1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB3ATxBx.Text = (ControlMain.PidSet3A1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        PidSets.His3ATxBx.Text = (ControlMain.PidSet3A1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        PidSets.PB3BTxBx.Text = (ControlMain.PidSet3B1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        If ControlMain.PIDUnits = 1 Then
            'convert I and D to actual time
            PidSets.Int3BTxBx.Text = (CType(ControlMain.PidSet3B1(1).ToString, Double) / 100).ToString("F2")
            PidSets.Der3BTxBx.Text = (CType(ControlMain.PidSet3B1(3).ToString, Double) / 100).ToString("F2")
        Else
            PidSets.Int3BTxBx.Text = (CType(ControlMain.PidSet3B1(2).ToString, Double) / 100).ToString("F2")
            PidSets.Der3BTxBx.Text = (CType(ControlMain.PidSet3B1(4).ToString, Double) / 100).ToString("F2")
        End If
        PidSets.DB3BTxBx.Text = (ControlMain.PidSet3B1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        PidSets.His3BTxBx.Text = (ControlMain.PidSet3B1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
    End Sub

End Class
