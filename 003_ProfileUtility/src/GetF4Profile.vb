' Reads temperature-controller profile programs over Modbus through the AxMbaxp control and turns
' them into chart points on Profile1.Chart1 and rows in the profile editor. F4Data, F4TData and
' PMData each handle one step per call, for three different register layouts. The caller keeps
' invoking them while the matching ControlMain graph flag and FillArrayFlag stay set; each call
' advances ControlMain.ProfileStepNumber and, for F4TData and PMData, the per-step register
' addresses held on ControlMain. The call that reads the End step, or the last allowed row,
' records ProfileEndCount, redraws the chart from the accumulated step arrays, highlights the step
' named in ControlMain.StepNumber and clears its graph flag. FromF4 instead reads a whole profile
' in one loop into ProfileEditor.TempProfile, caches it in the matching ControlMain.ProfileTable,
' and reuses that cache when it already has rows.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class GetF4Profile
    ''' <summary>
    ''' Handles one step of the current profile per call, using the fixed register map from 4000
    ''' upward and step-type codes 0 to 5 read from register 4003. While FillArrayFlag is set, the
    ''' call reads the type-specific registers and builds the multi-line step label. It then reads
    ''' or carries forward two temperatures and writes the step number to register 4001 so the
    ''' controller exposes the next step. Once FillArrayFlag is clear, calls only refresh the
    ''' temperatures of the current row. The chart is rebuilt on the call that first records the
    ''' end.
    ''' </summary>
    Public Shared Sub F4Data(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal Profile1 As Profile1, ByVal ProfileEditor As ProfileEditor)
        Try
            '=========================================================================================================================
            'This routine reads the profile program F4 from the controllers and displays it on the graphical display of the selected program.
            '=========================================================================================================================
            'Variables
            Dim StepTypeAddr As Short = 3 'ProfileStepTypeAddr
            ' These constants are column indexes into the second dimension of
            ' ControlMain.F4StepsAll, not register addresses. StepTypeAddr (3) is the label
            ' column, and the chart uses it as each point's X value. What a column really holds is
            ' fixed by the assignments further down, not by its name; for example, columns 30 to
            ' 37 receive the event-output texts. Columns 44 and 45 receive the two temperatures
            ' that the chart plots.
            Dim Target1SPArrayCol As Short = 9 'Target1SPArrayCol
            Dim Target2SPArrayCol As Short = 10
            Dim RateArrayCol As Short = 11
            Dim Event1Col As Integer = 21
            Dim WaitVar1Col As Integer = 23
            Dim WaitVar2Col As Integer = 25
            Dim WaitVar3Col As Integer = 27
            Dim WaitVar4Col As Integer = 28
            Dim JumpStepCol As Integer = 30
            Dim JumpCountCol As Integer = 31
            Dim JumpProfileCol As Integer = 32
            Dim EndStepTypeCol As Integer = 33
            Dim EndStepSP1Col As Integer = 34
            Dim EndStepSP2Col As Integer = 35
            Dim AutoStartCol As Integer = 36
            Dim AutoStartMonthCol As Integer = 37
            Dim AutoStartDayCol As Integer = 39
            Dim AutoStartYearCol As Integer = 40
            Dim AutoStartHrCol As Integer = 41
            Dim AutoStartMinCol As Integer = 42
            Dim AutoStartSecCol As Integer = 43
            ' RateC is a Double but is used as an array index. Visual Basic converts it to the
            ' integer index 43 when F4StepsAll(ProfileStep, RateC) is evaluated, so the ramp-rate
            ' text lives in column 43.
            Dim RateC As Double = 43
            Dim Temp1Col As Integer = 44
            Dim Temp2Col As Integer = 45
            Dim Temp3Col As Integer = 46
            ' Columns 48 and 49 receive the two registers read from 4048 in the block marked Read
            ' Autostart. Columns 50 to 52 receive the jump profile, jump step and jump count read
            ' from 4050 to 4052 for jump steps.
            Dim JumpStep1Col As Integer = 48
            Dim JumpCount1Col As Integer = 49
            Dim JumpProfile1Col As Integer = 50
            Dim F4Step As Integer = 51
            Dim F4Count As Integer = 52
            Dim ReadControllerResults As Short = 0
            Dim SlaveAddress As Integer
            Dim F4StringRes As String
            Dim Target1SPF4StringRes As String
            Dim Target1SP2F4StringRes As String
            Dim RateF4StringRes As String
            Dim TempIBX1 As String
            Dim TempIBX2 As String
            Dim TotalData As String = ""
            Dim TempCnt As Integer = 0
            Dim Rate1Temp As Decimal
            Dim TimeoutCtr As Integer
            Dim StepNumber As Integer
            Dim EndStepNumber As Integer
            Dim JumpProfileName As String = ""


            ' Reads one register at 4000 in slot 0, the same first argument that Register(0, n)
            ' uses to read results back. FromF4 writes the selected profile number into this
            ' register, so the value read here is the profile number the controller currently
            ' holds.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4000, 1, MainStartup.UpdateRate0)

            ' UpdateOnce(0) sends the request configured on the line above. In this file, every
            ' ReadHoldingRegisters or PresetSingleRegister call is followed by UpdateOnce before
            ' anything is read back through Register or Float.
            ComPort.UpdateOnce(0)
            ' ReadControllerResults is copied from the reply only when WaitFor.F4CommOK reports
            ' success; otherwise it keeps its initial 0.
            If WaitFor.F4CommOK(ComPort) = True Then
                ReadControllerResults = ComPort.Register(0, 0)
            End If
            ReadControllerResults = ReadControllerResults
            ' SlaveAddress is the Modbus unit address from SetupInfo and is passed to all the step
            ' reads below.
            SlaveAddress = SetupInfoTemp.NetworkAddr
            '    ======================================================================================================================================================
            'Read the different register values that are to be displayed on the charts.
            Dim ProfileStep As Short


            '------------------------------------------------------------------------------------------------------------------------
            '   Loop to get Profile Data
            '------------------------------------------------------------------------------------------------------------------------
            If ControlMain.ShowGraphFlag = True Then
                ' ProfileStepNumber counts from 1 in this method, so step 1 fills row 0 of
                ' F4StepsAll. F4TData and PMData use the same field as a 0-based row instead, so
                ' the value a caller sets before the first call differs between them.
                ProfileStep = ControlMain.ProfileStepNumber - 1

                ' FillArrayFlag true means the step definitions are still being read. When the End
                ' step or the 50th row clears it, later calls take the Else branch and only
                ' refresh the two temperature columns of row ProfileStep.
                If ControlMain.FillArrayFlag = True Then
                    '------------------------------------------------------------------------------------------------------------------------
                    '--------------   Get Profile Step   -------------
                    '------------------------------------------------------------------------------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 4003, 1, MainStartup.UpdateRate0)
                    ' Register 4003 holds the type of the step that register 4001 currently
                    ' selects. The previous call of this method wrote that step number, and FromF4
                    ' uses the same sequence: write the number to 4001, then read the type from
                    ' 4003.
                    ComPort.UpdateOnce(0)
                    '-------   Wait for Controller to return data to app   --------------
                    TimeoutCtr = 0
                    ' This busy-wait counts loop passes while the port is busy, and it does not
                    ' run at all if CommError is already set. On reaching MainStartup.TimeoutCount
                    ' it shows the numbered error once and sets CommError, which also ends the
                    ' loop. Nothing in the loop sleeps, so the timeout is a number of passes, not
                    ' a time span.
                    While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCtr = TimeoutCtr + 1
                        If TimeoutCtr = MainStartup.TimeoutCount Then
                            MessageBox.Show("16-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' A wait that finishes early clears CommError. Because TimeoutCtr starts at 0,
                    ' a CommError already set on entry skips the loop and is cleared here too. So
                    ' one failed exchange does not stop the next call from trying again.
                    If TimeoutCtr < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    'Read F4 Step Type
                    F4StringRes = ""
                    ' The type is turned into text with format "0" so the Select Case below
                    ' matches on the strings "0" to "5". For example, register value 3 becomes "3"
                    ' and is handled as a soak step. Any other value, including a large or
                    ' negative code, falls to Case Else and is treated as an unused step.
                    F4StringRes = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""

                    '---------------------------------------------------------------
                    'EXAMINE STEP TYP THEN READ APPROPRIATE DATA FOR THAT STEP TYPE
                    '---------------------------------------------------------------

                    Select Case F4StringRes
                        ' Type 0 (autostart) reads nothing at this stage. Its date or weekday
                        ' settings come later from registers 4004 to 4011, once the label built
                        ' below contains "Autostart".
                        Case "0"

                        ' Type 1 (ramp time) reads registers 4009 to 4011, the hours, minutes and
                        ' seconds that FromF4 stores from the same addresses. They go into columns
                        ' 9, 10 and 11 and are joined with colons in the label. The wait-condition
                        ' registers follow.
                        Case "1"
                            '---------------------------------------------------------------
                            ' Read Ramp Time Step
                            '---------------------------------------------------------------
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Ramp Time   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4009, 3, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If

                            ' The copy happens after F4CommOK returns, whatever it reports. Format
                            ' "00" pads to two digits, so hours 1, minutes 5 and seconds 0 become
                            ' "01", "05" and "00", which the label shows as 01:05:00. Values of
                            ' three or more digits are kept in full.
                            ControlMain.F4StepsAll(ProfileStep, Target1SPArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                            ControlMain.F4StepsAll(ProfileStep, Target2SPArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 1)) + ""
                            ControlMain.F4StepsAll(ProfileStep, RateArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Wait Data   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4013, 4, MainStartup.UpdateRate0)
                            ' Registers 4013 to 4016 are the four wait conditions. Each is 0 for
                            ' none, 1 for waiting on the digital input being off, or 2 for it
                            ' being on, which is how the label code below and FromF4 both decode
                            ' them.
                            ComPort.UpdateOnce(0)
                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ' The wait values go into columns 21, 23, 25 and 27. The label code
                            ' reads them back under the names Event1Col and WaitVar1Col to
                            ' WaitVar3Col, pairing them with digital inputs 1 to 4.
                            ControlMain.F4StepsAll(ProfileStep, Event1Col) = CStr((ComPort.Register(0, 0)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar1Col) = CStr((ComPort.Register(0, 1)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar2Col) = CStr((ComPort.Register(0, 2)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar3Col) = CStr((ComPort.Register(0, 3)))

                        ' Type 2 (ramp rate) reads a rate instead of a time. Register 4043 holds
                        ' it in tenths, and FromF4 decodes the same register into Rate1.
                        Case "2"
                            '---------------------------------------------------------------
                            ' Read Ramp Rate
                            '---------------------------------------------------------------
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Rate Temp   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4043, 1, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)

                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If


                            ' The register is made a Decimal before dividing so the tenths are
                            ' kept exactly. For example, 125 / 10 gives 12.5 and is formatted
                            ' "0.0" as "12.5"; a register value of 5 gives "0.5".
                            Rate1Temp = New Decimal(ComPort.Register(0, 0))

                            Rate1Temp = (Rate1Temp / 10)

                            ' The formatted rate is stored in column 43 (RateC), where the Ramp
                            ' Rate label reads it.
                            ControlMain.F4StepsAll(ProfileStep, RateC) = "" + String.Format("{0:0.0}", Rate1Temp) + ""
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Wait Data   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4013, 4, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ' These are the same four wait registers and the same columns as in
                            ' the ramp-time case, so one set of label checks serves types 1, 2 and
                            ' 3.
                            ControlMain.F4StepsAll(ProfileStep, Event1Col) = CStr((ComPort.Register(0, 0)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar1Col) = CStr((ComPort.Register(0, 1)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar2Col) = CStr((ComPort.Register(0, 2)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar3Col) = CStr((ComPort.Register(0, 3)))
                        ' Type 3 (soak) reads exactly the same time and wait registers as type 1.
                        ' Only the label word differs, and that word makes the step reuse the
                        ' previous temperatures further down.
                        Case "3"
                            '---------------------------------------------------------------
                            ' Read Soak Step
                            '---------------------------------------------------------------
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Soak Time   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4009, 3, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ControlMain.F4StepsAll(ProfileStep, Target1SPArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                            ControlMain.F4StepsAll(ProfileStep, Target2SPArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 1)) + ""
                            ControlMain.F4StepsAll(ProfileStep, RateArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Wait Data   -------------
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4013, 4, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ControlMain.F4StepsAll(ProfileStep, Event1Col) = CStr((ComPort.Register(0, 0)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar1Col) = CStr((ComPort.Register(0, 1)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar2Col) = CStr((ComPort.Register(0, 2)))
                            ControlMain.F4StepsAll(ProfileStep, WaitVar3Col) = CStr((ComPort.Register(0, 3)))

                        ' Type 4 (jump) reads register 4050 (target profile), 4051 (target step)
                        ' and 4052 (repeat count). These are the JumpProfile, JumpStep and
                        ' JumpCount fields that FromF4 fills from the same block.
                        Case "4"
                            '---------------------------------------------------------------
                            ' Read Jump Step
                            '---------------------------------------------------------------
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   Get Jump Info
                            '------------------------------------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4050, 3, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)
                            '-------   Wait for Controller to return data to app   --------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If

                            ' The values go into columns 50, 51 and 52 as two-digit text, so a
                            ' jump to step 3 shows as "to Step 03" in the label.
                            ControlMain.F4StepsAll(ProfileStep, JumpProfile1Col) = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                            ControlMain.F4StepsAll(ProfileStep, F4Step) = "" + String.Format("{0:00}", ComPort.Register(0, 1)) + ""
                            ControlMain.F4StepsAll(ProfileStep, F4Count) = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                        ' Type 5 (End) reads nothing here. The "End" word placed in its label is
                        ' what later records ProfileEndCount and stops the definition reads.
                        Case "5"
                            '------------------------------------------------------------------------------------------------------------------------
                            '--------------   End Step   -------------
                            '------------------------------------------------------------------------------------------------------------------------

                        Case Else
                            '---------------------------------------------------------------
                            ' Must Be Unused Step
                            '---------------------------------------------------------------
                            ControlMain.ShowGraphFlag = False
                            ' Any other code means an unused step, which is treated as an empty
                            ' profile. ShowGraphFlag is cleared first, so the label, autostart,
                            ' temperature and chart code below is skipped. The chart title is
                            ' removed, the init label is shown and the editor's step list is
                            ' emptied.
                            Profile1.Chart1.Titles.Clear()
                            Profile1.InitLbl.Visible = True
                            ProfileEditor.StepLstBx.Items.Clear()

                            ' The selected editor entry is reset to a default name built from its
                            ' position plus one; for example, index 2 becomes "3:PROFILE3". A
                            ' SelectedIndex of -1 means nothing is selected, and renaming is
                            ' skipped.
                            If ProfileEditor.ProfileLstBx.SelectedIndex <> (-1) Then
                                ProfileEditor.ProfileLstBx.Items(ProfileEditor.ProfileLstBx.SelectedIndex) = (ProfileEditor.ProfileLstBx.SelectedIndex + 1).ToString & ":PROFILE" & (ProfileEditor.ProfileLstBx.SelectedIndex + 1).ToString
                            End If

                            ' Polling is resumed before the message box. This call will not reach
                            ' the chart block that otherwise resets PauseSerialComPort.
                            MainStartup.PauseSerialComPort = False
                            MessageBox.Show("Profile is empty, please select another Profile in the list")
                    End Select


                    ' This block is skipped when Case Else above cleared ShowGraphFlag, so an
                    ' unused step never gets a label, temperatures or a step-number write.
                    If ControlMain.ShowGraphFlag = True Then
                        ' The three time columns are read back as text. Only the Ramp Time and
                        ' Soak labels use them; for other types they may hold whatever an earlier
                        ' read left in this row.
                        Target1SPF4StringRes = ControlMain.F4StepsAll(ProfileStep, Target1SPArrayCol)
                        Target1SP2F4StringRes = ControlMain.F4StepsAll(ProfileStep, Target2SPArrayCol)
                        RateF4StringRes = ControlMain.F4StepsAll(ProfileStep, RateArrayCol)
                        ' NumStr is the 1-based step number shown at the start of each label; for
                        ' example, row 4 shows as "5".
                        Dim NumStr As String = String.Format("{0:0}", ProfileStep + 1)

                        Select Case F4StringRes
                            ' At this point F4StringRes is a single digit, so each Replace swaps
                            ' the whole string for the label. For example, "0" on row 0 becomes
                            ' "1: Autostart".
                            Case "0"
                                '----------------------------------------------------
                                ' Output Auto Start Numbers to Display in Step Box
                                '----------------------------------------------------

                                F4StringRes = F4StringRes.Replace("0", NumStr & ": Autostart")

                            ' The Ramp Time label spans three lines. For example, step 2 with
                            ' 00:30:00 gives "2: Ramp", "Time:" and "00:30:00". The wait checks
                            ' after it each add two more lines when set.
                            Case "1"
                                '----------------------------------------------------
                                ' Output Ramp Time Profile Step Values
                                '----------------------------------------------------

                                F4StringRes = F4StringRes.Replace("1", NumStr & ": Ramp" & vbNewLine & "Time:" & vbNewLine & Target1SPF4StringRes & ":" & Target1SP2F4StringRes & ":" & RateF4StringRes)

                                '-----------------------------------------------
                                ' Output Wait Events into Profile Step Box
                                '-----------------------------------------------

                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "1" Then
                                    ' Each wait column may add the line "Wait for:" plus the
                                    ' configured text for that digital input. A value of 1 appends
                                    ' " Off", 2 appends " On", and 0 or any other value adds
                                    ' nothing. For example, Event1Col "2" with input text "Input1"
                                    ' adds "Wait for:" and "Input1 On".
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " On"
                                End If

                            ' The Ramp Rate label uses the tenths-formatted rate from column 43.
                            ' For example, step 4 at 12.5 gives "4: Ramp", "Rate: " and "12.5".
                            ' The same four wait checks follow as for Ramp Time.
                            Case "2"
                                '----------------------------------------------------
                                ' Output Rate Profile Step Values
                                '----------------------------------------------------

                                F4StringRes = F4StringRes.Replace("2", NumStr & ": Ramp" & vbNewLine & "Rate: " & vbNewLine & ControlMain.F4StepsAll(ProfileStep, RateC))

                                '-----------------------------------------------
                                ' Output Wait Events into Profile Step Box
                                '-----------------------------------------------


                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " On"
                                End If

                            ' The Soak label has the same three time fields as Ramp Time. Its
                            ' "Soak" word is tested later to skip the temperature read for this
                            ' step.
                            Case "3"
                                '----------------------------------------------------
                                ' Output Soak Time Profile Step Values
                                '----------------------------------------------------

                                F4StringRes = F4StringRes.Replace("3", NumStr & ": Soak" & vbNewLine & "Time:" & vbNewLine & Target1SPF4StringRes + ":" + Target1SP2F4StringRes + ":" + RateF4StringRes)

                                '-----------------------------------------------
                                ' Output Wait Events into Profile Step Box
                                '-----------------------------------------------


                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, Event1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar1Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar2Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " On"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "1" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " Off"
                                End If

                                If ControlMain.F4StepsAll(ProfileStep, WaitVar3Col).ToString = "2" Then
                                    F4StringRes = F4StringRes & vbNewLine & "Wait for:" & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " On"
                                End If

                            ' Jump label: when F4ChannelNumber is 0 or above 9, only the target
                            ' step and count are shown. Otherwise the target profile number is
                            ' turned into a name by looking it up in Profile1.ProfileListBx.
                            Case "4"
                                '----------------------------------------------------------
                                ' Output Jump Step Numbers to Display in Step Box for F4
                                '---------------------------------------------------------
                                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                                    ' For example, step 6 jumping to step 02 with count 03 gives
                                    ' "6: Jump", " to Step 02" and "Count = 03".
                                    F4StringRes = F4StringRes.Replace("4", NumStr & ": Jump" & vbNewLine & " to Step " & ControlMain.F4StepsAll(ProfileStep, F4Step) & vbNewLine & "Count = " & ControlMain.F4StepsAll(ProfileStep, F4Count))
                                Else
                                    Dim temp2 As Integer
                                    Dim TempProfileJmpName As String = ""
                                    ' Column 50 holds two-digit text, and Visual Basic converts it
                                    ' implicitly. So "03" minus 1 gives list index 2, the third
                                    ' profile in the list. An index outside the list throws, and
                                    ' the outer Catch then only resumes the serial port.
                                    temp2 = ControlMain.F4StepsAll(ProfileStep, JumpProfile1Col) - 1

                                    TempProfileJmpName = Profile1.ProfileListBx.Items(temp2).ToString

                                    F4StringRes = F4StringRes.Replace("4", NumStr & ": Jump" & vbNewLine & "to Profile:" & vbNewLine & TempProfileJmpName & vbNewLine & vbNewLine & "to Step " & ControlMain.F4StepsAll(ProfileStep, F4Step) & vbNewLine & "Count = " & ControlMain.F4StepsAll(ProfileStep, F4Count))
                                End If

                            ' The End label is "End" followed by two blank lines. Unlike the other
                            ' types, it has no step number.
                            Case "5"
                                '----------------------------------------------------
                                ' Output End for F4
                                '----------------------------------------------------

                                F4StringRes = F4StringRes.Replace("5", "End" + vbNewLine + vbNewLine)
                        End Select

                        ' The label in column 3 is both the X value of this step's chart point and
                        ' the text searched below with Contains for "Autostart", "End", "Soak" and
                        ' "Jump". Those words must therefore stay in the label texts built above.
                        ControlMain.F4StepsAll(ProfileStep, StepTypeAddr) = F4StringRes

                        '--------------------------------------------------------------------------------------------------------------------------------------
                        'Begins - Read Autostart
                        '--------------------------------------------------------------------------------------------------------------------------------------
                        Dim Text1 As String = ""
                        Dim Text2 As String = ""
                        Dim Text3 As String = ""
                        Dim AutoString1 As String = ""
                        Dim AutoString2 As String = ""
                        Dim AutoString3 As String = ""
                        Dim AutoString4 As String = ""

                        ' The two registers at 4048 and 4049 are stored as plain numbers in
                        ' columns 48 and 49. FromF4 reads these same addresses, offsets 4 and 5 of
                        ' its 4044 block, as the two guaranteed-soak enables.
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4048, 2, MainStartup.UpdateRate0)
                        'Poll the actual slave and send it a TX or TX/Rx transaction on the wire based on the Read/Write commands sent from the master.
                        ComPort.UpdateOnce(0)

                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        Text1 = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""
                        Text2 = "" + String.Format("{0:0}", ComPort.Register(0, 1)) + ""
                        ControlMain.F4StepsAll(ProfileStep, JumpStep1Col) = Text1
                        ControlMain.F4StepsAll(ProfileStep, JumpCount1Col) = Text2

                        '--------------------------------------------------------------------------------------------------------------------------------------
                        'END - Read Autostart
                        '--------------------------------------------------------------------------------------------------------------------------------------



                        '------------------------------------------------------------------------------------------------------------------------
                        '--------------   Read Event Outputs   -------------
                        '------------------------------------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4030, 8, MainStartup.UpdateRate0)

                        ' Registers 4030 to 4037 are the eight event outputs, one register each.
                        ' FromF4 decodes the same block into EventOut1 to EventOut8.
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        Text1 = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""
                        Text2 = "" + String.Format("{0:0}", ComPort.Register(0, 1)) + ""
                        Text3 = "" + String.Format("{0:0}", ComPort.Register(0, 2)) + ""
                        'Variables for the third column of events
                        AutoString1 = "" + String.Format("{0:0}", ComPort.Register(0, 3)) + ""
                        AutoString2 = "" + String.Format("{0:0}", ComPort.Register(0, 4)) + ""
                        AutoString3 = "" + String.Format("{0:0}", ComPort.Register(0, 5)) + ""
                        TempIBX1 = "" + String.Format("{0:0}", ComPort.Register(0, 6)) + ""
                        TempIBX2 = "" + String.Format("{0:0}", ComPort.Register(0, 7)) + ""
                        ' Replacing "1" and then "0" turns 0/1 values into "On" and "Off". Neither
                        ' replacement word contains a digit, so the two Replace calls do not
                        ' interfere with each other.
                        Text1 = Text1.Replace("1", "On")
                        Text1 = Text1.Replace("0", "Off")
                        Text2 = Text2.Replace("1", "On")
                        Text2 = Text2.Replace("0", "Off")
                        Text3 = Text3.Replace("1", "On")
                        Text3 = Text3.Replace("0", "Off")
                        AutoString1 = AutoString1.Replace("1", "On")
                        AutoString1 = AutoString1.Replace("0", "Off")
                        AutoString2 = AutoString2.Replace("1", "On")
                        AutoString2 = AutoString2.Replace("0", "Off")
                        AutoString3 = AutoString3.Replace("1", "On")
                        AutoString3 = AutoString3.Replace("0", "Off")
                        TempIBX1 = TempIBX1.Replace("1", "On")
                        TempIBX1 = TempIBX1.Replace("0", "Off")
                        TempIBX2 = TempIBX2.Replace("1", "On")
                        TempIBX2 = TempIBX2.Replace("0", "Off")

                        '------------------------------------------------------------------------------------------------------------------------
                        '--------------   Display Rate (for Soak, Ramp Time, Ramp Rate)and Event Data in each Step   -------------
                        '------------------------------------------------------------------------------------------------------------------------
                        TotalData = "" 'reset value to empty string

                        '------------------------------------------------------------------------------------------------------------------------
                        '--------------   Read Auto Start Event   -------------
                        '------------------------------------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4004, 8, MainStartup.UpdateRate0)
                        ' Registers 4004 to 4011 hold the autostart settings in FromF4's order:
                        ' mode (0 for date, otherwise weekday), month, day, year, weekday, hour,
                        ' minute and second. They are read for every step that reaches this point
                        ' but are used only when the label says Autostart.
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        ' The test uses the label rather than the type code because F4StringRes
                        ' has already been replaced by label text.
                        If ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("Autostart") Then
                            ' Mode 0 shows the date as month/day/year without padding, with the
                            ' time padded to two digits. For example, hour 8, minute 5 and second
                            ' 0 give "Time: 08:05:00". Any nonzero mode is shown as a weekday
                            ' instead.
                            If ComPort.Register(0, 0) = 0 Then
                                'RADIO BUTTON 'DATE'
                                TotalData = vbNewLine + vbNewLine + "Date: " + ComPort.Register(0, 1).ToString + "/" + ComPort.Register(0, 2).ToString + "/" + ComPort.Register(0, 3).ToString
                                TotalData = TotalData + vbNewLine + "Time: " + String.Format("{0:00}", ComPort.Register(0, 5)) + ":" + String.Format("{0:00}", ComPort.Register(0, 6)) + ":" + String.Format("{0:00}", ComPort.Register(0, 7))
                            Else
                                Dim AutoDayoR As String = ""
                                ' Register 4008 picks the weekday: 0 means every day, and 1 Sunday
                                ' through 7 Saturday. Any other value leaves the day text empty
                                ' but still shows the time.
                                Select Case ComPort.Register(0, 4)
                                    Case 0
                                        'RADIO BUTTON "EVERY DAY"
                                        AutoDayoR = "Every Day"
                                    Case 1
                                        'RADIO BUTTON "EVERY SUNDAY"
                                        AutoDayoR = "Sunday"
                                    Case 2
                                        'RADIO BUTTON "EVERY MONDAY"
                                        AutoDayoR = "Monday"
                                    Case 3
                                        'RADIO BUTTON "EVERY TUESDAY"
                                        AutoDayoR = "Tuesday"
                                    Case 4
                                        'RADIO BUTTON "EVERY WEDNESDAY"
                                        AutoDayoR = "Wednesday"
                                    Case 5
                                        'RADIO BUTTON "EVERY THURSDAY"
                                        AutoDayoR = "Thursday"
                                    Case 6
                                        'RADIO BUTTON "EVERY FRIDAY"
                                        AutoDayoR = "Friday"
                                    Case 7
                                        'RADIO BUTTON "EVERY SATURDAY"
                                        AutoDayoR = "Saturday"
                                End Select

                                ' For example, weekday 3 with hour 6, minute 30 and second 0 gives
                                ' two blank lines, then "Day: Tuesday" and "Time: 06:30:00".
                                TotalData = vbNewLine + vbNewLine + "Day: " + AutoDayoR + vbNewLine + "Time: " + (String.Format("{0:00}", ComPort.Register(0, 5))).ToString + ":" + (String.Format("{0:00}", ComPort.Register(0, 6))).ToString + ":" + (String.Format("{0:00}", ComPort.Register(0, 7))).ToString

                            End If
                        Else
                            ' Non-autostart steps keep the eight event texts in columns 30 to 37
                            ' for later use. The same texts are passed to BuildEvent.StringIt,
                            ' whose returned text is appended to the label.
                            ControlMain.F4StepsAll(ProfileStep, JumpStepCol) = Text1
                            ControlMain.F4StepsAll(ProfileStep, JumpCountCol) = Text2
                            ControlMain.F4StepsAll(ProfileStep, JumpProfileCol) = Text3
                            ControlMain.F4StepsAll(ProfileStep, EndStepTypeCol) = AutoString1
                            ControlMain.F4StepsAll(ProfileStep, EndStepSP1Col) = AutoString2
                            ControlMain.F4StepsAll(ProfileStep, EndStepSP2Col) = AutoString3
                            ControlMain.F4StepsAll(ProfileStep, AutoStartCol) = TempIBX1
                            ControlMain.F4StepsAll(ProfileStep, AutoStartMonthCol) = TempIBX2
                            TotalData = BuildEvent.StringIt(ControlMain, Profile1, Text1, Text2, Text3, AutoString1, AutoString2, AutoString3, TempIBX1, TempIBX2) 'Output Events into Profile Step Box
                        End If
                        ' The autostart or event text is appended after the step label, so the
                        ' Contains tests below search this appended text as well.
                        ControlMain.F4StepsAll(ProfileStep, StepTypeAddr) = ControlMain.F4StepsAll(ProfileStep, StepTypeAddr) & TotalData

                        TempCnt = 0 ' initialize temp counter
                        ' The progress value is ProfileStepNumber. A ProgressBar throws when Value
                        ' is set outside Minimum to Maximum, and the empty Catch lets the step
                        ' read carry on in that case.
                        Try
                            Profile1.StatusStripProgressBar.Visible = True
                            Profile1.StatusStripProgressBar.Value = ControlMain.ProfileStepNumber + TempCnt
                            Profile1.StripStatusLbl1.Text = "Profile Loading..."
                        Catch
                        End Try
                        TempCnt = TempCnt + 1 ' increment temp counter


                        'If the step is an end step, soak step, jump step, or autostart step then do not read temp
                        If ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("End") Or ProfileStep = 49 Or ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("Soak") Or ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("Jump") Or ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("Autostart") Then
                            ' End, Soak, Jump and Autostart steps, and row 49, do not read
                            ' temperatures. They copy the last values read, so their chart points
                            ' sit level with the step before them.
                            ControlMain.F4StepsAll(ProfileStep, Temp1Col) = "" + String.Format("{0}", ControlMain.F4LastTempRead) + ""
                            ControlMain.F4StepsAll(ProfileStep, Temp2Col) = "" + String.Format("{0}", ControlMain.F4LastTempRead2) + ""
                        Else
                            ' Other step types read registers 4044 and 4045, the two target
                            ' setpoints that FromF4 stores as TargetSP1 and TargetSP2.
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4044, 2, MainStartup.UpdateRate0)
                            'Poll the actual slave and send it a TX or TX/Rx transaction on the wire based on the Read/Write commands sent from the master.
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ' Each raw value is divided by ControlMain.F4Divisor1 or F4Divisor2;
                            ' with a divisor of 10, 755 is stored as "75.5". The results are also
                            ' kept in F4LastTempRead and F4LastTempRead2 for later steps that
                            ' carry them forward.
                            ControlMain.F4StepsAll(ProfileStep, Temp1Col) = "" + String.Format("{0}", ComPort.Register(0, 0) / ControlMain.F4Divisor1) + ""
                            ControlMain.F4LastTempRead = (ComPort.Register(0, 0) / ControlMain.F4Divisor1)
                            ControlMain.F4StepsAll(ProfileStep, Temp2Col) = "" + String.Format("{0}", ComPort.Register(0, 1) / ControlMain.F4Divisor2) + ""
                            ControlMain.F4LastTempRead2 = (ComPort.Register(0, 1) / ControlMain.F4Divisor2)
                        End If
                        ' Row 49 is the 50th step, the largest row this method fills. Reaching it,
                        ' or an End label, sets ProfileEndCount to ProfileStepNumber and clears
                        ' FillArrayFlag, which ends the definition reads.
                        If ControlMain.F4StepsAll(ProfileStep, StepTypeAddr).Contains("End") Or ProfileStep = 49 Then
                            ControlMain.ProfileEndCount = ControlMain.ProfileStepNumber
                            ControlMain.FillArrayFlag = False

                        End If

                        ' ProfileStepNumber advances only while ProfileEndCount is 0, so on the
                        ' end call ProfileStep + 1 still equals ProfileEndCount and the chart
                        ' block below runs. For example, End on the 7th step leaves
                        ' ProfileStepNumber 7, ProfileStep 6 and ProfileEndCount 7.
                        If ControlMain.ProfileEndCount = 0 Then
                            ControlMain.ProfileStepNumber = ControlMain.ProfileStepNumber + 1 'increment profile step number
                        End If
                        ' The step number is written to register 4001 so the controller exposes
                        ' that step at 4003 and the other step registers on the next call.
                        ' PresetSingleRegister sets up the write, the value is placed in
                        ' Register(0, 0), and UpdateOnce sends it; the steps must run in that
                        ' order.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = ControlMain.ProfileStepNumber

                        ComPort.UpdateOnce(0)

                        '------------------------------------------------------------------------------------------------------------------------

                        '-------   Wait for Controller to return data to app   --------------
                        TimeoutCtr = 0
                        ' This is the same pass-counting wait as for the step-type read, reporting
                        ' error 17 when it runs out.
                        While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                            TimeoutCtr = TimeoutCtr + 1
                            If TimeoutCtr = MainStartup.TimeoutCount Then
                                MessageBox.Show("17-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While

                    End If
                Else
                    '------------------------------------------------------------------------------------------------------------------------
                    '--------------   Get Set Point and Rate Temp Data   -------------    The Event Data was previously captured...no need to get again until currently running profile runs out.
                    '------------------------------------------------------------------------------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 4044, 2, MainStartup.UpdateRate0)
                    ' Once the definitions are complete, each call refreshes only the two setpoint
                    ' registers 4044 and 4045 into row ProfileStep. ProfileStepNumber is not
                    ' advanced in this branch.
                    ComPort.UpdateOnce(0)

                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If

                    ' The refreshed values also replace F4LastTempRead and F4LastTempRead2, using
                    ' the same divisor scaling as in the definition pass.
                    If ControlMain.ShowGraphFlag = True Then
                        ControlMain.F4StepsAll(ProfileStep, Temp1Col) = "" + String.Format("{0}", ComPort.Register(0, 0) / ControlMain.F4Divisor1) + ""
                        ControlMain.F4LastTempRead = (ComPort.Register(0, 0) / ControlMain.F4Divisor1)
                        ControlMain.F4StepsAll(ProfileStep, Temp2Col) = "" + String.Format("{0}", ComPort.Register(0, 1) / ControlMain.F4Divisor2) + ""
                        ControlMain.F4LastTempRead2 = (ComPort.Register(0, 1) / ControlMain.F4Divisor2)
                    End If

                End If

                '------------------------------------------------------------------------------------------------------------------------
                '------------------   If ProfileEndCount = ProfileStep then Display Graph contents  -------------------------------------
                'ProfileEndCounter is the number of steps till the end step.
                If ControlMain.ShowGraphFlag = True Then
                    Dim b As Integer
                    ' The chart is rebuilt only on the call where ProfileStep + 1 equals
                    ' ProfileEndCount, which is the call that recorded the end. Earlier calls only
                    ' add rows to F4StepsAll.
                    If ControlMain.ProfileEndCount = (ProfileStep + 1) Then
                        'Delete old contents of Chart 1
                        Profile1.Chart1.Series.Item("Profile1").Points.Clear()
                        Profile1.Chart1.Series.Item("LineProfile1").Points.Clear()
                        Profile1.Chart1.Series.Item("Profile2").Points.Clear()
                        Profile1.Chart1.Series.Item("LineProfile2").Points.Clear()

                        ' All four series and the titles are cleared first, so a shorter profile
                        ' leaves no points or title from the one drawn before.
                        Profile1.Chart1.Titles.Clear()
                        '----------------------------------------------------
                        ' Show selected Profile Name as Chart Title
                        '----------------------------------------------------
                        Try
                            ' The title text is the selected item of Profile1.ProfileListBx. If
                            ' adding or styling the title throws, the empty Catch leaves the chart
                            ' without a title and drawing continues.
                            With CType(Profile1.Chart1.Titles.Add(Profile1.ProfileListBx.SelectedItem()), Title)           'Change name to selected Profile
                                .Alignment = ContentAlignment.TopCenter
                                .Font = New Drawing.Font("Arial", 16, FontStyle.Regular)
                                .ForeColor = Color.Navy
                            End With
                        Catch
                        End Try

                        ' Rows 0 to ProfileEndCount - 1 become points; for example,
                        ' ProfileEndCount 7 adds seven points to each series. Each point takes the
                        ' label in column 3 as X and column 44 or 45 as Y. The marker series and
                        ' the line series of a channel receive identical points.
                        For b = 0 To ControlMain.ProfileEndCount - 1
                            ' Term 1 SP
                            Profile1.Chart1.Series.Item("Profile1").Points.AddXY(ControlMain.F4StepsAll(b, StepTypeAddr), ControlMain.F4StepsAll(b, Temp1Col))
                            Profile1.Chart1.Series.Item("LineProfile1").Points.AddXY(ControlMain.F4StepsAll(b, StepTypeAddr), ControlMain.F4StepsAll(b, Temp1Col))
                            ' Term 2 SP
                            Profile1.Chart1.Series.Item("Profile2").Points.AddXY(ControlMain.F4StepsAll(b, StepTypeAddr), ControlMain.F4StepsAll(b, Temp2Col))
                            Profile1.Chart1.Series.Item("LineProfile2").Points.AddXY(ControlMain.F4StepsAll(b, StepTypeAddr), ControlMain.F4StepsAll(b, Temp2Col))

                        Next b
                        ' The status strip names the profile selected in ControlMain.ProfileCmBx
                        ' and hides the progress bar that the per-step calls made visible.
                        Profile1.StripStatusLbl1.Text = "Active Profle: " & ControlMain.ProfileCmBx.SelectedItem
                        Profile1.StatusStripProgressBar.Visible = False

                        ' PauseSerialComPort is cleared so regular polling resumes after drawing.
                        ' ShowGraphFlag is cleared so later calls do nothing until something sets
                        ' it again.
                        MainStartup.PauseSerialComPort = False

                        ControlMain.ShowGraphFlag = False
                        '------------------------------------------------------------------------------------------------------------------------
                        '------------------------------------------------------------------ Highlight the active step on Chart1.
                        Dim intstep As Integer = 0
                        ' Step highlighting. ControlMain.StepNumber.Text is read as the active
                        ' step, and a nonzero value is remembered in ActiveStepNum. Parsing goes
                        ' through Decimal, so text such as "3.0" gives 3. Non-numeric text, or a
                        ' step beyond the last point, throws and is absorbed by the empty Catch.
                        Try
                            If Profile1.ProfileListBx.SelectedIndex <> -1 Then
                                intstep = Convert.ToInt32(Convert.ToDecimal(ControlMain.StepNumber.Text))
                                If intstep <> 0 Then
                                    ControlMain.ActiveStepNum = intstep
                                End If
                                ' Step text "0" puts the remembered point back to the normal
                                ' colours: gray for channel 1 and DodgerBlue for channel 2.
                                If ControlMain.StepNumber.Text = "0" And ControlMain.ActiveStepNum > 0 Then
                                    Dim PtTest1 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile1").Points.Item(ControlMain.ActiveStepNum - 1)
                                    Dim PtTest4 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile2").Points.Item(ControlMain.ActiveStepNum - 1)
                                    PtTest1.Color = Color.Gray
                                    PtTest4.Color = Color.DodgerBlue
                                End If
                                ' For step n above 1, point n - 1 is coloured light green (channel
                                ' 1) and green (channel 2), and point n - 2 gets the normal
                                ' colours. For example, step 4 highlights index 3 and resets index
                                ' 2.
                                If intstep > 1 Then
                                    Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1).Color = Color.LightGreen
                                    Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1).Color = Color.Green
                                    Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 2).Color = Color.Gray
                                    Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 2).Color = Color.DodgerBlue
                                Else
                                    ' Step 1 has no earlier point, so only index 0 is coloured,
                                    ' and only when each series has at least one point.
                                    If intstep = 1 Then
                                        If Profile1.Chart1.Series.Item("Profile2").Points.Count > 0 Then
                                            Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1).Color = Color.Green
                                            If Profile1.Chart1.Series.Item("Profile1").Points.Count > 0 Then
                                                Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1).Color = Color.LightGreen
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Catch
                        End Try

                        ControlMain.ShowGraphFlag = False 'set show graph flag to false until flag is set to true by the get profile routine

                    End If
                End If


            End If
        Catch
            ' Any exception in the reads, label building or drawing lands here. Only
            ' PauseSerialComPort is reset; the graph and fill flags and ProfileStepNumber keep
            ' whatever values they had at that moment.
            MainStartup.PauseSerialComPort = False
        End Try
    End Sub
    ''' <summary>
    ''' Loads the profile selected in ProfileEditor.ProfileLstBx into ProfileEditor.TempProfile and
    ''' fills StepLstBx with the step types. If the cached table for that profile already has rows,
    ''' it is shown without any controller traffic. Otherwise the method writes the profile number,
    ''' reads the ten-register name, and then loops over steps. For each step it writes the step
    ''' number, reads the type, and reads only the blocks that type needs into a new row. The loop
    ''' stops at the End step, at an unrecognised type, or after 256 steps.
    ''' </summary>
    Public Shared Sub FromF4(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal Profile1 As Profile1, ByVal ProfileEditor As ProfileEditor)
        Try
            '=========================================================================================================================
            'This routine reads the profile program F4 from the controllers and puts it into the profile editor.
            '=========================================================================================================================
            'Variables
            Dim StepTypeAddr As Short = 1
            ' In this method Temp1Col, Temp2Col and Temp3Col (1, 3 and 5) are offsets into the
            ' six-register analog-wait block; each picks the value that follows an enable.
            ' StepTypeAddr (1) is added to 4000 to address register 4001 for the step number.
            Dim Temp1Col As Integer = 1
            Dim Temp2Col As Integer = 3
            Dim Temp3Col As Integer = 5
            Dim Rate As Decimal
            Dim TempSoakHr As Double
            Dim TempSoakMin As Double
            Dim TempSoakSec As Double
            Dim TempVal As Integer
            Dim ReadControllerResults As Integer = 0

            ' TempReading marks a blank profile so that its partial table is not copied back into
            ' the ControlMain cache.
            Dim TempReading As Boolean = False
            Dim TempStringRes As New System.Text.StringBuilder

            If ProfileEditor.StepLstBx.SelectedIndex <> -1 Then ProfileEditor.StepLstBx.SelectedIndex = 0


            ' List indexes 0 to 39 map to ControlMain.ProfileTable1 to ProfileTable40.
            ' DataTable.Copy gives TempProfile its own rows, so the cache changes only when the
            ' result is copied back at the end. Any other index, including -1 with nothing
            ' selected, leaves TempProfile as it was.
            Select Case ProfileEditor.ProfileLstBx.SelectedIndex
                Case 0
                    ProfileEditor.TempProfile = ControlMain.ProfileTable1.Copy
                Case 1
                    ProfileEditor.TempProfile = ControlMain.ProfileTable2.Copy
                Case 2
                    ProfileEditor.TempProfile = ControlMain.ProfileTable3.Copy
                Case 3
                    ProfileEditor.TempProfile = ControlMain.ProfileTable4.Copy
                Case 4
                    ProfileEditor.TempProfile = ControlMain.ProfileTable5.Copy
                Case 5
                    ProfileEditor.TempProfile = ControlMain.ProfileTable6.Copy
                Case 6
                    ProfileEditor.TempProfile = ControlMain.ProfileTable7.Copy
                Case 7
                    ProfileEditor.TempProfile = ControlMain.ProfileTable8.Copy
                Case 8
                    ProfileEditor.TempProfile = ControlMain.ProfileTable9.Copy
                Case 9
                    ProfileEditor.TempProfile = ControlMain.ProfileTable10.Copy
                Case 10
                    ProfileEditor.TempProfile = ControlMain.ProfileTable11.Copy
                Case 11
                    ProfileEditor.TempProfile = ControlMain.ProfileTable12.Copy
                Case 12
                    ProfileEditor.TempProfile = ControlMain.ProfileTable13.Copy
                Case 13
                    ProfileEditor.TempProfile = ControlMain.ProfileTable14.Copy
                Case 14
                    ProfileEditor.TempProfile = ControlMain.ProfileTable15.Copy
                Case 15
                    ProfileEditor.TempProfile = ControlMain.ProfileTable16.Copy
                Case 16
                    ProfileEditor.TempProfile = ControlMain.ProfileTable17.Copy
                Case 17
                    ProfileEditor.TempProfile = ControlMain.ProfileTable18.Copy
                Case 18
                    ProfileEditor.TempProfile = ControlMain.ProfileTable19.Copy
                Case 19
                    ProfileEditor.TempProfile = ControlMain.ProfileTable20.Copy
                Case 20
                    ProfileEditor.TempProfile = ControlMain.ProfileTable21.Copy
                Case 21
                    ProfileEditor.TempProfile = ControlMain.ProfileTable22.Copy
                Case 22
                    ProfileEditor.TempProfile = ControlMain.ProfileTable23.Copy
                Case 23
                    ProfileEditor.TempProfile = ControlMain.ProfileTable24.Copy
                Case 24
                    ProfileEditor.TempProfile = ControlMain.ProfileTable25.Copy
                Case 25
                    ProfileEditor.TempProfile = ControlMain.ProfileTable26.Copy
                Case 26
                    ProfileEditor.TempProfile = ControlMain.ProfileTable27.Copy
                Case 27
                    ProfileEditor.TempProfile = ControlMain.ProfileTable28.Copy
                Case 28
                    ProfileEditor.TempProfile = ControlMain.ProfileTable29.Copy
                Case 29
                    ProfileEditor.TempProfile = ControlMain.ProfileTable30.Copy

                Case 30
                    ProfileEditor.TempProfile = ControlMain.ProfileTable31.Copy
                Case 31
                    ProfileEditor.TempProfile = ControlMain.ProfileTable32.Copy
                Case 32
                    ProfileEditor.TempProfile = ControlMain.ProfileTable33.Copy
                Case 33
                    ProfileEditor.TempProfile = ControlMain.ProfileTable34.Copy
                Case 34
                    ProfileEditor.TempProfile = ControlMain.ProfileTable35.Copy
                Case 35
                    ProfileEditor.TempProfile = ControlMain.ProfileTable36.Copy
                Case 36
                    ProfileEditor.TempProfile = ControlMain.ProfileTable37.Copy
                Case 37
                    ProfileEditor.TempProfile = ControlMain.ProfileTable38.Copy
                Case 38
                    ProfileEditor.TempProfile = ControlMain.ProfileTable39.Copy
                Case 39
                    ProfileEditor.TempProfile = ControlMain.ProfileTable40.Copy
            End Select

            '----------------------------------------------------------------------------------------------
            'Put the selected Profile Name into place
            If ProfileEditor.ProfileLstBx.SelectedIndex <> -1 Then
                Dim tempint As Integer
                ' The editable name is the text after the first colon; for example, "3:Bake" gives
                ' "Bake". With no colon, IndexOf returns -1, Substring starts at 0, and the whole
                ' item text is kept.
                tempint = ProfileEditor.ProfileLstBx.SelectedItem.ToString().IndexOf(":")
                ProfileEditor.ProfileNameTxBx.Text = ProfileEditor.ProfileLstBx.SelectedItem.ToString().Substring(tempint + 1, ProfileEditor.ProfileLstBx.SelectedItem.ToString().Length - (tempint + 1))

            End If

            'Clear the step listbox
            ProfileEditor.StepLstBx.Items.Clear()

            'Set the Index of StepListBox to minus one so that appropriate Event Displays as Selected.
            'The Event Display for the first step is disaplayed when the user selects another step in the list
            ProfileEditor.StepLstBx.SelectedIndex = -1

            '----------------------------------------------------------------------------------------------
            'Get Slave Address
            Dim SlaveAddress As Integer
            SlaveAddress = SetupInfoTemp.NetworkAddr

            'Determine if Profile has to be read or if the ProfileStep List Box was sufficient
            If ProfileEditor.TempProfile.Rows.Count = 0 Then
                'read each step of the active profile and add and populate that step in list
                Dim TotalCount As Integer
                ' This branch runs when TempProfile has no rows, meaning the cache for this index
                ' is empty. Steps are appended as new rows, so each row's index equals TotalCount
                ' for the whole loop.
                Dim StartIndex As Integer = 0

                '----------------------------------------------------------------------------------------------
                'Set up Progress Bar
                ProfileEditor.ProfileProgressBar1.Value = 0
                ProfileEditor.ProfileProgressBar1.Visible = True

                '----------------------------------------------------------------------------------------------
                'Show Profile is being read
                ProfileEditor.FileLbl.Visible = True
                ProfileEditor.FileLbl.Text = "Reading Steps"
                ' Refresh repaints the label at once, so "Reading Steps" appears before the
                ' controller exchanges begin.
                ProfileEditor.FileLbl.Refresh()

                '----------------------------------------------------------------------------------------------
                ' Set Profile Number in Controller
                ComPort.PresetSingleRegister(0, SlaveAddress, 4000, MainStartup.UpdateRate0)
                ' The profile number is the list index plus one; for example, index 0 selects
                ' profile 1. All the step registers read below then refer to this profile.
                ComPort.Register(0, 0) = ProfileEditor.ProfileLstBx.SelectedIndex + 1 'select and put active profile into next available index line
                ComPort.UpdateOnce(0)

                '-----------------------
                If WaitFor.F4CommOK(ComPort) = True Then

                End If
                '----------------------------------------------------------------------------------------------
                ComPort.ReadHoldingRegisters(0, SlaveAddress, 3500 + ProfileEditor.ProfileLstBx.SelectedIndex * 10, 10, MainStartup.UpdateRate0)
                ' Each profile has ten name registers starting at 3500 + 10 × index. For example,
                ' index 0 uses 3500 to 3509 and index 4 uses 3540 to 3549.
                ComPort.UpdateOnce(0)

                '-------   Wait for Controller to return data to app   --------------

                '----------------------------------------------------------------------------------------------
                If WaitFor.F4CommOK(ComPort) = True Then

                End If
                '----------------------------------------------------------------------------------------------
                '------ Get Profile Name ----------------------------------------------------------------------
                '----------------------------------------------------------------------------------------------
                For TempVal = 0 To 9
                    ' Each register's decimal value is appended with no separator; for example,
                    ' values 12 and 7 give "127". The builder is later written into every row's
                    ' ProfileName.
                    TempStringRes.Append(ComPort.Register(0, TempVal).ToString)
                Next

                ProfileEditor.ProfileLstBx.SelectedItem = TempStringRes
                '----------------------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------------------
                '------ Get Profile Steps ---------------------------------------------------------------------
                '----------------------------------------------------------------------------------------------

                TotalCount = 0
                ' TotalCount is both the 0-based step index and the row index in TempProfile. The
                ' bound of 255 allows at most 256 steps when no End or unrecognised type appears.
                While TotalCount <= 255
                    'Progress Bar and File in Use Code
                    If TotalCount <= ProfileEditor.ProfileProgressBar1.Maximum Then
                        ' The editor progress bar follows TotalCount only while TotalCount is
                        ' within Maximum. Beyond that the bar stays where it was instead of
                        ' throwing for an out-of-range Value.
                        ProfileEditor.ProfileProgressBar1.Value = TotalCount
                        ProfileEditor.FileLbl.Text = "Reading Step: " & (TotalCount + 1).ToString
                        ProfileEditor.FileLbl.Refresh()

                    End If

                    'Request Profile Step from Controller
                    ComPort.PresetSingleRegister(0, SlaveAddress, 4000 + StepTypeAddr, MainStartup.UpdateRate0)
                    ' Controller step numbers start at 1, so row 0 asks for step 1 by writing 1 to
                    ' register 4001 (4000 + StepTypeAddr).
                    ComPort.Register(0, 0) = TotalCount + 1
                    ComPort.UpdateOnce(0)

                    '-------   Wait for Controller to return data to app   --------------

                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If
                    '----------------------------------------------------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 4003, 1, MainStartup.UpdateRate0)

                    ' Register 4003 then returns that step's type: 0 Autostart, 1 Ramp Time, 2
                    ' Ramp Rate, 3 Soak, 4 Jump or 5 End.
                    ComPort.UpdateOnce(0)

                    '-------   Wait for Controller to return data to app   --------------

                    If WaitFor.F4CommOK(ComPort) = True Then

                    End If

                    '----------------------------------------------------------------------------------------------
                    ' Start filling data in temp profile table
                    Dim i = ProfileEditor.TempProfile.NewRow()
                    ' The row is added before the type is checked. An unrecognised type therefore
                    ' still leaves one empty row in TempProfile when the loop exits.
                    ProfileEditor.TempProfile.Rows.Add(i)

                    ProfileEditor.TempProfile.Rows(TotalCount)("ProfileName") = TempStringRes

                    'Test Step Type Autostart, Ramp, Soak, Jump, End or Unused Step
                    'Send result to the appropriate step
                    ReadControllerResults = ComPort.Register(0, 0)
                    ' Each recognised type is written to the row and to StepLstBx together, so
                    ' list position and row index stay aligned.
                    Select Case ReadControllerResults
                        Case 0

                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "Autostart"
                            ProfileEditor.StepLstBx.Items.Add("Autostart")
                        Case 1
                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "Ramp Time"
                            ProfileEditor.StepLstBx.Items.Add("Ramp Time")
                        Case 2
                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "Ramp Rate"
                            ProfileEditor.StepLstBx.Items.Add("Ramp Rate")
                        Case 3
                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "Soak"
                            ProfileEditor.StepLstBx.Items.Add("Soak")
                        Case 4
                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "Jump"
                            ProfileEditor.StepLstBx.Items.Add("Jump")
                        Case 5
                            ProfileEditor.TempProfile.Rows(TotalCount)("StepType") = "End"
                            ProfileEditor.StepLstBx.Items.Add("End")
                        Case Else
                            ' An unrecognised type ends the read. Normally it is reported as a
                            ' blank profile, the list is cleared, and TempReading keeps the table
                            ' out of the cache. With DeleteProfileFlag set, no message is shown,
                            ' the flag is cleared, and the table read so far is cached.
                            If Not ProfileEditor.DeleteProfileFlag Then
                                ProfileEditor.StepLstBx.Items.Clear()
                                Dim tempindex = ProfileEditor.ProfileLstBx.SelectedIndex
                                TempReading = True
                                MessageBox.Show("Profile is blank, no steps will be loaded!  Please select another Profile!")
                                Exit While
                            Else
                                ProfileEditor.DeleteProfileFlag = False
                                Exit While
                            End If
                    End Select


                    '----------------------------------------------------------------------------------------------
                    '------ Get End Step Information --------------------------------------------------------------
                    '----------------------------------------------------------------------------------------------
                    If ReadControllerResults = 5 Then
                        ' For the End step, register 4060 is the end action: 0 Hold, 1 Control
                        ' Off, 2 All Off, 3 Idle. Any other value leaves EndStep1 unset.
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4060, 1, MainStartup.UpdateRate0)

                        ComPort.UpdateOnce(0)

                        '-------   Wait for Controller to return data to app   --------------

                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        Dim EndStepType As Integer = ComPort.Register(0, 0)
                        Select Case EndStepType
                            Case 0
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndStep1") = "Hold"
                            Case 1
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndStep1") = "Control Off"
                            Case 2
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndStep1") = "All Off"
                            Case 3
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndStep1") = "Idle"
                                'get F4 Setpoints if idle is selected
                                ComPort.ReadHoldingRegisters(0, SlaveAddress, 4061, 2, MainStartup.UpdateRate0)
                                ComPort.UpdateOnce(0)

                                If WaitFor.F4CommOK(ComPort) = True Then

                                End If
                                ' Idle also stores the two end setpoints from 4061 and 4062 as raw
                                ' register values. Unlike TargetSP1 and TargetSP2, they are not
                                ' divided by the F4 divisors.
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndF4SP1") = ComPort.Register(0, 0)
                                ProfileEditor.TempProfile.Rows(TotalCount)("EndF4SP2") = ComPort.Register(0, 1)
                        End Select
                        'The End step is the last step of the profile
                        Exit While
                    End If
                    '----------------------------------------------------------------------------------------------
                    '------ Get Jump Step Information -------------------------------------------------------------
                    '----------------------------------------------------------------------------------------------

                    If ReadControllerResults = 4 Then
                        ' For a Jump step, 4050 is the target profile, 4051 the target step and
                        ' 4052 the repeat count. They are stored as JumpProfile, JumpStep and
                        ' JumpCount.
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4050, 3, MainStartup.UpdateRate0)

                        ComPort.UpdateOnce(0)

                        '-------   Wait for Controller to return data to app   --------------

                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        ProfileEditor.TempProfile.Rows(TotalCount)("JumpStep") = ComPort.Register(0, 1)
                        Dim JumpStepTemp As Integer = ProfileEditor.TempProfile.Rows(TotalCount)("JumpStep")

                        ProfileEditor.TempProfile.Rows(TotalCount)("JumpCount") = ComPort.Register(0, 2)
                        ProfileEditor.TempProfile.Rows(TotalCount)("JumpProfile") = ComPort.Register(0, 0)

                    End If
                    '----------------------------------------------------------------------------------------------
                    '------ Get Non Jump or End Step Information -------------------------------------------------------
                    '----------------------------------------------------------------------------------------------
                    If ReadControllerResults = 1 Or ReadControllerResults = 2 Or ReadControllerResults = 3 Then '   ramp rate, soak and ramp time
                        '------ Get Time or Rate Info -------------------------------------------------------------

                        If ReadControllerResults = 1 Or ReadControllerResults = 3 Then   'this gets time info
                            '------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4009, 3, MainStartup.UpdateRate0)

                            ' Ramp Time and Soak store registers 4009 to 4011 as Hours, Minutes
                            ' and Seconds, unscaled.
                            ComPort.UpdateOnce(0)

                            '-------   Wait for Controller to return data to app   --------------

                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            ProfileEditor.TempProfile.Rows(TotalCount)("Hours") = ComPort.Register(0, 0)
                            ProfileEditor.TempProfile.Rows(TotalCount)("Minutes") = ComPort.Register(0, 1)
                            ProfileEditor.TempProfile.Rows(TotalCount)("Seconds") = ComPort.Register(0, 2)
                        End If
                        If ReadControllerResults = 2 Then   'this gets rate info
                            '------------------------------------------------------------------------------------------
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4043, 1, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '-------   Wait for Controller to return data to app   --------------

                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If

                            ' For Ramp Rate, register 4043 is in tenths. It is made a Decimal
                            ' before dividing, so 37 is stored as 3.7.
                            Rate = New Decimal(ComPort.Register(0, 0))

                            Rate = Rate / 10

                            ProfileEditor.TempProfile.Rows(TotalCount)("Rate1") = Rate

                        End If

                        '------------------------------------------------------------------------------------------
                        '------ Get Set Point and Rate Temp Data ------------------------------------------------------
                        '------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4044, 6, MainStartup.UpdateRate0)

                        ' The six registers from 4044 are target setpoints 1 and 2, the PID set of
                        ' each channel, and the two guaranteed-soak enables.
                        ComPort.UpdateOnce(0)

                        '------------------------------------------------------------------------------------------
                        '-------   Wait for Controller to return data to app   --------------
                        '------------------------------------------------------------------------------------------

                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        ' The setpoints are scaled by ControlMain.F4Divisor1 and F4Divisor2; with
                        ' a divisor of 10, 1500 becomes 150. The PID set numbers are stored as
                        ' read.
                        ProfileEditor.TempProfile.Rows(TotalCount)("TargetSP1") = ComPort.Register(0, 0) / ControlMain.F4Divisor1
                        ProfileEditor.TempProfile.Rows(TotalCount)("TargetSP2") = ComPort.Register(0, 1) / ControlMain.F4Divisor2
                        ProfileEditor.TempProfile.Rows(TotalCount)("Ch1PIDSet") = ComPort.Register(0, 2)
                        ProfileEditor.TempProfile.Rows(TotalCount)("Ch2PIDSet") = ComPort.Register(0, 3)
                        ' Only the value 1 counts as On; 0 and every other value store "Off".
                        If ComPort.Register(0, 4) = 1 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("GuarSoakEnab1") = "On"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("GuarSoakEnab1") = "Off"
                        End If
                        If ComPort.Register(0, 5) = 1 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("GuarSoakEnab2") = "On"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("GuarSoakEnab2") = "Off"
                        End If


                        '------------------------------------------------------------------------------------------
                        '------ Get Event Output Information ----------------------------------------------------
                        '------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4030, 8, MainStartup.UpdateRate0)

                        ComPort.UpdateOnce(0)

                        '------------------------------------------------------------------------------------------
                        '-------   Wait for Controller to return data to app   --------------
                        '------------------------------------------------------------------------------------------
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If
                        ' Event outputs 4030 to 4037 map to EventOut1 to EventOut8. Zero stores
                        ' "Off" and every nonzero value stores "On".
                        If ComPort.Register(0, 0) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut1") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut1") = "On"
                        End If
                        If ComPort.Register(0, 1) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut2") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut2") = "On"
                        End If
                        If ComPort.Register(0, 2) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut3") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut3") = "On"
                        End If
                        If ComPort.Register(0, 3) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut4") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut4") = "On"
                        End If
                        If ComPort.Register(0, 4) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut5") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut5") = "On"
                        End If
                        If ComPort.Register(0, 5) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut6") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut6") = "On"
                        End If
                        If ComPort.Register(0, 6) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut7") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut7") = "On"
                        End If
                        If ComPort.Register(0, 7) = 0 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut8") = "Off"
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("EventOut8") = "On"
                        End If

                        '------------------------------------------------------------------------------------------
                        '------ Get Wait Cond Status Information ------------------------------------------------------
                        '------------------------------------------------------------------------------------------
                        If SetupInfoTemp.DigitalInUsed1 = True Then
                            ' Digital wait conditions are read only for inputs enabled in
                            ' SetupInfo. Each read starts at that input's own register (4013 to
                            ' 4016) and uses only the first value, so input 2 reads 4014 even
                            ' though four registers are requested.
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4013, 4, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '------------------------------------------------------------------------------------------
                            '-------   Wait for Controller to return data to app   --------------
                            '------------------------------------------------------------------------------------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            Dim F4WaitCond As Short

                            F4WaitCond = ComPort.Register(0, 0)
                            ' Value 0 stores "None", 1 stores the input's setup text plus " Off",
                            ' and 2 adds " On"; for example, 2 with text "Input1" stores "Input1
                            ' On". Other values, or a disabled input, leave WaitCond1 unset here.
                            Select Case F4WaitCond
                                Case 0
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond1") = "None"
                                Case 1
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond1") = SetupInfoTemp.DigitalInTxBx1 & " Off"
                                Case 2
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond1") = SetupInfoTemp.DigitalInTxBx1 & " On"
                            End Select


                        End If
                        If SetupInfoTemp.DigitalInUsed2 = True Then
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4014, 4, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '------------------------------------------------------------------------------------------
                            '-------   Wait for Controller to return data to app   --------------
                            '------------------------------------------------------------------------------------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            '------------------------------------------------------------------------------------------
                            Select Case ComPort.Register(0, 0)
                                Case 0
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond2") = "None"
                                Case 1
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond2") = SetupInfoTemp.DigitalInTxBx2 & " Off"
                                Case 2
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond2") = SetupInfoTemp.DigitalInTxBx2 & " On"
                            End Select
                        End If
                        If SetupInfoTemp.DigitalInUsed3 = True Then
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4015, 4, MainStartup.UpdateRate0)

                            ComPort.UpdateOnce(0)

                            '------------------------------------------------------------------------------------------
                            '-------   Wait for Controller to return data to app   --------------
                            '------------------------------------------------------------------------------------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            '------------------------------------------------------------------------------------------
                            Select Case ComPort.Register(0, 0)
                                Case 0
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond3") = "None"
                                Case 1
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond3") = SetupInfoTemp.DigitalInTxBx3 & " Off"
                                Case 2
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond3") = SetupInfoTemp.DigitalInTxBx3 & " On"
                            End Select
                        End If
                        If SetupInfoTemp.DigitalInUsed4 = True Then
                            ComPort.ReadHoldingRegisters(0, SlaveAddress, 4016, 4, MainStartup.UpdateRate0)
                            ComPort.UpdateOnce(0)

                            '------------------------------------------------------------------------------------------
                            '-------   Wait for Controller to return data to app   --------------
                            '------------------------------------------------------------------------------------------
                            If WaitFor.F4CommOK(ComPort) = True Then

                            End If
                            '------------------------------------------------------------------------------------------
                            Select Case ComPort.Register(0, 0)
                                Case 0
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond4") = "None"
                                Case 1
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond4") = SetupInfoTemp.DigitalInTxBx4 & " Off"
                                Case 2
                                    '------------------------------------------------------------------------------------------
                                    ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond4") = SetupInfoTemp.DigitalInTxBx4 & " On"
                            End Select
                        End If
                        '------------------------------------------------------------------------------------------
                        '------ Read Analog Input Waiting Conditions
                        '------------------------------------------------------------------------------------------


                        ' The six registers from 4021 pair each enable with its value, as the profile
                        ' send writes them: 4021/4022, 4023/4024 and 4025/4026.
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4021, 6, MainStartup.UpdateRate0)
                        ' The analog waits are read after the digital ones. When an enable
                        ' register is 1, it overwrites WaitCond with "Wait Analog". Otherwise the
                        ' digital result stays and both analog value fields are set to 0.
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If


                        If ComPort.Register(0, 0) = 1 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond1") = "Wait Analog"
                            ' The value is scaled by the channel's divisor and stored in both
                            ' WaitAnlgValue and WaitValue; for example, 250 with a divisor of 10
                            ' gives 25. Channel 3 uses ControlMain.F4Divisor3.
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue1") = ComPort.Register(0, Temp1Col) / ControlMain.F4Divisor1
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue1") = ComPort.Register(0, Temp1Col) / ControlMain.F4Divisor1
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue1") = 0
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue1") = 0
                        End If
                        If ComPort.Register(0, 2) = 1 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond2") = "Wait Analog"
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue2") = ComPort.Register(0, Temp2Col) / ControlMain.F4Divisor2
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue2") = ComPort.Register(0, Temp2Col) / ControlMain.F4Divisor2
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue2") = 0
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue2") = 0
                        End If
                        If ComPort.Register(0, 4) = 1 Then
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond3") = "Wait Analog"
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue3") = ComPort.Register(0, Temp3Col) / ControlMain.F4Divisor3
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue3") = ComPort.Register(0, Temp3Col) / ControlMain.F4Divisor3
                        Else
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitAnlgValue3") = 0
                            ProfileEditor.TempProfile.Rows(TotalCount)("WaitValue3") = 0
                        End If
                    Else
                        ' Autostart and Jump steps reach this Else, because End leaves the loop
                        ' earlier. Their four wait events and four wait conditions are set to
                        ' "None".
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitEvent1") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitEvent2") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitEvent3") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitEvent4") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond1") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond2") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond3") = "None"
                        ProfileEditor.TempProfile.Rows(TotalCount)("WaitCond4") = "None"

                    End If
                    '------------------------------------------------------------------------------------------
                    '------ Read AutoStart Information ------------------------------------------------------
                    '------------------------------------------------------------------------------------------------------------------------
                    If ReadControllerResults = 0 Then 'Determines if AutoStart was selected
                        ' For autostart, registers 4004 to 4011 are split into mode, month, day,
                        ' year, weekday, hour, minute and second, in that order.
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, 4004, 8, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then

                        End If

                        '------------------------------------------------------------------------------------------
                        'This section will check if radio button selected is DATE.
                        '-----------------------------------------------------------------------------------------
                        If ComPort.Register(0, 0) = 0 Then
                            'RADIO BUTTON 'DATE'
                            ProfileEditor.TempProfile.Rows(TotalCount)("AutoStart") = "Date"
                            ' Only mode 0 means Date, and it hides the editor's weekday label and
                            ' combo box. Every other mode value means Day and shows them.
                            ProfileEditor.DOWLbl.Visible = False
                            ProfileEditor.DayOfWeekCmboBx.Visible = False

                        Else
                            'RADIO BUTTON "DAY"
                            ProfileEditor.TempProfile.Rows(TotalCount)("AutoStart") = "Day"
                            ProfileEditor.DOWLbl.Visible = True
                            ProfileEditor.DayOfWeekCmboBx.Visible = True
                        End If
                        '----------------------------------------------------------------------------------------------
                        'This section will determine the MONTH
                        '----------------------------------------------------------------------------------------------
                        Dim varMONTH As Integer = 0
                        ' Month 0 is stored as "None", and 1 to 12 become three-letter month
                        ' names. Values above 12 leave AutoStartMONTH unset.
                        varMONTH = CInt(ComPort.Register(0, 1))
                        Select Case varMONTH
                            Case 0
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "None"
                            Case 1
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "JAN"
                            Case 2
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "FEB"
                            Case 3
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "MAR"
                            Case 4
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "APR"
                            Case 5
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "MAY"
                            Case 6
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "JUN"
                            Case 7
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "JUL"
                            Case 8
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "AUG"
                            Case 9
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "SEP"
                            Case 10
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "OCT"
                            Case 11
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "NOV"
                            Case 12
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMONTH") = "DEC"
                        End Select
                        '----------------------------------------------------------------------------------------------
                        'This section will determine the Day of the Week 
                        '----------------------------------------------------------------------------------------------
                        Dim varDOW As Integer
                        ' Weekday 0 means every day, and 1 Sunday through 7 Saturday, the same
                        ' table F4Data uses for its autostart line.
                        varDOW = ComPort.Register(0, 4)
                        Select Case varDOW
                            Case 0
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Every Day"
                            Case 1
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Sunday"
                            Case 2
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Monday"
                            Case 3
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Tuesday"
                            Case 4
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Wednesday"
                            Case 5
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Thursday"
                            Case 6
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Friday"
                            Case 7
                                ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDOW") = "Saturday"
                        End Select
                        '----------------------------------------------------------------------------------------------
                        'This section will determine the DAY
                        '----------------------------------------------------------------------------------------------
                        ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartDAY") = ComPort.Register(0, 2)

                        '--------------------------------------------------------------------------------
                        'This section will determine the YEAR
                        '--------------------------------------------------------------------------------
                        ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartYEAR") = ComPort.Register(0, 3)

                        '--------------------------------------------------------------------------------
                        'This section will determine the HOUR
                        '--------------------------------------------------------------------------------
                        ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartHR") = ComPort.Register(0, 5)
                        '--------------------------------------------------------------------------------
                        'This section will determine the MINUTE
                        '--------------------------------------------------------------------------------
                        ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartMIN") = ComPort.Register(0, 6)

                        '--------------------------------------------------------------------------------
                        'This section will determine the SECOND
                        '--------------------------------------------------------------------------------
                        ProfileEditor.TempProfile.Rows(TotalCount)("AutoStartSEC") = ComPort.Register(0, 7)


                    End If
                    '----------------------------------------------------------------------------------------------
                    ' End of filling data in temp profile table
                    TempVal = 0 ' initialize temp value
                    Try
                        '----------------------------------------------------------------------------------------------
                        'Update progress bar for display
                        '----------------------------------------------------------------------------------------------
                        Profile1.StatusStripProgressBar.Visible = True
                        ' The status-strip bar shows ControlMain.ProfileStepNumber plus TempVal,
                        ' which is 0. An out-of-range value throws and is absorbed by the empty
                        ' Catch.
                        Profile1.StatusStripProgressBar.Value = ControlMain.ProfileStepNumber + TempVal
                        Profile1.StripStatusLbl1.Text = "Profile Loading..."
                    Catch
                    End Try
                    '----------------------------------------------------------------------------------------------
                    TotalCount = TotalCount + 1 'increments to next step if not the last step so continue to read next profile step
                End While 'ends the main while looop

                '----------------------------------------------------------------------------------------------
                'Transfer temp profile table information to main profile data table based upon selected profile
                If Not TempReading Then
                    ' Only a read without a blank-profile stop is cached. The same index mapping
                    ' as at the start stores a copy of TempProfile into ProfileTable1 to
                    ' ProfileTable40, so the next selection of this profile takes the cached
                    ' branch.
                    Select Case ProfileEditor.ProfileLstBx.SelectedIndex
                        Case 0
                            ControlMain.ProfileTable1 = ProfileEditor.TempProfile.Copy
                        Case 1
                            ControlMain.ProfileTable2 = ProfileEditor.TempProfile.Copy
                        Case 2
                            ControlMain.ProfileTable3 = ProfileEditor.TempProfile.Copy
                        Case 3
                            ControlMain.ProfileTable4 = ProfileEditor.TempProfile.Copy
                        Case 4
                            ControlMain.ProfileTable5 = ProfileEditor.TempProfile.Copy
                        Case 5
                            ControlMain.ProfileTable6 = ProfileEditor.TempProfile.Copy
                        Case 6
                            ControlMain.ProfileTable7 = ProfileEditor.TempProfile.Copy
                        Case 7
                            ControlMain.ProfileTable8 = ProfileEditor.TempProfile.Copy
                        Case 8
                            ControlMain.ProfileTable9 = ProfileEditor.TempProfile.Copy
                        Case 9
                            ControlMain.ProfileTable10 = ProfileEditor.TempProfile.Copy
                        Case 10
                            ControlMain.ProfileTable11 = ProfileEditor.TempProfile.Copy
                        Case 11
                            ControlMain.ProfileTable12 = ProfileEditor.TempProfile.Copy
                        Case 12
                            ControlMain.ProfileTable13 = ProfileEditor.TempProfile.Copy
                        Case 13
                            ControlMain.ProfileTable14 = ProfileEditor.TempProfile.Copy
                        Case 14
                            ControlMain.ProfileTable15 = ProfileEditor.TempProfile.Copy
                        Case 15
                            ControlMain.ProfileTable16 = ProfileEditor.TempProfile.Copy
                        Case 16
                            ControlMain.ProfileTable17 = ProfileEditor.TempProfile.Copy
                        Case 17
                            ControlMain.ProfileTable18 = ProfileEditor.TempProfile.Copy
                        Case 18
                            ControlMain.ProfileTable19 = ProfileEditor.TempProfile.Copy
                        Case 19
                            ControlMain.ProfileTable20 = ProfileEditor.TempProfile.Copy
                        Case 20
                            ControlMain.ProfileTable21 = ProfileEditor.TempProfile.Copy
                        Case 21
                            ControlMain.ProfileTable22 = ProfileEditor.TempProfile.Copy
                        Case 22
                            ControlMain.ProfileTable23 = ProfileEditor.TempProfile.Copy
                        Case 23
                            ControlMain.ProfileTable24 = ProfileEditor.TempProfile.Copy
                        Case 24
                            ControlMain.ProfileTable25 = ProfileEditor.TempProfile.Copy
                        Case 25
                            ControlMain.ProfileTable26 = ProfileEditor.TempProfile.Copy
                        Case 26
                            ControlMain.ProfileTable27 = ProfileEditor.TempProfile.Copy
                        Case 27
                            ControlMain.ProfileTable28 = ProfileEditor.TempProfile.Copy
                        Case 28
                            ControlMain.ProfileTable29 = ProfileEditor.TempProfile.Copy
                        Case 29
                            ControlMain.ProfileTable30 = ProfileEditor.TempProfile.Copy

                        Case 30
                            ControlMain.ProfileTable31 = ProfileEditor.TempProfile.Copy
                        Case 31
                            ControlMain.ProfileTable32 = ProfileEditor.TempProfile.Copy
                        Case 32
                            ControlMain.ProfileTable33 = ProfileEditor.TempProfile.Copy
                        Case 33
                            ControlMain.ProfileTable34 = ProfileEditor.TempProfile.Copy
                        Case 34
                            ControlMain.ProfileTable35 = ProfileEditor.TempProfile.Copy
                        Case 35
                            ControlMain.ProfileTable36 = ProfileEditor.TempProfile.Copy
                        Case 36
                            ControlMain.ProfileTable37 = ProfileEditor.TempProfile.Copy
                        Case 37
                            ControlMain.ProfileTable38 = ProfileEditor.TempProfile.Copy
                        Case 38
                            ControlMain.ProfileTable39 = ProfileEditor.TempProfile.Copy
                        Case 39
                            ControlMain.ProfileTable40 = ProfileEditor.TempProfile.Copy
                    End Select
                Else
                    ' A blank profile skips caching and resets TempReading, so the next read
                    ' starts with the flag clear.
                    TempReading = False
                End If
                '----------------------------------------------------------------------------------------------

                ProfileEditor.ProfileProgressBar1.Value = ProfileEditor.ProfileProgressBar1.Maximum
                ProfileEditor.ProfileProgressBar1.Visible = False
                ProfileEditor.FileLbl.Visible = False

                If ProfileEditor.StepLstBx.SelectedIndex <> -1 Then ProfileEditor.StepLstBx.SelectedIndex = 0

            Else
                'determines and populates profile steps by selecting a step and reading the step data from the profile data table
                ProfileEditor.StepLstBx.Items.Clear()

                'Set the Index of StepListBox to minus one so that appropriate Event Displays as Selected.
                'The Event Display for the first step is disaplayed when the user selects another step in the list
                ProfileEditor.StepLstBx.SelectedIndex = -1

                ' In the cached branch, the step list is rebuilt from each row's StepType in row
                ' order, with no controller traffic.
                For j = 0 To ProfileEditor.TempProfile.Rows.Count - 1
                    'populate profile step list box with table data
                    ProfileEditor.StepLstBx.Items.Add(ProfileEditor.TempProfile.Rows(j)("StepType"))
                Next

                ' This branch runs only when TempProfile has at least one row, so index 0 exists
                ' and the first step is selected.
                ProfileEditor.StepLstBx.SelectedIndex = 0   'set the index to the first step
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Handles one step per call for a layout in which step types are multi-digit codes and each
    ''' step's data sits in blocks 170 registers apart. ProfileStepNumber is the 0-based row. Each
    ''' call reads four blocks, at ProfileStepTimeDataAddr, ProfileStepEventAddr,
    ''' ProfileStepEventAddr2 and ProfileStepRateTempAddr. It fills StepsTime, StepsEvent and
    ''' StepsRate, then moves all four addresses forward by 170. The End step or row 49 resets them
    ''' to their base fields and draws the chart.
    ''' </summary>
    Public Shared Sub F4TData(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal Profile1 As Profile1)
        Try
            'This routine uses temporary values to recieve data from the controller.
            '=========================================================================================================================
            'This routine reads the profile program from the controllers and displays it on the graphical display of the selected program.
            '=========================================================================================================================
            'Variables
            Dim ReadControllerResults As Short = 0
            Dim SlaveAddress As Integer
            Dim F4StringRes As String = ""
            Dim Target1SPF4StringRes As String = ""
            Dim Target1SP2F4StringRes As String = ""
            Dim RateF4StringRes As String = ""
            Dim Event1F4StringRes As String = ""
            Dim Event2F4StringRes As String = ""
            Dim Event3F4StringRes As String = ""
            Dim TempIBX1 As String = ""
            Dim TempIBX2 As String = ""
            Dim TempIBX3 As String = ""
            Dim TempIBX4 As String = ""
            Dim WaitOnAnalogProcess1F4StringRes As String = ""
            Dim WaitOnAnalogProcess2F4StringRes As String = ""
            Dim WaitOnAnalogProcess3F4StringRes As String = ""
            Dim TotalData As String = ""
            Dim TempCnt As Integer = 0
            Dim Rate As Double
            Dim TimeoutCtr As Integer

            SlaveAddress = SetupInfoTemp.NetworkAddr
            '------------------------------------------------------------------------------------------------------------------------
            '   Loop to get Profile Data
            '------------------------------------------------------------------------------------------------------------------------
            If ControlMain.ShowGraphFlag2 = True And ControlMain.FillArrayFlag = True Then

                ' Unlike F4Data, ProfileStepNumber is used directly as the row, so the first step
                ' fills row 0.
                Dim ProfileStep As Short = ControlMain.ProfileStepNumber

                '------------------------------------------------------------------------------------------------------------------------
                '------------------------------------------------------------------------------------------------------------------------
                Dim KK As Integer = 0

                '------------------------------------------------------------------------------------------------------------------------
                'Read the different register values that are to be displayed on the charts.


                Dim ProfileStepTypeAddr As Short = 0
                ' These constants are used as column indexes into StepsTime and StepsRate.
                ' RateArrayCol, WaitProcessInstArrayCol and WaitProcessArrayCol also serve as the
                ' second argument to ComPort.Float.
                Dim ProfileTarget1SPAddr As Short = 1
                Dim ProfileRateAddr As Short = 2
                Dim ProfileEvent1Addr As Short = 3
                Dim ProfileWaitProcessInstAddr As Short = 4
                Dim ProfileWaitProcessAddr As Short = 5
                Dim ProfileJumpStepAddr As Short = 8
                Dim ProfileJumpProfileAddr As Short = 10
                Dim ProfileEndBehaviorAddr As Short = 12
                Dim ProfileEndSP1Addr As Short = 14

                Dim StepTypeAddr As Short = 0
                Dim Target1SPArrayCol As Short = 1
                Dim Target2SPArrayCol As Short = 2
                Dim RateArrayCol As Short = 0
                Dim WaitProcessInstArrayCol As Short = 4
                Dim WaitProcessArrayCol As Short = 5
                Dim JumpStepArrayCol As Short = 6
                Dim JumpProfileArrayCol As Short = 7
                Dim EndBehaviorArrayCol As Short = 8
                Dim EndSP1ArrayCol As Short = 9
                Dim EndSP2ArrayCol As Short = 10

                ' This method receives no ProfileEditor, so it uses the default form instance
                ' through My.Forms. The name is again the text after the first colon of the
                ' selected entry.
                If My.Forms.ProfileEditor.ProfileLstBx.SelectedIndex <> (-1) Then
                    Dim tempint As Integer
                    tempint = My.Forms.ProfileEditor.ProfileLstBx.SelectedItem.ToString().IndexOf(":")
                    My.Forms.ProfileEditor.ProfileNameTxBx.Text = My.Forms.ProfileEditor.ProfileLstBx.SelectedItem.ToString().Substring(tempint + 1, My.Forms.ProfileEditor.ProfileLstBx.SelectedItem.ToString().Length - (tempint + 1))
                End If


                '--------------   Get Step Time Data   -------------

                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepTimeDataAddr, 12, 500)
                ' Twelve registers of the current step's time block are read. Register 0 is the
                ' step type code, and registers 2 to 10 feed the time and jump fields below.
                ComPort.UpdateOnce(0)

                '-------   Wait for Controller to return data to app   --------------
                TimeoutCtr = 0
                ' This is the same pass-counting wait as in F4Data; error number 4 identifies this
                ' read.
                While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr = TimeoutCtr + 1
                    If TimeoutCtr = MainStartup.TimeoutCount Then
                        MessageBox.Show("4-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                '------------------------------------------------------------------------------------------------------------------------
                '--------------   Get Profile Step   -------------
                '------------------------------------------------------------------------------------------------------------------------
                Dim TStepString As String = ""
                ' The type code is kept as plain digits, such as 87 for a soak step. The substring
                ' tests and Replace calls below match on this text.
                TStepString = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""

                ' For ramp-rate code 81, the rate comes from the setpoint block at
                ' ProfileStepRateTempAddr through ComPort.Float(0, 0). It is stored in StepsRate
                ' column 0 with format "00", which rounds to a whole number, so 7.4 becomes "07".
                If TStepString.Contains("81") Then
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepRateTempAddr, 10, 500)

                    ComPort.UpdateOnce(0)

                    '-------   Wait for Controller to return data to app   --------------
                    TimeoutCtr = 0
                    While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCtr = TimeoutCtr + 1
                        If TimeoutCtr = MainStartup.TimeoutCount Then
                            MessageBox.Show("5-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ControlMain.StepsRate(ProfileStep, RateArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, RateArrayCol)) + ""
                End If

                Dim SoakString1 As String = ""
                Dim SoakString2 As String = ""
                Dim SoakString3 As String = ""

                ' The three time fields come from ComPort registers 2, 4 and 6 and are padded to
                ' two digits. They fill StepsTime columns 1 to 3 and appear joined with colons in
                ' the Soak and Ramp Time labels.
                SoakString1 = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                ControlMain.StepsTime(ProfileStep, ProfileTarget1SPAddr) = SoakString1
                SoakString2 = "" + String.Format("{0:00}", ComPort.Register(0, 4)) + ""
                ControlMain.StepsTime(ProfileStep, ProfileRateAddr) = SoakString2
                SoakString3 = "" + String.Format("{0:00}", ComPort.Register(0, 6)) + ""
                ControlMain.StepsTime(ProfileStep, ProfileEvent1Addr) = SoakString3

                '--------------   Get Jump Data   -------------
                ControlMain.StepsTime(ProfileStep, ProfileWaitProcessInstAddr) = "" + String.Format("{0:0}", ComPort.Register(0, 8)) + ""
                ' Registers 8 and 10 go to StepsTime columns 4 and 5. The Jump label shows them as
                ' the target step and the count.
                ControlMain.StepsTime(ProfileStep, ProfileWaitProcessAddr) = "" + String.Format("{0:0}", ComPort.Register(0, 10)) + ""

                'Read Step Type and Convert to Display String

                Dim NumStr As String = String.Format("{0:0}", ProfileStep + 1)

                ' Each Replace turns a recognised code into its label: 87 Soak, 81 Ramp Rate, 1542
                ' Wait For, 116 Jump, 1927 Inst Change, 1928 Ramp Time and 27 End. For example,
                ' row 2 with code 87 and times 01, 30, 00 gives "3: Soak", "Time:" and "01:30:00".
                TStepString = TStepString.Replace("87", NumStr & ": Soak" & vbNewLine & "Time:" & vbNewLine & SoakString1 & ":" & SoakString2 & ":" & SoakString3)
                TStepString = TStepString.Replace("81", NumStr & ": Ramp" & vbNewLine & "Rate: " & vbNewLine & ControlMain.StepsRate(ProfileStep, RateArrayCol))
                TStepString = TStepString.Replace("1542", NumStr & ": Wait For")
                TStepString = TStepString.Replace("116", NumStr & ": Jump" & vbNewLine & " to Step " & ControlMain.StepsTime(ProfileStep, ProfileWaitProcessInstAddr) & vbNewLine & "Count = " & ControlMain.StepsTime(ProfileStep, ProfileWaitProcessAddr))
                TStepString = TStepString.Replace("1927", NumStr & ": Inst" & vbNewLine & "Change")
                TStepString = TStepString.Replace("1928", NumStr & ": Ramp" & vbNewLine & "Time:" & vbNewLine & SoakString1 & ":" & SoakString2 & ":" & SoakString3)

                ' "27" is replaced last because it also occurs inside "1927". Replacing it earlier
                ' would turn an instant-change code into "19End" instead of the Inst Change label.
                TStepString = TStepString.Replace("27", "End" + vbNewLine + vbNewLine)

                ' Wait For steps read 16 registers from 18954. The condition codes for inputs 1 to
                ' 4 are at offsets 0, 4, 8 and 12, so each input has its own four-register group.
                If TStepString.Contains("Wait For") Then
                    '------------------------------------------------------------------------------------------------------------------------
                    '--------------   Get Wait For Events   -------------
                    '------------------------------------------------------------------------------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 18954, 16, 500)

                    ComPort.UpdateOnce(0)
                    '-------   Wait for Controller to return data to app   --------------
                    TimeoutCtr = 0
                    While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCtr = TimeoutCtr + 1
                        If TimeoutCtr = MainStartup.TimeoutCount Then
                            MessageBox.Show("7-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While

                    Event1F4StringRes = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""
                    Event2F4StringRes = "" + String.Format("{0:0}", ComPort.Register(0, 4)) + ""
                    Event3F4StringRes = "" + String.Format("{0:0}", ComPort.Register(0, 8)) + ""

                    TempIBX1 = "" + String.Format("{0:0}", ComPort.Register(0, 12)) + ""

                    '------------------------------------------------------------------------------------------------------------------------
                    '------------------------------------------------------------------------------------------------------------------------

                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 18956, 2, 500)

                    ' Each input's analog threshold is the float at offset 2 of its group: 18956,
                    ' 18960, 18964 and 18968, each read as two registers. A failed F4CommOK sets
                    ' CommError here instead of running the counting loop.
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = False Then
                        ControlMain.CommError = True
                    End If

                    ' The thresholds use format "00" like the rate, so they show rounded to whole
                    ' numbers with at least two digits.
                    WaitOnAnalogProcess1F4StringRes = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""


                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 18960, 2, 500)

                    ComPort.UpdateOnce(0)

                    If WaitFor.F4CommOK(ComPort) = False Then
                        ControlMain.CommError = True
                    End If

                    WaitOnAnalogProcess2F4StringRes = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""

                    '------------------------------------------------------------------------------------------------------------------------
                    '----------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 18964, 2, 500)

                    ComPort.UpdateOnce(0)

                    If WaitFor.F4CommOK(ComPort) = False Then
                        ControlMain.CommError = True
                    End If

                    WaitOnAnalogProcess3F4StringRes = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, 18968, 2, 500)


                    ComPort.UpdateOnce(0)

                    If WaitFor.F4CommOK(ComPort) = False Then
                        ControlMain.CommError = True
                    End If

                    ' TotalData holds the fourth input's threshold, which the Above and Below text
                    ' for input 4 uses.
                    TotalData = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""

                    '------------------------------------------------------------------------------------------------------------------------
                    '----------------------------------------------------
                    ' Output Wait Events into Profile Step Box
                    '-----------------------------------------------

                    Select Case Event1F4StringRes
                        ' Condition codes: 61 adds nothing, 62 adds "<input> = Off", 63 adds "=
                        ' On", and 1964 or 1965 add the input text followed by "Above" or "Below"
                        ' and the threshold. Unknown codes add nothing. For example, 1964 with
                        ' threshold "50" on "Input1" appends "Input1" and "Above 50".
                        Case "61"
                            TStepString = TStepString
                        Case "62"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " = Off"
                        Case "63"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & " = On"
                        Case "1964"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & vbNewLine & "Above " & WaitOnAnalogProcess1F4StringRes
                        Case "1965"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx1 & vbNewLine & "Below " & WaitOnAnalogProcess1F4StringRes
                    End Select

                    Select Case Event2F4StringRes
                        Case "61"
                            TStepString = TStepString
                        Case "62"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " = Off"
                        Case "63"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & " = On"
                        Case "1964"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & vbNewLine & "Above " & WaitOnAnalogProcess2F4StringRes
                        Case "1965"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx2 & vbNewLine & "Below " & WaitOnAnalogProcess2F4StringRes
                    End Select

                    Select Case Event3F4StringRes
                        Case "61"
                            TStepString = TStepString
                        Case "62"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " = Off"
                        Case "63"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & " = On"
                        Case "1964"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & vbNewLine & "Above " & WaitOnAnalogProcess3F4StringRes
                        Case "1965"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx3 & vbNewLine & "Below " & WaitOnAnalogProcess3F4StringRes
                    End Select

                    Select Case TempIBX1
                        Case "61"
                            TStepString = TStepString
                        Case "62"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " = Off"
                        Case "63"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & " = On"
                        Case "1964"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & vbNewLine & "Above " & TotalData
                        Case "1965"
                            TStepString = TStepString & vbNewLine & SetupInfoTemp.DigitalInTxBx4 & vbNewLine & "Below " & TotalData
                    End Select
                    '------------------------------------------------------------------------------------------------------------------------


                End If
                ' The finished label goes into StepsTime column 0. That column supplies the chart
                ' X values and the Soak, End, Jump and Wait tests below.
                ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr) = TStepString


                Dim TCCount As Integer = 0

                Try

                    Profile1.StatusStripProgressBar.Visible = True
                    Profile1.StatusStripProgressBar.Value = ControlMain.ProfileStepNumber + TCCount
                    Profile1.StripStatusLbl1.Text = "Profile Loading..."
                Catch
                End Try

                ' The step number and the time-block address advance as soon as the label is
                ' stored. Counting from ProfileTimeAddr1, row n is read at ProfileTimeAddr1 + 170
                ' × n; for example, row 3 is at +510.
                ControlMain.ProfileStepNumber = ControlMain.ProfileStepNumber + 1
                ControlMain.ProfileStepTimeDataAddr = ControlMain.ProfileStepTimeDataAddr + 170

                TCCount = TCCount + 1


                '------------------------------------------------------------------------------------------------------------------------
                '------------------------------------------------------------------------------------------------------------------------
                Dim SoakStepDetected As Boolean = False
                Dim TempDummyZero As Boolean = False

                ' The step's kind is taken from words in its label. Steps flagged here reuse the
                ' last setpoints later instead of reading new ones.
                If ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr).Contains("Soak") Then SoakStepDetected = True

                Dim EndStepDetected As Boolean = False
                If ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr).Contains("End") Then EndStepDetected = True

                Dim JumpStepDetected As Boolean = False
                If ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr).Contains("Jump") Then JumpStepDetected = True


                Dim WaitStepDetected As Boolean = False
                If ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr).Contains("Wait") Then WaitStepDetected = True


                ' An End label or row 49, the 50th step, finishes the read. ProfileStepNumber was
                ' already incremented, so ProfileEndCount equals ProfileStep + 1 on this call,
                ' which triggers the address resets and the chart. FillArrayFlag2 is true only
                ' after this call.
                If ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr).Contains("End") Or ProfileStep = 49 Then
                    ControlMain.ProfileEndCount = ControlMain.ProfileStepNumber
                    ControlMain.ProfileStepTimeDataAddr = ControlMain.ProfileTimeAddr1 'Reset Profile Time Address back to beginning
                    ControlMain.FillArrayFlag = False
                    ControlMain.FillArrayFlag2 = True
                Else : ControlMain.FillArrayFlag2 = False : End If
                '------------------------------------------------------------------------------------------------------------------------
                '--------------   Get Event Data   -------------
                '------------------------------------------------------------------------------------------------------------------------
                Dim EventString1AddrCol As Integer = 8
                ' Offsets 8, 10, 12 and 14 in the first event block, and 0, 2, 4 and 6 in the
                ' second, pick one register of each two-register pair. The same numbers serve as
                ' StepsEvent columns, so events 1 to 4 sit in columns 8 to 14 and events 5 to 8 in
                ' columns 0 to 6.
                Dim EventString2AddrCol As Integer = 10
                Dim EventString3AddrCol As Integer = 12
                Dim EventString4AddrCol As Integer = 14

                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepEventAddr, 16, 500)

                ComPort.UpdateOnce(0)
                '-------   Wait for Controller to return data to app   --------------
                TimeoutCtr = 0
                ' This is the same pass-counting wait, with error number 6 for the first event
                ' block.
                While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr = TimeoutCtr + 1
                    If TimeoutCtr = MainStartup.TimeoutCount Then
                        MessageBox.Show("6-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                '----------------------------------------------------------------------------------------------
                Dim Event1String As String = ""
                Dim Event2String As String = ""
                Dim Event3String As String = ""
                Dim Event4String As String = ""
                Dim Event5String As String = ""
                Dim Event6String As String = ""
                Dim Event7String As String = ""
                Dim Event8String As String = ""
                Event1String = "" + String.Format("{0:0}", ComPort.Register(0, EventString1AddrCol)) + ""
                Event2String = "" + String.Format("{0:0}", ComPort.Register(0, EventString2AddrCol)) + ""
                Event3String = "" + String.Format("{0:0}", ComPort.Register(0, EventString3AddrCol)) + ""
                Event4String = "" + String.Format("{0:0}", ComPort.Register(0, EventString4AddrCol)) + ""

                ' Event codes: 63 becomes "On", 62 "Off", and 1557 a new line plus "No Change".
                ' Other codes keep their digits.
                Event1String = Event1String.Replace("63", "On")
                Event1String = Event1String.Replace("62", "Off")
                Event1String = Event1String.Replace("1557", vbNewLine + "No Change")

                Event2String = Event2String.Replace("63", "On")
                Event2String = Event2String.Replace("62", "Off")
                Event2String = Event2String.Replace("1557", vbNewLine + "No Change")

                Event3String = Event3String.Replace("63", "On")
                Event3String = Event3String.Replace("62", "Off")
                Event3String = Event3String.Replace("1557", vbNewLine + "No Change")
                Event4String = Event4String.Replace("63", "On")
                Event4String = Event4String.Replace("62", "Off")
                Event4String = Event4String.Replace("1557", vbNewLine + "No Change")

                ControlMain.StepsEvent(ProfileStep, EventString1AddrCol) = Event1String
                ControlMain.StepsEvent(ProfileStep, EventString2AddrCol) = Event2String
                ControlMain.StepsEvent(ProfileStep, EventString3AddrCol) = Event3String
                ControlMain.StepsEvent(ProfileStep, EventString4AddrCol) = Event4String

                ' The first event address advances by 170 per step and returns to
                ' ProfileEventAddr1 on the final step, ready for the next profile.
                ControlMain.ProfileStepEventAddr = ControlMain.ProfileStepEventAddr + 170


                If ControlMain.ProfileEndCount = (ProfileStep + 1) Then
                    ControlMain.ProfileStepEventAddr = ControlMain.ProfileEventAddr1   'Reset Profile Event Address back to beginning
                End If

                '----------------------------------------------------------------------------------------------
                Dim EventString5AddrCol As Integer = 0
                Dim EventString6AddrCol As Integer = 2
                Dim EventString7AddrCol As Integer = 4
                Dim EventString8AddrCol As Integer = 6
                ' The second event block, 18 registers at ProfileStepEventAddr2, supplies events 5
                ' to 8 and follows the same 170-register stride and reset.
                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepEventAddr2, 18, 500)
                ComPort.UpdateOnce(0)

                '-------   Wait for Controller to return data to app   --------------
                TimeoutCtr = 0
                While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr = TimeoutCtr + 1
                    If TimeoutCtr = MainStartup.TimeoutCount Then
                        MessageBox.Show("7-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While

                Event5String = "" + String.Format("{0:0}", ComPort.Register(0, EventString5AddrCol)) + ""
                Event6String = "" + String.Format("{0:0}", ComPort.Register(0, EventString6AddrCol)) + ""
                Event7String = "" + String.Format("{0:0}", ComPort.Register(0, EventString7AddrCol)) + ""
                Event8String = "" + String.Format("{0:0}", ComPort.Register(0, EventString8AddrCol)) + ""

                Event5String = Event5String.Replace("63", "On")
                Event5String = Event5String.Replace("62", "Off")
                Event5String = Event5String.Replace("1557", vbNewLine + "No Change")

                Event6String = Event6String.Replace("63", "On")
                Event6String = Event6String.Replace("62", "Off")
                Event6String = Event6String.Replace("1557", vbNewLine + "No Change")

                Event7String = Event7String.Replace("63", "On")
                Event7String = Event7String.Replace("62", "Off")
                Event7String = Event7String.Replace("1557", vbNewLine + "No Change")

                Event8String = Event8String.Replace("63", "On")
                Event8String = Event8String.Replace("62", "Off")
                Event8String = Event8String.Replace("1557", vbNewLine + "No Change")

                ControlMain.StepsEvent(ProfileStep, EventString5AddrCol) = Event5String
                ControlMain.StepsEvent(ProfileStep, EventString6AddrCol) = Event6String
                ControlMain.StepsEvent(ProfileStep, EventString7AddrCol) = Event7String
                ControlMain.StepsEvent(ProfileStep, EventString8AddrCol) = Event8String


                ' All eight event texts are passed to BuildEvent.StringIt, and the returned text
                ' is appended to the step label in StepsTime column 0.
                Dim AlarmString As String = BuildEvent.StringIt(ControlMain, Profile1, Event1String, Event2String, Event3String, Event4String, Event5String, Event6String, Event7String, Event8String)

                ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr) = ControlMain.StepsTime(ProfileStep, ProfileStepTypeAddr) & AlarmString

                ControlMain.ProfileStepEventAddr2 = ControlMain.ProfileStepEventAddr2 + 170

                If ControlMain.ProfileEndCount = (ProfileStep + 1) Then
                    ControlMain.ProfileStepEventAddr2 = ControlMain.ProfileEventAddr2   'Reset Profile Event Address back to beginning
                End If
                'Get Profile Setpoint Temperatures
                '------------------------------------------------------------------------------------------------------------------------
                '--------------   Get Set Point Temp   -------------
                '------------------------------------------------------------------------------------------------------------------------
                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepRateTempAddr, 12, 500)

                ' The setpoint block holds 12 registers. The floats read with indexes 4 and 5 are
                ' the two channel setpoints that become the chart Y values.
                ComPort.UpdateOnce(0)

                '-------   Wait for Controller to return data to app   --------------
                TimeoutCtr = 0
                While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr = TimeoutCtr + 1
                    If TimeoutCtr = MainStartup.TimeoutCount Then
                        MessageBox.Show("8-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While

                ' Soak, End, Jump and Wait steps copy LastTempRead and LastTempRead2, so their
                ' points sit level with the previous setpoint. Other steps store new values
                ' formatted "00", rounded to whole numbers, and remember the unrounded floats.
                If SoakStepDetected Or EndStepDetected Or JumpStepDetected Or WaitStepDetected Then

                    ControlMain.StepsRate(ProfileStep, WaitProcessInstArrayCol) = ControlMain.LastTempRead
                    ControlMain.StepsRate(ProfileStep, WaitProcessArrayCol) = ControlMain.LastTempRead2
                    SoakStepDetected = False
                    EndStepDetected = False
                    JumpStepDetected = False
                Else
                    ControlMain.StepsRate(ProfileStep, WaitProcessInstArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, WaitProcessInstArrayCol)) + ""
                    ControlMain.LastTempRead = ComPort.Float(0, WaitProcessInstArrayCol)
                    ControlMain.StepsRate(ProfileStep, WaitProcessArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, WaitProcessArrayCol)) + ""
                    ControlMain.LastTempRead2 = ComPort.Float(0, WaitProcessArrayCol)
                End If

                ' The setpoint address moves by the same 170-register stride as the other three
                ' blocks, so all four stay on the same step.
                ControlMain.ProfileStepRateTempAddr = ControlMain.ProfileStepRateTempAddr + 170

                If ControlMain.ProfileEndCount = (ProfileStep + 1) Then

                    ControlMain.ProfileStepNumber2 = 0   ' reset step number to zero so the step array will start at the beginning (zero location) of array!
                    ProfileStep = 0

                    ControlMain.ProfileStepRateTempAddr = ControlMain.ProfileRateAddr1 'Reset Rate Profile Address back to beginning

                    ControlMain.FillArrayFlag2 = False

                    ' The channel-2 series are shown only when PV2Number is nonzero; otherwise
                    ' they are disabled but still receive points.
                    If SetupInfoTemp.PV2Number <> 0 Then
                        Profile1.Chart1.Series("Profile2").Enabled = True
                        Profile1.Chart1.Series("LineProfile2").Enabled = True
                    Else
                        Profile1.Chart1.Series("Profile2").Enabled = False
                        Profile1.Chart1.Series("LineProfile2").Enabled = False
                    End If
                    'Delete old contents of Chart 1
                    Profile1.Chart1.Series("Profile1").Points.Clear()
                    Profile1.Chart1.Series("LineProfile1").Points.Clear()
                    Profile1.Chart1.Series("Profile2").Points.Clear()
                    Profile1.Chart1.Series("LineProfile2").Points.Clear()
                    Profile1.Chart1.Titles.Clear()
                    'Add Profile Title to Graph
                    Dim i As Integer
                    ' ProfTitle is kept because the highlighting below compares its text with
                    ' ControlMain.ProfileCmBx. If the title was not added, ProfTitle stays
                    ' Nothing, the comparison throws, and the Catch skips the highlighting.
                    Dim ProfTitle As Title
                    Try                                      'used to catch the error given if a profile is not selected
                        ProfTitle = Profile1.Chart1.Titles.Add(Profile1.ProfileListBx.SelectedItem)           'Change name to selected Profile
                        With ProfTitle
                            .Alignment = ContentAlignment.TopCenter
                            .Font = New Drawing.Font("Arial", 16, FontStyle.Regular)
                            .ForeColor = Color.Navy
                        End With
                    Catch
                    End Try


                    ' Rows 0 to ProfileEndCount - 1 become points. X comes from StepsTime column
                    ' 0, and Y from StepsRate columns 4 and 5 for channels 1 and 2.
                    For i = 0 To (ControlMain.ProfileEndCount - 1)
                        Profile1.Chart1.Series("Profile1").Points.AddXY(ControlMain.StepsTime(i, 0), ControlMain.StepsRate(i, 4))
                        Profile1.Chart1.Series("LineProfile1").Points.AddXY(ControlMain.StepsTime(i, 0), ControlMain.StepsRate(i, 4))
                        Profile1.Chart1.Series("Profile2").Points.AddXY(ControlMain.StepsTime(i, 0), ControlMain.StepsRate(i, 5))
                        Profile1.Chart1.Series("LineProfile2").Points.AddXY(ControlMain.StepsTime(i, 0), ControlMain.StepsRate(i, 5))

                    Next

                    ' All points start in the normal colours, so afterwards only the active step
                    ' differs.
                    For Each b As DataPoint In Profile1.Chart1.Series("Profile2").Points
                        b.Color() = Color.DodgerBlue
                    Next

                    For Each C As DataPoint In Profile1.Chart1.Series("Profile1").Points
                        C.Color() = Color.Gray
                    Next

                    Profile1.StripStatusLbl1.Text = "Active Profle: " & ControlMain.ProfileCmBx.SelectedItem
                    Profile1.StatusStripProgressBar.Visible = False
                    Dim intstep As Integer = 0
                    Try
                        intstep = Convert.ToInt32(Convert.ToDecimal(ControlMain.StepNumber.Text))
                        If intstep <> 0 Then
                            ControlMain.ActiveStepNum = intstep
                        End If
                        If ControlMain.StepNumber.Text = "0" And ControlMain.ActiveStepNum > 0 Then
                            Dim PtTest1 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile1").Points.Item(ControlMain.ActiveStepNum - 1)
                            Dim PtTest4 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile2").Points.Item(ControlMain.ActiveStepNum - 1)
                            PtTest1.Color = Color.Gray
                            PtTest4.Color = Color.DodgerBlue
                        End If

                        If intstep > 1 Then
                            Dim PtTest1 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1)

                            ' The active step turns green only when the charted profile's title
                            ' matches the selection in ControlMain.ProfileCmBx. For any other
                            ' profile the point gets the normal colours.
                            If ProfTitle.Text = ControlMain.ProfileCmBx.SelectedItem Then
                                PtTest1.Color = Color.LightGreen
                            Else
                                PtTest1.Color = Color.Gray
                            End If

                            Dim PtTest4 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1)

                            If ProfTitle.Text = ControlMain.ProfileCmBx.SelectedItem Then
                                PtTest4.Color = Color.Green
                            Else
                                PtTest4.Color = Color.DodgerBlue
                            End If

                            Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 2).Color = Color.Gray
                            Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 2).Color = Color.DodgerBlue
                        Else
                            If intstep = 1 Then
                                If Profile1.Chart1.Series.Item("Profile2").Points.Count > 0 Then
                                    Dim PtTest4 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1)
                                    If ProfTitle.Text = ControlMain.ProfileCmBx.SelectedItem Then
                                        PtTest4.Color = Color.Green
                                    Else
                                        PtTest4.Color = Color.DodgerBlue
                                    End If
                                    If Profile1.Chart1.Series.Item("Profile1").Points.Count > 0 Then
                                        Dim PtTest1 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1)
                                        If ProfTitle.Text = ControlMain.ProfileCmBx.SelectedItem Then
                                            PtTest1.Color = Color.LightGreen
                                        Else
                                            PtTest1.Color = Color.Gray
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Catch
                    End Try

                    ControlMain.ShowGraphFlag2 = False 'set show graph flag to false until flag is set to true by the get profile routine
                    ' Polling resumes once the chart has been drawn.
                    MainStartup.PauseSerialComPort = False

                End If

            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Handles one step per call for a layout whose step fields sit 100 registers apart. Each
    ''' field's address is a ControlMain value plus SetupInfoTemp.RuiOffset. ProfileStepNumber is
    ''' the 0-based row of ControlMain.PMStepsAll. Each call reads the step type and then only the
    ''' blocks that type needs, builds the label, and moves all ten address fields forward by 100.
    ''' An unused or zero type stops the read with a one-time message kept by PMProfileError.
    ''' </summary>
    Public Shared Sub PMData(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal Profile1 As Profile1)
        Try
            '=========================================================================================================================
            'This routine reads the profile program from the controllers and displays it on the graphical display of the selected program.
            '=========================================================================================================================
            'Variables
            'ModBus Necessary Variables
            Dim SlaveAddress As Integer
            Dim TimeoutCtr As Integer
            Dim ReadControllerResults As Short = 0

            Dim ProfileStep As Short
            ' Register addresses come from the ControlMain fields with these names, not from these
            ' locals. The ArrayCol values, and StepTypeAddr, are the PMStepsAll columns.
            Dim ProfileStepTypeAddr As Short = 0
            Dim ProfileTarget1SPAddr As Short = 1
            Dim ProfileRateAddr As Short = 2
            Dim ProfileEvent1Addr As Short = 3
            Dim ProfileWaitProcessInstAddr As Short = 4
            Dim ProfileWaitProcessAddr As Short = 5
            Dim ProfileJumpStepAddr As Short = 8
            Dim ProfileJumpProfileAddr As Short = 10
            Dim ProfileEndBehaviorAddr As Short = 12
            Dim ProfileEndSP1Addr As Short = 14
            Dim ProfileDOWAddr As Short = 16
            Dim ProfileTargetSP2Addr As Short = 18
            Dim StepTypeAddr As Short = 0
            Dim Target1SPArrayCol As Short = 1
            Dim TimeArrayCol As Short = 3
            Dim WaitProcessInstArrayCol As Short = 4
            Dim WaitProcessArrayCol As Short = 5
            Dim RateArrayCol As Short = 6
            Dim Event1ArrayCol As Short = 8
            Dim Event2ArrayCol As Short = 9
            Dim Event3ArrayCol As Short = 10
            Dim Event4ArrayCol As Short = 11
            Dim EndBehaviorArrayCol As Short = 14
            Dim EndSP1ArrayCol As Short = 15
            Dim EndSP2ArrayCol As Short = 16
            Dim DayoftheWeekCol As Short = 20
            Dim Target2SPArrayCol As Short = 18
            Dim ProfileTimeAddrTempPM As Short = 0
            Dim ProfileTimeTempPM As String = ""
            Dim ProfileWaitTempPM As String = ""
            Dim PMDayoftheWeekString As String = ""
            Dim WaitString As String = ""
            Dim PMTotalData As String = ""


            Dim TempCnt As Integer  'used to update main progress bar
            '------------------------------------------------------------------------------------------------------------------------

            'Gets Slave Address
            SlaveAddress = SetupInfoTemp.NetworkAddr

            '------------------------------------------------------------------------------------------------------------------------
            '   Loop to get Profile Data
            '------------------------------------------------------------------------------------------------------------------------
            If ControlMain.ShowGraphFlag3 = True And ControlMain.FillArrayFlag = True And ControlMain.PMProfileError = False Then


                'Read the different register values that are to be displayed on the charts.
                ProfileStep = ControlMain.ProfileStepNumber
                '------------------------------------------------------------------------------------------------------------------------
                '--------------   Get Step Type   -------------
                '------------------------------------------------------------------------------------------------------------------------
                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileStepTypeAddr + SetupInfoTemp.RuiOffset, 1, 500)

                ' The step type is read at ProfileStepTypeAddr + RuiOffset. That field grows by
                ' 100 per step, so row n reads its row-0 address plus 100 × n.
                ComPort.UpdateOnce(0)
                '-------   Wait for Controller to return data to app   --------------
                TimeoutCtr = 0
                While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr = TimeoutCtr + 1
                    If TimeoutCtr = MainStartup.TimeoutCount Then
                        MessageBox.Show("9-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While

                '------------------------------------------------------------------------------------------------------------------------
                Dim StepTypeStr As String = ""
                ' The code is kept as digits, such as 143 for ramp time. The tests and Replace
                ' calls below work on this text.
                StepTypeStr = "" + String.Format("{0:0}", ComPort.Register(0, 0)) + ""

                'if program is empty or controller returns 0 then output an error
                If Not (StepTypeStr.Contains("50") Or StepTypeStr = "0") Then
                    ' Codes 50 and 0 go to the error Else at the end. Code 81 (ramp rate) reads a
                    ' two-register float at ProfileRateAddr into column 6, formatted "00" and so
                    ' rounded to a whole number.
                    If StepTypeStr.Contains("81") Then
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileRateAddr + SetupInfoTemp.RuiOffset, 2, 500)
                        ComPort.UpdateOnce(0)
                        '-------   Wait for Controller to return data to app   --------------
                        TimeoutCtr = 0
                        While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                            TimeoutCtr = TimeoutCtr + 1
                            If TimeoutCtr = MainStartup.TimeoutCount Then
                                MessageBox.Show("10-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        ControlMain.PMStepsAll(ProfileStep, RateArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""

                    End If

                    ' Ramp rate (81) and ramp time (143) read the two target setpoints as floats
                    ' into columns 1 and 18. Those columns are the chart Y values for channels 1
                    ' and 2.
                    If StepTypeStr.Contains("81") Or StepTypeStr.Contains("143") Then
                        '------------------------------------------------------------------------------------------------------------------------
                        '--------------   Get Target 1 and Target 2 Temp   -------------
                        '------------------------------------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileTarget1SPAddr + SetupInfoTemp.RuiOffset, 2, 500)

                        ComPort.UpdateOnce(0)
                        '-------   Wait for Controller to return data to app   --------------
                        TimeoutCtr = 0
                        While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                            TimeoutCtr = TimeoutCtr + 1
                            If TimeoutCtr = MainStartup.TimeoutCount Then
                                MessageBox.Show("11-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        ControlMain.PMStepsAll(ProfileStep, Target1SPArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""

                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileTargetSP2Addr + SetupInfoTemp.RuiOffset, 2, 500)
                        ComPort.UpdateOnce(0)
                        TimeoutCtr = 0
                        While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                            TimeoutCtr = TimeoutCtr + 1
                            If TimeoutCtr = MainStartup.TimeoutCount Then
                                MessageBox.Show("12-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        ControlMain.PMStepsAll(ProfileStep, Target2SPArrayCol) = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""

                    End If
                    ' Wait Time (1543) reads the weekday code into column 20, but only when
                    ' F4CommOK reports success.
                    If StepTypeStr.Contains("1543") Then
                        '--------------   Get Day of Week if Wait Step   -------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileDayOfWeekAddr + SetupInfoTemp.RuiOffset, 1, 500)
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ControlMain.PMStepsAll(ProfileStep, DayoftheWeekCol) = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                        End If
                    End If


                    ' Jump (116) and End (27) read six registers from ProfileJumpStepAddr. Offsets
                    ' 0, 2 and 4 go to columns 14, 15 and 16: Jump shows the first two as target
                    ' step and count, and End decodes the third as its end type.
                    If StepTypeStr.Contains("116") Or StepTypeStr.Contains("27") Then
                        '------------------------------------------------------------------------------------------------------------------------
                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileJumpStepAddr + SetupInfoTemp.RuiOffset, 6, 500)

                        ComPort.UpdateOnce(0)
                        '-------   Wait for Controller to return data to app   --------------
                        TimeoutCtr = 0
                        While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                            TimeoutCtr = TimeoutCtr + 1
                            If TimeoutCtr = MainStartup.TimeoutCount Then
                                MessageBox.Show("13-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        ControlMain.PMStepsAll(ProfileStep, EndBehaviorArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                        ControlMain.PMStepsAll(ProfileStep, EndSP1ArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                        ControlMain.PMStepsAll(ProfileStep, EndSP2ArrayCol) = "" + String.Format("{0:00}", ComPort.Register(0, 4)) + ""
                    End If


                    '------------------------------------------------------------------------------------------------------------------------
                    '--------------   Get Time Event   -------------
                    '------------------------------------------------------------------------------------------------------------------------
                    ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileTimeAddr + SetupInfoTemp.RuiOffset, 6, 500)

                    ' The three time fields at offsets 0, 2 and 4 of the time block are padded to
                    ' two digits and stored in columns 3, 4 and 5. They appear joined with colons
                    ' in the Soak, Wait Time and Ramp Time labels.
                    ComPort.UpdateOnce(0)
                    '-------   Wait for Controller to return data to app   --------------
                    TimeoutCtr = 0
                    While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCtr = TimeoutCtr + 1
                        If TimeoutCtr = MainStartup.TimeoutCount Then
                            MessageBox.Show("14-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While

                    ProfileTimeTempPM = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                    ControlMain.PMStepsAll(ProfileStep, TimeArrayCol) = ProfileTimeTempPM

                    ProfileWaitTempPM = "" + String.Format("{0:00}", ComPort.Register(0, 2)) + ""
                    ControlMain.PMStepsAll(ProfileStep, WaitProcessInstArrayCol) = ProfileWaitTempPM

                    PMDayoftheWeekString = "" + String.Format("{0:00}", ComPort.Register(0, 4)) + ""
                    ControlMain.PMStepsAll(ProfileStep, WaitProcessArrayCol) = PMDayoftheWeekString

                    ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileEvent1Addr + SetupInfoTemp.RuiOffset, 8, 500)

                    ' Events 1 to 4 come from offsets 0, 2, 4 and 6 of the event block. Code 62
                    ' becomes "Off", 63 becomes "On", and other codes stay as two-digit text.
                    ComPort.UpdateOnce(0)
                    '-------   Wait for Controller to return data to app   --------------
                    TimeoutCtr = 0

                    While ComPort.IsBusy(0) And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                        TimeoutCtr = TimeoutCtr + 1
                        If TimeoutCtr = MainStartup.TimeoutCount Then
                            MessageBox.Show("15-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While

                    ControlMain.PMStepsAll(ProfileStep, Event1ArrayCol) = ("" + String.Format("{0:00}", ComPort.Register(0, 0)) + "").Replace("62", "Off").Replace("63", "On")
                    ControlMain.PMStepsAll(ProfileStep, Event2ArrayCol) = ("" + String.Format("{0:00}", ComPort.Register(0, 2)) + "").Replace("62", "Off").Replace("63", "On")
                    ControlMain.PMStepsAll(ProfileStep, Event3ArrayCol) = ("" + String.Format("{0:00}", ComPort.Register(0, 4)) + "").Replace("62", "Off").Replace("63", "On")
                    ControlMain.PMStepsAll(ProfileStep, Event4ArrayCol) = ("" + String.Format("{0:00}", ComPort.Register(0, 6)) + "").Replace("62", "Off").Replace("63", "On")

                    Dim NumStr As String = String.Format("{0:0}", ProfileStep + 1)
                    ' The codes become labels: 87 Soak, 81 Ramp Rate, 144 Wait Event, 209 Wait
                    ' Process, 210 Wait Both, 1543 Wait Time, 50 Unused, 116 Jump, 143 Ramp Time
                    ' and 27 End. For example, row 0 with code 143 and times 00, 45, 00 gives "1:
                    ' Ramp", "Time:" and "00:45:00".
                    StepTypeStr = StepTypeStr.Replace("87", NumStr & ": Soak" & vbNewLine & "Time:" & vbNewLine & ProfileTimeTempPM & ":" & ProfileWaitTempPM & ":" & PMDayoftheWeekString)
                    StepTypeStr = StepTypeStr.Replace("81", NumStr & ": Ramp" & vbNewLine & "Rate: " & vbNewLine & ControlMain.PMStepsAll(ProfileStep, RateArrayCol))
                    StepTypeStr = StepTypeStr.Replace("144", NumStr & ": Wait Event")
                    StepTypeStr = StepTypeStr.Replace("209", NumStr & ": Wait Process")
                    StepTypeStr = StepTypeStr.Replace("210", NumStr & ": Wait Both")
                    StepTypeStr = StepTypeStr.Replace("1543", NumStr & ": Wait Time" & vbNewLine & "Time:" & vbNewLine & ProfileTimeTempPM & ":" & ProfileWaitTempPM & ":" & PMDayoftheWeekString)
                    StepTypeStr = StepTypeStr.Replace("50", NumStr & ": Unused")
                    StepTypeStr = StepTypeStr.Replace("116", NumStr & ": Jump" & vbNewLine & " to Step " & ControlMain.PMStepsAll(ProfileStep, EndBehaviorArrayCol) & vbNewLine & "Count = " & ControlMain.PMStepsAll(ProfileStep, EndSP1ArrayCol))
                    StepTypeStr = StepTypeStr.Replace("143", NumStr & ": Ramp" & vbNewLine & "Time:" & vbNewLine & ProfileTimeTempPM & ":" & ProfileWaitTempPM & ":" & PMDayoftheWeekString)
                    StepTypeStr = StepTypeStr.Replace("27", "End" + vbNewLine + vbNewLine)

                    ' The label is stored in column 0 before the extra lines are built. The
                    ' Contains tests below read it from there.
                    ControlMain.PMStepsAll(ProfileStep, StepTypeAddr) = (StepTypeStr)
                    TempCnt = 0 ' initialize temp value counter
                    Try
                        Profile1.StatusStripProgressBar.Visible = True
                        Profile1.StatusStripProgressBar.Value = ControlMain.ProfileStepNumber + TempCnt
                        Profile1.StripStatusLbl1.Text = "Profile Loading..."
                    Catch
                    End Try

                    ' The step number advances before the end test, so on the End call
                    ' ProfileEndCount becomes ProfileStep + 1, which triggers the chart block
                    ' below.
                    ControlMain.ProfileStepNumber = ControlMain.ProfileStepNumber + 1 'increment profile step number
                    TempCnt = TempCnt + 1 ' increment temp counter

                    Dim SoakStepDetected As Boolean = False
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Soak") Then SoakStepDetected = True
                    Dim EndStepDetected As Boolean = False
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("End") Then EndStepDetected = True
                    Dim JumpStepDetected As Boolean = False
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Jump") Then JumpStepDetected = True
                    Dim WaitStepDetected As Boolean = False
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Wait") Then WaitStepDetected = True

                    '------------------------------------------------------------------------------------------------------------------------
                    '------------------------------------------------------------------------------------------------------------------------
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("End") Or ProfileStep = 39 Then
                        ' Row 39, the 40th step, is the last row this layout reads, even without
                        ' an End step.
                        ControlMain.ProfileEndCount = ControlMain.ProfileStepNumber
                        ControlMain.FillArrayFlag = False
                        ControlMain.FillArrayFlag2 = True
                    Else
                        ControlMain.FillArrayFlag2 = False
                    End If
                    '------------------------------------------------------------------------------------------------------------------------
                    '--------------   Get Event Data   -------------
                    '------------------------------------------------------------------------------------------------------------------------
                    If ControlMain.ProfileEndCount = (ProfileStep + 1) Then
                        ControlMain.ProfileStepEventAddr = ControlMain.ProfileEventAddr1   'Reset Profile Event Address back to beginning
                    End If

                    ' Wait Time steps add a weekday line: 1567 Every Day, 1566 Week Days, 1565
                    ' Sunday, and 1559 Monday through 1564 Saturday. Column 20 holds text, which
                    ' Select Case converts for the numeric cases, so "1561" gives "Wednesday".
                    ' Other codes leave the day blank.
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Wait Time") Then
                        WaitString = ""
                        Select Case ControlMain.PMStepsAll(ProfileStep, DayoftheWeekCol)
                            Case 1567
                                WaitString = "Every Day"
                            Case 1566
                                WaitString = "Week Days"
                            Case 1565
                                WaitString = "Sunday"
                            Case 1559
                                WaitString = "Monday"
                            Case 1560
                                WaitString = "Tuesday"
                            Case 1561
                                WaitString = "Wednesday"
                            Case 1562
                                WaitString = "Thursday"
                            Case 1563
                                WaitString = "Friday"
                            Case 1564
                                WaitString = "Saturday"
                        End Select
                        PMTotalData = vbNewLine + vbNewLine + "Day of Week:" + vbNewLine + WaitString
                    End If

                    ' End type codes in column 16 are rewritten in place: 62 becomes Control Off,
                    ' 47 SP Hold and 100 SP User. The result follows an "End Type:" line.
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("End") Then
                        ControlMain.PMStepsAll(ProfileStep, EndSP2ArrayCol) = ControlMain.PMStepsAll(ProfileStep, EndSP2ArrayCol).Replace("62", "Control Off").Replace("47", "SP Hold").Replace("100", "SP User")
                        PMTotalData = PMTotalData + "End Type:" + vbNewLine + ControlMain.PMStepsAll(ProfileStep, EndSP2ArrayCol)
                    End If

                    ' Event 1 and 2 lines are added only when the main form's event labels are
                    ' visible, and those labels' text is used as the captions.
                    If ControlMain.EventText1.Visible = True Then
                        PMTotalData = PMTotalData + vbNewLine + vbNewLine + ControlMain.EventText1.Text + ": " + ControlMain.PMStepsAll(ProfileStep, Event1ArrayCol)
                    End If
                    If ControlMain.EventText2.Visible = True Then
                        PMTotalData = PMTotalData + vbNewLine + ControlMain.EventText2.Text + ": " + ControlMain.PMStepsAll(ProfileStep, Event2ArrayCol)
                    End If

                    ' Wait Process and Wait Both steps append "Wait a:b": the instance register,
                    ' then the float threshold rounded by format "00". Each part stays empty when
                    ' its read does not report success.
                    If ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Wait Both") Or ControlMain.PMStepsAll(ProfileStep, StepTypeAddr).Contains("Wait Process") Then
                        Dim ProfileWaitProcessInstTemp As String = ""
                        Dim ProfileWaitProcessTemp As String = ""

                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileWaitProcessInstAddr + SetupInfoTemp.RuiOffset, 1, 500)


                        ComPort.UpdateOnce(0)

                        If WaitFor.F4CommOK(ComPort) = True Then

                            ProfileWaitProcessInstTemp = "" + String.Format("{0:00}", ComPort.Register(0, 0)) + ""
                        End If

                        ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.ProfileWaitProcessAddr + SetupInfoTemp.RuiOffset, 2, 500)


                        ComPort.UpdateOnce(0)

                        If WaitFor.F4CommOK(ComPort) = True Then
                            ProfileWaitProcessTemp = "" + String.Format("{0:00}", ComPort.Float(0, 0)) + ""
                        End If
                        'Outputs Wait Process into Profile Step
                        PMTotalData = PMTotalData + vbNewLine + "Wait " + ProfileWaitProcessInstTemp + ":" + ProfileWaitProcessTemp
                    End If

                    ControlMain.PMStepsAll(ProfileStep, StepTypeAddr) = ControlMain.PMStepsAll(ProfileStep, StepTypeAddr) + PMTotalData

                    ' Soak, End, Jump and Wait steps put the last setpoints into columns 1 and 18,
                    ' so they plot level with the previous step. Other steps update LastTempRead
                    ' from their own columns.
                    If SoakStepDetected Or EndStepDetected Or JumpStepDetected Or WaitStepDetected Then
                        ControlMain.PMStepsAll(ProfileStep, Target1SPArrayCol) = ControlMain.LastTempRead
                        ControlMain.PMStepsAll(ProfileStep, Target2SPArrayCol) = ControlMain.LastTempRead2
                        SoakStepDetected = False
                        EndStepDetected = False
                        JumpStepDetected = False
                        WaitStepDetected = False
                    Else
                        ControlMain.LastTempRead = ControlMain.PMStepsAll(ProfileStep, Target1SPArrayCol)
                        ControlMain.LastTempRead2 = ControlMain.PMStepsAll(ProfileStep, Target2SPArrayCol)
                    End If

                    ' All ten address fields move together to the next step's block. They must
                    ' stay in step with ProfileStepNumber, because each read above uses the
                    ' current values directly.
                    ControlMain.ProfileStepTypeAddr = ControlMain.ProfileStepTypeAddr + 100
                    ControlMain.ProfileTarget1SPAddr = ControlMain.ProfileTarget1SPAddr + 100
                    ControlMain.ProfileTimeAddr = ControlMain.ProfileTimeAddr + 100
                    ControlMain.ProfileRateAddr = ControlMain.ProfileRateAddr + 100
                    ControlMain.ProfileEvent1Addr = ControlMain.ProfileEvent1Addr + 100
                    ControlMain.ProfileWaitProcessAddr = ControlMain.ProfileWaitProcessAddr + 100
                    ControlMain.ProfileJumpStepAddr = ControlMain.ProfileJumpStepAddr + 100
                    ControlMain.ProfileTargetSP2Addr = ControlMain.ProfileTargetSP2Addr + 100
                    ControlMain.ProfileWaitProcessInstAddr = ControlMain.ProfileWaitProcessInstAddr + 100
                    ControlMain.ProfileDayOfWeekAddr = ControlMain.ProfileDayOfWeekAddr + 100


                    'If the step is the last step in the saved profile create the graph.
                    If ControlMain.ProfileEndCount = (ProfileStep + 1) Then
                        ControlMain.ProfileStepNumber2 = 0   ' reset step number to zero so the step array will start at the beginning (zero location) of array!
                        ProfileStep = 0          ' reset zero for step number
                        ControlMain.FillArrayFlag2 = False           'reset the fill array flag 2
                        ' The channel-2 series are shown only when ZoneLoopComboBox2 is 0 and
                        ' ZoneButton2 is "YES"; otherwise they are disabled but still receive
                        ' points.
                        If SetupInfoTemp.ZoneLoopComboBox2 = 0 And SetupInfoTemp.ZoneButton2 = "YES" Then
                            Profile1.Chart1.Series("Profile2").Enabled = True
                            Profile1.Chart1.Series("LineProfile2").Enabled = True
                        Else
                            Profile1.Chart1.Series("Profile2").Enabled = False
                            Profile1.Chart1.Series("LineProfile2").Enabled = False
                        End If
                        'Delete old contents of Chart 1
                        Profile1.Chart1.Series("Profile1").Points.Clear()
                        Profile1.Chart1.Series("LineProfile1").Points.Clear()
                        Profile1.Chart1.Series("Profile2").Points.Clear()
                        Profile1.Chart1.Series("LineProfile2").Points.Clear()

                        Profile1.Chart1.Titles.Clear()
                        Dim ProfTitle As Title
                        'Add Profile Title to Graph
                        Try                                      'used to catch the error given if a profile is not selected
                            ProfTitle = Profile1.Chart1.Titles.Add(Profile1.ProfileListBx.SelectedItem)           'Change name to selected Profile
                            With ProfTitle
                                .Alignment = ContentAlignment.TopCenter
                                .Font = New Drawing.Font("Arial", 16, FontStyle.Regular)
                                .ForeColor = Color.Navy
                            End With
                        Catch
                        End Try

                        Dim i As Integer = 0
                        For i = 0 To (ControlMain.ProfileEndCount - 1)
                            ' Points take PMStepsAll column 0 as X and columns 1 and 18 as Y for
                            ' channels 1 and 2, over rows 0 to ProfileEndCount - 1.
                            Profile1.Chart1.Series("Profile1").Points.AddXY(ControlMain.PMStepsAll(i, 0), ControlMain.PMStepsAll(i, 1))
                            Profile1.Chart1.Series("LineProfile1").Points.AddXY(ControlMain.PMStepsAll(i, 0), ControlMain.PMStepsAll(i, 1))
                            Profile1.Chart1.Series("Profile2").Points.AddXY(ControlMain.PMStepsAll(i, 0), ControlMain.PMStepsAll(i, 18))
                            Profile1.Chart1.Series("LineProfile2").Points.AddXY(ControlMain.PMStepsAll(i, 0), ControlMain.PMStepsAll(i, 18))
                        Next

                        For Each b As DataPoint In Profile1.Chart1.Series("Profile2").Points
                            b.Color() = Color.DodgerBlue
                        Next
                        For Each C As DataPoint In Profile1.Chart1.Series("Profile1").Points
                            C.Color() = Color.Gray
                        Next

                        Profile1.StripStatusLbl1.Text = "Active Profle: " & ControlMain.ProfileCmBx.SelectedItem
                        Profile1.StatusStripProgressBar.Visible = False
                        Dim intstep As Integer = 0
                        Try
                            ' Highlighting follows F4Data: the current point turns green and the
                            ' previous one gets the normal colours. There is no title comparison
                            ' as in F4TData, and failures are absorbed by the Catch.
                            intstep = Convert.ToInt32(Convert.ToDecimal(ControlMain.StepNumber.Text))
                            If intstep <> 0 Then
                                ControlMain.ActiveStepNum = intstep
                            End If
                            If ControlMain.StepNumber.Text = "0" And ControlMain.ActiveStepNum > 0 Then
                                Dim PtTest1 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile1").Points.Item(ControlMain.ActiveStepNum - 1)
                                Dim PtTest4 As DataVisualization.Charting.DataPoint = Profile1.Chart1.Series.Item("Profile2").Points.Item(ControlMain.ActiveStepNum - 1)
                                PtTest1.Color = Color.Gray
                                PtTest4.Color = Color.DodgerBlue
                            End If

                            If intstep > 1 Then
                                Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1).Color = Color.LightGreen
                                Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1).Color = Color.Green
                                Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 2).Color = Color.Gray
                                Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 2).Color = Color.DodgerBlue
                            Else
                                If intstep = 1 Then
                                    If Profile1.Chart1.Series.Item("Profile2").Points.Count > 0 Then
                                        Profile1.Chart1.Series.Item("Profile2").Points.Item(intstep - 1).Color = Color.Green
                                        If Profile1.Chart1.Series.Item("Profile1").Points.Count > 0 Then
                                            Profile1.Chart1.Series.Item("Profile1").Points.Item(intstep - 1).Color = Color.LightGreen
                                        End If
                                    End If
                                End If
                            End If
                        Catch
                        End Try

                        ControlMain.ShowGraphFlag3 = False 'set show graph flag to false until flag is set to true by the get profile routine

                    End If

                Else
                    ' For an unused or zero type, the message appears only once, because
                    ' PMProfileError stays set; until it is cleared, later calls skip the read
                    ' entirely. The graph and fill flags are cleared and polling resumes.
                    If ControlMain.PMProfileError = False Then
                        ControlMain.PMProfileError = True
                        MessageBox.Show("Profile not present or Profile Program is uncomplete!  Unused Step Type  detected in profile program, please edit the profile and get rid of the Unused step")
                    End If
                    ControlMain.ShowGraphFlag3 = False
                    ControlMain.FillArrayFlag = False
                    MainStartup.PauseSerialComPort = False
                End If
            End If
        Catch
        End Try

    End Sub

End Class
