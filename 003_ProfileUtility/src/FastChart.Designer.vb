<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FastChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FastChart))
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LoopNameCmBx = New System.Windows.Forms.ComboBox()
        Me.CntlLoopLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.MouseValueY = New System.Windows.Forms.Label()
        Me.MouseValueX = New System.Windows.Forms.Label()
        Me.OfLbl = New System.Windows.Forms.Label()
        Me.TotalStepLbl = New System.Windows.Forms.Label()
        Me.ActiveProfileLbl = New System.Windows.Forms.Label()
        Me.StepTypeValue1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StepNumber = New System.Windows.Forms.Label()
        Me.ProfileStatusValue1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ProfileLbl = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GraphSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveGraphAsPDFFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrendEnableCkBx = New System.Windows.Forms.CheckBox()
        Me.TrendControlGrpBx = New System.Windows.Forms.GroupBox()
        Me.AnnFontBtn = New System.Windows.Forms.Button()
        Me.AnnotateBtn = New System.Windows.Forms.Button()
        Me.ZoomOutBtn = New System.Windows.Forms.Button()
        Me.PlayBtn = New System.Windows.Forms.Button()
        Me.ForwardButton = New System.Windows.Forms.Button()
        Me.StopTimeValue = New System.Windows.Forms.Label()
        Me.RewindButton = New System.Windows.Forms.Button()
        Me.TrendStopLbl = New System.Windows.Forms.Label()
        Me.PauseBtn = New System.Windows.Forms.Button()
        Me.ClearTrendBtn = New System.Windows.Forms.Button()
        Me.StartTimeValue = New System.Windows.Forms.Label()
        Me.TrendStartLbl = New System.Windows.Forms.Label()
        Me.GraphStatLbl = New System.Windows.Forms.Label()
        Me.LAutoScaleLbl = New System.Windows.Forms.Label()
        Me.PIDHeatLbl1 = New System.Windows.Forms.Label()
        Me.CurSPValue1 = New System.Windows.Forms.Label()
        Me.CurSPLbl1 = New System.Windows.Forms.Label()
        Me.SPValue1 = New System.Windows.Forms.Label()
        Me.SPLbl1 = New System.Windows.Forms.Label()
        Me.ZoneValue1 = New System.Windows.Forms.Label()
        Me.Zone1Lbl = New System.Windows.Forms.Label()
        Me.PIDHeatValue1 = New System.Windows.Forms.Label()
        Me.TimeLbl = New System.Windows.Forms.Label()
        Me.Time2Lbl = New System.Windows.Forms.Label()
        Me.TimerCkBx = New System.Windows.Forms.CheckBox()
        Me.XCursorLbl = New System.Windows.Forms.Label()
        Me.YCursorLbl = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TrendMode = New System.Windows.Forms.Button()
        Me.MinTimeLbl = New System.Windows.Forms.Label()
        Me.MaxTimeLbl = New System.Windows.Forms.Label()
        Me.NoteLbl = New System.Windows.Forms.Label()
        Me.RightValueLbl = New System.Windows.Forms.Label()
        Me.LeftValueLbl = New System.Windows.Forms.Label()
        Me.DoubleTrackBar1 = New Profile.Utility.DoubleTrackBar()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TrendControlGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX2.TitleFont = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Process Value"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.Title = "Percent Power"
        ChartArea1.AxisY2.TitleFont = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BackColor = System.Drawing.Color.White
        Legend1.BorderColor = System.Drawing.Color.Black
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(12, 59)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Legend = "Legend1"
        Series1.Name = "PV"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series2.Legend = "Legend1"
        Series2.Name = "CurrentSP"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series3.Legend = "Legend1"
        Series3.Name = "TargetSP"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series4.Legend = "Legend1"
        Series4.Name = "PercentPWR"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Size = New System.Drawing.Size(968, 576)
        Me.Chart1.TabIndex = 1
        Me.Chart1.Text = "Fast Chart"
        '
        'LoopNameCmBx
        '
        Me.LoopNameCmBx.FormattingEnabled = True
        Me.LoopNameCmBx.Location = New System.Drawing.Point(1063, 59)
        Me.LoopNameCmBx.Name = "LoopNameCmBx"
        Me.LoopNameCmBx.Size = New System.Drawing.Size(121, 23)
        Me.LoopNameCmBx.TabIndex = 2
        '
        'CntlLoopLbl
        '
        Me.CntlLoopLbl.AutoSize = True
        Me.CntlLoopLbl.Location = New System.Drawing.Point(1063, 37)
        Me.CntlLoopLbl.Name = "CntlLoopLbl"
        Me.CntlLoopLbl.Size = New System.Drawing.Size(149, 15)
        Me.CntlLoopLbl.TabIndex = 3
        Me.CntlLoopLbl.Text = "Select Control Loop to Trend:"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(469, 699)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'MouseValueY
        '
        Me.MouseValueY.AutoSize = True
        Me.MouseValueY.BackColor = System.Drawing.Color.White
        Me.MouseValueY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MouseValueY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MouseValueY.ForeColor = System.Drawing.Color.Blue
        Me.MouseValueY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MouseValueY.Location = New System.Drawing.Point(821, 167)
        Me.MouseValueY.Name = "MouseValueY"
        Me.MouseValueY.Size = New System.Drawing.Size(74, 18)
        Me.MouseValueY.TabIndex = 372
        Me.MouseValueY.Text = "----------------"
        '
        'MouseValueX
        '
        Me.MouseValueX.AutoSize = True
        Me.MouseValueX.BackColor = System.Drawing.Color.White
        Me.MouseValueX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MouseValueX.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MouseValueX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MouseValueX.Location = New System.Drawing.Point(821, 198)
        Me.MouseValueX.Name = "MouseValueX"
        Me.MouseValueX.Size = New System.Drawing.Size(74, 18)
        Me.MouseValueX.TabIndex = 371
        Me.MouseValueX.Text = "----------------"
        '
        'OfLbl
        '
        Me.OfLbl.AutoSize = True
        Me.OfLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfLbl.Location = New System.Drawing.Point(1132, 252)
        Me.OfLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.OfLbl.Name = "OfLbl"
        Me.OfLbl.Size = New System.Drawing.Size(30, 21)
        Me.OfLbl.TabIndex = 463
        Me.OfLbl.Text = "OF"
        Me.OfLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalStepLbl
        '
        Me.TotalStepLbl.AutoSize = True
        Me.TotalStepLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalStepLbl.ForeColor = System.Drawing.Color.Black
        Me.TotalStepLbl.Location = New System.Drawing.Point(1171, 245)
        Me.TotalStepLbl.Name = "TotalStepLbl"
        Me.TotalStepLbl.Size = New System.Drawing.Size(69, 36)
        Me.TotalStepLbl.TabIndex = 462
        Me.TotalStepLbl.Text = "XXX"
        Me.TotalStepLbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ActiveProfileLbl
        '
        Me.ActiveProfileLbl.AutoSize = True
        Me.ActiveProfileLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveProfileLbl.ForeColor = System.Drawing.Color.Black
        Me.ActiveProfileLbl.Location = New System.Drawing.Point(1001, 106)
        Me.ActiveProfileLbl.Name = "ActiveProfileLbl"
        Me.ActiveProfileLbl.Size = New System.Drawing.Size(45, 30)
        Me.ActiveProfileLbl.TabIndex = 461
        Me.ActiveProfileLbl.Text = "Active" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Profile:"
        Me.ActiveProfileLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StepTypeValue1
        '
        Me.StepTypeValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StepTypeValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepTypeValue1.ForeColor = System.Drawing.Color.Black
        Me.StepTypeValue1.Location = New System.Drawing.Point(1061, 203)
        Me.StepTypeValue1.Name = "StepTypeValue1"
        Me.StepTypeValue1.Size = New System.Drawing.Size(157, 31)
        Me.StepTypeValue1.TabIndex = 460
        Me.StepTypeValue1.Text = "Step Type"
        Me.StepTypeValue1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1002, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 30)
        Me.Label6.TabIndex = 455
        Me.Label6.Text = "Profile" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StepNumber
        '
        Me.StepNumber.AutoSize = True
        Me.StepNumber.Font = New System.Drawing.Font("Segoe UI Variable Display", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepNumber.ForeColor = System.Drawing.Color.Black
        Me.StepNumber.Location = New System.Drawing.Point(1054, 245)
        Me.StepNumber.Name = "StepNumber"
        Me.StepNumber.Size = New System.Drawing.Size(69, 36)
        Me.StepNumber.TabIndex = 458
        Me.StepNumber.Text = "XXX"
        Me.StepNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProfileStatusValue1
        '
        Me.ProfileStatusValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProfileStatusValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileStatusValue1.ForeColor = System.Drawing.Color.Black
        Me.ProfileStatusValue1.Location = New System.Drawing.Point(1061, 145)
        Me.ProfileStatusValue1.Name = "ProfileStatusValue1"
        Me.ProfileStatusValue1.Size = New System.Drawing.Size(157, 31)
        Me.ProfileStatusValue1.TabIndex = 459
        Me.ProfileStatusValue1.Text = "Profile Status"
        Me.ProfileStatusValue1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(1000, 246)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 30)
        Me.Label8.TabIndex = 457
        Me.Label8.Text = "Step" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Number:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(1005, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 30)
        Me.Label7.TabIndex = 456
        Me.Label7.Text = "Step" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Type:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProfileLbl
        '
        Me.ProfileLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProfileLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileLbl.ForeColor = System.Drawing.Color.Black
        Me.ProfileLbl.Location = New System.Drawing.Point(1061, 110)
        Me.ProfileLbl.Name = "ProfileLbl"
        Me.ProfileLbl.Size = New System.Drawing.Size(157, 31)
        Me.ProfileLbl.TabIndex = 464
        Me.ProfileLbl.Text = "Profile Status"
        Me.ProfileLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphSetupToolStripMenuItem, Me.ArchiveGraphToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1257, 24)
        Me.MenuStrip1.TabIndex = 465
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GraphSetupToolStripMenuItem
        '
        Me.GraphSetupToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphSetupToolStripMenuItem.Name = "GraphSetupToolStripMenuItem"
        Me.GraphSetupToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.GraphSetupToolStripMenuItem.Text = "Graph Setup"
        '
        'ArchiveGraphToolStripMenuItem
        '
        Me.ArchiveGraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintGraphToolStripMenuItem, Me.SaveGraphAsPDFFileToolStripMenuItem})
        Me.ArchiveGraphToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ArchiveGraphToolStripMenuItem.Name = "ArchiveGraphToolStripMenuItem"
        Me.ArchiveGraphToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ArchiveGraphToolStripMenuItem.Text = "Archive Graph"
        '
        'PrintGraphToolStripMenuItem
        '
        Me.PrintGraphToolStripMenuItem.Name = "PrintGraphToolStripMenuItem"
        Me.PrintGraphToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.PrintGraphToolStripMenuItem.Text = "Print Graph"
        '
        'SaveGraphAsPDFFileToolStripMenuItem
        '
        Me.SaveGraphAsPDFFileToolStripMenuItem.Name = "SaveGraphAsPDFFileToolStripMenuItem"
        Me.SaveGraphAsPDFFileToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SaveGraphAsPDFFileToolStripMenuItem.Text = "Save Graph as PDF File"
        '
        'TrendEnableCkBx
        '
        Me.TrendEnableCkBx.AutoSize = True
        Me.TrendEnableCkBx.Location = New System.Drawing.Point(1036, 751)
        Me.TrendEnableCkBx.Name = "TrendEnableCkBx"
        Me.TrendEnableCkBx.Size = New System.Drawing.Size(195, 19)
        Me.TrendEnableCkBx.TabIndex = 466
        Me.TrendEnableCkBx.Text = "Only Trend when Profile is Running"
        Me.TrendEnableCkBx.UseVisualStyleBackColor = True
        '
        'TrendControlGrpBx
        '
        Me.TrendControlGrpBx.Controls.Add(Me.AnnFontBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.AnnotateBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ZoomOutBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.PlayBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ForwardButton)
        Me.TrendControlGrpBx.Controls.Add(Me.StopTimeValue)
        Me.TrendControlGrpBx.Controls.Add(Me.RewindButton)
        Me.TrendControlGrpBx.Controls.Add(Me.TrendStopLbl)
        Me.TrendControlGrpBx.Controls.Add(Me.PauseBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.ClearTrendBtn)
        Me.TrendControlGrpBx.Controls.Add(Me.StartTimeValue)
        Me.TrendControlGrpBx.Controls.Add(Me.TrendStartLbl)
        Me.TrendControlGrpBx.Controls.Add(Me.GraphStatLbl)
        Me.TrendControlGrpBx.Location = New System.Drawing.Point(1013, 518)
        Me.TrendControlGrpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.TrendControlGrpBx.MinimumSize = New System.Drawing.Size(222, 185)
        Me.TrendControlGrpBx.Name = "TrendControlGrpBx"
        Me.TrendControlGrpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.TrendControlGrpBx.Size = New System.Drawing.Size(235, 203)
        Me.TrendControlGrpBx.TabIndex = 481
        Me.TrendControlGrpBx.TabStop = False
        Me.TrendControlGrpBx.Text = "Trend Control"
        '
        'AnnFontBtn
        '
        Me.AnnFontBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnFontBtn.Location = New System.Drawing.Point(157, 67)
        Me.AnnFontBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.AnnFontBtn.Name = "AnnFontBtn"
        Me.AnnFontBtn.Size = New System.Drawing.Size(76, 50)
        Me.AnnFontBtn.TabIndex = 489
        Me.AnnFontBtn.Text = "Annotate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Font"
        Me.AnnFontBtn.UseVisualStyleBackColor = True
        '
        'AnnotateBtn
        '
        Me.AnnotateBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnotateBtn.Location = New System.Drawing.Point(79, 67)
        Me.AnnotateBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.AnnotateBtn.Name = "AnnotateBtn"
        Me.AnnotateBtn.Size = New System.Drawing.Size(76, 50)
        Me.AnnotateBtn.TabIndex = 488
        Me.AnnotateBtn.Text = "Annotate"
        Me.AnnotateBtn.UseVisualStyleBackColor = True
        '
        'ZoomOutBtn
        '
        Me.ZoomOutBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomOutBtn.Location = New System.Drawing.Point(3, 67)
        Me.ZoomOutBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.Size = New System.Drawing.Size(76, 50)
        Me.ZoomOutBtn.TabIndex = 475
        Me.ZoomOutBtn.Text = "Zoom Out"
        Me.ZoomOutBtn.UseVisualStyleBackColor = True
        '
        'PlayBtn
        '
        Me.PlayBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PlayBtn.BackgroundImage = CType(resources.GetObject("PlayBtn.BackgroundImage"), System.Drawing.Image)
        Me.PlayBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PlayBtn.Location = New System.Drawing.Point(66, 18)
        Me.PlayBtn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PlayBtn.Name = "PlayBtn"
        Me.PlayBtn.Size = New System.Drawing.Size(39, 39)
        Me.PlayBtn.TabIndex = 471
        Me.PlayBtn.UseVisualStyleBackColor = False
        '
        'ForwardButton
        '
        Me.ForwardButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ForwardButton.BackgroundImage = CType(resources.GetObject("ForwardButton.BackgroundImage"), System.Drawing.Image)
        Me.ForwardButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ForwardButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForwardButton.Location = New System.Drawing.Point(111, 18)
        Me.ForwardButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ForwardButton.Name = "ForwardButton"
        Me.ForwardButton.Size = New System.Drawing.Size(39, 39)
        Me.ForwardButton.TabIndex = 470
        Me.ForwardButton.UseVisualStyleBackColor = True
        '
        'StopTimeValue
        '
        Me.StopTimeValue.AutoSize = True
        Me.StopTimeValue.BackColor = System.Drawing.SystemColors.Control
        Me.StopTimeValue.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopTimeValue.Location = New System.Drawing.Point(92, 155)
        Me.StopTimeValue.Margin = New System.Windows.Forms.Padding(0)
        Me.StopTimeValue.Name = "StopTimeValue"
        Me.StopTimeValue.Size = New System.Drawing.Size(131, 17)
        Me.StopTimeValue.TabIndex = 479
        Me.StopTimeValue.Text = "XX XX XX XX XX XX"
        '
        'RewindButton
        '
        Me.RewindButton.BackColor = System.Drawing.Color.Gainsboro
        Me.RewindButton.BackgroundImage = CType(resources.GetObject("RewindButton.BackgroundImage"), System.Drawing.Image)
        Me.RewindButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RewindButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RewindButton.Location = New System.Drawing.Point(23, 18)
        Me.RewindButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RewindButton.Name = "RewindButton"
        Me.RewindButton.Size = New System.Drawing.Size(39, 39)
        Me.RewindButton.TabIndex = 469
        Me.RewindButton.UseVisualStyleBackColor = True
        '
        'TrendStopLbl
        '
        Me.TrendStopLbl.AutoSize = True
        Me.TrendStopLbl.BackColor = System.Drawing.SystemColors.Control
        Me.TrendStopLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendStopLbl.ForeColor = System.Drawing.Color.Navy
        Me.TrendStopLbl.Location = New System.Drawing.Point(7, 153)
        Me.TrendStopLbl.Margin = New System.Windows.Forms.Padding(0)
        Me.TrendStopLbl.Name = "TrendStopLbl"
        Me.TrendStopLbl.Size = New System.Drawing.Size(72, 16)
        Me.TrendStopLbl.TabIndex = 477
        Me.TrendStopLbl.Text = "Trend Stop:"
        '
        'PauseBtn
        '
        Me.PauseBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PauseBtn.BackgroundImage = My.Resources.Resources.button_grey_pause1
        Me.PauseBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PauseBtn.Location = New System.Drawing.Point(66, 18)
        Me.PauseBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.PauseBtn.Name = "PauseBtn"
        Me.PauseBtn.Size = New System.Drawing.Size(39, 39)
        Me.PauseBtn.TabIndex = 472
        Me.PauseBtn.UseVisualStyleBackColor = False
        '
        'ClearTrendBtn
        '
        Me.ClearTrendBtn.BackgroundImage = CType(resources.GetObject("ClearTrendBtn.BackgroundImage"), System.Drawing.Image)
        Me.ClearTrendBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClearTrendBtn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearTrendBtn.Location = New System.Drawing.Point(168, 18)
        Me.ClearTrendBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.ClearTrendBtn.Name = "ClearTrendBtn"
        Me.ClearTrendBtn.Size = New System.Drawing.Size(39, 39)
        Me.ClearTrendBtn.TabIndex = 473
        Me.ClearTrendBtn.UseVisualStyleBackColor = True
        '
        'StartTimeValue
        '
        Me.StartTimeValue.AutoSize = True
        Me.StartTimeValue.BackColor = System.Drawing.SystemColors.Control
        Me.StartTimeValue.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimeValue.Location = New System.Drawing.Point(92, 130)
        Me.StartTimeValue.Name = "StartTimeValue"
        Me.StartTimeValue.Size = New System.Drawing.Size(131, 17)
        Me.StartTimeValue.TabIndex = 478
        Me.StartTimeValue.Text = "XX XX XX XX XX XX"
        '
        'TrendStartLbl
        '
        Me.TrendStartLbl.AutoSize = True
        Me.TrendStartLbl.BackColor = System.Drawing.SystemColors.Control
        Me.TrendStartLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendStartLbl.ForeColor = System.Drawing.Color.Navy
        Me.TrendStartLbl.Location = New System.Drawing.Point(7, 129)
        Me.TrendStartLbl.Name = "TrendStartLbl"
        Me.TrendStartLbl.Size = New System.Drawing.Size(74, 16)
        Me.TrendStartLbl.TabIndex = 476
        Me.TrendStartLbl.Text = "Trend Start:"
        '
        'GraphStatLbl
        '
        Me.GraphStatLbl.BackColor = System.Drawing.Color.Lime
        Me.GraphStatLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GraphStatLbl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GraphStatLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GraphStatLbl.Location = New System.Drawing.Point(2, 176)
        Me.GraphStatLbl.Margin = New System.Windows.Forms.Padding(0)
        Me.GraphStatLbl.Name = "GraphStatLbl"
        Me.GraphStatLbl.Size = New System.Drawing.Size(231, 25)
        Me.GraphStatLbl.TabIndex = 474
        Me.GraphStatLbl.Text = "Trending"
        Me.GraphStatLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LAutoScaleLbl
        '
        Me.LAutoScaleLbl.AutoSize = True
        Me.LAutoScaleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAutoScaleLbl.ForeColor = System.Drawing.Color.Green
        Me.LAutoScaleLbl.Location = New System.Drawing.Point(52, 750)
        Me.LAutoScaleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LAutoScaleLbl.Name = "LAutoScaleLbl"
        Me.LAutoScaleLbl.Size = New System.Drawing.Size(107, 15)
        Me.LAutoScaleLbl.TabIndex = 482
        Me.LAutoScaleLbl.Text = "Left Auto Scale On"
        '
        'PIDHeatLbl1
        '
        Me.PIDHeatLbl1.BackColor = System.Drawing.SystemColors.Control
        Me.PIDHeatLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIDHeatLbl1.ForeColor = System.Drawing.Color.Black
        Me.PIDHeatLbl1.Location = New System.Drawing.Point(1017, 483)
        Me.PIDHeatLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PIDHeatLbl1.Name = "PIDHeatLbl1"
        Me.PIDHeatLbl1.Size = New System.Drawing.Size(139, 18)
        Me.PIDHeatLbl1.TabIndex = 483
        Me.PIDHeatLbl1.Text = "PID 1 Heat PWR"
        Me.PIDHeatLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CurSPValue1
        '
        Me.CurSPValue1.AutoSize = True
        Me.CurSPValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPValue1.ForeColor = System.Drawing.Color.Blue
        Me.CurSPValue1.Location = New System.Drawing.Point(1161, 437)
        Me.CurSPValue1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CurSPValue1.Name = "CurSPValue1"
        Me.CurSPValue1.Size = New System.Drawing.Size(58, 21)
        Me.CurSPValue1.TabIndex = 490
        Me.CurSPValue1.Text = "XXX.X"
        Me.CurSPValue1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CurSPLbl1
        '
        Me.CurSPLbl1.BackColor = System.Drawing.SystemColors.Control
        Me.CurSPLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPLbl1.ForeColor = System.Drawing.Color.Black
        Me.CurSPLbl1.Location = New System.Drawing.Point(1017, 438)
        Me.CurSPLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CurSPLbl1.Name = "CurSPLbl1"
        Me.CurSPLbl1.Size = New System.Drawing.Size(139, 18)
        Me.CurSPLbl1.TabIndex = 489
        Me.CurSPLbl1.Text = "PID 1 Current SP"
        Me.CurSPLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SPValue1
        '
        Me.SPValue1.AutoSize = True
        Me.SPValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPValue1.ForeColor = System.Drawing.Color.DimGray
        Me.SPValue1.Location = New System.Drawing.Point(1161, 459)
        Me.SPValue1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SPValue1.Name = "SPValue1"
        Me.SPValue1.Size = New System.Drawing.Size(58, 21)
        Me.SPValue1.TabIndex = 488
        Me.SPValue1.Text = "XXX.X"
        Me.SPValue1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SPLbl1
        '
        Me.SPLbl1.BackColor = System.Drawing.SystemColors.Control
        Me.SPLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPLbl1.ForeColor = System.Drawing.Color.Black
        Me.SPLbl1.Location = New System.Drawing.Point(1017, 463)
        Me.SPLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SPLbl1.Name = "SPLbl1"
        Me.SPLbl1.Size = New System.Drawing.Size(139, 18)
        Me.SPLbl1.TabIndex = 487
        Me.SPLbl1.Text = "PID 1 Target SP"
        Me.SPLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ZoneValue1
        '
        Me.ZoneValue1.AutoSize = True
        Me.ZoneValue1.BackColor = System.Drawing.SystemColors.Control
        Me.ZoneValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneValue1.ForeColor = System.Drawing.Color.Green
        Me.ZoneValue1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ZoneValue1.Location = New System.Drawing.Point(985, 337)
        Me.ZoneValue1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZoneValue1.Name = "ZoneValue1"
        Me.ZoneValue1.Size = New System.Drawing.Size(169, 64)
        Me.ZoneValue1.TabIndex = 486
        Me.ZoneValue1.Text = "XXX.X"
        Me.ZoneValue1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Zone1Lbl
        '
        Me.Zone1Lbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zone1Lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Zone1Lbl.Location = New System.Drawing.Point(1053, 299)
        Me.Zone1Lbl.Name = "Zone1Lbl"
        Me.Zone1Lbl.Size = New System.Drawing.Size(142, 39)
        Me.Zone1Lbl.TabIndex = 485
        Me.Zone1Lbl.Text = "PID 1 Process"
        Me.Zone1Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PIDHeatValue1
        '
        Me.PIDHeatValue1.AutoSize = True
        Me.PIDHeatValue1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIDHeatValue1.ForeColor = System.Drawing.Color.Brown
        Me.PIDHeatValue1.Location = New System.Drawing.Point(1161, 481)
        Me.PIDHeatValue1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PIDHeatValue1.Name = "PIDHeatValue1"
        Me.PIDHeatValue1.Size = New System.Drawing.Size(58, 21)
        Me.PIDHeatValue1.TabIndex = 484
        Me.PIDHeatValue1.Text = "XXX.X"
        Me.PIDHeatValue1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeLbl
        '
        Me.TimeLbl.AutoSize = True
        Me.TimeLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLbl.Location = New System.Drawing.Point(900, 750)
        Me.TimeLbl.Name = "TimeLbl"
        Me.TimeLbl.Size = New System.Drawing.Size(47, 17)
        Me.TimeLbl.TabIndex = 491
        Me.TimeLbl.Text = "XX:XX"
        Me.TimeLbl.Visible = False
        '
        'Time2Lbl
        '
        Me.Time2Lbl.AutoSize = True
        Me.Time2Lbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time2Lbl.Location = New System.Drawing.Point(954, 749)
        Me.Time2Lbl.Name = "Time2Lbl"
        Me.Time2Lbl.Size = New System.Drawing.Size(47, 17)
        Me.Time2Lbl.TabIndex = 492
        Me.Time2Lbl.Text = "XX:XX"
        Me.Time2Lbl.Visible = False
        '
        'TimerCkBx
        '
        Me.TimerCkBx.AutoSize = True
        Me.TimerCkBx.Location = New System.Drawing.Point(798, 751)
        Me.TimerCkBx.Name = "TimerCkBx"
        Me.TimerCkBx.Size = New System.Drawing.Size(79, 19)
        Me.TimerCkBx.TabIndex = 493
        Me.TimerCkBx.Text = "Stop Timer"
        Me.TimerCkBx.UseVisualStyleBackColor = True
        Me.TimerCkBx.Visible = False
        '
        'XCursorLbl
        '
        Me.XCursorLbl.AutoSize = True
        Me.XCursorLbl.BackColor = System.Drawing.Color.Maroon
        Me.XCursorLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XCursorLbl.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.XCursorLbl.Location = New System.Drawing.Point(986, 404)
        Me.XCursorLbl.Name = "XCursorLbl"
        Me.XCursorLbl.Size = New System.Drawing.Size(68, 17)
        Me.XCursorLbl.TabIndex = 500
        Me.XCursorLbl.Text = "XX:XX:XX"
        Me.XCursorLbl.Visible = False
        '
        'YCursorLbl
        '
        Me.YCursorLbl.AutoSize = True
        Me.YCursorLbl.BackColor = System.Drawing.Color.Maroon
        Me.YCursorLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YCursorLbl.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.YCursorLbl.Location = New System.Drawing.Point(986, 367)
        Me.YCursorLbl.Name = "YCursorLbl"
        Me.YCursorLbl.Size = New System.Drawing.Size(35, 17)
        Me.YCursorLbl.TabIndex = 499
        Me.YCursorLbl.Text = "YY.Y"
        Me.YCursorLbl.Visible = False
        '
        'TrendMode
        '
        Me.TrendMode.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendMode.Location = New System.Drawing.Point(268, 682)
        Me.TrendMode.Name = "TrendMode"
        Me.TrendMode.Size = New System.Drawing.Size(110, 89)
        Me.TrendMode.TabIndex = 501
        Me.TrendMode.Text = "Trend In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Continuous" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mode"
        Me.TrendMode.UseVisualStyleBackColor = True
        '
        'MinTimeLbl
        '
        Me.MinTimeLbl.AutoSize = True
        Me.MinTimeLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinTimeLbl.Location = New System.Drawing.Point(118, 676)
        Me.MinTimeLbl.Name = "MinTimeLbl"
        Me.MinTimeLbl.Size = New System.Drawing.Size(52, 15)
        Me.MinTimeLbl.TabIndex = 511
        Me.MinTimeLbl.Text = "MinTime"
        '
        'MaxTimeLbl
        '
        Me.MaxTimeLbl.AutoSize = True
        Me.MaxTimeLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxTimeLbl.Location = New System.Drawing.Point(850, 676)
        Me.MaxTimeLbl.Name = "MaxTimeLbl"
        Me.MaxTimeLbl.Size = New System.Drawing.Size(57, 15)
        Me.MaxTimeLbl.TabIndex = 510
        Me.MaxTimeLbl.Text = "Max Time"
        '
        'NoteLbl
        '
        Me.NoteLbl.AutoSize = True
        Me.NoteLbl.BackColor = System.Drawing.SystemColors.Info
        Me.NoteLbl.Location = New System.Drawing.Point(623, 693)
        Me.NoteLbl.Name = "NoteLbl"
        Me.NoteLbl.Size = New System.Drawing.Size(154, 45)
        Me.NoteLbl.TabIndex = 513
        Me.NoteLbl.Text = "To activate the slider above in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Continuous Trend Mode, you " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "must first pause the Grap" &
    "h."
        '
        'RightValueLbl
        '
        Me.RightValueLbl.AutoSize = True
        Me.RightValueLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightValueLbl.ForeColor = System.Drawing.Color.RoyalBlue
        Me.RightValueLbl.Location = New System.Drawing.Point(587, 669)
        Me.RightValueLbl.Name = "RightValueLbl"
        Me.RightValueLbl.Size = New System.Drawing.Size(65, 15)
        Me.RightValueLbl.TabIndex = 515
        Me.RightValueLbl.Text = "R Cur Time"
        Me.RightValueLbl.Visible = False
        '
        'LeftValueLbl
        '
        Me.LeftValueLbl.AutoSize = True
        Me.LeftValueLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftValueLbl.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LeftValueLbl.Location = New System.Drawing.Point(466, 669)
        Me.LeftValueLbl.Name = "LeftValueLbl"
        Me.LeftValueLbl.Size = New System.Drawing.Size(64, 15)
        Me.LeftValueLbl.TabIndex = 514
        Me.LeftValueLbl.Text = "L Cur Time"
        Me.LeftValueLbl.Visible = False
        '
        'DoubleTrackBar1
        '
        Me.DoubleTrackBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoubleTrackBar1.Location = New System.Drawing.Point(116, 639)
        Me.DoubleTrackBar1.Maximum = 450
        Me.DoubleTrackBar1.Minimum = 0
        Me.DoubleTrackBar1.Name = "DoubleTrackBar1"
        Me.DoubleTrackBar1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.DoubleTrackBar1.Size = New System.Drawing.Size(864, 27)
        Me.DoubleTrackBar1.SmallChange = 1
        Me.DoubleTrackBar1.TabIndex = 512
        Me.DoubleTrackBar1.Text = "DoubleTrackBar"
        Me.DoubleTrackBar1.ValueLeft = 1
        Me.DoubleTrackBar1.ValueRight = 450
        '
        'FastChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1257, 785)
        Me.Controls.Add(Me.RightValueLbl)
        Me.Controls.Add(Me.LeftValueLbl)
        Me.Controls.Add(Me.NoteLbl)
        Me.Controls.Add(Me.DoubleTrackBar1)
        Me.Controls.Add(Me.MinTimeLbl)
        Me.Controls.Add(Me.MaxTimeLbl)
        Me.Controls.Add(Me.TrendMode)
        Me.Controls.Add(Me.XCursorLbl)
        Me.Controls.Add(Me.YCursorLbl)
        Me.Controls.Add(Me.TimerCkBx)
        Me.Controls.Add(Me.Time2Lbl)
        Me.Controls.Add(Me.TimeLbl)
        Me.Controls.Add(Me.PIDHeatLbl1)
        Me.Controls.Add(Me.CurSPValue1)
        Me.Controls.Add(Me.CurSPLbl1)
        Me.Controls.Add(Me.SPValue1)
        Me.Controls.Add(Me.SPLbl1)
        Me.Controls.Add(Me.ZoneValue1)
        Me.Controls.Add(Me.Zone1Lbl)
        Me.Controls.Add(Me.PIDHeatValue1)
        Me.Controls.Add(Me.LAutoScaleLbl)
        Me.Controls.Add(Me.TrendControlGrpBx)
        Me.Controls.Add(Me.TrendEnableCkBx)
        Me.Controls.Add(Me.ProfileLbl)
        Me.Controls.Add(Me.OfLbl)
        Me.Controls.Add(Me.TotalStepLbl)
        Me.Controls.Add(Me.ActiveProfileLbl)
        Me.Controls.Add(Me.StepTypeValue1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.StepNumber)
        Me.Controls.Add(Me.ProfileStatusValue1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MouseValueY)
        Me.Controls.Add(Me.MouseValueX)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.CntlLoopLbl)
        Me.Controls.Add(Me.LoopNameCmBx)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FastChart"
        Me.Text = "Fast Graph"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TrendControlGrpBx.ResumeLayout(False)
        Me.TrendControlGrpBx.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents LoopNameCmBx As System.Windows.Forms.ComboBox
    Friend WithEvents CntlLoopLbl As System.Windows.Forms.Label
    Friend WithEvents ReturnBtn As System.Windows.Forms.Button
    Friend WithEvents MouseValueY As System.Windows.Forms.Label
    Friend WithEvents MouseValueX As System.Windows.Forms.Label
    Friend WithEvents OfLbl As System.Windows.Forms.Label
    Friend WithEvents TotalStepLbl As System.Windows.Forms.Label
    Friend WithEvents ActiveProfileLbl As System.Windows.Forms.Label
    Friend WithEvents StepTypeValue1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StepNumber As System.Windows.Forms.Label
    Friend WithEvents ProfileStatusValue1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProfileLbl As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GraphSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrendEnableCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents ArchiveGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrendControlGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents AnnFontBtn As System.Windows.Forms.Button
    Friend WithEvents AnnotateBtn As System.Windows.Forms.Button
    Friend WithEvents ZoomOutBtn As System.Windows.Forms.Button
    Friend WithEvents PlayBtn As System.Windows.Forms.Button
    Friend WithEvents ForwardButton As System.Windows.Forms.Button
    Friend WithEvents StopTimeValue As System.Windows.Forms.Label
    Friend WithEvents RewindButton As System.Windows.Forms.Button
    Friend WithEvents TrendStopLbl As System.Windows.Forms.Label
    Friend WithEvents PauseBtn As System.Windows.Forms.Button
    Friend WithEvents ClearTrendBtn As System.Windows.Forms.Button
    Friend WithEvents StartTimeValue As System.Windows.Forms.Label
    Friend WithEvents TrendStartLbl As System.Windows.Forms.Label
    Friend WithEvents GraphStatLbl As System.Windows.Forms.Label
    Friend WithEvents PrintGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGraphAsPDFFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LAutoScaleLbl As System.Windows.Forms.Label
    Friend WithEvents PIDHeatLbl1 As System.Windows.Forms.Label
    Friend WithEvents CurSPValue1 As System.Windows.Forms.Label
    Friend WithEvents CurSPLbl1 As System.Windows.Forms.Label
    Friend WithEvents SPValue1 As System.Windows.Forms.Label
    Friend WithEvents SPLbl1 As System.Windows.Forms.Label
    Friend WithEvents ZoneValue1 As System.Windows.Forms.Label
    Friend WithEvents Zone1Lbl As System.Windows.Forms.Label
    Friend WithEvents PIDHeatValue1 As System.Windows.Forms.Label
    Friend WithEvents TimeLbl As System.Windows.Forms.Label
    Friend WithEvents Time2Lbl As System.Windows.Forms.Label
    Friend WithEvents TimerCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents XCursorLbl As System.Windows.Forms.Label
    Friend WithEvents YCursorLbl As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TrendMode As System.Windows.Forms.Button
    Friend WithEvents DoubleTrackBar1 As Profile.Utility.DoubleTrackBar
    Friend WithEvents MinTimeLbl As System.Windows.Forms.Label
    Friend WithEvents MaxTimeLbl As System.Windows.Forms.Label
    Friend WithEvents NoteLbl As System.Windows.Forms.Label
    Friend WithEvents RightValueLbl As System.Windows.Forms.Label
    Friend WithEvents LeftValueLbl As System.Windows.Forms.Label
End Class
