' Copies the step settings picked in the editor's combo boxes into the in-memory profile table,
' with one handler per box. Every handler follows the same path. It does nothing unless IsLoaded
' is True, calls SelectForm.Used with the form's title and its shared objects, and then writes the
' box's SelectedItem into the TempProfile row at the index of the step chosen in StepLstBx. The
' list and the table must therefore share order, so that list index n names table row n. Two of
' the end-step boxes also show or hide a setpoint label and text box based on their own selection.
Imports Microsoft.Office.Interop
Imports Nancy.Diagnostics

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the first guaranteed-soak choice for the selected step in column GuarSoakEnab1. The
    ''' other three GuarSoak handlers differ only in the box they read and the column number they
    ''' write.
    ''' </summary>
    Private Sub GuarSoak1CmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GuarSoak1CmboBx.SelectedIndexChanged
        ' While IsLoaded is False, changes to the box are ignored entirely: neither
        ' SelectForm.Used nor the table write runs. Values placed into the controls before the
        ' flag is set therefore leave TempProfile untouched.
        If IsLoaded = True Then
            ' Runs on every accepted change, before the table write and outside the Try. An
            ' exception raised here is not caught by the empty Catch below; it leaves the handler
            ' and the write never happens.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' The empty Catch discards any exception from the row lookup or the assignment, such
            ' as a list index past the last TempProfile row or a column the table lacks. The
            ' change is then lost and no message is shown.
            Try
                ' SelectedIndex is -1 when no step is selected. Without this check Rows(-1) would
                ' throw, so the write is skipped instead.
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    ' Stores the SelectedItem object itself, not its index. For example, with the
                    ' third step selected (index 2) and the box on its second entry, row 2's
                    ' GuarSoakEnab1 receives that second entry's item.
                    TempProfile.Rows(rindex).Item("GuarSoakEnab1") = GuarSoak1CmboBx.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the first soak handler, but reads GuarSoak2CmboBx and writes to GuarSoakEnab2.
    ''' </summary>
    Private Sub GuarSoak2CmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GuarSoak2CmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("GuarSoakEnab2") = GuarSoak2CmboBx.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow again, writing the third soak choice to GuarSoakEnab3 of the selected step's row.
    ''' </summary>
    Private Sub GuarSoak3CmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GuarSoak3CmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("GuarSoakEnab3") = GuarSoak3CmboBx.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow, writing the fourth soak choice to GuarSoakEnab4 of the selected step's row.
    ''' </summary>
    Private Sub GuarSoak4CmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GuarSoak4CmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("GuarSoakEnab4") = GuarSoak4CmboBx.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the first event output choice in EventOut1. The eight EventCmboBx handlers share this
    ''' pattern and differ only in the box they read and the column they write.
    ''' </summary>
    Private Sub EventCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx1.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' The index read and the assignment share one Try, so a failed row lookup skips the
            ' assignment without affecting other columns or rows.
            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    ' The row index is taken directly from the list index. If steps in StepLstBx
                    ' are inserted or reordered without the same change to TempProfile, this value
                    ' lands in the wrong row.
                    TempProfile.Rows(rindex).Item("EventOut1") = EventCmboBx1.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Second event output, written to EventOut2 of the selected step's row under the same IsLoaded
    ''' and selection checks.
    ''' </summary>
    Private Sub EventCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx2.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut2") = EventCmboBx2.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Third event output, written to EventOut3 of the selected step's row.
    ''' </summary>
    Private Sub EventCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx3.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut3") = EventCmboBx3.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fourth event output, written to EventOut4. The outcome matches the other event handlers: it
    ''' writes only when a step is selected.
    ''' </summary>
    Private Sub EventCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx4.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    If Not StepLstBx.SelectedIndex = -1 Then
                        Dim rindex As Integer = StepLstBx.SelectedIndex
                        TempProfile.Rows(rindex).Item("EventOut4") = EventCmboBx4.SelectedItem
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fifth event output, written to EventOut5 of the selected step's row.
    ''' </summary>
    Private Sub EventCmboBx5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx5.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut5") = EventCmboBx5.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sixth event output, written to EventOut6 of the selected step's row.
    ''' </summary>
    Private Sub EventCmboBx6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx6.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut6") = EventCmboBx6.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Seventh event output, written to EventOut7 of the selected step's row.
    ''' </summary>
    Private Sub EventCmboBx7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx7.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut7") = EventCmboBx7.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Eighth event output, written to EventOut8 of the selected step's row.
    ''' </summary>
    Private Sub EventCmboBx8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EventCmboBx8.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EventOut8") = EventCmboBx8.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stores the first end setting in EndStep1 and toggles that setting's setpoint inputs. Unlike
    ''' the other end handlers, it writes only when the selected step's list text is "End".
    ''' </summary>
    Private Sub EndCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EndCmboBx1.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                ' And does not short-circuit, so both sides are evaluated. With no selection the
                ' index test alone already makes the whole condition False. A selected step whose
                ' list text is anything other than "End" also leaves EndStep1 unchanged.
                If Not StepLstBx.SelectedIndex = -1 And StepLstBx.SelectedItem = "End" Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EndStep1") = EndCmboBx1.SelectedItem
                End If

                ' Visibility depends on this box alone, even when no step is selected or the write
                ' above was skipped. Index 2 (the third entry) shows EndSP1Lbl and EndSP1TxBx; any
                ' other index, including -1 for an empty selection, hides them.
                If EndCmboBx1.SelectedIndex = 2 Then
                    EndSP1Lbl.Visible = True
                    EndSP1TxBx.Visible = True
                Else
                    EndSP1Lbl.Visible = False
                    EndSP1TxBx.Visible = False
                End If

            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Second end setting, written to EndStep2 for any selected step. This handler has no "End"
    ''' text check, so the value is stored whatever the step's list text is.
    ''' </summary>
    Private Sub EndCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EndCmboBx2.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EndStep2") = EndCmboBx2.SelectedItem
                End If

                ' Same rule as the first end box: index 2 shows EndSP2Lbl and EndSP2TxBx, while
                ' indices 0, 1, 3 or -1 hide them. This runs even when the row write failed,
                ' because the write's exception would skip it only if raised before this point in
                ' the same Try.
                If EndCmboBx2.SelectedIndex = 2 Then
                    EndSP2Lbl.Visible = True
                    EndSP2TxBx.Visible = True
                Else
                    EndSP2Lbl.Visible = False
                    EndSP2TxBx.Visible = False
                End If


            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Third end setting, written to EndStep3 of the selected step's row. This box has no setpoint
    ''' inputs to show or hide.
    ''' </summary>
    Private Sub EndCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EndCmboBx3.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EndStep3") = EndCmboBx3.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fourth end setting, written to EndStep4 of the selected step's row. Empty selections and
    ''' swallowed exceptions behave as in the other handlers, and no controls change visibility.
    ''' </summary>
    Private Sub EndCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EndCmboBx4.SelectedIndexChanged
        If (IsLoaded) Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            Try
                If Not StepLstBx.SelectedIndex = -1 Then
                    Dim rindex As Integer = StepLstBx.SelectedIndex
                    TempProfile.Rows(rindex).Item("EndStep4") = EndCmboBx4.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub
End Class
