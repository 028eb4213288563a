Partial Class DataLogSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataLogSetup))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Year"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Month"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Day"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Hours"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Minutes"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Seconds"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Batch ID"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Controller Name"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Active Profile"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Me.ControlGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.CurSPCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ZoneOuterCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ZoneCoolCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ZoneHeatCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ZoneSPCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ZoneInnerCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ProfileGrpBx = New System.Windows.Forms.GroupBox()
        Me.CurrentSPCkBx4 = New System.Windows.Forms.CheckBox()
        Me.TargetSPCkBx4 = New System.Windows.Forms.CheckBox()
        Me.CurrentSPCkBx3 = New System.Windows.Forms.CheckBox()
        Me.TargetSPCkBx3 = New System.Windows.Forms.CheckBox()
        Me.CurrentSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.TargetSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ProfileStatusCkBx = New System.Windows.Forms.CheckBox()
        Me.StepTypeCkBx = New System.Windows.Forms.CheckBox()
        Me.StepNumCkBx = New System.Windows.Forms.CheckBox()
        Me.CurrentSPCkBx = New System.Windows.Forms.CheckBox()
        Me.TargetSPCkBx = New System.Windows.Forms.CheckBox()
        Me.LimitGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.LimitStatusCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LimitLowCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LimitHighCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LimitPVCkBx1 = New System.Windows.Forms.CheckBox()
        Me.EventGrpBx = New System.Windows.Forms.GroupBox()
        Me.EventOutCkBx8 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx7 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx6 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx5 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx4 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx3 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx2 = New System.Windows.Forms.CheckBox()
        Me.EventOutCkBx1 = New System.Windows.Forms.CheckBox()
        Me.AlarmGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.AlarmStatCkBx2 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx2 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx2 = New System.Windows.Forms.CheckBox()
        Me.AlarmStatCkBx1 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx1 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LimitGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.LimitStatusCkBx2 = New System.Windows.Forms.CheckBox()
        Me.LimitLowCkBx2 = New System.Windows.Forms.CheckBox()
        Me.LimitHighCkBx2 = New System.Windows.Forms.CheckBox()
        Me.LimitPVCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ControlGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.CurSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ZoneOuterCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ZoneCoolCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ZoneHeatCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ZoneSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ZoneInnerCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ControlGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.CurSPCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ZoneCoolCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ZoneHeatCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ZoneSPCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ZoneInnerCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ControlGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.CurSPCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ZoneCoolCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ZoneHeatCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ZoneSPCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ZoneInnerCkBx4 = New System.Windows.Forms.CheckBox()
        Me.MonitorGrpBx = New System.Windows.Forms.GroupBox()
        Me.InputChkBx8 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx7 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx6 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx5 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx4 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx3 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx2 = New System.Windows.Forms.CheckBox()
        Me.InputChkBx1 = New System.Windows.Forms.CheckBox()
        Me.DataLogProfCkBx = New System.Windows.Forms.CheckBox()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.FileLbl = New System.Windows.Forms.Label()
        Me.AlarmGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.AlarmStatCkBx4 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx4 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx4 = New System.Windows.Forms.CheckBox()
        Me.AlarmStatCkBx3 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx3 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx3 = New System.Windows.Forms.CheckBox()
        Me.AlarmGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.AlarmStatCkBx6 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx6 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx6 = New System.Windows.Forms.CheckBox()
        Me.AlarmStatCkBx5 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx5 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx5 = New System.Windows.Forms.CheckBox()
        Me.AlarmGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.AlarmStatCkBx8 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx8 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx8 = New System.Windows.Forms.CheckBox()
        Me.AlarmStatCkBx7 = New System.Windows.Forms.CheckBox()
        Me.AlarmLowCkBx7 = New System.Windows.Forms.CheckBox()
        Me.AlarmHighCkBx7 = New System.Windows.Forms.CheckBox()
        Me.AnalogGrpBx = New System.Windows.Forms.GroupBox()
        Me.AnInCxBx64 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx63 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx62 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx61 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx54 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx53 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx52 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx51 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx44 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx43 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx42 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx41 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx34 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx33 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx32 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx31 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx24 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx23 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx22 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx21 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx14 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx13 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx12 = New System.Windows.Forms.CheckBox()
        Me.AnInCxBx11 = New System.Windows.Forms.CheckBox()
        Me.FTPChkBx = New System.Windows.Forms.CheckBox()
        Me.PrintProfCkBx = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.DataToLog = New System.Windows.Forms.TabPage()
        Me.ToleranceGpBx = New System.Windows.Forms.GroupBox()
        Me.HighTolCkBx2 = New System.Windows.Forms.CheckBox()
        Me.LowTolCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LowTolCkBx2 = New System.Windows.Forms.CheckBox()
        Me.HighTolCkBx1 = New System.Windows.Forms.CheckBox()
        Me.D4TGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.RMSCkBx24 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx23 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx22 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx21 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx20 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx19 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx18 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx17 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx16 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx15 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx14 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx13 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx8 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx7 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx6 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx5 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx12 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx11 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx10 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx9 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx4 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx3 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx2 = New System.Windows.Forms.CheckBox()
        Me.RMSCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ActiveProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.DataIntervalBtn = New System.Windows.Forms.Button()
        Me.LogIntervalValue = New System.Windows.Forms.Label()
        Me.UnitsLbl = New System.Windows.Forms.Label()
        Me.UnitsCmboBx = New System.Windows.Forms.ComboBox()
        Me.UserNameCkBx = New System.Windows.Forms.CheckBox()
        Me.LogFileName = New System.Windows.Forms.TabPage()
        Me.FileNameGrpBx = New System.Windows.Forms.GroupBox()
        Me.DownBtn = New System.Windows.Forms.Button()
        Me.ListLbl = New System.Windows.Forms.Label()
        Me.UpBtn = New System.Windows.Forms.Button()
        Me.ExampleLbl = New System.Windows.Forms.Label()
        Me.FileListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.DateLbl = New System.Windows.Forms.Label()
        Me.PromptUserCkBx = New System.Windows.Forms.CheckBox()
        Me.UserValueTxBx = New System.Windows.Forms.TextBox()
        Me.UserValueChkbx = New System.Windows.Forms.CheckBox()
        Me.SecureGpBx = New System.Windows.Forms.GroupBox()
        Me.PermissionCkBx = New System.Windows.Forms.CheckBox()
        Me.EncryptCkBx = New System.Windows.Forms.CheckBox()
        Me.BackupFileLbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FileLocationBtn = New System.Windows.Forms.Button()
        Me.DataLogPathLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackupCkBx = New System.Windows.Forms.CheckBox()
        Me.StartStop = New System.Windows.Forms.TabPage()
        Me.BadgeLbl = New System.Windows.Forms.Label()
        Me.PenColorBtn1 = New System.Windows.Forms.Button()
        Me.DBCkBx = New System.Windows.Forms.CheckBox()
        Me.PDFProfCkBx = New System.Windows.Forms.CheckBox()
        Me.PDFPathLbl = New System.Windows.Forms.Label()
        Me.PDFLbl = New System.Windows.Forms.Label()
        Me.PDFSaveBtn = New System.Windows.Forms.Button()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.DateCboBx = New System.Windows.Forms.ComboBox()
        Me.TodayDateLbl = New System.Windows.Forms.Label()
        Me.TodayLbl = New System.Windows.Forms.Label()
        Me.DateFormatLbl = New System.Windows.Forms.Label()
        Me.PowerOnChkBx = New System.Windows.Forms.CheckBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ControlGrpBx1.SuspendLayout()
        Me.ProfileGrpBx.SuspendLayout()
        Me.LimitGrpBx1.SuspendLayout()
        Me.EventGrpBx.SuspendLayout()
        Me.AlarmGrpBx1.SuspendLayout()
        Me.LimitGrpBx2.SuspendLayout()
        Me.ControlGrpBx2.SuspendLayout()
        Me.ControlGrpBx3.SuspendLayout()
        Me.ControlGrpBx4.SuspendLayout()
        Me.MonitorGrpBx.SuspendLayout()
        Me.AlarmGrpBx2.SuspendLayout()
        Me.AlarmGrpBx3.SuspendLayout()
        Me.AlarmGrpBx4.SuspendLayout()
        Me.AnalogGrpBx.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.DataToLog.SuspendLayout()
        Me.ToleranceGpBx.SuspendLayout()
        Me.D4TGrpBx1.SuspendLayout()
        Me.LogFileName.SuspendLayout()
        Me.FileNameGrpBx.SuspendLayout()
        Me.SecureGpBx.SuspendLayout()
        Me.StartStop.SuspendLayout()
        Me.SuspendLayout()
        '
        'ControlGrpBx1
        '
        Me.ControlGrpBx1.Controls.Add(Me.CurSPCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.ZoneOuterCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.ZoneCoolCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.ZoneHeatCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.ZoneSPCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.ZoneInnerCkBx1)
        Me.ControlGrpBx1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlGrpBx1.Location = New System.Drawing.Point(245, 6)
        Me.ControlGrpBx1.Name = "ControlGrpBx1"
        Me.ControlGrpBx1.Size = New System.Drawing.Size(143, 155)
        Me.ControlGrpBx1.TabIndex = 450
        Me.ControlGrpBx1.TabStop = False
        Me.ControlGrpBx1.Text = "Control Loop 1"
        '
        'CurSPCkBx1
        '
        Me.CurSPCkBx1.AutoSize = True
        Me.CurSPCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPCkBx1.Location = New System.Drawing.Point(12, 46)
        Me.CurSPCkBx1.Name = "CurSPCkBx1"
        Me.CurSPCkBx1.Size = New System.Drawing.Size(86, 19)
        Me.CurSPCkBx1.TabIndex = 447
        Me.CurSPCkBx1.Text = "Current SP"
        Me.CurSPCkBx1.UseVisualStyleBackColor = True
        '
        'ZoneOuterCkBx1
        '
        Me.ZoneOuterCkBx1.AutoSize = True
        Me.ZoneOuterCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneOuterCkBx1.Location = New System.Drawing.Point(12, 84)
        Me.ZoneOuterCkBx1.Name = "ZoneOuterCkBx1"
        Me.ZoneOuterCkBx1.Size = New System.Drawing.Size(74, 19)
        Me.ZoneOuterCkBx1.TabIndex = 446
        Me.ZoneOuterCkBx1.Text = "Outer PV"
        Me.ZoneOuterCkBx1.UseVisualStyleBackColor = True
        '
        'ZoneCoolCkBx1
        '
        Me.ZoneCoolCkBx1.AutoSize = True
        Me.ZoneCoolCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneCoolCkBx1.Location = New System.Drawing.Point(12, 123)
        Me.ZoneCoolCkBx1.Name = "ZoneCoolCkBx1"
        Me.ZoneCoolCkBx1.Size = New System.Drawing.Size(79, 19)
        Me.ZoneCoolCkBx1.TabIndex = 445
        Me.ZoneCoolCkBx1.Text = "Cool PWR"
        Me.ZoneCoolCkBx1.UseVisualStyleBackColor = True
        '
        'ZoneHeatCkBx1
        '
        Me.ZoneHeatCkBx1.AutoSize = True
        Me.ZoneHeatCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneHeatCkBx1.Location = New System.Drawing.Point(12, 103)
        Me.ZoneHeatCkBx1.Name = "ZoneHeatCkBx1"
        Me.ZoneHeatCkBx1.Size = New System.Drawing.Size(79, 19)
        Me.ZoneHeatCkBx1.TabIndex = 444
        Me.ZoneHeatCkBx1.Text = "Heat PWR"
        Me.ZoneHeatCkBx1.UseVisualStyleBackColor = True
        '
        'ZoneSPCkBx1
        '
        Me.ZoneSPCkBx1.AutoSize = True
        Me.ZoneSPCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneSPCkBx1.Location = New System.Drawing.Point(12, 27)
        Me.ZoneSPCkBx1.Name = "ZoneSPCkBx1"
        Me.ZoneSPCkBx1.Size = New System.Drawing.Size(77, 19)
        Me.ZoneSPCkBx1.TabIndex = 443
        Me.ZoneSPCkBx1.Text = "Target SP"
        Me.ZoneSPCkBx1.UseVisualStyleBackColor = True
        '
        'ZoneInnerCkBx1
        '
        Me.ZoneInnerCkBx1.AutoSize = True
        Me.ZoneInnerCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneInnerCkBx1.Location = New System.Drawing.Point(12, 65)
        Me.ZoneInnerCkBx1.Name = "ZoneInnerCkBx1"
        Me.ZoneInnerCkBx1.Size = New System.Drawing.Size(71, 19)
        Me.ZoneInnerCkBx1.TabIndex = 442
        Me.ZoneInnerCkBx1.Text = "Inner PV"
        Me.ZoneInnerCkBx1.UseVisualStyleBackColor = True
        '
        'ProfileGrpBx
        '
        Me.ProfileGrpBx.Controls.Add(Me.CurrentSPCkBx4)
        Me.ProfileGrpBx.Controls.Add(Me.TargetSPCkBx4)
        Me.ProfileGrpBx.Controls.Add(Me.CurrentSPCkBx3)
        Me.ProfileGrpBx.Controls.Add(Me.TargetSPCkBx3)
        Me.ProfileGrpBx.Controls.Add(Me.CurrentSPCkBx2)
        Me.ProfileGrpBx.Controls.Add(Me.TargetSPCkBx2)
        Me.ProfileGrpBx.Controls.Add(Me.ProfileStatusCkBx)
        Me.ProfileGrpBx.Controls.Add(Me.StepTypeCkBx)
        Me.ProfileGrpBx.Controls.Add(Me.StepNumCkBx)
        Me.ProfileGrpBx.Controls.Add(Me.CurrentSPCkBx)
        Me.ProfileGrpBx.Controls.Add(Me.TargetSPCkBx)
        Me.ProfileGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileGrpBx.Location = New System.Drawing.Point(19, 142)
        Me.ProfileGrpBx.Name = "ProfileGrpBx"
        Me.ProfileGrpBx.Size = New System.Drawing.Size(219, 290)
        Me.ProfileGrpBx.TabIndex = 452
        Me.ProfileGrpBx.TabStop = False
        Me.ProfileGrpBx.Text = "Profile Data"
        '
        'CurrentSPCkBx4
        '
        Me.CurrentSPCkBx4.AutoSize = True
        Me.CurrentSPCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentSPCkBx4.Location = New System.Drawing.Point(117, 158)
        Me.CurrentSPCkBx4.Name = "CurrentSPCkBx4"
        Me.CurrentSPCkBx4.Size = New System.Drawing.Size(89, 36)
        Me.CurrentSPCkBx4.TabIndex = 11
        Me.CurrentSPCkBx4.Text = "Zone 4 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current SP"
        Me.CurrentSPCkBx4.UseVisualStyleBackColor = True
        '
        'TargetSPCkBx4
        '
        Me.TargetSPCkBx4.AutoSize = True
        Me.TargetSPCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetSPCkBx4.Location = New System.Drawing.Point(117, 111)
        Me.TargetSPCkBx4.Name = "TargetSPCkBx4"
        Me.TargetSPCkBx4.Size = New System.Drawing.Size(80, 36)
        Me.TargetSPCkBx4.TabIndex = 10
        Me.TargetSPCkBx4.Text = "Zone 4 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Target SP"
        Me.TargetSPCkBx4.UseVisualStyleBackColor = True
        '
        'CurrentSPCkBx3
        '
        Me.CurrentSPCkBx3.AutoSize = True
        Me.CurrentSPCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentSPCkBx3.Location = New System.Drawing.Point(117, 64)
        Me.CurrentSPCkBx3.Name = "CurrentSPCkBx3"
        Me.CurrentSPCkBx3.Size = New System.Drawing.Size(89, 36)
        Me.CurrentSPCkBx3.TabIndex = 9
        Me.CurrentSPCkBx3.Text = "Zone 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current SP"
        Me.CurrentSPCkBx3.UseVisualStyleBackColor = True
        '
        'TargetSPCkBx3
        '
        Me.TargetSPCkBx3.AutoSize = True
        Me.TargetSPCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetSPCkBx3.Location = New System.Drawing.Point(117, 17)
        Me.TargetSPCkBx3.Name = "TargetSPCkBx3"
        Me.TargetSPCkBx3.Size = New System.Drawing.Size(80, 36)
        Me.TargetSPCkBx3.TabIndex = 8
        Me.TargetSPCkBx3.Text = "Zone 3 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Target SP"
        Me.TargetSPCkBx3.UseVisualStyleBackColor = True
        '
        'CurrentSPCkBx2
        '
        Me.CurrentSPCkBx2.AutoSize = True
        Me.CurrentSPCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentSPCkBx2.Location = New System.Drawing.Point(6, 158)
        Me.CurrentSPCkBx2.Name = "CurrentSPCkBx2"
        Me.CurrentSPCkBx2.Size = New System.Drawing.Size(89, 36)
        Me.CurrentSPCkBx2.TabIndex = 7
        Me.CurrentSPCkBx2.Text = "Zone 2 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current SP"
        Me.CurrentSPCkBx2.UseVisualStyleBackColor = True
        '
        'TargetSPCkBx2
        '
        Me.TargetSPCkBx2.AutoSize = True
        Me.TargetSPCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetSPCkBx2.Location = New System.Drawing.Point(6, 111)
        Me.TargetSPCkBx2.Name = "TargetSPCkBx2"
        Me.TargetSPCkBx2.Size = New System.Drawing.Size(80, 36)
        Me.TargetSPCkBx2.TabIndex = 6
        Me.TargetSPCkBx2.Text = "Zone 2 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Target SP"
        Me.TargetSPCkBx2.UseVisualStyleBackColor = True
        '
        'ProfileStatusCkBx
        '
        Me.ProfileStatusCkBx.AutoSize = True
        Me.ProfileStatusCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileStatusCkBx.Location = New System.Drawing.Point(6, 260)
        Me.ProfileStatusCkBx.Name = "ProfileStatusCkBx"
        Me.ProfileStatusCkBx.Size = New System.Drawing.Size(103, 20)
        Me.ProfileStatusCkBx.TabIndex = 5
        Me.ProfileStatusCkBx.Text = "Profile Status"
        Me.ProfileStatusCkBx.UseVisualStyleBackColor = True
        '
        'StepTypeCkBx
        '
        Me.StepTypeCkBx.AutoSize = True
        Me.StepTypeCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepTypeCkBx.Location = New System.Drawing.Point(6, 233)
        Me.StepTypeCkBx.Name = "StepTypeCkBx"
        Me.StepTypeCkBx.Size = New System.Drawing.Size(83, 20)
        Me.StepTypeCkBx.TabIndex = 4
        Me.StepTypeCkBx.Text = "Step Type"
        Me.StepTypeCkBx.UseVisualStyleBackColor = True
        '
        'StepNumCkBx
        '
        Me.StepNumCkBx.AutoSize = True
        Me.StepNumCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepNumCkBx.Location = New System.Drawing.Point(6, 205)
        Me.StepNumCkBx.Name = "StepNumCkBx"
        Me.StepNumCkBx.Size = New System.Drawing.Size(102, 20)
        Me.StepNumCkBx.TabIndex = 3
        Me.StepNumCkBx.Text = "Step Number"
        Me.StepNumCkBx.UseVisualStyleBackColor = True
        '
        'CurrentSPCkBx
        '
        Me.CurrentSPCkBx.AutoSize = True
        Me.CurrentSPCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentSPCkBx.Location = New System.Drawing.Point(6, 64)
        Me.CurrentSPCkBx.Name = "CurrentSPCkBx"
        Me.CurrentSPCkBx.Size = New System.Drawing.Size(89, 36)
        Me.CurrentSPCkBx.TabIndex = 2
        Me.CurrentSPCkBx.Text = "Zone 1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Current SP"
        Me.CurrentSPCkBx.UseVisualStyleBackColor = True
        '
        'TargetSPCkBx
        '
        Me.TargetSPCkBx.AutoSize = True
        Me.TargetSPCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetSPCkBx.Location = New System.Drawing.Point(6, 17)
        Me.TargetSPCkBx.Name = "TargetSPCkBx"
        Me.TargetSPCkBx.Size = New System.Drawing.Size(80, 36)
        Me.TargetSPCkBx.TabIndex = 1
        Me.TargetSPCkBx.Text = "Zone 1 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Target SP"
        Me.TargetSPCkBx.UseVisualStyleBackColor = True
        '
        'LimitGrpBx1
        '
        Me.LimitGrpBx1.Controls.Add(Me.LimitStatusCkBx1)
        Me.LimitGrpBx1.Controls.Add(Me.LimitLowCkBx1)
        Me.LimitGrpBx1.Controls.Add(Me.LimitHighCkBx1)
        Me.LimitGrpBx1.Controls.Add(Me.LimitPVCkBx1)
        Me.LimitGrpBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitGrpBx1.Location = New System.Drawing.Point(398, 7)
        Me.LimitGrpBx1.Name = "LimitGrpBx1"
        Me.LimitGrpBx1.Size = New System.Drawing.Size(143, 198)
        Me.LimitGrpBx1.TabIndex = 453
        Me.LimitGrpBx1.TabStop = False
        Me.LimitGrpBx1.Text = "Limit 1 Data"
        '
        'LimitStatusCkBx1
        '
        Me.LimitStatusCkBx1.AutoSize = True
        Me.LimitStatusCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitStatusCkBx1.Location = New System.Drawing.Point(6, 21)
        Me.LimitStatusCkBx1.Name = "LimitStatusCkBx1"
        Me.LimitStatusCkBx1.Size = New System.Drawing.Size(63, 36)
        Me.LimitStatusCkBx1.TabIndex = 3
        Me.LimitStatusCkBx1.Text = "Limit 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.LimitStatusCkBx1.UseVisualStyleBackColor = True
        '
        'LimitLowCkBx1
        '
        Me.LimitLowCkBx1.AutoSize = True
        Me.LimitLowCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitLowCkBx1.Location = New System.Drawing.Point(6, 146)
        Me.LimitLowCkBx1.Name = "LimitLowCkBx1"
        Me.LimitLowCkBx1.Size = New System.Drawing.Size(89, 36)
        Me.LimitLowCkBx1.TabIndex = 2
        Me.LimitLowCkBx1.Text = "Limit 1 Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setpoint"
        Me.LimitLowCkBx1.UseVisualStyleBackColor = True
        '
        'LimitHighCkBx1
        '
        Me.LimitHighCkBx1.AutoSize = True
        Me.LimitHighCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitHighCkBx1.Location = New System.Drawing.Point(6, 98)
        Me.LimitHighCkBx1.Name = "LimitHighCkBx1"
        Me.LimitHighCkBx1.Size = New System.Drawing.Size(92, 36)
        Me.LimitHighCkBx1.TabIndex = 1
        Me.LimitHighCkBx1.Text = "Limit 1 High" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setpoint" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LimitHighCkBx1.UseVisualStyleBackColor = True
        '
        'LimitPVCkBx1
        '
        Me.LimitPVCkBx1.AutoSize = True
        Me.LimitPVCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitPVCkBx1.Location = New System.Drawing.Point(6, 69)
        Me.LimitPVCkBx1.Name = "LimitPVCkBx1"
        Me.LimitPVCkBx1.Size = New System.Drawing.Size(81, 20)
        Me.LimitPVCkBx1.TabIndex = 0
        Me.LimitPVCkBx1.Text = "Limit 1 PV"
        Me.LimitPVCkBx1.UseVisualStyleBackColor = True
        '
        'EventGrpBx
        '
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx8)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx7)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx6)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx5)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx4)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx3)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx2)
        Me.EventGrpBx.Controls.Add(Me.EventOutCkBx1)
        Me.EventGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventGrpBx.Location = New System.Drawing.Point(19, 438)
        Me.EventGrpBx.Name = "EventGrpBx"
        Me.EventGrpBx.Size = New System.Drawing.Size(158, 217)
        Me.EventGrpBx.TabIndex = 454
        Me.EventGrpBx.TabStop = False
        Me.EventGrpBx.Text = "Event Outputs"
        '
        'EventOutCkBx8
        '
        Me.EventOutCkBx8.AutoSize = True
        Me.EventOutCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx8.Location = New System.Drawing.Point(8, 192)
        Me.EventOutCkBx8.Name = "EventOutCkBx8"
        Me.EventOutCkBx8.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx8.TabIndex = 7
        Me.EventOutCkBx8.Text = "Event Output 8"
        Me.EventOutCkBx8.UseVisualStyleBackColor = True
        '
        'EventOutCkBx7
        '
        Me.EventOutCkBx7.AutoSize = True
        Me.EventOutCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx7.Location = New System.Drawing.Point(8, 169)
        Me.EventOutCkBx7.Name = "EventOutCkBx7"
        Me.EventOutCkBx7.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx7.TabIndex = 6
        Me.EventOutCkBx7.Text = "Event Output 7"
        Me.EventOutCkBx7.UseVisualStyleBackColor = True
        '
        'EventOutCkBx6
        '
        Me.EventOutCkBx6.AutoSize = True
        Me.EventOutCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx6.Location = New System.Drawing.Point(8, 145)
        Me.EventOutCkBx6.Name = "EventOutCkBx6"
        Me.EventOutCkBx6.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx6.TabIndex = 5
        Me.EventOutCkBx6.Text = "Event Output 6"
        Me.EventOutCkBx6.UseVisualStyleBackColor = True
        '
        'EventOutCkBx5
        '
        Me.EventOutCkBx5.AutoSize = True
        Me.EventOutCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx5.Location = New System.Drawing.Point(8, 122)
        Me.EventOutCkBx5.Name = "EventOutCkBx5"
        Me.EventOutCkBx5.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx5.TabIndex = 4
        Me.EventOutCkBx5.Text = "Event Output 5"
        Me.EventOutCkBx5.UseVisualStyleBackColor = True
        '
        'EventOutCkBx4
        '
        Me.EventOutCkBx4.AutoSize = True
        Me.EventOutCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx4.Location = New System.Drawing.Point(8, 98)
        Me.EventOutCkBx4.Name = "EventOutCkBx4"
        Me.EventOutCkBx4.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx4.TabIndex = 3
        Me.EventOutCkBx4.Text = "Event Output 4"
        Me.EventOutCkBx4.UseVisualStyleBackColor = True
        '
        'EventOutCkBx3
        '
        Me.EventOutCkBx3.AutoSize = True
        Me.EventOutCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx3.Location = New System.Drawing.Point(8, 75)
        Me.EventOutCkBx3.Name = "EventOutCkBx3"
        Me.EventOutCkBx3.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx3.TabIndex = 2
        Me.EventOutCkBx3.Text = "Event Output 3"
        Me.EventOutCkBx3.UseVisualStyleBackColor = True
        '
        'EventOutCkBx2
        '
        Me.EventOutCkBx2.AutoSize = True
        Me.EventOutCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx2.Location = New System.Drawing.Point(8, 51)
        Me.EventOutCkBx2.Name = "EventOutCkBx2"
        Me.EventOutCkBx2.Size = New System.Drawing.Size(112, 20)
        Me.EventOutCkBx2.TabIndex = 1
        Me.EventOutCkBx2.Text = "Event Output 2"
        Me.EventOutCkBx2.UseVisualStyleBackColor = True
        '
        'EventOutCkBx1
        '
        Me.EventOutCkBx1.AutoSize = True
        Me.EventOutCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventOutCkBx1.Location = New System.Drawing.Point(8, 28)
        Me.EventOutCkBx1.Name = "EventOutCkBx1"
        Me.EventOutCkBx1.Size = New System.Drawing.Size(110, 20)
        Me.EventOutCkBx1.TabIndex = 0
        Me.EventOutCkBx1.Text = "Event Output 1"
        Me.EventOutCkBx1.UseVisualStyleBackColor = True
        '
        'AlarmGrpBx1
        '
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmStatCkBx2)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmLowCkBx2)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmHighCkBx2)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmStatCkBx1)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmLowCkBx1)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmHighCkBx1)
        Me.AlarmGrpBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx1.Location = New System.Drawing.Point(548, 7)
        Me.AlarmGrpBx1.Name = "AlarmGrpBx1"
        Me.AlarmGrpBx1.Size = New System.Drawing.Size(143, 298)
        Me.AlarmGrpBx1.TabIndex = 456
        Me.AlarmGrpBx1.TabStop = False
        Me.AlarmGrpBx1.Text = "Alarms 1-2"
        '
        'AlarmStatCkBx2
        '
        Me.AlarmStatCkBx2.AutoSize = True
        Me.AlarmStatCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx2.Location = New System.Drawing.Point(12, 156)
        Me.AlarmStatCkBx2.Name = "AlarmStatCkBx2"
        Me.AlarmStatCkBx2.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx2.TabIndex = 5
        Me.AlarmStatCkBx2.Text = "Alarm 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx2.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx2
        '
        Me.AlarmLowCkBx2.AutoSize = True
        Me.AlarmLowCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx2.Location = New System.Drawing.Point(12, 245)
        Me.AlarmLowCkBx2.Name = "AlarmLowCkBx2"
        Me.AlarmLowCkBx2.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx2.TabIndex = 4
        Me.AlarmLowCkBx2.Text = "Alarm 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx2.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx2
        '
        Me.AlarmHighCkBx2.AutoSize = True
        Me.AlarmHighCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx2.Location = New System.Drawing.Point(12, 201)
        Me.AlarmHighCkBx2.Name = "AlarmHighCkBx2"
        Me.AlarmHighCkBx2.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx2.TabIndex = 3
        Me.AlarmHighCkBx2.Text = "Alarm 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx2.UseVisualStyleBackColor = True
        '
        'AlarmStatCkBx1
        '
        Me.AlarmStatCkBx1.AutoSize = True
        Me.AlarmStatCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx1.Location = New System.Drawing.Point(12, 21)
        Me.AlarmStatCkBx1.Name = "AlarmStatCkBx1"
        Me.AlarmStatCkBx1.Size = New System.Drawing.Size(68, 36)
        Me.AlarmStatCkBx1.TabIndex = 2
        Me.AlarmStatCkBx1.Text = "Alarm 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx1.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx1
        '
        Me.AlarmLowCkBx1.AutoSize = True
        Me.AlarmLowCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx1.Location = New System.Drawing.Point(12, 111)
        Me.AlarmLowCkBx1.Name = "AlarmLowCkBx1"
        Me.AlarmLowCkBx1.Size = New System.Drawing.Size(68, 36)
        Me.AlarmLowCkBx1.TabIndex = 1
        Me.AlarmLowCkBx1.Text = "Alarm 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx1.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx1
        '
        Me.AlarmHighCkBx1.AutoSize = True
        Me.AlarmHighCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx1.Location = New System.Drawing.Point(12, 66)
        Me.AlarmHighCkBx1.Name = "AlarmHighCkBx1"
        Me.AlarmHighCkBx1.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx1.TabIndex = 0
        Me.AlarmHighCkBx1.Text = "Alarm 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx1.UseVisualStyleBackColor = True
        '
        'LimitGrpBx2
        '
        Me.LimitGrpBx2.Controls.Add(Me.LimitStatusCkBx2)
        Me.LimitGrpBx2.Controls.Add(Me.LimitLowCkBx2)
        Me.LimitGrpBx2.Controls.Add(Me.LimitHighCkBx2)
        Me.LimitGrpBx2.Controls.Add(Me.LimitPVCkBx2)
        Me.LimitGrpBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitGrpBx2.Location = New System.Drawing.Point(398, 212)
        Me.LimitGrpBx2.Name = "LimitGrpBx2"
        Me.LimitGrpBx2.Size = New System.Drawing.Size(143, 198)
        Me.LimitGrpBx2.TabIndex = 454
        Me.LimitGrpBx2.TabStop = False
        Me.LimitGrpBx2.Text = "Limit 2 Data"
        '
        'LimitStatusCkBx2
        '
        Me.LimitStatusCkBx2.AutoSize = True
        Me.LimitStatusCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitStatusCkBx2.Location = New System.Drawing.Point(6, 21)
        Me.LimitStatusCkBx2.Name = "LimitStatusCkBx2"
        Me.LimitStatusCkBx2.Size = New System.Drawing.Size(65, 36)
        Me.LimitStatusCkBx2.TabIndex = 3
        Me.LimitStatusCkBx2.Text = "Limit 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.LimitStatusCkBx2.UseVisualStyleBackColor = True
        '
        'LimitLowCkBx2
        '
        Me.LimitLowCkBx2.AutoSize = True
        Me.LimitLowCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitLowCkBx2.Location = New System.Drawing.Point(6, 148)
        Me.LimitLowCkBx2.Name = "LimitLowCkBx2"
        Me.LimitLowCkBx2.Size = New System.Drawing.Size(91, 36)
        Me.LimitLowCkBx2.TabIndex = 2
        Me.LimitLowCkBx2.Text = "Limit 2 Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setpoint"
        Me.LimitLowCkBx2.UseVisualStyleBackColor = True
        '
        'LimitHighCkBx2
        '
        Me.LimitHighCkBx2.AutoSize = True
        Me.LimitHighCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitHighCkBx2.Location = New System.Drawing.Point(6, 100)
        Me.LimitHighCkBx2.Name = "LimitHighCkBx2"
        Me.LimitHighCkBx2.Size = New System.Drawing.Size(94, 36)
        Me.LimitHighCkBx2.TabIndex = 1
        Me.LimitHighCkBx2.Text = "Limit 2 High" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setpoint" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LimitHighCkBx2.UseVisualStyleBackColor = True
        '
        'LimitPVCkBx2
        '
        Me.LimitPVCkBx2.AutoSize = True
        Me.LimitPVCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitPVCkBx2.Location = New System.Drawing.Point(6, 69)
        Me.LimitPVCkBx2.Name = "LimitPVCkBx2"
        Me.LimitPVCkBx2.Size = New System.Drawing.Size(83, 20)
        Me.LimitPVCkBx2.TabIndex = 0
        Me.LimitPVCkBx2.Text = "Limit 2 PV"
        Me.LimitPVCkBx2.UseVisualStyleBackColor = True
        '
        'ControlGrpBx2
        '
        Me.ControlGrpBx2.Controls.Add(Me.CurSPCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.ZoneOuterCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.ZoneCoolCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.ZoneHeatCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.ZoneSPCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.ZoneInnerCkBx2)
        Me.ControlGrpBx2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlGrpBx2.Location = New System.Drawing.Point(245, 167)
        Me.ControlGrpBx2.Name = "ControlGrpBx2"
        Me.ControlGrpBx2.Size = New System.Drawing.Size(143, 155)
        Me.ControlGrpBx2.TabIndex = 451
        Me.ControlGrpBx2.TabStop = False
        Me.ControlGrpBx2.Text = "Control Loop 2"
        '
        'CurSPCkBx2
        '
        Me.CurSPCkBx2.AutoSize = True
        Me.CurSPCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPCkBx2.Location = New System.Drawing.Point(12, 46)
        Me.CurSPCkBx2.Name = "CurSPCkBx2"
        Me.CurSPCkBx2.Size = New System.Drawing.Size(86, 19)
        Me.CurSPCkBx2.TabIndex = 448
        Me.CurSPCkBx2.Text = "Current SP"
        Me.CurSPCkBx2.UseVisualStyleBackColor = True
        '
        'ZoneOuterCkBx2
        '
        Me.ZoneOuterCkBx2.AutoSize = True
        Me.ZoneOuterCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneOuterCkBx2.Location = New System.Drawing.Point(12, 84)
        Me.ZoneOuterCkBx2.Name = "ZoneOuterCkBx2"
        Me.ZoneOuterCkBx2.Size = New System.Drawing.Size(74, 19)
        Me.ZoneOuterCkBx2.TabIndex = 446
        Me.ZoneOuterCkBx2.Text = "Outer PV"
        Me.ZoneOuterCkBx2.UseVisualStyleBackColor = True
        '
        'ZoneCoolCkBx2
        '
        Me.ZoneCoolCkBx2.AutoSize = True
        Me.ZoneCoolCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneCoolCkBx2.Location = New System.Drawing.Point(12, 123)
        Me.ZoneCoolCkBx2.Name = "ZoneCoolCkBx2"
        Me.ZoneCoolCkBx2.Size = New System.Drawing.Size(79, 19)
        Me.ZoneCoolCkBx2.TabIndex = 445
        Me.ZoneCoolCkBx2.Text = "Cool PWR"
        Me.ZoneCoolCkBx2.UseVisualStyleBackColor = True
        '
        'ZoneHeatCkBx2
        '
        Me.ZoneHeatCkBx2.AutoSize = True
        Me.ZoneHeatCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneHeatCkBx2.Location = New System.Drawing.Point(12, 103)
        Me.ZoneHeatCkBx2.Name = "ZoneHeatCkBx2"
        Me.ZoneHeatCkBx2.Size = New System.Drawing.Size(79, 19)
        Me.ZoneHeatCkBx2.TabIndex = 444
        Me.ZoneHeatCkBx2.Text = "Heat PWR"
        Me.ZoneHeatCkBx2.UseVisualStyleBackColor = True
        '
        'ZoneSPCkBx2
        '
        Me.ZoneSPCkBx2.AutoSize = True
        Me.ZoneSPCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneSPCkBx2.Location = New System.Drawing.Point(12, 27)
        Me.ZoneSPCkBx2.Name = "ZoneSPCkBx2"
        Me.ZoneSPCkBx2.Size = New System.Drawing.Size(77, 19)
        Me.ZoneSPCkBx2.TabIndex = 443
        Me.ZoneSPCkBx2.Text = "Target SP"
        Me.ZoneSPCkBx2.UseVisualStyleBackColor = True
        '
        'ZoneInnerCkBx2
        '
        Me.ZoneInnerCkBx2.AutoSize = True
        Me.ZoneInnerCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneInnerCkBx2.Location = New System.Drawing.Point(12, 65)
        Me.ZoneInnerCkBx2.Name = "ZoneInnerCkBx2"
        Me.ZoneInnerCkBx2.Size = New System.Drawing.Size(71, 19)
        Me.ZoneInnerCkBx2.TabIndex = 442
        Me.ZoneInnerCkBx2.Text = "Inner PV"
        Me.ZoneInnerCkBx2.UseVisualStyleBackColor = True
        '
        'ControlGrpBx3
        '
        Me.ControlGrpBx3.Controls.Add(Me.CurSPCkBx3)
        Me.ControlGrpBx3.Controls.Add(Me.ZoneCoolCkBx3)
        Me.ControlGrpBx3.Controls.Add(Me.ZoneHeatCkBx3)
        Me.ControlGrpBx3.Controls.Add(Me.ZoneSPCkBx3)
        Me.ControlGrpBx3.Controls.Add(Me.ZoneInnerCkBx3)
        Me.ControlGrpBx3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlGrpBx3.Location = New System.Drawing.Point(245, 329)
        Me.ControlGrpBx3.Name = "ControlGrpBx3"
        Me.ControlGrpBx3.Size = New System.Drawing.Size(143, 132)
        Me.ControlGrpBx3.TabIndex = 462
        Me.ControlGrpBx3.TabStop = False
        Me.ControlGrpBx3.Text = "Control Loop 3"
        '
        'CurSPCkBx3
        '
        Me.CurSPCkBx3.AutoSize = True
        Me.CurSPCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPCkBx3.Location = New System.Drawing.Point(12, 46)
        Me.CurSPCkBx3.Name = "CurSPCkBx3"
        Me.CurSPCkBx3.Size = New System.Drawing.Size(86, 19)
        Me.CurSPCkBx3.TabIndex = 448
        Me.CurSPCkBx3.Text = "Current SP"
        Me.CurSPCkBx3.UseVisualStyleBackColor = True
        '
        'ZoneCoolCkBx3
        '
        Me.ZoneCoolCkBx3.AutoSize = True
        Me.ZoneCoolCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneCoolCkBx3.Location = New System.Drawing.Point(12, 103)
        Me.ZoneCoolCkBx3.Name = "ZoneCoolCkBx3"
        Me.ZoneCoolCkBx3.Size = New System.Drawing.Size(79, 19)
        Me.ZoneCoolCkBx3.TabIndex = 445
        Me.ZoneCoolCkBx3.Text = "Cool PWR"
        Me.ZoneCoolCkBx3.UseVisualStyleBackColor = True
        '
        'ZoneHeatCkBx3
        '
        Me.ZoneHeatCkBx3.AutoSize = True
        Me.ZoneHeatCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneHeatCkBx3.Location = New System.Drawing.Point(12, 84)
        Me.ZoneHeatCkBx3.Name = "ZoneHeatCkBx3"
        Me.ZoneHeatCkBx3.Size = New System.Drawing.Size(79, 19)
        Me.ZoneHeatCkBx3.TabIndex = 444
        Me.ZoneHeatCkBx3.Text = "Heat PWR"
        Me.ZoneHeatCkBx3.UseVisualStyleBackColor = True
        '
        'ZoneSPCkBx3
        '
        Me.ZoneSPCkBx3.AutoSize = True
        Me.ZoneSPCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneSPCkBx3.Location = New System.Drawing.Point(12, 27)
        Me.ZoneSPCkBx3.Name = "ZoneSPCkBx3"
        Me.ZoneSPCkBx3.Size = New System.Drawing.Size(77, 19)
        Me.ZoneSPCkBx3.TabIndex = 443
        Me.ZoneSPCkBx3.Text = "Target SP"
        Me.ZoneSPCkBx3.UseVisualStyleBackColor = True
        '
        'ZoneInnerCkBx3
        '
        Me.ZoneInnerCkBx3.AutoSize = True
        Me.ZoneInnerCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneInnerCkBx3.Location = New System.Drawing.Point(12, 65)
        Me.ZoneInnerCkBx3.Name = "ZoneInnerCkBx3"
        Me.ZoneInnerCkBx3.Size = New System.Drawing.Size(79, 19)
        Me.ZoneInnerCkBx3.TabIndex = 442
        Me.ZoneInnerCkBx3.Text = "Loop 3 PV"
        Me.ZoneInnerCkBx3.UseVisualStyleBackColor = True
        '
        'ControlGrpBx4
        '
        Me.ControlGrpBx4.Controls.Add(Me.CurSPCkBx4)
        Me.ControlGrpBx4.Controls.Add(Me.ZoneCoolCkBx4)
        Me.ControlGrpBx4.Controls.Add(Me.ZoneHeatCkBx4)
        Me.ControlGrpBx4.Controls.Add(Me.ZoneSPCkBx4)
        Me.ControlGrpBx4.Controls.Add(Me.ZoneInnerCkBx4)
        Me.ControlGrpBx4.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlGrpBx4.Location = New System.Drawing.Point(245, 467)
        Me.ControlGrpBx4.Name = "ControlGrpBx4"
        Me.ControlGrpBx4.Size = New System.Drawing.Size(143, 134)
        Me.ControlGrpBx4.TabIndex = 463
        Me.ControlGrpBx4.TabStop = False
        Me.ControlGrpBx4.Text = "Control Loop 4"
        '
        'CurSPCkBx4
        '
        Me.CurSPCkBx4.AutoSize = True
        Me.CurSPCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurSPCkBx4.Location = New System.Drawing.Point(12, 42)
        Me.CurSPCkBx4.Name = "CurSPCkBx4"
        Me.CurSPCkBx4.Size = New System.Drawing.Size(86, 19)
        Me.CurSPCkBx4.TabIndex = 448
        Me.CurSPCkBx4.Text = "Current SP"
        Me.CurSPCkBx4.UseVisualStyleBackColor = True
        '
        'ZoneCoolCkBx4
        '
        Me.ZoneCoolCkBx4.AutoSize = True
        Me.ZoneCoolCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneCoolCkBx4.Location = New System.Drawing.Point(12, 102)
        Me.ZoneCoolCkBx4.Name = "ZoneCoolCkBx4"
        Me.ZoneCoolCkBx4.Size = New System.Drawing.Size(79, 19)
        Me.ZoneCoolCkBx4.TabIndex = 445
        Me.ZoneCoolCkBx4.Text = "Cool PWR"
        Me.ZoneCoolCkBx4.UseVisualStyleBackColor = True
        '
        'ZoneHeatCkBx4
        '
        Me.ZoneHeatCkBx4.AutoSize = True
        Me.ZoneHeatCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneHeatCkBx4.Location = New System.Drawing.Point(12, 82)
        Me.ZoneHeatCkBx4.Name = "ZoneHeatCkBx4"
        Me.ZoneHeatCkBx4.Size = New System.Drawing.Size(79, 19)
        Me.ZoneHeatCkBx4.TabIndex = 444
        Me.ZoneHeatCkBx4.Text = "Heat PWR" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ZoneHeatCkBx4.UseVisualStyleBackColor = True
        '
        'ZoneSPCkBx4
        '
        Me.ZoneSPCkBx4.AutoSize = True
        Me.ZoneSPCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneSPCkBx4.Location = New System.Drawing.Point(12, 21)
        Me.ZoneSPCkBx4.Name = "ZoneSPCkBx4"
        Me.ZoneSPCkBx4.Size = New System.Drawing.Size(77, 19)
        Me.ZoneSPCkBx4.TabIndex = 443
        Me.ZoneSPCkBx4.Text = "Target SP"
        Me.ZoneSPCkBx4.UseVisualStyleBackColor = True
        '
        'ZoneInnerCkBx4
        '
        Me.ZoneInnerCkBx4.AutoSize = True
        Me.ZoneInnerCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoneInnerCkBx4.Location = New System.Drawing.Point(12, 62)
        Me.ZoneInnerCkBx4.Name = "ZoneInnerCkBx4"
        Me.ZoneInnerCkBx4.Size = New System.Drawing.Size(79, 19)
        Me.ZoneInnerCkBx4.TabIndex = 442
        Me.ZoneInnerCkBx4.Text = "Loop 4 PV"
        Me.ZoneInnerCkBx4.UseVisualStyleBackColor = True
        '
        'MonitorGrpBx
        '
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx8)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx7)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx6)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx5)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx4)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx3)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx2)
        Me.MonitorGrpBx.Controls.Add(Me.InputChkBx1)
        Me.MonitorGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonitorGrpBx.Location = New System.Drawing.Point(398, 414)
        Me.MonitorGrpBx.Name = "MonitorGrpBx"
        Me.MonitorGrpBx.Size = New System.Drawing.Size(143, 195)
        Me.MonitorGrpBx.TabIndex = 464
        Me.MonitorGrpBx.TabStop = False
        Me.MonitorGrpBx.Text = "F4T Monitor"
        '
        'InputChkBx8
        '
        Me.InputChkBx8.AutoSize = True
        Me.InputChkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx8.Location = New System.Drawing.Point(16, 166)
        Me.InputChkBx8.Name = "InputChkBx8"
        Me.InputChkBx8.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx8.TabIndex = 7
        Me.InputChkBx8.Text = "Zone 8"
        Me.InputChkBx8.UseVisualStyleBackColor = True
        '
        'InputChkBx7
        '
        Me.InputChkBx7.AutoSize = True
        Me.InputChkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx7.Location = New System.Drawing.Point(16, 146)
        Me.InputChkBx7.Name = "InputChkBx7"
        Me.InputChkBx7.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx7.TabIndex = 6
        Me.InputChkBx7.Text = "Zone 7"
        Me.InputChkBx7.UseVisualStyleBackColor = True
        '
        'InputChkBx6
        '
        Me.InputChkBx6.AutoSize = True
        Me.InputChkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx6.Location = New System.Drawing.Point(16, 126)
        Me.InputChkBx6.Name = "InputChkBx6"
        Me.InputChkBx6.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx6.TabIndex = 5
        Me.InputChkBx6.Text = "Zone 6"
        Me.InputChkBx6.UseVisualStyleBackColor = True
        '
        'InputChkBx5
        '
        Me.InputChkBx5.AutoSize = True
        Me.InputChkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx5.Location = New System.Drawing.Point(16, 106)
        Me.InputChkBx5.Name = "InputChkBx5"
        Me.InputChkBx5.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx5.TabIndex = 4
        Me.InputChkBx5.Text = "Zone 5"
        Me.InputChkBx5.UseVisualStyleBackColor = True
        '
        'InputChkBx4
        '
        Me.InputChkBx4.AutoSize = True
        Me.InputChkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx4.Location = New System.Drawing.Point(16, 85)
        Me.InputChkBx4.Name = "InputChkBx4"
        Me.InputChkBx4.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx4.TabIndex = 3
        Me.InputChkBx4.Text = "Zone 4"
        Me.InputChkBx4.UseVisualStyleBackColor = True
        '
        'InputChkBx3
        '
        Me.InputChkBx3.AutoSize = True
        Me.InputChkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx3.Location = New System.Drawing.Point(16, 65)
        Me.InputChkBx3.Name = "InputChkBx3"
        Me.InputChkBx3.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx3.TabIndex = 2
        Me.InputChkBx3.Text = "Zone 3"
        Me.InputChkBx3.UseVisualStyleBackColor = True
        '
        'InputChkBx2
        '
        Me.InputChkBx2.AutoSize = True
        Me.InputChkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx2.Location = New System.Drawing.Point(16, 45)
        Me.InputChkBx2.Name = "InputChkBx2"
        Me.InputChkBx2.Size = New System.Drawing.Size(65, 20)
        Me.InputChkBx2.TabIndex = 1
        Me.InputChkBx2.Text = "Zone 2"
        Me.InputChkBx2.UseVisualStyleBackColor = True
        '
        'InputChkBx1
        '
        Me.InputChkBx1.AutoSize = True
        Me.InputChkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputChkBx1.Location = New System.Drawing.Point(16, 25)
        Me.InputChkBx1.Name = "InputChkBx1"
        Me.InputChkBx1.Size = New System.Drawing.Size(63, 20)
        Me.InputChkBx1.TabIndex = 0
        Me.InputChkBx1.Text = "Zone 1"
        Me.InputChkBx1.UseVisualStyleBackColor = True
        '
        'DataLogProfCkBx
        '
        Me.DataLogProfCkBx.AutoSize = True
        Me.DataLogProfCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataLogProfCkBx.Location = New System.Drawing.Point(94, 81)
        Me.DataLogProfCkBx.Name = "DataLogProfCkBx"
        Me.DataLogProfCkBx.Size = New System.Drawing.Size(184, 52)
        Me.DataLogProfCkBx.TabIndex = 466
        Me.DataLogProfCkBx.Text = "Start/Stop Data Logging" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "only when Profile is started " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an" &
    "d stopped."
        Me.DataLogProfCkBx.UseVisualStyleBackColor = True
        '
        'FileLbl
        '
        Me.FileLbl.AutoSize = True
        Me.FileLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLbl.Location = New System.Drawing.Point(36, 26)
        Me.FileLbl.Name = "FileLbl"
        Me.FileLbl.Size = New System.Drawing.Size(132, 16)
        Me.FileLbl.TabIndex = 472
        Me.FileLbl.Text = "Data Log File Location:"
        '
        'AlarmGrpBx2
        '
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmStatCkBx4)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmLowCkBx4)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmHighCkBx4)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmStatCkBx3)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmLowCkBx3)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmHighCkBx3)
        Me.AlarmGrpBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx2.Location = New System.Drawing.Point(701, 9)
        Me.AlarmGrpBx2.Name = "AlarmGrpBx2"
        Me.AlarmGrpBx2.Size = New System.Drawing.Size(143, 298)
        Me.AlarmGrpBx2.TabIndex = 473
        Me.AlarmGrpBx2.TabStop = False
        Me.AlarmGrpBx2.Text = "Alarms 3-4"
        '
        'AlarmStatCkBx4
        '
        Me.AlarmStatCkBx4.AutoSize = True
        Me.AlarmStatCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx4.Location = New System.Drawing.Point(12, 159)
        Me.AlarmStatCkBx4.Name = "AlarmStatCkBx4"
        Me.AlarmStatCkBx4.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx4.TabIndex = 5
        Me.AlarmStatCkBx4.Text = "Alarm 4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx4.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx4
        '
        Me.AlarmLowCkBx4.AutoSize = True
        Me.AlarmLowCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx4.Location = New System.Drawing.Point(12, 251)
        Me.AlarmLowCkBx4.Name = "AlarmLowCkBx4"
        Me.AlarmLowCkBx4.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx4.TabIndex = 4
        Me.AlarmLowCkBx4.Text = "Alarm 4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx4.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx4
        '
        Me.AlarmHighCkBx4.AutoSize = True
        Me.AlarmHighCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx4.Location = New System.Drawing.Point(12, 205)
        Me.AlarmHighCkBx4.Name = "AlarmHighCkBx4"
        Me.AlarmHighCkBx4.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx4.TabIndex = 3
        Me.AlarmHighCkBx4.Text = "Alarm 4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx4.UseVisualStyleBackColor = True
        '
        'AlarmStatCkBx3
        '
        Me.AlarmStatCkBx3.AutoSize = True
        Me.AlarmStatCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx3.Location = New System.Drawing.Point(12, 21)
        Me.AlarmStatCkBx3.Name = "AlarmStatCkBx3"
        Me.AlarmStatCkBx3.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx3.TabIndex = 2
        Me.AlarmStatCkBx3.Text = "Alarm 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx3.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx3
        '
        Me.AlarmLowCkBx3.AutoSize = True
        Me.AlarmLowCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx3.Location = New System.Drawing.Point(12, 113)
        Me.AlarmLowCkBx3.Name = "AlarmLowCkBx3"
        Me.AlarmLowCkBx3.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx3.TabIndex = 1
        Me.AlarmLowCkBx3.Text = "Alarm 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx3.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx3
        '
        Me.AlarmHighCkBx3.AutoSize = True
        Me.AlarmHighCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx3.Location = New System.Drawing.Point(12, 67)
        Me.AlarmHighCkBx3.Name = "AlarmHighCkBx3"
        Me.AlarmHighCkBx3.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx3.TabIndex = 0
        Me.AlarmHighCkBx3.Text = "Alarm 3" & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx3.UseVisualStyleBackColor = True
        '
        'AlarmGrpBx3
        '
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmStatCkBx6)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmLowCkBx6)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmHighCkBx6)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmStatCkBx5)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmLowCkBx5)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmHighCkBx5)
        Me.AlarmGrpBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx3.Location = New System.Drawing.Point(548, 311)
        Me.AlarmGrpBx3.Name = "AlarmGrpBx3"
        Me.AlarmGrpBx3.Size = New System.Drawing.Size(143, 298)
        Me.AlarmGrpBx3.TabIndex = 474
        Me.AlarmGrpBx3.TabStop = False
        Me.AlarmGrpBx3.Text = "Alarms 5-6"
        '
        'AlarmStatCkBx6
        '
        Me.AlarmStatCkBx6.AutoSize = True
        Me.AlarmStatCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx6.Location = New System.Drawing.Point(12, 156)
        Me.AlarmStatCkBx6.Name = "AlarmStatCkBx6"
        Me.AlarmStatCkBx6.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx6.TabIndex = 5
        Me.AlarmStatCkBx6.Text = "Alarm 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx6.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx6
        '
        Me.AlarmLowCkBx6.AutoSize = True
        Me.AlarmLowCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx6.Location = New System.Drawing.Point(12, 245)
        Me.AlarmLowCkBx6.Name = "AlarmLowCkBx6"
        Me.AlarmLowCkBx6.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx6.TabIndex = 4
        Me.AlarmLowCkBx6.Text = "Alarm 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx6.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx6
        '
        Me.AlarmHighCkBx6.AutoSize = True
        Me.AlarmHighCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx6.Location = New System.Drawing.Point(12, 201)
        Me.AlarmHighCkBx6.Name = "AlarmHighCkBx6"
        Me.AlarmHighCkBx6.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx6.TabIndex = 3
        Me.AlarmHighCkBx6.Text = "Alarm 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx6.UseVisualStyleBackColor = True
        '
        'AlarmStatCkBx5
        '
        Me.AlarmStatCkBx5.AutoSize = True
        Me.AlarmStatCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx5.Location = New System.Drawing.Point(12, 21)
        Me.AlarmStatCkBx5.Name = "AlarmStatCkBx5"
        Me.AlarmStatCkBx5.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx5.TabIndex = 2
        Me.AlarmStatCkBx5.Text = "Alarm 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx5.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx5
        '
        Me.AlarmLowCkBx5.AutoSize = True
        Me.AlarmLowCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx5.Location = New System.Drawing.Point(12, 111)
        Me.AlarmLowCkBx5.Name = "AlarmLowCkBx5"
        Me.AlarmLowCkBx5.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx5.TabIndex = 1
        Me.AlarmLowCkBx5.Text = "Alarm 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx5.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx5
        '
        Me.AlarmHighCkBx5.AutoSize = True
        Me.AlarmHighCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx5.Location = New System.Drawing.Point(12, 66)
        Me.AlarmHighCkBx5.Name = "AlarmHighCkBx5"
        Me.AlarmHighCkBx5.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx5.TabIndex = 0
        Me.AlarmHighCkBx5.Text = "Alarm 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx5.UseVisualStyleBackColor = True
        '
        'AlarmGrpBx4
        '
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmStatCkBx8)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmLowCkBx8)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmHighCkBx8)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmStatCkBx7)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmLowCkBx7)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmHighCkBx7)
        Me.AlarmGrpBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx4.Location = New System.Drawing.Point(701, 313)
        Me.AlarmGrpBx4.Name = "AlarmGrpBx4"
        Me.AlarmGrpBx4.Size = New System.Drawing.Size(143, 298)
        Me.AlarmGrpBx4.TabIndex = 475
        Me.AlarmGrpBx4.TabStop = False
        Me.AlarmGrpBx4.Text = "Alarms 7-8"
        '
        'AlarmStatCkBx8
        '
        Me.AlarmStatCkBx8.AutoSize = True
        Me.AlarmStatCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx8.Location = New System.Drawing.Point(12, 159)
        Me.AlarmStatCkBx8.Name = "AlarmStatCkBx8"
        Me.AlarmStatCkBx8.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx8.TabIndex = 5
        Me.AlarmStatCkBx8.Text = "Alarm 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status"
        Me.AlarmStatCkBx8.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx8
        '
        Me.AlarmLowCkBx8.AutoSize = True
        Me.AlarmLowCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx8.Location = New System.Drawing.Point(12, 251)
        Me.AlarmLowCkBx8.Name = "AlarmLowCkBx8"
        Me.AlarmLowCkBx8.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx8.TabIndex = 4
        Me.AlarmLowCkBx8.Text = "Alarm 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx8.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx8
        '
        Me.AlarmHighCkBx8.AutoSize = True
        Me.AlarmHighCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx8.Location = New System.Drawing.Point(12, 205)
        Me.AlarmHighCkBx8.Name = "AlarmHighCkBx8"
        Me.AlarmHighCkBx8.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx8.TabIndex = 3
        Me.AlarmHighCkBx8.Text = "Alarm 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx8.UseVisualStyleBackColor = True
        '
        'AlarmStatCkBx7
        '
        Me.AlarmStatCkBx7.AutoSize = True
        Me.AlarmStatCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatCkBx7.Location = New System.Drawing.Point(12, 21)
        Me.AlarmStatCkBx7.Name = "AlarmStatCkBx7"
        Me.AlarmStatCkBx7.Size = New System.Drawing.Size(70, 36)
        Me.AlarmStatCkBx7.TabIndex = 2
        Me.AlarmStatCkBx7.Text = "Alarm 7" & Global.Microsoft.VisualBasic.ChrW(13) & "Status"
        Me.AlarmStatCkBx7.UseVisualStyleBackColor = True
        '
        'AlarmLowCkBx7
        '
        Me.AlarmLowCkBx7.AutoSize = True
        Me.AlarmLowCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLowCkBx7.Location = New System.Drawing.Point(12, 113)
        Me.AlarmLowCkBx7.Name = "AlarmLowCkBx7"
        Me.AlarmLowCkBx7.Size = New System.Drawing.Size(70, 36)
        Me.AlarmLowCkBx7.TabIndex = 1
        Me.AlarmLowCkBx7.Text = "Alarm 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low SP"
        Me.AlarmLowCkBx7.UseVisualStyleBackColor = True
        '
        'AlarmHighCkBx7
        '
        Me.AlarmHighCkBx7.AutoSize = True
        Me.AlarmHighCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmHighCkBx7.Location = New System.Drawing.Point(12, 67)
        Me.AlarmHighCkBx7.Name = "AlarmHighCkBx7"
        Me.AlarmHighCkBx7.Size = New System.Drawing.Size(70, 36)
        Me.AlarmHighCkBx7.TabIndex = 0
        Me.AlarmHighCkBx7.Text = "Alarm 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High SP"
        Me.AlarmHighCkBx7.UseVisualStyleBackColor = True
        '
        'AnalogGrpBx
        '
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx64)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx63)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx62)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx61)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx54)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx53)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx52)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx51)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx44)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx43)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx42)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx41)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx34)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx33)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx32)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx31)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx24)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx23)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx22)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx21)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx14)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx13)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx12)
        Me.AnalogGrpBx.Controls.Add(Me.AnInCxBx11)
        Me.AnalogGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogGrpBx.Location = New System.Drawing.Point(989, 7)
        Me.AnalogGrpBx.Name = "AnalogGrpBx"
        Me.AnalogGrpBx.Size = New System.Drawing.Size(155, 604)
        Me.AnalogGrpBx.TabIndex = 477
        Me.AnalogGrpBx.TabStop = False
        Me.AnalogGrpBx.Text = "Analog Inputs"
        '
        'AnInCxBx64
        '
        Me.AnInCxBx64.AutoSize = True
        Me.AnInCxBx64.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx64.Location = New System.Drawing.Point(6, 570)
        Me.AnInCxBx64.Name = "AnInCxBx64"
        Me.AnInCxBx64.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx64.TabIndex = 31
        Me.AnInCxBx64.Text = "Slot 1 Input 1"
        Me.AnInCxBx64.UseVisualStyleBackColor = True
        '
        'AnInCxBx63
        '
        Me.AnInCxBx63.AutoSize = True
        Me.AnInCxBx63.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx63.Location = New System.Drawing.Point(6, 546)
        Me.AnInCxBx63.Name = "AnInCxBx63"
        Me.AnInCxBx63.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx63.TabIndex = 30
        Me.AnInCxBx63.Text = "Slot 1 Input 1"
        Me.AnInCxBx63.UseVisualStyleBackColor = True
        '
        'AnInCxBx62
        '
        Me.AnInCxBx62.AutoSize = True
        Me.AnInCxBx62.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx62.Location = New System.Drawing.Point(6, 523)
        Me.AnInCxBx62.Name = "AnInCxBx62"
        Me.AnInCxBx62.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx62.TabIndex = 29
        Me.AnInCxBx62.Text = "Slot 1 Input 1"
        Me.AnInCxBx62.UseVisualStyleBackColor = True
        '
        'AnInCxBx61
        '
        Me.AnInCxBx61.AutoSize = True
        Me.AnInCxBx61.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx61.Location = New System.Drawing.Point(6, 499)
        Me.AnInCxBx61.Name = "AnInCxBx61"
        Me.AnInCxBx61.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx61.TabIndex = 28
        Me.AnInCxBx61.Text = "Slot 1 Input 1"
        Me.AnInCxBx61.UseVisualStyleBackColor = True
        '
        'AnInCxBx54
        '
        Me.AnInCxBx54.AutoSize = True
        Me.AnInCxBx54.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx54.Location = New System.Drawing.Point(6, 476)
        Me.AnInCxBx54.Name = "AnInCxBx54"
        Me.AnInCxBx54.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx54.TabIndex = 27
        Me.AnInCxBx54.Text = "Slot 1 Input 1"
        Me.AnInCxBx54.UseVisualStyleBackColor = True
        '
        'AnInCxBx53
        '
        Me.AnInCxBx53.AutoSize = True
        Me.AnInCxBx53.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx53.Location = New System.Drawing.Point(6, 452)
        Me.AnInCxBx53.Name = "AnInCxBx53"
        Me.AnInCxBx53.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx53.TabIndex = 26
        Me.AnInCxBx53.Text = "Slot 1 Input 1"
        Me.AnInCxBx53.UseVisualStyleBackColor = True
        '
        'AnInCxBx52
        '
        Me.AnInCxBx52.AutoSize = True
        Me.AnInCxBx52.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx52.Location = New System.Drawing.Point(6, 429)
        Me.AnInCxBx52.Name = "AnInCxBx52"
        Me.AnInCxBx52.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx52.TabIndex = 25
        Me.AnInCxBx52.Text = "Slot 1 Input 1"
        Me.AnInCxBx52.UseVisualStyleBackColor = True
        '
        'AnInCxBx51
        '
        Me.AnInCxBx51.AutoSize = True
        Me.AnInCxBx51.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx51.Location = New System.Drawing.Point(6, 405)
        Me.AnInCxBx51.Name = "AnInCxBx51"
        Me.AnInCxBx51.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx51.TabIndex = 24
        Me.AnInCxBx51.Text = "Slot 1 Input 1"
        Me.AnInCxBx51.UseVisualStyleBackColor = True
        '
        'AnInCxBx44
        '
        Me.AnInCxBx44.AutoSize = True
        Me.AnInCxBx44.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx44.Location = New System.Drawing.Point(6, 382)
        Me.AnInCxBx44.Name = "AnInCxBx44"
        Me.AnInCxBx44.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx44.TabIndex = 23
        Me.AnInCxBx44.Text = "Slot 1 Input 1"
        Me.AnInCxBx44.UseVisualStyleBackColor = True
        '
        'AnInCxBx43
        '
        Me.AnInCxBx43.AutoSize = True
        Me.AnInCxBx43.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx43.Location = New System.Drawing.Point(6, 358)
        Me.AnInCxBx43.Name = "AnInCxBx43"
        Me.AnInCxBx43.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx43.TabIndex = 22
        Me.AnInCxBx43.Text = "Slot 1 Input 1"
        Me.AnInCxBx43.UseVisualStyleBackColor = True
        '
        'AnInCxBx42
        '
        Me.AnInCxBx42.AutoSize = True
        Me.AnInCxBx42.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx42.Location = New System.Drawing.Point(6, 335)
        Me.AnInCxBx42.Name = "AnInCxBx42"
        Me.AnInCxBx42.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx42.TabIndex = 21
        Me.AnInCxBx42.Text = "Slot 1 Input 1"
        Me.AnInCxBx42.UseVisualStyleBackColor = True
        '
        'AnInCxBx41
        '
        Me.AnInCxBx41.AutoSize = True
        Me.AnInCxBx41.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx41.Location = New System.Drawing.Point(6, 311)
        Me.AnInCxBx41.Name = "AnInCxBx41"
        Me.AnInCxBx41.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx41.TabIndex = 20
        Me.AnInCxBx41.Text = "Slot 1 Input 1"
        Me.AnInCxBx41.UseVisualStyleBackColor = True
        '
        'AnInCxBx34
        '
        Me.AnInCxBx34.AutoSize = True
        Me.AnInCxBx34.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx34.Location = New System.Drawing.Point(6, 288)
        Me.AnInCxBx34.Name = "AnInCxBx34"
        Me.AnInCxBx34.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx34.TabIndex = 19
        Me.AnInCxBx34.Text = "Slot 1 Input 1"
        Me.AnInCxBx34.UseVisualStyleBackColor = True
        '
        'AnInCxBx33
        '
        Me.AnInCxBx33.AutoSize = True
        Me.AnInCxBx33.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx33.Location = New System.Drawing.Point(6, 265)
        Me.AnInCxBx33.Name = "AnInCxBx33"
        Me.AnInCxBx33.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx33.TabIndex = 18
        Me.AnInCxBx33.Text = "Slot 1 Input 1"
        Me.AnInCxBx33.UseVisualStyleBackColor = True
        '
        'AnInCxBx32
        '
        Me.AnInCxBx32.AutoSize = True
        Me.AnInCxBx32.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx32.Location = New System.Drawing.Point(6, 241)
        Me.AnInCxBx32.Name = "AnInCxBx32"
        Me.AnInCxBx32.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx32.TabIndex = 17
        Me.AnInCxBx32.Text = "Slot 1 Input 1"
        Me.AnInCxBx32.UseVisualStyleBackColor = True
        '
        'AnInCxBx31
        '
        Me.AnInCxBx31.AutoSize = True
        Me.AnInCxBx31.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx31.Location = New System.Drawing.Point(6, 218)
        Me.AnInCxBx31.Name = "AnInCxBx31"
        Me.AnInCxBx31.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx31.TabIndex = 16
        Me.AnInCxBx31.Text = "Slot 1 Input 1"
        Me.AnInCxBx31.UseVisualStyleBackColor = True
        '
        'AnInCxBx24
        '
        Me.AnInCxBx24.AutoSize = True
        Me.AnInCxBx24.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx24.Location = New System.Drawing.Point(6, 194)
        Me.AnInCxBx24.Name = "AnInCxBx24"
        Me.AnInCxBx24.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx24.TabIndex = 15
        Me.AnInCxBx24.Text = "Slot 1 Input 1"
        Me.AnInCxBx24.UseVisualStyleBackColor = True
        '
        'AnInCxBx23
        '
        Me.AnInCxBx23.AutoSize = True
        Me.AnInCxBx23.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx23.Location = New System.Drawing.Point(6, 171)
        Me.AnInCxBx23.Name = "AnInCxBx23"
        Me.AnInCxBx23.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx23.TabIndex = 14
        Me.AnInCxBx23.Text = "Slot 1 Input 1"
        Me.AnInCxBx23.UseVisualStyleBackColor = True
        '
        'AnInCxBx22
        '
        Me.AnInCxBx22.AutoSize = True
        Me.AnInCxBx22.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx22.Location = New System.Drawing.Point(6, 147)
        Me.AnInCxBx22.Name = "AnInCxBx22"
        Me.AnInCxBx22.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx22.TabIndex = 13
        Me.AnInCxBx22.Text = "Slot 1 Input 1"
        Me.AnInCxBx22.UseVisualStyleBackColor = True
        '
        'AnInCxBx21
        '
        Me.AnInCxBx21.AutoSize = True
        Me.AnInCxBx21.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx21.Location = New System.Drawing.Point(6, 124)
        Me.AnInCxBx21.Name = "AnInCxBx21"
        Me.AnInCxBx21.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx21.TabIndex = 12
        Me.AnInCxBx21.Text = "Slot 1 Input 1"
        Me.AnInCxBx21.UseVisualStyleBackColor = True
        '
        'AnInCxBx14
        '
        Me.AnInCxBx14.AutoSize = True
        Me.AnInCxBx14.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx14.Location = New System.Drawing.Point(6, 100)
        Me.AnInCxBx14.Name = "AnInCxBx14"
        Me.AnInCxBx14.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx14.TabIndex = 11
        Me.AnInCxBx14.Text = "Slot 1 Input 1"
        Me.AnInCxBx14.UseVisualStyleBackColor = True
        '
        'AnInCxBx13
        '
        Me.AnInCxBx13.AutoSize = True
        Me.AnInCxBx13.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx13.Location = New System.Drawing.Point(6, 77)
        Me.AnInCxBx13.Name = "AnInCxBx13"
        Me.AnInCxBx13.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx13.TabIndex = 10
        Me.AnInCxBx13.Text = "Slot 1 Input 1"
        Me.AnInCxBx13.UseVisualStyleBackColor = True
        '
        'AnInCxBx12
        '
        Me.AnInCxBx12.AutoSize = True
        Me.AnInCxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx12.Location = New System.Drawing.Point(6, 53)
        Me.AnInCxBx12.Name = "AnInCxBx12"
        Me.AnInCxBx12.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx12.TabIndex = 9
        Me.AnInCxBx12.Text = "Slot 1 Input 1"
        Me.AnInCxBx12.UseVisualStyleBackColor = True
        '
        'AnInCxBx11
        '
        Me.AnInCxBx11.AutoSize = True
        Me.AnInCxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnInCxBx11.Location = New System.Drawing.Point(6, 30)
        Me.AnInCxBx11.Name = "AnInCxBx11"
        Me.AnInCxBx11.Size = New System.Drawing.Size(98, 20)
        Me.AnInCxBx11.TabIndex = 8
        Me.AnInCxBx11.Text = "Slot 1 Input 1"
        Me.AnInCxBx11.UseVisualStyleBackColor = True
        '
        'FTPChkBx
        '
        Me.FTPChkBx.AutoSize = True
        Me.FTPChkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPChkBx.Location = New System.Drawing.Point(94, 479)
        Me.FTPChkBx.Name = "FTPChkBx"
        Me.FTPChkBx.Size = New System.Drawing.Size(164, 36)
        Me.FTPChkBx.TabIndex = 481
        Me.FTPChkBx.Text = "Send CSV Data File to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FTP Site at End of Profile"
        Me.FTPChkBx.UseVisualStyleBackColor = True
        '
        'PrintProfCkBx
        '
        Me.PrintProfCkBx.AutoSize = True
        Me.PrintProfCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintProfCkBx.Location = New System.Drawing.Point(94, 174)
        Me.PrintProfCkBx.Name = "PrintProfCkBx"
        Me.PrintProfCkBx.Size = New System.Drawing.Size(133, 36)
        Me.PrintProfCkBx.TabIndex = 480
        Me.PrintProfCkBx.Text = "Print Data Graph at" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "End of Profile"
        Me.PrintProfCkBx.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.DataToLog)
        Me.TabControl1.Controls.Add(Me.LogFileName)
        Me.TabControl1.Controls.Add(Me.StartStop)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(1, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1351, 697)
        Me.TabControl1.TabIndex = 482
        '
        'DataToLog
        '
        Me.DataToLog.BackColor = System.Drawing.SystemColors.Control
        Me.DataToLog.Controls.Add(Me.ToleranceGpBx)
        Me.DataToLog.Controls.Add(Me.D4TGrpBx1)
        Me.DataToLog.Controls.Add(Me.ActiveProfileCkBx)
        Me.DataToLog.Controls.Add(Me.DataIntervalBtn)
        Me.DataToLog.Controls.Add(Me.LogIntervalValue)
        Me.DataToLog.Controls.Add(Me.UnitsLbl)
        Me.DataToLog.Controls.Add(Me.UnitsCmboBx)
        Me.DataToLog.Controls.Add(Me.UserNameCkBx)
        Me.DataToLog.Controls.Add(Me.ControlGrpBx1)
        Me.DataToLog.Controls.Add(Me.AlarmGrpBx1)
        Me.DataToLog.Controls.Add(Me.ControlGrpBx2)
        Me.DataToLog.Controls.Add(Me.AnalogGrpBx)
        Me.DataToLog.Controls.Add(Me.AlarmGrpBx2)
        Me.DataToLog.Controls.Add(Me.ControlGrpBx3)
        Me.DataToLog.Controls.Add(Me.AlarmGrpBx4)
        Me.DataToLog.Controls.Add(Me.ControlGrpBx4)
        Me.DataToLog.Controls.Add(Me.AlarmGrpBx3)
        Me.DataToLog.Controls.Add(Me.MonitorGrpBx)
        Me.DataToLog.Controls.Add(Me.ProfileGrpBx)
        Me.DataToLog.Controls.Add(Me.LimitGrpBx2)
        Me.DataToLog.Controls.Add(Me.EventGrpBx)
        Me.DataToLog.Controls.Add(Me.LimitGrpBx1)
        Me.DataToLog.Location = New System.Drawing.Point(4, 24)
        Me.DataToLog.Name = "DataToLog"
        Me.DataToLog.Padding = New System.Windows.Forms.Padding(3)
        Me.DataToLog.Size = New System.Drawing.Size(1343, 669)
        Me.DataToLog.TabIndex = 0
        Me.DataToLog.Text = "Data To Log"
        '
        'ToleranceGpBx
        '
        Me.ToleranceGpBx.Controls.Add(Me.HighTolCkBx2)
        Me.ToleranceGpBx.Controls.Add(Me.LowTolCkBx1)
        Me.ToleranceGpBx.Controls.Add(Me.LowTolCkBx2)
        Me.ToleranceGpBx.Controls.Add(Me.HighTolCkBx1)
        Me.ToleranceGpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToleranceGpBx.Location = New System.Drawing.Point(850, 7)
        Me.ToleranceGpBx.Name = "ToleranceGpBx"
        Me.ToleranceGpBx.Size = New System.Drawing.Size(129, 198)
        Me.ToleranceGpBx.TabIndex = 485
        Me.ToleranceGpBx.TabStop = False
        Me.ToleranceGpBx.Text = "Tolerance"
        '
        'HighTolCkBx2
        '
        Me.HighTolCkBx2.AutoSize = True
        Me.HighTolCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighTolCkBx2.Location = New System.Drawing.Point(6, 107)
        Me.HighTolCkBx2.Name = "HighTolCkBx2"
        Me.HighTolCkBx2.Size = New System.Drawing.Size(91, 36)
        Me.HighTolCkBx2.TabIndex = 5
        Me.HighTolCkBx2.Text = "High" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tolerance 2"
        Me.HighTolCkBx2.UseVisualStyleBackColor = True
        '
        'LowTolCkBx1
        '
        Me.LowTolCkBx1.AutoSize = True
        Me.LowTolCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowTolCkBx1.Location = New System.Drawing.Point(6, 64)
        Me.LowTolCkBx1.Name = "LowTolCkBx1"
        Me.LowTolCkBx1.Size = New System.Drawing.Size(89, 36)
        Me.LowTolCkBx1.TabIndex = 4
        Me.LowTolCkBx1.Text = "Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tolerance 1"
        Me.LowTolCkBx1.UseVisualStyleBackColor = True
        '
        'LowTolCkBx2
        '
        Me.LowTolCkBx2.AutoSize = True
        Me.LowTolCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowTolCkBx2.Location = New System.Drawing.Point(6, 149)
        Me.LowTolCkBx2.Name = "LowTolCkBx2"
        Me.LowTolCkBx2.Size = New System.Drawing.Size(91, 36)
        Me.LowTolCkBx2.TabIndex = 3
        Me.LowTolCkBx2.Text = "Low" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tolerance 2"
        Me.LowTolCkBx2.UseVisualStyleBackColor = True
        '
        'HighTolCkBx1
        '
        Me.HighTolCkBx1.AutoSize = True
        Me.HighTolCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighTolCkBx1.Location = New System.Drawing.Point(6, 21)
        Me.HighTolCkBx1.Name = "HighTolCkBx1"
        Me.HighTolCkBx1.Size = New System.Drawing.Size(89, 36)
        Me.HighTolCkBx1.TabIndex = 1
        Me.HighTolCkBx1.Text = "High " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tolerance 1"
        Me.HighTolCkBx1.UseVisualStyleBackColor = True
        '
        'D4TGrpBx1
        '
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx24)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx23)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx22)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx21)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx20)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx19)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx18)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx17)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx16)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx15)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx14)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx13)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx8)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx7)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx6)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx5)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx12)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx11)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx10)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx9)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx4)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx3)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx2)
        Me.D4TGrpBx1.Controls.Add(Me.RMSCkBx1)
        Me.D4TGrpBx1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D4TGrpBx1.Location = New System.Drawing.Point(1150, 7)
        Me.D4TGrpBx1.Name = "D4TGrpBx1"
        Me.D4TGrpBx1.Size = New System.Drawing.Size(164, 604)
        Me.D4TGrpBx1.TabIndex = 484
        Me.D4TGrpBx1.TabStop = False
        Me.D4TGrpBx1.Text = "D4T Monitor"
        '
        'RMSCkBx24
        '
        Me.RMSCkBx24.AutoSize = True
        Me.RMSCkBx24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx24.Location = New System.Drawing.Point(17, 570)
        Me.RMSCkBx24.Name = "RMSCkBx24"
        Me.RMSCkBx24.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx24.TabIndex = 27
        Me.RMSCkBx24.Text = "Monitor 24"
        Me.RMSCkBx24.UseVisualStyleBackColor = True
        '
        'RMSCkBx23
        '
        Me.RMSCkBx23.AutoSize = True
        Me.RMSCkBx23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx23.Location = New System.Drawing.Point(17, 546)
        Me.RMSCkBx23.Name = "RMSCkBx23"
        Me.RMSCkBx23.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx23.TabIndex = 26
        Me.RMSCkBx23.Text = "Monitor 23"
        Me.RMSCkBx23.UseVisualStyleBackColor = True
        '
        'RMSCkBx22
        '
        Me.RMSCkBx22.AutoSize = True
        Me.RMSCkBx22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx22.Location = New System.Drawing.Point(17, 523)
        Me.RMSCkBx22.Name = "RMSCkBx22"
        Me.RMSCkBx22.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx22.TabIndex = 25
        Me.RMSCkBx22.Text = "Monitor 22"
        Me.RMSCkBx22.UseVisualStyleBackColor = True
        '
        'RMSCkBx21
        '
        Me.RMSCkBx21.AutoSize = True
        Me.RMSCkBx21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx21.Location = New System.Drawing.Point(17, 499)
        Me.RMSCkBx21.Name = "RMSCkBx21"
        Me.RMSCkBx21.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx21.TabIndex = 24
        Me.RMSCkBx21.Text = "Monitor 21"
        Me.RMSCkBx21.UseVisualStyleBackColor = True
        '
        'RMSCkBx20
        '
        Me.RMSCkBx20.AutoSize = True
        Me.RMSCkBx20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx20.Location = New System.Drawing.Point(17, 476)
        Me.RMSCkBx20.Name = "RMSCkBx20"
        Me.RMSCkBx20.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx20.TabIndex = 23
        Me.RMSCkBx20.Text = "Monitor 20"
        Me.RMSCkBx20.UseVisualStyleBackColor = True
        '
        'RMSCkBx19
        '
        Me.RMSCkBx19.AutoSize = True
        Me.RMSCkBx19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx19.Location = New System.Drawing.Point(17, 452)
        Me.RMSCkBx19.Name = "RMSCkBx19"
        Me.RMSCkBx19.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx19.TabIndex = 22
        Me.RMSCkBx19.Text = "Monitor 19"
        Me.RMSCkBx19.UseVisualStyleBackColor = True
        '
        'RMSCkBx18
        '
        Me.RMSCkBx18.AutoSize = True
        Me.RMSCkBx18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx18.Location = New System.Drawing.Point(17, 429)
        Me.RMSCkBx18.Name = "RMSCkBx18"
        Me.RMSCkBx18.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx18.TabIndex = 21
        Me.RMSCkBx18.Text = "Monitor 18"
        Me.RMSCkBx18.UseVisualStyleBackColor = True
        '
        'RMSCkBx17
        '
        Me.RMSCkBx17.AutoSize = True
        Me.RMSCkBx17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx17.Location = New System.Drawing.Point(17, 404)
        Me.RMSCkBx17.Name = "RMSCkBx17"
        Me.RMSCkBx17.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx17.TabIndex = 20
        Me.RMSCkBx17.Text = "Monitor 17"
        Me.RMSCkBx17.UseVisualStyleBackColor = True
        '
        'RMSCkBx16
        '
        Me.RMSCkBx16.AutoSize = True
        Me.RMSCkBx16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx16.Location = New System.Drawing.Point(17, 378)
        Me.RMSCkBx16.Name = "RMSCkBx16"
        Me.RMSCkBx16.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx16.TabIndex = 19
        Me.RMSCkBx16.Text = "Monitor 16"
        Me.RMSCkBx16.UseVisualStyleBackColor = True
        '
        'RMSCkBx15
        '
        Me.RMSCkBx15.AutoSize = True
        Me.RMSCkBx15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx15.Location = New System.Drawing.Point(17, 354)
        Me.RMSCkBx15.Name = "RMSCkBx15"
        Me.RMSCkBx15.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx15.TabIndex = 18
        Me.RMSCkBx15.Text = "Monitor 15"
        Me.RMSCkBx15.UseVisualStyleBackColor = True
        '
        'RMSCkBx14
        '
        Me.RMSCkBx14.AutoSize = True
        Me.RMSCkBx14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx14.Location = New System.Drawing.Point(17, 331)
        Me.RMSCkBx14.Name = "RMSCkBx14"
        Me.RMSCkBx14.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx14.TabIndex = 17
        Me.RMSCkBx14.Text = "Monitor 14"
        Me.RMSCkBx14.UseVisualStyleBackColor = True
        '
        'RMSCkBx13
        '
        Me.RMSCkBx13.AutoSize = True
        Me.RMSCkBx13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx13.Location = New System.Drawing.Point(17, 307)
        Me.RMSCkBx13.Name = "RMSCkBx13"
        Me.RMSCkBx13.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx13.TabIndex = 16
        Me.RMSCkBx13.Text = "Monitor 13"
        Me.RMSCkBx13.UseVisualStyleBackColor = True
        '
        'RMSCkBx8
        '
        Me.RMSCkBx8.AutoSize = True
        Me.RMSCkBx8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx8.Location = New System.Drawing.Point(17, 190)
        Me.RMSCkBx8.Name = "RMSCkBx8"
        Me.RMSCkBx8.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx8.TabIndex = 15
        Me.RMSCkBx8.Text = "Monitor 8"
        Me.RMSCkBx8.UseVisualStyleBackColor = True
        '
        'RMSCkBx7
        '
        Me.RMSCkBx7.AutoSize = True
        Me.RMSCkBx7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx7.Location = New System.Drawing.Point(17, 166)
        Me.RMSCkBx7.Name = "RMSCkBx7"
        Me.RMSCkBx7.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx7.TabIndex = 14
        Me.RMSCkBx7.Text = "Monitor 7"
        Me.RMSCkBx7.UseVisualStyleBackColor = True
        '
        'RMSCkBx6
        '
        Me.RMSCkBx6.AutoSize = True
        Me.RMSCkBx6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx6.Location = New System.Drawing.Point(17, 143)
        Me.RMSCkBx6.Name = "RMSCkBx6"
        Me.RMSCkBx6.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx6.TabIndex = 13
        Me.RMSCkBx6.Text = "Monitor 6"
        Me.RMSCkBx6.UseVisualStyleBackColor = True
        '
        'RMSCkBx5
        '
        Me.RMSCkBx5.AutoSize = True
        Me.RMSCkBx5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx5.Location = New System.Drawing.Point(17, 119)
        Me.RMSCkBx5.Name = "RMSCkBx5"
        Me.RMSCkBx5.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx5.TabIndex = 12
        Me.RMSCkBx5.Text = "Monitor 5"
        Me.RMSCkBx5.UseVisualStyleBackColor = True
        '
        'RMSCkBx12
        '
        Me.RMSCkBx12.AutoSize = True
        Me.RMSCkBx12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx12.Location = New System.Drawing.Point(17, 284)
        Me.RMSCkBx12.Name = "RMSCkBx12"
        Me.RMSCkBx12.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx12.TabIndex = 11
        Me.RMSCkBx12.Text = "Monitor 12"
        Me.RMSCkBx12.UseVisualStyleBackColor = True
        '
        'RMSCkBx11
        '
        Me.RMSCkBx11.AutoSize = True
        Me.RMSCkBx11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx11.Location = New System.Drawing.Point(17, 260)
        Me.RMSCkBx11.Name = "RMSCkBx11"
        Me.RMSCkBx11.Size = New System.Drawing.Size(85, 19)
        Me.RMSCkBx11.TabIndex = 10
        Me.RMSCkBx11.Text = "Monitor 11"
        Me.RMSCkBx11.UseVisualStyleBackColor = True
        '
        'RMSCkBx10
        '
        Me.RMSCkBx10.AutoSize = True
        Me.RMSCkBx10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx10.Location = New System.Drawing.Point(17, 237)
        Me.RMSCkBx10.Name = "RMSCkBx10"
        Me.RMSCkBx10.Size = New System.Drawing.Size(86, 19)
        Me.RMSCkBx10.TabIndex = 9
        Me.RMSCkBx10.Text = "Monitor 10"
        Me.RMSCkBx10.UseVisualStyleBackColor = True
        '
        'RMSCkBx9
        '
        Me.RMSCkBx9.AutoSize = True
        Me.RMSCkBx9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx9.Location = New System.Drawing.Point(17, 213)
        Me.RMSCkBx9.Name = "RMSCkBx9"
        Me.RMSCkBx9.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx9.TabIndex = 8
        Me.RMSCkBx9.Text = "Monitor 9"
        Me.RMSCkBx9.UseVisualStyleBackColor = True
        '
        'RMSCkBx4
        '
        Me.RMSCkBx4.AutoSize = True
        Me.RMSCkBx4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx4.Location = New System.Drawing.Point(17, 97)
        Me.RMSCkBx4.Name = "RMSCkBx4"
        Me.RMSCkBx4.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx4.TabIndex = 7
        Me.RMSCkBx4.Text = "Monitor 4"
        Me.RMSCkBx4.UseVisualStyleBackColor = True
        '
        'RMSCkBx3
        '
        Me.RMSCkBx3.AutoSize = True
        Me.RMSCkBx3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx3.Location = New System.Drawing.Point(17, 70)
        Me.RMSCkBx3.Name = "RMSCkBx3"
        Me.RMSCkBx3.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx3.TabIndex = 6
        Me.RMSCkBx3.Text = "Monitor 3"
        Me.RMSCkBx3.UseVisualStyleBackColor = True
        '
        'RMSCkBx2
        '
        Me.RMSCkBx2.AutoSize = True
        Me.RMSCkBx2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx2.Location = New System.Drawing.Point(17, 47)
        Me.RMSCkBx2.Name = "RMSCkBx2"
        Me.RMSCkBx2.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx2.TabIndex = 5
        Me.RMSCkBx2.Text = "Monitor 2"
        Me.RMSCkBx2.UseVisualStyleBackColor = True
        '
        'RMSCkBx1
        '
        Me.RMSCkBx1.AutoSize = True
        Me.RMSCkBx1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RMSCkBx1.Location = New System.Drawing.Point(17, 25)
        Me.RMSCkBx1.Name = "RMSCkBx1"
        Me.RMSCkBx1.Size = New System.Drawing.Size(79, 19)
        Me.RMSCkBx1.TabIndex = 4
        Me.RMSCkBx1.Text = "Monitor 1"
        Me.RMSCkBx1.UseVisualStyleBackColor = True
        '
        'ActiveProfileCkBx
        '
        Me.ActiveProfileCkBx.AutoSize = True
        Me.ActiveProfileCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveProfileCkBx.Location = New System.Drawing.Point(7, 118)
        Me.ActiveProfileCkBx.Name = "ActiveProfileCkBx"
        Me.ActiveProfileCkBx.Size = New System.Drawing.Size(103, 20)
        Me.ActiveProfileCkBx.TabIndex = 483
        Me.ActiveProfileCkBx.Text = "Active Profile"
        Me.ActiveProfileCkBx.UseVisualStyleBackColor = True
        '
        'DataIntervalBtn
        '
        Me.DataIntervalBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataIntervalBtn.Location = New System.Drawing.Point(7, 13)
        Me.DataIntervalBtn.Name = "DataIntervalBtn"
        Me.DataIntervalBtn.Size = New System.Drawing.Size(88, 76)
        Me.DataIntervalBtn.TabIndex = 482
        Me.DataIntervalBtn.Text = "Data Log" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Interval"
        Me.DataIntervalBtn.UseVisualStyleBackColor = True
        '
        'LogIntervalValue
        '
        Me.LogIntervalValue.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogIntervalValue.Location = New System.Drawing.Point(93, 38)
        Me.LogIntervalValue.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.LogIntervalValue.Name = "LogIntervalValue"
        Me.LogIntervalValue.Size = New System.Drawing.Size(60, 26)
        Me.LogIntervalValue.TabIndex = 481
        Me.LogIntervalValue.Text = "5.0"
        Me.LogIntervalValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitsLbl
        '
        Me.UnitsLbl.AutoSize = True
        Me.UnitsLbl.BackColor = System.Drawing.SystemColors.Control
        Me.UnitsLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsLbl.ForeColor = System.Drawing.Color.Black
        Me.UnitsLbl.Location = New System.Drawing.Point(181, 12)
        Me.UnitsLbl.Name = "UnitsLbl"
        Me.UnitsLbl.Size = New System.Drawing.Size(38, 16)
        Me.UnitsLbl.TabIndex = 479
        Me.UnitsLbl.Text = "Units"
        Me.UnitsLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnitsCmboBx
        '
        Me.UnitsCmboBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsCmboBx.FormattingEnabled = True
        Me.UnitsCmboBx.Items.AddRange(New Object() {"Sec", "Min", "Hour"})
        Me.UnitsCmboBx.Location = New System.Drawing.Point(158, 36)
        Me.UnitsCmboBx.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UnitsCmboBx.Name = "UnitsCmboBx"
        Me.UnitsCmboBx.Size = New System.Drawing.Size(80, 29)
        Me.UnitsCmboBx.TabIndex = 480
        '
        'UserNameCkBx
        '
        Me.UserNameCkBx.AutoSize = True
        Me.UserNameCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameCkBx.Location = New System.Drawing.Point(7, 95)
        Me.UserNameCkBx.Name = "UserNameCkBx"
        Me.UserNameCkBx.Size = New System.Drawing.Size(123, 20)
        Me.UserNameCkBx.TabIndex = 478
        Me.UserNameCkBx.Text = "Login User Name"
        Me.UserNameCkBx.UseVisualStyleBackColor = True
        '
        'LogFileName
        '
        Me.LogFileName.BackColor = System.Drawing.SystemColors.Control
        Me.LogFileName.Controls.Add(Me.FileNameGrpBx)
        Me.LogFileName.Controls.Add(Me.SecureGpBx)
        Me.LogFileName.Controls.Add(Me.BackupFileLbl)
        Me.LogFileName.Controls.Add(Me.Label3)
        Me.LogFileName.Controls.Add(Me.Button1)
        Me.LogFileName.Controls.Add(Me.FileLocationBtn)
        Me.LogFileName.Controls.Add(Me.DataLogPathLbl)
        Me.LogFileName.Controls.Add(Me.Label1)
        Me.LogFileName.Controls.Add(Me.BackupCkBx)
        Me.LogFileName.Controls.Add(Me.FileLbl)
        Me.LogFileName.Location = New System.Drawing.Point(4, 24)
        Me.LogFileName.Name = "LogFileName"
        Me.LogFileName.Padding = New System.Windows.Forms.Padding(3)
        Me.LogFileName.Size = New System.Drawing.Size(1343, 669)
        Me.LogFileName.TabIndex = 1
        Me.LogFileName.Text = "Log File Name/Location"
        '
        'FileNameGrpBx
        '
        Me.FileNameGrpBx.Controls.Add(Me.DownBtn)
        Me.FileNameGrpBx.Controls.Add(Me.ListLbl)
        Me.FileNameGrpBx.Controls.Add(Me.UpBtn)
        Me.FileNameGrpBx.Controls.Add(Me.ExampleLbl)
        Me.FileNameGrpBx.Controls.Add(Me.FileListView)
        Me.FileNameGrpBx.Controls.Add(Me.DateLbl)
        Me.FileNameGrpBx.Controls.Add(Me.PromptUserCkBx)
        Me.FileNameGrpBx.Controls.Add(Me.UserValueTxBx)
        Me.FileNameGrpBx.Controls.Add(Me.UserValueChkbx)
        Me.FileNameGrpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNameGrpBx.Location = New System.Drawing.Point(680, 26)
        Me.FileNameGrpBx.Name = "FileNameGrpBx"
        Me.FileNameGrpBx.Size = New System.Drawing.Size(657, 563)
        Me.FileNameGrpBx.TabIndex = 481
        Me.FileNameGrpBx.TabStop = False
        Me.FileNameGrpBx.Text = "File Name Format"
        '
        'DownBtn
        '
        Me.DownBtn.BackgroundImage = CType(resources.GetObject("DownBtn.BackgroundImage"), System.Drawing.Image)
        Me.DownBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DownBtn.Location = New System.Drawing.Point(541, 230)
        Me.DownBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.DownBtn.Name = "DownBtn"
        Me.DownBtn.Size = New System.Drawing.Size(87, 85)
        Me.DownBtn.TabIndex = 484
        Me.DownBtn.UseVisualStyleBackColor = True
        '
        'ListLbl
        '
        Me.ListLbl.AutoSize = True
        Me.ListLbl.BackColor = System.Drawing.SystemColors.Info
        Me.ListLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLbl.Location = New System.Drawing.Point(53, 123)
        Me.ListLbl.Name = "ListLbl"
        Me.ListLbl.Size = New System.Drawing.Size(206, 130)
        Me.ListLbl.TabIndex = 6
        Me.ListLbl.Text = resources.GetString("ListLbl.Text")
        '
        'UpBtn
        '
        Me.UpBtn.BackgroundImage = CType(resources.GetObject("UpBtn.BackgroundImage"), System.Drawing.Image)
        Me.UpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UpBtn.Location = New System.Drawing.Point(541, 133)
        Me.UpBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.UpBtn.Name = "UpBtn"
        Me.UpBtn.Size = New System.Drawing.Size(87, 85)
        Me.UpBtn.TabIndex = 483
        Me.UpBtn.UseVisualStyleBackColor = True
        '
        'ExampleLbl
        '
        Me.ExampleLbl.AutoSize = True
        Me.ExampleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExampleLbl.Location = New System.Drawing.Point(92, 32)
        Me.ExampleLbl.Name = "ExampleLbl"
        Me.ExampleLbl.Size = New System.Drawing.Size(131, 16)
        Me.ExampleLbl.TabIndex = 4
        Me.ExampleLbl.Text = "Example Data Log File:"
        '
        'FileListView
        '
        Me.FileListView.CheckBoxes = True
        Me.FileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.FileListView.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileListView.HideSelection = False
        ListViewItem1.Checked = True
        ListViewItem1.StateImageIndex = 1
        ListViewItem2.Checked = True
        ListViewItem2.StateImageIndex = 1
        ListViewItem3.Checked = True
        ListViewItem3.StateImageIndex = 1
        ListViewItem4.Checked = True
        ListViewItem4.StateImageIndex = 1
        ListViewItem5.Checked = True
        ListViewItem5.StateImageIndex = 1
        ListViewItem6.Checked = True
        ListViewItem6.StateImageIndex = 1
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.Checked = True
        ListViewItem8.StateImageIndex = 1
        ListViewItem9.Checked = True
        ListViewItem9.StateImageIndex = 1
        Me.FileListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9})
        Me.FileListView.Location = New System.Drawing.Point(317, 107)
        Me.FileListView.Margin = New System.Windows.Forms.Padding(4)
        Me.FileListView.MultiSelect = False
        Me.FileListView.Name = "FileListView"
        Me.FileListView.Size = New System.Drawing.Size(216, 273)
        Me.FileListView.TabIndex = 482
        Me.FileListView.TabStop = False
        Me.FileListView.UseCompatibleStateImageBehavior = False
        Me.FileListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File Name Items"
        Me.ColumnHeader1.Width = 207
        '
        'DateLbl
        '
        Me.DateLbl.AutoSize = True
        Me.DateLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLbl.ForeColor = System.Drawing.Color.Black
        Me.DateLbl.Location = New System.Drawing.Point(92, 68)
        Me.DateLbl.Name = "DateLbl"
        Me.DateLbl.Size = New System.Drawing.Size(241, 16)
        Me.DateLbl.TabIndex = 3
        Me.DateLbl.Text = "Monday, January 1st,  2020 101010 Oven 2"
        '
        'PromptUserCkBx
        '
        Me.PromptUserCkBx.AutoSize = True
        Me.PromptUserCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PromptUserCkBx.Location = New System.Drawing.Point(72, 496)
        Me.PromptUserCkBx.Name = "PromptUserCkBx"
        Me.PromptUserCkBx.Size = New System.Drawing.Size(244, 36)
        Me.PromptUserCkBx.TabIndex = 2
        Me.PromptUserCkBx.Text = "Prompt user for text to append to the file " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "after the profile has started" &
    " by the user"
        Me.PromptUserCkBx.UseVisualStyleBackColor = True
        '
        'UserValueTxBx
        '
        Me.UserValueTxBx.Location = New System.Drawing.Point(72, 441)
        Me.UserValueTxBx.Name = "UserValueTxBx"
        Me.UserValueTxBx.Size = New System.Drawing.Size(497, 23)
        Me.UserValueTxBx.TabIndex = 1
        '
        'UserValueChkbx
        '
        Me.UserValueChkbx.AutoSize = True
        Me.UserValueChkbx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserValueChkbx.Location = New System.Drawing.Point(72, 414)
        Me.UserValueChkbx.Name = "UserValueChkbx"
        Me.UserValueChkbx.Size = New System.Drawing.Size(264, 20)
        Me.UserValueChkbx.TabIndex = 0
        Me.UserValueChkbx.Text = "Append user supplied text below to file name"
        Me.UserValueChkbx.UseVisualStyleBackColor = True
        '
        'SecureGpBx
        '
        Me.SecureGpBx.Controls.Add(Me.PermissionCkBx)
        Me.SecureGpBx.Controls.Add(Me.EncryptCkBx)
        Me.SecureGpBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecureGpBx.Location = New System.Drawing.Point(39, 333)
        Me.SecureGpBx.Name = "SecureGpBx"
        Me.SecureGpBx.Size = New System.Drawing.Size(279, 203)
        Me.SecureGpBx.TabIndex = 480
        Me.SecureGpBx.TabStop = False
        Me.SecureGpBx.Text = "File Security"
        '
        'PermissionCkBx
        '
        Me.PermissionCkBx.AutoSize = True
        Me.PermissionCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PermissionCkBx.Location = New System.Drawing.Point(19, 84)
        Me.PermissionCkBx.Name = "PermissionCkBx"
        Me.PermissionCkBx.Size = New System.Drawing.Size(177, 36)
        Me.PermissionCkBx.TabIndex = 6
        Me.PermissionCkBx.Text = "Set File Permissions to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Delete only by Administrator"
        Me.PermissionCkBx.UseVisualStyleBackColor = True
        '
        'EncryptCkBx
        '
        Me.EncryptCkBx.AutoSize = True
        Me.EncryptCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EncryptCkBx.Location = New System.Drawing.Point(19, 28)
        Me.EncryptCkBx.Name = "EncryptCkBx"
        Me.EncryptCkBx.Size = New System.Drawing.Size(138, 20)
        Me.EncryptCkBx.TabIndex = 5
        Me.EncryptCkBx.Text = "Encrypt Data Log File"
        Me.EncryptCkBx.UseVisualStyleBackColor = True
        '
        'BackupFileLbl
        '
        Me.BackupFileLbl.AutoSize = True
        Me.BackupFileLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackupFileLbl.Location = New System.Drawing.Point(284, 188)
        Me.BackupFileLbl.Name = "BackupFileLbl"
        Me.BackupFileLbl.Size = New System.Drawing.Size(55, 16)
        Me.BackupFileLbl.TabIndex = 479
        Me.BackupFileLbl.Text = "File Path"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(51, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 478
        Me.Label3.Text = "Backup Data Log File Location:"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(71, 221)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 76)
        Me.Button1.TabIndex = 477
        Me.Button1.Text = "Change File" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Backup " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Location"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FileLocationBtn
        '
        Me.FileLocationBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocationBtn.Location = New System.Drawing.Point(71, 59)
        Me.FileLocationBtn.Name = "FileLocationBtn"
        Me.FileLocationBtn.Size = New System.Drawing.Size(152, 76)
        Me.FileLocationBtn.TabIndex = 473
        Me.FileLocationBtn.Text = "Change File" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Location"
        Me.FileLocationBtn.UseVisualStyleBackColor = True
        '
        'DataLogPathLbl
        '
        Me.DataLogPathLbl.AutoSize = True
        Me.DataLogPathLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataLogPathLbl.Location = New System.Drawing.Point(210, 26)
        Me.DataLogPathLbl.Name = "DataLogPathLbl"
        Me.DataLogPathLbl.Size = New System.Drawing.Size(55, 16)
        Me.DataLogPathLbl.TabIndex = 474
        Me.DataLogPathLbl.Text = "File Path"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 476
        '
        'BackupCkBx
        '
        Me.BackupCkBx.AutoSize = True
        Me.BackupCkBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackupCkBx.Location = New System.Drawing.Point(54, 159)
        Me.BackupCkBx.Name = "BackupCkBx"
        Me.BackupCkBx.Size = New System.Drawing.Size(229, 19)
        Me.BackupCkBx.TabIndex = 475
        Me.BackupCkBx.Text = "Enable data logging to back up folder"
        Me.BackupCkBx.UseVisualStyleBackColor = True
        '
        'StartStop
        '
        Me.StartStop.BackColor = System.Drawing.Color.Transparent
        Me.StartStop.Controls.Add(Me.BadgeLbl)
        Me.StartStop.Controls.Add(Me.PenColorBtn1)
        Me.StartStop.Controls.Add(Me.DBCkBx)
        Me.StartStop.Controls.Add(Me.PDFProfCkBx)
        Me.StartStop.Controls.Add(Me.PDFPathLbl)
        Me.StartStop.Controls.Add(Me.PDFLbl)
        Me.StartStop.Controls.Add(Me.PDFSaveBtn)
        Me.StartStop.Controls.Add(Me.InfoLbl)
        Me.StartStop.Controls.Add(Me.DateCboBx)
        Me.StartStop.Controls.Add(Me.TodayDateLbl)
        Me.StartStop.Controls.Add(Me.TodayLbl)
        Me.StartStop.Controls.Add(Me.DateFormatLbl)
        Me.StartStop.Controls.Add(Me.PowerOnChkBx)
        Me.StartStop.Controls.Add(Me.FTPChkBx)
        Me.StartStop.Controls.Add(Me.PrintProfCkBx)
        Me.StartStop.Controls.Add(Me.DataLogProfCkBx)
        Me.StartStop.Location = New System.Drawing.Point(4, 24)
        Me.StartStop.Name = "StartStop"
        Me.StartStop.Size = New System.Drawing.Size(1343, 669)
        Me.StartStop.TabIndex = 2
        Me.StartStop.Text = "Start/Stop Automation"
        '
        'BadgeLbl
        '
        Me.BadgeLbl.AutoSize = True
        Me.BadgeLbl.Font = New System.Drawing.Font("Segoe UI Variable Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BadgeLbl.Location = New System.Drawing.Point(441, 254)
        Me.BadgeLbl.Name = "BadgeLbl"
        Me.BadgeLbl.Size = New System.Drawing.Size(149, 32)
        Me.BadgeLbl.TabIndex = 502
        Me.BadgeLbl.Text = "Color of Badge Added to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PDF and Print Documents"
        '
        'PenColorBtn1
        '
        Me.PenColorBtn1.BackColor = System.Drawing.Color.Transparent
        Me.PenColorBtn1.Location = New System.Drawing.Point(598, 254)
        Me.PenColorBtn1.Margin = New System.Windows.Forms.Padding(5)
        Me.PenColorBtn1.Name = "PenColorBtn1"
        Me.PenColorBtn1.Size = New System.Drawing.Size(41, 41)
        Me.PenColorBtn1.TabIndex = 501
        Me.PenColorBtn1.UseVisualStyleBackColor = False
        '
        'DBCkBx
        '
        Me.DBCkBx.AutoSize = True
        Me.DBCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBCkBx.Location = New System.Drawing.Point(94, 521)
        Me.DBCkBx.Name = "DBCkBx"
        Me.DBCkBx.Size = New System.Drawing.Size(165, 52)
        Me.DBCkBx.TabIndex = 500
        Me.DBCkBx.Text = "Send Data File to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SQL Server or Cloud" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datbase at End of P" &
    "rofile"
        Me.DBCkBx.UseVisualStyleBackColor = True
        '
        'PDFProfCkBx
        '
        Me.PDFProfCkBx.AutoSize = True
        Me.PDFProfCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFProfCkBx.Location = New System.Drawing.Point(94, 233)
        Me.PDFProfCkBx.Name = "PDFProfCkBx"
        Me.PDFProfCkBx.Size = New System.Drawing.Size(158, 36)
        Me.PDFProfCkBx.TabIndex = 499
        Me.PDFProfCkBx.Text = "Save PDF Data Graph at" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "End of Profile"
        Me.PDFProfCkBx.UseVisualStyleBackColor = True
        '
        'PDFPathLbl
        '
        Me.PDFPathLbl.AutoSize = True
        Me.PDFPathLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFPathLbl.Location = New System.Drawing.Point(105, 354)
        Me.PDFPathLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PDFPathLbl.Name = "PDFPathLbl"
        Me.PDFPathLbl.Size = New System.Drawing.Size(55, 16)
        Me.PDFPathLbl.TabIndex = 498
        Me.PDFPathLbl.Text = "File Path"
        '
        'PDFLbl
        '
        Me.PDFLbl.AutoSize = True
        Me.PDFLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFLbl.Location = New System.Drawing.Point(105, 329)
        Me.PDFLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PDFLbl.Name = "PDFLbl"
        Me.PDFLbl.Size = New System.Drawing.Size(117, 16)
        Me.PDFLbl.TabIndex = 496
        Me.PDFLbl.Text = "Saved File Location:"
        '
        'PDFSaveBtn
        '
        Me.PDFSaveBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFSaveBtn.Location = New System.Drawing.Point(108, 382)
        Me.PDFSaveBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.PDFSaveBtn.Name = "PDFSaveBtn"
        Me.PDFSaveBtn.Size = New System.Drawing.Size(114, 62)
        Me.PDFSaveBtn.TabIndex = 497
        Me.PDFSaveBtn.Text = "Change PDF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File Location"
        Me.PDFSaveBtn.UseVisualStyleBackColor = True
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLbl.Location = New System.Drawing.Point(441, 165)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(144, 45)
        Me.InfoLbl.TabIndex = 495
        Me.InfoLbl.Text = "MM - Month" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DD -Day of the Month" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "YYYY-Year" &
    ""
        '
        'DateCboBx
        '
        Me.DateCboBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCboBx.FormattingEnabled = True
        Me.DateCboBx.Items.AddRange(New Object() {"MM/DD/YYYY", "DD/MM/YYYY", "YYYY/MM/DD"})
        Me.DateCboBx.Location = New System.Drawing.Point(533, 96)
        Me.DateCboBx.Name = "DateCboBx"
        Me.DateCboBx.Size = New System.Drawing.Size(121, 24)
        Me.DateCboBx.TabIndex = 494
        '
        'TodayDateLbl
        '
        Me.TodayDateLbl.AutoSize = True
        Me.TodayDateLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TodayDateLbl.Location = New System.Drawing.Point(530, 135)
        Me.TodayDateLbl.Name = "TodayDateLbl"
        Me.TodayDateLbl.Size = New System.Drawing.Size(82, 16)
        Me.TodayDateLbl.TabIndex = 493
        Me.TodayDateLbl.Text = "XX/XX/XXXX"
        '
        'TodayLbl
        '
        Me.TodayLbl.AutoSize = True
        Me.TodayLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TodayLbl.Location = New System.Drawing.Point(441, 135)
        Me.TodayLbl.Name = "TodayLbl"
        Me.TodayLbl.Size = New System.Drawing.Size(83, 16)
        Me.TodayLbl.TabIndex = 492
        Me.TodayLbl.Text = "Today's Date:"
        '
        'DateFormatLbl
        '
        Me.DateFormatLbl.AutoSize = True
        Me.DateFormatLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateFormatLbl.Location = New System.Drawing.Point(441, 98)
        Me.DateFormatLbl.Name = "DateFormatLbl"
        Me.DateFormatLbl.Size = New System.Drawing.Size(81, 16)
        Me.DateFormatLbl.TabIndex = 491
        Me.DateFormatLbl.Text = "Date Format:"
        '
        'PowerOnChkBx
        '
        Me.PowerOnChkBx.AutoSize = True
        Me.PowerOnChkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerOnChkBx.Location = New System.Drawing.Point(94, 579)
        Me.PowerOnChkBx.Name = "PowerOnChkBx"
        Me.PowerOnChkBx.Size = New System.Drawing.Size(175, 52)
        Me.PowerOnChkBx.TabIndex = 482
        Me.PowerOnChkBx.Text = "On software startup, Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Data Logging if Profile " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is currently running" &
    ""
        Me.PowerOnChkBx.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(514, 715)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(175, 61)
        Me.ReturnBtn.TabIndex = 483
        Me.ReturnBtn.Text = "Save and Exit"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'DataLogSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1382, 790)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DataLogSetup"
        Me.Text = "DataLogSetup"
        Me.ControlGrpBx1.ResumeLayout(False)
        Me.ControlGrpBx1.PerformLayout()
        Me.ProfileGrpBx.ResumeLayout(False)
        Me.ProfileGrpBx.PerformLayout()
        Me.LimitGrpBx1.ResumeLayout(False)
        Me.LimitGrpBx1.PerformLayout()
        Me.EventGrpBx.ResumeLayout(False)
        Me.EventGrpBx.PerformLayout()
        Me.AlarmGrpBx1.ResumeLayout(False)
        Me.AlarmGrpBx1.PerformLayout()
        Me.LimitGrpBx2.ResumeLayout(False)
        Me.LimitGrpBx2.PerformLayout()
        Me.ControlGrpBx2.ResumeLayout(False)
        Me.ControlGrpBx2.PerformLayout()
        Me.ControlGrpBx3.ResumeLayout(False)
        Me.ControlGrpBx3.PerformLayout()
        Me.ControlGrpBx4.ResumeLayout(False)
        Me.ControlGrpBx4.PerformLayout()
        Me.MonitorGrpBx.ResumeLayout(False)
        Me.MonitorGrpBx.PerformLayout()
        Me.AlarmGrpBx2.ResumeLayout(False)
        Me.AlarmGrpBx2.PerformLayout()
        Me.AlarmGrpBx3.ResumeLayout(False)
        Me.AlarmGrpBx3.PerformLayout()
        Me.AlarmGrpBx4.ResumeLayout(False)
        Me.AlarmGrpBx4.PerformLayout()
        Me.AnalogGrpBx.ResumeLayout(False)
        Me.AnalogGrpBx.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.DataToLog.ResumeLayout(False)
        Me.DataToLog.PerformLayout()
        Me.ToleranceGpBx.ResumeLayout(False)
        Me.ToleranceGpBx.PerformLayout()
        Me.D4TGrpBx1.ResumeLayout(False)
        Me.D4TGrpBx1.PerformLayout()
        Me.LogFileName.ResumeLayout(False)
        Me.LogFileName.PerformLayout()
        Me.FileNameGrpBx.ResumeLayout(False)
        Me.FileNameGrpBx.PerformLayout()
        Me.SecureGpBx.ResumeLayout(False)
        Me.SecureGpBx.PerformLayout()
        Me.StartStop.ResumeLayout(False)
        Me.StartStop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
