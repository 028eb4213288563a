' Event handlers for the profile editor form that keep the step fields of TempProfile in line with
' its controls, write a calendar start to the controller through ComPort, and reload profile
' names. Four of the five handlers act only when IsLoaded is set, and each of those first calls
' SelectForm.Used with the same argument list. The field handlers write to the row of TempProfile
' picked by StepLstBx and do nothing when no step is selected. The calendar start writes hour,
' minute and day registers from row 0 of TempProfile, reads the profile number for the
' ProfileLstBx selection, then writes that profile's start register, checking WaitFor.F4CommOK
' after each exchange. The refresh pauses the serial port while ReadF4Profile.Names runs eight
' times, then clears every ProfileTable and the step list.
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

    ''' <summary>
    ''' Runs on each change of the text, so partial entries are checked as they are typed. Only the
    ''' step selected in StepLstBx is updated, and nothing happens while the box is hidden or empty.
    ''' Errors thrown inside are caught and dropped.
    ''' </summary>
    Private Sub AutoDayTxBx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoDayTxBx.TextChanged
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If Not (StepLstBx.SelectedIndex = -1) And AutoDayTxBx.Visible Then
                    Dim StepIndex As Integer = StepLstBx.SelectedIndex
                    If AutoDayTxBx.Text <> NoString Then
                        If AutoDayTxBx.Text = "0" Then
                            ' Setting Text here raises TextChanged again, so the nested call
                            ' stores 1, and this call then goes on with "1" and stores it again. A
                            ' typed 0 is never kept.
                            AutoDayTxBx.Text = "1"
                        End If
                        ' Text that is not a whole number is reported below and nothing is stored.
                        Dim AutoDay As Integer
                        ' The first test lets through both text that does not parse and numbers
                        ' from 1 to 31, and the second TryParse splits those two cases. So "15"
                        ' stores 15, while "45" or "-2" parse but fall to the day-range message
                        ' with nothing stored.
                        If Not Integer.TryParse(AutoDayTxBx.Text, AutoDay) OrElse (AutoDay > 0 AndAlso AutoDay < 32) Then
                            If Integer.TryParse(AutoDayTxBx.Text, AutoDay) Then
                                TempProfile.Rows(StepIndex)("AutoStartDAY") = AutoDay
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Not a valid Day value, Enter a number between 1-31")
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after the box passes validation, so the value is checked when focus leaves rather than
    ''' on each keystroke. Empty text leaves EndF4SP2 of the selected step unchanged, and any thrown
    ''' error is dropped.
    ''' </summary>
    Private Sub EndSP2TxBx_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndSP2TxBx.Validated
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim StepIndex As Integer = StepLstBx.SelectedIndex
                    If EndSP2TxBx.Text <> NoString Then
                        Dim SetPoint As Double
                        If Double.TryParse(EndSP2TxBx.Text, SetPoint) Then
                            ' The box is redrawn with two decimals while the row keeps the parsed
                            ' value itself, so typing 25.5 shows "25.50" and stores 25.5.
                            EndSP2TxBx.Text = FormatNumber(SetPoint, 2)
                            TempProfile.Rows(StepIndex)("EndF4SP2") = SetPoint
                        Else
                            MessageBox.Show("Not a valid number")
                            ' After invalid input the box shows the row's stored EndF4SP2 value
                            ' again.
                            EndSP2TxBx.Text = TempProfile.Rows(StepIndex)("EndF4SP2").ToString()
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Everything here, including the confirmation question, runs only when IsLoaded is set, and
    ''' answering No ends the handler with nothing written. Unlike the field handlers, any exception
    ''' is shown in a message instead of being dropped.
    ''' </summary>
    Private Sub CalendarStartBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarStartBtn.Click
        Dim ProfileNumber As Integer
        If IsLoaded Then
            Try
                SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                If MessageBox.Show("Are you sure you want to Calender Start the selected Profile?", "Important Question", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    If ProfileLstBx.SelectedIndex <> -1 Then
                        ' Both save calls run before row 0 is read, so whatever they put into
                        ' TempProfile is what gets written to the controller.
                        SaveCmboBxValues(TempProfile)
                        SaveTextBxValues(TempProfile)

                        ' Hour, minute and day always come from row 0 of TempProfile, whatever
                        ' step is selected. Convert.ToInt16 throws on a value outside the Int16
                        ' range; hour and minute are converted before any write, and the Catch
                        ' below reports the error.
                        Dim AutoHour As Integer = Convert.ToInt16(TempProfile.Rows(0)("AutoStartHR"))
                        Dim AutoMinute As Integer = Convert.ToInt16(TempProfile.Rows(0)("AutoStartMIN"))
                        ' Each write follows the same order: preset slot 0 of ComPort, put the
                        ' value in Register(0, 0), send once, then wait. If the wait does not
                        ' report OK, the sequence stops with a message.
                        ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16582, CInt(My.Forms.MainStartup.UpdateRate1))
                        ComPort.Register(0, 0) = CShort(AutoHour)
                        ComPort.UpdateOnce(0)
                        If Not WaitFor.F4CommOK(ComPort) Then
                            MessageBox.Show("Calendar Start could not be written to the controller!")
                            Exit Sub
                        End If

                        ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16580, CInt(My.Forms.MainStartup.UpdateRate1))
                        ComPort.Register(0, 0) = CShort(AutoMinute)
                        ComPort.UpdateOnce(0)
                        If Not WaitFor.F4CommOK(ComPort) Then
                            MessageBox.Show("Calendar Start could not be written to the controller!")
                            Exit Sub
                        End If

                        Dim DayName As String = TempProfile.Rows(0)("AutoStartDOW").ToString()
                        Dim DayValue As Integer = 0
                        Dim ProfileAddress As Integer
                        ' Sunday maps to 1565, and Monday through Saturday map to 1559 up to 1564
                        ' in order. A DayName that matches none of these leaves DayValue at 0, and
                        ' 0 is then written.
                        Select Case DayName
                            Case "Sunday"
                                DayValue = 1565
                            Case "Monday"
                                DayValue = 1559
                            Case "Tuesday"
                                DayValue = 1560
                            Case "Wednesday"
                                DayValue = 1561
                            Case "Thursday"
                                DayValue = 1562
                            Case "Friday"
                                DayValue = 1563
                            Case "Saturday"
                                DayValue = 1564
                        End Select
                        ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 16584, CInt(My.Forms.MainStartup.UpdateRate1))
                        ComPort.Register(0, 0) = CShort(DayValue)
                        ComPort.UpdateOnce(0)
                        If Not WaitFor.F4CommOK(ComPort) Then
                            MessageBox.Show("Calendar Start could not be written to the controller!")
                            Exit Sub
                        End If

                        ' Each list position is two registers apart, so index 0 reads 48002 and
                        ' index 3 reads 48008. The single value read becomes ProfileNumber, which
                        ' sets the address of the next write.
                        ProfileAddress = 48002 + ProfileLstBx.SelectedIndex * 2
                        ComPort.ReadHoldingRegisters(0, CShort(SetupInfoTemp.NetworkAddr), ProfileAddress, 1, CInt(My.Forms.MainStartup.UpdateRate1))
                        ComPort.UpdateOnce(0)
                        If WaitFor.F4CommOK(ComPort) = True Then
                            ' The read used slot 0 like the writes, so Register(0, 0) now holds
                            ' the value returned by the controller.
                            ProfileNumber = ComPort.Register(0, 0)
                        Else
                            MessageBox.Show("Calendar Start could not be written to the controller!")
                            Exit Sub
                        End If

                        ' The target register is 18486 plus two per profile number, so profile 1
                        ' gives 18486 and profile 3 gives 18490. If the read above did not report
                        ' OK, the sequence stops before this write.
                        ComPort.PresetSingleRegister(0, CShort(SetupInfoTemp.NetworkAddr), 18486 + (ProfileNumber - 1) * 2, CInt(My.Forms.MainStartup.UpdateRate1))
                        ' The same value, 1783, is written whatever day and time were chosen,
                        ' since those went to their own registers above. A ProfileNumber of 0 read
                        ' back would give 18484, two below the register for profile 1.
                        ComPort.Register(0, 0) = 1783
                        ComPort.UpdateOnce(0)
                        If Not WaitFor.F4CommOK(ComPort) Then
                            MessageBox.Show("Calendar Start could not be written to the controller!")
                            Exit Sub
                        End If

                        MessageBox.Show("Calendar Start Added to  selected Profile!")
                        ' The label is built from DayOfWeekCmboBx and the hour and minute boxes,
                        ' not from row 0 of TempProfile that was sent, so it shows what the
                        ' controls hold.
                        ControlMain.CalenderLbl.Text = CStr(DayOfWeekCmboBx.SelectedItem & vbCrLf & AutoHourTxBx.Text & ":" & AutoMinuteTxBx.Text)
                    Else
                        MessageBox.Show("Please Select a Profile, before trying to add Calendar Start to the Profile!")
                    End If
                End If
            Catch ex As Exception
                ' The controller keeps any writes completed before the exception.
                MessageBox.Show("Calendar Start was not completed: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs without the IsLoaded check and without a Try, and only when F4ChannelNumber is below 4
    ''' and not 0.
    ''' </summary>
    Private Sub RefreshBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshBtn.Click
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            Dim SelectedProfile As Integer = ControlMain.ProfileCmBx.SelectedIndex
            ProfileLstBx.Items.Clear()
            Profile1.ProfileListBx.Items.Clear()
            ' The pause is set before the eight reads and is cleared only after the tables and the
            ' step list have been emptied.
            MainStartup.PauseSerialComPort = True
            ' Each call passes a first value 50 above the previous one and a second value 5 above
            ' the previous one, from 3500 with 0 up to 3850 with 35.
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3500, 0, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3550, 5, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3600, 10, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3650, 15, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3700, 20, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3750, 25, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3800, 30, Me)
            ReadF4Profile.Names(ControlMain, ComPort, SetupInfoTemp, Profile1, 3850, 35, Me)
            ' All forty ProfileTable tables of ControlMain are emptied, along with StepLstBx
            ' below, so no step data from before the refresh remains.
            ControlMain.ProfileTable1.Clear()
            ControlMain.ProfileTable2.Clear()
            ControlMain.ProfileTable3.Clear()
            ControlMain.ProfileTable4.Clear()
            ControlMain.ProfileTable5.Clear()
            ControlMain.ProfileTable6.Clear()
            ControlMain.ProfileTable7.Clear()
            ControlMain.ProfileTable8.Clear()
            ControlMain.ProfileTable9.Clear()
            ControlMain.ProfileTable10.Clear()
            ControlMain.ProfileTable11.Clear()
            ControlMain.ProfileTable12.Clear()
            ControlMain.ProfileTable13.Clear()
            ControlMain.ProfileTable14.Clear()
            ControlMain.ProfileTable15.Clear()
            ControlMain.ProfileTable16.Clear()
            ControlMain.ProfileTable17.Clear()
            ControlMain.ProfileTable18.Clear()
            ControlMain.ProfileTable19.Clear()
            ControlMain.ProfileTable20.Clear()
            ControlMain.ProfileTable21.Clear()
            ControlMain.ProfileTable22.Clear()
            ControlMain.ProfileTable23.Clear()
            ControlMain.ProfileTable24.Clear()
            ControlMain.ProfileTable25.Clear()
            ControlMain.ProfileTable26.Clear()
            ControlMain.ProfileTable27.Clear()
            ControlMain.ProfileTable28.Clear()
            ControlMain.ProfileTable29.Clear()
            ControlMain.ProfileTable30.Clear()
            ControlMain.ProfileTable31.Clear()
            ControlMain.ProfileTable32.Clear()
            ControlMain.ProfileTable33.Clear()
            ControlMain.ProfileTable34.Clear()
            ControlMain.ProfileTable35.Clear()
            ControlMain.ProfileTable36.Clear()
            ControlMain.ProfileTable37.Clear()
            ControlMain.ProfileTable38.Clear()
            ControlMain.ProfileTable39.Clear()
            ControlMain.ProfileTable40.Clear()
            StepLstBx.Items.Clear()
            MainStartup.PauseSerialComPort = False
            ' The selection index saved at the start is put back only after the names are reloaded
            ' and the tables are cleared.
            ControlMain.ProfileCmBx.SelectedIndex = SelectedProfile
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires for a choice the user makes, not when code sets the
    ''' selection. The chosen item is stored as WaitCond2 of the selected step, then three separate
    ''' checks decide whether the second wait-value label and box are shown.
    ''' </summary>
    Private Sub WaitCondCmboBx2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaitCondCmboBx2.SelectionChangeCommitted
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If Not (StepLstBx.SelectedIndex = -1) And Not (WaitCondCmboBx2.SelectedIndex = -1) And IsLoaded Then
                Try
                    Dim StepIndex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(StepIndex)("WaitCond2") = WaitCondCmboBx2.SelectedItem
                    ' On any nonzero channel number, the value box is shown only for "Wait
                    ' Analog".
                    If Not SetupInfoTemp.F4ChannelNumber = 0 Then
                        If WaitCondCmboBx2.SelectedItem = "Wait Analog" Then
                            WaitValueLbl2.Visible = True
                            WaitValueTxBx2.Visible = True
                        Else
                            WaitValueLbl2.Visible = False
                            WaitValueTxBx2.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
                ' Each check has its own Try, so an error in one, such as a failed store above,
                ' does not stop the checks that follow.
                Try
                    ' With channel 0 in the offline editor, "Above" and "Below" show the box
                    ' instead. With channel 0 outside the offline editor, visibility is left as it
                    ' was.
                    If OffLineEditorFlag AndAlso SetupInfoTemp.F4ChannelNumber = 0 Then
                        If WaitCondCmboBx2.SelectedItem = "Above" Or WaitCondCmboBx2.SelectedItem = "Below" Then
                            WaitValueLbl2.Visible = True
                            WaitValueTxBx2.Visible = True
                        Else
                            WaitValueLbl2.Visible = False
                            WaitValueTxBx2.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' For a channel below 4 other than 0, this repeats the first check with the
                    ' same result. For example, channel 2 passes both checks and shows the box
                    ' only for "Wait Analog".
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx2.SelectedItem = "Wait Analog" Then
                            WaitValueLbl2.Visible = True
                            WaitValueTxBx2.Visible = True
                        Else
                            WaitValueLbl2.Visible = False
                            WaitValueTxBx2.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the WaitCondCmboBx2 handler, but stores WaitCond1 and sets the
    ''' first wait-value label and box.
    ''' </summary>
    Private Sub WaitCondCmboBx1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaitCondCmboBx1.SelectionChangeCommitted
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If Not (StepLstBx.SelectedIndex = -1) And Not (WaitCondCmboBx1.SelectedIndex = -1) And IsLoaded Then
                Try
                    Dim StepIndex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(StepIndex)("WaitCond1") = WaitCondCmboBx1.SelectedItem
                    If Not SetupInfoTemp.F4ChannelNumber = 0 Then
                        If WaitCondCmboBx1.SelectedItem = "Wait Analog" Then
                            WaitValueLbl1.Visible = True
                            WaitValueTxBx1.Visible = True
                        Else
                            WaitValueLbl1.Visible = False
                            WaitValueTxBx1.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' As with the second box, channel 0 in the offline editor uses "Above" and
                    ' "Below" rather than "Wait Analog".
                    If OffLineEditorFlag AndAlso SetupInfoTemp.F4ChannelNumber = 0 Then
                        If WaitCondCmboBx1.SelectedItem = "Above" Or WaitCondCmboBx1.SelectedItem = "Below" Then
                            WaitValueLbl1.Visible = True
                            WaitValueTxBx1.Visible = True
                        Else
                            WaitValueLbl1.Visible = False
                            WaitValueTxBx1.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx1.SelectedItem = "Wait Analog" Then
                            WaitValueLbl1.Visible = True
                            WaitValueTxBx1.Visible = True
                        Else
                            WaitValueLbl1.Visible = False
                            WaitValueTxBx1.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

End Class
