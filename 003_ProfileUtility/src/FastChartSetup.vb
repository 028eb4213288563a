''' <summary>
''' Graph Setup of the fast chart: left Y axis limits (or auto scale, stored as "NaN"), sample
''' period, and the four pens (shown or not, color). Save writes them to the controller's
''' SettingsF4T file and applies them to FastChart at once.
''' </summary>
Public Class FastChartSetup
    ''' <summary>
    ''' Load passes these fields to SelectForm.Used together with FastChart.ControlNumber. After
    ''' that the form reads only SetupInfoTemp, FileName and ControlMain. If SetupInfoTemp is still
    ''' Nothing, both Load and Save return without doing anything.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp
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
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Private Sub FastChartSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SelectForm.Used(FastChart.ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If SetupInfoTemp Is Nothing Then Exit Sub
        ' Auto scale is ticked only when both limits are "NaN". If just one is "NaN", the box
        ' stays unticked and both text boxes show the stored strings, "NaN" included.
        AutoScaleCkBx.Checked = (SetupInfoTemp.YFastaxisMaxL = "NaN" And SetupInfoTemp.YFastaxisMinL = "NaN")
        If Not AutoScaleCkBx.Checked Then
            YMaxTxBx.Text = SetupInfoTemp.YFastaxisMaxL
            YMinTxBx.Text = SetupInfoTemp.YFastaxisMinL
        End If
        ' The rate is shown as the stored text. Save turns this same text into the FastTimer
        ' interval.
        SampleRateCmBx.Text = SetupInfoTemp.FastSampleRateValue
        FastPenCkBx1.Checked = SetupInfoTemp.FastPenCkBx1
        FastPenCkBx2.Checked = SetupInfoTemp.FastPenCkBx2
        FastPenCkBx3.Checked = SetupInfoTemp.FastPenCkBx3
        FastPenCkBx4.Checked = SetupInfoTemp.FastPenCkBx4
        ' The buttons take their colors from the chart's live series, not from the stored
        ' FastColor1 to FastColor4, so they start with what the chart is drawing now.
        FastColorBtn1.BackColor = FastChart.Chart1.Series("PV").Color
        FastColorBtn2.BackColor = FastChart.Chart1.Series("CurrentSP").Color
        FastColorBtn3.BackColor = FastChart.Chart1.Series("TargetSP").Color
        FastColorBtn4.BackColor = FastChart.Chart1.Series("PercentPWR").Color
    End Sub

    Private Sub AutoScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles AutoScaleCkBx.CheckedChanged
        ' Disabled boxes keep their text, but Save ignores them while auto scale is ticked.
        YMaxTxBx.Enabled = Not AutoScaleCkBx.Checked
        YMinTxBx.Enabled = Not AutoScaleCkBx.Checked
    End Sub

    Private Sub FastColorBtn_Click(sender As Object, e As EventArgs) Handles FastColorBtn1.Click, FastColorBtn2.Click, FastColorBtn3.Click, FastColorBtn4.Click
        ' The dialog opens on the button's current color, and Cancel leaves it unchanged. Until
        ' Save, the button's BackColor is the only place a chosen color is held.
        ColorDialog1.Color = CType(sender, Button).BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then CType(sender, Button).BackColor = ColorDialog1.Color
    End Sub

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Dim YMax, YMin As Double
        If SetupInfoTemp Is Nothing Then Exit Sub
        If AutoScaleCkBx.Checked Then
            SetupInfoTemp.YFastaxisMaxL = "NaN"
            SetupInfoTemp.YFastaxisMinL = "NaN"
        ElseIf Double.TryParse(YMaxTxBx.Text, YMax) And Double.TryParse(YMinTxBx.Text, YMin) And YMax > YMin Then
            SetupInfoTemp.YFastaxisMaxL = YMaxTxBx.Text
            SetupInfoTemp.YFastaxisMinL = YMinTxBx.Text
        Else
            MessageBox.Show("Please enter a Y axis maximum greater than the minimum")
            ' This exit happens before any SetupInfoTemp field has been changed, so a rejected
            ' entry leaves the settings as they were.
            Exit Sub
        End If
        ' An empty combo box keeps the previous sample rate.
        If SampleRateCmBx.Text <> "" Then SetupInfoTemp.FastSampleRateValue = SampleRateCmBx.Text
        SetupInfoTemp.FastPenCkBx1 = FastPenCkBx1.Checked
        SetupInfoTemp.FastPenCkBx2 = FastPenCkBx2.Checked
        SetupInfoTemp.FastPenCkBx3 = FastPenCkBx3.Checked
        SetupInfoTemp.FastPenCkBx4 = FastPenCkBx4.Checked
        SetupInfoTemp.FastColor1 = ColorToString.Convert(FastColorBtn1.BackColor)
        SetupInfoTemp.FastColor2 = ColorToString.Convert(FastColorBtn2.BackColor)
        SetupInfoTemp.FastColor3 = ColorToString.Convert(FastColorBtn3.BackColor)
        SetupInfoTemp.FastColor4 = ColorToString.Convert(FastColorBtn4.BackColor)

        ' FileName comes from SelectForm.Used and names this controller's file in the common
        ' settings folder.
        Dim SettingsPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' A failed save only shows a message. The chart is still updated and the form still
        ' closes.
        If Not XmlFileHelper.SaveXML(Path.Combine(SettingsPath, FileName), SetupInfoTemp, GetType(SetupInfo)) Then
            MessageBox.Show("Save Error!")
        End If

        'apply to the open fast chart
        FastChart.Chart1.Series("PV").Color = FastColorBtn1.BackColor
        FastChart.Chart1.Series("CurrentSP").Color = FastColorBtn2.BackColor
        FastChart.Chart1.Series("TargetSP").Color = FastColorBtn3.BackColor
        FastChart.Chart1.Series("PercentPWR").Color = FastColorBtn4.BackColor
        ' The series colors are set first, and then FastGraph reapplies the axis and pen settings
        ' from the updated SetupInfoTemp.
        Initialize.FastGraph(SetupInfoTemp, FastChart)
        ' The timer picks up the new rate only when a main panel was found for this controller.
        If ControlMain IsNot Nothing Then ControlMain.FastTimer.Interval = Convert.ToInt32(SetupInfoTemp.FastSampleRateValue)
        Close()
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub
End Class
