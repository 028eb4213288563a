' Handles profile editing on the ProfileEditor form. When a profile is picked in ProfileLstBx, it
' loads that profile from the controller. It edits the jump step and four wait values of the step
' selected in StepLstBx, shows or hides the wait-value inputs, sends the edited profile back, and
' saves settings on close. Edits go into TempProfile, a DataTable whose rows are addressed by
' StepLstBx.SelectedIndex, so the step list and the table must stay in the same order.
' SetupInfoTemp.F4ChannelNumber chooses one of three read and send routines (0, 1 to 3, or
' anything else), and the load and send handlers split on it the same way. A successful send
' stamps the time into one of SetupInfoTemp's ProfileDate fields, which reaches disk only when
' ReturnBtn writes the settings XML.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.Data.DataRowExtensions
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Profile
Imports ProcessView

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the edited profile in TempProfile, pushes it to the controller, then stamps the send
    ''' time into SetupInfoTemp for the selected slot. Nothing runs until IsLoaded is True. Any
    ''' exception during the checks or the send ends in the Catch, so the timestamp and the button
    ''' changes below are skipped.
    ''' </summary>
    Private Sub SendF4Btn_Click(sender As Object, e As EventArgs) Handles SendF4Btn.Click
        If IsLoaded = True Then
            Try

                ' SelectForm.Used receives the form's full set of shared objects before any work;
                ' the jump-step and wait-value handlers below make the same call at the same
                ' point.
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

                Dim FoundFlag As Boolean

                FoundFlag = False

                ' Every list entry is scanned with no early exit, so one match anywhere is enough
                ' to set FoundFlag. The typed name is compared as it stands, with no trimming.
                For i As Integer = 0 To ProfileLstBx.Items.Count - 1

                    ' The name is the text between the first ":" and the next space. For example,
                    ' "3:Ramp1 ..." gives "Ramp1". An item with no ":" throws here, and the
                    ' Catch shows the error with nothing sent.
                    Dim SavedProfileName As String = ProfileLstBx.Items(i).ToString.Split(":")(1).Split(" ")(0)

                    If SavedProfileName = ProfileNameTxBx.Text Then

                        FoundFlag = True

                    Else

                    End If

                Next

                Dim Response As DialogResult

                ' A duplicate name only asks for confirmation, and answering Yes continues to the
                ' same send path. With no duplicate, Response is set to Yes so both cases share
                ' the checks below.
                If FoundFlag = True Then

                    FoundFlag = False

                    Response = MessageBox.Show("There already is a Profile Named: " & ProfileNameTxBx.Text & " Are you sure you want to save this profile with the same name as one already stored in the controller?",
                                               "Duplicate Profile Name Found", MessageBoxButtons.YesNo)

                Else

                    Response = DialogResult.Yes

                End If

                ' A No answer falls through to the cancel message at the end, and no Send routine
                ' is called.
                If Response = DialogResult.Yes Then

                    ' The last row must be an End step. With zero rows, CheckStep is -1, Rows(-1)
                    ' throws, and the Catch leaves the profile unsent and shows the error.
                    Dim CheckStep As Integer = TempProfile.Rows.Count - 1

                    If TempProfile.Rows(CheckStep)("StepType").ToString = "End" Then

                        ' EditProfileFlag is True only for the duration of the send. If a Send
                        ' call throws, the Catch performs the reset instead of the line below.
                        EditProfileFlag = True

                        ' F4ChannelNumber picks the send routine. A value of 0 uses ProfileValues,
                        ' and any value below 4 other than 0 (1 to 3, and also negatives) uses
                        ' ProfileF4Values. Everything else, such as 4 or 12, uses PMProfileValues.
                        ' ProfileLstBx_SelectedIndexChanged splits reads the same way, so the two
                        ' must stay in step.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then

                            Send.ProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)

                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                            Send.ProfileF4Values(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)

                        Else

                            Send.PMProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)

                        End If

                        EditProfileFlag = False

                        ' These UI changes happen only after the Send call returned without
                        ' throwing.
                        UpdateProfileBtn.Enabled = True
                        SendF4Btn.Visible = False

                        ' Only channel numbers above 9 hide the PM profile selector; channels 4 to
                        ' 9 take the PM send path but keep it visible.
                        If SetupInfoTemp.F4ChannelNumber > 9 Then

                            PMProfCmBx.Visible = False
                            PMLlb.Visible = False

                        End If

                        ' The current time passes through its string form before use; only its day
                        ' of week, month, day, year and HH:mm:ss time are read below.
                        Dim currentDateTime As DateTime = DateTime.Now().ToString

                        Dim time As String = currentDateTime.ToString("HH:mm:ss")
                        ' MonthName gives the full month name for the month number, so each stamp
                        ' has the pattern "Weekday, Month D, YYYY, HH:mm:ss".
                        Dim month As String = MonthName(currentDateTime.Month)

                        ' The selected list index picks which of ProfileDate1 to ProfileDate40
                        ' receives the stamp: index 0 writes ProfileDate1 and index 39 writes
                        ' ProfileDate40. With no selection (-1) or an index of 40 or more, no date
                        ' is stored. The stamp stays in SetupInfoTemp until ReturnBtn_Click writes
                        ' it to the settings XML.
                        Select Case ProfileLstBx.SelectedIndex

                            Case 0

                                SetupInfoTemp.ProfileDate1 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 1

                                SetupInfoTemp.ProfileDate2 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 2

                                SetupInfoTemp.ProfileDate3 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 3

                                SetupInfoTemp.ProfileDate4 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 4

                                SetupInfoTemp.ProfileDate5 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 5

                                SetupInfoTemp.ProfileDate6 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 6

                                SetupInfoTemp.ProfileDate7 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 7

                                SetupInfoTemp.ProfileDate8 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 8

                                SetupInfoTemp.ProfileDate9 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 9

                                SetupInfoTemp.ProfileDate10 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 10

                                SetupInfoTemp.ProfileDate11 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 11

                                SetupInfoTemp.ProfileDate12 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 12

                                SetupInfoTemp.ProfileDate13 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 13

                                SetupInfoTemp.ProfileDate14 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 14

                                SetupInfoTemp.ProfileDate15 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 15

                                SetupInfoTemp.ProfileDate16 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 16

                                SetupInfoTemp.ProfileDate17 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 17

                                SetupInfoTemp.ProfileDate18 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 18

                                SetupInfoTemp.ProfileDate19 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 19

                                SetupInfoTemp.ProfileDate20 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 20

                                SetupInfoTemp.ProfileDate21 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 21

                                SetupInfoTemp.ProfileDate22 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 22

                                SetupInfoTemp.ProfileDate23 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 23

                                SetupInfoTemp.ProfileDate24 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 24

                                SetupInfoTemp.ProfileDate25 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 25

                                SetupInfoTemp.ProfileDate26 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 26

                                SetupInfoTemp.ProfileDate27 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 27

                                SetupInfoTemp.ProfileDate28 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 28

                                SetupInfoTemp.ProfileDate29 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 29

                                SetupInfoTemp.ProfileDate30 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 30

                                SetupInfoTemp.ProfileDate31 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 31

                                SetupInfoTemp.ProfileDate32 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 32

                                SetupInfoTemp.ProfileDate33 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 33

                                SetupInfoTemp.ProfileDate34 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 34

                                SetupInfoTemp.ProfileDate35 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 35

                                SetupInfoTemp.ProfileDate36 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 36

                                SetupInfoTemp.ProfileDate37 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 37

                                SetupInfoTemp.ProfileDate38 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 38

                                SetupInfoTemp.ProfileDate39 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time

                            Case 39

                                SetupInfoTemp.ProfileDate40 = currentDateTime.DayOfWeek.ToString & ", " & month & " " & currentDateTime.Day.ToString & ", " & currentDateTime.Year.ToString & ", " & time


                        End Select


                    Else

                        ' Reached when the last row's StepType is anything other than exactly
                        ' "End"; EditProfileFlag is never set and no Send routine runs.
                        MessageBox.Show("All profiles must have an END step as the last step in the profile.  Please add an END step as the last step in the profile.  This profile will not be downloaded!")

                    End If

                Else

                    MessageBox.Show("Upload Cancelled, please rename the profile to be saved")

                End If

            Catch ex As Exception

                EditProfileFlag = False
                MessageBox.Show(ex.Message)

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Stores the jump target typed for the selected step in that row's JumpStep column of
    ''' TempProfile. Every keystroke fires this handler, so partial entries are checked as they are
    ''' typed.
    ''' </summary>
    Private Sub JumpStepTxBx_TextChanged(sender As Object, e As EventArgs) Handles JumpStepTxBx.TextChanged

        If IsLoaded = True Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

            Try

                ' With no step selected, typing here changes nothing.
                If StepLstBx.SelectedIndex <> -1 Then

                    Dim Index1 As Integer = StepLstBx.SelectedIndex

                    If JumpStepTxBx.Text <> NoString Then

                        ' Accepted values are those below Count + 1 and above 0. For example,
                        ' with 5 steps, 1 to 5 pass. Non-numeric text makes
                        ' Convert.ToInt32 throw, and the Catch shows a message. A lone "-" typed
                        ' on the way to a number therefore changes no stored value.
                        If Convert.ToInt32(JumpStepTxBx.Text) < (StepLstBx.Items.Count + 1) And Convert.ToInt32(JumpStepTxBx.Text) > 0 Then

                            Dim LineNumber As Integer

                            If Integer.TryParse(JumpStepTxBx.Text, LineNumber) Then

                                TempProfile.Rows(Index1)("JumpStep") = LineNumber

                            Else

                                MessageBox.Show("Not a valid number")

                            End If

                        Else

                            ' After the message the box is set to 1, which raises TextChanged
                            ' again. That pass is in range because a step is selected, so JumpStep
                            ' becomes 1. For example, with 5 steps, typing 9 shows the message and
                            ' ends with JumpStep 1.
                            MessageBox.Show("Enter A Step Number that is valid Valid numbers are between 1 and " & (StepLstBx.Items.Count + 1).ToString)
                            JumpStepTxBx.Text = 1

                        End If

                    Else

                        ' Reached when the text equals NoString; only an empty box then writes the
                        ' default jump step of 1.
                        If JumpStepTxBx.Text = "" Then

                            TempProfile.Rows(Index1)("JumpStep") = 1

                        End If

                    End If

                End If

            Catch ex As FormatException

                ' Text such as "abc" raises FormatException, and a number beyond the Int32 range,
                ' such as 99999999999, raises OverflowException; both leave JumpStep unchanged.
                ' Any other exception, such as a selected index with no matching row, is ignored
                ' without a message.
                MessageBox.Show("Not a valid number")

            Catch ex As OverflowException

                MessageBox.Show("Not a valid number")

            Catch

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Closes the editor. For any form title other than "Profile Editor Main", it first writes
    ''' SetupInfoTemp, including any ProfileDate stamps set by a send, to an XML file named FileName
    ''' in ProcessView\Settings under the common application data folder.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click

        If Me.Text <> "Profile Editor Main" Then

            Dim SettingsPath As String

            SettingsPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

            ' Path.Combine returns FileName alone if it is already a rooted path, so the settings
            ' folder applies only to relative names.
            Dim Path1 As String = System.IO.Path.Combine(SettingsPath, FileName)

            ' The settings folder is created on first use so SaveXML has a directory to write
            ' into.
            If Directory.Exists(SettingsPath) = False Then

                System.IO.Directory.CreateDirectory(SettingsPath)

            End If

            XmlFileHelper.SaveXML(Path1, SetupInfoTemp, GetType(SetupInfo))

        End If

        ' The form is closed before its file dialogs are disposed; the handler keeps running after
        ' Close returns.
        Me.Close()
        SaveFD.Dispose()
        OpenFD.Dispose()

    End Sub
    ''' <summary>
    ''' Shows the value label and box for wait condition 1 only when a condition other than "None"
    ''' is chosen. When InputEvent1Status is 61, both are hidden whatever is selected.
    ''' </summary>
    Private Sub WaitCondCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WaitCondCmboBx1.SelectedIndexChanged

        If Me.Text <> "" Then

            If ControlMain.InputEvent1Status <> 61 Then

                If WaitCondCmboBx1.SelectedItem = "None" Then

                    WaitValueLbl1.Visible = False
                    WaitValueTxBx1.Visible = False

                Else

                    WaitValueLbl1.Visible = True
                    WaitValueTxBx1.Visible = True

                End If

            Else

                WaitValueLbl1.Visible = False
                WaitValueTxBx1.Visible = False

            End If

        End If

    End Sub
    ''' <summary>
    ''' Works like condition 1, except that when InputEvent2Status is 61 the visibility is left as
    ''' it was rather than forced hidden.
    ''' </summary>
    Private Sub WaitCondCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WaitCondCmboBx2.SelectedIndexChanged

        If Me.Text <> "" Then

            If ControlMain.InputEvent2Status <> 61 Then

                If WaitCondCmboBx2.SelectedItem = "None" Then

                    WaitValueLbl2.Visible = False
                    WaitValueTxBx2.Visible = False

                Else

                    WaitValueLbl2.Visible = True
                    WaitValueTxBx2.Visible = True

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same rule for wait condition 3, keyed on InputEvent3Status; a status of 61 leaves both
    ''' controls as they are.
    ''' </summary>
    Private Sub WaitCondCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WaitCondCmboBx3.SelectedIndexChanged

        If Me.Text <> "" Then

            If ControlMain.InputEvent3Status <> 61 Then

                If WaitCondCmboBx3.SelectedItem = "None" Then

                    WaitValueLbl3.Visible = False
                    WaitValueTxBx3.Visible = False

                Else

                    WaitValueLbl3.Visible = True
                    WaitValueTxBx3.Visible = True

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same rule for wait condition 4, keyed on InputEvent4Status; a status of 61 leaves both
    ''' controls as they are.
    ''' </summary>
    Private Sub WaitCondCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WaitCondCmboBx4.SelectedIndexChanged

        If Me.Text <> "" Then

            If ControlMain.InputEvent4Status <> 61 Then

                If WaitCondCmboBx4.SelectedItem = "None" Then

                    WaitValueLbl4.Visible = False
                    WaitValueTxBx4.Visible = False

                Else

                    WaitValueLbl4.Visible = True
                    WaitValueTxBx4.Visible = True

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes the typed wait value for condition 1 into both WaitValue1 and WaitAnlgValue1 of the
    ''' selected row, so after an edit here the two columns hold the same number.
    ''' </summary>
    Private Sub WaitValueTxBx1_TextChanged(sender As Object, e As EventArgs) Handles WaitValueTxBx1.TextChanged

        If IsLoaded = True Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

            If StepLstBx.SelectedIndex <> -1 Then

                ' Any exception inside, such as a selected index beyond TempProfile's rows, is
                ' swallowed without a message.
                Try

                    Dim Index1 As Integer = StepLstBx.SelectedIndex
                    Dim ValueTemp As Double

                    If WaitValueTxBx1.Text <> NoString Then

                        ' Both columns are zeroed first, so text that fails to parse leaves 0 in
                        ' the row rather than the previous value. For example, "12.5" stores 12.5
                        ' in both, while "12a" shows the message and stores 0.
                        TempProfile.Rows(Index1)("WaitValue1") = 0
                        TempProfile.Rows(Index1)("WaitAnlgValue1") = 0

                        ' A literal "0" skips parsing and keeps the zeros just written, which is
                        ' the same result TryParse would give.
                        If WaitValueTxBx1.Text = "0" Then

                            TempProfile.Rows(Index1)("WaitValue1") = 0
                            TempProfile.Rows(Index1)("WaitAnlgValue1") = 0

                        Else

                            ' Double.TryParse uses the current culture, so the decimal separator
                            ' that parses depends on the machine's regional settings.
                            If Double.TryParse(WaitValueTxBx1.Text, ValueTemp) Then

                                TempProfile.Rows(Index1)("WaitValue1") = ValueTemp
                                TempProfile.Rows(Index1)("WaitAnlgValue1") = ValueTemp

                            Else

                                MessageBox.Show("Not a valid number")

                            End If

                        End If

                    Else

                        ' When the text equals NoString, only an empty box resets both columns to
                        ' 0.
                        If WaitValueTxBx1.Text = "" Then

                            TempProfile.Rows(Index1)("WaitValue1") = 0
                            TempProfile.Rows(Index1)("WaitAnlgValue1") = 0

                        End If

                    End If

                Catch

                End Try

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same as condition 1 for WaitValue2 and WaitAnlgValue2, except that "0" also goes through
    ''' TryParse, which gives the same 0.
    ''' </summary>
    Private Sub WaitValueTxBx2_TextChanged(sender As Object, e As EventArgs) Handles WaitValueTxBx2.TextChanged

        If IsLoaded = True Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

            If StepLstBx.SelectedIndex <> -1 Then

                Try

                    Dim Index1 As Integer = StepLstBx.SelectedIndex

                    If WaitValueTxBx2.Text <> NoString Then

                        TempProfile.Rows(Index1)("WaitValue2") = 0
                        TempProfile.Rows(Index1)("WaitAnlgValue2") = 0

                        Dim ValueTemp As Double

                        If Double.TryParse(WaitValueTxBx2.Text, ValueTemp) Then

                            TempProfile.Rows(Index1)("WaitValue2") = ValueTemp
                            TempProfile.Rows(Index1)("WaitAnlgValue2") = ValueTemp

                        Else

                            MessageBox.Show("Not a valid number")

                        End If

                    Else

                        If WaitValueTxBx2.Text = "" Then

                            TempProfile.Rows(Index1)("WaitValue2") = 0
                            TempProfile.Rows(Index1)("WaitAnlgValue2") = 0

                        End If

                    End If

                Catch

                End Try

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same pattern for condition 3: both columns are zeroed, then set together if the text parses,
    ''' and any exception is swallowed.
    ''' </summary>
    Private Sub WaitValueTxBx3_TextChanged(sender As Object, e As EventArgs) Handles WaitValueTxBx3.TextChanged

        If IsLoaded = True Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

            If StepLstBx.SelectedIndex <> -1 Then

                Try

                    Dim Index1 As Integer = StepLstBx.SelectedIndex

                    If WaitValueTxBx3.Text <> NoString Then

                        TempProfile.Rows(Index1)("WaitValue3") = 0
                        TempProfile.Rows(Index1)("WaitAnlgValue3") = 0

                        Dim ValueTemp As Double

                        If Double.TryParse(WaitValueTxBx3.Text, ValueTemp) Then

                            TempProfile.Rows(Index1)("WaitValue3") = ValueTemp
                            TempProfile.Rows(Index1)("WaitAnlgValue3") = ValueTemp
                        Else

                            MessageBox.Show("Not a valid number")

                        End If

                    Else

                        If WaitValueTxBx3.Text = "" Then

                            TempProfile.Rows(Index1)("WaitValue3") = 0
                            TempProfile.Rows(Index1)("WaitAnlgValue3") = 0

                        End If

                    End If

                Catch

                End Try

            End If

        End If

    End Sub
    ''' <summary>
    ''' Condition 4 writes only WaitValue4. Unlike conditions 1 to 3, no analog column is touched
    ''' here.
    ''' </summary>
    Private Sub WaitValueTxBx4_TextChanged(sender As Object, e As EventArgs) Handles WaitValueTxBx4.TextChanged

        If IsLoaded = True Then

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

            If StepLstBx.SelectedIndex <> -1 Then

                Try

                    Dim Index1 As Integer = StepLstBx.SelectedIndex

                    If WaitValueTxBx4.Text <> NoString Then

                        ' Zeroed first, so an entry that fails to parse leaves 0 in the row after
                        ' the message.
                        TempProfile.Rows(Index1)("WaitValue4") = 0

                        Dim ValueTemp As Double

                        If Double.TryParse(WaitValueTxBx4.Text, ValueTemp) Then

                            TempProfile.Rows(Index1)("WaitValue4") = ValueTemp

                        Else

                            MessageBox.Show("Not a valid number")

                        End If

                    Else

                        If WaitValueTxBx4.Text = "" Then

                            TempProfile.Rows(Index1)("WaitValue4") = 0

                        End If

                    End If

                Catch

                End Try

            End If


        End If

    End Sub
    ''' <summary>
    ''' Loads the profile picked in ProfileLstBx from the controller and refreshes the step
    ''' selection, the profile number label and the log-data box. ProfileBusy blocks a second load
    ''' while one is running. When ImportFileFlag is set, the next selection change skips the read,
    ''' leaves TempProfile as it is, and clears the flag.
    ''' </summary>
    Private Sub ProfileLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProfileLstBx.SelectedIndexChanged

        If IsLoaded = True Then

            If ProfileBusy = False Then

                If ProfileLstBx.SelectedIndex <> -1 Then

                    If ImportFileFlag = False Then

                        Dim Address As Integer
                        Dim ReadAddress As Integer
                        Dim Value1 As Integer

                        TempProfile.Clear()

                        ' TempProfile is replaced by a copy of GetProfile's structure and rows, so
                        ' later edits do not reach GetProfile. The old table is emptied first,
                        ' which empties it for any other reference still holding it.
                        TempProfile = GetProfile.Copy

                        ' Serial polling is paused and communications disabled before the read and
                        ' re-enabled afterwards. An exception from a read is caught below, which
                        ' resumes polling and lets ProfileBusy be cleared.
                        Try

                        MainStartup.PauseSerialComPort = True

                        Disable.Communications(SetupInfoTemp, ControlMain, ComPort)

                        ' Set only after communications are disabled; it is cleared further down
                        ' on every path through this block, including after a caught read error.
                        ProfileBusy = True

                        ' Same channel split as the send. A value of 0 reads with FromF4T, and 1
                        ' to 3 (and negatives) read with GetF4Profile.FromF4 using Profile1.
                        ' Anything else reads with FromPM.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then

                            ReadProfile.FromF4T(ControlMain, ComPort, SetupInfoTemp, Me)

                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                            GetF4Profile.FromF4(ControlMain, ComPort, SetupInfoTemp, Profile1, Me)

                        Else

                            ReadProfile.FromPM(ControlMain, ComPort, SetupInfoTemp, Me)


                        End If

                        EnableComs.Address(ComPort, SetupInfoTemp)

                        MainStartup.PauseSerialComPort = False

                        ' Selecting the first step, when any exist, points the step editors at row
                        ' 0. Setting SelectedIndex raises the step list's change event only if the
                        ' index actually changes.
                        If StepLstBx.Items.Count > 0 Then

                            StepLstBx.SelectedIndex = 0

                        End If

                        If SetupInfoTemp.F4ChannelNumber = 0 Then

                            ' For channel 0 the profile number is read from the controller. The
                            ' digits before ":" in the selected item give a 1-based slot, and
                            ' subtracting 1 and doubling gives the offset from 48002. For example,
                            ' "3:Ramp1" gives slot 2 and register 48006. This read runs after
                            ' polling has already resumed.
                            Address = Int32.Parse(ProfileLstBx.SelectedItem.ToString.Split(":")(0)) - 1
                            ReadAddress = 48002 + (Address * 2)

                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ReadAddress, 1, MainStartup.UpdateRate1)

                            ComPort.UpdateOnce(0)

                            ' If WaitFor.F4CommOK returns False, Value1 keeps its default of 0 and
                            ' the label shows "Profile Number: 0".
                            If WaitFor.F4CommOK(ComPort) = True Then

                                Value1 = ComPort.Register(0, 0)

                            End If

                            ProfileNumberLbl.Text = "Profile Number: " & Value1.ToString

                        Else

                            ' Other channels number profiles by list position, so the first entry
                            ' shows 1.
                            ProfileNumberLbl.Text = "Profile Number: " & (ProfileLstBx.SelectedIndex + 1).ToString

                        End If

                        ' The LogData box is synced only for channel 0 with at least one row,
                        ' using the first row; other channels leave its previous state.
                        If SetupInfoTemp.F4ChannelNumber = 0 And TempProfile.Rows.Count > 0 Then

                            ' Any LogData value other than exactly "Yes" unchecks the box.
                            If TempProfile.Rows(0)("LogData") = "Yes" Then

                                LogDataCkBx.Checked = True

                            Else

                                LogDataCkBx.Checked = False

                            End If

                        End If

                        Catch ex As Exception

                            EnableComs.Address(ComPort, SetupInfoTemp)
                            MainStartup.PauseSerialComPort = False
                            MessageBox.Show(ex.Message)

                        End Try

                    Else

                        ImportFileFlag = False

                    End If

                    ' Reached after a successful load, after a caught error and on the import
                    ' path, so a failed load does not leave further selections blocked.
                    ProfileBusy = False

                End If

            Else

                ' A selection made while a load is running is not read; the list keeps the new
                ' selection, but its steps are not loaded.
                MessageBox.Show("Please wait until current profile is done loading!")

            End If

            ' For channel numbers above 9, the PM profile combo mirrors the list's index. This
            ' runs whether or not a load was busy, and with no selection it passes -1.
            If SetupInfoTemp.F4ChannelNumber > 9 Then

                PMProfCmBx.SelectedIndex = ProfileLstBx.SelectedIndex

            End If

        End If

    End Sub

End Class
