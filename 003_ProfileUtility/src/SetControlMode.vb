''' <summary>
''' Switches one control loop of a numbered unit to Auto, Manual or Off over Modbus, then shows the
''' mode the device reports back. Auto, Manual and Off follow one path. Each takes the unit's
''' SetupInfo, AxMbaxp control and Main1 form from MainStartup by a number from 1 to 50, and takes
''' the loop's mode and mode-active addresses from that form. It then writes a code (10, 54 or 62)
''' to the mode register, waits out the busy flag, and on a zero result reads the mode-active
''' register back. The value read sets Control1.Cmode1Label and, when it matches the request,
''' adjusts the form's chart. The form's CommError flag carries timeout state between calls.
''' </summary>
Public Class SetControlMode

    ''' <summary>
    ''' Requests Auto for loop ControlLoopNumber (1 to 4) of unit ControlMainNumber (1 to 50) by
    ''' writing 10, then confirms it by reading the mode-active register. Nothing is returned, so
    ''' the outcome shows only in the label, the chart and message boxes. If the write result is
    ''' nonzero, the readback is skipped and the label keeps its old text without a message of its
    ''' own.
    ''' </summary>
    Public Shared Sub Auto(ControlMainNumber As Integer, ControlLoopNumber As Integer)

        ' MbaxpX starts as a fresh AxMbaxp and is replaced by the unit's shared control for
        ' numbers 1 to 50. ModeAddr and ModeActiveAddr start at 0, so an unmatched loop number
        ' still leaves them defined.
        Dim MbaxpX As New AxMBAXPLib.AxMbaxp, ControlMainX As Main1, SetupInfoX As SetupInfo, ModeAddr As Integer = 0, ModeActiveAddr As Integer = 0, IControlX As Form

        ' Any exception ends the call, and the Catch shows its message. This includes a member
        ' access on ControlMainX left as Nothing. Label and chart then keep their previous state.
        Try

            ' Maps the unit number to three MainStartup fields with the same suffix, plus the
            ' IControl form with that suffix. The assignments in one case must keep matching
            ' suffixes, or one unit's network address and offset would be sent through another
            ' unit's control.
            Select Case ControlMainNumber
                ' Example: ControlMainNumber 1 binds SetupInfo1, AxMbaxp1 and ControlMain1, so the
                ' later write uses SetupInfo1.NetworkAddr and SetupInfo1.RuiOffset on the AxMbaxp1
                ' control.
                Case 1
                    SetupInfoX = MainStartup.SetupInfo1
                    MbaxpX = MainStartup.AxMbaxp1
                    ControlMainX = MainStartup.ControlMain1
                    IControlX = IControl1
                Case 2
                    SetupInfoX = MainStartup.SetupInfo2
                    MbaxpX = MainStartup.AxMbaxp2
                    ControlMainX = MainStartup.ControlMain2
                    IControlX = IControl2
                Case 3
                    SetupInfoX = MainStartup.SetupInfo3
                    MbaxpX = MainStartup.AxMbaxp3
                    ControlMainX = MainStartup.ControlMain3
                    IControlX = IControl3
                Case 4
                    SetupInfoX = MainStartup.SetupInfo4
                    MbaxpX = MainStartup.AxMbaxp4
                    ControlMainX = MainStartup.ControlMain4
                    IControlX = IControl4
                Case 5
                    SetupInfoX = MainStartup.SetupInfo5
                    MbaxpX = MainStartup.AxMbaxp5
                    ControlMainX = MainStartup.ControlMain5
                    IControlX = IControl5
                Case 6
                    SetupInfoX = MainStartup.SetupInfo6
                    MbaxpX = MainStartup.AxMbaxp6
                    ControlMainX = MainStartup.ControlMain6
                    IControlX = IControl6
                Case 7
                    SetupInfoX = MainStartup.SetupInfo7
                    MbaxpX = MainStartup.AxMbaxp7
                    ControlMainX = MainStartup.ControlMain7
                    IControlX = IControl7
                Case 8
                    SetupInfoX = MainStartup.SetupInfo8
                    MbaxpX = MainStartup.AxMbaxp8
                    ControlMainX = MainStartup.ControlMain8
                    IControlX = IControl8
                Case 9
                    SetupInfoX = MainStartup.SetupInfo9
                    MbaxpX = MainStartup.AxMbaxp9
                    ControlMainX = MainStartup.ControlMain9
                    IControlX = IControl9
                Case 10
                    SetupInfoX = MainStartup.SetupInfo10
                    MbaxpX = MainStartup.AxMbaxp10
                    ControlMainX = MainStartup.ControlMain10
                    IControlX = IControl10
                Case 11
                    SetupInfoX = MainStartup.SetupInfo11
                    MbaxpX = MainStartup.AxMbaxp11
                    ControlMainX = MainStartup.ControlMain11
                    IControlX = IControl11
                Case 12
                    SetupInfoX = MainStartup.SetupInfo12
                    MbaxpX = MainStartup.AxMbaxp12
                    ControlMainX = MainStartup.ControlMain12
                    IControlX = IControl12
                Case 13
                    SetupInfoX = MainStartup.SetupInfo13
                    MbaxpX = MainStartup.AxMbaxp13
                    ControlMainX = MainStartup.ControlMain13
                    IControlX = IControl13
                Case 14
                    SetupInfoX = MainStartup.SetupInfo14
                    MbaxpX = MainStartup.AxMbaxp14
                    ControlMainX = MainStartup.ControlMain14
                    IControlX = IControl14
                Case 15
                    SetupInfoX = MainStartup.SetupInfo15
                    MbaxpX = MainStartup.AxMbaxp15
                    ControlMainX = MainStartup.ControlMain15
                    IControlX = IControl15
                Case 16
                    SetupInfoX = MainStartup.SetupInfo16
                    MbaxpX = MainStartup.AxMbaxp16
                    ControlMainX = MainStartup.ControlMain16
                    IControlX = IControl16
                Case 17
                    SetupInfoX = MainStartup.SetupInfo17
                    MbaxpX = MainStartup.AxMbaxp17
                    ControlMainX = MainStartup.ControlMain17
                    IControlX = IControl17
                Case 18
                    SetupInfoX = MainStartup.SetupInfo18
                    MbaxpX = MainStartup.AxMbaxp18
                    ControlMainX = MainStartup.ControlMain18
                    IControlX = IControl18
                Case 19
                    SetupInfoX = MainStartup.SetupInfo19
                    MbaxpX = MainStartup.AxMbaxp19
                    ControlMainX = MainStartup.ControlMain19
                    IControlX = IControl19
                Case 20
                    SetupInfoX = MainStartup.SetupInfo20
                    MbaxpX = MainStartup.AxMbaxp20
                    ControlMainX = MainStartup.ControlMain20
                    IControlX = IControl20
                Case 21
                    SetupInfoX = MainStartup.SetupInfo21
                    MbaxpX = MainStartup.AxMbaxp21
                    ControlMainX = MainStartup.ControlMain21
                    IControlX = IControl21
                Case 22
                    SetupInfoX = MainStartup.SetupInfo22
                    MbaxpX = MainStartup.AxMbaxp22
                    ControlMainX = MainStartup.ControlMain22
                    IControlX = IControl22
                Case 23
                    SetupInfoX = MainStartup.SetupInfo23
                    MbaxpX = MainStartup.AxMbaxp23
                    ControlMainX = MainStartup.ControlMain23
                    IControlX = IControl23
                Case 24
                    SetupInfoX = MainStartup.SetupInfo24
                    MbaxpX = MainStartup.AxMbaxp24
                    ControlMainX = MainStartup.ControlMain24
                    IControlX = IControl24
                Case 25
                    SetupInfoX = MainStartup.SetupInfo25
                    MbaxpX = MainStartup.AxMbaxp25
                    ControlMainX = MainStartup.ControlMain25
                    IControlX = IControl25
                Case 26
                    SetupInfoX = MainStartup.SetupInfo26
                    MbaxpX = MainStartup.AxMbaxp26
                    ControlMainX = MainStartup.ControlMain26
                    IControlX = IControl26
                Case 27
                    SetupInfoX = MainStartup.SetupInfo27
                    MbaxpX = MainStartup.AxMbaxp27
                    ControlMainX = MainStartup.ControlMain27
                    IControlX = IControl27
                Case 28
                    SetupInfoX = MainStartup.SetupInfo28
                    MbaxpX = MainStartup.AxMbaxp28
                    ControlMainX = MainStartup.ControlMain28
                    IControlX = IControl28
                Case 29
                    SetupInfoX = MainStartup.SetupInfo29
                    MbaxpX = MainStartup.AxMbaxp29
                    ControlMainX = MainStartup.ControlMain29
                    IControlX = IControl29
                Case 30
                    SetupInfoX = MainStartup.SetupInfo30
                    MbaxpX = MainStartup.AxMbaxp30
                    ControlMainX = MainStartup.ControlMain30
                    IControlX = IControl30
                Case 31
                    SetupInfoX = MainStartup.SetupInfo31
                    MbaxpX = MainStartup.AxMbaxp31
                    ControlMainX = MainStartup.ControlMain31
                    IControlX = IControl31
                Case 32
                    SetupInfoX = MainStartup.SetupInfo32
                    MbaxpX = MainStartup.AxMbaxp32
                    ControlMainX = MainStartup.ControlMain32
                    IControlX = IControl32
                Case 33
                    SetupInfoX = MainStartup.SetupInfo33
                    MbaxpX = MainStartup.AxMbaxp33
                    ControlMainX = MainStartup.ControlMain33
                    IControlX = IControl33
                Case 34
                    SetupInfoX = MainStartup.SetupInfo34
                    MbaxpX = MainStartup.AxMbaxp34
                    ControlMainX = MainStartup.ControlMain34
                    IControlX = IControl34
                Case 35
                    SetupInfoX = MainStartup.SetupInfo35
                    MbaxpX = MainStartup.AxMbaxp35
                    ControlMainX = MainStartup.ControlMain35
                    IControlX = IControl35
                Case 36
                    SetupInfoX = MainStartup.SetupInfo36
                    MbaxpX = MainStartup.AxMbaxp36
                    ControlMainX = MainStartup.ControlMain36
                    IControlX = IControl36
                Case 37
                    SetupInfoX = MainStartup.SetupInfo37
                    MbaxpX = MainStartup.AxMbaxp37
                    ControlMainX = MainStartup.ControlMain37
                    IControlX = IControl37
                Case 38
                    SetupInfoX = MainStartup.SetupInfo38
                    MbaxpX = MainStartup.AxMbaxp38
                    ControlMainX = MainStartup.ControlMain38
                    IControlX = IControl38
                Case 39
                    SetupInfoX = MainStartup.SetupInfo39
                    MbaxpX = MainStartup.AxMbaxp39
                    ControlMainX = MainStartup.ControlMain39
                    IControlX = IControl39
                Case 40
                    SetupInfoX = MainStartup.SetupInfo40
                    MbaxpX = MainStartup.AxMbaxp40
                    ControlMainX = MainStartup.ControlMain40
                    IControlX = IControl40
                Case 41
                    SetupInfoX = MainStartup.SetupInfo41
                    MbaxpX = MainStartup.AxMbaxp41
                    ControlMainX = MainStartup.ControlMain41
                    IControlX = IControl41
                Case 42
                    SetupInfoX = MainStartup.SetupInfo42
                    MbaxpX = MainStartup.AxMbaxp42
                    ControlMainX = MainStartup.ControlMain42
                    IControlX = IControl42
                Case 43
                    SetupInfoX = MainStartup.SetupInfo43
                    MbaxpX = MainStartup.AxMbaxp43
                    ControlMainX = MainStartup.ControlMain43
                    IControlX = IControl43
                Case 44
                    SetupInfoX = MainStartup.SetupInfo44
                    MbaxpX = MainStartup.AxMbaxp44
                    ControlMainX = MainStartup.ControlMain44
                    IControlX = IControl44
                Case 45
                    SetupInfoX = MainStartup.SetupInfo45
                    MbaxpX = MainStartup.AxMbaxp45
                    ControlMainX = MainStartup.ControlMain45
                    IControlX = IControl45
                Case 46
                    SetupInfoX = MainStartup.SetupInfo46
                    MbaxpX = MainStartup.AxMbaxp46
                    ControlMainX = MainStartup.ControlMain46
                    IControlX = IControl46
                Case 47
                    SetupInfoX = MainStartup.SetupInfo47
                    MbaxpX = MainStartup.AxMbaxp47
                    ControlMainX = MainStartup.ControlMain47
                    IControlX = IControl47
                Case 48
                    SetupInfoX = MainStartup.SetupInfo48
                    MbaxpX = MainStartup.AxMbaxp48
                    ControlMainX = MainStartup.ControlMain48
                    IControlX = IControl48
                Case 49
                    SetupInfoX = MainStartup.SetupInfo49
                    MbaxpX = MainStartup.AxMbaxp49
                    ControlMainX = MainStartup.ControlMain49
                    IControlX = IControl49
                ' Case 50 is the highest slot. For a number with no case, nothing here is
                ' assigned, so MbaxpX remains the New instance from the declaration and the other
                ' variables keep their default values.
                Case 50
                    SetupInfoX = MainStartup.SetupInfo50
                    MbaxpX = MainStartup.AxMbaxp50
                    ControlMainX = MainStartup.ControlMain50
                    IControlX = IControl50
            End Select

            ' Chooses the register pair for loops 1 to 4 from the bound form's fields. Any other
            ' loop number leaves both addresses at 0, so the write and the read both go to the
            ' register numbered RuiOffset itself.
            Select Case ControlLoopNumber
                Case 1
                    ModeAddr = ControlMainX.Mode1Addr
                    ModeActiveAddr = ControlMainX.Mode1ActiveAddr
                ' Example: loop 2 on unit 3 uses ControlMain3.Mode2Addr as the write target and
                ' ControlMain3.Mode2ActiveAddr as the read target, and both are shifted by
                ' SetupInfo3.RuiOffset below.
                Case 2
                    ModeAddr = ControlMainX.Mode2Addr
                    ModeActiveAddr = ControlMainX.Mode2ActiveAddr
                Case 3
                    ModeAddr = ControlMainX.Mode3Addr
                    ModeActiveAddr = ControlMainX.Mode3ActiveAddr
                Case 4
                    ModeAddr = ControlMainX.Mode4Addr
                    ModeActiveAddr = ControlMainX.Mode4ActiveAddr
            End Select

            ' Defines transaction 0 as a single-register write to the unit's NetworkAddr at
            ' ModeAddr plus RuiOffset. Example: ModeAddr 100 with RuiOffset 1 targets register
            ' 101. Transaction 0 and UpdateRate0 are the same in all three methods, so each call
            ' reuses one transaction slot on the unit's control.
            MbaxpX.PresetSingleRegister(0, SetupInfoX.NetworkAddr, ModeAddr + SetupInfoX.RuiOffset, MainStartup.UpdateRate0)
            ' The code to send is placed in register 0 of transaction 0 after the write is defined
            ' and before it is triggered. The readback below labels the value 10 as Auto.
            MbaxpX.Register(0, 0) = 10
            ' Starts the write once. The busy loop below waits for it to finish before the result
            ' is checked.
            MbaxpX.UpdateOnce(0)

            ' Counts polls of the busy flag, not elapsed time. The loop has no delay, so the real
            ' length of the wait depends on how fast IsBusy returns.
            Dim i As Integer = 0
            ' Continues while the write is busy, the count is below TimeoutCount and no
            ' communication error is flagged. VB's And evaluates all three operands on every pass,
            ' so IsBusy is called even on the pass where the count is exhausted. If CommError is
            ' already True on entry, the loop does not run at all and i stays 0.
            While MbaxpX.IsBusy(0) And (i < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                i = i + 1
                ' On the pass where the count reaches TimeoutCount, the user is told once and
                ' CommError is set, which also ends the loop. Example: with TimeoutCount 500 and a
                ' control still busy after 500 polls, the message appears and i is left at 500.
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("57-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMainX.CommError = True
                End If
            End While

            ' Any exit below the limit clears CommError. This includes the case where the loop
            ' never ran because CommError was already True, which is how a previous timeout is
            ' cleared on the next call. Example: busy for 3 polls gives i 3 and CommError False. A
            ' TimeoutCount of 0 skips both the loop and this reset.
            If i < MainStartup.TimeoutCount Then
                ControlMainX.CommError = False
            End If

            ' Only a zero result from transaction 0 leads to the readback. The check runs even
            ' after a timeout, so a timed-out write is judged by whatever GetResult reports at
            ' that moment.
            If MbaxpX.GetResult(0) = 0 Then
                ' Redefines the same transaction 0 as a read of one holding register at
                ' ModeActiveAddr plus RuiOffset, replacing the write definition. The register read
                ' is the mode-active one, not the one just written, so the label shows what the
                ' device reports rather than what was requested.
                MbaxpX.ReadHoldingRegisters(0, SetupInfoX.NetworkAddr, ModeActiveAddr + SetupInfoX.RuiOffset, 1, MainStartup.UpdateRate0)
                MbaxpX.UpdateOnce(0)
                ' A separate counter for the read wait. It follows the same rules as the write
                ' wait and has its own numbered message.
                Dim ii As Integer = 0
                While MbaxpX.IsBusy(0) And (ii < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                    ii = ii + 1
                    If ii = MainStartup.TimeoutCount Then
                        MessageBox.Show("58-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMainX.CommError = True
                    End If
                End While

                ' After a write timeout, CommError is True, so the read loop above does not spin
                ' and ii stays 0. This line then clears the flag again, and the label is set from
                ' register 0 as it stands.
                If ii < MainStartup.TimeoutCount Then
                    ControlMainX.CommError = False
                End If

                ' Once the read completes, register 0 of transaction 0 holds the value read back
                ' in place of the code written earlier. The code reads 10 as Auto, 54 as Manual
                ' and 62 as Off; any other value shows Error. The label and the series name are
                ' fixed and do not vary with the unit or loop number.
                Select Case MbaxpX.Register(0, 0)
                    ' Only a confirmed Auto changes the chart. The setpoint series moves to the
                    ' secondary Y axis and Check.RightAxis is given the unit's SetupInfo and form.
                    ' If the device reports another mode, the chart is left as it was.
                    Case 10
                        Control1.Cmode1Label.Text = "Auto"
                        ' The series named PID 1 Setpoint must exist on Chart1. Indexing by a
                        ' missing name raises an exception that ends in the Catch after the label
                        ' text has already changed.
                        ControlMainX.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        Check.RightAxis(SetupInfoX, ControlMainX)
                    ' A Manual or Off reply to an Auto request updates only the label, and the
                    ' request is not retried.
                    Case 54
                        Control1.Cmode1Label.Text = "Manual"
                    Case 62
                        Control1.Cmode1Label.Text = "Off"
                    ' Error covers any value other than 10, 54 and 62, so a new mode code would
                    ' need its own case here to be shown by name.
                    Case Else
                        Control1.Cmode1Label.Text = "Error"
                End Select

            End If

        Catch ex As Exception
            ' Earlier steps are not undone, so a mode write sent before the exception is not
            ' reverted here.
            MessageBox.Show("Auto mode could not be set: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Requests Manual by writing 54 to the loop's mode register and reading the mode-active
    ''' register back, in the same sequence as Auto. Its chart change on a confirmed Manual is
    ''' different. Besides moving the setpoint series to the secondary axis, it sets the secondary Y
    ''' axis to Auto enabled and shows RAutoScaleLbl, with no call to Check.RightAxis.
    ''' </summary>
    Public Shared Sub Manual(ControlMainNumber As Integer, ControlLoopNumber As Integer)

        ' Same locals as Auto. The 0 defaults for both addresses apply when ControlLoopNumber is
        ' outside 1 to 4.
        Dim MbaxpX As New AxMBAXPLib.AxMbaxp, ControlMainX As Main1, SetupInfoX As SetupInfo, ModeAddr As Integer = 0, ModeActiveAddr As Integer = 0, IControlX As Form

        ' The Try covers the whole sequence, so a failure at any step skips all the remaining
        ' steps, including the label update.
        Try

            ' Same unit table as Auto. Numbers outside 1 to 50 leave ControlMainX as Nothing, and
            ' the Catch shows the error and ends the call.
            Select Case ControlMainNumber
                ' Example: unit 1 again binds SetupInfo1, AxMbaxp1 and ControlMain1. Each method
                ' keeps its own copy of this table, so a change to it has to be made in Auto and
                ' Off as well.
                Case 1
                    SetupInfoX = MainStartup.SetupInfo1
                    MbaxpX = MainStartup.AxMbaxp1
                    ControlMainX = MainStartup.ControlMain1
                    IControlX = IControl1
                Case 2
                    SetupInfoX = MainStartup.SetupInfo2
                    MbaxpX = MainStartup.AxMbaxp2
                    ControlMainX = MainStartup.ControlMain2
                    IControlX = IControl2
                Case 3
                    SetupInfoX = MainStartup.SetupInfo3
                    MbaxpX = MainStartup.AxMbaxp3
                    ControlMainX = MainStartup.ControlMain3
                    IControlX = IControl3
                Case 4
                    SetupInfoX = MainStartup.SetupInfo4
                    MbaxpX = MainStartup.AxMbaxp4
                    ControlMainX = MainStartup.ControlMain4
                    IControlX = IControl4
                Case 5
                    SetupInfoX = MainStartup.SetupInfo5
                    MbaxpX = MainStartup.AxMbaxp5
                    ControlMainX = MainStartup.ControlMain5
                    IControlX = IControl5
                Case 6
                    SetupInfoX = MainStartup.SetupInfo6
                    MbaxpX = MainStartup.AxMbaxp6
                    ControlMainX = MainStartup.ControlMain6
                    IControlX = IControl6
                Case 7
                    SetupInfoX = MainStartup.SetupInfo7
                    MbaxpX = MainStartup.AxMbaxp7
                    ControlMainX = MainStartup.ControlMain7
                    IControlX = IControl7
                Case 8
                    SetupInfoX = MainStartup.SetupInfo8
                    MbaxpX = MainStartup.AxMbaxp8
                    ControlMainX = MainStartup.ControlMain8
                    IControlX = IControl8
                Case 9
                    SetupInfoX = MainStartup.SetupInfo9
                    MbaxpX = MainStartup.AxMbaxp9
                    ControlMainX = MainStartup.ControlMain9
                    IControlX = IControl9
                Case 10
                    SetupInfoX = MainStartup.SetupInfo10
                    MbaxpX = MainStartup.AxMbaxp10
                    ControlMainX = MainStartup.ControlMain10
                    IControlX = IControl10
                Case 11
                    SetupInfoX = MainStartup.SetupInfo11
                    MbaxpX = MainStartup.AxMbaxp11
                    ControlMainX = MainStartup.ControlMain11
                    IControlX = IControl11
                Case 12
                    SetupInfoX = MainStartup.SetupInfo12
                    MbaxpX = MainStartup.AxMbaxp12
                    ControlMainX = MainStartup.ControlMain12
                    IControlX = IControl12
                Case 13
                    SetupInfoX = MainStartup.SetupInfo13
                    MbaxpX = MainStartup.AxMbaxp13
                    ControlMainX = MainStartup.ControlMain13
                    IControlX = IControl13
                Case 14
                    SetupInfoX = MainStartup.SetupInfo14
                    MbaxpX = MainStartup.AxMbaxp14
                    ControlMainX = MainStartup.ControlMain14
                    IControlX = IControl14
                Case 15
                    SetupInfoX = MainStartup.SetupInfo15
                    MbaxpX = MainStartup.AxMbaxp15
                    ControlMainX = MainStartup.ControlMain15
                    IControlX = IControl15
                Case 16
                    SetupInfoX = MainStartup.SetupInfo16
                    MbaxpX = MainStartup.AxMbaxp16
                    ControlMainX = MainStartup.ControlMain16
                    IControlX = IControl16
                Case 17
                    SetupInfoX = MainStartup.SetupInfo17
                    MbaxpX = MainStartup.AxMbaxp17
                    ControlMainX = MainStartup.ControlMain17
                    IControlX = IControl17
                Case 18
                    SetupInfoX = MainStartup.SetupInfo18
                    MbaxpX = MainStartup.AxMbaxp18
                    ControlMainX = MainStartup.ControlMain18
                    IControlX = IControl18
                Case 19
                    SetupInfoX = MainStartup.SetupInfo19
                    MbaxpX = MainStartup.AxMbaxp19
                    ControlMainX = MainStartup.ControlMain19
                    IControlX = IControl19
                Case 20
                    SetupInfoX = MainStartup.SetupInfo20
                    MbaxpX = MainStartup.AxMbaxp20
                    ControlMainX = MainStartup.ControlMain20
                    IControlX = IControl20
                Case 21
                    SetupInfoX = MainStartup.SetupInfo21
                    MbaxpX = MainStartup.AxMbaxp21
                    ControlMainX = MainStartup.ControlMain21
                    IControlX = IControl21
                Case 22
                    SetupInfoX = MainStartup.SetupInfo22
                    MbaxpX = MainStartup.AxMbaxp22
                    ControlMainX = MainStartup.ControlMain22
                    IControlX = IControl22
                Case 23
                    SetupInfoX = MainStartup.SetupInfo23
                    MbaxpX = MainStartup.AxMbaxp23
                    ControlMainX = MainStartup.ControlMain23
                    IControlX = IControl23
                Case 24
                    SetupInfoX = MainStartup.SetupInfo24
                    MbaxpX = MainStartup.AxMbaxp24
                    ControlMainX = MainStartup.ControlMain24
                    IControlX = IControl24
                Case 25
                    SetupInfoX = MainStartup.SetupInfo25
                    MbaxpX = MainStartup.AxMbaxp25
                    ControlMainX = MainStartup.ControlMain25
                    IControlX = IControl25
                Case 26
                    SetupInfoX = MainStartup.SetupInfo26
                    MbaxpX = MainStartup.AxMbaxp26
                    ControlMainX = MainStartup.ControlMain26
                    IControlX = IControl26
                Case 27
                    SetupInfoX = MainStartup.SetupInfo27
                    MbaxpX = MainStartup.AxMbaxp27
                    ControlMainX = MainStartup.ControlMain27
                    IControlX = IControl27
                Case 28
                    SetupInfoX = MainStartup.SetupInfo28
                    MbaxpX = MainStartup.AxMbaxp28
                    ControlMainX = MainStartup.ControlMain28
                    IControlX = IControl28
                Case 29
                    SetupInfoX = MainStartup.SetupInfo29
                    MbaxpX = MainStartup.AxMbaxp29
                    ControlMainX = MainStartup.ControlMain29
                    IControlX = IControl29
                Case 30
                    SetupInfoX = MainStartup.SetupInfo30
                    MbaxpX = MainStartup.AxMbaxp30
                    ControlMainX = MainStartup.ControlMain30
                    IControlX = IControl30
                Case 31
                    SetupInfoX = MainStartup.SetupInfo31
                    MbaxpX = MainStartup.AxMbaxp31
                    ControlMainX = MainStartup.ControlMain31
                    IControlX = IControl31
                Case 32
                    SetupInfoX = MainStartup.SetupInfo32
                    MbaxpX = MainStartup.AxMbaxp32
                    ControlMainX = MainStartup.ControlMain32
                    IControlX = IControl32
                Case 33
                    SetupInfoX = MainStartup.SetupInfo33
                    MbaxpX = MainStartup.AxMbaxp33
                    ControlMainX = MainStartup.ControlMain33
                    IControlX = IControl33
                Case 34
                    SetupInfoX = MainStartup.SetupInfo34
                    MbaxpX = MainStartup.AxMbaxp34
                    ControlMainX = MainStartup.ControlMain34
                    IControlX = IControl34
                Case 35
                    SetupInfoX = MainStartup.SetupInfo35
                    MbaxpX = MainStartup.AxMbaxp35
                    ControlMainX = MainStartup.ControlMain35
                    IControlX = IControl35
                Case 36
                    SetupInfoX = MainStartup.SetupInfo36
                    MbaxpX = MainStartup.AxMbaxp36
                    ControlMainX = MainStartup.ControlMain36
                    IControlX = IControl36
                Case 37
                    SetupInfoX = MainStartup.SetupInfo37
                    MbaxpX = MainStartup.AxMbaxp37
                    ControlMainX = MainStartup.ControlMain37
                    IControlX = IControl37
                Case 38
                    SetupInfoX = MainStartup.SetupInfo38
                    MbaxpX = MainStartup.AxMbaxp38
                    ControlMainX = MainStartup.ControlMain38
                    IControlX = IControl38
                Case 39
                    SetupInfoX = MainStartup.SetupInfo39
                    MbaxpX = MainStartup.AxMbaxp39
                    ControlMainX = MainStartup.ControlMain39
                    IControlX = IControl39
                Case 40
                    SetupInfoX = MainStartup.SetupInfo40
                    MbaxpX = MainStartup.AxMbaxp40
                    ControlMainX = MainStartup.ControlMain40
                    IControlX = IControl40
                Case 41
                    SetupInfoX = MainStartup.SetupInfo41
                    MbaxpX = MainStartup.AxMbaxp41
                    ControlMainX = MainStartup.ControlMain41
                    IControlX = IControl41
                Case 42
                    SetupInfoX = MainStartup.SetupInfo42
                    MbaxpX = MainStartup.AxMbaxp42
                    ControlMainX = MainStartup.ControlMain42
                    IControlX = IControl42
                Case 43
                    SetupInfoX = MainStartup.SetupInfo43
                    MbaxpX = MainStartup.AxMbaxp43
                    ControlMainX = MainStartup.ControlMain43
                    IControlX = IControl43
                Case 44
                    SetupInfoX = MainStartup.SetupInfo44
                    MbaxpX = MainStartup.AxMbaxp44
                    ControlMainX = MainStartup.ControlMain44
                    IControlX = IControl44
                Case 45
                    SetupInfoX = MainStartup.SetupInfo45
                    MbaxpX = MainStartup.AxMbaxp45
                    ControlMainX = MainStartup.ControlMain45
                    IControlX = IControl45
                Case 46
                    SetupInfoX = MainStartup.SetupInfo46
                    MbaxpX = MainStartup.AxMbaxp46
                    ControlMainX = MainStartup.ControlMain46
                    IControlX = IControl46
                Case 47
                    SetupInfoX = MainStartup.SetupInfo47
                    MbaxpX = MainStartup.AxMbaxp47
                    ControlMainX = MainStartup.ControlMain47
                    IControlX = IControl47
                Case 48
                    SetupInfoX = MainStartup.SetupInfo48
                    MbaxpX = MainStartup.AxMbaxp48
                    ControlMainX = MainStartup.ControlMain48
                    IControlX = IControl48
                Case 49
                    SetupInfoX = MainStartup.SetupInfo49
                    MbaxpX = MainStartup.AxMbaxp49
                    ControlMainX = MainStartup.ControlMain49
                    IControlX = IControl49
                ' Case 50 ends the table, so these fifty cases are the only units this method can
                ' address.
                Case 50
                    SetupInfoX = MainStartup.SetupInfo50
                    MbaxpX = MainStartup.AxMbaxp50
                    ControlMainX = MainStartup.ControlMain50
                    IControlX = IControl50
            End Select

            ' Loop numbers 1 to 4 select the form's numbered mode fields. The write goes to the
            ' ModeAddr field of that number, and the confirmation is read from the matching
            ' ModeActiveAddr field.
            Select Case ControlLoopNumber
                Case 1
                    ModeAddr = ControlMainX.Mode1Addr
                    ModeActiveAddr = ControlMainX.Mode1ActiveAddr
                Case 2
                    ModeAddr = ControlMainX.Mode2Addr
                    ModeActiveAddr = ControlMainX.Mode2ActiveAddr
                Case 3
                    ModeAddr = ControlMainX.Mode3Addr
                    ModeActiveAddr = ControlMainX.Mode3ActiveAddr
                Case 4
                    ModeAddr = ControlMainX.Mode4Addr
                    ModeActiveAddr = ControlMainX.Mode4ActiveAddr
            End Select

            ' Same write target as Auto: NetworkAddr from the unit's SetupInfo, register ModeAddr
            ' plus RuiOffset, transaction 0.
            MbaxpX.PresetSingleRegister(0, SetupInfoX.NetworkAddr, ModeAddr + SetupInfoX.RuiOffset, MainStartup.UpdateRate0)
            ' 54 is the code this method sends, and the readback below labels the same value
            ' Manual.
            MbaxpX.Register(0, 0) = 54
            ' Triggers the write once. Nothing checks the result until the busy wait ends.
            MbaxpX.UpdateOnce(0)

            ' Poll counter for the write, which bounds the wait by count as in Auto.
            Dim i As Integer = 0
            ' Exits when the control is no longer busy, when the count reaches TimeoutCount, or
            ' when CommError is True. A True flag left by an earlier call skips the wait entirely.
            While MbaxpX.IsBusy(0) And (i < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                i = i + 1
                ' The message appears once per timed-out wait, because the same pass sets
                ' CommError and that fails the loop condition on the next check.
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("61-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMainX.CommError = True
                End If
            End While

            ' Clears CommError for any wait that stopped below the limit. Example: with
            ' TimeoutCount 200, a reply after 12 polls leaves i at 12 and the flag False, while a
            ' wait that runs to 200 leaves the flag True.
            If i < MainStartup.TimeoutCount Then
                ControlMainX.CommError = False
            End If

            ' Any nonzero GetResult ends the method without a readback, and the label keeps its
            ' previous text.
            If MbaxpX.GetResult(0) = 0 Then
                ' Reuses transaction 0 for a one-register read of ModeActiveAddr plus RuiOffset.
                ' The write definition is no longer needed here, because its result has already
                ' been checked.
                MbaxpX.ReadHoldingRegisters(0, SetupInfoX.NetworkAddr, ModeActiveAddr + SetupInfoX.RuiOffset, 1, MainStartup.UpdateRate0)
                MbaxpX.UpdateOnce(0)
                ' Read wait counter, kept apart from i so that the count used by the write wait
                ' does not shorten the read's allowance.
                Dim ii As Integer = 0
                While MbaxpX.IsBusy(0) And (ii < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                    ii = ii + 1
                    ' A read that hits the limit shows its own numbered message and sets
                    ' CommError, which stays True after this method returns unless a later wait
                    ' clears it.
                    If ii = MainStartup.TimeoutCount Then
                        MessageBox.Show("62-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMainX.CommError = True
                    End If
                End While

                ' A read that finishes below the limit clears CommError, so one slow exchange does
                ' not leave the flag set for the next call.
                If ii < MainStartup.TimeoutCount Then
                    ControlMainX.CommError = False
                End If

                ' Decodes the value read from the mode-active register. Only case 54, the one
                ' matching this request, changes the chart.
                Select Case MbaxpX.Register(0, 0)
                    Case 10
                        Control1.Cmode1Label.Text = "Auto"
                    Case 54
                        Control1.Cmode1Label.Text = "Manual"
                        ' Moves the setpoint series to the secondary Y axis, as Auto and Off do on
                        ' their own confirmations.
                        ControlMainX.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        ' Sets the secondary Y axis to Auto enabled, so the chart shows it when a
                        ' series is plotted on it. Auto and Off do not set this property directly.
                        ControlMainX.Chart1.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                        ' Shows the form's RAutoScaleLbl; nothing in this class hides it again.
                        ControlMainX.RAutoScaleLbl.Visible = True
                    Case 62
                        Control1.Cmode1Label.Text = "Off"
                    ' Any code other than 10, 54 or 62 shows Error, and the chart is not touched
                    ' in that case.
                    Case Else
                        Control1.Cmode1Label.Text = "Error"
                End Select

            End If

        Catch ex As Exception
            ' The message names the mode so the user can tell which request failed. CommError is
            ' left as the last completed wait set it.
            MessageBox.Show("Manual mode could not be set: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Requests Off by writing 62 and reading the mode-active register back, with the same order
    ''' and waits as Auto and Manual. On a confirmed Off it applies the same chart change as Auto:
    ''' it moves the setpoint series to the secondary axis and calls Check.RightAxis.
    ''' </summary>
    Public Shared Sub Off(ControlMainNumber As Integer, ControlLoopNumber As Integer)

        ' Locals as in the other two methods. ControlMainX is the form whose CommError flag and
        ' chart this call reads and changes.
        Dim MbaxpX As New AxMBAXPLib.AxMbaxp, ControlMainX As Main1, SetupInfoX As SetupInfo, ModeAddr As Integer = 0, ModeActiveAddr As Integer = 0, IControlX As Form

        ' Everything from unit selection to the chart update runs inside this Try, and any
        ' exception ends in the Catch with the Off message.
        Try

            ' Third copy of the unit table. Outside 1 to 50 the variables keep the values from the
            ' declaration line, and a later member access on the unset form ends in the Catch.
            Select Case ControlMainNumber
                ' Example: unit 1 binds the same trio as in Auto and Manual, so all three methods
                ' act on the AxMbaxp1 control and the ControlMain1 form for that unit.
                Case 1
                    SetupInfoX = MainStartup.SetupInfo1
                    MbaxpX = MainStartup.AxMbaxp1
                    ControlMainX = MainStartup.ControlMain1
                    IControlX = IControl1
                Case 2
                    SetupInfoX = MainStartup.SetupInfo2
                    MbaxpX = MainStartup.AxMbaxp2
                    ControlMainX = MainStartup.ControlMain2
                    IControlX = IControl2
                Case 3
                    SetupInfoX = MainStartup.SetupInfo3
                    MbaxpX = MainStartup.AxMbaxp3
                    ControlMainX = MainStartup.ControlMain3
                    IControlX = IControl3
                Case 4
                    SetupInfoX = MainStartup.SetupInfo4
                    MbaxpX = MainStartup.AxMbaxp4
                    ControlMainX = MainStartup.ControlMain4
                    IControlX = IControl4
                Case 5
                    SetupInfoX = MainStartup.SetupInfo5
                    MbaxpX = MainStartup.AxMbaxp5
                    ControlMainX = MainStartup.ControlMain5
                    IControlX = IControl5
                Case 6
                    SetupInfoX = MainStartup.SetupInfo6
                    MbaxpX = MainStartup.AxMbaxp6
                    ControlMainX = MainStartup.ControlMain6
                    IControlX = IControl6
                Case 7
                    SetupInfoX = MainStartup.SetupInfo7
                    MbaxpX = MainStartup.AxMbaxp7
                    ControlMainX = MainStartup.ControlMain7
                    IControlX = IControl7
                Case 8
                    SetupInfoX = MainStartup.SetupInfo8
                    MbaxpX = MainStartup.AxMbaxp8
                    ControlMainX = MainStartup.ControlMain8
                    IControlX = IControl8
                Case 9
                    SetupInfoX = MainStartup.SetupInfo9
                    MbaxpX = MainStartup.AxMbaxp9
                    ControlMainX = MainStartup.ControlMain9
                    IControlX = IControl9
                Case 10
                    SetupInfoX = MainStartup.SetupInfo10
                    MbaxpX = MainStartup.AxMbaxp10
                    ControlMainX = MainStartup.ControlMain10
                    IControlX = IControl10
                Case 11
                    SetupInfoX = MainStartup.SetupInfo11
                    MbaxpX = MainStartup.AxMbaxp11
                    ControlMainX = MainStartup.ControlMain11
                    IControlX = IControl11
                Case 12
                    SetupInfoX = MainStartup.SetupInfo12
                    MbaxpX = MainStartup.AxMbaxp12
                    ControlMainX = MainStartup.ControlMain12
                    IControlX = IControl12
                Case 13
                    SetupInfoX = MainStartup.SetupInfo13
                    MbaxpX = MainStartup.AxMbaxp13
                    ControlMainX = MainStartup.ControlMain13
                    IControlX = IControl13
                Case 14
                    SetupInfoX = MainStartup.SetupInfo14
                    MbaxpX = MainStartup.AxMbaxp14
                    ControlMainX = MainStartup.ControlMain14
                    IControlX = IControl14
                Case 15
                    SetupInfoX = MainStartup.SetupInfo15
                    MbaxpX = MainStartup.AxMbaxp15
                    ControlMainX = MainStartup.ControlMain15
                    IControlX = IControl15
                Case 16
                    SetupInfoX = MainStartup.SetupInfo16
                    MbaxpX = MainStartup.AxMbaxp16
                    ControlMainX = MainStartup.ControlMain16
                    IControlX = IControl16
                Case 17
                    SetupInfoX = MainStartup.SetupInfo17
                    MbaxpX = MainStartup.AxMbaxp17
                    ControlMainX = MainStartup.ControlMain17
                    IControlX = IControl17
                Case 18
                    SetupInfoX = MainStartup.SetupInfo18
                    MbaxpX = MainStartup.AxMbaxp18
                    ControlMainX = MainStartup.ControlMain18
                    IControlX = IControl18
                Case 19
                    SetupInfoX = MainStartup.SetupInfo19
                    MbaxpX = MainStartup.AxMbaxp19
                    ControlMainX = MainStartup.ControlMain19
                    IControlX = IControl19
                Case 20
                    SetupInfoX = MainStartup.SetupInfo20
                    MbaxpX = MainStartup.AxMbaxp20
                    ControlMainX = MainStartup.ControlMain20
                    IControlX = IControl20
                Case 21
                    SetupInfoX = MainStartup.SetupInfo21
                    MbaxpX = MainStartup.AxMbaxp21
                    ControlMainX = MainStartup.ControlMain21
                    IControlX = IControl21
                Case 22
                    SetupInfoX = MainStartup.SetupInfo22
                    MbaxpX = MainStartup.AxMbaxp22
                    ControlMainX = MainStartup.ControlMain22
                    IControlX = IControl22
                Case 23
                    SetupInfoX = MainStartup.SetupInfo23
                    MbaxpX = MainStartup.AxMbaxp23
                    ControlMainX = MainStartup.ControlMain23
                    IControlX = IControl23
                Case 24
                    SetupInfoX = MainStartup.SetupInfo24
                    MbaxpX = MainStartup.AxMbaxp24
                    ControlMainX = MainStartup.ControlMain24
                    IControlX = IControl24
                Case 25
                    SetupInfoX = MainStartup.SetupInfo25
                    MbaxpX = MainStartup.AxMbaxp25
                    ControlMainX = MainStartup.ControlMain25
                    IControlX = IControl25
                Case 26
                    SetupInfoX = MainStartup.SetupInfo26
                    MbaxpX = MainStartup.AxMbaxp26
                    ControlMainX = MainStartup.ControlMain26
                    IControlX = IControl26
                Case 27
                    SetupInfoX = MainStartup.SetupInfo27
                    MbaxpX = MainStartup.AxMbaxp27
                    ControlMainX = MainStartup.ControlMain27
                    IControlX = IControl27
                Case 28
                    SetupInfoX = MainStartup.SetupInfo28
                    MbaxpX = MainStartup.AxMbaxp28
                    ControlMainX = MainStartup.ControlMain28
                    IControlX = IControl28
                Case 29
                    SetupInfoX = MainStartup.SetupInfo29
                    MbaxpX = MainStartup.AxMbaxp29
                    ControlMainX = MainStartup.ControlMain29
                    IControlX = IControl29
                Case 30
                    SetupInfoX = MainStartup.SetupInfo30
                    MbaxpX = MainStartup.AxMbaxp30
                    ControlMainX = MainStartup.ControlMain30
                    IControlX = IControl30
                Case 31
                    SetupInfoX = MainStartup.SetupInfo31
                    MbaxpX = MainStartup.AxMbaxp31
                    ControlMainX = MainStartup.ControlMain31
                    IControlX = IControl31
                Case 32
                    SetupInfoX = MainStartup.SetupInfo32
                    MbaxpX = MainStartup.AxMbaxp32
                    ControlMainX = MainStartup.ControlMain32
                    IControlX = IControl32
                Case 33
                    SetupInfoX = MainStartup.SetupInfo33
                    MbaxpX = MainStartup.AxMbaxp33
                    ControlMainX = MainStartup.ControlMain33
                    IControlX = IControl33
                Case 34
                    SetupInfoX = MainStartup.SetupInfo34
                    MbaxpX = MainStartup.AxMbaxp34
                    ControlMainX = MainStartup.ControlMain34
                    IControlX = IControl34
                Case 35
                    SetupInfoX = MainStartup.SetupInfo35
                    MbaxpX = MainStartup.AxMbaxp35
                    ControlMainX = MainStartup.ControlMain35
                    IControlX = IControl35
                Case 36
                    SetupInfoX = MainStartup.SetupInfo36
                    MbaxpX = MainStartup.AxMbaxp36
                    ControlMainX = MainStartup.ControlMain36
                    IControlX = IControl36
                Case 37
                    SetupInfoX = MainStartup.SetupInfo37
                    MbaxpX = MainStartup.AxMbaxp37
                    ControlMainX = MainStartup.ControlMain37
                    IControlX = IControl37
                Case 38
                    SetupInfoX = MainStartup.SetupInfo38
                    MbaxpX = MainStartup.AxMbaxp38
                    ControlMainX = MainStartup.ControlMain38
                    IControlX = IControl38
                Case 39
                    SetupInfoX = MainStartup.SetupInfo39
                    MbaxpX = MainStartup.AxMbaxp39
                    ControlMainX = MainStartup.ControlMain39
                    IControlX = IControl39
                Case 40
                    SetupInfoX = MainStartup.SetupInfo40
                    MbaxpX = MainStartup.AxMbaxp40
                    ControlMainX = MainStartup.ControlMain40
                    IControlX = IControl40
                Case 41
                    SetupInfoX = MainStartup.SetupInfo41
                    MbaxpX = MainStartup.AxMbaxp41
                    ControlMainX = MainStartup.ControlMain41
                    IControlX = IControl41
                Case 42
                    SetupInfoX = MainStartup.SetupInfo42
                    MbaxpX = MainStartup.AxMbaxp42
                    ControlMainX = MainStartup.ControlMain42
                    IControlX = IControl42
                Case 43
                    SetupInfoX = MainStartup.SetupInfo43
                    MbaxpX = MainStartup.AxMbaxp43
                    ControlMainX = MainStartup.ControlMain43
                    IControlX = IControl43
                Case 44
                    SetupInfoX = MainStartup.SetupInfo44
                    MbaxpX = MainStartup.AxMbaxp44
                    ControlMainX = MainStartup.ControlMain44
                    IControlX = IControl44
                Case 45
                    SetupInfoX = MainStartup.SetupInfo45
                    MbaxpX = MainStartup.AxMbaxp45
                    ControlMainX = MainStartup.ControlMain45
                    IControlX = IControl45
                Case 46
                    SetupInfoX = MainStartup.SetupInfo46
                    MbaxpX = MainStartup.AxMbaxp46
                    ControlMainX = MainStartup.ControlMain46
                    IControlX = IControl46
                Case 47
                    SetupInfoX = MainStartup.SetupInfo47
                    MbaxpX = MainStartup.AxMbaxp47
                    ControlMainX = MainStartup.ControlMain47
                    IControlX = IControl47
                Case 48
                    SetupInfoX = MainStartup.SetupInfo48
                    MbaxpX = MainStartup.AxMbaxp48
                    ControlMainX = MainStartup.ControlMain48
                    IControlX = IControl48
                Case 49
                    SetupInfoX = MainStartup.SetupInfo49
                    MbaxpX = MainStartup.AxMbaxp49
                    ControlMainX = MainStartup.ControlMain49
                    IControlX = IControl49
                Case 50
                    SetupInfoX = MainStartup.SetupInfo50
                    MbaxpX = MainStartup.AxMbaxp50
                    ControlMainX = MainStartup.ControlMain50
                    IControlX = IControl50
            End Select

            ' Example: loop 4 takes Mode4Addr and Mode4ActiveAddr, while loop 5 matches no case
            ' and leaves both addresses at 0.
            Select Case ControlLoopNumber
                Case 1
                    ModeAddr = ControlMainX.Mode1Addr
                    ModeActiveAddr = ControlMainX.Mode1ActiveAddr
                Case 2
                    ModeAddr = ControlMainX.Mode2Addr
                    ModeActiveAddr = ControlMainX.Mode2ActiveAddr
                Case 3
                    ModeAddr = ControlMainX.Mode3Addr
                    ModeActiveAddr = ControlMainX.Mode3ActiveAddr
                Case 4
                    ModeAddr = ControlMainX.Mode4Addr
                    ModeActiveAddr = ControlMainX.Mode4ActiveAddr
            End Select

            ' Defines the Off write on transaction 0 at ModeAddr plus RuiOffset. Example: with
            ' ModeAddr 0 from an unmatched loop number and RuiOffset 40, the write targets
            ' register 40.
            MbaxpX.PresetSingleRegister(0, SetupInfoX.NetworkAddr, ModeAddr + SetupInfoX.RuiOffset, MainStartup.UpdateRate0)
            ' 62 is the Off code, and the readback below maps the same value to the Off label.
            MbaxpX.Register(0, 0) = 62
            ' Triggers the write. The result is checked only after the busy wait below.
            MbaxpX.UpdateOnce(0)

            ' Write wait counter, starting from 0 on every call.
            Dim i As Integer = 0
            ' Stops when the control is not busy, when the count reaches TimeoutCount, or when
            ' CommError is set. Because And does not short-circuit, each pass still calls IsBusy
            ' and reads CommError.
            While MbaxpX.IsBusy(0) And (i < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                i = i + 1
                If i = MainStartup.TimeoutCount Then
                    ' Shown once when the write wait reaches TimeoutCount. Setting CommError on
                    ' the same pass ends the loop with i equal to the limit.
                    MessageBox.Show("59-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMainX.CommError = True
                End If
            End While

            ' Clears CommError after a wait that ended below the limit. Example: with TimeoutCount
            ' 300 and a control that is never busy, the loop is skipped, i stays 0 and CommError
            ' becomes False.
            If i < MainStartup.TimeoutCount Then
                ControlMainX.CommError = False
            End If

            ' The readback happens only on a zero GetResult for the write; otherwise the label and
            ' chart keep their state.
            If MbaxpX.GetResult(0) = 0 Then
                ' Asks the same unit, on the same transaction, for a single register from
                ' ModeActiveAddr plus RuiOffset. Register 0 of the transaction is the one decoded
                ' below.
                MbaxpX.ReadHoldingRegisters(0, SetupInfoX.NetworkAddr, ModeActiveAddr + SetupInfoX.RuiOffset, 1, MainStartup.UpdateRate0)
                MbaxpX.UpdateOnce(0)
                ' Read wait counter, separate from i so the read gets a full TimeoutCount of
                ' polls.
                Dim ii As Integer = 0
                While MbaxpX.IsBusy(0) And (ii < MainStartup.TimeoutCount) And (ControlMainX.CommError = False)
                    ii = ii + 1
                    If ii = MainStartup.TimeoutCount Then
                        ' A read timeout shows its own numbered message and sets CommError. The
                        ' label is still set from register 0 afterwards, because the decode below
                        ' is not gated on the wait.
                        MessageBox.Show("60-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMainX.CommError = True
                    End If
                End While

                ' Clears CommError when the read finished before the limit.
                If ii < MainStartup.TimeoutCount Then
                    ControlMainX.CommError = False
                End If

                ' Decodes the mode the device reports. Only case 62, the one matching this
                ' request, changes the chart.
                Select Case MbaxpX.Register(0, 0)
                    Case 10
                        Control1.Cmode1Label.Text = "Auto"
                    Case 54
                        Control1.Cmode1Label.Text = "Manual"
                    Case 62
                        Control1.Cmode1Label.Text = "Off"
                        ' On a confirmed Off, the setpoint series moves to the secondary Y axis
                        ' before Check.RightAxis is called with the unit's SetupInfo and form, the
                        ' same order Auto uses.
                        ControlMainX.Chart1.Series("PID 1 Setpoint").YAxisType = DataVisualization.Charting.AxisType.Secondary
                        Check.RightAxis(SetupInfoX, ControlMainX)
                    ' Values other than 10, 54 and 62 show Error and leave the chart alone.
                    Case Else
                        Control1.Cmode1Label.Text = "Error"
                End Select

            End If

        Catch ex As Exception
            ' Reports any exception with the Off prefix. A write, label text or chart change made
            ' before the exception stays as it is.
            MessageBox.Show("Off mode could not be set: " & ex.Message)
        End Try

    End Sub

End Class
