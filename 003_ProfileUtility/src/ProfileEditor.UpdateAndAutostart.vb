' Sends the edited profile to the controller and records each step's auto-start settings. The
' update button checks that TempProfile ends with an End step and that a profile is selected. It
' refuses to resend the profile the controller is running or paused on, picks a send routine by
' SetupInfoTemp.F4ChannelNumber, writes an audit entry, and then stores a timestamp in the
' matching ProfileDate field. The other handlers copy validated month, year, hour, minute, second,
' date-or-weekday mode and weekday choices into TempProfile columns, on either the selected step's
' row or row 0. Every handler except the log checkbox waits for IsLoaded and calls SelectForm.Used
' first, and most swallow exceptions in an empty Catch.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Imports MBAXPLib
Imports System.Data.DataTableExtensions
Imports System.Data.SqlClient
Imports System.Object
Imports System.Data
Imports System.Data.OleDb
Imports PdfSharp
Imports PdfSharp.Drawing

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs only after IsLoaded is set. Any exception, including one from SelectForm.Used, ends the
    ''' whole update and shows its message in a box.
    ''' </summary>
    Private Sub UpdateProfileBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateProfileBtn.Click
        If IsLoaded Then
            Try
                SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ' An empty TempProfile gives count -1. The row lookup then throws and the
                ' Catch shows the error, so nothing is sent.
                Dim count As Integer = TempProfile.Rows.Count - 1
                ' The comparison is an exact, case-sensitive match on the last row's StepType
                ' text, so the End step must be the final row, not just present somewhere.
                If TempProfile.Rows.Item(count).Item("StepType").ToString = "End" Then 'check to see if it has the end step there, otherwise the controller locks up.

                    ' With no profile chosen, the send is skipped and no timestamp is written,
                    ' because the date code below sits inside this branch.
                    If ProfileLstBx.SelectedIndex <> -1 Then
                        ' While the controller reports Running or Paused, a different profile may
                        ' still be sent, but not the one whose name matches the controller's
                        ' current selection.
                        If ControlMain.ProfileStatusValue1.Text = "Running" Or _
                            ControlMain.ProfileStatusValue1.Text = "Paused" Then
                            ' This is a substring test on the list entry's text, so any entry
                            ' whose text contains the running profile's name is refused.
                            If Not ProfileLstBx.SelectedItem.ToString.Contains(ControlMain.ProfileCmBx.SelectedItem) Then
                                Dim CurrentIndex = ProfileLstBx.SelectedIndex
                                ' EditProfileFlag is raised only for the duration of the send. If
                                ' a send throws, the Catch clears the flag and shows the error,
                                ' and neither the audit entry nor the timestamp is
                                ' written.
                                EditProfileFlag = True
                                ' Dispatch by channel number: 0 uses ProfileValues, any value
                                ' below 4 other than 0 (negatives included) uses ProfileF4Values,
                                ' and 4 or more uses PMProfileValues. For example, channel 2 takes
                                ' the F4 path.
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    Send.ProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                    Send.ProfileF4Values(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                                    ' Restoring the saved index makes the audit text and the
                                    ' timestamp slot below refer to the profile that was selected
                                    ' when the click began, whatever the F4 send left in the list.
                                    ProfileLstBx.SelectedIndex = CurrentIndex
                                Else
                                    Send.PMProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                                End If
                                EditProfileFlag = False
                                ' The audit message is built from the list entry's text after the
                                ' send, which is why the selection is restored first on the F4
                                ' path.
                                AddAudit.Controller(ControlMain, "", "", "Update Controller with Profile: " & ProfileLstBx.SelectedItem.ToString, SetupInfoTemp, DataLogSettingsTemp)
                            Else
                                MessageBox.Show("Cannot update profile since it is currently running, wait until the profile is finished before modifiying it!")
                            End If
                        Else 'when the profile is not running
                            ' When nothing is running or paused, this is the same send path as
                            ' above, with no check against the controller's current profile.
                            Dim CurrentIndex = ProfileLstBx.SelectedIndex
                            EditProfileFlag = True
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                Send.ProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                Send.ProfileF4Values(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                                ProfileLstBx.SelectedIndex = CurrentIndex
                            Else
                                Send.PMProfileValues(ControlMain, ComPort, SetupInfoTemp, Me, Profile1)
                            End If
                            EditProfileFlag = False
                            AddAudit.Controller(ControlMain, "", "", "Update Controller with Profile: " & ProfileLstBx.SelectedItem.ToString, SetupInfoTemp, DataLogSettingsTemp)

                        End If
                        ' With Option Strict Off, the current time passes through its string form
                        ' and back into a Date, so the stamp carries whole seconds only.
                        Dim timeDate As Date = Date.Now.ToString
                        Dim Time As String = timeDate.ToString("HH:mm:ss") '24 hour 
                        Dim M As String = MonthName(timeDate.Month)
                        ' The stamp reads as weekday name, month name, day, year and 24-hour time,
                        ' separated by commas, for example a weekday, then a month, then 14:05:09
                        ' at the end.
                        Dim tStamp As String = timeDate.DayOfWeek.ToString & ", " & M & " " & timeDate.Day.ToString & ", " & timeDate.Year.ToString & ", " & Time

                        ' List index n is stored in ProfileDate(n+1), so index 0 fills
                        ' ProfileDate1 and index 4 fills ProfileDate5. Only indexes 0 to 39 have a
                        ' slot, so a selection beyond 39 sends without recording a date.
                        Select Case ProfileLstBx.SelectedIndex
                            Case 0
                                SetupInfoTemp.ProfileDate1 = tStamp
                            Case 1
                                SetupInfoTemp.ProfileDate2 = tStamp
                            Case 2
                                SetupInfoTemp.ProfileDate3 = tStamp
                            Case 3
                                SetupInfoTemp.ProfileDate4 = tStamp
                            Case 4
                                SetupInfoTemp.ProfileDate5 = tStamp
                            Case 5
                                SetupInfoTemp.ProfileDate6 = tStamp
                            Case 6
                                SetupInfoTemp.ProfileDate7 = tStamp
                            Case 7
                                SetupInfoTemp.ProfileDate8 = tStamp
                            Case 8
                                SetupInfoTemp.ProfileDate9 = tStamp
                            Case 9
                                SetupInfoTemp.ProfileDate10 = tStamp
                            Case 10
                                SetupInfoTemp.ProfileDate11 = tStamp
                            Case 11
                                SetupInfoTemp.ProfileDate12 = tStamp
                            Case 12
                                SetupInfoTemp.ProfileDate13 = tStamp
                            Case 13
                                SetupInfoTemp.ProfileDate14 = tStamp
                            Case 14
                                SetupInfoTemp.ProfileDate15 = tStamp
                            Case 15
                                SetupInfoTemp.ProfileDate16 = tStamp
                            Case 16
                                SetupInfoTemp.ProfileDate17 = tStamp
                            Case 17
                                SetupInfoTemp.ProfileDate18 = tStamp
                            Case 18
                                SetupInfoTemp.ProfileDate19 = tStamp
                            Case 19
                                SetupInfoTemp.ProfileDate20 = tStamp
                            Case 20
                                SetupInfoTemp.ProfileDate21 = tStamp
                            Case 21
                                SetupInfoTemp.ProfileDate22 = tStamp
                            Case 22
                                SetupInfoTemp.ProfileDate23 = tStamp
                            Case 23
                                SetupInfoTemp.ProfileDate24 = tStamp
                            Case 24
                                SetupInfoTemp.ProfileDate25 = tStamp
                            Case 25
                                SetupInfoTemp.ProfileDate26 = tStamp
                            Case 26
                                SetupInfoTemp.ProfileDate27 = tStamp
                            Case 27
                                SetupInfoTemp.ProfileDate28 = tStamp
                            Case 28
                                SetupInfoTemp.ProfileDate29 = tStamp
                            Case 29
                                SetupInfoTemp.ProfileDate30 = tStamp
                            Case 30
                                SetupInfoTemp.ProfileDate31 = tStamp
                            Case 31
                                SetupInfoTemp.ProfileDate32 = tStamp
                            Case 32
                                SetupInfoTemp.ProfileDate33 = tStamp
                            Case 33
                                SetupInfoTemp.ProfileDate34 = tStamp
                            Case 34
                                SetupInfoTemp.ProfileDate35 = tStamp
                            Case 35
                                SetupInfoTemp.ProfileDate36 = tStamp
                            Case 36
                                SetupInfoTemp.ProfileDate37 = tStamp
                            Case 37
                                SetupInfoTemp.ProfileDate38 = tStamp
                            Case 38
                                SetupInfoTemp.ProfileDate39 = tStamp
                            Case 39
                                SetupInfoTemp.ProfileDate40 = tStamp
                        End Select

                    Else
                        ' Reached only when the End-step check passed but no profile is selected,
                        ' so nothing was sent.
                        MessageBox.Show("Please Select a Profile, before trying to send it to the Controller!")
                    End If
                Else
                    ' Shown when the last row is not an End step. The send, the audit entry and
                    ' the timestamp are all skipped.
                    MessageBox.Show("All profiles must have an END step as the last step in the profile.  Please add an END step as the last step in the profile.  This profile will not be downloaded!")
                End If

            Catch ex As Exception
                ' Clearing the flag here keeps a failed send from leaving EditProfileFlag raised
                ' for the rest of the program.
                EditProfileFlag = False
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Always writes the Yes or No flag to the first row of TempProfile, never the selected step.
    ''' It has no IsLoaded guard or Try, so it also runs while the form is being filled, and it
    ''' needs at least one row in the table.
    ''' </summary>
    Private Sub LogDataCkBx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogDataCkBx.CheckedChanged
        If LogDataCkBx.Checked = True Then
            TempProfile.Rows.Item(0).Item("LogData") = "Yes"
        Else
            TempProfile.Rows.Item(0).Item("LogData") = "No"
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen month item on the selected step's row. With no step selected nothing is
    ''' written, and any error is ignored without a message.
    ''' </summary>
    Private Sub MonthCmboBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthCmboBx.SelectedIndexChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    ' SelectedItem is an object, so the cell gets whatever the combo box holds. A
                    ' cleared combo stores Nothing.
                    TempProfile.Rows.Item(CurIndex).Item("AutoStartMONTH") = MonthCmboBx.SelectedItem
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validates the typed year and writes it to AutoStartYEAR of the selected step. Because this
    ''' fires on every keystroke, a year only takes effect once four characters are present.
    ''' </summary>
    Private Sub AutoYearTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoYearTxBx.TextChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim YearVar As Integer
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    If AutoYearTxBx.Text <> NoString Then
                        ' Partial entries such as "20" are ignored silently, so the user is not
                        ' warned on every keystroke while still typing.
                        If AutoYearTxBx.Text.Length = 4 Then 'is the input 4 digits long
                            ' Non-numeric four-character text such as "20a4" throws here. The
                            ' empty Catch swallows it, so nothing is stored and no message
                            ' appears.
                            Dim YearValue As Integer = Convert.ToInt32(AutoYearTxBx.Text)
                            ' The accepted range is 1998 to 2035 inclusive. For example, "2024" is
                            ' stored as 2024, while "1997" or "2036" brings up the range message
                            ' and leaves the old value in place.
                            If YearValue < 2036 And YearValue > 1997 Then 'use an and statement to see if value inbetween the max and min valus
                                ' The text was already converted successfully above, so this parse
                                ' yields the same number that passed the range test.
                                If Integer.TryParse(AutoYearTxBx.Text, YearVar) Then
                                    TempProfile.Rows.Item(CurIndex).Item("AutoStartYEAR") = YearVar

                                Else
                                    MessageBox.Show("Not a valid number")
                                End If
                            Else
                                MessageBox.Show("Not a valid year value, Enter a number between 1998-2035")
                            End If
                        End If
                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validates the hour on each keystroke. Typing "23" first stores 2 and then 23, since every
    ''' intermediate value that passes the checks is written.
    ''' </summary>
    Private Sub AutoHourTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoHourTxBx.TextChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim HourVar As Integer
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    If AutoHourTxBx.Text <> NoString Then
                        Dim TextNum As Integer
                        ' Text that is not a whole number, or is too large for an Integer, throws
                        ' here and is swallowed by the empty Catch with no message.
                        TextNum = Convert.ToInt32(AutoHourTxBx.Text)
                        ' Accepts 0 to 23. For example, "7" is stored as 7, while "24" brings up
                        ' the range message and leaves the old value in place.
                        If TextNum < 24 And TextNum >= 0 Then
                            If Integer.TryParse(AutoHourTxBx.Text, HourVar) Then
                                ' For channel numbers below 4 other than 0, the hour is kept per
                                ' step on the selected row. For channel 0 or 4 and above, it
                                ' always goes to row 0, whatever step is selected.
                                If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                    TempProfile.Rows.Item(CurIndex).Item("AutoStartHR") = HourVar
                                Else
                                    TempProfile.Rows.Item(0).Item("AutoStartHR") = HourVar
                                End If
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Not a valid hour value, Enter a number between 0-23")
                        End If
                    ElseIf AutoHourTxBx.Text = "" Then
                        ' Runs only when the text equals "" but differs from NoString. It resets
                        ' the selected step's hour to 0, not row 0.
                        TempProfile.Rows.Item(CurIndex).Item("AutoStartHR") = 0
                    End If
                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the hour handler, with a range of 0 to 59 and the AutoStartMIN
    ''' column, including the per-step versus row 0 choice by channel number.
    ''' </summary>
    Private Sub AutoMinuteTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoMinuteTxBx.TextChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim MinuteVar As Integer
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    If AutoMinuteTxBx.Text <> NoString Then
                        Dim TextNum As Integer
                        TextNum = Convert.ToInt32(AutoMinuteTxBx.Text)
                        ' Accepts 0 to 59. For example, "45" is stored, while "60" brings up the
                        ' range message and leaves the old value in place.
                        If TextNum < 60 And TextNum >= 0 Then
                            If Integer.TryParse(AutoMinuteTxBx.Text, MinuteVar) Then
                                If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                    TempProfile.Rows.Item(CurIndex).Item("AutoStartMIN") = MinuteVar
                                Else
                                    TempProfile.Rows.Item(0).Item("AutoStartMIN") = MinuteVar
                                End If
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Not a valid minute value, Enter a number between 0-59")
                        End If
                    ElseIf AutoMinuteTxBx.Text = "" Then
                        ' An empty box resets the selected step's minute to 0, even for channels
                        ' whose minute is otherwise kept on row 0.
                        TempProfile.Rows.Item(CurIndex).Item("AutoStartMIN") = 0
                    End If

                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the minute handler, with a range of 0 to 59 and the AutoStartSEC
    ''' column. Non-numeric text is dropped silently by the empty Catch.
    ''' </summary>
    Private Sub AutoSecondTxBx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSecondTxBx.TextChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim SecondVar As Integer
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    If AutoSecondTxBx.Text <> NoString Then
                        Dim TextNum As Integer
                        TextNum = Convert.ToInt32(AutoSecondTxBx.Text)
                        If TextNum < 60 And TextNum >= 0 Then
                            If Integer.TryParse(AutoSecondTxBx.Text, SecondVar) Then
                                If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                    TempProfile.Rows.Item(CurIndex).Item("AutoStartSEC") = SecondVar
                                Else
                                    TempProfile.Rows.Item(0).Item("AutoStartSEC") = SecondVar
                                End If
                            Else
                                MessageBox.Show("Not a valid number")
                            End If
                        Else
                            MessageBox.Show("Not a valid second value, Enter a number between 0-59")
                        End If
                    ElseIf AutoSecondTxBx.Text = "" Then
                        TempProfile.Rows.Item(CurIndex).Item("AutoStartSEC") = 0
                    End If

                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Switches the auto-start panel between calendar-date fields and a weekday picker, then
    ''' records the chosen mode text in the selected step's AutoStart column. With no step selected,
    ''' the visibility is left unchanged as well.
    ''' </summary>
    Private Sub DayDateCmboBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayDateCmboBx.SelectedIndexChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                If StepLstBx.SelectedIndex <> -1 Then
                    ' Index 0 shows the month, day and year fields and hides the weekday picker.
                    ' Any other index does the reverse.
                    If (DayDateCmboBx.SelectedIndex = 0) Then
                        DOWLbl.Visible = False
                        DayOfWeekCmboBx.Visible = False
                        MonthCmboBx.Visible = True
                        AutoDayTxBx.Visible = True
                        AutoYearTxBx.Visible = True
                        MonthLbl.Visible = True
                        YearLbl.Visible = True
                        DayLbl.Visible = True
                    Else
                        DOWLbl.Visible = True
                        DayOfWeekCmboBx.Visible = True
                        MonthCmboBx.Visible = False
                        AutoDayTxBx.Visible = False
                        AutoYearTxBx.Visible = False
                        MonthLbl.Visible = False
                        YearLbl.Visible = False
                        DayLbl.Visible = False
                    End If
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    ' The item's text is stored, not its index, so later readers of AutoStart
                    ' compare against the combo box's wording.
                    TempProfile.Rows.Item(CurIndex).Item("AutoStart") = DayDateCmboBx.SelectedItem.ToString
                End If
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Records the weekday choice in one of three ways, depending on the channel number, into the
    ''' selected step's row or row 0.
    ''' </summary>
    Private Sub DayOfWeekCmboBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayOfWeekCmboBx.SelectedIndexChanged
        If IsLoaded Then
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me.Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Try
                ' And evaluates both sides, which is harmless here. The channel number is only
                ' read after this test confirms SetupInfoTemp is set.
                If SetupInfoTemp IsNot Nothing And StepLstBx.SelectedIndex <> -1 Then
                    Dim CurIndex As Integer
                    CurIndex = StepLstBx.SelectedIndex
                    ' For channel numbers below 4 other than 0, the weekday text goes to the
                    ' selected step. For channel 0, it goes to row 0. For 4 and above, the code
                    ' below is used instead.
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        TempProfile.Rows.Item(CurIndex).Item("AutoStartDOW") = DayOfWeekCmboBx.SelectedItem.ToString
                    ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
                        TempProfile.Rows.Item(0).Item("AutoStartDOW") = DayOfWeekCmboBx.SelectedItem.ToString
                    Else
                        Dim registers As String = ""
                        ' For channels 4 and above, each of the nine picker positions, 0 to 8,
                        ' maps to a fixed code string rather than the weekday text.
                        Select Case DayOfWeekCmboBx.SelectedIndex
                            Case 0
                                registers = "1567"
                            Case 1
                                registers = "1566"
                            Case 2
                                registers = "1565"
                            Case 3
                                registers = "1559"
                            Case 4
                                registers = "1560"
                            Case 5
                                registers = "1561"
                            Case 6
                                registers = "1562"
                            Case 7
                                registers = "1563"
                            Case 8
                                registers = "1564"
                        End Select
                        ' The code is written to AutoStartDAY, not AutoStartDOW, on the selected
                        ' step's row.
                        TempProfile.Rows.Item(CurIndex).Item("AutoStartDAY") = registers
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
End Class
