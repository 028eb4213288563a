<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Profile1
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
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ProfileListBx = New System.Windows.Forms.ListBox()
        Me.ProfileListLbl = New System.Windows.Forms.Label()
        Me.InitLbl = New System.Windows.Forms.Label()
        Me.StepTitleLbl = New System.Windows.Forms.Label()
        Me.StepLbl = New System.Windows.Forms.Label()
        Me.StepTimeTitleLbl = New System.Windows.Forms.Label()
        Me.StepTimeRemaing = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StripStatusLbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BorderlineColor = System.Drawing.Color.Navy
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.AxisX.Interval = 1.0R
        ChartArea1.AxisX.LabelStyle.Angle = -45
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.Title = "Setpoint"
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(200, 12)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Gray
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.MarkerSize = 10
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Profile1"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Gray
        Series2.Legend = "Legend1"
        Series2.LegendText = "Setpoint 1"
        Series2.Name = "LineProfile1"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.DodgerBlue
        Series3.IsVisibleInLegend = False
        Series3.Legend = "Legend1"
        Series3.MarkerSize = 10
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Profile2"
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.DodgerBlue
        Series4.Legend = "Legend1"
        Series4.LegendText = "Setpoint 2"
        Series4.Name = "LineProfile2"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Size = New System.Drawing.Size(760, 480)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'ProfileListBx
        '
        Me.ProfileListBx.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileListBx.FormattingEnabled = True
        Me.ProfileListBx.ItemHeight = 17
        Me.ProfileListBx.Location = New System.Drawing.Point(12, 36)
        Me.ProfileListBx.Name = "ProfileListBx"
        Me.ProfileListBx.Size = New System.Drawing.Size(176, 344)
        Me.ProfileListBx.TabIndex = 1
        '
        'ProfileListLbl
        '
        Me.ProfileListLbl.AutoSize = True
        Me.ProfileListLbl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileListLbl.Location = New System.Drawing.Point(12, 12)
        Me.ProfileListLbl.Name = "ProfileListLbl"
        Me.ProfileListLbl.Size = New System.Drawing.Size(110, 17)
        Me.ProfileListLbl.TabIndex = 2
        Me.ProfileListLbl.Text = "Profiles"
        '
        'InitLbl
        '
        Me.InitLbl.AutoSize = True
        Me.InitLbl.BackColor = System.Drawing.Color.White
        Me.InitLbl.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitLbl.ForeColor = System.Drawing.Color.Navy
        Me.InitLbl.Location = New System.Drawing.Point(400, 230)
        Me.InitLbl.Name = "InitLbl"
        Me.InitLbl.Size = New System.Drawing.Size(380, 25)
        Me.InitLbl.TabIndex = 3
        Me.InitLbl.Text = "Select a profile in the list to view it"
        '
        'StepTitleLbl
        '
        Me.StepTitleLbl.AutoSize = True
        Me.StepTitleLbl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepTitleLbl.Location = New System.Drawing.Point(12, 392)
        Me.StepTitleLbl.Name = "StepTitleLbl"
        Me.StepTitleLbl.Size = New System.Drawing.Size(85, 17)
        Me.StepTitleLbl.TabIndex = 4
        Me.StepTitleLbl.Text = "Active Step:"
        '
        'StepLbl
        '
        Me.StepLbl.AutoSize = True
        Me.StepLbl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepLbl.Location = New System.Drawing.Point(110, 392)
        Me.StepLbl.Name = "StepLbl"
        Me.StepLbl.Size = New System.Drawing.Size(15, 17)
        Me.StepLbl.TabIndex = 5
        Me.StepLbl.Text = "0"
        '
        'StepTimeTitleLbl
        '
        Me.StepTimeTitleLbl.AutoSize = True
        Me.StepTimeTitleLbl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepTimeTitleLbl.Location = New System.Drawing.Point(12, 420)
        Me.StepTimeTitleLbl.Name = "StepTimeTitleLbl"
        Me.StepTimeTitleLbl.Size = New System.Drawing.Size(150, 17)
        Me.StepTimeTitleLbl.TabIndex = 6
        Me.StepTimeTitleLbl.Text = "Step Time Remaining:"
        '
        'StepTimeRemaing
        '
        Me.StepTimeRemaing.AutoSize = True
        Me.StepTimeRemaing.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepTimeRemaing.Location = New System.Drawing.Point(12, 444)
        Me.StepTimeRemaing.Name = "StepTimeRemaing"
        Me.StepTimeRemaing.Size = New System.Drawing.Size(57, 17)
        Me.StepTimeRemaing.TabIndex = 7
        Me.StepTimeRemaing.Text = "00:00:00"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(12, 474)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(120, 36)
        Me.ReturnBtn.TabIndex = 8
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripStatusLbl1, Me.StatusStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 502)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(972, 24)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StripStatusLbl1
        '
        Me.StripStatusLbl1.Name = "StripStatusLbl1"
        Me.StripStatusLbl1.Size = New System.Drawing.Size(90, 19)
        Me.StripStatusLbl1.Text = "Active Profile: "
        '
        'StatusStripProgressBar
        '
        Me.StatusStripProgressBar.Maximum = 50
        Me.StatusStripProgressBar.Name = "StatusStripProgressBar"
        Me.StatusStripProgressBar.Size = New System.Drawing.Size(200, 18)
        Me.StatusStripProgressBar.Visible = False
        '
        'Profile1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 526)
        Me.Controls.Add(Me.InitLbl)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.ProfileListBx)
        Me.Controls.Add(Me.ProfileListLbl)
        Me.Controls.Add(Me.StepTitleLbl)
        Me.Controls.Add(Me.StepLbl)
        Me.Controls.Add(Me.StepTimeTitleLbl)
        Me.Controls.Add(Me.StepTimeRemaing)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Profile1"
        Me.Text = "Profile Viewer"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ProfileListBx As ListBox
    Friend WithEvents ProfileListLbl As Label
    Friend WithEvents InitLbl As Label
    Friend WithEvents StepTitleLbl As Label
    Friend WithEvents StepLbl As Label
    Friend WithEvents StepTimeTitleLbl As Label
    Friend WithEvents StepTimeRemaing As Label
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StripStatusLbl1 As ToolStripStatusLabel
    Friend WithEvents StatusStripProgressBar As ToolStripProgressBar
End Class
