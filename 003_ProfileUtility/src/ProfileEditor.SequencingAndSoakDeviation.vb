' Event handlers for the profile editor form that copy edits of the selected step into TempProfile
' and keep joined-profile settings in line with the settings file. Each step handler checks
' IsLoaded, calls SelectForm.Used, then uses StepLstBx.SelectedIndex as the row index into
' TempProfile, so the step list and the table rows must share one order. The join-profile buttons
' change JoinProfileLstBx and ControlMain.JoinedProfiles together and then write SetupInfoTemp to
' XML. A key handler swallows typed characters while ProfileBusy is set.
Imports System.IO

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

#Region "Forms"
#End Region

    ''' <summary>
    ''' Stores the committed third wait condition in the selected step row and shows or hides the
    ''' matching wait-value label and text box. Three independent Try blocks run in order, and a
    ''' later one may overwrite an earlier one's visibility choice. For channel numbers 1 to 3,
    ''' blocks one and three agree. For 4 and above, only block one applies. For 0, only block two
    ''' applies, and only in the offline editor. When the channel number is 0 and the editor is
    ''' online, visibility is left as it was.
    ''' </summary>
    Private Sub WaitCondCmboBx3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaitCondCmboBx3.SelectionChangeCommitted
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If StepLstBx.SelectedIndex <> -1 And WaitCondCmboBx3.SelectedIndex <> -1 And IsLoaded = True Then
                ' An exception here, such as an index outside TempProfile.Rows, is discarded by
                ' the bare Catch, so the visibility blocks below still run.
                Try
                    Dim Index = StepLstBx.SelectedIndex
                    TempProfile.Rows(Index)("WaitCond3") = WaitCondCmboBx3.SelectedItem
                    If SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx3.SelectedItem = "Wait Analog" Then
                            WaitValueLbl3.Visible = True
                            WaitValueTxBx3.Visible = True
                        Else
                            WaitValueLbl3.Visible = False
                            WaitValueTxBx3.Visible = False
                        End If
                    End If
                Catch
                End Try
                Try
                    If OffLineEditorFlag = True Then
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ' With no F4 channel, only "Above" and "Below" take a numeric value,
                            ' so only those two show the value box. Any other item hides it.
                            If WaitCondCmboBx3.SelectedItem = "Above" Or WaitCondCmboBx3.SelectedItem = "Below" Then
                                WaitValueLbl3.Visible = True
                                WaitValueTxBx3.Visible = True
                            Else
                                WaitValueLbl3.Visible = False
                                WaitValueTxBx3.Visible = False
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Repeats the "Wait Analog" rule of the first block for channels 1 to 3. This
                    ' block runs even if the row write above threw.
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx3.SelectedItem = "Wait Analog" Then
                            WaitValueLbl3.Visible = True
                            WaitValueTxBx3.Visible = True
                        Else
                            WaitValueLbl3.Visible = False
                            WaitValueTxBx3.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the third wait-condition handler, applied to column WaitCond4 and the fourth
    ''' label and text box. The same channel-number and offline rules decide visibility.
    ''' </summary>
    Private Sub WaitCondCmboBx4_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaitCondCmboBx4.SelectionChangeCommitted
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit,
            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If StepLstBx.SelectedIndex <> -1 And WaitCondCmboBx4.SelectedIndex <> -1 And IsLoaded = True Then
                Try
                    Dim Index = StepLstBx.SelectedIndex
                    TempProfile.Rows(Index)("WaitCond4") = WaitCondCmboBx4.SelectedItem
                    If SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx4.SelectedItem = "Wait Analog" Then
                            WaitValueLbl4.Visible = True
                            WaitValueTxBx4.Visible = True
                        Else
                            WaitValueLbl4.Visible = False
                            WaitValueTxBx4.Visible = False
                        End If
                    End If
                Catch
                End Try
                Try
                    If OffLineEditorFlag = True Then
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            If WaitCondCmboBx4.SelectedItem = "Above" Or WaitCondCmboBx4.SelectedItem = "Below" Then
                                WaitValueLbl4.Visible = True
                                WaitValueTxBx4.Visible = True
                            Else
                                WaitValueLbl4.Visible = False
                                WaitValueTxBx4.Visible = False
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        If WaitCondCmboBx4.SelectedItem = "Wait Analog" Then
                            WaitValueLbl4.Visible = True
                            WaitValueTxBx4.Visible = True
                        Else
                            WaitValueLbl4.Visible = False
                            WaitValueTxBx4.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Appends the selected available profile to both the visible join list and
    ''' ControlMain.JoinedProfiles, then saves SetupInfoTemp to the settings file. Appending to both
    ''' in the same call keeps their indexes aligned, which the remove handler relies on.
    ''' </summary>
    Private Sub AddProfileBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddProfileBtn.Click
        Try
            If IsLoaded = True Then
                If ProfileLstBx.SelectedIndex <> -1 Then
                    ' Caps the join list at the number of available profiles, but the same name
                    ' may be added more than once. Example: with 3 profiles listed and 3 already
                    ' joined, a click does nothing.
                    If JoinProfileLstBx.Items.Count < ProfileLstBx.Items.Count Then
                        JoinProfileLstBx.Items.Add(ProfileLstBx.SelectedItem.ToString)
                        ControlMain.JoinedProfiles.Add(ProfileLstBx.SelectedItem.ToString)
                        ' JoinedProfiles is cleared for the duration of SaveXML, so the file is
                        ' written while this property is Nothing. The Finally block rebuilds it
                        ' from ControlMain.JoinedProfiles as an array, even if the save throws.
                        SetupInfoTemp.JoinedProfiles = Nothing
                        Try
                            ' The settings folder sits under the machine-wide common application
                            ' data directory and is created on first use. FileName names the file
                            ' inside it.
                            Dim Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                            Dim FilePath = Path.Combine(Folder, FileName)
                            If Directory.Exists(Folder) = False Then
                                Directory.CreateDirectory(Folder)
                            End If
                            XmlFileHelper.SaveXML(FilePath, SetupInfoTemp, GetType(SetupInfo))
                        Finally
                            SetupInfoTemp.JoinedProfiles = ControlMain.JoinedProfiles.ToArray
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including from the XML save, is reported to the user instead of ending
            ' the handler silently.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected joined profile by position, and the same index is used on
    ''' ControlMain.JoinedProfiles. This is correct only while both lists hold the same entries in
    ''' the same order. Unlike the add handler, this one does not check IsLoaded.
    ''' </summary>
    Private Sub RemoveProfileBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveProfileBtn.Click
        Try
            If JoinProfileLstBx.SelectedIndex <> -1 Then
                Dim Index = JoinProfileLstBx.SelectedIndex
                JoinProfileLstBx.Items.RemoveAt(Index)
                ControlMain.JoinedProfiles.RemoveAt(Index)
                ' Same save-then-restore sequence as the add handler: the file is written with
                ' JoinedProfiles set to Nothing, and the property is rebuilt from the updated list
                ' afterwards.
                SetupInfoTemp.JoinedProfiles = Nothing
                Try
                    Dim Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                    Dim FilePath = Path.Combine(Folder, FileName)
                    If Directory.Exists(Folder) = False Then
                        Directory.CreateDirectory(Folder)
                    End If
                    XmlFileHelper.SaveXML(FilePath, SetupInfoTemp, GetType(SetupInfo))
                Finally
                    SetupInfoTemp.JoinedProfiles = ControlMain.JoinedProfiles.ToArray
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the check state into SetupInfoTemp only. Nothing is written to disk here, so the
    ''' value persists only when a later save writes SetupInfoTemp.
    ''' </summary>
    Private Sub JoinProfileCkBx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JoinProfileCkBx.CheckedChanged
        SetupInfoTemp.JoinProfileCkBx = JoinProfileCkBx.Checked
    End Sub
    ''' <summary>
    ''' Writes the first guaranteed-soak deviation of the selected step into TempProfile on every
    ''' text change. Text other than NoString is parsed as a Double. Otherwise, empty text stores 0.
    ''' </summary>
    Private Sub GSDevTxBx1_TextChanged(sender As Object, e As EventArgs) Handles GSDevTxBx1.TextChanged
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
            SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim Index = StepLstBx.SelectedIndex
                    If GSDevTxBx1.Text <> NoString And GSDevTxBx1.Text <> NoString Then
                        Dim value As Double
                        ' Parsing runs per keystroke, so partial input such as "-" fails and shows
                        ' the message while the row keeps its previous value. Input "2.5" stores
                        ' 2.5.
                        If Double.TryParse(GSDevTxBx1.Text, value) Then
                            TempProfile.Rows(Index)("GuarSoakDev1") = value
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf GSDevTxBx1.Text = "" Then
                        ' Empty text resets the deviation to 0, so an emptied box does not leave a
                        ' stale value in the row.
                        TempProfile.Rows(Index)("GuarSoakDev1") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same parse-and-store flow as the first deviation box, applied to column GuarSoakDev2.
    ''' </summary>
    Private Sub GSDevTxBx2_TextChanged(sender As Object, e As EventArgs) Handles GSDevTxBx2.TextChanged
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
            SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim Index = StepLstBx.SelectedIndex
                    If GSDevTxBx2.Text <> NoString And GSDevTxBx2.Text <> NoString Then
                        Dim value As Double
                        If Double.TryParse(GSDevTxBx2.Text, value) Then
                            TempProfile.Rows(Index)("GuarSoakDev2") = value
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf GSDevTxBx2.Text = "" Then
                        TempProfile.Rows(Index)("GuarSoakDev2") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same parse-and-store flow as the first deviation box, applied to column GuarSoakDev3.
    ''' </summary>
    Private Sub GSDevTxBx3_TextChanged(sender As Object, e As EventArgs) Handles GSDevTxBx3.TextChanged
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
            SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim Index = StepLstBx.SelectedIndex
                    If GSDevTxBx3.Text <> NoString And GSDevTxBx3.Text <> NoString Then
                        Dim value As Double
                        If Double.TryParse(GSDevTxBx3.Text, value) Then
                            TempProfile.Rows(Index)("GuarSoakDev3") = value
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf GSDevTxBx3.Text = "" Then
                        TempProfile.Rows(Index)("GuarSoakDev3") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same parse-and-store flow as the first deviation box, applied to column GuarSoakDev4.
    ''' </summary>
    Private Sub GSDevTxBx4_TextChanged(sender As Object, e As EventArgs) Handles GSDevTxBx4.TextChanged
        If IsLoaded Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
            SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim Index = StepLstBx.SelectedIndex
                    If GSDevTxBx4.Text <> NoString And GSDevTxBx4.Text <> NoString Then
                        Dim value As Double
                        If Double.TryParse(GSDevTxBx4.Text, value) Then
                            TempProfile.Rows(Index)("GuarSoakDev4") = value
                        Else
                            MessageBox.Show("Not a valid number")
                        End If
                    ElseIf GSDevTxBx4.Text = "" Then
                        TempProfile.Rows(Index)("GuarSoakDev4") = 0
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' ProfileBusy is read on each keystroke, so characters are blocked only while it stays True.
    ''' Replacing KeyChar with the null character affects only KeyPress, not KeyDown or KeyUp.
    ''' </summary>
    Private Sub ProfileEditor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        'disable keyPress from user
        If ProfileBusy = True Then e.KeyChar = Convert.ToChar(vbNullChar)
    End Sub
End Class
