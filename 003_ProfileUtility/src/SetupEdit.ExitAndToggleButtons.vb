' Handles the setup-edit form's buttons that end an edit session, plus the buttons that flip their
' caption between two states. The exit handler saves the form's values and tries to start polling
' the chamber unless its grid row is marked "Off Line". It then renames the chamber's tab, writes
' the setup as XML, reads it back, updates the main grid row and closes the helper forms. Each
' toggle stores its state only in its caption text. The exit handler later reads the LPBtn3 and
' LPBtn4 captions, and the configuration-file writer reads the OutButton captions.
Imports System.IO
Imports Profile
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SetupEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters here. Values are saved into SetupInfoTemp before polling starts,
    ''' and SetupInfoTemp is replaced by the copy read back from the XML file before the grid and
    ''' chart are updated. Any exception skips every remaining step, shows its message and leaves
    ''' the form open.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Try
            Dim ChamberIndex As Integer
            Dim FirstFlag As Boolean
            Dim FProfileName As String
            Dim AppDir As String
            Dim Activated As Boolean

            ' Used to choose which form is used( F4SetupEdit or PMSetupEdit)
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, Me, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' ChamberIndex is captured once, before the reload below, and indexes both the grid
            ' rows and the tab pages.
            ChamberIndex = SetupInfoTemp.F4TRowNumber
            My.Forms.Password.TextBox1.Text = ""
            ControlMain.Chart1.Enabled = False
            FirstFlag = True
            SoftAlarms.Close()
            SetupEditExit.Init(SetupInfoTemp, ControlMain, Me)
            SaveSetupEdit.SaveValues(SetupInfoTemp, Me, ControlMain, ComPort)
            ' Each comparison reads as (Value = "Off Line") = True. Because Or does not
            ' short-circuit, StartPolling is called even for an off-line row, and that row still
            ' counts as activated when polling fails.
            If (GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, DataLogSetup, ProfileEditor, FirstFlag) Or (MainStartup.DataGridView1.Rows.Item(ChamberIndex).Cells("NetworkAddress").Value = "Off Line" = True)) Then
                Activated = True
                ' Addresses are saved only for rows that are on line; off-line rows skip straight
                ' to the tab rename and file save.
                If MainStartup.DataGridView1.Rows.Item(ChamberIndex).Cells("NetworkAddress").Value = "Off Line" = False Then
                    SetupEditExit.Init(SetupInfoTemp, ControlMain, Me)
                    SetupEditExit.SaveAdresses(SetupInfoTemp, ControlMain, Control, Alarm11, Alarm22, SetupGraph, Tune, DataLogSetup, SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)
                End If
                ' The empty Catch swallows a bad tab index or grid cell, so a rename failure never
                ' stops the XML save that follows.
                Try
                    Dim i = MainStartup.MainTab.SelectedIndex
                    If MainStartup.MainTab.TabPages.Count > 1 Then
                        ' The tab offset depends on the grid. When the first cell is filled and
                        ' there is one tab per row, the chamber's tab is ChamberIndex + 1; for
                        ' example, with 3 rows and 3 tabs, row 1 uses tab 2. Otherwise it uses tab
                        ' ChamberIndex. Convert.ToString turns a Nothing cell into "", so an empty
                        ' first row takes the Else branch.
                        If Convert.ToString(MainStartup.DataGridView1.Rows.Item(0).Cells(0).Value) <> "" And MainStartup.MainTab.TabPages.Count = MainStartup.DataGridView1.Rows.Count Then
                            ' Selecting tab 0 before the chamber's tab makes the second SelectTab
                            ' a real change of selection, even if the chamber's tab was already
                            ' selected.
                            MainStartup.MainTab.TabPages.Item(ChamberIndex + 1).Text = String.Empty
                            MainStartup.MainTab.TabPages.Item(ChamberIndex + 1).Text = F4TNameTxtBx.Text
                            MainStartup.MainTab.SelectTab(0)
                            MainStartup.MainTab.SelectTab(ChamberIndex + 1)
                        Else
                            MainStartup.MainTab.TabPages.Item(ChamberIndex).Text = String.Empty
                            MainStartup.MainTab.TabPages.Item(ChamberIndex).Text = F4TNameTxtBx.Text
                            MainStartup.MainTab.SelectTab(0)
                            MainStartup.MainTab.SelectTab(ChamberIndex)
                        End If
                        ' F4tName is copied from the text box only when more than one tab exists;
                        ' with a single tab the setup keeps its old name.
                        SetupInfoTemp.F4tName = F4TNameTxtBx.Text
                    End If
                Catch
                End Try
                ' Settings live in a ProcessView\Settings folder under the common application data
                ' folder, which is created if missing. Path.Combine returns FileName unchanged
                ' when FileName is already a rooted path.
                AppDir = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                FProfileName = System.IO.Path.Combine(AppDir, FileName)
                If Not Directory.Exists(AppDir) Then Directory.CreateDirectory(AppDir)
                ' SaveXML returns whether the write succeeded. The "Setup Saved" box appears only
                ' on success and only while OneTimeFlag is still False, which is set to True
                ' further down.
                If XmlFileHelper.SaveXML(FProfileName, SetupInfoTemp, GetType(SetupInfo)) Then
                    If OneTimeFlag = False Then
                        MessageBox.Show("Setup Saved", "Save Message", MessageBoxButtons.OK, _
                        MessageBoxIcon.Asterisk, _
                        MessageBoxDefaultButton.Button1, _
                        MessageBoxOptions.DefaultDesktopOnly)
                    End If
                End If
                ' Reading the file back means the grid shows the values as stored. The rows below
                ' use the reloaded F4TRowNumber, while the off-line checks still use ChamberIndex
                ' from before the reload.
                SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, FileName)
                MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName
                If MainStartup.DataGridView1.Rows.Item(ChamberIndex).Cells("NetworkAddress").Value = "Off Line" = False Then
                    MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress
                    MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("Enabled").Value = True
                End If

                If MainStartup.DataGridView1.Rows.Item(ChamberIndex).Cells("NetworkAddress").Value = "Off Line" = False Then

                    ' The right-hand Y axis range of the main chart comes from the reloaded setup.
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = SetupInfoTemp.YaxisMinR
                    ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = SetupInfoTemp.YaxisMaxR
                    ' Init and SaveAdresses run a second time against the reloaded setup, before
                    ' ReadAllParameters starts polling with it.
                    SetupEditExit.Init(SetupInfoTemp, ControlMain, Me)
                    SetupEditExit.SaveAdresses(SetupInfoTemp, ControlMain, Control, Alarm11, Alarm22, SetupGraph, Tune, DataLogSetup, SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)

                    ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
                End If
            Else
                ' After this message, execution still falls through to the cleanup below; only the
                ' Activated flag stays False.
                MessageBox.Show("F4T Communication Error, it will not be activated")
            End If
            ' The last row of the main grid is removed on every path that reaches this point,
            ' whether or not the chamber was activated.
            MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
            SetupGraph.Close()
            Control.Close()
            Tune.Close()
            SoftAlarms.Close()
            ' Once set, OneTimeFlag suppresses the "Setup Saved" box on later exits.
            If Not (OneTimeFlag) Then
                OneTimeFlag = True
            End If
            ' Also reached after a communication error, but the row is marked enabled only when activated.
            If Activated Then
                MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("Enabled").Value = True
            End If
            Dim ExitNow As Boolean
            Dim result As DialogResult
            ExitNow = False
            ' The prompt logic runs only when both loop labels report a link to SP1 and SP2. If
            ' either label differs, ExitNow stays False and the form closes.
            If SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") Then
                ' The question is asked only when both buttons read NO. Otherwise result keeps its
                ' default value, DialogResult.None, and the YES captions decide the outcome.
                If LPBtn3.Text = "NO" And LPBtn4.Text = "NO" Then
                    result = MessageBox.Show("Are you sure you want to exit with both Control Loops which are connected to the profile block and are set to NO? If you choose to exit you will not see any profile activity or be able to create profiles!!!", "Attention!", MessageBoxButtons.YesNo)
                End If
                ' ExitNow ends up True only when both buttons are NO and the user answers No, and
                ' then the Close below is skipped.
                If result = DialogResult.Yes Or LPBtn3.Text = "YES" Or LPBtn4.Text = "YES" Then

                    ExitNow = False
                Else

                    ExitNow = True
                End If
            End If
            ' The form closes first, and then the save and open dialogs it owns are disposed.
            If Not (ExitNow) Then
                Close()
                SaveFD.Dispose()
                OpenFD.Dispose()
            End If
            ' ExitNow is a local, so it starts as False on the next click.
            ExitNow = False

        Catch ex As Exception
            ' A failure at any step ends the handler here and leaves the form open.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the event texts and output captions to a text file as a single line of label:value
    ''' pairs. It creates its own local SaveFileDialog and disposes it on both branches.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SaveFD As SaveFileDialog
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, Me, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Me.SaveFD.OverwritePrompt = True
        SaveFD = New SaveFileDialog
        SaveFD.Filter = "Text File|*.txt"
        SaveFD.Title = "Save a Configuration File"
        SaveFD.ShowDialog()
        ' An empty FileName means the dialog was cancelled, and nothing is written.
        If SaveFD.FileName <> "" Then
            ' The result has the form
            ' "ChamberButton::EventText1:<text>:EventText2:<text>…:OutButton8:<caption>". For
            ' example, an EventText1 of "Door" with OutButton1 set to "Used" gives
            ' "ChamberButton::EventText1:Door:…:OutButton1:Used:…".
            Dim str = "ChamberButton::" + _
               "EventText1:" + _
                   EventText1.Text + _
               ":EventText2:" + _
                EventText2.Text + _
               ":EventText3:" + _
                EventText3.Text + _
               ":EventText4:" + _
                EventText4.Text + _
               ":EventText5:" + _
                EventText5.Text + _
               ":EventText6:" + _
                EventText6.Text + _
               ":EventText7:" + _
                EventText7.Text + _
               ":EventText8:" + _
                EventText8.Text + _
               ":OutButton1:" + _
                OutButton1.Text + _
               ":OutButton2:" + _
                OutButton2.Text + _
               ":OutButton3:" + _
                OutButton3.Text + _
               ":OutButton4:" + _
                OutButton4.Text + _
               ":OutButton5:" + _
                OutButton5.Text + _
               ":OutButton6:" + _
                OutButton6.Text + _
               ":OutButton7:" + _
                OutButton7.Text + _
               ":OutButton8:" + _
                OutButton8.Text


            ' Line breaks inside the texts become "$", so the whole configuration stays on one
            ' line of the file.
            str = str.Replace(vbNewLine, "$")
            Try

                ' The dialog normally returns a full path, which Path.Combine keeps as it is; only
                ' a relative name would land under My Documents.
                Dim fullSaveFDPath As String = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, SaveFD.FileName)
                ' Passing False to WriteAllText replaces any existing file instead of appending to
                ' it.
                My.Computer.FileSystem.WriteAllText(fullSaveFDPath, str, False)

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            SaveFD.Dispose()
        Else
            SaveFD.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' The caption is the stored state. Any text other than "Used", including an empty caption,
    ''' becomes "Used", and the configuration writer saves this caption as the OutButton1 value.
    ''' </summary>
    Private Sub OutButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton1.Click
        If OutButton1.Text = "Used" Then
            OutButton1.Text = "Not Used"
        Else
            OutButton1.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Works like OutButton1, and its caption is written as the OutButton2 value.
    ''' </summary>
    Private Sub OutButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton2.Click
        If OutButton2.Text = "Used" Then
            OutButton2.Text = "Not Used"
        Else
            OutButton2.Text = "Used"
        End If

    End Sub

    Private Sub OutButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton3.Click
        If OutButton3.Text = "Used" Then
            OutButton3.Text = "Not Used"
        Else
            OutButton3.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' The same two-state toggle as the other output buttons; only the literal "Used" is treated as
    ''' on.
    ''' </summary>
    Private Sub OutButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton4.Click
        If OutButton4.Text = "Used" Then
            OutButton4.Text = "Not Used"
        Else
            OutButton4.Text = "Used"
        End If
    End Sub

    Private Sub OutButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton5.Click
        If OutButton5.Text = "Used" Then
            OutButton5.Text = "Not Used"
        Else
            OutButton5.Text = "Used"
        End If
    End Sub

    Private Sub OutButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton6.Click
        If OutButton6.Text = "Used" Then
            OutButton6.Text = "Not Used"
        Else
            OutButton6.Text = "Used"
        End If
    End Sub

    Private Sub OutButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton7.Click
        If OutButton7.Text = "Used" Then
            OutButton7.Text = "Not Used"
        Else
            OutButton7.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' The last output toggle; its caption becomes the final OutButton8 field of the configuration
    ''' line.
    ''' </summary>
    Private Sub OutButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton8.Click
        If OutButton8.Text = "Used" Then
            OutButton8.Text = "Not Used"
        Else
            OutButton8.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Cancelling closes the form without SaveValues, polling or an XML write, so edits exist only
    ''' in the closed form's controls.
    ''' </summary>
    Private Sub CancelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBut.Click
        Close()
        SaveFD.Dispose()
        OpenFD.Dispose()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; its only action is the same SelectForm.Used call made at the top of
    ''' the exit handler.
    ''' </summary>
    Private Sub ChamberLstBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, Me, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
    End Sub
    ''' <summary>
    ''' The IsLoaded check keeps the manufacturer-change prompt from appearing while the list is
    ''' filled during loading.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If IsLoaded = True Then
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, Me, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            MsgBox("Are you sure you want to change the Chamber/Oven Manufacturer?  All setup information will be lost if you choose YES", MsgBoxStyle.YesNo, "Change Manufacturer ?")
        End If
    End Sub

    ''' <summary>
    ''' Flips the variable type between "Digital" and "Analog"; any caption other than "Digital",
    ''' including an empty one, becomes "Digital".
    ''' </summary>
    Private Sub Var5Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var5Type.Click
        If Var5Type.Text = "Digital" Then
            Var5Type.Text = "Analog"
        Else
            Var5Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var6Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var6Type.Click
        If Var6Type.Text = "Digital" Then
            Var6Type.Text = "Analog"
        Else
            Var6Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var7Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var7Type.Click
        If Var7Type.Text = "Digital" Then
            Var7Type.Text = "Analog"
        Else
            Var7Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var8Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var8Type.Click
        If Var8Type.Text = "Digital" Then
            Var8Type.Text = "Analog"
        Else
            Var8Type.Text = "Digital"
        End If
    End Sub

    ''' <summary>
    ''' Same Digital/Analog flip as the other variable type buttons.
    ''' </summary>
    Private Sub Var9Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var9Type.Click
        If Var9Type.Text = "Digital" Then
            Var9Type.Text = "Analog"
        Else
            Var9Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var10Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var10Type.Click
        If Var10Type.Text = "Digital" Then
            Var10Type.Text = "Analog"
        Else
            Var10Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var11Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var11Type.Click
        If Var11Type.Text = "Digital" Then
            Var11Type.Text = "Analog"
        Else
            Var11Type.Text = "Digital"
        End If
    End Sub

    ''' <summary>
    ''' The last variable type toggle, which works like Var5Type through Var11Type.
    ''' </summary>
    Private Sub Var12Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Var12Type.Click
        If Var12Type.Text = "Digital" Then
            Var12Type.Text = "Analog"
        Else
            Var12Type.Text = "Digital"
        End If
    End Sub

    ''' <summary>
    ''' Flips between "Used" and "Not Used" with the same rule as the output buttons: any caption
    ''' other than "Used" becomes "Used".
    ''' </summary>
    Private Sub VarButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton5.Click
        If VarButton5.Text = "Used" Then
            VarButton5.Text = "Not Used"
        Else
            VarButton5.Text = "Used"
        End If
    End Sub

    Private Sub VarButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton6.Click
        If VarButton6.Text = "Used" Then
            VarButton6.Text = "Not Used"
        Else
            VarButton6.Text = "Used"
        End If
    End Sub

    Private Sub VarButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton7.Click
        If VarButton7.Text = "Used" Then
            VarButton7.Text = "Not Used"
        Else
            VarButton7.Text = "Used"
        End If
    End Sub

    Private Sub VarButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton8.Click
        If VarButton8.Text = "Used" Then
            VarButton8.Text = "Not Used"
        Else
            VarButton8.Text = "Used"
        End If
    End Sub

    Private Sub VarButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton9.Click
        If VarButton9.Text = "Used" Then
            VarButton9.Text = "Not Used"
        Else
            VarButton9.Text = "Used"
        End If
    End Sub

    Private Sub VarButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton10.Click
        If VarButton10.Text = "Used" Then
            VarButton10.Text = "Not Used"
        Else
            VarButton10.Text = "Used"
        End If
    End Sub

    Private Sub VarButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton11.Click
        If VarButton11.Text = "Used" Then
            VarButton11.Text = "Not Used"
        Else
            VarButton11.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' The last variable-use toggle; like the others, it changes only its own caption.
    ''' </summary>
    Private Sub VarButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarButton12.Click
        If VarButton12.Text = "Used" Then
            VarButton12.Text = "Not Used"
        Else
            VarButton12.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' The caption flips first, and the new value decides the clean-up. When it becomes NO, the PV
    ''' name and title linked to the set point in SPLbl1 are cleared. A label naming both SP1 and
    ''' SP2 clears both. Switching back to YES does not restore the cleared names.
    ''' </summary>
    Private Sub LPBtn1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPBtn1.Click
        If LPBtn1.Text = "YES" Then
            LPBtn1.Text = "NO"
        Else
            LPBtn1.Text = "YES"
        End If
        If LPBtn1.Text = "NO" Then
            If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flip-then-clear rule as LPBtn1, driven by the text of SPLbl2.
    ''' </summary>
    Private Sub LPBtn2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPBtn2.Click
        If LPBtn2.Text = "YES" Then
            LPBtn2.Text = "NO"
        Else
            LPBtn2.Text = "YES"
        End If

        If LPBtn2.Text = "NO" Then
            If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Its caption is one of the two that the exit handler checks before asking whether to exit
    ''' with both loops set to NO.
    ''' </summary>
    Private Sub LPBtn3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPBtn3.Click
        If LPBtn3.Text = "YES" Then
            LPBtn3.Text = "NO"
        Else
            LPBtn3.Text = "YES"
        End If
        If LPBtn3.Text = "NO" Then
            If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' The partner of LPBtn3 in the exit check. When it becomes NO, the PV name linked through
    ''' SPLbl4 is cleared.
    ''' </summary>
    Private Sub LPBtn4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPBtn4.Click
        If LPBtn4.Text = "YES" Then
            LPBtn4.Text = "NO"
        Else
            LPBtn4.Text = "YES"
        End If
        If LPBtn4.Text = "NO" Then
            If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

End Class
