Partial Class Main1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.ButtonStartProfile = New System.Windows.Forms.Button()
        Me.ButtonPauseProfile = New System.Windows.Forms.Button()
        Me.EventGrpBx = New System.Windows.Forms.GroupBox()
        Me.EventBtn6 = New System.Windows.Forms.Button()
        Me.EventBtn7 = New System.Windows.Forms.Button()
        Me.EventBtn8 = New System.Windows.Forms.Button()
        Me.EventBtn5 = New System.Windows.Forms.Button()
        Me.EventBtn1 = New System.Windows.Forms.Button()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.EventBtn2 = New System.Windows.Forms.Button()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.EventBtn3 = New System.Windows.Forms.Button()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.ProfileGrpBx = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ProfileStatusValue1 = New System.Windows.Forms.Label()
        Me.StepTypeValue1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TotalTimeLbl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StepTimeLbl = New System.Windows.Forms.Label()
        Me.PIDHeatValue1 = New System.Windows.Forms.Label()
        Me.PIDHeatLbl1 = New System.Windows.Forms.Label()
        Me.PIDHeatValue2 = New System.Windows.Forms.Label()
        Me.PIDHeatLbl2 = New System.Windows.Forms.Label()
        Me.AlarmGrpBx = New System.Windows.Forms.GroupBox()
        Me.AlarmStatus1 = New System.Windows.Forms.Label()
        Me.AlarmLbl5 = New System.Windows.Forms.Label()
        Me.AlarmStatus5 = New System.Windows.Forms.Label()
        Me.AlarmLbl1 = New System.Windows.Forms.Label()
        Me.ChartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseValueY = New System.Windows.Forms.Label()
        Me.MouseValueX = New System.Windows.Forms.Label()
        Me.CurrentSetpoint1 = New System.Windows.Forms.Label()
        Me.TargetSPLbl1 = New System.Windows.Forms.Label()
        Me.StepTimeRemainLbl = New System.Windows.Forms.Label()
        Me.TotalTimeRaimLbl = New System.Windows.Forms.Label()
        Me.StepNumber = New System.Windows.Forms.Label()
        Me.CurrentSPLbl1 = New System.Windows.Forms.Label()
        Me.Zone1Lbl = New System.Windows.Forms.Label()
        Me.TargetSetpoint1 = New System.Windows.Forms.Label()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PIDCoolValue2 = New System.Windows.Forms.Label()
        Me.PIDCoolLbl2 = New System.Windows.Forms.Label()
        Me.PIDCoolValue1 = New System.Windows.Forms.Label()
        Me.PIDCoolLbl1 = New System.Windows.Forms.Label()
        Me.ZoneValue1 = New System.Windows.Forms.Label()
        Me.ZoneValue2 = New System.Windows.Forms.Label()
        Me.ZoneValue4 = New System.Windows.Forms.Label()
        Me.Zone2Lbl = New System.Windows.Forms.Label()
        Me.PIDHeatValue3 = New System.Windows.Forms.Label()
        Me.PIDCoolValue3 = New System.Windows.Forms.Label()
        Me.PIDHeatValue4 = New System.Windows.Forms.Label()
        Me.PIDCoolValue4 = New System.Windows.Forms.Label()
        Me.LimitValue1 = New System.Windows.Forms.Label()
        Me.LimitValue2 = New System.Windows.Forms.Label()
        Me.Zone3Lbl = New System.Windows.Forms.Label()
        Me.Zone4Lbl = New System.Windows.Forms.Label()
        Me.Limit1Lbl = New System.Windows.Forms.Label()
        Me.Limit2Lbl = New System.Windows.Forms.Label()
        Me.PIDCoolLbl3 = New System.Windows.Forms.Label()
        Me.PIDCoolLbl4 = New System.Windows.Forms.Label()
        Me.PIDHeatLbl3 = New System.Windows.Forms.Label()
        Me.PIDHeatLbl4 = New System.Windows.Forms.Label()
        Me.EventBtn4 = New System.Windows.Forms.Button()
        Me.SPLbl1 = New System.Windows.Forms.Label()
        Me.SPLbl2 = New System.Windows.Forms.Label()
        Me.SPLbl3 = New System.Windows.Forms.Label()
        Me.SPLbl4 = New System.Windows.Forms.Label()
        Me.SPValue1 = New System.Windows.Forms.Label()
        Me.SPValue2 = New System.Windows.Forms.Label()
        Me.SPValue3 = New System.Windows.Forms.Label()
        Me.SPValue4 = New System.Windows.Forms.Label()
        Me.DataTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AlarmLbl8 = New System.Windows.Forms.Label()
        Me.AlarmStatus8 = New System.Windows.Forms.Label()
        Me.AlarmStatus4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.AlarmLbl4 = New System.Windows.Forms.Label()
        Me.AlarmStatus2 = New System.Windows.Forms.Label()
        Me.AlarmLbl6 = New System.Windows.Forms.Label()
        Me.AlarmStatus6 = New System.Windows.Forms.Label()
        Me.AlarmLbl2 = New System.Windows.Forms.Label()
        Me.AlarmStatus3 = New System.Windows.Forms.Label()
        Me.AlarmLbl7 = New System.Windows.Forms.Label()
        Me.AlarmStatus7 = New System.Windows.Forms.Label()
        Me.AlarmLbl3 = New System.Windows.Forms.Label()
        Me.LimitGrpBx = New System.Windows.Forms.GroupBox()
        Me.LimitLabel2 = New System.Windows.Forms.Label()
        Me.LimitStatus2 = New System.Windows.Forms.Label()
        Me.LimitLabel1 = New System.Windows.Forms.Label()
        Me.LimitStatus1 = New System.Windows.Forms.Label()
        Me.ArrayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CurrentSPLbl2 = New System.Windows.Forms.Label()
        Me.TargetSetpoint2 = New System.Windows.Forms.Label()
        Me.CurrentSetpoint2 = New System.Windows.Forms.Label()
        Me.TargetSPLbl2 = New System.Windows.Forms.Label()
        Me.CurSPValue1 = New System.Windows.Forms.Label()
        Me.CurSPLbl1 = New System.Windows.Forms.Label()
        Me.CurSPValue2 = New System.Windows.Forms.Label()
        Me.CurSPLbl2 = New System.Windows.Forms.Label()
        Me.CurSPValue4 = New System.Windows.Forms.Label()
        Me.CurSPLbl4 = New System.Windows.Forms.Label()
        Me.CurSPValue3 = New System.Windows.Forms.Label()
        Me.CurSPLbl3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlarmTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadingData = New System.Windows.Forms.Label()
        Me.EnableLbl = New System.Windows.Forms.Label()
        Me.SetPointGrpBx = New System.Windows.Forms.GroupBox()
        Me.PVValue4 = New System.Windows.Forms.Label()
        Me.PVLabel4 = New System.Windows.Forms.Label()
        Me.SPBtn4 = New System.Windows.Forms.Button()
        Me.SP4Value = New System.Windows.Forms.Label()
        Me.SPLabel4 = New System.Windows.Forms.Label()
        Me.PVValue3 = New System.Windows.Forms.Label()
        Me.PVLabel3 = New System.Windows.Forms.Label()
        Me.SPBtn3 = New System.Windows.Forms.Button()
        Me.SP3Value = New System.Windows.Forms.Label()
        Me.SPLabel3 = New System.Windows.Forms.Label()
        Me.PVValue2 = New System.Windows.Forms.Label()
        Me.PVLabel2 = New System.Windows.Forms.Label()
        Me.SPBtn2 = New System.Windows.Forms.Button()
        Me.SP2Value = New System.Windows.Forms.Label()
        Me.SPLabel2 = New System.Windows.Forms.Label()
        Me.PVValue1 = New System.Windows.Forms.Label()
        Me.PVLabel1 = New System.Windows.Forms.Label()
        Me.SPBtn1 = New System.Windows.Forms.Button()
        Me.SP1Value = New System.Windows.Forms.Label()
        Me.SPLabel1 = New System.Windows.Forms.Label()
        Me.LAutoScaleLbl = New System.Windows.Forms.Label()
        Me.RAutoScaleLbl = New System.Windows.Forms.Label()
        Me.GraphStatLbl = New System.Windows.Forms.Label()
        Me.ForwardButton = New System.Windows.Forms.Button()
        Me.PlayBtn = New System.Windows.Forms.Button()
        Me.PauseBtn = New System.Windows.Forms.Button()
        Me.RewindButton = New System.Windows.Forms.Button()
        Me.ClearTrendBtn = New System.Windows.Forms.Button()
        Me.ZoomOutBtn = New System.Windows.Forms.Button()
        Me.StartTimeValue = New System.Windows.Forms.Label()
        Me.TrendStartLbl = New System.Windows.Forms.Label()
        Me.TrendStopLbl = New System.Windows.Forms.Label()
        Me.StopTimeValue = New System.Windows.Forms.Label()
        Me.TrendControlGrpBx = New System.Windows.Forms.GroupBox()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.WaitEventLbl = New System.Windows.Forms.Label()
        Me.DigitalIn1 = New System.Windows.Forms.Label()
        Me.DigitalIn2 = New System.Windows.Forms.Label()
        Me.DigitalIn3 = New System.Windows.Forms.Label()
        Me.DigitalIn4 = New System.Windows.Forms.Label()
        Me.DigitalInGpBx = New System.Windows.Forms.GroupBox()
        Me.ActiveProfileLbl = New System.Windows.Forms.Label()
        Me.ProfileCmBx = New System.Windows.Forms.ComboBox()
        Me.RateValueLbl2 = New System.Windows.Forms.Label()
        Me.RateLbl2 = New System.Windows.Forms.Label()
        Me.RateValueLbl1 = New System.Windows.Forms.Label()
        Me.RateLbl1 = New System.Windows.Forms.Label()
        Me.StartStepTxBx = New System.Windows.Forms.TextBox()
        Me.StartStepLbl = New System.Windows.Forms.Label()
        Me.SWVersionLbl = New System.Windows.Forms.Label()
        Me.SWRevisionLbl = New System.Windows.Forms.Label()
        Me.AnnotateBtn = New System.Windows.Forms.Button()
        Me.CascadeInnerValueLbl1 = New System.Windows.Forms.Label()
        Me.CascadeInner1 = New System.Windows.Forms.Label()
        Me.CascadeInnerValueLbl2 = New System.Windows.Forms.Label()
        Me.CascadeInner2 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.OfLbl = New System.Windows.Forms.Label()
        Me.TotalStepLbl = New System.Windows.Forms.Label()
        Me.AnnFontBtn = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ChartWriteLbl = New System.Windows.Forms.Label()
        Me.ComStatLbl = New System.Windows.Forms.Label()
        Me.AlarmGraphicPcBx = New System.Windows.Forms.PictureBox()
        Me.YCursorLbl = New System.Windows.Forms.Label()
        Me.XCursorLbl = New System.Windows.Forms.Label()
        Me.FastTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BatchGrpBx = New System.Windows.Forms.GroupBox()
        Me.ScanLbl1 = New System.Windows.Forms.Label()
        Me.ScanLbl2 = New System.Windows.Forms.Label()
        Me.ScanLbl3 = New System.Windows.Forms.Label()
        Me.ScanLbl4 = New System.Windows.Forms.Label()
        Me.ScanLbl5 = New System.Windows.Forms.Label()
        Me.DoubleTrackBar1 = New DoubleTrackBar()
        Me.MinTimeLbl = New System.Windows.Forms.Label()
        Me.MaxTimeLbl = New System.Windows.Forms.Label()
        Me.LeftValueLbl = New System.Windows.Forms.Label()
        Me.RightValueLbl = New System.Windows.Forms.Label()
        Me.CalenderLbl = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ScanLbl7 = New System.Windows.Forms.Label()
        Me.ScanLbl6 = New System.Windows.Forms.Label()
        Me.ScanLbl8 = New System.Windows.Forms.Label()
        Me.DataLogPxBx = New System.Windows.Forms.PictureBox()
        Me.DataLogOffPxBx = New System.Windows.Forms.PictureBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.AlarmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Alarms14MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Alarms58MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareAlarmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenLoopDetectAlarmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfilesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Profiles110MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileEditorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuningMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIDSetsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteControlMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupDataLoggingMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDataLogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalogInputsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserInputMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchInputMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchMapMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintGraphMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphPDFMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QAReportsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigureReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FastGraphMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DBLogInPxBx = New System.Windows.Forms.PictureBox()
        Me.ControlModeTxBx1 = New System.Windows.Forms.TextBox()
        Me.ControlModeTxBx2 = New System.Windows.Forms.TextBox()
        Me.ControlModeTxBx3 = New System.Windows.Forms.TextBox()
        Me.ControlModeTxBx4 = New System.Windows.Forms.TextBox()
        Me.ToleranceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrendModeLbl = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.TimeLbl = New System.Windows.Forms.Label()
        Me.JumpLbl = New System.Windows.Forms.Label()
        Me.SoakTimerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSoakTimerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoakTimerSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoneValue3 = New System.Windows.Forms.Label()
        Me.btnPopOut = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip2.SuspendLayout()
        Me.TrendControlGrpBx.SuspendLayout()
        Me.EventGrpBx.SuspendLayout()
        Me.AlarmGrpBx.SuspendLayout()
        Me.BatchGrpBx.SuspendLayout()
        Me.DigitalInGpBx.SuspendLayout()
        Me.LimitGrpBx.SuspendLayout()
        Me.ProfileGrpBx.SuspendLayout()
        Me.SetPointGrpBx.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmGraphicPcBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataLogPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataLogOffPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBLogInPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlarmsMenuItem, Me.ControlMenuItem, Me.ProfilesMenuItem, Me.GraphSetupMenuItem, Me.TuningMenuItem, Me.PIDSetsMenuItem, Me.RemoteControlMenuItem, Me.DataLogMenuItem, Me.AnalogInputsMenuItem, Me.UserInputMenuItem, Me.ArchiveMenuItem, Me.QAReportsMenuItem, Me.DatabaseMenuItem, Me.SoakTimerMenuItem, Me.DiagMenuItem, Me.FastGraphMenuItem})
        Me.MenuStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1326, 24)
        Me.MenuStrip2.TabIndex = 0
        Me.MenuStrip2.Text = "MenuStrip2"
        Me.AlarmsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Alarms14MenuItem, Me.Alarms58MenuItem, Me.LimitMenuItem, Me.SoftwareAlarmsMenuItem, Me.OpenLoopDetectAlarmsMenuItem})
        Me.AlarmsMenuItem.Name = "AlarmsMenuItem"
        Me.AlarmsMenuItem.Text = "Alarms"
        Me.Alarms14MenuItem.Name = "Alarms14MenuItem"
        Me.Alarms14MenuItem.Text = "Alarms 1-4"
        Me.Alarms58MenuItem.Name = "Alarms58MenuItem"
        Me.Alarms58MenuItem.Text = "Alarms 5-8"
        Me.LimitMenuItem.Name = "LimitMenuItem"
        Me.LimitMenuItem.Text = "Limit 1-2"
        Me.SoftwareAlarmsMenuItem.Name = "SoftwareAlarmsMenuItem"
        Me.SoftwareAlarmsMenuItem.Text = "Software Alarms"
        Me.OpenLoopDetectAlarmsMenuItem.Name = "OpenLoopDetectAlarmsMenuItem"
        Me.OpenLoopDetectAlarmsMenuItem.Text = "Open Loop Detect Alarms"
        Me.ControlMenuItem.Name = "ControlMenuItem"
        Me.ControlMenuItem.Text = "Static Setpoint"
        Me.ProfilesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Profiles110MenuItem, Me.ProfileEditorMenuItem})
        Me.ProfilesMenuItem.Name = "ProfilesMenuItem"
        Me.ProfilesMenuItem.Text = "Profiles"
        Me.Profiles110MenuItem.Name = "Profiles110MenuItem"
        Me.Profiles110MenuItem.Text = "View Profiles"
        Me.ProfileEditorMenuItem.Name = "ProfileEditorMenuItem"
        Me.ProfileEditorMenuItem.Text = "Edit Profiles"
        Me.GraphSetupMenuItem.Name = "GraphSetupMenuItem"
        Me.GraphSetupMenuItem.Text = "Graph Setup"
        Me.TuningMenuItem.Name = "TuningMenuItem"
        Me.TuningMenuItem.Text = "Tuning"
        Me.PIDSetsMenuItem.Name = "PIDSetsMenuItem"
        Me.PIDSetsMenuItem.Text = "PID Sets"
        Me.RemoteControlMenuItem.Name = "RemoteControlMenuItem"
        Me.RemoteControlMenuItem.Text = "Remote Control"
        Me.DataLogMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupDataLoggingMenuItem, Me.ViewDataLogMenuItem})
        Me.DataLogMenuItem.Name = "DataLogMenuItem"
        Me.DataLogMenuItem.Text = "Data Logging"
        Me.SetupDataLoggingMenuItem.Name = "SetupDataLoggingMenuItem"
        Me.SetupDataLoggingMenuItem.Text = "Setup Data Logging"
        Me.ViewDataLogMenuItem.Name = "ViewDataLogMenuItem"
        Me.ViewDataLogMenuItem.Text = "View Data Log"
        Me.AnalogInputsMenuItem.Name = "AnalogInputsMenuItem"
        Me.AnalogInputsMenuItem.Text = "Analog Inputs"
        Me.UserInputMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BatchInputMenuItem, Me.BatchMapMenuItem, Me.BatchSetupMenuItem})
        Me.UserInputMenuItem.Name = "UserInputMenuItem"
        Me.UserInputMenuItem.Text = "Batch Information"
        Me.BatchInputMenuItem.Name = "BatchInputMenuItem"
        Me.BatchInputMenuItem.Text = "Batch User Input"
        Me.BatchMapMenuItem.Name = "BatchMapMenuItem"
        Me.BatchMapMenuItem.Text = "Map Product ID to Profile Setup"
        Me.BatchSetupMenuItem.Name = "BatchSetupMenuItem"
        Me.BatchSetupMenuItem.Text = "Batch Setup"
        Me.ArchiveMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintGraphMenuItem, Me.GraphPDFMenuItem})
        Me.ArchiveMenuItem.Name = "ArchiveMenuItem"
        Me.ArchiveMenuItem.Text = "Archive Graph"
        Me.PrintGraphMenuItem.Name = "PrintGraphMenuItem"
        Me.PrintGraphMenuItem.Text = "Print Graph"
        Me.GraphPDFMenuItem.Name = "GraphPDFMenuItem"
        Me.GraphPDFMenuItem.Text = "Save Graph As PDF File"
        Me.QAReportsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewReportMenuItem, Me.ConfigureReportMenuItem, Me.ToleranceMenuItem})
        Me.QAReportsMenuItem.Name = "QAReportsMenuItem"
        Me.QAReportsMenuItem.Text = "QA Reports"
        Me.ViewReportMenuItem.Name = "ViewReportMenuItem"
        Me.ViewReportMenuItem.Text = "View Report"
        Me.ConfigureReportMenuItem.Name = "ConfigureReportMenuItem"
        Me.ConfigureReportMenuItem.Text = "Configure Report"
        Me.ToleranceMenuItem.Name = "ToleranceMenuItem"
        Me.ToleranceMenuItem.Text = "Tolerance Monitoring"
        Me.DatabaseMenuItem.Name = "DatabaseMenuItem"
        Me.DatabaseMenuItem.Text = "Remote Database"
        Me.SoakTimerMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSoakTimerMenuItem, Me.SoakTimerSetupMenuItem})
        Me.SoakTimerMenuItem.Name = "SoakTimerMenuItem"
        Me.SoakTimerMenuItem.Text = "Soak Timer"
        Me.AddSoakTimerMenuItem.Name = "AddSoakTimerMenuItem"
        Me.AddSoakTimerMenuItem.Text = "Add Soak Timer"
        Me.SoakTimerSetupMenuItem.Name = "SoakTimerSetupMenuItem"
        Me.SoakTimerSetupMenuItem.Text = "Soak Timer Setup"
        Me.DiagMenuItem.Name = "DiagMenuItem"
        Me.DiagMenuItem.Text = "Diagnostics"
        Me.FastGraphMenuItem.Name = "FastGraphMenuItem"
        Me.FastGraphMenuItem.Text = "Fast Graph"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Visible = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea1.AxisY.Title = "Temperature"
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.Maximum = 100.0R
        ChartArea1.AxisY2.Minimum = 0R
        ChartArea1.AxisY2.Title = "Percent"
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(3, 27)
        Me.Chart1.Size = New System.Drawing.Size(920, 560)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 1", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 2", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 3", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 4", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 5", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Zone 6", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 1 Heat PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 1 Cool PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 2 Heat PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 2 Cool PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 3 Heat PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 3 Cool PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 4 Heat PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 4 Cool PWR", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Limit 1", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Limit 2", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Current Setpoint", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "High Band", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Low Band", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Current Setpoint 2", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "High Band 2", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Low Band 2", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 1 Setpoint", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 2 Setpoint", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 3 Setpoint", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 4 Setpoint", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 1 Current SP", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 2 Current SP", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 3 Current SP", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 4 Current SP", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Current Setpoint 3", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "PID 1 Power", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 11", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 12", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 13", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 14", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 21", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 22", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 23", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 24", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 31", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 32", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 33", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 34", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 41", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 42", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 43", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 44", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 51", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 52", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 53", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 54", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 61", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 62", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 63", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.Chart1.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series With {.Name = "Analog 64", .ChartArea = "ChartArea1", .Legend = "Legend1", .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine, .BorderWidth = 2, .Enabled = False})
        Me.TrendControlGrpBx.Controls.Add(Me.GraphStatLbl)
        Me.TrendControlGrpBx.Controls.Add(Me.ForwardButton)
        Me.TrendControlGrpBx.Controls.Add(Me.PlayBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.PauseBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.RewindButton)
        Me.TrendControlGrpBx.Controls.Add(Me.ClearTrendBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ZoomOutBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.StartTimeValue)
        Me.TrendControlGrpBx.Controls.Add(Me.TrendStartLbl)
        Me.TrendControlGrpBx.Controls.Add(Me.TrendStopLbl)
        Me.TrendControlGrpBx.Controls.Add(Me.StopTimeValue)
        Me.TrendControlGrpBx.Controls.Add(Me.AnnotateBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.AnnFontBtn)
        Me.EventGrpBx.Controls.Add(Me.EventBtn6)
        Me.EventGrpBx.Controls.Add(Me.EventBtn7)
        Me.EventGrpBx.Controls.Add(Me.EventBtn8)
        Me.EventGrpBx.Controls.Add(Me.EventBtn5)
        Me.EventGrpBx.Controls.Add(Me.EventBtn1)
        Me.EventGrpBx.Controls.Add(Me.EventText5)
        Me.EventGrpBx.Controls.Add(Me.EventBtn2)
        Me.EventGrpBx.Controls.Add(Me.EventText1)
        Me.EventGrpBx.Controls.Add(Me.EventText2)
        Me.EventGrpBx.Controls.Add(Me.EventBtn3)
        Me.EventGrpBx.Controls.Add(Me.EventText7)
        Me.EventGrpBx.Controls.Add(Me.EventText8)
        Me.EventGrpBx.Controls.Add(Me.EventText6)
        Me.EventGrpBx.Controls.Add(Me.EventText4)
        Me.EventGrpBx.Controls.Add(Me.EventText3)
        Me.EventGrpBx.Controls.Add(Me.EventBtn4)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus1)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl5)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus5)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl1)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl8)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus8)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus4)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl4)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus2)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl6)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus6)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl2)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus3)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl7)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmStatus7)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmLbl3)
        Me.AlarmGrpBx.Controls.Add(Me.AlarmGraphicPcBx)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl1)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl2)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl3)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl4)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl5)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl7)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl6)
        Me.BatchGrpBx.Controls.Add(Me.ScanLbl8)
        Me.DigitalInGpBx.Controls.Add(Me.DigitalIn1)
        Me.DigitalInGpBx.Controls.Add(Me.DigitalIn2)
        Me.DigitalInGpBx.Controls.Add(Me.DigitalIn3)
        Me.DigitalInGpBx.Controls.Add(Me.DigitalIn4)
        Me.LimitGrpBx.Controls.Add(Me.LimitLabel2)
        Me.LimitGrpBx.Controls.Add(Me.LimitStatus2)
        Me.LimitGrpBx.Controls.Add(Me.LimitLabel1)
        Me.LimitGrpBx.Controls.Add(Me.LimitStatus1)
        Me.ProfileGrpBx.Controls.Add(Me.ButtonStartProfile)
        Me.ProfileGrpBx.Controls.Add(Me.ButtonPauseProfile)
        Me.ProfileGrpBx.Controls.Add(Me.Label6)
        Me.ProfileGrpBx.Controls.Add(Me.ProfileStatusValue1)
        Me.ProfileGrpBx.Controls.Add(Me.StepTypeValue1)
        Me.ProfileGrpBx.Controls.Add(Me.Label8)
        Me.ProfileGrpBx.Controls.Add(Me.TotalTimeLbl)
        Me.ProfileGrpBx.Controls.Add(Me.Label7)
        Me.ProfileGrpBx.Controls.Add(Me.StepTimeLbl)
        Me.ProfileGrpBx.Controls.Add(Me.StepTimeRemainLbl)
        Me.ProfileGrpBx.Controls.Add(Me.TotalTimeRaimLbl)
        Me.ProfileGrpBx.Controls.Add(Me.StepNumber)
        Me.ProfileGrpBx.Controls.Add(Me.WaitEventLbl)
        Me.ProfileGrpBx.Controls.Add(Me.ActiveProfileLbl)
        Me.ProfileGrpBx.Controls.Add(Me.ProfileCmBx)
        Me.ProfileGrpBx.Controls.Add(Me.RateValueLbl2)
        Me.ProfileGrpBx.Controls.Add(Me.RateLbl2)
        Me.ProfileGrpBx.Controls.Add(Me.RateValueLbl1)
        Me.ProfileGrpBx.Controls.Add(Me.RateLbl1)
        Me.ProfileGrpBx.Controls.Add(Me.StartStepTxBx)
        Me.ProfileGrpBx.Controls.Add(Me.StartStepLbl)
        Me.ProfileGrpBx.Controls.Add(Me.SWVersionLbl)
        Me.ProfileGrpBx.Controls.Add(Me.SWRevisionLbl)
        Me.ProfileGrpBx.Controls.Add(Me.OfLbl)
        Me.ProfileGrpBx.Controls.Add(Me.TotalStepLbl)
        Me.ProfileGrpBx.Controls.Add(Me.TimeLbl)
        Me.ProfileGrpBx.Controls.Add(Me.JumpLbl)
        Me.SetPointGrpBx.Controls.Add(Me.PVValue4)
        Me.SetPointGrpBx.Controls.Add(Me.PVLabel4)
        Me.SetPointGrpBx.Controls.Add(Me.SPBtn4)
        Me.SetPointGrpBx.Controls.Add(Me.SP4Value)
        Me.SetPointGrpBx.Controls.Add(Me.SPLabel4)
        Me.SetPointGrpBx.Controls.Add(Me.PVValue3)
        Me.SetPointGrpBx.Controls.Add(Me.PVLabel3)
        Me.SetPointGrpBx.Controls.Add(Me.SPBtn3)
        Me.SetPointGrpBx.Controls.Add(Me.SP3Value)
        Me.SetPointGrpBx.Controls.Add(Me.SPLabel3)
        Me.SetPointGrpBx.Controls.Add(Me.PVValue2)
        Me.SetPointGrpBx.Controls.Add(Me.PVLabel2)
        Me.SetPointGrpBx.Controls.Add(Me.SPBtn2)
        Me.SetPointGrpBx.Controls.Add(Me.SP2Value)
        Me.SetPointGrpBx.Controls.Add(Me.SPLabel2)
        Me.SetPointGrpBx.Controls.Add(Me.PVValue1)
        Me.SetPointGrpBx.Controls.Add(Me.PVLabel1)
        Me.SetPointGrpBx.Controls.Add(Me.SPBtn1)
        Me.SetPointGrpBx.Controls.Add(Me.SP1Value)
        Me.SetPointGrpBx.Controls.Add(Me.SPLabel1)
        Me.ButtonStartProfile.Location = New System.Drawing.Point(8, 290)
        Me.ButtonStartProfile.Size = New System.Drawing.Size(180, 60)
        Me.ButtonStartProfile.Text = "START"
        Me.ButtonStartProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ButtonStartProfile.ForeColor = System.Drawing.Color.ForestGreen
        Me.ButtonStartProfile.Name = "ButtonStartProfile"
        Me.ButtonStartProfile.TabIndex = 1
        Me.ButtonPauseProfile.Location = New System.Drawing.Point(200, 290)
        Me.ButtonPauseProfile.Size = New System.Drawing.Size(180, 60)
        Me.ButtonPauseProfile.Text = "PAUSE"
        Me.ButtonPauseProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ButtonPauseProfile.Visible = False
        Me.ButtonPauseProfile.Name = "ButtonPauseProfile"
        Me.ButtonPauseProfile.TabIndex = 2
        Me.EventGrpBx.Location = New System.Drawing.Point(243, 680)
        Me.EventGrpBx.Size = New System.Drawing.Size(286, 159)
        Me.EventGrpBx.Text = "Events"
        Me.EventGrpBx.Name = "EventGrpBx"
        Me.EventBtn6.Location = New System.Drawing.Point(238, 52)
        Me.EventBtn6.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn6.Text = "OFF"
        Me.EventBtn6.Name = "EventBtn6"
        Me.EventBtn6.TabIndex = 3
        Me.EventBtn7.Location = New System.Drawing.Point(238, 86)
        Me.EventBtn7.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn7.Text = "OFF"
        Me.EventBtn7.Name = "EventBtn7"
        Me.EventBtn7.TabIndex = 4
        Me.EventBtn8.Location = New System.Drawing.Point(238, 120)
        Me.EventBtn8.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn8.Text = "OFF"
        Me.EventBtn8.Name = "EventBtn8"
        Me.EventBtn8.TabIndex = 5
        Me.EventBtn5.Location = New System.Drawing.Point(238, 18)
        Me.EventBtn5.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn5.Text = "OFF"
        Me.EventBtn5.Name = "EventBtn5"
        Me.EventBtn5.TabIndex = 6
        Me.EventBtn1.Location = New System.Drawing.Point(95, 18)
        Me.EventBtn1.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn1.Text = "OFF"
        Me.EventBtn1.Name = "EventBtn1"
        Me.EventBtn1.TabIndex = 7
        Me.EventText5.Location = New System.Drawing.Point(148, 18)
        Me.EventText5.Size = New System.Drawing.Size(88, 30)
        Me.EventText5.Text = "Event 5"
        Me.EventText5.ReadOnly = True
        Me.EventText5.Multiline = True
        Me.EventText5.Name = "EventText5"
        Me.EventText5.TabIndex = 8
        Me.EventBtn2.Location = New System.Drawing.Point(95, 52)
        Me.EventBtn2.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn2.Text = "OFF"
        Me.EventBtn2.Name = "EventBtn2"
        Me.EventBtn2.TabIndex = 9
        Me.EventText1.Location = New System.Drawing.Point(5, 18)
        Me.EventText1.Size = New System.Drawing.Size(88, 30)
        Me.EventText1.Text = "Event 1"
        Me.EventText1.ReadOnly = True
        Me.EventText1.Multiline = True
        Me.EventText1.Name = "EventText1"
        Me.EventText1.TabIndex = 10
        Me.EventText2.Location = New System.Drawing.Point(5, 52)
        Me.EventText2.Size = New System.Drawing.Size(88, 30)
        Me.EventText2.Text = "Event 2"
        Me.EventText2.ReadOnly = True
        Me.EventText2.Multiline = True
        Me.EventText2.Name = "EventText2"
        Me.EventText2.TabIndex = 11
        Me.EventBtn3.Location = New System.Drawing.Point(95, 86)
        Me.EventBtn3.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn3.Text = "OFF"
        Me.EventBtn3.Name = "EventBtn3"
        Me.EventBtn3.TabIndex = 12
        Me.EventText7.Location = New System.Drawing.Point(148, 86)
        Me.EventText7.Size = New System.Drawing.Size(88, 30)
        Me.EventText7.Text = "Event 7"
        Me.EventText7.ReadOnly = True
        Me.EventText7.Multiline = True
        Me.EventText7.Name = "EventText7"
        Me.EventText7.TabIndex = 13
        Me.EventText8.Location = New System.Drawing.Point(148, 120)
        Me.EventText8.Size = New System.Drawing.Size(88, 30)
        Me.EventText8.Text = "Event 8"
        Me.EventText8.ReadOnly = True
        Me.EventText8.Multiline = True
        Me.EventText8.Name = "EventText8"
        Me.EventText8.TabIndex = 14
        Me.EventText6.Location = New System.Drawing.Point(148, 52)
        Me.EventText6.Size = New System.Drawing.Size(88, 30)
        Me.EventText6.Text = "Event 6"
        Me.EventText6.ReadOnly = True
        Me.EventText6.Multiline = True
        Me.EventText6.Name = "EventText6"
        Me.EventText6.TabIndex = 15
        Me.EventText4.Location = New System.Drawing.Point(5, 120)
        Me.EventText4.Size = New System.Drawing.Size(88, 30)
        Me.EventText4.Text = "Event 4"
        Me.EventText4.ReadOnly = True
        Me.EventText4.Multiline = True
        Me.EventText4.Name = "EventText4"
        Me.EventText4.TabIndex = 16
        Me.EventText3.Location = New System.Drawing.Point(5, 86)
        Me.EventText3.Size = New System.Drawing.Size(88, 30)
        Me.EventText3.Text = "Event 3"
        Me.EventText3.ReadOnly = True
        Me.EventText3.Multiline = True
        Me.EventText3.Name = "EventText3"
        Me.EventText3.TabIndex = 17
        Me.ProfileGrpBx.Location = New System.Drawing.Point(928, 27)
        Me.ProfileGrpBx.Size = New System.Drawing.Size(398, 366)
        Me.ProfileGrpBx.Text = "Profile"
        Me.ProfileGrpBx.Name = "ProfileGrpBx"
        Me.Label6.AutoSize = False
        Me.Label6.Location = New System.Drawing.Point(8, 52)
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.Text = "Status:"
        Me.Label6.Name = "Label6"
        Me.ProfileStatusValue1.AutoSize = False
        Me.ProfileStatusValue1.Location = New System.Drawing.Point(90, 52)
        Me.ProfileStatusValue1.Size = New System.Drawing.Size(160, 24)
        Me.ProfileStatusValue1.Text = "----"
        Me.ProfileStatusValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ProfileStatusValue1.Name = "ProfileStatusValue1"
        Me.StepTypeValue1.AutoSize = False
        Me.StepTypeValue1.Location = New System.Drawing.Point(90, 80)
        Me.StepTypeValue1.Size = New System.Drawing.Size(160, 24)
        Me.StepTypeValue1.Text = "----"
        Me.StepTypeValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.StepTypeValue1.Name = "StepTypeValue1"
        Me.Label8.AutoSize = False
        Me.Label8.Location = New System.Drawing.Point(8, 108)
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.Text = "Step #:"
        Me.Label8.Name = "Label8"
        Me.TotalTimeLbl.AutoSize = False
        Me.TotalTimeLbl.Location = New System.Drawing.Point(8, 158)
        Me.TotalTimeLbl.Size = New System.Drawing.Size(120, 20)
        Me.TotalTimeLbl.Text = "Total Time Left:"
        Me.TotalTimeLbl.Name = "TotalTimeLbl"
        Me.Label7.AutoSize = False
        Me.Label7.Location = New System.Drawing.Point(8, 80)
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.Text = "Step:"
        Me.Label7.Name = "Label7"
        Me.StepTimeLbl.AutoSize = False
        Me.StepTimeLbl.Location = New System.Drawing.Point(8, 136)
        Me.StepTimeLbl.Size = New System.Drawing.Size(120, 20)
        Me.StepTimeLbl.Text = "Step Time Left:"
        Me.StepTimeLbl.Name = "StepTimeLbl"
        Me.PIDHeatValue1.AutoSize = False
        Me.PIDHeatValue1.Location = New System.Drawing.Point(1250, 573)
        Me.PIDHeatValue1.Size = New System.Drawing.Size(75, 17)
        Me.PIDHeatValue1.Text = "----"
        Me.PIDHeatValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDHeatValue1.Name = "PIDHeatValue1"
        Me.PIDHeatLbl1.AutoSize = False
        Me.PIDHeatLbl1.Location = New System.Drawing.Point(1128, 573)
        Me.PIDHeatLbl1.Size = New System.Drawing.Size(120, 17)
        Me.PIDHeatLbl1.Text = "PID 1 Heat %"
        Me.PIDHeatLbl1.Name = "PIDHeatLbl1"
        Me.PIDHeatValue2.AutoSize = False
        Me.PIDHeatValue2.Location = New System.Drawing.Point(1250, 609)
        Me.PIDHeatValue2.Size = New System.Drawing.Size(75, 17)
        Me.PIDHeatValue2.Text = "----"
        Me.PIDHeatValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDHeatValue2.Name = "PIDHeatValue2"
        Me.PIDHeatLbl2.AutoSize = False
        Me.PIDHeatLbl2.Location = New System.Drawing.Point(1128, 609)
        Me.PIDHeatLbl2.Size = New System.Drawing.Size(120, 17)
        Me.PIDHeatLbl2.Text = "PID 2 Heat %"
        Me.PIDHeatLbl2.Name = "PIDHeatLbl2"
        Me.AlarmGrpBx.Location = New System.Drawing.Point(534, 680)
        Me.AlarmGrpBx.Size = New System.Drawing.Size(391, 104)
        Me.AlarmGrpBx.Text = "Alarms"
        Me.AlarmGrpBx.Name = "AlarmGrpBx"
        Me.AlarmStatus1.AutoSize = False
        Me.AlarmStatus1.Location = New System.Drawing.Point(100, 16)
        Me.AlarmStatus1.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus1.Text = "----"
        Me.AlarmStatus1.Name = "AlarmStatus1"
        Me.AlarmLbl5.AutoSize = False
        Me.AlarmLbl5.Location = New System.Drawing.Point(195, 16)
        Me.AlarmLbl5.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl5.Text = "Alarm 5"
        Me.AlarmLbl5.Name = "AlarmLbl5"
        Me.AlarmStatus5.AutoSize = False
        Me.AlarmStatus5.Location = New System.Drawing.Point(290, 16)
        Me.AlarmStatus5.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus5.Text = "----"
        Me.AlarmStatus5.Name = "AlarmStatus5"
        Me.AlarmLbl1.AutoSize = False
        Me.AlarmLbl1.Location = New System.Drawing.Point(5, 16)
        Me.AlarmLbl1.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl1.Text = "Alarm 1"
        Me.AlarmLbl1.Name = "AlarmLbl1"
        Me.MouseValueY.AutoSize = False
        Me.MouseValueY.Location = New System.Drawing.Point(700, 40)
        Me.MouseValueY.Size = New System.Drawing.Size(200, 18)
        Me.MouseValueY.Text = "----"
        Me.MouseValueY.Visible = False
        Me.MouseValueY.Name = "MouseValueY"
        Me.MouseValueX.AutoSize = False
        Me.MouseValueX.Location = New System.Drawing.Point(700, 60)
        Me.MouseValueX.Size = New System.Drawing.Size(200, 18)
        Me.MouseValueX.Text = "----"
        Me.MouseValueX.Visible = False
        Me.MouseValueX.Name = "MouseValueX"
        Me.CurrentSetpoint1.AutoSize = False
        Me.CurrentSetpoint1.Location = New System.Drawing.Point(1050, 609)
        Me.CurrentSetpoint1.Size = New System.Drawing.Size(75, 17)
        Me.CurrentSetpoint1.Text = "----"
        Me.CurrentSetpoint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurrentSetpoint1.Name = "CurrentSetpoint1"
        Me.TargetSPLbl1.AutoSize = False
        Me.TargetSPLbl1.Location = New System.Drawing.Point(928, 645)
        Me.TargetSPLbl1.Size = New System.Drawing.Size(120, 17)
        Me.TargetSPLbl1.Text = "Target SP 1"
        Me.TargetSPLbl1.Name = "TargetSPLbl1"
        Me.StepTimeRemainLbl.AutoSize = False
        Me.StepTimeRemainLbl.Location = New System.Drawing.Point(130, 136)
        Me.StepTimeRemainLbl.Size = New System.Drawing.Size(110, 20)
        Me.StepTimeRemainLbl.Text = "00:00:--"
        Me.StepTimeRemainLbl.Name = "StepTimeRemainLbl"
        Me.TotalTimeRaimLbl.AutoSize = False
        Me.TotalTimeRaimLbl.Location = New System.Drawing.Point(130, 158)
        Me.TotalTimeRaimLbl.Size = New System.Drawing.Size(110, 20)
        Me.TotalTimeRaimLbl.Text = "00:00:--"
        Me.TotalTimeRaimLbl.Name = "TotalTimeRaimLbl"
        Me.StepNumber.AutoSize = False
        Me.StepNumber.Location = New System.Drawing.Point(90, 108)
        Me.StepNumber.Size = New System.Drawing.Size(50, 24)
        Me.StepNumber.Text = "0"
        Me.StepNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.StepNumber.Name = "StepNumber"
        Me.CurrentSPLbl1.AutoSize = False
        Me.CurrentSPLbl1.Location = New System.Drawing.Point(928, 609)
        Me.CurrentSPLbl1.Size = New System.Drawing.Size(120, 17)
        Me.CurrentSPLbl1.Text = "Current SP 1"
        Me.CurrentSPLbl1.Name = "CurrentSPLbl1"
        Me.Zone1Lbl.AutoSize = False
        Me.Zone1Lbl.Location = New System.Drawing.Point(928, 465)
        Me.Zone1Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Zone1Lbl.Text = "Zone 1"
        Me.Zone1Lbl.Name = "Zone1Lbl"
        Me.TargetSetpoint1.AutoSize = False
        Me.TargetSetpoint1.Location = New System.Drawing.Point(1050, 645)
        Me.TargetSetpoint1.Size = New System.Drawing.Size(75, 17)
        Me.TargetSetpoint1.Text = "----"
        Me.TargetSetpoint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TargetSetpoint1.Name = "TargetSetpoint1"
        Me.PIDCoolValue2.AutoSize = False
        Me.PIDCoolValue2.Location = New System.Drawing.Point(1250, 627)
        Me.PIDCoolValue2.Size = New System.Drawing.Size(75, 17)
        Me.PIDCoolValue2.Text = "----"
        Me.PIDCoolValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDCoolValue2.Name = "PIDCoolValue2"
        Me.PIDCoolLbl2.AutoSize = False
        Me.PIDCoolLbl2.Location = New System.Drawing.Point(1128, 627)
        Me.PIDCoolLbl2.Size = New System.Drawing.Size(120, 17)
        Me.PIDCoolLbl2.Text = "PID 2 Cool %"
        Me.PIDCoolLbl2.Name = "PIDCoolLbl2"
        Me.PIDCoolValue1.AutoSize = False
        Me.PIDCoolValue1.Location = New System.Drawing.Point(1250, 591)
        Me.PIDCoolValue1.Size = New System.Drawing.Size(75, 17)
        Me.PIDCoolValue1.Text = "----"
        Me.PIDCoolValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDCoolValue1.Name = "PIDCoolValue1"
        Me.PIDCoolLbl1.AutoSize = False
        Me.PIDCoolLbl1.Location = New System.Drawing.Point(1128, 591)
        Me.PIDCoolLbl1.Size = New System.Drawing.Size(120, 17)
        Me.PIDCoolLbl1.Text = "PID 1 Cool %"
        Me.PIDCoolLbl1.Name = "PIDCoolLbl1"
        Me.ZoneValue1.AutoSize = False
        Me.ZoneValue1.Location = New System.Drawing.Point(1050, 465)
        Me.ZoneValue1.Size = New System.Drawing.Size(75, 17)
        Me.ZoneValue1.Text = "----"
        Me.ZoneValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ZoneValue1.Name = "ZoneValue1"
        Me.ZoneValue2.AutoSize = False
        Me.ZoneValue2.Location = New System.Drawing.Point(1050, 483)
        Me.ZoneValue2.Size = New System.Drawing.Size(75, 17)
        Me.ZoneValue2.Text = "----"
        Me.ZoneValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ZoneValue2.Name = "ZoneValue2"
        Me.ZoneValue4.AutoSize = False
        Me.ZoneValue4.Location = New System.Drawing.Point(1050, 519)
        Me.ZoneValue4.Size = New System.Drawing.Size(75, 17)
        Me.ZoneValue4.Text = "----"
        Me.ZoneValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ZoneValue4.Name = "ZoneValue4"
        Me.Zone2Lbl.AutoSize = False
        Me.Zone2Lbl.Location = New System.Drawing.Point(928, 483)
        Me.Zone2Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Zone2Lbl.Text = "Zone 2"
        Me.Zone2Lbl.Name = "Zone2Lbl"
        Me.PIDHeatValue3.AutoSize = False
        Me.PIDHeatValue3.Location = New System.Drawing.Point(1250, 645)
        Me.PIDHeatValue3.Size = New System.Drawing.Size(75, 17)
        Me.PIDHeatValue3.Text = "----"
        Me.PIDHeatValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDHeatValue3.Name = "PIDHeatValue3"
        Me.PIDCoolValue3.AutoSize = False
        Me.PIDCoolValue3.Location = New System.Drawing.Point(1250, 663)
        Me.PIDCoolValue3.Size = New System.Drawing.Size(75, 17)
        Me.PIDCoolValue3.Text = "----"
        Me.PIDCoolValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDCoolValue3.Name = "PIDCoolValue3"
        Me.PIDHeatValue4.AutoSize = False
        Me.PIDHeatValue4.Location = New System.Drawing.Point(1250, 681)
        Me.PIDHeatValue4.Size = New System.Drawing.Size(75, 17)
        Me.PIDHeatValue4.Text = "----"
        Me.PIDHeatValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDHeatValue4.Name = "PIDHeatValue4"
        Me.PIDCoolValue4.AutoSize = False
        Me.PIDCoolValue4.Location = New System.Drawing.Point(1250, 699)
        Me.PIDCoolValue4.Size = New System.Drawing.Size(75, 17)
        Me.PIDCoolValue4.Text = "----"
        Me.PIDCoolValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PIDCoolValue4.Name = "PIDCoolValue4"
        Me.LimitValue1.AutoSize = False
        Me.LimitValue1.Location = New System.Drawing.Point(1050, 573)
        Me.LimitValue1.Size = New System.Drawing.Size(75, 17)
        Me.LimitValue1.Text = "----"
        Me.LimitValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LimitValue1.Name = "LimitValue1"
        Me.LimitValue2.AutoSize = False
        Me.LimitValue2.Location = New System.Drawing.Point(1050, 591)
        Me.LimitValue2.Size = New System.Drawing.Size(75, 17)
        Me.LimitValue2.Text = "----"
        Me.LimitValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LimitValue2.Name = "LimitValue2"
        Me.Zone3Lbl.AutoSize = False
        Me.Zone3Lbl.Location = New System.Drawing.Point(928, 501)
        Me.Zone3Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Zone3Lbl.Text = "Zone 3"
        Me.Zone3Lbl.Name = "Zone3Lbl"
        Me.Zone4Lbl.AutoSize = False
        Me.Zone4Lbl.Location = New System.Drawing.Point(928, 519)
        Me.Zone4Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Zone4Lbl.Text = "Zone 4"
        Me.Zone4Lbl.Name = "Zone4Lbl"
        Me.Limit1Lbl.AutoSize = False
        Me.Limit1Lbl.Location = New System.Drawing.Point(928, 573)
        Me.Limit1Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Limit1Lbl.Text = "Limit 1"
        Me.Limit1Lbl.Name = "Limit1Lbl"
        Me.Limit2Lbl.AutoSize = False
        Me.Limit2Lbl.Location = New System.Drawing.Point(928, 591)
        Me.Limit2Lbl.Size = New System.Drawing.Size(120, 17)
        Me.Limit2Lbl.Text = "Limit 2"
        Me.Limit2Lbl.Name = "Limit2Lbl"
        Me.PIDCoolLbl3.AutoSize = False
        Me.PIDCoolLbl3.Location = New System.Drawing.Point(1128, 663)
        Me.PIDCoolLbl3.Size = New System.Drawing.Size(120, 17)
        Me.PIDCoolLbl3.Text = "PID 3 Cool %"
        Me.PIDCoolLbl3.Name = "PIDCoolLbl3"
        Me.PIDCoolLbl4.AutoSize = False
        Me.PIDCoolLbl4.Location = New System.Drawing.Point(1128, 699)
        Me.PIDCoolLbl4.Size = New System.Drawing.Size(120, 17)
        Me.PIDCoolLbl4.Text = "PID 4 Cool %"
        Me.PIDCoolLbl4.Name = "PIDCoolLbl4"
        Me.PIDHeatLbl3.AutoSize = False
        Me.PIDHeatLbl3.Location = New System.Drawing.Point(1128, 645)
        Me.PIDHeatLbl3.Size = New System.Drawing.Size(120, 17)
        Me.PIDHeatLbl3.Text = "PID 3 Heat %"
        Me.PIDHeatLbl3.Name = "PIDHeatLbl3"
        Me.PIDHeatLbl4.AutoSize = False
        Me.PIDHeatLbl4.Location = New System.Drawing.Point(1128, 681)
        Me.PIDHeatLbl4.Size = New System.Drawing.Size(120, 17)
        Me.PIDHeatLbl4.Text = "PID 4 Heat %"
        Me.PIDHeatLbl4.Name = "PIDHeatLbl4"
        Me.EventBtn4.Location = New System.Drawing.Point(95, 120)
        Me.EventBtn4.Size = New System.Drawing.Size(45, 30)
        Me.EventBtn4.Text = "OFF"
        Me.EventBtn4.Name = "EventBtn4"
        Me.EventBtn4.TabIndex = 18
        Me.SPLbl1.AutoSize = False
        Me.SPLbl1.Location = New System.Drawing.Point(928, 699)
        Me.SPLbl1.Size = New System.Drawing.Size(120, 17)
        Me.SPLbl1.Text = "Setpoint 1"
        Me.SPLbl1.Name = "SPLbl1"
        Me.SPLbl2.AutoSize = False
        Me.SPLbl2.Location = New System.Drawing.Point(928, 717)
        Me.SPLbl2.Size = New System.Drawing.Size(120, 17)
        Me.SPLbl2.Text = "Setpoint 2"
        Me.SPLbl2.Name = "SPLbl2"
        Me.SPLbl3.AutoSize = False
        Me.SPLbl3.Location = New System.Drawing.Point(1128, 465)
        Me.SPLbl3.Size = New System.Drawing.Size(120, 17)
        Me.SPLbl3.Text = "Setpoint 3"
        Me.SPLbl3.Name = "SPLbl3"
        Me.SPLbl4.AutoSize = False
        Me.SPLbl4.Location = New System.Drawing.Point(1128, 483)
        Me.SPLbl4.Size = New System.Drawing.Size(120, 17)
        Me.SPLbl4.Text = "Setpoint 4"
        Me.SPLbl4.Name = "SPLbl4"
        Me.SPValue1.AutoSize = False
        Me.SPValue1.Location = New System.Drawing.Point(1050, 699)
        Me.SPValue1.Size = New System.Drawing.Size(75, 17)
        Me.SPValue1.Text = "----"
        Me.SPValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SPValue1.Name = "SPValue1"
        Me.SPValue2.AutoSize = False
        Me.SPValue2.Location = New System.Drawing.Point(1050, 717)
        Me.SPValue2.Size = New System.Drawing.Size(75, 17)
        Me.SPValue2.Text = "----"
        Me.SPValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SPValue2.Name = "SPValue2"
        Me.SPValue3.AutoSize = False
        Me.SPValue3.Location = New System.Drawing.Point(1250, 465)
        Me.SPValue3.Size = New System.Drawing.Size(75, 17)
        Me.SPValue3.Text = "----"
        Me.SPValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SPValue3.Name = "SPValue3"
        Me.SPValue4.AutoSize = False
        Me.SPValue4.Location = New System.Drawing.Point(1250, 483)
        Me.SPValue4.Size = New System.Drawing.Size(75, 17)
        Me.SPValue4.Text = "----"
        Me.SPValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SPValue4.Name = "SPValue4"
        Me.AlarmLbl8.AutoSize = False
        Me.AlarmLbl8.Location = New System.Drawing.Point(195, 79)
        Me.AlarmLbl8.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl8.Text = "Alarm 8"
        Me.AlarmLbl8.Name = "AlarmLbl8"
        Me.AlarmStatus8.AutoSize = False
        Me.AlarmStatus8.Location = New System.Drawing.Point(290, 79)
        Me.AlarmStatus8.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus8.Text = "----"
        Me.AlarmStatus8.Name = "AlarmStatus8"
        Me.AlarmStatus4.AutoSize = False
        Me.AlarmStatus4.Location = New System.Drawing.Point(100, 79)
        Me.AlarmStatus4.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus4.Text = "----"
        Me.AlarmStatus4.Name = "AlarmStatus4"
        Me.Label11.AutoSize = False
        Me.Label11.Location = New System.Drawing.Point(928, 681)
        Me.Label11.Size = New System.Drawing.Size(120, 17)
        Me.Label11.Text = ""
        Me.Label11.Name = "Label11"
        Me.Label12.AutoSize = False
        Me.Label12.Location = New System.Drawing.Point(1050, 681)
        Me.Label12.Size = New System.Drawing.Size(75, 17)
        Me.Label12.Text = ""
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.Name = "Label12"
        Me.AlarmLbl4.AutoSize = False
        Me.AlarmLbl4.Location = New System.Drawing.Point(5, 79)
        Me.AlarmLbl4.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl4.Text = "Alarm 4"
        Me.AlarmLbl4.Name = "AlarmLbl4"
        Me.AlarmStatus2.AutoSize = False
        Me.AlarmStatus2.Location = New System.Drawing.Point(100, 37)
        Me.AlarmStatus2.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus2.Text = "----"
        Me.AlarmStatus2.Name = "AlarmStatus2"
        Me.AlarmLbl6.AutoSize = False
        Me.AlarmLbl6.Location = New System.Drawing.Point(195, 37)
        Me.AlarmLbl6.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl6.Text = "Alarm 6"
        Me.AlarmLbl6.Name = "AlarmLbl6"
        Me.AlarmStatus6.AutoSize = False
        Me.AlarmStatus6.Location = New System.Drawing.Point(290, 37)
        Me.AlarmStatus6.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus6.Text = "----"
        Me.AlarmStatus6.Name = "AlarmStatus6"
        Me.AlarmLbl2.AutoSize = False
        Me.AlarmLbl2.Location = New System.Drawing.Point(5, 37)
        Me.AlarmLbl2.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl2.Text = "Alarm 2"
        Me.AlarmLbl2.Name = "AlarmLbl2"
        Me.AlarmStatus3.AutoSize = False
        Me.AlarmStatus3.Location = New System.Drawing.Point(100, 58)
        Me.AlarmStatus3.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus3.Text = "----"
        Me.AlarmStatus3.Name = "AlarmStatus3"
        Me.AlarmLbl7.AutoSize = False
        Me.AlarmLbl7.Location = New System.Drawing.Point(195, 58)
        Me.AlarmLbl7.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl7.Text = "Alarm 7"
        Me.AlarmLbl7.Name = "AlarmLbl7"
        Me.AlarmStatus7.AutoSize = False
        Me.AlarmStatus7.Location = New System.Drawing.Point(290, 58)
        Me.AlarmStatus7.Size = New System.Drawing.Size(90, 18)
        Me.AlarmStatus7.Text = "----"
        Me.AlarmStatus7.Name = "AlarmStatus7"
        Me.AlarmLbl3.AutoSize = False
        Me.AlarmLbl3.Location = New System.Drawing.Point(5, 58)
        Me.AlarmLbl3.Size = New System.Drawing.Size(95, 18)
        Me.AlarmLbl3.Text = "Alarm 3"
        Me.AlarmLbl3.Name = "AlarmLbl3"
        Me.LimitGrpBx.Location = New System.Drawing.Point(648, 788)
        Me.LimitGrpBx.Size = New System.Drawing.Size(197, 60)
        Me.LimitGrpBx.Text = "Limits"
        Me.LimitGrpBx.Name = "LimitGrpBx"
        Me.LimitLabel2.AutoSize = False
        Me.LimitLabel2.Location = New System.Drawing.Point(5, 36)
        Me.LimitLabel2.Size = New System.Drawing.Size(90, 18)
        Me.LimitLabel2.Text = "Limit 2"
        Me.LimitLabel2.Name = "LimitLabel2"
        Me.LimitStatus2.AutoSize = False
        Me.LimitStatus2.Location = New System.Drawing.Point(100, 36)
        Me.LimitStatus2.Size = New System.Drawing.Size(90, 18)
        Me.LimitStatus2.Text = "----"
        Me.LimitStatus2.Name = "LimitStatus2"
        Me.LimitLabel1.AutoSize = False
        Me.LimitLabel1.Location = New System.Drawing.Point(5, 16)
        Me.LimitLabel1.Size = New System.Drawing.Size(90, 18)
        Me.LimitLabel1.Text = "Limit 1"
        Me.LimitLabel1.Name = "LimitLabel1"
        Me.LimitStatus1.AutoSize = False
        Me.LimitStatus1.Location = New System.Drawing.Point(100, 16)
        Me.LimitStatus1.Size = New System.Drawing.Size(90, 18)
        Me.LimitStatus1.Text = "----"
        Me.LimitStatus1.Name = "LimitStatus1"
        Me.CurrentSPLbl2.AutoSize = False
        Me.CurrentSPLbl2.Location = New System.Drawing.Point(928, 627)
        Me.CurrentSPLbl2.Size = New System.Drawing.Size(120, 17)
        Me.CurrentSPLbl2.Text = "Current SP 2"
        Me.CurrentSPLbl2.Name = "CurrentSPLbl2"
        Me.TargetSetpoint2.AutoSize = False
        Me.TargetSetpoint2.Location = New System.Drawing.Point(1050, 663)
        Me.TargetSetpoint2.Size = New System.Drawing.Size(75, 17)
        Me.TargetSetpoint2.Text = "----"
        Me.TargetSetpoint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TargetSetpoint2.Name = "TargetSetpoint2"
        Me.CurrentSetpoint2.AutoSize = False
        Me.CurrentSetpoint2.Location = New System.Drawing.Point(1050, 627)
        Me.CurrentSetpoint2.Size = New System.Drawing.Size(75, 17)
        Me.CurrentSetpoint2.Text = "----"
        Me.CurrentSetpoint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurrentSetpoint2.Name = "CurrentSetpoint2"
        Me.TargetSPLbl2.AutoSize = False
        Me.TargetSPLbl2.Location = New System.Drawing.Point(928, 663)
        Me.TargetSPLbl2.Size = New System.Drawing.Size(120, 17)
        Me.TargetSPLbl2.Text = "Target SP 2"
        Me.TargetSPLbl2.Name = "TargetSPLbl2"
        Me.CurSPValue1.AutoSize = False
        Me.CurSPValue1.Location = New System.Drawing.Point(1250, 501)
        Me.CurSPValue1.Size = New System.Drawing.Size(75, 17)
        Me.CurSPValue1.Text = "----"
        Me.CurSPValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurSPValue1.Name = "CurSPValue1"
        Me.CurSPLbl1.AutoSize = False
        Me.CurSPLbl1.Location = New System.Drawing.Point(1128, 501)
        Me.CurSPLbl1.Size = New System.Drawing.Size(120, 17)
        Me.CurSPLbl1.Text = "Current SP 1"
        Me.CurSPLbl1.Name = "CurSPLbl1"
        Me.CurSPValue2.AutoSize = False
        Me.CurSPValue2.Location = New System.Drawing.Point(1250, 519)
        Me.CurSPValue2.Size = New System.Drawing.Size(75, 17)
        Me.CurSPValue2.Text = "----"
        Me.CurSPValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurSPValue2.Name = "CurSPValue2"
        Me.CurSPLbl2.AutoSize = False
        Me.CurSPLbl2.Location = New System.Drawing.Point(1128, 519)
        Me.CurSPLbl2.Size = New System.Drawing.Size(120, 17)
        Me.CurSPLbl2.Text = "Current SP 2"
        Me.CurSPLbl2.Name = "CurSPLbl2"
        Me.CurSPValue4.AutoSize = False
        Me.CurSPValue4.Location = New System.Drawing.Point(1250, 555)
        Me.CurSPValue4.Size = New System.Drawing.Size(75, 17)
        Me.CurSPValue4.Text = "----"
        Me.CurSPValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurSPValue4.Name = "CurSPValue4"
        Me.CurSPLbl4.AutoSize = False
        Me.CurSPLbl4.Location = New System.Drawing.Point(1128, 555)
        Me.CurSPLbl4.Size = New System.Drawing.Size(120, 17)
        Me.CurSPLbl4.Text = "Current SP 4"
        Me.CurSPLbl4.Name = "CurSPLbl4"
        Me.CurSPValue3.AutoSize = False
        Me.CurSPValue3.Location = New System.Drawing.Point(1250, 537)
        Me.CurSPValue3.Size = New System.Drawing.Size(75, 17)
        Me.CurSPValue3.Text = "----"
        Me.CurSPValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CurSPValue3.Name = "CurSPValue3"
        Me.CurSPLbl3.AutoSize = False
        Me.CurSPLbl3.Location = New System.Drawing.Point(1128, 537)
        Me.CurSPLbl3.Size = New System.Drawing.Size(120, 17)
        Me.CurSPLbl3.Text = "Current SP 3"
        Me.CurSPLbl3.Name = "CurSPLbl3"
        Me.LoadingData.AutoSize = False
        Me.LoadingData.Location = New System.Drawing.Point(380, 40)
        Me.LoadingData.Size = New System.Drawing.Size(160, 20)
        Me.LoadingData.Text = "Loading Data..."
        Me.LoadingData.ForeColor = System.Drawing.Color.Gray
        Me.LoadingData.Name = "LoadingData"
        Me.EnableLbl.AutoSize = False
        Me.EnableLbl.Location = New System.Drawing.Point(850, 790)
        Me.EnableLbl.Size = New System.Drawing.Size(50, 18)
        Me.EnableLbl.Text = "OFF"
        Me.EnableLbl.ForeColor = System.Drawing.Color.Gray
        Me.EnableLbl.Name = "EnableLbl"
        Me.SetPointGrpBx.Location = New System.Drawing.Point(928, 27)
        Me.SetPointGrpBx.Size = New System.Drawing.Size(390, 432)
        Me.SetPointGrpBx.Text = "Set Points"
        Me.SetPointGrpBx.Visible = False
        Me.SetPointGrpBx.Name = "SetPointGrpBx"
        Me.PVValue4.AutoSize = False
        Me.PVValue4.Location = New System.Drawing.Point(190, 326)
        Me.PVValue4.Size = New System.Drawing.Size(190, 30)
        Me.PVValue4.Text = "----"
        Me.PVValue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PVValue4.Name = "PVValue4"
        Me.PVLabel4.AutoSize = False
        Me.PVLabel4.Location = New System.Drawing.Point(8, 326)
        Me.PVLabel4.Size = New System.Drawing.Size(180, 22)
        Me.PVLabel4.Text = "PV 4"
        Me.PVLabel4.Name = "PVLabel4"
        Me.SPBtn4.Location = New System.Drawing.Point(305, 360)
        Me.SPBtn4.Size = New System.Drawing.Size(75, 34)
        Me.SPBtn4.Text = "Set"
        Me.SPBtn4.Name = "SPBtn4"
        Me.SPBtn4.TabIndex = 19
        Me.SP4Value.AutoSize = False
        Me.SP4Value.Location = New System.Drawing.Point(190, 362)
        Me.SP4Value.Size = New System.Drawing.Size(110, 30)
        Me.SP4Value.Text = "----"
        Me.SP4Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.SP4Value.Name = "SP4Value"
        Me.SPLabel4.AutoSize = False
        Me.SPLabel4.Location = New System.Drawing.Point(8, 362)
        Me.SPLabel4.Size = New System.Drawing.Size(180, 22)
        Me.SPLabel4.Text = "SP 4"
        Me.SPLabel4.Name = "SPLabel4"
        Me.PVValue3.AutoSize = False
        Me.PVValue3.Location = New System.Drawing.Point(190, 224)
        Me.PVValue3.Size = New System.Drawing.Size(190, 30)
        Me.PVValue3.Text = "----"
        Me.PVValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PVValue3.Name = "PVValue3"
        Me.PVLabel3.AutoSize = False
        Me.PVLabel3.Location = New System.Drawing.Point(8, 224)
        Me.PVLabel3.Size = New System.Drawing.Size(180, 22)
        Me.PVLabel3.Text = "PV 3"
        Me.PVLabel3.Name = "PVLabel3"
        Me.SPBtn3.Location = New System.Drawing.Point(305, 258)
        Me.SPBtn3.Size = New System.Drawing.Size(75, 34)
        Me.SPBtn3.Text = "Set"
        Me.SPBtn3.Name = "SPBtn3"
        Me.SPBtn3.TabIndex = 20
        Me.SP3Value.AutoSize = False
        Me.SP3Value.Location = New System.Drawing.Point(190, 260)
        Me.SP3Value.Size = New System.Drawing.Size(110, 30)
        Me.SP3Value.Text = "----"
        Me.SP3Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.SP3Value.Name = "SP3Value"
        Me.SPLabel3.AutoSize = False
        Me.SPLabel3.Location = New System.Drawing.Point(8, 260)
        Me.SPLabel3.Size = New System.Drawing.Size(180, 22)
        Me.SPLabel3.Text = "SP 3"
        Me.SPLabel3.Name = "SPLabel3"
        Me.PVValue2.AutoSize = False
        Me.PVValue2.Location = New System.Drawing.Point(190, 122)
        Me.PVValue2.Size = New System.Drawing.Size(190, 30)
        Me.PVValue2.Text = "----"
        Me.PVValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PVValue2.Name = "PVValue2"
        Me.PVLabel2.AutoSize = False
        Me.PVLabel2.Location = New System.Drawing.Point(8, 122)
        Me.PVLabel2.Size = New System.Drawing.Size(180, 22)
        Me.PVLabel2.Text = "PV 2"
        Me.PVLabel2.Name = "PVLabel2"
        Me.SPBtn2.Location = New System.Drawing.Point(305, 156)
        Me.SPBtn2.Size = New System.Drawing.Size(75, 34)
        Me.SPBtn2.Text = "Set"
        Me.SPBtn2.Name = "SPBtn2"
        Me.SPBtn2.TabIndex = 21
        Me.SP2Value.AutoSize = False
        Me.SP2Value.Location = New System.Drawing.Point(190, 158)
        Me.SP2Value.Size = New System.Drawing.Size(110, 30)
        Me.SP2Value.Text = "----"
        Me.SP2Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.SP2Value.Name = "SP2Value"
        Me.SPLabel2.AutoSize = False
        Me.SPLabel2.Location = New System.Drawing.Point(8, 158)
        Me.SPLabel2.Size = New System.Drawing.Size(180, 22)
        Me.SPLabel2.Text = "SP 2"
        Me.SPLabel2.Name = "SPLabel2"
        Me.PVValue1.AutoSize = False
        Me.PVValue1.Location = New System.Drawing.Point(190, 20)
        Me.PVValue1.Size = New System.Drawing.Size(190, 30)
        Me.PVValue1.Text = "----"
        Me.PVValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.PVValue1.Name = "PVValue1"
        Me.PVLabel1.AutoSize = False
        Me.PVLabel1.Location = New System.Drawing.Point(8, 20)
        Me.PVLabel1.Size = New System.Drawing.Size(180, 22)
        Me.PVLabel1.Text = "PV 1"
        Me.PVLabel1.Name = "PVLabel1"
        Me.SPBtn1.Location = New System.Drawing.Point(305, 54)
        Me.SPBtn1.Size = New System.Drawing.Size(75, 34)
        Me.SPBtn1.Text = "Set"
        Me.SPBtn1.Name = "SPBtn1"
        Me.SPBtn1.TabIndex = 22
        Me.SP1Value.AutoSize = False
        Me.SP1Value.Location = New System.Drawing.Point(190, 56)
        Me.SP1Value.Size = New System.Drawing.Size(110, 30)
        Me.SP1Value.Text = "----"
        Me.SP1Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.SP1Value.Name = "SP1Value"
        Me.SPLabel1.AutoSize = False
        Me.SPLabel1.Location = New System.Drawing.Point(8, 56)
        Me.SPLabel1.Size = New System.Drawing.Size(180, 22)
        Me.SPLabel1.Text = "SP 1"
        Me.SPLabel1.Name = "SPLabel1"
        Me.LAutoScaleLbl.AutoSize = False
        Me.LAutoScaleLbl.Location = New System.Drawing.Point(10, 655)
        Me.LAutoScaleLbl.Size = New System.Drawing.Size(150, 15)
        Me.LAutoScaleLbl.Text = "Left Auto Scale On"
        Me.LAutoScaleLbl.Name = "LAutoScaleLbl"
        Me.RAutoScaleLbl.AutoSize = False
        Me.RAutoScaleLbl.Location = New System.Drawing.Point(770, 655)
        Me.RAutoScaleLbl.Size = New System.Drawing.Size(150, 15)
        Me.RAutoScaleLbl.Text = "Right Auto Scale On"
        Me.RAutoScaleLbl.Name = "RAutoScaleLbl"
        Me.GraphStatLbl.AutoSize = False
        Me.GraphStatLbl.Location = New System.Drawing.Point(2, 155)
        Me.GraphStatLbl.Size = New System.Drawing.Size(231, 25)
        Me.GraphStatLbl.Text = "Trending"
        Me.GraphStatLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GraphStatLbl.BackColor = System.Drawing.Color.Lime
        Me.GraphStatLbl.Name = "GraphStatLbl"
        Me.ForwardButton.Location = New System.Drawing.Point(111, 18)
        Me.ForwardButton.Size = New System.Drawing.Size(39, 39)
        Me.ForwardButton.Text = ">>"
        Me.ForwardButton.Name = "ForwardButton"
        Me.ForwardButton.TabIndex = 23
        Me.PlayBtn.Location = New System.Drawing.Point(66, 18)
        Me.PlayBtn.Size = New System.Drawing.Size(39, 39)
        Me.PlayBtn.Text = ">"
        Me.PlayBtn.Visible = False
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.TabIndex = 24
        Me.PauseBtn.Location = New System.Drawing.Point(66, 18)
        Me.PauseBtn.Size = New System.Drawing.Size(39, 39)
        Me.PauseBtn.Text = "||"
        Me.PauseBtn.Name = "PauseBtn"
        Me.PauseBtn.TabIndex = 25
        Me.RewindButton.Location = New System.Drawing.Point(23, 18)
        Me.RewindButton.Size = New System.Drawing.Size(39, 39)
        Me.RewindButton.Text = "<<"
        Me.RewindButton.Name = "RewindButton"
        Me.RewindButton.TabIndex = 26
        Me.ClearTrendBtn.Location = New System.Drawing.Point(168, 18)
        Me.ClearTrendBtn.Size = New System.Drawing.Size(60, 39)
        Me.ClearTrendBtn.Text = "Clear"
        Me.ClearTrendBtn.Name = "ClearTrendBtn"
        Me.ClearTrendBtn.TabIndex = 27
        Me.ZoomOutBtn.Location = New System.Drawing.Point(3, 62)
        Me.ZoomOutBtn.Size = New System.Drawing.Size(76, 45)
        Me.ZoomOutBtn.Text = "Zoom Out"
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.TabIndex = 28
        Me.StartTimeValue.AutoSize = False
        Me.StartTimeValue.Location = New System.Drawing.Point(92, 112)
        Me.StartTimeValue.Size = New System.Drawing.Size(135, 16)
        Me.StartTimeValue.Text = ""
        Me.StartTimeValue.Name = "StartTimeValue"
        Me.TrendStartLbl.AutoSize = False
        Me.TrendStartLbl.Location = New System.Drawing.Point(7, 112)
        Me.TrendStartLbl.Size = New System.Drawing.Size(80, 16)
        Me.TrendStartLbl.Text = "Start Time:"
        Me.TrendStartLbl.Name = "TrendStartLbl"
        Me.TrendStopLbl.AutoSize = False
        Me.TrendStopLbl.Location = New System.Drawing.Point(7, 132)
        Me.TrendStopLbl.Size = New System.Drawing.Size(80, 16)
        Me.TrendStopLbl.Text = "Stop Time:"
        Me.TrendStopLbl.Name = "TrendStopLbl"
        Me.StopTimeValue.AutoSize = False
        Me.StopTimeValue.Location = New System.Drawing.Point(92, 132)
        Me.StopTimeValue.Size = New System.Drawing.Size(135, 16)
        Me.StopTimeValue.Text = ""
        Me.StopTimeValue.Name = "StopTimeValue"
        Me.TrendControlGrpBx.Location = New System.Drawing.Point(3, 680)
        Me.TrendControlGrpBx.Size = New System.Drawing.Size(235, 186)
        Me.TrendControlGrpBx.Text = "Trend Control"
        Me.TrendControlGrpBx.Name = "TrendControlGrpBx"
        Me.WaitEventLbl.AutoSize = False
        Me.WaitEventLbl.Location = New System.Drawing.Point(150, 262)
        Me.WaitEventLbl.Size = New System.Drawing.Size(240, 20)
        Me.WaitEventLbl.Text = "Waiting For Event"
        Me.WaitEventLbl.ForeColor = System.Drawing.Color.DarkRed
        Me.WaitEventLbl.Visible = False
        Me.WaitEventLbl.Name = "WaitEventLbl"
        Me.DigitalIn1.AutoSize = False
        Me.DigitalIn1.Location = New System.Drawing.Point(5, 14)
        Me.DigitalIn1.Size = New System.Drawing.Size(98, 15)
        Me.DigitalIn1.Text = "Digital In 1"
        Me.DigitalIn1.Name = "DigitalIn1"
        Me.DigitalIn2.AutoSize = False
        Me.DigitalIn2.Location = New System.Drawing.Point(5, 29)
        Me.DigitalIn2.Size = New System.Drawing.Size(98, 15)
        Me.DigitalIn2.Text = "Digital In 2"
        Me.DigitalIn2.Name = "DigitalIn2"
        Me.DigitalIn3.AutoSize = False
        Me.DigitalIn3.Location = New System.Drawing.Point(5, 44)
        Me.DigitalIn3.Size = New System.Drawing.Size(98, 15)
        Me.DigitalIn3.Text = "Digital In 3"
        Me.DigitalIn3.Name = "DigitalIn3"
        Me.DigitalIn4.AutoSize = False
        Me.DigitalIn4.Location = New System.Drawing.Point(5, 59)
        Me.DigitalIn4.Size = New System.Drawing.Size(98, 15)
        Me.DigitalIn4.Text = "Digital In 4"
        Me.DigitalIn4.Name = "DigitalIn4"
        Me.DigitalInGpBx.Location = New System.Drawing.Point(534, 788)
        Me.DigitalInGpBx.Size = New System.Drawing.Size(108, 78)
        Me.DigitalInGpBx.Text = "Digital Inputs"
        Me.DigitalInGpBx.Name = "DigitalInGpBx"
        Me.ActiveProfileLbl.AutoSize = False
        Me.ActiveProfileLbl.Location = New System.Drawing.Point(8, 22)
        Me.ActiveProfileLbl.Size = New System.Drawing.Size(80, 24)
        Me.ActiveProfileLbl.Text = "Profile:"
        Me.ActiveProfileLbl.Name = "ActiveProfileLbl"
        Me.ProfileCmBx.Location = New System.Drawing.Point(90, 22)
        Me.ProfileCmBx.Size = New System.Drawing.Size(300, 24)
        Me.ProfileCmBx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProfileCmBx.Name = "ProfileCmBx"
        Me.ProfileCmBx.TabIndex = 29
        Me.RateValueLbl2.AutoSize = False
        Me.RateValueLbl2.Location = New System.Drawing.Point(130, 220)
        Me.RateValueLbl2.Size = New System.Drawing.Size(110, 20)
        Me.RateValueLbl2.Text = "----"
        Me.RateValueLbl2.Name = "RateValueLbl2"
        Me.RateLbl2.AutoSize = False
        Me.RateLbl2.Location = New System.Drawing.Point(8, 220)
        Me.RateLbl2.Size = New System.Drawing.Size(120, 36)
        Me.RateLbl2.Text = "Ramp Rate:"
        Me.RateLbl2.Name = "RateLbl2"
        Me.RateValueLbl1.AutoSize = False
        Me.RateValueLbl1.Location = New System.Drawing.Point(130, 182)
        Me.RateValueLbl1.Size = New System.Drawing.Size(110, 20)
        Me.RateValueLbl1.Text = "----"
        Me.RateValueLbl1.Name = "RateValueLbl1"
        Me.RateLbl1.AutoSize = False
        Me.RateLbl1.Location = New System.Drawing.Point(8, 182)
        Me.RateLbl1.Size = New System.Drawing.Size(120, 36)
        Me.RateLbl1.Text = "Ramp Rate:"
        Me.RateLbl1.Name = "RateLbl1"
        Me.StartStepTxBx.Location = New System.Drawing.Point(90, 260)
        Me.StartStepTxBx.Size = New System.Drawing.Size(50, 22)
        Me.StartStepTxBx.Text = "1"
        Me.StartStepTxBx.Name = "StartStepTxBx"
        Me.StartStepTxBx.TabIndex = 30
        Me.StartStepLbl.AutoSize = False
        Me.StartStepLbl.Location = New System.Drawing.Point(8, 262)
        Me.StartStepLbl.Size = New System.Drawing.Size(80, 20)
        Me.StartStepLbl.Text = "Start Step:"
        Me.StartStepLbl.Name = "StartStepLbl"
        Me.SWVersionLbl.AutoSize = False
        Me.SWVersionLbl.Location = New System.Drawing.Point(250, 52)
        Me.SWVersionLbl.Size = New System.Drawing.Size(140, 20)
        Me.SWVersionLbl.Text = ""
        Me.SWVersionLbl.Name = "SWVersionLbl"
        Me.SWRevisionLbl.AutoSize = False
        Me.SWRevisionLbl.Location = New System.Drawing.Point(250, 80)
        Me.SWRevisionLbl.Size = New System.Drawing.Size(140, 20)
        Me.SWRevisionLbl.Text = ""
        Me.SWRevisionLbl.Name = "SWRevisionLbl"
        Me.AnnotateBtn.Location = New System.Drawing.Point(79, 62)
        Me.AnnotateBtn.Size = New System.Drawing.Size(76, 45)
        Me.AnnotateBtn.Text = "Annotate"
        Me.AnnotateBtn.Name = "AnnotateBtn"
        Me.AnnotateBtn.TabIndex = 31
        Me.CascadeInnerValueLbl1.AutoSize = False
        Me.CascadeInnerValueLbl1.Location = New System.Drawing.Point(1050, 537)
        Me.CascadeInnerValueLbl1.Size = New System.Drawing.Size(75, 17)
        Me.CascadeInnerValueLbl1.Text = "----"
        Me.CascadeInnerValueLbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CascadeInnerValueLbl1.Name = "CascadeInnerValueLbl1"
        Me.CascadeInner1.AutoSize = False
        Me.CascadeInner1.Location = New System.Drawing.Point(928, 537)
        Me.CascadeInner1.Size = New System.Drawing.Size(120, 17)
        Me.CascadeInner1.Text = "Cascade Inner 1"
        Me.CascadeInner1.Name = "CascadeInner1"
        Me.CascadeInnerValueLbl2.AutoSize = False
        Me.CascadeInnerValueLbl2.Location = New System.Drawing.Point(1050, 555)
        Me.CascadeInnerValueLbl2.Size = New System.Drawing.Size(75, 17)
        Me.CascadeInnerValueLbl2.Text = "----"
        Me.CascadeInnerValueLbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CascadeInnerValueLbl2.Name = "CascadeInnerValueLbl2"
        Me.CascadeInner2.AutoSize = False
        Me.CascadeInner2.Location = New System.Drawing.Point(928, 555)
        Me.CascadeInner2.Size = New System.Drawing.Size(120, 17)
        Me.CascadeInner2.Text = "Cascade Inner 2"
        Me.CascadeInner2.Name = "CascadeInner2"
        Me.OfLbl.AutoSize = False
        Me.OfLbl.Location = New System.Drawing.Point(142, 108)
        Me.OfLbl.Size = New System.Drawing.Size(30, 24)
        Me.OfLbl.Text = "of"
        Me.OfLbl.Name = "OfLbl"
        Me.TotalStepLbl.AutoSize = False
        Me.TotalStepLbl.Location = New System.Drawing.Point(174, 108)
        Me.TotalStepLbl.Size = New System.Drawing.Size(60, 24)
        Me.TotalStepLbl.Text = "--"
        Me.TotalStepLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TotalStepLbl.Name = "TotalStepLbl"
        Me.AnnFontBtn.Location = New System.Drawing.Point(155, 62)
        Me.AnnFontBtn.Size = New System.Drawing.Size(76, 45)
        Me.AnnFontBtn.Text = "Font"
        Me.AnnFontBtn.Name = "AnnFontBtn"
        Me.AnnFontBtn.TabIndex = 32
        Me.ChartWriteLbl.AutoSize = False
        Me.ChartWriteLbl.Location = New System.Drawing.Point(905, 590)
        Me.ChartWriteLbl.Size = New System.Drawing.Size(15, 15)
        Me.ChartWriteLbl.Text = "o"
        Me.ChartWriteLbl.ForeColor = System.Drawing.Color.LightGray
        Me.ChartWriteLbl.Name = "ChartWriteLbl"
        Me.ComStatLbl.AutoSize = False
        Me.ComStatLbl.Location = New System.Drawing.Point(850, 848)
        Me.ComStatLbl.Size = New System.Drawing.Size(75, 16)
        Me.ComStatLbl.Text = ""
        Me.ComStatLbl.Name = "ComStatLbl"
        Me.AlarmGraphicPcBx.Location = New System.Drawing.Point(355, 16)
        Me.AlarmGraphicPcBx.Size = New System.Drawing.Size(30, 30)
        Me.AlarmGraphicPcBx.Visible = False
        Me.AlarmGraphicPcBx.Name = "AlarmGraphicPcBx"
        Me.YCursorLbl.AutoSize = False
        Me.YCursorLbl.Location = New System.Drawing.Point(80, 637)
        Me.YCursorLbl.Size = New System.Drawing.Size(68, 15)
        Me.YCursorLbl.Text = ""
        Me.YCursorLbl.Visible = False
        Me.YCursorLbl.Name = "YCursorLbl"
        Me.XCursorLbl.AutoSize = False
        Me.XCursorLbl.Location = New System.Drawing.Point(10, 637)
        Me.XCursorLbl.Size = New System.Drawing.Size(68, 15)
        Me.XCursorLbl.Text = ""
        Me.XCursorLbl.Visible = False
        Me.XCursorLbl.Name = "XCursorLbl"
        Me.BatchGrpBx.Location = New System.Drawing.Point(534, 680)
        Me.BatchGrpBx.Size = New System.Drawing.Size(391, 104)
        Me.BatchGrpBx.Text = "Batch Information"
        Me.BatchGrpBx.Visible = False
        Me.BatchGrpBx.Name = "BatchGrpBx"
        Me.ScanLbl1.AutoSize = False
        Me.ScanLbl1.Location = New System.Drawing.Point(5, 16)
        Me.ScanLbl1.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl1.Text = ""
        Me.ScanLbl1.Name = "ScanLbl1"
        Me.ScanLbl2.AutoSize = False
        Me.ScanLbl2.Location = New System.Drawing.Point(5, 37)
        Me.ScanLbl2.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl2.Text = ""
        Me.ScanLbl2.Name = "ScanLbl2"
        Me.ScanLbl3.AutoSize = False
        Me.ScanLbl3.Location = New System.Drawing.Point(5, 58)
        Me.ScanLbl3.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl3.Text = ""
        Me.ScanLbl3.Name = "ScanLbl3"
        Me.ScanLbl4.AutoSize = False
        Me.ScanLbl4.Location = New System.Drawing.Point(5, 79)
        Me.ScanLbl4.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl4.Text = ""
        Me.ScanLbl4.Name = "ScanLbl4"
        Me.ScanLbl5.AutoSize = False
        Me.ScanLbl5.Location = New System.Drawing.Point(198, 16)
        Me.ScanLbl5.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl5.Text = ""
        Me.ScanLbl5.Name = "ScanLbl5"
        Me.DoubleTrackBar1.Location = New System.Drawing.Point(60, 590)
        Me.DoubleTrackBar1.Size = New System.Drawing.Size(840, 27)
        Me.DoubleTrackBar1.Maximum = 450
        Me.DoubleTrackBar1.Minimum = 0
        Me.DoubleTrackBar1.SmallChange = 1
        Me.DoubleTrackBar1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.DoubleTrackBar1.Name = "DoubleTrackBar1"
        Me.DoubleTrackBar1.TabIndex = 33
        Me.MinTimeLbl.AutoSize = False
        Me.MinTimeLbl.Location = New System.Drawing.Point(60, 620)
        Me.MinTimeLbl.Size = New System.Drawing.Size(250, 15)
        Me.MinTimeLbl.Text = "Start:"
        Me.MinTimeLbl.Name = "MinTimeLbl"
        Me.MaxTimeLbl.AutoSize = False
        Me.MaxTimeLbl.Location = New System.Drawing.Point(650, 620)
        Me.MaxTimeLbl.Size = New System.Drawing.Size(250, 15)
        Me.MaxTimeLbl.Text = "End:"
        Me.MaxTimeLbl.Name = "MaxTimeLbl"
        Me.LeftValueLbl.AutoSize = False
        Me.LeftValueLbl.Location = New System.Drawing.Point(200, 637)
        Me.LeftValueLbl.Size = New System.Drawing.Size(65, 15)
        Me.LeftValueLbl.Text = ""
        Me.LeftValueLbl.Visible = False
        Me.LeftValueLbl.Name = "LeftValueLbl"
        Me.RightValueLbl.AutoSize = False
        Me.RightValueLbl.Location = New System.Drawing.Point(600, 637)
        Me.RightValueLbl.Size = New System.Drawing.Size(65, 15)
        Me.RightValueLbl.Text = ""
        Me.RightValueLbl.Visible = False
        Me.RightValueLbl.Name = "RightValueLbl"
        Me.CalenderLbl.AutoSize = False
        Me.CalenderLbl.Location = New System.Drawing.Point(620, 655)
        Me.CalenderLbl.Size = New System.Drawing.Size(140, 15)
        Me.CalenderLbl.Text = ""
        Me.CalenderLbl.Name = "CalenderLbl"
        Me.ScanLbl7.AutoSize = False
        Me.ScanLbl7.Location = New System.Drawing.Point(198, 58)
        Me.ScanLbl7.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl7.Text = ""
        Me.ScanLbl7.Name = "ScanLbl7"
        Me.ScanLbl6.AutoSize = False
        Me.ScanLbl6.Location = New System.Drawing.Point(198, 37)
        Me.ScanLbl6.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl6.Text = ""
        Me.ScanLbl6.Name = "ScanLbl6"
        Me.ScanLbl8.AutoSize = False
        Me.ScanLbl8.Location = New System.Drawing.Point(198, 79)
        Me.ScanLbl8.Size = New System.Drawing.Size(190, 18)
        Me.ScanLbl8.Text = ""
        Me.ScanLbl8.Name = "ScanLbl8"
        Me.DataLogPxBx.Location = New System.Drawing.Point(850, 810)
        Me.DataLogPxBx.Size = New System.Drawing.Size(32, 32)
        Me.DataLogPxBx.Visible = False
        Me.DataLogPxBx.Name = "DataLogPxBx"
        Me.DataLogOffPxBx.Location = New System.Drawing.Point(850, 810)
        Me.DataLogOffPxBx.Size = New System.Drawing.Size(32, 32)
        Me.DataLogOffPxBx.Name = "DataLogOffPxBx"
        Me.DBLogInPxBx.Location = New System.Drawing.Point(890, 810)
        Me.DBLogInPxBx.Size = New System.Drawing.Size(32, 32)
        Me.DBLogInPxBx.Visible = False
        Me.DBLogInPxBx.Name = "DBLogInPxBx"
        Me.ControlModeTxBx1.Location = New System.Drawing.Point(928, 745)
        Me.ControlModeTxBx1.Size = New System.Drawing.Size(55, 20)
        Me.ControlModeTxBx1.Text = ""
        Me.ControlModeTxBx1.Visible = False
        Me.ControlModeTxBx1.Name = "ControlModeTxBx1"
        Me.ControlModeTxBx1.TabIndex = 34
        Me.ControlModeTxBx2.Location = New System.Drawing.Point(988, 745)
        Me.ControlModeTxBx2.Size = New System.Drawing.Size(55, 20)
        Me.ControlModeTxBx2.Text = ""
        Me.ControlModeTxBx2.Visible = False
        Me.ControlModeTxBx2.Name = "ControlModeTxBx2"
        Me.ControlModeTxBx2.TabIndex = 35
        Me.ControlModeTxBx3.Location = New System.Drawing.Point(1048, 745)
        Me.ControlModeTxBx3.Size = New System.Drawing.Size(55, 20)
        Me.ControlModeTxBx3.Text = ""
        Me.ControlModeTxBx3.Visible = False
        Me.ControlModeTxBx3.Name = "ControlModeTxBx3"
        Me.ControlModeTxBx3.TabIndex = 36
        Me.ControlModeTxBx4.Location = New System.Drawing.Point(1108, 745)
        Me.ControlModeTxBx4.Size = New System.Drawing.Size(55, 20)
        Me.ControlModeTxBx4.Text = ""
        Me.ControlModeTxBx4.Visible = False
        Me.ControlModeTxBx4.Name = "ControlModeTxBx4"
        Me.ControlModeTxBx4.TabIndex = 37
        Me.TrendModeLbl.AutoSize = False
        Me.TrendModeLbl.Location = New System.Drawing.Point(170, 655)
        Me.TrendModeLbl.Size = New System.Drawing.Size(110, 15)
        Me.TrendModeLbl.Text = "Mode: Continuous"
        Me.TrendModeLbl.Name = "TrendModeLbl"
        Me.DurationLabel.AutoSize = False
        Me.DurationLabel.Location = New System.Drawing.Point(280, 655)
        Me.DurationLabel.Size = New System.Drawing.Size(330, 15)
        Me.DurationLabel.Text = "Viewable Area Duration (Time): No Data"
        Me.DurationLabel.Name = "DurationLabel"
        Me.TimeLbl.AutoSize = False
        Me.TimeLbl.Location = New System.Drawing.Point(245, 136)
        Me.TimeLbl.Size = New System.Drawing.Size(60, 20)
        Me.TimeLbl.Text = "HH:MM"
        Me.TimeLbl.Visible = False
        Me.TimeLbl.Name = "TimeLbl"
        Me.JumpLbl.AutoSize = False
        Me.JumpLbl.Location = New System.Drawing.Point(245, 158)
        Me.JumpLbl.Size = New System.Drawing.Size(140, 20)
        Me.JumpLbl.Text = ""
        Me.JumpLbl.Name = "JumpLbl"
        Me.ZoneValue3.AutoSize = False
        Me.ZoneValue3.Location = New System.Drawing.Point(1050, 501)
        Me.ZoneValue3.Size = New System.Drawing.Size(75, 17)
        Me.ZoneValue3.Text = "----"
        Me.ZoneValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ZoneValue3.Name = "ZoneValue3"
        Me.btnPopOut.Location = New System.Drawing.Point(1226, 840)
        Me.btnPopOut.Size = New System.Drawing.Size(95, 25)
        Me.btnPopOut.Text = "Pop Out"
        Me.btnPopOut.Name = "btnPopOut"
        Me.btnPopOut.TabIndex = 38
        Me.ChartTimer.Interval = 500
        Me.DataTimer.Interval = 5000
        Me.ArrayTimer.Interval = 100
        Me.AlarmTimer.Interval = 1000
        Me.FastTimer.Interval = 1000
        Me.SecondTimer.Interval = 1000
        '
        'SaveFD
        '
        Me.SaveFD.Filter = "PDF Files|*.pdf"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.EventGrpBx)
        Me.Controls.Add(Me.ProfileGrpBx)
        Me.Controls.Add(Me.PIDHeatValue1)
        Me.Controls.Add(Me.PIDHeatLbl1)
        Me.Controls.Add(Me.PIDHeatValue2)
        Me.Controls.Add(Me.PIDHeatLbl2)
        Me.Controls.Add(Me.AlarmGrpBx)
        Me.Controls.Add(Me.MouseValueY)
        Me.Controls.Add(Me.MouseValueX)
        Me.Controls.Add(Me.CurrentSetpoint1)
        Me.Controls.Add(Me.TargetSPLbl1)
        Me.Controls.Add(Me.CurrentSPLbl1)
        Me.Controls.Add(Me.Zone1Lbl)
        Me.Controls.Add(Me.TargetSetpoint1)
        Me.Controls.Add(Me.PIDCoolValue2)
        Me.Controls.Add(Me.PIDCoolLbl2)
        Me.Controls.Add(Me.PIDCoolValue1)
        Me.Controls.Add(Me.PIDCoolLbl1)
        Me.Controls.Add(Me.ZoneValue1)
        Me.Controls.Add(Me.ZoneValue2)
        Me.Controls.Add(Me.ZoneValue4)
        Me.Controls.Add(Me.Zone2Lbl)
        Me.Controls.Add(Me.PIDHeatValue3)
        Me.Controls.Add(Me.PIDCoolValue3)
        Me.Controls.Add(Me.PIDHeatValue4)
        Me.Controls.Add(Me.PIDCoolValue4)
        Me.Controls.Add(Me.LimitValue1)
        Me.Controls.Add(Me.LimitValue2)
        Me.Controls.Add(Me.Zone3Lbl)
        Me.Controls.Add(Me.Zone4Lbl)
        Me.Controls.Add(Me.Limit1Lbl)
        Me.Controls.Add(Me.Limit2Lbl)
        Me.Controls.Add(Me.PIDCoolLbl3)
        Me.Controls.Add(Me.PIDCoolLbl4)
        Me.Controls.Add(Me.PIDHeatLbl3)
        Me.Controls.Add(Me.PIDHeatLbl4)
        Me.Controls.Add(Me.SPLbl1)
        Me.Controls.Add(Me.SPLbl2)
        Me.Controls.Add(Me.SPLbl3)
        Me.Controls.Add(Me.SPLbl4)
        Me.Controls.Add(Me.SPValue1)
        Me.Controls.Add(Me.SPValue2)
        Me.Controls.Add(Me.SPValue3)
        Me.Controls.Add(Me.SPValue4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LimitGrpBx)
        Me.Controls.Add(Me.CurrentSPLbl2)
        Me.Controls.Add(Me.TargetSetpoint2)
        Me.Controls.Add(Me.CurrentSetpoint2)
        Me.Controls.Add(Me.TargetSPLbl2)
        Me.Controls.Add(Me.CurSPValue1)
        Me.Controls.Add(Me.CurSPLbl1)
        Me.Controls.Add(Me.CurSPValue2)
        Me.Controls.Add(Me.CurSPLbl2)
        Me.Controls.Add(Me.CurSPValue4)
        Me.Controls.Add(Me.CurSPLbl4)
        Me.Controls.Add(Me.CurSPValue3)
        Me.Controls.Add(Me.CurSPLbl3)
        Me.Controls.Add(Me.LoadingData)
        Me.Controls.Add(Me.EnableLbl)
        Me.Controls.Add(Me.SetPointGrpBx)
        Me.Controls.Add(Me.LAutoScaleLbl)
        Me.Controls.Add(Me.RAutoScaleLbl)
        Me.Controls.Add(Me.TrendControlGrpBx)
        Me.Controls.Add(Me.DigitalInGpBx)
        Me.Controls.Add(Me.CascadeInnerValueLbl1)
        Me.Controls.Add(Me.CascadeInner1)
        Me.Controls.Add(Me.CascadeInnerValueLbl2)
        Me.Controls.Add(Me.CascadeInner2)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.ChartWriteLbl)
        Me.Controls.Add(Me.ComStatLbl)
        Me.Controls.Add(Me.YCursorLbl)
        Me.Controls.Add(Me.XCursorLbl)
        Me.Controls.Add(Me.BatchGrpBx)
        Me.Controls.Add(Me.DoubleTrackBar1)
        Me.Controls.Add(Me.MinTimeLbl)
        Me.Controls.Add(Me.MaxTimeLbl)
        Me.Controls.Add(Me.LeftValueLbl)
        Me.Controls.Add(Me.RightValueLbl)
        Me.Controls.Add(Me.CalenderLbl)
        Me.Controls.Add(Me.DataLogPxBx)
        Me.Controls.Add(Me.DataLogOffPxBx)
        Me.Controls.Add(Me.DBLogInPxBx)
        Me.Controls.Add(Me.ControlModeTxBx1)
        Me.Controls.Add(Me.ControlModeTxBx2)
        Me.Controls.Add(Me.ControlModeTxBx3)
        Me.Controls.Add(Me.ControlModeTxBx4)
        Me.Controls.Add(Me.TrendModeLbl)
        Me.Controls.Add(Me.DurationLabel)
        Me.Controls.Add(Me.ZoneValue3)
        Me.Controls.Add(Me.btnPopOut)
        Me.Controls.Add(Me.Chart1)
        Me.Name = "Main1"
        Me.Size = New System.Drawing.Size(1326, 869)
        Me.TrendControlGrpBx.ResumeLayout(False)
        Me.EventGrpBx.ResumeLayout(False)
        Me.AlarmGrpBx.ResumeLayout(False)
        Me.BatchGrpBx.ResumeLayout(False)
        Me.DigitalInGpBx.ResumeLayout(False)
        Me.LimitGrpBx.ResumeLayout(False)
        Me.ProfileGrpBx.ResumeLayout(False)
        Me.SetPointGrpBx.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmGraphicPcBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataLogPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataLogOffPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBLogInPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ButtonStartProfile As Button
    Friend WithEvents ButtonPauseProfile As Button
    Friend WithEvents EventGrpBx As GroupBox
    Friend WithEvents EventBtn6 As Button
    Friend WithEvents EventBtn7 As Button
    Friend WithEvents EventBtn8 As Button
    Friend WithEvents EventBtn5 As Button
    Friend WithEvents EventBtn1 As Button
    Friend WithEvents EventText5 As TextBox
    Friend WithEvents EventBtn2 As Button
    Friend WithEvents EventText1 As TextBox
    Friend WithEvents EventText2 As TextBox
    Friend WithEvents EventBtn3 As Button
    Friend WithEvents EventText7 As TextBox
    Friend WithEvents EventText8 As TextBox
    Friend WithEvents EventText6 As TextBox
    Friend WithEvents EventText4 As TextBox
    Friend WithEvents EventText3 As TextBox
    Friend WithEvents ProfileGrpBx As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ProfileStatusValue1 As Label
    Friend WithEvents StepTypeValue1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TotalTimeLbl As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents StepTimeLbl As Label
    Friend WithEvents PIDHeatValue1 As Label
    Friend WithEvents PIDHeatLbl1 As Label
    Friend WithEvents PIDHeatValue2 As Label
    Friend WithEvents PIDHeatLbl2 As Label
    Friend WithEvents AlarmGrpBx As GroupBox
    Friend WithEvents AlarmStatus1 As Label
    Friend WithEvents AlarmLbl5 As Label
    Friend WithEvents AlarmStatus5 As Label
    Friend WithEvents AlarmLbl1 As Label
    Friend WithEvents ChartTimer As System.Windows.Forms.Timer
    Friend WithEvents MouseValueY As Label
    Friend WithEvents MouseValueX As Label
    Friend WithEvents CurrentSetpoint1 As Label
    Friend WithEvents TargetSPLbl1 As Label
    Friend WithEvents StepTimeRemainLbl As Label
    Friend WithEvents TotalTimeRaimLbl As Label
    Friend WithEvents StepNumber As Label
    Friend WithEvents CurrentSPLbl1 As Label
    Friend WithEvents Zone1Lbl As Label
    Friend WithEvents TargetSetpoint1 As Label
    Friend WithEvents SaveFD As SaveFileDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PIDCoolValue2 As Label
    Friend WithEvents PIDCoolLbl2 As Label
    Friend WithEvents PIDCoolValue1 As Label
    Friend WithEvents PIDCoolLbl1 As Label
    Friend WithEvents ZoneValue1 As Label
    Friend WithEvents ZoneValue2 As Label
    Friend WithEvents ZoneValue4 As Label
    Friend WithEvents Zone2Lbl As Label
    Friend WithEvents PIDHeatValue3 As Label
    Friend WithEvents PIDCoolValue3 As Label
    Friend WithEvents PIDHeatValue4 As Label
    Friend WithEvents PIDCoolValue4 As Label
    Friend WithEvents LimitValue1 As Label
    Friend WithEvents LimitValue2 As Label

End Class
