Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Partial Class SetupGraph
    Inherits System.Windows.Forms.Form

    Friend WithEvents InputLbl1 As Label
    Friend WithEvents PenChkBx1 As CheckBox
    Friend WithEvents AxisComboBox1 As ComboBox
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents PenColorBtn1 As Button
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents PenColorBtn2 As Button
    Friend WithEvents AxisComboBox2 As ComboBox
    Friend WithEvents PenChkBx2 As CheckBox
    Friend WithEvents InputLbl2 As Label
    Friend WithEvents PenColorBtn3 As Button
    Friend WithEvents AxisComboBox3 As ComboBox
    Friend WithEvents PenChkBx3 As CheckBox
    Friend WithEvents InputLbl3 As Label
    Friend WithEvents PenColorBtn4 As Button
    Friend WithEvents AxisComboBox4 As ComboBox
    Friend WithEvents PenChkBx4 As CheckBox
    Friend WithEvents InputLbl4 As Label
    Friend WithEvents PenColorBtn5 As Button
    Friend WithEvents AxisComboBox5 As ComboBox
    Friend WithEvents PenChkBx5 As CheckBox
    Friend WithEvents InputLbl5 As Label
    Friend WithEvents PenColorBtn6 As Button
    Friend WithEvents AxisComboBox6 As ComboBox
    Friend WithEvents PenChkBx6 As CheckBox
    Friend WithEvents InputLbl6 As Label
    Friend WithEvents PenColorBtn9 As Button
    Friend WithEvents PenChkBx9 As CheckBox
    Friend WithEvents PID1Heat As Label
    Friend WithEvents PenColorBtn10 As Button
    Friend WithEvents PenChkBx10 As CheckBox
    Friend WithEvents PID1Cool As Label
    Friend WithEvents PenColorBtn11 As Button
    Friend WithEvents PenChkBx11 As CheckBox
    Friend WithEvents PID2Heat As Label
    Friend WithEvents PenColorBtn12 As Button
    Friend WithEvents PenChkBx12 As CheckBox
    Friend WithEvents PID2Cool As Label
    Friend WithEvents PenColorBtn13 As Button
    Friend WithEvents PenChkBx13 As CheckBox
    Friend WithEvents PID3Heat As Label
    Friend WithEvents PenColorBtn14 As Button
    Friend WithEvents PenChkBx14 As CheckBox
    Friend WithEvents PID3Cool As Label
    Friend WithEvents PenColorBtn15 As Button
    Friend WithEvents PenChkBx15 As CheckBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PID4Heat = New System.Windows.Forms.Label()
        Me.PenColorBtn16 = New System.Windows.Forms.Button()
        Me.PenChkBx16 = New System.Windows.Forms.CheckBox()
        Me.PID4Cool = New System.Windows.Forms.Label()
        Me.CurSPColorBtn1 = New System.Windows.Forms.Button()
        Me.CurrentSPCkBx1 = New System.Windows.Forms.CheckBox()
        Me.CurrentSP1 = New System.Windows.Forms.Label()
        Me.PenColorBtn18 = New System.Windows.Forms.Button()
        Me.PenChkBx18 = New System.Windows.Forms.CheckBox()
        Me.Limit1Lbl = New System.Windows.Forms.Label()
        Me.PenColorBtn19 = New System.Windows.Forms.Button()
        Me.PenChkBx19 = New System.Windows.Forms.CheckBox()
        Me.Limit2Lbl = New System.Windows.Forms.Label()
        Me.LeftAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RightAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LowBandChkBx = New System.Windows.Forms.CheckBox()
        Me.HighBandChkBx = New System.Windows.Forms.CheckBox()
        Me.ProfileSPGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.PenColorBtn20 = New System.Windows.Forms.Button()
        Me.PenChkBx20 = New System.Windows.Forms.CheckBox()
        Me.SPLabel1 = New System.Windows.Forms.Label()
        Me.PenColorBtn21 = New System.Windows.Forms.Button()
        Me.PenChkBx21 = New System.Windows.Forms.CheckBox()
        Me.SPLabel2 = New System.Windows.Forms.Label()
        Me.PenColorBtn22 = New System.Windows.Forms.Button()
        Me.PenChkBx22 = New System.Windows.Forms.CheckBox()
        Me.SPLabel3 = New System.Windows.Forms.Label()
        Me.PenColorBtn23 = New System.Windows.Forms.Button()
        Me.PenChkBx23 = New System.Windows.Forms.CheckBox()
        Me.SPLabel4 = New System.Windows.Forms.Label()
        Me.ProfileSPGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LowBandChkBx2 = New System.Windows.Forms.CheckBox()
        Me.HighBandChkBx2 = New System.Windows.Forms.CheckBox()
        Me.CurSPColorBtn2 = New System.Windows.Forms.Button()
        Me.CurrentSP2 = New System.Windows.Forms.Label()
        Me.CurrentSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.CurSPBtn1 = New System.Windows.Forms.Button()
        Me.CurSPCkBx1 = New System.Windows.Forms.CheckBox()
        Me.PIDCurSP1 = New System.Windows.Forms.Label()
        Me.CurSPBtn2 = New System.Windows.Forms.Button()
        Me.CurSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.PIDCurSP2 = New System.Windows.Forms.Label()
        Me.CurSPBtn3 = New System.Windows.Forms.Button()
        Me.CurSPCkBx3 = New System.Windows.Forms.CheckBox()
        Me.PIDCurSP3 = New System.Windows.Forms.Label()
        Me.CurSPBtn4 = New System.Windows.Forms.Button()
        Me.CurSPCkBx4 = New System.Windows.Forms.CheckBox()
        Me.PIDCurSP4 = New System.Windows.Forms.Label()
        Me.AxisGrpBx = New System.Windows.Forms.GroupBox()
        Me.YRHminBtn = New System.Windows.Forms.Button()
        Me.YminBtn = New System.Windows.Forms.Button()
        Me.YRHmaxBtn = New System.Windows.Forms.Button()
        Me.YmaxBtn = New System.Windows.Forms.Button()
        Me.PIDGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.PIDGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.PIDGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.PIDGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.SensorGrpBx = New System.Windows.Forms.GroupBox()
        Me.LimitGrpBx = New System.Windows.Forms.GroupBox()
        Me.AxisCmboBx9 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AxisCmboBx10 = New System.Windows.Forms.ComboBox()
        Me.Zone2Axis = New System.Windows.Forms.Label()
        Me.TrendRunCkBx = New System.Windows.Forms.CheckBox()
        Me.RightScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.LeftScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.SampleBtn = New System.Windows.Forms.Button()
        Me.UnitsCmboBx = New System.Windows.Forms.ComboBox()
        Me.UnitsLbl = New System.Windows.Forms.Label()
        Me.SamRateValue = New System.Windows.Forms.Label()
        Me.MaxTimeLbl = New System.Windows.Forms.Label()
        Me.CalcTimeLbl = New System.Windows.Forms.Label()
        Me.UnitLbl = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackColorBtn = New System.Windows.Forms.Button()
        Me.BackColorLbl = New System.Windows.Forms.Label()
        Me.GridLineLbl = New System.Windows.Forms.Label()
        Me.GridLineBtn = New System.Windows.Forms.Button()
        Me.AnalogGrpBx = New System.Windows.Forms.GroupBox()
        Me.AInBtn14 = New System.Windows.Forms.Button()
        Me.AInTxBx14 = New System.Windows.Forms.Label()
        Me.AinCkBx14 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx13 = New System.Windows.Forms.CheckBox()
        Me.AinBtn13 = New System.Windows.Forms.Button()
        Me.AinCkBx12 = New System.Windows.Forms.CheckBox()
        Me.AInBtn11 = New System.Windows.Forms.Button()
        Me.AinBtn12 = New System.Windows.Forms.Button()
        Me.AInTxBx11 = New System.Windows.Forms.Label()
        Me.AinCkBx11 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx13 = New System.Windows.Forms.Label()
        Me.AInTxBx12 = New System.Windows.Forms.Label()
        Me.AInBtn64 = New System.Windows.Forms.Button()
        Me.AInTxBx64 = New System.Windows.Forms.Label()
        Me.AinCkBx64 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx63 = New System.Windows.Forms.CheckBox()
        Me.AInBtn63 = New System.Windows.Forms.Button()
        Me.AinCkBx62 = New System.Windows.Forms.CheckBox()
        Me.AInBtn61 = New System.Windows.Forms.Button()
        Me.AInBtn62 = New System.Windows.Forms.Button()
        Me.AInTxBx61 = New System.Windows.Forms.Label()
        Me.AinCkBx61 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx63 = New System.Windows.Forms.Label()
        Me.AInTxBx62 = New System.Windows.Forms.Label()
        Me.AInBtn54 = New System.Windows.Forms.Button()
        Me.AInTxBx54 = New System.Windows.Forms.Label()
        Me.AinCkBx54 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx53 = New System.Windows.Forms.CheckBox()
        Me.AInBtn53 = New System.Windows.Forms.Button()
        Me.AinCkBx52 = New System.Windows.Forms.CheckBox()
        Me.AInBtn51 = New System.Windows.Forms.Button()
        Me.AInBtn52 = New System.Windows.Forms.Button()
        Me.AInTxBx51 = New System.Windows.Forms.Label()
        Me.AinCkBx51 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx53 = New System.Windows.Forms.Label()
        Me.AInTxBx52 = New System.Windows.Forms.Label()
        Me.AInBtn44 = New System.Windows.Forms.Button()
        Me.AInTxBx44 = New System.Windows.Forms.Label()
        Me.AinCkBx44 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx43 = New System.Windows.Forms.CheckBox()
        Me.AInBtn43 = New System.Windows.Forms.Button()
        Me.AinCkBx42 = New System.Windows.Forms.CheckBox()
        Me.AInBtn41 = New System.Windows.Forms.Button()
        Me.AInBtn42 = New System.Windows.Forms.Button()
        Me.AInTxBx41 = New System.Windows.Forms.Label()
        Me.AinCkBx41 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx43 = New System.Windows.Forms.Label()
        Me.AInTxBx42 = New System.Windows.Forms.Label()
        Me.AInBtn34 = New System.Windows.Forms.Button()
        Me.AInTxBx34 = New System.Windows.Forms.Label()
        Me.AinCkBx34 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx33 = New System.Windows.Forms.CheckBox()
        Me.AInBtn33 = New System.Windows.Forms.Button()
        Me.AinCkBx32 = New System.Windows.Forms.CheckBox()
        Me.AInBtn31 = New System.Windows.Forms.Button()
        Me.AInBtn32 = New System.Windows.Forms.Button()
        Me.AInTxBx31 = New System.Windows.Forms.Label()
        Me.AinCkBx31 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx33 = New System.Windows.Forms.Label()
        Me.AInTxBx32 = New System.Windows.Forms.Label()
        Me.AInBtn24 = New System.Windows.Forms.Button()
        Me.AInTxBx24 = New System.Windows.Forms.Label()
        Me.AinCkBx24 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx23 = New System.Windows.Forms.CheckBox()
        Me.AInBtn23 = New System.Windows.Forms.Button()
        Me.AinCkBx22 = New System.Windows.Forms.CheckBox()
        Me.AInBtn21 = New System.Windows.Forms.Button()
        Me.AInBtn22 = New System.Windows.Forms.Button()
        Me.AInTxBx21 = New System.Windows.Forms.Label()
        Me.AinCkBx21 = New System.Windows.Forms.CheckBox()
        Me.InputLbl1 = New System.Windows.Forms.Label()
        Me.PenChkBx1 = New System.Windows.Forms.CheckBox()
        Me.AxisComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PenColorBtn1 = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PenColorBtn2 = New System.Windows.Forms.Button()
        Me.AxisComboBox2 = New System.Windows.Forms.ComboBox()
        Me.PenChkBx2 = New System.Windows.Forms.CheckBox()
        Me.InputLbl2 = New System.Windows.Forms.Label()
        Me.PenColorBtn3 = New System.Windows.Forms.Button()
        Me.AxisComboBox3 = New System.Windows.Forms.ComboBox()
        Me.PenChkBx3 = New System.Windows.Forms.CheckBox()
        Me.InputLbl3 = New System.Windows.Forms.Label()
        Me.PenColorBtn4 = New System.Windows.Forms.Button()
        Me.AxisComboBox4 = New System.Windows.Forms.ComboBox()
        Me.PenChkBx4 = New System.Windows.Forms.CheckBox()
        Me.InputLbl4 = New System.Windows.Forms.Label()
        Me.PenColorBtn5 = New System.Windows.Forms.Button()
        Me.AxisComboBox5 = New System.Windows.Forms.ComboBox()
        Me.PenChkBx5 = New System.Windows.Forms.CheckBox()
        Me.InputLbl5 = New System.Windows.Forms.Label()
        Me.PenColorBtn6 = New System.Windows.Forms.Button()
        Me.AxisComboBox6 = New System.Windows.Forms.ComboBox()
        Me.PenChkBx6 = New System.Windows.Forms.CheckBox()
        Me.InputLbl6 = New System.Windows.Forms.Label()
        Me.PenColorBtn9 = New System.Windows.Forms.Button()
        Me.PenChkBx9 = New System.Windows.Forms.CheckBox()
        Me.PID1Heat = New System.Windows.Forms.Label()
        Me.PenColorBtn10 = New System.Windows.Forms.Button()
        Me.PenChkBx10 = New System.Windows.Forms.CheckBox()
        Me.PID1Cool = New System.Windows.Forms.Label()
        Me.PenColorBtn11 = New System.Windows.Forms.Button()
        Me.PenChkBx11 = New System.Windows.Forms.CheckBox()
        Me.PID2Heat = New System.Windows.Forms.Label()
        Me.PenColorBtn12 = New System.Windows.Forms.Button()
        Me.PenChkBx12 = New System.Windows.Forms.CheckBox()
        Me.PID2Cool = New System.Windows.Forms.Label()
        Me.PenColorBtn13 = New System.Windows.Forms.Button()
        Me.PenChkBx13 = New System.Windows.Forms.CheckBox()
        Me.PID3Heat = New System.Windows.Forms.Label()
        Me.PenColorBtn14 = New System.Windows.Forms.Button()
        Me.PenChkBx14 = New System.Windows.Forms.CheckBox()
        Me.PID3Cool = New System.Windows.Forms.Label()
        Me.PenColorBtn15 = New System.Windows.Forms.Button()
        Me.PenChkBx15 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx23 = New System.Windows.Forms.Label()
        Me.AInTxBx22 = New System.Windows.Forms.Label()
        Me.XAxisFontBtn = New System.Windows.Forms.Button()
        Me.YAxisFont = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.FontDialog2 = New System.Windows.Forms.FontDialog()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrendModeBtn = New System.Windows.Forms.Button()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.ProfileSPGrpBx1.SuspendLayout()
        Me.ProfileSPGrpBx2.SuspendLayout()
        Me.AxisGrpBx.SuspendLayout()
        Me.PIDGrpBx4.SuspendLayout()
        Me.PIDGrpBx3.SuspendLayout()
        Me.PIDGrpBx2.SuspendLayout()
        Me.PIDGrpBx1.SuspendLayout()
        Me.SensorGrpBx.SuspendLayout()
        Me.LimitGrpBx.SuspendLayout()
        Me.AnalogGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'PID4Heat
        '
        Me.PID4Heat.Location = New System.Drawing.Point(8, 24)
        Me.PID4Heat.Name = "PID4Heat"
        Me.PID4Heat.Size = New System.Drawing.Size(100, 20)
        Me.PID4Heat.TabIndex = 0
        Me.PID4Heat.Text = "PID4 Heat"
        '
        'PenColorBtn16
        '
        Me.PenColorBtn16.Location = New System.Drawing.Point(8, 84)
        Me.PenColorBtn16.Name = "PenColorBtn16"
        Me.PenColorBtn16.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn16.TabIndex = 1
        Me.PenColorBtn16.Text = "Pen Color 16"
        Me.PenColorBtn16.UseVisualStyleBackColor = True
        '
        'PenChkBx16
        '
        Me.PenChkBx16.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx16.Name = "PenChkBx16"
        Me.PenChkBx16.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx16.TabIndex = 2
        Me.PenChkBx16.Text = "Pen 16"
        '
        'PID4Cool
        '
        Me.PID4Cool.Location = New System.Drawing.Point(114, 24)
        Me.PID4Cool.Name = "PID4Cool"
        Me.PID4Cool.Size = New System.Drawing.Size(100, 20)
        Me.PID4Cool.TabIndex = 3
        Me.PID4Cool.Text = "PID4 Cool"
        '
        'CurSPColorBtn1
        '
        Me.CurSPColorBtn1.Location = New System.Drawing.Point(8, 24)
        Me.CurSPColorBtn1.Name = "CurSPColorBtn1"
        Me.CurSPColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.CurSPColorBtn1.TabIndex = 4
        Me.CurSPColorBtn1.Text = "Cur SPColor 1"
        Me.CurSPColorBtn1.UseVisualStyleBackColor = True
        '
        'CurrentSPCkBx1
        '
        Me.CurrentSPCkBx1.Location = New System.Drawing.Point(114, 24)
        Me.CurrentSPCkBx1.Name = "CurrentSPCkBx1"
        Me.CurrentSPCkBx1.Size = New System.Drawing.Size(110, 22)
        Me.CurrentSPCkBx1.TabIndex = 5
        Me.CurrentSPCkBx1.Text = "Current SP 1"
        '
        'CurrentSP1
        '
        Me.CurrentSP1.Location = New System.Drawing.Point(230, 24)
        Me.CurrentSP1.Name = "CurrentSP1"
        Me.CurrentSP1.Size = New System.Drawing.Size(100, 20)
        Me.CurrentSP1.TabIndex = 6
        Me.CurrentSP1.Text = "Current SP1"
        '
        'PenColorBtn18
        '
        Me.PenColorBtn18.Location = New System.Drawing.Point(8, 84)
        Me.PenColorBtn18.Name = "PenColorBtn18"
        Me.PenColorBtn18.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn18.TabIndex = 7
        Me.PenColorBtn18.Text = "Pen Color 18"
        Me.PenColorBtn18.UseVisualStyleBackColor = True
        '
        'PenChkBx18
        '
        Me.PenChkBx18.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx18.Name = "PenChkBx18"
        Me.PenChkBx18.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx18.TabIndex = 8
        Me.PenChkBx18.Text = "Pen 18"
        '
        'Limit1Lbl
        '
        Me.Limit1Lbl.Location = New System.Drawing.Point(230, 24)
        Me.Limit1Lbl.Name = "Limit1Lbl"
        Me.Limit1Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Limit1Lbl.TabIndex = 9
        Me.Limit1Lbl.Text = "Limit 1"
        '
        'PenColorBtn19
        '
        Me.PenColorBtn19.Location = New System.Drawing.Point(8, 114)
        Me.PenColorBtn19.Name = "PenColorBtn19"
        Me.PenColorBtn19.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn19.TabIndex = 10
        Me.PenColorBtn19.Text = "Pen Color 19"
        Me.PenColorBtn19.UseVisualStyleBackColor = True
        '
        'PenChkBx19
        '
        Me.PenChkBx19.Location = New System.Drawing.Point(114, 114)
        Me.PenChkBx19.Name = "PenChkBx19"
        Me.PenChkBx19.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx19.TabIndex = 11
        Me.PenChkBx19.Text = "Pen 19"
        '
        'Limit2Lbl
        '
        Me.Limit2Lbl.Location = New System.Drawing.Point(230, 54)
        Me.Limit2Lbl.Name = "Limit2Lbl"
        Me.Limit2Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Limit2Lbl.TabIndex = 12
        Me.Limit2Lbl.Text = "Limit 2"
        '
        'LeftAxisNameTxBx
        '
        Me.LeftAxisNameTxBx.Location = New System.Drawing.Point(8, 24)
        Me.LeftAxisNameTxBx.Name = "LeftAxisNameTxBx"
        Me.LeftAxisNameTxBx.Size = New System.Drawing.Size(100, 22)
        Me.LeftAxisNameTxBx.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(114, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(220, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = ""
        '
        'RightAxisNameTxBx
        '
        Me.RightAxisNameTxBx.Location = New System.Drawing.Point(326, 24)
        Me.RightAxisNameTxBx.Name = "RightAxisNameTxBx"
        Me.RightAxisNameTxBx.Size = New System.Drawing.Size(100, 22)
        Me.RightAxisNameTxBx.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(336, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = ""
        '
        'LowBandChkBx
        '
        Me.LowBandChkBx.Location = New System.Drawing.Point(8, 56)
        Me.LowBandChkBx.Name = "LowBandChkBx"
        Me.LowBandChkBx.Size = New System.Drawing.Size(110, 22)
        Me.LowBandChkBx.TabIndex = 18
        Me.LowBandChkBx.Text = "Low Band"
        '
        'HighBandChkBx
        '
        Me.HighBandChkBx.Location = New System.Drawing.Point(124, 56)
        Me.HighBandChkBx.Name = "HighBandChkBx"
        Me.HighBandChkBx.Size = New System.Drawing.Size(110, 22)
        Me.HighBandChkBx.TabIndex = 19
        Me.HighBandChkBx.Text = "High Band"
        '
        'ProfileSPGrpBx1
        '
        Me.ProfileSPGrpBx1.Controls.Add(Me.CurSPColorBtn1)
        Me.ProfileSPGrpBx1.Controls.Add(Me.CurrentSPCkBx1)
        Me.ProfileSPGrpBx1.Controls.Add(Me.CurrentSP1)
        Me.ProfileSPGrpBx1.Controls.Add(Me.Label9)
        Me.ProfileSPGrpBx1.Controls.Add(Me.LowBandChkBx)
        Me.ProfileSPGrpBx1.Controls.Add(Me.HighBandChkBx)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenColorBtn20)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenChkBx20)
        Me.ProfileSPGrpBx1.Controls.Add(Me.SPLabel1)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenColorBtn21)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenChkBx21)
        Me.ProfileSPGrpBx1.Controls.Add(Me.SPLabel2)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenColorBtn22)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenChkBx22)
        Me.ProfileSPGrpBx1.Controls.Add(Me.SPLabel3)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenColorBtn23)
        Me.ProfileSPGrpBx1.Controls.Add(Me.PenChkBx23)
        Me.ProfileSPGrpBx1.Controls.Add(Me.SPLabel4)
        Me.ProfileSPGrpBx1.Location = New System.Drawing.Point(8, 76)
        Me.ProfileSPGrpBx1.Name = "ProfileSPGrpBx1"
        Me.ProfileSPGrpBx1.Size = New System.Drawing.Size(450, 344)
        Me.ProfileSPGrpBx1.TabIndex = 20
        Me.ProfileSPGrpBx1.Text = "Profile SP 1"
        '
        'PenColorBtn20
        '
        Me.PenColorBtn20.Location = New System.Drawing.Point(8, 208)
        Me.PenColorBtn20.Name = "PenColorBtn20"
        Me.PenColorBtn20.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn20.TabIndex = 21
        Me.PenColorBtn20.Text = "Pen Color 20"
        Me.PenColorBtn20.UseVisualStyleBackColor = True
        '
        'PenChkBx20
        '
        Me.PenChkBx20.Location = New System.Drawing.Point(114, 208)
        Me.PenChkBx20.Name = "PenChkBx20"
        Me.PenChkBx20.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx20.TabIndex = 22
        Me.PenChkBx20.Text = "Pen 20"
        '
        'SPLabel1
        '
        Me.SPLabel1.Location = New System.Drawing.Point(230, 88)
        Me.SPLabel1.Name = "SPLabel1"
        Me.SPLabel1.Size = New System.Drawing.Size(100, 20)
        Me.SPLabel1.TabIndex = 23
        Me.SPLabel1.Text = "SP 1"
        '
        'PenColorBtn21
        '
        Me.PenColorBtn21.Location = New System.Drawing.Point(8, 238)
        Me.PenColorBtn21.Name = "PenColorBtn21"
        Me.PenColorBtn21.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn21.TabIndex = 24
        Me.PenColorBtn21.Text = "Pen Color 21"
        Me.PenColorBtn21.UseVisualStyleBackColor = True
        '
        'PenChkBx21
        '
        Me.PenChkBx21.Location = New System.Drawing.Point(114, 238)
        Me.PenChkBx21.Name = "PenChkBx21"
        Me.PenChkBx21.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx21.TabIndex = 25
        Me.PenChkBx21.Text = "Pen 21"
        '
        'SPLabel2
        '
        Me.SPLabel2.Location = New System.Drawing.Point(230, 118)
        Me.SPLabel2.Name = "SPLabel2"
        Me.SPLabel2.Size = New System.Drawing.Size(100, 20)
        Me.SPLabel2.TabIndex = 26
        Me.SPLabel2.Text = "SP 2"
        '
        'PenColorBtn22
        '
        Me.PenColorBtn22.Location = New System.Drawing.Point(8, 268)
        Me.PenColorBtn22.Name = "PenColorBtn22"
        Me.PenColorBtn22.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn22.TabIndex = 27
        Me.PenColorBtn22.Text = "Pen Color 22"
        Me.PenColorBtn22.UseVisualStyleBackColor = True
        '
        'PenChkBx22
        '
        Me.PenChkBx22.Location = New System.Drawing.Point(114, 268)
        Me.PenChkBx22.Name = "PenChkBx22"
        Me.PenChkBx22.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx22.TabIndex = 28
        Me.PenChkBx22.Text = "Pen 22"
        '
        'SPLabel3
        '
        Me.SPLabel3.Location = New System.Drawing.Point(230, 148)
        Me.SPLabel3.Name = "SPLabel3"
        Me.SPLabel3.Size = New System.Drawing.Size(100, 20)
        Me.SPLabel3.TabIndex = 29
        Me.SPLabel3.Text = "SP 3"
        '
        'PenColorBtn23
        '
        Me.PenColorBtn23.Location = New System.Drawing.Point(8, 298)
        Me.PenColorBtn23.Name = "PenColorBtn23"
        Me.PenColorBtn23.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn23.TabIndex = 30
        Me.PenColorBtn23.Text = "Pen Color 23"
        Me.PenColorBtn23.UseVisualStyleBackColor = True
        '
        'PenChkBx23
        '
        Me.PenChkBx23.Location = New System.Drawing.Point(114, 298)
        Me.PenChkBx23.Name = "PenChkBx23"
        Me.PenChkBx23.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx23.TabIndex = 31
        Me.PenChkBx23.Text = "Pen 23"
        '
        'SPLabel4
        '
        Me.SPLabel4.Location = New System.Drawing.Point(230, 178)
        Me.SPLabel4.Name = "SPLabel4"
        Me.SPLabel4.Size = New System.Drawing.Size(100, 20)
        Me.SPLabel4.TabIndex = 32
        Me.SPLabel4.Text = "SP 4"
        '
        'ProfileSPGrpBx2
        '
        Me.ProfileSPGrpBx2.Controls.Add(Me.Label10)
        Me.ProfileSPGrpBx2.Controls.Add(Me.Label11)
        Me.ProfileSPGrpBx2.Controls.Add(Me.LowBandChkBx2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.HighBandChkBx2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPColorBtn2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurrentSP2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurrentSPCkBx2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPBtn1)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPCkBx1)
        Me.ProfileSPGrpBx2.Controls.Add(Me.PIDCurSP1)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPBtn2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPCkBx2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.PIDCurSP2)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPBtn3)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPCkBx3)
        Me.ProfileSPGrpBx2.Controls.Add(Me.PIDCurSP3)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPBtn4)
        Me.ProfileSPGrpBx2.Controls.Add(Me.CurSPCkBx4)
        Me.ProfileSPGrpBx2.Controls.Add(Me.PIDCurSP4)
        Me.ProfileSPGrpBx2.Location = New System.Drawing.Point(466, 76)
        Me.ProfileSPGrpBx2.Name = "ProfileSPGrpBx2"
        Me.ProfileSPGrpBx2.Size = New System.Drawing.Size(460, 224)
        Me.ProfileSPGrpBx2.TabIndex = 33
        Me.ProfileSPGrpBx2.Text = "Profile SP 2"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(114, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = ""
        '
        'LowBandChkBx2
        '
        Me.LowBandChkBx2.Location = New System.Drawing.Point(220, 24)
        Me.LowBandChkBx2.Name = "LowBandChkBx2"
        Me.LowBandChkBx2.Size = New System.Drawing.Size(110, 22)
        Me.LowBandChkBx2.TabIndex = 36
        Me.LowBandChkBx2.Text = "Low Band 2"
        '
        'HighBandChkBx2
        '
        Me.HighBandChkBx2.Location = New System.Drawing.Point(336, 24)
        Me.HighBandChkBx2.Name = "HighBandChkBx2"
        Me.HighBandChkBx2.Size = New System.Drawing.Size(110, 22)
        Me.HighBandChkBx2.TabIndex = 37
        Me.HighBandChkBx2.Text = "High Band 2"
        '
        'CurSPColorBtn2
        '
        Me.CurSPColorBtn2.Location = New System.Drawing.Point(8, 52)
        Me.CurSPColorBtn2.Name = "CurSPColorBtn2"
        Me.CurSPColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.CurSPColorBtn2.TabIndex = 38
        Me.CurSPColorBtn2.Text = "Cur SPColor 2"
        Me.CurSPColorBtn2.UseVisualStyleBackColor = True
        '
        'CurrentSP2
        '
        Me.CurrentSP2.Location = New System.Drawing.Point(114, 52)
        Me.CurrentSP2.Name = "CurrentSP2"
        Me.CurrentSP2.Size = New System.Drawing.Size(100, 20)
        Me.CurrentSP2.TabIndex = 39
        Me.CurrentSP2.Text = "Current SP2"
        '
        'CurrentSPCkBx2
        '
        Me.CurrentSPCkBx2.Location = New System.Drawing.Point(220, 52)
        Me.CurrentSPCkBx2.Name = "CurrentSPCkBx2"
        Me.CurrentSPCkBx2.Size = New System.Drawing.Size(110, 22)
        Me.CurrentSPCkBx2.TabIndex = 40
        Me.CurrentSPCkBx2.Text = "Current SP 2"
        '
        'CurSPBtn1
        '
        Me.CurSPBtn1.Location = New System.Drawing.Point(8, 88)
        Me.CurSPBtn1.Name = "CurSPBtn1"
        Me.CurSPBtn1.Size = New System.Drawing.Size(100, 26)
        Me.CurSPBtn1.TabIndex = 41
        Me.CurSPBtn1.Text = "Cur SP 1"
        Me.CurSPBtn1.UseVisualStyleBackColor = True
        '
        'CurSPCkBx1
        '
        Me.CurSPCkBx1.Location = New System.Drawing.Point(114, 88)
        Me.CurSPCkBx1.Name = "CurSPCkBx1"
        Me.CurSPCkBx1.Size = New System.Drawing.Size(110, 22)
        Me.CurSPCkBx1.TabIndex = 42
        Me.CurSPCkBx1.Text = "Cur SP 1"
        '
        'PIDCurSP1
        '
        Me.PIDCurSP1.Location = New System.Drawing.Point(230, 88)
        Me.PIDCurSP1.Name = "PIDCurSP1"
        Me.PIDCurSP1.Size = New System.Drawing.Size(100, 20)
        Me.PIDCurSP1.TabIndex = 43
        Me.PIDCurSP1.Text = "PIDCur SP1"
        '
        'CurSPBtn2
        '
        Me.CurSPBtn2.Location = New System.Drawing.Point(8, 118)
        Me.CurSPBtn2.Name = "CurSPBtn2"
        Me.CurSPBtn2.Size = New System.Drawing.Size(100, 26)
        Me.CurSPBtn2.TabIndex = 44
        Me.CurSPBtn2.Text = "Cur SP 2"
        Me.CurSPBtn2.UseVisualStyleBackColor = True
        '
        'CurSPCkBx2
        '
        Me.CurSPCkBx2.Location = New System.Drawing.Point(114, 118)
        Me.CurSPCkBx2.Name = "CurSPCkBx2"
        Me.CurSPCkBx2.Size = New System.Drawing.Size(110, 22)
        Me.CurSPCkBx2.TabIndex = 45
        Me.CurSPCkBx2.Text = "Cur SP 2"
        '
        'PIDCurSP2
        '
        Me.PIDCurSP2.Location = New System.Drawing.Point(230, 118)
        Me.PIDCurSP2.Name = "PIDCurSP2"
        Me.PIDCurSP2.Size = New System.Drawing.Size(100, 20)
        Me.PIDCurSP2.TabIndex = 46
        Me.PIDCurSP2.Text = "PIDCur SP2"
        '
        'CurSPBtn3
        '
        Me.CurSPBtn3.Location = New System.Drawing.Point(8, 148)
        Me.CurSPBtn3.Name = "CurSPBtn3"
        Me.CurSPBtn3.Size = New System.Drawing.Size(100, 26)
        Me.CurSPBtn3.TabIndex = 47
        Me.CurSPBtn3.Text = "Cur SP 3"
        Me.CurSPBtn3.UseVisualStyleBackColor = True
        '
        'CurSPCkBx3
        '
        Me.CurSPCkBx3.Location = New System.Drawing.Point(114, 148)
        Me.CurSPCkBx3.Name = "CurSPCkBx3"
        Me.CurSPCkBx3.Size = New System.Drawing.Size(110, 22)
        Me.CurSPCkBx3.TabIndex = 48
        Me.CurSPCkBx3.Text = "Cur SP 3"
        '
        'PIDCurSP3
        '
        Me.PIDCurSP3.Location = New System.Drawing.Point(230, 148)
        Me.PIDCurSP3.Name = "PIDCurSP3"
        Me.PIDCurSP3.Size = New System.Drawing.Size(100, 20)
        Me.PIDCurSP3.TabIndex = 49
        Me.PIDCurSP3.Text = "PIDCur SP3"
        '
        'CurSPBtn4
        '
        Me.CurSPBtn4.Location = New System.Drawing.Point(8, 178)
        Me.CurSPBtn4.Name = "CurSPBtn4"
        Me.CurSPBtn4.Size = New System.Drawing.Size(100, 26)
        Me.CurSPBtn4.TabIndex = 50
        Me.CurSPBtn4.Text = "Cur SP 4"
        Me.CurSPBtn4.UseVisualStyleBackColor = True
        '
        'CurSPCkBx4
        '
        Me.CurSPCkBx4.Location = New System.Drawing.Point(114, 178)
        Me.CurSPCkBx4.Name = "CurSPCkBx4"
        Me.CurSPCkBx4.Size = New System.Drawing.Size(110, 22)
        Me.CurSPCkBx4.TabIndex = 51
        Me.CurSPCkBx4.Text = "Cur SP 4"
        '
        'PIDCurSP4
        '
        Me.PIDCurSP4.Location = New System.Drawing.Point(230, 178)
        Me.PIDCurSP4.Name = "PIDCurSP4"
        Me.PIDCurSP4.Size = New System.Drawing.Size(100, 20)
        Me.PIDCurSP4.TabIndex = 52
        Me.PIDCurSP4.Text = "PIDCur SP4"
        '
        'AxisGrpBx
        '
        Me.AxisGrpBx.Controls.Add(Me.LeftAxisNameTxBx)
        Me.AxisGrpBx.Controls.Add(Me.Label5)
        Me.AxisGrpBx.Controls.Add(Me.Label6)
        Me.AxisGrpBx.Controls.Add(Me.RightAxisNameTxBx)
        Me.AxisGrpBx.Controls.Add(Me.YRHminBtn)
        Me.AxisGrpBx.Controls.Add(Me.YminBtn)
        Me.AxisGrpBx.Controls.Add(Me.YRHmaxBtn)
        Me.AxisGrpBx.Controls.Add(Me.YmaxBtn)
        Me.AxisGrpBx.Controls.Add(Me.RightScaleCkBx)
        Me.AxisGrpBx.Controls.Add(Me.LeftScaleCkBx)
        Me.AxisGrpBx.Controls.Add(Me.XAxisFontBtn)
        Me.AxisGrpBx.Controls.Add(Me.YAxisFont)
        Me.AxisGrpBx.Location = New System.Drawing.Point(8, 428)
        Me.AxisGrpBx.Name = "AxisGrpBx"
        Me.AxisGrpBx.Size = New System.Drawing.Size(460, 126)
        Me.AxisGrpBx.TabIndex = 53
        Me.AxisGrpBx.Text = "Axis"
        '
        'YRHminBtn
        '
        Me.YRHminBtn.Location = New System.Drawing.Point(8, 52)
        Me.YRHminBtn.Name = "YRHminBtn"
        Me.YRHminBtn.Size = New System.Drawing.Size(100, 26)
        Me.YRHminBtn.TabIndex = 54
        Me.YRHminBtn.Text = "YRHmin"
        Me.YRHminBtn.UseVisualStyleBackColor = True
        '
        'YminBtn
        '
        Me.YminBtn.Location = New System.Drawing.Point(114, 52)
        Me.YminBtn.Name = "YminBtn"
        Me.YminBtn.Size = New System.Drawing.Size(100, 26)
        Me.YminBtn.TabIndex = 55
        Me.YminBtn.Text = "Ymin"
        Me.YminBtn.UseVisualStyleBackColor = True
        '
        'YRHmaxBtn
        '
        Me.YRHmaxBtn.Location = New System.Drawing.Point(220, 52)
        Me.YRHmaxBtn.Name = "YRHmaxBtn"
        Me.YRHmaxBtn.Size = New System.Drawing.Size(100, 26)
        Me.YRHmaxBtn.TabIndex = 56
        Me.YRHmaxBtn.Text = "YRHmax"
        Me.YRHmaxBtn.UseVisualStyleBackColor = True
        '
        'YmaxBtn
        '
        Me.YmaxBtn.Location = New System.Drawing.Point(326, 52)
        Me.YmaxBtn.Name = "YmaxBtn"
        Me.YmaxBtn.Size = New System.Drawing.Size(100, 26)
        Me.YmaxBtn.TabIndex = 57
        Me.YmaxBtn.Text = "Ymax"
        Me.YmaxBtn.UseVisualStyleBackColor = True
        '
        'PIDGrpBx4
        '
        Me.PIDGrpBx4.Controls.Add(Me.PID4Heat)
        Me.PIDGrpBx4.Controls.Add(Me.PenColorBtn16)
        Me.PIDGrpBx4.Controls.Add(Me.PenChkBx16)
        Me.PIDGrpBx4.Controls.Add(Me.PID4Cool)
        Me.PIDGrpBx4.Controls.Add(Me.PenColorBtn15)
        Me.PIDGrpBx4.Controls.Add(Me.PenChkBx15)
        Me.PIDGrpBx4.Location = New System.Drawing.Point(476, 428)
        Me.PIDGrpBx4.Name = "PIDGrpBx4"
        Me.PIDGrpBx4.Size = New System.Drawing.Size(248, 130)
        Me.PIDGrpBx4.TabIndex = 58
        Me.PIDGrpBx4.Text = "PID 4"
        '
        'PIDGrpBx3
        '
        Me.PIDGrpBx3.Controls.Add(Me.PenColorBtn13)
        Me.PIDGrpBx3.Controls.Add(Me.PenChkBx13)
        Me.PIDGrpBx3.Controls.Add(Me.PID3Heat)
        Me.PIDGrpBx3.Controls.Add(Me.PenColorBtn14)
        Me.PIDGrpBx3.Controls.Add(Me.PenChkBx14)
        Me.PIDGrpBx3.Controls.Add(Me.PID3Cool)
        Me.PIDGrpBx3.Location = New System.Drawing.Point(732, 428)
        Me.PIDGrpBx3.Name = "PIDGrpBx3"
        Me.PIDGrpBx3.Size = New System.Drawing.Size(248, 130)
        Me.PIDGrpBx3.TabIndex = 59
        Me.PIDGrpBx3.Text = "PID 3"
        '
        'PIDGrpBx2
        '
        Me.PIDGrpBx2.Controls.Add(Me.PenColorBtn11)
        Me.PIDGrpBx2.Controls.Add(Me.PenChkBx11)
        Me.PIDGrpBx2.Controls.Add(Me.PID2Heat)
        Me.PIDGrpBx2.Controls.Add(Me.PenColorBtn12)
        Me.PIDGrpBx2.Controls.Add(Me.PenChkBx12)
        Me.PIDGrpBx2.Controls.Add(Me.PID2Cool)
        Me.PIDGrpBx2.Location = New System.Drawing.Point(988, 428)
        Me.PIDGrpBx2.Name = "PIDGrpBx2"
        Me.PIDGrpBx2.Size = New System.Drawing.Size(248, 130)
        Me.PIDGrpBx2.TabIndex = 60
        Me.PIDGrpBx2.Text = "PID 2"
        '
        'PIDGrpBx1
        '
        Me.PIDGrpBx1.Controls.Add(Me.PenColorBtn9)
        Me.PIDGrpBx1.Controls.Add(Me.PenChkBx9)
        Me.PIDGrpBx1.Controls.Add(Me.PID1Heat)
        Me.PIDGrpBx1.Controls.Add(Me.PenColorBtn10)
        Me.PIDGrpBx1.Controls.Add(Me.PenChkBx10)
        Me.PIDGrpBx1.Controls.Add(Me.PID1Cool)
        Me.PIDGrpBx1.Location = New System.Drawing.Point(8, 566)
        Me.PIDGrpBx1.Name = "PIDGrpBx1"
        Me.PIDGrpBx1.Size = New System.Drawing.Size(248, 130)
        Me.PIDGrpBx1.TabIndex = 61
        Me.PIDGrpBx1.Text = "PID 1"
        '
        'SensorGrpBx
        '
        Me.SensorGrpBx.Controls.Add(Me.InputLbl1)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx1)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox1)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn1)
        Me.SensorGrpBx.Controls.Add(Me.Label1)
        Me.SensorGrpBx.Controls.Add(Me.Label2)
        Me.SensorGrpBx.Controls.Add(Me.Label3)
        Me.SensorGrpBx.Controls.Add(Me.Label4)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn2)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox2)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx2)
        Me.SensorGrpBx.Controls.Add(Me.InputLbl2)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn3)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox3)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx3)
        Me.SensorGrpBx.Controls.Add(Me.InputLbl3)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn4)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox4)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx4)
        Me.SensorGrpBx.Controls.Add(Me.InputLbl4)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn5)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox5)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx5)
        Me.SensorGrpBx.Controls.Add(Me.InputLbl5)
        Me.SensorGrpBx.Controls.Add(Me.PenColorBtn6)
        Me.SensorGrpBx.Controls.Add(Me.AxisComboBox6)
        Me.SensorGrpBx.Controls.Add(Me.PenChkBx6)
        Me.SensorGrpBx.Controls.Add(Me.InputLbl6)
        Me.SensorGrpBx.Location = New System.Drawing.Point(264, 566)
        Me.SensorGrpBx.Name = "SensorGrpBx"
        Me.SensorGrpBx.Size = New System.Drawing.Size(470, 250)
        Me.SensorGrpBx.TabIndex = 62
        Me.SensorGrpBx.Text = "Sensor"
        '
        'LimitGrpBx
        '
        Me.LimitGrpBx.Controls.Add(Me.PenColorBtn18)
        Me.LimitGrpBx.Controls.Add(Me.PenChkBx18)
        Me.LimitGrpBx.Controls.Add(Me.Limit1Lbl)
        Me.LimitGrpBx.Controls.Add(Me.PenColorBtn19)
        Me.LimitGrpBx.Controls.Add(Me.PenChkBx19)
        Me.LimitGrpBx.Controls.Add(Me.Limit2Lbl)
        Me.LimitGrpBx.Location = New System.Drawing.Point(742, 566)
        Me.LimitGrpBx.Name = "LimitGrpBx"
        Me.LimitGrpBx.Size = New System.Drawing.Size(354, 160)
        Me.LimitGrpBx.TabIndex = 63
        Me.LimitGrpBx.Text = "Limit"
        '
        'AxisCmboBx9
        '
        Me.AxisCmboBx9.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisCmboBx9.Location = New System.Drawing.Point(8, 54)
        Me.AxisCmboBx9.Name = "AxisCmboBx9"
        Me.AxisCmboBx9.Size = New System.Drawing.Size(110, 24)
        Me.AxisCmboBx9.TabIndex = 64
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = ""
        '
        'AxisCmboBx10
        '
        Me.AxisCmboBx10.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisCmboBx10.Location = New System.Drawing.Point(8, 84)
        Me.AxisCmboBx10.Name = "AxisCmboBx10"
        Me.AxisCmboBx10.Size = New System.Drawing.Size(110, 24)
        Me.AxisCmboBx10.TabIndex = 66
        '
        'Zone2Axis
        '
        Me.Zone2Axis.Location = New System.Drawing.Point(114, 24)
        Me.Zone2Axis.Name = "Zone2Axis"
        Me.Zone2Axis.Size = New System.Drawing.Size(100, 20)
        Me.Zone2Axis.TabIndex = 67
        Me.Zone2Axis.Text = "Zone 2 Axis"
        '
        'TrendRunCkBx
        '
        Me.TrendRunCkBx.Location = New System.Drawing.Point(8, 8)
        Me.TrendRunCkBx.Name = "TrendRunCkBx"
        Me.TrendRunCkBx.Size = New System.Drawing.Size(110, 22)
        Me.TrendRunCkBx.TabIndex = 68
        Me.TrendRunCkBx.Text = "Trend Run"
        '
        'RightScaleCkBx
        '
        Me.RightScaleCkBx.Location = New System.Drawing.Point(8, 84)
        Me.RightScaleCkBx.Name = "RightScaleCkBx"
        Me.RightScaleCkBx.Size = New System.Drawing.Size(110, 22)
        Me.RightScaleCkBx.TabIndex = 69
        Me.RightScaleCkBx.Text = "Right Scale"
        '
        'LeftScaleCkBx
        '
        Me.LeftScaleCkBx.Location = New System.Drawing.Point(124, 84)
        Me.LeftScaleCkBx.Name = "LeftScaleCkBx"
        Me.LeftScaleCkBx.Size = New System.Drawing.Size(110, 22)
        Me.LeftScaleCkBx.TabIndex = 70
        Me.LeftScaleCkBx.Text = "Left Scale"
        '
        'SampleBtn
        '
        Me.SampleBtn.Location = New System.Drawing.Point(124, 8)
        Me.SampleBtn.Name = "SampleBtn"
        Me.SampleBtn.Size = New System.Drawing.Size(100, 26)
        Me.SampleBtn.TabIndex = 71
        Me.SampleBtn.Text = "Sample"
        Me.SampleBtn.UseVisualStyleBackColor = True
        '
        'UnitsCmboBx
        '
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsCmboBx.Location = New System.Drawing.Point(230, 8)
        Me.UnitsCmboBx.Name = "UnitsCmboBx"
        Me.UnitsCmboBx.Size = New System.Drawing.Size(110, 24)
        Me.UnitsCmboBx.TabIndex = 72
        '
        'UnitsLbl
        '
        Me.UnitsLbl.Location = New System.Drawing.Point(346, 8)
        Me.UnitsLbl.Name = "UnitsLbl"
        Me.UnitsLbl.Size = New System.Drawing.Size(100, 20)
        Me.UnitsLbl.TabIndex = 73
        Me.UnitsLbl.Text = "Units"
        '
        'SamRateValue
        '
        Me.SamRateValue.Location = New System.Drawing.Point(452, 8)
        Me.SamRateValue.Name = "SamRateValue"
        Me.SamRateValue.Size = New System.Drawing.Size(100, 20)
        Me.SamRateValue.TabIndex = 74
        Me.SamRateValue.Text = "Sam Rate Value"
        '
        'MaxTimeLbl
        '
        Me.MaxTimeLbl.Location = New System.Drawing.Point(558, 8)
        Me.MaxTimeLbl.Name = "MaxTimeLbl"
        Me.MaxTimeLbl.Size = New System.Drawing.Size(100, 20)
        Me.MaxTimeLbl.TabIndex = 75
        Me.MaxTimeLbl.Text = "Max Time"
        '
        'CalcTimeLbl
        '
        Me.CalcTimeLbl.Location = New System.Drawing.Point(664, 8)
        Me.CalcTimeLbl.Name = "CalcTimeLbl"
        Me.CalcTimeLbl.Size = New System.Drawing.Size(100, 20)
        Me.CalcTimeLbl.TabIndex = 76
        Me.CalcTimeLbl.Text = "Calc Time"
        '
        'UnitLbl
        '
        Me.UnitLbl.Location = New System.Drawing.Point(770, 8)
        Me.UnitLbl.Name = "UnitLbl"
        Me.UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.UnitLbl.TabIndex = 77
        Me.UnitLbl.Text = "Unit"
        '
        'BackColorBtn
        '
        Me.BackColorBtn.Location = New System.Drawing.Point(876, 8)
        Me.BackColorBtn.Name = "BackColorBtn"
        Me.BackColorBtn.Size = New System.Drawing.Size(100, 26)
        Me.BackColorBtn.TabIndex = 78
        Me.BackColorBtn.Text = "Back Color"
        Me.BackColorBtn.UseVisualStyleBackColor = True
        '
        'BackColorLbl
        '
        Me.BackColorLbl.Location = New System.Drawing.Point(982, 8)
        Me.BackColorLbl.Name = "BackColorLbl"
        Me.BackColorLbl.Size = New System.Drawing.Size(100, 20)
        Me.BackColorLbl.TabIndex = 79
        Me.BackColorLbl.Text = "Back Color"
        '
        'GridLineLbl
        '
        Me.GridLineLbl.Location = New System.Drawing.Point(8, 40)
        Me.GridLineLbl.Name = "GridLineLbl"
        Me.GridLineLbl.Size = New System.Drawing.Size(100, 20)
        Me.GridLineLbl.TabIndex = 80
        Me.GridLineLbl.Text = "Grid Line"
        '
        'GridLineBtn
        '
        Me.GridLineBtn.Location = New System.Drawing.Point(114, 40)
        Me.GridLineBtn.Name = "GridLineBtn"
        Me.GridLineBtn.Size = New System.Drawing.Size(100, 26)
        Me.GridLineBtn.TabIndex = 81
        Me.GridLineBtn.Text = "Grid Line"
        Me.GridLineBtn.UseVisualStyleBackColor = True
        '
        'AnalogGrpBx
        '
        Me.AnalogGrpBx.Controls.Add(Me.AxisCmboBx9)
        Me.AnalogGrpBx.Controls.Add(Me.Label7)
        Me.AnalogGrpBx.Controls.Add(Me.AxisCmboBx10)
        Me.AnalogGrpBx.Controls.Add(Me.Zone2Axis)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn14)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx14)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx14)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx13)
        Me.AnalogGrpBx.Controls.Add(Me.AinBtn13)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx12)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn11)
        Me.AnalogGrpBx.Controls.Add(Me.AinBtn12)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx11)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx11)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx13)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx12)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn64)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx64)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx64)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx63)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn63)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx62)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn61)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn62)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx61)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx61)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx63)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx62)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn54)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx54)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx54)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx53)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn53)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx52)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn51)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn52)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx51)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx51)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx53)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx52)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn44)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx44)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx44)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx43)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn43)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx42)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn41)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn42)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx41)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx41)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx43)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx42)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn34)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx34)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx34)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx33)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn33)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx32)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn31)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn32)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx31)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx31)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx33)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx32)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn24)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx24)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx24)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx23)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn23)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx22)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn21)
        Me.AnalogGrpBx.Controls.Add(Me.AInBtn22)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx21)
        Me.AnalogGrpBx.Controls.Add(Me.AinCkBx21)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx23)
        Me.AnalogGrpBx.Controls.Add(Me.AInTxBx22)
        Me.AnalogGrpBx.Location = New System.Drawing.Point(8, 824)
        Me.AnalogGrpBx.Name = "AnalogGrpBx"
        Me.AnalogGrpBx.Size = New System.Drawing.Size(470, 850)
        Me.AnalogGrpBx.TabIndex = 82
        Me.AnalogGrpBx.Text = "Analog"
        '
        'AInBtn14
        '
        Me.AInBtn14.Location = New System.Drawing.Point(124, 204)
        Me.AInBtn14.Name = "AInBtn14"
        Me.AInBtn14.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn14.TabIndex = 83
        Me.AInBtn14.Text = "AIn 14"
        Me.AInBtn14.UseVisualStyleBackColor = True
        '
        'AInTxBx14
        '
        Me.AInTxBx14.Location = New System.Drawing.Point(230, 204)
        Me.AInTxBx14.Name = "AInTxBx14"
        Me.AInTxBx14.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx14.TabIndex = 84
        Me.AInTxBx14.Text = "AIn 14"
        '
        'AinCkBx14
        '
        Me.AinCkBx14.Location = New System.Drawing.Point(336, 204)
        Me.AinCkBx14.Name = "AinCkBx14"
        Me.AinCkBx14.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx14.TabIndex = 85
        Me.AinCkBx14.Text = "Ain 14"
        '
        'AinCkBx13
        '
        Me.AinCkBx13.Location = New System.Drawing.Point(336, 174)
        Me.AinCkBx13.Name = "AinCkBx13"
        Me.AinCkBx13.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx13.TabIndex = 86
        Me.AinCkBx13.Text = "Ain 13"
        '
        'AinBtn13
        '
        Me.AinBtn13.Location = New System.Drawing.Point(124, 174)
        Me.AinBtn13.Name = "AinBtn13"
        Me.AinBtn13.Size = New System.Drawing.Size(100, 26)
        Me.AinBtn13.TabIndex = 87
        Me.AinBtn13.Text = "Ain 13"
        Me.AinBtn13.UseVisualStyleBackColor = True
        '
        'AinCkBx12
        '
        Me.AinCkBx12.Location = New System.Drawing.Point(336, 144)
        Me.AinCkBx12.Name = "AinCkBx12"
        Me.AinCkBx12.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx12.TabIndex = 88
        Me.AinCkBx12.Text = "Ain 12"
        '
        'AInBtn11
        '
        Me.AInBtn11.Location = New System.Drawing.Point(124, 114)
        Me.AInBtn11.Name = "AInBtn11"
        Me.AInBtn11.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn11.TabIndex = 89
        Me.AInBtn11.Text = "AIn 11"
        Me.AInBtn11.UseVisualStyleBackColor = True
        '
        'AinBtn12
        '
        Me.AinBtn12.Location = New System.Drawing.Point(124, 144)
        Me.AinBtn12.Name = "AinBtn12"
        Me.AinBtn12.Size = New System.Drawing.Size(100, 26)
        Me.AinBtn12.TabIndex = 90
        Me.AinBtn12.Text = "Ain 12"
        Me.AinBtn12.UseVisualStyleBackColor = True
        '
        'AInTxBx11
        '
        Me.AInTxBx11.Location = New System.Drawing.Point(230, 114)
        Me.AInTxBx11.Name = "AInTxBx11"
        Me.AInTxBx11.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx11.TabIndex = 91
        Me.AInTxBx11.Text = "AIn 11"
        '
        'AinCkBx11
        '
        Me.AinCkBx11.Location = New System.Drawing.Point(336, 114)
        Me.AinCkBx11.Name = "AinCkBx11"
        Me.AinCkBx11.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx11.TabIndex = 92
        Me.AinCkBx11.Text = "Ain 11"
        '
        'AInTxBx13
        '
        Me.AInTxBx13.Location = New System.Drawing.Point(230, 174)
        Me.AInTxBx13.Name = "AInTxBx13"
        Me.AInTxBx13.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx13.TabIndex = 93
        Me.AInTxBx13.Text = "AIn 13"
        '
        'AInTxBx12
        '
        Me.AInTxBx12.Location = New System.Drawing.Point(230, 144)
        Me.AInTxBx12.Name = "AInTxBx12"
        Me.AInTxBx12.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx12.TabIndex = 94
        Me.AInTxBx12.Text = "AIn 12"
        '
        'AInBtn64
        '
        Me.AInBtn64.Location = New System.Drawing.Point(124, 804)
        Me.AInBtn64.Name = "AInBtn64"
        Me.AInBtn64.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn64.TabIndex = 95
        Me.AInBtn64.Text = "AIn 64"
        Me.AInBtn64.UseVisualStyleBackColor = True
        '
        'AInTxBx64
        '
        Me.AInTxBx64.Location = New System.Drawing.Point(230, 804)
        Me.AInTxBx64.Name = "AInTxBx64"
        Me.AInTxBx64.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx64.TabIndex = 96
        Me.AInTxBx64.Text = "AIn 64"
        '
        'AinCkBx64
        '
        Me.AinCkBx64.Location = New System.Drawing.Point(336, 804)
        Me.AinCkBx64.Name = "AinCkBx64"
        Me.AinCkBx64.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx64.TabIndex = 97
        Me.AinCkBx64.Text = "Ain 64"
        '
        'AinCkBx63
        '
        Me.AinCkBx63.Location = New System.Drawing.Point(336, 774)
        Me.AinCkBx63.Name = "AinCkBx63"
        Me.AinCkBx63.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx63.TabIndex = 98
        Me.AinCkBx63.Text = "Ain 63"
        '
        'AInBtn63
        '
        Me.AInBtn63.Location = New System.Drawing.Point(124, 774)
        Me.AInBtn63.Name = "AInBtn63"
        Me.AInBtn63.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn63.TabIndex = 99
        Me.AInBtn63.Text = "AIn 63"
        Me.AInBtn63.UseVisualStyleBackColor = True
        '
        'AinCkBx62
        '
        Me.AinCkBx62.Location = New System.Drawing.Point(336, 744)
        Me.AinCkBx62.Name = "AinCkBx62"
        Me.AinCkBx62.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx62.TabIndex = 100
        Me.AinCkBx62.Text = "Ain 62"
        '
        'AInBtn61
        '
        Me.AInBtn61.Location = New System.Drawing.Point(124, 714)
        Me.AInBtn61.Name = "AInBtn61"
        Me.AInBtn61.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn61.TabIndex = 101
        Me.AInBtn61.Text = "AIn 61"
        Me.AInBtn61.UseVisualStyleBackColor = True
        '
        'AInBtn62
        '
        Me.AInBtn62.Location = New System.Drawing.Point(124, 744)
        Me.AInBtn62.Name = "AInBtn62"
        Me.AInBtn62.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn62.TabIndex = 102
        Me.AInBtn62.Text = "AIn 62"
        Me.AInBtn62.UseVisualStyleBackColor = True
        '
        'AInTxBx61
        '
        Me.AInTxBx61.Location = New System.Drawing.Point(230, 714)
        Me.AInTxBx61.Name = "AInTxBx61"
        Me.AInTxBx61.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx61.TabIndex = 103
        Me.AInTxBx61.Text = "AIn 61"
        '
        'AinCkBx61
        '
        Me.AinCkBx61.Location = New System.Drawing.Point(336, 714)
        Me.AinCkBx61.Name = "AinCkBx61"
        Me.AinCkBx61.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx61.TabIndex = 104
        Me.AinCkBx61.Text = "Ain 61"
        '
        'AInTxBx63
        '
        Me.AInTxBx63.Location = New System.Drawing.Point(230, 774)
        Me.AInTxBx63.Name = "AInTxBx63"
        Me.AInTxBx63.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx63.TabIndex = 105
        Me.AInTxBx63.Text = "AIn 63"
        '
        'AInTxBx62
        '
        Me.AInTxBx62.Location = New System.Drawing.Point(230, 744)
        Me.AInTxBx62.Name = "AInTxBx62"
        Me.AInTxBx62.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx62.TabIndex = 106
        Me.AInTxBx62.Text = "AIn 62"
        '
        'AInBtn54
        '
        Me.AInBtn54.Location = New System.Drawing.Point(124, 684)
        Me.AInBtn54.Name = "AInBtn54"
        Me.AInBtn54.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn54.TabIndex = 107
        Me.AInBtn54.Text = "AIn 54"
        Me.AInBtn54.UseVisualStyleBackColor = True
        '
        'AInTxBx54
        '
        Me.AInTxBx54.Location = New System.Drawing.Point(230, 684)
        Me.AInTxBx54.Name = "AInTxBx54"
        Me.AInTxBx54.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx54.TabIndex = 108
        Me.AInTxBx54.Text = "AIn 54"
        '
        'AinCkBx54
        '
        Me.AinCkBx54.Location = New System.Drawing.Point(336, 684)
        Me.AinCkBx54.Name = "AinCkBx54"
        Me.AinCkBx54.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx54.TabIndex = 109
        Me.AinCkBx54.Text = "Ain 54"
        '
        'AinCkBx53
        '
        Me.AinCkBx53.Location = New System.Drawing.Point(336, 654)
        Me.AinCkBx53.Name = "AinCkBx53"
        Me.AinCkBx53.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx53.TabIndex = 110
        Me.AinCkBx53.Text = "Ain 53"
        '
        'AInBtn53
        '
        Me.AInBtn53.Location = New System.Drawing.Point(124, 654)
        Me.AInBtn53.Name = "AInBtn53"
        Me.AInBtn53.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn53.TabIndex = 111
        Me.AInBtn53.Text = "AIn 53"
        Me.AInBtn53.UseVisualStyleBackColor = True
        '
        'AinCkBx52
        '
        Me.AinCkBx52.Location = New System.Drawing.Point(336, 624)
        Me.AinCkBx52.Name = "AinCkBx52"
        Me.AinCkBx52.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx52.TabIndex = 112
        Me.AinCkBx52.Text = "Ain 52"
        '
        'AInBtn51
        '
        Me.AInBtn51.Location = New System.Drawing.Point(124, 594)
        Me.AInBtn51.Name = "AInBtn51"
        Me.AInBtn51.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn51.TabIndex = 113
        Me.AInBtn51.Text = "AIn 51"
        Me.AInBtn51.UseVisualStyleBackColor = True
        '
        'AInBtn52
        '
        Me.AInBtn52.Location = New System.Drawing.Point(124, 624)
        Me.AInBtn52.Name = "AInBtn52"
        Me.AInBtn52.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn52.TabIndex = 114
        Me.AInBtn52.Text = "AIn 52"
        Me.AInBtn52.UseVisualStyleBackColor = True
        '
        'AInTxBx51
        '
        Me.AInTxBx51.Location = New System.Drawing.Point(230, 594)
        Me.AInTxBx51.Name = "AInTxBx51"
        Me.AInTxBx51.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx51.TabIndex = 115
        Me.AInTxBx51.Text = "AIn 51"
        '
        'AinCkBx51
        '
        Me.AinCkBx51.Location = New System.Drawing.Point(336, 594)
        Me.AinCkBx51.Name = "AinCkBx51"
        Me.AinCkBx51.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx51.TabIndex = 116
        Me.AinCkBx51.Text = "Ain 51"
        '
        'AInTxBx53
        '
        Me.AInTxBx53.Location = New System.Drawing.Point(230, 654)
        Me.AInTxBx53.Name = "AInTxBx53"
        Me.AInTxBx53.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx53.TabIndex = 117
        Me.AInTxBx53.Text = "AIn 53"
        '
        'AInTxBx52
        '
        Me.AInTxBx52.Location = New System.Drawing.Point(230, 624)
        Me.AInTxBx52.Name = "AInTxBx52"
        Me.AInTxBx52.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx52.TabIndex = 118
        Me.AInTxBx52.Text = "AIn 52"
        '
        'AInBtn44
        '
        Me.AInBtn44.Location = New System.Drawing.Point(124, 564)
        Me.AInBtn44.Name = "AInBtn44"
        Me.AInBtn44.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn44.TabIndex = 119
        Me.AInBtn44.Text = "AIn 44"
        Me.AInBtn44.UseVisualStyleBackColor = True
        '
        'AInTxBx44
        '
        Me.AInTxBx44.Location = New System.Drawing.Point(230, 564)
        Me.AInTxBx44.Name = "AInTxBx44"
        Me.AInTxBx44.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx44.TabIndex = 120
        Me.AInTxBx44.Text = "AIn 44"
        '
        'AinCkBx44
        '
        Me.AinCkBx44.Location = New System.Drawing.Point(336, 564)
        Me.AinCkBx44.Name = "AinCkBx44"
        Me.AinCkBx44.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx44.TabIndex = 121
        Me.AinCkBx44.Text = "Ain 44"
        '
        'AinCkBx43
        '
        Me.AinCkBx43.Location = New System.Drawing.Point(336, 534)
        Me.AinCkBx43.Name = "AinCkBx43"
        Me.AinCkBx43.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx43.TabIndex = 122
        Me.AinCkBx43.Text = "Ain 43"
        '
        'AInBtn43
        '
        Me.AInBtn43.Location = New System.Drawing.Point(124, 534)
        Me.AInBtn43.Name = "AInBtn43"
        Me.AInBtn43.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn43.TabIndex = 123
        Me.AInBtn43.Text = "AIn 43"
        Me.AInBtn43.UseVisualStyleBackColor = True
        '
        'AinCkBx42
        '
        Me.AinCkBx42.Location = New System.Drawing.Point(336, 504)
        Me.AinCkBx42.Name = "AinCkBx42"
        Me.AinCkBx42.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx42.TabIndex = 124
        Me.AinCkBx42.Text = "Ain 42"
        '
        'AInBtn41
        '
        Me.AInBtn41.Location = New System.Drawing.Point(124, 474)
        Me.AInBtn41.Name = "AInBtn41"
        Me.AInBtn41.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn41.TabIndex = 125
        Me.AInBtn41.Text = "AIn 41"
        Me.AInBtn41.UseVisualStyleBackColor = True
        '
        'AInBtn42
        '
        Me.AInBtn42.Location = New System.Drawing.Point(124, 504)
        Me.AInBtn42.Name = "AInBtn42"
        Me.AInBtn42.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn42.TabIndex = 126
        Me.AInBtn42.Text = "AIn 42"
        Me.AInBtn42.UseVisualStyleBackColor = True
        '
        'AInTxBx41
        '
        Me.AInTxBx41.Location = New System.Drawing.Point(230, 474)
        Me.AInTxBx41.Name = "AInTxBx41"
        Me.AInTxBx41.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx41.TabIndex = 127
        Me.AInTxBx41.Text = "AIn 41"
        '
        'AinCkBx41
        '
        Me.AinCkBx41.Location = New System.Drawing.Point(336, 474)
        Me.AinCkBx41.Name = "AinCkBx41"
        Me.AinCkBx41.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx41.TabIndex = 128
        Me.AinCkBx41.Text = "Ain 41"
        '
        'AInTxBx43
        '
        Me.AInTxBx43.Location = New System.Drawing.Point(230, 534)
        Me.AInTxBx43.Name = "AInTxBx43"
        Me.AInTxBx43.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx43.TabIndex = 129
        Me.AInTxBx43.Text = "AIn 43"
        '
        'AInTxBx42
        '
        Me.AInTxBx42.Location = New System.Drawing.Point(230, 504)
        Me.AInTxBx42.Name = "AInTxBx42"
        Me.AInTxBx42.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx42.TabIndex = 130
        Me.AInTxBx42.Text = "AIn 42"
        '
        'AInBtn34
        '
        Me.AInBtn34.Location = New System.Drawing.Point(124, 444)
        Me.AInBtn34.Name = "AInBtn34"
        Me.AInBtn34.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn34.TabIndex = 131
        Me.AInBtn34.Text = "AIn 34"
        Me.AInBtn34.UseVisualStyleBackColor = True
        '
        'AInTxBx34
        '
        Me.AInTxBx34.Location = New System.Drawing.Point(230, 444)
        Me.AInTxBx34.Name = "AInTxBx34"
        Me.AInTxBx34.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx34.TabIndex = 132
        Me.AInTxBx34.Text = "AIn 34"
        '
        'AinCkBx34
        '
        Me.AinCkBx34.Location = New System.Drawing.Point(336, 444)
        Me.AinCkBx34.Name = "AinCkBx34"
        Me.AinCkBx34.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx34.TabIndex = 133
        Me.AinCkBx34.Text = "Ain 34"
        '
        'AinCkBx33
        '
        Me.AinCkBx33.Location = New System.Drawing.Point(336, 414)
        Me.AinCkBx33.Name = "AinCkBx33"
        Me.AinCkBx33.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx33.TabIndex = 134
        Me.AinCkBx33.Text = "Ain 33"
        '
        'AInBtn33
        '
        Me.AInBtn33.Location = New System.Drawing.Point(124, 414)
        Me.AInBtn33.Name = "AInBtn33"
        Me.AInBtn33.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn33.TabIndex = 135
        Me.AInBtn33.Text = "AIn 33"
        Me.AInBtn33.UseVisualStyleBackColor = True
        '
        'AinCkBx32
        '
        Me.AinCkBx32.Location = New System.Drawing.Point(336, 384)
        Me.AinCkBx32.Name = "AinCkBx32"
        Me.AinCkBx32.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx32.TabIndex = 136
        Me.AinCkBx32.Text = "Ain 32"
        '
        'AInBtn31
        '
        Me.AInBtn31.Location = New System.Drawing.Point(124, 354)
        Me.AInBtn31.Name = "AInBtn31"
        Me.AInBtn31.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn31.TabIndex = 137
        Me.AInBtn31.Text = "AIn 31"
        Me.AInBtn31.UseVisualStyleBackColor = True
        '
        'AInBtn32
        '
        Me.AInBtn32.Location = New System.Drawing.Point(124, 384)
        Me.AInBtn32.Name = "AInBtn32"
        Me.AInBtn32.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn32.TabIndex = 138
        Me.AInBtn32.Text = "AIn 32"
        Me.AInBtn32.UseVisualStyleBackColor = True
        '
        'AInTxBx31
        '
        Me.AInTxBx31.Location = New System.Drawing.Point(230, 354)
        Me.AInTxBx31.Name = "AInTxBx31"
        Me.AInTxBx31.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx31.TabIndex = 139
        Me.AInTxBx31.Text = "AIn 31"
        '
        'AinCkBx31
        '
        Me.AinCkBx31.Location = New System.Drawing.Point(336, 354)
        Me.AinCkBx31.Name = "AinCkBx31"
        Me.AinCkBx31.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx31.TabIndex = 140
        Me.AinCkBx31.Text = "Ain 31"
        '
        'AInTxBx33
        '
        Me.AInTxBx33.Location = New System.Drawing.Point(230, 414)
        Me.AInTxBx33.Name = "AInTxBx33"
        Me.AInTxBx33.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx33.TabIndex = 141
        Me.AInTxBx33.Text = "AIn 33"
        '
        'AInTxBx32
        '
        Me.AInTxBx32.Location = New System.Drawing.Point(230, 384)
        Me.AInTxBx32.Name = "AInTxBx32"
        Me.AInTxBx32.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx32.TabIndex = 142
        Me.AInTxBx32.Text = "AIn 32"
        '
        'AInBtn24
        '
        Me.AInBtn24.Location = New System.Drawing.Point(124, 324)
        Me.AInBtn24.Name = "AInBtn24"
        Me.AInBtn24.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn24.TabIndex = 143
        Me.AInBtn24.Text = "AIn 24"
        Me.AInBtn24.UseVisualStyleBackColor = True
        '
        'AInTxBx24
        '
        Me.AInTxBx24.Location = New System.Drawing.Point(230, 324)
        Me.AInTxBx24.Name = "AInTxBx24"
        Me.AInTxBx24.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx24.TabIndex = 144
        Me.AInTxBx24.Text = "AIn 24"
        '
        'AinCkBx24
        '
        Me.AinCkBx24.Location = New System.Drawing.Point(336, 324)
        Me.AinCkBx24.Name = "AinCkBx24"
        Me.AinCkBx24.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx24.TabIndex = 145
        Me.AinCkBx24.Text = "Ain 24"
        '
        'AinCkBx23
        '
        Me.AinCkBx23.Location = New System.Drawing.Point(336, 294)
        Me.AinCkBx23.Name = "AinCkBx23"
        Me.AinCkBx23.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx23.TabIndex = 146
        Me.AinCkBx23.Text = "Ain 23"
        '
        'AInBtn23
        '
        Me.AInBtn23.Location = New System.Drawing.Point(124, 294)
        Me.AInBtn23.Name = "AInBtn23"
        Me.AInBtn23.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn23.TabIndex = 147
        Me.AInBtn23.Text = "AIn 23"
        Me.AInBtn23.UseVisualStyleBackColor = True
        '
        'AinCkBx22
        '
        Me.AinCkBx22.Location = New System.Drawing.Point(336, 264)
        Me.AinCkBx22.Name = "AinCkBx22"
        Me.AinCkBx22.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx22.TabIndex = 148
        Me.AinCkBx22.Text = "Ain 22"
        '
        'AInBtn21
        '
        Me.AInBtn21.Location = New System.Drawing.Point(124, 234)
        Me.AInBtn21.Name = "AInBtn21"
        Me.AInBtn21.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn21.TabIndex = 149
        Me.AInBtn21.Text = "AIn 21"
        Me.AInBtn21.UseVisualStyleBackColor = True
        '
        'AInBtn22
        '
        Me.AInBtn22.Location = New System.Drawing.Point(124, 264)
        Me.AInBtn22.Name = "AInBtn22"
        Me.AInBtn22.Size = New System.Drawing.Size(100, 26)
        Me.AInBtn22.TabIndex = 150
        Me.AInBtn22.Text = "AIn 22"
        Me.AInBtn22.UseVisualStyleBackColor = True
        '
        'AInTxBx21
        '
        Me.AInTxBx21.Location = New System.Drawing.Point(230, 234)
        Me.AInTxBx21.Name = "AInTxBx21"
        Me.AInTxBx21.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx21.TabIndex = 151
        Me.AInTxBx21.Text = "AIn 21"
        '
        'AinCkBx21
        '
        Me.AinCkBx21.Location = New System.Drawing.Point(336, 234)
        Me.AinCkBx21.Name = "AinCkBx21"
        Me.AinCkBx21.Size = New System.Drawing.Size(110, 22)
        Me.AinCkBx21.TabIndex = 152
        Me.AinCkBx21.Text = "Ain 21"
        '
        'InputLbl1
        '
        Me.InputLbl1.Location = New System.Drawing.Point(8, 54)
        Me.InputLbl1.Name = "InputLbl1"
        Me.InputLbl1.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl1.TabIndex = 153
        Me.InputLbl1.Text = "Input 1"
        '
        'PenChkBx1
        '
        Me.PenChkBx1.Location = New System.Drawing.Point(114, 54)
        Me.PenChkBx1.Name = "PenChkBx1"
        Me.PenChkBx1.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx1.TabIndex = 154
        Me.PenChkBx1.Text = "Pen 1"
        '
        'AxisComboBox1
        '
        Me.AxisComboBox1.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox1.Location = New System.Drawing.Point(230, 54)
        Me.AxisComboBox1.Name = "AxisComboBox1"
        Me.AxisComboBox1.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox1.TabIndex = 155
        '
        'PenColorBtn1
        '
        Me.PenColorBtn1.Location = New System.Drawing.Point(346, 54)
        Me.PenColorBtn1.Name = "PenColorBtn1"
        Me.PenColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn1.TabIndex = 156
        Me.PenColorBtn1.Text = "Pen Color 1"
        Me.PenColorBtn1.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(220, 40)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(100, 26)
        Me.ReturnBtn.TabIndex = 157
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 158
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(114, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 159
        Me.Label2.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(220, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 160
        Me.Label3.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(326, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = ""
        '
        'PenColorBtn2
        '
        Me.PenColorBtn2.Location = New System.Drawing.Point(346, 84)
        Me.PenColorBtn2.Name = "PenColorBtn2"
        Me.PenColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn2.TabIndex = 162
        Me.PenColorBtn2.Text = "Pen Color 2"
        Me.PenColorBtn2.UseVisualStyleBackColor = True
        '
        'AxisComboBox2
        '
        Me.AxisComboBox2.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox2.Location = New System.Drawing.Point(230, 84)
        Me.AxisComboBox2.Name = "AxisComboBox2"
        Me.AxisComboBox2.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox2.TabIndex = 163
        '
        'PenChkBx2
        '
        Me.PenChkBx2.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx2.Name = "PenChkBx2"
        Me.PenChkBx2.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx2.TabIndex = 164
        Me.PenChkBx2.Text = "Pen 2"
        '
        'InputLbl2
        '
        Me.InputLbl2.Location = New System.Drawing.Point(8, 84)
        Me.InputLbl2.Name = "InputLbl2"
        Me.InputLbl2.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl2.TabIndex = 165
        Me.InputLbl2.Text = "Input 2"
        '
        'PenColorBtn3
        '
        Me.PenColorBtn3.Location = New System.Drawing.Point(346, 114)
        Me.PenColorBtn3.Name = "PenColorBtn3"
        Me.PenColorBtn3.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn3.TabIndex = 166
        Me.PenColorBtn3.Text = "Pen Color 3"
        Me.PenColorBtn3.UseVisualStyleBackColor = True
        '
        'AxisComboBox3
        '
        Me.AxisComboBox3.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox3.Location = New System.Drawing.Point(230, 114)
        Me.AxisComboBox3.Name = "AxisComboBox3"
        Me.AxisComboBox3.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox3.TabIndex = 167
        '
        'PenChkBx3
        '
        Me.PenChkBx3.Location = New System.Drawing.Point(114, 114)
        Me.PenChkBx3.Name = "PenChkBx3"
        Me.PenChkBx3.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx3.TabIndex = 168
        Me.PenChkBx3.Text = "Pen 3"
        '
        'InputLbl3
        '
        Me.InputLbl3.Location = New System.Drawing.Point(8, 114)
        Me.InputLbl3.Name = "InputLbl3"
        Me.InputLbl3.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl3.TabIndex = 169
        Me.InputLbl3.Text = "Input 3"
        '
        'PenColorBtn4
        '
        Me.PenColorBtn4.Location = New System.Drawing.Point(346, 144)
        Me.PenColorBtn4.Name = "PenColorBtn4"
        Me.PenColorBtn4.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn4.TabIndex = 170
        Me.PenColorBtn4.Text = "Pen Color 4"
        Me.PenColorBtn4.UseVisualStyleBackColor = True
        '
        'AxisComboBox4
        '
        Me.AxisComboBox4.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox4.Location = New System.Drawing.Point(230, 144)
        Me.AxisComboBox4.Name = "AxisComboBox4"
        Me.AxisComboBox4.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox4.TabIndex = 171
        '
        'PenChkBx4
        '
        Me.PenChkBx4.Location = New System.Drawing.Point(114, 144)
        Me.PenChkBx4.Name = "PenChkBx4"
        Me.PenChkBx4.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx4.TabIndex = 172
        Me.PenChkBx4.Text = "Pen 4"
        '
        'InputLbl4
        '
        Me.InputLbl4.Location = New System.Drawing.Point(8, 144)
        Me.InputLbl4.Name = "InputLbl4"
        Me.InputLbl4.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl4.TabIndex = 173
        Me.InputLbl4.Text = "Input 4"
        '
        'PenColorBtn5
        '
        Me.PenColorBtn5.Location = New System.Drawing.Point(346, 174)
        Me.PenColorBtn5.Name = "PenColorBtn5"
        Me.PenColorBtn5.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn5.TabIndex = 174
        Me.PenColorBtn5.Text = "Pen Color 5"
        Me.PenColorBtn5.UseVisualStyleBackColor = True
        '
        'AxisComboBox5
        '
        Me.AxisComboBox5.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox5.Location = New System.Drawing.Point(230, 174)
        Me.AxisComboBox5.Name = "AxisComboBox5"
        Me.AxisComboBox5.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox5.TabIndex = 175
        '
        'PenChkBx5
        '
        Me.PenChkBx5.Location = New System.Drawing.Point(114, 174)
        Me.PenChkBx5.Name = "PenChkBx5"
        Me.PenChkBx5.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx5.TabIndex = 176
        Me.PenChkBx5.Text = "Pen 5"
        '
        'InputLbl5
        '
        Me.InputLbl5.Location = New System.Drawing.Point(8, 174)
        Me.InputLbl5.Name = "InputLbl5"
        Me.InputLbl5.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl5.TabIndex = 177
        Me.InputLbl5.Text = "Input 5"
        '
        'PenColorBtn6
        '
        Me.PenColorBtn6.Location = New System.Drawing.Point(346, 204)
        Me.PenColorBtn6.Name = "PenColorBtn6"
        Me.PenColorBtn6.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn6.TabIndex = 178
        Me.PenColorBtn6.Text = "Pen Color 6"
        Me.PenColorBtn6.UseVisualStyleBackColor = True
        '
        'AxisComboBox6
        '
        Me.AxisComboBox6.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox6.Location = New System.Drawing.Point(230, 204)
        Me.AxisComboBox6.Name = "AxisComboBox6"
        Me.AxisComboBox6.Size = New System.Drawing.Size(110, 24)
        Me.AxisComboBox6.TabIndex = 179
        '
        'PenChkBx6
        '
        Me.PenChkBx6.Location = New System.Drawing.Point(114, 204)
        Me.PenChkBx6.Name = "PenChkBx6"
        Me.PenChkBx6.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx6.TabIndex = 180
        Me.PenChkBx6.Text = "Pen 6"
        '
        'InputLbl6
        '
        Me.InputLbl6.Location = New System.Drawing.Point(8, 204)
        Me.InputLbl6.Name = "InputLbl6"
        Me.InputLbl6.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl6.TabIndex = 181
        Me.InputLbl6.Text = "Input 6"
        '
        'PenColorBtn9
        '
        Me.PenColorBtn9.Location = New System.Drawing.Point(8, 54)
        Me.PenColorBtn9.Name = "PenColorBtn9"
        Me.PenColorBtn9.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn9.TabIndex = 182
        Me.PenColorBtn9.Text = "Pen Color 9"
        Me.PenColorBtn9.UseVisualStyleBackColor = True
        '
        'PenChkBx9
        '
        Me.PenChkBx9.Location = New System.Drawing.Point(114, 54)
        Me.PenChkBx9.Name = "PenChkBx9"
        Me.PenChkBx9.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx9.TabIndex = 183
        Me.PenChkBx9.Text = "Pen 9"
        '
        'PID1Heat
        '
        Me.PID1Heat.Location = New System.Drawing.Point(8, 24)
        Me.PID1Heat.Name = "PID1Heat"
        Me.PID1Heat.Size = New System.Drawing.Size(100, 20)
        Me.PID1Heat.TabIndex = 184
        Me.PID1Heat.Text = "PID1 Heat"
        '
        'PenColorBtn10
        '
        Me.PenColorBtn10.Location = New System.Drawing.Point(8, 84)
        Me.PenColorBtn10.Name = "PenColorBtn10"
        Me.PenColorBtn10.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn10.TabIndex = 185
        Me.PenColorBtn10.Text = "Pen Color 10"
        Me.PenColorBtn10.UseVisualStyleBackColor = True
        '
        'PenChkBx10
        '
        Me.PenChkBx10.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx10.Name = "PenChkBx10"
        Me.PenChkBx10.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx10.TabIndex = 186
        Me.PenChkBx10.Text = "Pen 10"
        '
        'PID1Cool
        '
        Me.PID1Cool.Location = New System.Drawing.Point(114, 24)
        Me.PID1Cool.Name = "PID1Cool"
        Me.PID1Cool.Size = New System.Drawing.Size(100, 20)
        Me.PID1Cool.TabIndex = 187
        Me.PID1Cool.Text = "PID1 Cool"
        '
        'PenColorBtn11
        '
        Me.PenColorBtn11.Location = New System.Drawing.Point(8, 54)
        Me.PenColorBtn11.Name = "PenColorBtn11"
        Me.PenColorBtn11.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn11.TabIndex = 188
        Me.PenColorBtn11.Text = "Pen Color 11"
        Me.PenColorBtn11.UseVisualStyleBackColor = True
        '
        'PenChkBx11
        '
        Me.PenChkBx11.Location = New System.Drawing.Point(114, 54)
        Me.PenChkBx11.Name = "PenChkBx11"
        Me.PenChkBx11.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx11.TabIndex = 189
        Me.PenChkBx11.Text = "Pen 11"
        '
        'PID2Heat
        '
        Me.PID2Heat.Location = New System.Drawing.Point(8, 24)
        Me.PID2Heat.Name = "PID2Heat"
        Me.PID2Heat.Size = New System.Drawing.Size(100, 20)
        Me.PID2Heat.TabIndex = 190
        Me.PID2Heat.Text = "PID2 Heat"
        '
        'PenColorBtn12
        '
        Me.PenColorBtn12.Location = New System.Drawing.Point(8, 84)
        Me.PenColorBtn12.Name = "PenColorBtn12"
        Me.PenColorBtn12.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn12.TabIndex = 191
        Me.PenColorBtn12.Text = "Pen Color 12"
        Me.PenColorBtn12.UseVisualStyleBackColor = True
        '
        'PenChkBx12
        '
        Me.PenChkBx12.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx12.Name = "PenChkBx12"
        Me.PenChkBx12.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx12.TabIndex = 192
        Me.PenChkBx12.Text = "Pen 12"
        '
        'PID2Cool
        '
        Me.PID2Cool.Location = New System.Drawing.Point(114, 24)
        Me.PID2Cool.Name = "PID2Cool"
        Me.PID2Cool.Size = New System.Drawing.Size(100, 20)
        Me.PID2Cool.TabIndex = 193
        Me.PID2Cool.Text = "PID2 Cool"
        '
        'PenColorBtn13
        '
        Me.PenColorBtn13.Location = New System.Drawing.Point(8, 54)
        Me.PenColorBtn13.Name = "PenColorBtn13"
        Me.PenColorBtn13.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn13.TabIndex = 194
        Me.PenColorBtn13.Text = "Pen Color 13"
        Me.PenColorBtn13.UseVisualStyleBackColor = True
        '
        'PenChkBx13
        '
        Me.PenChkBx13.Location = New System.Drawing.Point(114, 54)
        Me.PenChkBx13.Name = "PenChkBx13"
        Me.PenChkBx13.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx13.TabIndex = 195
        Me.PenChkBx13.Text = "Pen 13"
        '
        'PID3Heat
        '
        Me.PID3Heat.Location = New System.Drawing.Point(8, 24)
        Me.PID3Heat.Name = "PID3Heat"
        Me.PID3Heat.Size = New System.Drawing.Size(100, 20)
        Me.PID3Heat.TabIndex = 196
        Me.PID3Heat.Text = "PID3 Heat"
        '
        'PenColorBtn14
        '
        Me.PenColorBtn14.Location = New System.Drawing.Point(8, 84)
        Me.PenColorBtn14.Name = "PenColorBtn14"
        Me.PenColorBtn14.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn14.TabIndex = 197
        Me.PenColorBtn14.Text = "Pen Color 14"
        Me.PenColorBtn14.UseVisualStyleBackColor = True
        '
        'PenChkBx14
        '
        Me.PenChkBx14.Location = New System.Drawing.Point(114, 84)
        Me.PenChkBx14.Name = "PenChkBx14"
        Me.PenChkBx14.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx14.TabIndex = 198
        Me.PenChkBx14.Text = "Pen 14"
        '
        'PID3Cool
        '
        Me.PID3Cool.Location = New System.Drawing.Point(114, 24)
        Me.PID3Cool.Name = "PID3Cool"
        Me.PID3Cool.Size = New System.Drawing.Size(100, 20)
        Me.PID3Cool.TabIndex = 199
        Me.PID3Cool.Text = "PID3 Cool"
        '
        'PenColorBtn15
        '
        Me.PenColorBtn15.Location = New System.Drawing.Point(8, 54)
        Me.PenColorBtn15.Name = "PenColorBtn15"
        Me.PenColorBtn15.Size = New System.Drawing.Size(100, 26)
        Me.PenColorBtn15.TabIndex = 200
        Me.PenColorBtn15.Text = "Pen Color 15"
        Me.PenColorBtn15.UseVisualStyleBackColor = True
        '
        'PenChkBx15
        '
        Me.PenChkBx15.Location = New System.Drawing.Point(114, 54)
        Me.PenChkBx15.Name = "PenChkBx15"
        Me.PenChkBx15.Size = New System.Drawing.Size(110, 22)
        Me.PenChkBx15.TabIndex = 201
        Me.PenChkBx15.Text = "Pen 15"
        '
        'AInTxBx23
        '
        Me.AInTxBx23.Location = New System.Drawing.Point(230, 294)
        Me.AInTxBx23.Name = "AInTxBx23"
        Me.AInTxBx23.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx23.TabIndex = 202
        Me.AInTxBx23.Text = "AIn 23"
        '
        'AInTxBx22
        '
        Me.AInTxBx22.Location = New System.Drawing.Point(230, 264)
        Me.AInTxBx22.Name = "AInTxBx22"
        Me.AInTxBx22.Size = New System.Drawing.Size(100, 20)
        Me.AInTxBx22.TabIndex = 203
        Me.AInTxBx22.Text = "AIn 22"
        '
        'XAxisFontBtn
        '
        Me.XAxisFontBtn.Location = New System.Drawing.Point(240, 84)
        Me.XAxisFontBtn.Name = "XAxisFontBtn"
        Me.XAxisFontBtn.Size = New System.Drawing.Size(100, 26)
        Me.XAxisFontBtn.TabIndex = 204
        Me.XAxisFontBtn.Text = "XAxis Font"
        Me.XAxisFontBtn.UseVisualStyleBackColor = True
        '
        'YAxisFont
        '
        Me.YAxisFont.Location = New System.Drawing.Point(346, 84)
        Me.YAxisFont.Name = "YAxisFont"
        Me.YAxisFont.Size = New System.Drawing.Size(100, 26)
        Me.YAxisFont.TabIndex = 205
        Me.YAxisFont.Text = "YAxis Font"
        Me.YAxisFont.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(326, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 206
        Me.Label8.Text = ""
        '
        'TrendModeBtn
        '
        Me.TrendModeBtn.Location = New System.Drawing.Point(432, 40)
        Me.TrendModeBtn.Name = "TrendModeBtn"
        Me.TrendModeBtn.Size = New System.Drawing.Size(100, 26)
        Me.TrendModeBtn.TabIndex = 207
        Me.TrendModeBtn.Text = "Trend Mode"
        Me.TrendModeBtn.UseVisualStyleBackColor = True
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(538, 40)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(100, 20)
        Me.InfoLabel.TabIndex = 208
        Me.InfoLabel.Text = "Info"
        '
        'SetupGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1270, 860)
        Me.Controls.Add(Me.ProfileSPGrpBx1)
        Me.Controls.Add(Me.ProfileSPGrpBx2)
        Me.Controls.Add(Me.AxisGrpBx)
        Me.Controls.Add(Me.PIDGrpBx4)
        Me.Controls.Add(Me.PIDGrpBx3)
        Me.Controls.Add(Me.PIDGrpBx2)
        Me.Controls.Add(Me.PIDGrpBx1)
        Me.Controls.Add(Me.SensorGrpBx)
        Me.Controls.Add(Me.LimitGrpBx)
        Me.Controls.Add(Me.TrendRunCkBx)
        Me.Controls.Add(Me.SampleBtn)
        Me.Controls.Add(Me.UnitsCmboBx)
        Me.Controls.Add(Me.UnitsLbl)
        Me.Controls.Add(Me.SamRateValue)
        Me.Controls.Add(Me.MaxTimeLbl)
        Me.Controls.Add(Me.CalcTimeLbl)
        Me.Controls.Add(Me.UnitLbl)
        Me.Controls.Add(Me.BackColorBtn)
        Me.Controls.Add(Me.BackColorLbl)
        Me.Controls.Add(Me.GridLineLbl)
        Me.Controls.Add(Me.GridLineBtn)
        Me.Controls.Add(Me.AnalogGrpBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TrendModeBtn)
        Me.Controls.Add(Me.InfoLabel)
        Me.Name = "SetupGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Graph Setup"
        Me.ProfileSPGrpBx1.ResumeLayout(False)
        Me.ProfileSPGrpBx2.ResumeLayout(False)
        Me.AxisGrpBx.ResumeLayout(False)
        Me.PIDGrpBx4.ResumeLayout(False)
        Me.PIDGrpBx3.ResumeLayout(False)
        Me.PIDGrpBx2.ResumeLayout(False)
        Me.PIDGrpBx1.ResumeLayout(False)
        Me.SensorGrpBx.ResumeLayout(False)
        Me.LimitGrpBx.ResumeLayout(False)
        Me.AnalogGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
