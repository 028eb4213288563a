' Part of the Main1 user control. It captions and shows the login dialog according to which
' numbered instance of the control is running, and it reacts to text changes on three alarm status
' labels. Each alarm handler first passes this control's name and its many companion objects to
' SelectForm.Used. On an alarm it may set the text-alarm flag and alarm number, writes a note
' through AddUser.Note while DataTimer runs, and hides the batch group box. On "Safe" it writes a
' matching note, and errors in either step are swallowed.
Imports Profile.Utility.SQL
Imports System.Security.Permissions
Imports whynot
Imports Profile.Utility.F4SetupEdit
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Maps the instance name ControlMainN to the caption "Login N" for N from 1 to 50, so
    ''' "ControlMain7" gives "Login 7". Any other name matches no case and leaves Login1.Text as it
    ''' was.
    ''' </summary>
    Private Sub LoginMenuItem_Click(sender As Object, e As EventArgs)
        Select Case Me.Name
            Case "ControlMain1"
                Login1.Text = "Login 1"
            Case "ControlMain2"
                Login1.Text = "Login 2"
            Case "ControlMain3"
                Login1.Text = "Login 3"
            Case "ControlMain4"
                Login1.Text = "Login 4"
            Case "ControlMain5"
                Login1.Text = "Login 5"
            Case "ControlMain6"
                Login1.Text = "Login 6"
            Case "ControlMain7"
                Login1.Text = "Login 7"
            Case "ControlMain8"
                Login1.Text = "Login 8"
            Case "ControlMain9"
                Login1.Text = "Login 9"
            Case "ControlMain10"
                Login1.Text = "Login 10"
            Case "ControlMain11"
                Login1.Text = "Login 11"
            Case "ControlMain12"
                Login1.Text = "Login 12"
            Case "ControlMain13"
                Login1.Text = "Login 13"
            Case "ControlMain14"
                Login1.Text = "Login 14"
            Case "ControlMain15"
                Login1.Text = "Login 15"
            Case "ControlMain16"
                Login1.Text = "Login 16"
            Case "ControlMain17"
                Login1.Text = "Login 17"
            Case "ControlMain18"
                Login1.Text = "Login 18"
            Case "ControlMain19"
                Login1.Text = "Login 19"
            Case "ControlMain20"
                Login1.Text = "Login 20"
            Case "ControlMain21"
                Login1.Text = "Login 21"
            Case "ControlMain22"
                Login1.Text = "Login 22"
            Case "ControlMain23"
                Login1.Text = "Login 23"
            Case "ControlMain24"
                Login1.Text = "Login 24"
            Case "ControlMain25"
                Login1.Text = "Login 25"
            Case "ControlMain26"
                Login1.Text = "Login 26"
            Case "ControlMain27"
                Login1.Text = "Login 27"
            Case "ControlMain28"
                Login1.Text = "Login 28"
            Case "ControlMain29"
                Login1.Text = "Login 29"
            Case "ControlMain30"
                Login1.Text = "Login 30"
            Case "ControlMain31"
                Login1.Text = "Login 31"
            Case "ControlMain32"
                Login1.Text = "Login 32"
            Case "ControlMain33"
                Login1.Text = "Login 33"
            Case "ControlMain34"
                Login1.Text = "Login 34"
            Case "ControlMain35"
                Login1.Text = "Login 35"
            Case "ControlMain36"
                Login1.Text = "Login 36"
            Case "ControlMain37"
                Login1.Text = "Login 37"
            Case "ControlMain38"
                Login1.Text = "Login 38"
            Case "ControlMain39"
                Login1.Text = "Login 39"
            Case "ControlMain40"
                Login1.Text = "Login 40"
            Case "ControlMain41"
                Login1.Text = "Login 41"
            Case "ControlMain42"
                Login1.Text = "Login 42"
            Case "ControlMain43"
                Login1.Text = "Login 43"
            Case "ControlMain44"
                Login1.Text = "Login 44"
            Case "ControlMain45"
                Login1.Text = "Login 45"
            Case "ControlMain46"
                Login1.Text = "Login 46"
            Case "ControlMain47"
                Login1.Text = "Login 47"
            Case "ControlMain48"
                Login1.Text = "Login 48"
            Case "ControlMain49"
                Login1.Text = "Login 49"
            Case "ControlMain50"
                Login1.Text = "Login 50"
        End Select

        ' Runs whether or not a case matched, so an unrecognised instance still shows the dialog,
        ' with its earlier caption.
        Login1.Show()
    End Sub
    ''' <summary>
    ''' Handles the first alarm label. Any new text triggers the SelectForm.Used call, but only the
    ''' alarm texts and "Safe" lead to further action.
    ''' </summary>
    Private Sub AlarmStatus1_TextChanged(sender As Object, e As EventArgs) Handles AlarmStatus1.TextChanged

        ' Runs before any status check, so every text change reaches SelectForm.Used, including
        ' values this handler otherwise ignores.
        Call SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Try
            ' The generic alarm text must match "Alarm " exactly, trailing space included; other
            ' text such as "Alarm" skips this block.
            If AlarmStatus1.Text = "High Process" Or AlarmStatus1.Text = "Low Process" Or AlarmStatus1.Text = "Alarm " Then
                ' Both statements after Then belong to the single-line If, so AlarmNumber changes
                ' only when the button reads "Text Alarm ON". Its value is one more than
                ' F4TRowNumber, so row 0 gives 1. This handler sets SMSFlag to 1.
                If Cell1.AlarmButton.Text = "Text Alarm ON" Then GlobalVariables.SMSFlag = 1 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1

                ' Notes are written only while DataTimer is enabled. An alarm raised while it is
                ' stopped is not noted, and the batch box stays visible.
                If DataTimer.Enabled Then
                    If AlarmStatus1.Text = "Alarm " Then
                        ' Line feeds are stripped so the note stays on one line. The generic alarm
                        ' logs the configured text alone.
                        Call AddUser.Note(SetupInfoTemp.AlarmText1.Replace(ControlChars.Lf, ""), Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    Else
                        ' Process alarms append the status and " Alarm". For example, alarm text
                        ' "Oven" with status "High Process" gives "Oven High Process Alarm".
                        Call AddUser.Note(SetupInfoTemp.AlarmText1.Replace(ControlChars.Lf, "") & " " & AlarmStatus1.Text & " Alarm", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    BatchGrpBx.Visible = False
                End If
            End If
        Catch

        End Try
        ' A separate Try means an exception in the alarm block cannot keep this block from
        ' running.
        Try
            If AlarmStatus1.Text = "Safe" Then
                If Me.DataTimer.Enabled Then
                    If DataTimer.Enabled Then
                        ' The return-to-safe note is the configured text plus the status, so
                        ' "Oven" gives "Oven Safe".
                        Call AddUser.Note(SetupInfoTemp.AlarmText1.Replace(ControlChars.Lf, "") & " " & AlarmStatus1.Text, Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the first handler, but it uses AlarmText2 and sets SMSFlag to 2.
    ''' </summary>
    Private Sub AlarmStatus2_TextChanged(sender As Object, e As EventArgs) Handles AlarmStatus2.TextChanged
        Call SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Try
            If AlarmStatus2.Text = "High Process" Or AlarmStatus2.Text = "Low Process" Or AlarmStatus2.Text = "Alarm " Then
                ' AlarmNumber is still derived from F4TRowNumber rather than from this alarm's
                ' position, so it matches the first handler's value for the same row.
                If Cell1.AlarmButton.Text = "Text Alarm ON" Then GlobalVariables.SMSFlag = 2 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1
                If DataTimer.Enabled Then
                    If AlarmStatus2.Text = "Alarm " Then
                        ' A generic alarm logs only the stripped configured text, with no status
                        ' suffix.
                        Call AddUser.Note(SetupInfoTemp.AlarmText2.Replace(ControlChars.Lf, ""), Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    Else
                        Call AddUser.Note(SetupInfoTemp.AlarmText2.Replace(ControlChars.Lf, "") & " " & AlarmStatus2.Text & " Alarm", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    BatchGrpBx.Visible = False
                End If
            End If
        Catch
        End Try
        ' Runs independently of the alarm block above, so a failure there does not skip the safe
        ' note.
        Try
            If AlarmStatus2.Text = "Safe" Then
                If Me.DataTimer.Enabled Then
                    Call AddUser.Note(SetupInfoTemp.AlarmText2.Replace(ControlChars.Lf, "") & " " & AlarmStatus2.Text, Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Third alarm label. Only "High Process" and "Low Process" are treated as alarms here, so the
    ''' text "Alarm " produces no flag, note or hidden box.
    ''' </summary>
    Private Sub AlarmStatus3_TextChanged(sender As Object, e As EventArgs) Handles AlarmStatus3.TextChanged
        Call SelectForm.Used(Me.Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Try
            If AlarmStatus3.Text = "High Process" Or AlarmStatus3.Text = "Low Process" Then
                ' Sets SMSFlag to 1, the same value the first handler uses.
                If Cell1.AlarmButton.Text = "Text Alarm ON" Then GlobalVariables.SMSFlag = 1 : MainStartup.AlarmNumber = SetupInfoTemp.F4TRowNumber + 1
                If Me.DataTimer.Enabled Then

                    ' The status suffix is always added here because the generic alarm case is not
                    ' handled.
                    Call AddUser.Note(SetupInfoTemp.AlarmText3.Replace(ControlChars.Lf, "") & " " & AlarmStatus3.Text & " Alarm", Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                    BatchGrpBx.Visible = False
                End If
            End If
        Catch

        End Try
        Try
            If AlarmStatus3.Text = "Safe" Then
                If Me.DataTimer.Enabled Then
                    ' Written only when the status is "Safe" and DataTimer is running. Any
                    ' exception from the note is discarded.
                    Call AddUser.Note(SetupInfoTemp.AlarmText3.Replace(ControlChars.Lf, "") & " " & AlarmStatus3.Text, Me, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
            End If
        Catch

        End Try

    End Sub


End Class
