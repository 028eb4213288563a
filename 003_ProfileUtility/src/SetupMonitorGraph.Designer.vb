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
        Me.AxisCmBx62 = New ComboBox() With {.Name = "AxisCmBx62", .Location = New Point(924, 286), .Size = New Size(100, 24), .TabIndex = 0}
        Me.AxisCmBx62.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx61 = New ComboBox() With {.Name = "AxisCmBx61", .Location = New Point(924, 257), .Size = New Size(100, 24), .TabIndex = 1}
        Me.AxisCmBx61.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx14 = New ComboBox() With {.Name = "AxisCmBx14", .Location = New Point(344, 112), .Size = New Size(100, 24), .TabIndex = 2}
        Me.AxisCmBx14.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx13 = New ComboBox() With {.Name = "AxisCmBx13", .Location = New Point(344, 83), .Size = New Size(100, 24), .TabIndex = 3}
        Me.AxisCmBx13.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx12 = New ComboBox() With {.Name = "AxisCmBx12", .Location = New Point(344, 54), .Size = New Size(100, 24), .TabIndex = 4}
        Me.AxisCmBx12.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx11 = New ComboBox() With {.Name = "AxisCmBx11", .Location = New Point(344, 25), .Size = New Size(100, 24), .TabIndex = 5}
        Me.AxisCmBx11.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AInBtn64 = New Button() With {.Name = "AInBtn64", .Location = New Point(652, 343), .Size = New Size(60, 26), .TabIndex = 6, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx64 = New Label() With {.Name = "AInTxBx64", .Location = New Point(718, 347), .Size = New Size(200, 20), .TabIndex = 7, .Text = "Monitor 24"}
        Me.AinCkBx64 = New CheckBox() With {.Name = "AinCkBx64", .Location = New Point(588, 345), .Size = New Size(60, 22), .TabIndex = 8, .Text = "Off"}
        Me.AinCkBx63 = New CheckBox() With {.Name = "AinCkBx63", .Location = New Point(588, 316), .Size = New Size(60, 22), .TabIndex = 9, .Text = "Off"}
        Me.AInBtn63 = New Button() With {.Name = "AInBtn63", .Location = New Point(652, 314), .Size = New Size(60, 26), .TabIndex = 10, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinCkBx62 = New CheckBox() With {.Name = "AinCkBx62", .Location = New Point(588, 287), .Size = New Size(60, 22), .TabIndex = 11, .Text = "Off"}
        Me.AInBtn61 = New Button() With {.Name = "AInBtn61", .Location = New Point(652, 256), .Size = New Size(60, 26), .TabIndex = 12, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn62 = New Button() With {.Name = "AInBtn62", .Location = New Point(652, 285), .Size = New Size(60, 26), .TabIndex = 13, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx61 = New Label() With {.Name = "AInTxBx61", .Location = New Point(718, 260), .Size = New Size(200, 20), .TabIndex = 14, .Text = "Monitor 21"}
        Me.AinCkBx61 = New CheckBox() With {.Name = "AinCkBx61", .Location = New Point(588, 258), .Size = New Size(60, 22), .TabIndex = 15, .Text = "Off"}
        Me.AInTxBx63 = New Label() With {.Name = "AInTxBx63", .Location = New Point(718, 318), .Size = New Size(200, 20), .TabIndex = 16, .Text = "Monitor 23"}
        Me.AInTxBx62 = New Label() With {.Name = "AInTxBx62", .Location = New Point(718, 289), .Size = New Size(200, 20), .TabIndex = 17, .Text = "Monitor 22"}
        Me.AInBtn44 = New Button() With {.Name = "AInBtn44", .Location = New Point(652, 111), .Size = New Size(60, 26), .TabIndex = 18, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx44 = New Label() With {.Name = "AInTxBx44", .Location = New Point(718, 115), .Size = New Size(200, 20), .TabIndex = 19, .Text = "Monitor 16"}
        Me.AinCkBx44 = New CheckBox() With {.Name = "AinCkBx44", .Location = New Point(588, 113), .Size = New Size(60, 22), .TabIndex = 20, .Text = "Off"}
        Me.AinCkBx43 = New CheckBox() With {.Name = "AinCkBx43", .Location = New Point(588, 84), .Size = New Size(60, 22), .TabIndex = 21, .Text = "Off"}
        Me.AInBtn43 = New Button() With {.Name = "AInBtn43", .Location = New Point(652, 82), .Size = New Size(60, 26), .TabIndex = 22, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinCkBx42 = New CheckBox() With {.Name = "AinCkBx42", .Location = New Point(588, 55), .Size = New Size(60, 22), .TabIndex = 23, .Text = "Off"}
        Me.AInBtn41 = New Button() With {.Name = "AInBtn41", .Location = New Point(652, 24), .Size = New Size(60, 26), .TabIndex = 24, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn42 = New Button() With {.Name = "AInBtn42", .Location = New Point(652, 53), .Size = New Size(60, 26), .TabIndex = 25, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx41 = New Label() With {.Name = "AInTxBx41", .Location = New Point(718, 28), .Size = New Size(200, 20), .TabIndex = 26, .Text = "Monitor 13"}
        Me.AinCkBx41 = New CheckBox() With {.Name = "AinCkBx41", .Location = New Point(588, 26), .Size = New Size(60, 22), .TabIndex = 27, .Text = "Off"}
        Me.AInTxBx43 = New Label() With {.Name = "AInTxBx43", .Location = New Point(718, 86), .Size = New Size(200, 20), .TabIndex = 28, .Text = "Monitor 15"}
        Me.AInTxBx42 = New Label() With {.Name = "AInTxBx42", .Location = New Point(718, 57), .Size = New Size(200, 20), .TabIndex = 29, .Text = "Monitor 14"}
        Me.AInBtn24 = New Button() With {.Name = "AInBtn24", .Location = New Point(72, 227), .Size = New Size(60, 26), .TabIndex = 30, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx24 = New Label() With {.Name = "AInTxBx24", .Location = New Point(138, 231), .Size = New Size(200, 20), .TabIndex = 31, .Text = "Monitor 8"}
        Me.AinCkBx24 = New CheckBox() With {.Name = "AinCkBx24", .Location = New Point(8, 229), .Size = New Size(60, 22), .TabIndex = 32, .Text = "Off"}
        Me.AinCkBx23 = New CheckBox() With {.Name = "AinCkBx23", .Location = New Point(8, 200), .Size = New Size(60, 22), .TabIndex = 33, .Text = "Off"}
        Me.AInBtn23 = New Button() With {.Name = "AInBtn23", .Location = New Point(72, 198), .Size = New Size(60, 26), .TabIndex = 34, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinCkBx22 = New CheckBox() With {.Name = "AinCkBx22", .Location = New Point(8, 171), .Size = New Size(60, 22), .TabIndex = 35, .Text = "Off"}
        Me.AInBtn21 = New Button() With {.Name = "AInBtn21", .Location = New Point(72, 140), .Size = New Size(60, 26), .TabIndex = 36, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn22 = New Button() With {.Name = "AInBtn22", .Location = New Point(72, 169), .Size = New Size(60, 26), .TabIndex = 37, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx21 = New Label() With {.Name = "AInTxBx21", .Location = New Point(138, 144), .Size = New Size(200, 20), .TabIndex = 38, .Text = "Monitor 5"}
        Me.AinCkBx21 = New CheckBox() With {.Name = "AinCkBx21", .Location = New Point(8, 142), .Size = New Size(60, 22), .TabIndex = 39, .Text = "Off"}
        Me.AInTxBx23 = New Label() With {.Name = "AInTxBx23", .Location = New Point(138, 202), .Size = New Size(200, 20), .TabIndex = 40, .Text = "Monitor 7"}
        Me.AInTxBx22 = New Label() With {.Name = "AInTxBx22", .Location = New Point(138, 173), .Size = New Size(200, 20), .TabIndex = 41, .Text = "Monitor 6"}
        Me.AInBtn14 = New Button() With {.Name = "AInBtn14", .Location = New Point(72, 111), .Size = New Size(60, 26), .TabIndex = 42, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx14 = New Label() With {.Name = "AInTxBx14", .Location = New Point(138, 115), .Size = New Size(200, 20), .TabIndex = 43, .Text = "Monitor 4"}
        Me.AinCkBx14 = New CheckBox() With {.Name = "AinCkBx14", .Location = New Point(8, 113), .Size = New Size(60, 22), .TabIndex = 44, .Text = "Off"}
        Me.AinCkBx13 = New CheckBox() With {.Name = "AinCkBx13", .Location = New Point(8, 84), .Size = New Size(60, 22), .TabIndex = 45, .Text = "Off"}
        Me.AinBtn13 = New Button() With {.Name = "AinBtn13", .Location = New Point(72, 82), .Size = New Size(60, 26), .TabIndex = 46, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinCkBx12 = New CheckBox() With {.Name = "AinCkBx12", .Location = New Point(8, 55), .Size = New Size(60, 22), .TabIndex = 47, .Text = "Off"}
        Me.AInBtn11 = New Button() With {.Name = "AInBtn11", .Location = New Point(72, 24), .Size = New Size(60, 26), .TabIndex = 48, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinBtn12 = New Button() With {.Name = "AinBtn12", .Location = New Point(72, 53), .Size = New Size(60, 26), .TabIndex = 49, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx11 = New Label() With {.Name = "AInTxBx11", .Location = New Point(138, 28), .Size = New Size(200, 20), .TabIndex = 50, .Text = "Monitor 1"}
        Me.AinCkBx11 = New CheckBox() With {.Name = "AinCkBx11", .Location = New Point(8, 26), .Size = New Size(60, 22), .TabIndex = 51, .Text = "Off"}
        Me.AInTxBx13 = New Label() With {.Name = "AInTxBx13", .Location = New Point(138, 86), .Size = New Size(200, 20), .TabIndex = 52, .Text = "Monitor 3"}
        Me.AInTxBx12 = New Label() With {.Name = "AInTxBx12", .Location = New Point(138, 57), .Size = New Size(200, 20), .TabIndex = 53, .Text = "Monitor 2"}
        Me.YAxisFont = New Button() With {.Name = "YAxisFont", .Location = New Point(114, 8), .Size = New Size(100, 30), .TabIndex = 54, .Text = "Y Axis Font", .UseVisualStyleBackColor = True}
        Me.XAxisFontBtn = New Button() With {.Name = "XAxisFontBtn", .Location = New Point(220, 8), .Size = New Size(100, 30), .TabIndex = 55, .Text = "X Axis Font", .UseVisualStyleBackColor = True}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(8, 28), .Size = New Size(80, 20), .TabIndex = 56, .Text = "Axis Name:"}
        Me.RightAxisNameTxBx = New TextBox() With {.Name = "RightAxisNameTxBx", .Location = New Point(90, 25), .Size = New Size(200, 22), .TabIndex = 57}
        Me.RAxisGrpBx = New GroupBox() With {.Name = "RAxisGrpBx", .Location = New Point(466, 80), .Size = New Size(450, 98), .TabIndex = 58, .Text = "Right Axis"}
        Me.RightScaleCkBx = New CheckBox() With {.Name = "RightScaleCkBx", .Location = New Point(300, 25), .Size = New Size(140, 22), .TabIndex = 59, .Text = "Auto Scale"}
        Me.RMinBtn = New Button() With {.Name = "RMinBtn", .Location = New Point(8, 58), .Size = New Size(100, 28), .TabIndex = 60, .Text = "Minimum", .UseVisualStyleBackColor = True}
        Me.RMaxBtn = New Button() With {.Name = "RMaxBtn", .Location = New Point(114, 58), .Size = New Size(100, 28), .TabIndex = 61, .Text = "Maximum", .UseVisualStyleBackColor = True}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(8, 8), .Size = New Size(100, 30), .TabIndex = 62, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.GridLineLbl = New Label() With {.Name = "GridLineLbl", .Location = New Point(340, 14), .Size = New Size(70, 20), .TabIndex = 63, .Text = "Grid Lines:"}
        Me.GridLineBtn = New Button() With {.Name = "GridLineBtn", .Location = New Point(412, 8), .Size = New Size(60, 30), .TabIndex = 64, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.BackColorLbl = New Label() With {.Name = "BackColorLbl", .Location = New Point(490, 14), .Size = New Size(80, 20), .TabIndex = 65, .Text = "Background:"}
        Me.BackColorBtn = New Button() With {.Name = "BackColorBtn", .Location = New Point(572, 8), .Size = New Size(60, 30), .TabIndex = 66, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(8, 28), .Size = New Size(80, 20), .TabIndex = 67, .Text = "Axis Name:"}
        Me.LeftAxisNameTxBx = New TextBox() With {.Name = "LeftAxisNameTxBx", .Location = New Point(90, 25), .Size = New Size(200, 22), .TabIndex = 68}
        Me.LAxisGrpBx = New GroupBox() With {.Name = "LAxisGrpBx", .Location = New Point(8, 80), .Size = New Size(450, 98), .TabIndex = 69, .Text = "Left Axis"}
        Me.LeftScaleCkBx = New CheckBox() With {.Name = "LeftScaleCkBx", .Location = New Point(300, 25), .Size = New Size(140, 22), .TabIndex = 70, .Text = "Auto Scale"}
        Me.YminBtn = New Button() With {.Name = "YminBtn", .Location = New Point(8, 58), .Size = New Size(100, 28), .TabIndex = 71, .Text = "Minimum", .UseVisualStyleBackColor = True}
        Me.YmaxBtn = New Button() With {.Name = "YmaxBtn", .Location = New Point(114, 58), .Size = New Size(100, 28), .TabIndex = 72, .Text = "Maximum", .UseVisualStyleBackColor = True}
        Me.CalcTimeLbl = New Label() With {.Name = "CalcTimeLbl", .Location = New Point(400, 50), .Size = New Size(560, 20), .TabIndex = 73, .Text = "Maximum Trend Time:"}
        Me.MaxTimeLbl = New Label() With {.Name = "MaxTimeLbl", .Location = New Point(8, 50), .Size = New Size(90, 20), .TabIndex = 74, .Text = "Sample Rate:"}
        Me.SampleBtn = New Button() With {.Name = "SampleBtn", .Location = New Point(154, 44), .Size = New Size(80, 28), .TabIndex = 75, .Text = "Change", .UseVisualStyleBackColor = True}
        Me.UnitsCmboBx = New ComboBox() With {.Name = "UnitsCmboBx", .Location = New Point(296, 46), .Size = New Size(80, 24), .TabIndex = 76}
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsLbl = New Label() With {.Name = "UnitsLbl", .Location = New Point(250, 50), .Size = New Size(44, 20), .TabIndex = 77, .Text = "Units:"}
        Me.SamRateValue = New Label() With {.Name = "SamRateValue", .Location = New Point(100, 50), .Size = New Size(50, 20), .TabIndex = 78, .Text = "4.0"}
        Me.GroupBox1 = New GroupBox() With {.Name = "GroupBox1", .Location = New Point(8, 186), .Size = New Size(1170, 380), .TabIndex = 79, .Text = "Analog Inputs"}
        Me.AxisCmBx44 = New ComboBox() With {.Name = "AxisCmBx44", .Location = New Point(924, 112), .Size = New Size(100, 24), .TabIndex = 80}
        Me.AxisCmBx44.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx54 = New ComboBox() With {.Name = "AxisCmBx54", .Location = New Point(924, 228), .Size = New Size(100, 24), .TabIndex = 81}
        Me.AxisCmBx54.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx43 = New ComboBox() With {.Name = "AxisCmBx43", .Location = New Point(924, 83), .Size = New Size(100, 24), .TabIndex = 82}
        Me.AxisCmBx43.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx34 = New ComboBox() With {.Name = "AxisCmBx34", .Location = New Point(344, 344), .Size = New Size(100, 24), .TabIndex = 83}
        Me.AxisCmBx34.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx42 = New ComboBox() With {.Name = "AxisCmBx42", .Location = New Point(924, 54), .Size = New Size(100, 24), .TabIndex = 84}
        Me.AxisCmBx42.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx53 = New ComboBox() With {.Name = "AxisCmBx53", .Location = New Point(924, 199), .Size = New Size(100, 24), .TabIndex = 85}
        Me.AxisCmBx53.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx41 = New ComboBox() With {.Name = "AxisCmBx41", .Location = New Point(924, 25), .Size = New Size(100, 24), .TabIndex = 86}
        Me.AxisCmBx41.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx24 = New ComboBox() With {.Name = "AxisCmBx24", .Location = New Point(344, 228), .Size = New Size(100, 24), .TabIndex = 87}
        Me.AxisCmBx24.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx52 = New ComboBox() With {.Name = "AxisCmBx52", .Location = New Point(924, 170), .Size = New Size(100, 24), .TabIndex = 88}
        Me.AxisCmBx52.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx33 = New ComboBox() With {.Name = "AxisCmBx33", .Location = New Point(344, 315), .Size = New Size(100, 24), .TabIndex = 89}
        Me.AxisCmBx33.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx51 = New ComboBox() With {.Name = "AxisCmBx51", .Location = New Point(924, 141), .Size = New Size(100, 24), .TabIndex = 90}
        Me.AxisCmBx51.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx23 = New ComboBox() With {.Name = "AxisCmBx23", .Location = New Point(344, 199), .Size = New Size(100, 24), .TabIndex = 91}
        Me.AxisCmBx23.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx32 = New ComboBox() With {.Name = "AxisCmBx32", .Location = New Point(344, 286), .Size = New Size(100, 24), .TabIndex = 92}
        Me.AxisCmBx32.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx22 = New ComboBox() With {.Name = "AxisCmBx22", .Location = New Point(344, 170), .Size = New Size(100, 24), .TabIndex = 93}
        Me.AxisCmBx22.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx31 = New ComboBox() With {.Name = "AxisCmBx31", .Location = New Point(344, 257), .Size = New Size(100, 24), .TabIndex = 94}
        Me.AxisCmBx31.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx21 = New ComboBox() With {.Name = "AxisCmBx21", .Location = New Point(344, 141), .Size = New Size(100, 24), .TabIndex = 95}
        Me.AxisCmBx21.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AInBtn54 = New Button() With {.Name = "AInBtn54", .Location = New Point(652, 227), .Size = New Size(60, 26), .TabIndex = 96, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn34 = New Button() With {.Name = "AInBtn34", .Location = New Point(72, 343), .Size = New Size(60, 26), .TabIndex = 97, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx54 = New Label() With {.Name = "AInTxBx54", .Location = New Point(718, 231), .Size = New Size(200, 20), .TabIndex = 98, .Text = "Monitor 20"}
        Me.AInTxBx34 = New Label() With {.Name = "AInTxBx34", .Location = New Point(138, 347), .Size = New Size(200, 20), .TabIndex = 99, .Text = "Monitor 12"}
        Me.AinCkBx54 = New CheckBox() With {.Name = "AinCkBx54", .Location = New Point(588, 229), .Size = New Size(60, 22), .TabIndex = 100, .Text = "Off"}
        Me.AinCkBx34 = New CheckBox() With {.Name = "AinCkBx34", .Location = New Point(8, 345), .Size = New Size(60, 22), .TabIndex = 101, .Text = "Off"}
        Me.AinCkBx53 = New CheckBox() With {.Name = "AinCkBx53", .Location = New Point(588, 200), .Size = New Size(60, 22), .TabIndex = 102, .Text = "Off"}
        Me.AinCkBx33 = New CheckBox() With {.Name = "AinCkBx33", .Location = New Point(8, 316), .Size = New Size(60, 22), .TabIndex = 103, .Text = "Off"}
        Me.AInBtn53 = New Button() With {.Name = "AInBtn53", .Location = New Point(652, 198), .Size = New Size(60, 26), .TabIndex = 104, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn33 = New Button() With {.Name = "AInBtn33", .Location = New Point(72, 314), .Size = New Size(60, 26), .TabIndex = 105, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AinCkBx52 = New CheckBox() With {.Name = "AinCkBx52", .Location = New Point(588, 171), .Size = New Size(60, 22), .TabIndex = 106, .Text = "Off"}
        Me.AinCkBx32 = New CheckBox() With {.Name = "AinCkBx32", .Location = New Point(8, 287), .Size = New Size(60, 22), .TabIndex = 107, .Text = "Off"}
        Me.AInBtn51 = New Button() With {.Name = "AInBtn51", .Location = New Point(652, 140), .Size = New Size(60, 26), .TabIndex = 108, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn31 = New Button() With {.Name = "AInBtn31", .Location = New Point(72, 256), .Size = New Size(60, 26), .TabIndex = 109, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn52 = New Button() With {.Name = "AInBtn52", .Location = New Point(652, 169), .Size = New Size(60, 26), .TabIndex = 110, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInBtn32 = New Button() With {.Name = "AInBtn32", .Location = New Point(72, 285), .Size = New Size(60, 26), .TabIndex = 111, .Text = "Color", .UseVisualStyleBackColor = True}
        Me.AInTxBx51 = New Label() With {.Name = "AInTxBx51", .Location = New Point(718, 144), .Size = New Size(200, 20), .TabIndex = 112, .Text = "Monitor 17"}
        Me.AinCkBx51 = New CheckBox() With {.Name = "AinCkBx51", .Location = New Point(588, 142), .Size = New Size(60, 22), .TabIndex = 113, .Text = "Off"}
        Me.AInTxBx31 = New Label() With {.Name = "AInTxBx31", .Location = New Point(138, 260), .Size = New Size(200, 20), .TabIndex = 114, .Text = "Monitor 9"}
        Me.AInTxBx53 = New Label() With {.Name = "AInTxBx53", .Location = New Point(718, 202), .Size = New Size(200, 20), .TabIndex = 115, .Text = "Monitor 19"}
        Me.AinCkBx31 = New CheckBox() With {.Name = "AinCkBx31", .Location = New Point(8, 258), .Size = New Size(60, 22), .TabIndex = 116, .Text = "Off"}
        Me.AInTxBx52 = New Label() With {.Name = "AInTxBx52", .Location = New Point(718, 173), .Size = New Size(200, 20), .TabIndex = 117, .Text = "Monitor 18"}
        Me.AInTxBx33 = New Label() With {.Name = "AInTxBx33", .Location = New Point(138, 318), .Size = New Size(200, 20), .TabIndex = 118, .Text = "Monitor 11"}
        Me.AInTxBx32 = New Label() With {.Name = "AInTxBx32", .Location = New Point(138, 289), .Size = New Size(200, 20), .TabIndex = 119, .Text = "Monitor 10"}
        Me.AxisCmBx64 = New ComboBox() With {.Name = "AxisCmBx64", .Location = New Point(924, 344), .Size = New Size(100, 24), .TabIndex = 120}
        Me.AxisCmBx64.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx63 = New ComboBox() With {.Name = "AxisCmBx63", .Location = New Point(924, 315), .Size = New Size(100, 24), .TabIndex = 121}
        Me.AxisCmBx63.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.FontDialog1 = New FontDialog()
        Me.SuspendLayout()
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.AxisCmBx62, Me.AxisCmBx61, Me.AxisCmBx14, Me.AxisCmBx13, Me.AxisCmBx12, Me.AxisCmBx11, Me.AInBtn64, Me.AInTxBx64, Me.AinCkBx64, Me.AinCkBx63, Me.AInBtn63, Me.AinCkBx62, Me.AInBtn61, Me.AInBtn62, Me.AInTxBx61, Me.AinCkBx61, Me.AInTxBx63, Me.AInTxBx62, Me.AInBtn44, Me.AInTxBx44, Me.AinCkBx44, Me.AinCkBx43, Me.AInBtn43, Me.AinCkBx42, Me.AInBtn41, Me.AInBtn42, Me.AInTxBx41, Me.AinCkBx41, Me.AInTxBx43, Me.AInTxBx42, Me.AInBtn24, Me.AInTxBx24, Me.AinCkBx24, Me.AinCkBx23, Me.AInBtn23, Me.AinCkBx22, Me.AInBtn21, Me.AInBtn22, Me.AInTxBx21, Me.AinCkBx21, Me.AInTxBx23, Me.AInTxBx22, Me.AInBtn14, Me.AInTxBx14, Me.AinCkBx14, Me.AinCkBx13, Me.AinBtn13, Me.AinCkBx12, Me.AInBtn11, Me.AinBtn12, Me.AInTxBx11, Me.AinCkBx11, Me.AInTxBx13, Me.AInTxBx12, Me.AxisCmBx44, Me.AxisCmBx54, Me.AxisCmBx43, Me.AxisCmBx34, Me.AxisCmBx42, Me.AxisCmBx53, Me.AxisCmBx41, Me.AxisCmBx24, Me.AxisCmBx52, Me.AxisCmBx33, Me.AxisCmBx51, Me.AxisCmBx23, Me.AxisCmBx32, Me.AxisCmBx22, Me.AxisCmBx31, Me.AxisCmBx21, Me.AInBtn54, Me.AInBtn34, Me.AInTxBx54, Me.AInTxBx34, Me.AinCkBx54, Me.AinCkBx34, Me.AinCkBx53, Me.AinCkBx33, Me.AInBtn53, Me.AInBtn33, Me.AinCkBx52, Me.AinCkBx32, Me.AInBtn51, Me.AInBtn31, Me.AInBtn52, Me.AInBtn32, Me.AInTxBx51, Me.AinCkBx51, Me.AInTxBx31, Me.AInTxBx53, Me.AinCkBx31, Me.AInTxBx52, Me.AInTxBx33, Me.AInTxBx32, Me.AxisCmBx64, Me.AxisCmBx63})
        Me.RAxisGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.RightAxisNameTxBx, Me.RightScaleCkBx, Me.RMinBtn, Me.RMaxBtn})
        Me.LAxisGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.LeftAxisNameTxBx, Me.LeftScaleCkBx, Me.YminBtn, Me.YmaxBtn})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.YAxisFont, Me.XAxisFontBtn, Me.RAxisGrpBx, Me.ReturnBtn, Me.GridLineLbl, Me.GridLineBtn, Me.BackColorLbl, Me.BackColorBtn, Me.LAxisGrpBx, Me.CalcTimeLbl, Me.MaxTimeLbl, Me.SampleBtn, Me.UnitsCmboBx, Me.UnitsLbl, Me.SamRateValue, Me.GroupBox1})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1192, 580)
        Me.Name = "SetupMonitorGraph"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Monitor Graph Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
