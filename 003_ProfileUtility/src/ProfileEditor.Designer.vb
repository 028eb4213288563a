Partial Class ProfileEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents CurrentStepLbl As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepTypeCmboBx As System.Windows.Forms.ComboBox
    Friend WithEvents TimeGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents SecTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MinTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents HourTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ControlGrpBx1 As System.Windows.Forms.GroupBox
    Friend WithEvents GSoakLbl1 As System.Windows.Forms.Label
    Friend WithEvents SP1TxBx As System.Windows.Forms.TextBox
    Friend WithEvents SP1Lbl As System.Windows.Forms.Label
    Friend WithEvents EventOutGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents EventOutLbl1 As System.Windows.Forms.Label
    Friend WithEvents GuarSoak1CmboBx As System.Windows.Forms.ComboBox
    Friend WithEvents EventCmboBx8 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl8 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx7 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl7 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx6 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl6 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx5 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl5 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx4 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl4 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx3 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl3 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents EventOutLbl2 As System.Windows.Forms.Label
    Friend WithEvents EventCmboBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents ControlGrpBx2 As System.Windows.Forms.GroupBox
    Friend WithEvents GuarSoak2CmboBx As System.Windows.Forms.ComboBox
    Friend WithEvents GSoakLbl2 As System.Windows.Forms.Label
    Friend WithEvents SP2TxBx As System.Windows.Forms.TextBox
    Friend WithEvents SP2Lbl As System.Windows.Forms.Label
    Friend WithEvents ControlGrpBx3 As System.Windows.Forms.GroupBox
    Friend WithEvents GuarSoak3CmboBx As System.Windows.Forms.ComboBox
    Friend WithEvents GSoakLbl3 As System.Windows.Forms.Label
    Friend WithEvents SP3TxBx As System.Windows.Forms.TextBox
    Friend WithEvents SP3Lbl As System.Windows.Forms.Label
    Friend WithEvents ControlGrpBx4 As System.Windows.Forms.GroupBox
    Friend WithEvents GuarSoak4CmboBx As System.Windows.Forms.ComboBox
    Friend WithEvents GSoakLbl4 As System.Windows.Forms.Label
    Friend WithEvents SP4TxBx As System.Windows.Forms.TextBox
    Friend WithEvents SP4Lbl As System.Windows.Forms.Label
    Friend WithEvents RampRate1TxBx As System.Windows.Forms.TextBox
    Friend WithEvents RampRatelbl1 As System.Windows.Forms.Label
    Friend WithEvents JumpGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents JumpCntTxBx As System.Windows.Forms.TextBox
    Friend WithEvents JumpCountLbl As System.Windows.Forms.Label
    Friend WithEvents JumpStepLbl As System.Windows.Forms.Label
    Friend WithEvents EndLbl1 As System.Windows.Forms.Label
    Friend WithEvents EndCmboBx1 As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StepLstBx = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InsertAfterBtn = New System.Windows.Forms.Button()
        Me.InsertBeforeBtn = New System.Windows.Forms.Button()
        Me.DeleteStepBtn = New System.Windows.Forms.Button()
        Me.ExportBtn = New System.Windows.Forms.Button()
        Me.ImportBtn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RampRate2TxBx = New System.Windows.Forms.TextBox()
        Me.RampRatelbl2 = New System.Windows.Forms.Label()
        Me.RampRate3TxBx = New System.Windows.Forms.TextBox()
        Me.RampRatelbl3 = New System.Windows.Forms.Label()
        Me.RampRate4TxBx = New System.Windows.Forms.TextBox()
        Me.RampRatelbl4 = New System.Windows.Forms.Label()
        Me.SendF4Btn = New System.Windows.Forms.Button()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.FileLbl = New System.Windows.Forms.Label()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.ProfileName = New System.Windows.Forms.Label()
        Me.ProfileNameTxBx = New System.Windows.Forms.TextBox()
        Me.EndLbl2 = New System.Windows.Forms.Label()
        Me.EndCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.EndLbl3 = New System.Windows.Forms.Label()
        Me.EndCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.EndLbl4 = New System.Windows.Forms.Label()
        Me.EndCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.EndGrpBx = New System.Windows.Forms.GroupBox()
        Me.JumpStepTxBx = New System.Windows.Forms.TextBox()
        Me.WaitForGrpBx = New System.Windows.Forms.GroupBox()
        Me.WaitValueTxBx1 = New System.Windows.Forms.TextBox()
        Me.WaitValueLbl1 = New System.Windows.Forms.Label()
        Me.WaitLbl1 = New System.Windows.Forms.Label()
        Me.WaitValueTxBx4 = New System.Windows.Forms.TextBox()
        Me.WaitValueLbl4 = New System.Windows.Forms.Label()
        Me.WaitLbl4 = New System.Windows.Forms.Label()
        Me.WaitValueTxBx3 = New System.Windows.Forms.TextBox()
        Me.WaitValueLbl3 = New System.Windows.Forms.Label()
        Me.WaitLbl3 = New System.Windows.Forms.Label()
        Me.WaitValueTxBx2 = New System.Windows.Forms.TextBox()
        Me.WaitValueLbl2 = New System.Windows.Forms.Label()
        Me.WaitLbl2 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.WaitCondCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.WaitCondCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.WaitCondCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.WaitCondCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.ViewProfileBtn = New System.Windows.Forms.Button()
        Me.CreateProfileBtn = New System.Windows.Forms.Button()
        Me.JumpProfileTxBx = New System.Windows.Forms.TextBox()
        Me.JumpProfileLbl = New System.Windows.Forms.Label()
        Me.EndSP2TxBx = New System.Windows.Forms.TextBox()
        Me.CalendarStartBtn = New System.Windows.Forms.Button()
        Me.RefreshBtn = New System.Windows.Forms.Button()
        Me.F4TPanel = New System.Windows.Forms.Panel()
        Me.ProfileLstBx = New System.Windows.Forms.ListBox()
        Me.EndSP2Lbl = New System.Windows.Forms.Label()
        Me.EndSP1TxBx = New System.Windows.Forms.TextBox()
        Me.EndSP1Lbl = New System.Windows.Forms.Label()
        Me.PID1TxBx = New System.Windows.Forms.TextBox()
        Me.PID1Lbl = New System.Windows.Forms.Label()
        Me.PID2TxBx = New System.Windows.Forms.TextBox()
        Me.PID2Lbl = New System.Windows.Forms.Label()
        Me.ProfileNumberLbl = New System.Windows.Forms.Label()
        Me.ProfileProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.UpdateProfileBtn = New System.Windows.Forms.Button()
        Me.LogDataCkBx = New System.Windows.Forms.CheckBox()
        Me.AutostartGpBx = New System.Windows.Forms.GroupBox()
        Me.AutoSecondTxBx = New System.Windows.Forms.TextBox()
        Me.AutoMinuteTxBx = New System.Windows.Forms.TextBox()
        Me.AutoHourTxBx = New System.Windows.Forms.TextBox()
        Me.SecondLbl = New System.Windows.Forms.Label()
        Me.MinuteLbl = New System.Windows.Forms.Label()
        Me.HourLbl = New System.Windows.Forms.Label()
        Me.DayDateCmboBx = New System.Windows.Forms.ComboBox()
        Me.YearLbl = New System.Windows.Forms.Label()
        Me.DayLbl = New System.Windows.Forms.Label()
        Me.MonthCmboBx = New System.Windows.Forms.ComboBox()
        Me.MonthLbl = New System.Windows.Forms.Label()
        Me.DayDateLbl = New System.Windows.Forms.Label()
        Me.AutoYearTxBx = New System.Windows.Forms.TextBox()
        Me.DOWLbl = New System.Windows.Forms.Label()
        Me.DayOfWeekCmboBx = New System.Windows.Forms.ComboBox()
        Me.AutoDayTxBx = New System.Windows.Forms.TextBox()
        Me.RampScaleLbl1 = New System.Windows.Forms.Label()
        Me.RampScaleLbl2 = New System.Windows.Forms.Label()
        Me.RampScaleLbl3 = New System.Windows.Forms.Label()
        Me.RampScaleLbl4 = New System.Windows.Forms.Label()
        Me.JumpInfoLbl = New System.Windows.Forms.Label()
        Me.JoinProfileLstBx = New System.Windows.Forms.ListBox()
        Me.ProfileSeqLbl = New System.Windows.Forms.Label()
        Me.AddProfileBtn = New System.Windows.Forms.Button()
        Me.RemoveProfileBtn = New System.Windows.Forms.Button()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.JoinProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.GSDevLbl1 = New System.Windows.Forms.Label()
        Me.GSDevTxBx1 = New System.Windows.Forms.TextBox()
        Me.GSEnableLbl1 = New System.Windows.Forms.Label()
        Me.GSDevLbl2 = New System.Windows.Forms.Label()
        Me.GSEnableLbl2 = New System.Windows.Forms.Label()
        Me.GSDevTxBx2 = New System.Windows.Forms.TextBox()
        Me.GSDevTxBx3 = New System.Windows.Forms.TextBox()
        Me.GSDevLbl3 = New System.Windows.Forms.Label()
        Me.GSEnableLbl3 = New System.Windows.Forms.Label()
        Me.GSDevLbl4 = New System.Windows.Forms.Label()
        Me.GSDevTxBx4 = New System.Windows.Forms.TextBox()
        Me.GSEnableLbl4 = New System.Windows.Forms.Label()
        Me.ExcelExportBtn = New System.Windows.Forms.Button()
        Me.PMLlb = New System.Windows.Forms.Label()
        Me.PMProfCmBx = New System.Windows.Forms.ComboBox()
        Me.DeleteProfileBtn = New System.Windows.Forms.Button()
        Me.ProfileLbl = New System.Windows.Forms.Label()
        Me.CurrentStepLbl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StepTypeCmboBx = New System.Windows.Forms.ComboBox()
        Me.TimeGrpBx = New System.Windows.Forms.GroupBox()
        Me.SecTxBx = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MinTxBx = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.HourTxBx = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ControlGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.GSoakLbl1 = New System.Windows.Forms.Label()
        Me.SP1TxBx = New System.Windows.Forms.TextBox()
        Me.SP1Lbl = New System.Windows.Forms.Label()
        Me.EventOutGrpBx = New System.Windows.Forms.GroupBox()
        Me.EventOutLbl1 = New System.Windows.Forms.Label()
        Me.GuarSoak1CmboBx = New System.Windows.Forms.ComboBox()
        Me.EventCmboBx8 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl8 = New System.Windows.Forms.Label()
        Me.EventCmboBx7 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl7 = New System.Windows.Forms.Label()
        Me.EventCmboBx6 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl6 = New System.Windows.Forms.Label()
        Me.EventCmboBx5 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl5 = New System.Windows.Forms.Label()
        Me.EventCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl4 = New System.Windows.Forms.Label()
        Me.EventCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl3 = New System.Windows.Forms.Label()
        Me.EventCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl2 = New System.Windows.Forms.Label()
        Me.EventCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.ControlGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.GuarSoak2CmboBx = New System.Windows.Forms.ComboBox()
        Me.GSoakLbl2 = New System.Windows.Forms.Label()
        Me.SP2TxBx = New System.Windows.Forms.TextBox()
        Me.SP2Lbl = New System.Windows.Forms.Label()
        Me.ControlGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.GuarSoak3CmboBx = New System.Windows.Forms.ComboBox()
        Me.GSoakLbl3 = New System.Windows.Forms.Label()
        Me.SP3TxBx = New System.Windows.Forms.TextBox()
        Me.SP3Lbl = New System.Windows.Forms.Label()
        Me.ControlGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.GuarSoak4CmboBx = New System.Windows.Forms.ComboBox()
        Me.GSoakLbl4 = New System.Windows.Forms.Label()
        Me.SP4TxBx = New System.Windows.Forms.TextBox()
        Me.SP4Lbl = New System.Windows.Forms.Label()
        Me.RampRate1TxBx = New System.Windows.Forms.TextBox()
        Me.RampRatelbl1 = New System.Windows.Forms.Label()
        Me.JumpGrpBx = New System.Windows.Forms.GroupBox()
        Me.JumpCntTxBx = New System.Windows.Forms.TextBox()
        Me.JumpCountLbl = New System.Windows.Forms.Label()
        Me.JumpStepLbl = New System.Windows.Forms.Label()
        Me.EndLbl1 = New System.Windows.Forms.Label()
        Me.EndCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.EndGrpBx.SuspendLayout()
        Me.WaitForGrpBx.SuspendLayout()
        Me.F4TPanel.SuspendLayout()
        Me.AutostartGpBx.SuspendLayout()
        Me.TimeGrpBx.SuspendLayout()
        Me.ControlGrpBx1.SuspendLayout()
        Me.EventOutGrpBx.SuspendLayout()
        Me.ControlGrpBx2.SuspendLayout()
        Me.ControlGrpBx3.SuspendLayout()
        Me.ControlGrpBx4.SuspendLayout()
        Me.JumpGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'StepLstBx
        '
        Me.StepLstBx.Location = New System.Drawing.Point(6, 22)
        Me.StepLstBx.Name = "StepLstBx"
        Me.StepLstBx.Size = New System.Drawing.Size(168, 222)
        Me.StepLstBx.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Steps"
        '
        'InsertAfterBtn
        '
        Me.InsertAfterBtn.Location = New System.Drawing.Point(6, 250)
        Me.InsertAfterBtn.Name = "InsertAfterBtn"
        Me.InsertAfterBtn.Size = New System.Drawing.Size(168, 26)
        Me.InsertAfterBtn.TabIndex = 2
        Me.InsertAfterBtn.Text = "Insert After"
        Me.InsertAfterBtn.UseVisualStyleBackColor = True
        '
        'InsertBeforeBtn
        '
        Me.InsertBeforeBtn.Location = New System.Drawing.Point(6, 280)
        Me.InsertBeforeBtn.Name = "InsertBeforeBtn"
        Me.InsertBeforeBtn.Size = New System.Drawing.Size(168, 26)
        Me.InsertBeforeBtn.TabIndex = 3
        Me.InsertBeforeBtn.Text = "Insert Before"
        Me.InsertBeforeBtn.UseVisualStyleBackColor = True
        '
        'DeleteStepBtn
        '
        Me.DeleteStepBtn.Location = New System.Drawing.Point(6, 310)
        Me.DeleteStepBtn.Name = "DeleteStepBtn"
        Me.DeleteStepBtn.Size = New System.Drawing.Size(168, 26)
        Me.DeleteStepBtn.TabIndex = 4
        Me.DeleteStepBtn.Text = "Delete Step"
        Me.DeleteStepBtn.UseVisualStyleBackColor = True
        '
        'ExportBtn
        '
        Me.ExportBtn.Location = New System.Drawing.Point(6, 384)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(168, 26)
        Me.ExportBtn.TabIndex = 5
        Me.ExportBtn.Text = "Export"
        Me.ExportBtn.UseVisualStyleBackColor = True
        '
        'ImportBtn
        '
        Me.ImportBtn.Location = New System.Drawing.Point(6, 414)
        Me.ImportBtn.Name = "ImportBtn"
        Me.ImportBtn.Size = New System.Drawing.Size(168, 26)
        Me.ImportBtn.TabIndex = 6
        Me.ImportBtn.Text = "Import"
        Me.ImportBtn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StepLstBx)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.InsertAfterBtn)
        Me.Panel1.Controls.Add(Me.InsertBeforeBtn)
        Me.Panel1.Controls.Add(Me.DeleteStepBtn)
        Me.Panel1.Controls.Add(Me.ExportBtn)
        Me.Panel1.Controls.Add(Me.ImportBtn)
        Me.Panel1.Controls.Add(Me.UpdateProfileBtn)
        Me.Panel1.Location = New System.Drawing.Point(197, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(181, 461)
        Me.Panel1.TabIndex = 7
        Me.Panel1.Text = "Panel1"
        '
        'RampRate2TxBx
        '
        Me.RampRate2TxBx.Location = New System.Drawing.Point(84, 41)
        Me.RampRate2TxBx.Name = "RampRate2TxBx"
        Me.RampRate2TxBx.Size = New System.Drawing.Size(64, 20)
        Me.RampRate2TxBx.TabIndex = 8
        '
        'RampRatelbl2
        '
        Me.RampRatelbl2.Location = New System.Drawing.Point(4, 44)
        Me.RampRatelbl2.Name = "RampRatelbl2"
        Me.RampRatelbl2.Size = New System.Drawing.Size(78, 16)
        Me.RampRatelbl2.TabIndex = 9
        Me.RampRatelbl2.Text = "Ramp Rate 2"
        '
        'RampRate3TxBx
        '
        Me.RampRate3TxBx.Location = New System.Drawing.Point(84, 41)
        Me.RampRate3TxBx.Name = "RampRate3TxBx"
        Me.RampRate3TxBx.Size = New System.Drawing.Size(64, 20)
        Me.RampRate3TxBx.TabIndex = 10
        '
        'RampRatelbl3
        '
        Me.RampRatelbl3.Location = New System.Drawing.Point(4, 44)
        Me.RampRatelbl3.Name = "RampRatelbl3"
        Me.RampRatelbl3.Size = New System.Drawing.Size(78, 16)
        Me.RampRatelbl3.TabIndex = 11
        Me.RampRatelbl3.Text = "Ramp Rate 3"
        '
        'RampRate4TxBx
        '
        Me.RampRate4TxBx.Location = New System.Drawing.Point(84, 41)
        Me.RampRate4TxBx.Name = "RampRate4TxBx"
        Me.RampRate4TxBx.Size = New System.Drawing.Size(64, 20)
        Me.RampRate4TxBx.TabIndex = 12
        '
        'RampRatelbl4
        '
        Me.RampRatelbl4.Location = New System.Drawing.Point(4, 44)
        Me.RampRatelbl4.Name = "RampRatelbl4"
        Me.RampRatelbl4.Size = New System.Drawing.Size(78, 16)
        Me.RampRatelbl4.TabIndex = 13
        Me.RampRatelbl4.Text = "Ramp Rate 4"
        '
        'SendF4Btn
        '
        Me.SendF4Btn.Location = New System.Drawing.Point(787, 310)
        Me.SendF4Btn.Name = "SendF4Btn"
        Me.SendF4Btn.Size = New System.Drawing.Size(120, 36)
        Me.SendF4Btn.TabIndex = 14
        Me.SendF4Btn.Text = "Send F4"
        Me.SendF4Btn.UseVisualStyleBackColor = True
        '
        'FileLbl
        '
        Me.FileLbl.Location = New System.Drawing.Point(570, 39)
        Me.FileLbl.Name = "FileLbl"
        Me.FileLbl.Size = New System.Drawing.Size(456, 16)
        Me.FileLbl.TabIndex = 15
        Me.FileLbl.Text = "File"
        '
        'ProfileName
        '
        Me.ProfileName.Location = New System.Drawing.Point(700, 11)
        Me.ProfileName.Name = "ProfileName"
        Me.ProfileName.Size = New System.Drawing.Size(76, 16)
        Me.ProfileName.TabIndex = 16
        Me.ProfileName.Text = "Profile Name"
        '
        'ProfileNameTxBx
        '
        Me.ProfileNameTxBx.Location = New System.Drawing.Point(778, 8)
        Me.ProfileNameTxBx.Name = "ProfileNameTxBx"
        Me.ProfileNameTxBx.Size = New System.Drawing.Size(130, 20)
        Me.ProfileNameTxBx.TabIndex = 17
        '
        'EndLbl2
        '
        Me.EndLbl2.Location = New System.Drawing.Point(6, 52)
        Me.EndLbl2.Name = "EndLbl2"
        Me.EndLbl2.Size = New System.Drawing.Size(90, 30)
        Me.EndLbl2.TabIndex = 18
        Me.EndLbl2.Text = "End 2"
        '
        'EndCmboBx2
        '
        Me.EndCmboBx2.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndCmboBx2.Location = New System.Drawing.Point(98, 56)
        Me.EndCmboBx2.Name = "EndCmboBx2"
        Me.EndCmboBx2.Size = New System.Drawing.Size(72, 21)
        Me.EndCmboBx2.TabIndex = 19
        '
        'EndLbl3
        '
        Me.EndLbl3.Location = New System.Drawing.Point(6, 88)
        Me.EndLbl3.Name = "EndLbl3"
        Me.EndLbl3.Size = New System.Drawing.Size(90, 30)
        Me.EndLbl3.TabIndex = 20
        Me.EndLbl3.Text = "End 3"
        '
        'EndCmboBx3
        '
        Me.EndCmboBx3.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndCmboBx3.Location = New System.Drawing.Point(98, 92)
        Me.EndCmboBx3.Name = "EndCmboBx3"
        Me.EndCmboBx3.Size = New System.Drawing.Size(72, 21)
        Me.EndCmboBx3.TabIndex = 21
        '
        'EndLbl4
        '
        Me.EndLbl4.Location = New System.Drawing.Point(6, 124)
        Me.EndLbl4.Name = "EndLbl4"
        Me.EndLbl4.Size = New System.Drawing.Size(90, 30)
        Me.EndLbl4.TabIndex = 22
        Me.EndLbl4.Text = "End 4"
        '
        'EndCmboBx4
        '
        Me.EndCmboBx4.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndCmboBx4.Location = New System.Drawing.Point(98, 128)
        Me.EndCmboBx4.Name = "EndCmboBx4"
        Me.EndCmboBx4.Size = New System.Drawing.Size(72, 21)
        Me.EndCmboBx4.TabIndex = 23
        '
        'EndGrpBx
        '
        Me.EndGrpBx.Controls.Add(Me.EndLbl2)
        Me.EndGrpBx.Controls.Add(Me.EndCmboBx2)
        Me.EndGrpBx.Controls.Add(Me.EndLbl3)
        Me.EndGrpBx.Controls.Add(Me.EndCmboBx3)
        Me.EndGrpBx.Controls.Add(Me.EndLbl4)
        Me.EndGrpBx.Controls.Add(Me.EndCmboBx4)
        Me.EndGrpBx.Controls.Add(Me.EndSP2TxBx)
        Me.EndGrpBx.Controls.Add(Me.EndSP2Lbl)
        Me.EndGrpBx.Controls.Add(Me.EndSP1TxBx)
        Me.EndGrpBx.Controls.Add(Me.EndSP1Lbl)
        Me.EndGrpBx.Controls.Add(Me.EndLbl1)
        Me.EndGrpBx.Controls.Add(Me.EndCmboBx1)
        Me.EndGrpBx.Location = New System.Drawing.Point(386, 134)
        Me.EndGrpBx.Name = "EndGrpBx"
        Me.EndGrpBx.Size = New System.Drawing.Size(275, 163)
        Me.EndGrpBx.TabIndex = 24
        Me.EndGrpBx.Text = "End"
        '
        'JumpStepTxBx
        '
        Me.JumpStepTxBx.Location = New System.Drawing.Point(110, 20)
        Me.JumpStepTxBx.Name = "JumpStepTxBx"
        Me.JumpStepTxBx.Size = New System.Drawing.Size(96, 20)
        Me.JumpStepTxBx.TabIndex = 25
        '
        'WaitForGrpBx
        '
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueTxBx1)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueLbl1)
        Me.WaitForGrpBx.Controls.Add(Me.WaitLbl1)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueTxBx4)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueLbl4)
        Me.WaitForGrpBx.Controls.Add(Me.WaitLbl4)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueTxBx3)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueLbl3)
        Me.WaitForGrpBx.Controls.Add(Me.WaitLbl3)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueTxBx2)
        Me.WaitForGrpBx.Controls.Add(Me.WaitValueLbl2)
        Me.WaitForGrpBx.Controls.Add(Me.WaitLbl2)
        Me.WaitForGrpBx.Controls.Add(Me.WaitCondCmboBx4)
        Me.WaitForGrpBx.Controls.Add(Me.WaitCondCmboBx3)
        Me.WaitForGrpBx.Controls.Add(Me.WaitCondCmboBx2)
        Me.WaitForGrpBx.Controls.Add(Me.WaitCondCmboBx1)
        Me.WaitForGrpBx.Location = New System.Drawing.Point(386, 134)
        Me.WaitForGrpBx.Name = "WaitForGrpBx"
        Me.WaitForGrpBx.Size = New System.Drawing.Size(652, 90)
        Me.WaitForGrpBx.TabIndex = 26
        Me.WaitForGrpBx.Text = "Wait For"
        '
        'WaitValueTxBx1
        '
        Me.WaitValueTxBx1.Location = New System.Drawing.Point(86, 50)
        Me.WaitValueTxBx1.Name = "WaitValueTxBx1"
        Me.WaitValueTxBx1.Size = New System.Drawing.Size(76, 20)
        Me.WaitValueTxBx1.TabIndex = 27
        '
        'WaitValueLbl1
        '
        Me.WaitValueLbl1.Location = New System.Drawing.Point(86, 16)
        Me.WaitValueLbl1.Name = "WaitValueLbl1"
        Me.WaitValueLbl1.Size = New System.Drawing.Size(76, 30)
        Me.WaitValueLbl1.TabIndex = 28
        Me.WaitValueLbl1.Text = "Wait Value 1"
        '
        'WaitLbl1
        '
        Me.WaitLbl1.Location = New System.Drawing.Point(6, 16)
        Me.WaitLbl1.Name = "WaitLbl1"
        Me.WaitLbl1.Size = New System.Drawing.Size(76, 30)
        Me.WaitLbl1.TabIndex = 29
        Me.WaitLbl1.Text = "Wait 1"
        '
        'WaitValueTxBx4
        '
        Me.WaitValueTxBx4.Location = New System.Drawing.Point(572, 50)
        Me.WaitValueTxBx4.Name = "WaitValueTxBx4"
        Me.WaitValueTxBx4.Size = New System.Drawing.Size(76, 20)
        Me.WaitValueTxBx4.TabIndex = 30
        '
        'WaitValueLbl4
        '
        Me.WaitValueLbl4.Location = New System.Drawing.Point(572, 16)
        Me.WaitValueLbl4.Name = "WaitValueLbl4"
        Me.WaitValueLbl4.Size = New System.Drawing.Size(76, 30)
        Me.WaitValueLbl4.TabIndex = 31
        Me.WaitValueLbl4.Text = "Wait Value 4"
        '
        'WaitLbl4
        '
        Me.WaitLbl4.Location = New System.Drawing.Point(492, 16)
        Me.WaitLbl4.Name = "WaitLbl4"
        Me.WaitLbl4.Size = New System.Drawing.Size(76, 30)
        Me.WaitLbl4.TabIndex = 32
        Me.WaitLbl4.Text = "Wait 4"
        '
        'WaitValueTxBx3
        '
        Me.WaitValueTxBx3.Location = New System.Drawing.Point(410, 50)
        Me.WaitValueTxBx3.Name = "WaitValueTxBx3"
        Me.WaitValueTxBx3.Size = New System.Drawing.Size(76, 20)
        Me.WaitValueTxBx3.TabIndex = 33
        '
        'WaitValueLbl3
        '
        Me.WaitValueLbl3.Location = New System.Drawing.Point(410, 16)
        Me.WaitValueLbl3.Name = "WaitValueLbl3"
        Me.WaitValueLbl3.Size = New System.Drawing.Size(76, 30)
        Me.WaitValueLbl3.TabIndex = 34
        Me.WaitValueLbl3.Text = "Wait Value 3"
        '
        'WaitLbl3
        '
        Me.WaitLbl3.Location = New System.Drawing.Point(330, 16)
        Me.WaitLbl3.Name = "WaitLbl3"
        Me.WaitLbl3.Size = New System.Drawing.Size(76, 30)
        Me.WaitLbl3.TabIndex = 35
        Me.WaitLbl3.Text = "Wait 3"
        '
        'WaitValueTxBx2
        '
        Me.WaitValueTxBx2.Location = New System.Drawing.Point(248, 50)
        Me.WaitValueTxBx2.Name = "WaitValueTxBx2"
        Me.WaitValueTxBx2.Size = New System.Drawing.Size(76, 20)
        Me.WaitValueTxBx2.TabIndex = 36
        '
        'WaitValueLbl2
        '
        Me.WaitValueLbl2.Location = New System.Drawing.Point(248, 16)
        Me.WaitValueLbl2.Name = "WaitValueLbl2"
        Me.WaitValueLbl2.Size = New System.Drawing.Size(76, 30)
        Me.WaitValueLbl2.TabIndex = 37
        Me.WaitValueLbl2.Text = "Wait Value 2"
        '
        'WaitLbl2
        '
        Me.WaitLbl2.Location = New System.Drawing.Point(168, 16)
        Me.WaitLbl2.Name = "WaitLbl2"
        Me.WaitLbl2.Size = New System.Drawing.Size(76, 30)
        Me.WaitLbl2.TabIndex = 38
        Me.WaitLbl2.Text = "Wait 2"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(913, 430)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(120, 36)
        Me.ReturnBtn.TabIndex = 39
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'WaitCondCmboBx4
        '
        Me.WaitCondCmboBx4.Location = New System.Drawing.Point(492, 50)
        Me.WaitCondCmboBx4.Name = "WaitCondCmboBx4"
        Me.WaitCondCmboBx4.Size = New System.Drawing.Size(76, 21)
        Me.WaitCondCmboBx4.TabIndex = 40
        '
        'WaitCondCmboBx3
        '
        Me.WaitCondCmboBx3.Location = New System.Drawing.Point(330, 50)
        Me.WaitCondCmboBx3.Name = "WaitCondCmboBx3"
        Me.WaitCondCmboBx3.Size = New System.Drawing.Size(76, 21)
        Me.WaitCondCmboBx3.TabIndex = 41
        '
        'WaitCondCmboBx2
        '
        Me.WaitCondCmboBx2.Location = New System.Drawing.Point(168, 50)
        Me.WaitCondCmboBx2.Name = "WaitCondCmboBx2"
        Me.WaitCondCmboBx2.Size = New System.Drawing.Size(76, 21)
        Me.WaitCondCmboBx2.TabIndex = 42
        '
        'WaitCondCmboBx1
        '
        Me.WaitCondCmboBx1.Location = New System.Drawing.Point(6, 50)
        Me.WaitCondCmboBx1.Name = "WaitCondCmboBx1"
        Me.WaitCondCmboBx1.Size = New System.Drawing.Size(76, 21)
        Me.WaitCondCmboBx1.TabIndex = 43
        '
        'ViewProfileBtn
        '
        Me.ViewProfileBtn.Location = New System.Drawing.Point(787, 350)
        Me.ViewProfileBtn.Name = "ViewProfileBtn"
        Me.ViewProfileBtn.Size = New System.Drawing.Size(120, 36)
        Me.ViewProfileBtn.TabIndex = 44
        Me.ViewProfileBtn.Text = "View Profile"
        Me.ViewProfileBtn.UseVisualStyleBackColor = True
        '
        'CreateProfileBtn
        '
        Me.CreateProfileBtn.Location = New System.Drawing.Point(913, 310)
        Me.CreateProfileBtn.Name = "CreateProfileBtn"
        Me.CreateProfileBtn.Size = New System.Drawing.Size(120, 36)
        Me.CreateProfileBtn.TabIndex = 45
        Me.CreateProfileBtn.Text = "Create New Profile"
        Me.CreateProfileBtn.UseVisualStyleBackColor = True
        '
        'JumpProfileTxBx
        '
        Me.JumpProfileTxBx.Location = New System.Drawing.Point(110, 72)
        Me.JumpProfileTxBx.Name = "JumpProfileTxBx"
        Me.JumpProfileTxBx.Size = New System.Drawing.Size(96, 20)
        Me.JumpProfileTxBx.TabIndex = 46
        '
        'JumpProfileLbl
        '
        Me.JumpProfileLbl.Location = New System.Drawing.Point(6, 75)
        Me.JumpProfileLbl.Name = "JumpProfileLbl"
        Me.JumpProfileLbl.Size = New System.Drawing.Size(100, 16)
        Me.JumpProfileLbl.TabIndex = 47
        Me.JumpProfileLbl.Text = "Jump Profile"
        '
        'EndSP2TxBx
        '
        Me.EndSP2TxBx.Location = New System.Drawing.Point(178, 80)
        Me.EndSP2TxBx.Name = "EndSP2TxBx"
        Me.EndSP2TxBx.Size = New System.Drawing.Size(91, 20)
        Me.EndSP2TxBx.TabIndex = 48
        '
        'CalendarStartBtn
        '
        Me.CalendarStartBtn.Location = New System.Drawing.Point(787, 390)
        Me.CalendarStartBtn.Name = "CalendarStartBtn"
        Me.CalendarStartBtn.Size = New System.Drawing.Size(120, 36)
        Me.CalendarStartBtn.TabIndex = 49
        Me.CalendarStartBtn.Text = "Calendar Start"
        Me.CalendarStartBtn.UseVisualStyleBackColor = True
        '
        'RefreshBtn
        '
        Me.RefreshBtn.Location = New System.Drawing.Point(913, 390)
        Me.RefreshBtn.Name = "RefreshBtn"
        Me.RefreshBtn.Size = New System.Drawing.Size(120, 36)
        Me.RefreshBtn.TabIndex = 50
        Me.RefreshBtn.Text = "Refresh"
        Me.RefreshBtn.UseVisualStyleBackColor = True
        '
        'F4TPanel
        '
        Me.F4TPanel.Controls.Add(Me.ProfileLstBx)
        Me.F4TPanel.Controls.Add(Me.JoinProfileLstBx)
        Me.F4TPanel.Controls.Add(Me.ProfileSeqLbl)
        Me.F4TPanel.Controls.Add(Me.AddProfileBtn)
        Me.F4TPanel.Controls.Add(Me.RemoveProfileBtn)
        Me.F4TPanel.Controls.Add(Me.InfoLbl)
        Me.F4TPanel.Controls.Add(Me.JoinProfileCkBx)
        Me.F4TPanel.Controls.Add(Me.ProfileLbl)
        Me.F4TPanel.Location = New System.Drawing.Point(8, 8)
        Me.F4TPanel.Name = "F4TPanel"
        Me.F4TPanel.Size = New System.Drawing.Size(181, 461)
        Me.F4TPanel.TabIndex = 51
        '
        'ProfileLstBx
        '
        Me.ProfileLstBx.Location = New System.Drawing.Point(6, 22)
        Me.ProfileLstBx.Name = "ProfileLstBx"
        Me.ProfileLstBx.Size = New System.Drawing.Size(168, 160)
        Me.ProfileLstBx.TabIndex = 52
        '
        'EndSP2Lbl
        '
        Me.EndSP2Lbl.Location = New System.Drawing.Point(178, 62)
        Me.EndSP2Lbl.Name = "EndSP2Lbl"
        Me.EndSP2Lbl.Size = New System.Drawing.Size(91, 16)
        Me.EndSP2Lbl.TabIndex = 53
        Me.EndSP2Lbl.Text = "End SP2"
        '
        'EndSP1TxBx
        '
        Me.EndSP1TxBx.Location = New System.Drawing.Point(178, 34)
        Me.EndSP1TxBx.Name = "EndSP1TxBx"
        Me.EndSP1TxBx.Size = New System.Drawing.Size(91, 20)
        Me.EndSP1TxBx.TabIndex = 54
        '
        'EndSP1Lbl
        '
        Me.EndSP1Lbl.Location = New System.Drawing.Point(178, 16)
        Me.EndSP1Lbl.Name = "EndSP1Lbl"
        Me.EndSP1Lbl.Size = New System.Drawing.Size(91, 16)
        Me.EndSP1Lbl.TabIndex = 55
        Me.EndSP1Lbl.Text = "End SP1"
        '
        'PID1TxBx
        '
        Me.PID1TxBx.Location = New System.Drawing.Point(428, 36)
        Me.PID1TxBx.Name = "PID1TxBx"
        Me.PID1TxBx.Size = New System.Drawing.Size(40, 20)
        Me.PID1TxBx.TabIndex = 56
        '
        'PID1Lbl
        '
        Me.PID1Lbl.Location = New System.Drawing.Point(386, 39)
        Me.PID1Lbl.Name = "PID1Lbl"
        Me.PID1Lbl.Size = New System.Drawing.Size(40, 16)
        Me.PID1Lbl.TabIndex = 57
        Me.PID1Lbl.Text = "PID1"
        '
        'PID2TxBx
        '
        Me.PID2TxBx.Location = New System.Drawing.Point(520, 36)
        Me.PID2TxBx.Name = "PID2TxBx"
        Me.PID2TxBx.Size = New System.Drawing.Size(40, 20)
        Me.PID2TxBx.TabIndex = 58
        '
        'PID2Lbl
        '
        Me.PID2Lbl.Location = New System.Drawing.Point(478, 39)
        Me.PID2Lbl.Name = "PID2Lbl"
        Me.PID2Lbl.Size = New System.Drawing.Size(40, 16)
        Me.PID2Lbl.TabIndex = 59
        Me.PID2Lbl.Text = "PID2"
        '
        'ProfileNumberLbl
        '
        Me.ProfileNumberLbl.Location = New System.Drawing.Point(652, 70)
        Me.ProfileNumberLbl.Name = "ProfileNumberLbl"
        Me.ProfileNumberLbl.Size = New System.Drawing.Size(180, 16)
        Me.ProfileNumberLbl.TabIndex = 60
        Me.ProfileNumberLbl.Text = "Profile Number"
        '
        'ProfileProgressBar1
        '
        Me.ProfileProgressBar1.Location = New System.Drawing.Point(652, 92)
        Me.ProfileProgressBar1.Name = "ProfileProgressBar1"
        Me.ProfileProgressBar1.Size = New System.Drawing.Size(180, 18)
        Me.ProfileProgressBar1.TabIndex = 61
        '
        'UpdateProfileBtn
        '
        Me.UpdateProfileBtn.Location = New System.Drawing.Point(6, 340)
        Me.UpdateProfileBtn.Name = "UpdateProfileBtn"
        Me.UpdateProfileBtn.Size = New System.Drawing.Size(168, 38)
        Me.UpdateProfileBtn.TabIndex = 62
        Me.UpdateProfileBtn.Text = "Update Profile"
        Me.UpdateProfileBtn.UseVisualStyleBackColor = True
        '
        'LogDataCkBx
        '
        Me.LogDataCkBx.Location = New System.Drawing.Point(916, 8)
        Me.LogDataCkBx.Name = "LogDataCkBx"
        Me.LogDataCkBx.Size = New System.Drawing.Size(110, 22)
        Me.LogDataCkBx.TabIndex = 63
        Me.LogDataCkBx.Text = "Log Data"
        '
        'AutostartGpBx
        '
        Me.AutostartGpBx.Controls.Add(Me.AutoSecondTxBx)
        Me.AutostartGpBx.Controls.Add(Me.AutoMinuteTxBx)
        Me.AutostartGpBx.Controls.Add(Me.AutoHourTxBx)
        Me.AutostartGpBx.Controls.Add(Me.SecondLbl)
        Me.AutostartGpBx.Controls.Add(Me.MinuteLbl)
        Me.AutostartGpBx.Controls.Add(Me.HourLbl)
        Me.AutostartGpBx.Controls.Add(Me.DayDateCmboBx)
        Me.AutostartGpBx.Controls.Add(Me.YearLbl)
        Me.AutostartGpBx.Controls.Add(Me.DayLbl)
        Me.AutostartGpBx.Controls.Add(Me.MonthCmboBx)
        Me.AutostartGpBx.Controls.Add(Me.MonthLbl)
        Me.AutostartGpBx.Controls.Add(Me.DayDateLbl)
        Me.AutostartGpBx.Controls.Add(Me.AutoYearTxBx)
        Me.AutostartGpBx.Controls.Add(Me.DOWLbl)
        Me.AutostartGpBx.Controls.Add(Me.DayOfWeekCmboBx)
        Me.AutostartGpBx.Controls.Add(Me.AutoDayTxBx)
        Me.AutostartGpBx.Location = New System.Drawing.Point(386, 134)
        Me.AutostartGpBx.Name = "AutostartGpBx"
        Me.AutostartGpBx.Size = New System.Drawing.Size(211, 151)
        Me.AutostartGpBx.TabIndex = 64
        Me.AutostartGpBx.Text = "Autostart"
        '
        'AutoSecondTxBx
        '
        Me.AutoSecondTxBx.Location = New System.Drawing.Point(50, 42)
        Me.AutoSecondTxBx.Name = "AutoSecondTxBx"
        Me.AutoSecondTxBx.Size = New System.Drawing.Size(50, 20)
        Me.AutoSecondTxBx.TabIndex = 65
        '
        'AutoMinuteTxBx
        '
        Me.AutoMinuteTxBx.Location = New System.Drawing.Point(156, 16)
        Me.AutoMinuteTxBx.Name = "AutoMinuteTxBx"
        Me.AutoMinuteTxBx.Size = New System.Drawing.Size(50, 20)
        Me.AutoMinuteTxBx.TabIndex = 66
        '
        'AutoHourTxBx
        '
        Me.AutoHourTxBx.Location = New System.Drawing.Point(50, 16)
        Me.AutoHourTxBx.Name = "AutoHourTxBx"
        Me.AutoHourTxBx.Size = New System.Drawing.Size(50, 20)
        Me.AutoHourTxBx.TabIndex = 67
        '
        'SecondLbl
        '
        Me.SecondLbl.Location = New System.Drawing.Point(4, 45)
        Me.SecondLbl.Name = "SecondLbl"
        Me.SecondLbl.Size = New System.Drawing.Size(46, 16)
        Me.SecondLbl.TabIndex = 68
        Me.SecondLbl.Text = "Second"
        '
        'MinuteLbl
        '
        Me.MinuteLbl.Location = New System.Drawing.Point(104, 19)
        Me.MinuteLbl.Name = "MinuteLbl"
        Me.MinuteLbl.Size = New System.Drawing.Size(50, 16)
        Me.MinuteLbl.TabIndex = 69
        Me.MinuteLbl.Text = "Minute"
        '
        'HourLbl
        '
        Me.HourLbl.Location = New System.Drawing.Point(4, 19)
        Me.HourLbl.Name = "HourLbl"
        Me.HourLbl.Size = New System.Drawing.Size(46, 16)
        Me.HourLbl.TabIndex = 70
        Me.HourLbl.Text = "Hour"
        '
        'DayDateCmboBx
        '
        Me.DayDateCmboBx.Location = New System.Drawing.Point(156, 68)
        Me.DayDateCmboBx.Name = "DayDateCmboBx"
        Me.DayDateCmboBx.Size = New System.Drawing.Size(50, 21)
        Me.DayDateCmboBx.TabIndex = 71
        '
        'YearLbl
        '
        Me.YearLbl.Location = New System.Drawing.Point(104, 45)
        Me.YearLbl.Name = "YearLbl"
        Me.YearLbl.Size = New System.Drawing.Size(50, 16)
        Me.YearLbl.TabIndex = 72
        Me.YearLbl.Text = "Year"
        '
        'DayLbl
        '
        Me.DayLbl.Location = New System.Drawing.Point(4, 71)
        Me.DayLbl.Name = "DayLbl"
        Me.DayLbl.Size = New System.Drawing.Size(46, 16)
        Me.DayLbl.TabIndex = 73
        Me.DayLbl.Text = "Day"
        '
        'MonthCmboBx
        '
        Me.MonthCmboBx.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.MonthCmboBx.Location = New System.Drawing.Point(50, 94)
        Me.MonthCmboBx.Name = "MonthCmboBx"
        Me.MonthCmboBx.Size = New System.Drawing.Size(156, 21)
        Me.MonthCmboBx.TabIndex = 74
        '
        'MonthLbl
        '
        Me.MonthLbl.Location = New System.Drawing.Point(4, 97)
        Me.MonthLbl.Name = "MonthLbl"
        Me.MonthLbl.Size = New System.Drawing.Size(46, 16)
        Me.MonthLbl.TabIndex = 75
        Me.MonthLbl.Text = "Month"
        '
        'DayDateLbl
        '
        Me.DayDateLbl.Location = New System.Drawing.Point(104, 71)
        Me.DayDateLbl.Name = "DayDateLbl"
        Me.DayDateLbl.Size = New System.Drawing.Size(50, 16)
        Me.DayDateLbl.TabIndex = 76
        Me.DayDateLbl.Text = "Day Date"
        '
        'AutoYearTxBx
        '
        Me.AutoYearTxBx.Location = New System.Drawing.Point(156, 42)
        Me.AutoYearTxBx.Name = "AutoYearTxBx"
        Me.AutoYearTxBx.Size = New System.Drawing.Size(50, 20)
        Me.AutoYearTxBx.TabIndex = 77
        '
        'DOWLbl
        '
        Me.DOWLbl.Location = New System.Drawing.Point(4, 123)
        Me.DOWLbl.Name = "DOWLbl"
        Me.DOWLbl.Size = New System.Drawing.Size(46, 16)
        Me.DOWLbl.TabIndex = 78
        Me.DOWLbl.Text = "DOW"
        '
        'DayOfWeekCmboBx
        '
        Me.DayOfWeekCmboBx.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.DayOfWeekCmboBx.Location = New System.Drawing.Point(50, 120)
        Me.DayOfWeekCmboBx.Name = "DayOfWeekCmboBx"
        Me.DayOfWeekCmboBx.Size = New System.Drawing.Size(156, 21)
        Me.DayOfWeekCmboBx.TabIndex = 79
        '
        'AutoDayTxBx
        '
        Me.AutoDayTxBx.Location = New System.Drawing.Point(50, 68)
        Me.AutoDayTxBx.Name = "AutoDayTxBx"
        Me.AutoDayTxBx.Size = New System.Drawing.Size(50, 20)
        Me.AutoDayTxBx.TabIndex = 80
        '
        'RampScaleLbl1
        '
        Me.RampScaleLbl1.Location = New System.Drawing.Point(4, 130)
        Me.RampScaleLbl1.Name = "RampScaleLbl1"
        Me.RampScaleLbl1.Size = New System.Drawing.Size(146, 15)
        Me.RampScaleLbl1.TabIndex = 81
        Me.RampScaleLbl1.Text = "Ramp Scale 1"
        '
        'RampScaleLbl2
        '
        Me.RampScaleLbl2.Location = New System.Drawing.Point(4, 130)
        Me.RampScaleLbl2.Name = "RampScaleLbl2"
        Me.RampScaleLbl2.Size = New System.Drawing.Size(146, 15)
        Me.RampScaleLbl2.TabIndex = 82
        Me.RampScaleLbl2.Text = "Ramp Scale 2"
        '
        'RampScaleLbl3
        '
        Me.RampScaleLbl3.Location = New System.Drawing.Point(4, 130)
        Me.RampScaleLbl3.Name = "RampScaleLbl3"
        Me.RampScaleLbl3.Size = New System.Drawing.Size(146, 15)
        Me.RampScaleLbl3.TabIndex = 83
        Me.RampScaleLbl3.Text = "Ramp Scale 3"
        '
        'RampScaleLbl4
        '
        Me.RampScaleLbl4.Location = New System.Drawing.Point(4, 130)
        Me.RampScaleLbl4.Name = "RampScaleLbl4"
        Me.RampScaleLbl4.Size = New System.Drawing.Size(146, 15)
        Me.RampScaleLbl4.TabIndex = 84
        Me.RampScaleLbl4.Text = "Ramp Scale 4"
        '
        'JumpInfoLbl
        '
        Me.JumpInfoLbl.Location = New System.Drawing.Point(6, 100)
        Me.JumpInfoLbl.Name = "JumpInfoLbl"
        Me.JumpInfoLbl.Size = New System.Drawing.Size(202, 60)
        Me.JumpInfoLbl.TabIndex = 85
        Me.JumpInfoLbl.Text = "Jump Info"
        '
        'JoinProfileLstBx
        '
        Me.JoinProfileLstBx.Location = New System.Drawing.Point(6, 230)
        Me.JoinProfileLstBx.Name = "JoinProfileLstBx"
        Me.JoinProfileLstBx.Size = New System.Drawing.Size(168, 124)
        Me.JoinProfileLstBx.TabIndex = 86
        '
        'ProfileSeqLbl
        '
        Me.ProfileSeqLbl.Location = New System.Drawing.Point(6, 212)
        Me.ProfileSeqLbl.Name = "ProfileSeqLbl"
        Me.ProfileSeqLbl.Size = New System.Drawing.Size(168, 16)
        Me.ProfileSeqLbl.TabIndex = 87
        Me.ProfileSeqLbl.Text = "Profile Seq"
        '
        'AddProfileBtn
        '
        Me.AddProfileBtn.Location = New System.Drawing.Point(6, 360)
        Me.AddProfileBtn.Name = "AddProfileBtn"
        Me.AddProfileBtn.Size = New System.Drawing.Size(168, 26)
        Me.AddProfileBtn.TabIndex = 88
        Me.AddProfileBtn.Text = "Add Profile"
        Me.AddProfileBtn.UseVisualStyleBackColor = True
        '
        'RemoveProfileBtn
        '
        Me.RemoveProfileBtn.Location = New System.Drawing.Point(6, 390)
        Me.RemoveProfileBtn.Name = "RemoveProfileBtn"
        Me.RemoveProfileBtn.Size = New System.Drawing.Size(168, 26)
        Me.RemoveProfileBtn.TabIndex = 89
        Me.RemoveProfileBtn.Text = "Remove Profile"
        Me.RemoveProfileBtn.UseVisualStyleBackColor = True
        '
        'InfoLbl
        '
        Me.InfoLbl.Location = New System.Drawing.Point(6, 420)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(168, 36)
        Me.InfoLbl.TabIndex = 90
        Me.InfoLbl.Text = "Info"
        '
        'JoinProfileCkBx
        '
        Me.JoinProfileCkBx.Location = New System.Drawing.Point(6, 188)
        Me.JoinProfileCkBx.Name = "JoinProfileCkBx"
        Me.JoinProfileCkBx.Size = New System.Drawing.Size(168, 22)
        Me.JoinProfileCkBx.TabIndex = 91
        Me.JoinProfileCkBx.Text = "Join Profile"
        '
        'GSDevLbl1
        '
        Me.GSDevLbl1.Location = New System.Drawing.Point(4, 90)
        Me.GSDevLbl1.Name = "GSDevLbl1"
        Me.GSDevLbl1.Size = New System.Drawing.Size(78, 16)
        Me.GSDevLbl1.TabIndex = 92
        Me.GSDevLbl1.Text = "GSDev 1"
        '
        'GSDevTxBx1
        '
        Me.GSDevTxBx1.Location = New System.Drawing.Point(84, 87)
        Me.GSDevTxBx1.Name = "GSDevTxBx1"
        Me.GSDevTxBx1.Size = New System.Drawing.Size(64, 20)
        Me.GSDevTxBx1.TabIndex = 93
        '
        'GSEnableLbl1
        '
        Me.GSEnableLbl1.Location = New System.Drawing.Point(4, 112)
        Me.GSEnableLbl1.Name = "GSEnableLbl1"
        Me.GSEnableLbl1.Size = New System.Drawing.Size(146, 15)
        Me.GSEnableLbl1.TabIndex = 94
        Me.GSEnableLbl1.Text = "GSEnable 1"
        '
        'GSDevLbl2
        '
        Me.GSDevLbl2.Location = New System.Drawing.Point(4, 90)
        Me.GSDevLbl2.Name = "GSDevLbl2"
        Me.GSDevLbl2.Size = New System.Drawing.Size(78, 16)
        Me.GSDevLbl2.TabIndex = 95
        Me.GSDevLbl2.Text = "GSDev 2"
        '
        'GSEnableLbl2
        '
        Me.GSEnableLbl2.Location = New System.Drawing.Point(4, 112)
        Me.GSEnableLbl2.Name = "GSEnableLbl2"
        Me.GSEnableLbl2.Size = New System.Drawing.Size(146, 15)
        Me.GSEnableLbl2.TabIndex = 96
        Me.GSEnableLbl2.Text = "GSEnable 2"
        '
        'GSDevTxBx2
        '
        Me.GSDevTxBx2.Location = New System.Drawing.Point(84, 87)
        Me.GSDevTxBx2.Name = "GSDevTxBx2"
        Me.GSDevTxBx2.Size = New System.Drawing.Size(64, 20)
        Me.GSDevTxBx2.TabIndex = 97
        '
        'GSDevTxBx3
        '
        Me.GSDevTxBx3.Location = New System.Drawing.Point(84, 87)
        Me.GSDevTxBx3.Name = "GSDevTxBx3"
        Me.GSDevTxBx3.Size = New System.Drawing.Size(64, 20)
        Me.GSDevTxBx3.TabIndex = 98
        '
        'GSDevLbl3
        '
        Me.GSDevLbl3.Location = New System.Drawing.Point(4, 90)
        Me.GSDevLbl3.Name = "GSDevLbl3"
        Me.GSDevLbl3.Size = New System.Drawing.Size(78, 16)
        Me.GSDevLbl3.TabIndex = 99
        Me.GSDevLbl3.Text = "GSDev 3"
        '
        'GSEnableLbl3
        '
        Me.GSEnableLbl3.Location = New System.Drawing.Point(4, 112)
        Me.GSEnableLbl3.Name = "GSEnableLbl3"
        Me.GSEnableLbl3.Size = New System.Drawing.Size(146, 15)
        Me.GSEnableLbl3.TabIndex = 100
        Me.GSEnableLbl3.Text = "GSEnable 3"
        '
        'GSDevLbl4
        '
        Me.GSDevLbl4.Location = New System.Drawing.Point(4, 90)
        Me.GSDevLbl4.Name = "GSDevLbl4"
        Me.GSDevLbl4.Size = New System.Drawing.Size(78, 16)
        Me.GSDevLbl4.TabIndex = 101
        Me.GSDevLbl4.Text = "GSDev 4"
        '
        'GSDevTxBx4
        '
        Me.GSDevTxBx4.Location = New System.Drawing.Point(84, 87)
        Me.GSDevTxBx4.Name = "GSDevTxBx4"
        Me.GSDevTxBx4.Size = New System.Drawing.Size(64, 20)
        Me.GSDevTxBx4.TabIndex = 102
        '
        'GSEnableLbl4
        '
        Me.GSEnableLbl4.Location = New System.Drawing.Point(4, 112)
        Me.GSEnableLbl4.Name = "GSEnableLbl4"
        Me.GSEnableLbl4.Size = New System.Drawing.Size(146, 15)
        Me.GSEnableLbl4.TabIndex = 103
        Me.GSEnableLbl4.Text = "GSEnable 4"
        '
        'ExcelExportBtn
        '
        Me.ExcelExportBtn.Location = New System.Drawing.Point(787, 430)
        Me.ExcelExportBtn.Name = "ExcelExportBtn"
        Me.ExcelExportBtn.Size = New System.Drawing.Size(120, 36)
        Me.ExcelExportBtn.TabIndex = 104
        Me.ExcelExportBtn.Text = "Excel Export"
        Me.ExcelExportBtn.UseVisualStyleBackColor = True
        '
        'PMLlb
        '
        Me.PMLlb.Location = New System.Drawing.Point(840, 70)
        Me.PMLlb.Name = "PMLlb"
        Me.PMLlb.Size = New System.Drawing.Size(186, 16)
        Me.PMLlb.TabIndex = 105
        Me.PMLlb.Text = "PMLlb"
        '
        'PMProfCmBx
        '
        Me.PMProfCmBx.Location = New System.Drawing.Point(840, 90)
        Me.PMProfCmBx.Name = "PMProfCmBx"
        Me.PMProfCmBx.Size = New System.Drawing.Size(150, 21)
        Me.PMProfCmBx.TabIndex = 106
        '
        'DeleteProfileBtn
        '
        Me.DeleteProfileBtn.Location = New System.Drawing.Point(913, 350)
        Me.DeleteProfileBtn.Name = "DeleteProfileBtn"
        Me.DeleteProfileBtn.Size = New System.Drawing.Size(120, 36)
        Me.DeleteProfileBtn.TabIndex = 107
        Me.DeleteProfileBtn.Text = "Delete Profile"
        Me.DeleteProfileBtn.UseVisualStyleBackColor = True
        '
        'ProfileLbl
        '
        Me.ProfileLbl.Location = New System.Drawing.Point(6, 4)
        Me.ProfileLbl.Name = "ProfileLbl"
        Me.ProfileLbl.Size = New System.Drawing.Size(168, 16)
        Me.ProfileLbl.TabIndex = 108
        Me.ProfileLbl.Text = "Profile"
        '
        'CurrentStepLbl
        '
        Me.CurrentStepLbl.Location = New System.Drawing.Point(592, 11)
        Me.CurrentStepLbl.Name = "CurrentStepLbl"
        Me.CurrentStepLbl.Size = New System.Drawing.Size(100, 16)
        Me.CurrentStepLbl.TabIndex = 109
        Me.CurrentStepLbl.Text = "Current Step"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(386, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "Step Type"
        '
        'StepTypeCmboBx
        '
        Me.StepTypeCmboBx.Items.AddRange(New Object() {"Ramp Time", "Wait For", "Ramp Rate", "Soak", "Jump", "End", "Instant Change", "Unused", "Autostart"})
        Me.StepTypeCmboBx.Location = New System.Drawing.Point(454, 8)
        Me.StepTypeCmboBx.Name = "StepTypeCmboBx"
        Me.StepTypeCmboBx.Size = New System.Drawing.Size(130, 21)
        Me.StepTypeCmboBx.TabIndex = 111
        '
        'TimeGrpBx
        '
        Me.TimeGrpBx.Controls.Add(Me.SecTxBx)
        Me.TimeGrpBx.Controls.Add(Me.Label7)
        Me.TimeGrpBx.Controls.Add(Me.MinTxBx)
        Me.TimeGrpBx.Controls.Add(Me.Label6)
        Me.TimeGrpBx.Controls.Add(Me.HourTxBx)
        Me.TimeGrpBx.Controls.Add(Me.Label5)
        Me.TimeGrpBx.Location = New System.Drawing.Point(386, 66)
        Me.TimeGrpBx.Name = "TimeGrpBx"
        Me.TimeGrpBx.Size = New System.Drawing.Size(258, 62)
        Me.TimeGrpBx.TabIndex = 112
        Me.TimeGrpBx.Text = "Time"
        '
        'SecTxBx
        '
        Me.SecTxBx.Location = New System.Drawing.Point(176, 32)
        Me.SecTxBx.Name = "SecTxBx"
        Me.SecTxBx.Size = New System.Drawing.Size(74, 20)
        Me.SecTxBx.TabIndex = 113
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(176, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 14)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Seconds"
        '
        'MinTxBx
        '
        Me.MinTxBx.Location = New System.Drawing.Point(92, 32)
        Me.MinTxBx.Name = "MinTxBx"
        Me.MinTxBx.Size = New System.Drawing.Size(74, 20)
        Me.MinTxBx.TabIndex = 115
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(92, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 14)
        Me.Label6.TabIndex = 116
        Me.Label6.Text = "Minutes"
        '
        'HourTxBx
        '
        Me.HourTxBx.Location = New System.Drawing.Point(8, 32)
        Me.HourTxBx.Name = "HourTxBx"
        Me.HourTxBx.Size = New System.Drawing.Size(74, 20)
        Me.HourTxBx.TabIndex = 117
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 14)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Hours"
        '
        'ControlGrpBx1
        '
        Me.ControlGrpBx1.Controls.Add(Me.RampScaleLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.GSDevLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.GSDevTxBx1)
        Me.ControlGrpBx1.Controls.Add(Me.GSEnableLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.GSoakLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.SP1TxBx)
        Me.ControlGrpBx1.Controls.Add(Me.SP1Lbl)
        Me.ControlGrpBx1.Controls.Add(Me.GuarSoak1CmboBx)
        Me.ControlGrpBx1.Controls.Add(Me.RampRate1TxBx)
        Me.ControlGrpBx1.Controls.Add(Me.RampRatelbl1)
        Me.ControlGrpBx1.Location = New System.Drawing.Point(386, 134)
        Me.ControlGrpBx1.Name = "ControlGrpBx1"
        Me.ControlGrpBx1.Size = New System.Drawing.Size(154, 152)
        Me.ControlGrpBx1.TabIndex = 119
        Me.ControlGrpBx1.Text = "Control 1"
        '
        'GSoakLbl1
        '
        Me.GSoakLbl1.Location = New System.Drawing.Point(4, 67)
        Me.GSoakLbl1.Name = "GSoakLbl1"
        Me.GSoakLbl1.Size = New System.Drawing.Size(78, 16)
        Me.GSoakLbl1.TabIndex = 120
        Me.GSoakLbl1.Text = "GSoak 1"
        '
        'SP1TxBx
        '
        Me.SP1TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP1TxBx.Name = "SP1TxBx"
        Me.SP1TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP1TxBx.TabIndex = 121
        '
        'SP1Lbl
        '
        Me.SP1Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP1Lbl.Name = "SP1Lbl"
        Me.SP1Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP1Lbl.TabIndex = 122
        Me.SP1Lbl.Text = "SP1"
        '
        'EventOutGrpBx
        '
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl1)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx8)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl8)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx7)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl7)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx6)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl6)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx5)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl5)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx4)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl4)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx3)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl3)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx2)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl2)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx1)
        Me.EventOutGrpBx.Location = New System.Drawing.Point(386, 310)
        Me.EventOutGrpBx.Name = "EventOutGrpBx"
        Me.EventOutGrpBx.Size = New System.Drawing.Size(393, 162)
        Me.EventOutGrpBx.TabIndex = 123
        Me.EventOutGrpBx.Text = "Event Out"
        '
        'EventOutLbl1
        '
        Me.EventOutLbl1.Location = New System.Drawing.Point(6, 23)
        Me.EventOutLbl1.Name = "EventOutLbl1"
        Me.EventOutLbl1.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl1.TabIndex = 124
        Me.EventOutLbl1.Text = "Event Out 1"
        '
        'GuarSoak1CmboBx
        '
        Me.GuarSoak1CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GuarSoak1CmboBx.Location = New System.Drawing.Point(84, 64)
        Me.GuarSoak1CmboBx.Name = "GuarSoak1CmboBx"
        Me.GuarSoak1CmboBx.Size = New System.Drawing.Size(64, 21)
        Me.GuarSoak1CmboBx.TabIndex = 125
        '
        'EventCmboBx8
        '
        Me.EventCmboBx8.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx8.Location = New System.Drawing.Point(306, 122)
        Me.EventCmboBx8.Name = "EventCmboBx8"
        Me.EventCmboBx8.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx8.TabIndex = 126
        '
        'EventOutLbl8
        '
        Me.EventOutLbl8.Location = New System.Drawing.Point(200, 125)
        Me.EventOutLbl8.Name = "EventOutLbl8"
        Me.EventOutLbl8.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl8.TabIndex = 127
        Me.EventOutLbl8.Text = "Event Out 8"
        '
        'EventCmboBx7
        '
        Me.EventCmboBx7.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx7.Location = New System.Drawing.Point(306, 88)
        Me.EventCmboBx7.Name = "EventCmboBx7"
        Me.EventCmboBx7.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx7.TabIndex = 128
        '
        'EventOutLbl7
        '
        Me.EventOutLbl7.Location = New System.Drawing.Point(200, 91)
        Me.EventOutLbl7.Name = "EventOutLbl7"
        Me.EventOutLbl7.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl7.TabIndex = 129
        Me.EventOutLbl7.Text = "Event Out 7"
        '
        'EventCmboBx6
        '
        Me.EventCmboBx6.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx6.Location = New System.Drawing.Point(306, 54)
        Me.EventCmboBx6.Name = "EventCmboBx6"
        Me.EventCmboBx6.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx6.TabIndex = 130
        '
        'EventOutLbl6
        '
        Me.EventOutLbl6.Location = New System.Drawing.Point(200, 57)
        Me.EventOutLbl6.Name = "EventOutLbl6"
        Me.EventOutLbl6.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl6.TabIndex = 131
        Me.EventOutLbl6.Text = "Event Out 6"
        '
        'EventCmboBx5
        '
        Me.EventCmboBx5.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx5.Location = New System.Drawing.Point(306, 20)
        Me.EventCmboBx5.Name = "EventCmboBx5"
        Me.EventCmboBx5.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx5.TabIndex = 132
        '
        'EventOutLbl5
        '
        Me.EventOutLbl5.Location = New System.Drawing.Point(200, 23)
        Me.EventOutLbl5.Name = "EventOutLbl5"
        Me.EventOutLbl5.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl5.TabIndex = 133
        Me.EventOutLbl5.Text = "Event Out 5"
        '
        'EventCmboBx4
        '
        Me.EventCmboBx4.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx4.Location = New System.Drawing.Point(112, 122)
        Me.EventCmboBx4.Name = "EventCmboBx4"
        Me.EventCmboBx4.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx4.TabIndex = 134
        '
        'EventOutLbl4
        '
        Me.EventOutLbl4.Location = New System.Drawing.Point(6, 125)
        Me.EventOutLbl4.Name = "EventOutLbl4"
        Me.EventOutLbl4.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl4.TabIndex = 135
        Me.EventOutLbl4.Text = "Event Out 4"
        '
        'EventCmboBx3
        '
        Me.EventCmboBx3.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx3.Location = New System.Drawing.Point(112, 88)
        Me.EventCmboBx3.Name = "EventCmboBx3"
        Me.EventCmboBx3.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx3.TabIndex = 136
        '
        'EventOutLbl3
        '
        Me.EventOutLbl3.Location = New System.Drawing.Point(6, 91)
        Me.EventOutLbl3.Name = "EventOutLbl3"
        Me.EventOutLbl3.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl3.TabIndex = 137
        Me.EventOutLbl3.Text = "Event Out 3"
        '
        'EventCmboBx2
        '
        Me.EventCmboBx2.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx2.Location = New System.Drawing.Point(112, 54)
        Me.EventCmboBx2.Name = "EventCmboBx2"
        Me.EventCmboBx2.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx2.TabIndex = 138
        '
        'EventOutLbl2
        '
        Me.EventOutLbl2.Location = New System.Drawing.Point(6, 57)
        Me.EventOutLbl2.Name = "EventOutLbl2"
        Me.EventOutLbl2.Size = New System.Drawing.Size(104, 16)
        Me.EventOutLbl2.TabIndex = 139
        Me.EventOutLbl2.Text = "Event Out 2"
        '
        'EventCmboBx1
        '
        Me.EventCmboBx1.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventCmboBx1.Location = New System.Drawing.Point(112, 20)
        Me.EventCmboBx1.Name = "EventCmboBx1"
        Me.EventCmboBx1.Size = New System.Drawing.Size(80, 21)
        Me.EventCmboBx1.TabIndex = 140
        '
        'ControlGrpBx2
        '
        Me.ControlGrpBx2.Controls.Add(Me.RampRate2TxBx)
        Me.ControlGrpBx2.Controls.Add(Me.RampRatelbl2)
        Me.ControlGrpBx2.Controls.Add(Me.RampScaleLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.GSDevLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.GSEnableLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.GSDevTxBx2)
        Me.ControlGrpBx2.Controls.Add(Me.GuarSoak2CmboBx)
        Me.ControlGrpBx2.Controls.Add(Me.GSoakLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.SP2TxBx)
        Me.ControlGrpBx2.Controls.Add(Me.SP2Lbl)
        Me.ControlGrpBx2.Location = New System.Drawing.Point(546, 134)
        Me.ControlGrpBx2.Name = "ControlGrpBx2"
        Me.ControlGrpBx2.Size = New System.Drawing.Size(154, 152)
        Me.ControlGrpBx2.TabIndex = 141
        Me.ControlGrpBx2.Text = "Control 2"
        '
        'GuarSoak2CmboBx
        '
        Me.GuarSoak2CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GuarSoak2CmboBx.Location = New System.Drawing.Point(84, 64)
        Me.GuarSoak2CmboBx.Name = "GuarSoak2CmboBx"
        Me.GuarSoak2CmboBx.Size = New System.Drawing.Size(64, 21)
        Me.GuarSoak2CmboBx.TabIndex = 142
        '
        'GSoakLbl2
        '
        Me.GSoakLbl2.Location = New System.Drawing.Point(4, 67)
        Me.GSoakLbl2.Name = "GSoakLbl2"
        Me.GSoakLbl2.Size = New System.Drawing.Size(78, 16)
        Me.GSoakLbl2.TabIndex = 143
        Me.GSoakLbl2.Text = "GSoak 2"
        '
        'SP2TxBx
        '
        Me.SP2TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP2TxBx.Name = "SP2TxBx"
        Me.SP2TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP2TxBx.TabIndex = 144
        '
        'SP2Lbl
        '
        Me.SP2Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP2Lbl.Name = "SP2Lbl"
        Me.SP2Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP2Lbl.TabIndex = 145
        Me.SP2Lbl.Text = "SP2"
        '
        'ControlGrpBx3
        '
        Me.ControlGrpBx3.Controls.Add(Me.RampRate3TxBx)
        Me.ControlGrpBx3.Controls.Add(Me.RampRatelbl3)
        Me.ControlGrpBx3.Controls.Add(Me.RampScaleLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.GSDevTxBx3)
        Me.ControlGrpBx3.Controls.Add(Me.GSDevLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.GSEnableLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.GuarSoak3CmboBx)
        Me.ControlGrpBx3.Controls.Add(Me.GSoakLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.SP3TxBx)
        Me.ControlGrpBx3.Controls.Add(Me.SP3Lbl)
        Me.ControlGrpBx3.Location = New System.Drawing.Point(706, 134)
        Me.ControlGrpBx3.Name = "ControlGrpBx3"
        Me.ControlGrpBx3.Size = New System.Drawing.Size(154, 152)
        Me.ControlGrpBx3.TabIndex = 146
        Me.ControlGrpBx3.Text = "Control 3"
        '
        'GuarSoak3CmboBx
        '
        Me.GuarSoak3CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GuarSoak3CmboBx.Location = New System.Drawing.Point(84, 64)
        Me.GuarSoak3CmboBx.Name = "GuarSoak3CmboBx"
        Me.GuarSoak3CmboBx.Size = New System.Drawing.Size(64, 21)
        Me.GuarSoak3CmboBx.TabIndex = 147
        '
        'GSoakLbl3
        '
        Me.GSoakLbl3.Location = New System.Drawing.Point(4, 67)
        Me.GSoakLbl3.Name = "GSoakLbl3"
        Me.GSoakLbl3.Size = New System.Drawing.Size(78, 16)
        Me.GSoakLbl3.TabIndex = 148
        Me.GSoakLbl3.Text = "GSoak 3"
        '
        'SP3TxBx
        '
        Me.SP3TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP3TxBx.Name = "SP3TxBx"
        Me.SP3TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP3TxBx.TabIndex = 149
        '
        'SP3Lbl
        '
        Me.SP3Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP3Lbl.Name = "SP3Lbl"
        Me.SP3Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP3Lbl.TabIndex = 150
        Me.SP3Lbl.Text = "SP3"
        '
        'ControlGrpBx4
        '
        Me.ControlGrpBx4.Controls.Add(Me.RampRate4TxBx)
        Me.ControlGrpBx4.Controls.Add(Me.RampRatelbl4)
        Me.ControlGrpBx4.Controls.Add(Me.RampScaleLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.GSDevLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.GSDevTxBx4)
        Me.ControlGrpBx4.Controls.Add(Me.GSEnableLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.GuarSoak4CmboBx)
        Me.ControlGrpBx4.Controls.Add(Me.GSoakLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.SP4TxBx)
        Me.ControlGrpBx4.Controls.Add(Me.SP4Lbl)
        Me.ControlGrpBx4.Location = New System.Drawing.Point(866, 134)
        Me.ControlGrpBx4.Name = "ControlGrpBx4"
        Me.ControlGrpBx4.Size = New System.Drawing.Size(154, 152)
        Me.ControlGrpBx4.TabIndex = 151
        Me.ControlGrpBx4.Text = "Control 4"
        '
        'GuarSoak4CmboBx
        '
        Me.GuarSoak4CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GuarSoak4CmboBx.Location = New System.Drawing.Point(84, 64)
        Me.GuarSoak4CmboBx.Name = "GuarSoak4CmboBx"
        Me.GuarSoak4CmboBx.Size = New System.Drawing.Size(64, 21)
        Me.GuarSoak4CmboBx.TabIndex = 152
        '
        'GSoakLbl4
        '
        Me.GSoakLbl4.Location = New System.Drawing.Point(4, 67)
        Me.GSoakLbl4.Name = "GSoakLbl4"
        Me.GSoakLbl4.Size = New System.Drawing.Size(78, 16)
        Me.GSoakLbl4.TabIndex = 153
        Me.GSoakLbl4.Text = "GSoak 4"
        '
        'SP4TxBx
        '
        Me.SP4TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP4TxBx.Name = "SP4TxBx"
        Me.SP4TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP4TxBx.TabIndex = 154
        '
        'SP4Lbl
        '
        Me.SP4Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP4Lbl.Name = "SP4Lbl"
        Me.SP4Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP4Lbl.TabIndex = 155
        Me.SP4Lbl.Text = "SP4"
        '
        'RampRate1TxBx
        '
        Me.RampRate1TxBx.Location = New System.Drawing.Point(84, 41)
        Me.RampRate1TxBx.Name = "RampRate1TxBx"
        Me.RampRate1TxBx.Size = New System.Drawing.Size(64, 20)
        Me.RampRate1TxBx.TabIndex = 156
        '
        'RampRatelbl1
        '
        Me.RampRatelbl1.Location = New System.Drawing.Point(4, 44)
        Me.RampRatelbl1.Name = "RampRatelbl1"
        Me.RampRatelbl1.Size = New System.Drawing.Size(78, 16)
        Me.RampRatelbl1.TabIndex = 157
        Me.RampRatelbl1.Text = "Ramp Rate 1"
        '
        'JumpGrpBx
        '
        Me.JumpGrpBx.Controls.Add(Me.JumpStepTxBx)
        Me.JumpGrpBx.Controls.Add(Me.JumpProfileTxBx)
        Me.JumpGrpBx.Controls.Add(Me.JumpProfileLbl)
        Me.JumpGrpBx.Controls.Add(Me.JumpInfoLbl)
        Me.JumpGrpBx.Controls.Add(Me.JumpCntTxBx)
        Me.JumpGrpBx.Controls.Add(Me.JumpCountLbl)
        Me.JumpGrpBx.Controls.Add(Me.JumpStepLbl)
        Me.JumpGrpBx.Location = New System.Drawing.Point(386, 134)
        Me.JumpGrpBx.Name = "JumpGrpBx"
        Me.JumpGrpBx.Size = New System.Drawing.Size(214, 170)
        Me.JumpGrpBx.TabIndex = 158
        Me.JumpGrpBx.Text = "Jump"
        '
        'JumpCntTxBx
        '
        Me.JumpCntTxBx.Location = New System.Drawing.Point(110, 46)
        Me.JumpCntTxBx.Name = "JumpCntTxBx"
        Me.JumpCntTxBx.Size = New System.Drawing.Size(96, 20)
        Me.JumpCntTxBx.TabIndex = 159
        '
        'JumpCountLbl
        '
        Me.JumpCountLbl.Location = New System.Drawing.Point(6, 49)
        Me.JumpCountLbl.Name = "JumpCountLbl"
        Me.JumpCountLbl.Size = New System.Drawing.Size(100, 16)
        Me.JumpCountLbl.TabIndex = 160
        Me.JumpCountLbl.Text = "Jump Count"
        '
        'JumpStepLbl
        '
        Me.JumpStepLbl.Location = New System.Drawing.Point(6, 23)
        Me.JumpStepLbl.Name = "JumpStepLbl"
        Me.JumpStepLbl.Size = New System.Drawing.Size(100, 16)
        Me.JumpStepLbl.TabIndex = 161
        Me.JumpStepLbl.Text = "Jump Step"
        '
        'EndLbl1
        '
        Me.EndLbl1.Location = New System.Drawing.Point(6, 16)
        Me.EndLbl1.Name = "EndLbl1"
        Me.EndLbl1.Size = New System.Drawing.Size(90, 30)
        Me.EndLbl1.TabIndex = 162
        Me.EndLbl1.Text = "End 1"
        '
        'EndCmboBx1
        '
        Me.EndCmboBx1.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndCmboBx1.Location = New System.Drawing.Point(98, 20)
        Me.EndCmboBx1.Name = "EndCmboBx1"
        Me.EndCmboBx1.Size = New System.Drawing.Size(72, 21)
        Me.EndCmboBx1.TabIndex = 163
        '
        'ProfileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1046, 480)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SendF4Btn)
        Me.Controls.Add(Me.FileLbl)
        Me.Controls.Add(Me.ProfileName)
        Me.Controls.Add(Me.ProfileNameTxBx)
        Me.Controls.Add(Me.EndGrpBx)
        Me.Controls.Add(Me.WaitForGrpBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.ViewProfileBtn)
        Me.Controls.Add(Me.CreateProfileBtn)
        Me.Controls.Add(Me.CalendarStartBtn)
        Me.Controls.Add(Me.RefreshBtn)
        Me.Controls.Add(Me.F4TPanel)
        Me.Controls.Add(Me.PID1TxBx)
        Me.Controls.Add(Me.PID1Lbl)
        Me.Controls.Add(Me.PID2TxBx)
        Me.Controls.Add(Me.PID2Lbl)
        Me.Controls.Add(Me.ProfileNumberLbl)
        Me.Controls.Add(Me.ProfileProgressBar1)
        Me.Controls.Add(Me.LogDataCkBx)
        Me.Controls.Add(Me.AutostartGpBx)
        Me.Controls.Add(Me.ExcelExportBtn)
        Me.Controls.Add(Me.PMLlb)
        Me.Controls.Add(Me.PMProfCmBx)
        Me.Controls.Add(Me.DeleteProfileBtn)
        Me.Controls.Add(Me.CurrentStepLbl)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StepTypeCmboBx)
        Me.Controls.Add(Me.TimeGrpBx)
        Me.Controls.Add(Me.ControlGrpBx1)
        Me.Controls.Add(Me.EventOutGrpBx)
        Me.Controls.Add(Me.ControlGrpBx2)
        Me.Controls.Add(Me.ControlGrpBx3)
        Me.Controls.Add(Me.ControlGrpBx4)
        Me.Controls.Add(Me.JumpGrpBx)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ProfileEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profile Editor"
        Me.Panel1.ResumeLayout(False)
        Me.EndGrpBx.ResumeLayout(False)
        Me.WaitForGrpBx.ResumeLayout(False)
        Me.F4TPanel.ResumeLayout(False)
        Me.AutostartGpBx.ResumeLayout(False)
        Me.TimeGrpBx.ResumeLayout(False)
        Me.ControlGrpBx1.ResumeLayout(False)
        Me.EventOutGrpBx.ResumeLayout(False)
        Me.ControlGrpBx2.ResumeLayout(False)
        Me.ControlGrpBx3.ResumeLayout(False)
        Me.ControlGrpBx4.ResumeLayout(False)
        Me.JumpGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
