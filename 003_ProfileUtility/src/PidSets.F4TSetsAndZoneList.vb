Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the cascade inner and outer boxes for the MAIN set and sets the unit labels. It is
    ''' Shared and works only through its parameters, so the caller passes the form and the device
    ''' objects. It makes a blocking Modbus read before filling the boxes.
    ''' </summary>
    Public Shared Sub InitF4TCascadeDisplays(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal PidSets As PidSets)
        ' Setting SelectedIndex raises SelectedIndexChanged. The handlers do nothing unless
        ' IsLoaded is True, so the boxes below are filled directly rather than through those
        ' events.
        PidSets.PIDCmBx1T.SelectedIndex = 0                   'Start on the first PID set
        PidSets.PIDCmBx2T.SelectedIndex = 0                   'Start on the first PID set
        PidSets.PIDCmBx3T.SelectedIndex = 0                   'Start on the first PID set

        ' One holding register is read from PIDF4TUnitsAddr at the configured network address into
        ' slot 0, and UpdateOnce(0) then polls that slot a single time.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.PIDF4TUnitsAddr, 1, MainStartup.UpdateRate0)        'Get the temp units of the 4 zone temperature control
        ComPort.UpdateOnce(0)
        ' Register(0, 0) is only read when F4CommOK returns True. Otherwise PIDUnits keeps
        ' whatever value it held before, and the unit labels follow that old value.
        If (WaitFor.F4CommOK(ComPort) = True) Then
            ControlMain.PIDUnits = ComPort.Register(0, 0)  'Get the temp units of the 4 zone temperature control
        End If
        ' Only this one register value selects Fahrenheit. Every other value, including a failed
        ' or unread one, shows Celsius.
        If (ControlMain.PIDUnits = &H1E) Then
            PidSets.HPB2UnitLbl.Text = Chr(176) + "F"
            PidSets.CPB2UnitLbl.Text = Chr(176) + "F"
            PidSets.HPB3UnitLbl.Text = Chr(176) + "F"
            PidSets.CPB3UnitLbl.Text = Chr(176) + "F"
        Else
            PidSets.HPB2UnitLbl.Text = Chr(176) + "C"
            PidSets.CPB2UnitLbl.Text = Chr(176) + "C"
            PidSets.HPB3UnitLbl.Text = Chr(176) + "C"
            PidSets.CPB3UnitLbl.Text = Chr(176) + "C"
        End If

        ' Inner loop, MAIN set: slots 0 to 3 in the order heat PB, cool PB, integral, derivative.
        ' This is the same layout PIDCmBx2T_SelectedIndexChanged uses for Case 0.
        PidSets.HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(0)).ToString("F3")              'default values for HTR PB
        PidSets.CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(1)).ToString("F3")              'default values for CLS PB
        PidSets.Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(2)).ToString("F3")              'default values for HTR Intgrl
        PidSets.Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(3)).ToString("F3")              'default values for CLS Delta Rate
        ' CasF4TPidSetsOut1 is read from index 4 upward, so set n takes slots 4+4n to 7+4n. This
        ' must match the table in PIDCmBx3T_SelectedIndexChanged, where Case 0 uses the same four
        ' slots.
        PidSets.HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(4)).ToString("F3")             'default values for HTR PB
        PidSets.CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(5)).ToString("F3")             'default values for CLS PB
        PidSets.Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(6)).ToString("F3")             'default values for HTR Intgrl
        PidSets.Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(7)).ToString("F3")             'default values for CLS Delta Rate
    End Sub

    ''' <summary>
    ''' Shows one PID set for whichever single loop is chosen in ZoneCmBx, using the HPB1, CPB1,
    ''' Int1 and Der1 boxes.
    ''' </summary>
    Private Sub PIDCmBx1T_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIDCmBx1T.SelectedIndexChanged
        ' PID SET POINT CHANGE INDEX
        If IsLoaded = True Then     'I had to double check whether this was loaded as simply viewing the code set things off.
            ' Zone stays 0 when no suffix matches, so an unrecognised item shows loop 1 values.
            Dim zone As Integer = 0
            ' The zone number is taken from the item text built in CheckLoop. The suffixes " PID
            ' 1" to " PID 4" and " Cascade" must stay in step with these checks. SelectedItem must
            ' not be Nothing when this runs.
            If Me.ZoneCmBx.SelectedItem.ToString.Contains("PID 1") Then
                zone = 0
            End If
            If Me.ZoneCmBx.SelectedItem.ToString.Contains("PID 2") Then
                zone = 1
            End If
            If Me.ZoneCmBx.SelectedItem.ToString.Contains("PID 3") Then
                zone = 2
            End If
            If Me.ZoneCmBx.SelectedItem.ToString.Contains("PID 4") Then
                zone = 3
            End If
            ' The checks run in sequence and the last match wins. If the user-entered zone name
            ' itself contains "PID 4" or "Cascade", it can override the real suffix.
            If Me.ZoneCmBx.SelectedItem.ToString.Contains("Cascade") Then
                zone = 4
            End If

            ' Zone 4 (cascade) has no Case here, so for a cascade item the set-1 boxes keep their
            ' previous text. Cascade values are shown in the set-2 and set-3 boxes.
            Select Case zone
                Case 0
                    ' Each F4TPidSets array holds five sets of four values. Set n takes slots 4n
                    ' to 4n+3, so ALT2 (index 2) reads slots 8 to 11. Each array needs at least 20
                    ' entries. An index outside 0 to 4 leaves the boxes unchanged.
                    Select Case PIDCmBx1T.SelectedIndex

                        Case 0                                                      'MAIN PID SETS
                            ' F3 formatting always shows three decimals, for example 12.5 becomes
                            ' "12.500", using the current culture's decimal separator.
                            HPB1TxBx.Text = (ControlMain.F4TPidSets1(0)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets1(1)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets1(2)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets1(3)).ToString("F3")   'default values for CLS Delta Rate

                        Case 1                                                      'ALT1 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets1(4)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets1(5)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets1(6)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets1(7)).ToString("F3")   'default values for CLS Delta Rate

                        Case 2                                                      'ALT2 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets1(8)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets1(9)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets1(10)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets1(11)).ToString("F3")   'default values for CLS Delta Rate

                        Case 3                                                      'ALT3 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets1(12)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets1(13)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets1(14)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets1(15)).ToString("F3")   'default values for CLS Delta Rate

                        Case 4                                                      'ALT4 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets1(16)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets1(17)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets1(18)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets1(19)).ToString("F3")   'default values for CLS Delta Rate

                    End Select
                ' Zone 1 reads F4TPidSets2 with the same slot layout as zone 0.
                Case 1
                    Select Case PIDCmBx1T.SelectedIndex

                        Case 0                                                      'MAIN PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets2(0)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets2(1)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets2(2)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets2(3)).ToString("F3")   'default values for CLS Delta Rate

                        Case 1                                                      'ALT1 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets2(4)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets2(5)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets2(6)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets2(7)).ToString("F3")   'default values for CLS Delta Rate

                        Case 2                                                      'ALT2 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets2(8)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets2(9)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets2(10)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets2(11)).ToString("F3")   'default values for CLS Delta Rate

                        Case 3                                                      'ALT3 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets2(12)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets2(13)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets2(14)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets2(15)).ToString("F3")   'default values for CLS Delta Rate

                        Case 4                                                      'ALT4 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets2(16)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets2(17)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets2(18)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets2(19)).ToString("F3")   'default values for CLS Delta Rate

                    End Select
                ' Zone 2 reads F4TPidSets3 with the same slot layout.
                Case 2
                    Select Case PIDCmBx1T.SelectedIndex

                        Case 0                                                      'MAIN PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets3(0)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets3(1)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets3(2)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets3(3)).ToString("F3")   'default values for CLS Delta Rate

                        Case 1                                                      'ALT1 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets3(4)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets3(5)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets3(6)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets3(7)).ToString("F3")   'default values for CLS Delta Rate

                        Case 2                                                      'ALT2 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets3(8)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets3(9)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets3(10)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets3(11)).ToString("F3")   'default values for CLS Delta Rate

                        Case 3                                                      'ALT3 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets3(12)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets3(13)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets3(14)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets3(15)).ToString("F3")   'default values for CLS Delta Rate

                        Case 4                                                      'ALT4 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets3(16)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets3(17)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets3(18)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets3(19)).ToString("F3")   'default values for CLS Delta Rate

                    End Select
                ' Zone 3 reads F4TPidSets4 with the same slot layout.
                Case 3
                    Select Case PIDCmBx1T.SelectedIndex

                        Case 0                                                      'MAIN PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets4(0)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets4(1)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets4(2)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets4(3)).ToString("F3")   'default values for CLS Delta Rate

                        Case 1                                                      'ALT1 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets4(4)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets4(5)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets4(6)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets4(7)).ToString("F3")   'default values for CLS Delta Rate

                        Case 2                                                      'ALT2 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets4(8)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets4(9)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets4(10)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets4(11)).ToString("F3")   'default values for CLS Delta Rate

                        Case 3                                                      'ALT3 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets4(12)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets4(13)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets4(14)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets4(15)).ToString("F3")   'default values for CLS Delta Rate

                        Case 4                                                      'ALT4 PID SETS
                            HPB1TxBx.Text = (ControlMain.F4TPidSets4(16)).ToString("F3")   'default values for HTR PB
                            CPB1TxBx.Text = (ControlMain.F4TPidSets4(17)).ToString("F3")   'default values for CLS PB
                            Int1TxBx.Text = (ControlMain.F4TPidSets4(18)).ToString("F3")   'default values for HTR Intgrl
                            Der1TxBx.Text = (ControlMain.F4TPidSets4(19)).ToString("F3")   'default values for CLS Delta Rate

                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Shows the chosen set for the cascade inner loop in the set-2 boxes.
    ''' </summary>
    Private Sub PIDCmBx2T_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIDCmBx2T.SelectedIndexChanged
        If IsLoaded = True Then 'I had to double check whether this was loaded as simply viewing the code set things off.
            ' Set n takes slots 4n to 4n+3 of CasF4TPidSetsIn1, so ALT4 reads 16 to 19 and the
            ' array needs at least 20 entries. An index outside 0 to 4 leaves the boxes unchanged.
            Select Case PIDCmBx2T.SelectedIndex

                Case 0                                                      'MAIN PID SETS
                    HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(0)).ToString("F3")     'default values for HTR PB
                    CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(1)).ToString("F3")     'default values for CLS PB
                    Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(2)).ToString("F3")     'default values for HTR Intgrl
                    Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(3)).ToString("F3")     'default values for CLS Delta Rate

                Case 1                                                      'ALT1 PID SETS
                    HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(4)).ToString("F3")     'default values for HTR PB
                    CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(5)).ToString("F3")     'default values for CLS PB
                    Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(6)).ToString("F3")     'default values for HTR Intgrl
                    Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(7)).ToString("F3")     'default values for CLS Delta Rate

                Case 2                                                      'ALT2 PID SETS
                    HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(8)).ToString("F3")     'default values for HTR PB
                    CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(9)).ToString("F3")     'default values for CLS PB
                    Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(10)).ToString("F3")     'default values for HTR Intgrl
                    Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(11)).ToString("F3")     'default values for CLS Delta Rate

                Case 3                                                      'ALT3 PID SETS
                    HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(12)).ToString("F3")     'default values for HTR PB
                    CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(13)).ToString("F3")     'default values for CLS PB
                    Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(14)).ToString("F3")     'default values for HTR Intgrl
                    Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(15)).ToString("F3")     'default values for CLS Delta Rate

                Case 4                                                      'ALT4 PID SETS
                    HPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(16)).ToString("F3")     'default values for HTR PB
                    CPB2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(17)).ToString("F3")     'default values for CLS PB
                    Int2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(18)).ToString("F3")     'default values for HTR Intgrl
                    Der2TxBx.Text = (ControlMain.CasF4TPidSetsIn1(19)).ToString("F3")     'default values for CLS Delta Rate

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the chosen set for the cascade outer loop in the set-3 boxes.
    ''' </summary>
    Private Sub PIDCmBx3T_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PIDCmBx3T.SelectedIndexChanged
        If IsLoaded = True Then 'I had to double check whether this was loaded as simply viewing the code set things off.
            Select Case PIDCmBx3T.SelectedIndex

                ' Each set here sits four slots above its place in CasF4TPidSetsIn1. MAIN uses 4
                ' to 7 and ALT4 uses 20 to 23, so CasF4TPidSetsOut1 needs at least 24 entries.
                Case 0                                                      'MAIN PID SETS
                    HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(4)).ToString("F3")    'default values for HTR PB
                    CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(5)).ToString("F3")    'default values for CLS PB
                    Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(6)).ToString("F3")    'default values for HTR Intgrl
                    Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(7)).ToString("F3")    'default values for CLS Delta Rate

                Case 1                                                      'ALT1 PID SETS
                    HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(8)).ToString("F3")    'default values for HTR PB
                    CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(9)).ToString("F3")    'default values for CLS PB
                    Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(10)).ToString("F3")    'default values for HTR Intgrl
                    Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(11)).ToString("F3")    'default values for CLS Delta Rate

                Case 2                                                      'ALT2 PID SETS
                    HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(12)).ToString("F3")    'default values for HTR PB
                    CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(13)).ToString("F3")    'default values for CLS PB
                    Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(14)).ToString("F3")    'default values for HTR Intgrl
                    Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(15)).ToString("F3")    'default values for CLS Delta Rate

                Case 3                                                      'ALT3 PID SETS
                    HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(16)).ToString("F3")    'default values for HTR PB
                    CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(17)).ToString("F3")    'default values for CLS PB
                    Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(18)).ToString("F3")    'default values for HTR Intgrl
                    Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(19)).ToString("F3")    'default values for CLS Delta Rate

                Case 4                                                      'ALT4 PID SETS
                    HPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(20)).ToString("F3")    'default values for HTR PB
                    CPB3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(21)).ToString("F3")    'default values for CLS PB
                    Int3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(22)).ToString("F3")    'default values for HTR Intgrl
                    Der3TxBx.Text = (ControlMain.CasF4TPidSetsOut1(23)).ToString("F3")    'default values for CLS Delta Rate

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the zone list from the setup. An item is added only when its zone button is "YES"
    ''' and its loop number is one this method accepts for that zone. The items appear in zone order
    ''' 1 to 8.
    ''' </summary>
    Public Shared Sub CheckLoop(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal PidSets As PidSets)
        ' The list is cleared first so repeated calls do not add duplicate entries.
        PidSets.ZoneCmBx.Items.Clear()
        If SetupInfoTemp.ZoneButton1 = "YES" Then
            ' Loop number 0 maps to "PID 1", 1 to "PID 2", 2 to "PID 3", 3 to "PID 4", and 4 to
            ' "Cascade". Any other value adds no item for the zone.
            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                ' The suffix appended here is what the selection handler looks for when picking
                ' the data array, so the text must keep these exact forms.
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName1 & " PID 1")
            End If
            ' Only zone 1 can be listed as a cascade loop.
            If SetupInfoTemp.ZoneLoopComboBox1 = 4 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName1 & " Cascade")
            End If
        End If
        ' Zone 2 is listed only on loop 1. Any other loop number leaves it out.
        If SetupInfoTemp.ZoneButton2 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName2 & " PID 2")
            End If
        End If
        ' Zone 3 accepts loops 0, 2 and 3 but not 1.
        If SetupInfoTemp.ZoneButton3 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName3 & " PID 1")
            End If
            If SetupInfoTemp.ZoneLoopComboBox3 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName3 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox3 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName3 & " PID 4")
            End If
        End If
        ' Zone 4 accepts loops 1 to 3 but not 0.
        If SetupInfoTemp.ZoneButton4 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox4 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName4 & " PID 2")
            End If
            If SetupInfoTemp.ZoneLoopComboBox4 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName4 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox4 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName4 & " PID 4")
            End If
        End If
        ' Zones 5 to 8 accept any of the four single loops, 0 to 3, but not cascade.
        If SetupInfoTemp.ZoneButton5 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox5 = 0 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName5 & " PID 1")
            End If
            If SetupInfoTemp.ZoneLoopComboBox5 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName5 & " PID 2")
            End If
            If SetupInfoTemp.ZoneLoopComboBox5 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName5 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox5 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName5 & " PID 4")
            End If
        End If
        If SetupInfoTemp.ZoneButton6 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox6 = 0 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName6 & " PID 1")
            End If
            If SetupInfoTemp.ZoneLoopComboBox6 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName6 & " PID 2")
            End If
            If SetupInfoTemp.ZoneLoopComboBox6 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName6 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox6 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName6 & " PID 4")
            End If
        End If
        If SetupInfoTemp.ZoneButton7 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox7 = 0 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName7 & " PID 1")
            End If
            If SetupInfoTemp.ZoneLoopComboBox7 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName7 & " PID 2")
            End If
            If SetupInfoTemp.ZoneLoopComboBox7 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName7 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox7 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName7 & " PID 4")
            End If
        End If
        If SetupInfoTemp.ZoneButton8 = "YES" Then
            If SetupInfoTemp.ZoneLoopComboBox8 = 0 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName8 & " PID 1")
            End If
            If SetupInfoTemp.ZoneLoopComboBox8 = 1 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName8 & " PID 2")
            End If
            If SetupInfoTemp.ZoneLoopComboBox8 = 2 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName8 & " PID 3")
            End If
            If SetupInfoTemp.ZoneLoopComboBox8 = 3 Then
                PidSets.ZoneCmBx.Items.Add(SetupInfoTemp.ZoneName8 & " PID 4")
            End If
        End If
        ' This selects the first listed zone. If no zone qualified, the list is empty and nothing
        ' is selected.
        If PidSets.ZoneCmBx.Items.Count > 0 Then
            PidSets.ZoneCmBx.SelectedIndex = 0
        End If
    End Sub

End Class
