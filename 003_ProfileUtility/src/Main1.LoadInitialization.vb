' Runs the startup sequence for the Main1 control when it loads. It sets up tracing, scaling, the
' chart, update rates, the summary table and settings files. Then it applies a reduced layout when
' the channel number is 20 and copies the controller's program status into the shared MainStartup
' grid. The helpers run in a fixed order from Main1_Load: scaling happens before the enabled-tab
' check, and settings files load only when SetupInfoTemp.IPAddress is set. State is shared through
' SetupInfoTemp, DataLogSettingsTemp, modbusProcessor and MainStartup, which all have to exist
' before the load starts.
Imports System.IO
Imports System.Timers
Imports ProcessView
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Extensions.ManagedClient
Imports MQTTnet.Server
Imports System.Data.SqlClient


Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Ui form variable initialization"

#End Region

#Region "Form and Control Initialization"

    ''' <summary>
    ''' An exception in any step ends the load with an error message, and the steps after it do not run.
    ''' </summary>
    Private Sub Main1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tracing is cleared and enabled first, so the trace log for this load starts with the
        ' chart state at startup.
        Try
            TraceLogger.ClearTraceLog()
            TraceLogger.EnableTracing = True
            TraceLogger.TraceChartState(Chart1, "Application Startup")

            ' Initialize UI and communication
            InitializeFormScaling()

            ' Check if main tab is enabled before proceeding
            If Not MainStartup.MainTab.SelectedTab.Enabled Then
                ' Returning here skips every later step, so Isloaded stays unset and the grid row
                ' is not updated. Scaling has already been applied by this point.
                Exit Sub
            End If

            ' Initialize form properties and controls
            ConfigureBasicFormProperties()
            InitializeChartAndCommunication()
            ConfigureUpdateRates()

            ' Setup data structures and load configurations
            InitializeDataStructures()
            LoadConfigurationFiles()
            ConfigureControllerSpecificSettings()

            ' Setup timers and trending
            InitializeTrendingAndTimers()

            ' Configure UI elements
            ConfigureUserInterface()

            ' Setup data logging and finalize
            ConfigureDataLogging()

            ' Final UI updates and validation
            PerformFinalUIUpdates()
            UpdateDurationDisplay()

            Chart1.Invalidate()

            ' A channel number of 20 switches the form to a reduced layout. The setpoint group,
            ' the cascade, fourth-zone and fast-graph controls are hidden, and the saving flag is
            ' cleared. Other channel numbers keep the layout built by the earlier steps.
            If SetupInfoTemp.F4ChannelNumber = 20 Then
                MainStartup.SavePDFFlag = False
                SetPointGrpBx.Visible = False
                TimeLbl.Visible = True

                ' The time label format comes from the nullable ramp unit: 1 gives "MM:SS", while
                ' 0, any other value or Nothing gives "HH:MM".
                If SetupInfoTemp.MCT4RampUnit IsNot Nothing Then
                    If SetupInfoTemp.MCT4RampUnit = 0 Then
                        TimeLbl.Text = "HH:MM"
                    ElseIf SetupInfoTemp.MCT4RampUnit = 1 Then
                        TimeLbl.Text = "MM:SS"
                    Else
                        TimeLbl.Text = "HH:MM"
                    End If
                Else
                    TimeLbl.Text = "HH:MM"
                End If

                CascadeInnerValueLbl1.Visible = False
                CascadeInnerValueLbl2.Visible = False
                CascadeInner1.Visible = False
                CascadeInner2.Visible = False

                PIDCoolLbl1.Visible = False
                PIDCoolLbl2.Visible = False
                PIDCoolLbl3.Visible = False
                PIDCoolValue1.Visible = False
                PIDCoolValue2.Visible = False
                Cascade1Used = False
                Cascade2Used = False

                CurSPLbl4.Visible = False
                CurSPValue4.Visible = False
                Zone4Lbl.Visible = False
                ZoneValue4.Visible = False

                PIDCoolLbl4.Visible = False
                PIDCoolValue4.Visible = False
                Zone4Lbl.Visible = False
                ZoneValue4.Visible = False

                PIDHeatLbl4.Visible = False
                PIDHeatValue4.Visible = False
                SPLbl4.Visible = False
                SPValue4.Visible = False

                FastGraphMenuItem.Visible = False
                BatchMapMenuItem.Visible = False

                SetupInfoTemp.LimitName1 = "Limit"
                FastGraphMenuItem.Visible = False
                DiagMenuItem.Visible = False
                ' With MCT4Config equal to 4, the third zone shows its current setpoint, heat
                ' output and zone value, and hides its setpoint entry and cool output.
                If SetupInfoTemp.MCT4Config = 4 Then

                    SPLbl3.Visible = False
                    SPValue3.Visible = False
                    CurSPValue3.Visible = True
                    CurSPLbl3.Visible = True
                    PIDHeatLbl3.Visible = True
                    PIDHeatValue3.Visible = True
                    PIDCoolValue3.Visible = False
                    PIDCoolLbl3.Visible = False
                    Zone3Lbl.Visible = True
                    ZoneValue3.Visible = True

                End If

                ' This runs after the fixed show and hide settings above, so the changes it makes
                ' to these controls are not overwritten by them.
                MCT4Set.Labels(SetupInfoTemp, Me, Control1, DataLogSettingsTemp, DataLogSetup)

                If SetupInfoTemp.MCTLimit = True Then
                    Limit1Lbl.Visible = True
                    Limit1Lbl.Text = "LIMIT"
                End If
                LimitLabel2.Visible = False
                LimitStatus2.Visible = False

                ' All three decimal precisions take the same InputScale, so temperature, process
                ' and percent values are formatted alike.
                modbusProcessor.TemperatureDecimalPrecision = SetupInfoTemp.InputScale
                modbusProcessor.ProcessDecimalPrecision = SetupInfoTemp.InputScale
                modbusProcessor.PercentDecimalPrecision = SetupInfoTemp.InputScale
                Isloaded = True

                SetupDataBinding()

                ' The handler is attached only when both the processor and its data model exist,
                ' so property-change notifications are skipped otherwise.
                If modbusProcessor IsNot Nothing AndAlso modbusProcessor.DataModel IsNot Nothing Then
                    AddHandler modbusProcessor.DataModel.PropertyChanged, AddressOf OnDataModelPropertyChanged
                End If

            End If

            ' The row at F4TRowNumber is this controller's row in the shared grid. A status other
            ' than Completed, Paused or Running sets the cell value but leaves its colours as they
            ' were.
            If MainStartup.DataGridView1.Rows.Count > 0 Then
                MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Value = modbusProcessor.DataModel.ProgramStatus


                If modbusProcessor.DataModel.ProgramStatus = "Completed" Then
                    ProfileStatusValue1.BackColor = Color.White
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.BackColor = Color.Blue
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.ForeColor = Color.White
                End If

                If modbusProcessor.DataModel.ProgramStatus = "Paused" Then
                    ProfileStatusValue1.BackColor = Color.Yellow
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.ForeColor = Color.Black
                End If

                If modbusProcessor.DataModel.ProgramStatus = "Running" Then
                    ProfileStatusValue1.BackColor = Color.Lime
                    ProfileStatusValue1.Text = "Running"
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.BackColor = Color.Lime
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("ProfileStatus").Style.ForeColor = Color.Black
                End If

            End If

            If MainStartup.DataGridView1.Rows.Count > 0 Then
                MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("StepTime").Value = modbusProcessor.DataModel.StepTimeRemaining
            End If


            If MainStartup.DataGridView1.Rows.Count > 0 Then
                ' The total time cell is always set to "NA" at load, whatever the program status
                ' is.
                MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("TotalTime").Value = "NA"
            End If

            Isloaded = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "User Interface Initialization"

    Private Sub InitializeFormScaling()
        ' Initialize form scaling for high DPI displays
        Dim OpSysVersion As Version = System.Environment.OSVersion.Version
        ' Scaling is skipped when the OS version is 6.1 or when display scaling is turned on in
        ' the menus. And and Or evaluate both operands, which is harmless here because both are
        ' plain comparisons.
        If Not ((OpSysVersion.Major = 6 And OpSysVersion.Minor = 1) Or MainStartup.Menus.DisplayScale = True) Then
            rs.FindAllControls(Me)
            rs.ResizeAllControls(Me, 1326, 869, MainStartup.NetworkTab.Size)
            ScaleGroupBox(TrendControlGrpBx, 235, 186)
            ' The profile and setpoint groups are scaled only if they are visible when this runs.
            ' A group that becomes visible later keeps its unscaled layout.
            If ProfileGrpBx.Visible = True Then
                ScaleGroupBox(ProfileGrpBx, 398, 366)
            End If
            ScaleGroupBox(EventGrpBx, 286, 159)
            ScaleGroupBox(LimitGrpBx, 197, 60)
            ScaleGroupBox(AlarmGrpBx, 391, 104)
            ScaleGroupBox(DigitalInGpBx, 108, 106)
            ScaleGroupBox(BatchGrpBx, 391, 104)
            If SetPointGrpBx.Visible = True Then
                ScaleGroupBox(SetPointGrpBx, 390, 432)
            End If
            rs.ScaleAllItems(MenuStrip2, MainStartup.fontScale)
        End If
    End Sub

    ''' <summary>
    ''' Each group box goes through FindAllControls before it is resized, with a fixed width and
    ''' height for each box supplied by InitializeFormScaling.
    ''' </summary>
    Private Sub ScaleGroupBox(ByVal groupBox As GroupBox, ByVal width As Integer, ByVal height As Integer)
        rs.FindAllControls(groupBox)
        rs.ResizeAllGroupBoxControls(groupBox, width, height)
    End Sub

    Private Sub ConfigureBasicFormProperties()
        Me.DoubleBuffered = True
        ' The control stays hidden after this. Nothing in this load sequence shows it again.
        Me.Hide()
        ConfigureFastGraphVisibility()
    End Sub

    ''' <summary>
    ''' Rows with a non-empty F4tName are counted, and the fast graph item is shown only when
    ''' exactly one such row exists. For example, three rows with two names hide it. A null cell
    ''' gives Nothing through ?.ToString, and VB compares Nothing equal to "", so it is not counted.
    ''' Grids with zero or one row always show the item, although the channel-20 layout hides it
    ''' again later.
    ''' </summary>
    Private Sub ConfigureFastGraphVisibility()
        Dim i As Integer
        Dim f4tNum As Integer

        If MainStartup.DataGridView1.Rows.Count <= 1 Then
            FastGraphMenuItem.Visible = True
        Else
            For i = 0 To MainStartup.DataGridView1.Rows.Count - 1 Step 1
                If MainStartup.DataGridView1.Rows(i).Cells("F4tName").Value?.ToString <> "" Then
                    f4tNum = f4tNum + 1
                End If
            Next

            FastGraphMenuItem.Visible = f4tNum = 1
        End If
    End Sub

    Private Sub InitializeChartAndCommunication()
        If Chart1 IsNot Nothing Then ' Check if Chart1 is defined to avoid charting exceptions
            Chart1.SuppressExceptions = True
            Chart1.AntiAliasing = AntiAliasingStyles.Text
        End If

        ' Set up selected menu form
        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control,
                Alarm11, Alarm22, Filename, Tune, DataLogSetup,
                Limit, ViewData, Profile1, SetupEdit, F4SetupEdit,
                SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                DataLogSettingsTemp, Variables, Analog, Database,
                ReportSettingsTemp, Tolerance, PidSets)

        ' The port timeout comes from the shared MainStartup setting, so every form that uses it
        ' gets the same value.
        ComPort.Timeout = MainStartup.ComTimeout
        AutoSaveElapsedTime = 0.0

        ' Cursor selection and zoom are turned off on both axes, so the first chart area keeps the
        ' view the code sets.
        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = False
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = False
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = False
        Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = False
    End Sub

    Private Sub ConfigureUpdateRates()
        ' All ten shared update rates get one value: 3000 when the channel number is 0 and 4500
        ' otherwise. Channel 20, for example, gives 4500 to every rate.
        Dim rate As Integer = If(SetupInfoTemp.F4ChannelNumber = 0, 3000, 4500)
        MainStartup.UpdateRate1 = rate
        MainStartup.UpdateRate2 = rate
        MainStartup.UpdateRate3 = rate
        MainStartup.UpdateRate4 = rate
        MainStartup.UpdateRate5 = rate
        MainStartup.UpdateRate6 = rate
        MainStartup.UpdateRate7 = rate
        MainStartup.UpdateRate8 = rate
        MainStartup.UpdateRate9 = rate
        MainStartup.UpdateRate10 = rate
    End Sub

