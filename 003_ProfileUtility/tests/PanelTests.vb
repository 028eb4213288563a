Imports System.Reflection

''' <summary>
''' The oven panel (Main1): trend samples, software zone alarms, batch checks, the visible
''' duration and the station windows its menu opens.
''' </summary>
Public Class PanelTests

    ''' <summary>Runs one of the panel's own private routines.</summary>
    Private Shared Function Run(Panel As Main1, Method As String, ParamArray Args() As Object) As Object
        ' Looks the routine up by name on Main1, including non-public instance members, and
        ' invokes it on the given panel; a misspelled name makes GetMethod return Nothing so the
        ' Invoke call fails, and two overloads with the same name would make the lookup ambiguous.
        Return GetType(Main1).GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Panel, Args)
    End Function

    <Fact>
    Public Sub PolledValueLandsInTheTrendSeries()
        Dim Panel As New Main1
        ' Readings arrive as text with the sample number as x, so two calls on one series should
        ' leave two points, the second at x = 2 with y parsed from "73" as 73.0.
        Panel.AddDataPointToChart("Zone 1", 1, "72.5")
        Panel.AddDataPointToChart("Zone 1", 2, "73")
        Dim Points = Panel.Chart1.Series("Zone 1").Points
        Assert.Equal(2, Points.Count)
        Assert.Equal(2.0, Points(1).XValue)
        Assert.Equal(73.0, Points(1).YValues(0))
    End Sub

    <Fact>
    Public Sub PlaceholderReadingsAndAPausedTrendAddNoPoint()
        Dim Panel As New Main1
        ' The placeholder "----" must not be plotted, and once IsChartPaused is set even a numeric
        ' reading is dropped, so the series stays empty.
        Panel.AddDataPointToChart("Zone 1", 1, "----")
        Panel.IsChartPaused = True
        Panel.AddDataPointToChart("Zone 1", 2, "80")
        Assert.Equal(0, Panel.Chart1.Series("Zone 1").Points.Count)
    End Sub

    <Fact>
    Public Sub UndrawableValuesAreReplacedAndCounted()
        Dim Panel As New Main1
        ' InvalidChartValueCount is shared across panels, so the test records it first and expects
        ' exactly two more: NaN and 2000000 are replaced with 0 and counted, while -40.5 passes
        ' through unchanged and is not counted.
        Dim Before As Integer = Main1.InvalidChartValueCount
        Assert.Equal(0.0, Panel.ValidateChartValue(Double.NaN, "Zone 1", 0))
        Assert.Equal(0.0, Panel.ValidateChartValue(2000000.0, "Zone 1", 0))
        Assert.Equal(-40.5, Panel.ValidateChartValue(-40.5, "Zone 1", 0))
        Assert.Equal(Before + 2, Main1.InvalidChartValueCount)
    End Sub

    Private Shared Function AlarmPanel(PV As String) As Main1
        ' Builds a panel with zone 1 high and low alarms both enabled, limits 100 to 200 given as
        ' text, audible alarm off, and the process value also supplied as text.
        Dim Panel As New Main1
        Panel.SetupInfoTemp = New SetupInfo
        Panel.SetupInfoTemp.AlarmHighCkBx1 = True
        Panel.SetupInfoTemp.AlarmLowCkBx1 = True
        Panel.SetupInfoTemp.AlarmHigh1 = "200"
        Panel.SetupInfoTemp.AlarmLow1 = "100"
        Panel.SetupInfoTemp.AudibleCkBx1 = False
        Panel.SetupInfoTemp.ZoneName1 = "Oven"
        Panel.ZonePV1 = PV
        Return Panel
    End Function

    <Fact>
    Public Sub ZoneAlarmTripsOnlyAboveItsHighLimit()
        Dim Panel As Main1 = AlarmPanel("200")
        ' At exactly 200 the high flag stays clear, so the high test is strictly greater than the
        ' limit.
        Run(Panel, "CheckZoneAlarm1")
        Assert.False(Panel.HighAlarmClearFlg1)

        ' 200.1 is 0.1 over the limit, which sets both the high alarm flag and the flag asking for
        ' it to be logged.
        Panel.ZonePV1 = "200.1"
        Run(Panel, "CheckZoneAlarm1")
        Assert.True(Panel.HighAlarmClearFlg1)
        Assert.True(Panel.LogHighAlarmFlg1)

        ' Back inside the band at 150 the high flag clears again, so each call re-evaluates the
        ' alarm rather than latching it.
        Panel.ZonePV1 = "150"
        Run(Panel, "CheckZoneAlarm1")
        Assert.False(Panel.HighAlarmClearFlg1)
    End Sub

    <Fact>
    Public Sub ZoneAlarmTripsBelowItsLowLimitAndClearsWhenBack()
        Dim Panel As Main1 = AlarmPanel("99.9")
        ' 99.9 is below the 100 low limit, so only the low flags are set and the high flag stays
        ' clear.
        Run(Panel, "CheckZoneAlarm1")
        Assert.True(Panel.LowAlarmClearFlg1)
        Assert.True(Panel.LogLowAlarmFlg1)
        Assert.False(Panel.HighAlarmClearFlg1)

        ' Exactly 100 counts as back in range and clears both low flags, so the low test is
        ' strictly less than the limit.
        Panel.ZonePV1 = "100"
        Run(Panel, "CheckZoneAlarm1")
        Assert.False(Panel.LowAlarmClearFlg1)
        Assert.False(Panel.LogLowAlarmFlg1)
    End Sub

    <Fact>
    Public Sub RunRefusedWhileARequiredBatchFieldIsBlank()
        Dim Panel As New Main1
        Panel.SetupInfoTemp = New SetupInfo
        ' Field definitions reach CheckBatch as DataTable XML with schema in BatchInputTable;
        ' "Operator" is enabled and required, "Lot" enabled but optional.
        Dim Fields As New DataTable("BatchData")
        Fields.Columns.Add("Batch Data") : Fields.Columns.Add("Enable 0", GetType(Boolean)) : Fields.Columns.Add("Required 0", GetType(Boolean))
        Fields.Rows.Add("Operator", True, True)
        Fields.Rows.Add("Lot", True, False)
        Dim Writer As New IO.StringWriter
        Fields.WriteXml(Writer, XmlWriteMode.WriteSchema)
        Panel.SetupInfoTemp.BatchInputTable = Writer.ToString()

        ' Entered values go to BatchTable in the same XML form, one row per field; with the
        ' required field blank, CheckBatch returns True, meaning the run is refused.
        Dim Entered As New DataTable("Batch")
        Entered.Columns.Add("Field") : Entered.Columns.Add("Value")
        Entered.Rows.Add("Operator", "")
        Entered.Rows.Add("Lot", "")
        Writer = New IO.StringWriter
        Entered.WriteXml(Writer, XmlWriteMode.WriteSchema)
        Panel.SetupInfoTemp.BatchTable = Writer.ToString()
        Assert.True(CBool(Run(Panel, "CheckBatch")))

        ' The panel reads the serialized string, not the DataTable, so the table is written out
        ' again; with only the required field filled and "Lot" still blank, CheckBatch returns
        ' False.
        Entered.Rows(0)(1) = "J. Smith"
        Writer = New IO.StringWriter
        Entered.WriteXml(Writer, XmlWriteMode.WriteSchema)
        Panel.SetupInfoTemp.BatchTable = Writer.ToString()
        Assert.False(CBool(Run(Panel, "CheckBatch")))
    End Sub

    <Fact>
    Public Sub DurationShowsTheTimeTheVisibleSamplesCover()
        Dim Panel As New Main1
        ' With no sample times recorded the label reads "No Data" rather than a zero span.
        Run(Panel, "UpdateDurationDisplay")
        Assert.Equal("Viewable Area Duration (Time): No Data", Panel.DurationLabel.Text)

        Dim Start As New DateTime(2024, 5, 1, 8, 0, 0)
        ' Three samples 45 s apart give 00:01:30, the 90 s from first to last, not 135 s for three
        ' spacings.
        Panel.DataPointTimes.AddRange({Start, Start.AddSeconds(45), Start.AddSeconds(90)})
        Run(Panel, "UpdateDurationDisplay")
        Assert.Equal("Viewable Area Duration (Time): 00:01:30", Panel.DurationLabel.Text)
    End Sub

    <Fact>
    Public Sub AxisLabelShowsTheTimeOfTheSampleAtItsPosition()
        Dim Panel As New Main1
        Dim Start As New DateTime(2024, 5, 1, 8, 0, 0)
        ' WriteGraphPoints counts samples from 1: the sample at x = 1 is the first time taken.
        Panel.DataPointTimes.AddRange({Start, Start.AddSeconds(1), Start.AddSeconds(2)})
        ' With the axis from 0 to 2 and ticks every 1, UpdateXAxisLabels builds custom labels; the
        ' one spanning x = 1 must read 08:00:00, the first recorded time, confirming the one-based
        ' offset into DataPointTimes.
        With Panel.Chart1.ChartAreas(0).AxisX
            .Minimum = 0 : .Maximum = 2 : .MajorTickMark.Interval = 1
            Run(Panel, "UpdateXAxisLabels")
            Assert.Equal("08:00:00", .CustomLabels.First(Function(L) L.FromPosition < 1 AndAlso L.ToPosition > 1).Text)
        End With
    End Sub

    <Fact>
    Public Sub BatchModeAllowsForwardAndRewind()
        Dim Panel As New Main1
        ' Mode 1 enables Forward; switching back to 0 sets GraphMode to 0 and leaves Rewind
        ' disabled.
        Panel.SwitchGraphMode(1)
        Assert.Equal(1, Panel.GraphMode)
        Assert.True(Panel.ForwardButton.Enabled)
        Panel.SwitchGraphMode(0)
        Assert.Equal(0, Panel.GraphMode)
        Assert.False(Panel.RewindButton.Enabled)
    End Sub

    <Fact>
    Public Sub AxisStepSplitsTheRangeIntoNiceDivisions()
        Dim Panel As New Main1
        Dim Axis = Panel.Chart1.ChartAreas(0).AxisY
        ' A 0 to 100 range with argument 1 gives a step of 10; at 0.05 the step is 0.01 with
        ' argument 2 and 0.1 with argument 1, and fractional steps are compared to 6 decimal
        ' places.
        Axis.Minimum = 0 : Axis.Maximum = 100
        Assert.Equal(10.0, Panel.CalculateSmartInterval(Axis, 1))
        Axis.Maximum = 0.05
        Assert.Equal(0.01, Panel.CalculateSmartInterval(Axis, 2), 6)
        Assert.Equal(0.1, Panel.CalculateSmartInterval(Axis, 1), 6)
    End Sub

    <Fact>
    Public Sub TwoStationsOnOneAddressBothFinishLoading()
        ' Two controllers behind one address (one link, two network addresses): the second panel's
        ' start-up must not stop at the monitoring list, or its Static Setpoint window stays empty.
        For Each Name As String In {"Oven A", "Oven B"}
            Dim Panel As New Main1
            Panel.SetupInfoTemp = New SetupInfo With {.IPAddress = "127.0.0.9", .F4tName = Name}
            Run(Panel, "SaveIPAddressForMonitoring")
        Next
        Assert.Equal("Oven B", MainStartup.SavedIPs("127.0.0.9"))
    End Sub

    <Fact>
    Public Sub GraphSetupOpenedFromTheMenuShowsTheSavedPens()
        ' The shared SetupInfo9 is set before Show so the default-instance window loads from it:
        ' pen 1 on and pen 2 off must show as checked and unchecked and enable Zone 1 on
        ' ControlMain9.
        MainStartup.SetupInfo9 = New SetupInfo With {.F4tNumber = 9, .F4ChannelNumber = 0, .PenCkBx1 = True, .PenCkBx2 = False}
        Dim Window As SetupGraph = Global.Profile.Utility.My.MyProject.Forms.ISetupGraph9
        Window.Text = "Setup Graph 9"
        Window.Show()
        Try
            Assert.True(Window.PenChkBx1.Checked)
            Assert.False(Window.PenChkBx2.Checked)
            Assert.True(MainStartup.ControlMain9.Chart1.Series("Zone 1").Enabled)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the default form instance
            ' open for later tests.
            Window.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GraphSetupTurnsOnASavedF4ZoneThreePen()
        Dim Panel As New Main1
        ' Zone 3 starts disabled so only SetPen.Values can enable it: channel 1, all three zone
        ' buttons "YES" and pen 3 checked must turn it on.
        Panel.Chart1.Series("Zone 3").Enabled = False
        SetupGraph.IsLoaded = False ' as the window's Load has it
        SetPen.Values(New SetupInfo With {.F4ChannelNumber = 1, .ZoneButton1 = "YES", .ZoneButton2 = "YES", .ZoneButton3 = "YES", .PenCkBx3 = True}, Panel, New SetupGraph)
        Assert.True(Panel.Chart1.Series("Zone 3").Enabled)
    End Sub

    <Fact>
    Public Sub PolledValuesReachTheStationsWebRow()
        ' The row index added to the startup form's shared web grid goes into F4TRowNumber, which
        ' is where UpdateDisplays must write.
        Dim Grid As DataGridView = Global.Profile.Utility.My.MyProject.Forms.MainStartup.WebGridView2
        Dim Row As Integer = Grid.Rows.Add("Oven 3", "", "", "", "", "", "", "")
        ' A panel not loaded yet (its tab never opened), polling an F4T.
        Dim Panel As New Main1
        Dim Setup As New SetupInfo With {.F4TRowNumber = Row, .F4ChannelNumber = 0, .Unit1 = "C", .Unit2 = "C"}
        Panel.Zone1Lbl.Text = "Zone 1"
        Panel.SPLbl2.Text = "Setpoint 2"
        Dim Port As New AxMBAXPLib.AxMbaxp()
        Port.Float(1, 0) = 72.5F
        Port.Float(26, 0) = 150.0F
        Dim Finished As Integer = 0
        ' The value at handle 1 must reach PV1 and the one at handle 26 must reach SP2, each as
        ' label text, "=", the value with one decimal, then the unit, so 150 shows as "150.0 C".
        For Each Handle As Integer In {1, 26}
            UpdateGUI.UpdateDisplays(Port, Handle, Setup, Panel, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Finished)
        Next
        Assert.Equal("Zone 1=72.5 C", Grid.Rows(Row).Cells("PV1").Value)
        Assert.Equal("Setpoint 2=150.0 C", Grid.Rows(Row).Cells("SP2").Value)
    End Sub

    <Fact>
    Public Sub NotedAlarmGivesTheAlarmTextOfItsStation()
        Dim Cell As Cell1 = Global.Profile.Utility.My.MyProject.Forms.Cell1
        ' Text Alarm ON (the window is not shown: its load would open the first serial port).
        If Cell.AlarmButton.Text <> "Text Alarm ON" Then GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cell.AlarmButton, {EventArgs.Empty})
        Dim Grid As DataGridView = Global.Profile.Utility.My.MyProject.Forms.MainStartup.DataGridView1
        ' Row 1 must exist to hold station 2's name, so the grid is padded to at least three rows.
        Do While Grid.Rows.Count < 3
            Grid.Rows.Add()
        Loop
        Grid.Rows(1).Cells("F4tName").Value = "Oven 2"
        MainStartup.SetupInfo2.F4TRowNumber = 1
        Dim Panel As Main1 = MainStartup.ControlMain2
        Panel.Name = "ControlMain2"
        ' SMSFlag is a shared global, reset before and after, so a leftover value cannot hide
        ' whether the label change raised it.
        GlobalVariables.SMSFlag = 0
        Try
            ' Setting the label text is the trigger: SMSFlag must become 1 and AlarmNumber 2, the
            ' station of ControlMain2.
            Panel.AlarmStatus1.Text = "Alarm "
            Assert.Equal(1, GlobalVariables.SMSFlag)
            Assert.Equal(2, MainStartup.AlarmNumber)
            ' The timer tick composes MyMessage from the alarm label text and the station name in
            ' grid row 1.
            GetType(Cell1).GetMethod("Timer1_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cell, {Nothing, EventArgs.Empty})
            Assert.Contains("ALM1:Alarm ", Cell1.MyMessage)
            Assert.EndsWith("On Oven 2", Cell1.MyMessage)
        Finally
            GlobalVariables.SMSFlag = 0
            Cell.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StatusTextAskedForStation2GivesStation2sPartTemperature()
        Dim Cell As Cell1 = Global.Profile.Utility.My.MyProject.Forms.Cell1
        GlobalVariables.SMSFlag = 0
        ' Different part temperatures on stations 1 and 2 show which panel was read: only 55.5
        ' proves station 2 was used.
        MainStartup.ControlMain1.ZoneValue3.Text = "11.1"
        MainStartup.ControlMain2.ZoneValue3.Text = "55.5" : MainStartup.ControlMain2.Units0 = "15"
        Try
            ' The input is an SMS read response, a +CMGR header line then the body "S2";
            ' ReceivedText parses it and the timer tick builds the reply in MyMessage.
            GetType(Cell1).GetMethod("ReceivedText", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cell, {"+CMGR: ""REC UNREAD"",""+15551234567"",,""26/12/17,03:00:00+00""" & vbCrLf & "S2" & vbCrLf})
            GetType(Cell1).GetMethod("Timer1_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cell, {Nothing, EventArgs.Empty})
            Assert.Contains("Part Temp=55.5", Cell1.MyMessage)
        Finally
            GlobalVariables.SMSFlag = 0
            Cell.Close()
        End Try
    End Sub

    ''' <summary>A trend started with a left axis limit that is no number says so instead of stopping in silence.</summary>
    <Fact>
    Public Sub TrendWithANonNumericAxisLimitSaysWhy()
        ' Answering captures the message texts shown while the trend starts; "low" as the left
        ' axis minimum cannot be converted to a number.
        Dim Texts = MainMenuTests.Answering(Sub() StartGraph.Trending(New SetupInfo With {.YaxisMinL = "low", .YaxisMaxL = "100"}, New Main1, New SetupGraph, MainStartup.Menus, Nothing))
        Assert.Contains(Assert.ThrowsAny(Of FormatException)(Sub() Convert.ToDouble("low")).Message, Texts)
    End Sub
End Class
