Partial Class SoftAlarms
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SoftAlarms))
        HighAlmValue1 = New TextBox()
        HighAlarmCkBx1 = New CheckBox()
        LowAlarmCkBx1 = New CheckBox()
        Label2 = New Label()
        LowAlmValue1 = New TextBox()
        AudibleCkBx1 = New CheckBox()
        AlarmGrpBx1 = New GroupBox()
        LowAlmLbl1 = New Label()
        HighAlmLbl1 = New Label()
        Label9 = New Label()
        AlmResetBtn1 = New Button()
        AlmSilBtn1 = New Button()
        AlarmSettingsBtn = New Button()
        AlarmGrpBx2 = New GroupBox()
        LowAlmLbl2 = New Label()
        HighAlmLbl2 = New Label()
        Label1 = New Label()
        AlmResetBtn2 = New Button()
        AlmSilBtn2 = New Button()
        LowAlarmCkBx2 = New CheckBox()
        AudibleCkBx2 = New CheckBox()
        HighAlmValue2 = New TextBox()
        LowAlmValue2 = New TextBox()
        HighAlarmCkBx2 = New CheckBox()
        Label3 = New Label()
        AlarmGrpBx3 = New GroupBox()
        LowAlmLbl3 = New Label()
        HighAlmLbl3 = New Label()
        Label4 = New Label()
        Button2 = New Button()
        Button1 = New Button()
        AlmResetBtn3 = New Button()
        AlmSilBtn3 = New Button()
        LowAlarmCkBx3 = New CheckBox()
        AudibleCkBx3 = New CheckBox()
        HighAlmValue3 = New TextBox()
        LowAlmValue3 = New TextBox()
        HighAlarmCkBx3 = New CheckBox()
        Label5 = New Label()
        AlarmGrpBx4 = New GroupBox()
        LowAlmLbl4 = New Label()
        HighAlmLbl4 = New Label()
        Label6 = New Label()
        AlmResetBtn4 = New Button()
        AlmSilBtn4 = New Button()
        LowAlarmCkBx4 = New CheckBox()
        AudibleCkBx4 = New CheckBox()
        HighAlmValue4 = New TextBox()
        LowAlmValue4 = New TextBox()
        HighAlarmCkBx4 = New CheckBox()
        Label7 = New Label()
        AlarmGrpBx5 = New GroupBox()
        LowAlmLbl5 = New Label()
        HighAlmLbl5 = New Label()
        Label8 = New Label()
        AlmResetBtn5 = New Button()
        AlmSilBtn5 = New Button()
        LowAlarmCkBx5 = New CheckBox()
        AudibleCkBx5 = New CheckBox()
        HighAlmValue5 = New TextBox()
        LowAlmValue5 = New TextBox()
        HighAlarmCkBx5 = New CheckBox()
        Label10 = New Label()
        AlarmGrpBx6 = New GroupBox()
        LowAlmLbl6 = New Label()
        HighAlmLbl6 = New Label()
        Label11 = New Label()
        AlmResetBtn6 = New Button()
        AlmSilBtn6 = New Button()
        LowAlarmCkBx6 = New CheckBox()
        AudibleCkBx6 = New CheckBox()
        HighAlmValue6 = New TextBox()
        LowAlmValue6 = New TextBox()
        HighAlarmCkBx6 = New CheckBox()
        Label12 = New Label()
        AlarmGrpBx7 = New GroupBox()
        LowAlmLbl7 = New Label()
        HighAlmLbl7 = New Label()
        Label13 = New Label()
        AlmResetBtn7 = New Button()
        AlmSilBtn7 = New Button()
        LowAlarmCkBx7 = New CheckBox()
        AudibleCkBx7 = New CheckBox()
        HighAlmValue7 = New TextBox()
        LowAlmValue7 = New TextBox()
        HighAlarmCkBx7 = New CheckBox()
        Label14 = New Label()
        AlarmGrpBx8 = New GroupBox()
        LowAlmLbl8 = New Label()
        HighAlmLbl8 = New Label()
        Label15 = New Label()
        AlmResetBtn8 = New Button()
        AlmSilBtn8 = New Button()
        LowAlarmCkBx8 = New CheckBox()
        AudibleCkBx8 = New CheckBox()
        HighAlmValue8 = New TextBox()
        LowAlmValue8 = New TextBox()
        HighAlarmCkBx8 = New CheckBox()
        Label16 = New Label()
        ReturnBtn = New Button()
        AlarmGrpBx1.SuspendLayout()
        AlarmGrpBx2.SuspendLayout()
        AlarmGrpBx3.SuspendLayout()
        AlarmGrpBx4.SuspendLayout()
        AlarmGrpBx5.SuspendLayout()
        AlarmGrpBx6.SuspendLayout()
        AlarmGrpBx7.SuspendLayout()
        AlarmGrpBx8.SuspendLayout()
        SuspendLayout()
        ' 
        ' HighAlmValue1
        ' 
        HighAlmValue1.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue1.Location = New Point(166, 44)
        HighAlmValue1.Name = "HighAlmValue1"
        HighAlmValue1.Size = New Size(58, 29)
        HighAlmValue1.TabIndex = 1
        ' 
        ' HighAlarmCkBx1
        ' 
        HighAlarmCkBx1.AutoSize = True
        HighAlarmCkBx1.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx1.Location = New Point(17, 38)
        HighAlarmCkBx1.Name = "HighAlarmCkBx1"
        HighAlarmCkBx1.Size = New Size(127, 20)
        HighAlarmCkBx1.TabIndex = 2
        HighAlarmCkBx1.Text = "Enable High Alarm"
        HighAlarmCkBx1.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx1
        ' 
        LowAlarmCkBx1.AutoSize = True
        LowAlarmCkBx1.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx1.Location = New Point(18, 88)
        LowAlarmCkBx1.Name = "LowAlarmCkBx1"
        LowAlarmCkBx1.Size = New Size(124, 20)
        LowAlarmCkBx1.TabIndex = 3
        LowAlarmCkBx1.Text = "Enable Low Alarm"
        LowAlarmCkBx1.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(140, 16)
        Label2.Name = "Label2"
        Label2.Size = New Size(144, 16)
        Label2.TabIndex = 5
        Label2.Text = "Process High Limit Value"
        ' 
        ' LowAlmValue1
        ' 
        LowAlmValue1.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue1.Location = New Point(166, 103)
        LowAlmValue1.Name = "LowAlmValue1"
        LowAlmValue1.Size = New Size(58, 29)
        LowAlmValue1.TabIndex = 6
        ' 
        ' AudibleCkBx1
        ' 
        AudibleCkBx1.AutoSize = True
        AudibleCkBx1.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx1.Location = New Point(17, 133)
        AudibleCkBx1.Name = "AudibleCkBx1"
        AudibleCkBx1.Size = New Size(143, 20)
        AudibleCkBx1.TabIndex = 7
        AudibleCkBx1.Text = "Audible Alarm Enable"
        AudibleCkBx1.UseVisualStyleBackColor = True
        ' 
        ' AlarmGrpBx1
        ' 
        AlarmGrpBx1.Controls.Add(LowAlmLbl1)
        AlarmGrpBx1.Controls.Add(HighAlmLbl1)
        AlarmGrpBx1.Controls.Add(Label9)
        AlarmGrpBx1.Controls.Add(AlmResetBtn1)
        AlarmGrpBx1.Controls.Add(AlmSilBtn1)
        AlarmGrpBx1.Controls.Add(LowAlarmCkBx1)
        AlarmGrpBx1.Controls.Add(AudibleCkBx1)
        AlarmGrpBx1.Controls.Add(HighAlmValue1)
        AlarmGrpBx1.Controls.Add(LowAlmValue1)
        AlarmGrpBx1.Controls.Add(HighAlarmCkBx1)
        AlarmGrpBx1.Controls.Add(Label2)
        AlarmGrpBx1.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx1.Location = New Point(12, 14)
        AlarmGrpBx1.Name = "AlarmGrpBx1"
        AlarmGrpBx1.Size = New Size(398, 164)
        AlarmGrpBx1.TabIndex = 8
        AlarmGrpBx1.TabStop = False
        AlarmGrpBx1.Text = "Zone 1"
        ' 
        ' LowAlmLbl1
        ' 
        LowAlmLbl1.AutoSize = True
        LowAlmLbl1.BackColor = Color.Red
        LowAlmLbl1.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl1.ForeColor = Color.White
        LowAlmLbl1.Location = New Point(41, 108)
        LowAlmLbl1.Name = "LowAlmLbl1"
        LowAlmLbl1.Size = New Size(90, 21)
        LowAlmLbl1.TabIndex = 13
        LowAlmLbl1.Text = "Low Alarm"
        ' 
        ' HighAlmLbl1
        ' 
        HighAlmLbl1.AutoSize = True
        HighAlmLbl1.BackColor = Color.Red
        HighAlmLbl1.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl1.ForeColor = Color.White
        HighAlmLbl1.Location = New Point(41, 61)
        HighAlmLbl1.Name = "HighAlmLbl1"
        HighAlmLbl1.Size = New Size(94, 21)
        HighAlmLbl1.TabIndex = 12
        HighAlmLbl1.Text = "High Alarm"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label9.Location = New Point(145, 76)
        Label9.Name = "Label9"
        Label9.Size = New Size(141, 16)
        Label9.TabIndex = 10
        Label9.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn1
        ' 
        AlmResetBtn1.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn1.Location = New Point(293, 81)
        AlmResetBtn1.Name = "AlmResetBtn1"
        AlmResetBtn1.Size = New Size(101, 51)
        AlmResetBtn1.TabIndex = 9
        AlmResetBtn1.Text = "Reset Alarm"
        AlmResetBtn1.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn1
        ' 
        AlmSilBtn1.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn1.Location = New Point(293, 23)
        AlmSilBtn1.Name = "AlmSilBtn1"
        AlmSilBtn1.Size = New Size(101, 51)
        AlmSilBtn1.TabIndex = 8
        AlmSilBtn1.Text = "Alarm Silence"
        AlmSilBtn1.UseVisualStyleBackColor = True
        ' 
        ' AlarmSettingsBtn
        ' 
        AlarmSettingsBtn.BackColor = Color.Gainsboro
        AlarmSettingsBtn.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlarmSettingsBtn.Location = New Point(694, 693)
        AlarmSettingsBtn.Margin = New Padding(2)
        AlarmSettingsBtn.Name = "AlarmSettingsBtn"
        AlarmSettingsBtn.Size = New Size(129, 74)
        AlarmSettingsBtn.TabIndex = 172
        AlarmSettingsBtn.Text = "Update" & vbCrLf & "Alarm Settings"
        AlarmSettingsBtn.UseVisualStyleBackColor = True
        ' 
        ' AlarmGrpBx2
        ' 
        AlarmGrpBx2.Controls.Add(LowAlmLbl2)
        AlarmGrpBx2.Controls.Add(HighAlmLbl2)
        AlarmGrpBx2.Controls.Add(Label1)
        AlarmGrpBx2.Controls.Add(AlmResetBtn2)
        AlarmGrpBx2.Controls.Add(AlmSilBtn2)
        AlarmGrpBx2.Controls.Add(LowAlarmCkBx2)
        AlarmGrpBx2.Controls.Add(AudibleCkBx2)
        AlarmGrpBx2.Controls.Add(HighAlmValue2)
        AlarmGrpBx2.Controls.Add(LowAlmValue2)
        AlarmGrpBx2.Controls.Add(HighAlarmCkBx2)
        AlarmGrpBx2.Controls.Add(Label3)
        AlarmGrpBx2.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx2.Location = New Point(12, 180)
        AlarmGrpBx2.Name = "AlarmGrpBx2"
        AlarmGrpBx2.Size = New Size(398, 164)
        AlarmGrpBx2.TabIndex = 173
        AlarmGrpBx2.TabStop = False
        AlarmGrpBx2.Text = "Zone 2"
        ' 
        ' LowAlmLbl2
        ' 
        LowAlmLbl2.AutoSize = True
        LowAlmLbl2.BackColor = Color.Red
        LowAlmLbl2.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl2.ForeColor = Color.White
        LowAlmLbl2.Location = New Point(41, 106)
        LowAlmLbl2.Name = "LowAlmLbl2"
        LowAlmLbl2.Size = New Size(90, 21)
        LowAlmLbl2.TabIndex = 14
        LowAlmLbl2.Text = "Low Alarm"
        ' 
        ' HighAlmLbl2
        ' 
        HighAlmLbl2.AutoSize = True
        HighAlmLbl2.BackColor = Color.Red
        HighAlmLbl2.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl2.ForeColor = Color.White
        HighAlmLbl2.Location = New Point(41, 58)
        HighAlmLbl2.Name = "HighAlmLbl2"
        HighAlmLbl2.Size = New Size(94, 21)
        HighAlmLbl2.TabIndex = 13
        HighAlmLbl2.Text = "High Alarm"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(145, 76)
        Label1.Name = "Label1"
        Label1.Size = New Size(141, 16)
        Label1.TabIndex = 10
        Label1.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn2
        ' 
        AlmResetBtn2.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn2.Location = New Point(293, 81)
        AlmResetBtn2.Name = "AlmResetBtn2"
        AlmResetBtn2.Size = New Size(101, 51)
        AlmResetBtn2.TabIndex = 9
        AlmResetBtn2.Text = "Reset Alarm"
        AlmResetBtn2.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn2
        ' 
        AlmSilBtn2.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn2.Location = New Point(293, 23)
        AlmSilBtn2.Name = "AlmSilBtn2"
        AlmSilBtn2.Size = New Size(101, 51)
        AlmSilBtn2.TabIndex = 8
        AlmSilBtn2.Text = "Alarm Silence"
        AlmSilBtn2.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx2
        ' 
        LowAlarmCkBx2.AutoSize = True
        LowAlarmCkBx2.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx2.Location = New Point(18, 85)
        LowAlarmCkBx2.Name = "LowAlarmCkBx2"
        LowAlarmCkBx2.Size = New Size(124, 20)
        LowAlarmCkBx2.TabIndex = 3
        LowAlarmCkBx2.Text = "Enable Low Alarm"
        LowAlarmCkBx2.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx2
        ' 
        AudibleCkBx2.AutoSize = True
        AudibleCkBx2.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx2.Location = New Point(17, 130)
        AudibleCkBx2.Name = "AudibleCkBx2"
        AudibleCkBx2.Size = New Size(143, 20)
        AudibleCkBx2.TabIndex = 7
        AudibleCkBx2.Text = "Audible Alarm Enable"
        AudibleCkBx2.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue2
        ' 
        HighAlmValue2.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue2.Location = New Point(166, 46)
        HighAlmValue2.Name = "HighAlmValue2"
        HighAlmValue2.Size = New Size(58, 29)
        HighAlmValue2.TabIndex = 1
        ' 
        ' LowAlmValue2
        ' 
        LowAlmValue2.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue2.Location = New Point(166, 106)
        LowAlmValue2.Name = "LowAlmValue2"
        LowAlmValue2.Size = New Size(58, 29)
        LowAlmValue2.TabIndex = 6
        ' 
        ' HighAlarmCkBx2
        ' 
        HighAlarmCkBx2.AutoSize = True
        HighAlarmCkBx2.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx2.Location = New Point(17, 36)
        HighAlarmCkBx2.Name = "HighAlarmCkBx2"
        HighAlarmCkBx2.Size = New Size(127, 20)
        HighAlarmCkBx2.TabIndex = 2
        HighAlarmCkBx2.Text = "Enable High Alarm"
        HighAlarmCkBx2.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(140, 16)
        Label3.Name = "Label3"
        Label3.Size = New Size(144, 16)
        Label3.TabIndex = 5
        Label3.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx3
        ' 
        AlarmGrpBx3.Controls.Add(LowAlmLbl3)
        AlarmGrpBx3.Controls.Add(HighAlmLbl3)
        AlarmGrpBx3.Controls.Add(Label4)
        AlarmGrpBx3.Controls.Add(Button2)
        AlarmGrpBx3.Controls.Add(Button1)
        AlarmGrpBx3.Controls.Add(AlmResetBtn3)
        AlarmGrpBx3.Controls.Add(AlmSilBtn3)
        AlarmGrpBx3.Controls.Add(LowAlarmCkBx3)
        AlarmGrpBx3.Controls.Add(AudibleCkBx3)
        AlarmGrpBx3.Controls.Add(HighAlmValue3)
        AlarmGrpBx3.Controls.Add(LowAlmValue3)
        AlarmGrpBx3.Controls.Add(HighAlarmCkBx3)
        AlarmGrpBx3.Controls.Add(Label5)
        AlarmGrpBx3.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx3.Location = New Point(14, 348)
        AlarmGrpBx3.Name = "AlarmGrpBx3"
        AlarmGrpBx3.Size = New Size(398, 164)
        AlarmGrpBx3.TabIndex = 174
        AlarmGrpBx3.TabStop = False
        AlarmGrpBx3.Text = "Zone 3"
        ' 
        ' LowAlmLbl3
        ' 
        LowAlmLbl3.AutoSize = True
        LowAlmLbl3.BackColor = Color.Red
        LowAlmLbl3.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl3.ForeColor = Color.White
        LowAlmLbl3.Location = New Point(39, 99)
        LowAlmLbl3.Name = "LowAlmLbl3"
        LowAlmLbl3.Size = New Size(90, 21)
        LowAlmLbl3.TabIndex = 14
        LowAlmLbl3.Text = "Low Alarm"
        ' 
        ' HighAlmLbl3
        ' 
        HighAlmLbl3.AutoSize = True
        HighAlmLbl3.BackColor = Color.Red
        HighAlmLbl3.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl3.ForeColor = Color.White
        HighAlmLbl3.Location = New Point(39, 52)
        HighAlmLbl3.Name = "HighAlmLbl3"
        HighAlmLbl3.Size = New Size(94, 21)
        HighAlmLbl3.TabIndex = 13
        HighAlmLbl3.Text = "High Alarm"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label4.Location = New Point(145, 76)
        Label4.Name = "Label4"
        Label4.Size = New Size(141, 16)
        Label4.TabIndex = 10
        Label4.Text = "Process Low Limit Value"
        ' 
        ' Button2
        ' 
        Button2.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button2.Location = New Point(291, 81)
        Button2.Name = "Button2"
        Button2.Size = New Size(101, 51)
        Button2.TabIndex = 9
        Button2.Text = "Reset Alarm"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button1.Location = New Point(291, 23)
        Button1.Name = "Button1"
        Button1.Size = New Size(101, 51)
        Button1.TabIndex = 8
        Button1.Text = "Alarm Silence"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' AlmResetBtn3
        ' 
        AlmResetBtn3.Font = New Font("Arial", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlmResetBtn3.Location = New Point(291, 81)
        AlmResetBtn3.Name = "AlmResetBtn3"
        AlmResetBtn3.Size = New Size(101, 51)
        AlmResetBtn3.TabIndex = 9
        AlmResetBtn3.Text = "Reset Alarm"
        AlmResetBtn3.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn3
        ' 
        AlmSilBtn3.Font = New Font("Arial", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlmSilBtn3.Location = New Point(291, 23)
        AlmSilBtn3.Name = "AlmSilBtn3"
        AlmSilBtn3.Size = New Size(101, 51)
        AlmSilBtn3.TabIndex = 8
        AlmSilBtn3.Text = "Alarm Silence"
        AlmSilBtn3.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx3
        ' 
        LowAlarmCkBx3.AutoSize = True
        LowAlarmCkBx3.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx3.Location = New Point(16, 78)
        LowAlarmCkBx3.Name = "LowAlarmCkBx3"
        LowAlarmCkBx3.Size = New Size(124, 20)
        LowAlarmCkBx3.TabIndex = 3
        LowAlarmCkBx3.Text = "Enable Low Alarm"
        LowAlarmCkBx3.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx3
        ' 
        AudibleCkBx3.AutoSize = True
        AudibleCkBx3.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx3.Location = New Point(15, 123)
        AudibleCkBx3.Name = "AudibleCkBx3"
        AudibleCkBx3.Size = New Size(143, 20)
        AudibleCkBx3.TabIndex = 7
        AudibleCkBx3.Text = "Audible Alarm Enable"
        AudibleCkBx3.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue3
        ' 
        HighAlmValue3.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue3.Location = New Point(166, 36)
        HighAlmValue3.Name = "HighAlmValue3"
        HighAlmValue3.Size = New Size(58, 29)
        HighAlmValue3.TabIndex = 1
        ' 
        ' LowAlmValue3
        ' 
        LowAlmValue3.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue3.Location = New Point(166, 96)
        LowAlmValue3.Name = "LowAlmValue3"
        LowAlmValue3.Size = New Size(58, 29)
        LowAlmValue3.TabIndex = 6
        ' 
        ' HighAlarmCkBx3
        ' 
        HighAlarmCkBx3.AutoSize = True
        HighAlarmCkBx3.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx3.Location = New Point(15, 29)
        HighAlarmCkBx3.Name = "HighAlarmCkBx3"
        HighAlarmCkBx3.Size = New Size(127, 20)
        HighAlarmCkBx3.TabIndex = 2
        HighAlarmCkBx3.Text = "Enable High Alarm"
        HighAlarmCkBx3.UseVisualStyleBackColor = True
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label5.Location = New Point(140, 16)
        Label5.Name = "Label5"
        Label5.Size = New Size(144, 16)
        Label5.TabIndex = 5
        Label5.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx4
        ' 
        AlarmGrpBx4.Controls.Add(LowAlmLbl4)
        AlarmGrpBx4.Controls.Add(HighAlmLbl4)
        AlarmGrpBx4.Controls.Add(Label6)
        AlarmGrpBx4.Controls.Add(AlmResetBtn4)
        AlarmGrpBx4.Controls.Add(AlmSilBtn4)
        AlarmGrpBx4.Controls.Add(LowAlarmCkBx4)
        AlarmGrpBx4.Controls.Add(AudibleCkBx4)
        AlarmGrpBx4.Controls.Add(HighAlmValue4)
        AlarmGrpBx4.Controls.Add(LowAlmValue4)
        AlarmGrpBx4.Controls.Add(HighAlarmCkBx4)
        AlarmGrpBx4.Controls.Add(Label7)
        AlarmGrpBx4.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx4.Location = New Point(14, 514)
        AlarmGrpBx4.Name = "AlarmGrpBx4"
        AlarmGrpBx4.Size = New Size(398, 164)
        AlarmGrpBx4.TabIndex = 175
        AlarmGrpBx4.TabStop = False
        AlarmGrpBx4.Text = "Zone 4"
        ' 
        ' LowAlmLbl4
        ' 
        LowAlmLbl4.AutoSize = True
        LowAlmLbl4.BackColor = Color.Red
        LowAlmLbl4.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl4.ForeColor = Color.White
        LowAlmLbl4.Location = New Point(41, 106)
        LowAlmLbl4.Name = "LowAlmLbl4"
        LowAlmLbl4.Size = New Size(90, 21)
        LowAlmLbl4.TabIndex = 14
        LowAlmLbl4.Text = "Low Alarm"
        ' 
        ' HighAlmLbl4
        ' 
        HighAlmLbl4.AutoSize = True
        HighAlmLbl4.BackColor = Color.Red
        HighAlmLbl4.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl4.ForeColor = Color.White
        HighAlmLbl4.Location = New Point(41, 58)
        HighAlmLbl4.Name = "HighAlmLbl4"
        HighAlmLbl4.Size = New Size(94, 21)
        HighAlmLbl4.TabIndex = 13
        HighAlmLbl4.Text = "High Alarm"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label6.Location = New Point(145, 76)
        Label6.Name = "Label6"
        Label6.Size = New Size(141, 16)
        Label6.TabIndex = 10
        Label6.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn4
        ' 
        AlmResetBtn4.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn4.Location = New Point(291, 81)
        AlmResetBtn4.Name = "AlmResetBtn4"
        AlmResetBtn4.Size = New Size(101, 51)
        AlmResetBtn4.TabIndex = 9
        AlmResetBtn4.Text = "Reset Alarm"
        AlmResetBtn4.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn4
        ' 
        AlmSilBtn4.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn4.Location = New Point(291, 23)
        AlmSilBtn4.Name = "AlmSilBtn4"
        AlmSilBtn4.Size = New Size(101, 51)
        AlmSilBtn4.TabIndex = 8
        AlmSilBtn4.Text = "Alarm Silence"
        AlmSilBtn4.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx4
        ' 
        LowAlarmCkBx4.AutoSize = True
        LowAlarmCkBx4.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx4.Location = New Point(18, 85)
        LowAlarmCkBx4.Name = "LowAlarmCkBx4"
        LowAlarmCkBx4.Size = New Size(124, 20)
        LowAlarmCkBx4.TabIndex = 3
        LowAlarmCkBx4.Text = "Enable Low Alarm"
        LowAlarmCkBx4.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx4
        ' 
        AudibleCkBx4.AutoSize = True
        AudibleCkBx4.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx4.Location = New Point(17, 130)
        AudibleCkBx4.Name = "AudibleCkBx4"
        AudibleCkBx4.Size = New Size(143, 20)
        AudibleCkBx4.TabIndex = 7
        AudibleCkBx4.Text = "Audible Alarm Enable"
        AudibleCkBx4.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue4
        ' 
        HighAlmValue4.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue4.Location = New Point(166, 36)
        HighAlmValue4.Name = "HighAlmValue4"
        HighAlmValue4.Size = New Size(58, 29)
        HighAlmValue4.TabIndex = 1
        ' 
        ' LowAlmValue4
        ' 
        LowAlmValue4.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue4.Location = New Point(166, 96)
        LowAlmValue4.Name = "LowAlmValue4"
        LowAlmValue4.Size = New Size(58, 29)
        LowAlmValue4.TabIndex = 6
        ' 
        ' HighAlarmCkBx4
        ' 
        HighAlarmCkBx4.AutoSize = True
        HighAlarmCkBx4.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx4.Location = New Point(17, 36)
        HighAlarmCkBx4.Name = "HighAlarmCkBx4"
        HighAlarmCkBx4.Size = New Size(127, 20)
        HighAlarmCkBx4.TabIndex = 2
        HighAlarmCkBx4.Text = "Enable High Alarm"
        HighAlarmCkBx4.UseVisualStyleBackColor = True
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label7.Location = New Point(140, 16)
        Label7.Name = "Label7"
        Label7.Size = New Size(144, 16)
        Label7.TabIndex = 5
        Label7.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx5
        ' 
        AlarmGrpBx5.Controls.Add(LowAlmLbl5)
        AlarmGrpBx5.Controls.Add(HighAlmLbl5)
        AlarmGrpBx5.Controls.Add(Label8)
        AlarmGrpBx5.Controls.Add(AlmResetBtn5)
        AlarmGrpBx5.Controls.Add(AlmSilBtn5)
        AlarmGrpBx5.Controls.Add(LowAlarmCkBx5)
        AlarmGrpBx5.Controls.Add(AudibleCkBx5)
        AlarmGrpBx5.Controls.Add(HighAlmValue5)
        AlarmGrpBx5.Controls.Add(LowAlmValue5)
        AlarmGrpBx5.Controls.Add(HighAlarmCkBx5)
        AlarmGrpBx5.Controls.Add(Label10)
        AlarmGrpBx5.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx5.Location = New Point(423, 14)
        AlarmGrpBx5.Name = "AlarmGrpBx5"
        AlarmGrpBx5.Size = New Size(398, 164)
        AlarmGrpBx5.TabIndex = 176
        AlarmGrpBx5.TabStop = False
        AlarmGrpBx5.Text = "Zone 5"
        ' 
        ' LowAlmLbl5
        ' 
        LowAlmLbl5.AutoSize = True
        LowAlmLbl5.BackColor = Color.Red
        LowAlmLbl5.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl5.ForeColor = Color.White
        LowAlmLbl5.Location = New Point(41, 108)
        LowAlmLbl5.Name = "LowAlmLbl5"
        LowAlmLbl5.Size = New Size(90, 21)
        LowAlmLbl5.TabIndex = 14
        LowAlmLbl5.Text = "Low Alarm"
        ' 
        ' HighAlmLbl5
        ' 
        HighAlmLbl5.AutoSize = True
        HighAlmLbl5.BackColor = Color.Red
        HighAlmLbl5.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl5.ForeColor = Color.White
        HighAlmLbl5.Location = New Point(41, 61)
        HighAlmLbl5.Name = "HighAlmLbl5"
        HighAlmLbl5.Size = New Size(94, 21)
        HighAlmLbl5.TabIndex = 13
        HighAlmLbl5.Text = "High Alarm"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label8.Location = New Point(143, 76)
        Label8.Name = "Label8"
        Label8.Size = New Size(141, 16)
        Label8.TabIndex = 10
        Label8.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn5
        ' 
        AlmResetBtn5.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn5.Location = New Point(291, 81)
        AlmResetBtn5.Name = "AlmResetBtn5"
        AlmResetBtn5.Size = New Size(101, 51)
        AlmResetBtn5.TabIndex = 9
        AlmResetBtn5.Text = "Reset Alarm"
        AlmResetBtn5.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn5
        ' 
        AlmSilBtn5.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn5.Location = New Point(291, 23)
        AlmSilBtn5.Name = "AlmSilBtn5"
        AlmSilBtn5.Size = New Size(101, 51)
        AlmSilBtn5.TabIndex = 8
        AlmSilBtn5.Text = "Alarm Silence"
        AlmSilBtn5.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx5
        ' 
        LowAlarmCkBx5.AutoSize = True
        LowAlarmCkBx5.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx5.Location = New Point(18, 88)
        LowAlarmCkBx5.Name = "LowAlarmCkBx5"
        LowAlarmCkBx5.Size = New Size(124, 20)
        LowAlarmCkBx5.TabIndex = 3
        LowAlarmCkBx5.Text = "Enable Low Alarm"
        LowAlarmCkBx5.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx5
        ' 
        AudibleCkBx5.AutoSize = True
        AudibleCkBx5.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx5.Location = New Point(17, 133)
        AudibleCkBx5.Name = "AudibleCkBx5"
        AudibleCkBx5.Size = New Size(143, 20)
        AudibleCkBx5.TabIndex = 7
        AudibleCkBx5.Text = "Audible Alarm Enable"
        AudibleCkBx5.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue5
        ' 
        HighAlmValue5.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue5.Location = New Point(166, 44)
        HighAlmValue5.Name = "HighAlmValue5"
        HighAlmValue5.Size = New Size(58, 29)
        HighAlmValue5.TabIndex = 1
        ' 
        ' LowAlmValue5
        ' 
        LowAlmValue5.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue5.Location = New Point(166, 103)
        LowAlmValue5.Name = "LowAlmValue5"
        LowAlmValue5.Size = New Size(58, 29)
        LowAlmValue5.TabIndex = 6
        ' 
        ' HighAlarmCkBx5
        ' 
        HighAlarmCkBx5.AutoSize = True
        HighAlarmCkBx5.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx5.Location = New Point(17, 38)
        HighAlarmCkBx5.Name = "HighAlarmCkBx5"
        HighAlarmCkBx5.Size = New Size(127, 20)
        HighAlarmCkBx5.TabIndex = 2
        HighAlarmCkBx5.Text = "Enable High Alarm"
        HighAlarmCkBx5.UseVisualStyleBackColor = True
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label10.Location = New Point(139, 16)
        Label10.Name = "Label10"
        Label10.Size = New Size(144, 16)
        Label10.TabIndex = 5
        Label10.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx6
        ' 
        AlarmGrpBx6.Controls.Add(LowAlmLbl6)
        AlarmGrpBx6.Controls.Add(HighAlmLbl6)
        AlarmGrpBx6.Controls.Add(Label11)
        AlarmGrpBx6.Controls.Add(AlmResetBtn6)
        AlarmGrpBx6.Controls.Add(AlmSilBtn6)
        AlarmGrpBx6.Controls.Add(LowAlarmCkBx6)
        AlarmGrpBx6.Controls.Add(AudibleCkBx6)
        AlarmGrpBx6.Controls.Add(HighAlmValue6)
        AlarmGrpBx6.Controls.Add(LowAlmValue6)
        AlarmGrpBx6.Controls.Add(HighAlarmCkBx6)
        AlarmGrpBx6.Controls.Add(Label12)
        AlarmGrpBx6.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx6.Location = New Point(423, 180)
        AlarmGrpBx6.Name = "AlarmGrpBx6"
        AlarmGrpBx6.Size = New Size(398, 164)
        AlarmGrpBx6.TabIndex = 177
        AlarmGrpBx6.TabStop = False
        AlarmGrpBx6.Text = "Zone 6"
        ' 
        ' LowAlmLbl6
        ' 
        LowAlmLbl6.AutoSize = True
        LowAlmLbl6.BackColor = Color.Red
        LowAlmLbl6.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl6.ForeColor = Color.White
        LowAlmLbl6.Location = New Point(40, 106)
        LowAlmLbl6.Name = "LowAlmLbl6"
        LowAlmLbl6.Size = New Size(90, 21)
        LowAlmLbl6.TabIndex = 14
        LowAlmLbl6.Text = "Low Alarm"
        ' 
        ' HighAlmLbl6
        ' 
        HighAlmLbl6.AutoSize = True
        HighAlmLbl6.BackColor = Color.Red
        HighAlmLbl6.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl6.ForeColor = Color.White
        HighAlmLbl6.Location = New Point(40, 58)
        HighAlmLbl6.Name = "HighAlmLbl6"
        HighAlmLbl6.Size = New Size(94, 21)
        HighAlmLbl6.TabIndex = 13
        HighAlmLbl6.Text = "High Alarm"
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label11.Location = New Point(143, 76)
        Label11.Name = "Label11"
        Label11.Size = New Size(141, 16)
        Label11.TabIndex = 10
        Label11.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn6
        ' 
        AlmResetBtn6.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn6.Location = New Point(291, 81)
        AlmResetBtn6.Name = "AlmResetBtn6"
        AlmResetBtn6.Size = New Size(101, 51)
        AlmResetBtn6.TabIndex = 9
        AlmResetBtn6.Text = "Reset Alarm"
        AlmResetBtn6.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn6
        ' 
        AlmSilBtn6.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn6.Location = New Point(291, 23)
        AlmSilBtn6.Name = "AlmSilBtn6"
        AlmSilBtn6.Size = New Size(101, 51)
        AlmSilBtn6.TabIndex = 8
        AlmSilBtn6.Text = "Alarm Silence"
        AlmSilBtn6.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx6
        ' 
        LowAlarmCkBx6.AutoSize = True
        LowAlarmCkBx6.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx6.Location = New Point(17, 85)
        LowAlarmCkBx6.Name = "LowAlarmCkBx6"
        LowAlarmCkBx6.Size = New Size(124, 20)
        LowAlarmCkBx6.TabIndex = 3
        LowAlarmCkBx6.Text = "Enable Low Alarm"
        LowAlarmCkBx6.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx6
        ' 
        AudibleCkBx6.AutoSize = True
        AudibleCkBx6.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx6.Location = New Point(16, 130)
        AudibleCkBx6.Name = "AudibleCkBx6"
        AudibleCkBx6.Size = New Size(143, 20)
        AudibleCkBx6.TabIndex = 7
        AudibleCkBx6.Text = "Audible Alarm Enable"
        AudibleCkBx6.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue6
        ' 
        HighAlmValue6.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue6.Location = New Point(166, 43)
        HighAlmValue6.Name = "HighAlmValue6"
        HighAlmValue6.Size = New Size(58, 29)
        HighAlmValue6.TabIndex = 1
        ' 
        ' LowAlmValue6
        ' 
        LowAlmValue6.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue6.Location = New Point(166, 103)
        LowAlmValue6.Name = "LowAlmValue6"
        LowAlmValue6.Size = New Size(58, 29)
        LowAlmValue6.TabIndex = 6
        ' 
        ' HighAlarmCkBx6
        ' 
        HighAlarmCkBx6.AutoSize = True
        HighAlarmCkBx6.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx6.Location = New Point(16, 36)
        HighAlarmCkBx6.Name = "HighAlarmCkBx6"
        HighAlarmCkBx6.Size = New Size(127, 20)
        HighAlarmCkBx6.TabIndex = 2
        HighAlarmCkBx6.Text = "Enable High Alarm"
        HighAlarmCkBx6.UseVisualStyleBackColor = True
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label12.Location = New Point(139, 16)
        Label12.Name = "Label12"
        Label12.Size = New Size(144, 16)
        Label12.TabIndex = 5
        Label12.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx7
        ' 
        AlarmGrpBx7.Controls.Add(LowAlmLbl7)
        AlarmGrpBx7.Controls.Add(HighAlmLbl7)
        AlarmGrpBx7.Controls.Add(Label13)
        AlarmGrpBx7.Controls.Add(AlmResetBtn7)
        AlarmGrpBx7.Controls.Add(AlmSilBtn7)
        AlarmGrpBx7.Controls.Add(LowAlarmCkBx7)
        AlarmGrpBx7.Controls.Add(AudibleCkBx7)
        AlarmGrpBx7.Controls.Add(HighAlmValue7)
        AlarmGrpBx7.Controls.Add(LowAlmValue7)
        AlarmGrpBx7.Controls.Add(HighAlarmCkBx7)
        AlarmGrpBx7.Controls.Add(Label14)
        AlarmGrpBx7.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx7.Location = New Point(425, 348)
        AlarmGrpBx7.Name = "AlarmGrpBx7"
        AlarmGrpBx7.Size = New Size(398, 164)
        AlarmGrpBx7.TabIndex = 178
        AlarmGrpBx7.TabStop = False
        AlarmGrpBx7.Text = "Zone 7"
        ' 
        ' LowAlmLbl7
        ' 
        LowAlmLbl7.AutoSize = True
        LowAlmLbl7.BackColor = Color.Red
        LowAlmLbl7.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl7.ForeColor = Color.White
        LowAlmLbl7.Location = New Point(41, 99)
        LowAlmLbl7.Name = "LowAlmLbl7"
        LowAlmLbl7.Size = New Size(90, 21)
        LowAlmLbl7.TabIndex = 14
        LowAlmLbl7.Text = "Low Alarm"
        ' 
        ' HighAlmLbl7
        ' 
        HighAlmLbl7.AutoSize = True
        HighAlmLbl7.BackColor = Color.Red
        HighAlmLbl7.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl7.ForeColor = Color.White
        HighAlmLbl7.Location = New Point(41, 52)
        HighAlmLbl7.Name = "HighAlmLbl7"
        HighAlmLbl7.Size = New Size(94, 21)
        HighAlmLbl7.TabIndex = 13
        HighAlmLbl7.Text = "High Alarm"
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label13.Location = New Point(143, 76)
        Label13.Name = "Label13"
        Label13.Size = New Size(141, 16)
        Label13.TabIndex = 10
        Label13.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn7
        ' 
        AlmResetBtn7.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn7.Location = New Point(289, 81)
        AlmResetBtn7.Name = "AlmResetBtn7"
        AlmResetBtn7.Size = New Size(101, 51)
        AlmResetBtn7.TabIndex = 9
        AlmResetBtn7.Text = "Reset Alarm"
        AlmResetBtn7.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn7
        ' 
        AlmSilBtn7.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn7.Location = New Point(289, 23)
        AlmSilBtn7.Name = "AlmSilBtn7"
        AlmSilBtn7.Size = New Size(101, 51)
        AlmSilBtn7.TabIndex = 8
        AlmSilBtn7.Text = "Alarm Silence"
        AlmSilBtn7.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx7
        ' 
        LowAlarmCkBx7.AutoSize = True
        LowAlarmCkBx7.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx7.Location = New Point(18, 78)
        LowAlarmCkBx7.Name = "LowAlarmCkBx7"
        LowAlarmCkBx7.Size = New Size(124, 20)
        LowAlarmCkBx7.TabIndex = 3
        LowAlarmCkBx7.Text = "Enable Low Alarm"
        LowAlarmCkBx7.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx7
        ' 
        AudibleCkBx7.AutoSize = True
        AudibleCkBx7.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx7.Location = New Point(17, 123)
        AudibleCkBx7.Name = "AudibleCkBx7"
        AudibleCkBx7.Size = New Size(143, 20)
        AudibleCkBx7.TabIndex = 7
        AudibleCkBx7.Text = "Audible Alarm Enable"
        AudibleCkBx7.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue7
        ' 
        HighAlmValue7.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue7.Location = New Point(166, 36)
        HighAlmValue7.Name = "HighAlmValue7"
        HighAlmValue7.Size = New Size(58, 29)
        HighAlmValue7.TabIndex = 1
        ' 
        ' LowAlmValue7
        ' 
        LowAlmValue7.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue7.Location = New Point(166, 96)
        LowAlmValue7.Name = "LowAlmValue7"
        LowAlmValue7.Size = New Size(58, 29)
        LowAlmValue7.TabIndex = 6
        ' 
        ' HighAlarmCkBx7
        ' 
        HighAlarmCkBx7.AutoSize = True
        HighAlarmCkBx7.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx7.Location = New Point(17, 29)
        HighAlarmCkBx7.Name = "HighAlarmCkBx7"
        HighAlarmCkBx7.Size = New Size(127, 20)
        HighAlarmCkBx7.TabIndex = 2
        HighAlarmCkBx7.Text = "Enable High Alarm"
        HighAlarmCkBx7.UseVisualStyleBackColor = True
        ' 
        ' Label14
        ' 
        Label14.AutoSize = True
        Label14.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label14.Location = New Point(139, 16)
        Label14.Name = "Label14"
        Label14.Size = New Size(144, 16)
        Label14.TabIndex = 5
        Label14.Text = "Process High Limit Value"
        ' 
        ' AlarmGrpBx8
        ' 
        AlarmGrpBx8.Controls.Add(LowAlmLbl8)
        AlarmGrpBx8.Controls.Add(HighAlmLbl8)
        AlarmGrpBx8.Controls.Add(Label15)
        AlarmGrpBx8.Controls.Add(AlmResetBtn8)
        AlarmGrpBx8.Controls.Add(AlmSilBtn8)
        AlarmGrpBx8.Controls.Add(LowAlarmCkBx8)
        AlarmGrpBx8.Controls.Add(AudibleCkBx8)
        AlarmGrpBx8.Controls.Add(HighAlmValue8)
        AlarmGrpBx8.Controls.Add(LowAlmValue8)
        AlarmGrpBx8.Controls.Add(HighAlarmCkBx8)
        AlarmGrpBx8.Controls.Add(Label16)
        AlarmGrpBx8.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        AlarmGrpBx8.Location = New Point(425, 514)
        AlarmGrpBx8.Name = "AlarmGrpBx8"
        AlarmGrpBx8.Size = New Size(398, 164)
        AlarmGrpBx8.TabIndex = 179
        AlarmGrpBx8.TabStop = False
        AlarmGrpBx8.Text = "Zone 8"
        ' 
        ' LowAlmLbl8
        ' 
        LowAlmLbl8.AutoSize = True
        LowAlmLbl8.BackColor = Color.Red
        LowAlmLbl8.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlmLbl8.ForeColor = Color.White
        LowAlmLbl8.Location = New Point(41, 106)
        LowAlmLbl8.Name = "LowAlmLbl8"
        LowAlmLbl8.Size = New Size(90, 21)
        LowAlmLbl8.TabIndex = 14
        LowAlmLbl8.Text = "Low Alarm"
        ' 
        ' HighAlmLbl8
        ' 
        HighAlmLbl8.AutoSize = True
        HighAlmLbl8.BackColor = Color.Red
        HighAlmLbl8.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlmLbl8.ForeColor = Color.White
        HighAlmLbl8.Location = New Point(41, 58)
        HighAlmLbl8.Name = "HighAlmLbl8"
        HighAlmLbl8.Size = New Size(94, 21)
        HighAlmLbl8.TabIndex = 13
        HighAlmLbl8.Text = "High Alarm"
        ' 
        ' Label15
        ' 
        Label15.AutoSize = True
        Label15.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label15.Location = New Point(143, 76)
        Label15.Name = "Label15"
        Label15.Size = New Size(141, 16)
        Label15.TabIndex = 10
        Label15.Text = "Process Low Limit Value"
        ' 
        ' AlmResetBtn8
        ' 
        AlmResetBtn8.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmResetBtn8.Location = New Point(289, 81)
        AlmResetBtn8.Name = "AlmResetBtn8"
        AlmResetBtn8.Size = New Size(101, 51)
        AlmResetBtn8.TabIndex = 9
        AlmResetBtn8.Text = "Reset Alarm"
        AlmResetBtn8.UseVisualStyleBackColor = True
        ' 
        ' AlmSilBtn8
        ' 
        AlmSilBtn8.Font = New Font("Segoe UI Variable Display", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AlmSilBtn8.Location = New Point(289, 23)
        AlmSilBtn8.Name = "AlmSilBtn8"
        AlmSilBtn8.Size = New Size(101, 51)
        AlmSilBtn8.TabIndex = 8
        AlmSilBtn8.Text = "Alarm Silence"
        AlmSilBtn8.UseVisualStyleBackColor = True
        ' 
        ' LowAlarmCkBx8
        ' 
        LowAlarmCkBx8.AutoSize = True
        LowAlarmCkBx8.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LowAlarmCkBx8.Location = New Point(18, 85)
        LowAlarmCkBx8.Name = "LowAlarmCkBx8"
        LowAlarmCkBx8.Size = New Size(124, 20)
        LowAlarmCkBx8.TabIndex = 3
        LowAlarmCkBx8.Text = "Enable Low Alarm"
        LowAlarmCkBx8.UseVisualStyleBackColor = True
        ' 
        ' AudibleCkBx8
        ' 
        AudibleCkBx8.AutoSize = True
        AudibleCkBx8.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        AudibleCkBx8.Location = New Point(17, 130)
        AudibleCkBx8.Name = "AudibleCkBx8"
        AudibleCkBx8.Size = New Size(143, 20)
        AudibleCkBx8.TabIndex = 7
        AudibleCkBx8.Text = "Audible Alarm Enable"
        AudibleCkBx8.UseVisualStyleBackColor = True
        ' 
        ' HighAlmValue8
        ' 
        HighAlmValue8.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        HighAlmValue8.Location = New Point(166, 36)
        HighAlmValue8.Name = "HighAlmValue8"
        HighAlmValue8.Size = New Size(58, 29)
        HighAlmValue8.TabIndex = 1
        ' 
        ' LowAlmValue8
        ' 
        LowAlmValue8.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        LowAlmValue8.Location = New Point(166, 96)
        LowAlmValue8.Name = "LowAlmValue8"
        LowAlmValue8.Size = New Size(58, 29)
        LowAlmValue8.TabIndex = 6
        ' 
        ' HighAlarmCkBx8
        ' 
        HighAlarmCkBx8.AutoSize = True
        HighAlarmCkBx8.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        HighAlarmCkBx8.Location = New Point(17, 36)
        HighAlarmCkBx8.Name = "HighAlarmCkBx8"
        HighAlarmCkBx8.Size = New Size(127, 20)
        HighAlarmCkBx8.TabIndex = 2
        HighAlarmCkBx8.Text = "Enable High Alarm"
        HighAlarmCkBx8.UseVisualStyleBackColor = True
        ' 
        ' Label16
        ' 
        Label16.AutoSize = True
        Label16.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label16.Location = New Point(139, 16)
        Label16.Name = "Label16"
        Label16.Size = New Size(144, 16)
        Label16.TabIndex = 5
        Label16.Text = "Process High Limit Value"
        ' 
        ' ReturnBtn
        ' 
        ReturnBtn.BackColor = Color.Gainsboro
        ReturnBtn.Font = New Font("Segoe UI Variable Display", 15.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ReturnBtn.Location = New Point(361, 693)
        ReturnBtn.Margin = New Padding(2)
        ReturnBtn.Name = "ReturnBtn"
        ReturnBtn.Size = New Size(122, 66)
        ReturnBtn.TabIndex = 180
        ReturnBtn.Text = "Return"
        ReturnBtn.UseVisualStyleBackColor = True
        ' 
        ' SoftAlarms
        ' 
        AutoScaleDimensions = New SizeF(6F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        AutoScroll = True
        ClientSize = New Size(849, 780)
        ControlBox = False
        Controls.Add(ReturnBtn)
        Controls.Add(AlarmGrpBx8)
        Controls.Add(AlarmGrpBx7)
        Controls.Add(AlarmGrpBx6)
        Controls.Add(AlarmGrpBx5)
        Controls.Add(AlarmGrpBx4)
        Controls.Add(AlarmGrpBx3)
        Controls.Add(AlarmGrpBx2)
        Controls.Add(AlarmSettingsBtn)
        Controls.Add(AlarmGrpBx1)
        Font = New Font("Segoe UI Variable Display", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "SoftAlarms"
        Text = "Software Alarms"
        AlarmGrpBx1.ResumeLayout(False)
        AlarmGrpBx1.PerformLayout()
        AlarmGrpBx2.ResumeLayout(False)
        AlarmGrpBx2.PerformLayout()
        AlarmGrpBx3.ResumeLayout(False)
        AlarmGrpBx3.PerformLayout()
        AlarmGrpBx4.ResumeLayout(False)
        AlarmGrpBx4.PerformLayout()
        AlarmGrpBx5.ResumeLayout(False)
        AlarmGrpBx5.PerformLayout()
        AlarmGrpBx6.ResumeLayout(False)
        AlarmGrpBx6.PerformLayout()
        AlarmGrpBx7.ResumeLayout(False)
        AlarmGrpBx7.PerformLayout()
        AlarmGrpBx8.ResumeLayout(False)
        AlarmGrpBx8.PerformLayout()
        ResumeLayout(False)
    End Sub

End Class
