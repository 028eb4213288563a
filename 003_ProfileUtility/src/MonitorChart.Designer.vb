<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MonitorChart
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 0R)
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MonitorChart))
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.GraphSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitorValuesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintGraphMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveGraphAsPDFFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LAutoScaleLbl = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.MouseValueY = New System.Windows.Forms.Label()
        Me.MouseValueX = New System.Windows.Forms.Label()
        Me.TrendControlGrpBx = New System.Windows.Forms.GroupBox()
        Me.AnnFontBtn = New System.Windows.Forms.Button()
        Me.AnnotateBtn = New System.Windows.Forms.Button()
        Me.ZoomOutBtn = New System.Windows.Forms.Button()
        Me.PlayBtn = New System.Windows.Forms.Button()
        Me.ForwardButton = New System.Windows.Forms.Button()
        Me.RewindButton = New System.Windows.Forms.Button()
        Me.PauseBtn = New System.Windows.Forms.Button()
        Me.ClearTrendBtn = New System.Windows.Forms.Button()
        Me.GraphStatLbl = New System.Windows.Forms.Label()
        Me.TrendMode = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.RAutoScaleLbl = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TrendControlGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.MenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphSetupMenuItem, Me.MonitorValuesMenuItem, Me.ArchiveToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1104, 24)
        Me.MenuStrip2.TabIndex = 300
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'GraphSetupMenuItem
        '
        Me.GraphSetupMenuItem.Name = "GraphSetupMenuItem"
        Me.GraphSetupMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.GraphSetupMenuItem.Text = "Graph Setup"
        '
        'MonitorValuesMenuItem
        '
        Me.MonitorValuesMenuItem.Name = "MonitorValuesMenuItem"
        Me.MonitorValuesMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.MonitorValuesMenuItem.Text = "Monitor Values"
        '
        'ArchiveToolStripMenuItem
        '
        Me.ArchiveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintGraphMenuItem, Me.SaveGraphAsPDFFileMenuItem})
        Me.ArchiveToolStripMenuItem.Name = "ArchiveToolStripMenuItem"
        Me.ArchiveToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ArchiveToolStripMenuItem.Text = "Archive"
        '
        'PrintGraphMenuItem
        '
        Me.PrintGraphMenuItem.Name = "PrintGraphMenuItem"
        Me.PrintGraphMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PrintGraphMenuItem.Text = "Print Graph"
        '
        'SaveGraphAsPDFFileMenuItem
        '
        Me.SaveGraphAsPDFFileMenuItem.Name = "SaveGraphAsPDFFileMenuItem"
        Me.SaveGraphAsPDFFileMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SaveGraphAsPDFFileMenuItem.Text = "Save Graph As PDF File"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        Me.Chart1.BackSecondaryColor = System.Drawing.Color.Gray
        Me.Chart1.BorderlineColor = System.Drawing.Color.Navy
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX2.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisY.LabelStyle.TruncatedLabels = True
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisY.MinorGrid.Enabled = True
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.WhiteSmoke
        ChartArea2.AxisY.Title = "Temperature"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea2.AxisY2.Maximum = 100.0R
        ChartArea2.AxisY2.Minimum = 0R
        ChartArea2.AxisY2.Title = "Process"
        ChartArea2.AxisY2.TitleFont = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.TitleForeColor = System.Drawing.Color.MediumBlue
        ChartArea2.BorderWidth = 2
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.BackColor = System.Drawing.Color.White
        Legend2.BorderColor = System.Drawing.Color.Black
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.Title = " "
        Legend2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Location = New System.Drawing.Point(4, 57)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart1.MaximumSize = New System.Drawing.Size(1200, 840)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Legend = "Legend1"
        Series1.Name = "Monitor 1"
        Series1.Points.Add(DataPoint1)
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Legend = "Legend1"
        Series2.Name = "Monitor 2"
        Series2.Points.Add(DataPoint2)
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Legend = "Legend1"
        Series3.Name = "Monitor 3"
        Series3.Points.Add(DataPoint3)
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series4.Legend = "Legend1"
        Series4.Name = "Monitor 4"
        Series4.Points.Add(DataPoint4)
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series5.Legend = "Legend1"
        Series5.Name = "Monitor 5"
        Series5.Points.Add(DataPoint5)
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series6.Legend = "Legend1"
        Series6.Name = "Monitor 6"
        Series6.Points.Add(DataPoint6)
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series7.Legend = "Legend1"
        Series7.Name = "Monitor 7"
        Series7.Points.Add(DataPoint7)
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series8.Legend = "Legend1"
        Series8.Name = "Monitor 8"
        Series8.Points.Add(DataPoint8)
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series9.Legend = "Legend1"
        Series9.Name = "Monitor 9"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series10.Legend = "Legend1"
        Series10.Name = "Monitor 10"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series11.Legend = "Legend1"
        Series11.Name = "Monitor 11"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series12.Legend = "Legend1"
        Series12.Name = "Monitor 12"
        Series13.ChartArea = "ChartArea1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series13.Legend = "Legend1"
        Series13.Name = "Monitor 13"
        Series14.ChartArea = "ChartArea1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series14.Legend = "Legend1"
        Series14.Name = "Monitor 14"
        Series15.ChartArea = "ChartArea1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series15.Legend = "Legend1"
        Series15.Name = "Monitor 15"
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series16.Legend = "Legend1"
        Series16.Name = "Monitor 16"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series17.Legend = "Legend1"
        Series17.Name = "Monitor 17"
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series18.Legend = "Legend1"
        Series18.Name = "Monitor 18"
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series19.Legend = "Legend1"
        Series19.Name = "Monitor 19"
        Series20.ChartArea = "ChartArea1"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series20.Legend = "Legend1"
        Series20.Name = "Monitor 20"
        Series21.ChartArea = "ChartArea1"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series21.Legend = "Legend1"
        Series21.Name = "Monitor 21"
        Series22.ChartArea = "ChartArea1"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series22.Legend = "Legend1"
        Series22.Name = "Monitor 22"
        Series23.ChartArea = "ChartArea1"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series23.Legend = "Legend1"
        Series23.Name = "Monitor 23"
        Series24.ChartArea = "ChartArea1"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series24.Legend = "Legend1"
        Series24.Name = "Monitor 24"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.Series.Add(Series7)
        Me.Chart1.Series.Add(Series8)
        Me.Chart1.Series.Add(Series9)
        Me.Chart1.Series.Add(Series10)
        Me.Chart1.Series.Add(Series11)
        Me.Chart1.Series.Add(Series12)
        Me.Chart1.Series.Add(Series13)
        Me.Chart1.Series.Add(Series14)
        Me.Chart1.Series.Add(Series15)
        Me.Chart1.Series.Add(Series16)
        Me.Chart1.Series.Add(Series17)
        Me.Chart1.Series.Add(Series18)
        Me.Chart1.Series.Add(Series19)
        Me.Chart1.Series.Add(Series20)
        Me.Chart1.Series.Add(Series21)
        Me.Chart1.Series.Add(Series22)
        Me.Chart1.Series.Add(Series23)
        Me.Chart1.Series.Add(Series24)
        Me.Chart1.Size = New System.Drawing.Size(855, 568)
        Me.Chart1.SuppressExceptions = True
        Me.Chart1.TabIndex = 493
        Me.Chart1.Text = "Chart1"
        '
        'ChartTimer
        '
        Me.ChartTimer.Interval = 1000
        '
        'LAutoScaleLbl
        '
        Me.LAutoScaleLbl.AutoSize = True
        Me.LAutoScaleLbl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAutoScaleLbl.ForeColor = System.Drawing.Color.Green
        Me.LAutoScaleLbl.Location = New System.Drawing.Point(40, 36)
        Me.LAutoScaleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAutoScaleLbl.Name = "LAutoScaleLbl"
        Me.LAutoScaleLbl.Size = New System.Drawing.Size(111, 15)
        Me.LAutoScaleLbl.TabIndex = 495
        Me.LAutoScaleLbl.Text = "Left Auto Scale On"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.DateLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.Navy
        Me.DateLabel.Location = New System.Drawing.Point(204, 36)
        Me.DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(181, 16)
        Me.DateLabel.TabIndex = 496
        Me.DateLabel.Text = "Monday September 30 2016"
        '
        'MouseValueY
        '
        Me.MouseValueY.AutoSize = True
        Me.MouseValueY.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MouseValueY.Location = New System.Drawing.Point(670, 33)
        Me.MouseValueY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MouseValueY.Name = "MouseValueY"
        Me.MouseValueY.Size = New System.Drawing.Size(44, 20)
        Me.MouseValueY.TabIndex = 497
        Me.MouseValueY.Text = "Value"
        '
        'MouseValueX
        '
        Me.MouseValueX.AutoSize = True
        Me.MouseValueX.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MouseValueX.Location = New System.Drawing.Point(517, 32)
        Me.MouseValueX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MouseValueX.Name = "MouseValueX"
        Me.MouseValueX.Size = New System.Drawing.Size(46, 19)
        Me.MouseValueX.TabIndex = 498
        Me.MouseValueX.Text = "Time"
        '
        'TrendControlGrpBx
        '
        Me.TrendControlGrpBx.AutoSize = True
        Me.TrendControlGrpBx.Controls.Add(Me.AnnFontBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.AnnotateBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ZoomOutBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.PlayBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ForwardButton)
        Me.TrendControlGrpBx.Controls.Add(Me.RewindButton)
        Me.TrendControlGrpBx.Controls.Add(Me.PauseBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ClearTrendBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.GraphStatLbl)
        Me.TrendControlGrpBx.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendControlGrpBx.Location = New System.Drawing.Point(812, 292)
        Me.TrendControlGrpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.TrendControlGrpBx.MinimumSize = New System.Drawing.Size(208, 162)
        Me.TrendControlGrpBx.Name = "TrendControlGrpBx"
        Me.TrendControlGrpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.TrendControlGrpBx.Size = New System.Drawing.Size(274, 162)
        Me.TrendControlGrpBx.TabIndex = 499
        Me.TrendControlGrpBx.TabStop = False
        Me.TrendControlGrpBx.Text = "Trend Control"
        '
        'AnnFontBtn
        '
        Me.AnnFontBtn.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnFontBtn.Location = New System.Drawing.Point(174, 62)
        Me.AnnFontBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.AnnFontBtn.Name = "AnnFontBtn"
        Me.AnnFontBtn.Size = New System.Drawing.Size(82, 44)
        Me.AnnFontBtn.TabIndex = 492
        Me.AnnFontBtn.Text = "Annotate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Font"
        Me.AnnFontBtn.UseVisualStyleBackColor = True
        '
        'AnnotateBtn
        '
        Me.AnnotateBtn.Location = New System.Drawing.Point(88, 62)
        Me.AnnotateBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.AnnotateBtn.Name = "AnnotateBtn"
        Me.AnnotateBtn.Size = New System.Drawing.Size(82, 44)
        Me.AnnotateBtn.TabIndex = 491
        Me.AnnotateBtn.Text = "Annotate"
        Me.AnnotateBtn.UseVisualStyleBackColor = True
        '
        'ZoomOutBtn
        '
        Me.ZoomOutBtn.Location = New System.Drawing.Point(4, 62)
        Me.ZoomOutBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.Size = New System.Drawing.Size(82, 44)
        Me.ZoomOutBtn.TabIndex = 490
        Me.ZoomOutBtn.Text = "Zoom Out"
        Me.ZoomOutBtn.UseVisualStyleBackColor = True
        '
        'PlayBtn
        '
        Me.PlayBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PlayBtn.BackgroundImage = CType(resources.GetObject("PlayBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PlayBtn.Location = New System.Drawing.Point(62, 16)
        Me.PlayBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.Size = New System.Drawing.Size(37, 40)
        Me.PlayBtn.TabIndex = 471
        Me.PlayBtn.UseVisualStyleBackColor = False
        '
        'ForwardButton
        '
        Me.ForwardButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ForwardButton.BackgroundImage = CType(resources.GetObject("ForwardButton.BackgroundImage"), System.Drawing.Image)
        Me.ForwardButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ForwardButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForwardButton.Location = New System.Drawing.Point(104, 16)
        Me.ForwardButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ForwardButton.Name = "ForwardButton"
        Me.ForwardButton.Size = New System.Drawing.Size(37, 40)
        Me.ForwardButton.TabIndex = 470
        Me.ForwardButton.UseVisualStyleBackColor = True
        '
        'RewindButton
        '
        Me.RewindButton.BackColor = System.Drawing.Color.Gainsboro
        Me.RewindButton.BackgroundImage = CType(resources.GetObject("RewindButton.BackgroundImage"), System.Drawing.Image)
        Me.RewindButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RewindButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RewindButton.Location = New System.Drawing.Point(22, 16)
        Me.RewindButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RewindButton.Name = "RewindButton"
        Me.RewindButton.Size = New System.Drawing.Size(37, 40)
        Me.RewindButton.TabIndex = 469
        Me.RewindButton.UseVisualStyleBackColor = True
        '
        'PauseBtn
        '
        Me.PauseBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PauseBtn.BackgroundImage = My.Resources.Resources.button_grey_pause1
        Me.PauseBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PauseBtn.Location = New System.Drawing.Point(62, 17)
        Me.PauseBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.PauseBtn.Name = "PauseBtn"
        Me.PauseBtn.Size = New System.Drawing.Size(37, 40)
        Me.PauseBtn.TabIndex = 472
        Me.PauseBtn.UseVisualStyleBackColor = False
        '
        'ClearTrendBtn
        '
        Me.ClearTrendBtn.BackgroundImage = CType(resources.GetObject("ClearTrendBtn.BackgroundImage"), System.Drawing.Image)
        Me.ClearTrendBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClearTrendBtn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearTrendBtn.Location = New System.Drawing.Point(158, 16)
        Me.ClearTrendBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.ClearTrendBtn.Name = "ClearTrendBtn"
        Me.ClearTrendBtn.Size = New System.Drawing.Size(37, 40)
        Me.ClearTrendBtn.TabIndex = 473
        Me.ClearTrendBtn.UseVisualStyleBackColor = True
        '
        'GraphStatLbl
        '
        Me.GraphStatLbl.BackColor = System.Drawing.Color.Lime
        Me.GraphStatLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GraphStatLbl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GraphStatLbl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphStatLbl.Location = New System.Drawing.Point(2, 159)
        Me.GraphStatLbl.Margin = New System.Windows.Forms.Padding(0)
        Me.GraphStatLbl.Name = "GraphStatLbl"
        Me.GraphStatLbl.Size = New System.Drawing.Size(270, 1)
        Me.GraphStatLbl.TabIndex = 474
        Me.GraphStatLbl.Text = "Trending"
        Me.GraphStatLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrendMode
        '
        Me.TrendMode.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendMode.Location = New System.Drawing.Point(927, 473)
        Me.TrendMode.Name = "TrendMode"
        Me.TrendMode.Size = New System.Drawing.Size(104, 58)
        Me.TrendMode.TabIndex = 500
        Me.TrendMode.Text = "Trend In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Continuous" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mode"
        Me.TrendMode.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'RAutoScaleLbl
        '
        Me.RAutoScaleLbl.AutoSize = True
        Me.RAutoScaleLbl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RAutoScaleLbl.ForeColor = System.Drawing.Color.Green
        Me.RAutoScaleLbl.Location = New System.Drawing.Point(809, 36)
        Me.RAutoScaleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RAutoScaleLbl.Name = "RAutoScaleLbl"
        Me.RAutoScaleLbl.Size = New System.Drawing.Size(118, 15)
        Me.RAutoScaleLbl.TabIndex = 502
        Me.RAutoScaleLbl.Text = "Right Auto Scale On"
        '
        'MonitorChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.RAutoScaleLbl)
        Me.Controls.Add(Me.TrendMode)
        Me.Controls.Add(Me.TrendControlGrpBx)
        Me.Controls.Add(Me.MouseValueX)
        Me.Controls.Add(Me.MouseValueY)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.LAutoScaleLbl)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "MonitorChart"
        Me.Size = New System.Drawing.Size(1104, 629)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TrendControlGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents GraphSetupMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ChartTimer As System.Windows.Forms.Timer
    Friend WithEvents LAutoScaleLbl As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents MonitorValuesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MouseValueY As System.Windows.Forms.Label
    Friend WithEvents MouseValueX As System.Windows.Forms.Label
    Friend WithEvents TrendControlGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents PlayBtn As System.Windows.Forms.Button
    Friend WithEvents ForwardButton As System.Windows.Forms.Button
    Friend WithEvents RewindButton As System.Windows.Forms.Button
    Friend WithEvents PauseBtn As System.Windows.Forms.Button
    Friend WithEvents ClearTrendBtn As System.Windows.Forms.Button
    Friend WithEvents GraphStatLbl As System.Windows.Forms.Label
    Friend WithEvents TrendMode As System.Windows.Forms.Button
    Friend WithEvents ArchiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintGraphMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGraphAsPDFFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents SaveFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RAutoScaleLbl As System.Windows.Forms.Label
    Friend WithEvents AnnFontBtn As System.Windows.Forms.Button
    Friend WithEvents AnnotateBtn As System.Windows.Forms.Button
    Friend WithEvents ZoomOutBtn As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

End Class
