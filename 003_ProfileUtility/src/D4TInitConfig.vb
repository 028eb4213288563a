''' <summary>
''' Fills the setup screen from the logger: the part-number label, the configuration character, and
''' the checked, visible channels with their units for up to six sensor cards.
''' </summary>
Public Class D4TInitConfig
    ''' <summary>
    ''' Every read goes through ComPort to slave 1, one after another. That is one part-number read,
    ''' six type reads, and one unit read per shown channel, so at most 31 reads per call.
    ''' </summary>
    Public Shared Sub TabPage(ByRef ControlMain As Main1, ByRef D4TSetup As D4TSetup, ByRef ComPort As AxMBAXPLib.AxMbaxp)
        ' Chars(14) declares 15 slots, 0 to 14, one per part-number register. As a local it starts
        ' as Nothing on every call, so characters from an earlier call never carry into this one.
        Dim Chars(14) As String
        Dim Names(19) As String
        ' Six slots, one per card, indexed 0 to 5. Being local, every slot starts at 0 on each
        ' call, so a type read in an earlier call cannot stand in for a failed read in this one.
        Dim SensorTypes(5) As Integer
        Dim Revision(7) As Integer
        Dim Records(3) As Integer
        ' Index serves three loops in turn: 0 to 14 over the part-number characters, then 0 to 5
        ' for the type reads, then 0 to 5 again for filling channels. Each For sets it afresh, so
        ' no loop depends on the value the one before left behind.
        Dim Index As Integer
        Dim Slave As Integer
        ' UnitCode is local, so its carry-over from one unit read to the next lasts only within a
        ' single call. Only the unit reads write it; the part-number and type reads never do.
        Dim UnitCode As Integer
        ' Every read in this method addresses Modbus slave 1.
        Slave = 1
        UnitCode = 0

        ComPort.IsConnected()
        ' The licence key is applied once per process. MainStartup.LicenseFlag stays True after
        ' the first call, so later calls skip it. It is set before OpenConnection.
        If (MainStartup.LicenseFlag = False) Then
            ' LicenseFlag is read and written through MainStartup rather than kept in this class,
            ' so the guard holds across every caller in the process, not just across calls of this
            ' method.
            ComPort.LicenseKey("YOUR-LICENSE-KEY") : MainStartup.LicenseFlag = True
        End If
        ' Set before OpenConnection so the limit applies to this connect attempt.
        ComPort.ConnectTimeout = 5000
        ComPort.IsConnected()
        ' The link is opened only when it is closed, so calling this method again reuses an open
        ' connection.
        If (ComPort.IsConnected = False) Then
            ' No result of OpenConnection is checked here. Whether the link came up shows only
            ' later, through WaitFor.F4CommOK after each read, which is why every use of Register
            ' below sits behind that test.
            ComPort.OpenConnection()
        End If
        ComPort.IsConnected()
        ' Handle 0 is reused by every read in this method, so Register(0, n) holds only the most
        ' recent read. The 15 part-number characters must be copied out before the next
        ' ReadHoldingRegisters call overwrites them. This read takes 15 registers starting at
        ' address 16, one character per register.
        ComPort.ReadHoldingRegisters(0, Slave, 16, 15, MainStartup.UpdateRate0)
        ' UpdateOnce(0) runs the read queued on handle 0 a single time. Its results are used only
        ' when WaitFor.F4CommOK returns True.
        ComPort.UpdateOnce(0)
        ' If this read fails, Chars keeps Nothing in every slot. The label below then ends up
        ' empty and D4TConfig is set to Nothing.
        If (WaitFor.F4CommOK(ComPort) = True) Then
            ' Chr turns each register value into one character, and register n of this read lands
            ' in Chars(n). Chars(0) therefore comes from address 16 and Chars(14) from address 30.
            Chars(0) = Chr(ComPort.Register(0, 0))
            Chars(1) = Chr(ComPort.Register(0, 1))
            Chars(2) = Chr(ComPort.Register(0, 2))
            Chars(3) = Chr(ComPort.Register(0, 3))
            Chars(4) = Chr(ComPort.Register(0, 4))
            Chars(5) = Chr(ComPort.Register(0, 5))
            Chars(6) = Chr(ComPort.Register(0, 6))
            Chars(7) = Chr(ComPort.Register(0, 7))
            Chars(8) = Chr(ComPort.Register(0, 8))
            Chars(9) = Chr(ComPort.Register(0, 9))
            Chars(10) = Chr(ComPort.Register(0, 10))
            ' Chars(11) comes from address 16 + 11 = 27. It is the character later copied into
            ' D4TSetup.D4TConfig.
            Chars(11) = Chr(ComPort.Register(0, 11))
            Chars(12) = Chr(ComPort.Register(0, 12))
            Chars(13) = Chr(ComPort.Register(0, 13))
            ' Last character, from address 30. The fifteen assignments run together or not at all,
            ' so after this block Chars is either fully filled or holds Nothing in every slot.
            Chars(14) = Chr(ComPort.Register(0, 14))
        End If
        ' The label is cleared first so the characters are not appended to text from an earlier
        ' call.
        D4TSetup.F4TPartNumLbl.Text = vbNullString : For Index = 0 To 14
            ' The & operator treats a Nothing entry as an empty string, so a failed part-number
            ' read gives an empty label rather than an error. Each pass reads the label's current
            ' text back and appends one character, building the string in address order.
            D4TSetup.F4TPartNumLbl.Text = D4TSetup.F4TPartNumLbl.Text & Chars(Index)
        Next Index
        ' Only the twelfth part-number character, index 11 of 0 to 14, is kept as the
        ' configuration code.
        D4TSetup.D4TConfig = Chars(11)

        ' Initialize all checkboxes
        D4TSetup.SensorCkBx1.Checked = False : D4TSetup.SensorCkBx1.Visible = False : D4TSetup.NameTxBx1.Visible = False
        ' Each of these lines clears one channel. The checkbox is unchecked as well as hidden, so
        ' a channel the logger no longer reports is not left ticked behind a hidden control. The
        ' name box is only hidden and keeps its text.
        D4TSetup.SensorCkBx2.Checked = False : D4TSetup.SensorCkBx2.Visible = False : D4TSetup.NameTxBx2.Visible = False
        D4TSetup.SensorCkBx3.Checked = False : D4TSetup.SensorCkBx3.Visible = False : D4TSetup.NameTxBx3.Visible = False
        D4TSetup.SensorCkBx4.Checked = False : D4TSetup.SensorCkBx4.Visible = False : D4TSetup.NameTxBx4.Visible = False
        ' Channel 5 starts card 1's block (4 * 1 + 1). Channels 1 to 4 above belong to card 0.
        D4TSetup.SensorCkBx5.Checked = False : D4TSetup.SensorCkBx5.Visible = False : D4TSetup.NameTxBx5.Visible = False
        D4TSetup.SensorCkBx6.Checked = False : D4TSetup.SensorCkBx6.Visible = False : D4TSetup.NameTxBx6.Visible = False
        D4TSetup.SensorCkBx7.Checked = False : D4TSetup.SensorCkBx7.Visible = False : D4TSetup.NameTxBx7.Visible = False
        D4TSetup.SensorCkBx8.Checked = False : D4TSetup.SensorCkBx8.Visible = False : D4TSetup.NameTxBx8.Visible = False
        ' Channel 9 starts card 2's block, 4 * 2 + 1.
        D4TSetup.SensorCkBx9.Checked = False : D4TSetup.SensorCkBx9.Visible = False : D4TSetup.NameTxBx9.Visible = False
        D4TSetup.SensorCkBx10.Checked = False : D4TSetup.SensorCkBx10.Visible = False : D4TSetup.NameTxBx10.Visible = False
        D4TSetup.SensorCkBx11.Checked = False : D4TSetup.SensorCkBx11.Visible = False : D4TSetup.NameTxBx11.Visible = False
        D4TSetup.SensorCkBx12.Checked = False : D4TSetup.SensorCkBx12.Visible = False : D4TSetup.NameTxBx12.Visible = False
        ' Channel 13 starts card 3's block, 4 * 3 + 1.
        D4TSetup.SensorCkBx13.Checked = False : D4TSetup.SensorCkBx13.Visible = False : D4TSetup.NameTxBx13.Visible = False
        D4TSetup.SensorCkBx14.Checked = False : D4TSetup.SensorCkBx14.Visible = False : D4TSetup.NameTxBx14.Visible = False
        D4TSetup.SensorCkBx15.Checked = False : D4TSetup.SensorCkBx15.Visible = False : D4TSetup.NameTxBx15.Visible = False
        D4TSetup.SensorCkBx16.Checked = False : D4TSetup.SensorCkBx16.Visible = False : D4TSetup.NameTxBx16.Visible = False
        ' Channel 17 starts card 4's block, 4 * 4 + 1.
        D4TSetup.SensorCkBx17.Checked = False : D4TSetup.SensorCkBx17.Visible = False : D4TSetup.NameTxBx17.Visible = False
        D4TSetup.SensorCkBx18.Checked = False : D4TSetup.SensorCkBx18.Visible = False : D4TSetup.NameTxBx18.Visible = False
        D4TSetup.SensorCkBx19.Checked = False : D4TSetup.SensorCkBx19.Visible = False : D4TSetup.NameTxBx19.Visible = False
        D4TSetup.SensorCkBx20.Checked = False : D4TSetup.SensorCkBx20.Visible = False : D4TSetup.NameTxBx20.Visible = False
        ' Channel 21 starts card 5's block, 4 * 5 + 1, the last of the six cards.
        D4TSetup.SensorCkBx21.Checked = False : D4TSetup.SensorCkBx21.Visible = False : D4TSetup.NameTxBx21.Visible = False
        D4TSetup.SensorCkBx22.Checked = False : D4TSetup.SensorCkBx22.Visible = False : D4TSetup.NameTxBx22.Visible = False
        D4TSetup.SensorCkBx23.Checked = False : D4TSetup.SensorCkBx23.Visible = False : D4TSetup.NameTxBx23.Visible = False
        ' After this line every checkbox and name box from 1 to 24 is unchecked and hidden. Within
        ' this method, only the card loop below turns any of them back on.
        D4TSetup.SensorCkBx24.Checked = False : D4TSetup.SensorCkBx24.Visible = False : D4TSetup.NameTxBx24.Visible = False
        'initialize Units boxes
        D4TSetup.UnitsTxBx1.Visible = False
        ' Unit boxes share the checkbox numbering, so UnitsTxBx n belongs with SensorCkBx n.
        ' Within a card, boxes 2 to 4 are shown again only for type 5632.
        D4TSetup.UnitsTxBx2.Visible = False
        D4TSetup.UnitsTxBx3.Visible = False
        D4TSetup.UnitsTxBx4.Visible = False
        D4TSetup.UnitsTxBx5.Visible = False
        D4TSetup.UnitsTxBx6.Visible = False
        D4TSetup.UnitsTxBx7.Visible = False
        D4TSetup.UnitsTxBx8.Visible = False
        D4TSetup.UnitsTxBx9.Visible = False
        D4TSetup.UnitsTxBx10.Visible = False
        D4TSetup.UnitsTxBx11.Visible = False
        D4TSetup.UnitsTxBx12.Visible = False
        D4TSetup.UnitsTxBx13.Visible = False
        D4TSetup.UnitsTxBx14.Visible = False
        D4TSetup.UnitsTxBx15.Visible = False
        D4TSetup.UnitsTxBx16.Visible = False
        D4TSetup.UnitsTxBx17.Visible = False
        D4TSetup.UnitsTxBx18.Visible = False
        D4TSetup.UnitsTxBx19.Visible = False
        D4TSetup.UnitsTxBx20.Visible = False
        D4TSetup.UnitsTxBx21.Visible = False
        D4TSetup.UnitsTxBx22.Visible = False
        D4TSetup.UnitsTxBx23.Visible = False
        ' With box 24 hidden, every control the card loop may show is now hidden. Which controls
        ' are visible afterwards therefore depends only on this call's type reads.
        D4TSetup.UnitsTxBx24.Visible = False

        ' At this point all 24 channels are unchecked and hidden. A card whose type is 0 or not
        ' listed below therefore leaves its four channels hidden, even if an earlier call showed
        ' them.
        For Index = 0 To 5
            ' Each card's type code sits at 120 + Index * 120, so the six reads go to 120, 240,
            ' 360, 480, 600 and 720. A failed read leaves the entry at 0, which matches no Case
            ' below, so that card's channels stay hidden.
            ComPort.ReadHoldingRegisters(0, Slave, 120 + Index * 120, 1, MainStartup.UpdateRate0)
            ' Each ReadHoldingRegisters on handle 0 replaces the request before it, so this
            ' UpdateOnce fetches only the current card's single type register.
            ComPort.UpdateOnce(0)
            If (WaitFor.F4CommOK(ComPort) = True) Then
                ' With a count of 1, the type value is Register(0, 0). Example: Index 3 reads
                ' address 120 + 360 = 480 and stores the result in SensorTypes(3).
                SensorTypes(Index) = ComPort.Register(0, 0)
            End If
        Next Index
        ' All six types are read before any channel is set, so a failed unit read below cannot cut
        ' short the type reads.
        For Index = 0 To 5
            ' Card Index owns checkboxes 4 * Index + 1 to 4 * Index + 4, so card 0 has 1 to 4 and
            ' card 5 has 21 to 24. One-instance types show only the first of the four, and type
            ' 5632 shows all four.
            Select Case (SensorTypes(Index))
                ' These type codes mark a card with a single instance. Only the first of its four
                ' channels is shown, checked and given a unit.
                Case 4864, 4865, 4867, 4869, 4881, 4883, 4885, 4896, 4897, 4899, 4912, 4913, 4915, 4929, 4931
                    ' The Index tests pick which block of four checkboxes belongs to the card
                    ' being handled.
                    If (Index = 0) Then ' %RH four bytes, one instance
                        ' Card 0 uses checkbox 1, which is 4 * 0 + 1. Name box 1 is shown, but its
                        ' text is not set here, so it keeps whatever it held.
                        D4TSetup.SensorCkBx1.Checked = True : D4TSetup.SensorCkBx1.Visible = True : D4TSetup.NameTxBx1.Visible = True
                        ' The unit box is shown before its unit read, so it stays visible even
                        ' when that read fails.
                        D4TSetup.UnitsTxBx1.Visible = True
                        ' The first unit register of card Index is 27614 + Index * 440, and each
                        ' further instance of the same card is 110 higher. Example: card 2, third
                        ' instance is 27614 + 880 + 220 = 28714.
                        ComPort.ReadHoldingRegisters(0, Slave, 27614, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        ' When the read fails, Register(0, 0) is not read at all. UnitCode is left
                        ' as it was instead of taking whatever handle 0 last held, such as a type
                        ' value.
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            ' UnitCode is not reset before each read. When this read fails, the
                            ' box takes the code from the previous read, which is 0 on the very
                            ' first read and matches no Case.
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        ' Codes other than 73, 75, 1538 and 1540 change nothing, so the box keeps
                        ' whatever text it had before this call. The reset above only hides the
                        ' unit boxes and never clears their text.
                        Select Case (UnitCode)
                            ' Matching is on the exact register value. A code lying between two
                            ' listed ones, such as 74 or 1539, falls through and leaves the box
                            ' text as it was.
                            Case 73
                                D4TSetup.UnitsTxBx1.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx1.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx1.Text = "%RH"
                            Case 1540
                                ' Code 1540 takes its text from ControlMain.Units rather than a
                                ' fixed string, so it follows whatever that holds when this runs.
                                D4TSetup.UnitsTxBx1.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 1 uses checkbox 5, 4 * 1 + 1. Channels 6 to 8 stay as the reset left
                    ' them: hidden and unchecked.
                    If (Index = 1) Then ' Temp1 four bytes, one instance
                        D4TSetup.SensorCkBx5.Checked = True : D4TSetup.SensorCkBx5.Visible = True : D4TSetup.NameTxBx5.Visible = True
                        D4TSetup.UnitsTxBx5.Visible = True
                        ' Card 1 unit register: 27614 + 1 * 440 = 28054.
                        ComPort.ReadHoldingRegisters(0, Slave, 28054, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            ' If this read fails, UnitCode still holds the code from the last
                            ' successful unit read of an earlier card. Example: card 0 read 1538
                            ' and this read fails, so box 5 also shows "%RH".
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        ' Same mapping as for card 0, now writing UnitsTxBx5.
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx5.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx5.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx5.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx5.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 2 uses checkbox 9, 4 * 2 + 1.
                    If (Index = 2) Then ' Temp2 four bytes, one instance
                        D4TSetup.SensorCkBx9.Checked = True : D4TSetup.SensorCkBx9.Visible = True : D4TSetup.NameTxBx9.Visible = True
                        D4TSetup.UnitsTxBx9.Visible = True
                        ' Card 2 unit register: 27614 + 2 * 440 = 28494.
                        ComPort.ReadHoldingRegisters(0, Slave, 28494, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx9.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx9.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx9.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx9.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 3 uses checkbox 13, 4 * 3 + 1.
                    If (Index = 3) Then ' Temp3 four bytes, one instance
                        D4TSetup.SensorCkBx13.Checked = True : D4TSetup.SensorCkBx13.Visible = True : D4TSetup.NameTxBx13.Visible = True
                        D4TSetup.UnitsTxBx13.Visible = True
                        ' Card 3 unit register: 27614 + 3 * 440 = 28934.
                        ComPort.ReadHoldingRegisters(0, Slave, 28934, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx13.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx13.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx13.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx13.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 4 uses checkbox 17, 4 * 4 + 1.
                    If (Index = 4) Then ' Temp4 four bytes, one instance
                        D4TSetup.SensorCkBx17.Checked = True : D4TSetup.SensorCkBx17.Visible = True : D4TSetup.NameTxBx17.Visible = True
                        D4TSetup.UnitsTxBx17.Visible = True
                        ' Card 4 unit register: 27614 + 4 * 440 = 29374.
                        ComPort.ReadHoldingRegisters(0, Slave, 29374, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx17.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx17.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx17.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx17.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 5 uses checkbox 21, 4 * 5 + 1. This is the last single-instance block.
                    If (Index = 5) Then ' Temp5 four bytes, one instance
                        D4TSetup.SensorCkBx21.Checked = True : D4TSetup.SensorCkBx21.Visible = True : D4TSetup.NameTxBx21.Visible = True
                        D4TSetup.UnitsTxBx21.Visible = True
                        ' Card 5 unit register: 27614 + 5 * 440 = 29814.
                        ComPort.ReadHoldingRegisters(0, Slave, 29814, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx21.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx21.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx21.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx21.Text = ControlMain.Units
                        End Select
                    End If
                ' Type 5632 fills all four channels of the card, and each channel gets its own
                ' unit read.
                Case 5632 ' SIX BYTES for One Sensor, need four instances
                    ' A card takes either this branch or the single-instance one, never both,
                    ' because each card has one type value. Example: card 0 is type 5632, card 1
                    ' is type 4864 and the rest match no Case. Channels 1 to 5 are shown, and the
                    ' call makes 1 + 6 + 5 = 12 reads.
                    If (Index = 0) Then ' %RH six bytes, four instances

                        ' All four checkboxes of card 0 are checked and shown. Their name boxes
                        ' are shown without any change to their text.
                        D4TSetup.SensorCkBx1.Checked = True : D4TSetup.SensorCkBx1.Visible = True : D4TSetup.NameTxBx1.Visible = True
                        D4TSetup.SensorCkBx2.Checked = True : D4TSetup.SensorCkBx2.Visible = True : D4TSetup.NameTxBx2.Visible = True
                        D4TSetup.SensorCkBx3.Checked = True : D4TSetup.SensorCkBx3.Visible = True : D4TSetup.NameTxBx3.Visible = True
                        D4TSetup.SensorCkBx4.Checked = True : D4TSetup.SensorCkBx4.Visible = True : D4TSetup.NameTxBx4.Visible = True
                        ' All four unit boxes are made visible before any unit read, so each stays
                        ' visible whether or not its own read succeeds.
                        D4TSetup.UnitsTxBx1.Visible = True
                        D4TSetup.UnitsTxBx2.Visible = True
                        D4TSetup.UnitsTxBx3.Visible = True
                        D4TSetup.UnitsTxBx4.Visible = True

                        ' The four unit reads of card 0 go to 27614, 27724, 27834 and 27944, each
                        ' 110 above the one before.
                        ComPort.ReadHoldingRegisters(0, Slave, 27614, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            ' Box 1 takes its unit from 27614, the same register a single-instance
                            ' card 0 uses, so its unit source does not change with the card type.
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx1.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx1.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx1.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx1.Text = ControlMain.Units
                        End Select
                        ' Second instance of card 0: 27614 + 110 = 27724.
                        ComPort.ReadHoldingRegisters(0, Slave, 27724, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx2.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx2.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx2.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx2.Text = ControlMain.Units
                        End Select
                        ' Third instance of card 0: 27614 + 220 = 27834.
                        ComPort.ReadHoldingRegisters(0, Slave, 27834, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx3.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx3.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx3.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx3.Text = ControlMain.Units
                        End Select
                        ' Fourth instance of card 0: 27614 + 330 = 27944.
                        ComPort.ReadHoldingRegisters(0, Slave, 27944, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx4.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx4.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx4.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx4.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 1 owns channels 5 to 8. Its unit reads start at 27614 + 440 = 28054 and
                    ' step by 110.
                    If (Index = 1) Then
                        ' Card 1 follows the same pattern as card 0, over checkboxes 5 to 8.
                        D4TSetup.SensorCkBx5.Checked = True : D4TSetup.SensorCkBx5.Visible = True : D4TSetup.NameTxBx5.Visible = True
                        D4TSetup.SensorCkBx6.Checked = True : D4TSetup.SensorCkBx6.Visible = True : D4TSetup.NameTxBx6.Visible = True
                        D4TSetup.SensorCkBx7.Checked = True : D4TSetup.SensorCkBx7.Visible = True : D4TSetup.NameTxBx7.Visible = True
                        D4TSetup.SensorCkBx8.Checked = True : D4TSetup.SensorCkBx8.Visible = True : D4TSetup.NameTxBx8.Visible = True
                        D4TSetup.UnitsTxBx5.Visible = True
                        D4TSetup.UnitsTxBx6.Visible = True
                        D4TSetup.UnitsTxBx7.Visible = True
                        D4TSetup.UnitsTxBx8.Visible = True

                        ' Because a card block of 440 is four steps of 110, channel n's unit
                        ' register is 27614 + (n - 1) * 110 across all cards. Example: channel 5
                        ' is 27614 + 4 * 110 = 28054.
                        ComPort.ReadHoldingRegisters(0, Slave, 28054, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx5.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx5.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx5.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx5.Text = ControlMain.Units
                        End Select
                        ' The same UnitCode rule holds here: a failed read reuses the code of the
                        ' channel read just before.
                        ComPort.ReadHoldingRegisters(0, Slave, 28164, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx6.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx6.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx6.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx6.Text = ControlMain.Units
                        End Select
                        ' Channel 7: 28054 + 220 = 28274.
                        ComPort.ReadHoldingRegisters(0, Slave, 28274, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx7.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx7.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx7.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx7.Text = ControlMain.Units
                        End Select
                        ' Channel 8: 28054 + 330 = 28384. Channel 9 at 28494 comes 110 later, so
                        ' the unit registers form one unbroken run across card boundaries.
                        ComPort.ReadHoldingRegisters(0, Slave, 28384, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx8.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx8.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx8.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx8.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 2 owns channels 9 to 12. Its unit reads start at 27614 + 880 = 28494
                    ' and step by 110.
                    If (Index = 2) Then
                        ' Card 2 follows the same pattern, over checkboxes 9 to 12.
                        D4TSetup.SensorCkBx9.Checked = True : D4TSetup.SensorCkBx9.Visible = True : D4TSetup.NameTxBx9.Visible = True
                        D4TSetup.SensorCkBx10.Checked = True : D4TSetup.SensorCkBx10.Visible = True : D4TSetup.NameTxBx10.Visible = True
                        D4TSetup.SensorCkBx11.Checked = True : D4TSetup.SensorCkBx11.Visible = True : D4TSetup.NameTxBx11.Visible = True
                        D4TSetup.SensorCkBx12.Checked = True : D4TSetup.SensorCkBx12.Visible = True : D4TSetup.NameTxBx12.Visible = True
                        D4TSetup.UnitsTxBx9.Visible = True
                        D4TSetup.UnitsTxBx10.Visible = True
                        D4TSetup.UnitsTxBx11.Visible = True
                        D4TSetup.UnitsTxBx12.Visible = True
                        ComPort.ReadHoldingRegisters(0, Slave, 28494, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx9.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx9.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx9.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx9.Text = ControlMain.Units
                        End Select
                        ' Channel 10: 27614 + 9 * 110 = 28604.
                        ComPort.ReadHoldingRegisters(0, Slave, 28604, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx10.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx10.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx10.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx10.Text = ControlMain.Units
                        End Select
                        ' Channel 11: 27614 + 10 * 110 = 28714.
                        ComPort.ReadHoldingRegisters(0, Slave, 28714, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx11.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx11.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx11.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx11.Text = ControlMain.Units
                        End Select
                        ' Channel 12: 27614 + 11 * 110 = 28824, the last register of card 2.
                        ComPort.ReadHoldingRegisters(0, Slave, 28824, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx12.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx12.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx12.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx12.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 3 owns channels 13 to 16. Its unit reads start at 27614 + 1320 = 28934
                    ' and step by 110.
                    If (Index = 3) Then
                        ' Card 3 follows the same pattern, over checkboxes 13 to 16.
                        D4TSetup.SensorCkBx13.Checked = True : D4TSetup.SensorCkBx13.Visible = True : D4TSetup.NameTxBx13.Visible = True
                        D4TSetup.SensorCkBx14.Checked = True : D4TSetup.SensorCkBx14.Visible = True : D4TSetup.NameTxBx14.Visible = True
                        D4TSetup.SensorCkBx15.Checked = True : D4TSetup.SensorCkBx15.Visible = True : D4TSetup.NameTxBx15.Visible = True
                        D4TSetup.SensorCkBx16.Checked = True : D4TSetup.SensorCkBx16.Visible = True : D4TSetup.NameTxBx16.Visible = True
                        D4TSetup.UnitsTxBx13.Visible = True
                        D4TSetup.UnitsTxBx14.Visible = True
                        D4TSetup.UnitsTxBx15.Visible = True
                        D4TSetup.UnitsTxBx16.Visible = True
                        ' Channel 13: 27614 + 12 * 110 = 28934, the same register a
                        ' single-instance card 3 reads.
                        ComPort.ReadHoldingRegisters(0, Slave, 28934, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx13.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx13.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx13.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx13.Text = ControlMain.Units
                        End Select
                        ' Channel 14: 28934 + 110 = 29044.
                        ComPort.ReadHoldingRegisters(0, Slave, 29044, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx14.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx14.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx14.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx14.Text = ControlMain.Units
                        End Select
                        ' Channel 15: 28934 + 220 = 29154.
                        ComPort.ReadHoldingRegisters(0, Slave, 29154, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx15.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx15.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx15.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx15.Text = ControlMain.Units
                        End Select
                        ' Channel 16: 28934 + 330 = 29264.
                        ComPort.ReadHoldingRegisters(0, Slave, 29264, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx16.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx16.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx16.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx16.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 4 owns channels 17 to 20. Its unit reads start at 27614 + 1760 = 29374
                    ' and step by 110.
                    If (Index = 4) Then
                        ' Card 4 follows the same pattern, over checkboxes 17 to 20.
                        D4TSetup.SensorCkBx17.Checked = True : D4TSetup.SensorCkBx17.Visible = True : D4TSetup.NameTxBx17.Visible = True
                        D4TSetup.SensorCkBx18.Checked = True : D4TSetup.SensorCkBx18.Visible = True : D4TSetup.NameTxBx18.Visible = True
                        D4TSetup.SensorCkBx19.Checked = True : D4TSetup.SensorCkBx19.Visible = True : D4TSetup.NameTxBx19.Visible = True
                        D4TSetup.SensorCkBx20.Checked = True : D4TSetup.SensorCkBx20.Visible = True : D4TSetup.NameTxBx20.Visible = True
                        D4TSetup.UnitsTxBx17.Visible = True
                        D4TSetup.UnitsTxBx18.Visible = True
                        D4TSetup.UnitsTxBx19.Visible = True
                        D4TSetup.UnitsTxBx20.Visible = True
                        ' Channel 17: 27614 + 16 * 110 = 29374.
                        ComPort.ReadHoldingRegisters(0, Slave, 29374, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx17.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx17.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx17.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx17.Text = ControlMain.Units
                        End Select
                        ' Channel 18: 29374 + 110 = 29484.
                        ComPort.ReadHoldingRegisters(0, Slave, 29484, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx18.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx18.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx18.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx18.Text = ControlMain.Units
                        End Select
                        ' Channel 19: 29374 + 220 = 29594.
                        ComPort.ReadHoldingRegisters(0, Slave, 29594, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx19.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx19.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx19.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx19.Text = ControlMain.Units
                        End Select
                        ' Channel 20: 29374 + 330 = 29704.
                        ComPort.ReadHoldingRegisters(0, Slave, 29704, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx20.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx20.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx20.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx20.Text = ControlMain.Units
                        End Select
                    End If
                    ' Card 5 owns channels 21 to 24. Its unit reads start at 27614 + 2200 = 29814
                    ' and step by 110, ending at 30144.
                    If (Index = 5) Then
                        ' Card 5 follows the same pattern, over checkboxes 21 to 24.
                        D4TSetup.SensorCkBx21.Checked = True : D4TSetup.SensorCkBx21.Visible = True : D4TSetup.NameTxBx21.Visible = True
                        D4TSetup.SensorCkBx22.Checked = True : D4TSetup.SensorCkBx22.Visible = True : D4TSetup.NameTxBx22.Visible = True
                        D4TSetup.SensorCkBx23.Checked = True : D4TSetup.SensorCkBx23.Visible = True : D4TSetup.NameTxBx23.Visible = True
                        D4TSetup.SensorCkBx24.Checked = True : D4TSetup.SensorCkBx24.Visible = True : D4TSetup.NameTxBx24.Visible = True
                        D4TSetup.UnitsTxBx21.Visible = True
                        D4TSetup.UnitsTxBx22.Visible = True
                        D4TSetup.UnitsTxBx23.Visible = True
                        D4TSetup.UnitsTxBx24.Visible = True
                        ' Channel 21: 27614 + 20 * 110 = 29814.
                        ComPort.ReadHoldingRegisters(0, Slave, 29814, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx21.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx21.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx21.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx21.Text = ControlMain.Units
                        End Select
                        ' Channel 22: 29814 + 110 = 29924.
                        ComPort.ReadHoldingRegisters(0, Slave, 29924, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx22.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx22.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx22.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx22.Text = ControlMain.Units
                        End Select
                        ' Channel 23: 29814 + 220 = 30034.
                        ComPort.ReadHoldingRegisters(0, Slave, 30034, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx23.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx23.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx23.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx23.Text = ControlMain.Units
                        End Select
                        ' Last unit register read by this method: 29814 + 330 = 30144.
                        ComPort.ReadHoldingRegisters(0, Slave, 30144, 1, MainStartup.UpdateRate0) : ComPort.UpdateOnce(0)
                        ' UnitCode is dropped when the method returns. The method returns nothing;
                        ' its results remain only in the D4TSetup controls and in D4TConfig.
                        If (WaitFor.F4CommOK(ComPort) = True) Then
                            UnitCode = ComPort.Register(0, 0)
                        End If
                        Select Case (UnitCode)
                            Case 73
                                D4TSetup.UnitsTxBx24.Text = "%"
                            Case 75
                                D4TSetup.UnitsTxBx24.Text = "PRC"
                            Case 1538
                                D4TSetup.UnitsTxBx24.Text = "%RH"
                            Case 1540
                                D4TSetup.UnitsTxBx24.Text = ControlMain.Units
                        End Select
                    End If
            End Select
        Next Index

    End Sub
End Class
