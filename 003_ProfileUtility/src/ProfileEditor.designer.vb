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
        Me.StepLstBx = New ListBox() With {.Name = "StepLstBx", .Location = New Point(6, 22), .Size = New Size(168, 222), .TabIndex = 0}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(6, 4), .Size = New Size(168, 16), .TabIndex = 1, .Text = "Steps"}
        Me.InsertAfterBtn = New Button() With {.Name = "InsertAfterBtn", .Location = New Point(6, 250), .Size = New Size(168, 26), .TabIndex = 2, .Text = "Insert After", .UseVisualStyleBackColor = True}
        Me.InsertBeforeBtn = New Button() With {.Name = "InsertBeforeBtn", .Location = New Point(6, 280), .Size = New Size(168, 26), .TabIndex = 3, .Text = "Insert Before", .UseVisualStyleBackColor = True}
        Me.DeleteStepBtn = New Button() With {.Name = "DeleteStepBtn", .Location = New Point(6, 310), .Size = New Size(168, 26), .TabIndex = 4, .Text = "Delete Step", .UseVisualStyleBackColor = True}
        Me.ExportBtn = New Button() With {.Name = "ExportBtn", .Location = New Point(6, 384), .Size = New Size(168, 26), .TabIndex = 5, .Text = "Export", .UseVisualStyleBackColor = True}
        Me.ImportBtn = New Button() With {.Name = "ImportBtn", .Location = New Point(6, 414), .Size = New Size(168, 26), .TabIndex = 6, .Text = "Import", .UseVisualStyleBackColor = True}
        Me.Panel1 = New Panel() With {.Name = "Panel1", .Location = New Point(197, 8), .Size = New Size(181, 461), .TabIndex = 7, .Text = "Panel1"}
        Me.RampRate2TxBx = New TextBox() With {.Name = "RampRate2TxBx", .Location = New Point(84, 41), .Size = New Size(64, 20), .TabIndex = 8}
        Me.RampRatelbl2 = New Label() With {.Name = "RampRatelbl2", .Location = New Point(4, 44), .Size = New Size(78, 16), .TabIndex = 9, .Text = "Ramp Rate 2"}
        Me.RampRate3TxBx = New TextBox() With {.Name = "RampRate3TxBx", .Location = New Point(84, 41), .Size = New Size(64, 20), .TabIndex = 10}
        Me.RampRatelbl3 = New Label() With {.Name = "RampRatelbl3", .Location = New Point(4, 44), .Size = New Size(78, 16), .TabIndex = 11, .Text = "Ramp Rate 3"}
        Me.RampRate4TxBx = New TextBox() With {.Name = "RampRate4TxBx", .Location = New Point(84, 41), .Size = New Size(64, 20), .TabIndex = 12}
        Me.RampRatelbl4 = New Label() With {.Name = "RampRatelbl4", .Location = New Point(4, 44), .Size = New Size(78, 16), .TabIndex = 13, .Text = "Ramp Rate 4"}
        Me.SendF4Btn = New Button() With {.Name = "SendF4Btn", .Location = New Point(787, 310), .Size = New Size(120, 36), .TabIndex = 14, .Text = "Send F4", .UseVisualStyleBackColor = True}
        Me.SaveFD = New SaveFileDialog()
        Me.FileLbl = New Label() With {.Name = "FileLbl", .Location = New Point(570, 39), .Size = New Size(456, 16), .TabIndex = 15, .Text = "File"}
        Me.OpenFD = New OpenFileDialog()
        Me.ProfileName = New Label() With {.Name = "ProfileName", .Location = New Point(700, 11), .Size = New Size(76, 16), .TabIndex = 16, .Text = "Profile Name"}
        Me.ProfileNameTxBx = New TextBox() With {.Name = "ProfileNameTxBx", .Location = New Point(778, 8), .Size = New Size(130, 20), .TabIndex = 17}
        Me.EndLbl2 = New Label() With {.Name = "EndLbl2", .Location = New Point(6, 52), .Size = New Size(90, 30), .TabIndex = 18, .Text = "End 2"}
        Me.EndCmboBx2 = New ComboBox() With {.Name = "EndCmboBx2", .Location = New Point(98, 56), .Size = New Size(72, 21), .TabIndex = 19}
        Me.EndCmboBx2.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndLbl3 = New Label() With {.Name = "EndLbl3", .Location = New Point(6, 88), .Size = New Size(90, 30), .TabIndex = 20, .Text = "End 3"}
        Me.EndCmboBx3 = New ComboBox() With {.Name = "EndCmboBx3", .Location = New Point(98, 92), .Size = New Size(72, 21), .TabIndex = 21}
        Me.EndCmboBx3.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndLbl4 = New Label() With {.Name = "EndLbl4", .Location = New Point(6, 124), .Size = New Size(90, 30), .TabIndex = 22, .Text = "End 4"}
        Me.EndCmboBx4 = New ComboBox() With {.Name = "EndCmboBx4", .Location = New Point(98, 128), .Size = New Size(72, 21), .TabIndex = 23}
        Me.EndCmboBx4.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.EndGrpBx = New GroupBox() With {.Name = "EndGrpBx", .Location = New Point(386, 134), .Size = New Size(275, 163), .TabIndex = 24, .Text = "End"}
        Me.JumpStepTxBx = New TextBox() With {.Name = "JumpStepTxBx", .Location = New Point(110, 20), .Size = New Size(96, 20), .TabIndex = 25}
        Me.WaitForGrpBx = New GroupBox() With {.Name = "WaitForGrpBx", .Location = New Point(386, 134), .Size = New Size(652, 90), .TabIndex = 26, .Text = "Wait For"}
        Me.WaitValueTxBx1 = New TextBox() With {.Name = "WaitValueTxBx1", .Location = New Point(86, 50), .Size = New Size(76, 20), .TabIndex = 27}
        Me.WaitValueLbl1 = New Label() With {.Name = "WaitValueLbl1", .Location = New Point(86, 16), .Size = New Size(76, 30), .TabIndex = 28, .Text = "Wait Value 1"}
        Me.WaitLbl1 = New Label() With {.Name = "WaitLbl1", .Location = New Point(6, 16), .Size = New Size(76, 30), .TabIndex = 29, .Text = "Wait 1"}
        Me.WaitValueTxBx4 = New TextBox() With {.Name = "WaitValueTxBx4", .Location = New Point(572, 50), .Size = New Size(76, 20), .TabIndex = 30}
        Me.WaitValueLbl4 = New Label() With {.Name = "WaitValueLbl4", .Location = New Point(572, 16), .Size = New Size(76, 30), .TabIndex = 31, .Text = "Wait Value 4"}
        Me.WaitLbl4 = New Label() With {.Name = "WaitLbl4", .Location = New Point(492, 16), .Size = New Size(76, 30), .TabIndex = 32, .Text = "Wait 4"}
        Me.WaitValueTxBx3 = New TextBox() With {.Name = "WaitValueTxBx3", .Location = New Point(410, 50), .Size = New Size(76, 20), .TabIndex = 33}
        Me.WaitValueLbl3 = New Label() With {.Name = "WaitValueLbl3", .Location = New Point(410, 16), .Size = New Size(76, 30), .TabIndex = 34, .Text = "Wait Value 3"}
        Me.WaitLbl3 = New Label() With {.Name = "WaitLbl3", .Location = New Point(330, 16), .Size = New Size(76, 30), .TabIndex = 35, .Text = "Wait 3"}
        Me.WaitValueTxBx2 = New TextBox() With {.Name = "WaitValueTxBx2", .Location = New Point(248, 50), .Size = New Size(76, 20), .TabIndex = 36}
        Me.WaitValueLbl2 = New Label() With {.Name = "WaitValueLbl2", .Location = New Point(248, 16), .Size = New Size(76, 30), .TabIndex = 37, .Text = "Wait Value 2"}
        Me.WaitLbl2 = New Label() With {.Name = "WaitLbl2", .Location = New Point(168, 16), .Size = New Size(76, 30), .TabIndex = 38, .Text = "Wait 2"}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(913, 430), .Size = New Size(120, 36), .TabIndex = 39, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.WaitCondCmboBx4 = New ComboBox() With {.Name = "WaitCondCmboBx4", .Location = New Point(492, 50), .Size = New Size(76, 21), .TabIndex = 40}
        Me.WaitCondCmboBx3 = New ComboBox() With {.Name = "WaitCondCmboBx3", .Location = New Point(330, 50), .Size = New Size(76, 21), .TabIndex = 41}
        Me.WaitCondCmboBx2 = New ComboBox() With {.Name = "WaitCondCmboBx2", .Location = New Point(168, 50), .Size = New Size(76, 21), .TabIndex = 42}
        Me.WaitCondCmboBx1 = New ComboBox() With {.Name = "WaitCondCmboBx1", .Location = New Point(6, 50), .Size = New Size(76, 21), .TabIndex = 43}
        Me.ViewProfileBtn = New Button() With {.Name = "ViewProfileBtn", .Location = New Point(787, 350), .Size = New Size(120, 36), .TabIndex = 44, .Text = "View Profile", .UseVisualStyleBackColor = True}
        Me.CreateProfileBtn = New Button() With {.Name = "CreateProfileBtn", .Location = New Point(913, 310), .Size = New Size(120, 36), .TabIndex = 45, .Text = "Create New Profile", .UseVisualStyleBackColor = True}
        Me.JumpProfileTxBx = New TextBox() With {.Name = "JumpProfileTxBx", .Location = New Point(110, 72), .Size = New Size(96, 20), .TabIndex = 46}
        Me.JumpProfileLbl = New Label() With {.Name = "JumpProfileLbl", .Location = New Point(6, 75), .Size = New Size(100, 16), .TabIndex = 47, .Text = "Jump Profile"}
        Me.EndSP2TxBx = New TextBox() With {.Name = "EndSP2TxBx", .Location = New Point(178, 80), .Size = New Size(91, 20), .TabIndex = 48}
        Me.CalendarStartBtn = New Button() With {.Name = "CalendarStartBtn", .Location = New Point(787, 390), .Size = New Size(120, 36), .TabIndex = 49, .Text = "Calendar Start", .UseVisualStyleBackColor = True}
        Me.RefreshBtn = New Button() With {.Name = "RefreshBtn", .Location = New Point(913, 390), .Size = New Size(120, 36), .TabIndex = 50, .Text = "Refresh", .UseVisualStyleBackColor = True}
        Me.F4TPanel = New Panel() With {.Name = "F4TPanel", .Location = New Point(8, 8), .Size = New Size(181, 461), .TabIndex = 51}
        Me.ProfileLstBx = New ListBox() With {.Name = "ProfileLstBx", .Location = New Point(6, 22), .Size = New Size(168, 160), .TabIndex = 52}
        Me.EndSP2Lbl = New Label() With {.Name = "EndSP2Lbl", .Location = New Point(178, 62), .Size = New Size(91, 16), .TabIndex = 53, .Text = "End SP2"}
        Me.EndSP1TxBx = New TextBox() With {.Name = "EndSP1TxBx", .Location = New Point(178, 34), .Size = New Size(91, 20), .TabIndex = 54}
        Me.EndSP1Lbl = New Label() With {.Name = "EndSP1Lbl", .Location = New Point(178, 16), .Size = New Size(91, 16), .TabIndex = 55, .Text = "End SP1"}
        Me.PID1TxBx = New TextBox() With {.Name = "PID1TxBx", .Location = New Point(428, 36), .Size = New Size(40, 20), .TabIndex = 56}
        Me.PID1Lbl = New Label() With {.Name = "PID1Lbl", .Location = New Point(386, 39), .Size = New Size(40, 16), .TabIndex = 57, .Text = "PID1"}
        Me.PID2TxBx = New TextBox() With {.Name = "PID2TxBx", .Location = New Point(520, 36), .Size = New Size(40, 20), .TabIndex = 58}
        Me.PID2Lbl = New Label() With {.Name = "PID2Lbl", .Location = New Point(478, 39), .Size = New Size(40, 16), .TabIndex = 59, .Text = "PID2"}
        Me.ProfileNumberLbl = New Label() With {.Name = "ProfileNumberLbl", .Location = New Point(652, 70), .Size = New Size(180, 16), .TabIndex = 60, .Text = "Profile Number"}
        Me.ProfileProgressBar1 = New ProgressBar() With {.Name = "ProfileProgressBar1", .Location = New Point(652, 92), .Size = New Size(180, 18), .TabIndex = 61}
        Me.UpdateProfileBtn = New Button() With {.Name = "UpdateProfileBtn", .Location = New Point(6, 340), .Size = New Size(168, 38), .TabIndex = 62, .Text = "Update Profile", .UseVisualStyleBackColor = True}
        Me.LogDataCkBx = New CheckBox() With {.Name = "LogDataCkBx", .Location = New Point(916, 8), .Size = New Size(110, 22), .TabIndex = 63, .Text = "Log Data"}
        Me.AutostartGpBx = New GroupBox() With {.Name = "AutostartGpBx", .Location = New Point(386, 134), .Size = New Size(211, 151), .TabIndex = 64, .Text = "Autostart"}
        Me.AutoSecondTxBx = New TextBox() With {.Name = "AutoSecondTxBx", .Location = New Point(50, 42), .Size = New Size(50, 20), .TabIndex = 65}
        Me.AutoMinuteTxBx = New TextBox() With {.Name = "AutoMinuteTxBx", .Location = New Point(156, 16), .Size = New Size(50, 20), .TabIndex = 66}
        Me.AutoHourTxBx = New TextBox() With {.Name = "AutoHourTxBx", .Location = New Point(50, 16), .Size = New Size(50, 20), .TabIndex = 67}
        Me.SecondLbl = New Label() With {.Name = "SecondLbl", .Location = New Point(4, 45), .Size = New Size(46, 16), .TabIndex = 68, .Text = "Second"}
        Me.MinuteLbl = New Label() With {.Name = "MinuteLbl", .Location = New Point(104, 19), .Size = New Size(50, 16), .TabIndex = 69, .Text = "Minute"}
        Me.HourLbl = New Label() With {.Name = "HourLbl", .Location = New Point(4, 19), .Size = New Size(46, 16), .TabIndex = 70, .Text = "Hour"}
        Me.DayDateCmboBx = New ComboBox() With {.Name = "DayDateCmboBx", .Location = New Point(156, 68), .Size = New Size(50, 21), .TabIndex = 71}
        Me.YearLbl = New Label() With {.Name = "YearLbl", .Location = New Point(104, 45), .Size = New Size(50, 16), .TabIndex = 72, .Text = "Year"}
        Me.DayLbl = New Label() With {.Name = "DayLbl", .Location = New Point(4, 71), .Size = New Size(46, 16), .TabIndex = 73, .Text = "Day"}
        Me.MonthCmboBx = New ComboBox() With {.Name = "MonthCmboBx", .Location = New Point(50, 94), .Size = New Size(156, 21), .TabIndex = 74}
        Me.MonthCmboBx.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.MonthLbl = New Label() With {.Name = "MonthLbl", .Location = New Point(4, 97), .Size = New Size(46, 16), .TabIndex = 75, .Text = "Month"}
        Me.DayDateLbl = New Label() With {.Name = "DayDateLbl", .Location = New Point(104, 71), .Size = New Size(50, 16), .TabIndex = 76, .Text = "Day Date"}
        Me.AutoYearTxBx = New TextBox() With {.Name = "AutoYearTxBx", .Location = New Point(156, 42), .Size = New Size(50, 20), .TabIndex = 77}
        Me.DOWLbl = New Label() With {.Name = "DOWLbl", .Location = New Point(4, 123), .Size = New Size(46, 16), .TabIndex = 78, .Text = "DOW"}
        Me.DayOfWeekCmboBx = New ComboBox() With {.Name = "DayOfWeekCmboBx", .Location = New Point(50, 120), .Size = New Size(156, 21), .TabIndex = 79}
        Me.DayOfWeekCmboBx.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.AutoDayTxBx = New TextBox() With {.Name = "AutoDayTxBx", .Location = New Point(50, 68), .Size = New Size(50, 20), .TabIndex = 80}
        Me.RampScaleLbl1 = New Label() With {.Name = "RampScaleLbl1", .Location = New Point(4, 130), .Size = New Size(146, 15), .TabIndex = 81, .Text = "Ramp Scale 1"}
        Me.RampScaleLbl2 = New Label() With {.Name = "RampScaleLbl2", .Location = New Point(4, 130), .Size = New Size(146, 15), .TabIndex = 82, .Text = "Ramp Scale 2"}
        Me.RampScaleLbl3 = New Label() With {.Name = "RampScaleLbl3", .Location = New Point(4, 130), .Size = New Size(146, 15), .TabIndex = 83, .Text = "Ramp Scale 3"}
        Me.RampScaleLbl4 = New Label() With {.Name = "RampScaleLbl4", .Location = New Point(4, 130), .Size = New Size(146, 15), .TabIndex = 84, .Text = "Ramp Scale 4"}
        Me.JumpInfoLbl = New Label() With {.Name = "JumpInfoLbl", .Location = New Point(6, 100), .Size = New Size(202, 60), .TabIndex = 85, .Text = "Jump Info"}
        Me.JoinProfileLstBx = New ListBox() With {.Name = "JoinProfileLstBx", .Location = New Point(6, 230), .Size = New Size(168, 124), .TabIndex = 86}
        Me.ProfileSeqLbl = New Label() With {.Name = "ProfileSeqLbl", .Location = New Point(6, 212), .Size = New Size(168, 16), .TabIndex = 87, .Text = "Profile Seq"}
        Me.AddProfileBtn = New Button() With {.Name = "AddProfileBtn", .Location = New Point(6, 360), .Size = New Size(168, 26), .TabIndex = 88, .Text = "Add Profile", .UseVisualStyleBackColor = True}
        Me.RemoveProfileBtn = New Button() With {.Name = "RemoveProfileBtn", .Location = New Point(6, 390), .Size = New Size(168, 26), .TabIndex = 89, .Text = "Remove Profile", .UseVisualStyleBackColor = True}
        Me.InfoLbl = New Label() With {.Name = "InfoLbl", .Location = New Point(6, 420), .Size = New Size(168, 36), .TabIndex = 90, .Text = "Info"}
        Me.JoinProfileCkBx = New CheckBox() With {.Name = "JoinProfileCkBx", .Location = New Point(6, 188), .Size = New Size(168, 22), .TabIndex = 91, .Text = "Join Profile"}
        Me.GSDevLbl1 = New Label() With {.Name = "GSDevLbl1", .Location = New Point(4, 90), .Size = New Size(78, 16), .TabIndex = 92, .Text = "GSDev 1"}
        Me.GSDevTxBx1 = New TextBox() With {.Name = "GSDevTxBx1", .Location = New Point(84, 87), .Size = New Size(64, 20), .TabIndex = 93}
        Me.GSEnableLbl1 = New Label() With {.Name = "GSEnableLbl1", .Location = New Point(4, 112), .Size = New Size(146, 15), .TabIndex = 94, .Text = "GSEnable 1"}
        Me.GSDevLbl2 = New Label() With {.Name = "GSDevLbl2", .Location = New Point(4, 90), .Size = New Size(78, 16), .TabIndex = 95, .Text = "GSDev 2"}
        Me.GSEnableLbl2 = New Label() With {.Name = "GSEnableLbl2", .Location = New Point(4, 112), .Size = New Size(146, 15), .TabIndex = 96, .Text = "GSEnable 2"}
        Me.GSDevTxBx2 = New TextBox() With {.Name = "GSDevTxBx2", .Location = New Point(84, 87), .Size = New Size(64, 20), .TabIndex = 97}
        Me.GSDevTxBx3 = New TextBox() With {.Name = "GSDevTxBx3", .Location = New Point(84, 87), .Size = New Size(64, 20), .TabIndex = 98}
        Me.GSDevLbl3 = New Label() With {.Name = "GSDevLbl3", .Location = New Point(4, 90), .Size = New Size(78, 16), .TabIndex = 99, .Text = "GSDev 3"}
        Me.GSEnableLbl3 = New Label() With {.Name = "GSEnableLbl3", .Location = New Point(4, 112), .Size = New Size(146, 15), .TabIndex = 100, .Text = "GSEnable 3"}
        Me.GSDevLbl4 = New Label() With {.Name = "GSDevLbl4", .Location = New Point(4, 90), .Size = New Size(78, 16), .TabIndex = 101, .Text = "GSDev 4"}
        Me.GSDevTxBx4 = New TextBox() With {.Name = "GSDevTxBx4", .Location = New Point(84, 87), .Size = New Size(64, 20), .TabIndex = 102}
        Me.GSEnableLbl4 = New Label() With {.Name = "GSEnableLbl4", .Location = New Point(4, 112), .Size = New Size(146, 15), .TabIndex = 103, .Text = "GSEnable 4"}
        Me.ExcelExportBtn = New Button() With {.Name = "ExcelExportBtn", .Location = New Point(787, 430), .Size = New Size(120, 36), .TabIndex = 104, .Text = "Excel Export", .UseVisualStyleBackColor = True}
        Me.PMLlb = New Label() With {.Name = "PMLlb", .Location = New Point(840, 70), .Size = New Size(186, 16), .TabIndex = 105, .Text = "PMLlb"}
        Me.PMProfCmBx = New ComboBox() With {.Name = "PMProfCmBx", .Location = New Point(840, 90), .Size = New Size(150, 21), .TabIndex = 106}
        Me.DeleteProfileBtn = New Button() With {.Name = "DeleteProfileBtn", .Location = New Point(913, 350), .Size = New Size(120, 36), .TabIndex = 107, .Text = "Delete Profile", .UseVisualStyleBackColor = True}
        Me.ProfileLbl = New Label() With {.Name = "ProfileLbl", .Location = New Point(6, 4), .Size = New Size(168, 16), .TabIndex = 108, .Text = "Profile"}
        Me.CurrentStepLbl = New Label() With {.Name = "CurrentStepLbl", .Location = New Point(592, 11), .Size = New Size(100, 16), .TabIndex = 109, .Text = "Current Step"}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(386, 11), .Size = New Size(66, 16), .TabIndex = 110, .Text = "Step Type"}
        Me.StepTypeCmboBx = New ComboBox() With {.Name = "StepTypeCmboBx", .Location = New Point(454, 8), .Size = New Size(130, 21), .TabIndex = 111}
        Me.StepTypeCmboBx.Items.AddRange(New Object() {"Ramp Time", "Wait For", "Ramp Rate", "Soak", "Jump", "End", "Instant Change", "Unused", "Autostart"})
        Me.TimeGrpBx = New GroupBox() With {.Name = "TimeGrpBx", .Location = New Point(386, 66), .Size = New Size(258, 62), .TabIndex = 112, .Text = "Time"}
        Me.SecTxBx = New TextBox() With {.Name = "SecTxBx", .Location = New Point(176, 32), .Size = New Size(74, 20), .TabIndex = 113}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(176, 16), .Size = New Size(74, 14), .TabIndex = 114, .Text = "Seconds"}
        Me.MinTxBx = New TextBox() With {.Name = "MinTxBx", .Location = New Point(92, 32), .Size = New Size(74, 20), .TabIndex = 115}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(92, 16), .Size = New Size(74, 14), .TabIndex = 116, .Text = "Minutes"}
        Me.HourTxBx = New TextBox() With {.Name = "HourTxBx", .Location = New Point(8, 32), .Size = New Size(74, 20), .TabIndex = 117}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(8, 16), .Size = New Size(74, 14), .TabIndex = 118, .Text = "Hours"}
        Me.ControlGrpBx1 = New GroupBox() With {.Name = "ControlGrpBx1", .Location = New Point(386, 134), .Size = New Size(154, 152), .TabIndex = 119, .Text = "Control 1"}
        Me.GSoakLbl1 = New Label() With {.Name = "GSoakLbl1", .Location = New Point(4, 67), .Size = New Size(78, 16), .TabIndex = 120, .Text = "GSoak 1"}
        Me.SP1TxBx = New TextBox() With {.Name = "SP1TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 121}
        Me.SP1Lbl = New Label() With {.Name = "SP1Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 122, .Text = "SP1"}
        Me.EventOutGrpBx = New GroupBox() With {.Name = "EventOutGrpBx", .Location = New Point(386, 310), .Size = New Size(393, 162), .TabIndex = 123, .Text = "Event Out"}
        Me.EventOutLbl1 = New Label() With {.Name = "EventOutLbl1", .Location = New Point(6, 23), .Size = New Size(104, 16), .TabIndex = 124, .Text = "Event Out 1"}
        Me.GuarSoak1CmboBx = New ComboBox() With {.Name = "GuarSoak1CmboBx", .Location = New Point(84, 64), .Size = New Size(64, 21), .TabIndex = 125}
        Me.GuarSoak1CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx8 = New ComboBox() With {.Name = "EventCmboBx8", .Location = New Point(306, 122), .Size = New Size(80, 21), .TabIndex = 126}
        Me.EventCmboBx8.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl8 = New Label() With {.Name = "EventOutLbl8", .Location = New Point(200, 125), .Size = New Size(104, 16), .TabIndex = 127, .Text = "Event Out 8"}
        Me.EventCmboBx7 = New ComboBox() With {.Name = "EventCmboBx7", .Location = New Point(306, 88), .Size = New Size(80, 21), .TabIndex = 128}
        Me.EventCmboBx7.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl7 = New Label() With {.Name = "EventOutLbl7", .Location = New Point(200, 91), .Size = New Size(104, 16), .TabIndex = 129, .Text = "Event Out 7"}
        Me.EventCmboBx6 = New ComboBox() With {.Name = "EventCmboBx6", .Location = New Point(306, 54), .Size = New Size(80, 21), .TabIndex = 130}
        Me.EventCmboBx6.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl6 = New Label() With {.Name = "EventOutLbl6", .Location = New Point(200, 57), .Size = New Size(104, 16), .TabIndex = 131, .Text = "Event Out 6"}
        Me.EventCmboBx5 = New ComboBox() With {.Name = "EventCmboBx5", .Location = New Point(306, 20), .Size = New Size(80, 21), .TabIndex = 132}
        Me.EventCmboBx5.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl5 = New Label() With {.Name = "EventOutLbl5", .Location = New Point(200, 23), .Size = New Size(104, 16), .TabIndex = 133, .Text = "Event Out 5"}
        Me.EventCmboBx4 = New ComboBox() With {.Name = "EventCmboBx4", .Location = New Point(112, 122), .Size = New Size(80, 21), .TabIndex = 134}
        Me.EventCmboBx4.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl4 = New Label() With {.Name = "EventOutLbl4", .Location = New Point(6, 125), .Size = New Size(104, 16), .TabIndex = 135, .Text = "Event Out 4"}
        Me.EventCmboBx3 = New ComboBox() With {.Name = "EventCmboBx3", .Location = New Point(112, 88), .Size = New Size(80, 21), .TabIndex = 136}
        Me.EventCmboBx3.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl3 = New Label() With {.Name = "EventOutLbl3", .Location = New Point(6, 91), .Size = New Size(104, 16), .TabIndex = 137, .Text = "Event Out 3"}
        Me.EventCmboBx2 = New ComboBox() With {.Name = "EventCmboBx2", .Location = New Point(112, 54), .Size = New Size(80, 21), .TabIndex = 138}
        Me.EventCmboBx2.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.EventOutLbl2 = New Label() With {.Name = "EventOutLbl2", .Location = New Point(6, 57), .Size = New Size(104, 16), .TabIndex = 139, .Text = "Event Out 2"}
        Me.EventCmboBx1 = New ComboBox() With {.Name = "EventCmboBx1", .Location = New Point(112, 20), .Size = New Size(80, 21), .TabIndex = 140}
        Me.EventCmboBx1.Items.AddRange(New Object() {"Off", "On", "Unchanged"})
        Me.ControlGrpBx2 = New GroupBox() With {.Name = "ControlGrpBx2", .Location = New Point(546, 134), .Size = New Size(154, 152), .TabIndex = 141, .Text = "Control 2"}
        Me.GuarSoak2CmboBx = New ComboBox() With {.Name = "GuarSoak2CmboBx", .Location = New Point(84, 64), .Size = New Size(64, 21), .TabIndex = 142}
        Me.GuarSoak2CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GSoakLbl2 = New Label() With {.Name = "GSoakLbl2", .Location = New Point(4, 67), .Size = New Size(78, 16), .TabIndex = 143, .Text = "GSoak 2"}
        Me.SP2TxBx = New TextBox() With {.Name = "SP2TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 144}
        Me.SP2Lbl = New Label() With {.Name = "SP2Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 145, .Text = "SP2"}
        Me.ControlGrpBx3 = New GroupBox() With {.Name = "ControlGrpBx3", .Location = New Point(706, 134), .Size = New Size(154, 152), .TabIndex = 146, .Text = "Control 3"}
        Me.GuarSoak3CmboBx = New ComboBox() With {.Name = "GuarSoak3CmboBx", .Location = New Point(84, 64), .Size = New Size(64, 21), .TabIndex = 147}
        Me.GuarSoak3CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GSoakLbl3 = New Label() With {.Name = "GSoakLbl3", .Location = New Point(4, 67), .Size = New Size(78, 16), .TabIndex = 148, .Text = "GSoak 3"}
        Me.SP3TxBx = New TextBox() With {.Name = "SP3TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 149}
        Me.SP3Lbl = New Label() With {.Name = "SP3Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 150, .Text = "SP3"}
        Me.ControlGrpBx4 = New GroupBox() With {.Name = "ControlGrpBx4", .Location = New Point(866, 134), .Size = New Size(154, 152), .TabIndex = 151, .Text = "Control 4"}
        Me.GuarSoak4CmboBx = New ComboBox() With {.Name = "GuarSoak4CmboBx", .Location = New Point(84, 64), .Size = New Size(64, 21), .TabIndex = 152}
        Me.GuarSoak4CmboBx.Items.AddRange(New Object() {"Off", "On"})
        Me.GSoakLbl4 = New Label() With {.Name = "GSoakLbl4", .Location = New Point(4, 67), .Size = New Size(78, 16), .TabIndex = 153, .Text = "GSoak 4"}
        Me.SP4TxBx = New TextBox() With {.Name = "SP4TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 154}
        Me.SP4Lbl = New Label() With {.Name = "SP4Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 155, .Text = "SP4"}
        Me.RampRate1TxBx = New TextBox() With {.Name = "RampRate1TxBx", .Location = New Point(84, 41), .Size = New Size(64, 20), .TabIndex = 156}
        Me.RampRatelbl1 = New Label() With {.Name = "RampRatelbl1", .Location = New Point(4, 44), .Size = New Size(78, 16), .TabIndex = 157, .Text = "Ramp Rate 1"}
        Me.JumpGrpBx = New GroupBox() With {.Name = "JumpGrpBx", .Location = New Point(386, 134), .Size = New Size(214, 170), .TabIndex = 158, .Text = "Jump"}
        Me.JumpCntTxBx = New TextBox() With {.Name = "JumpCntTxBx", .Location = New Point(110, 46), .Size = New Size(96, 20), .TabIndex = 159}
        Me.JumpCountLbl = New Label() With {.Name = "JumpCountLbl", .Location = New Point(6, 49), .Size = New Size(100, 16), .TabIndex = 160, .Text = "Jump Count"}
        Me.JumpStepLbl = New Label() With {.Name = "JumpStepLbl", .Location = New Point(6, 23), .Size = New Size(100, 16), .TabIndex = 161, .Text = "Jump Step"}
        Me.EndLbl1 = New Label() With {.Name = "EndLbl1", .Location = New Point(6, 16), .Size = New Size(90, 30), .TabIndex = 162, .Text = "End 1"}
        Me.EndCmboBx1 = New ComboBox() With {.Name = "EndCmboBx1", .Location = New Point(98, 20), .Size = New Size(72, 21), .TabIndex = 163}
        Me.EndCmboBx1.Items.AddRange(New Object() {"User", "Hold", "Off"})
        Me.SuspendLayout()
        Me.ControlGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RampRate2TxBx, Me.RampRatelbl2, Me.RampScaleLbl2, Me.GSDevLbl2, Me.GSEnableLbl2, Me.GSDevTxBx2, Me.GuarSoak2CmboBx, Me.GSoakLbl2, Me.SP2TxBx, Me.SP2Lbl})
        Me.ControlGrpBx3.Controls.AddRange(New System.Windows.Forms.Control() {Me.RampRate3TxBx, Me.RampRatelbl3, Me.RampScaleLbl3, Me.GSDevTxBx3, Me.GSDevLbl3, Me.GSEnableLbl3, Me.GuarSoak3CmboBx, Me.GSoakLbl3, Me.SP3TxBx, Me.SP3Lbl})
        Me.ControlGrpBx4.Controls.AddRange(New System.Windows.Forms.Control() {Me.RampRate4TxBx, Me.RampRatelbl4, Me.RampScaleLbl4, Me.GSDevLbl4, Me.GSDevTxBx4, Me.GSEnableLbl4, Me.GuarSoak4CmboBx, Me.GSoakLbl4, Me.SP4TxBx, Me.SP4Lbl})
        Me.EndGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.EndLbl2, Me.EndCmboBx2, Me.EndLbl3, Me.EndCmboBx3, Me.EndLbl4, Me.EndCmboBx4, Me.EndSP2TxBx, Me.EndSP2Lbl, Me.EndSP1TxBx, Me.EndSP1Lbl, Me.EndLbl1, Me.EndCmboBx1})
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.StepLstBx, Me.Label2, Me.InsertAfterBtn, Me.InsertBeforeBtn, Me.DeleteStepBtn, Me.ExportBtn, Me.ImportBtn, Me.UpdateProfileBtn})
        Me.JumpGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.JumpStepTxBx, Me.JumpProfileTxBx, Me.JumpProfileLbl, Me.JumpInfoLbl, Me.JumpCntTxBx, Me.JumpCountLbl, Me.JumpStepLbl})
        Me.WaitForGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.WaitValueTxBx1, Me.WaitValueLbl1, Me.WaitLbl1, Me.WaitValueTxBx4, Me.WaitValueLbl4, Me.WaitLbl4, Me.WaitValueTxBx3, Me.WaitValueLbl3, Me.WaitLbl3, Me.WaitValueTxBx2, Me.WaitValueLbl2, Me.WaitLbl2, Me.WaitCondCmboBx4, Me.WaitCondCmboBx3, Me.WaitCondCmboBx2, Me.WaitCondCmboBx1})
        Me.F4TPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProfileLstBx, Me.JoinProfileLstBx, Me.ProfileSeqLbl, Me.AddProfileBtn, Me.RemoveProfileBtn, Me.InfoLbl, Me.JoinProfileCkBx, Me.ProfileLbl})
        Me.AutostartGpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.AutoSecondTxBx, Me.AutoMinuteTxBx, Me.AutoHourTxBx, Me.SecondLbl, Me.MinuteLbl, Me.HourLbl, Me.DayDateCmboBx, Me.YearLbl, Me.DayLbl, Me.MonthCmboBx, Me.MonthLbl, Me.DayDateLbl, Me.AutoYearTxBx, Me.DOWLbl, Me.DayOfWeekCmboBx, Me.AutoDayTxBx})
        Me.ControlGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RampScaleLbl1, Me.GSDevLbl1, Me.GSDevTxBx1, Me.GSEnableLbl1, Me.GSoakLbl1, Me.SP1TxBx, Me.SP1Lbl, Me.GuarSoak1CmboBx, Me.RampRate1TxBx, Me.RampRatelbl1})
        Me.TimeGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.SecTxBx, Me.Label7, Me.MinTxBx, Me.Label6, Me.HourTxBx, Me.Label5})
        Me.EventOutGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventOutLbl1, Me.EventCmboBx8, Me.EventOutLbl8, Me.EventCmboBx7, Me.EventOutLbl7, Me.EventCmboBx6, Me.EventOutLbl6, Me.EventCmboBx5, Me.EventOutLbl5, Me.EventCmboBx4, Me.EventOutLbl4, Me.EventCmboBx3, Me.EventOutLbl3, Me.EventCmboBx2, Me.EventOutLbl2, Me.EventCmboBx1})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.SendF4Btn, Me.FileLbl, Me.ProfileName, Me.ProfileNameTxBx, Me.EndGrpBx, Me.WaitForGrpBx, Me.ReturnBtn, Me.ViewProfileBtn, Me.CreateProfileBtn, Me.CalendarStartBtn, Me.RefreshBtn, Me.F4TPanel, Me.PID1TxBx, Me.PID1Lbl, Me.PID2TxBx, Me.PID2Lbl, Me.ProfileNumberLbl, Me.ProfileProgressBar1, Me.LogDataCkBx, Me.AutostartGpBx, Me.ExcelExportBtn, Me.PMLlb, Me.PMProfCmBx, Me.DeleteProfileBtn, Me.CurrentStepLbl, Me.Label4, Me.StepTypeCmboBx, Me.TimeGrpBx, Me.ControlGrpBx1, Me.EventOutGrpBx, Me.ControlGrpBx2, Me.ControlGrpBx3, Me.ControlGrpBx4, Me.JumpGrpBx})
        Me.AutoScaleDimensions = New SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = AutoScaleMode.Dpi
        Me.ClientSize = New Size(1046, 480)
        Me.Font = New Font("Segoe UI Variable Display", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ProfileEditor"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Profile Editor"
        Me.ResumeLayout(False)
    End Sub
End Class
