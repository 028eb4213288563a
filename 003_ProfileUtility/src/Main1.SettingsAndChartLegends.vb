' Loads per-controller report settings from XML, files the shared temporary settings objects into
' one of fifty numbered slots, and prepares the chart legends and setup graph for the current
' controller. Every method reads SetupInfoTemp.F4tNumber (and, for the legends, the channel number
' and names), so SetupInfoTemp must describe the intended controller before any of them runs.
' Storing uses two levels of Select Case: a top method picks a range helper, and the helper picks
' the exact field. A number with no matching case at either level changes nothing, so earlier
' values remain in place.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the settings folder under the machine-wide application data folder and a file name
    ''' from the controller number, e.g. F4tNumber 7 gives "ReportSettings7.XML". The existence
    ''' check uses the full path, but Readfile is given only the file name together with the current
    ''' ReportSettingsTemp.
    ''' </summary>
    Private Sub LoadReportSettings()
        Dim MyFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim MyReportSettingsFile As String = String.Format("ReportSettings{0}.XML", SetupInfoTemp.F4tNumber)
        ' When the file is absent, neither ReportSettingsTemp nor any numbered ReportSettings
        ' field is changed, so whatever was already held stays in use.
        If File.Exists(Path.Combine(MyFolder, MyReportSettingsFile)) Then
            ' ReportSettingsTemp has to be replaced before the store call, because
            ' StoreReportSettingsInMemory files whatever ReportSettingsTemp holds at that moment.
            ReportSettingsTemp = GetReport.Readfile(ReportSettingsTemp, MyReportSettingsFile)
            StoreReportSettingsInMemory()
        End If
    End Sub
    ''' <summary>Store the Data Logging Settings info to RAM</summary>
    Private Sub StoreDataLogSettingsInMemory()
        ' Numbers 1 to 5 are assigned here directly and larger numbers go to range helpers. A
        ' value of 0, a negative value or one above 50 matches no case, and DataLogSettingsTemp is
        ' not stored anywhere.
        Select Case SetupInfoTemp.F4tNumber
            Case 1
                DataLogSettings1 = DataLogSettingsTemp
            Case 2
                DataLogSettings2 = DataLogSettingsTemp
            Case 3
                DataLogSettings3 = DataLogSettingsTemp
            Case 4
                DataLogSettings4 = DataLogSettingsTemp
            Case 5
                DataLogSettings5 = DataLogSettingsTemp
            ' Ranges are inclusive at both ends. For example, 27 skips the ranges above and below
            ' it, reaches StoreDataLogSettings21To30, and there matches Case 27 to set
            ' DataLogSettings27.
            Case 6 To 10
                StoreDataLogSettings6To10()
            Case 11 To 20
                StoreDataLogSettings11To20()
            Case 21 To 30
                StoreDataLogSettings21To30()
            Case 31 To 40
                StoreDataLogSettings31To40()
            Case 41 To 50
                StoreDataLogSettings41To50()
        End Select
    End Sub
    ''' <summary>
    ''' Reads F4tNumber again instead of taking a parameter, so it relies on being called only while
    ''' that number is between 6 and 10. Outside that range it does nothing.
    ''' </summary>
    Private Sub StoreDataLogSettings6To10()
        Select Case SetupInfoTemp.F4tNumber
            Case 6
                DataLogSettings6 = DataLogSettingsTemp
            Case 7
                DataLogSettings7 = DataLogSettingsTemp
            Case 8
                DataLogSettings8 = DataLogSettingsTemp
            Case 9
                DataLogSettings9 = DataLogSettingsTemp
            Case 10
                DataLogSettings10 = DataLogSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 11 to 20: exactly one DataLogSettings field receives DataLogSettingsTemp,
    ''' and any other number leaves all ten untouched.
    ''' </summary>
    Private Sub StoreDataLogSettings11To20()
        Select Case SetupInfoTemp.F4tNumber
            Case 11
                DataLogSettings11 = DataLogSettingsTemp
            Case 12
                DataLogSettings12 = DataLogSettingsTemp
            Case 13
                DataLogSettings13 = DataLogSettingsTemp
            Case 14
                DataLogSettings14 = DataLogSettingsTemp
            Case 15
                DataLogSettings15 = DataLogSettingsTemp
            Case 16
                DataLogSettings16 = DataLogSettingsTemp
            Case 17
                DataLogSettings17 = DataLogSettingsTemp
            Case 18
                DataLogSettings18 = DataLogSettingsTemp
            Case 19
                DataLogSettings19 = DataLogSettingsTemp
            Case 20
                DataLogSettings20 = DataLogSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 21 to 30. The field index always equals the controller number.
    ''' </summary>
    Private Sub StoreDataLogSettings21To30()
        Select Case SetupInfoTemp.F4tNumber
            Case 21
                DataLogSettings21 = DataLogSettingsTemp
            Case 22
                DataLogSettings22 = DataLogSettingsTemp
            Case 23
                DataLogSettings23 = DataLogSettingsTemp
            Case 24
                DataLogSettings24 = DataLogSettingsTemp
            Case 25
                DataLogSettings25 = DataLogSettingsTemp
            Case 26
                DataLogSettings26 = DataLogSettingsTemp
            Case 27
                DataLogSettings27 = DataLogSettingsTemp
            Case 28
                DataLogSettings28 = DataLogSettingsTemp
            Case 29
                DataLogSettings29 = DataLogSettingsTemp
            Case 30
                DataLogSettings30 = DataLogSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 31 to 40, depending on the caller having already limited the number to this
    ''' range.
    ''' </summary>
    Private Sub StoreDataLogSettings31To40()
        Select Case SetupInfoTemp.F4tNumber
            Case 31
                DataLogSettings31 = DataLogSettingsTemp
            Case 32
                DataLogSettings32 = DataLogSettingsTemp
            Case 33
                DataLogSettings33 = DataLogSettingsTemp
            Case 34
                DataLogSettings34 = DataLogSettingsTemp
            Case 35
                DataLogSettings35 = DataLogSettingsTemp
            Case 36
                DataLogSettings36 = DataLogSettingsTemp
            Case 37
                DataLogSettings37 = DataLogSettingsTemp
            Case 38
                DataLogSettings38 = DataLogSettingsTemp
            Case 39
                DataLogSettings39 = DataLogSettingsTemp
            Case 40
                DataLogSettings40 = DataLogSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 41 to 50, the highest controller number any store method accepts.
    ''' </summary>
    Private Sub StoreDataLogSettings41To50()
        Select Case SetupInfoTemp.F4tNumber
            Case 41
                DataLogSettings41 = DataLogSettingsTemp
            Case 42
                DataLogSettings42 = DataLogSettingsTemp
            Case 43
                DataLogSettings43 = DataLogSettingsTemp
            Case 44
                DataLogSettings44 = DataLogSettingsTemp
            Case 45
                DataLogSettings45 = DataLogSettingsTemp
            Case 46
                DataLogSettings46 = DataLogSettingsTemp
            Case 47
                DataLogSettings47 = DataLogSettingsTemp
            Case 48
                DataLogSettings48 = DataLogSettingsTemp
            Case 49
                DataLogSettings49 = DataLogSettingsTemp
            Case 50
                DataLogSettings50 = DataLogSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Unlike the data log version, numbers 1 to 5 also go through a helper, so every report
    ''' assignment happens one level down. Numbers outside 1 to 50 store nothing.
    ''' </summary>
    Private Sub StoreReportSettingsInMemory()
        Select Case SetupInfoTemp.F4tNumber
            Case 1 To 5
                StoreReportSettings1To5()
            Case 6 To 10
                StoreReportSettings6To10()
            Case 11 To 20
                StoreReportSettings11To20()
            Case 21 To 30
                StoreReportSettings21To30()
            Case 31 To 40
                StoreReportSettings31To40()
            Case 41 To 50
                StoreReportSettings41To50()
        End Select
    End Sub
    ''' <summary>
    ''' Assigns ReportSettingsTemp to the slot matching the controller number, 1 to 5. It is reached
    ''' after LoadReportSettings has read a file, or from any other caller of
    ''' StoreReportSettingsInMemory.
    ''' </summary>
    Private Sub StoreReportSettings1To5()
        Select Case SetupInfoTemp.F4tNumber
            Case 1
                ReportSettings1 = ReportSettingsTemp
            Case 2
                ReportSettings2 = ReportSettingsTemp
            Case 3
                ReportSettings3 = ReportSettingsTemp
            Case 4
                ReportSettings4 = ReportSettingsTemp
            Case 5
                ReportSettings5 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 6 to 10; any other number leaves these fields unchanged.
    ''' </summary>
    Private Sub StoreReportSettings6To10()
        Select Case SetupInfoTemp.F4tNumber
            Case 6
                ReportSettings6 = ReportSettingsTemp
            Case 7
                ReportSettings7 = ReportSettingsTemp
            Case 8
                ReportSettings8 = ReportSettingsTemp
            Case 9
                ReportSettings9 = ReportSettingsTemp
            Case 10
                ReportSettings10 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 11 to 20, with field index equal to controller number.
    ''' </summary>
    Private Sub StoreReportSettings11To20()
        Select Case SetupInfoTemp.F4tNumber
            Case 11
                ReportSettings11 = ReportSettingsTemp
            Case 12
                ReportSettings12 = ReportSettingsTemp
            Case 13
                ReportSettings13 = ReportSettingsTemp
            Case 14
                ReportSettings14 = ReportSettingsTemp
            Case 15
                ReportSettings15 = ReportSettingsTemp
            Case 16
                ReportSettings16 = ReportSettingsTemp
            Case 17
                ReportSettings17 = ReportSettingsTemp
            Case 18
                ReportSettings18 = ReportSettingsTemp
            Case 19
                ReportSettings19 = ReportSettingsTemp
            Case 20
                ReportSettings20 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 21 to 30.
    ''' </summary>
    Private Sub StoreReportSettings21To30()
        Select Case SetupInfoTemp.F4tNumber
            Case 21
                ReportSettings21 = ReportSettingsTemp
            Case 22
                ReportSettings22 = ReportSettingsTemp
            Case 23
                ReportSettings23 = ReportSettingsTemp
            Case 24
                ReportSettings24 = ReportSettingsTemp
            Case 25
                ReportSettings25 = ReportSettingsTemp
            Case 26
                ReportSettings26 = ReportSettingsTemp
            Case 27
                ReportSettings27 = ReportSettingsTemp
            Case 28
                ReportSettings28 = ReportSettingsTemp
            Case 29
                ReportSettings29 = ReportSettingsTemp
            Case 30
                ReportSettings30 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 31 to 40.
    ''' </summary>
    Private Sub StoreReportSettings31To40()
        Select Case SetupInfoTemp.F4tNumber
            Case 31
                ReportSettings31 = ReportSettingsTemp
            Case 32
                ReportSettings32 = ReportSettingsTemp
            Case 33
                ReportSettings33 = ReportSettingsTemp
            Case 34
                ReportSettings34 = ReportSettingsTemp
            Case 35
                ReportSettings35 = ReportSettingsTemp
            Case 36
                ReportSettings36 = ReportSettingsTemp
            Case 37
                ReportSettings37 = ReportSettingsTemp
            Case 38
                ReportSettings38 = ReportSettingsTemp
            Case 39
                ReportSettings39 = ReportSettingsTemp
            Case 40
                ReportSettings40 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Same pattern for 41 to 50, the last report range.
    ''' </summary>
    Private Sub StoreReportSettings41To50()
        Select Case SetupInfoTemp.F4tNumber
            Case 41
                ReportSettings41 = ReportSettingsTemp
            Case 42
                ReportSettings42 = ReportSettingsTemp
            Case 43
                ReportSettings43 = ReportSettingsTemp
            Case 44
                ReportSettings44 = ReportSettingsTemp
            Case 45
                ReportSettings45 = ReportSettingsTemp
            Case 46
                ReportSettings46 = ReportSettingsTemp
            Case 47
                ReportSettings47 = ReportSettingsTemp
            Case 48
                ReportSettings48 = ReportSettingsTemp
            Case 49
                ReportSettings49 = ReportSettingsTemp
            Case 50
                ReportSettings50 = ReportSettingsTemp
        End Select
    End Sub
    ''' <summary>
    ''' Applies the current controller's setup to the view in a fixed order: ToleranceUsed is taken
    ''' from SetupInfoTemp.AutoSave first, then the legends, the setup graph form, the controller
    ''' addresses and the monitoring IP are set. Every step reads SetupInfoTemp, so it must already
    ''' hold this controller's data.
    ''' </summary>
    Private Sub ConfigureControllerSpecificSettings()
        ToleranceUsed = SetupInfoTemp.AutoSave
        ConfigureChartLegends()
        ConfigureSetupGraph()
        ConfigureControllerAddresses()
        SaveIPAddressForMonitoring()
    End Sub
    Private Sub ConfigureChartLegends()
        ' With no chart the legend step is skipped silently. Otherwise the four series must exist
        ' under exactly these names, since each is looked up by name.
        If Chart1 IsNot Nothing Then
            ' Channel number 0 labels the two band pairs with the process value names, and any
            ' other value uses the zone names. For example, PV1Name "Oven" gives "Oven High Band"
            ' and "Oven Low Band" for the first pair. The second pair uses the second name in the
            ' same way.
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                Chart1.Series.Item("High Band").LegendText = String.Format("{0} High Band", SetupInfoTemp.PV1Name)
                Chart1.Series.Item("Low Band").LegendText = String.Format("{0} Low Band", SetupInfoTemp.PV1Name)
                Chart1.Series.Item("High Band 2").LegendText = String.Format("{0} High Band", SetupInfoTemp.PV2Name)
                Chart1.Series.Item("Low Band 2").LegendText = String.Format("{0} Low Band", SetupInfoTemp.PV2Name)
            Else
                Chart1.Series.Item("High Band").LegendText = String.Format("{0} High Band", SetupInfoTemp.ZoneName1)
                Chart1.Series.Item("Low Band").LegendText = String.Format("{0} Low Band", SetupInfoTemp.ZoneName1)
                Chart1.Series.Item("High Band 2").LegendText = String.Format("{0} High Band", SetupInfoTemp.ZoneName2)
                Chart1.Series.Item("Low Band 2").LegendText = String.Format("{0} Low Band", SetupInfoTemp.ZoneName2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only controller numbers 1 to 16 have a setup graph form. For 17 to 50, SetupGraph keeps
    ''' whatever form it referred to before, and its title is not changed. Each case takes the
    ''' project's default instance of the numbered form through My.Forms and sets its title to match
    ''' the number.
    ''' </summary>
    Private Sub ConfigureSetupGraph()
        Select Case SetupInfoTemp.F4tNumber
            Case 1
                SetupGraph = My.Forms.ISetupGraph1
                SetupGraph.Text = "Setup Graph 1"
            Case 2
                SetupGraph = My.Forms.ISetupGraph2
                SetupGraph.Text = "Setup Graph 2"
            Case 3
                SetupGraph = My.Forms.ISetupGraph3
                SetupGraph.Text = "Setup Graph 3"
            Case 4
                SetupGraph = My.Forms.ISetupGraph4
                SetupGraph.Text = "Setup Graph 4"
            Case 5
                SetupGraph = My.Forms.ISetupGraph5
                SetupGraph.Text = "Setup Graph 5"
            Case 6
                SetupGraph = My.Forms.ISetupGraph6
                SetupGraph.Text = "Setup Graph 6"
            Case 7
                SetupGraph = My.Forms.ISetupGraph7
                SetupGraph.Text = "Setup Graph 7"
            Case 8
                SetupGraph = My.Forms.ISetupGraph8
                SetupGraph.Text = "Setup Graph 8"
            Case 9
                SetupGraph = My.Forms.ISetupGraph9
                SetupGraph.Text = "Setup Graph 9"
            Case 10
                SetupGraph = My.Forms.ISetupGraph10
                SetupGraph.Text = "Setup Graph 10"
            Case 11
                SetupGraph = My.Forms.ISetupGraph11
                SetupGraph.Text = "Setup Graph 11"
            Case 12
                SetupGraph = My.Forms.ISetupGraph12
                SetupGraph.Text = "Setup Graph 12"
            Case 13
                SetupGraph = My.Forms.ISetupGraph13
                SetupGraph.Text = "Setup Graph 13"
            Case 14
                SetupGraph = My.Forms.ISetupGraph14
                SetupGraph.Text = "Setup Graph 14"
            Case 15
                SetupGraph = My.Forms.ISetupGraph15
                SetupGraph.Text = "Setup Graph 15"
            Case 16
                SetupGraph = My.Forms.ISetupGraph16
                SetupGraph.Text = "Setup Graph 16"
        End Select
    End Sub
End Class
