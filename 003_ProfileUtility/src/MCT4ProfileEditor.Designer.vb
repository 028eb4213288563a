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
        Me.ExcelExportBtn = New System.Windows.Forms.Button()
        Me.ControlGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.SP2TxBx = New System.Windows.Forms.TextBox()
        Me.SP2Lbl = New System.Windows.Forms.Label()
        Me.ControlGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.GSoakLbl1 = New System.Windows.Forms.Label()
        Me.SP1TxBx = New System.Windows.Forms.TextBox()
        Me.SP1Lbl = New System.Windows.Forms.Label()
        Me.ProfileProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProfileNumberLbl = New System.Windows.Forms.Label()
        Me.CreateProfileBtn = New System.Windows.Forms.Button()
        Me.ViewProfileBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ProfileNameTxBx = New System.Windows.Forms.TextBox()
        Me.ProfileName = New System.Windows.Forms.Label()
        Me.FileLbl = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UpdateProfileBtn = New System.Windows.Forms.Button()
        Me.StepLstBx = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InsertAfterBtn = New System.Windows.Forms.Button()
        Me.InsertBeforeBtn = New System.Windows.Forms.Button()
        Me.DeleteStepBtn = New System.Windows.Forms.Button()
        Me.ExportBtn = New System.Windows.Forms.Button()
        Me.ImportBtn = New System.Windows.Forms.Button()
        Me.EventOutGrpBx = New System.Windows.Forms.GroupBox()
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
        Me.EventOutLbl1 = New System.Windows.Forms.Label()
        Me.TimeGrpBx = New System.Windows.Forms.GroupBox()
        Me.SecTxBx = New System.Windows.Forms.TextBox()
        Me.SecLbl = New System.Windows.Forms.Label()
        Me.MinTxBx = New System.Windows.Forms.TextBox()
        Me.MinLbl = New System.Windows.Forms.Label()
        Me.HourTxBx = New System.Windows.Forms.TextBox()
        Me.JumpGrpBx = New System.Windows.Forms.GroupBox()
        Me.JumpStepTxBx = New System.Windows.Forms.TextBox()
        Me.JumpCntTxBx = New System.Windows.Forms.TextBox()
        Me.JumpCountLbl = New System.Windows.Forms.Label()
        Me.JumpStepLbl = New System.Windows.Forms.Label()
        Me.HrLbl = New System.Windows.Forms.Label()
        Me.StepTypeCmboBx = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CurrentStepLbl = New System.Windows.Forms.Label()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.HoldbackGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.HoldBackLimTxBx1 = New System.Windows.Forms.TextBox()
        Me.HoldbackLimLbl1 = New System.Windows.Forms.Label()
        Me.HoldBackLbl1 = New System.Windows.Forms.Label()
        Me.HoldBackCmBx1 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RampDwellGrpBx = New System.Windows.Forms.GroupBox()
        Me.DwellUnitLbl = New System.Windows.Forms.Label()
        Me.DwellUnitCmBx = New System.Windows.Forms.ComboBox()
        Me.RampUnitLbl = New System.Windows.Forms.Label()
        Me.RampUnitCmBx = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.HoldbackGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.HoldBackLimTxBx2 = New System.Windows.Forms.TextBox()
        Me.HoldbackLimLbl2 = New System.Windows.Forms.Label()
        Me.HoldBackLbl2 = New System.Windows.Forms.Label()
        Me.HoldBackCmBx2 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FinalSPGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.FinalSPTxBx1 = New System.Windows.Forms.TextBox()
        Me.FinalSPLbl1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.FinalSPGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.FinalSPTxBx2 = New System.Windows.Forms.TextBox()
        Me.FinalSPLbl2 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.EventCmboBx9 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl9 = New System.Windows.Forms.Label()
        Me.EventCmboBx8 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl8 = New System.Windows.Forms.Label()
        Me.EventCmboBx7 = New System.Windows.Forms.ComboBox()
        Me.EventOutLbl7 = New System.Windows.Forms.Label()
        Me.ControlGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.SP3TxBx = New System.Windows.Forms.TextBox()
        Me.SP3Lbl = New System.Windows.Forms.Label()
        Me.FinalSPGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.FinalSPTxBx3 = New System.Windows.Forms.TextBox()
        Me.FinalSPLbl3 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.HoldbackGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.HoldBackLimTxBx3 = New System.Windows.Forms.TextBox()
        Me.HoldbackLimLbl3 = New System.Windows.Forms.Label()
        Me.HoldBackLbl3 = New System.Windows.Forms.Label()
        Me.HoldBackCmBx3 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ControlGrpBx2.SuspendLayout()
        Me.ControlGrpBx1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.EventOutGrpBx.SuspendLayout()
        Me.TimeGrpBx.SuspendLayout()
        Me.JumpGrpBx.SuspendLayout()
        Me.HoldbackGrpBx1.SuspendLayout()
        Me.RampDwellGrpBx.SuspendLayout()
        Me.HoldbackGrpBx2.SuspendLayout()
        Me.FinalSPGrpBx1.SuspendLayout()
        Me.FinalSPGrpBx2.SuspendLayout()
        Me.ControlGrpBx3.SuspendLayout()
        Me.FinalSPGrpBx3.SuspendLayout()
        Me.HoldbackGrpBx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExcelExportBtn
        '
        Me.ExcelExportBtn.Location = New System.Drawing.Point(197, 376)
        Me.ExcelExportBtn.Name = "ExcelExportBtn"
        Me.ExcelExportBtn.Size = New System.Drawing.Size(110, 28)
        Me.ExcelExportBtn.TabIndex = 0
        Me.ExcelExportBtn.Text = "Excel Export"
        Me.ExcelExportBtn.UseVisualStyleBackColor = True
        '
        'ControlGrpBx2
        '
        Me.ControlGrpBx2.Controls.Add(Me.SP2TxBx)
        Me.ControlGrpBx2.Controls.Add(Me.SP2Lbl)
        Me.ControlGrpBx2.Location = New System.Drawing.Point(197, 114)
        Me.ControlGrpBx2.Name = "ControlGrpBx2"
        Me.ControlGrpBx2.Size = New System.Drawing.Size(154, 58)
        Me.ControlGrpBx2.TabIndex = 1
        Me.ControlGrpBx2.Text = "Control 2"
        '
        'SP2TxBx
        '
        Me.SP2TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP2TxBx.Name = "SP2TxBx"
        Me.SP2TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP2TxBx.TabIndex = 2
        '
        'SP2Lbl
        '
        Me.SP2Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP2Lbl.Name = "SP2Lbl"
        Me.SP2Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP2Lbl.TabIndex = 3
        Me.SP2Lbl.Text = "SP2"
        '
        'ControlGrpBx1
        '
        Me.ControlGrpBx1.Controls.Add(Me.GSoakLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.SP1TxBx)
        Me.ControlGrpBx1.Controls.Add(Me.SP1Lbl)
        Me.ControlGrpBx1.Location = New System.Drawing.Point(197, 38)
        Me.ControlGrpBx1.Name = "ControlGrpBx1"
        Me.ControlGrpBx1.Size = New System.Drawing.Size(154, 58)
        Me.ControlGrpBx1.TabIndex = 4
        Me.ControlGrpBx1.Text = "Control 1"
        '
        'GSoakLbl1
        '
        Me.GSoakLbl1.Location = New System.Drawing.Point(4, 40)
        Me.GSoakLbl1.Name = "GSoakLbl1"
        Me.GSoakLbl1.Size = New System.Drawing.Size(144, 14)
        Me.GSoakLbl1.TabIndex = 5
        Me.GSoakLbl1.Text = "GSoak 1"
        '
        'SP1TxBx
        '
        Me.SP1TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP1TxBx.Name = "SP1TxBx"
        Me.SP1TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP1TxBx.TabIndex = 6
        '
        'SP1Lbl
        '
        Me.SP1Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP1Lbl.Name = "SP1Lbl"
        Me.SP1Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP1Lbl.TabIndex = 7
        Me.SP1Lbl.Text = "SP1"
        '
        'ProfileProgressBar1
        '
        Me.ProfileProgressBar1.Location = New System.Drawing.Point(403, 410)
        Me.ProfileProgressBar1.Name = "ProfileProgressBar1"
        Me.ProfileProgressBar1.Size = New System.Drawing.Size(246, 18)
        Me.ProfileProgressBar1.TabIndex = 8
        '
        'ProfileNumberLbl
        '
        Me.ProfileNumberLbl.Location = New System.Drawing.Point(197, 413)
        Me.ProfileNumberLbl.Name = "ProfileNumberLbl"
        Me.ProfileNumberLbl.Size = New System.Drawing.Size(200, 16)
        Me.ProfileNumberLbl.TabIndex = 9
        Me.ProfileNumberLbl.Text = "Profile Number"
        '
        'CreateProfileBtn
        '
        Me.CreateProfileBtn.Location = New System.Drawing.Point(197, 344)
        Me.CreateProfileBtn.Name = "CreateProfileBtn"
        Me.CreateProfileBtn.Size = New System.Drawing.Size(110, 28)
        Me.CreateProfileBtn.TabIndex = 10
        Me.CreateProfileBtn.Text = "Create Profile"
        Me.CreateProfileBtn.UseVisualStyleBackColor = True
        '
        'ViewProfileBtn
        '
        Me.ViewProfileBtn.Location = New System.Drawing.Point(311, 344)
        Me.ViewProfileBtn.Name = "ViewProfileBtn"
        Me.ViewProfileBtn.Size = New System.Drawing.Size(110, 28)
        Me.ViewProfileBtn.TabIndex = 11
        Me.ViewProfileBtn.Text = "View Profile"
        Me.ViewProfileBtn.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(425, 376)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(110, 28)
        Me.ReturnBtn.TabIndex = 12
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'ProfileNameTxBx
        '
        Me.ProfileNameTxBx.Location = New System.Drawing.Point(465, 8)
        Me.ProfileNameTxBx.Name = "ProfileNameTxBx"
        Me.ProfileNameTxBx.Size = New System.Drawing.Size(130, 20)
        Me.ProfileNameTxBx.TabIndex = 13
        '
        'ProfileName
        '
        Me.ProfileName.Location = New System.Drawing.Point(387, 11)
        Me.ProfileName.Name = "ProfileName"
        Me.ProfileName.Size = New System.Drawing.Size(76, 16)
        Me.ProfileName.TabIndex = 14
        Me.ProfileName.Text = "Profile Name"
        '
        'FileLbl
        '
        Me.FileLbl.Location = New System.Drawing.Point(605, 11)
        Me.FileLbl.Name = "FileLbl"
        Me.FileLbl.Size = New System.Drawing.Size(388, 16)
        Me.FileLbl.TabIndex = 15
        Me.FileLbl.Text = "File"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UpdateProfileBtn)
        Me.Panel1.Controls.Add(Me.StepLstBx)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.InsertAfterBtn)
        Me.Panel1.Controls.Add(Me.InsertBeforeBtn)
        Me.Panel1.Controls.Add(Me.DeleteStepBtn)
        Me.Panel1.Controls.Add(Me.CurrentStepLbl)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(181, 449)
        Me.Panel1.TabIndex = 16
        Me.Panel1.Text = "Panel1"
        '
        'UpdateProfileBtn
        '
        Me.UpdateProfileBtn.Location = New System.Drawing.Point(6, 392)
        Me.UpdateProfileBtn.Name = "UpdateProfileBtn"
        Me.UpdateProfileBtn.Size = New System.Drawing.Size(168, 38)
        Me.UpdateProfileBtn.TabIndex = 17
        Me.UpdateProfileBtn.Text = "Update Profile"
        Me.UpdateProfileBtn.UseVisualStyleBackColor = True
        '
        'StepLstBx
        '
        Me.StepLstBx.Location = New System.Drawing.Point(6, 22)
        Me.StepLstBx.Name = "StepLstBx"
        Me.StepLstBx.Size = New System.Drawing.Size(168, 250)
        Me.StepLstBx.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Steps"
        '
        'InsertAfterBtn
        '
        Me.InsertAfterBtn.Location = New System.Drawing.Point(6, 278)
        Me.InsertAfterBtn.Name = "InsertAfterBtn"
        Me.InsertAfterBtn.Size = New System.Drawing.Size(168, 26)
        Me.InsertAfterBtn.TabIndex = 20
        Me.InsertAfterBtn.Text = "Insert After"
        Me.InsertAfterBtn.UseVisualStyleBackColor = True
        '
        'InsertBeforeBtn
        '
        Me.InsertBeforeBtn.Location = New System.Drawing.Point(6, 308)
        Me.InsertBeforeBtn.Name = "InsertBeforeBtn"
        Me.InsertBeforeBtn.Size = New System.Drawing.Size(168, 26)
        Me.InsertBeforeBtn.TabIndex = 21
        Me.InsertBeforeBtn.Text = "Insert Before"
        Me.InsertBeforeBtn.UseVisualStyleBackColor = True
        '
        'DeleteStepBtn
        '
        Me.DeleteStepBtn.Location = New System.Drawing.Point(6, 338)
        Me.DeleteStepBtn.Name = "DeleteStepBtn"
        Me.DeleteStepBtn.Size = New System.Drawing.Size(168, 26)
        Me.DeleteStepBtn.TabIndex = 22
        Me.DeleteStepBtn.Text = "Delete Step"
        Me.DeleteStepBtn.UseVisualStyleBackColor = True
        '
        'ExportBtn
        '
        Me.ExportBtn.Location = New System.Drawing.Point(425, 344)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(110, 28)
        Me.ExportBtn.TabIndex = 23
        Me.ExportBtn.Text = "Export"
        Me.ExportBtn.UseVisualStyleBackColor = True
        '
        'ImportBtn
        '
        Me.ImportBtn.Location = New System.Drawing.Point(539, 344)
        Me.ImportBtn.Name = "ImportBtn"
        Me.ImportBtn.Size = New System.Drawing.Size(110, 28)
        Me.ImportBtn.TabIndex = 24
        Me.ImportBtn.Text = "Import"
        Me.ImportBtn.UseVisualStyleBackColor = True
        '
        'EventOutGrpBx
        '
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
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl1)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx9)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl9)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx8)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl8)
        Me.EventOutGrpBx.Controls.Add(Me.EventCmboBx7)
        Me.EventOutGrpBx.Controls.Add(Me.EventOutLbl7)
        Me.EventOutGrpBx.Location = New System.Drawing.Point(697, 38)
        Me.EventOutGrpBx.Name = "EventOutGrpBx"
        Me.EventOutGrpBx.Size = New System.Drawing.Size(296, 224)
        Me.EventOutGrpBx.TabIndex = 25
        Me.EventOutGrpBx.Text = "Event Out"
        '
        'EventCmboBx6
        '
        Me.EventCmboBx6.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx6.Location = New System.Drawing.Point(152, 33)
        Me.EventCmboBx6.Name = "EventCmboBx6"
        Me.EventCmboBx6.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx6.TabIndex = 26
        '
        'EventOutLbl6
        '
        Me.EventOutLbl6.Location = New System.Drawing.Point(152, 18)
        Me.EventOutLbl6.Name = "EventOutLbl6"
        Me.EventOutLbl6.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl6.TabIndex = 27
        Me.EventOutLbl6.Text = "Event Out 6"
        '
        'EventCmboBx5
        '
        Me.EventCmboBx5.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx5.Location = New System.Drawing.Point(6, 193)
        Me.EventCmboBx5.Name = "EventCmboBx5"
        Me.EventCmboBx5.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx5.TabIndex = 28
        '
        'EventOutLbl5
        '
        Me.EventOutLbl5.Location = New System.Drawing.Point(6, 178)
        Me.EventOutLbl5.Name = "EventOutLbl5"
        Me.EventOutLbl5.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl5.TabIndex = 29
        Me.EventOutLbl5.Text = "Event Out 5"
        '
        'EventCmboBx4
        '
        Me.EventCmboBx4.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx4.Location = New System.Drawing.Point(6, 153)
        Me.EventCmboBx4.Name = "EventCmboBx4"
        Me.EventCmboBx4.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx4.TabIndex = 30
        '
        'EventOutLbl4
        '
        Me.EventOutLbl4.Location = New System.Drawing.Point(6, 138)
        Me.EventOutLbl4.Name = "EventOutLbl4"
        Me.EventOutLbl4.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl4.TabIndex = 31
        Me.EventOutLbl4.Text = "Event Out 4"
        '
        'EventCmboBx3
        '
        Me.EventCmboBx3.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx3.Location = New System.Drawing.Point(6, 113)
        Me.EventCmboBx3.Name = "EventCmboBx3"
        Me.EventCmboBx3.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx3.TabIndex = 32
        '
        'EventOutLbl3
        '
        Me.EventOutLbl3.Location = New System.Drawing.Point(6, 98)
        Me.EventOutLbl3.Name = "EventOutLbl3"
        Me.EventOutLbl3.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl3.TabIndex = 33
        Me.EventOutLbl3.Text = "Event Out 3"
        '
        'EventCmboBx2
        '
        Me.EventCmboBx2.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx2.Location = New System.Drawing.Point(6, 73)
        Me.EventCmboBx2.Name = "EventCmboBx2"
        Me.EventCmboBx2.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx2.TabIndex = 34
        '
        'EventOutLbl2
        '
        Me.EventOutLbl2.Location = New System.Drawing.Point(6, 58)
        Me.EventOutLbl2.Name = "EventOutLbl2"
        Me.EventOutLbl2.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl2.TabIndex = 35
        Me.EventOutLbl2.Text = "Event Out 2"
        '
        'EventCmboBx1
        '
        Me.EventCmboBx1.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx1.Location = New System.Drawing.Point(6, 33)
        Me.EventCmboBx1.Name = "EventCmboBx1"
        Me.EventCmboBx1.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx1.TabIndex = 36
        '
        'EventOutLbl1
        '
        Me.EventOutLbl1.Location = New System.Drawing.Point(6, 18)
        Me.EventOutLbl1.Name = "EventOutLbl1"
        Me.EventOutLbl1.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl1.TabIndex = 37
        Me.EventOutLbl1.Text = "Event Out 1"
        '
        'TimeGrpBx
        '
        Me.TimeGrpBx.Controls.Add(Me.SecTxBx)
        Me.TimeGrpBx.Controls.Add(Me.SecLbl)
        Me.TimeGrpBx.Controls.Add(Me.MinTxBx)
        Me.TimeGrpBx.Controls.Add(Me.MinLbl)
        Me.TimeGrpBx.Controls.Add(Me.HourTxBx)
        Me.TimeGrpBx.Controls.Add(Me.HrLbl)
        Me.TimeGrpBx.Location = New System.Drawing.Point(197, 268)
        Me.TimeGrpBx.Name = "TimeGrpBx"
        Me.TimeGrpBx.Size = New System.Drawing.Size(258, 62)
        Me.TimeGrpBx.TabIndex = 38
        Me.TimeGrpBx.Text = "Time"
        '
        'SecTxBx
        '
        Me.SecTxBx.Location = New System.Drawing.Point(176, 32)
        Me.SecTxBx.Name = "SecTxBx"
        Me.SecTxBx.Size = New System.Drawing.Size(74, 20)
        Me.SecTxBx.TabIndex = 39
        '
        'SecLbl
        '
        Me.SecLbl.Location = New System.Drawing.Point(176, 16)
        Me.SecLbl.Name = "SecLbl"
        Me.SecLbl.Size = New System.Drawing.Size(74, 14)
        Me.SecLbl.TabIndex = 40
        Me.SecLbl.Text = "Sec"
        '
        'MinTxBx
        '
        Me.MinTxBx.Location = New System.Drawing.Point(92, 32)
        Me.MinTxBx.Name = "MinTxBx"
        Me.MinTxBx.Size = New System.Drawing.Size(74, 20)
        Me.MinTxBx.TabIndex = 41
        '
        'MinLbl
        '
        Me.MinLbl.Location = New System.Drawing.Point(92, 16)
        Me.MinLbl.Name = "MinLbl"
        Me.MinLbl.Size = New System.Drawing.Size(74, 14)
        Me.MinLbl.TabIndex = 42
        Me.MinLbl.Text = "Min"
        '
        'HourTxBx
        '
        Me.HourTxBx.Location = New System.Drawing.Point(8, 32)
        Me.HourTxBx.Name = "HourTxBx"
        Me.HourTxBx.Size = New System.Drawing.Size(74, 20)
        Me.HourTxBx.TabIndex = 43
        '
        'JumpGrpBx
        '
        Me.JumpGrpBx.Controls.Add(Me.JumpStepTxBx)
        Me.JumpGrpBx.Controls.Add(Me.JumpCntTxBx)
        Me.JumpGrpBx.Controls.Add(Me.JumpCountLbl)
        Me.JumpGrpBx.Controls.Add(Me.JumpStepLbl)
        Me.JumpGrpBx.Location = New System.Drawing.Point(655, 268)
        Me.JumpGrpBx.Name = "JumpGrpBx"
        Me.JumpGrpBx.Size = New System.Drawing.Size(140, 107)
        Me.JumpGrpBx.TabIndex = 44
        Me.JumpGrpBx.Text = "Jump"
        '
        'JumpStepTxBx
        '
        Me.JumpStepTxBx.Location = New System.Drawing.Point(6, 36)
        Me.JumpStepTxBx.Name = "JumpStepTxBx"
        Me.JumpStepTxBx.Size = New System.Drawing.Size(128, 20)
        Me.JumpStepTxBx.TabIndex = 45
        '
        'JumpCntTxBx
        '
        Me.JumpCntTxBx.Location = New System.Drawing.Point(6, 76)
        Me.JumpCntTxBx.Name = "JumpCntTxBx"
        Me.JumpCntTxBx.Size = New System.Drawing.Size(128, 20)
        Me.JumpCntTxBx.TabIndex = 46
        '
        'JumpCountLbl
        '
        Me.JumpCountLbl.Location = New System.Drawing.Point(6, 60)
        Me.JumpCountLbl.Name = "JumpCountLbl"
        Me.JumpCountLbl.Size = New System.Drawing.Size(128, 14)
        Me.JumpCountLbl.TabIndex = 47
        Me.JumpCountLbl.Text = "Jump Count"
        '
        'JumpStepLbl
        '
        Me.JumpStepLbl.Location = New System.Drawing.Point(6, 20)
        Me.JumpStepLbl.Name = "JumpStepLbl"
        Me.JumpStepLbl.Size = New System.Drawing.Size(128, 14)
        Me.JumpStepLbl.TabIndex = 48
        Me.JumpStepLbl.Text = "Jump Step"
        '
        'HrLbl
        '
        Me.HrLbl.Location = New System.Drawing.Point(8, 16)
        Me.HrLbl.Name = "HrLbl"
        Me.HrLbl.Size = New System.Drawing.Size(74, 14)
        Me.HrLbl.TabIndex = 49
        Me.HrLbl.Text = "Hr"
        '
        'StepTypeCmboBx
        '
        Me.StepTypeCmboBx.Items.AddRange(New Object() {"Ramp", "Soak", "Jump", "End"})
        Me.StepTypeCmboBx.Location = New System.Drawing.Point(265, 8)
        Me.StepTypeCmboBx.Name = "StepTypeCmboBx"
        Me.StepTypeCmboBx.Size = New System.Drawing.Size(110, 21)
        Me.StepTypeCmboBx.TabIndex = 50
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(197, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Step Type"
        '
        'CurrentStepLbl
        '
        Me.CurrentStepLbl.Location = New System.Drawing.Point(6, 370)
        Me.CurrentStepLbl.Name = "CurrentStepLbl"
        Me.CurrentStepLbl.Size = New System.Drawing.Size(168, 16)
        Me.CurrentStepLbl.TabIndex = 52
        Me.CurrentStepLbl.Text = "Current Step"
        '
        'HoldbackGrpBx1
        '
        Me.HoldbackGrpBx1.Controls.Add(Me.HoldBackLimTxBx1)
        Me.HoldbackGrpBx1.Controls.Add(Me.HoldbackLimLbl1)
        Me.HoldbackGrpBx1.Controls.Add(Me.HoldBackLbl1)
        Me.HoldbackGrpBx1.Controls.Add(Me.HoldBackCmBx1)
        Me.HoldbackGrpBx1.Controls.Add(Me.Label8)
        Me.HoldbackGrpBx1.Location = New System.Drawing.Point(554, 38)
        Me.HoldbackGrpBx1.Name = "HoldbackGrpBx1"
        Me.HoldbackGrpBx1.Size = New System.Drawing.Size(135, 70)
        Me.HoldbackGrpBx1.TabIndex = 53
        Me.HoldbackGrpBx1.Text = "Holdback 1"
        '
        'HoldBackLimTxBx1
        '
        Me.HoldBackLimTxBx1.Location = New System.Drawing.Point(60, 44)
        Me.HoldBackLimTxBx1.Name = "HoldBackLimTxBx1"
        Me.HoldBackLimTxBx1.Size = New System.Drawing.Size(50, 20)
        Me.HoldBackLimTxBx1.TabIndex = 54
        '
        'HoldbackLimLbl1
        '
        Me.HoldbackLimLbl1.Location = New System.Drawing.Point(4, 41)
        Me.HoldbackLimLbl1.Name = "HoldbackLimLbl1"
        Me.HoldbackLimLbl1.Size = New System.Drawing.Size(56, 28)
        Me.HoldbackLimLbl1.TabIndex = 55
        Me.HoldbackLimLbl1.Text = "Holdback Lim 1"
        '
        'HoldBackLbl1
        '
        Me.HoldBackLbl1.Location = New System.Drawing.Point(4, 14)
        Me.HoldBackLbl1.Name = "HoldBackLbl1"
        Me.HoldBackLbl1.Size = New System.Drawing.Size(56, 28)
        Me.HoldBackLbl1.TabIndex = 56
        Me.HoldBackLbl1.Text = "Hold Back 1"
        '
        'HoldBackCmBx1
        '
        Me.HoldBackCmBx1.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.HoldBackCmBx1.Location = New System.Drawing.Point(60, 17)
        Me.HoldBackCmBx1.Name = "HoldBackCmBx1"
        Me.HoldBackCmBx1.Size = New System.Drawing.Size(71, 21)
        Me.HoldBackCmBx1.TabIndex = 57
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(112, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 16)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = ""
        '
        'RampDwellGrpBx
        '
        Me.RampDwellGrpBx.Controls.Add(Me.DwellUnitLbl)
        Me.RampDwellGrpBx.Controls.Add(Me.DwellUnitCmBx)
        Me.RampDwellGrpBx.Controls.Add(Me.RampUnitLbl)
        Me.RampDwellGrpBx.Controls.Add(Me.RampUnitCmBx)
        Me.RampDwellGrpBx.Controls.Add(Me.Label14)
        Me.RampDwellGrpBx.Location = New System.Drawing.Point(461, 268)
        Me.RampDwellGrpBx.Name = "RampDwellGrpBx"
        Me.RampDwellGrpBx.Size = New System.Drawing.Size(188, 70)
        Me.RampDwellGrpBx.TabIndex = 59
        Me.RampDwellGrpBx.Text = "Ramp Dwell"
        '
        'DwellUnitLbl
        '
        Me.DwellUnitLbl.Location = New System.Drawing.Point(4, 20)
        Me.DwellUnitLbl.Name = "DwellUnitLbl"
        Me.DwellUnitLbl.Size = New System.Drawing.Size(70, 16)
        Me.DwellUnitLbl.TabIndex = 60
        Me.DwellUnitLbl.Text = "Dwell Unit"
        '
        'DwellUnitCmBx
        '
        Me.DwellUnitCmBx.Items.AddRange(New Object() {"HH:MM", "MM:SS"})
        Me.DwellUnitCmBx.Location = New System.Drawing.Point(76, 17)
        Me.DwellUnitCmBx.Name = "DwellUnitCmBx"
        Me.DwellUnitCmBx.Size = New System.Drawing.Size(80, 21)
        Me.DwellUnitCmBx.TabIndex = 61
        '
        'RampUnitLbl
        '
        Me.RampUnitLbl.Location = New System.Drawing.Point(4, 46)
        Me.RampUnitLbl.Name = "RampUnitLbl"
        Me.RampUnitLbl.Size = New System.Drawing.Size(70, 16)
        Me.RampUnitLbl.TabIndex = 62
        Me.RampUnitLbl.Text = "Ramp Unit"
        '
        'RampUnitCmBx
        '
        Me.RampUnitCmBx.Items.AddRange(New Object() {"HH:MM", "MM:SS"})
        Me.RampUnitCmBx.Location = New System.Drawing.Point(76, 43)
        Me.RampUnitCmBx.Name = "RampUnitCmBx"
        Me.RampUnitCmBx.Size = New System.Drawing.Size(80, 21)
        Me.RampUnitCmBx.TabIndex = 63
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(160, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 16)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = ""
        '
        'HoldbackGrpBx2
        '
        Me.HoldbackGrpBx2.Controls.Add(Me.HoldBackLimTxBx2)
        Me.HoldbackGrpBx2.Controls.Add(Me.HoldbackLimLbl2)
        Me.HoldbackGrpBx2.Controls.Add(Me.HoldBackLbl2)
        Me.HoldbackGrpBx2.Controls.Add(Me.HoldBackCmBx2)
        Me.HoldbackGrpBx2.Controls.Add(Me.Label11)
        Me.HoldbackGrpBx2.Location = New System.Drawing.Point(554, 114)
        Me.HoldbackGrpBx2.Name = "HoldbackGrpBx2"
        Me.HoldbackGrpBx2.Size = New System.Drawing.Size(135, 70)
        Me.HoldbackGrpBx2.TabIndex = 65
        Me.HoldbackGrpBx2.Text = "Holdback 2"
        '
        'HoldBackLimTxBx2
        '
        Me.HoldBackLimTxBx2.Location = New System.Drawing.Point(60, 44)
        Me.HoldBackLimTxBx2.Name = "HoldBackLimTxBx2"
        Me.HoldBackLimTxBx2.Size = New System.Drawing.Size(50, 20)
        Me.HoldBackLimTxBx2.TabIndex = 66
        '
        'HoldbackLimLbl2
        '
        Me.HoldbackLimLbl2.Location = New System.Drawing.Point(4, 41)
        Me.HoldbackLimLbl2.Name = "HoldbackLimLbl2"
        Me.HoldbackLimLbl2.Size = New System.Drawing.Size(56, 28)
        Me.HoldbackLimLbl2.TabIndex = 67
        Me.HoldbackLimLbl2.Text = "Holdback Lim 2"
        '
        'HoldBackLbl2
        '
        Me.HoldBackLbl2.Location = New System.Drawing.Point(4, 14)
        Me.HoldBackLbl2.Name = "HoldBackLbl2"
        Me.HoldBackLbl2.Size = New System.Drawing.Size(56, 28)
        Me.HoldBackLbl2.TabIndex = 68
        Me.HoldBackLbl2.Text = "Hold Back 2"
        '
        'HoldBackCmBx2
        '
        Me.HoldBackCmBx2.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.HoldBackCmBx2.Location = New System.Drawing.Point(60, 17)
        Me.HoldBackCmBx2.Name = "HoldBackCmBx2"
        Me.HoldBackCmBx2.Size = New System.Drawing.Size(71, 21)
        Me.HoldBackCmBx2.TabIndex = 69
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(112, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 16)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = ""
        '
        'FinalSPGrpBx1
        '
        Me.FinalSPGrpBx1.Controls.Add(Me.FinalSPTxBx1)
        Me.FinalSPGrpBx1.Controls.Add(Me.FinalSPLbl1)
        Me.FinalSPGrpBx1.Controls.Add(Me.Label18)
        Me.FinalSPGrpBx1.Location = New System.Drawing.Point(357, 38)
        Me.FinalSPGrpBx1.Name = "FinalSPGrpBx1"
        Me.FinalSPGrpBx1.Size = New System.Drawing.Size(191, 45)
        Me.FinalSPGrpBx1.TabIndex = 71
        Me.FinalSPGrpBx1.Text = "Final SP 1"
        '
        'FinalSPTxBx1
        '
        Me.FinalSPTxBx1.Location = New System.Drawing.Point(76, 17)
        Me.FinalSPTxBx1.Name = "FinalSPTxBx1"
        Me.FinalSPTxBx1.Size = New System.Drawing.Size(64, 20)
        Me.FinalSPTxBx1.TabIndex = 72
        '
        'FinalSPLbl1
        '
        Me.FinalSPLbl1.Location = New System.Drawing.Point(4, 20)
        Me.FinalSPLbl1.Name = "FinalSPLbl1"
        Me.FinalSPLbl1.Size = New System.Drawing.Size(70, 16)
        Me.FinalSPLbl1.TabIndex = 73
        Me.FinalSPLbl1.Text = "Final SP 1"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(144, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 16)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = ""
        '
        'FinalSPGrpBx2
        '
        Me.FinalSPGrpBx2.Controls.Add(Me.FinalSPTxBx2)
        Me.FinalSPGrpBx2.Controls.Add(Me.FinalSPLbl2)
        Me.FinalSPGrpBx2.Controls.Add(Me.Label19)
        Me.FinalSPGrpBx2.Location = New System.Drawing.Point(357, 114)
        Me.FinalSPGrpBx2.Name = "FinalSPGrpBx2"
        Me.FinalSPGrpBx2.Size = New System.Drawing.Size(191, 45)
        Me.FinalSPGrpBx2.TabIndex = 75
        Me.FinalSPGrpBx2.Text = "Final SP 2"
        '
        'FinalSPTxBx2
        '
        Me.FinalSPTxBx2.Location = New System.Drawing.Point(76, 17)
        Me.FinalSPTxBx2.Name = "FinalSPTxBx2"
        Me.FinalSPTxBx2.Size = New System.Drawing.Size(64, 20)
        Me.FinalSPTxBx2.TabIndex = 76
        '
        'FinalSPLbl2
        '
        Me.FinalSPLbl2.Location = New System.Drawing.Point(4, 20)
        Me.FinalSPLbl2.Name = "FinalSPLbl2"
        Me.FinalSPLbl2.Size = New System.Drawing.Size(70, 16)
        Me.FinalSPLbl2.TabIndex = 77
        Me.FinalSPLbl2.Text = "Final SP 2"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(144, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 16)
        Me.Label19.TabIndex = 78
        Me.Label19.Text = ""
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(311, 376)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 28)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "Download F4 File"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'EventCmboBx9
        '
        Me.EventCmboBx9.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx9.Location = New System.Drawing.Point(152, 153)
        Me.EventCmboBx9.Name = "EventCmboBx9"
        Me.EventCmboBx9.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx9.TabIndex = 80
        '
        'EventOutLbl9
        '
        Me.EventOutLbl9.Location = New System.Drawing.Point(152, 138)
        Me.EventOutLbl9.Name = "EventOutLbl9"
        Me.EventOutLbl9.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl9.TabIndex = 81
        Me.EventOutLbl9.Text = "Event Out 9"
        '
        'EventCmboBx8
        '
        Me.EventCmboBx8.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx8.Location = New System.Drawing.Point(152, 113)
        Me.EventCmboBx8.Name = "EventCmboBx8"
        Me.EventCmboBx8.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx8.TabIndex = 82
        '
        'EventOutLbl8
        '
        Me.EventOutLbl8.Location = New System.Drawing.Point(152, 98)
        Me.EventOutLbl8.Name = "EventOutLbl8"
        Me.EventOutLbl8.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl8.TabIndex = 83
        Me.EventOutLbl8.Text = "Event Out 8"
        '
        'EventCmboBx7
        '
        Me.EventCmboBx7.Items.AddRange(New Object() {"Off", "On"})
        Me.EventCmboBx7.Location = New System.Drawing.Point(152, 73)
        Me.EventCmboBx7.Name = "EventCmboBx7"
        Me.EventCmboBx7.Size = New System.Drawing.Size(138, 21)
        Me.EventCmboBx7.TabIndex = 84
        '
        'EventOutLbl7
        '
        Me.EventOutLbl7.Location = New System.Drawing.Point(152, 58)
        Me.EventOutLbl7.Name = "EventOutLbl7"
        Me.EventOutLbl7.Size = New System.Drawing.Size(138, 14)
        Me.EventOutLbl7.TabIndex = 85
        Me.EventOutLbl7.Text = "Event Out 7"
        '
        'ControlGrpBx3
        '
        Me.ControlGrpBx3.Controls.Add(Me.SP3TxBx)
        Me.ControlGrpBx3.Controls.Add(Me.SP3Lbl)
        Me.ControlGrpBx3.Location = New System.Drawing.Point(197, 190)
        Me.ControlGrpBx3.Name = "ControlGrpBx3"
        Me.ControlGrpBx3.Size = New System.Drawing.Size(154, 58)
        Me.ControlGrpBx3.TabIndex = 86
        Me.ControlGrpBx3.Text = "Control 3"
        '
        'SP3TxBx
        '
        Me.SP3TxBx.Location = New System.Drawing.Point(84, 18)
        Me.SP3TxBx.Name = "SP3TxBx"
        Me.SP3TxBx.Size = New System.Drawing.Size(64, 20)
        Me.SP3TxBx.TabIndex = 87
        '
        'SP3Lbl
        '
        Me.SP3Lbl.Location = New System.Drawing.Point(4, 21)
        Me.SP3Lbl.Name = "SP3Lbl"
        Me.SP3Lbl.Size = New System.Drawing.Size(78, 16)
        Me.SP3Lbl.TabIndex = 88
        Me.SP3Lbl.Text = "SP3"
        '
        'FinalSPGrpBx3
        '
        Me.FinalSPGrpBx3.Controls.Add(Me.FinalSPTxBx3)
        Me.FinalSPGrpBx3.Controls.Add(Me.FinalSPLbl3)
        Me.FinalSPGrpBx3.Controls.Add(Me.Label3)
        Me.FinalSPGrpBx3.Location = New System.Drawing.Point(357, 190)
        Me.FinalSPGrpBx3.Name = "FinalSPGrpBx3"
        Me.FinalSPGrpBx3.Size = New System.Drawing.Size(191, 45)
        Me.FinalSPGrpBx3.TabIndex = 89
        Me.FinalSPGrpBx3.Text = "Final SP 3"
        '
        'FinalSPTxBx3
        '
        Me.FinalSPTxBx3.Location = New System.Drawing.Point(76, 17)
        Me.FinalSPTxBx3.Name = "FinalSPTxBx3"
        Me.FinalSPTxBx3.Size = New System.Drawing.Size(64, 20)
        Me.FinalSPTxBx3.TabIndex = 90
        '
        'FinalSPLbl3
        '
        Me.FinalSPLbl3.Location = New System.Drawing.Point(4, 20)
        Me.FinalSPLbl3.Name = "FinalSPLbl3"
        Me.FinalSPLbl3.Size = New System.Drawing.Size(70, 16)
        Me.FinalSPLbl3.TabIndex = 91
        Me.FinalSPLbl3.Text = "Final SP 3"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(144, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 16)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = ""
        '
        'HoldbackGrpBx3
        '
        Me.HoldbackGrpBx3.Controls.Add(Me.HoldBackLimTxBx3)
        Me.HoldbackGrpBx3.Controls.Add(Me.HoldbackLimLbl3)
        Me.HoldbackGrpBx3.Controls.Add(Me.HoldBackLbl3)
        Me.HoldbackGrpBx3.Controls.Add(Me.HoldBackCmBx3)
        Me.HoldbackGrpBx3.Controls.Add(Me.Label10)
        Me.HoldbackGrpBx3.Location = New System.Drawing.Point(554, 190)
        Me.HoldbackGrpBx3.Name = "HoldbackGrpBx3"
        Me.HoldbackGrpBx3.Size = New System.Drawing.Size(135, 70)
        Me.HoldbackGrpBx3.TabIndex = 93
        Me.HoldbackGrpBx3.Text = "Holdback 3"
        '
        'HoldBackLimTxBx3
        '
        Me.HoldBackLimTxBx3.Location = New System.Drawing.Point(60, 44)
        Me.HoldBackLimTxBx3.Name = "HoldBackLimTxBx3"
        Me.HoldBackLimTxBx3.Size = New System.Drawing.Size(50, 20)
        Me.HoldBackLimTxBx3.TabIndex = 94
        '
        'HoldbackLimLbl3
        '
        Me.HoldbackLimLbl3.Location = New System.Drawing.Point(4, 41)
        Me.HoldbackLimLbl3.Name = "HoldbackLimLbl3"
        Me.HoldbackLimLbl3.Size = New System.Drawing.Size(56, 28)
        Me.HoldbackLimLbl3.TabIndex = 95
        Me.HoldbackLimLbl3.Text = "Holdback Lim 3"
        '
        'HoldBackLbl3
        '
        Me.HoldBackLbl3.Location = New System.Drawing.Point(4, 14)
        Me.HoldBackLbl3.Name = "HoldBackLbl3"
        Me.HoldBackLbl3.Size = New System.Drawing.Size(56, 28)
        Me.HoldBackLbl3.TabIndex = 96
        Me.HoldBackLbl3.Text = "Hold Back 3"
        '
        'HoldBackCmBx3
        '
        Me.HoldBackCmBx3.Items.AddRange(New Object() {"Disabled", "Deviation Band"})
        Me.HoldBackCmBx3.Location = New System.Drawing.Point(60, 17)
        Me.HoldBackCmBx3.Name = "HoldBackCmBx3"
        Me.HoldBackCmBx3.Size = New System.Drawing.Size(71, 21)
        Me.HoldBackCmBx3.TabIndex = 97
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(112, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 16)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = ""
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(801, 268)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(192, 107)
        Me.StatusLabel.TabIndex = 99
        Me.StatusLabel.Text = "Status"
        '
        'MCT4ProfileEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1001, 465)
        Me.Controls.Add(Me.ExcelExportBtn)
        Me.Controls.Add(Me.ControlGrpBx2)
        Me.Controls.Add(Me.ControlGrpBx1)
        Me.Controls.Add(Me.ProfileProgressBar1)
        Me.Controls.Add(Me.ProfileNumberLbl)
        Me.Controls.Add(Me.CreateProfileBtn)
        Me.Controls.Add(Me.ViewProfileBtn)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.ProfileNameTxBx)
        Me.Controls.Add(Me.ProfileName)
        Me.Controls.Add(Me.FileLbl)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ExportBtn)
        Me.Controls.Add(Me.ImportBtn)
        Me.Controls.Add(Me.EventOutGrpBx)
        Me.Controls.Add(Me.TimeGrpBx)
        Me.Controls.Add(Me.JumpGrpBx)
        Me.Controls.Add(Me.StepTypeCmboBx)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HoldbackGrpBx1)
        Me.Controls.Add(Me.RampDwellGrpBx)
        Me.Controls.Add(Me.HoldbackGrpBx2)
        Me.Controls.Add(Me.FinalSPGrpBx1)
        Me.Controls.Add(Me.FinalSPGrpBx2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ControlGrpBx3)
        Me.Controls.Add(Me.FinalSPGrpBx3)
        Me.Controls.Add(Me.HoldbackGrpBx3)
        Me.Controls.Add(Me.StatusLabel)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MCT4ProfileEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MCT4 Profile Editor"
        Me.ControlGrpBx2.ResumeLayout(False)
        Me.ControlGrpBx1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.EventOutGrpBx.ResumeLayout(False)
        Me.TimeGrpBx.ResumeLayout(False)
        Me.JumpGrpBx.ResumeLayout(False)
        Me.HoldbackGrpBx1.ResumeLayout(False)
        Me.RampDwellGrpBx.ResumeLayout(False)
        Me.HoldbackGrpBx2.ResumeLayout(False)
        Me.FinalSPGrpBx1.ResumeLayout(False)
        Me.FinalSPGrpBx2.ResumeLayout(False)
        Me.ControlGrpBx3.ResumeLayout(False)
        Me.FinalSPGrpBx3.ResumeLayout(False)
        Me.HoldbackGrpBx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