#End Region

#Region "Data Structure Initialization"

    Private Sub InitializeDataStructures()
        ' Initialize for summary data
        CreateSummaryStepDataTable()

        LeftValueLbl.Visible = False
        RightValueLbl.Visible = False
        StartStepTxBx.Text = "1"

        ' Initialize cascade control names if IP address is configured
        If SetupInfoTemp.IPAddress IsNot Nothing Then
            InitializeCascadeInputs()
        End If
    End Sub

    ''' <summary>
    ''' Every statistic column has a matching column with a "2" suffix, giving two parallel sets for
    ''' each step. DataColumnCollection.Add throws on a duplicate name, so this may run only once
    ''' for each SummaryStepData table.
    ''' </summary>
    Private Sub CreateSummaryStepDataTable()

        ' Initialize summary data tables
        With SummaryStepData.Columns
            .Add("StepNumber", GetType(Integer))
            .Add("StepType", GetType(String))
            .Add("StepDataPts", GetType(Integer))
            .Add("StepMaxError", GetType(Double))
            .Add("StepMinError", GetType(Double))
            .Add("StepAvgError", GetType(Double))
            .Add("StepStdError", GetType(Double))
            .Add("TolHigh", GetType(Double))
            .Add("TolLow", GetType(Double))
            .Add("MaxPVOuter", GetType(Double))
            .Add("MinPVOuter", GetType(Double))
            .Add("MaxPVInner", GetType(Double))
            .Add("MinPVInner", GetType(Double))
            .Add("StepMaxError2", GetType(Double))
            .Add("StepMinError2", GetType(Double))
            .Add("StepAvgError2", GetType(Double))
            .Add("StepStdError2", GetType(Double))
            .Add("TolHigh2", GetType(Double))
            .Add("TolLow2", GetType(Double))
            .Add("MaxPVOuter2", GetType(Double))
            .Add("MinPVOuter2", GetType(Double))
            .Add("MaxPVInner2", GetType(Double))
            .Add("MinPVInner2", GetType(Double))
            .Add("StartTime", GetType(DateTime))
            .Add("EndTime", GetType(DateTime))
            .Add("PVStdDev", GetType(Double))
            .Add("PVStdDev2", GetType(Double))
            .Add("TargetSP", GetType(Double))
            .Add("TargetSP2", GetType(Double))
            .Add("PVAvg", GetType(Double))
            .Add("PVAvg2", GetType(Double))
        End With
    End Sub

    ''' <summary>
    ''' The primary and secondary inputs of each cascade are both set to the same zone name, zone 1
    ''' for the first cascade and zone 2 for the second.
    ''' </summary>
    Private Sub InitializeCascadeInputs()
        ' Set up cascade control inputs
        CascadeSecInput1 = SetupInfoTemp.ZoneName1
        CascadePriInput1 = SetupInfoTemp.ZoneName1
        CascadeSecInput2 = SetupInfoTemp.ZoneName2
        CascadePriInput2 = SetupInfoTemp.ZoneName2
    End Sub

#End Region

#Region "Configuration Loading"

    Private Sub LoadConfigurationFiles()
        ' Settings files are read only when an IP address is set. Otherwise DataLogSettingsTemp
        ' and FolderPath keep the values they already had.
        If SetupInfoTemp.IPAddress IsNot Nothing Then
            LoadDataLogSettings()
            LoadReportSettings()

            ' Set data file folder path
            FolderPath = DataLogSettingsTemp.DataFileFolderPath

            ' Ensure date format is not null or default
            If String.IsNullOrEmpty(DataLogSettingsTemp.DateFormat) Or DataLogSettingsTemp.DateFormat = "0" Then
                ' Both an empty format and "0" fall back to "MM/dd/yyyy". A null DateFormat
                ' compared with "0" is just False in VB, so the Or does not fail.
                DataLogSettingsTemp.DateFormat = "MM/dd/yyyy"
            End If

        End If
    End Sub

    Private Sub LoadDataLogSettings()
        ' The path is built as CommonApplicationData\ProcessView\Settings\DataLogSettings plus the
        ' F4tNumber and ".XML". For example, number 2 gives DataLogSettings2.XML.
        Dim xmlFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim filename As String = $"DataLogSettings{SetupInfoTemp.F4tNumber}.XML"
        Dim fullPath As String = Path.Combine(xmlFolder, filename)

        ' If the file is missing, nothing is read or written and DataLogSettingsTemp stays
        ' unchanged.
        If File.Exists(fullPath) Then
            DataLogSettingsTemp = CType(GetDataLogSettings.Readfile(DataLogSettingsTemp, filename), DataLogSettings)
            StoreDataLogSettingsInMemory()
            Try
                ' The loaded settings are written back to the same path right after they are read.
                ' A failed save is ignored, so it never stops the load, and the settings in memory
                ' are still used.
                XmlFileHelper.SaveXML(fullPath, DataLogSettingsTemp, GetType(DataLogSettings))
            Catch
            End Try
        End If
    End Sub

#End Region

#End Region

End Class
