Imports System.Math
Imports AxMBAXPLib
Imports System.IO.Ports
Imports System.Reflection.Assembly

''' <summary>
''' Shared helper with one entry point, D4TValues; it keeps no state of its own between calls.
''' </summary>
Public Class D4TConfigure
    ''' <summary>
    ''' Fills the setup form from the controller on ComPort. It reads the part number, then shows
    ''' the inputs that each of six expansion pages reports and loads each shown input's units.
    ''' Last, it restores the saved input scale. Each read is followed by UpdateOnce and a
    ''' WaitFor.F4CommOK check. A failed check skips only that one value, never the rest of the
    ''' method.
    ''' </summary>
    Public Shared Sub D4TValues(ByRef SetupEdit As D4TSetupEdit, ByRef ComPort As AxMbaxp)
        ' Fifteen slots, indices 0 to 14, one per register of the part-number read. Entries start
        ' as Nothing and are filled only inside the single If below, so after it either all
        ' fifteen are set or all fifteen are still Nothing.
        Dim ExpansionPart(14) As String
        Dim Part(19) As String
        Dim SensorTypePerPage(5) As Integer
        Dim SensorType(7) As Integer
        Dim [Type](3) As Integer
        ' Holds the units code of the row being handled. Every units read in the page loop writes
        ' it and the Select Case right after it uses it, so its value never has to carry over from
        ' one row to the next.
        Dim UnitsOfMeasure As Integer = 0
        ' Passed unchanged as the second argument of every ReadHoldingRegisters call in this
        ' method.
        Dim FunctionNumber As Integer = 1
        ' j counts pages in the loop that reads each page's type code. The later layout loop uses
        ' i instead, and both loops run over the same range, 0 to 5.
        Dim j As Integer
        Dim m As Integer

        ComPort.IsConnected()
        ' LicenseFlag is kept on My.Forms.MainStartup, so once it is set, later calls skip
        ' LicenseKey.
        If Not My.Forms.MainStartup.LicenseFlag Then
            ' This runs only while the flag on MainStartup is still False, so it happens at most
            ' once while that instance keeps the flag set. It comes before ConnectTimeout is set
            ' and before OpenConnection is called.
            ComPort.LicenseKey("YOUR-LICENSE-KEY")
            ' The flag is set straight after the call, and nothing checks the call's outcome. A
            ' later call to this method will not call LicenseKey again either way.
            My.Forms.MainStartup.LicenseFlag = True
        End If

        ' Set before OpenConnection so that the open attempt below uses this timeout.
        ComPort.ConnectTimeout = 5000
        ComPort.IsConnected()
        ' Opens only when not already connected, so repeated calls reuse the existing connection.
        If Not ComPort.IsConnected() Then
            ' Nothing here checks whether the open succeeded. Each later value is guarded only by
            ' its own WaitFor.F4CommOK check after UpdateOnce.
            ComPort.OpenConnection()
        End If
        ComPort.IsConnected()
        ' Reads 15 registers starting at address 16 into slot 0. Each register holds one character
        ' code of the part number. Every request in this method uses slot 0 and takes Register(0,
        ' ...) right after UpdateOnce, so each result must be used before the next request is
        ' issued.
        ComPort.ReadHoldingRegisters(0, FunctionNumber, 16, 15, MainStartup.UpdateRate0)
        ' Every value in this method is fetched with the same four steps: ReadHoldingRegisters on
        ' slot 0, UpdateOnce(0), the WaitFor.F4CommOK check, then Register(0, k).
        ComPort.UpdateOnce(0)
        ' If this check fails, every ExpansionPart entry stays Nothing. The label below then ends
        ' up empty and D4TConfig is set to Nothing.
        If WaitFor.F4CommOK(ComPort) = True Then
            ' Register k becomes character k of the part number, so register 0 supplies the first
            ' character.
            ExpansionPart(0) = Chr(ComPort.Register(0, 0))
            ' Chr turns each register's integer into one character; for example, a register value
            ' of 65 gives "A" and 48 gives "0". A register value of 0 still gives a one-character
            ' string, a null character, which is added to the label like any other character.
            ExpansionPart(1) = Chr(ComPort.Register(0, 1))
            ExpansionPart(2) = Chr(ComPort.Register(0, 2))
            ExpansionPart(3) = Chr(ComPort.Register(0, 3))
            ExpansionPart(4) = Chr(ComPort.Register(0, 4))
            ExpansionPart(5) = Chr(ComPort.Register(0, 5))
            ExpansionPart(6) = Chr(ComPort.Register(0, 6))
            ExpansionPart(7) = Chr(ComPort.Register(0, 7))
            ExpansionPart(8) = Chr(ComPort.Register(0, 8))
            ExpansionPart(9) = Chr(ComPort.Register(0, 9))
            ExpansionPart(10) = Chr(ComPort.Register(0, 10))
            ' Index 11 comes from register address 16 + 11 = 27. It is the one character that is
            ' later copied into D4TConfig.
            ExpansionPart(11) = Chr(ComPort.Register(0, 11))
            ExpansionPart(12) = Chr(ComPort.Register(0, 12))
            ExpansionPart(13) = Chr(ComPort.Register(0, 13))
            ' Index 14 holds the last of the 15 registers requested, address 16 + 14 = 30. The
            ' read count of 15, the array bound of 14 and the loop bound below must all change
            ' together.
            ExpansionPart(14) = Chr(ComPort.Register(0, 14))
        End If
        ' Cleared first so the text is rebuilt rather than appended to the part number from an
        ' earlier call.
        SetupEdit.F4TPartNumLbl.Text = ""
        ' Concatenating a Nothing entry adds no characters, so a failed read gives an empty label
        ' instead of an error.
        For i = (0) To (14)
            ' With both operands strings, the + operator joins them, and a Nothing entry counts as
            ' an empty string. When all 15 reads pass, the label ends at 15 characters, one per
            ' register, null characters included.
            SetupEdit.F4TPartNumLbl.Text = SetupEdit.F4TPartNumLbl.Text + ExpansionPart(i)
        Next i
        ' The twelfth character (index 11) is kept separately as D4TConfig.
        SetupEdit.D4TConfig = ExpansionPart(11)
        ' Every input is unchecked and hidden first. The code below only ever sets these
        ' properties to True, so without this reset a layout from an earlier call would stay on
        ' screen.
        SetupEdit.SensorCkBx1.Checked = False : SetupEdit.SensorCkBx1.Visible = False : SetupEdit.NameTxBx1.Visible = False
        SetupEdit.SensorCkBx2.Checked = False : SetupEdit.SensorCkBx2.Visible = False : SetupEdit.NameTxBx2.Visible = False
        SetupEdit.SensorCkBx3.Checked = False : SetupEdit.SensorCkBx3.Visible = False : SetupEdit.NameTxBx3.Visible = False
        SetupEdit.SensorCkBx4.Checked = False : SetupEdit.SensorCkBx4.Visible = False : SetupEdit.NameTxBx4.Visible = False
        SetupEdit.SensorCkBx5.Checked = False : SetupEdit.SensorCkBx5.Visible = False : SetupEdit.NameTxBx5.Visible = False
        SetupEdit.SensorCkBx6.Checked = False : SetupEdit.SensorCkBx6.Visible = False : SetupEdit.NameTxBx6.Visible = False
        SetupEdit.SensorCkBx7.Checked = False : SetupEdit.SensorCkBx7.Visible = False : SetupEdit.NameTxBx7.Visible = False
        SetupEdit.SensorCkBx8.Checked = False : SetupEdit.SensorCkBx8.Visible = False : SetupEdit.NameTxBx8.Visible = False
        SetupEdit.SensorCkBx9.Checked = False : SetupEdit.SensorCkBx9.Visible = False : SetupEdit.NameTxBx9.Visible = False
        SetupEdit.SensorCkBx10.Checked = False : SetupEdit.SensorCkBx10.Visible = False : SetupEdit.NameTxBx10.Visible = False
        SetupEdit.SensorCkBx11.Checked = False : SetupEdit.SensorCkBx11.Visible = False : SetupEdit.NameTxBx11.Visible = False
        SetupEdit.SensorCkBx12.Checked = False : SetupEdit.SensorCkBx12.Visible = False : SetupEdit.NameTxBx12.Visible = False
        SetupEdit.SensorCkBx13.Checked = False : SetupEdit.SensorCkBx13.Visible = False : SetupEdit.NameTxBx13.Visible = False
        SetupEdit.SensorCkBx14.Checked = False : SetupEdit.SensorCkBx14.Visible = False : SetupEdit.NameTxBx14.Visible = False
        SetupEdit.SensorCkBx15.Checked = False : SetupEdit.SensorCkBx15.Visible = False : SetupEdit.NameTxBx15.Visible = False
        SetupEdit.SensorCkBx16.Checked = False : SetupEdit.SensorCkBx16.Visible = False : SetupEdit.NameTxBx16.Visible = False
        SetupEdit.SensorCkBx17.Checked = False : SetupEdit.SensorCkBx17.Visible = False : SetupEdit.NameTxBx17.Visible = False
        SetupEdit.SensorCkBx18.Checked = False : SetupEdit.SensorCkBx18.Visible = False : SetupEdit.NameTxBx18.Visible = False
        SetupEdit.SensorCkBx19.Checked = False : SetupEdit.SensorCkBx19.Visible = False : SetupEdit.NameTxBx19.Visible = False
        SetupEdit.SensorCkBx20.Checked = False : SetupEdit.SensorCkBx20.Visible = False : SetupEdit.NameTxBx20.Visible = False
        SetupEdit.SensorCkBx21.Checked = False : SetupEdit.SensorCkBx21.Visible = False : SetupEdit.NameTxBx21.Visible = False
        SetupEdit.SensorCkBx22.Checked = False : SetupEdit.SensorCkBx22.Visible = False : SetupEdit.NameTxBx22.Visible = False
        SetupEdit.SensorCkBx23.Checked = False : SetupEdit.SensorCkBx23.Visible = False : SetupEdit.NameTxBx23.Visible = False
        ' Row 24 is the last row. Page 5 owns rows 21 to 24, so this reset covers every row that
        ' the page loop below can turn on.
        SetupEdit.SensorCkBx24.Checked = False : SetupEdit.SensorCkBx24.Visible = False : SetupEdit.NameTxBx24.Visible = False
        ' Units boxes are only hidden here and their Text is never cleared. An input whose units
        ' code is not recognized keeps whatever text it showed before.
        SetupEdit.UnitsTxBx1.Visible = False
        SetupEdit.UnitsTxBx2.Visible = False
        SetupEdit.UnitsTxBx3.Visible = False
        SetupEdit.UnitsTxBx4.Visible = False
        SetupEdit.UnitsTxBx5.Visible = False
        SetupEdit.UnitsTxBx6.Visible = False
        SetupEdit.UnitsTxBx7.Visible = False
        SetupEdit.UnitsTxBx8.Visible = False
        SetupEdit.UnitsTxBx9.Visible = False
        SetupEdit.UnitsTxBx10.Visible = False
        SetupEdit.UnitsTxBx11.Visible = False
        SetupEdit.UnitsTxBx12.Visible = False
        SetupEdit.UnitsTxBx13.Visible = False
        SetupEdit.UnitsTxBx14.Visible = False
        SetupEdit.UnitsTxBx15.Visible = False
        SetupEdit.UnitsTxBx16.Visible = False
        SetupEdit.UnitsTxBx17.Visible = False
        SetupEdit.UnitsTxBx18.Visible = False
        SetupEdit.UnitsTxBx19.Visible = False
        SetupEdit.UnitsTxBx20.Visible = False
        SetupEdit.UnitsTxBx21.Visible = False
        SetupEdit.UnitsTxBx22.Visible = False
        SetupEdit.UnitsTxBx23.Visible = False
        ' From here until the page loop, no row is visible or checked. The rows that end up shown
        ' are exactly the rows that some page turns on below.
        SetupEdit.UnitsTxBx24.Visible = False

        ' One register per page at address 120 + j * 120, giving 120, 240, 360, 480, 600 and 720;
        ' for j = 2 that is 360. A failed read leaves the entry at 0, which matches no case below,
        ' so that page shows no inputs.
        For j = (0) To (5)
            ' Each request asks for one register, so only Register(0, 0) carries the answer. All
            ' six type reads finish before any units read begins, so every page's code is fixed
            ' before the layout loop starts. MainStartup.UpdateRate0 is passed as the last
            ' argument of every read in this method.
            ComPort.ReadHoldingRegisters(0, FunctionNumber, (120 + (j * 120)), 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) = True Then
                ' The raw value is stored unchanged and later compared with exact codes. A code
                ' that the layout loop does not list behaves the same as a failed read: that page
                ' stays hidden.
                SensorTypePerPage(j) = ComPort.Register(0, 0)
            End If
        Next j

        ' Page i owns inputs 4 * i + 1 to 4 * i + 4; for example, page 3 owns inputs 13 to 16. The
        ' units register for input n is 27614 + (n - 1) * 110, so each page's first input sits 440
        ' above the previous page's. Example: input 6 reads 27614 + 5 * 110 = 28164.
        For i = 0 To 5 Step 1
            ' The page's code is matched exactly. A code in the first group shows one row, 5632
            ' shows four rows, and any other value, including the 0 left by a failed read, changes
            ' nothing. Example: the codes {4864, 0, 5632, 0, 0, 0} show row 1 alone and rows 9 to
            ' 12, and every other row stays hidden.
            Select Case SensorTypePerPage(i)
                ' These type codes enable only the first input of the page; the other three inputs
                ' stay hidden and unchecked.
                Case 4864, 4865, 4867, 4869, 4881, 4883, 4885, 4896, 4897, 4899, 4912, 4913, 4915, 4929, 4931
                    ' Page 0, input 1, units register 27614.
                    If (i = 0) Then
                        ' Unlike the reset, this line turns on all four properties of the row, the
                        ' units box included. The box therefore shows even if the units read below
                        ' fails, and it then keeps its earlier text.
                        SetupEdit.SensorCkBx1.Checked = True : SetupEdit.SensorCkBx1.Visible = True : SetupEdit.NameTxBx1.Visible = True : SetupEdit.UnitsTxBx1.Visible = True
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 27614, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        ' UnitsOfMeasure is set to 0 for each input. If this check fails, the
                        ' switch below matches no case, so the box keeps its text.
                        UnitsOfMeasure = 0
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        ' Only 73, 75, 1538 and 1540 set text. Any other value leaves the box's
                        ' text as it was.
                        Select Case UnitsOfMeasure
                            ' Matching is exact on the integer: a register value of 1538 shows
                            ' "%RH", while 1539 or 0 matches no case and the box keeps its text.
                            Case 73
                                SetupEdit.UnitsTxBx1.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx1.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx1.Text = "%RH"
                            Case 1540
                                ' 1540 shows the application-wide D4TDisplayUnits instead of a
                                ' fixed label, so the box follows that setting as it stands when
                                ' this runs.
                                SetupEdit.UnitsTxBx1.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Page 1, input 5, units register 28054 = 27614 + 4 * 110.
                    If (i = 1) Then
                        ' Each If in this Case tests i on its own. Because i has one value per
                        ' pass of the loop, exactly one of the six blocks runs for each page whose
                        ' code falls in this group.
                        SetupEdit.SensorCkBx5.Checked = True : SetupEdit.SensorCkBx5.Visible = True : SetupEdit.NameTxBx5.Visible = True : SetupEdit.UnitsTxBx5.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28054, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ' With a read count of 1, Register(0, 0) is the only value returned.
                            ' Row 5's units code is taken from here and from nowhere else.
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx5.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx5.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx5.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx5.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Page 2, input 9, units register 28494 = 27614 + 8 * 110.
                    If (i = 2) Then
                        ' In this group, rows 10 to 12 are never touched, so they keep the hidden,
                        ' unchecked state that the reset at the top gave them.
                        SetupEdit.SensorCkBx9.Checked = True : SetupEdit.SensorCkBx9.Visible = True : SetupEdit.NameTxBx9.Visible = True : SetupEdit.UnitsTxBx9.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28494, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx9.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx9.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx9.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx9.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Page 3, input 13, units register 28934 = 27614 + 12 * 110.
                    If (i = 3) Then
                        ' These are the same steps as the other pages in this group; only the row
                        ' number and the register address change. For the row to get its own units
                        ' code, the address must stay 27614 + (row - 1) * 110. For example, row 13
                        ' gives 27614 + 1320 = 28934.
                        SetupEdit.SensorCkBx13.Checked = True : SetupEdit.SensorCkBx13.Visible = True : SetupEdit.NameTxBx13.Visible = True : SetupEdit.UnitsTxBx13.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28934, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx13.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx13.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx13.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx13.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Page 4, input 17, units register 29374 = 27614 + 16 * 110.
                    If (i = 4) Then
                        ' Row 17 is the first row of page 4. In this group the page's other three
                        ' rows get no units read at all, so each page costs one request instead of
                        ' four.
                        SetupEdit.SensorCkBx17.Checked = True : SetupEdit.SensorCkBx17.Visible = True : SetupEdit.NameTxBx17.Visible = True : SetupEdit.UnitsTxBx17.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29374, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx17.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx17.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx17.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx17.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Page 5, input 21, units register 29814 = 27614 + 20 * 110.
                    If (i = 5) Then
                        ' Page 5 is the last page, and row 21 is its first row. The loop bound of
                        ' 5 and the 24 rows of controls both depend on there being exactly six
                        ' pages.
                        SetupEdit.SensorCkBx21.Checked = True : SetupEdit.SensorCkBx21.Visible = True : SetupEdit.NameTxBx21.Visible = True : SetupEdit.UnitsTxBx21.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29814, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx21.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx21.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx21.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx21.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If
                ' 5632 enables all four inputs of the page, each with its own units register,
                ' spaced 110 apart.
                Case 5632
                    ' Inputs 1 to 4, units registers 27614, 27724, 27834 and 27944.
                    If (i = 0) Then
                        ' In this case, each row's checkbox and name box are turned on first, then
                        ' all four units boxes together. Only after that do the four units reads
                        ' run, one per row in ascending order.
                        SetupEdit.SensorCkBx1.Checked = True : SetupEdit.SensorCkBx1.Visible = True : SetupEdit.NameTxBx1.Visible = True
                        SetupEdit.SensorCkBx2.Checked = True : SetupEdit.SensorCkBx2.Visible = True : SetupEdit.NameTxBx2.Visible = True
                        SetupEdit.SensorCkBx3.Checked = True : SetupEdit.SensorCkBx3.Visible = True : SetupEdit.NameTxBx3.Visible = True
                        SetupEdit.SensorCkBx4.Checked = True : SetupEdit.SensorCkBx4.Visible = True : SetupEdit.NameTxBx4.Visible = True
                        ' Every units box of the page becomes visible before any read runs. A row
                        ' whose read fails still shows its box, holding whatever text it had
                        ' before.
                        SetupEdit.UnitsTxBx1.Visible = True : SetupEdit.UnitsTxBx2.Visible = True : SetupEdit.UnitsTxBx3.Visible = True : SetupEdit.UnitsTxBx4.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 27614, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx1.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx1.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx1.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx1.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 2 uses 27724 = 27614 + 1 * 110. A failed check here leaves row 2's
                        ' old text, but the reads for rows 3 and 4 still run.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 27724, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx2.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx2.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx2.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx2.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 3 uses 27834 = 27614 + 2 * 110. This request reuses slot 0 and
                        ' replaces the row 2 result, which was already used above.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 27834, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx3.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx3.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx3.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx3.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 4 uses 27944 = 27614 + 3 * 110 and is the last units read for page
                        ' 0. After it, the loop moves on to page 1's code.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 27944, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx4.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx4.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx4.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx4.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Inputs 5 to 8, units registers 28054, 28164, 28274 and 28384.
                    If (i = 1) Then
                        ' This block runs only when SensorTypePerPage(1) = 5632; what page 0
                        ' reported has no effect here. Different pages can therefore mix the
                        ' one-row and four-row layouts in one pass.
                        SetupEdit.SensorCkBx5.Checked = True : SetupEdit.SensorCkBx5.Visible = True : SetupEdit.NameTxBx5.Visible = True
                        SetupEdit.SensorCkBx6.Checked = True : SetupEdit.SensorCkBx6.Visible = True : SetupEdit.NameTxBx6.Visible = True
                        SetupEdit.SensorCkBx7.Checked = True : SetupEdit.SensorCkBx7.Visible = True : SetupEdit.NameTxBx7.Visible = True
                        SetupEdit.SensorCkBx8.Checked = True : SetupEdit.SensorCkBx8.Visible = True : SetupEdit.NameTxBx8.Visible = True
                        SetupEdit.UnitsTxBx5.Visible = True : SetupEdit.UnitsTxBx6.Visible = True : SetupEdit.UnitsTxBx7.Visible = True : SetupEdit.UnitsTxBx8.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28054, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        ' The check runs after every UpdateOnce, not once per page, so a failure
                        ' on one row affects only that row's box.
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx5.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx5.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx5.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx5.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 6 uses 28164 = 27614 + 5 * 110. Its result is written to row 6's box
                        ' before row 7's request is issued, so each value pairs with the box
                        ' written right after it.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28164, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx6.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx6.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx6.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx6.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 7 uses 28274 = 27614 + 6 * 110. The step of 110 between rows holds
                        ' both inside a page and across pages: row 8 reads 28384 and row 9 reads
                        ' 28494.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28274, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx7.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx7.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx7.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx7.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 8 is the last row of page 1. Its box, like the other three boxes of
                        ' the page, stays visible whether or not this read passes.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28384, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx8.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx8.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx8.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx8.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Inputs 9 to 12, units registers 28494, 28604, 28714 and 28824.
                    If (i = 2) Then
                        ' Rows 9 to 12 are checked and shown here, replacing the hidden state from
                        ' the reset. For this same page, a code from the one-row group would show
                        ' only row 9.
                        SetupEdit.SensorCkBx9.Checked = True : SetupEdit.SensorCkBx9.Visible = True : SetupEdit.NameTxBx9.Visible = True
                        SetupEdit.SensorCkBx10.Checked = True : SetupEdit.SensorCkBx10.Visible = True : SetupEdit.NameTxBx10.Visible = True
                        SetupEdit.SensorCkBx11.Checked = True : SetupEdit.SensorCkBx11.Visible = True : SetupEdit.NameTxBx11.Visible = True
                        SetupEdit.SensorCkBx12.Checked = True : SetupEdit.SensorCkBx12.Visible = True : SetupEdit.NameTxBx12.Visible = True
                        SetupEdit.UnitsTxBx9.Visible = True : SetupEdit.UnitsTxBx10.Visible = True : SetupEdit.UnitsTxBx11.Visible = True : SetupEdit.UnitsTxBx12.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28494, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx9.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx9.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx9.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx9.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 10 uses 28604 = 27614 + 9 * 110. A register value of 75 here shows
                        ' "PRC" in row 10's box.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28604, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx10.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx10.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx10.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx10.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 11 uses 28714 = 27614 + 10 * 110. When the code is 1540, the box
                        ' copies MainStartup.D4TDisplayUnits instead of a fixed label.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28714, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx11.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx11.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx11.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx11.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 12 uses 28824 = 27614 + 11 * 110, which closes page 2.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28824, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx12.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx12.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx12.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx12.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Inputs 13 to 16, units registers 28934, 29044, 29154 and 29264.
                    If (i = 3) Then
                        ' These are page 3's four rows, 13 to 16. When this page reports 5632, the
                        ' one-row group's block for i = 3 does not run, because the outer Select
                        ' Case picks only one Case per pass.
                        SetupEdit.SensorCkBx13.Checked = True : SetupEdit.SensorCkBx13.Visible = True : SetupEdit.NameTxBx13.Visible = True
                        SetupEdit.SensorCkBx14.Checked = True : SetupEdit.SensorCkBx14.Visible = True : SetupEdit.NameTxBx14.Visible = True
                        SetupEdit.SensorCkBx15.Checked = True : SetupEdit.SensorCkBx15.Visible = True : SetupEdit.NameTxBx15.Visible = True
                        SetupEdit.SensorCkBx16.Checked = True : SetupEdit.SensorCkBx16.Visible = True : SetupEdit.NameTxBx16.Visible = True
                        SetupEdit.UnitsTxBx13.Visible = True : SetupEdit.UnitsTxBx14.Visible = True : SetupEdit.UnitsTxBx15.Visible = True : SetupEdit.UnitsTxBx16.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 28934, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx13.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx13.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx13.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx13.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 14 uses 29044 = 27614 + 13 * 110.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29044, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx14.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx14.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx14.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx14.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29154, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx15.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx15.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx15.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx15.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 16 uses 29264 = 27614 + 15 * 110 and is the last read of page 3.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29264, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx16.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx16.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx16.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx16.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Inputs 17 to 20, units registers 29374, 29484, 29594 and 29704.
                    If (i = 4) Then
                        ' Page 4 owns rows 4 * 4 + 1 to 4 * 4 + 4, which is rows 17 to 20. They
                        ' follow the same order as the earlier pages: checkbox and name box per
                        ' row, then all four units boxes, then the four reads.
                        SetupEdit.SensorCkBx17.Checked = True : SetupEdit.SensorCkBx17.Visible = True : SetupEdit.NameTxBx17.Visible = True
                        SetupEdit.SensorCkBx18.Checked = True : SetupEdit.SensorCkBx18.Visible = True : SetupEdit.NameTxBx18.Visible = True
                        SetupEdit.SensorCkBx19.Checked = True : SetupEdit.SensorCkBx19.Visible = True : SetupEdit.NameTxBx19.Visible = True
                        SetupEdit.SensorCkBx20.Checked = True : SetupEdit.SensorCkBx20.Visible = True : SetupEdit.NameTxBx20.Visible = True
                        SetupEdit.UnitsTxBx17.Visible = True : SetupEdit.UnitsTxBx18.Visible = True : SetupEdit.UnitsTxBx19.Visible = True : SetupEdit.UnitsTxBx20.Visible = True
                        UnitsOfMeasure = 0

                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29374, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx17.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx17.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx17.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx17.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 18 uses 29484 = 27614 + 17 * 110.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29484, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx18.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx18.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx18.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx18.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 19 uses 29594 = 27614 + 18 * 110. A register value of 73 here shows
                        ' "%".
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29594, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx19.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx19.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx19.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx19.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 20 uses 29704 = 27614 + 19 * 110 and is the last read for page 4.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29704, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx20.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx20.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx20.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx20.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If

                    ' Inputs 21 to 24, units registers 29814, 29924, 30034 and 30144.
                    If (i = 5) Then
                        ' Page 5's rows 21 to 24 are the last four rows on the form, and their
                        ' reads use the highest addresses in this method.
                        SetupEdit.SensorCkBx21.Checked = True : SetupEdit.SensorCkBx21.Visible = True : SetupEdit.NameTxBx21.Visible = True
                        SetupEdit.SensorCkBx22.Checked = True : SetupEdit.SensorCkBx22.Visible = True : SetupEdit.NameTxBx22.Visible = True
                        SetupEdit.SensorCkBx23.Checked = True : SetupEdit.SensorCkBx23.Visible = True : SetupEdit.NameTxBx23.Visible = True
                        SetupEdit.SensorCkBx24.Checked = True : SetupEdit.SensorCkBx24.Visible = True : SetupEdit.NameTxBx24.Visible = True
                        SetupEdit.UnitsTxBx21.Visible = True : SetupEdit.UnitsTxBx22.Visible = True : SetupEdit.UnitsTxBx23.Visible = True : SetupEdit.UnitsTxBx24.Visible = True
                        UnitsOfMeasure = 0
                        '  Get the Sensor Type
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29814, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx21.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx21.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx21.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx21.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 22 uses 29924 = 27614 + 21 * 110.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 29924, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx22.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx22.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx22.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx22.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 23 uses 30034 = 27614 + 22 * 110.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 30034, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx23.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx23.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx23.Text = "%RH"
                            Case 1540
                                SetupEdit.UnitsTxBx23.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                        '  Get the Sensor Type
                        UnitsOfMeasure = 0
                        ' Row 24 uses 30144 = 27614 + 23 * 110. This is the highest address the
                        ' method reads and the last device request before the input scale is set.
                        ComPort.ReadHoldingRegisters(0, FunctionNumber, 30144, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            UnitsOfMeasure = ComPort.Register(0, 0)
                        End If
                        Select Case UnitsOfMeasure
                            Case 73
                                SetupEdit.UnitsTxBx24.Text = "%"
                            Case 75
                                SetupEdit.UnitsTxBx24.Text = "PRC"
                            Case 1538
                                SetupEdit.UnitsTxBx24.Text = "%RH"
                            Case 1540
                                ' Row 24's units code is the last value that can set any box text.
                                ' After this, the loop ends and only the input scale selection
                                ' remains.
                                SetupEdit.UnitsTxBx24.Text = MainStartup.D4TDisplayUnits
                            Case Else
                                ' We should not get here
                        End Select
                    End If
            End Select
        Next i
        ' Runs after the inputs are laid out, whatever the reads returned. SelectedIndex must be
        ' -1 or a valid item index; any other value makes Windows Forms throw
        ' ArgumentOutOfRangeException.
        SetupEdit.InputScaleCmBx.SelectedIndex = MainStartup.Menus.InputScale
    End Sub
End Class
