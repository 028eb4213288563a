''' <summary>
''' Tolerance band window of one controller ("Tolerance N", opened as IToleranceN). For each of the
''' two loops it sets the high and low band, as offsets from the setpoint (SetupInfo.BandHigh,
''' BandLow, BandHigh2, BandLow2), and whether each band is monitored and trended (BandHighCkBx ...).
''' The panel adds the offsets to the current setpoint to draw the bands and to raise the tolerance
''' alarms. "Save And Exit" stores them in the controller's SettingsF4T<N>.XML.
''' </summary>
Public Class Tolerance
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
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
    Dim Tolerance11 As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Private Sub Tolerance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance11, PidSets)
            HighBandCkBx1.Checked = SetupInfoTemp.BandHighCkBx
            LowBandCkBx1.Checked = SetupInfoTemp.BandLowCkBx
            HighBandCkBx2.Checked = SetupInfoTemp.BandHighCkBx2
            LowBandCkBx2.Checked = SetupInfoTemp.BandLowCkBx2
            HighBandLbl1.Text = SetupInfoTemp.BandHigh
            LowBandLbl1.Text = SetupInfoTemp.BandLow
            HighBandLbl2.Text = SetupInfoTemp.BandHigh2
            LowBandLbl2.Text = SetupInfoTemp.BandLow2
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Takes a band offset from the keypad into the label; an empty or non-numeric entry leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub BandBtn_Click(sender As Object, e As EventArgs) Handles HighBandBtn1.Click, LowBandBtn1.Click, HighBandBtn2.Click, LowBandBtn2.Click
        Dim Value As Double
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" And Double.TryParse(Keyboard1.Display1.Text, Value) Then
            If sender Is HighBandBtn1 Then HighBandLbl1.Text = Keyboard1.Display1.Text
            If sender Is LowBandBtn1 Then LowBandLbl1.Text = Keyboard1.Display1.Text
            If sender Is HighBandBtn2 Then HighBandLbl2.Text = Keyboard1.Display1.Text
            If sender Is LowBandBtn2 Then LowBandLbl2.Text = Keyboard1.Display1.Text
        End If
        Keyboard1.Dispose()
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance11, PidSets)
            SetupInfoTemp.BandHighCkBx = HighBandCkBx1.Checked
            SetupInfoTemp.BandLowCkBx = LowBandCkBx1.Checked
            SetupInfoTemp.BandHighCkBx2 = HighBandCkBx2.Checked
            SetupInfoTemp.BandLowCkBx2 = LowBandCkBx2.Checked
            SetupInfoTemp.BandHigh = HighBandLbl1.Text
            SetupInfoTemp.BandLow = LowBandLbl1.Text
            SetupInfoTemp.BandHigh2 = HighBandLbl2.Text
            SetupInfoTemp.BandLow2 = LowBandLbl2.Text
            Dim SettingsPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            If Not Directory.Exists(SettingsPath) Then
                Directory.CreateDirectory(SettingsPath)
            End If
            If Not XmlFileHelper.SaveXML(Path.Combine(SettingsPath, FileName), SetupInfoTemp, GetType(SetupInfo)) Then
                MessageBox.Show("Save Error!")
            End If
        Catch
        End Try
        Close()
    End Sub
End Class
