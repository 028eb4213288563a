' Reacts to changes in the step number shown on this control in two ways. First, if the matching
' "Profile Viewer N" window is open, it recolors the points of the Profile1 and Profile2 chart
' series to highlight the active step. Second, when auto-start is armed and the step reaches "2",
' it starts data logging: it may prompt for a user value to build the log file name, creates the
' file and header row, then sets the interval on DataTimer and enables it. State carries across
' calls in Me.ActiveStepNum, AutoStartStep, PausedFlag, DataLogFile and the EnableLbl text.
Imports AxMBAXPLib

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Decleration"

#End Region

    ''' <summary>
    ''' Runs on every StepNumber text change. The chart work and the logging work each sit in their
    ''' own Try with an empty Catch, so an exception in one skips the rest of that part without
    ''' stopping the other.
    ''' </summary>
    Private Sub StepNumber_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StepNumber.TextChanged
        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        ' This local shadows the field Me.ActiveStepNum. The local holds the step parsed from this
        ' change, while the field keeps the last nonzero step between calls.
        Dim ActiveStepNum As Integer = 0
        Dim ControlNumberdesignator As String = ""

        ' Maps a control name "ControlMainN" to the caption "Profile Viewer N" for N from 1 to 50.
        ' Any other name leaves the designator as an empty string.
        Select Case Name
            Case "ControlMain1"
                ControlNumberdesignator = "Profile Viewer 1"
            Case "ControlMain2"
                ControlNumberdesignator = "Profile Viewer 2"
            Case "ControlMain3"
                ControlNumberdesignator = "Profile Viewer 3"
            Case "ControlMain4"
                ControlNumberdesignator = "Profile Viewer 4"
            Case "ControlMain5"
                ControlNumberdesignator = "Profile Viewer 5"
            Case "ControlMain6"
                ControlNumberdesignator = "Profile Viewer 6"
            Case "ControlMain7"
                ControlNumberdesignator = "Profile Viewer 7"
            Case "ControlMain8"
                ControlNumberdesignator = "Profile Viewer 8"
            Case "ControlMain9"
                ControlNumberdesignator = "Profile Viewer 9"
            Case "ControlMain10"
                ControlNumberdesignator = "Profile Viewer 10"
            Case "ControlMain11"
                ControlNumberdesignator = "Profile Viewer 11"
            Case "ControlMain12"
                ControlNumberdesignator = "Profile Viewer 12"
            Case "ControlMain13"
                ControlNumberdesignator = "Profile Viewer 13"
            Case "ControlMain14"
                ControlNumberdesignator = "Profile Viewer 14"
            Case "ControlMain15"
                ControlNumberdesignator = "Profile Viewer 15"
            Case "ControlMain16"
                ControlNumberdesignator = "Profile Viewer 16"
            Case "ControlMain17"
                ControlNumberdesignator = "Profile Viewer 17"
            Case "ControlMain18"
                ControlNumberdesignator = "Profile Viewer 18"
            Case "ControlMain19"
                ControlNumberdesignator = "Profile Viewer 19"
            Case "ControlMain20"
                ControlNumberdesignator = "Profile Viewer 20"
            Case "ControlMain21"
                ControlNumberdesignator = "Profile Viewer 21"
            Case "ControlMain22"
                ControlNumberdesignator = "Profile Viewer 22"
            Case "ControlMain23"
                ControlNumberdesignator = "Profile Viewer 23"
            Case "ControlMain24"
                ControlNumberdesignator = "Profile Viewer 24"
            Case "ControlMain25"
                ControlNumberdesignator = "Profile Viewer 25"
            Case "ControlMain26"
                ControlNumberdesignator = "Profile Viewer 26"
            Case "ControlMain27"
                ControlNumberdesignator = "Profile Viewer 27"
            Case "ControlMain28"
                ControlNumberdesignator = "Profile Viewer 28"
            Case "ControlMain29"
                ControlNumberdesignator = "Profile Viewer 29"
            Case "ControlMain30"
                ControlNumberdesignator = "Profile Viewer 30"
            Case "ControlMain31"
                ControlNumberdesignator = "Profile Viewer 31"
            Case "ControlMain32"
                ControlNumberdesignator = "Profile Viewer 32"
            Case "ControlMain33"
                ControlNumberdesignator = "Profile Viewer 33"
            Case "ControlMain34"
                ControlNumberdesignator = "Profile Viewer 34"
            Case "ControlMain35"
                ControlNumberdesignator = "Profile Viewer 35"
            Case "ControlMain36"
                ControlNumberdesignator = "Profile Viewer 36"
            Case "ControlMain37"
                ControlNumberdesignator = "Profile Viewer 37"
            Case "ControlMain38"
                ControlNumberdesignator = "Profile Viewer 38"
            Case "ControlMain39"
                ControlNumberdesignator = "Profile Viewer 39"
            Case "ControlMain40"
                ControlNumberdesignator = "Profile Viewer 40"
            Case "ControlMain41"
                ControlNumberdesignator = "Profile Viewer 41"
            Case "ControlMain42"
                ControlNumberdesignator = "Profile Viewer 42"
            Case "ControlMain43"
                ControlNumberdesignator = "Profile Viewer 43"
            Case "ControlMain44"
                ControlNumberdesignator = "Profile Viewer 44"
            Case "ControlMain45"
                ControlNumberdesignator = "Profile Viewer 45"
            Case "ControlMain46"
                ControlNumberdesignator = "Profile Viewer 46"
            Case "ControlMain47"
                ControlNumberdesignator = "Profile Viewer 47"
            Case "ControlMain48"
                ControlNumberdesignator = "Profile Viewer 48"
            Case "ControlMain49"
                ControlNumberdesignator = "Profile Viewer 49"
            Case "ControlMain50"
                ControlNumberdesignator = "Profile Viewer 50"
        End Select

        If Isloaded = True Then
            Dim Isopen As Boolean = False
            ' Every open form is checked by caption, so the chart is recolored only while this
            ' control's own viewer window is open.
            For Each openedform As Form In Application.OpenForms
                If openedform.Text = ControlNumberdesignator Then
                    Isopen = True
                End If
            Next
            Try
                If Isopen = True Then
                    ' Nothing is recolored unless a profile is selected in the list.
                    If Profile1.ProfileListBx.SelectedIndex <> -1 Then
                        ' The text is parsed through Decimal so that values like "3.0" are
                        ' accepted. Convert.ToInt32 rounds to the nearest even integer, so "2.5"
                        ' gives 2. Text that isn't numeric throws, and the outer Catch then skips
                        ' all chart coloring.
                        ActiveStepNum = Convert.ToInt32(Convert.ToDecimal(StepNumber.Text))

                        '************Added for F4/F5 specific C/F controllers
                        If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                            ' When F4ChannelNumber is strictly between 9 and 11, steps 10 to 39
                            ' drop their tens digit: 23 becomes 3 and 37 becomes 7. The tests run
                            ' from the lowest range up, so a value reduced by one test can't fall
                            ' into a later range. Steps 10, 20 and 30 become 0.
                            If ActiveStepNum > 9 And ActiveStepNum < 20 Then
                                ActiveStepNum -= 10
                            End If
                            If ActiveStepNum > 19 And ActiveStepNum < 30 Then
                                ActiveStepNum -= 20
                            End If
                            If ActiveStepNum > 29 And ActiveStepNum < 40 Then
                                ActiveStepNum -= 30
                            End If
                        End If
                        ' A zero result is not stored, so the field still names the previously
                        ' active step. The reset branch below needs that step when the text turns
                        ' to "0".
                        If ActiveStepNum <> 0 Then
                            Me.ActiveStepNum = ActiveStepNum
                        End If
                        ' When the step text is exactly "0", the last active point goes back to
                        ' the default colors (gray and dodger blue). Then the first
                        ' ProfileEndCount points are reset as well.
                        If StepNumber.Text = "0" And Me.ActiveStepNum > 0 And Profile1.Chart1.Series("Profile1").Points.Count > 0 Then
                            Profile1.Chart1.Series("Profile1").Points(Me.ActiveStepNum - 1).Color = Color.Gray
                            Profile1.Chart1.Series("Profile2").Points(Me.ActiveStepNum - 1).Color = Color.DodgerBlue
                            Dim i As Integer = 0
                            ' The inner Catch ends the reset loop at the first point index that
                            ' doesn't exist, without aborting the highlighting below.
                            Try
                                For i = 0 To ProfileEndCount - 1
                                    Profile1.Chart1.Series("Profile1").Points(i).Color = Color.Gray
                                    Profile1.Chart1.Series("Profile2").Points(i).Color = Color.DodgerBlue
                                Next
                            Catch
                            End Try
                        End If
                        ' While the status reads "Running" and the step fits within the Profile2
                        ' point count, the current step's point is highlighted and the previous
                        ' one is restored. For step 4, index 3 turns green or light green and
                        ' index 2 returns to the defaults.
                        If ActiveStepNum > 1 And ProfileStatusValue1.Text = "Running" And ActiveStepNum <= Profile1.Chart1.Series("Profile2").Points.Count Then
                            If Profile1.Chart1.Series("Profile2").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile2").Points(ActiveStepNum - 1).Color = Color.Green
                            End If
                            If Profile1.Chart1.Series("Profile1").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile1").Points(ActiveStepNum - 1).Color = Color.LightGreen
                            End If
                            If Profile1.Chart1.Series("Profile1").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile1").Points(ActiveStepNum - 2).Color = Color.Gray
                            End If
                            If Profile1.Chart1.Series("Profile2").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile2").Points(ActiveStepNum - 2).Color = Color.DodgerBlue
                            End If
                        ElseIf ActiveStepNum = 1 Then
                            ' Step 1 has no previous point, so only index 0 is highlighted. This
                            ' branch does not check the "Running" status.
                            If Profile1.Chart1.Series("Profile2").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile2").Points(ActiveStepNum - 1).Color = Color.Green
                            End If
                            If Profile1.Chart1.Series("Profile1").Points.Count > 0 Then
                                Profile1.Chart1.Series("Profile1").Points(ActiveStepNum - 1).Color = Color.LightGreen
                            End If
                        End If
                    End If
                End If
            Catch
            End Try
        End If

        ' Logging setup uses its own Try, so it still runs after a failure in the chart section.
        Try
            ' AutoStartStep is cleared immediately, so this setup runs once per arming, at the
            ' change that sets the text to "2".
            If AutoStartStep = True And StepNumber.Text = "2" Then
                AutoStartStep = False
                If DataLogSettingsTemp.DataLogProfCkBx = True Then
                    ' The user is prompted only when logging is not resuming from a pause.
                    If DataLogSettingsTemp.PromptUserCkBx = True And PausedFlag = False Then
                        ' The dialog is hidden first because ShowDialog throws on a form that is
                        ' already visible.
                        DataLogUserValue.Visible = False
                        If DataLogUserValue.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Dim sdate = DateTime.Now
                            ' The file name is the log folder, a backslash, the date text from
                            ' GetDate.Values, an underscore, and the value the user entered.
                            DataLogFile = (DataLogSetup.DataLogPathLbl.Text & "\") & GetDate.Values(DataLogSettingsTemp, ControlMain, SetupInfoTemp) & "_" & MainStartup.UserValueText 'logs DateTime in filename
                            ' Encrypted logs get the suffix "_csv.encrypt"; plain logs get ".csv".
                            If DataLogSettingsTemp.EncryptCkBx = True Then
                                DataLogFile &= "_csv.encrypt"
                            Else
                                DataLogFile &= ".csv"
                            End If
                            ViewData.FileLbl.Text = DataLogFile
                            DataLogUserValue.Dispose()
                        Else
                            ' The dialog is disposed whether the user confirms or cancels. On
                            ' cancel, DataLogFile keeps whatever value it already had.
                            DataLogUserValue.Dispose()
                        End If
                        PausedFlag = False
                    End If
                    EnableLbl.ForeColor = Color.Green
                    EnableLbl.BackColor = Color.Transparent
                    DataLogOffPxBx.Visible = False
                    DataLogPxBx.Visible = True
                    ViewData.FileLbl.Text = DataLogFile
                    ' The data source is removed first because clearing the rows of a bound
                    ' DataGridView throws.
                    ViewData.DataViewerDGV.DataSource = Nothing
                    ViewData.DataViewerDGV.Rows.Clear()
                    ViewData.DataViewerDGV.Columns.Clear()

                    ' A new file is created only when the timer is stopped and the label reads
                    ' "OFF". Save must run before HeaderRow. On success the label becomes " ON ",
                    ' with spaces, and the check below compares that exact text.
                    If DataTimer.Enabled = False Then
                        If EnableLbl.Text = "OFF" Then
                            CreateDataFile.Save(DataLogSetup, Me, SetupInfoTemp, DataLogSettingsTemp) 'Creates Data log file with the path specified in Settings
                            If Build.HeaderRow(Me, DataLogSettingsTemp, Alarm11, Limit, SetupInfoTemp, DataLogSetup) = True Then
                                EnableLbl.Text = " ON "
                                EnableLbl.ForeColor = Color.Green
                                EnableLbl.BackColor = Color.Transparent
                                DataLogOffPxBx.Visible = False
                                DataLogPxBx.Visible = True
                                LastStep = False
                                DataLogInit = True
                            End If
                        End If
                    End If

                    If DataTimer.Enabled = False And DataLogFile <> String.Empty And EnableLbl.Text = " ON " Then
                        ' Units 0 means seconds, 1 means minutes, and any other value means hours.
                        ' For example, 2 minutes gives 120000 ms and 1 hour gives 3600000 ms. A
                        ' seconds value of 4 or less leaves the interval as it was. A product
                        ' above Integer.MaxValue makes CInt throw, and the Catch then leaves the
                        ' timer off.
                        Dim LogInterval As Double = CDbl(DataLogSettingsTemp.LogIntervalValue)
                        If DataLogSettingsTemp.UnitsCmboBx = 0 Then
                            If LogInterval > 4 Then
                                DataTimer.Interval = CInt(LogInterval * 1000)
                            End If
                        ElseIf DataLogSettingsTemp.UnitsCmboBx = 1 Then
                            DataTimer.Interval = CInt(LogInterval * 1000 * 60)
                        Else
                            DataTimer.Interval = CInt(LogInterval * 1000 * 60 * 60)
                        End If
                        ' Per-step summary data is cleared before each new logging run starts.
                        SummaryStepData.Clear()
                        ' The timer is enabled only when DataRow's Length is greater than 2.
                        ' Otherwise a message box reports the error and logging stays off.
                        If DataRow.Length > 2 Then
                            DataTimer.Enabled = True
                        Else
                            MessageBox.Show("Data Loading Error, Data Logging Aborted!")
                        End If
                    End If

                End If
            End If
        Catch
        End Try
    End Sub

End Class
