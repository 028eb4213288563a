Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SP3 and SP4 have their own full handlers, while SP1 and SP2 go through this shared helper,
    ''' which keeps the same rules for a lone "-", empty text and text that does not parse.
    ''' </summary>
    Private Sub SP1TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP1TxBx.TextChanged
        SetpointTextChanged(SP1TxBx, "TargetSP1")
    End Sub

    Private Sub SP2TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP2TxBx.TextChanged
        SetpointTextChanged(SP2TxBx, "TargetSP2")
    End Sub

    ''' <summary>
    ''' Writes a setpoint box into the selected step's row, as SP3TxBx_TextChanged does.
    ''' </summary>
    Private Sub SetpointTextChanged(ByVal Box As TextBox, ByVal Column As String)
        Dim Temp As Double
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    If Box.Text <> NoString And Box.Text <> "-" Then
                        If Double.TryParse(Box.Text, Temp) Then
                            ' The list box index is used directly as the row index, so StepLstBx
                            ' entries and TempProfile rows must stay in the same order and count.
                            ' InsertStep, DeleteStepBtn_Click and ImportProfileFile keep them
                            ' matched.
                            TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf Box.Text = "" Then
                        TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' All three time boxes share TimeTextChanged. Each one writes its normal column and its Inst
    ''' column together.
    ''' </summary>
    Private Sub HourTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HourTxBx.TextChanged
        TimeTextChanged(HourTxBx, "Hours", "InstHR")
    End Sub

    Private Sub MinTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinTxBx.TextChanged
        TimeTextChanged(MinTxBx, "Minutes", "InstMIN")
    End Sub

    Private Sub SecTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecTxBx.TextChanged
        TimeTextChanged(SecTxBx, "Seconds", "InstSEC")
    End Sub

    ''' <summary>
    ''' Writes the hour, minute or second box into the selected step's row, in Column and in
    ''' InstColumn, the one an Instant Change step is sent from. Empty text stores 0.
    ''' </summary>
    Private Sub TimeTextChanged(ByVal Box As TextBox, ByVal Column As String, ByVal InstColumn As String)
        Dim Temp As Integer
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    If Box.Text <> NoString Then
                        ' Integer.TryParse rejects fractions, so "1.5" shows the message and
                        ' leaves both columns as they were.
                        If Integer.TryParse(Box.Text, Temp) Then
                            TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = Temp
                            ' The same value goes into both columns, so the step keeps its time
                            ' whether it ends up as a timed step or an Instant Change step.
                            TempProfile.Rows(StepLstBx.SelectedIndex)(InstColumn) = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    Else
                        TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = 0
                        TempProfile.Rows(StepLstBx.SelectedIndex)(InstColumn) = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The chosen type is written into the selected step's row and list entry, and the step's
    ''' group boxes are shown for that type.
    ''' </summary>
    Private Sub StepTypeCmboBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StepTypeCmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                ' Both indexes are checked. When StepLstBx_SelectedIndexChanged clears the type to
                ' -1 for a new step, it also has IsLoaded False, so nothing is written.
                If StepLstBx.SelectedIndex <> -1 And StepTypeCmboBx.SelectedIndex <> -1 Then
                    Dim Index As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(Index)("StepType") = StepTypeCmboBx.SelectedItem
                    ' The list entry is replaced only when its text differs, so choosing the type
                    ' a step already has does not rebuild the list entry.
                    If StepLstBx.Items(Index).ToString <> StepTypeCmboBx.SelectedItem.ToString Then
                        ' Setting SelectedIndex runs StepLstBx_SelectedIndexChanged, which refills
                        ' every box and sets StepTypeCmboBx again. With IsLoaded False, this
                        ' handler and the text box handlers skip those changes instead of writing
                        ' back or running again.
                        IsLoaded = False
                        StepLstBx.Items(Index) = StepTypeCmboBx.SelectedItem
                        ' Selecting the index again keeps the replaced entry selected and reloads
                        ' the row into the controls.
                        StepLstBx.SelectedIndex = Index
                        IsLoaded = True
                    End If
                    ShowStepControls(StepTypeCmboBx.SelectedItem.ToString)
                End If
            Catch
                ' If anything fails during the swap, IsLoaded is turned back on so the editing
                ' handlers do not stay disabled.
                IsLoaded = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected step's row in the editing controls. IsLoaded is cleared while the boxes
    ''' are filled, so their handlers do not write back into the row. An Instant Change step read
    ''' from the controller has its time in InstHR/InstMIN/InstSEC only. A new step (no type yet)
    ''' then takes the values its boxes show.
    ''' </summary>
    Private Sub StepLstBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StepLstBx.SelectedIndexChanged
        Dim Index As Integer = StepLstBx.SelectedIndex
        ' A list index with no matching row is ignored, so a list that is briefly longer than the
        ' table loads nothing.
        If Index = -1 Or Index >= TempProfile.Rows.Count Then Exit Sub
        ' The previous flag is restored rather than set to True. Callers that had cleared
        ' IsLoaded, such as StepTypeCmboBx_SelectedIndexChanged, keep it off until they turn it
        ' back on themselves.
        Dim WasLoaded As Boolean = IsLoaded
        IsLoaded = False
        Try
            Dim Row As DataRow = TempProfile.Rows(Index)
            ' Cell returns DefaultText for a null cell. For example, a row with no Hours but
            ' InstHR = 2 shows "2" in HourTxBx, and a row with neither shows "0".
            Dim Cell = Function(Column As String, DefaultText As String) As String
                           If Row.IsNull(Column) Then Return DefaultText
                           Return Row(Column).ToString
                       End Function
            HourTxBx.Text = Cell("Hours", Cell("InstHR", "0"))
            MinTxBx.Text = Cell("Minutes", Cell("InstMIN", "0"))
            SecTxBx.Text = Cell("Seconds", Cell("InstSEC", "0"))
            SP1TxBx.Text = Cell("TargetSP1", "0")
            SP2TxBx.Text = Cell("TargetSP2", "0")
            SP3TxBx.Text = Cell("TargetSP3", "0")
            SP4TxBx.Text = Cell("TargetSP4", "0")
            RampRate1TxBx.Text = Cell("Rate1", "0")
            RampRate2TxBx.Text = Cell("Rate2", "0")
            RampRate3TxBx.Text = Cell("Rate3", "0")
            RampRate4TxBx.Text = Cell("Rate4", "0")
            JumpStepTxBx.Text = Cell("JumpStep", "1")
            JumpCntTxBx.Text = Cell("JumpCount", "1")
            JumpProfileTxBx.Text = Cell("JumpProfile", "0")
            WaitValueTxBx1.Text = Cell("WaitValue1", "0")
            WaitValueTxBx2.Text = Cell("WaitValue2", "0")
            WaitValueTxBx3.Text = Cell("WaitValue3", "0")
            WaitValueTxBx4.Text = Cell("WaitValue4", "0")
            GSDevTxBx1.Text = Cell("GuarSoakDev1", "0")
            GSDevTxBx2.Text = Cell("GuarSoakDev2", "0")
            GSDevTxBx3.Text = Cell("GuarSoakDev3", "0")
            GSDevTxBx4.Text = Cell("GuarSoakDev4", "0")
            ' For these columns the default is the box's current text, so a null cell leaves the
            ' box showing what the previous step had.
            PID1TxBx.Text = Cell("Ch1PIDSet", PID1TxBx.Text)
            PID2TxBx.Text = Cell("Ch2PIDSet", PID2TxBx.Text)
            EndSP1TxBx.Text = Cell("EndF4SP1", "0")
            EndSP2TxBx.Text = Cell("EndF4SP2", "0")
            AutoHourTxBx.Text = Cell("AutoStartHR", AutoHourTxBx.Text)
            AutoMinuteTxBx.Text = Cell("AutoStartMIN", AutoMinuteTxBx.Text)
            AutoSecondTxBx.Text = Cell("AutoStartSEC", AutoSecondTxBx.Text)
            AutoDayTxBx.Text = Cell("AutoStartDAY", AutoDayTxBx.Text)
            AutoYearTxBx.Text = Cell("AutoStartYEAR", AutoYearTxBx.Text)
            ' A combo box keeps its choice when the row holds nothing for it.
            Dim Combos() As ComboBox = {StepTypeCmboBx, EventCmboBx1, EventCmboBx2, EventCmboBx3, EventCmboBx4, EventCmboBx5, EventCmboBx6, EventCmboBx7, EventCmboBx8,
                                        GuarSoak1CmboBx, GuarSoak2CmboBx, GuarSoak3CmboBx, GuarSoak4CmboBx, EndCmboBx1, EndCmboBx2, EndCmboBx3, EndCmboBx4,
                                        WaitCondCmboBx1, WaitCondCmboBx2, WaitCondCmboBx3, WaitCondCmboBx4, DayDateCmboBx, DayOfWeekCmboBx, MonthCmboBx}
            Dim Columns() As String = {"StepType", "EventOut1", "EventOut2", "EventOut3", "EventOut4", "EventOut5", "EventOut6", "EventOut7", "EventOut8",
                                       "GuarSoakEnab1", "GuarSoakEnab2", "GuarSoakEnab3", "GuarSoakEnab4", "EndStep1", "EndStep2", "EndStep3", "EndStep4",
                                       "WaitCond1", "WaitCond2", "WaitCond3", "WaitCond4", "AutoStart", "AutoStartDOW", "AutoStartMONTH"}
            ' Combos and Columns are parallel arrays of 24 entries each, so an entry added to one
            ' needs its partner at the same position in the other.
            For i As Integer = 0 To Combos.Length - 1
                ' Only a stored value that matches one of the combo box's items as a string is
                ' selected. Any other value leaves that box's choice unchanged.
                If Not Row.IsNull(Columns(i)) AndAlso Combos(i).Items.Contains(Row(Columns(i)).ToString) Then
                    Combos(i).SelectedItem = Row(Columns(i)).ToString
                ElseIf i = 0 Then
                    ' The step type is the one exception: an unmatched or null type clears the
                    ' selection, so a new step does not show the type of the step viewed before
                    ' it.
                    StepTypeCmboBx.SelectedIndex = -1
                End If
            Next
            ' A row with no StepType is a new step. It takes the defaults just shown in the boxes,
            ' plus any carried-over PID and Autostart text, so its cells are no longer null.
            If Row.IsNull("StepType") Then SaveTextBxValues(TempProfile)
            ' The list entry's text is used, which for a new step is "Select Step Type". That
            ' matches no type, so all step groups are hidden except possibly the Calendar Start
            ' boxes.
            ShowStepControls(StepLstBx.SelectedItem.ToString)
        Catch
        End Try
        IsLoaded = WasLoaded
    End Sub

    ''' <summary>
    ''' Shows the group boxes that a step of this type uses and hides the others. F4 and PM
    ''' controllers have two loops; the F4T has four. An F4T has no Autostart step: its Calendar
    ''' Start boxes, which CalendarStartBtn sends, are shown beside the steps that leave loops 3
    ''' and 4's place free (End, Jump, a new step).
    ''' </summary>
    Private Sub ShowStepControls(ByVal StepType As String)
        ' Loops is 4 only when SetupInfoTemp exists and its F4ChannelNumber is 0. Otherwise it is
        ' 2, including when no setup is loaded.
        Dim Loops As Integer = If(SetupInfoTemp IsNot Nothing AndAlso SetupInfoTemp.F4ChannelNumber = 0, 4, 2)
        Dim Timed As Boolean = StepType = "Ramp Time" Or StepType = "Soak" Or StepType = "Wait Time"
        ' Worked case: "Soak" with 4 loops sets Timed and Setpoints but not Rate. That shows the
        ' time group, all four control groups and the event outputs, while ramp rates and
        ' Autostart stay hidden.
        Dim Setpoints As Boolean = StepType = "Ramp Time" Or StepType = "Ramp Rate" Or StepType = "Instant Change" Or StepType = "Soak"
        Dim Rate As Boolean = StepType = "Ramp Rate"
        ' Instant Change is not Timed, but it still shows the time boxes, which TimeTextChanged
        ' mirrors into InstHR, InstMIN and InstSEC.
        TimeGrpBx.Visible = Timed Or StepType = "Instant Change"
        ControlGrpBx1.Visible = Setpoints
        ControlGrpBx2.Visible = Setpoints
        ControlGrpBx3.Visible = Setpoints And Loops > 2
        ControlGrpBx4.Visible = Setpoints And Loops > 2
        RampRatelbl1.Visible = Rate
        RampRate1TxBx.Visible = Rate
        RampRatelbl2.Visible = Rate
        RampRate2TxBx.Visible = Rate
        RampRatelbl3.Visible = Rate
        RampRate3TxBx.Visible = Rate
        RampRatelbl4.Visible = Rate
        RampRate4TxBx.Visible = Rate
        ' Wait steps show event outputs and the wait group without any setpoint group. For
        ' example, "Wait Time" also shows the time group.
        EventOutGrpBx.Visible = Setpoints Or StepType.StartsWith("Wait")
        WaitForGrpBx.Visible = StepType.StartsWith("Wait")
        JumpGrpBx.Visible = StepType = "Jump"
        EndGrpBx.Visible = StepType = "End"
        ' "End" on a 4-loop controller with OffLineEditorFlag False shows the Autostart group,
        ' because it is neither a setpoint step nor a wait step.
        AutostartGpBx.Visible = StepType = "Autostart" Or (Loops > 2 And Not OffLineEditorFlag And Not Setpoints And Not StepType.StartsWith("Wait"))
    End Sub

    Private Sub InsertAfterBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertAfterBtn.Click
        ' With step 1 of 3 selected, After inserts at 2 and Before inserts at 1, pushing step 1
        ' down. With no selection, both buttons add at the end.
        InsertStep(StepLstBx.SelectedIndex + 1)
    End Sub

    Private Sub InsertBeforeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertBeforeBtn.Click
        InsertStep(Math.Max(StepLstBx.SelectedIndex, 0))
    End Sub

    ''' <summary>
    ''' Puts a blank step at Position, in TempProfile and in StepLstBx alike, and selects it.
    ''' With no step selected, After adds at the end.
    ''' </summary>
    Private Sub InsertStep(ByVal Position As Integer)
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                ' With no selection, the passed Position is overridden by the item count, so the
                ' new step is appended.
                If StepLstBx.SelectedIndex = -1 Then Position = StepLstBx.Items.Count
                Dim NewRow As DataRow = TempProfile.NewRow
                ' The row is inserted before the list item. Selecting the new entry then runs
                ' StepLstBx_SelectedIndexChanged, which finds a row at that index.
                TempProfile.Rows.InsertAt(NewRow, Position)
                StepLstBx.Items.Insert(Position, "Select Step Type")
                ' Selecting the blank row loads defaults into the boxes and, because its StepType
                ' is null, saves them into the row.
                StepLstBx.SelectedIndex = Position
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected step from TempProfile and StepLstBx and selects the step before it.
    ''' </summary>
    Private Sub DeleteStepBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteStepBtn.Click
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                Dim Index As Integer = StepLstBx.SelectedIndex
                If Index <> -1 Then
                    ' The row and the list item are removed at the same index so the two stay
                    ' aligned.
                    TempProfile.Rows.RemoveAt(Index)
                    StepLstBx.Items.RemoveAt(Index)
                    ' Deleting step 0 selects the new step 0. Deleting the only step leaves
                    ' nothing selected.
                    If StepLstBx.Items.Count > 0 Then StepLstBx.SelectedIndex = Math.Max(Index - 1, 0)
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves TempProfile, with its schema, as an XML profile file.
    ''' </summary>
    Private Sub ExportBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBtn.Click
        Try
            ' The selected step's combo box and text box choices are copied into its row first, so
            ' values not yet saved by a handler are included in the file.
            SaveCmboBxValues(TempProfile)
            SaveTextBxValues(TempProfile)
            SaveFD.Filter = "Profile Files (*.xml)|*.xml"
            SaveFD.FileName = ProfileNameTxBx.Text
            If SaveFD.ShowDialog = DialogResult.OK Then
                ' The table name is set because WriteXml needs one. ImportProfileFile sets the
                ' same name before ReadXml so the saved rows are read back into the table.
                TempProfile.TableName = "ProfileDataTable"
                ' WriteSchema stores the column types with the data, so an import restores typed
                ' columns.
                TempProfile.WriteXml(SaveFD.FileName, XmlWriteMode.WriteSchema)
                FileLbl.Text = SaveFD.FileName
                FileLbl.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a profile file written by ExportBtn into TempProfile and lists its steps. The import
    ''' flag makes the next profile list change keep the imported steps instead of reading the
    ''' controller.
    ''' </summary>
    Private Sub ImportBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBtn.Click
        Try
            OpenFD.Filter = "Profile Files (*.xml)|*.xml"
            If OpenFD.ShowDialog = DialogResult.OK Then
                ImportProfileFile(OpenFD.FileName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ImportProfileFile(ByVal Path As String)
        ' A fresh table from GetProfile receives the file. TempProfile is swapped only after
        ' ReadXml succeeds, so a failed read leaves the current profile in place.
        Dim Imported As DataTable = GetProfile()
        Imported.TableName = "ProfileDataTable"
        Imported.ReadXml(Path)
        ImportFileFlag = True
        TempProfile = Imported
        ' Handlers that check IsLoaded ignore the list rebuild and the profile name change below.
        IsLoaded = False
        StepLstBx.Items.Clear()
        For Each Row As DataRow In TempProfile.Rows
            ' One entry is added per row, in row order, to keep list index and row index matched.
            ' A row with no type gets the same placeholder InsertStep uses.
            StepLstBx.Items.Add(If(Row.IsNull("StepType"), "Select Step Type", Row("StepType").ToString))
        Next
        ' The profile name is read from the first row, where SaveCmboBxValues stores it.
        If TempProfile.Rows.Count > 0 AndAlso Not TempProfile.Rows(0).IsNull("ProfileName") Then ProfileNameTxBx.Text = TempProfile.Rows(0)("ProfileName").ToString
        IsLoaded = True
        FileLbl.Text = Path
        FileLbl.Visible = True
        ' IsLoaded is already True here, so the load of step 0 run by this selection restores it
        ' to True.
        If StepLstBx.Items.Count > 0 Then StepLstBx.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Copies the text box values of the selected step into its row, the counterpart of
    ''' SaveCmboBxValues. Text that does not parse leaves the row's value as it is.
    ''' </summary>
    Private Sub SaveTextBxValues(ByVal TempProfile As DataTable)
        If StepLstBx.Items.Count > 0 And StepLstBx.SelectedIndex <> -1 Then
            Dim Row As DataRow = TempProfile.Rows(StepLstBx.SelectedIndex)
            Dim Boxes() As TextBox = {HourTxBx, MinTxBx, SecTxBx, SP1TxBx, SP2TxBx, SP3TxBx, SP4TxBx, RampRate1TxBx, RampRate2TxBx, RampRate3TxBx, RampRate4TxBx,
                                      JumpStepTxBx, JumpCntTxBx, JumpProfileTxBx, WaitValueTxBx1, WaitValueTxBx2, WaitValueTxBx3, WaitValueTxBx4,
                                      GSDevTxBx1, GSDevTxBx2, GSDevTxBx3, GSDevTxBx4, PID1TxBx, PID2TxBx, EndSP1TxBx, EndSP2TxBx,
                                      AutoHourTxBx, AutoMinuteTxBx, AutoSecondTxBx, AutoDayTxBx, AutoYearTxBx, HourTxBx, MinTxBx, SecTxBx}
            Dim Columns() As String = {"Hours", "Minutes", "Seconds", "TargetSP1", "TargetSP2", "TargetSP3", "TargetSP4", "Rate1", "Rate2", "Rate3", "Rate4",
                                       "JumpStep", "JumpCount", "JumpProfile", "WaitValue1", "WaitValue2", "WaitValue3", "WaitValue4",
                                       "GuarSoakDev1", "GuarSoakDev2", "GuarSoakDev3", "GuarSoakDev4", "Ch1PIDSet", "Ch2PIDSet", "EndF4SP1", "EndF4SP2",
                                       "AutoStartHR", "AutoStartMIN", "AutoStartSEC", "AutoStartDAY", "AutoStartYEAR", "InstHR", "InstMIN", "InstSEC"}
            Dim Temp As Double
            ' Boxes and Columns are parallel arrays of 34 entries. The time boxes appear twice, so
            ' Hours, Minutes and Seconds and their Inst columns receive the same text, as
            ' TimeTextChanged does.
            For i As Integer = 0 To Boxes.Length - 1
                ' String columns take the text as it is, empty text included. Other columns are
                ' written only when the text parses.
                If TempProfile.Columns(Columns(i)).DataType Is GetType(String) Then
                    Row(Columns(i)) = Boxes(i).Text
                ElseIf Double.TryParse(Boxes(i).Text, Temp) Then
                    ' CInt rounds to the nearest even integer on a tie, so "2.5" stores 2 and
                    ' "3.5" stores 4 in an Integer column.
                    If TempProfile.Columns(Columns(i)).DataType Is GetType(Integer) Then Row(Columns(i)) = CInt(Temp) Else Row(Columns(i)) = Temp
                End If
            Next
        End If
    End Sub

End Class
