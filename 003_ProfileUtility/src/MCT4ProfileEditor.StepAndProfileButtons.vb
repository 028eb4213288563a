Partial Public Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a number box into the selected step's row, as ProfileEditor.SetpointTextChanged does.
    ''' Empty text stores 0.
    ''' </summary>
    Private Sub NumberTxBx_TextChanged(sender As Object, e As EventArgs) Handles SP1TxBx.TextChanged, SP2TxBx.TextChanged, SP3TxBx.TextChanged, FinalSPTxBx1.TextChanged, FinalSPTxBx2.TextChanged, FinalSPTxBx3.TextChanged, HoldBackLimTxBx1.TextChanged, HoldBackLimTxBx2.TextChanged, HoldBackLimTxBx3.TextChanged, HourTxBx.TextChanged, MinTxBx.TextChanged, SecTxBx.TextChanged, JumpStepTxBx.TextChanged, JumpCntTxBx.TextChanged
        Dim Boxes() As TextBox = {SP1TxBx, SP2TxBx, SP3TxBx, FinalSPTxBx1, FinalSPTxBx2, FinalSPTxBx3, HoldBackLimTxBx1, HoldBackLimTxBx2, HoldBackLimTxBx3, HourTxBx, MinTxBx, SecTxBx, JumpStepTxBx, JumpCntTxBx}
        Dim Columns() As String = {"TargetSP1", "TargetSP2", "TargetSP3", "FinalSP1", "FinalSP2", "FinalSP3", "HoldBackLimitLoop1", "HoldBackLimitLoop2", "HoldBackLimitLoop3", "Hours", "Minutes", "Seconds", "JumpStep", "JumpCount"}
        Dim Box As TextBox = CType(sender, TextBox)
        ' Each box that triggers this handler must also be in Boxes, because Array.IndexOf matches
        ' the sender by reference and its position picks the column; for example, MinTxBx sits at
        ' index 10, so it writes "Minutes".
        Dim Column As String = Columns(Array.IndexOf(Boxes, Box))
        Dim Temp As Double
        ' IsLoaded is False while StepLstBx_SelectedIndexChanged fills the boxes, so the text it
        ' sets there is not written back into the row.
        If IsLoaded = True Then
            SetupInfoTempInit()
            Try
                ' The selected list index is also the row index, because InsertStep and
                ' DeleteStepBtn_Click change TempProfile.Rows and StepLstBx.Items at the same
                ' position.
                If StepLstBx.SelectedIndex <> -1 Then
                    ' A lone "-" is skipped, which lets a negative number be typed one key at a
                    ' time without a warning.
                    If Box.Text <> NoString And Box.Text <> "-" Then
                        ' A fractional value is only accepted for Double columns. For any other
                        ' column the parsed number must be whole: 2.5 is rejected there, while 3
                        ' passes because Math.Floor(3) = 3.
                        If Double.TryParse(Box.Text, Temp) And (TempProfile.Columns(Column).DataType Is GetType(Double) Or Temp = Math.Floor(Temp)) Then
                            TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = Temp
                        Else
                            ' This shows on every keystroke that leaves the text unparsable, such
                            ' as "1.2.".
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
    ''' Writes the chosen item of an event, hold-back or ramp/dwell unit combo into the selected
    ''' step's row.
    ''' </summary>
    Private Sub StepCmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx1.SelectedIndexChanged, EventCmboBx2.SelectedIndexChanged, EventCmboBx3.SelectedIndexChanged, EventCmboBx4.SelectedIndexChanged, EventCmboBx5.SelectedIndexChanged, EventCmboBx6.SelectedIndexChanged, EventCmboBx7.SelectedIndexChanged, EventCmboBx8.SelectedIndexChanged, EventCmboBx9.SelectedIndexChanged, HoldBackCmBx1.SelectedIndexChanged, HoldBackCmBx2.SelectedIndexChanged, HoldBackCmBx3.SelectedIndexChanged, RampUnitCmBx.SelectedIndexChanged, DwellUnitCmBx.SelectedIndexChanged
        If IsLoaded = True Then
            SetupInfoTempInit()
            Try
                Dim Combo As ComboBox = CType(sender, ComboBox)
                ' The column name is taken from the combo's name: "EventCmboBx3" gives
                ' "EventOut3", "HoldBackCmBx2" gives "HoldBack2" and "RampUnitCmBx" gives
                ' "RampUnits". The replacements must run in this order, since replacing "CmBx"
                ' first would turn "HoldBackCmBx2" into "HoldBacks2". Renaming a combo changes the
                ' column it writes.
                Dim Column As String = Combo.Name.Replace("EventCmboBx", "EventOut").Replace("HoldBackCmBx", "HoldBack").Replace("CmBx", "s")
                If StepLstBx.SelectedIndex <> -1 And Combo.SelectedIndex <> -1 Then
                    ' The item's text is stored, and StepLstBx_SelectedIndexChanged later matches
                    ' that text back against the combo's items.
                    TempProfile.Rows(StepLstBx.SelectedIndex)(Column) = Combo.SelectedItem.ToString
                End If
            Catch
            End Try
        End If
    End Sub

    Private Sub StepTypeCmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StepTypeCmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            SetupInfoTempInit()
            Try
                If StepLstBx.SelectedIndex <> -1 And StepTypeCmboBx.SelectedIndex <> -1 Then
                    Dim Index As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(Index)("StepType") = StepTypeCmboBx.SelectedItem
                    ' The list entry shows the step type, and it is replaced only when the type
                    ' differs.
                    If StepLstBx.Items(Index).ToString <> StepTypeCmboBx.SelectedItem.ToString Then
                        ' With IsLoaded cleared, reselecting the step re-runs
                        ' StepLstBx_SelectedIndexChanged. That handler then keeps IsLoaded False
                        ' while it refills the controls, so nothing is written back.
                        IsLoaded = False
                        StepLstBx.Items(Index) = StepTypeCmboBx.SelectedItem
                        StepLstBx.SelectedIndex = Index
                        IsLoaded = True
                    End If
                End If
            Catch
                ' IsLoaded is restored here so that a failure does not leave every editing handler
                ' switched off.
                IsLoaded = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected step's row in the editing controls; IsLoaded is cleared meanwhile so the
    ''' boxes' handlers do not write back.
    ''' </summary>
    Private Sub StepLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StepLstBx.SelectedIndexChanged
        Dim Index As Integer = StepLstBx.SelectedIndex
        ' A list entry without a matching row is ignored rather than read.
        If Index = -1 Or Index >= TempProfile.Rows.Count Then Exit Sub
        ' The earlier value is restored rather than forced to True, so a caller that has cleared
        ' IsLoaded, such as the step type handler, keeps it cleared.
        Dim WasLoaded As Boolean = IsLoaded
        IsLoaded = False
        Try
            Dim Row As DataRow = TempProfile.Rows(Index)
            Dim Boxes() As TextBox = {SP1TxBx, SP2TxBx, SP3TxBx, FinalSPTxBx1, FinalSPTxBx2, FinalSPTxBx3, HoldBackLimTxBx1, HoldBackLimTxBx2, HoldBackLimTxBx3, HourTxBx, MinTxBx, SecTxBx, JumpStepTxBx, JumpCntTxBx}
            Dim Columns() As String = {"TargetSP1", "TargetSP2", "TargetSP3", "FinalSP1", "FinalSP2", "FinalSP3", "HoldBackLimitLoop1", "HoldBackLimitLoop2", "HoldBackLimitLoop3", "Hours", "Minutes", "Seconds", "JumpStep", "JumpCount"}
            For i As Integer = 0 To Boxes.Length - 1
                ' Null cells show "1" for JumpStep and JumpCount and "0" for the other columns.
                Boxes(i).Text = If(Row.IsNull(Columns(i)), If(Columns(i).StartsWith("Jump"), "1", "0"), Row(Columns(i)).ToString)
            Next
            ' A combo box keeps its choice when the row holds nothing for it.
            Dim Combos() As ComboBox = {StepTypeCmboBx, EventCmboBx1, EventCmboBx2, EventCmboBx3, EventCmboBx4, EventCmboBx5, EventCmboBx6, EventCmboBx7, EventCmboBx8, EventCmboBx9, HoldBackCmBx1, HoldBackCmBx2, HoldBackCmBx3, RampUnitCmBx, DwellUnitCmBx}
            Dim ComboColumns() As String = {"StepType", "EventOut1", "EventOut2", "EventOut3", "EventOut4", "EventOut5", "EventOut6", "EventOut7", "EventOut8", "EventOut9", "HoldBack1", "HoldBack2", "HoldBack3", "RampUnits", "DwellUnits"}
            For i As Integer = 0 To Combos.Length - 1
                ' The cell text must equal an item exactly, otherwise the combo is not changed.
                If Not Row.IsNull(ComboColumns(i)) AndAlso Combos(i).Items.Contains(Row(ComboColumns(i)).ToString) Then
                    Combos(i).SelectedItem = Row(ComboColumns(i)).ToString
                ElseIf i = 0 Then
                    StepTypeCmboBx.SelectedIndex = -1
                End If
            Next
            CurrentStepLbl.Text = "Step " & (Index + 1).ToString
        Catch
        End Try
        IsLoaded = WasLoaded
    End Sub

    Private Sub InsertAfterBtn_Click(sender As Object, e As EventArgs) Handles InsertAfterBtn.Click
        ' With nothing selected this passes 0, but InsertStep then moves the new step to the end.
        InsertStep(StepLstBx.SelectedIndex + 1)
    End Sub

    Private Sub InsertBeforeBtn_Click(sender As Object, e As EventArgs) Handles InsertBeforeBtn.Click
        ' Math.Max keeps -1 away from InsertAt. With nothing selected, InsertStep overrides the
        ' position anyway.
        InsertStep(Math.Max(StepLstBx.SelectedIndex, 0))
    End Sub

    ''' <summary>
    ''' Puts a blank step at Position in TempProfile and StepLstBx and selects it. With no step
    ''' selected it goes at the end.
    ''' </summary>
    Private Sub InsertStep(ByVal Position As Integer)
        If IsLoaded = True Then
            SetupInfoTempInit()
            Try
                ' The position is overridden here; for example, with 4 steps and none selected,
                ' the new step goes at index 4.
                If StepLstBx.SelectedIndex = -1 Then Position = StepLstBx.Items.Count
                TempProfile.Rows.InsertAt(TempProfile.NewRow, Position)
                ' The placeholder text stays until a type is chosen, and
                ' StepTypeCmboBx_SelectedIndexChanged then replaces it.
                StepLstBx.Items.Insert(Position, "Select Step Type")
                ' This selection fires StepLstBx_SelectedIndexChanged, which shows the blank row.
                StepLstBx.SelectedIndex = Position
            Catch
            End Try
        End If
    End Sub

    Private Sub DeleteStepBtn_Click(sender As Object, e As EventArgs) Handles DeleteStepBtn.Click
        If IsLoaded = True Then
            SetupInfoTempInit()
            Try
                Dim Index As Integer = StepLstBx.SelectedIndex
                If Index <> -1 Then
                    TempProfile.Rows.RemoveAt(Index)
                    StepLstBx.Items.RemoveAt(Index)
                    ' The step before the deleted one is selected, or the new first step when
                    ' index 0 was removed; for example, deleting step 3 of 4 selects index 1. When
                    ' the list is empty, nothing is selected.
                    If StepLstBx.Items.Count > 0 Then StepLstBx.SelectedIndex = Math.Max(Index - 1, 0)
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves TempProfile, with its schema, as an XML profile file.
    ''' </summary>
    Private Sub ExportBtn_Click(sender As Object, e As EventArgs) Handles ExportBtn.Click
        Try
            ' The profile name is kept only in the first row.
            If TempProfile.Rows.Count > 0 Then TempProfile.Rows(0)("ProfileName") = ProfileNameTxBx.Text
            SaveFD.Filter = "Profile Files (*.xml)|*.xml"
            SaveFD.FileName = ProfileNameTxBx.Text
            If SaveFD.ShowDialog = DialogResult.OK Then
                ' The schema is written so that ImportBtn's ReadXml gets the column types back.
                TempProfile.WriteXml(SaveFD.FileName, XmlWriteMode.WriteSchema)
                FileLbl.Text = SaveFD.FileName
                FileLbl.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a profile file written by ExportBtn into TempProfile and lists its steps.
    ''' </summary>
    Private Sub ImportBtn_Click(sender As Object, e As EventArgs) Handles ImportBtn.Click
        Try
            OpenFD.Filter = "Profile Files (*.xml)|*.xml"
            If OpenFD.ShowDialog = DialogResult.OK Then
                Dim Imported As DataTable = GetProfile()
                Imported.TableName = "ProfileDataTable"
                ' The current TempProfile is replaced only after ReadXml succeeds, so a failed
                ' read leaves it untouched.
                Imported.ReadXml(OpenFD.FileName)
                ImportFileFlag = True
                TempProfile = Imported
                ' IsLoaded is cleared before the list is rebuilt, so the selection events raised
                ' by rebuilding do not write into the new table.
                IsLoaded = False
                InitializeProfileList()
                If TempProfile.Rows.Count > 0 AndAlso Not TempProfile.Rows(0).IsNull("ProfileName") Then ProfileNameTxBx.Text = TempProfile.Rows(0)("ProfileName").ToString
                FileLbl.Text = OpenFD.FileName
                FileLbl.Visible = True
                FinalizeInitialization()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new profile: one blank step, no name.
    ''' </summary>
    Private Sub CreateProfileBtn_Click(sender As Object, e As EventArgs) Handles CreateProfileBtn.Click
        ' IsLoaded is cleared first so that handlers fired during the rebuild do not write into
        ' the table being replaced.
        IsLoaded = False
        TempProfile = GetProfile()
        TempProfile.TableName = "ProfileDataTable"
        TempProfile.Rows.Add(TempProfile.NewRow)
        ProfileNameTxBx.Text = ""
        InitializeProfileList()
        FinalizeInitialization()
    End Sub

    ''' <summary>
    ''' Downloads TempProfile to the MCT4 through MCT4ProgramDownloader, reporting its progress in
    ''' the status line, and names the program on the main panel when it succeeds.
    ''' </summary>
    Private Async Sub UpdateProfileBtn_Click(sender As Object, e As EventArgs) Handles UpdateProfileBtn.Click
        ' _isDownloading blocks a second click while the download is being awaited, and Finally
        ' always resets it.
        If _isDownloading Then Exit Sub
        SetupInfoTempInit()
        Try
            _isDownloading = True
            ' The name is put into the first row before the table is converted into a program.
            If TempProfile.Rows.Count > 0 Then TempProfile.Rows(0)("ProfileName") = ProfileNameTxBx.Text
            Dim Client As IModbusClient = ModbusClientFactory.CreateModbusClient(ComPort, SetupInfoTemp)
            Dim Program As AutomaticProgram = New DataTableProgramManager(Client).LoadProgramFromDataTable(TempProfile)
            _programDownloader = New MCT4ProgramDownloader(Client)
            ' A new downloader is created on each click, so each one gets its own progress and
            ' completion handlers.
            AddHandler _programDownloader.DownloadProgress, AddressOf OnDownloadProgress
            AddHandler _programDownloader.DownloadCompleted, AddressOf OnDownloadCompleted
            ' The main form is renamed only when DownloadProgramAsync returns True. An exception
            ' is reported on the status line instead.
            If Await _programDownloader.DownloadProgramAsync(Program) Then UpdateMainFormProgramName()
        Catch ex As Exception
            UpdateStatus("Download failed: " & ex.Message)
        Finally
            _isDownloading = False
        End Try
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows this unit's profile viewer, as ProfileEditor's View Profile does.
    ''' </summary>
    Private Sub ViewProfileBtn_Click(sender As Object, e As EventArgs) Handles ViewProfileBtn.Click
        Try
            SetupInfoTempInit()
            ' In offline mode, SetupOfflineEditor has already replaced Profile1 with the offline
            ' viewer.
            If Profile1 IsNot Nothing Then Profile1.Show()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the box the setpoint shows with two decimals, as ProfileEditor's end setpoints do.
    ''' </summary>
    Private Sub SP1TxBx_Validated(sender As Object, e As EventArgs) Handles SP1TxBx.Validated
        If IsLoaded = True And StepLstBx.SelectedIndex <> -1 Then
            Dim SetPoint As Double
            If Double.TryParse(SP1TxBx.Text, SetPoint) Then
                ' For example, 25 becomes "25.00". Setting Text fires NumberTxBx_TextChanged,
                ' which stores the same value again.
                SP1TxBx.Text = FormatNumber(SetPoint, 2)
            Else
                MessageBox.Show("Not a valid number")
                ' Setting "0" also goes through NumberTxBx_TextChanged, so the row's TargetSP1
                ' becomes 0 as well.
                SP1TxBx.Text = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Downloads a profile file exported by the F4/F4T profile editor to the MCT4 and starts it,
    ''' through F4ProgramManager.
    ''' </summary>
    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This shares _isDownloading with UpdateProfileBtn_Click, so the two downloads cannot
        ' overlap.
        If _isDownloading Then Exit Sub
        SetupInfoTempInit()
        Try
            OpenFD.Filter = "Profile Files (*.xml)|*.xml"
            ' Cancelling leaves through Finally, which resets _isDownloading even though it was
            ' never set.
            If OpenFD.ShowDialog <> DialogResult.OK Then Exit Sub
            _isDownloading = True
            UpdateStatus("Downloading " & IO.Path.GetFileName(OpenFD.FileName))
            Dim Manager As New F4ProgramManager.ProgramDownloadManager(ModbusClientFactory.CreateModbusClient(ComPort, SetupInfoTemp))
            If Await Manager.ProcessF4Program(OpenFD.FileName) Then
                ' After a successful download the file is read a second time, only to get the
                ' program name.
                ProfileNameTxBx.Text = F4ProgramXmlConverter.LoadProgramFromF4Xml(OpenFD.FileName).ProgramName
                UpdateMainFormProgramName()
                UpdateStatus("Download completed")
            Else
                UpdateStatus("Download failed")
            End If
        Catch ex As Exception
            UpdateStatus("Download failed: " & ex.Message)
        Finally
            _isDownloading = False
        End Try
    End Sub
End Class
