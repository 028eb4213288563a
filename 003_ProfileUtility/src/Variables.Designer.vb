<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Variables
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Variables))
        Me.VarBtn5 = New System.Windows.Forms.Button()
        Me.DigitalLbl5 = New System.Windows.Forms.Label()
        Me.DigitalLbl6 = New System.Windows.Forms.Label()
        Me.VarBtn6 = New System.Windows.Forms.Button()
        Me.DigitalLbl8 = New System.Windows.Forms.Label()
        Me.VarBtn8 = New System.Windows.Forms.Button()
        Me.DigitalLbl7 = New System.Windows.Forms.Label()
        Me.VarBtn7 = New System.Windows.Forms.Button()
        Me.DigitalLbl12 = New System.Windows.Forms.Label()
        Me.VarBtn12 = New System.Windows.Forms.Button()
        Me.DigitalLbl11 = New System.Windows.Forms.Label()
        Me.VarBtn11 = New System.Windows.Forms.Button()
        Me.DigitalLbl10 = New System.Windows.Forms.Label()
        Me.VarBtn10 = New System.Windows.Forms.Button()
        Me.DigitalLbl9 = New System.Windows.Forms.Label()
        Me.VarBtn9 = New System.Windows.Forms.Button()
        Me.DigitalGrpBx = New System.Windows.Forms.GroupBox()
        Me.AnalogGrpBx = New System.Windows.Forms.GroupBox()
        Me.AnalogLbl12 = New System.Windows.Forms.Label()
        Me.AnalogLbl11 = New System.Windows.Forms.Label()
        Me.AnalogLbl10 = New System.Windows.Forms.Label()
        Me.AnalogLbl9 = New System.Windows.Forms.Label()
        Me.AnalogLbl8 = New System.Windows.Forms.Label()
        Me.AnalogLbl7 = New System.Windows.Forms.Label()
        Me.AnalogLbl6 = New System.Windows.Forms.Label()
        Me.AVarBtn12 = New System.Windows.Forms.Button()
        Me.AVarBtn11 = New System.Windows.Forms.Button()
        Me.AVarBtn10 = New System.Windows.Forms.Button()
        Me.AVarBtn9 = New System.Windows.Forms.Button()
        Me.AVarBtn8 = New System.Windows.Forms.Button()
        Me.AVarBtn7 = New System.Windows.Forms.Button()
        Me.AVarBtn6 = New System.Windows.Forms.Button()
        Me.AnalogLbl5 = New System.Windows.Forms.Label()
        Me.AVarBtn5 = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.DigitalGrpBx.SuspendLayout()
        Me.AnalogGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'VarBtn5
        '
        Me.VarBtn5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn5.Location = New System.Drawing.Point(89, 23)
        Me.VarBtn5.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn5.Name = "VarBtn5"
        Me.VarBtn5.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn5.TabIndex = 0
        Me.VarBtn5.Text = "OFF"
        Me.VarBtn5.UseVisualStyleBackColor = True
        '
        'DigitalLbl5
        '
        Me.DigitalLbl5.AutoSize = True
        Me.DigitalLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl5.Location = New System.Drawing.Point(16, 23)
        Me.DigitalLbl5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl5.Name = "DigitalLbl5"
        Me.DigitalLbl5.Size = New System.Drawing.Size(61, 32)
        Me.DigitalLbl5.TabIndex = 1
        Me.DigitalLbl5.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 5"
        Me.DigitalLbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DigitalLbl6
        '
        Me.DigitalLbl6.AutoSize = True
        Me.DigitalLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl6.Location = New System.Drawing.Point(16, 85)
        Me.DigitalLbl6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl6.Name = "DigitalLbl6"
        Me.DigitalLbl6.Size = New System.Drawing.Size(61, 32)
        Me.DigitalLbl6.TabIndex = 3
        Me.DigitalLbl6.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 6"
        Me.DigitalLbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn6
        '
        Me.VarBtn6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn6.Location = New System.Drawing.Point(89, 85)
        Me.VarBtn6.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn6.Name = "VarBtn6"
        Me.VarBtn6.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn6.TabIndex = 2
        Me.VarBtn6.Text = "OFF"
        Me.VarBtn6.UseVisualStyleBackColor = True
        '
        'DigitalLbl8
        '
        Me.DigitalLbl8.AutoSize = True
        Me.DigitalLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl8.Location = New System.Drawing.Point(16, 209)
        Me.DigitalLbl8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl8.Name = "DigitalLbl8"
        Me.DigitalLbl8.Size = New System.Drawing.Size(61, 32)
        Me.DigitalLbl8.TabIndex = 7
        Me.DigitalLbl8.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 8"
        Me.DigitalLbl8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn8
        '
        Me.VarBtn8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn8.Location = New System.Drawing.Point(89, 209)
        Me.VarBtn8.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn8.Name = "VarBtn8"
        Me.VarBtn8.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn8.TabIndex = 6
        Me.VarBtn8.Text = "OFF"
        Me.VarBtn8.UseVisualStyleBackColor = True
        '
        'DigitalLbl7
        '
        Me.DigitalLbl7.AutoSize = True
        Me.DigitalLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl7.Location = New System.Drawing.Point(16, 148)
        Me.DigitalLbl7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl7.Name = "DigitalLbl7"
        Me.DigitalLbl7.Size = New System.Drawing.Size(61, 32)
        Me.DigitalLbl7.TabIndex = 5
        Me.DigitalLbl7.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 7"
        Me.DigitalLbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn7
        '
        Me.VarBtn7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn7.Location = New System.Drawing.Point(89, 148)
        Me.VarBtn7.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn7.Name = "VarBtn7"
        Me.VarBtn7.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn7.TabIndex = 4
        Me.VarBtn7.Text = "OFF"
        Me.VarBtn7.UseVisualStyleBackColor = True
        '
        'DigitalLbl12
        '
        Me.DigitalLbl12.AutoSize = True
        Me.DigitalLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl12.Location = New System.Drawing.Point(16, 457)
        Me.DigitalLbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl12.Name = "DigitalLbl12"
        Me.DigitalLbl12.Size = New System.Drawing.Size(66, 32)
        Me.DigitalLbl12.TabIndex = 15
        Me.DigitalLbl12.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 12"
        Me.DigitalLbl12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn12
        '
        Me.VarBtn12.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn12.Location = New System.Drawing.Point(89, 457)
        Me.VarBtn12.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn12.Name = "VarBtn12"
        Me.VarBtn12.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn12.TabIndex = 14
        Me.VarBtn12.Text = "OFF"
        Me.VarBtn12.UseVisualStyleBackColor = True
        '
        'DigitalLbl11
        '
        Me.DigitalLbl11.AutoSize = True
        Me.DigitalLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl11.Location = New System.Drawing.Point(16, 395)
        Me.DigitalLbl11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl11.Name = "DigitalLbl11"
        Me.DigitalLbl11.Size = New System.Drawing.Size(64, 32)
        Me.DigitalLbl11.TabIndex = 13
        Me.DigitalLbl11.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 11"
        Me.DigitalLbl11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn11
        '
        Me.VarBtn11.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn11.Location = New System.Drawing.Point(89, 395)
        Me.VarBtn11.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn11.Name = "VarBtn11"
        Me.VarBtn11.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn11.TabIndex = 12
        Me.VarBtn11.Text = "OFF"
        Me.VarBtn11.UseVisualStyleBackColor = True
        '
        'DigitalLbl10
        '
        Me.DigitalLbl10.AutoSize = True
        Me.DigitalLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl10.Location = New System.Drawing.Point(16, 332)
        Me.DigitalLbl10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl10.Name = "DigitalLbl10"
        Me.DigitalLbl10.Size = New System.Drawing.Size(66, 32)
        Me.DigitalLbl10.TabIndex = 11
        Me.DigitalLbl10.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 10"
        Me.DigitalLbl10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn10
        '
        Me.VarBtn10.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn10.Location = New System.Drawing.Point(89, 332)
        Me.VarBtn10.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn10.Name = "VarBtn10"
        Me.VarBtn10.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn10.TabIndex = 10
        Me.VarBtn10.Text = "OFF"
        Me.VarBtn10.UseVisualStyleBackColor = True
        '
        'DigitalLbl9
        '
        Me.DigitalLbl9.AutoSize = True
        Me.DigitalLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalLbl9.Location = New System.Drawing.Point(16, 271)
        Me.DigitalLbl9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DigitalLbl9.Name = "DigitalLbl9"
        Me.DigitalLbl9.Size = New System.Drawing.Size(61, 32)
        Me.DigitalLbl9.TabIndex = 9
        Me.DigitalLbl9.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 9"
        Me.DigitalLbl9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VarBtn9
        '
        Me.VarBtn9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VarBtn9.Location = New System.Drawing.Point(89, 271)
        Me.VarBtn9.Margin = New System.Windows.Forms.Padding(2)
        Me.VarBtn9.Name = "VarBtn9"
        Me.VarBtn9.Size = New System.Drawing.Size(73, 38)
        Me.VarBtn9.TabIndex = 8
        Me.VarBtn9.Text = "OFF"
        Me.VarBtn9.UseVisualStyleBackColor = True
        '
        'DigitalGrpBx
        '
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl12)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn12)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl11)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn11)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl10)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn10)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl9)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn9)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl8)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn8)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl7)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn7)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl6)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn6)
        Me.DigitalGrpBx.Controls.Add(Me.DigitalLbl5)
        Me.DigitalGrpBx.Controls.Add(Me.VarBtn5)
        Me.DigitalGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalGrpBx.Location = New System.Drawing.Point(10, 43)
        Me.DigitalGrpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.DigitalGrpBx.Name = "DigitalGrpBx"
        Me.DigitalGrpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.DigitalGrpBx.Size = New System.Drawing.Size(178, 515)
        Me.DigitalGrpBx.TabIndex = 19
        Me.DigitalGrpBx.TabStop = False
        Me.DigitalGrpBx.Text = "Digital Variables"
        '
        'AnalogGrpBx
        '
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl12)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl11)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl10)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl9)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl8)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl7)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl6)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn12)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn11)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn10)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn9)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn8)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn7)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn6)
        Me.AnalogGrpBx.Controls.Add(Me.AnalogLbl5)
        Me.AnalogGrpBx.Controls.Add(Me.AVarBtn5)
        Me.AnalogGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogGrpBx.Location = New System.Drawing.Point(212, 43)
        Me.AnalogGrpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AnalogGrpBx.Name = "AnalogGrpBx"
        Me.AnalogGrpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.AnalogGrpBx.Size = New System.Drawing.Size(248, 515)
        Me.AnalogGrpBx.TabIndex = 20
        Me.AnalogGrpBx.TabStop = False
        Me.AnalogGrpBx.Text = "Analog Variables"
        '
        'AnalogLbl12
        '
        Me.AnalogLbl12.AutoSize = True
        Me.AnalogLbl12.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl12.Location = New System.Drawing.Point(115, 464)
        Me.AnalogLbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl12.Name = "AnalogLbl12"
        Me.AnalogLbl12.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl12.TabIndex = 37
        Me.AnalogLbl12.Text = "XXXXX.XX"
        '
        'AnalogLbl11
        '
        Me.AnalogLbl11.AutoSize = True
        Me.AnalogLbl11.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl11.Location = New System.Drawing.Point(115, 403)
        Me.AnalogLbl11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl11.Name = "AnalogLbl11"
        Me.AnalogLbl11.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl11.TabIndex = 36
        Me.AnalogLbl11.Text = "XXXXX.XX"
        '
        'AnalogLbl10
        '
        Me.AnalogLbl10.AutoSize = True
        Me.AnalogLbl10.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl10.Location = New System.Drawing.Point(115, 340)
        Me.AnalogLbl10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl10.Name = "AnalogLbl10"
        Me.AnalogLbl10.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl10.TabIndex = 35
        Me.AnalogLbl10.Text = "XXXXX.XX"
        '
        'AnalogLbl9
        '
        Me.AnalogLbl9.AutoSize = True
        Me.AnalogLbl9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl9.Location = New System.Drawing.Point(115, 283)
        Me.AnalogLbl9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl9.Name = "AnalogLbl9"
        Me.AnalogLbl9.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl9.TabIndex = 34
        Me.AnalogLbl9.Text = "XXXXX.XX"
        '
        'AnalogLbl8
        '
        Me.AnalogLbl8.AutoSize = True
        Me.AnalogLbl8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl8.Location = New System.Drawing.Point(115, 216)
        Me.AnalogLbl8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl8.Name = "AnalogLbl8"
        Me.AnalogLbl8.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl8.TabIndex = 33
        Me.AnalogLbl8.Text = "XXXXX.XX"
        '
        'AnalogLbl7
        '
        Me.AnalogLbl7.AutoSize = True
        Me.AnalogLbl7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl7.Location = New System.Drawing.Point(115, 155)
        Me.AnalogLbl7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl7.Name = "AnalogLbl7"
        Me.AnalogLbl7.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl7.TabIndex = 32
        Me.AnalogLbl7.Text = "XXXXX.XX"
        '
        'AnalogLbl6
        '
        Me.AnalogLbl6.AutoSize = True
        Me.AnalogLbl6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl6.Location = New System.Drawing.Point(115, 92)
        Me.AnalogLbl6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl6.Name = "AnalogLbl6"
        Me.AnalogLbl6.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl6.TabIndex = 31
        Me.AnalogLbl6.Text = "XXXXX.XX"
        '
        'AVarBtn12
        '
        Me.AVarBtn12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn12.Location = New System.Drawing.Point(28, 457)
        Me.AVarBtn12.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn12.Name = "AVarBtn12"
        Me.AVarBtn12.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn12.TabIndex = 30
        Me.AVarBtn12.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 12"
        Me.AVarBtn12.UseVisualStyleBackColor = True
        '
        'AVarBtn11
        '
        Me.AVarBtn11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn11.Location = New System.Drawing.Point(28, 395)
        Me.AVarBtn11.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn11.Name = "AVarBtn11"
        Me.AVarBtn11.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn11.TabIndex = 29
        Me.AVarBtn11.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 11"
        Me.AVarBtn11.UseVisualStyleBackColor = True
        '
        'AVarBtn10
        '
        Me.AVarBtn10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn10.Location = New System.Drawing.Point(28, 332)
        Me.AVarBtn10.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn10.Name = "AVarBtn10"
        Me.AVarBtn10.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn10.TabIndex = 28
        Me.AVarBtn10.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 10"
        Me.AVarBtn10.UseVisualStyleBackColor = True
        '
        'AVarBtn9
        '
        Me.AVarBtn9.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn9.Location = New System.Drawing.Point(28, 271)
        Me.AVarBtn9.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn9.Name = "AVarBtn9"
        Me.AVarBtn9.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn9.TabIndex = 27
        Me.AVarBtn9.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 9"
        Me.AVarBtn9.UseVisualStyleBackColor = True
        '
        'AVarBtn8
        '
        Me.AVarBtn8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn8.Location = New System.Drawing.Point(28, 209)
        Me.AVarBtn8.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn8.Name = "AVarBtn8"
        Me.AVarBtn8.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn8.TabIndex = 26
        Me.AVarBtn8.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 8"
        Me.AVarBtn8.UseVisualStyleBackColor = True
        '
        'AVarBtn7
        '
        Me.AVarBtn7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn7.Location = New System.Drawing.Point(28, 148)
        Me.AVarBtn7.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn7.Name = "AVarBtn7"
        Me.AVarBtn7.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn7.TabIndex = 25
        Me.AVarBtn7.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 7"
        Me.AVarBtn7.UseVisualStyleBackColor = True
        '
        'AVarBtn6
        '
        Me.AVarBtn6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn6.Location = New System.Drawing.Point(28, 85)
        Me.AVarBtn6.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn6.Name = "AVarBtn6"
        Me.AVarBtn6.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn6.TabIndex = 24
        Me.AVarBtn6.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 6"
        Me.AVarBtn6.UseVisualStyleBackColor = True
        '
        'AnalogLbl5
        '
        Me.AnalogLbl5.AutoSize = True
        Me.AnalogLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogLbl5.Location = New System.Drawing.Point(115, 31)
        Me.AnalogLbl5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AnalogLbl5.Name = "AnalogLbl5"
        Me.AnalogLbl5.Size = New System.Drawing.Size(91, 21)
        Me.AnalogLbl5.TabIndex = 23
        Me.AnalogLbl5.Text = "XXXXX.XX"
        '
        'AVarBtn5
        '
        Me.AVarBtn5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AVarBtn5.Location = New System.Drawing.Point(28, 23)
        Me.AVarBtn5.Margin = New System.Windows.Forms.Padding(2)
        Me.AVarBtn5.Name = "AVarBtn5"
        Me.AVarBtn5.Size = New System.Drawing.Size(73, 47)
        Me.AVarBtn5.TabIndex = 15
        Me.AVarBtn5.Text = "Analog" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Variable 5"
        Me.AVarBtn5.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(142, 571)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Variables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 652)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.AnalogGrpBx)
        Me.Controls.Add(Me.DigitalGrpBx)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Variables"
        Me.Text = "Variables"
        Me.DigitalGrpBx.ResumeLayout(False)
        Me.DigitalGrpBx.PerformLayout()
        Me.AnalogGrpBx.ResumeLayout(False)
        Me.AnalogGrpBx.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents VarBtn5 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl5 As System.Windows.Forms.Label
    Friend WithEvents DigitalLbl6 As System.Windows.Forms.Label
    Friend WithEvents VarBtn6 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl8 As System.Windows.Forms.Label
    Friend WithEvents VarBtn8 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl7 As System.Windows.Forms.Label
    Friend WithEvents VarBtn7 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl12 As System.Windows.Forms.Label
    Friend WithEvents VarBtn12 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl11 As System.Windows.Forms.Label
    Friend WithEvents VarBtn11 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl10 As System.Windows.Forms.Label
    Friend WithEvents VarBtn10 As System.Windows.Forms.Button
    Friend WithEvents DigitalLbl9 As System.Windows.Forms.Label
    Friend WithEvents VarBtn9 As System.Windows.Forms.Button
    Friend WithEvents DigitalGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents AnalogGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents ReturnBtn As System.Windows.Forms.Button
    Friend WithEvents AnalogLbl12 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl11 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl10 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl9 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl8 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl7 As System.Windows.Forms.Label
    Friend WithEvents AnalogLbl6 As System.Windows.Forms.Label
    Friend WithEvents AVarBtn12 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn11 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn10 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn9 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn8 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn7 As System.Windows.Forms.Button
    Friend WithEvents AVarBtn6 As System.Windows.Forms.Button
    Friend WithEvents AnalogLbl5 As System.Windows.Forms.Label
    Friend WithEvents AVarBtn5 As System.Windows.Forms.Button
End Class
