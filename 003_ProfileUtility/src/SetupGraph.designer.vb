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
        Me.PID4Heat = New Label() With {.Name = "PID4Heat", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 0, .Text = "PID4 Heat"}
        Me.PenColorBtn16 = New Button() With {.Name = "PenColorBtn16", .Location = New Point(8, 84), .Size = New Size(100, 26), .TabIndex = 1, .Text = "Pen Color 16", .UseVisualStyleBackColor = True}
        Me.PenChkBx16 = New CheckBox() With {.Name = "PenChkBx16", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 2, .Text = "Pen 16"}
        Me.PID4Cool = New Label() With {.Name = "PID4Cool", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 3, .Text = "PID4 Cool"}
        Me.CurSPColorBtn1 = New Button() With {.Name = "CurSPColorBtn1", .Location = New Point(8, 24), .Size = New Size(100, 26), .TabIndex = 4, .Text = "Cur SPColor 1", .UseVisualStyleBackColor = True}
        Me.CurrentSPCkBx1 = New CheckBox() With {.Name = "CurrentSPCkBx1", .Location = New Point(114, 24), .Size = New Size(110, 22), .TabIndex = 5, .Text = "Current SP 1"}
        Me.CurrentSP1 = New Label() With {.Name = "CurrentSP1", .Location = New Point(230, 24), .Size = New Size(100, 20), .TabIndex = 6, .Text = "Current SP1"}
        Me.PenColorBtn18 = New Button() With {.Name = "PenColorBtn18", .Location = New Point(8, 84), .Size = New Size(100, 26), .TabIndex = 7, .Text = "Pen Color 18", .UseVisualStyleBackColor = True}
        Me.PenChkBx18 = New CheckBox() With {.Name = "PenChkBx18", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 8, .Text = "Pen 18"}
        Me.Limit1Lbl = New Label() With {.Name = "Limit1Lbl", .Location = New Point(230, 24), .Size = New Size(100, 20), .TabIndex = 9, .Text = "Limit 1"}
        Me.PenColorBtn19 = New Button() With {.Name = "PenColorBtn19", .Location = New Point(8, 114), .Size = New Size(100, 26), .TabIndex = 10, .Text = "Pen Color 19", .UseVisualStyleBackColor = True}
        Me.PenChkBx19 = New CheckBox() With {.Name = "PenChkBx19", .Location = New Point(114, 114), .Size = New Size(110, 22), .TabIndex = 11, .Text = "Pen 19"}
        Me.Limit2Lbl = New Label() With {.Name = "Limit2Lbl", .Location = New Point(230, 54), .Size = New Size(100, 20), .TabIndex = 12, .Text = "Limit 2"}
        Me.LeftAxisNameTxBx = New TextBox() With {.Name = "LeftAxisNameTxBx", .Location = New Point(8, 24), .Size = New Size(100, 22), .TabIndex = 13}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 14, .Text = ""}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 15, .Text = ""}
        Me.RightAxisNameTxBx = New TextBox() With {.Name = "RightAxisNameTxBx", .Location = New Point(326, 24), .Size = New Size(100, 22), .TabIndex = 16}
        Me.Label9 = New Label() With {.Name = "Label9", .Location = New Point(336, 24), .Size = New Size(100, 20), .TabIndex = 17, .Text = ""}
        Me.LowBandChkBx = New CheckBox() With {.Name = "LowBandChkBx", .Location = New Point(8, 56), .Size = New Size(110, 22), .TabIndex = 18, .Text = "Low Band"}
        Me.HighBandChkBx = New CheckBox() With {.Name = "HighBandChkBx", .Location = New Point(124, 56), .Size = New Size(110, 22), .TabIndex = 19, .Text = "High Band"}
        Me.ProfileSPGrpBx1 = New GroupBox() With {.Name = "ProfileSPGrpBx1", .Location = New Point(8, 76), .Size = New Size(450, 344), .TabIndex = 20, .Text = "Profile SP 1"}
        Me.PenColorBtn20 = New Button() With {.Name = "PenColorBtn20", .Location = New Point(8, 208), .Size = New Size(100, 26), .TabIndex = 21, .Text = "Pen Color 20", .UseVisualStyleBackColor = True}
        Me.PenChkBx20 = New CheckBox() With {.Name = "PenChkBx20", .Location = New Point(114, 208), .Size = New Size(110, 22), .TabIndex = 22, .Text = "Pen 20"}
        Me.SPLabel1 = New Label() With {.Name = "SPLabel1", .Location = New Point(230, 88), .Size = New Size(100, 20), .TabIndex = 23, .Text = "SP 1"}
        Me.PenColorBtn21 = New Button() With {.Name = "PenColorBtn21", .Location = New Point(8, 238), .Size = New Size(100, 26), .TabIndex = 24, .Text = "Pen Color 21", .UseVisualStyleBackColor = True}
        Me.PenChkBx21 = New CheckBox() With {.Name = "PenChkBx21", .Location = New Point(114, 238), .Size = New Size(110, 22), .TabIndex = 25, .Text = "Pen 21"}
        Me.SPLabel2 = New Label() With {.Name = "SPLabel2", .Location = New Point(230, 118), .Size = New Size(100, 20), .TabIndex = 26, .Text = "SP 2"}
        Me.PenColorBtn22 = New Button() With {.Name = "PenColorBtn22", .Location = New Point(8, 268), .Size = New Size(100, 26), .TabIndex = 27, .Text = "Pen Color 22", .UseVisualStyleBackColor = True}
        Me.PenChkBx22 = New CheckBox() With {.Name = "PenChkBx22", .Location = New Point(114, 268), .Size = New Size(110, 22), .TabIndex = 28, .Text = "Pen 22"}
        Me.SPLabel3 = New Label() With {.Name = "SPLabel3", .Location = New Point(230, 148), .Size = New Size(100, 20), .TabIndex = 29, .Text = "SP 3"}
        Me.PenColorBtn23 = New Button() With {.Name = "PenColorBtn23", .Location = New Point(8, 298), .Size = New Size(100, 26), .TabIndex = 30, .Text = "Pen Color 23", .UseVisualStyleBackColor = True}
        Me.PenChkBx23 = New CheckBox() With {.Name = "PenChkBx23", .Location = New Point(114, 298), .Size = New Size(110, 22), .TabIndex = 31, .Text = "Pen 23"}
        Me.SPLabel4 = New Label() With {.Name = "SPLabel4", .Location = New Point(230, 178), .Size = New Size(100, 20), .TabIndex = 32, .Text = "SP 4"}
        Me.ProfileSPGrpBx2 = New GroupBox() With {.Name = "ProfileSPGrpBx2", .Location = New Point(466, 76), .Size = New Size(460, 224), .TabIndex = 33, .Text = "Profile SP 2"}
        Me.Label10 = New Label() With {.Name = "Label10", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 34, .Text = ""}
        Me.Label11 = New Label() With {.Name = "Label11", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 35, .Text = ""}
        Me.LowBandChkBx2 = New CheckBox() With {.Name = "LowBandChkBx2", .Location = New Point(220, 24), .Size = New Size(110, 22), .TabIndex = 36, .Text = "Low Band 2"}
        Me.HighBandChkBx2 = New CheckBox() With {.Name = "HighBandChkBx2", .Location = New Point(336, 24), .Size = New Size(110, 22), .TabIndex = 37, .Text = "High Band 2"}
        Me.CurSPColorBtn2 = New Button() With {.Name = "CurSPColorBtn2", .Location = New Point(8, 52), .Size = New Size(100, 26), .TabIndex = 38, .Text = "Cur SPColor 2", .UseVisualStyleBackColor = True}
        Me.CurrentSP2 = New Label() With {.Name = "CurrentSP2", .Location = New Point(114, 52), .Size = New Size(100, 20), .TabIndex = 39, .Text = "Current SP2"}
        Me.CurrentSPCkBx2 = New CheckBox() With {.Name = "CurrentSPCkBx2", .Location = New Point(220, 52), .Size = New Size(110, 22), .TabIndex = 40, .Text = "Current SP 2"}
        Me.CurSPBtn1 = New Button() With {.Name = "CurSPBtn1", .Location = New Point(8, 88), .Size = New Size(100, 26), .TabIndex = 41, .Text = "Cur SP 1", .UseVisualStyleBackColor = True}
        Me.CurSPCkBx1 = New CheckBox() With {.Name = "CurSPCkBx1", .Location = New Point(114, 88), .Size = New Size(110, 22), .TabIndex = 42, .Text = "Cur SP 1"}
        Me.PIDCurSP1 = New Label() With {.Name = "PIDCurSP1", .Location = New Point(230, 88), .Size = New Size(100, 20), .TabIndex = 43, .Text = "PIDCur SP1"}
        Me.CurSPBtn2 = New Button() With {.Name = "CurSPBtn2", .Location = New Point(8, 118), .Size = New Size(100, 26), .TabIndex = 44, .Text = "Cur SP 2", .UseVisualStyleBackColor = True}
        Me.CurSPCkBx2 = New CheckBox() With {.Name = "CurSPCkBx2", .Location = New Point(114, 118), .Size = New Size(110, 22), .TabIndex = 45, .Text = "Cur SP 2"}
        Me.PIDCurSP2 = New Label() With {.Name = "PIDCurSP2", .Location = New Point(230, 118), .Size = New Size(100, 20), .TabIndex = 46, .Text = "PIDCur SP2"}
        Me.CurSPBtn3 = New Button() With {.Name = "CurSPBtn3", .Location = New Point(8, 148), .Size = New Size(100, 26), .TabIndex = 47, .Text = "Cur SP 3", .UseVisualStyleBackColor = True}
        Me.CurSPCkBx3 = New CheckBox() With {.Name = "CurSPCkBx3", .Location = New Point(114, 148), .Size = New Size(110, 22), .TabIndex = 48, .Text = "Cur SP 3"}
        Me.PIDCurSP3 = New Label() With {.Name = "PIDCurSP3", .Location = New Point(230, 148), .Size = New Size(100, 20), .TabIndex = 49, .Text = "PIDCur SP3"}
        Me.CurSPBtn4 = New Button() With {.Name = "CurSPBtn4", .Location = New Point(8, 178), .Size = New Size(100, 26), .TabIndex = 50, .Text = "Cur SP 4", .UseVisualStyleBackColor = True}
        Me.CurSPCkBx4 = New CheckBox() With {.Name = "CurSPCkBx4", .Location = New Point(114, 178), .Size = New Size(110, 22), .TabIndex = 51, .Text = "Cur SP 4"}
        Me.PIDCurSP4 = New Label() With {.Name = "PIDCurSP4", .Location = New Point(230, 178), .Size = New Size(100, 20), .TabIndex = 52, .Text = "PIDCur SP4"}
        Me.AxisGrpBx = New GroupBox() With {.Name = "AxisGrpBx", .Location = New Point(8, 428), .Size = New Size(460, 126), .TabIndex = 53, .Text = "Axis"}
        Me.YRHminBtn = New Button() With {.Name = "YRHminBtn", .Location = New Point(8, 52), .Size = New Size(100, 26), .TabIndex = 54, .Text = "YRHmin", .UseVisualStyleBackColor = True}
        Me.YminBtn = New Button() With {.Name = "YminBtn", .Location = New Point(114, 52), .Size = New Size(100, 26), .TabIndex = 55, .Text = "Ymin", .UseVisualStyleBackColor = True}
        Me.YRHmaxBtn = New Button() With {.Name = "YRHmaxBtn", .Location = New Point(220, 52), .Size = New Size(100, 26), .TabIndex = 56, .Text = "YRHmax", .UseVisualStyleBackColor = True}
        Me.YmaxBtn = New Button() With {.Name = "YmaxBtn", .Location = New Point(326, 52), .Size = New Size(100, 26), .TabIndex = 57, .Text = "Ymax", .UseVisualStyleBackColor = True}
        Me.PIDGrpBx4 = New GroupBox() With {.Name = "PIDGrpBx4", .Location = New Point(476, 428), .Size = New Size(248, 130), .TabIndex = 58, .Text = "PID 4"}
        Me.PIDGrpBx3 = New GroupBox() With {.Name = "PIDGrpBx3", .Location = New Point(732, 428), .Size = New Size(248, 130), .TabIndex = 59, .Text = "PID 3"}
        Me.PIDGrpBx2 = New GroupBox() With {.Name = "PIDGrpBx2", .Location = New Point(988, 428), .Size = New Size(248, 130), .TabIndex = 60, .Text = "PID 2"}
        Me.PIDGrpBx1 = New GroupBox() With {.Name = "PIDGrpBx1", .Location = New Point(8, 566), .Size = New Size(248, 130), .TabIndex = 61, .Text = "PID 1"}
        Me.SensorGrpBx = New GroupBox() With {.Name = "SensorGrpBx", .Location = New Point(264, 566), .Size = New Size(470, 250), .TabIndex = 62, .Text = "Sensor"}
        Me.LimitGrpBx = New GroupBox() With {.Name = "LimitGrpBx", .Location = New Point(742, 566), .Size = New Size(354, 160), .TabIndex = 63, .Text = "Limit"}
        Me.AxisCmboBx9 = New ComboBox() With {.Name = "AxisCmboBx9", .Location = New Point(8, 54), .Size = New Size(110, 24), .TabIndex = 64}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 65, .Text = ""}
        Me.AxisCmboBx10 = New ComboBox() With {.Name = "AxisCmboBx10", .Location = New Point(8, 84), .Size = New Size(110, 24), .TabIndex = 66}
        Me.Zone2Axis = New Label() With {.Name = "Zone2Axis", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 67, .Text = "Zone 2 Axis"}
        Me.TrendRunCkBx = New CheckBox() With {.Name = "TrendRunCkBx", .Location = New Point(8, 8), .Size = New Size(110, 22), .TabIndex = 68, .Text = "Trend Run"}
        Me.RightScaleCkBx = New CheckBox() With {.Name = "RightScaleCkBx", .Location = New Point(8, 84), .Size = New Size(110, 22), .TabIndex = 69, .Text = "Right Scale"}
        Me.LeftScaleCkBx = New CheckBox() With {.Name = "LeftScaleCkBx", .Location = New Point(124, 84), .Size = New Size(110, 22), .TabIndex = 70, .Text = "Left Scale"}
        Me.SampleBtn = New Button() With {.Name = "SampleBtn", .Location = New Point(124, 8), .Size = New Size(100, 26), .TabIndex = 71, .Text = "Sample", .UseVisualStyleBackColor = True}
        Me.UnitsCmboBx = New ComboBox() With {.Name = "UnitsCmboBx", .Location = New Point(230, 8), .Size = New Size(110, 24), .TabIndex = 72}
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsLbl = New Label() With {.Name = "UnitsLbl", .Location = New Point(346, 8), .Size = New Size(100, 20), .TabIndex = 73, .Text = "Units"}
        Me.SamRateValue = New Label() With {.Name = "SamRateValue", .Location = New Point(452, 8), .Size = New Size(100, 20), .TabIndex = 74, .Text = "Sam Rate Value"}
        Me.MaxTimeLbl = New Label() With {.Name = "MaxTimeLbl", .Location = New Point(558, 8), .Size = New Size(100, 20), .TabIndex = 75, .Text = "Max Time"}
        Me.CalcTimeLbl = New Label() With {.Name = "CalcTimeLbl", .Location = New Point(664, 8), .Size = New Size(100, 20), .TabIndex = 76, .Text = "Calc Time"}
        Me.UnitLbl = New Label() With {.Name = "UnitLbl", .Location = New Point(770, 8), .Size = New Size(100, 20), .TabIndex = 77, .Text = "Unit"}
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.ToolTip2 = New ToolTip(Me.components)
        Me.BackColorBtn = New Button() With {.Name = "BackColorBtn", .Location = New Point(876, 8), .Size = New Size(100, 26), .TabIndex = 78, .Text = "Back Color", .UseVisualStyleBackColor = True}
        Me.BackColorLbl = New Label() With {.Name = "BackColorLbl", .Location = New Point(982, 8), .Size = New Size(100, 20), .TabIndex = 79, .Text = "Back Color"}
        Me.GridLineLbl = New Label() With {.Name = "GridLineLbl", .Location = New Point(8, 40), .Size = New Size(100, 20), .TabIndex = 80, .Text = "Grid Line"}
        Me.GridLineBtn = New Button() With {.Name = "GridLineBtn", .Location = New Point(114, 40), .Size = New Size(100, 26), .TabIndex = 81, .Text = "Grid Line", .UseVisualStyleBackColor = True}
        Me.AnalogGrpBx = New GroupBox() With {.Name = "AnalogGrpBx", .Location = New Point(8, 824), .Size = New Size(470, 850), .TabIndex = 82, .Text = "Analog"}
        Me.AInBtn14 = New Button() With {.Name = "AInBtn14", .Location = New Point(124, 204), .Size = New Size(100, 26), .TabIndex = 83, .Text = "AIn 14", .UseVisualStyleBackColor = True}
        Me.AInTxBx14 = New Label() With {.Name = "AInTxBx14", .Location = New Point(230, 204), .Size = New Size(100, 20), .TabIndex = 84, .Text = "AIn 14"}
        Me.AinCkBx14 = New CheckBox() With {.Name = "AinCkBx14", .Location = New Point(336, 204), .Size = New Size(110, 22), .TabIndex = 85, .Text = "Ain 14"}
        Me.AinCkBx13 = New CheckBox() With {.Name = "AinCkBx13", .Location = New Point(336, 174), .Size = New Size(110, 22), .TabIndex = 86, .Text = "Ain 13"}
        Me.AinBtn13 = New Button() With {.Name = "AinBtn13", .Location = New Point(124, 174), .Size = New Size(100, 26), .TabIndex = 87, .Text = "Ain 13", .UseVisualStyleBackColor = True}
        Me.AinCkBx12 = New CheckBox() With {.Name = "AinCkBx12", .Location = New Point(336, 144), .Size = New Size(110, 22), .TabIndex = 88, .Text = "Ain 12"}
        Me.AInBtn11 = New Button() With {.Name = "AInBtn11", .Location = New Point(124, 114), .Size = New Size(100, 26), .TabIndex = 89, .Text = "AIn 11", .UseVisualStyleBackColor = True}
        Me.AinBtn12 = New Button() With {.Name = "AinBtn12", .Location = New Point(124, 144), .Size = New Size(100, 26), .TabIndex = 90, .Text = "Ain 12", .UseVisualStyleBackColor = True}
        Me.AInTxBx11 = New Label() With {.Name = "AInTxBx11", .Location = New Point(230, 114), .Size = New Size(100, 20), .TabIndex = 91, .Text = "AIn 11"}
        Me.AinCkBx11 = New CheckBox() With {.Name = "AinCkBx11", .Location = New Point(336, 114), .Size = New Size(110, 22), .TabIndex = 92, .Text = "Ain 11"}
        Me.AInTxBx13 = New Label() With {.Name = "AInTxBx13", .Location = New Point(230, 174), .Size = New Size(100, 20), .TabIndex = 93, .Text = "AIn 13"}
        Me.AInTxBx12 = New Label() With {.Name = "AInTxBx12", .Location = New Point(230, 144), .Size = New Size(100, 20), .TabIndex = 94, .Text = "AIn 12"}
        Me.AInBtn64 = New Button() With {.Name = "AInBtn64", .Location = New Point(124, 804), .Size = New Size(100, 26), .TabIndex = 95, .Text = "AIn 64", .UseVisualStyleBackColor = True}
        Me.AInTxBx64 = New Label() With {.Name = "AInTxBx64", .Location = New Point(230, 804), .Size = New Size(100, 20), .TabIndex = 96, .Text = "AIn 64"}
        Me.AinCkBx64 = New CheckBox() With {.Name = "AinCkBx64", .Location = New Point(336, 804), .Size = New Size(110, 22), .TabIndex = 97, .Text = "Ain 64"}
        Me.AinCkBx63 = New CheckBox() With {.Name = "AinCkBx63", .Location = New Point(336, 774), .Size = New Size(110, 22), .TabIndex = 98, .Text = "Ain 63"}
        Me.AInBtn63 = New Button() With {.Name = "AInBtn63", .Location = New Point(124, 774), .Size = New Size(100, 26), .TabIndex = 99, .Text = "AIn 63", .UseVisualStyleBackColor = True}
        Me.AinCkBx62 = New CheckBox() With {.Name = "AinCkBx62", .Location = New Point(336, 744), .Size = New Size(110, 22), .TabIndex = 100, .Text = "Ain 62"}
        Me.AInBtn61 = New Button() With {.Name = "AInBtn61", .Location = New Point(124, 714), .Size = New Size(100, 26), .TabIndex = 101, .Text = "AIn 61", .UseVisualStyleBackColor = True}
        Me.AInBtn62 = New Button() With {.Name = "AInBtn62", .Location = New Point(124, 744), .Size = New Size(100, 26), .TabIndex = 102, .Text = "AIn 62", .UseVisualStyleBackColor = True}
        Me.AInTxBx61 = New Label() With {.Name = "AInTxBx61", .Location = New Point(230, 714), .Size = New Size(100, 20), .TabIndex = 103, .Text = "AIn 61"}
        Me.AinCkBx61 = New CheckBox() With {.Name = "AinCkBx61", .Location = New Point(336, 714), .Size = New Size(110, 22), .TabIndex = 104, .Text = "Ain 61"}
        Me.AInTxBx63 = New Label() With {.Name = "AInTxBx63", .Location = New Point(230, 774), .Size = New Size(100, 20), .TabIndex = 105, .Text = "AIn 63"}
        Me.AInTxBx62 = New Label() With {.Name = "AInTxBx62", .Location = New Point(230, 744), .Size = New Size(100, 20), .TabIndex = 106, .Text = "AIn 62"}
        Me.AInBtn54 = New Button() With {.Name = "AInBtn54", .Location = New Point(124, 684), .Size = New Size(100, 26), .TabIndex = 107, .Text = "AIn 54", .UseVisualStyleBackColor = True}
        Me.AInTxBx54 = New Label() With {.Name = "AInTxBx54", .Location = New Point(230, 684), .Size = New Size(100, 20), .TabIndex = 108, .Text = "AIn 54"}
        Me.AinCkBx54 = New CheckBox() With {.Name = "AinCkBx54", .Location = New Point(336, 684), .Size = New Size(110, 22), .TabIndex = 109, .Text = "Ain 54"}
        Me.AinCkBx53 = New CheckBox() With {.Name = "AinCkBx53", .Location = New Point(336, 654), .Size = New Size(110, 22), .TabIndex = 110, .Text = "Ain 53"}
        Me.AInBtn53 = New Button() With {.Name = "AInBtn53", .Location = New Point(124, 654), .Size = New Size(100, 26), .TabIndex = 111, .Text = "AIn 53", .UseVisualStyleBackColor = True}
        Me.AinCkBx52 = New CheckBox() With {.Name = "AinCkBx52", .Location = New Point(336, 624), .Size = New Size(110, 22), .TabIndex = 112, .Text = "Ain 52"}
        Me.AInBtn51 = New Button() With {.Name = "AInBtn51", .Location = New Point(124, 594), .Size = New Size(100, 26), .TabIndex = 113, .Text = "AIn 51", .UseVisualStyleBackColor = True}
        Me.AInBtn52 = New Button() With {.Name = "AInBtn52", .Location = New Point(124, 624), .Size = New Size(100, 26), .TabIndex = 114, .Text = "AIn 52", .UseVisualStyleBackColor = True}
        Me.AInTxBx51 = New Label() With {.Name = "AInTxBx51", .Location = New Point(230, 594), .Size = New Size(100, 20), .TabIndex = 115, .Text = "AIn 51"}
        Me.AinCkBx51 = New CheckBox() With {.Name = "AinCkBx51", .Location = New Point(336, 594), .Size = New Size(110, 22), .TabIndex = 116, .Text = "Ain 51"}
        Me.AInTxBx53 = New Label() With {.Name = "AInTxBx53", .Location = New Point(230, 654), .Size = New Size(100, 20), .TabIndex = 117, .Text = "AIn 53"}
        Me.AInTxBx52 = New Label() With {.Name = "AInTxBx52", .Location = New Point(230, 624), .Size = New Size(100, 20), .TabIndex = 118, .Text = "AIn 52"}
        Me.AInBtn44 = New Button() With {.Name = "AInBtn44", .Location = New Point(124, 564), .Size = New Size(100, 26), .TabIndex = 119, .Text = "AIn 44", .UseVisualStyleBackColor = True}
        Me.AInTxBx44 = New Label() With {.Name = "AInTxBx44", .Location = New Point(230, 564), .Size = New Size(100, 20), .TabIndex = 120, .Text = "AIn 44"}
        Me.AinCkBx44 = New CheckBox() With {.Name = "AinCkBx44", .Location = New Point(336, 564), .Size = New Size(110, 22), .TabIndex = 121, .Text = "Ain 44"}
        Me.AinCkBx43 = New CheckBox() With {.Name = "AinCkBx43", .Location = New Point(336, 534), .Size = New Size(110, 22), .TabIndex = 122, .Text = "Ain 43"}
        Me.AInBtn43 = New Button() With {.Name = "AInBtn43", .Location = New Point(124, 534), .Size = New Size(100, 26), .TabIndex = 123, .Text = "AIn 43", .UseVisualStyleBackColor = True}
        Me.AinCkBx42 = New CheckBox() With {.Name = "AinCkBx42", .Location = New Point(336, 504), .Size = New Size(110, 22), .TabIndex = 124, .Text = "Ain 42"}
        Me.AInBtn41 = New Button() With {.Name = "AInBtn41", .Location = New Point(124, 474), .Size = New Size(100, 26), .TabIndex = 125, .Text = "AIn 41", .UseVisualStyleBackColor = True}
        Me.AInBtn42 = New Button() With {.Name = "AInBtn42", .Location = New Point(124, 504), .Size = New Size(100, 26), .TabIndex = 126, .Text = "AIn 42", .UseVisualStyleBackColor = True}
        Me.AInTxBx41 = New Label() With {.Name = "AInTxBx41", .Location = New Point(230, 474), .Size = New Size(100, 20), .TabIndex = 127, .Text = "AIn 41"}
        Me.AinCkBx41 = New CheckBox() With {.Name = "AinCkBx41", .Location = New Point(336, 474), .Size = New Size(110, 22), .TabIndex = 128, .Text = "Ain 41"}
        Me.AInTxBx43 = New Label() With {.Name = "AInTxBx43", .Location = New Point(230, 534), .Size = New Size(100, 20), .TabIndex = 129, .Text = "AIn 43"}
        Me.AInTxBx42 = New Label() With {.Name = "AInTxBx42", .Location = New Point(230, 504), .Size = New Size(100, 20), .TabIndex = 130, .Text = "AIn 42"}
        Me.AInBtn34 = New Button() With {.Name = "AInBtn34", .Location = New Point(124, 444), .Size = New Size(100, 26), .TabIndex = 131, .Text = "AIn 34", .UseVisualStyleBackColor = True}
        Me.AInTxBx34 = New Label() With {.Name = "AInTxBx34", .Location = New Point(230, 444), .Size = New Size(100, 20), .TabIndex = 132, .Text = "AIn 34"}
        Me.AinCkBx34 = New CheckBox() With {.Name = "AinCkBx34", .Location = New Point(336, 444), .Size = New Size(110, 22), .TabIndex = 133, .Text = "Ain 34"}
        Me.AinCkBx33 = New CheckBox() With {.Name = "AinCkBx33", .Location = New Point(336, 414), .Size = New Size(110, 22), .TabIndex = 134, .Text = "Ain 33"}
        Me.AInBtn33 = New Button() With {.Name = "AInBtn33", .Location = New Point(124, 414), .Size = New Size(100, 26), .TabIndex = 135, .Text = "AIn 33", .UseVisualStyleBackColor = True}
        Me.AinCkBx32 = New CheckBox() With {.Name = "AinCkBx32", .Location = New Point(336, 384), .Size = New Size(110, 22), .TabIndex = 136, .Text = "Ain 32"}
        Me.AInBtn31 = New Button() With {.Name = "AInBtn31", .Location = New Point(124, 354), .Size = New Size(100, 26), .TabIndex = 137, .Text = "AIn 31", .UseVisualStyleBackColor = True}
        Me.AInBtn32 = New Button() With {.Name = "AInBtn32", .Location = New Point(124, 384), .Size = New Size(100, 26), .TabIndex = 138, .Text = "AIn 32", .UseVisualStyleBackColor = True}
        Me.AInTxBx31 = New Label() With {.Name = "AInTxBx31", .Location = New Point(230, 354), .Size = New Size(100, 20), .TabIndex = 139, .Text = "AIn 31"}
        Me.AinCkBx31 = New CheckBox() With {.Name = "AinCkBx31", .Location = New Point(336, 354), .Size = New Size(110, 22), .TabIndex = 140, .Text = "Ain 31"}
        Me.AInTxBx33 = New Label() With {.Name = "AInTxBx33", .Location = New Point(230, 414), .Size = New Size(100, 20), .TabIndex = 141, .Text = "AIn 33"}
        Me.AInTxBx32 = New Label() With {.Name = "AInTxBx32", .Location = New Point(230, 384), .Size = New Size(100, 20), .TabIndex = 142, .Text = "AIn 32"}
        Me.AInBtn24 = New Button() With {.Name = "AInBtn24", .Location = New Point(124, 324), .Size = New Size(100, 26), .TabIndex = 143, .Text = "AIn 24", .UseVisualStyleBackColor = True}
        Me.AInTxBx24 = New Label() With {.Name = "AInTxBx24", .Location = New Point(230, 324), .Size = New Size(100, 20), .TabIndex = 144, .Text = "AIn 24"}
        Me.AinCkBx24 = New CheckBox() With {.Name = "AinCkBx24", .Location = New Point(336, 324), .Size = New Size(110, 22), .TabIndex = 145, .Text = "Ain 24"}
        Me.AinCkBx23 = New CheckBox() With {.Name = "AinCkBx23", .Location = New Point(336, 294), .Size = New Size(110, 22), .TabIndex = 146, .Text = "Ain 23"}
        Me.AInBtn23 = New Button() With {.Name = "AInBtn23", .Location = New Point(124, 294), .Size = New Size(100, 26), .TabIndex = 147, .Text = "AIn 23", .UseVisualStyleBackColor = True}
        Me.AinCkBx22 = New CheckBox() With {.Name = "AinCkBx22", .Location = New Point(336, 264), .Size = New Size(110, 22), .TabIndex = 148, .Text = "Ain 22"}
        Me.AInBtn21 = New Button() With {.Name = "AInBtn21", .Location = New Point(124, 234), .Size = New Size(100, 26), .TabIndex = 149, .Text = "AIn 21", .UseVisualStyleBackColor = True}
        Me.AInBtn22 = New Button() With {.Name = "AInBtn22", .Location = New Point(124, 264), .Size = New Size(100, 26), .TabIndex = 150, .Text = "AIn 22", .UseVisualStyleBackColor = True}
        Me.AInTxBx21 = New Label() With {.Name = "AInTxBx21", .Location = New Point(230, 234), .Size = New Size(100, 20), .TabIndex = 151, .Text = "AIn 21"}
        Me.AinCkBx21 = New CheckBox() With {.Name = "AinCkBx21", .Location = New Point(336, 234), .Size = New Size(110, 22), .TabIndex = 152, .Text = "Ain 21"}
        Me.InputLbl1 = New Label() With {.Name = "InputLbl1", .Location = New Point(8, 54), .Size = New Size(100, 20), .TabIndex = 153, .Text = "Input 1"}
        Me.PenChkBx1 = New CheckBox() With {.Name = "PenChkBx1", .Location = New Point(114, 54), .Size = New Size(110, 22), .TabIndex = 154, .Text = "Pen 1"}
        Me.AxisComboBox1 = New ComboBox() With {.Name = "AxisComboBox1", .Location = New Point(230, 54), .Size = New Size(110, 24), .TabIndex = 155}
        Me.ColorDialog1 = New ColorDialog()
        Me.PenColorBtn1 = New Button() With {.Name = "PenColorBtn1", .Location = New Point(346, 54), .Size = New Size(100, 26), .TabIndex = 156, .Text = "Pen Color 1", .UseVisualStyleBackColor = True}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(220, 40), .Size = New Size(100, 26), .TabIndex = 157, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 158, .Text = ""}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 159, .Text = ""}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 160, .Text = ""}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 161, .Text = ""}
        Me.PenColorBtn2 = New Button() With {.Name = "PenColorBtn2", .Location = New Point(346, 84), .Size = New Size(100, 26), .TabIndex = 162, .Text = "Pen Color 2", .UseVisualStyleBackColor = True}
        Me.AxisComboBox2 = New ComboBox() With {.Name = "AxisComboBox2", .Location = New Point(230, 84), .Size = New Size(110, 24), .TabIndex = 163}
        Me.PenChkBx2 = New CheckBox() With {.Name = "PenChkBx2", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 164, .Text = "Pen 2"}
        Me.InputLbl2 = New Label() With {.Name = "InputLbl2", .Location = New Point(8, 84), .Size = New Size(100, 20), .TabIndex = 165, .Text = "Input 2"}
        Me.PenColorBtn3 = New Button() With {.Name = "PenColorBtn3", .Location = New Point(346, 114), .Size = New Size(100, 26), .TabIndex = 166, .Text = "Pen Color 3", .UseVisualStyleBackColor = True}
        Me.AxisComboBox3 = New ComboBox() With {.Name = "AxisComboBox3", .Location = New Point(230, 114), .Size = New Size(110, 24), .TabIndex = 167}
        Me.PenChkBx3 = New CheckBox() With {.Name = "PenChkBx3", .Location = New Point(114, 114), .Size = New Size(110, 22), .TabIndex = 168, .Text = "Pen 3"}
        Me.InputLbl3 = New Label() With {.Name = "InputLbl3", .Location = New Point(8, 114), .Size = New Size(100, 20), .TabIndex = 169, .Text = "Input 3"}
        Me.PenColorBtn4 = New Button() With {.Name = "PenColorBtn4", .Location = New Point(346, 144), .Size = New Size(100, 26), .TabIndex = 170, .Text = "Pen Color 4", .UseVisualStyleBackColor = True}
        Me.AxisComboBox4 = New ComboBox() With {.Name = "AxisComboBox4", .Location = New Point(230, 144), .Size = New Size(110, 24), .TabIndex = 171}
        Me.PenChkBx4 = New CheckBox() With {.Name = "PenChkBx4", .Location = New Point(114, 144), .Size = New Size(110, 22), .TabIndex = 172, .Text = "Pen 4"}
        Me.InputLbl4 = New Label() With {.Name = "InputLbl4", .Location = New Point(8, 144), .Size = New Size(100, 20), .TabIndex = 173, .Text = "Input 4"}
        Me.PenColorBtn5 = New Button() With {.Name = "PenColorBtn5", .Location = New Point(346, 174), .Size = New Size(100, 26), .TabIndex = 174, .Text = "Pen Color 5", .UseVisualStyleBackColor = True}
        Me.AxisComboBox5 = New ComboBox() With {.Name = "AxisComboBox5", .Location = New Point(230, 174), .Size = New Size(110, 24), .TabIndex = 175}
        Me.PenChkBx5 = New CheckBox() With {.Name = "PenChkBx5", .Location = New Point(114, 174), .Size = New Size(110, 22), .TabIndex = 176, .Text = "Pen 5"}
        Me.InputLbl5 = New Label() With {.Name = "InputLbl5", .Location = New Point(8, 174), .Size = New Size(100, 20), .TabIndex = 177, .Text = "Input 5"}
        Me.PenColorBtn6 = New Button() With {.Name = "PenColorBtn6", .Location = New Point(346, 204), .Size = New Size(100, 26), .TabIndex = 178, .Text = "Pen Color 6", .UseVisualStyleBackColor = True}
        Me.AxisComboBox6 = New ComboBox() With {.Name = "AxisComboBox6", .Location = New Point(230, 204), .Size = New Size(110, 24), .TabIndex = 179}
        Me.PenChkBx6 = New CheckBox() With {.Name = "PenChkBx6", .Location = New Point(114, 204), .Size = New Size(110, 22), .TabIndex = 180, .Text = "Pen 6"}
        Me.InputLbl6 = New Label() With {.Name = "InputLbl6", .Location = New Point(8, 204), .Size = New Size(100, 20), .TabIndex = 181, .Text = "Input 6"}
        Me.PenColorBtn9 = New Button() With {.Name = "PenColorBtn9", .Location = New Point(8, 54), .Size = New Size(100, 26), .TabIndex = 182, .Text = "Pen Color 9", .UseVisualStyleBackColor = True}
        Me.PenChkBx9 = New CheckBox() With {.Name = "PenChkBx9", .Location = New Point(114, 54), .Size = New Size(110, 22), .TabIndex = 183, .Text = "Pen 9"}
        Me.PID1Heat = New Label() With {.Name = "PID1Heat", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 184, .Text = "PID1 Heat"}
        Me.PenColorBtn10 = New Button() With {.Name = "PenColorBtn10", .Location = New Point(8, 84), .Size = New Size(100, 26), .TabIndex = 185, .Text = "Pen Color 10", .UseVisualStyleBackColor = True}
        Me.PenChkBx10 = New CheckBox() With {.Name = "PenChkBx10", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 186, .Text = "Pen 10"}
        Me.PID1Cool = New Label() With {.Name = "PID1Cool", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 187, .Text = "PID1 Cool"}
        Me.PenColorBtn11 = New Button() With {.Name = "PenColorBtn11", .Location = New Point(8, 54), .Size = New Size(100, 26), .TabIndex = 188, .Text = "Pen Color 11", .UseVisualStyleBackColor = True}
        Me.PenChkBx11 = New CheckBox() With {.Name = "PenChkBx11", .Location = New Point(114, 54), .Size = New Size(110, 22), .TabIndex = 189, .Text = "Pen 11"}
        Me.PID2Heat = New Label() With {.Name = "PID2Heat", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 190, .Text = "PID2 Heat"}
        Me.PenColorBtn12 = New Button() With {.Name = "PenColorBtn12", .Location = New Point(8, 84), .Size = New Size(100, 26), .TabIndex = 191, .Text = "Pen Color 12", .UseVisualStyleBackColor = True}
        Me.PenChkBx12 = New CheckBox() With {.Name = "PenChkBx12", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 192, .Text = "Pen 12"}
        Me.PID2Cool = New Label() With {.Name = "PID2Cool", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 193, .Text = "PID2 Cool"}
        Me.PenColorBtn13 = New Button() With {.Name = "PenColorBtn13", .Location = New Point(8, 54), .Size = New Size(100, 26), .TabIndex = 194, .Text = "Pen Color 13", .UseVisualStyleBackColor = True}
        Me.PenChkBx13 = New CheckBox() With {.Name = "PenChkBx13", .Location = New Point(114, 54), .Size = New Size(110, 22), .TabIndex = 195, .Text = "Pen 13"}
        Me.PID3Heat = New Label() With {.Name = "PID3Heat", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 196, .Text = "PID3 Heat"}
        Me.PenColorBtn14 = New Button() With {.Name = "PenColorBtn14", .Location = New Point(8, 84), .Size = New Size(100, 26), .TabIndex = 197, .Text = "Pen Color 14", .UseVisualStyleBackColor = True}
        Me.PenChkBx14 = New CheckBox() With {.Name = "PenChkBx14", .Location = New Point(114, 84), .Size = New Size(110, 22), .TabIndex = 198, .Text = "Pen 14"}
        Me.PID3Cool = New Label() With {.Name = "PID3Cool", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 199, .Text = "PID3 Cool"}
        Me.PenColorBtn15 = New Button() With {.Name = "PenColorBtn15", .Location = New Point(8, 54), .Size = New Size(100, 26), .TabIndex = 200, .Text = "Pen Color 15", .UseVisualStyleBackColor = True}
        Me.PenChkBx15 = New CheckBox() With {.Name = "PenChkBx15", .Location = New Point(114, 54), .Size = New Size(110, 22), .TabIndex = 201, .Text = "Pen 15"}
        Me.AInTxBx23 = New Label() With {.Name = "AInTxBx23", .Location = New Point(230, 294), .Size = New Size(100, 20), .TabIndex = 202, .Text = "AIn 23"}
        Me.AInTxBx22 = New Label() With {.Name = "AInTxBx22", .Location = New Point(230, 264), .Size = New Size(100, 20), .TabIndex = 203, .Text = "AIn 22"}
        Me.XAxisFontBtn = New Button() With {.Name = "XAxisFontBtn", .Location = New Point(240, 84), .Size = New Size(100, 26), .TabIndex = 204, .Text = "XAxis Font", .UseVisualStyleBackColor = True}
        Me.YAxisFont = New Button() With {.Name = "YAxisFont", .Location = New Point(346, 84), .Size = New Size(100, 26), .TabIndex = 205, .Text = "YAxis Font", .UseVisualStyleBackColor = True}
        Me.FontDialog1 = New FontDialog()
        Me.FontDialog2 = New FontDialog()
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(326, 40), .Size = New Size(100, 20), .TabIndex = 206, .Text = ""}
        Me.TrendModeBtn = New Button() With {.Name = "TrendModeBtn", .Location = New Point(432, 40), .Size = New Size(100, 26), .TabIndex = 207, .Text = "Trend Mode", .UseVisualStyleBackColor = True}
        Me.InfoLabel = New Label() With {.Name = "InfoLabel", .Location = New Point(538, 40), .Size = New Size(100, 20), .TabIndex = 208, .Text = "Info"}
        Me.SuspendLayout()
        Me.AxisCmboBx9.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisCmboBx10.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox1.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox2.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox3.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox4.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox5.Items.AddRange(New Object() {"Left", "Right"})
        Me.AxisComboBox6.Items.AddRange(New Object() {"Left", "Right"})
        Me.PIDGrpBx4.Controls.AddRange(New System.Windows.Forms.Control() {Me.PID4Heat, Me.PenColorBtn16, Me.PenChkBx16, Me.PID4Cool, Me.PenColorBtn15, Me.PenChkBx15})
        Me.ProfileSPGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CurSPColorBtn1, Me.CurrentSPCkBx1, Me.CurrentSP1, Me.Label9, Me.LowBandChkBx, Me.HighBandChkBx, Me.PenColorBtn20, Me.PenChkBx20, Me.SPLabel1, Me.PenColorBtn21, Me.PenChkBx21, Me.SPLabel2, Me.PenColorBtn22, Me.PenChkBx22, Me.SPLabel3, Me.PenColorBtn23, Me.PenChkBx23, Me.SPLabel4})
        Me.LimitGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.PenColorBtn18, Me.PenChkBx18, Me.Limit1Lbl, Me.PenColorBtn19, Me.PenChkBx19, Me.Limit2Lbl})
        Me.AxisGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.LeftAxisNameTxBx, Me.Label5, Me.Label6, Me.RightAxisNameTxBx, Me.YRHminBtn, Me.YminBtn, Me.YRHmaxBtn, Me.YmaxBtn, Me.RightScaleCkBx, Me.LeftScaleCkBx, Me.XAxisFontBtn, Me.YAxisFont})
        Me.ProfileSPGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10, Me.Label11, Me.LowBandChkBx2, Me.HighBandChkBx2, Me.CurSPColorBtn2, Me.CurrentSP2, Me.CurrentSPCkBx2, Me.CurSPBtn1, Me.CurSPCkBx1, Me.PIDCurSP1, Me.CurSPBtn2, Me.CurSPCkBx2, Me.PIDCurSP2, Me.CurSPBtn3, Me.CurSPCkBx3, Me.PIDCurSP3, Me.CurSPBtn4, Me.CurSPCkBx4, Me.PIDCurSP4})
        Me.AnalogGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.AxisCmboBx9, Me.Label7, Me.AxisCmboBx10, Me.Zone2Axis, Me.AInBtn14, Me.AInTxBx14, Me.AinCkBx14, Me.AinCkBx13, Me.AinBtn13, Me.AinCkBx12, Me.AInBtn11, Me.AinBtn12, Me.AInTxBx11, Me.AinCkBx11, Me.AInTxBx13, Me.AInTxBx12, Me.AInBtn64, Me.AInTxBx64, Me.AinCkBx64, Me.AinCkBx63, Me.AInBtn63, Me.AinCkBx62, Me.AInBtn61, Me.AInBtn62, Me.AInTxBx61, Me.AinCkBx61, Me.AInTxBx63, Me.AInTxBx62, Me.AInBtn54, Me.AInTxBx54, Me.AinCkBx54, Me.AinCkBx53, Me.AInBtn53, Me.AinCkBx52, Me.AInBtn51, Me.AInBtn52, Me.AInTxBx51, Me.AinCkBx51, Me.AInTxBx53, Me.AInTxBx52, Me.AInBtn44, Me.AInTxBx44, Me.AinCkBx44, Me.AinCkBx43, Me.AInBtn43, Me.AinCkBx42, Me.AInBtn41, Me.AInBtn42, Me.AInTxBx41, Me.AinCkBx41, Me.AInTxBx43, Me.AInTxBx42, Me.AInBtn34, Me.AInTxBx34, Me.AinCkBx34, Me.AinCkBx33, Me.AInBtn33, Me.AinCkBx32, Me.AInBtn31, Me.AInBtn32, Me.AInTxBx31, Me.AinCkBx31, Me.AInTxBx33, Me.AInTxBx32, Me.AInBtn24, Me.AInTxBx24, Me.AinCkBx24, Me.AinCkBx23, Me.AInBtn23, Me.AinCkBx22, Me.AInBtn21, Me.AInBtn22, Me.AInTxBx21, Me.AinCkBx21, Me.AInTxBx23, Me.AInTxBx22})
        Me.SensorGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.InputLbl1, Me.PenChkBx1, Me.AxisComboBox1, Me.PenColorBtn1, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.PenColorBtn2, Me.AxisComboBox2, Me.PenChkBx2, Me.InputLbl2, Me.PenColorBtn3, Me.AxisComboBox3, Me.PenChkBx3, Me.InputLbl3, Me.PenColorBtn4, Me.AxisComboBox4, Me.PenChkBx4, Me.InputLbl4, Me.PenColorBtn5, Me.AxisComboBox5, Me.PenChkBx5, Me.InputLbl5, Me.PenColorBtn6, Me.AxisComboBox6, Me.PenChkBx6, Me.InputLbl6})
        Me.PIDGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.PenColorBtn9, Me.PenChkBx9, Me.PID1Heat, Me.PenColorBtn10, Me.PenChkBx10, Me.PID1Cool})
        Me.PIDGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.PenColorBtn11, Me.PenChkBx11, Me.PID2Heat, Me.PenColorBtn12, Me.PenChkBx12, Me.PID2Cool})
        Me.PIDGrpBx3.Controls.AddRange(New System.Windows.Forms.Control() {Me.PenColorBtn13, Me.PenChkBx13, Me.PID3Heat, Me.PenColorBtn14, Me.PenChkBx14, Me.PID3Cool})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProfileSPGrpBx1, Me.ProfileSPGrpBx2, Me.AxisGrpBx, Me.PIDGrpBx4, Me.PIDGrpBx3, Me.PIDGrpBx2, Me.PIDGrpBx1, Me.SensorGrpBx, Me.LimitGrpBx, Me.TrendRunCkBx, Me.SampleBtn, Me.UnitsCmboBx, Me.UnitsLbl, Me.SamRateValue, Me.MaxTimeLbl, Me.CalcTimeLbl, Me.UnitLbl, Me.BackColorBtn, Me.BackColorLbl, Me.GridLineLbl, Me.GridLineBtn, Me.AnalogGrpBx, Me.ReturnBtn, Me.Label8, Me.TrendModeBtn, Me.InfoLabel})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New Size(1270, 860)
        Me.Name = "SetupGraph"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Graph Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
