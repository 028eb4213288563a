Partial Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label
    Friend WithEvents RightAxisNameTxBx As TextBox
    Friend WithEvents RAxisGrpBx As GroupBox
    Friend WithEvents RightScaleCkBx As CheckBox
    Friend WithEvents RMinBtn As Button
    Friend WithEvents RMaxBtn As Button
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents GridLineLbl As Label
    Friend WithEvents GridLineBtn As Button
    Friend WithEvents BackColorLbl As Label
    Friend WithEvents BackColorBtn As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents LeftAxisNameTxBx As TextBox
    Friend WithEvents LAxisGrpBx As GroupBox
    Friend WithEvents LeftScaleCkBx As CheckBox
    Friend WithEvents YminBtn As Button
    Friend WithEvents YmaxBtn As Button
    Friend WithEvents CalcTimeLbl As Label
    Friend WithEvents MaxTimeLbl As Label
    Friend WithEvents SampleBtn As Button
    Friend WithEvents UnitsCmboBx As ComboBox
    Friend WithEvents UnitsLbl As Label
    Friend WithEvents SamRateValue As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents AxisCmBx44 As ComboBox
    Friend WithEvents AxisCmBx54 As ComboBox
    Friend WithEvents AxisCmBx43 As ComboBox
    Friend WithEvents AxisCmBx34 As ComboBox
    Friend WithEvents AxisCmBx42 As ComboBox
    Friend WithEvents AxisCmBx53 As ComboBox
    Friend WithEvents AxisCmBx41 As ComboBox
    Friend WithEvents AxisCmBx24 As ComboBox
    Friend WithEvents AxisCmBx52 As ComboBox
    Friend WithEvents AxisCmBx33 As ComboBox
    Friend WithEvents AxisCmBx51 As ComboBox
    Friend WithEvents AxisCmBx23 As ComboBox
    Friend WithEvents AxisCmBx32 As ComboBox
    Friend WithEvents AxisCmBx22 As ComboBox
    Friend WithEvents AxisCmBx31 As ComboBox
    Friend WithEvents AxisCmBx21 As ComboBox
    Friend WithEvents AInBtn54 As Button
    Friend WithEvents AInBtn34 As Button
    Friend WithEvents AInTxBx54 As Label
    Friend WithEvents AInTxBx34 As Label
    Friend WithEvents AinCkBx54 As CheckBox
    Friend WithEvents AinCkBx34 As CheckBox
    Friend WithEvents AinCkBx53 As CheckBox
    Friend WithEvents AinCkBx33 As CheckBox
    Friend WithEvents AInBtn53 As Button
    Friend WithEvents AInBtn33 As Button
    Friend WithEvents AinCkBx52 As CheckBox
    Friend WithEvents AinCkBx32 As CheckBox
    Friend WithEvents AInBtn51 As Button
    Friend WithEvents AInBtn31 As Button
    Friend WithEvents AInBtn52 As Button
    Friend WithEvents AInBtn32 As Button
    Friend WithEvents AInTxBx51 As Label
    Friend WithEvents AinCkBx51 As CheckBox
    Friend WithEvents AInTxBx31 As Label
    Friend WithEvents AInTxBx53 As Label
    Friend WithEvents AinCkBx31 As CheckBox
    Friend WithEvents AInTxBx52 As Label
    Friend WithEvents AInTxBx33 As Label
    Friend WithEvents AInTxBx32 As Label
    Friend WithEvents AxisCmBx64 As ComboBox
    Friend WithEvents AxisCmBx63 As ComboBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AxisCmBx62 = New ComboBox() With {.Name = "AxisCmBx62", .Location = New Point(8, 654), .Size = New Size(110, 24), .TabIndex = 0}
        Me.AxisCmBx61 = New ComboBox() With {.Name = "AxisCmBx61", .Location = New Point(8, 624), .Size = New Size(110, 24), .TabIndex = 1}
        Me.AxisCmBx14 = New ComboBox() With {.Name = "AxisCmBx14", .Location = New Point(8, 114), .Size = New Size(110, 24), .TabIndex = 2}
        Me.AxisCmBx13 = New ComboBox() With {.Name = "AxisCmBx13", .Location = New Point(8, 84), .Size = New Size(110, 24), .TabIndex = 3}
        Me.AxisCmBx12 = New ComboBox() With {.Name = "AxisCmBx12", .Location = New Point(8, 54), .Size = New Size(110, 24), .TabIndex = 4}
        Me.AxisCmBx11 = New ComboBox() With {.Name = "AxisCmBx11", .Location = New Point(8, 24), .Size = New Size(110, 24), .TabIndex = 5}
        Me.AInBtn64 = New Button() With {.Name = "AInBtn64", .Location = New Point(124, 714), .Size = New Size(100, 26), .TabIndex = 6, .Text = "AIn 64", .UseVisualStyleBackColor = True}
        Me.AInTxBx64 = New Label() With {.Name = "AInTxBx64", .Location = New Point(230, 714), .Size = New Size(100, 20), .TabIndex = 7, .Text = "AIn 64"}
        Me.AinCkBx64 = New CheckBox() With {.Name = "AinCkBx64", .Location = New Point(336, 714), .Size = New Size(110, 22), .TabIndex = 8, .Text = "Ain 64"}
        Me.AinCkBx63 = New CheckBox() With {.Name = "AinCkBx63", .Location = New Point(336, 684), .Size = New Size(110, 22), .TabIndex = 9, .Text = "Ain 63"}
        Me.AInBtn63 = New Button() With {.Name = "AInBtn63", .Location = New Point(124, 684), .Size = New Size(100, 26), .TabIndex = 10, .Text = "AIn 63", .UseVisualStyleBackColor = True}
        Me.AinCkBx62 = New CheckBox() With {.Name = "AinCkBx62", .Location = New Point(336, 654), .Size = New Size(110, 22), .TabIndex = 11, .Text = "Ain 62"}
        Me.AInBtn61 = New Button() With {.Name = "AInBtn61", .Location = New Point(124, 624), .Size = New Size(100, 26), .TabIndex = 12, .Text = "AIn 61", .UseVisualStyleBackColor = True}
        Me.AInBtn62 = New Button() With {.Name = "AInBtn62", .Location = New Point(124, 654), .Size = New Size(100, 26), .TabIndex = 13, .Text = "AIn 62", .UseVisualStyleBackColor = True}
        Me.AInTxBx61 = New Label() With {.Name = "AInTxBx61", .Location = New Point(230, 624), .Size = New Size(100, 20), .TabIndex = 14, .Text = "AIn 61"}
        Me.AinCkBx61 = New CheckBox() With {.Name = "AinCkBx61", .Location = New Point(336, 624), .Size = New Size(110, 22), .TabIndex = 15, .Text = "Ain 61"}
        Me.AInTxBx63 = New Label() With {.Name = "AInTxBx63", .Location = New Point(230, 684), .Size = New Size(100, 20), .TabIndex = 16, .Text = "AIn 63"}
        Me.AInTxBx62 = New Label() With {.Name = "AInTxBx62", .Location = New Point(230, 654), .Size = New Size(100, 20), .TabIndex = 17, .Text = "AIn 62"}
        Me.AInBtn44 = New Button() With {.Name = "AInBtn44", .Location = New Point(124, 474), .Size = New Size(100, 26), .TabIndex = 18, .Text = "AIn 44", .UseVisualStyleBackColor = True}
        Me.AInTxBx44 = New Label() With {.Name = "AInTxBx44", .Location = New Point(230, 474), .Size = New Size(100, 20), .TabIndex = 19, .Text = "AIn 44"}
        Me.AinCkBx44 = New CheckBox() With {.Name = "AinCkBx44", .Location = New Point(336, 474), .Size = New Size(110, 22), .TabIndex = 20, .Text = "Ain 44"}
        Me.AinCkBx43 = New CheckBox() With {.Name = "AinCkBx43", .Location = New Point(336, 444), .Size = New Size(110, 22), .TabIndex = 21, .Text = "Ain 43"}
        Me.AInBtn43 = New Button() With {.Name = "AInBtn43", .Location = New Point(124, 444), .Size = New Size(100, 26), .TabIndex = 22, .Text = "AIn 43", .UseVisualStyleBackColor = True}
        Me.AinCkBx42 = New CheckBox() With {.Name = "AinCkBx42", .Location = New Point(336, 414), .Size = New Size(110, 22), .TabIndex = 23, .Text = "Ain 42"}
        Me.AInBtn41 = New Button() With {.Name = "AInBtn41", .Location = New Point(124, 384), .Size = New Size(100, 26), .TabIndex = 24, .Text = "AIn 41", .UseVisualStyleBackColor = True}
        Me.AInBtn42 = New Button() With {.Name = "AInBtn42", .Location = New Point(124, 414), .Size = New Size(100, 26), .TabIndex = 25, .Text = "AIn 42", .UseVisualStyleBackColor = True}
        Me.AInTxBx41 = New Label() With {.Name = "AInTxBx41", .Location = New Point(230, 384), .Size = New Size(100, 20), .TabIndex = 26, .Text = "AIn 41"}
        Me.AinCkBx41 = New CheckBox() With {.Name = "AinCkBx41", .Location = New Point(336, 384), .Size = New Size(110, 22), .TabIndex = 27, .Text = "Ain 41"}
        Me.AInTxBx43 = New Label() With {.Name = "AInTxBx43", .Location = New Point(230, 444), .Size = New Size(100, 20), .TabIndex = 28, .Text = "AIn 43"}
        Me.AInTxBx42 = New Label() With {.Name = "AInTxBx42", .Location = New Point(230, 414), .Size = New Size(100, 20), .TabIndex = 29, .Text = "AIn 42"}
        Me.AInBtn24 = New Button() With {.Name = "AInBtn24", .Location = New Point(124, 234), .Size = New Size(100, 26), .TabIndex = 30, .Text = "AIn 24", .UseVisualStyleBackColor = True}
        Me.AInTxBx24 = New Label() With {.Name = "AInTxBx24", .Location = New Point(230, 234), .Size = New Size(100, 20), .TabIndex = 31, .Text = "AIn 24"}
        Me.AinCkBx24 = New CheckBox() With {.Name = "AinCkBx24", .Location = New Point(336, 234), .Size = New Size(110, 22), .TabIndex = 32, .Text = "Ain 24"}
        Me.AinCkBx23 = New CheckBox() With {.Name = "AinCkBx23", .Location = New Point(336, 204), .Size = New Size(110, 22), .TabIndex = 33, .Text = "Ain 23"}
        Me.AInBtn23 = New Button() With {.Name = "AInBtn23", .Location = New Point(124, 204), .Size = New Size(100, 26), .TabIndex = 34, .Text = "AIn 23", .UseVisualStyleBackColor = True}
        Me.AinCkBx22 = New CheckBox() With {.Name = "AinCkBx22", .Location = New Point(336, 174), .Size = New Size(110, 22), .TabIndex = 35, .Text = "Ain 22"}
        Me.AInBtn21 = New Button() With {.Name = "AInBtn21", .Location = New Point(124, 144), .Size = New Size(100, 26), .TabIndex = 36, .Text = "AIn 21", .UseVisualStyleBackColor = True}
        Me.AInBtn22 = New Button() With {.Name = "AInBtn22", .Location = New Point(124, 174), .Size = New Size(100, 26), .TabIndex = 37, .Text = "AIn 22", .UseVisualStyleBackColor = True}
        Me.AInTxBx21 = New Label() With {.Name = "AInTxBx21", .Location = New Point(230, 144), .Size = New Size(100, 20), .TabIndex = 38, .Text = "AIn 21"}
        Me.AinCkBx21 = New CheckBox() With {.Name = "AinCkBx21", .Location = New Point(336, 144), .Size = New Size(110, 22), .TabIndex = 39, .Text = "Ain 21"}
        Me.AInTxBx23 = New Label() With {.Name = "AInTxBx23", .Location = New Point(230, 204), .Size = New Size(100, 20), .TabIndex = 40, .Text = "AIn 23"}
        Me.AInTxBx22 = New Label() With {.Name = "AInTxBx22", .Location = New Point(230, 174), .Size = New Size(100, 20), .TabIndex = 41, .Text = "AIn 22"}
        Me.AInBtn14 = New Button() With {.Name = "AInBtn14", .Location = New Point(124, 114), .Size = New Size(100, 26), .TabIndex = 42, .Text = "AIn 14", .UseVisualStyleBackColor = True}
        Me.AInTxBx14 = New Label() With {.Name = "AInTxBx14", .Location = New Point(230, 114), .Size = New Size(100, 20), .TabIndex = 43, .Text = "AIn 14"}
        Me.AinCkBx14 = New CheckBox() With {.Name = "AinCkBx14", .Location = New Point(336, 114), .Size = New Size(110, 22), .TabIndex = 44, .Text = "Ain 14"}
        Me.AinCkBx13 = New CheckBox() With {.Name = "AinCkBx13", .Location = New Point(336, 84), .Size = New Size(110, 22), .TabIndex = 45, .Text = "Ain 13"}
        Me.AinBtn13 = New Button() With {.Name = "AinBtn13", .Location = New Point(124, 84), .Size = New Size(100, 26), .TabIndex = 46, .Text = "Ain 13", .UseVisualStyleBackColor = True}
        Me.AinCkBx12 = New CheckBox() With {.Name = "AinCkBx12", .Location = New Point(336, 54), .Size = New Size(110, 22), .TabIndex = 47, .Text = "Ain 12"}
        Me.AInBtn11 = New Button() With {.Name = "AInBtn11", .Location = New Point(124, 24), .Size = New Size(100, 26), .TabIndex = 48, .Text = "AIn 11", .UseVisualStyleBackColor = True}
        Me.AinBtn12 = New Button() With {.Name = "AinBtn12", .Location = New Point(124, 54), .Size = New Size(100, 26), .TabIndex = 49, .Text = "Ain 12", .UseVisualStyleBackColor = True}
        Me.AInTxBx11 = New Label() With {.Name = "AInTxBx11", .Location = New Point(230, 24), .Size = New Size(100, 20), .TabIndex = 50, .Text = "AIn 11"}
        Me.AinCkBx11 = New CheckBox() With {.Name = "AinCkBx11", .Location = New Point(336, 24), .Size = New Size(110, 22), .TabIndex = 51, .Text = "Ain 11"}
        Me.AInTxBx13 = New Label() With {.Name = "AInTxBx13", .Location = New Point(230, 84), .Size = New Size(100, 20), .TabIndex = 52, .Text = "AIn 13"}
        Me.AInTxBx12 = New Label() With {.Name = "AInTxBx12", .Location = New Point(230, 54), .Size = New Size(100, 20), .TabIndex = 53, .Text = "AIn 12"}
        Me.YAxisFont = New Button() With {.Name = "YAxisFont", .Location = New Point(8, 8), .Size = New Size(100, 26), .TabIndex = 54, .Text = "YAxis Font", .UseVisualStyleBackColor = True}
        Me.XAxisFontBtn = New Button() With {.Name = "XAxisFontBtn", .Location = New Point(114, 8), .Size = New Size(100, 26), .TabIndex = 55, .Text = "XAxis Font", .UseVisualStyleBackColor = True}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 56, .Text = ""}
        Me.RightAxisNameTxBx = New TextBox() With {.Name = "RightAxisNameTxBx", .Location = New Point(114, 24), .Size = New Size(100, 22), .TabIndex = 57}
        Me.RAxisGrpBx = New GroupBox() With {.Name = "RAxisGrpBx", .Location = New Point(8, 70), .Size = New Size(450, 98), .TabIndex = 58, .Text = "RAxis"}
        Me.RightScaleCkBx = New CheckBox() With {.Name = "RightScaleCkBx", .Location = New Point(220, 24), .Size = New Size(110, 22), .TabIndex = 59, .Text = "Right Scale"}
        Me.RMinBtn = New Button() With {.Name = "RMinBtn", .Location = New Point(336, 24), .Size = New Size(100, 26), .TabIndex = 60, .Text = "RMin", .UseVisualStyleBackColor = True}
        Me.RMaxBtn = New Button() With {.Name = "RMaxBtn", .Location = New Point(8, 56), .Size = New Size(100, 26), .TabIndex = 61, .Text = "RMax", .UseVisualStyleBackColor = True}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(220, 8), .Size = New Size(100, 26), .TabIndex = 62, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.GridLineLbl = New Label() With {.Name = "GridLineLbl", .Location = New Point(326, 8), .Size = New Size(100, 20), .TabIndex = 63, .Text = "Grid Line"}
        Me.GridLineBtn = New Button() With {.Name = "GridLineBtn", .Location = New Point(432, 8), .Size = New Size(100, 26), .TabIndex = 64, .Text = "Grid Line", .UseVisualStyleBackColor = True}
        Me.BackColorLbl = New Label() With {.Name = "BackColorLbl", .Location = New Point(538, 8), .Size = New Size(100, 20), .TabIndex = 65, .Text = "Back Color"}
        Me.BackColorBtn = New Button() With {.Name = "BackColorBtn", .Location = New Point(644, 8), .Size = New Size(100, 26), .TabIndex = 66, .Text = "Back Color", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 67, .Text = ""}
        Me.LeftAxisNameTxBx = New TextBox() With {.Name = "LeftAxisNameTxBx", .Location = New Point(114, 24), .Size = New Size(100, 22), .TabIndex = 68}
        Me.LAxisGrpBx = New GroupBox() With {.Name = "LAxisGrpBx", .Location = New Point(466, 70), .Size = New Size(450, 98), .TabIndex = 69, .Text = "LAxis"}
        Me.LeftScaleCkBx = New CheckBox() With {.Name = "LeftScaleCkBx", .Location = New Point(220, 24), .Size = New Size(110, 22), .TabIndex = 70, .Text = "Left Scale"}
        Me.YminBtn = New Button() With {.Name = "YminBtn", .Location = New Point(336, 24), .Size = New Size(100, 26), .TabIndex = 71, .Text = "Ymin", .UseVisualStyleBackColor = True}
        Me.YmaxBtn = New Button() With {.Name = "YmaxBtn", .Location = New Point(8, 56), .Size = New Size(100, 26), .TabIndex = 72, .Text = "Ymax", .UseVisualStyleBackColor = True}
        Me.CalcTimeLbl = New Label() With {.Name = "CalcTimeLbl", .Location = New Point(750, 8), .Size = New Size(100, 20), .TabIndex = 73, .Text = "Calc Time"}
        Me.MaxTimeLbl = New Label() With {.Name = "MaxTimeLbl", .Location = New Point(856, 8), .Size = New Size(100, 20), .TabIndex = 74, .Text = "Max Time"}
        Me.SampleBtn = New Button() With {.Name = "SampleBtn", .Location = New Point(962, 8), .Size = New Size(100, 26), .TabIndex = 75, .Text = "Sample", .UseVisualStyleBackColor = True}
        Me.UnitsCmboBx = New ComboBox() With {.Name = "UnitsCmboBx", .Location = New Point(1068, 8), .Size = New Size(110, 24), .TabIndex = 76}
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsLbl = New Label() With {.Name = "UnitsLbl", .Location = New Point(8, 40), .Size = New Size(100, 20), .TabIndex = 77, .Text = "Units"}
        Me.SamRateValue = New Label() With {.Name = "SamRateValue", .Location = New Point(114, 40), .Size = New Size(100, 20), .TabIndex = 78, .Text = "Sam Rate Value"}
        Me.GroupBox1 = New GroupBox() With {.Name = "GroupBox1", .Location = New Point(8, 176), .Size = New Size(470, 760), .TabIndex = 79, .Text = "Analog Inputs"}
        Me.AxisCmBx44 = New ComboBox() With {.Name = "AxisCmBx44", .Location = New Point(8, 474), .Size = New Size(110, 24), .TabIndex = 80}
        Me.AxisCmBx54 = New ComboBox() With {.Name = "AxisCmBx54", .Location = New Point(8, 594), .Size = New Size(110, 24), .TabIndex = 81}
        Me.AxisCmBx43 = New ComboBox() With {.Name = "AxisCmBx43", .Location = New Point(8, 444), .Size = New Size(110, 24), .TabIndex = 82}
        Me.AxisCmBx34 = New ComboBox() With {.Name = "AxisCmBx34", .Location = New Point(8, 354), .Size = New Size(110, 24), .TabIndex = 83}
        Me.AxisCmBx42 = New ComboBox() With {.Name = "AxisCmBx42", .Location = New Point(8, 414), .Size = New Size(110, 24), .TabIndex = 84}
        Me.AxisCmBx53 = New ComboBox() With {.Name = "AxisCmBx53", .Location = New Point(8, 564), .Size = New Size(110, 24), .TabIndex = 85}
        Me.AxisCmBx41 = New ComboBox() With {.Name = "AxisCmBx41", .Location = New Point(8, 384), .Size = New Size(110, 24), .TabIndex = 86}
        Me.AxisCmBx24 = New ComboBox() With {.Name = "AxisCmBx24", .Location = New Point(8, 234), .Size = New Size(110, 24), .TabIndex = 87}
        Me.AxisCmBx52 = New ComboBox() With {.Name = "AxisCmBx52", .Location = New Point(8, 534), .Size = New Size(110, 24), .TabIndex = 88}
        Me.AxisCmBx33 = New ComboBox() With {.Name = "AxisCmBx33", .Location = New Point(8, 324), .Size = New Size(110, 24), .TabIndex = 89}
        Me.AxisCmBx51 = New ComboBox() With {.Name = "AxisCmBx51", .Location = New Point(8, 504), .Size = New Size(110, 24), .TabIndex = 90}
        Me.AxisCmBx23 = New ComboBox() With {.Name = "AxisCmBx23", .Location = New Point(8, 204), .Size = New Size(110, 24), .TabIndex = 91}
        Me.AxisCmBx32 = New ComboBox() With {.Name = "AxisCmBx32", .Location = New Point(8, 294), .Size = New Size(110, 24), .TabIndex = 92}
        Me.AxisCmBx22 = New ComboBox() With {.Name = "AxisCmBx22", .Location = New Point(8, 174), .Size = New Size(110, 24), .TabIndex = 93}
        Me.AxisCmBx31 = New ComboBox() With {.Name = "AxisCmBx31", .Location = New Point(8, 264), .Size = New Size(110, 24), .TabIndex = 94}
        Me.AxisCmBx21 = New ComboBox() With {.Name = "AxisCmBx21", .Location = New Point(8, 144), .Size = New Size(110, 24), .TabIndex = 95}
        Me.AInBtn54 = New Button() With {.Name = "AInBtn54", .Location = New Point(124, 594), .Size = New Size(100, 26), .TabIndex = 96, .Text = "AIn 54", .UseVisualStyleBackColor = True}
        Me.AInBtn34 = New Button() With {.Name = "AInBtn34", .Location = New Point(124, 354), .Size = New Size(100, 26), .TabIndex = 97, .Text = "AIn 34", .UseVisualStyleBackColor = True}
        Me.AInTxBx54 = New Label() With {.Name = "AInTxBx54", .Location = New Point(230, 594), .Size = New Size(100, 20), .TabIndex = 98, .Text = "AIn 54"}
        Me.AInTxBx34 = New Label() With {.Name = "AInTxBx34", .Location = New Point(230, 354), .Size = New Size(100, 20), .TabIndex = 99, .Text = "AIn 34"}
        Me.AinCkBx54 = New CheckBox() With {.Name = "AinCkBx54", .Location = New Point(336, 594), .Size = New Size(110, 22), .TabIndex = 100, .Text = "Ain 54"}
        Me.AinCkBx34 = New CheckBox() With {.Name = "AinCkBx34", .Location = New Point(336, 354), .Size = New Size(110, 22), .TabIndex = 101, .Text = "Ain 34"}
        Me.AinCkBx53 = New CheckBox() With {.Name = "AinCkBx53", .Location = New Point(336, 564), .Size = New Size(110, 22), .TabIndex = 102, .Text = "Ain 53"}
        Me.AinCkBx33 = New CheckBox() With {.Name = "AinCkBx33", .Location = New Point(336, 324), .Size = New Size(110, 22), .TabIndex = 103, .Text = "Ain 33"}
        Me.AInBtn53 = New Button() With {.Name = "AInBtn53", .Location = New Point(124, 564), .Size = New Size(100, 26), .TabIndex = 104, .Text = "AIn 53", .UseVisualStyleBackColor = True}
        Me.AInBtn33 = New Button() With {.Name = "AInBtn33", .Location = New Point(124, 324), .Size = New Size(100, 26), .TabIndex = 105, .Text = "AIn 33", .UseVisualStyleBackColor = True}
        Me.AinCkBx52 = New CheckBox() With {.Name = "AinCkBx52", .Location = New Point(336, 534), .Size = New Size(110, 22), .TabIndex = 106, .Text = "Ain 52"}
        Me.AinCkBx32 = New CheckBox() With {.Name = "AinCkBx32", .Location = New Point(336, 294), .Size = New Size(110, 22), .TabIndex = 107, .Text = "Ain 32"}
        Me.AInBtn51 = New Button() With {.Name = "AInBtn51", .Location = New Point(124, 504), .Size = New Size(100, 26), .TabIndex = 108, .Text = "AIn 51", .UseVisualStyleBackColor = True}
        Me.AInBtn31 = New Button() With {.Name = "AInBtn31", .Location = New Point(124, 264), .Size = New Size(100, 26), .TabIndex = 109, .Text = "AIn 31", .UseVisualStyleBackColor = True}
        Me.AInBtn52 = New Button() With {.Name = "AInBtn52", .Location = New Point(124, 534), .Size = New Size(100, 26), .TabIndex = 110, .Text = "AIn 52", .UseVisualStyleBackColor = True}
        Me.AInBtn32 = New Button() With {.Name = "AInBtn32", .Location = New Point(124, 294), .Size = New Size(100, 26), .TabIndex = 111, .Text = "AIn 32", .UseVisualStyleBackColor = True}
        Me.AInTxBx51 = New Label() With {.Name = "AInTxBx51", .Location = New Point(230, 504), .Size = New Size(100, 20), .TabIndex = 112, .Text = "AIn 51"}
        Me.AinCkBx51 = New CheckBox() With {.Name = "AinCkBx51", .Location = New Point(336, 504), .Size = New Size(110, 22), .TabIndex = 113, .Text = "Ain 51"}
        Me.AInTxBx31 = New Label() With {.Name = "AInTxBx31", .Location = New Point(230, 264), .Size = New Size(100, 20), .TabIndex = 114, .Text = "AIn 31"}
        Me.AInTxBx53 = New Label() With {.Name = "AInTxBx53", .Location = New Point(230, 564), .Size = New Size(100, 20), .TabIndex = 115, .Text = "AIn 53"}
        Me.AinCkBx31 = New CheckBox() With {.Name = "AinCkBx31", .Location = New Point(336, 264), .Size = New Size(110, 22), .TabIndex = 116, .Text = "Ain 31"}
        Me.AInTxBx52 = New Label() With {.Name = "AInTxBx52", .Location = New Point(230, 534), .Size = New Size(100, 20), .TabIndex = 117, .Text = "AIn 52"}
        Me.AInTxBx33 = New Label() With {.Name = "AInTxBx33", .Location = New Point(230, 324), .Size = New Size(100, 20), .TabIndex = 118, .Text = "AIn 33"}
        Me.AInTxBx32 = New Label() With {.Name = "AInTxBx32", .Location = New Point(230, 294), .Size = New Size(100, 20), .TabIndex = 119, .Text = "AIn 32"}
        Me.AxisCmBx64 = New ComboBox() With {.Name = "AxisCmBx64", .Location = New Point(8, 714), .Size = New Size(110, 24), .TabIndex = 120}
        Me.AxisCmBx63 = New ComboBox() With {.Name = "AxisCmBx63", .Location = New Point(8, 684), .Size = New Size(110, 24), .TabIndex = 121}
        Me.FontDialog1 = New FontDialog()
        Me.SuspendLayout()
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.AxisCmBx62, Me.AxisCmBx61, Me.AxisCmBx14, Me.AxisCmBx13, Me.AxisCmBx12, Me.AxisCmBx11, Me.AInBtn64, Me.AInTxBx64, Me.AinCkBx64, Me.AinCkBx63, Me.AInBtn63, Me.AinCkBx62, Me.AInBtn61, Me.AInBtn62, Me.AInTxBx61, Me.AinCkBx61, Me.AInTxBx63, Me.AInTxBx62, Me.AInBtn44, Me.AInTxBx44, Me.AinCkBx44, Me.AinCkBx43, Me.AInBtn43, Me.AinCkBx42, Me.AInBtn41, Me.AInBtn42, Me.AInTxBx41, Me.AinCkBx41, Me.AInTxBx43, Me.AInTxBx42, Me.AInBtn24, Me.AInTxBx24, Me.AinCkBx24, Me.AinCkBx23, Me.AInBtn23, Me.AinCkBx22, Me.AInBtn21, Me.AInBtn22, Me.AInTxBx21, Me.AinCkBx21, Me.AInTxBx23, Me.AInTxBx22, Me.AInBtn14, Me.AInTxBx14, Me.AinCkBx14, Me.AinCkBx13, Me.AinBtn13, Me.AinCkBx12, Me.AInBtn11, Me.AinBtn12, Me.AInTxBx11, Me.AinCkBx11, Me.AInTxBx13, Me.AInTxBx12, Me.AxisCmBx44, Me.AxisCmBx54, Me.AxisCmBx43, Me.AxisCmBx34, Me.AxisCmBx42, Me.AxisCmBx53, Me.AxisCmBx41, Me.AxisCmBx24, Me.AxisCmBx52, Me.AxisCmBx33, Me.AxisCmBx51, Me.AxisCmBx23, Me.AxisCmBx32, Me.AxisCmBx22, Me.AxisCmBx31, Me.AxisCmBx21, Me.AInBtn54, Me.AInBtn34, Me.AInTxBx54, Me.AInTxBx34, Me.AinCkBx54, Me.AinCkBx34, Me.AinCkBx53, Me.AinCkBx33, Me.AInBtn53, Me.AInBtn33, Me.AinCkBx52, Me.AinCkBx32, Me.AInBtn51, Me.AInBtn31, Me.AInBtn52, Me.AInBtn32, Me.AInTxBx51, Me.AinCkBx51, Me.AInTxBx31, Me.AInTxBx53, Me.AinCkBx31, Me.AInTxBx52, Me.AInTxBx33, Me.AInTxBx32, Me.AxisCmBx64, Me.AxisCmBx63})
        Me.RAxisGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.RightAxisNameTxBx, Me.RightScaleCkBx, Me.RMinBtn, Me.RMaxBtn})
        Me.LAxisGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.LeftAxisNameTxBx, Me.LeftScaleCkBx, Me.YminBtn, Me.YmaxBtn})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.YAxisFont, Me.XAxisFontBtn, Me.RAxisGrpBx, Me.ReturnBtn, Me.GridLineLbl, Me.GridLineBtn, Me.BackColorLbl, Me.BackColorBtn, Me.LAxisGrpBx, Me.CalcTimeLbl, Me.MaxTimeLbl, Me.SampleBtn, Me.UnitsCmboBx, Me.UnitsLbl, Me.SamRateValue, Me.GroupBox1})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1192, 950)
        Me.Name = "SetupMonitorGraph"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Monitor Graph Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
