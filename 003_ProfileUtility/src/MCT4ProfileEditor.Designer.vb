Partial Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExcelExportBtn As Button
    Friend WithEvents ControlGrpBx2 As GroupBox
    Friend WithEvents SP2TxBx As TextBox
    Friend WithEvents SP2Lbl As Label
    Friend WithEvents ControlGrpBx1 As GroupBox
    Friend WithEvents GSoakLbl1 As Label
    Friend WithEvents SP1TxBx As TextBox
    Friend WithEvents SP1Lbl As Label
    Friend WithEvents ProfileProgressBar1 As ProgressBar
    Friend WithEvents ProfileNumberLbl As Label
    Friend WithEvents CreateProfileBtn As Button
    Friend WithEvents ViewProfileBtn As Button
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents ProfileNameTxBx As TextBox
    Friend WithEvents ProfileName As Label
    Friend WithEvents FileLbl As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents UpdateProfileBtn As Button
    Friend WithEvents StepLstBx As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents InsertAfterBtn As Button
    Friend WithEvents InsertBeforeBtn As Button
    Friend WithEvents DeleteStepBtn As Button
    Friend WithEvents ExportBtn As Button
    Friend WithEvents ImportBtn As Button
    Friend WithEvents EventOutGrpBx As GroupBox
    Friend WithEvents EventCmboBx6 As ComboBox
    Friend WithEvents EventOutLbl6 As Label
    Friend WithEvents EventCmboBx5 As ComboBox
    Friend WithEvents EventOutLbl5 As Label
    Friend WithEvents EventCmboBx4 As ComboBox
    Friend WithEvents EventOutLbl4 As Label
    Friend WithEvents EventCmboBx3 As ComboBox
    Friend WithEvents EventOutLbl3 As Label
    Friend WithEvents EventCmboBx2 As ComboBox
    Friend WithEvents EventOutLbl2 As Label
    Friend WithEvents EventCmboBx1 As ComboBox
    Friend WithEvents EventOutLbl1 As Label
    Friend WithEvents TimeGrpBx As GroupBox
    Friend WithEvents SecTxBx As TextBox
    Friend WithEvents SecLbl As Label
    Friend WithEvents MinTxBx As TextBox
    Friend WithEvents MinLbl As Label
    Friend WithEvents HourTxBx As TextBox
    Friend WithEvents JumpGrpBx As GroupBox
    Friend WithEvents JumpStepTxBx As TextBox
    Friend WithEvents JumpCntTxBx As TextBox
    Friend WithEvents JumpCountLbl As Label
    Friend WithEvents JumpStepLbl As Label
    Friend WithEvents HrLbl As Label
    Friend WithEvents StepTypeCmboBx As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CurrentStepLbl As Label
    Friend WithEvents OpenFD As OpenFileDialog
    Friend WithEvents SaveFD As SaveFileDialog

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ExcelExportBtn = New Button() With {.Name = "ExcelExportBtn", .Location = New Point(197, 376), .Size = New Size(110, 28), .TabIndex = 0, .Text = "Excel Export", .UseVisualStyleBackColor = True}
        Me.ControlGrpBx2 = New GroupBox() With {.Name = "ControlGrpBx2", .Location = New Point(197, 114), .Size = New Size(154, 58), .TabIndex = 1, .Text = "Control 2"}
        Me.SP2TxBx = New TextBox() With {.Name = "SP2TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 2}
        Me.SP2Lbl = New Label() With {.Name = "SP2Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 3, .Text = "SP2"}
        Me.ControlGrpBx1 = New GroupBox() With {.Name = "ControlGrpBx1", .Location = New Point(197, 38), .Size = New Size(154, 58), .TabIndex = 4, .Text = "Control 1"}
        Me.GSoakLbl1 = New Label() With {.Name = "GSoakLbl1", .Location = New Point(4, 40), .Size = New Size(144, 14), .TabIndex = 5, .Text = "GSoak 1"}
        Me.SP1TxBx = New TextBox() With {.Name = "SP1TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 6}
        Me.SP1Lbl = New Label() With {.Name = "SP1Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 7, .Text = "SP1"}
        Me.ProfileProgressBar1 = New ProgressBar() With {.Name = "ProfileProgressBar1", .Location = New Point(403, 410), .Size = New Size(246, 18), .TabIndex = 8}
        Me.ProfileNumberLbl = New Label() With {.Name = "ProfileNumberLbl", .Location = New Point(197, 413), .Size = New Size(200, 16), .TabIndex = 9, .Text = "Profile Number"}
        Me.CreateProfileBtn = New Button() With {.Name = "CreateProfileBtn", .Location = New Point(197, 344), .Size = New Size(110, 28), .TabIndex = 10, .Text = "Create Profile", .UseVisualStyleBackColor = True}
        Me.ViewProfileBtn = New Button() With {.Name = "ViewProfileBtn", .Location = New Point(311, 344), .Size = New Size(110, 28), .TabIndex = 11, .Text = "View Profile", .UseVisualStyleBackColor = True}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(425, 376), .Size = New Size(110, 28), .TabIndex = 12, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.ProfileNameTxBx = New TextBox() With {.Name = "ProfileNameTxBx", .Location = New Point(465, 8), .Size = New Size(130, 20), .TabIndex = 13}
        Me.ProfileName = New Label() With {.Name = "ProfileName", .Location = New Point(387, 11), .Size = New Size(76, 16), .TabIndex = 14, .Text = "Profile Name"}
        Me.FileLbl = New Label() With {.Name = "FileLbl", .Location = New Point(605, 11), .Size = New Size(388, 16), .TabIndex = 15, .Text = "File"}
        Me.Panel1 = New Panel() With {.Name = "Panel1", .Location = New Point(8, 8), .Size = New Size(181, 449), .TabIndex = 16, .Text = "Panel1"}
        Me.UpdateProfileBtn = New Button() With {.Name = "UpdateProfileBtn", .Location = New Point(6, 392), .Size = New Size(168, 38), .TabIndex = 17, .Text = "Update Profile", .UseVisualStyleBackColor = True}
        Me.StepLstBx = New ListBox() With {.Name = "StepLstBx", .Location = New Point(6, 22), .Size = New Size(168, 250), .TabIndex = 18}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(6, 4), .Size = New Size(168, 16), .TabIndex = 19, .Text = "Steps"}
        Me.InsertAfterBtn = New Button() With {.Name = "InsertAfterBtn", .Location = New Point(6, 278), .Size = New Size(168, 26), .TabIndex = 20, .Text = "Insert After", .UseVisualStyleBackColor = True}
        Me.InsertBeforeBtn = New Button() With {.Name = "InsertBeforeBtn", .Location = New Point(6, 308), .Size = New Size(168, 26), .TabIndex = 21, .Text = "Insert Before", .UseVisualStyleBackColor = True}
        Me.DeleteStepBtn = New Button() With {.Name = "DeleteStepBtn", .Location = New Point(6, 338), .Size = New Size(168, 26), .TabIndex = 22, .Text = "Delete Step", .UseVisualStyleBackColor = True}
        Me.ExportBtn = New Button() With {.Name = "ExportBtn", .Location = New Point(425, 344), .Size = New Size(110, 28), .TabIndex = 23, .Text = "Export", .UseVisualStyleBackColor = True}
        Me.ImportBtn = New Button() With {.Name = "ImportBtn", .Location = New Point(539, 344), .Size = New Size(110, 28), .TabIndex = 24, .Text = "Import", .UseVisualStyleBackColor = True}
        Me.EventOutGrpBx = New GroupBox() With {.Name = "EventOutGrpBx", .Location = New Point(697, 38), .Size = New Size(296, 224), .TabIndex = 25, .Text = "Event Out"}
        Me.EventCmboBx6 = New ComboBox() With {.Name = "EventCmboBx6", .Location = New Point(152, 33), .Size = New Size(138, 21), .TabIndex = 26}
        Me.EventCmboBx6.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl6 = New Label() With {.Name = "EventOutLbl6", .Location = New Point(152, 18), .Size = New Size(138, 14), .TabIndex = 27, .Text = "Event Out 6"}
        Me.EventCmboBx5 = New ComboBox() With {.Name = "EventCmboBx5", .Location = New Point(6, 193), .Size = New Size(138, 21), .TabIndex = 28}
        Me.EventCmboBx5.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl5 = New Label() With {.Name = "EventOutLbl5", .Location = New Point(6, 178), .Size = New Size(138, 14), .TabIndex = 29, .Text = "Event Out 5"}
        Me.EventCmboBx4 = New ComboBox() With {.Name = "EventCmboBx4", .Location = New Point(6, 153), .Size = New Size(138, 21), .TabIndex = 30}
        Me.EventCmboBx4.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl4 = New Label() With {.Name = "EventOutLbl4", .Location = New Point(6, 138), .Size = New Size(138, 14), .TabIndex = 31, .Text = "Event Out 4"}
        Me.EventCmboBx3 = New ComboBox() With {.Name = "EventCmboBx3", .Location = New Point(6, 113), .Size = New Size(138, 21), .TabIndex = 32}
        Me.EventCmboBx3.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl3 = New Label() With {.Name = "EventOutLbl3", .Location = New Point(6, 98), .Size = New Size(138, 14), .TabIndex = 33, .Text = "Event Out 3"}
        Me.EventCmboBx2 = New ComboBox() With {.Name = "EventCmboBx2", .Location = New Point(6, 73), .Size = New Size(138, 21), .TabIndex = 34}
        Me.EventCmboBx2.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl2 = New Label() With {.Name = "EventOutLbl2", .Location = New Point(6, 58), .Size = New Size(138, 14), .TabIndex = 35, .Text = "Event Out 2"}
        Me.EventCmboBx1 = New ComboBox() With {.Name = "EventCmboBx1", .Location = New Point(6, 33), .Size = New Size(138, 21), .TabIndex = 36}
        Me.EventCmboBx1.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl1 = New Label() With {.Name = "EventOutLbl1", .Location = New Point(6, 18), .Size = New Size(138, 14), .TabIndex = 37, .Text = "Event Out 1"}
        Me.TimeGrpBx = New GroupBox() With {.Name = "TimeGrpBx", .Location = New Point(197, 268), .Size = New Size(258, 62), .TabIndex = 38, .Text = "Time"}
        Me.SecTxBx = New TextBox() With {.Name = "SecTxBx", .Location = New Point(176, 32), .Size = New Size(74, 20), .TabIndex = 39}
        Me.SecLbl = New Label() With {.Name = "SecLbl", .Location = New Point(176, 16), .Size = New Size(74, 14), .TabIndex = 40, .Text = "Sec"}
        Me.MinTxBx = New TextBox() With {.Name = "MinTxBx", .Location = New Point(92, 32), .Size = New Size(74, 20), .TabIndex = 41}
        Me.MinLbl = New Label() With {.Name = "MinLbl", .Location = New Point(92, 16), .Size = New Size(74, 14), .TabIndex = 42, .Text = "Min"}
        Me.HourTxBx = New TextBox() With {.Name = "HourTxBx", .Location = New Point(8, 32), .Size = New Size(74, 20), .TabIndex = 43}
        Me.JumpGrpBx = New GroupBox() With {.Name = "JumpGrpBx", .Location = New Point(655, 268), .Size = New Size(140, 107), .TabIndex = 44, .Text = "Jump"}
        Me.JumpStepTxBx = New TextBox() With {.Name = "JumpStepTxBx", .Location = New Point(6, 36), .Size = New Size(128, 20), .TabIndex = 45}
        Me.JumpCntTxBx = New TextBox() With {.Name = "JumpCntTxBx", .Location = New Point(6, 76), .Size = New Size(128, 20), .TabIndex = 46}
        Me.JumpCountLbl = New Label() With {.Name = "JumpCountLbl", .Location = New Point(6, 60), .Size = New Size(128, 14), .TabIndex = 47, .Text = "Jump Count"}
        Me.JumpStepLbl = New Label() With {.Name = "JumpStepLbl", .Location = New Point(6, 20), .Size = New Size(128, 14), .TabIndex = 48, .Text = "Jump Step"}
        Me.HrLbl = New Label() With {.Name = "HrLbl", .Location = New Point(8, 16), .Size = New Size(74, 14), .TabIndex = 49, .Text = "Hr"}
        Me.StepTypeCmboBx = New ComboBox() With {.Name = "StepTypeCmboBx", .Location = New Point(265, 8), .Size = New Size(110, 21), .TabIndex = 50}
        Me.StepTypeCmboBx.Items.AddRange(New Object() {"Ramp", "Soak", "Jump", "End"})
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(197, 11), .Size = New Size(66, 16), .TabIndex = 51, .Text = "Step Type"}
        Me.CurrentStepLbl = New Label() With {.Name = "CurrentStepLbl", .Location = New Point(6, 370), .Size = New Size(168, 16), .TabIndex = 52, .Text = "Current Step"}
        Me.OpenFD = New OpenFileDialog()
        Me.SaveFD = New SaveFileDialog()
        Me.HoldbackGrpBx1 = New GroupBox() With {.Name = "HoldbackGrpBx1", .Location = New Point(554, 38), .Size = New Size(135, 70), .TabIndex = 53, .Text = "Holdback 1"}
        Me.HoldBackLimTxBx1 = New TextBox() With {.Name = "HoldBackLimTxBx1", .Location = New Point(60, 44), .Size = New Size(50, 20), .TabIndex = 54}
        Me.HoldbackLimLbl1 = New Label() With {.Name = "HoldbackLimLbl1", .Location = New Point(4, 41), .Size = New Size(56, 28), .TabIndex = 55, .Text = "Holdback Lim 1"}
        Me.HoldBackLbl1 = New Label() With {.Name = "HoldBackLbl1", .Location = New Point(4, 14), .Size = New Size(56, 28), .TabIndex = 56, .Text = "Hold Back 1"}
        Me.HoldBackCmBx1 = New ComboBox() With {.Name = "HoldBackCmBx1", .Location = New Point(60, 17), .Size = New Size(71, 21), .TabIndex = 57}
        Me.HoldBackCmBx1.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(112, 47), .Size = New Size(19, 16), .TabIndex = 58, .Text = ""}
        Me.RampDwellGrpBx = New GroupBox() With {.Name = "RampDwellGrpBx", .Location = New Point(461, 268), .Size = New Size(188, 70), .TabIndex = 59, .Text = "Ramp Dwell"}
        Me.DwellUnitLbl = New Label() With {.Name = "DwellUnitLbl", .Location = New Point(4, 20), .Size = New Size(70, 16), .TabIndex = 60, .Text = "Dwell Unit"}
        Me.DwellUnitCmBx = New ComboBox() With {.Name = "DwellUnitCmBx", .Location = New Point(76, 17), .Size = New Size(80, 21), .TabIndex = 61}
        Me.DwellUnitCmBx.Items.AddRange(New Object() {"HH:MM", "MM:SS"})
        Me.RampUnitLbl = New Label() With {.Name = "RampUnitLbl", .Location = New Point(4, 46), .Size = New Size(70, 16), .TabIndex = 62, .Text = "Ramp Unit"}
        Me.RampUnitCmBx = New ComboBox() With {.Name = "RampUnitCmBx", .Location = New Point(76, 43), .Size = New Size(80, 21), .TabIndex = 63}
        Me.RampUnitCmBx.Items.AddRange(New Object() {"HH:MM", "MM:SS"})
        Me.Label14 = New Label() With {.Name = "Label14", .Location = New Point(160, 20), .Size = New Size(24, 16), .TabIndex = 64, .Text = ""}
        Me.HoldbackGrpBx2 = New GroupBox() With {.Name = "HoldbackGrpBx2", .Location = New Point(554, 114), .Size = New Size(135, 70), .TabIndex = 65, .Text = "Holdback 2"}
        Me.HoldBackLimTxBx2 = New TextBox() With {.Name = "HoldBackLimTxBx2", .Location = New Point(60, 44), .Size = New Size(50, 20), .TabIndex = 66}
        Me.HoldbackLimLbl2 = New Label() With {.Name = "HoldbackLimLbl2", .Location = New Point(4, 41), .Size = New Size(56, 28), .TabIndex = 67, .Text = "Holdback Lim 2"}
        Me.HoldBackLbl2 = New Label() With {.Name = "HoldBackLbl2", .Location = New Point(4, 14), .Size = New Size(56, 28), .TabIndex = 68, .Text = "Hold Back 2"}
        Me.HoldBackCmBx2 = New ComboBox() With {.Name = "HoldBackCmBx2", .Location = New Point(60, 17), .Size = New Size(71, 21), .TabIndex = 69}
        Me.HoldBackCmBx2.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.Label11 = New Label() With {.Name = "Label11", .Location = New Point(112, 47), .Size = New Size(19, 16), .TabIndex = 70, .Text = ""}
        Me.FinalSPGrpBx1 = New GroupBox() With {.Name = "FinalSPGrpBx1", .Location = New Point(357, 38), .Size = New Size(191, 45), .TabIndex = 71, .Text = "Final SP 1"}
        Me.FinalSPTxBx1 = New TextBox() With {.Name = "FinalSPTxBx1", .Location = New Point(76, 17), .Size = New Size(64, 20), .TabIndex = 72}
        Me.FinalSPLbl1 = New Label() With {.Name = "FinalSPLbl1", .Location = New Point(4, 20), .Size = New Size(70, 16), .TabIndex = 73, .Text = "Final SP 1"}
        Me.Label18 = New Label() With {.Name = "Label18", .Location = New Point(144, 20), .Size = New Size(43, 16), .TabIndex = 74, .Text = ""}
        Me.FinalSPGrpBx2 = New GroupBox() With {.Name = "FinalSPGrpBx2", .Location = New Point(357, 114), .Size = New Size(191, 45), .TabIndex = 75, .Text = "Final SP 2"}
        Me.FinalSPTxBx2 = New TextBox() With {.Name = "FinalSPTxBx2", .Location = New Point(76, 17), .Size = New Size(64, 20), .TabIndex = 76}
        Me.FinalSPLbl2 = New Label() With {.Name = "FinalSPLbl2", .Location = New Point(4, 20), .Size = New Size(70, 16), .TabIndex = 77, .Text = "Final SP 2"}
        Me.Label19 = New Label() With {.Name = "Label19", .Location = New Point(144, 20), .Size = New Size(43, 16), .TabIndex = 78, .Text = ""}
        Me.Button1 = New Button() With {.Name = "Button1", .Location = New Point(311, 376), .Size = New Size(110, 28), .TabIndex = 79, .Text = "Download F4 File", .UseVisualStyleBackColor = True}
        Me.EventCmboBx9 = New ComboBox() With {.Name = "EventCmboBx9", .Location = New Point(152, 153), .Size = New Size(138, 21), .TabIndex = 80}
        Me.EventCmboBx9.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl9 = New Label() With {.Name = "EventOutLbl9", .Location = New Point(152, 138), .Size = New Size(138, 14), .TabIndex = 81, .Text = "Event Out 9"}
        Me.EventCmboBx8 = New ComboBox() With {.Name = "EventCmboBx8", .Location = New Point(152, 113), .Size = New Size(138, 21), .TabIndex = 82}
        Me.EventCmboBx8.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl8 = New Label() With {.Name = "EventOutLbl8", .Location = New Point(152, 98), .Size = New Size(138, 14), .TabIndex = 83, .Text = "Event Out 8"}
        Me.EventCmboBx7 = New ComboBox() With {.Name = "EventCmboBx7", .Location = New Point(152, 73), .Size = New Size(138, 21), .TabIndex = 84}
        Me.EventCmboBx7.Items.AddRange(New Object() {"Off", "On"})
        Me.EventOutLbl7 = New Label() With {.Name = "EventOutLbl7", .Location = New Point(152, 58), .Size = New Size(138, 14), .TabIndex = 85, .Text = "Event Out 7"}
        Me.ControlGrpBx3 = New GroupBox() With {.Name = "ControlGrpBx3", .Location = New Point(197, 190), .Size = New Size(154, 58), .TabIndex = 86, .Text = "Control 3"}
        Me.SP3TxBx = New TextBox() With {.Name = "SP3TxBx", .Location = New Point(84, 18), .Size = New Size(64, 20), .TabIndex = 87}
        Me.SP3Lbl = New Label() With {.Name = "SP3Lbl", .Location = New Point(4, 21), .Size = New Size(78, 16), .TabIndex = 88, .Text = "SP3"}
        Me.FinalSPGrpBx3 = New GroupBox() With {.Name = "FinalSPGrpBx3", .Location = New Point(357, 190), .Size = New Size(191, 45), .TabIndex = 89, .Text = "Final SP 3"}
        Me.FinalSPTxBx3 = New TextBox() With {.Name = "FinalSPTxBx3", .Location = New Point(76, 17), .Size = New Size(64, 20), .TabIndex = 90}
        Me.FinalSPLbl3 = New Label() With {.Name = "FinalSPLbl3", .Location = New Point(4, 20), .Size = New Size(70, 16), .TabIndex = 91, .Text = "Final SP 3"}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(144, 20), .Size = New Size(43, 16), .TabIndex = 92, .Text = ""}
        Me.HoldbackGrpBx3 = New GroupBox() With {.Name = "HoldbackGrpBx3", .Location = New Point(554, 190), .Size = New Size(135, 70), .TabIndex = 93, .Text = "Holdback 3"}
        Me.HoldBackLimTxBx3 = New TextBox() With {.Name = "HoldBackLimTxBx3", .Location = New Point(60, 44), .Size = New Size(50, 20), .TabIndex = 94}
        Me.HoldbackLimLbl3 = New Label() With {.Name = "HoldbackLimLbl3", .Location = New Point(4, 41), .Size = New Size(56, 28), .TabIndex = 95, .Text = "Holdback Lim 3"}
        Me.HoldBackLbl3 = New Label() With {.Name = "HoldBackLbl3", .Location = New Point(4, 14), .Size = New Size(56, 28), .TabIndex = 96, .Text = "Hold Back 3"}
        Me.HoldBackCmBx3 = New ComboBox() With {.Name = "HoldBackCmBx3", .Location = New Point(60, 17), .Size = New Size(71, 21), .TabIndex = 97}
        Me.HoldBackCmBx3.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.Label10 = New Label() With {.Name = "Label10", .Location = New Point(112, 47), .Size = New Size(19, 16), .TabIndex = 98, .Text = ""}
        Me.StatusLabel = New Label() With {.Name = "StatusLabel", .Location = New Point(801, 268), .Size = New Size(192, 107), .TabIndex = 99, .Text = "Status"}
        Me.SuspendLayout()
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.UpdateProfileBtn, Me.StepLstBx, Me.Label2, Me.InsertAfterBtn, Me.InsertBeforeBtn, Me.DeleteStepBtn, Me.CurrentStepLbl})
        Me.ControlGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.SP2TxBx, Me.SP2Lbl})
        Me.ControlGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GSoakLbl1, Me.SP1TxBx, Me.SP1Lbl})
        Me.EventOutGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventCmboBx6, Me.EventOutLbl6, Me.EventCmboBx5, Me.EventOutLbl5, Me.EventCmboBx4, Me.EventOutLbl4, Me.EventCmboBx3, Me.EventOutLbl3, Me.EventCmboBx2, Me.EventOutLbl2, Me.EventCmboBx1, Me.EventOutLbl1, Me.EventCmboBx9, Me.EventOutLbl9, Me.EventCmboBx8, Me.EventOutLbl8, Me.EventCmboBx7, Me.EventOutLbl7})
        Me.TimeGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.SecTxBx, Me.SecLbl, Me.MinTxBx, Me.MinLbl, Me.HourTxBx, Me.HrLbl})
        Me.JumpGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.JumpStepTxBx, Me.JumpCntTxBx, Me.JumpCountLbl, Me.JumpStepLbl})
        Me.HoldbackGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.HoldBackLimTxBx1, Me.HoldbackLimLbl1, Me.HoldBackLbl1, Me.HoldBackCmBx1, Me.Label8})
        Me.RampDwellGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.DwellUnitLbl, Me.DwellUnitCmBx, Me.RampUnitLbl, Me.RampUnitCmBx, Me.Label14})
        Me.HoldbackGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.HoldBackLimTxBx2, Me.HoldbackLimLbl2, Me.HoldBackLbl2, Me.HoldBackCmBx2, Me.Label11})
        Me.FinalSPGrpBx1.Controls.AddRange(New System.Windows.Forms.Control() {Me.FinalSPTxBx1, Me.FinalSPLbl1, Me.Label18})
        Me.FinalSPGrpBx2.Controls.AddRange(New System.Windows.Forms.Control() {Me.FinalSPTxBx2, Me.FinalSPLbl2, Me.Label19})
        Me.ControlGrpBx3.Controls.AddRange(New System.Windows.Forms.Control() {Me.SP3TxBx, Me.SP3Lbl})
        Me.FinalSPGrpBx3.Controls.AddRange(New System.Windows.Forms.Control() {Me.FinalSPTxBx3, Me.FinalSPLbl3, Me.Label3})
        Me.HoldbackGrpBx3.Controls.AddRange(New System.Windows.Forms.Control() {Me.HoldBackLimTxBx3, Me.HoldbackLimLbl3, Me.HoldBackLbl3, Me.HoldBackCmBx3, Me.Label10})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ExcelExportBtn, Me.ControlGrpBx2, Me.ControlGrpBx1, Me.ProfileProgressBar1, Me.ProfileNumberLbl, Me.CreateProfileBtn, Me.ViewProfileBtn, Me.ReturnBtn, Me.ProfileNameTxBx, Me.ProfileName, Me.FileLbl, Me.Panel1, Me.ExportBtn, Me.ImportBtn, Me.EventOutGrpBx, Me.TimeGrpBx, Me.JumpGrpBx, Me.StepTypeCmboBx, Me.Label4, Me.HoldbackGrpBx1, Me.RampDwellGrpBx, Me.HoldbackGrpBx2, Me.FinalSPGrpBx1, Me.FinalSPGrpBx2, Me.Button1, Me.ControlGrpBx3, Me.FinalSPGrpBx3, Me.HoldbackGrpBx3, Me.StatusLabel})
        Me.AutoScaleDimensions = New SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = AutoScaleMode.Dpi
        Me.ClientSize = New Size(1001, 465)
        Me.Font = New Font("Segoe UI Variable Display", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MCT4ProfileEditor"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "MCT4 Profile Editor"
        Me.ResumeLayout(False)
    End Sub
End Class
