' Shows a live trend of one controller: process value, current setpoint, target setpoint and
' percent power plotted against time. The user can pause, scroll, zoom and annotate the plot, and
' a few run-status fields are shown beside it. Load finds the first controller row that has a name
' and calls SelectForm.Used to get that controller's setup and main form. From SetupInfoTemp it
' then sets the axes, legends, colours and loop list, and starts ControlMain.FastTimer at the fast
' sample rate. This code adds no points itself: it enables and disables that timer and exposes
' GraphMode, GraphStopFlag and TrendEnableFlag as public fields. The zoom handlers share
' MaxYAxisValue/MinYAxisValue, where 0 and 0 means no full Y range has been recorded yet.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class FastChart
    ''' <summary>
    ''' A new instance is created with the form and passed to every SelectForm.Used call together
    ''' with the other references below.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp
    ''' <summary>
    ''' These references start as Nothing and are all passed to SelectForm.Used along with
    ''' ControlNumber. Of them, this form reads only SetupInfoTemp and ControlMain afterwards, so
    ''' those two must be set before any handler that reads them runs.
    ''' </summary>
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Public Control As Control1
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
    ''' <summary>
    ''' Friend field that starts empty and is passed to SelectForm.Used; AnnFontBtn_Click declares a
    ''' local of the same name, which hides it there.
    ''' </summary>
    Friend FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings

    Dim TempValue As String = ""


    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    ''' <summary>
    ''' Set to the point under the mouse by Chart1_MouseMove, and reset to Nothing on each hover
    ''' over a valid point index before the hit test is checked.
    ''' </summary>
    Public SelectedDataPoint As DataPoint = Nothing
    ''' <summary>
    ''' Set only as the last step of Load, so the play, pause, scroll and trackbar handlers do
    ''' nothing while the form is still being configured.
    ''' </summary>
    Dim Isloaded As Boolean = False

    'Zooming
    Public MaxYAxisValue As Double = 0
    ''' <summary>
    ''' Full Y view range recorded before the first zoom; 0 in both this and MaxYAxisValue is the
    ''' sign that nothing is recorded. ZoomOutBtn_Click and the wheel zoom-out limit depend on it.
    ''' </summary>
    Public MinYAxisValue As Double = 0
    ''' <summary>
    ''' Bounds of the last wheel zoom-in, kept public after each one.
    ''' </summary>
    Public OldMaxy As Double = 0
    Public OldMiny As Double = 0

    Public GraphMode As Integer = 0   'GraphMode=0 means in continuous mode
    '                                      =1 means in batch mode
    Public GraphStopFlag As Boolean = False   'Graph Stop Flag is an override feature that will not allow the trending 
    'of the graph when the graph stop flag is set to true and will allow the trending when it is false

    Private MaxReached As Integer = 0  'resets the graph acumulator  
    ''' <summary>
    ''' Mirrors TrendEnableCkBx; the same value is also written into
    ''' SetupInfoTemp.FastTrendEnableFlag.
    ''' </summary>
    Public TrendEnableFlag As Boolean = False
    ''' <summary>
    ''' One-based row number of the controller being trended (row index + 1); it stays 0 if no row
    ''' has a name.
    ''' </summary>
    Public ControlNumber As Integer = 0
    Dim rs As New Resize

    ''' <summary>
    ''' MouseDown, MouseUp and MouseWheel have no Handles clause, so they are attached here after
    ''' the designer controls exist; without this, zoom history and the auto-scale label would never
    ''' update.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Chart1.MouseDown, AddressOf Chart1_MouseDown
        AddHandler Chart1.MouseUp, AddressOf Chart1_MouseUp
        AddHandler Chart1.MouseWheel, AddressOf Chart1_MouseWheel
    End Sub

    ''' <summary>
    ''' Load has to run before anything else works: it resolves the controller, fills SetupInfoTemp
    ''' defaults, builds the loop list and finally starts the timer.
    ''' </summary>
    Private Sub FastChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In VB, And binds tighter than Or, so manual rescaling is skipped on Windows 7 (version
        ' 6.1) or whenever Menus.DisplayScale is True.
        Dim os As System.Version = System.Environment.OSVersion.Version

        If os.Major = 6 And os.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then ' Windows 7 autoscale  
        Else
            'reset form scale
            rs.FindAllControls(Me)
            ' The form size is multiplied by the startup scale factors and capped at the main
            ' window size. Example: a 1000x700 form with widthScale 1.25 becomes 1250 wide, then
            ' is cut back to MainStartup.Width if that is smaller.
            Dim newFormSize As New Size(CInt(Me.Size.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
            If newFormSize.Width > MainStartup.Width Then
                newFormSize.Width = MainStartup.Width
            End If
            If newFormSize.Height > MainStartup.Height Then
                newFormSize.Height = MainStartup.Height
            End If
            rs.ResizeAllControls(Me, Me.Width, Me.Height, newFormSize)
            rs.FindAllControls(TrendControlGrpBx)
            rs.ResizeAllGroupBoxControls(TrendControlGrpBx, 235, 176)

            rs.ScaleAllItems(MenuStrip1, MainStartup.fontScale)
            Me.Size = newFormSize
        End If

        'Get all the Variables to graph
        Dim Zone1NameTemp As String = ""
        Dim Zone2NameTemp As String = ""
        Dim Zone3NameTemp As String = ""
        Dim Zone4NameTemp As String = ""
        ' Takes the first grid row whose F4tName cell is not empty. Example: rows 0 and 1 empty
        ' and row 2 named gives ControlNumber 3; the loop exits at the first match.
        For kk = 0 To MainStartup.DataGridView1.Rows.Count - 1
            If Not MainStartup.DataGridView1.Rows(kk).Cells("F4tName").Value = "" Then
                ControlNumber = kk + 1
                Exit For
            End If
        Next

        'selects the controller which in needed to be trended 
        SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        'set the chart area for fast chart
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "HH:mm:ss"
        ' Left axis labels show two decimals; the X labels show clock time because the series X
        ' values are dates.
        Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0:0.00}"

        'set the Chart Series x to the date and time format
        Chart1.Series(0).XValueType = DataVisualization.Charting.ChartValueType.DateTime
        Chart1.Series(1).XValueType = DataVisualization.Charting.ChartValueType.DateTime
        Chart1.Series(2).XValueType = DataVisualization.Charting.ChartValueType.DateTime
        Chart1.Series(3).XValueType = DataVisualization.Charting.ChartValueType.DateTime

        'check what controller is active to determine what graph is to used for plotting 
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            Chart1.Series(0).YValueType = DataVisualization.Charting.ChartValueType.Double
            Chart1.Series(1).YValueType = DataVisualization.Charting.ChartValueType.Double
            Chart1.Series(2).YValueType = DataVisualization.Charting.ChartValueType.Double
            Chart1.Series(3).YValueType = DataVisualization.Charting.ChartValueType.Double
        Else
            Chart1.Series(0).YValueType = DataVisualization.Charting.ChartValueType.String
            Chart1.Series(1).YValueType = DataVisualization.Charting.ChartValueType.String
            Chart1.Series(2).YValueType = DataVisualization.Charting.ChartValueType.String
            Chart1.Series(3).YValueType = DataVisualization.Charting.ChartValueType.String
        End If

        'check if the graph sampling time is not equal to nothing get the sampling time of the graph
        If SetupInfoTemp.FastSampleRateValue Is Nothing Then
            If SetupInfoTemp.F4ChannelNumber <> 0 Then
                SetupInfoTemp.FastSampleRateValue = "750"
            Else
                SetupInfoTemp.FastSampleRateValue = "250"
            End If
        End If

        'Set the time frame of the trending
        Dim baseTime As DateTime = DateTime.Now
        Chart1.ChartAreas(0).AxisX.Minimum = baseTime.ToOADate
        ' The visible window is 450 samples long. Example: 250 ms × 450 = 112,500 ms, about 1 min
        ' 52.5 s; at 750 ms it is 337.5 s.
        Chart1.ChartAreas(0).AxisX.Maximum = baseTime.AddMilliseconds(Convert.ToDouble(SetupInfoTemp.FastSampleRateValue) * 450).ToOADate
        Dim dbg As DateTime = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Maximum)

        MinTimeLbl.Text = "Start: " + baseTime.ToString("MM/dd/yy HH:mm:ss")

        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' The configuration code decides which zone names fill the up to four loop slots.
            ' Codes 1 to 4 use ZoneName1 onward in order, while 6 to 9 and A to C skip ZoneName2.
            ' Any other code leaves all four names empty.
            Select Case SetupInfoTemp.F4TConfig
                Case "1"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                Case "2"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName2
                Case "3"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName2
                    Zone3NameTemp = SetupInfoTemp.ZoneName3
                Case "4"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName2
                    Zone3NameTemp = SetupInfoTemp.ZoneName3
                    Zone4NameTemp = SetupInfoTemp.ZoneName4
                Case "6"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                Case "7"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                Case "8"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                    Zone3NameTemp = SetupInfoTemp.ZoneName4
                Case "9"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                    Zone3NameTemp = SetupInfoTemp.ZoneName4
                    Zone4NameTemp = SetupInfoTemp.ZoneName5
                Case "A"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                Case "B"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                    Zone3NameTemp = SetupInfoTemp.ZoneName5
                Case "C"
                    Zone1NameTemp = SetupInfoTemp.ZoneName1
                    Zone2NameTemp = SetupInfoTemp.ZoneName3
                    Zone3NameTemp = SetupInfoTemp.ZoneName5
                    Zone4NameTemp = SetupInfoTemp.ZoneName6
            End Select
        Else
            Zone1NameTemp = SetupInfoTemp.ZoneName1
            Zone2NameTemp = SetupInfoTemp.ZoneName2
            Zone3NameTemp = SetupInfoTemp.ZoneName3
        End If

        ' set the loop combobox in the setup menu
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' A slot is listed only when its Loop flag (or ZoneButton flag for a channel) is
            ' exactly "YES", so the combo box order follows the slot order.
            If SetupInfoTemp.Loop1 = "YES" Then
                LoopNameCmBx.Items.Add(Zone1NameTemp)
            End If
            If SetupInfoTemp.Loop2 = "YES" Then
                LoopNameCmBx.Items.Add(Zone2NameTemp)
            End If
            If SetupInfoTemp.Loop3 = "YES" Then
                LoopNameCmBx.Items.Add(Zone3NameTemp)
            End If
            If SetupInfoTemp.Loop4 = "YES" Then
                LoopNameCmBx.Items.Add(Zone4NameTemp)
            End If
        Else
            If SetupInfoTemp.ZoneButton1 = "YES" Then
                LoopNameCmBx.Items.Add(Zone1NameTemp)
            End If
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                LoopNameCmBx.Items.Add(Zone2NameTemp)
            End If
            If SetupInfoTemp.ZoneButton3 = "YES" Then
                LoopNameCmBx.Items.Add(Zone3NameTemp)
            End If
        End If
        ' At least one slot must have been added, because selecting index 0 of an empty list
        ' throws. This assignment also raises LoopNameCmBx_SelectedIndexChanged right away, which
        ' resets the X window and writes the loop name into SetupInfoTemp.FastAxisTitleL.
        LoopNameCmBx.SelectedIndex = 0

        Chart1.ChartAreas(0).AxisY.Title = LoopNameCmBx.SelectedItem

        'Setup the PercentPWR line series to the secondary Y Axis
        Chart1.Series("PercentPWR").YAxisType = DataVisualization.Charting.AxisType.Secondary

        'Setup the fixed scale maximum and Minimum of the Percent PWR series Y 2 axis
        Chart1.ChartAreas(0).AxisY2.Minimum = 0
        Chart1.ChartAreas(0).AxisY2.Maximum = 100

        'Change Min/Max Y axis values based on setup 
        If SetupInfoTemp.YFastaxisMaxL <> 0 Or SetupInfoTemp.YFastaxisMaxL IsNot Nothing Then
            ' Applies the stored left-axis limits from setup; when both are "NaN" the axis is left
            ' to scale itself, as the label check further down reports.
            Chart1.ChartAreas(0).AxisY.Minimum = SetupInfoTemp.YFastaxisMinL
            Chart1.ChartAreas(0).AxisY.Maximum = SetupInfoTemp.YFastaxisMaxL
        End If

        'setup the legend
        Chart1.Series("PV").LegendText = LoopNameCmBx.SelectedItem & " Process Value"
        Chart1.Series("TargetSP").LegendText = LoopNameCmBx.SelectedItem & " Target Setpoint"
        Chart1.Series("CurrentSP").LegendText = LoopNameCmBx.SelectedItem & " Current Setpoint"
        Chart1.Series("PercentPWR").LegendText = LoopNameCmBx.SelectedItem & " Percent Power"

        Zone1Lbl.Text = LoopNameCmBx.SelectedItem & " Process"
        CurSPLbl1.Text = LoopNameCmBx.SelectedItem & " Current SP"
        SPLbl1.Text = LoopNameCmBx.SelectedItem & " Target SP"
        PIDHeatLbl1.Text = LoopNameCmBx.SelectedItem & " Heat PWR"

        'setup run status
        ProfileLbl.Text = ControlMain.ProfileCmBx.SelectedItem
        ProfileStatusValue1.Text = ControlMain.ProfileStatusValue1.Text
        StepTypeValue1.Text = ControlMain.StepTypeValue1.Text
        StepNumber.Text = ControlMain.StepNumber.Text
        TotalStepLbl.Text = ControlMain.TotalStepLbl.Text

        'Get the Left axis title
        If SetupInfoTemp.FastAxisTitleL <> "" Then
            Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.FastAxisTitleL
        End If

        'Set the series colors
        Chart1.Series("PV").Color = ConvertStringToColor.Convert(SetupInfoTemp.FastColor1)
        Chart1.Series("CurrentSP").Color = ConvertStringToColor.Convert(SetupInfoTemp.FastColor2)
        Chart1.Series("TargetSP").Color = ConvertStringToColor.Convert(SetupInfoTemp.FastColor3)
        Chart1.Series("PercentPWR").Color = ConvertStringToColor.Convert(SetupInfoTemp.FastColor4)

        'Set Labels text colors
        ZoneValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor1)
        CurSPValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor2)
        SPValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor3)
        PIDHeatValue1.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.FastColor4)

        ' Runs after the series colours and axis settings are in place and before the timer
        ' starts.
        Initialize.FastGraph(SetupInfoTemp, Me)

        'Determine if the Left Chart is Auto Scaling Based on Setup
        If SetupInfoTemp.YFastaxisMaxL = "NaN" And SetupInfoTemp.YFastaxisMinL = "NaN" Then
            LAutoScaleLbl.Text = "Left Auto Scale On"
            LAutoScaleLbl.ForeColor = Color.Green
        Else
            LAutoScaleLbl.Text = "Left Auto Scale Off"
            LAutoScaleLbl.ForeColor = Color.Black
        End If

        ' The timer period equals the sample rate in milliseconds, e.g. "250" gives one tick every
        ' 250 ms. Isloaded is set only after the timer is running.
        ControlMain.FastTimer.Interval = Convert.ToInt32(SetupInfoTemp.FastSampleRateValue)    'start the timer
        ControlMain.FastTimer.Enabled = True
        Isloaded = True
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        ' The timer is stopped before closing, and FastChart_FormClosed stops it again for closes
        ' that do not go through this button.
        ControlMain.FastTimer.Enabled = False
        Me.Close()
    End Sub

    'the loop selection button
    Private Sub LoopNameCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LoopNameCmBx.SelectedIndexChanged
        ' Exceptions are shown to the user instead of escaping the selection change. The handler
        ' also runs during Load when index 0 is first selected.
        Try
            Chart1.ChartAreas(0).AxisY.Title = LoopNameCmBx.SelectedItem
            ' Stores the loop name as the saved left-axis title, so the setup keeps the last loop
            ' chosen.
            SetupInfoTemp.FastAxisTitleL = LoopNameCmBx.SelectedItem

            'Define Legend Text for all items on the graph that are based on the index #.
            Chart1.Series("PV").LegendText = LoopNameCmBx.SelectedItem & " Process Value"
            Chart1.Series("TargetSP").LegendText = LoopNameCmBx.SelectedItem & " Target Setpoint"
            Chart1.Series("CurrentSP").LegendText = LoopNameCmBx.SelectedItem & " Current Setpoint"
            Chart1.Series("PercentPWR").LegendText = LoopNameCmBx.SelectedItem & " Percent Power"


            ' Same default as in Load, so the handler still works if it runs before Load has
            ' filled the rate.
            If SetupInfoTemp.FastSampleRateValue Is Nothing Then
                If SetupInfoTemp.F4ChannelNumber <> 0 Then
                    SetupInfoTemp.FastSampleRateValue = "750"
                Else
                    SetupInfoTemp.FastSampleRateValue = "250"
                End If
            End If

            Dim baseTime As DateTime = DateTime.Now
            ' The window starts 500 ms before now and runs 450 samples ahead, giving the first new
            ' sample a small margin from the left edge.
            Chart1.ChartAreas(0).AxisX.Minimum = baseTime.AddMilliseconds(-500).ToOADate
            Chart1.ChartAreas(0).AxisX.Maximum = baseTime.AddMilliseconds(Convert.ToDouble(SetupInfoTemp.FastSampleRateValue) * 450).ToOADate
            Dim dbg As DateTime = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Maximum)

            MinTimeLbl.Text = "Start: " + baseTime.ToString("MM/dd/yy HH:mm:ss")

            Zone1Lbl.Text = LoopNameCmBx.SelectedItem & " Process"
            CurSPLbl1.Text = LoopNameCmBx.SelectedItem & " Current SP"
            SPLbl1.Text = LoopNameCmBx.SelectedItem & " Target SP"
            PIDHeatLbl1.Text = LoopNameCmBx.SelectedItem & " Heat PWR"

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    'Define the Graph Setup Button
    Private Sub GraphSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphSetupToolStripMenuItem.Click
        FastChartSetup.Show()
    End Sub

    'This checkbox is a timer "Stopper" checkbox, when checked, it stops the graph without 
    'stopping the data collection which is used for data logging
    Private Sub TimerCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles TimerCkBx.CheckedChanged
        ' Only the timer is switched; the chart's points and axes are left as they are.
        If TimerCkBx.Checked Then
            ControlMain.FastTimer.Enabled = False
            TimerCkBx.Text = "Timer Stopped"
        Else
            ControlMain.FastTimer.Enabled = True
            TimerCkBx.Text = "Timer Running"
        End If
    End Sub

    'This procedure is executed when the trend window is closed
    Private Sub FastChart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'When the Fast Chart Window is closed, stop the timer...etc
        ControlMain.FastTimer.Enabled = False
    End Sub

    'When the mouse is moved over the fast chart, the following code moves the selector cursor
    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove
        ' Every error raised while tracking the mouse is swallowed, so moving over a half-built or
        ' empty chart never shows a dialog.
        Try
            Dim height As Integer
            Dim width As Integer

            ' Chart cordinates that will be conventerted from pixels.
            Dim chartStartXPixel As Integer = 0
            Dim chartStartYPixel As Integer = 0
            Dim chartEndXPixel As Integer
            Dim chartEndYPixel As Integer
            Dim happenNow As Boolean = False

            ' The hover test below uses the chart area's Position X/Y as the starting offset and
            ' the whole control's width and height as its size.
            chartStartYPixel = Chart1.ChartAreas(0).Position.Y
            chartStartXPixel = Chart1.ChartAreas(0).Position.X
            width = Chart1.Width
            height = Chart1.Height
            chartEndXPixel = chartStartXPixel + ((chartStartXPixel + width) / 2)
            chartEndYPixel = chartStartYPixel + height

            If happenNow Then


                'Set the x and y cursor linetypes
                Chart1.ChartAreas(0).CursorX.IsUserEnabled = False
                Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = False
                Chart1.ChartAreas(0).CursorY.IsUserEnabled = False
                Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = False

                Chart1.ChartAreas(0).AxisY.ValueToPixelPosition(Chart1.ChartAreas(0).AxisY.Minimum)
                Chart1.ChartAreas(0).AxisY.ValueToPixelPosition(Chart1.ChartAreas(0).AxisY.Maximum)

                'Find selected data point
                If e.X > chartStartXPixel And e.X < chartStartXPixel + width And e.Y > (Chart1.ChartAreas(0).AxisY.ValueToPixelPosition(Chart1.ChartAreas(0).AxisY.Minimum) And e.Y < Chart1.ChartAreas(0).AxisY.ValueToPixelPosition(Chart1.ChartAreas(0).AxisY.Maximum) - 30) Then

                    'Locate the x and y cursor and then set the Cursor X and the Cursor y position accordingly
                    Dim cursorPoint As New Drawing.Point(e.X, e.Y)

                    Chart1.ChartAreas(0).CursorX.SetCursorPixelPosition(cursorPoint, True)
                    Chart1.ChartAreas(0).CursorY.SetCursorPixelPosition(cursorPoint, True)

                    Dim newYConvertedValue As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Y)   'convert mouse pixels to year
                    Dim newXConvertedValue As Date = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.PixelPositionToValue(e.X))

                    Dim first As Date = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Maximum).ToString
                    Dim last As Date = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Minimum).ToString
                    Dim report As Date = DateTime.FromOADate(Chart1.ChartAreas(0).CursorX.Position).ToString

                    YCursorLbl.Font = Chart1.ChartAreas(0).AxisY.LabelStyle.Font
                    YCursorLbl.Text = Math.Round(newYConvertedValue, 1).ToString("N1")
                    XCursorLbl.Text = newXConvertedValue.ToString("HH:mm:ss")

                    'determine the location of the marker boxes
                    YCursorLbl.Location = New Drawing.Point(X:=Chart1.Location.X + Chart1.ChartAreas(0).AxisX.ValueToPixelPosition(Chart1.ChartAreas(0).AxisX.Minimum), Y:=e.Y + 50)
                    XCursorLbl.Location = New Drawing.Point(Chart1.Location.X + e.X + 5, Chart1.Location.Y + Chart1.ChartAreas(0).AxisY.ValueToPixelPosition(Chart1.ChartAreas(0).AxisY.Minimum) - 30)
                End If
            End If


            ' Hover details are shown only while the chart is enabled and the mouse is inside
            ' those bounds.
            If Chart1.Enabled = True Then
                If e.X > chartStartXPixel And e.X < chartStartXPixel + width And (e.Y > chartStartYPixel And e.Y < chartStartYPixel + height) Then
                    Dim selectionInfo As HitTestResult
                    If Chart1.HitTest(e.X, e.Y) IsNot Nothing Then
                        selectionInfo = Chart1.HitTest(e.X, e.Y)
                    End If

                    ' Picks the first enabled series; it is used only to check that there are
                    ' points and that the hit index is in range.
                    Dim SampleSeries As Series
                    For Each SampleSeries In Chart1.Series
                        If SampleSeries.Enabled = True Then
                            Exit For
                        End If
                    Next

                    If SampleSeries.Points.Count > 0 And SampleSeries.Enabled = True Then
                        If selectionInfo.PointIndex <= Chart1.Series(SampleSeries.Name).Points.Count Then

                            ' Check what is under the mouse cursor
                            SelectedDataPoint = Nothing

                            ' Only a hit on a data point updates the labels; hits on the grid,
                            ' axes or legend leave the previous text in place.
                            If selectionInfo.ChartElementType = ChartElementType.DataPoint Then
                                SelectedDataPoint = CType(selectionInfo.Object, DataVisualization.Charting.DataPoint)

                                'Diplay the mouse X value in label x
                                MouseValueX.Visible = True
                                MouseValueY.Visible = True

                                MouseValueX.BringToFront()
                                MouseValueY.BringToFront()


                                ' X values are stored as OLE automation dates, so they are turned
                                ' back into a DateTime for the label.
                                MouseValueX.Text = "Time: " & DateTime.FromOADate(SelectedDataPoint.XValue).ToString
                                ' Despite its name, XValue holds the point's first Y value, shown
                                ' with one decimal.
                                Dim XValue As Double = Val(SelectedDataPoint.YValues(0))

                                MouseValueY.ForeColor = SelectedDataPoint.Color

                                MouseValueY.BringToFront()
                                ' A series with no legend text is labelled as the tolerance band.
                                If selectionInfo.Series.LegendText <> "" Then
                                    MouseValueY.Text = selectionInfo.Series.LegendText & ":  " & (String.Format("{0:n1}", XValue))
                                Else
                                    MouseValueY.Text = "Tolerance Band: " & (String.Format("{0:n1}", XValue))
                                End If

                                Try
                                    If selectionInfo.ChartElementType = ChartElementType.DataPoint Then
                                        Dim datapoint As DataPoint = Chart1.Series.Item(selectionInfo.Series.Name).Points(selectionInfo.PointIndex)

                                        Dim Note As Annotation = Nothing
                                        ' The first selected annotation is re-anchored to the
                                        ' hovered point, so a selected callout follows the mouse
                                        ' from point to point.
                                        For Each ann As Annotation In Chart1.Annotations
                                            If ann.IsSelected = True Then

                                                ' Assign to label text
                                                Note = ann   'assign annotation to note
                                                Note.AnchorDataPoint = Chart1.Series.Item(selectionInfo.Series.Name).Points(selectionInfo.PointIndex)
                                                Exit For

                                            End If
                                        Next

                                        ' The selected annotation is cast to TextAnnotation, which
                                        ' the CalloutAnnotation objects made by AnnotateBtn_Click
                                        ' are. Its text is rebuilt as a blank line, the series
                                        ' legend with the value to one decimal, and the point's
                                        ' axis label as the time; then the note is resized to fit.
                                        For Each ann As Annotation In Chart1.Annotations
                                            If ann.IsSelected = True Then
                                                CType(ann, TextAnnotation).Text = "" & Chr(13) & Chr(10) & selectionInfo.Series.LegendText & ":  " & (String.Format("{0:n1}", XValue)) & Chr(13) & Chr(10) & "Time: " & SelectedDataPoint.AxisLabel & Chr(13) & Chr(10)

                                                Note.ResizeToContent()

                                                Exit For
                                            End If
                                        Next

                                        ' Forces a repaint so the moved and re-worded annotation
                                        ' appears at once.
                                        Chart1.Invalidate()
                                    Else
                                        Me.Cursor = Cursors.Default
                                    End If
                                Catch
                                End Try
                            End If
                        End If
                    End If
                End If
            End If

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Play goes back to following the data: X limits set to NaN let the chart fit all points
    ''' automatically.
    ''' </summary>
    Private Sub PlayBtn_Click(sender As Object, e As EventArgs) Handles PlayBtn.Click

        If Isloaded = True Then
            Try
                ' do go on adjusting your graph but wait for your next oppertunity to add data
                SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
                Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
                PauseBtn.Show()
                PlayBtn.Hide()
                GraphStatLbl.Text = "Trending"
                GraphStatLbl.BackColor = Color.Lime
            Catch
            End Try
        End If
    End Sub

    'Pause the player
    Private Sub PauseBtn_Click(sender As Object, e As EventArgs) Handles PauseBtn.Click
        'Stop the data from darwing but queue the plot for when you start the chart.
        If Isloaded = True Then
            Try
                ' Pausing stops the view from following the data by setting fixed X limits; data
                ' collection is not stopped here.
                SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                PauseBtn.Hide()
                PlayBtn.Show()
                GraphStatLbl.Text = "Paused"
                GraphStatLbl.BackColor = Color.Yellow

                MinTimeLbl.Text = "Start: " + Now.ToString("MM/dd/yy HH:mm:ss")

                ' Moves the left trackbar thumb to the start of the last 450 points. Example: 600
                ' points give 150; 300 points give 1 because the result would be zero or negative.
                Dim tb As Integer = Chart1.Series(0).Points.Count - 450

                If tb > 0 Then
                    DoubleTrackBar1.ValueLeft = tb
                Else
                    DoubleTrackBar1.ValueLeft = 1
                End If

                Dim lx As Date = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Minimum)
                Dim rx As Date = DateTime.FromOADate(Chart1.ChartAreas(0).AxisX.Maximum)
                ' Both ends move back one second, which turns the current view into fixed limits
                ' the scroll and trackbar handlers can then move.
                Chart1.ChartAreas(0).AxisX.Minimum = lx.AddSeconds(-1).ToOADate
                Chart1.ChartAreas(0).AxisX.Maximum = rx.AddSeconds(-1).ToOADate

            Catch
            End Try
        End If
    End Sub

    'Forward the chart 
    Private Sub ForwardButton_Click(sender As Object, e As EventArgs) Handles ForwardButton.Click
        If Isloaded = True Then
            Try
                SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Forward is allowed only while the right edge is at or before
                ' ControlMain.Chart3Accumulator.
                If Chart1.ChartAreas(0).AxisX.Maximum <= ControlMain.Chart3Accumulator Then
                    ' One step is 100 samples, converted to days because OLE dates count days.
                    ' Example: 250 ms × 100 = 25 s ≈ 0.000289 days, added to both ends so the
                    ' window width stays the same.
                    Dim stepDays As Double = TimeSpan.FromMilliseconds(Convert.ToDouble(SetupInfoTemp.FastSampleRateValue) * 100).TotalDays
                    Chart1.ChartAreas(0).AxisX.Minimum = Chart1.ChartAreas(0).AxisX.Minimum + stepDays
                    Chart1.ChartAreas(0).AxisX.Maximum = Chart1.ChartAreas(0).AxisX.Maximum + stepDays
                    ' After a scroll the Play button is shown, so pressing it returns to following
                    ' live data.
                    PauseBtn.Visible = False
                    PlayBtn.Visible = True
                End If
            Catch
            End Try
        End If
    End Sub

    'Rewind the chart 
    Private Sub RewindButton_Click(sender As Object, e As EventArgs) Handles RewindButton.Click
        If Isloaded = True Then
            Try
                SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                ' Rewind is allowed only while there are points and the left edge is still after
                ' the first point of series 0; otherwise the user is told the start is reached.
                If Chart1.Series(0).Points.Count > 0 AndAlso Chart1.ChartAreas(0).AxisX.Minimum > Chart1.Series(0).Points(0).XValue Then
                    Dim stepDays As Double = TimeSpan.FromMilliseconds(Convert.ToDouble(SetupInfoTemp.FastSampleRateValue) * 100).TotalDays
                    Chart1.ChartAreas(0).AxisX.Minimum = Chart1.ChartAreas(0).AxisX.Minimum - stepDays
                    Chart1.ChartAreas(0).AxisX.Maximum = Chart1.ChartAreas(0).AxisX.Maximum - stepDays
                    PauseBtn.Visible = False
                    PlayBtn.Visible = True
                Else
                    MessageBox.Show("Start of Chart Reached!")
                End If
            Catch
            End Try
        End If
    End Sub

    'Clear the chart
    Private Sub ClearTrendBtn_Click(sender As Object, e As EventArgs) Handles ClearTrendBtn.Click
        ' The setup lookup runs before the confirmation, so it happens even if the user then
        ' declines.
        SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        Dim DoIt As New MsgBoxResult     'This line opens the Message Box

        DoIt = MsgBox _
            ("Are you sure you want to clear the graph?  All data will be lost on the graph", MsgBoxStyle.YesNo, "Clear Trend")

        ' Only Yes continues; any other answer leaves the chart untouched.
        If DoIt = MsgBoxResult.Yes Then   'user chose Yes.

        Else      'user chose No.
            Exit Sub
        End If

        ' Resets the trackbar to its default 1 to 450 range before all four series are emptied.
        DoubleTrackBar1.Minimum = 0
        DoubleTrackBar1.ValueLeft = 1
        DoubleTrackBar1.Maximum = 450
        DoubleTrackBar1.ValueRight = 450

        Chart1.Series("PV").Points.Clear()
        Chart1.Series("CurrentSP").Points.Clear()
        Chart1.Series("TargetSP").Points.Clear()
        Chart1.Series("PercentPWR").Points.Clear()
    End Sub

    'This button zooms the y axis out 
    Private Sub ZoomOutBtn_Click(sender As Object, e As EventArgs) Handles ZoomOutBtn.Click
        Try
            SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' With no full range recorded (0 and 0) there is nothing to zoom back to, so the
            ' button does nothing.
            If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
            Else
                ' The Y axis ends up unzoomed, with its limits fixed to the full range recorded
                ' before the first zoom.
                Chart1.ChartAreas(0).AxisY.Maximum = MaxYAxisValue
                Chart1.ChartAreas(0).AxisY.Minimum = MinYAxisValue
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(MinYAxisValue, MaxYAxisValue)
                Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset()
                Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()

                ' When setup asks for autoscale, the limits go back to NaN and the recorded range
                ' is cleared to 0 and 0, so the next zoom records a fresh full range.
                If SetupInfoTemp.YFastaxisMaxL = "NaN" And SetupInfoTemp.YFastaxisMinL = "NaN" Then
                    Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                    Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                    Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                    Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
                    Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
                    MaxYAxisValue = 0 ' resets the values for the zoom function
                    MinYAxisValue = 0
                    LAutoScaleLbl.Text = "Left Auto Scale On"
                    LAutoScaleLbl.ForeColor = Color.Green
                End If
            End If
        Catch
        End Try
    End Sub

    'This button Puts an annotation on the graph 
    Private Sub AnnotateBtn_Click(sender As Object, e As EventArgs) Handles AnnotateBtn.Click

        ' Adds at most one callout: the loop exits after the first enabled series with more than
        ' 10 points.
        Dim oneAdded As Boolean = False
        For Each s As Series In Chart1.Series

            If s.Enabled = True And s.Points.Count > 10 Then

                'Add an annotation
                Dim Note As New DataVisualization.Charting.CalloutAnnotation()
                With Note

                    oneAdded = True

                    ' Set location
                    .AnchorX = 18
                    .AnchorY = 26

                    .Width = 15
                    .Height = 7.77
                    .Text = "Annotation" & Chr(13) & Chr(10) & ""

                    ' Set colors

                    .BackColor = Color.LightYellow


                    ' Set behavior
                    .AllowMoving = True
                    .AllowAnchorMoving = True
                    .AllowSelecting = True
                    .AllowTextEditing = True
                    .AllowResizing = True

                    ' Store text format in annotation

                    .IsMultiline = True


                    ' The saved annotation font is applied only if one exists. The colour is
                    ' stored as ARGB integer text and read back through Color.FromArgb.
                    If MainStartup.Menus.AnnoFont IsNot Nothing Then
                        Dim fc = New FontConverter
                        .Font = fc.ConvertFromString(MainStartup.Menus.AnnoFont)
                        .ForeColor = Color.FromArgb(MainStartup.Menus.AnnoColor)
                    End If
                    Chart1.Annotations.Add(Note)


                End With


                Exit For

            End If

        Next

        ' Shown when no enabled series had more than 10 points, including when every series is
        ' disabled.
        If oneAdded = False Then
            MessageBox.Show("There are not enough data points (must be greater than 10) to post an annotation or there are no plots enabled")
        End If

    End Sub

    'This button changes the font name and color of the annotation
    Private Sub AnnFontBtn_Click(sender As Object, e As EventArgs) Handles AnnFontBtn.Click
        ' This local name hides the form's FileName field inside this handler.
        Dim FileName As String = "SettingsF4TM.XML"

        'default the use to select color as a font attribute
        FontDialog1.ShowColor = True
        Dim fc = New FontConverter   'create a convert to change from fontbox to font and vice
        'versa


        'get the font for the annotation font 
        If MainStartup.Menus.AnnoFont <> Nothing Then
            ' The dialog opens with the saved font and colour when a font was saved before.
            FontDialog1.Font = fc.ConvertFromString(MainStartup.Menus.AnnoFont)
            FontDialog1.Color = Color.FromArgb(MainStartup.Menus.AnnoColor)
        End If

        ' This line opens the dialog and also makes sure the user actually clicked
        ' the OK button. If so, it sets your label properties based on what the user 
        ' selected.
        If FontDialog1.ShowDialog() <> DialogResult.Cancel Then

            ' The choice is written to MainStartup.Menus whether or not annotations are on
            ' the chart, and the file is saved below.
            MainStartup.Menus.AnnoFont = fc.ConvertToString(FontDialog1.Font)
            MainStartup.Menus.AnnoColor = FontDialog1.Color.ToArgb().ToString
            ' The new font and colour are applied to every annotation already on the chart.
            For Each note As Annotation In Chart1.Annotations

                note.Font = FontDialog1.Font
                note.ForeColor = FontDialog1.Color

            Next

            FontDialog1.Dispose()
        Else

            FontDialog1.Dispose()
            Exit Sub
        End If

        Dim Path As String
        ' Settings are kept under the common application data folder in ProcessView\Settings,
        ' shared by all users of the machine.
        Path = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

        ' Append the name of the file to save to.
        Dim pathname As String
        pathname = System.IO.Path.Combine(Path, FileName)


        ' Verify Folder Exists else create a folder
        If Not System.IO.Directory.Exists(Path) Then
            ' Create the directory it does not exist.
            System.IO.Directory.CreateDirectory(Path)
        End If

        'save information to a XML page
        If XmlFileHelper.SaveXML(pathname, MainStartup.Menus, GetType(MenuMgr)) Then
            MessageBox.Show("Annotate Font Settings Updated!")
        End If
    End Sub

    'Before the first zoom (a Y cursor selection or the wheel), keep the full Y range for ZoomOutBtn
    Private Sub Chart1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Records the current view only while nothing is recorded, so later clicks inside a zoomed
        ' view keep the original full range.
        If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
            MaxYAxisValue = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
            MinYAxisValue = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
        End If
    End Sub

    'After a selection zoom the left axis no longer scales itself
    Private Sub Chart1_MouseUp(sender As Object, e As MouseEventArgs)
        ' Any zoomed Y view means fixed limits, so the label switches to off; un-zooming is
        ' reported by ZoomOutBtn_Click.
        If Chart1.ChartAreas(0).AxisY.ScaleView.IsZoomed Then
            LAutoScaleLbl.Text = "Left Auto Scale Off"
            LAutoScaleLbl.ForeColor = Color.Black
        End If
    End Sub

    'The wheel zooms the Y axis in (up) or out (down) by a quarter of the view, centred on the mouse
    Private Sub Chart1_MouseWheel(sender As Object, e As MouseEventArgs)
        Try
            ' Example: view 0 to 100 with the mouse at 40 gives range 100 and step 25. Zooming in
            ' gives 15 to 65 (half the range); zooming out gives -35 to 115.
            Dim currentMin As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum
            Dim currentMax As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
            Dim currentRange As Double = currentMax - currentMin
            Dim mouseYValue As Double = Chart1.ChartAreas(0).AxisY.PixelPositionToValue(e.Location.Y)
            Dim zoomAmount As Double = currentRange * 0.25
            ' MaxReached is set on the first wheel event; the full range is taken only then, and
            ' only if MouseDown has not already recorded one.
            If MaxReached = 0 Then
                MaxReached = 1
                If MaxYAxisValue = 0 And MinYAxisValue = 0 Then
                    MaxYAxisValue = currentMax
                    MinYAxisValue = currentMin
                End If
            End If
            If e.Delta > 0 Then
                ' A zoom-in halves the range, so it is refused once the current range is 1 or
                ' less. Example: range 1 would become 0.5.
                If currentRange - 2 * zoomAmount <= 0.5 Then 'same limit as Chart1_MouseCaptureChanged
                    MessageBox.Show("Maximum Zoom Reached")
                    Exit Sub
                End If
                OldMaxy = mouseYValue + (currentRange / 2) - zoomAmount
                OldMiny = mouseYValue - (currentRange / 2) + zoomAmount
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True
                Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(OldMiny, OldMaxy)
                LAutoScaleLbl.Text = "Left Auto Scale Off"
                LAutoScaleLbl.ForeColor = Color.Black
            ElseIf e.Delta < 0 Then
                Dim newMin As Double = mouseYValue - (currentRange / 2) - zoomAmount
                Dim newMax As Double = mouseYValue + (currentRange / 2) + zoomAmount
                ' If the wider view would reach past the recorded full range on either side, the
                ' handler goes back to the full view through ZoomOutBtn_Click instead. In the
                ' example above, -35 to 115 passes 0 to 100.
                If newMin <= MinYAxisValue Or newMax >= MaxYAxisValue Then
                    ZoomOutBtn_Click(ZoomOutBtn, EventArgs.Empty) 'back to the full view
                Else
                    Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(newMin, newMax)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Please position cursor on graph to zoom in or out. Error: " & ex.Message)
        End Try
    End Sub

    'Procedure which determines maximum zoom value 
    Private Sub Chart1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles Chart1.MouseCaptureChanged
        ' Runs when the mouse capture ends, such as after a drag selection, and warns once the
        ' visible Y span is 0.5 or less.
        Dim max As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMaximum
        Dim min As Double = Chart1.ChartAreas(0).AxisY.ScaleView.ViewMinimum

        If (max - min <= 0.5) Then 'controls maximum zoom 
            MessageBox.Show("Maximum Zoom Reached")
        End If
    End Sub

    Private Sub TrendMode_Click(sender As Object, e As EventArgs) Handles TrendMode.Click
        Try
            ' Switching mode discards the plotted points, so the user must confirm; a No answer
            ' changes nothing.
            If MessageBox.Show("Are you sure you want to switch the graphing mode?  All current displayed trend data points will be lost", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                'Fast chart class accessible variable set here and used in the Main timer class
                GraphStopFlag = True

                SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                ControlMain.FastTimer.Enabled = True

                ' The trackbar and all four series are reset the same way as in
                ' ClearTrendBtn_Click, and the X scrollbar is turned off.
                DoubleTrackBar1.Minimum = 0
                DoubleTrackBar1.ValueLeft = 1
                DoubleTrackBar1.Maximum = 450
                DoubleTrackBar1.ValueRight = 450

                Chart1.Series("PV").Points.Clear()
                Chart1.Series("CurrentSP").Points.Clear()
                Chart1.Series("TargetSP").Points.Clear()
                Chart1.Series("PercentPWR").Points.Clear()
                Chart1.ChartAreas(0).AxisX.ScrollBar.Enabled = False

                'GraphMode=0 means in continuous mode
                '         =1 means in batch mode
                If TrendMode.Text = "Trend In" & Chr(13) & Chr(10) & "Continuous" & Chr(13) & Chr(10) & "Mode" Then

                    TrendMode.Text = "Trend In" & Chr(13) & Chr(10) & "Batch" & Chr(13) & Chr(10) & "Mode"
                    StopTimeValue.Visible = False
                    TrendStopLbl.Visible = False
                    TrendControlGrpBx.Show()
                    PauseBtn.Show()
                    PauseBtn.Visible = True
                    ClearTrendBtn.Show()
                    PlayBtn.Hide()
                    GraphStatLbl.Text = "Trending"
                    GraphStatLbl.BackColor = Color.Lime
                    ' Batch mode uses automatic X limits, so the axis stretches to fit every point
                    ' received.
                    GraphMode = 1
                    Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                    Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
                    Chart1.ChartAreas(0).AxisX.Minimum = Double.NaN
                Else

                    TrendMode.Text = "Trend In" & Chr(13) & Chr(10) & "Continuous" & Chr(13) & Chr(10) & "Mode"
                    GraphMode = 0
                    DoubleTrackBar1.Visible = True
                    MinTimeLbl.Visible = True
                    MaxTimeLbl.Visible = True

                    Dim baseTime As DateTime = DateTime.Now

                    MinTimeLbl.Text = "Start: " + baseTime.ToString("MM/dd/yy HH:mm:ss")

                    ' Continuous mode uses a fixed window of 450 samples from now. Example: 750 ms
                    ' × 450 = 337,500 ms, about 5.6 minutes.
                    Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                    Chart1.ChartAreas(0).AxisX.Minimum = DateTime.Now.ToOADate
                    Dim NumberOfMilisecondFor450Points As Double = Convert.ToDouble(SetupInfoTemp.FastSampleRateValue) * 450
                    Chart1.ChartAreas(0).AxisX.Maximum = baseTime.AddMilliseconds(NumberOfMilisecondFor450Points).ToOADate

                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    'maintain the labels location above each graph 
    Private Sub Chart1_PostPaint(sender As Object, e As DataVisualization.Charting.ChartPaintEventArgs) Handles Chart1.PostPaint
        Dim CntlArea As ChartArea
        Dim categoryAxisMaximumPixels As Double
        Dim categoryAxisMinimumPixels As Double
        Dim valueAxisMaximumPixels As Double
        Dim valueAxisMinimumPixels As Double

        Try

            CntlArea = Chart1.ChartAreas(0)
            ' Pixel positions of the plot edges. The Y maximum maps to the top of the plot, which
            ' is the reference height for the hover labels.
            categoryAxisMaximumPixels = CntlArea.AxisX.ValueToPixelPosition(CntlArea.AxisX.Maximum)
            categoryAxisMinimumPixels = CntlArea.AxisX.ValueToPixelPosition(CntlArea.AxisX.Minimum)
            valueAxisMaximumPixels = CntlArea.AxisY.ValueToPixelPosition(CntlArea.AxisY.Maximum)
            valueAxisMinimumPixels = CntlArea.AxisY.ValueToPixelPosition(CntlArea.AxisY.Minimum)

            Dim newXPos As Double
            Dim newYPos As Double

            ' Example: chart Left 10, Width 900 and label width 120 give 340 for the Y-value
            ' label. The time label goes 25 px to its right, at 485.
            newXPos = Chart1.Left + ((Chart1.Width / 2) - MouseValueY.Width)  'determine the location of the labels
            newYPos = Chart1.Left

            Dim leftt As Integer = Chart1.Location.X

            'Move these label to new location only if e auto zoom is on (other wise the labels
            'will trail off the chart
            If CntlArea.AxisY.ScaleView.IsZoomed = False Then
                ' Skipped when any edge maps to NaN, which happens when the axis limits are not
                ' numbers.
                If Not Double.IsNaN(valueAxisMaximumPixels) And Not Double.IsNaN(categoryAxisMaximumPixels) And Not Double.IsNaN(categoryAxisMinimumPixels) Then


                    ' Both hover labels sit 40 px below the top of the plot.
                    Dim newLocation1 As New Point(newXPos, valueAxisMaximumPixels + 40)
                    Dim newLocation2 As New Point(newXPos + MouseValueY.Width + 25, valueAxisMaximumPixels + 40)

                    Dim newLocation3 As New Point(categoryAxisMinimumPixels - 10 + leftt, valueAxisMaximumPixels - 20)
                    Dim newLocation4 As New Point(categoryAxisMinimumPixels - 116 + leftt, valueAxisMaximumPixels + 20)

                    'Move the Chart Y Label
                    MouseValueY.Location = newLocation1

                    'Move the Chart X
                    MouseValueX.Location = newLocation2
                End If
            End If
        Catch
        End Try
    End Sub

    'enable plotting for the fast charts
    Private Sub TrendEnableCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles TrendEnableCkBx.CheckedChanged
        SelectForm.Used(ControlNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The checkbox state is copied into both the public flag and the setup record.
        If TrendEnableCkBx.Checked Then
            TrendEnableFlag = True
            SetupInfoTemp.FastTrendEnableFlag = True

        Else
            TrendEnableFlag = False
            SetupInfoTemp.FastTrendEnableFlag = False

        End If
    End Sub

    Private Sub PrintGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintGraphToolStripMenuItem.Click
        ' The caption carries both the action and the controller number, and is the only thing
        ' that differs from the PDF menu item.
        IBatchInfo1.Text = "Fast Print " + ControlNumber.ToString
        IBatchInfo1.Show()
    End Sub

    Private Sub SaveGraphAsPDFFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveGraphAsPDFFileToolStripMenuItem.Click
        ' Same dialog as printing, told apart only by the "Fast Batch" caption.
        IBatchInfo1.Text = "Fast Batch " + ControlNumber.ToString
        IBatchInfo1.Show()
    End Sub

    Private Sub DoubleTrackBar1_LeftValueChanged(sender As Object, e As EventArgs) Handles DoubleTrackBar1.LeftValueChanged

        Try
            If Isloaded = True Then
                ' Runs only after load, and either while Paused or at a completed profile end with
                ' the trackbar visible; otherwise the left label is hidden.
                If GraphStatLbl.Text = "Paused" Or GraphStatLbl.Text = "Profile End" And ProfileStatusValue1.Text = "Completed" And DoubleTrackBar1.Visible = True Then


                    Dim seriesindex As Integer = 0               ' set an index to the chart series 0
                    Dim TrackMax As Integer = DoubleTrackBar1.Maximum - 1   'set the maximum index of track bar
                    Dim tbPos As Integer = DoubleTrackBar1.ValueLeft     'set the current value of the trackBar
                    ' The thumb position is scaled to pixels by integer division. Example: Maximum
                    ' 450 gives TrackMax 449, so ValueLeft 225 gives 225 × 864 \ 449 = 432.
                    Dim x As Integer = tbPos * 864 \ TrackMax                ' convert the data into pixels

                    Dim DP As DataVisualization.Charting.DataPoint

                    ' The thumb value is used directly as the point index in series 0, so
                    ' ValueLeft 1 selects the second point.
                    DP = Chart1.Series(seriesindex).Points(DoubleTrackBar1.ValueLeft)


                    'if the point does not exists then do not 
                    If Chart1.Series(seriesindex).Points.Count > 15 Then
                        LeftValueLbl.Text = DateTime.FromOADate(DP.XValue).ToString("HH:mm:ss") 'convert the date to a string
                        LeftValueLbl.Left = x + DoubleTrackBar1.Left - 26

                        ' The right label is hidden whenever the two labels overlap, so the time
                        ' texts never draw over each other.
                        If LeftValueLbl.Bounds.IntersectsWith(RightValueLbl.Bounds) Then
                            RightValueLbl.Visible = False
                        Else
                            RightValueLbl.Visible = True
                        End If
                    End If
                    ' The chosen point's time becomes the left edge of the view.
                    Chart1.ChartAreas(0).AxisX.Minimum = DP.XValue
                    LeftValueLbl.Visible = True
                Else
                    LeftValueLbl.Visible = False

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DoubleTrackBar1_RightValueChanged(sender As Object, e As EventArgs) Handles DoubleTrackBar1.RightValueChanged
        Try
            If Isloaded = True Then
                ' Same conditions as the left thumb; the right label is shown whenever they hold.
                If GraphStatLbl.Text = "Paused" Or GraphStatLbl.Text = "Profile End" And ProfileStatusValue1.Text = "Completed" And DoubleTrackBar1.Visible = True Then

                    Dim seriesindex As Integer = 0               ' set an index to the chart series 0
                    Dim TrackMax As Integer = DoubleTrackBar1.Maximum - 1   'set the maximum index of track bar
                    Dim tbPos As Integer = DoubleTrackBar1.ValueRight     'set the current value of the trackBar
                    Dim x As Integer = tbPos * 864 \ TrackMax                ' convert the data into pixels
                    Dim DP As DataVisualization.Charting.DataPoint
                    If Chart1.Series(seriesindex).Points.Count > 15 Then


                        ' ValueRight minus one is used as the point index. Example: ValueRight 450
                        ' selects Points(449), the 450th point, which keeps the default range of
                        ' 450 inside 450 points.
                        DP = Chart1.Series(seriesindex).Points(DoubleTrackBar1.ValueRight - 1)

                        RightValueLbl.Text = DateTime.FromOADate(DP.XValue).ToString("HH:mm:ss") 'convert the date to a string

                        ' Example: ValueRight 450 with TrackMax 449 gives x = 450 × 864 \ 449 =
                        ' 865, and the label is drawn 45 px left of that.
                        RightValueLbl.Left = x + DoubleTrackBar1.Left - 45
                    End If

                    ' The chosen point's time becomes the right edge of the view.
                    Chart1.ChartAreas(0).AxisX.Maximum = DP.XValue
                    RightValueLbl.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
