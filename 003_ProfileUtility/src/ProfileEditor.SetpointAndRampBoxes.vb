' Copies what the user types or picks for the step selected in StepLstBx into that step's row of
' the profile DataTable. The text-box handlers act only once IsLoaded is True and first hand the
' form's shared references to SelectForm.Used. Each then parses its box and writes one column of
' TempProfile at the selected index. SaveCmboBxValues writes every combo-box and check-box field
' of the selected row in one pass, taking the table as an argument. No row is touched while the
' selection is -1, and exceptions raised after the SelectForm.Used call are caught and dropped.
Imports System.Reflection.MethodBase
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every one of these form references is passed, together with the form itself, to
    ''' SelectForm.Used at the start of each text-box handler below.
    ''' </summary>
    Private SetupEdit As SetupEdit
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ViewData As ViewData
    Dim F4SetupEdit As F4SetupEdit
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    ''' <summary>
    ''' Stores the third target setpoint for the selected step each time its text changes, so every
    ''' keystroke that leaves a parsable number updates the table at once.
    ''' </summary>
    Private Sub SP3TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP3TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer
        ' Until IsLoaded is True the handler does nothing, so text placed in the box before then
        ' is never written back to the table.
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                ' An index of -1 means no step is selected; the handler then ignores the edit and
                ' does not report it.
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    ' A lone "-" is let through without parsing so a negative value can be typed:
                    ' entering "-5" first fires with "-" (nothing stored), then with "-5", which
                    ' stores -5.
                    If SP3TxBx.Text <> NoString And SP3TxBx.Text <> "-" Then
                        Flag = Double.TryParse(SP3TxBx.Text, Temp)
                        If Flag = True Then
                            ' The list index is used directly as the row index, so list order and
                            ' row order must match; an out-of-range row throws and is dropped by
                            ' the empty Catch.
                            TempProfile.Rows(Index)("TargetSP3") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf SP3TxBx.Text = "" Then
                        ' This branch runs only when the text is NoString or "-"; of those, only
                        ' an empty box resets the column to 0, so a bare minus sign leaves the
                        ' stored value as it was.
                        TempProfile.Rows(Index)("TargetSP3") = 0
                    End If
                End If
            Catch
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the SP3 handler, including the lone "-" exception, but writes the TargetSP4
    ''' column.
    ''' </summary>
    Private Sub SP4TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SP4TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If SP4TxBx.Text <> NoString And SP4TxBx.Text <> "-" Then
                        Flag = Double.TryParse(SP4TxBx.Text, Temp)
                        If Flag = True Then
                            TempProfile.Rows(Index)("TargetSP4") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf SP4TxBx.Text = "" Then
                        TempProfile.Rows(Index)("TargetSP4") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the jump count for the selected step; unlike the setpoint handlers it parses to
    ''' Integer and never stores a value of 10000 or more.
    ''' </summary>
    Private Sub JumpCntTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JumpCntTxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Integer
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If JumpCntTxBx.Text <> NoString Then
                        ' The range test only matters when the parse succeeds: "abc" fails and
                        ' reaches the error message below, "250" is stored as 250, and "12000"
                        ' falls to the Else branch.
                        If Not Integer.TryParse(JumpCntTxBx.Text, Temp) OrElse Temp < 10000 Then
                            ' The parse is repeated because the condition above may have been
                            ' entered through a failed parse, in which case Flag is False and no
                            ' value is written.
                            Flag = Integer.TryParse(JumpCntTxBx.Text, Temp)
                            If Flag = True Then
                                TempProfile.Rows(Index)("JumpCount") = Temp
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Not a valid Jump value, enter a number between 1-10,000")
                            ' Setting the text raises TextChanged again, and that nested call
                            ' parses "1" and stores JumpCount = 1, replacing whatever was held
                            ' before.
                            JumpCntTxBx.Text = "1"
                        End If
                    Else
                        ' A NoString box sets the jump count to 1 rather than 0.
                        TempProfile.Rows(Index)("JumpCount") = 1
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the first ramp rate; there is no "-" exception here, so a lone minus sign goes to
    ''' TryParse, fails, and shows the error message.
    ''' </summary>
    Private Sub RampRate1TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RampRate1TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If RampRate1TxBx.Text <> NoString Then
                        Flag = Double.TryParse(RampRate1TxBx.Text, Temp)
                        If Flag = True Then
                            TempProfile.Rows(Index)("Rate1") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf RampRate1TxBx.Text = "" Then
                        ' Reached only when the text equals NoString and is also empty; the rate
                        ' is then reset to 0.
                        TempProfile.Rows(Index)("Rate1") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Rate1 handler, writing the Rate2 column.
    ''' </summary>
    Private Sub RampRate2TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RampRate2TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If RampRate2TxBx.Text <> NoString Then
                        Flag = Double.TryParse(RampRate2TxBx.Text, Temp)
                        If Flag = True Then
                            TempProfile.Rows(Index)("Rate2") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf RampRate2TxBx.Text = "" Then
                        TempProfile.Rows(Index)("Rate2") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Rate1 handler, writing the Rate3 column.
    ''' </summary>
    Private Sub RampRate3TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RampRate3TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If RampRate3TxBx.Text <> NoString Then
                        Flag = Double.TryParse(RampRate3TxBx.Text, Temp)
                        If Flag = True Then
                            TempProfile.Rows(Index)("Rate3") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf RampRate3TxBx.Text = "" Then
                        TempProfile.Rows(Index)("Rate3") = 0
                    End If
                End If
            Catch
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Rate1 handler, writing the Rate4 column.
    ''' </summary>
    Private Sub RampRate4TxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RampRate4TxBx.TextChanged
        Dim Flag As Boolean
        Dim Temp As Double
        Dim Index As Integer

        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Index = StepLstBx.SelectedIndex
                    If RampRate4TxBx.Text <> NoString Then
                        Flag = Double.TryParse(RampRate4TxBx.Text, Temp)
                        If Flag = True Then
                            TempProfile.Rows(Index)("Rate4") = Temp
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf RampRate4TxBx.Text = "" Then
                        TempProfile.Rows(Index)("Rate4") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the current combo-box selections and the log check box into the selected step's row
    ''' of the table passed in; the parameter shadows the TempProfile used by the text handlers, so
    ''' the caller chooses which table is updated.
    ''' </summary>
    Private Sub SaveCmboBxValues(ByVal TempProfile As DataTable)

        Dim TempIndex As Integer

        ' And evaluates both tests every time; with an empty list the selection is -1 anyway, so
        ' either test alone stops the write.
        If StepLstBx.Items.Count > 0 And StepLstBx.SelectedIndex <> -1 Then
            ' The profile name is always kept in row 0, whichever step is selected, so every save
            ' rewrites the first row's name.
            TempProfile.Rows(0)("ProfileName") = ProfileNameTxBx.Text
            TempIndex = StepLstBx.SelectedIndex
            ' SelectedItem is stored as the item object itself, so each column holds whatever type
            ' the combo box was filled with.
            TempProfile.Rows(TempIndex)("StepType") = StepTypeCmboBx.SelectedItem
            ' The four end-step columns are written only for steps after the first; row 0 keeps
            ' whatever end-step values it already had.
            If TempIndex <> 0 Then
                TempProfile.Rows(TempIndex)("EndStep1") = EndCmboBx1.SelectedItem
                TempProfile.Rows(TempIndex)("EndStep2") = EndCmboBx2.SelectedItem
                TempProfile.Rows(TempIndex)("EndStep3") = EndCmboBx3.SelectedItem
                TempProfile.Rows(TempIndex)("EndStep4") = EndCmboBx4.SelectedItem
            End If
            TempProfile.Rows(TempIndex)("GuarSoakEnab1") = GuarSoak1CmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("GuarSoakEnab2") = GuarSoak2CmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("GuarSoakEnab3") = GuarSoak3CmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("GuarSoakEnab4") = GuarSoak4CmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut1") = EventCmboBx1.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut2") = EventCmboBx2.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut3") = EventCmboBx3.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut4") = EventCmboBx4.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut5") = EventCmboBx5.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut6") = EventCmboBx6.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut7") = EventCmboBx7.SelectedItem
            TempProfile.Rows(TempIndex)("EventOut8") = EventCmboBx8.SelectedItem
            TempProfile.Rows(TempIndex)("WaitCond1") = WaitCondCmboBx1.SelectedItem
            TempProfile.Rows(TempIndex)("WaitCond2") = WaitCondCmboBx2.SelectedItem
            TempProfile.Rows(TempIndex)("WaitCond3") = WaitCondCmboBx3.SelectedItem
            TempProfile.Rows(TempIndex)("WaitCond4") = WaitCondCmboBx4.SelectedItem
            ' The four WaitEvent columns are filled from the same WaitCondCmboBx boxes as the
            ' WaitCond columns, so each pair holds the same selection.
            TempProfile.Rows(TempIndex)("WaitEvent1") = WaitCondCmboBx1.SelectedItem
            TempProfile.Rows(TempIndex)("WaitEvent2") = WaitCondCmboBx2.SelectedItem
            TempProfile.Rows(TempIndex)("WaitEvent3") = WaitCondCmboBx3.SelectedItem
            TempProfile.Rows(TempIndex)("WaitEvent4") = WaitCondCmboBx4.SelectedItem
            ' The three auto-start columns are written for every selected step, including steps
            ' other than the first.
            TempProfile.Rows(TempIndex)("AutoStart") = DayDateCmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("AutoStartDOW") = DayOfWeekCmboBx.SelectedItem
            TempProfile.Rows(TempIndex)("AutoStartMONTH") = MonthCmboBx.SelectedItem

            ' LogData is stored as the text "Yes" or "No" instead of a Boolean, so code reading
            ' the column must compare strings.
            If LogDataCkBx.Checked = True Then
                TempProfile.Rows(TempIndex)("LogData") = "Yes"
            Else
                TempProfile.Rows(TempIndex)("LogData") = "No"
            End If
        End If
    End Sub



End Class
