Partial Class EditReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditReport))
        Me.Part1GpBx = New System.Windows.Forms.GroupBox()
        Me.P1UserTxBx12 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl12 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx11 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl11 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx10 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl10 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx9 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl9 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx8 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl8 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx7 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl7 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx6 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx5 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx4 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx3 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx2 = New System.Windows.Forms.TextBox()
        Me.P1UserTxBx1 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl6 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl5 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl4 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl3 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl1 = New System.Windows.Forms.TextBox()
        Me.P1TempLbl2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RecipeGpBx = New System.Windows.Forms.GroupBox()
        Me.RUserTxBx9 = New System.Windows.Forms.TextBox()
        Me.G1Lbl13 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx12 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx11 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx8 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx10 = New System.Windows.Forms.TextBox()
        Me.G1Lbl16 = New System.Windows.Forms.TextBox()
        Me.G1Lbl15 = New System.Windows.Forms.TextBox()
        Me.G1Lbl12 = New System.Windows.Forms.TextBox()
        Me.G1Lbl14 = New System.Windows.Forms.TextBox()
        Me.UserNotesTxBx = New System.Windows.Forms.TextBox()
        Me.G1Lbl11 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx7 = New System.Windows.Forms.TextBox()
        Me.G1Lbl7 = New System.Windows.Forms.TextBox()
        Me.RunStartTxBx1 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx4 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx3 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx2 = New System.Windows.Forms.TextBox()
        Me.RunEndTxBx1 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx6 = New System.Windows.Forms.TextBox()
        Me.ProfileNameTxBx1 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx5 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx1 = New System.Windows.Forms.TextBox()
        Me.G1Lbl5 = New System.Windows.Forms.TextBox()
        Me.G1Lbl10 = New System.Windows.Forms.TextBox()
        Me.G1Lbl9 = New System.Windows.Forms.TextBox()
        Me.G1Lbl6 = New System.Windows.Forms.TextBox()
        Me.G1Lbl4 = New System.Windows.Forms.TextBox()
        Me.G1Lbl3 = New System.Windows.Forms.TextBox()
        Me.G1Lbl2 = New System.Windows.Forms.TextBox()
        Me.G1Lbl8 = New System.Windows.Forms.TextBox()
        Me.G1Lbl1 = New System.Windows.Forms.TextBox()
        Me.RDateTxBx1 = New System.Windows.Forms.TextBox()
        Me.TitleTxBx3 = New System.Windows.Forms.TextBox()
        Me.TitleTxBx2 = New System.Windows.Forms.TextBox()
        Me.TitleTxBx1 = New System.Windows.Forms.TextBox()
        Me.Part2GpBx = New System.Windows.Forms.GroupBox()
        Me.P2UserTxBx12 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl12 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx11 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl11 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx10 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl10 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx9 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl9 = New System.Windows.Forms.TextBox()
        Me.ReportSaveCkBx = New System.Windows.Forms.CheckBox()
        Me.P2UserTxBx8 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl8 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx7 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl7 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx6 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx5 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx4 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx = New System.Windows.Forms.TextBox()
        Me.P2UserTxBx1 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl6 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl5 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl4 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl3 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl1 = New System.Windows.Forms.TextBox()
        Me.P2TempLbl2 = New System.Windows.Forms.TextBox()
        Me.ReportPathLbl = New System.Windows.Forms.Label()
        Me.FileLocationBtn = New System.Windows.Forms.Button()
        Me.ReportLbl = New System.Windows.Forms.Label()
        Me.SummaryDataCkBx = New System.Windows.Forms.CheckBox()
        Me.TolLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ReportDateLbl = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Part3GpBx = New System.Windows.Forms.GroupBox()
        Me.P3UserTxBx12 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl12 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx11 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl11 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx10 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl10 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx9 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl9 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx8 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl8 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx7 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl7 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx6 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx5 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx4 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx3 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx2 = New System.Windows.Forms.TextBox()
        Me.P3UserTxBx1 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl6 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl5 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl4 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl3 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl1 = New System.Windows.Forms.TextBox()
        Me.P3TempLbl2 = New System.Windows.Forms.TextBox()
        Me.Part4GpBx = New System.Windows.Forms.GroupBox()
        Me.P4UserTxBx12 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl12 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx11 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl11 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx10 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl10 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx9 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl9 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx8 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl8 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx7 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl7 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx6 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx5 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx4 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx3 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx2 = New System.Windows.Forms.TextBox()
        Me.P4UserTxBx1 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl6 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl5 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl4 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl3 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl1 = New System.Windows.Forms.TextBox()
        Me.P4TempLbl2 = New System.Windows.Forms.TextBox()
        Me.TitleTxBx4 = New System.Windows.Forms.TextBox()
        Me.TitleTxBx5 = New System.Windows.Forms.TextBox()
        Me.RUserTxBx13 = New System.Windows.Forms.RichTextBox()
        Me.G1Lbl17 = New System.Windows.Forms.TextBox()
        Me.PDFSaveCkBx = New System.Windows.Forms.CheckBox()
        Me.BatchGrpBx = New System.Windows.Forms.GroupBox()
        Me.Part1GpBx.SuspendLayout()
        Me.RecipeGpBx.SuspendLayout()
        Me.Part2GpBx.SuspendLayout()
        Me.Part3GpBx.SuspendLayout()
        Me.Part4GpBx.SuspendLayout()
        Me.BatchGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Part1GpBx
        '
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx12)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl12)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx11)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl11)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx10)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl10)
        Me.Part1GpBx.Controls.Add(Me.TextBox6)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx9)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl9)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx8)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl8)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx7)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl7)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx6)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx5)
        Me.Part1GpBx.Controls.Add(Me.TextBox8)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx4)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx3)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx2)
        Me.Part1GpBx.Controls.Add(Me.P1UserTxBx1)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl6)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl5)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl4)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl3)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl1)
        Me.Part1GpBx.Controls.Add(Me.P1TempLbl2)
        Me.Part1GpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Part1GpBx.ForeColor = System.Drawing.Color.Black
        Me.Part1GpBx.Location = New System.Drawing.Point(5, 20)
        Me.Part1GpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.Part1GpBx.Name = "Part1GpBx"
        Me.Part1GpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.Part1GpBx.Size = New System.Drawing.Size(272, 272)
        Me.Part1GpBx.TabIndex = 35
        Me.Part1GpBx.TabStop = False
        Me.Part1GpBx.Text = "Parameters A Information"
        '
        'P1UserTxBx12
        '
        Me.P1UserTxBx12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx12.Enabled = False
        Me.P1UserTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx12.Location = New System.Drawing.Point(138, 244)
        Me.P1UserTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx12.Name = "P1UserTxBx12"
        Me.P1UserTxBx12.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx12.TabIndex = 197
        Me.P1UserTxBx12.Text = "Automatically Filled"
        '
        'P1TempLbl12
        '
        Me.P1TempLbl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl12.Location = New System.Drawing.Point(34, 244)
        Me.P1TempLbl12.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl12.Name = "P1TempLbl12"
        Me.P1TempLbl12.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl12.TabIndex = 196
        Me.P1TempLbl12.Text = "Parameter A12:"
        '
        'P1UserTxBx11
        '
        Me.P1UserTxBx11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx11.Enabled = False
        Me.P1UserTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx11.Location = New System.Drawing.Point(138, 224)
        Me.P1UserTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx11.Name = "P1UserTxBx11"
        Me.P1UserTxBx11.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx11.TabIndex = 195
        Me.P1UserTxBx11.Text = "Automatically Filled"
        '
        'P1TempLbl11
        '
        Me.P1TempLbl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl11.Location = New System.Drawing.Point(34, 224)
        Me.P1TempLbl11.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl11.Name = "P1TempLbl11"
        Me.P1TempLbl11.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl11.TabIndex = 194
        Me.P1TempLbl11.Text = "Parameter A11:"
        '
        'P1UserTxBx10
        '
        Me.P1UserTxBx10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx10.Enabled = False
        Me.P1UserTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx10.Location = New System.Drawing.Point(138, 204)
        Me.P1UserTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx10.Name = "P1UserTxBx10"
        Me.P1UserTxBx10.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx10.TabIndex = 193
        Me.P1UserTxBx10.Text = "Automatically Filled"
        '
        'P1TempLbl10
        '
        Me.P1TempLbl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl10.Location = New System.Drawing.Point(34, 204)
        Me.P1TempLbl10.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl10.Name = "P1TempLbl10"
        Me.P1TempLbl10.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl10.TabIndex = 192
        Me.P1TempLbl10.Text = "Parameter A10:"
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Enabled = False
        Me.TextBox6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(138, 184)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(105, 16)
        Me.TextBox6.TabIndex = 191
        Me.TextBox6.Text = "Automatically Filled"
        '
        'P1UserTxBx9
        '
        Me.P1UserTxBx9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx9.Enabled = False
        Me.P1UserTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx9.Location = New System.Drawing.Point(138, 184)
        Me.P1UserTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx9.Name = "P1UserTxBx9"
        Me.P1UserTxBx9.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx9.TabIndex = 191
        Me.P1UserTxBx9.Text = "Automatically Filled"
        '
        'P1TempLbl9
        '
        Me.P1TempLbl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl9.Location = New System.Drawing.Point(35, 184)
        Me.P1TempLbl9.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl9.Name = "P1TempLbl9"
        Me.P1TempLbl9.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl9.TabIndex = 190
        Me.P1TempLbl9.Text = "Parameter A9:"
        '
        'P1UserTxBx8
        '
        Me.P1UserTxBx8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx8.Enabled = False
        Me.P1UserTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx8.Location = New System.Drawing.Point(138, 164)
        Me.P1UserTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx8.Name = "P1UserTxBx8"
        Me.P1UserTxBx8.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx8.TabIndex = 189
        Me.P1UserTxBx8.Text = "Automatically Filled"
        '
        'P1TempLbl8
        '
        Me.P1TempLbl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl8.Location = New System.Drawing.Point(34, 164)
        Me.P1TempLbl8.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl8.Name = "P1TempLbl8"
        Me.P1TempLbl8.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl8.TabIndex = 188
        Me.P1TempLbl8.Text = "Parameter A8:"
        '
        'P1UserTxBx7
        '
        Me.P1UserTxBx7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx7.Enabled = False
        Me.P1UserTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx7.Location = New System.Drawing.Point(138, 144)
        Me.P1UserTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx7.Name = "P1UserTxBx7"
        Me.P1UserTxBx7.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx7.TabIndex = 186
        Me.P1UserTxBx7.Text = "Automatically Filled"
        '
        'P1TempLbl7
        '
        Me.P1TempLbl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl7.Location = New System.Drawing.Point(34, 144)
        Me.P1TempLbl7.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl7.Name = "P1TempLbl7"
        Me.P1TempLbl7.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl7.TabIndex = 185
        Me.P1TempLbl7.Text = "Parameter A7:"
        '
        'P1UserTxBx6
        '
        Me.P1UserTxBx6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx6.Enabled = False
        Me.P1UserTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx6.Location = New System.Drawing.Point(138, 124)
        Me.P1UserTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx6.Name = "P1UserTxBx6"
        Me.P1UserTxBx6.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx6.TabIndex = 26
        Me.P1UserTxBx6.Text = "Automatically Filled"
        '
        'P1UserTxBx5
        '
        Me.P1UserTxBx5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx5.Enabled = False
        Me.P1UserTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx5.Location = New System.Drawing.Point(138, 104)
        Me.P1UserTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx5.Name = "P1UserTxBx5"
        Me.P1UserTxBx5.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx5.TabIndex = 25
        Me.P1UserTxBx5.Text = "Automatically Filled"
        '
        'TextBox8
        '
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox8.Enabled = False
        Me.TextBox8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(138, 84)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(105, 16)
        Me.TextBox8.TabIndex = 23
        Me.TextBox8.Text = "Automatically Filled"
        '
        'P1UserTxBx4
        '
        Me.P1UserTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx4.Enabled = False
        Me.P1UserTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx4.Location = New System.Drawing.Point(138, 84)
        Me.P1UserTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx4.Name = "P1UserTxBx4"
        Me.P1UserTxBx4.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx4.TabIndex = 23
        Me.P1UserTxBx4.Text = "Automatically Filled"
        '
        'P1UserTxBx3
        '
        Me.P1UserTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx3.Enabled = False
        Me.P1UserTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx3.Location = New System.Drawing.Point(138, 64)
        Me.P1UserTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx3.Name = "P1UserTxBx3"
        Me.P1UserTxBx3.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx3.TabIndex = 22
        Me.P1UserTxBx3.Text = "Automatically Filled"
        '
        'P1UserTxBx2
        '
        Me.P1UserTxBx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx2.Enabled = False
        Me.P1UserTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx2.Location = New System.Drawing.Point(138, 44)
        Me.P1UserTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx2.Name = "P1UserTxBx2"
        Me.P1UserTxBx2.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx2.TabIndex = 21
        Me.P1UserTxBx2.Text = "Automatically Filled"
        '
        'P1UserTxBx1
        '
        Me.P1UserTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1UserTxBx1.Enabled = False
        Me.P1UserTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1UserTxBx1.Location = New System.Drawing.Point(138, 24)
        Me.P1UserTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.P1UserTxBx1.Name = "P1UserTxBx1"
        Me.P1UserTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.P1UserTxBx1.TabIndex = 20
        Me.P1UserTxBx1.Text = "Automatically Filled"
        '
        'P1TempLbl6
        '
        Me.P1TempLbl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl6.Location = New System.Drawing.Point(34, 124)
        Me.P1TempLbl6.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl6.Name = "P1TempLbl6"
        Me.P1TempLbl6.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl6.TabIndex = 10
        Me.P1TempLbl6.Text = "Parameter A6:"
        '
        'P1TempLbl5
        '
        Me.P1TempLbl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl5.Location = New System.Drawing.Point(34, 104)
        Me.P1TempLbl5.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl5.Name = "P1TempLbl5"
        Me.P1TempLbl5.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl5.TabIndex = 9
        Me.P1TempLbl5.Text = "Parameter A5:"
        '
        'P1TempLbl4
        '
        Me.P1TempLbl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl4.Location = New System.Drawing.Point(34, 84)
        Me.P1TempLbl4.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl4.Name = "P1TempLbl4"
        Me.P1TempLbl4.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl4.TabIndex = 8
        Me.P1TempLbl4.Text = "Parameter A4:"
        '
        'P1TempLbl3
        '
        Me.P1TempLbl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl3.Location = New System.Drawing.Point(34, 64)
        Me.P1TempLbl3.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl3.Name = "P1TempLbl3"
        Me.P1TempLbl3.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl3.TabIndex = 7
        Me.P1TempLbl3.Text = "Parameter A3:"
        '
        'P1TempLbl1
        '
        Me.P1TempLbl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl1.Location = New System.Drawing.Point(34, 24)
        Me.P1TempLbl1.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl1.Name = "P1TempLbl1"
        Me.P1TempLbl1.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl1.TabIndex = 6
        Me.P1TempLbl1.Text = "Parameter A1:"
        '
        'P1TempLbl2
        '
        Me.P1TempLbl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P1TempLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1TempLbl2.Location = New System.Drawing.Point(34, 44)
        Me.P1TempLbl2.Margin = New System.Windows.Forms.Padding(2)
        Me.P1TempLbl2.Name = "P1TempLbl2"
        Me.P1TempLbl2.Size = New System.Drawing.Size(90, 16)
        Me.P1TempLbl2.TabIndex = 5
        Me.P1TempLbl2.Text = "Parameter A2:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(569, 356)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(286, 180)
        Me.Label2.TabIndex = 190
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'RecipeGpBx
        '
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx9)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl13)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx12)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx11)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx8)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx10)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl16)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl15)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl12)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl14)
        Me.RecipeGpBx.Controls.Add(Me.UserNotesTxBx)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl11)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx7)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl7)
        Me.RecipeGpBx.Controls.Add(Me.RunStartTxBx1)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx4)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx3)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx2)
        Me.RecipeGpBx.Controls.Add(Me.RunEndTxBx1)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx6)
        Me.RecipeGpBx.Controls.Add(Me.ProfileNameTxBx1)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx5)
        Me.RecipeGpBx.Controls.Add(Me.RUserTxBx1)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl5)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl10)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl9)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl6)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl4)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl3)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl2)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl8)
        Me.RecipeGpBx.Controls.Add(Me.G1Lbl1)
        Me.RecipeGpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecipeGpBx.Location = New System.Drawing.Point(3, 181)
        Me.RecipeGpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RecipeGpBx.Name = "RecipeGpBx"
        Me.RecipeGpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.RecipeGpBx.Size = New System.Drawing.Size(774, 160)
        Me.RecipeGpBx.TabIndex = 34
        Me.RecipeGpBx.TabStop = False
        Me.RecipeGpBx.Text = "General Information"
        '
        'RUserTxBx9
        '
        Me.RUserTxBx9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx9.Enabled = False
        Me.RUserTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx9.Location = New System.Drawing.Point(654, 75)
        Me.RUserTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx9.Name = "RUserTxBx9"
        Me.RUserTxBx9.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx9.TabIndex = 33
        Me.RUserTxBx9.Text = "Automatically Filled"
        '
        'G1Lbl13
        '
        Me.G1Lbl13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl13.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl13.Location = New System.Drawing.Point(502, 76)
        Me.G1Lbl13.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl13.Name = "G1Lbl13"
        Me.G1Lbl13.Size = New System.Drawing.Size(149, 16)
        Me.G1Lbl13.TabIndex = 32
        Me.G1Lbl13.Text = "Parameter 3"
        '
        'RUserTxBx12
        '
        Me.RUserTxBx12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx12.Enabled = False
        Me.RUserTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx12.Location = New System.Drawing.Point(379, 96)
        Me.RUserTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx12.Name = "RUserTxBx12"
        Me.RUserTxBx12.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx12.TabIndex = 31
        Me.RUserTxBx12.Text = "Automatically Filled"
        '
        'RUserTxBx11
        '
        Me.RUserTxBx11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx11.Enabled = False
        Me.RUserTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx11.Location = New System.Drawing.Point(378, 75)
        Me.RUserTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx11.Name = "RUserTxBx11"
        Me.RUserTxBx11.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx11.TabIndex = 30
        Me.RUserTxBx11.Text = "Automatically Filled"
        '
        'RUserTxBx8
        '
        Me.RUserTxBx8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx8.Enabled = False
        Me.RUserTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx8.Location = New System.Drawing.Point(655, 55)
        Me.RUserTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx8.Name = "RUserTxBx8"
        Me.RUserTxBx8.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx8.TabIndex = 29
        Me.RUserTxBx8.Text = "Automatically Filled"
        '
        'RUserTxBx10
        '
        Me.RUserTxBx10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx10.Enabled = False
        Me.RUserTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx10.Location = New System.Drawing.Point(654, 95)
        Me.RUserTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx10.Name = "RUserTxBx10"
        Me.RUserTxBx10.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx10.TabIndex = 28
        Me.RUserTxBx10.Text = "Automatically Filled"
        '
        'G1Lbl16
        '
        Me.G1Lbl16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl16.Enabled = False
        Me.G1Lbl16.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl16.Location = New System.Drawing.Point(262, 96)
        Me.G1Lbl16.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl16.Name = "G1Lbl16"
        Me.G1Lbl16.Size = New System.Drawing.Size(106, 16)
        Me.G1Lbl16.TabIndex = 27
        Me.G1Lbl16.Text = "Initial PV 2"
        '
        'G1Lbl15
        '
        Me.G1Lbl15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl15.Enabled = False
        Me.G1Lbl15.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl15.Location = New System.Drawing.Point(261, 75)
        Me.G1Lbl15.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl15.Name = "G1Lbl15"
        Me.G1Lbl15.Size = New System.Drawing.Size(106, 16)
        Me.G1Lbl15.TabIndex = 26
        Me.G1Lbl15.Text = "Initial PV 1"
        '
        'G1Lbl12
        '
        Me.G1Lbl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl12.Location = New System.Drawing.Point(502, 55)
        Me.G1Lbl12.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl12.Name = "G1Lbl12"
        Me.G1Lbl12.Size = New System.Drawing.Size(149, 16)
        Me.G1Lbl12.TabIndex = 25
        Me.G1Lbl12.Text = "Parameter 2"
        '
        'G1Lbl14
        '
        Me.G1Lbl14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl14.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl14.Location = New System.Drawing.Point(503, 96)
        Me.G1Lbl14.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl14.Name = "G1Lbl14"
        Me.G1Lbl14.Size = New System.Drawing.Size(149, 16)
        Me.G1Lbl14.TabIndex = 24
        Me.G1Lbl14.Text = "Parameter 4"
        '
        'UserNotesTxBx
        '
        Me.UserNotesTxBx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UserNotesTxBx.Enabled = False
        Me.UserNotesTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNotesTxBx.Location = New System.Drawing.Point(137, 135)
        Me.UserNotesTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.UserNotesTxBx.Name = "UserNotesTxBx"
        Me.UserNotesTxBx.Size = New System.Drawing.Size(105, 16)
        Me.UserNotesTxBx.TabIndex = 23
        Me.UserNotesTxBx.Text = "Automatically Filled"
        '
        'G1Lbl11
        '
        Me.G1Lbl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl11.Enabled = False
        Me.G1Lbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl11.Location = New System.Drawing.Point(36, 135)
        Me.G1Lbl11.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl11.Name = "G1Lbl11"
        Me.G1Lbl11.Size = New System.Drawing.Size(90, 16)
        Me.G1Lbl11.TabIndex = 22
        Me.G1Lbl11.Text = "User Notes:"
        '
        'RUserTxBx7
        '
        Me.RUserTxBx7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx7.Enabled = False
        Me.RUserTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx7.Location = New System.Drawing.Point(378, 55)
        Me.RUserTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx7.Name = "RUserTxBx7"
        Me.RUserTxBx7.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx7.TabIndex = 21
        Me.RUserTxBx7.Text = "Automatically Filled"
        '
        'G1Lbl7
        '
        Me.G1Lbl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl7.Enabled = False
        Me.G1Lbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl7.Location = New System.Drawing.Point(261, 55)
        Me.G1Lbl7.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl7.Name = "G1Lbl7"
        Me.G1Lbl7.Size = New System.Drawing.Size(106, 16)
        Me.G1Lbl7.TabIndex = 20
        Me.G1Lbl7.Text = "Unload Operator:"
        '
        'RunStartTxBx1
        '
        Me.RunStartTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RunStartTxBx1.Enabled = False
        Me.RunStartTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunStartTxBx1.Location = New System.Drawing.Point(138, 95)
        Me.RunStartTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.RunStartTxBx1.Name = "RunStartTxBx1"
        Me.RunStartTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.RunStartTxBx1.TabIndex = 19
        Me.RunStartTxBx1.Text = "Automatically Filled"
        '
        'RUserTxBx4
        '
        Me.RUserTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx4.Enabled = False
        Me.RUserTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx4.Location = New System.Drawing.Point(137, 75)
        Me.RUserTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx4.Name = "RUserTxBx4"
        Me.RUserTxBx4.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx4.TabIndex = 18
        Me.RUserTxBx4.Text = "Automatically Filled"
        '
        'RUserTxBx3
        '
        Me.RUserTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx3.Enabled = False
        Me.RUserTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx3.Location = New System.Drawing.Point(139, 55)
        Me.RUserTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx3.Name = "RUserTxBx3"
        Me.RUserTxBx3.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx3.TabIndex = 17
        Me.RUserTxBx3.Text = "Automatically Filled"
        '
        'RUserTxBx2
        '
        Me.RUserTxBx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx2.Enabled = False
        Me.RUserTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx2.Location = New System.Drawing.Point(655, 33)
        Me.RUserTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx2.Name = "RUserTxBx2"
        Me.RUserTxBx2.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx2.TabIndex = 16
        Me.RUserTxBx2.Text = "Automatically Filled"
        '
        'RunEndTxBx1
        '
        Me.RunEndTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RunEndTxBx1.Enabled = False
        Me.RunEndTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunEndTxBx1.Location = New System.Drawing.Point(137, 115)
        Me.RunEndTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.RunEndTxBx1.Name = "RunEndTxBx1"
        Me.RunEndTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.RunEndTxBx1.TabIndex = 15
        Me.RunEndTxBx1.Text = "Automatically Filled"
        '
        'RUserTxBx6
        '
        Me.RUserTxBx6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx6.Enabled = False
        Me.RUserTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx6.Location = New System.Drawing.Point(655, 115)
        Me.RUserTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx6.Name = "RUserTxBx6"
        Me.RUserTxBx6.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx6.TabIndex = 13
        Me.RUserTxBx6.Text = "Automatically Filled"
        '
        'ProfileNameTxBx1
        '
        Me.ProfileNameTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ProfileNameTxBx1.Enabled = False
        Me.ProfileNameTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileNameTxBx1.Location = New System.Drawing.Point(138, 33)
        Me.ProfileNameTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.ProfileNameTxBx1.Name = "ProfileNameTxBx1"
        Me.ProfileNameTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.ProfileNameTxBx1.TabIndex = 12
        Me.ProfileNameTxBx1.Text = "Automatically Filled"
        '
        'RUserTxBx5
        '
        Me.RUserTxBx5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx5.Enabled = False
        Me.RUserTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx5.Location = New System.Drawing.Point(378, 33)
        Me.RUserTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx5.Name = "RUserTxBx5"
        Me.RUserTxBx5.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx5.TabIndex = 11
        Me.RUserTxBx5.Text = "Automatically Filled"
        '
        'RUserTxBx1
        '
        Me.RUserTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RUserTxBx1.Enabled = False
        Me.RUserTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx1.Location = New System.Drawing.Point(378, 115)
        Me.RUserTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.RUserTxBx1.Name = "RUserTxBx1"
        Me.RUserTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.RUserTxBx1.TabIndex = 10
        Me.RUserTxBx1.Text = "Automatically Filled"
        '
        'G1Lbl5
        '
        Me.G1Lbl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl5.Enabled = False
        Me.G1Lbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl5.Location = New System.Drawing.Point(37, 115)
        Me.G1Lbl5.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl5.Name = "G1Lbl5"
        Me.G1Lbl5.Size = New System.Drawing.Size(90, 16)
        Me.G1Lbl5.TabIndex = 9
        Me.G1Lbl5.Text = "Run End:"
        '
        'G1Lbl10
        '
        Me.G1Lbl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl10.Location = New System.Drawing.Point(502, 115)
        Me.G1Lbl10.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl10.Name = "G1Lbl10"
        Me.G1Lbl10.Size = New System.Drawing.Size(149, 16)
        Me.G1Lbl10.TabIndex = 7
        Me.G1Lbl10.Text = "Parameter 5"
        '
        'G1Lbl9
        '
        Me.G1Lbl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl9.Enabled = False
        Me.G1Lbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl9.Location = New System.Drawing.Point(37, 33)
        Me.G1Lbl9.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl9.Name = "G1Lbl9"
        Me.G1Lbl9.Size = New System.Drawing.Size(90, 16)
        Me.G1Lbl9.TabIndex = 6
        Me.G1Lbl9.Text = "Recipe name:"
        '
        'G1Lbl6
        '
        Me.G1Lbl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl6.Enabled = False
        Me.G1Lbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl6.Location = New System.Drawing.Point(261, 33)
        Me.G1Lbl6.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl6.Name = "G1Lbl6"
        Me.G1Lbl6.Size = New System.Drawing.Size(106, 16)
        Me.G1Lbl6.TabIndex = 5
        Me.G1Lbl6.Text = "Load Operator:"
        '
        'G1Lbl4
        '
        Me.G1Lbl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl4.Enabled = False
        Me.G1Lbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl4.Location = New System.Drawing.Point(37, 95)
        Me.G1Lbl4.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl4.Name = "G1Lbl4"
        Me.G1Lbl4.Size = New System.Drawing.Size(90, 16)
        Me.G1Lbl4.TabIndex = 4
        Me.G1Lbl4.Text = "Run Start:"
        '
        'G1Lbl3
        '
        Me.G1Lbl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl3.Enabled = False
        Me.G1Lbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl3.Location = New System.Drawing.Point(36, 75)
        Me.G1Lbl3.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl3.Name = "G1Lbl3"
        Me.G1Lbl3.Size = New System.Drawing.Size(90, 16)
        Me.G1Lbl3.TabIndex = 3
        Me.G1Lbl3.Text = "Data File:"
        '
        'G1Lbl2
        '
        Me.G1Lbl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl2.Enabled = False
        Me.G1Lbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl2.Location = New System.Drawing.Point(36, 55)
        Me.G1Lbl2.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl2.Name = "G1Lbl2"
        Me.G1Lbl2.Size = New System.Drawing.Size(99, 16)
        Me.G1Lbl2.TabIndex = 2
        Me.G1Lbl2.Text = "Recipe Modified:"
        '
        'G1Lbl8
        '
        Me.G1Lbl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl8.Location = New System.Drawing.Point(261, 115)
        Me.G1Lbl8.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl8.Name = "G1Lbl8"
        Me.G1Lbl8.Size = New System.Drawing.Size(106, 16)
        Me.G1Lbl8.TabIndex = 0
        Me.G1Lbl8.Text = "Batch ID:"
        '
        'G1Lbl1
        '
        Me.G1Lbl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl1.Location = New System.Drawing.Point(502, 33)
        Me.G1Lbl1.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl1.Name = "G1Lbl1"
        Me.G1Lbl1.Size = New System.Drawing.Size(149, 16)
        Me.G1Lbl1.TabIndex = 1
        Me.G1Lbl1.Text = "Parameter 1"
        '
        'RDateTxBx1
        '
        Me.RDateTxBx1.Enabled = False
        Me.RDateTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDateTxBx1.Location = New System.Drawing.Point(549, 11)
        Me.RDateTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.RDateTxBx1.Name = "RDateTxBx1"
        Me.RDateTxBx1.Size = New System.Drawing.Size(117, 23)
        Me.RDateTxBx1.TabIndex = 14
        Me.RDateTxBx1.Text = "Automatically Filled"
        '
        'TitleTxBx3
        '
        Me.TitleTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTxBx3.Location = New System.Drawing.Point(39, 74)
        Me.TitleTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.TitleTxBx3.Name = "TitleTxBx3"
        Me.TitleTxBx3.Size = New System.Drawing.Size(717, 29)
        Me.TitleTxBx3.TabIndex = 33
        Me.TitleTxBx3.Text = "Miscellaneous Title 3"
        '
        'TitleTxBx2
        '
        Me.TitleTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTxBx2.Location = New System.Drawing.Point(39, 40)
        Me.TitleTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.TitleTxBx2.Name = "TitleTxBx2"
        Me.TitleTxBx2.Size = New System.Drawing.Size(717, 29)
        Me.TitleTxBx2.TabIndex = 32
        Me.TitleTxBx2.Text = "Miscellaneous Title 2"
        '
        'TitleTxBx1
        '
        Me.TitleTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTxBx1.Location = New System.Drawing.Point(39, 7)
        Me.TitleTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.TitleTxBx1.MaxLength = 26
        Me.TitleTxBx1.Name = "TitleTxBx1"
        Me.TitleTxBx1.Size = New System.Drawing.Size(299, 29)
        Me.TitleTxBx1.TabIndex = 31
        Me.TitleTxBx1.Text = "Miscellaneous Title 1"
        '
        'Part2GpBx
        '
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx12)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl12)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx11)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl11)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx10)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl10)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx9)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl9)
        Me.Part2GpBx.Controls.Add(Me.ReportSaveCkBx)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx8)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl8)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx7)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl7)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx6)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx5)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx4)
        Me.Part2GpBx.Controls.Add(Me.TextBox2)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx3)
        Me.Part2GpBx.Controls.Add(Me.TextBox4)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx)
        Me.Part2GpBx.Controls.Add(Me.P2UserTxBx1)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl6)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl5)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl4)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl3)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl1)
        Me.Part2GpBx.Controls.Add(Me.P2TempLbl2)
        Me.Part2GpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Part2GpBx.ForeColor = System.Drawing.Color.Black
        Me.Part2GpBx.Location = New System.Drawing.Point(281, 20)
        Me.Part2GpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.Part2GpBx.Name = "Part2GpBx"
        Me.Part2GpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.Part2GpBx.Size = New System.Drawing.Size(272, 272)
        Me.Part2GpBx.TabIndex = 38
        Me.Part2GpBx.TabStop = False
        Me.Part2GpBx.Text = "Parameters B Information"
        '
        'P2UserTxBx12
        '
        Me.P2UserTxBx12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx12.Enabled = False
        Me.P2UserTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx12.Location = New System.Drawing.Point(138, 244)
        Me.P2UserTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx12.Name = "P2UserTxBx12"
        Me.P2UserTxBx12.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx12.TabIndex = 487
        Me.P2UserTxBx12.Text = "Automatically Filled"
        '
        'P2TempLbl12
        '
        Me.P2TempLbl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl12.Location = New System.Drawing.Point(34, 244)
        Me.P2TempLbl12.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl12.Name = "P2TempLbl12"
        Me.P2TempLbl12.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl12.TabIndex = 486
        Me.P2TempLbl12.Text = "Parameter B12:"
        '
        'P2UserTxBx11
        '
        Me.P2UserTxBx11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx11.Enabled = False
        Me.P2UserTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx11.Location = New System.Drawing.Point(138, 224)
        Me.P2UserTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx11.Name = "P2UserTxBx11"
        Me.P2UserTxBx11.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx11.TabIndex = 485
        Me.P2UserTxBx11.Text = "Automatically Filled"
        '
        'P2TempLbl11
        '
        Me.P2TempLbl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl11.Location = New System.Drawing.Point(34, 224)
        Me.P2TempLbl11.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl11.Name = "P2TempLbl11"
        Me.P2TempLbl11.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl11.TabIndex = 484
        Me.P2TempLbl11.Text = "Parameter B11:"
        '
        'P2UserTxBx10
        '
        Me.P2UserTxBx10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx10.Enabled = False
        Me.P2UserTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx10.Location = New System.Drawing.Point(138, 204)
        Me.P2UserTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx10.Name = "P2UserTxBx10"
        Me.P2UserTxBx10.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx10.TabIndex = 483
        Me.P2UserTxBx10.Text = "Automatically Filled"
        '
        'P2TempLbl10
        '
        Me.P2TempLbl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl10.Location = New System.Drawing.Point(34, 204)
        Me.P2TempLbl10.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl10.Name = "P2TempLbl10"
        Me.P2TempLbl10.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl10.TabIndex = 482
        Me.P2TempLbl10.Text = "Parameter B10:"
        '
        'P2UserTxBx9
        '
        Me.P2UserTxBx9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx9.Enabled = False
        Me.P2UserTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx9.Location = New System.Drawing.Point(138, 184)
        Me.P2UserTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx9.Name = "P2UserTxBx9"
        Me.P2UserTxBx9.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx9.TabIndex = 481
        Me.P2UserTxBx9.Text = "Automatically Filled"
        '
        'P2TempLbl9
        '
        Me.P2TempLbl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl9.Location = New System.Drawing.Point(34, 184)
        Me.P2TempLbl9.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl9.Name = "P2TempLbl9"
        Me.P2TempLbl9.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl9.TabIndex = 480
        Me.P2TempLbl9.Text = "Parameter B9:"
        '
        'ReportSaveCkBx
        '
        Me.ReportSaveCkBx.AutoSize = True
        Me.ReportSaveCkBx.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportSaveCkBx.Location = New System.Drawing.Point(380, 249)
        Me.ReportSaveCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ReportSaveCkBx.Name = "ReportSaveCkBx"
        Me.ReportSaveCkBx.Size = New System.Drawing.Size(176, 19)
        Me.ReportSaveCkBx.TabIndex = 479
        Me.ReportSaveCkBx.Text = "Automatically save PDF file"
        Me.ReportSaveCkBx.UseVisualStyleBackColor = True
        '
        'P2UserTxBx8
        '
        Me.P2UserTxBx8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx8.Enabled = False
        Me.P2UserTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx8.Location = New System.Drawing.Point(138, 164)
        Me.P2UserTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx8.Name = "P2UserTxBx8"
        Me.P2UserTxBx8.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx8.TabIndex = 196
        Me.P2UserTxBx8.Text = "Automatically Filled"
        '
        'P2TempLbl8
        '
        Me.P2TempLbl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl8.Location = New System.Drawing.Point(34, 164)
        Me.P2TempLbl8.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl8.Name = "P2TempLbl8"
        Me.P2TempLbl8.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl8.TabIndex = 195
        Me.P2TempLbl8.Text = "Parameter B8:"
        '
        'P2UserTxBx7
        '
        Me.P2UserTxBx7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx7.Enabled = False
        Me.P2UserTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx7.Location = New System.Drawing.Point(138, 144)
        Me.P2UserTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx7.Name = "P2UserTxBx7"
        Me.P2UserTxBx7.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx7.TabIndex = 193
        Me.P2UserTxBx7.Text = "Automatically Filled"
        '
        'P2TempLbl7
        '
        Me.P2TempLbl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl7.Location = New System.Drawing.Point(34, 144)
        Me.P2TempLbl7.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl7.Name = "P2TempLbl7"
        Me.P2TempLbl7.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl7.TabIndex = 192
        Me.P2TempLbl7.Text = "Parameter B7:"
        '
        'P2UserTxBx6
        '
        Me.P2UserTxBx6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx6.Enabled = False
        Me.P2UserTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx6.Location = New System.Drawing.Point(138, 124)
        Me.P2UserTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx6.Name = "P2UserTxBx6"
        Me.P2UserTxBx6.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx6.TabIndex = 26
        Me.P2UserTxBx6.Text = "Automatically Filled"
        '
        'P2UserTxBx5
        '
        Me.P2UserTxBx5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx5.Enabled = False
        Me.P2UserTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx5.Location = New System.Drawing.Point(138, 104)
        Me.P2UserTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx5.Name = "P2UserTxBx5"
        Me.P2UserTxBx5.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx5.TabIndex = 25
        Me.P2UserTxBx5.Text = "Automatically Filled"
        '
        'P2UserTxBx4
        '
        Me.P2UserTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx4.Enabled = False
        Me.P2UserTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx4.Location = New System.Drawing.Point(138, 84)
        Me.P2UserTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx4.Name = "P2UserTxBx4"
        Me.P2UserTxBx4.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx4.TabIndex = 23
        Me.P2UserTxBx4.Text = "Automatically Filled"
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(138, 64)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(105, 16)
        Me.TextBox2.TabIndex = 22
        Me.TextBox2.Text = "Automatically Filled"
        '
        'P2UserTxBx3
        '
        Me.P2UserTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx3.Enabled = False
        Me.P2UserTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx3.Location = New System.Drawing.Point(137, 61)
        Me.P2UserTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx3.Name = "P2UserTxBx3"
        Me.P2UserTxBx3.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx3.TabIndex = 22
        Me.P2UserTxBx3.Text = "Automatically Filled"
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(138, 44)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(105, 16)
        Me.TextBox4.TabIndex = 21
        Me.TextBox4.Text = "Automatically Filled"
        '
        'P2UserTxBx
        '
        Me.P2UserTxBx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx.Enabled = False
        Me.P2UserTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx.Location = New System.Drawing.Point(137, 41)
        Me.P2UserTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx.Name = "P2UserTxBx"
        Me.P2UserTxBx.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx.TabIndex = 21
        Me.P2UserTxBx.Text = "Automatically Filled"
        '
        'P2UserTxBx1
        '
        Me.P2UserTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2UserTxBx1.Enabled = False
        Me.P2UserTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2UserTxBx1.Location = New System.Drawing.Point(138, 24)
        Me.P2UserTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.P2UserTxBx1.Name = "P2UserTxBx1"
        Me.P2UserTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.P2UserTxBx1.TabIndex = 20
        Me.P2UserTxBx1.Text = "Automatically Filled"
        '
        'P2TempLbl6
        '
        Me.P2TempLbl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl6.Location = New System.Drawing.Point(34, 124)
        Me.P2TempLbl6.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl6.Name = "P2TempLbl6"
        Me.P2TempLbl6.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl6.TabIndex = 10
        Me.P2TempLbl6.Text = "Parameter B6:"
        '
        'P2TempLbl5
        '
        Me.P2TempLbl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl5.Location = New System.Drawing.Point(34, 104)
        Me.P2TempLbl5.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl5.Name = "P2TempLbl5"
        Me.P2TempLbl5.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl5.TabIndex = 9
        Me.P2TempLbl5.Text = "Parameter B5:"
        '
        'P2TempLbl4
        '
        Me.P2TempLbl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl4.Location = New System.Drawing.Point(34, 84)
        Me.P2TempLbl4.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl4.Name = "P2TempLbl4"
        Me.P2TempLbl4.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl4.TabIndex = 8
        Me.P2TempLbl4.Text = "Parameter B4:"
        '
        'P2TempLbl3
        '
        Me.P2TempLbl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl3.Location = New System.Drawing.Point(34, 64)
        Me.P2TempLbl3.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl3.Name = "P2TempLbl3"
        Me.P2TempLbl3.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl3.TabIndex = 7
        Me.P2TempLbl3.Text = "Parameter B3:"
        '
        'P2TempLbl1
        '
        Me.P2TempLbl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl1.Location = New System.Drawing.Point(34, 24)
        Me.P2TempLbl1.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl1.Name = "P2TempLbl1"
        Me.P2TempLbl1.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl1.TabIndex = 6
        Me.P2TempLbl1.Text = "Parameter B1:"
        '
        'P2TempLbl2
        '
        Me.P2TempLbl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P2TempLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2TempLbl2.Location = New System.Drawing.Point(34, 44)
        Me.P2TempLbl2.Margin = New System.Windows.Forms.Padding(2)
        Me.P2TempLbl2.Name = "P2TempLbl2"
        Me.P2TempLbl2.Size = New System.Drawing.Size(90, 16)
        Me.P2TempLbl2.TabIndex = 5
        Me.P2TempLbl2.Text = "Parameter B2:"
        '
        'ReportPathLbl
        '
        Me.ReportPathLbl.AutoSize = True
        Me.ReportPathLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportPathLbl.Location = New System.Drawing.Point(589, 816)
        Me.ReportPathLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ReportPathLbl.Name = "ReportPathLbl"
        Me.ReportPathLbl.Size = New System.Drawing.Size(55, 16)
        Me.ReportPathLbl.TabIndex = 478
        Me.ReportPathLbl.Text = "File Path"
        '
        'FileLocationBtn
        '
        Me.FileLocationBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocationBtn.Location = New System.Drawing.Point(592, 855)
        Me.FileLocationBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.FileLocationBtn.Name = "FileLocationBtn"
        Me.FileLocationBtn.Size = New System.Drawing.Size(114, 67)
        Me.FileLocationBtn.TabIndex = 477
        Me.FileLocationBtn.Text = "Change PDF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File Location"
        Me.FileLocationBtn.UseVisualStyleBackColor = True
        '
        'ReportLbl
        '
        Me.ReportLbl.AutoSize = True
        Me.ReportLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportLbl.Location = New System.Drawing.Point(589, 796)
        Me.ReportLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ReportLbl.Name = "ReportLbl"
        Me.ReportLbl.Size = New System.Drawing.Size(122, 16)
        Me.ReportLbl.TabIndex = 476
        Me.ReportLbl.Text = "Report File Location:"
        '
        'SummaryDataCkBx
        '
        Me.SummaryDataCkBx.AutoSize = True
        Me.SummaryDataCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryDataCkBx.Location = New System.Drawing.Point(572, 716)
        Me.SummaryDataCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.SummaryDataCkBx.Name = "SummaryDataCkBx"
        Me.SummaryDataCkBx.Size = New System.Drawing.Size(217, 36)
        Me.SummaryDataCkBx.TabIndex = 198
        Me.SummaryDataCkBx.Text = "Include Profile Summary Data and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Graph of Data Logged in P" &
    "DF File"
        Me.SummaryDataCkBx.UseVisualStyleBackColor = True
        '
        'TolLbl
        '
        Me.TolLbl.AutoSize = True
        Me.TolLbl.BackColor = System.Drawing.SystemColors.Info
        Me.TolLbl.Location = New System.Drawing.Point(569, 555)
        Me.TolLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TolLbl.Name = "TolLbl"
        Me.TolLbl.Size = New System.Drawing.Size(284, 90)
        Me.TolLbl.TabIndex = 197
        Me.TolLbl.Text = resources.GetString("TolLbl.Text")
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(291, 925)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Save and Exit"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'ReportDateLbl
        '
        Me.ReportDateLbl.AutoSize = True
        Me.ReportDateLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportDateLbl.Location = New System.Drawing.Point(438, 10)
        Me.ReportDateLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ReportDateLbl.Name = "ReportDateLbl"
        Me.ReportDateLbl.Size = New System.Drawing.Size(107, 21)
        Me.ReportDateLbl.TabIndex = 185
        Me.ReportDateLbl.Text = "Report Date:"
        '
        'Part3GpBx
        '
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx12)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl12)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx11)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl11)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx10)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl10)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx9)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl9)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx8)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl8)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx7)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl7)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx6)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx5)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx4)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx3)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx2)
        Me.Part3GpBx.Controls.Add(Me.P3UserTxBx1)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl6)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl5)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl4)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl3)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl1)
        Me.Part3GpBx.Controls.Add(Me.P3TempLbl2)
        Me.Part3GpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Part3GpBx.ForeColor = System.Drawing.Color.Black
        Me.Part3GpBx.Location = New System.Drawing.Point(5, 298)
        Me.Part3GpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.Part3GpBx.Name = "Part3GpBx"
        Me.Part3GpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.Part3GpBx.Size = New System.Drawing.Size(272, 272)
        Me.Part3GpBx.TabIndex = 479
        Me.Part3GpBx.TabStop = False
        Me.Part3GpBx.Text = "Parameters C Information"
        '
        'P3UserTxBx12
        '
        Me.P3UserTxBx12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx12.Enabled = False
        Me.P3UserTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx12.Location = New System.Drawing.Point(138, 243)
        Me.P3UserTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx12.Name = "P3UserTxBx12"
        Me.P3UserTxBx12.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx12.TabIndex = 203
        Me.P3UserTxBx12.Text = "Automatically Filled"
        '
        'P3TempLbl12
        '
        Me.P3TempLbl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl12.Location = New System.Drawing.Point(34, 243)
        Me.P3TempLbl12.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl12.Name = "P3TempLbl12"
        Me.P3TempLbl12.Size = New System.Drawing.Size(90, 15)
        Me.P3TempLbl12.TabIndex = 202
        Me.P3TempLbl12.Text = "Parameter C12:"
        '
        'P3UserTxBx11
        '
        Me.P3UserTxBx11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx11.Enabled = False
        Me.P3UserTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx11.Location = New System.Drawing.Point(138, 223)
        Me.P3UserTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx11.Name = "P3UserTxBx11"
        Me.P3UserTxBx11.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx11.TabIndex = 201
        Me.P3UserTxBx11.Text = "Automatically Filled"
        '
        'P3TempLbl11
        '
        Me.P3TempLbl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl11.Location = New System.Drawing.Point(34, 224)
        Me.P3TempLbl11.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl11.Name = "P3TempLbl11"
        Me.P3TempLbl11.Size = New System.Drawing.Size(90, 15)
        Me.P3TempLbl11.TabIndex = 200
        Me.P3TempLbl11.Text = "Parameter C11:"
        '
        'P3UserTxBx10
        '
        Me.P3UserTxBx10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx10.Enabled = False
        Me.P3UserTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx10.Location = New System.Drawing.Point(138, 203)
        Me.P3UserTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx10.Name = "P3UserTxBx10"
        Me.P3UserTxBx10.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx10.TabIndex = 199
        Me.P3UserTxBx10.Text = "Automatically Filled"
        '
        'P3TempLbl10
        '
        Me.P3TempLbl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl10.Location = New System.Drawing.Point(34, 204)
        Me.P3TempLbl10.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl10.Name = "P3TempLbl10"
        Me.P3TempLbl10.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl10.TabIndex = 198
        Me.P3TempLbl10.Text = "Parameter C10:"
        '
        'P3UserTxBx9
        '
        Me.P3UserTxBx9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx9.Enabled = False
        Me.P3UserTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx9.Location = New System.Drawing.Point(138, 184)
        Me.P3UserTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx9.Name = "P3UserTxBx9"
        Me.P3UserTxBx9.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx9.TabIndex = 197
        Me.P3UserTxBx9.Text = "Automatically Filled"
        '
        'P3TempLbl9
        '
        Me.P3TempLbl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl9.Location = New System.Drawing.Point(34, 184)
        Me.P3TempLbl9.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl9.Name = "P3TempLbl9"
        Me.P3TempLbl9.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl9.TabIndex = 196
        Me.P3TempLbl9.Text = "Parameter C9:"
        '
        'P3UserTxBx8
        '
        Me.P3UserTxBx8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx8.Enabled = False
        Me.P3UserTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx8.Location = New System.Drawing.Point(138, 164)
        Me.P3UserTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx8.Name = "P3UserTxBx8"
        Me.P3UserTxBx8.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx8.TabIndex = 189
        Me.P3UserTxBx8.Text = "Automatically Filled"
        '
        'P3TempLbl8
        '
        Me.P3TempLbl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl8.Location = New System.Drawing.Point(34, 164)
        Me.P3TempLbl8.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl8.Name = "P3TempLbl8"
        Me.P3TempLbl8.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl8.TabIndex = 188
        Me.P3TempLbl8.Text = "Parameter C8:"
        '
        'P3UserTxBx7
        '
        Me.P3UserTxBx7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx7.Enabled = False
        Me.P3UserTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx7.Location = New System.Drawing.Point(138, 144)
        Me.P3UserTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx7.Name = "P3UserTxBx7"
        Me.P3UserTxBx7.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx7.TabIndex = 186
        Me.P3UserTxBx7.Text = "Automatically Filled"
        '
        'P3TempLbl7
        '
        Me.P3TempLbl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl7.Location = New System.Drawing.Point(34, 144)
        Me.P3TempLbl7.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl7.Name = "P3TempLbl7"
        Me.P3TempLbl7.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl7.TabIndex = 185
        Me.P3TempLbl7.Text = "Parameter C7:"
        '
        'P3UserTxBx6
        '
        Me.P3UserTxBx6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx6.Enabled = False
        Me.P3UserTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx6.Location = New System.Drawing.Point(138, 124)
        Me.P3UserTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx6.Name = "P3UserTxBx6"
        Me.P3UserTxBx6.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx6.TabIndex = 26
        Me.P3UserTxBx6.Text = "Automatically Filled"
        '
        'P3UserTxBx5
        '
        Me.P3UserTxBx5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx5.Enabled = False
        Me.P3UserTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx5.Location = New System.Drawing.Point(138, 104)
        Me.P3UserTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx5.Name = "P3UserTxBx5"
        Me.P3UserTxBx5.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx5.TabIndex = 25
        Me.P3UserTxBx5.Text = "Automatically Filled"
        '
        'P3UserTxBx4
        '
        Me.P3UserTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx4.Enabled = False
        Me.P3UserTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx4.Location = New System.Drawing.Point(138, 84)
        Me.P3UserTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx4.Name = "P3UserTxBx4"
        Me.P3UserTxBx4.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx4.TabIndex = 23
        Me.P3UserTxBx4.Text = "Automatically Filled"
        '
        'P3UserTxBx3
        '
        Me.P3UserTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx3.Enabled = False
        Me.P3UserTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx3.Location = New System.Drawing.Point(138, 64)
        Me.P3UserTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx3.Name = "P3UserTxBx3"
        Me.P3UserTxBx3.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx3.TabIndex = 22
        Me.P3UserTxBx3.Text = "Automatically Filled"
        '
        'P3UserTxBx2
        '
        Me.P3UserTxBx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx2.Enabled = False
        Me.P3UserTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx2.Location = New System.Drawing.Point(138, 44)
        Me.P3UserTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx2.Name = "P3UserTxBx2"
        Me.P3UserTxBx2.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx2.TabIndex = 21
        Me.P3UserTxBx2.Text = "Automatically Filled"
        '
        'P3UserTxBx1
        '
        Me.P3UserTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3UserTxBx1.Enabled = False
        Me.P3UserTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3UserTxBx1.Location = New System.Drawing.Point(138, 24)
        Me.P3UserTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.P3UserTxBx1.Name = "P3UserTxBx1"
        Me.P3UserTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.P3UserTxBx1.TabIndex = 20
        Me.P3UserTxBx1.Text = "Automatically Filled"
        '
        'P3TempLbl6
        '
        Me.P3TempLbl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl6.Location = New System.Drawing.Point(34, 124)
        Me.P3TempLbl6.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl6.Name = "P3TempLbl6"
        Me.P3TempLbl6.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl6.TabIndex = 10
        Me.P3TempLbl6.Text = "Parameter C6:"
        '
        'P3TempLbl5
        '
        Me.P3TempLbl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl5.Location = New System.Drawing.Point(34, 104)
        Me.P3TempLbl5.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl5.Name = "P3TempLbl5"
        Me.P3TempLbl5.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl5.TabIndex = 9
        Me.P3TempLbl5.Text = "Parameter C5:"
        '
        'P3TempLbl4
        '
        Me.P3TempLbl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl4.Location = New System.Drawing.Point(34, 84)
        Me.P3TempLbl4.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl4.Name = "P3TempLbl4"
        Me.P3TempLbl4.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl4.TabIndex = 8
        Me.P3TempLbl4.Text = "Parameter C4:"
        '
        'P3TempLbl3
        '
        Me.P3TempLbl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl3.Location = New System.Drawing.Point(34, 64)
        Me.P3TempLbl3.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl3.Name = "P3TempLbl3"
        Me.P3TempLbl3.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl3.TabIndex = 7
        Me.P3TempLbl3.Text = "Parameter C3:"
        '
        'P3TempLbl1
        '
        Me.P3TempLbl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl1.Location = New System.Drawing.Point(34, 24)
        Me.P3TempLbl1.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl1.Name = "P3TempLbl1"
        Me.P3TempLbl1.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl1.TabIndex = 6
        Me.P3TempLbl1.Text = "Parameter C1:"
        '
        'P3TempLbl2
        '
        Me.P3TempLbl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P3TempLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P3TempLbl2.Location = New System.Drawing.Point(34, 44)
        Me.P3TempLbl2.Margin = New System.Windows.Forms.Padding(2)
        Me.P3TempLbl2.Name = "P3TempLbl2"
        Me.P3TempLbl2.Size = New System.Drawing.Size(90, 16)
        Me.P3TempLbl2.TabIndex = 5
        Me.P3TempLbl2.Text = "Parameter C2:"
        '
        'Part4GpBx
        '
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx12)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl12)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx11)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl11)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx10)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl10)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx9)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl9)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx8)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl8)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx7)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl7)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx6)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx5)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx4)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx3)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx2)
        Me.Part4GpBx.Controls.Add(Me.P4UserTxBx1)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl6)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl5)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl4)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl3)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl1)
        Me.Part4GpBx.Controls.Add(Me.P4TempLbl2)
        Me.Part4GpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Part4GpBx.ForeColor = System.Drawing.Color.Black
        Me.Part4GpBx.Location = New System.Drawing.Point(281, 298)
        Me.Part4GpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.Part4GpBx.Name = "Part4GpBx"
        Me.Part4GpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.Part4GpBx.Size = New System.Drawing.Size(272, 272)
        Me.Part4GpBx.TabIndex = 480
        Me.Part4GpBx.TabStop = False
        Me.Part4GpBx.Text = "Parameters D Information"
        '
        'P4UserTxBx12
        '
        Me.P4UserTxBx12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx12.Enabled = False
        Me.P4UserTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx12.Location = New System.Drawing.Point(138, 242)
        Me.P4UserTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx12.Name = "P4UserTxBx12"
        Me.P4UserTxBx12.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx12.TabIndex = 203
        Me.P4UserTxBx12.Text = "Automatically Filled"
        '
        'P4TempLbl12
        '
        Me.P4TempLbl12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl12.Location = New System.Drawing.Point(34, 243)
        Me.P4TempLbl12.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl12.Name = "P4TempLbl12"
        Me.P4TempLbl12.Size = New System.Drawing.Size(90, 15)
        Me.P4TempLbl12.TabIndex = 202
        Me.P4TempLbl12.Text = "Parameter D12:"
        '
        'P4UserTxBx11
        '
        Me.P4UserTxBx11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx11.Enabled = False
        Me.P4UserTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx11.Location = New System.Drawing.Point(138, 223)
        Me.P4UserTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx11.Name = "P4UserTxBx11"
        Me.P4UserTxBx11.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx11.TabIndex = 201
        Me.P4UserTxBx11.Text = "Automatically Filled"
        '
        'P4TempLbl11
        '
        Me.P4TempLbl11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl11.Location = New System.Drawing.Point(34, 224)
        Me.P4TempLbl11.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl11.Name = "P4TempLbl11"
        Me.P4TempLbl11.Size = New System.Drawing.Size(90, 15)
        Me.P4TempLbl11.TabIndex = 200
        Me.P4TempLbl11.Text = "Parameter D11:"
        '
        'P4UserTxBx10
        '
        Me.P4UserTxBx10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx10.Enabled = False
        Me.P4UserTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx10.Location = New System.Drawing.Point(138, 204)
        Me.P4UserTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx10.Name = "P4UserTxBx10"
        Me.P4UserTxBx10.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx10.TabIndex = 199
        Me.P4UserTxBx10.Text = "Automatically Filled"
        '
        'P4TempLbl10
        '
        Me.P4TempLbl10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl10.Location = New System.Drawing.Point(34, 204)
        Me.P4TempLbl10.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl10.Name = "P4TempLbl10"
        Me.P4TempLbl10.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl10.TabIndex = 198
        Me.P4TempLbl10.Text = "Parameter D10:"
        '
        'P4UserTxBx9
        '
        Me.P4UserTxBx9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx9.Enabled = False
        Me.P4UserTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx9.Location = New System.Drawing.Point(138, 184)
        Me.P4UserTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx9.Name = "P4UserTxBx9"
        Me.P4UserTxBx9.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx9.TabIndex = 197
        Me.P4UserTxBx9.Text = "Automatically Filled"
        '
        'P4TempLbl9
        '
        Me.P4TempLbl9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl9.Location = New System.Drawing.Point(34, 184)
        Me.P4TempLbl9.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl9.Name = "P4TempLbl9"
        Me.P4TempLbl9.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl9.TabIndex = 196
        Me.P4TempLbl9.Text = "Parameter D9:"
        '
        'P4UserTxBx8
        '
        Me.P4UserTxBx8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx8.Enabled = False
        Me.P4UserTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx8.Location = New System.Drawing.Point(138, 165)
        Me.P4UserTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx8.Name = "P4UserTxBx8"
        Me.P4UserTxBx8.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx8.TabIndex = 189
        Me.P4UserTxBx8.Text = "Automatically Filled"
        '
        'P4TempLbl8
        '
        Me.P4TempLbl8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl8.Location = New System.Drawing.Point(34, 164)
        Me.P4TempLbl8.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl8.Name = "P4TempLbl8"
        Me.P4TempLbl8.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl8.TabIndex = 188
        Me.P4TempLbl8.Text = "Parameter D8:"
        '
        'P4UserTxBx7
        '
        Me.P4UserTxBx7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx7.Enabled = False
        Me.P4UserTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx7.Location = New System.Drawing.Point(138, 144)
        Me.P4UserTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx7.Name = "P4UserTxBx7"
        Me.P4UserTxBx7.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx7.TabIndex = 186
        Me.P4UserTxBx7.Text = "Automatically Filled"
        '
        'P4TempLbl7
        '
        Me.P4TempLbl7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl7.Location = New System.Drawing.Point(34, 144)
        Me.P4TempLbl7.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl7.Name = "P4TempLbl7"
        Me.P4TempLbl7.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl7.TabIndex = 185
        Me.P4TempLbl7.Text = "Parameter D7:"
        '
        'P4UserTxBx6
        '
        Me.P4UserTxBx6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx6.Enabled = False
        Me.P4UserTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx6.Location = New System.Drawing.Point(138, 124)
        Me.P4UserTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx6.Name = "P4UserTxBx6"
        Me.P4UserTxBx6.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx6.TabIndex = 26
        Me.P4UserTxBx6.Text = "Automatically Filled"
        '
        'P4UserTxBx5
        '
        Me.P4UserTxBx5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx5.Enabled = False
        Me.P4UserTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx5.Location = New System.Drawing.Point(138, 104)
        Me.P4UserTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx5.Name = "P4UserTxBx5"
        Me.P4UserTxBx5.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx5.TabIndex = 25
        Me.P4UserTxBx5.Text = "Automatically Filled"
        '
        'P4UserTxBx4
        '
        Me.P4UserTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx4.Enabled = False
        Me.P4UserTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx4.Location = New System.Drawing.Point(138, 84)
        Me.P4UserTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx4.Name = "P4UserTxBx4"
        Me.P4UserTxBx4.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx4.TabIndex = 23
        Me.P4UserTxBx4.Text = "Automatically Filled"
        '
        'P4UserTxBx3
        '
        Me.P4UserTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx3.Enabled = False
        Me.P4UserTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx3.Location = New System.Drawing.Point(138, 64)
        Me.P4UserTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx3.Name = "P4UserTxBx3"
        Me.P4UserTxBx3.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx3.TabIndex = 22
        Me.P4UserTxBx3.Text = "Automatically Filled"
        '
        'P4UserTxBx2
        '
        Me.P4UserTxBx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx2.Enabled = False
        Me.P4UserTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx2.Location = New System.Drawing.Point(138, 44)
        Me.P4UserTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx2.Name = "P4UserTxBx2"
        Me.P4UserTxBx2.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx2.TabIndex = 21
        Me.P4UserTxBx2.Text = "Automatically Filled"
        '
        'P4UserTxBx1
        '
        Me.P4UserTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4UserTxBx1.Enabled = False
        Me.P4UserTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4UserTxBx1.Location = New System.Drawing.Point(138, 24)
        Me.P4UserTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.P4UserTxBx1.Name = "P4UserTxBx1"
        Me.P4UserTxBx1.Size = New System.Drawing.Size(105, 16)
        Me.P4UserTxBx1.TabIndex = 20
        Me.P4UserTxBx1.Text = "Automatically Filled"
        '
        'P4TempLbl6
        '
        Me.P4TempLbl6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl6.Location = New System.Drawing.Point(34, 124)
        Me.P4TempLbl6.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl6.Name = "P4TempLbl6"
        Me.P4TempLbl6.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl6.TabIndex = 10
        Me.P4TempLbl6.Text = "Parameter D6:"
        '
        'P4TempLbl5
        '
        Me.P4TempLbl5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl5.Location = New System.Drawing.Point(34, 104)
        Me.P4TempLbl5.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl5.Name = "P4TempLbl5"
        Me.P4TempLbl5.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl5.TabIndex = 9
        Me.P4TempLbl5.Text = "Parameter D5:"
        '
        'P4TempLbl4
        '
        Me.P4TempLbl4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl4.Location = New System.Drawing.Point(34, 84)
        Me.P4TempLbl4.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl4.Name = "P4TempLbl4"
        Me.P4TempLbl4.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl4.TabIndex = 8
        Me.P4TempLbl4.Text = "Parameter D4:"
        '
        'P4TempLbl3
        '
        Me.P4TempLbl3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl3.Location = New System.Drawing.Point(34, 64)
        Me.P4TempLbl3.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl3.Name = "P4TempLbl3"
        Me.P4TempLbl3.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl3.TabIndex = 7
        Me.P4TempLbl3.Text = "Parameter D3:"
        '
        'P4TempLbl1
        '
        Me.P4TempLbl1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl1.Location = New System.Drawing.Point(34, 24)
        Me.P4TempLbl1.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl1.Name = "P4TempLbl1"
        Me.P4TempLbl1.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl1.TabIndex = 6
        Me.P4TempLbl1.Text = "Parameter D1:"
        '
        'P4TempLbl2
        '
        Me.P4TempLbl2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.P4TempLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P4TempLbl2.Location = New System.Drawing.Point(34, 44)
        Me.P4TempLbl2.Margin = New System.Windows.Forms.Padding(2)
        Me.P4TempLbl2.Name = "P4TempLbl2"
        Me.P4TempLbl2.Size = New System.Drawing.Size(90, 16)
        Me.P4TempLbl2.TabIndex = 5
        Me.P4TempLbl2.Text = "Parameter D2:"
        '
        'TitleTxBx4
        '
        Me.TitleTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTxBx4.Location = New System.Drawing.Point(39, 108)
        Me.TitleTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.TitleTxBx4.Name = "TitleTxBx4"
        Me.TitleTxBx4.Size = New System.Drawing.Size(717, 29)
        Me.TitleTxBx4.TabIndex = 482
        Me.TitleTxBx4.Text = "Miscellaneous Title 4"
        '
        'TitleTxBx5
        '
        Me.TitleTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTxBx5.Location = New System.Drawing.Point(38, 143)
        Me.TitleTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.TitleTxBx5.Name = "TitleTxBx5"
        Me.TitleTxBx5.Size = New System.Drawing.Size(718, 29)
        Me.TitleTxBx5.TabIndex = 483
        Me.TitleTxBx5.Text = "Miscellaneous Title 5"
        '
        'RUserTxBx13
        '
        Me.RUserTxBx13.Enabled = False
        Me.RUserTxBx13.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUserTxBx13.Location = New System.Drawing.Point(3, 948)
        Me.RUserTxBx13.Name = "RUserTxBx13"
        Me.RUserTxBx13.Size = New System.Drawing.Size(272, 24)
        Me.RUserTxBx13.TabIndex = 484
        Me.RUserTxBx13.Text = "User Filled"
        '
        'G1Lbl17
        '
        Me.G1Lbl17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1Lbl17.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1Lbl17.Location = New System.Drawing.Point(3, 928)
        Me.G1Lbl17.Margin = New System.Windows.Forms.Padding(2)
        Me.G1Lbl17.Name = "G1Lbl17"
        Me.G1Lbl17.Size = New System.Drawing.Size(90, 15)
        Me.G1Lbl17.TabIndex = 485
        Me.G1Lbl17.Text = "User Notes:"
        '
        'PDFSaveCkBx
        '
        Me.PDFSaveCkBx.AutoSize = True
        Me.PDFSaveCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFSaveCkBx.Location = New System.Drawing.Point(572, 683)
        Me.PDFSaveCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PDFSaveCkBx.Name = "PDFSaveCkBx"
        Me.PDFSaveCkBx.Size = New System.Drawing.Size(298, 20)
        Me.PDFSaveCkBx.TabIndex = 489
        Me.PDFSaveCkBx.Text = "Automatically Save PDF After Profile Completed"
        Me.PDFSaveCkBx.UseVisualStyleBackColor = True
        '
        'BatchGrpBx
        '
        Me.BatchGrpBx.Controls.Add(Me.Part1GpBx)
        Me.BatchGrpBx.Controls.Add(Me.Part3GpBx)
        Me.BatchGrpBx.Controls.Add(Me.Part2GpBx)
        Me.BatchGrpBx.Controls.Add(Me.Part4GpBx)
        Me.BatchGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BatchGrpBx.Location = New System.Drawing.Point(3, 346)
        Me.BatchGrpBx.Name = "BatchGrpBx"
        Me.BatchGrpBx.Size = New System.Drawing.Size(561, 576)
        Me.BatchGrpBx.TabIndex = 490
        Me.BatchGrpBx.TabStop = False
        Me.BatchGrpBx.Text = "Batch Information"
        '
        'EditReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(906, 1004)
        Me.Controls.Add(Me.BatchGrpBx)
        Me.Controls.Add(Me.PDFSaveCkBx)
        Me.Controls.Add(Me.G1Lbl17)
        Me.Controls.Add(Me.RUserTxBx13)
        Me.Controls.Add(Me.TitleTxBx5)
        Me.Controls.Add(Me.TitleTxBx4)
        Me.Controls.Add(Me.ReportPathLbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ReportLbl)
        Me.Controls.Add(Me.FileLocationBtn)
        Me.Controls.Add(Me.ReportDateLbl)
        Me.Controls.Add(Me.SummaryDataCkBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.TolLbl)
        Me.Controls.Add(Me.RecipeGpBx)
        Me.Controls.Add(Me.RDateTxBx1)
        Me.Controls.Add(Me.TitleTxBx3)
        Me.Controls.Add(Me.TitleTxBx2)
        Me.Controls.Add(Me.TitleTxBx1)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "EditReport"
        Me.Text = "Edit Report"
        Me.TopMost = True
        Me.Part1GpBx.ResumeLayout(False)
        Me.Part1GpBx.PerformLayout()
        Me.RecipeGpBx.ResumeLayout(False)
        Me.RecipeGpBx.PerformLayout()
        Me.Part2GpBx.ResumeLayout(False)
        Me.Part2GpBx.PerformLayout()
        Me.Part3GpBx.ResumeLayout(False)
        Me.Part3GpBx.PerformLayout()
        Me.Part4GpBx.ResumeLayout(False)
        Me.Part4GpBx.PerformLayout()
        Me.BatchGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
