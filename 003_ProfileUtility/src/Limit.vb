''' <summary>
''' Over-temperature limit window of one controller ("Limit N", opened as ILimitN). It shows the
''' limit value and the limit state; the status polling keeps LimitTemp1 and LimitStatusLbl1 up to
''' date while it is open. The group is shown when the setup has a limit (LimitButton1 "YES") or
''' the MCT4 limit is in use, the same rule the setup exit applies.
''' </summary>
Public Class Limit
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit11 As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Private Sub Limit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit11, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            If SetupInfoTemp.LimitButton1 = "YES" Or SetupInfoTemp.MCTLimit = True Then
                Limit1GrpBx.Visible = True
            Else
                Limit1GrpBx.Visible = False
            End If
            ' The panel already holds the last polled values, so the window opens with them.
            LimitTemp1.Text = ControlMain.LimitValue1.Text
            LimitStatusLbl1.Text = ControlMain.LimitStatus1.Text
            LimitStatusLbl1.BackColor = ControlMain.LimitStatus1.BackColor
            LimitStatusLbl1.ForeColor = ControlMain.LimitStatus1.ForeColor
        Catch
        End Try
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub
End Class
