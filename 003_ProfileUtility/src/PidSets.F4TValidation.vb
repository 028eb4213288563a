Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ' F4T PID boxes. Set 1 follows the zone in ZoneCmBx and the set in PIDCmBx1T; set 2 is the
    ' cascade inner loop (PIDCmBx2T) and set 3 the cascade outer loop (PIDCmBx3T). Parameter 0 is
    ' heat PB, 1 cool PB, 2 integral and 3 derivative, the order the read routines keep.
    Private Sub HPB1TxBx_Validating(sender As Object, e As CancelEventArgs) Handles HPB1TxBx.Validating
        F4TPidValidating(HPB1TxBx, 1, 0, "Heat PB", e)
    End Sub
    Private Sub CPB1TxBx_Validating(sender As Object, e As CancelEventArgs) Handles CPB1TxBx.Validating
        F4TPidValidating(CPB1TxBx, 1, 1, "Cool PB", e)
    End Sub
    Private Sub Int1TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Int1TxBx.Validating
        F4TPidValidating(Int1TxBx, 1, 2, "Integral", e)
    End Sub
    Private Sub Der1TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Der1TxBx.Validating
        F4TPidValidating(Der1TxBx, 1, 3, "Derivative", e)
    End Sub
    Private Sub HPB2TxBx_Validating(sender As Object, e As CancelEventArgs) Handles HPB2TxBx.Validating
        F4TPidValidating(HPB2TxBx, 2, 0, "Cascade Inner Heat PB", e)
    End Sub
    Private Sub CPB2TxBx_Validating(sender As Object, e As CancelEventArgs) Handles CPB2TxBx.Validating
        F4TPidValidating(CPB2TxBx, 2, 1, "Cascade Inner Cool PB", e)
    End Sub
    Private Sub Int2TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Int2TxBx.Validating
        F4TPidValidating(Int2TxBx, 2, 2, "Cascade Inner Integral", e)
    End Sub
    Private Sub Der2TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Der2TxBx.Validating
        F4TPidValidating(Der2TxBx, 2, 3, "Cascade Inner Derivative", e)
    End Sub
    Private Sub HPB3TxBx_Validating(sender As Object, e As CancelEventArgs) Handles HPB3TxBx.Validating
        F4TPidValidating(HPB3TxBx, 3, 0, "Cascade Outer Heat PB", e)
    End Sub
    Private Sub CPB3TxBx_Validating(sender As Object, e As CancelEventArgs) Handles CPB3TxBx.Validating
        F4TPidValidating(CPB3TxBx, 3, 1, "Cascade Outer Cool PB", e)
    End Sub
    Private Sub Int3TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Int3TxBx.Validating
        F4TPidValidating(Int3TxBx, 3, 2, "Cascade Outer Integral", e)
    End Sub
    Private Sub Der3TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Der3TxBx.Validating
        F4TPidValidating(Der3TxBx, 3, 3, "Cascade Outer Derivative", e)
    End Sub
    Private Sub Crossover1TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Crossover1TxBx.Validating
        F4TCrossoverValidating(Crossover1TxBx, 0, e)
    End Sub
    Private Sub Crossover2TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Crossover2TxBx.Validating
        F4TCrossoverValidating(Crossover2TxBx, 1, e)
    End Sub
    Private Sub Crossover3TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Crossover3TxBx.Validating
        F4TCrossoverValidating(Crossover3TxBx, 2, e)
    End Sub
    Private Sub Crossover4TxBx_Validating(sender As Object, e As CancelEventArgs) Handles Crossover4TxBx.Validating
        F4TCrossoverValidating(Crossover4TxBx, 3, e)
    End Sub

    ''' <summary>
    ''' Zone number as PIDCmBx1T reads it from the ZoneCmBx item: 0-3 for "PID 1"-"PID 4", 4 for
    ''' "Cascade"; the last match wins.
    ''' </summary>
    Private Function SelectedF4TZone() As Integer
        Dim zone As Integer = 0
        Dim item As String = ZoneCmBx.SelectedItem.ToString
        If item.Contains("PID 1") Then zone = 0
        If item.Contains("PID 2") Then zone = 1
        If item.Contains("PID 3") Then zone = 2
        If item.Contains("PID 4") Then zone = 3
        If item.Contains("Cascade") Then zone = 4
        Return zone
    End Function

    ''' <summary>
    ''' Checks an F4T PID entry (0-9999), stores it in the panel's copy and writes the float to the
    ''' controller, where ReadF4TData1/ReadCasF4TData1 read it: the main set of a zone sits in the
    ''' Int1Addr block (integral, derivative, -, heat PB, -, cool PB), alternate sets 1-4 in the
    ''' HPB2Addr block, four floats a set; zones are 160 registers apart.
    ''' </summary>
    Private Sub F4TPidValidating(Box As TextBox, PidSet As Integer, Parameter As Integer, Name As String, e As CancelEventArgs)
        If IsLoaded Then
            Dim Value As Double
            If Double.TryParse(Box.Text, Value) Then
                If Value >= 0 And Value <= 9999 Then
                    Dim Values() As Double = Nothing
                    Dim Slot As Integer
                    Dim Address As Integer
                    Dim zone As Integer = SelectedF4TZone()
                    Select Case PidSet
                        Case 1
                            ' Set-1 boxes are not used for a cascade zone.
                            If zone = 4 Then Exit Sub
                            Values = {ControlMain.F4TPidSets1, ControlMain.F4TPidSets2, ControlMain.F4TPidSets3, ControlMain.F4TPidSets4}(zone)
                            Dim Alt As Integer = PIDCmBx1T.SelectedIndex
                            Slot = Alt * 4 + Parameter
                            If Alt = 0 Then
                                Address = ControlMain.Int1Addr + zone * 160 + {6, 10, 0, 2}(Parameter)
                            Else
                                Address = ControlMain.HPB2Addr + zone * 160 + ((Alt - 1) * 4 + Parameter) * 2
                            End If
                        Case 2
                            Values = ControlMain.CasF4TPidSetsIn1
                            Slot = PIDCmBx2T.SelectedIndex * 4 + Parameter
                            Address = ControlMain.Cascade1InnerAddr + Slot * 2
                        Case 3
                            Values = ControlMain.CasF4TPidSetsOut1
                            Slot = PIDCmBx3T.SelectedIndex * 4 + 4 + Parameter
                            Address = ControlMain.Cascade1OuterAddr + Slot * 2
                    End Select
                    Dim PreviousValue As Double = Values(Slot)
                    Values(Slot) = Value
                    WriteF4TFloat(Address, Value)
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        AddAudit.Controller(ControlMain, PreviousValue.ToString("F3"), Value.ToString("F3"), ("Changed " & Name & " " & ZoneCmBx.SelectedItem.ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                    End If
                Else
                    MessageBox.Show("Enter a Value between 0-9999!")
                    e.Cancel = True
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes crossover point 1-4 of the selected zone: PIDSetCrsOvrAddr block for PID zones, the
    ''' first four outer-loop floats for the cascade, as InitCrossoverDisplays shows them.
    ''' </summary>
    Private Sub F4TCrossoverValidating(Box As TextBox, Point As Integer, e As CancelEventArgs)
        If IsLoaded Then
            Dim Value As Double
            If Double.TryParse(Box.Text, Value) Then
                Dim zone As Integer = SelectedF4TZone()
                Dim Values() As Double
                Dim Address As Integer
                If zone = 4 Then
                    Values = ControlMain.CasF4TPidSetsOut1
                    Address = ControlMain.Cascade1OuterAddr + Point * 2
                Else
                    Values = {ControlMain.PIDSetCrsOverValue1, ControlMain.PIDSetCrsOverValue2, ControlMain.PIDSetCrsOverValue3, ControlMain.PIDSetCrsOverValue4}(zone)
                    Address = ControlMain.PIDSetCrsOvrAddr + zone * 160 + Point * 2
                End If
                Dim PreviousValue As Double = Values(Point)
                Values(Point) = Value
                WriteF4TFloat(Address, Value)
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    AddAudit.Controller(ControlMain, PreviousValue.ToString("F3"), Value.ToString("F3"), ("Changed Crossover " & (Point + 1).ToString & " " & ZoneCmBx.SelectedItem.ToString & " " & SetupInfoTemp.ZoneName1), SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Not a valid number, please enter a valid number!")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A float spans two holding registers, written as Tune does.
    ''' </summary>
    Private Sub WriteF4TFloat(Address As Integer, Value As Double)
        ComPort.PresetMultipleRegisters(0, CShort(SetupInfoTemp.NetworkAddr), Address, 2, MainStartup.UpdateRate0)
        ComPort.Float(0, 0) = CSng(Value)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) = True Then
        End If
    End Sub

End Class
