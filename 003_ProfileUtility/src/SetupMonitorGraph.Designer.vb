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
        Me.AxisCmBx62 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx61 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx14 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx13 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx12 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx11 = New System.Windows.Forms.ComboBox()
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
        Me.AInTxBx23 = New System.Windows.Forms.Label()
        Me.AInTxBx22 = New System.Windows.Forms.Label()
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
        Me.YAxisFont = New System.Windows.Forms.Button()
        Me.XAxisFontBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RightAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.RAxisGrpBx = New System.Windows.Forms.GroupBox()
        Me.RightScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.RMinBtn = New System.Windows.Forms.Button()
        Me.RMaxBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.GridLineLbl = New System.Windows.Forms.Label()
        Me.GridLineBtn = New System.Windows.Forms.Button()
        Me.BackColorLbl = New System.Windows.Forms.Label()
        Me.BackColorBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LeftAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.LAxisGrpBx = New System.Windows.Forms.GroupBox()
        Me.LeftScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.YminBtn = New System.Windows.Forms.Button()
        Me.YmaxBtn = New System.Windows.Forms.Button()
        Me.CalcTimeLbl = New System.Windows.Forms.Label()
        Me.MaxTimeLbl = New System.Windows.Forms.Label()
        Me.SampleBtn = New System.Windows.Forms.Button()
        Me.UnitsCmboBx = New System.Windows.Forms.ComboBox()
        Me.UnitsLbl = New System.Windows.Forms.Label()
        Me.SamRateValue = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AxisCmBx44 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx54 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx43 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx34 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx42 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx53 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx41 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx24 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx52 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx33 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx51 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx23 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx32 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx22 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx31 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx21 = New System.Windows.Forms.ComboBox()
        Me.AInBtn54 = New System.Windows.Forms.Button()
        Me.AInBtn34 = New System.Windows.Forms.Button()
        Me.AInTxBx54 = New System.Windows.Forms.Label()
        Me.AInTxBx34 = New System.Windows.Forms.Label()
        Me.AinCkBx54 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx34 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx53 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx33 = New System.Windows.Forms.CheckBox()
        Me.AInBtn53 = New System.Windows.Forms.Button()
        Me.AInBtn33 = New System.Windows.Forms.Button()
        Me.AinCkBx52 = New System.Windows.Forms.CheckBox()
        Me.AinCkBx32 = New System.Windows.Forms.CheckBox()
        Me.AInBtn51 = New System.Windows.Forms.Button()
        Me.AInBtn31 = New System.Windows.Forms.Button()
        Me.AInBtn52 = New System.Windows.Forms.Button()
        Me.AInBtn32 = New System.Windows.Forms.Button()
        Me.AInTxBx51 = New System.Windows.Forms.Label()
        Me.AinCkBx51 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx31 = New System.Windows.Forms.Label()
        Me.AInTxBx53 = New System.Windows.Forms.Label()
        Me.AinCkBx31 = New System.Windows.Forms.CheckBox()
        Me.AInTxBx52 = New System.Windows.Forms.Label()
        Me.AInTxBx33 = New System.Windows.Forms.Label()
        Me.AInTxBx32 = New System.Windows.Forms.Label()
        Me.AxisCmBx64 = New System.Windows.Forms.ComboBox()
        Me.AxisCmBx63 = New System.Windows.Forms.ComboBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.RAxisGrpBx.SuspendLayout()
        Me.LAxisGrpBx.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxisCmBx62
        '
        Me.AxisCmBx62.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx62.Location = New System.Drawing.Point(924, 286)
        Me.AxisCmBx62.Name = "AxisCmBx62"
        Me.AxisCmBx62.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx62.TabIndex = 0
        '
        'AxisCmBx61
        '
        Me.AxisCmBx61.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx61.Location = New System.Drawing.Point(924, 257)
        Me.AxisCmBx61.Name = "AxisCmBx61"
        Me.AxisCmBx61.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx61.TabIndex = 1
        '
        'AxisCmBx14
        '
        Me.AxisCmBx14.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx14.Location = New System.Drawing.Point(344, 112)
        Me.AxisCmBx14.Name = "AxisCmBx14"
        Me.AxisCmBx14.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx14.TabIndex = 2
        '
        'AxisCmBx13
        '
        Me.AxisCmBx13.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx13.Location = New System.Drawing.Point(344, 83)
        Me.AxisCmBx13.Name = "AxisCmBx13"
        Me.AxisCmBx13.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx13.TabIndex = 3
        '
        'AxisCmBx12
        '
        Me.AxisCmBx12.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx12.Location = New System.Drawing.Point(344, 54)
        Me.AxisCmBx12.Name = "AxisCmBx12"
        Me.AxisCmBx12.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx12.TabIndex = 4
        '
        'AxisCmBx11
        '
        Me.AxisCmBx11.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx11.Location = New System.Drawing.Point(344, 25)
        Me.AxisCmBx11.Name = "AxisCmBx11"
        Me.AxisCmBx11.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx11.TabIndex = 5
        '
        'AInBtn64
        '
        Me.AInBtn64.Location = New System.Drawing.Point(652, 343)
        Me.AInBtn64.Name = "AInBtn64"
        Me.AInBtn64.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn64.TabIndex = 6
        Me.AInBtn64.Text = "Color"
        Me.AInBtn64.UseVisualStyleBackColor = True
        '
        'AInTxBx64
        '
        Me.AInTxBx64.Location = New System.Drawing.Point(718, 347)
        Me.AInTxBx64.Name = "AInTxBx64"
        Me.AInTxBx64.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx64.TabIndex = 7
        Me.AInTxBx64.Text = "Monitor 24"
        '
        'AinCkBx64
        '
        Me.AinCkBx64.Location = New System.Drawing.Point(588, 345)
        Me.AinCkBx64.Name = "AinCkBx64"
        Me.AinCkBx64.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx64.TabIndex = 8
        Me.AinCkBx64.Text = "Off"
        '
        'AinCkBx63
        '
        Me.AinCkBx63.Location = New System.Drawing.Point(588, 316)
        Me.AinCkBx63.Name = "AinCkBx63"
        Me.AinCkBx63.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx63.TabIndex = 9
        Me.AinCkBx63.Text = "Off"
        '
        'AInBtn63
        '
        Me.AInBtn63.Location = New System.Drawing.Point(652, 314)
        Me.AInBtn63.Name = "AInBtn63"
        Me.AInBtn63.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn63.TabIndex = 10
        Me.AInBtn63.Text = "Color"
        Me.AInBtn63.UseVisualStyleBackColor = True
        '
        'AinCkBx62
        '
        Me.AinCkBx62.Location = New System.Drawing.Point(588, 287)
        Me.AinCkBx62.Name = "AinCkBx62"
        Me.AinCkBx62.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx62.TabIndex = 11
        Me.AinCkBx62.Text = "Off"
        '
        'AInBtn61
        '
        Me.AInBtn61.Location = New System.Drawing.Point(652, 256)
        Me.AInBtn61.Name = "AInBtn61"
        Me.AInBtn61.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn61.TabIndex = 12
        Me.AInBtn61.Text = "Color"
        Me.AInBtn61.UseVisualStyleBackColor = True
        '
        'AInBtn62
        '
        Me.AInBtn62.Location = New System.Drawing.Point(652, 285)
        Me.AInBtn62.Name = "AInBtn62"
        Me.AInBtn62.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn62.TabIndex = 13
        Me.AInBtn62.Text = "Color"
        Me.AInBtn62.UseVisualStyleBackColor = True
        '
        'AInTxBx61
        '
        Me.AInTxBx61.Location = New System.Drawing.Point(718, 260)
        Me.AInTxBx61.Name = "AInTxBx61"
        Me.AInTxBx61.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx61.TabIndex = 14
        Me.AInTxBx61.Text = "Monitor 21"
        '
        'AinCkBx61
        '
        Me.AinCkBx61.Location = New System.Drawing.Point(588, 258)
        Me.AinCkBx61.Name = "AinCkBx61"
        Me.AinCkBx61.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx61.TabIndex = 15
        Me.AinCkBx61.Text = "Off"
        '
        'AInTxBx63
        '
        Me.AInTxBx63.Location = New System.Drawing.Point(718, 318)
        Me.AInTxBx63.Name = "AInTxBx63"
        Me.AInTxBx63.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx63.TabIndex = 16
        Me.AInTxBx63.Text = "Monitor 23"
        '
        'AInTxBx62
        '
        Me.AInTxBx62.Location = New System.Drawing.Point(718, 289)
        Me.AInTxBx62.Name = "AInTxBx62"
        Me.AInTxBx62.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx62.TabIndex = 17
        Me.AInTxBx62.Text = "Monitor 22"
        '
        'AInBtn44
        '
        Me.AInBtn44.Location = New System.Drawing.Point(652, 111)
        Me.AInBtn44.Name = "AInBtn44"
        Me.AInBtn44.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn44.TabIndex = 18
        Me.AInBtn44.Text = "Color"
        Me.AInBtn44.UseVisualStyleBackColor = True
        '
        'AInTxBx44
        '
        Me.AInTxBx44.Location = New System.Drawing.Point(718, 115)
        Me.AInTxBx44.Name = "AInTxBx44"
        Me.AInTxBx44.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx44.TabIndex = 19
        Me.AInTxBx44.Text = "Monitor 16"
        '
        'AinCkBx44
        '
        Me.AinCkBx44.Location = New System.Drawing.Point(588, 113)
        Me.AinCkBx44.Name = "AinCkBx44"
        Me.AinCkBx44.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx44.TabIndex = 20
        Me.AinCkBx44.Text = "Off"
        '
        'AinCkBx43
        '
        Me.AinCkBx43.Location = New System.Drawing.Point(588, 84)
        Me.AinCkBx43.Name = "AinCkBx43"
        Me.AinCkBx43.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx43.TabIndex = 21
        Me.AinCkBx43.Text = "Off"
        '
        'AInBtn43
        '
        Me.AInBtn43.Location = New System.Drawing.Point(652, 82)
        Me.AInBtn43.Name = "AInBtn43"
        Me.AInBtn43.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn43.TabIndex = 22
        Me.AInBtn43.Text = "Color"
        Me.AInBtn43.UseVisualStyleBackColor = True
        '
        'AinCkBx42
        '
        Me.AinCkBx42.Location = New System.Drawing.Point(588, 55)
        Me.AinCkBx42.Name = "AinCkBx42"
        Me.AinCkBx42.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx42.TabIndex = 23
        Me.AinCkBx42.Text = "Off"
        '
        'AInBtn41
        '
        Me.AInBtn41.Location = New System.Drawing.Point(652, 24)
        Me.AInBtn41.Name = "AInBtn41"
        Me.AInBtn41.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn41.TabIndex = 24
        Me.AInBtn41.Text = "Color"
        Me.AInBtn41.UseVisualStyleBackColor = True
        '
        'AInBtn42
        '
        Me.AInBtn42.Location = New System.Drawing.Point(652, 53)
        Me.AInBtn42.Name = "AInBtn42"
        Me.AInBtn42.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn42.TabIndex = 25
        Me.AInBtn42.Text = "Color"
        Me.AInBtn42.UseVisualStyleBackColor = True
        '
        'AInTxBx41
        '
        Me.AInTxBx41.Location = New System.Drawing.Point(718, 28)
        Me.AInTxBx41.Name = "AInTxBx41"
        Me.AInTxBx41.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx41.TabIndex = 26
        Me.AInTxBx41.Text = "Monitor 13"
        '
        'AinCkBx41
        '
        Me.AinCkBx41.Location = New System.Drawing.Point(588, 26)
        Me.AinCkBx41.Name = "AinCkBx41"
        Me.AinCkBx41.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx41.TabIndex = 27
        Me.AinCkBx41.Text = "Off"
        '
        'AInTxBx43
        '
        Me.AInTxBx43.Location = New System.Drawing.Point(718, 86)
        Me.AInTxBx43.Name = "AInTxBx43"
        Me.AInTxBx43.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx43.TabIndex = 28
        Me.AInTxBx43.Text = "Monitor 15"
        '
        'AInTxBx42
        '
        Me.AInTxBx42.Location = New System.Drawing.Point(718, 57)
        Me.AInTxBx42.Name = "AInTxBx42"
        Me.AInTxBx42.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx42.TabIndex = 29
        Me.AInTxBx42.Text = "Monitor 14"
        '
        'AInBtn24
        '
        Me.AInBtn24.Location = New System.Drawing.Point(72, 227)
        Me.AInBtn24.Name = "AInBtn24"
        Me.AInBtn24.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn24.TabIndex = 30
        Me.AInBtn24.Text = "Color"
        Me.AInBtn24.UseVisualStyleBackColor = True
        '
        'AInTxBx24
        '
        Me.AInTxBx24.Location = New System.Drawing.Point(138, 231)
        Me.AInTxBx24.Name = "AInTxBx24"
        Me.AInTxBx24.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx24.TabIndex = 31
        Me.AInTxBx24.Text = "Monitor 8"
        '
        'AinCkBx24
        '
        Me.AinCkBx24.Location = New System.Drawing.Point(8, 229)
        Me.AinCkBx24.Name = "AinCkBx24"
        Me.AinCkBx24.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx24.TabIndex = 32
        Me.AinCkBx24.Text = "Off"
        '
        'AinCkBx23
        '
        Me.AinCkBx23.Location = New System.Drawing.Point(8, 200)
        Me.AinCkBx23.Name = "AinCkBx23"
        Me.AinCkBx23.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx23.TabIndex = 33
        Me.AinCkBx23.Text = "Off"
        '
        'AInBtn23
        '
        Me.AInBtn23.Location = New System.Drawing.Point(72, 198)
        Me.AInBtn23.Name = "AInBtn23"
        Me.AInBtn23.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn23.TabIndex = 34
        Me.AInBtn23.Text = "Color"
        Me.AInBtn23.UseVisualStyleBackColor = True
        '
        'AinCkBx22
        '
        Me.AinCkBx22.Location = New System.Drawing.Point(8, 171)
        Me.AinCkBx22.Name = "AinCkBx22"
        Me.AinCkBx22.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx22.TabIndex = 35
        Me.AinCkBx22.Text = "Off"
        '
        'AInBtn21
        '
        Me.AInBtn21.Location = New System.Drawing.Point(72, 140)
        Me.AInBtn21.Name = "AInBtn21"
        Me.AInBtn21.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn21.TabIndex = 36
        Me.AInBtn21.Text = "Color"
        Me.AInBtn21.UseVisualStyleBackColor = True
        '
        'AInBtn22
        '
        Me.AInBtn22.Location = New System.Drawing.Point(72, 169)
        Me.AInBtn22.Name = "AInBtn22"
        Me.AInBtn22.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn22.TabIndex = 37
        Me.AInBtn22.Text = "Color"
        Me.AInBtn22.UseVisualStyleBackColor = True
        '
        'AInTxBx21
        '
        Me.AInTxBx21.Location = New System.Drawing.Point(138, 144)
        Me.AInTxBx21.Name = "AInTxBx21"
        Me.AInTxBx21.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx21.TabIndex = 38
        Me.AInTxBx21.Text = "Monitor 5"
        '
        'AinCkBx21
        '
        Me.AinCkBx21.Location = New System.Drawing.Point(8, 142)
        Me.AinCkBx21.Name = "AinCkBx21"
        Me.AinCkBx21.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx21.TabIndex = 39
        Me.AinCkBx21.Text = "Off"
        '
        'AInTxBx23
        '
        Me.AInTxBx23.Location = New System.Drawing.Point(138, 202)
        Me.AInTxBx23.Name = "AInTxBx23"
        Me.AInTxBx23.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx23.TabIndex = 40
        Me.AInTxBx23.Text = "Monitor 7"
        '
        'AInTxBx22
        '
        Me.AInTxBx22.Location = New System.Drawing.Point(138, 173)
        Me.AInTxBx22.Name = "AInTxBx22"
        Me.AInTxBx22.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx22.TabIndex = 41
        Me.AInTxBx22.Text = "Monitor 6"
        '
        'AInBtn14
        '
        Me.AInBtn14.Location = New System.Drawing.Point(72, 111)
        Me.AInBtn14.Name = "AInBtn14"
        Me.AInBtn14.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn14.TabIndex = 42
        Me.AInBtn14.Text = "Color"
        Me.AInBtn14.UseVisualStyleBackColor = True
        '
        'AInTxBx14
        '
        Me.AInTxBx14.Location = New System.Drawing.Point(138, 115)
        Me.AInTxBx14.Name = "AInTxBx14"
        Me.AInTxBx14.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx14.TabIndex = 43
        Me.AInTxBx14.Text = "Monitor 4"
        '
        'AinCkBx14
        '
        Me.AinCkBx14.Location = New System.Drawing.Point(8, 113)
        Me.AinCkBx14.Name = "AinCkBx14"
        Me.AinCkBx14.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx14.TabIndex = 44
        Me.AinCkBx14.Text = "Off"
        '
        'AinCkBx13
        '
        Me.AinCkBx13.Location = New System.Drawing.Point(8, 84)
        Me.AinCkBx13.Name = "AinCkBx13"
        Me.AinCkBx13.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx13.TabIndex = 45
        Me.AinCkBx13.Text = "Off"
        '
        'AinBtn13
        '
        Me.AinBtn13.Location = New System.Drawing.Point(72, 82)
        Me.AinBtn13.Name = "AinBtn13"
        Me.AinBtn13.Size = New System.Drawing.Size(60, 26)
        Me.AinBtn13.TabIndex = 46
        Me.AinBtn13.Text = "Color"
        Me.AinBtn13.UseVisualStyleBackColor = True
        '
        'AinCkBx12
        '
        Me.AinCkBx12.Location = New System.Drawing.Point(8, 55)
        Me.AinCkBx12.Name = "AinCkBx12"
        Me.AinCkBx12.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx12.TabIndex = 47
        Me.AinCkBx12.Text = "Off"
        '
        'AInBtn11
        '
        Me.AInBtn11.Location = New System.Drawing.Point(72, 24)
        Me.AInBtn11.Name = "AInBtn11"
        Me.AInBtn11.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn11.TabIndex = 48
        Me.AInBtn11.Text = "Color"
        Me.AInBtn11.UseVisualStyleBackColor = True
        '
        'AinBtn12
        '
        Me.AinBtn12.Location = New System.Drawing.Point(72, 53)
        Me.AinBtn12.Name = "AinBtn12"
        Me.AinBtn12.Size = New System.Drawing.Size(60, 26)
        Me.AinBtn12.TabIndex = 49
        Me.AinBtn12.Text = "Color"
        Me.AinBtn12.UseVisualStyleBackColor = True
        '
        'AInTxBx11
        '
        Me.AInTxBx11.Location = New System.Drawing.Point(138, 28)
        Me.AInTxBx11.Name = "AInTxBx11"
        Me.AInTxBx11.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx11.TabIndex = 50
        Me.AInTxBx11.Text = "Monitor 1"
        '
        'AinCkBx11
        '
        Me.AinCkBx11.Location = New System.Drawing.Point(8, 26)
        Me.AinCkBx11.Name = "AinCkBx11"
        Me.AinCkBx11.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx11.TabIndex = 51
        Me.AinCkBx11.Text = "Off"
        '
        'AInTxBx13
        '
        Me.AInTxBx13.Location = New System.Drawing.Point(138, 86)
        Me.AInTxBx13.Name = "AInTxBx13"
        Me.AInTxBx13.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx13.TabIndex = 52
        Me.AInTxBx13.Text = "Monitor 3"
        '
        'AInTxBx12
        '
        Me.AInTxBx12.Location = New System.Drawing.Point(138, 57)
        Me.AInTxBx12.Name = "AInTxBx12"
        Me.AInTxBx12.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx12.TabIndex = 53
        Me.AInTxBx12.Text = "Monitor 2"
        '
        'YAxisFont
        '
        Me.YAxisFont.Location = New System.Drawing.Point(114, 8)
        Me.YAxisFont.Name = "YAxisFont"
        Me.YAxisFont.Size = New System.Drawing.Size(100, 30)
        Me.YAxisFont.TabIndex = 54
        Me.YAxisFont.Text = "Y Axis Font"
        Me.YAxisFont.UseVisualStyleBackColor = True
        '
        'XAxisFontBtn
        '
        Me.XAxisFontBtn.Location = New System.Drawing.Point(220, 8)
        Me.XAxisFontBtn.Name = "XAxisFontBtn"
        Me.XAxisFontBtn.Size = New System.Drawing.Size(100, 30)
        Me.XAxisFontBtn.TabIndex = 55
        Me.XAxisFontBtn.Text = "X Axis Font"
        Me.XAxisFontBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Axis Name:"
        '
        'RightAxisNameTxBx
        '
        Me.RightAxisNameTxBx.Location = New System.Drawing.Point(90, 25)
        Me.RightAxisNameTxBx.Name = "RightAxisNameTxBx"
        Me.RightAxisNameTxBx.Size = New System.Drawing.Size(200, 22)
        Me.RightAxisNameTxBx.TabIndex = 57
        '
        'RAxisGrpBx
        '
        Me.RAxisGrpBx.Controls.Add(Me.Label1)
        Me.RAxisGrpBx.Controls.Add(Me.RightAxisNameTxBx)
        Me.RAxisGrpBx.Controls.Add(Me.RightScaleCkBx)
        Me.RAxisGrpBx.Controls.Add(Me.RMinBtn)
        Me.RAxisGrpBx.Controls.Add(Me.RMaxBtn)
        Me.RAxisGrpBx.Location = New System.Drawing.Point(466, 80)
        Me.RAxisGrpBx.Name = "RAxisGrpBx"
        Me.RAxisGrpBx.Size = New System.Drawing.Size(450, 98)
        Me.RAxisGrpBx.TabIndex = 58
        Me.RAxisGrpBx.Text = "Right Axis"
        '
        'RightScaleCkBx
        '
        Me.RightScaleCkBx.Location = New System.Drawing.Point(300, 25)
        Me.RightScaleCkBx.Name = "RightScaleCkBx"
        Me.RightScaleCkBx.Size = New System.Drawing.Size(140, 22)
        Me.RightScaleCkBx.TabIndex = 59
        Me.RightScaleCkBx.Text = "Auto Scale"
        '
        'RMinBtn
        '
        Me.RMinBtn.Location = New System.Drawing.Point(8, 58)
        Me.RMinBtn.Name = "RMinBtn"
        Me.RMinBtn.Size = New System.Drawing.Size(100, 28)
        Me.RMinBtn.TabIndex = 60
        Me.RMinBtn.Text = "Minimum"
        Me.RMinBtn.UseVisualStyleBackColor = True
        '
        'RMaxBtn
        '
        Me.RMaxBtn.Location = New System.Drawing.Point(114, 58)
        Me.RMaxBtn.Name = "RMaxBtn"
        Me.RMaxBtn.Size = New System.Drawing.Size(100, 28)
        Me.RMaxBtn.TabIndex = 61
        Me.RMaxBtn.Text = "Maximum"
        Me.RMaxBtn.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(8, 8)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(100, 30)
        Me.ReturnBtn.TabIndex = 62
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'GridLineLbl
        '
        Me.GridLineLbl.Location = New System.Drawing.Point(340, 14)
        Me.GridLineLbl.Name = "GridLineLbl"
        Me.GridLineLbl.Size = New System.Drawing.Size(70, 20)
        Me.GridLineLbl.TabIndex = 63
        Me.GridLineLbl.Text = "Grid Lines:"
        '
        'GridLineBtn
        '
        Me.GridLineBtn.Location = New System.Drawing.Point(412, 8)
        Me.GridLineBtn.Name = "GridLineBtn"
        Me.GridLineBtn.Size = New System.Drawing.Size(60, 30)
        Me.GridLineBtn.TabIndex = 64
        Me.GridLineBtn.Text = "Color"
        Me.GridLineBtn.UseVisualStyleBackColor = True
        '
        'BackColorLbl
        '
        Me.BackColorLbl.Location = New System.Drawing.Point(490, 14)
        Me.BackColorLbl.Name = "BackColorLbl"
        Me.BackColorLbl.Size = New System.Drawing.Size(80, 20)
        Me.BackColorLbl.TabIndex = 65
        Me.BackColorLbl.Text = "Background:"
        '
        'BackColorBtn
        '
        Me.BackColorBtn.Location = New System.Drawing.Point(572, 8)
        Me.BackColorBtn.Name = "BackColorBtn"
        Me.BackColorBtn.Size = New System.Drawing.Size(60, 30)
        Me.BackColorBtn.TabIndex = 66
        Me.BackColorBtn.Text = "Color"
        Me.BackColorBtn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Axis Name:"
        '
        'LeftAxisNameTxBx
        '
        Me.LeftAxisNameTxBx.Location = New System.Drawing.Point(90, 25)
        Me.LeftAxisNameTxBx.Name = "LeftAxisNameTxBx"
        Me.LeftAxisNameTxBx.Size = New System.Drawing.Size(200, 22)
        Me.LeftAxisNameTxBx.TabIndex = 68
        '
        'LAxisGrpBx
        '
        Me.LAxisGrpBx.Controls.Add(Me.Label5)
        Me.LAxisGrpBx.Controls.Add(Me.LeftAxisNameTxBx)
        Me.LAxisGrpBx.Controls.Add(Me.LeftScaleCkBx)
        Me.LAxisGrpBx.Controls.Add(Me.YminBtn)
        Me.LAxisGrpBx.Controls.Add(Me.YmaxBtn)
        Me.LAxisGrpBx.Location = New System.Drawing.Point(8, 80)
        Me.LAxisGrpBx.Name = "LAxisGrpBx"
        Me.LAxisGrpBx.Size = New System.Drawing.Size(450, 98)
        Me.LAxisGrpBx.TabIndex = 69
        Me.LAxisGrpBx.Text = "Left Axis"
        '
        'LeftScaleCkBx
        '
        Me.LeftScaleCkBx.Location = New System.Drawing.Point(300, 25)
        Me.LeftScaleCkBx.Name = "LeftScaleCkBx"
        Me.LeftScaleCkBx.Size = New System.Drawing.Size(140, 22)
        Me.LeftScaleCkBx.TabIndex = 70
        Me.LeftScaleCkBx.Text = "Auto Scale"
        '
        'YminBtn
        '
        Me.YminBtn.Location = New System.Drawing.Point(8, 58)
        Me.YminBtn.Name = "YminBtn"
        Me.YminBtn.Size = New System.Drawing.Size(100, 28)
        Me.YminBtn.TabIndex = 71
        Me.YminBtn.Text = "Minimum"
        Me.YminBtn.UseVisualStyleBackColor = True
        '
        'YmaxBtn
        '
        Me.YmaxBtn.Location = New System.Drawing.Point(114, 58)
        Me.YmaxBtn.Name = "YmaxBtn"
        Me.YmaxBtn.Size = New System.Drawing.Size(100, 28)
        Me.YmaxBtn.TabIndex = 72
        Me.YmaxBtn.Text = "Maximum"
        Me.YmaxBtn.UseVisualStyleBackColor = True
        '
        'CalcTimeLbl
        '
        Me.CalcTimeLbl.Location = New System.Drawing.Point(400, 50)
        Me.CalcTimeLbl.Name = "CalcTimeLbl"
        Me.CalcTimeLbl.Size = New System.Drawing.Size(560, 20)
        Me.CalcTimeLbl.TabIndex = 73
        Me.CalcTimeLbl.Text = "Maximum Trend Time:"
        '
        'MaxTimeLbl
        '
        Me.MaxTimeLbl.Location = New System.Drawing.Point(8, 50)
        Me.MaxTimeLbl.Name = "MaxTimeLbl"
        Me.MaxTimeLbl.Size = New System.Drawing.Size(90, 20)
        Me.MaxTimeLbl.TabIndex = 74
        Me.MaxTimeLbl.Text = "Sample Rate:"
        '
        'SampleBtn
        '
        Me.SampleBtn.Location = New System.Drawing.Point(154, 44)
        Me.SampleBtn.Name = "SampleBtn"
        Me.SampleBtn.Size = New System.Drawing.Size(80, 28)
        Me.SampleBtn.TabIndex = 75
        Me.SampleBtn.Text = "Change"
        Me.SampleBtn.UseVisualStyleBackColor = True
        '
        'UnitsCmboBx
        '
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsCmboBx.Location = New System.Drawing.Point(296, 46)
        Me.UnitsCmboBx.Name = "UnitsCmboBx"
        Me.UnitsCmboBx.Size = New System.Drawing.Size(80, 24)
        Me.UnitsCmboBx.TabIndex = 76
        '
        'UnitsLbl
        '
        Me.UnitsLbl.Location = New System.Drawing.Point(250, 50)
        Me.UnitsLbl.Name = "UnitsLbl"
        Me.UnitsLbl.Size = New System.Drawing.Size(44, 20)
        Me.UnitsLbl.TabIndex = 77
        Me.UnitsLbl.Text = "Units:"
        '
        'SamRateValue
        '
        Me.SamRateValue.Location = New System.Drawing.Point(100, 50)
        Me.SamRateValue.Name = "SamRateValue"
        Me.SamRateValue.Size = New System.Drawing.Size(50, 20)
        Me.SamRateValue.TabIndex = 78
        Me.SamRateValue.Text = "4.0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AxisCmBx62)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx61)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx14)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx13)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx12)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx11)
        Me.GroupBox1.Controls.Add(Me.AInBtn64)
        Me.GroupBox1.Controls.Add(Me.AInTxBx64)
        Me.GroupBox1.Controls.Add(Me.AinCkBx64)
        Me.GroupBox1.Controls.Add(Me.AinCkBx63)
        Me.GroupBox1.Controls.Add(Me.AInBtn63)
        Me.GroupBox1.Controls.Add(Me.AinCkBx62)
        Me.GroupBox1.Controls.Add(Me.AInBtn61)
        Me.GroupBox1.Controls.Add(Me.AInBtn62)
        Me.GroupBox1.Controls.Add(Me.AInTxBx61)
        Me.GroupBox1.Controls.Add(Me.AinCkBx61)
        Me.GroupBox1.Controls.Add(Me.AInTxBx63)
        Me.GroupBox1.Controls.Add(Me.AInTxBx62)
        Me.GroupBox1.Controls.Add(Me.AInBtn44)
        Me.GroupBox1.Controls.Add(Me.AInTxBx44)
        Me.GroupBox1.Controls.Add(Me.AinCkBx44)
        Me.GroupBox1.Controls.Add(Me.AinCkBx43)
        Me.GroupBox1.Controls.Add(Me.AInBtn43)
        Me.GroupBox1.Controls.Add(Me.AinCkBx42)
        Me.GroupBox1.Controls.Add(Me.AInBtn41)
        Me.GroupBox1.Controls.Add(Me.AInBtn42)
        Me.GroupBox1.Controls.Add(Me.AInTxBx41)
        Me.GroupBox1.Controls.Add(Me.AinCkBx41)
        Me.GroupBox1.Controls.Add(Me.AInTxBx43)
        Me.GroupBox1.Controls.Add(Me.AInTxBx42)
        Me.GroupBox1.Controls.Add(Me.AInBtn24)
        Me.GroupBox1.Controls.Add(Me.AInTxBx24)
        Me.GroupBox1.Controls.Add(Me.AinCkBx24)
        Me.GroupBox1.Controls.Add(Me.AinCkBx23)
        Me.GroupBox1.Controls.Add(Me.AInBtn23)
        Me.GroupBox1.Controls.Add(Me.AinCkBx22)
        Me.GroupBox1.Controls.Add(Me.AInBtn21)
        Me.GroupBox1.Controls.Add(Me.AInBtn22)
        Me.GroupBox1.Controls.Add(Me.AInTxBx21)
        Me.GroupBox1.Controls.Add(Me.AinCkBx21)
        Me.GroupBox1.Controls.Add(Me.AInTxBx23)
        Me.GroupBox1.Controls.Add(Me.AInTxBx22)
        Me.GroupBox1.Controls.Add(Me.AInBtn14)
        Me.GroupBox1.Controls.Add(Me.AInTxBx14)
        Me.GroupBox1.Controls.Add(Me.AinCkBx14)
        Me.GroupBox1.Controls.Add(Me.AinCkBx13)
        Me.GroupBox1.Controls.Add(Me.AinBtn13)
        Me.GroupBox1.Controls.Add(Me.AinCkBx12)
        Me.GroupBox1.Controls.Add(Me.AInBtn11)
        Me.GroupBox1.Controls.Add(Me.AinBtn12)
        Me.GroupBox1.Controls.Add(Me.AInTxBx11)
        Me.GroupBox1.Controls.Add(Me.AinCkBx11)
        Me.GroupBox1.Controls.Add(Me.AInTxBx13)
        Me.GroupBox1.Controls.Add(Me.AInTxBx12)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx44)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx54)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx43)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx34)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx42)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx53)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx41)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx24)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx52)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx33)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx51)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx23)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx32)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx22)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx31)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx21)
        Me.GroupBox1.Controls.Add(Me.AInBtn54)
        Me.GroupBox1.Controls.Add(Me.AInBtn34)
        Me.GroupBox1.Controls.Add(Me.AInTxBx54)
        Me.GroupBox1.Controls.Add(Me.AInTxBx34)
        Me.GroupBox1.Controls.Add(Me.AinCkBx54)
        Me.GroupBox1.Controls.Add(Me.AinCkBx34)
        Me.GroupBox1.Controls.Add(Me.AinCkBx53)
        Me.GroupBox1.Controls.Add(Me.AinCkBx33)
        Me.GroupBox1.Controls.Add(Me.AInBtn53)
        Me.GroupBox1.Controls.Add(Me.AInBtn33)
        Me.GroupBox1.Controls.Add(Me.AinCkBx52)
        Me.GroupBox1.Controls.Add(Me.AinCkBx32)
        Me.GroupBox1.Controls.Add(Me.AInBtn51)
        Me.GroupBox1.Controls.Add(Me.AInBtn31)
        Me.GroupBox1.Controls.Add(Me.AInBtn52)
        Me.GroupBox1.Controls.Add(Me.AInBtn32)
        Me.GroupBox1.Controls.Add(Me.AInTxBx51)
        Me.GroupBox1.Controls.Add(Me.AinCkBx51)
        Me.GroupBox1.Controls.Add(Me.AInTxBx31)
        Me.GroupBox1.Controls.Add(Me.AInTxBx53)
        Me.GroupBox1.Controls.Add(Me.AinCkBx31)
        Me.GroupBox1.Controls.Add(Me.AInTxBx52)
        Me.GroupBox1.Controls.Add(Me.AInTxBx33)
        Me.GroupBox1.Controls.Add(Me.AInTxBx32)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx64)
        Me.GroupBox1.Controls.Add(Me.AxisCmBx63)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 186)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1170, 380)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.Text = "Analog Inputs"
        '
        'AxisCmBx44
        '
        Me.AxisCmBx44.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx44.Location = New System.Drawing.Point(924, 112)
        Me.AxisCmBx44.Name = "AxisCmBx44"
        Me.AxisCmBx44.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx44.TabIndex = 80
        '
        'AxisCmBx54
        '
        Me.AxisCmBx54.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx54.Location = New System.Drawing.Point(924, 228)
        Me.AxisCmBx54.Name = "AxisCmBx54"
        Me.AxisCmBx54.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx54.TabIndex = 81
        '
        'AxisCmBx43
        '
        Me.AxisCmBx43.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx43.Location = New System.Drawing.Point(924, 83)
        Me.AxisCmBx43.Name = "AxisCmBx43"
        Me.AxisCmBx43.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx43.TabIndex = 82
        '
        'AxisCmBx34
        '
        Me.AxisCmBx34.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx34.Location = New System.Drawing.Point(344, 344)
        Me.AxisCmBx34.Name = "AxisCmBx34"
        Me.AxisCmBx34.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx34.TabIndex = 83
        '
        'AxisCmBx42
        '
        Me.AxisCmBx42.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx42.Location = New System.Drawing.Point(924, 54)
        Me.AxisCmBx42.Name = "AxisCmBx42"
        Me.AxisCmBx42.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx42.TabIndex = 84
        '
        'AxisCmBx53
        '
        Me.AxisCmBx53.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx53.Location = New System.Drawing.Point(924, 199)
        Me.AxisCmBx53.Name = "AxisCmBx53"
        Me.AxisCmBx53.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx53.TabIndex = 85
        '
        'AxisCmBx41
        '
        Me.AxisCmBx41.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx41.Location = New System.Drawing.Point(924, 25)
        Me.AxisCmBx41.Name = "AxisCmBx41"
        Me.AxisCmBx41.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx41.TabIndex = 86
        '
        'AxisCmBx24
        '
        Me.AxisCmBx24.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx24.Location = New System.Drawing.Point(344, 228)
        Me.AxisCmBx24.Name = "AxisCmBx24"
        Me.AxisCmBx24.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx24.TabIndex = 87
        '
        'AxisCmBx52
        '
        Me.AxisCmBx52.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx52.Location = New System.Drawing.Point(924, 170)
        Me.AxisCmBx52.Name = "AxisCmBx52"
        Me.AxisCmBx52.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx52.TabIndex = 88
        '
        'AxisCmBx33
        '
        Me.AxisCmBx33.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx33.Location = New System.Drawing.Point(344, 315)
        Me.AxisCmBx33.Name = "AxisCmBx33"
        Me.AxisCmBx33.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx33.TabIndex = 89
        '
        'AxisCmBx51
        '
        Me.AxisCmBx51.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx51.Location = New System.Drawing.Point(924, 141)
        Me.AxisCmBx51.Name = "AxisCmBx51"
        Me.AxisCmBx51.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx51.TabIndex = 90
        '
        'AxisCmBx23
        '
        Me.AxisCmBx23.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx23.Location = New System.Drawing.Point(344, 199)
        Me.AxisCmBx23.Name = "AxisCmBx23"
        Me.AxisCmBx23.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx23.TabIndex = 91
        '
        'AxisCmBx32
        '
        Me.AxisCmBx32.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx32.Location = New System.Drawing.Point(344, 286)
        Me.AxisCmBx32.Name = "AxisCmBx32"
        Me.AxisCmBx32.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx32.TabIndex = 92
        '
        'AxisCmBx22
        '
        Me.AxisCmBx22.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx22.Location = New System.Drawing.Point(344, 170)
        Me.AxisCmBx22.Name = "AxisCmBx22"
        Me.AxisCmBx22.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx22.TabIndex = 93
        '
        'AxisCmBx31
        '
        Me.AxisCmBx31.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx31.Location = New System.Drawing.Point(344, 257)
        Me.AxisCmBx31.Name = "AxisCmBx31"
        Me.AxisCmBx31.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx31.TabIndex = 94
        '
        'AxisCmBx21
        '
        Me.AxisCmBx21.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx21.Location = New System.Drawing.Point(344, 141)
        Me.AxisCmBx21.Name = "AxisCmBx21"
        Me.AxisCmBx21.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx21.TabIndex = 95
        '
        'AInBtn54
        '
        Me.AInBtn54.Location = New System.Drawing.Point(652, 227)
        Me.AInBtn54.Name = "AInBtn54"
        Me.AInBtn54.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn54.TabIndex = 96
        Me.AInBtn54.Text = "Color"
        Me.AInBtn54.UseVisualStyleBackColor = True
        '
        'AInBtn34
        '
        Me.AInBtn34.Location = New System.Drawing.Point(72, 343)
        Me.AInBtn34.Name = "AInBtn34"
        Me.AInBtn34.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn34.TabIndex = 97
        Me.AInBtn34.Text = "Color"
        Me.AInBtn34.UseVisualStyleBackColor = True
        '
        'AInTxBx54
        '
        Me.AInTxBx54.Location = New System.Drawing.Point(718, 231)
        Me.AInTxBx54.Name = "AInTxBx54"
        Me.AInTxBx54.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx54.TabIndex = 98
        Me.AInTxBx54.Text = "Monitor 20"
        '
        'AInTxBx34
        '
        Me.AInTxBx34.Location = New System.Drawing.Point(138, 347)
        Me.AInTxBx34.Name = "AInTxBx34"
        Me.AInTxBx34.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx34.TabIndex = 99
        Me.AInTxBx34.Text = "Monitor 12"
        '
        'AinCkBx54
        '
        Me.AinCkBx54.Location = New System.Drawing.Point(588, 229)
        Me.AinCkBx54.Name = "AinCkBx54"
        Me.AinCkBx54.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx54.TabIndex = 100
        Me.AinCkBx54.Text = "Off"
        '
        'AinCkBx34
        '
        Me.AinCkBx34.Location = New System.Drawing.Point(8, 345)
        Me.AinCkBx34.Name = "AinCkBx34"
        Me.AinCkBx34.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx34.TabIndex = 101
        Me.AinCkBx34.Text = "Off"
        '
        'AinCkBx53
        '
        Me.AinCkBx53.Location = New System.Drawing.Point(588, 200)
        Me.AinCkBx53.Name = "AinCkBx53"
        Me.AinCkBx53.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx53.TabIndex = 102
        Me.AinCkBx53.Text = "Off"
        '
        'AinCkBx33
        '
        Me.AinCkBx33.Location = New System.Drawing.Point(8, 316)
        Me.AinCkBx33.Name = "AinCkBx33"
        Me.AinCkBx33.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx33.TabIndex = 103
        Me.AinCkBx33.Text = "Off"
        '
        'AInBtn53
        '
        Me.AInBtn53.Location = New System.Drawing.Point(652, 198)
        Me.AInBtn53.Name = "AInBtn53"
        Me.AInBtn53.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn53.TabIndex = 104
        Me.AInBtn53.Text = "Color"
        Me.AInBtn53.UseVisualStyleBackColor = True
        '
        'AInBtn33
        '
        Me.AInBtn33.Location = New System.Drawing.Point(72, 314)
        Me.AInBtn33.Name = "AInBtn33"
        Me.AInBtn33.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn33.TabIndex = 105
        Me.AInBtn33.Text = "Color"
        Me.AInBtn33.UseVisualStyleBackColor = True
        '
        'AinCkBx52
        '
        Me.AinCkBx52.Location = New System.Drawing.Point(588, 171)
        Me.AinCkBx52.Name = "AinCkBx52"
        Me.AinCkBx52.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx52.TabIndex = 106
        Me.AinCkBx52.Text = "Off"
        '
        'AinCkBx32
        '
        Me.AinCkBx32.Location = New System.Drawing.Point(8, 287)
        Me.AinCkBx32.Name = "AinCkBx32"
        Me.AinCkBx32.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx32.TabIndex = 107
        Me.AinCkBx32.Text = "Off"
        '
        'AInBtn51
        '
        Me.AInBtn51.Location = New System.Drawing.Point(652, 140)
        Me.AInBtn51.Name = "AInBtn51"
        Me.AInBtn51.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn51.TabIndex = 108
        Me.AInBtn51.Text = "Color"
        Me.AInBtn51.UseVisualStyleBackColor = True
        '
        'AInBtn31
        '
        Me.AInBtn31.Location = New System.Drawing.Point(72, 256)
        Me.AInBtn31.Name = "AInBtn31"
        Me.AInBtn31.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn31.TabIndex = 109
        Me.AInBtn31.Text = "Color"
        Me.AInBtn31.UseVisualStyleBackColor = True
        '
        'AInBtn52
        '
        Me.AInBtn52.Location = New System.Drawing.Point(652, 169)
        Me.AInBtn52.Name = "AInBtn52"
        Me.AInBtn52.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn52.TabIndex = 110
        Me.AInBtn52.Text = "Color"
        Me.AInBtn52.UseVisualStyleBackColor = True
        '
        'AInBtn32
        '
        Me.AInBtn32.Location = New System.Drawing.Point(72, 285)
        Me.AInBtn32.Name = "AInBtn32"
        Me.AInBtn32.Size = New System.Drawing.Size(60, 26)
        Me.AInBtn32.TabIndex = 111
        Me.AInBtn32.Text = "Color"
        Me.AInBtn32.UseVisualStyleBackColor = True
        '
        'AInTxBx51
        '
        Me.AInTxBx51.Location = New System.Drawing.Point(718, 144)
        Me.AInTxBx51.Name = "AInTxBx51"
        Me.AInTxBx51.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx51.TabIndex = 112
        Me.AInTxBx51.Text = "Monitor 17"
        '
        'AinCkBx51
        '
        Me.AinCkBx51.Location = New System.Drawing.Point(588, 142)
        Me.AinCkBx51.Name = "AinCkBx51"
        Me.AinCkBx51.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx51.TabIndex = 113
        Me.AinCkBx51.Text = "Off"
        '
        'AInTxBx31
        '
        Me.AInTxBx31.Location = New System.Drawing.Point(138, 260)
        Me.AInTxBx31.Name = "AInTxBx31"
        Me.AInTxBx31.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx31.TabIndex = 114
        Me.AInTxBx31.Text = "Monitor 9"
        '
        'AInTxBx53
        '
        Me.AInTxBx53.Location = New System.Drawing.Point(718, 202)
        Me.AInTxBx53.Name = "AInTxBx53"
        Me.AInTxBx53.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx53.TabIndex = 115
        Me.AInTxBx53.Text = "Monitor 19"
        '
        'AinCkBx31
        '
        Me.AinCkBx31.Location = New System.Drawing.Point(8, 258)
        Me.AinCkBx31.Name = "AinCkBx31"
        Me.AinCkBx31.Size = New System.Drawing.Size(60, 22)
        Me.AinCkBx31.TabIndex = 116
        Me.AinCkBx31.Text = "Off"
        '
        'AInTxBx52
        '
        Me.AInTxBx52.Location = New System.Drawing.Point(718, 173)
        Me.AInTxBx52.Name = "AInTxBx52"
        Me.AInTxBx52.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx52.TabIndex = 117
        Me.AInTxBx52.Text = "Monitor 18"
        '
        'AInTxBx33
        '
        Me.AInTxBx33.Location = New System.Drawing.Point(138, 318)
        Me.AInTxBx33.Name = "AInTxBx33"
        Me.AInTxBx33.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx33.TabIndex = 118
        Me.AInTxBx33.Text = "Monitor 11"
        '
        'AInTxBx32
        '
        Me.AInTxBx32.Location = New System.Drawing.Point(138, 289)
        Me.AInTxBx32.Name = "AInTxBx32"
        Me.AInTxBx32.Size = New System.Drawing.Size(200, 20)
        Me.AInTxBx32.TabIndex = 119
        Me.AInTxBx32.Text = "Monitor 10"
        '
        'AxisCmBx64
        '
        Me.AxisCmBx64.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx64.Location = New System.Drawing.Point(924, 344)
        Me.AxisCmBx64.Name = "AxisCmBx64"
        Me.AxisCmBx64.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx64.TabIndex = 120
        '
        'AxisCmBx63
        '
        Me.AxisCmBx63.Items.AddRange(New Object() {"Left Axis", "Right Axis"})
        Me.AxisCmBx63.Location = New System.Drawing.Point(924, 315)
        Me.AxisCmBx63.Name = "AxisCmBx63"
        Me.AxisCmBx63.Size = New System.Drawing.Size(100, 24)
        Me.AxisCmBx63.TabIndex = 121
        '
        'SetupMonitorGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1192, 580)
        Me.Controls.Add(Me.YAxisFont)
        Me.Controls.Add(Me.XAxisFontBtn)
        Me.Controls.Add(Me.RAxisGrpBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.GridLineLbl)
        Me.Controls.Add(Me.GridLineBtn)
        Me.Controls.Add(Me.BackColorLbl)
        Me.Controls.Add(Me.BackColorBtn)
        Me.Controls.Add(Me.LAxisGrpBx)
        Me.Controls.Add(Me.CalcTimeLbl)
        Me.Controls.Add(Me.MaxTimeLbl)
        Me.Controls.Add(Me.SampleBtn)
        Me.Controls.Add(Me.UnitsCmboBx)
        Me.Controls.Add(Me.UnitsLbl)
        Me.Controls.Add(Me.SamRateValue)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "SetupMonitorGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitor Graph Setup"
        Me.RAxisGrpBx.ResumeLayout(False)
        Me.LAxisGrpBx.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
