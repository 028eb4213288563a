<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PCDiagnostics
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        PCSystemTimer = New Timer(components)
        DiagToolTip = New ToolTip(components)
        GrpOS = New GroupBox()
        OSNameCapLbl = New Label()
        OpSysLbl = New Label()
        OSPlatCapLbl = New Label()
        OpSysPlatLbl = New Label()
        OSVerCapLbl = New Label()
        OSVersionLbl = New Label()
        ProcCntCapLbl = New Label()
        ProcessorCntLbl = New Label()
        UptimeCapLbl = New Label()
        UptimeLbl = New Label()
        HealthPanel = New Panel()
        HealthDotLbl = New Label()
        HealthTitleLbl = New Label()
        HealthStatusLbl = New Label()
        HealthMsgLbl = New Label()
        GrpSysMem = New GroupBox()
        PhysHdrLbl = New Label()
        PhysTotalCapLbl = New Label()
        TotalPhLbl = New Label()
        PhysAvailCapLbl = New Label()
        PhyMemLbl = New Label()
        PhysFreeCapLbl = New Label()
        PerPhyLbl = New Label()
        PhysMemBar = New ProgressBar()
        VirtHdrLbl = New Label()
        VirtTotalCapLbl = New Label()
        TotVirtLbl = New Label()
        VirtAvailCapLbl = New Label()
        VirtMemLbl = New Label()
        VirtFreeCapLbl = New Label()
        PerVirtMemLbl = New Label()
        VirtMemBar = New ProgressBar()
        GrpAppDiag = New GroupBox()
        LOHSizeTextLbl = New Label()
        FragTxtLbl = New Label()
        FragLbl = New Label()
        LOHSizeLbl = New Label()
        CPUCapLbl = New Label()
        CPUPercentLbl = New Label()
        CPUBar = New ProgressBar()
        PBCapLbl = New Label()
        PrivateBytesLbl = New Label()
        PrivBytesBar = New ProgressBar()
        MaxPBCapLbl = New Label()
        MaxPrivateLbl = New Label()
        MinPBCapLbl = New Label()
        MinPrivateLbl = New Label()
        GrowthCapLbl = New Label()
        DiffPrivateLbl = New Label()
        WrkSetCapLbl = New Label()
        WorkingSetLbl = New Label()
        PeakWSCapLbl = New Label()
        PeakWSLbl = New Label()
        MgdHeapCapLbl = New Label()
        ManagedHeapLbl = New Label()
        ManagedHeapBar = New ProgressBar()
        ThreadCapLbl = New Label()
        ThreadCntLbl = New Label()
        HandleCapLbl = New Label()
        HandleCnt = New Label()
        GCGen0CapLbl = New Label()
        GCGen0Lbl = New Label()
        GCGen1CapLbl = New Label()
        GCGen1Lbl = New Label()
        GCGen2CapLbl = New Label()
        GCGen2Lbl = New Label()
        Gen2NoteLbl = New Label()
        GrpDiagMsg = New GroupBox()
        DiagMsgLbl = New Label()
        ReturnBtn = New Button()
        GrpOS.SuspendLayout()
        HealthPanel.SuspendLayout()
        GrpSysMem.SuspendLayout()
        GrpAppDiag.SuspendLayout()
        GrpDiagMsg.SuspendLayout()
        SuspendLayout()
        ' 
        ' PCSystemTimer
        ' 
        PCSystemTimer.Interval = 3000
        ' 
        ' GrpOS
        ' 
        GrpOS.Controls.Add(OSNameCapLbl)
        GrpOS.Controls.Add(OpSysLbl)
        GrpOS.Controls.Add(OSPlatCapLbl)
        GrpOS.Controls.Add(OpSysPlatLbl)
        GrpOS.Controls.Add(OSVerCapLbl)
        GrpOS.Controls.Add(OSVersionLbl)
        GrpOS.Controls.Add(ProcCntCapLbl)
        GrpOS.Controls.Add(ProcessorCntLbl)
        GrpOS.Controls.Add(UptimeCapLbl)
        GrpOS.Controls.Add(UptimeLbl)
        GrpOS.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GrpOS.Location = New Point(6, 6)
        GrpOS.Name = "GrpOS"
        GrpOS.Size = New Size(688, 92)
        GrpOS.TabIndex = 0
        GrpOS.TabStop = False
        GrpOS.Text = "Operating System"
        ' 
        ' OSNameCapLbl
        ' 
        OSNameCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        OSNameCapLbl.Location = New Point(8, 22)
        OSNameCapLbl.Name = "OSNameCapLbl"
        OSNameCapLbl.Size = New Size(68, 16)
        OSNameCapLbl.TabIndex = 0
        OSNameCapLbl.Text = "OS Name:"
        ' 
        ' OpSysLbl
        ' 
        OpSysLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        OpSysLbl.Location = New Point(80, 22)
        OpSysLbl.Name = "OpSysLbl"
        OpSysLbl.Size = New Size(598, 16)
        OpSysLbl.TabIndex = 1
        OpSysLbl.Text = "—"
        ' 
        ' OSPlatCapLbl
        ' 
        OSPlatCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        OSPlatCapLbl.Location = New Point(8, 46)
        OSPlatCapLbl.Name = "OSPlatCapLbl"
        OSPlatCapLbl.Size = New Size(60, 16)
        OSPlatCapLbl.TabIndex = 2
        OSPlatCapLbl.Text = "Platform:"
        ' 
        ' OpSysPlatLbl
        ' 
        OpSysPlatLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        OpSysPlatLbl.Location = New Point(72, 46)
        OpSysPlatLbl.Name = "OpSysPlatLbl"
        OpSysPlatLbl.Size = New Size(130, 16)
        OpSysPlatLbl.TabIndex = 3
        OpSysPlatLbl.Text = "—"
        ' 
        ' OSVerCapLbl
        ' 
        OSVerCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        OSVerCapLbl.Location = New Point(210, 46)
        OSVerCapLbl.Name = "OSVerCapLbl"
        OSVerCapLbl.Size = New Size(58, 16)
        OSVerCapLbl.TabIndex = 4
        OSVerCapLbl.Text = "Version:"
        ' 
        ' OSVersionLbl
        ' 
        OSVersionLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        OSVersionLbl.Location = New Point(272, 46)
        OSVersionLbl.Name = "OSVersionLbl"
        OSVersionLbl.Size = New Size(130, 16)
        OSVersionLbl.TabIndex = 5
        OSVersionLbl.Text = "—"
        ' 
        ' ProcCntCapLbl
        ' 
        ProcCntCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        ProcCntCapLbl.Location = New Point(410, 46)
        ProcCntCapLbl.Name = "ProcCntCapLbl"
        ProcCntCapLbl.Size = New Size(88, 16)
        ProcCntCapLbl.TabIndex = 6
        ProcCntCapLbl.Text = "Logical CPUs:"
        ' 
        ' ProcessorCntLbl
        ' 
        ProcessorCntLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        ProcessorCntLbl.Location = New Point(502, 46)
        ProcessorCntLbl.Name = "ProcessorCntLbl"
        ProcessorCntLbl.Size = New Size(178, 16)
        ProcessorCntLbl.TabIndex = 7
        ProcessorCntLbl.Text = "—"
        ' 
        ' UptimeCapLbl
        ' 
        UptimeCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        UptimeCapLbl.Location = New Point(8, 68)
        UptimeCapLbl.Name = "UptimeCapLbl"
        UptimeCapLbl.Size = New Size(100, 16)
        UptimeCapLbl.TabIndex = 8
        UptimeCapLbl.Text = "Process Uptime:"
        ' 
        ' UptimeLbl
        ' 
        UptimeLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        UptimeLbl.Location = New Point(112, 68)
        UptimeLbl.Name = "UptimeLbl"
        UptimeLbl.Size = New Size(570, 16)
        UptimeLbl.TabIndex = 9
        UptimeLbl.Text = "—"
        ' 
        ' HealthPanel
        ' 
        HealthPanel.BackColor = Color.FromArgb(CByte(39), CByte(174), CByte(96))
        HealthPanel.Controls.Add(HealthDotLbl)
        HealthPanel.Controls.Add(HealthTitleLbl)
        HealthPanel.Controls.Add(HealthStatusLbl)
        HealthPanel.Controls.Add(HealthMsgLbl)
        HealthPanel.Location = New Point(6, 104)
        HealthPanel.Name = "HealthPanel"
        HealthPanel.Size = New Size(688, 58)
        HealthPanel.TabIndex = 1
        ' 
        ' HealthDotLbl
        ' 
        HealthDotLbl.BackColor = Color.Transparent
        HealthDotLbl.Font = New Font("Segoe UI Variable Display", 20F, FontStyle.Bold)
        HealthDotLbl.ForeColor = Color.White
        HealthDotLbl.Location = New Point(10, 9)
        HealthDotLbl.Name = "HealthDotLbl"
        HealthDotLbl.Size = New Size(34, 34)
        HealthDotLbl.TabIndex = 0
        HealthDotLbl.Text = "●"
        HealthDotLbl.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' HealthTitleLbl
        ' 
        HealthTitleLbl.BackColor = Color.Transparent
        HealthTitleLbl.Font = New Font("Segoe UI Variable Display", 10F, FontStyle.Bold)
        HealthTitleLbl.ForeColor = Color.White
        HealthTitleLbl.Location = New Point(50, 12)
        HealthTitleLbl.Name = "HealthTitleLbl"
        HealthTitleLbl.Size = New Size(70, 20)
        HealthTitleLbl.TabIndex = 1
        HealthTitleLbl.Text = "HEALTH:"
        ' 
        ' HealthStatusLbl
        ' 
        HealthStatusLbl.BackColor = Color.Transparent
        HealthStatusLbl.Font = New Font("Segoe UI Variable Display", 14F, FontStyle.Bold)
        HealthStatusLbl.ForeColor = Color.White
        HealthStatusLbl.Location = New Point(126, 10)
        HealthStatusLbl.Name = "HealthStatusLbl"
        HealthStatusLbl.Size = New Size(190, 26)
        HealthStatusLbl.TabIndex = 2
        HealthStatusLbl.Text = "INITIALIZING…"
        ' 
        ' HealthMsgLbl
        ' 
        HealthMsgLbl.BackColor = Color.Transparent
        HealthMsgLbl.Font = New Font("Segoe UI Variable Display", 8.25F)
        HealthMsgLbl.ForeColor = Color.White
        HealthMsgLbl.Location = New Point(325, 14)
        HealthMsgLbl.Name = "HealthMsgLbl"
        HealthMsgLbl.Size = New Size(358, 32)
        HealthMsgLbl.TabIndex = 3
        HealthMsgLbl.Text = "Collecting first sample…"
        ' 
        ' GrpSysMem
        ' 
        GrpSysMem.Controls.Add(PhysHdrLbl)
        GrpSysMem.Controls.Add(PhysTotalCapLbl)
        GrpSysMem.Controls.Add(TotalPhLbl)
        GrpSysMem.Controls.Add(PhysAvailCapLbl)
        GrpSysMem.Controls.Add(PhyMemLbl)
        GrpSysMem.Controls.Add(PhysFreeCapLbl)
        GrpSysMem.Controls.Add(PerPhyLbl)
        GrpSysMem.Controls.Add(PhysMemBar)
        GrpSysMem.Controls.Add(VirtHdrLbl)
        GrpSysMem.Controls.Add(VirtTotalCapLbl)
        GrpSysMem.Controls.Add(TotVirtLbl)
        GrpSysMem.Controls.Add(VirtAvailCapLbl)
        GrpSysMem.Controls.Add(VirtMemLbl)
        GrpSysMem.Controls.Add(VirtFreeCapLbl)
        GrpSysMem.Controls.Add(PerVirtMemLbl)
        GrpSysMem.Controls.Add(VirtMemBar)
        GrpSysMem.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GrpSysMem.Location = New Point(6, 168)
        GrpSysMem.Name = "GrpSysMem"
        GrpSysMem.Size = New Size(688, 155)
        GrpSysMem.TabIndex = 2
        GrpSysMem.TabStop = False
        GrpSysMem.Text = "System Memory"
        ' 
        ' PhysHdrLbl
        ' 
        PhysHdrLbl.AutoSize = True
        PhysHdrLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold Or FontStyle.Underline)
        PhysHdrLbl.Location = New Point(8, 18)
        PhysHdrLbl.Name = "PhysHdrLbl"
        PhysHdrLbl.Size = New Size(83, 16)
        PhysHdrLbl.TabIndex = 0
        PhysHdrLbl.Text = "Physical RAM"
        ' 
        ' PhysTotalCapLbl
        ' 
        PhysTotalCapLbl.AutoSize = True
        PhysTotalCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        PhysTotalCapLbl.Location = New Point(118, 18)
        PhysTotalCapLbl.Name = "PhysTotalCapLbl"
        PhysTotalCapLbl.Size = New Size(35, 16)
        PhysTotalCapLbl.TabIndex = 1
        PhysTotalCapLbl.Text = "Total:"
        ' 
        ' TotalPhLbl
        ' 
        TotalPhLbl.AutoSize = True
        TotalPhLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        TotalPhLbl.Location = New Point(160, 18)
        TotalPhLbl.Name = "TotalPhLbl"
        TotalPhLbl.Size = New Size(20, 16)
        TotalPhLbl.TabIndex = 2
        TotalPhLbl.Text = "—"
        ' 
        ' PhysAvailCapLbl
        ' 
        PhysAvailCapLbl.AutoSize = True
        PhysAvailCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        PhysAvailCapLbl.Location = New Point(268, 18)
        PhysAvailCapLbl.Name = "PhysAvailCapLbl"
        PhysAvailCapLbl.Size = New Size(58, 16)
        PhysAvailCapLbl.TabIndex = 3
        PhysAvailCapLbl.Text = "Available:"
        ' 
        ' PhyMemLbl
        ' 
        PhyMemLbl.AutoSize = True
        PhyMemLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        PhyMemLbl.Location = New Point(332, 18)
        PhyMemLbl.Name = "PhyMemLbl"
        PhyMemLbl.Size = New Size(20, 16)
        PhyMemLbl.TabIndex = 4
        PhyMemLbl.Text = "—"
        ' 
        ' PhysFreeCapLbl
        ' 
        PhysFreeCapLbl.AutoSize = True
        PhysFreeCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        PhysFreeCapLbl.Location = New Point(440, 18)
        PhysFreeCapLbl.Name = "PhysFreeCapLbl"
        PhysFreeCapLbl.Size = New Size(32, 16)
        PhysFreeCapLbl.TabIndex = 5
        PhysFreeCapLbl.Text = "Free:"
        ' 
        ' PerPhyLbl
        ' 
        PerPhyLbl.AutoSize = True
        PerPhyLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        PerPhyLbl.Location = New Point(478, 18)
        PerPhyLbl.Name = "PerPhyLbl"
        PerPhyLbl.Size = New Size(20, 16)
        PerPhyLbl.TabIndex = 6
        PerPhyLbl.Text = "—"
        ' 
        ' PhysMemBar
        ' 
        PhysMemBar.Location = New Point(8, 38)
        PhysMemBar.Name = "PhysMemBar"
        PhysMemBar.Size = New Size(672, 20)
        PhysMemBar.Style = ProgressBarStyle.Continuous
        PhysMemBar.TabIndex = 7
        ' 
        ' VirtHdrLbl
        ' 
        VirtHdrLbl.AutoSize = True
        VirtHdrLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold Or FontStyle.Underline)
        VirtHdrLbl.Location = New Point(8, 68)
        VirtHdrLbl.Name = "VirtHdrLbl"
        VirtHdrLbl.Size = New Size(96, 16)
        VirtHdrLbl.TabIndex = 8
        VirtHdrLbl.Text = "Virtual Memory"
        ' 
        ' VirtTotalCapLbl
        ' 
        VirtTotalCapLbl.AutoSize = True
        VirtTotalCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        VirtTotalCapLbl.Location = New Point(118, 68)
        VirtTotalCapLbl.Name = "VirtTotalCapLbl"
        VirtTotalCapLbl.Size = New Size(35, 16)
        VirtTotalCapLbl.TabIndex = 9
        VirtTotalCapLbl.Text = "Total:"
        ' 
        ' TotVirtLbl
        ' 
        TotVirtLbl.AutoSize = True
        TotVirtLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        TotVirtLbl.Location = New Point(160, 68)
        TotVirtLbl.Name = "TotVirtLbl"
        TotVirtLbl.Size = New Size(20, 16)
        TotVirtLbl.TabIndex = 10
        TotVirtLbl.Text = "—"
        ' 
        ' VirtAvailCapLbl
        ' 
        VirtAvailCapLbl.AutoSize = True
        VirtAvailCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        VirtAvailCapLbl.Location = New Point(268, 68)
        VirtAvailCapLbl.Name = "VirtAvailCapLbl"
        VirtAvailCapLbl.Size = New Size(58, 16)
        VirtAvailCapLbl.TabIndex = 11
        VirtAvailCapLbl.Text = "Available:"
        ' 
        ' VirtMemLbl
        ' 
        VirtMemLbl.AutoSize = True
        VirtMemLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        VirtMemLbl.Location = New Point(332, 68)
        VirtMemLbl.Name = "VirtMemLbl"
        VirtMemLbl.Size = New Size(20, 16)
        VirtMemLbl.TabIndex = 12
        VirtMemLbl.Text = "—"
        ' 
        ' VirtFreeCapLbl
        ' 
        VirtFreeCapLbl.AutoSize = True
        VirtFreeCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        VirtFreeCapLbl.Location = New Point(440, 68)
        VirtFreeCapLbl.Name = "VirtFreeCapLbl"
        VirtFreeCapLbl.Size = New Size(32, 16)
        VirtFreeCapLbl.TabIndex = 13
        VirtFreeCapLbl.Text = "Free:"
        ' 
        ' PerVirtMemLbl
        ' 
        PerVirtMemLbl.AutoSize = True
        PerVirtMemLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        PerVirtMemLbl.Location = New Point(478, 68)
        PerVirtMemLbl.Name = "PerVirtMemLbl"
        PerVirtMemLbl.Size = New Size(20, 16)
        PerVirtMemLbl.TabIndex = 14
        PerVirtMemLbl.Text = "—"
        ' 
        ' VirtMemBar
        ' 
        VirtMemBar.Location = New Point(8, 88)
        VirtMemBar.Name = "VirtMemBar"
        VirtMemBar.Size = New Size(672, 20)
        VirtMemBar.Style = ProgressBarStyle.Continuous
        VirtMemBar.TabIndex = 15
        ' 
        ' GrpAppDiag
        ' 
        GrpAppDiag.Controls.Add(LOHSizeTextLbl)
        GrpAppDiag.Controls.Add(FragTxtLbl)
        GrpAppDiag.Controls.Add(FragLbl)
        GrpAppDiag.Controls.Add(LOHSizeLbl)
        GrpAppDiag.Controls.Add(CPUCapLbl)
        GrpAppDiag.Controls.Add(CPUPercentLbl)
        GrpAppDiag.Controls.Add(CPUBar)
        GrpAppDiag.Controls.Add(PBCapLbl)
        GrpAppDiag.Controls.Add(PrivateBytesLbl)
        GrpAppDiag.Controls.Add(PrivBytesBar)
        GrpAppDiag.Controls.Add(MaxPBCapLbl)
        GrpAppDiag.Controls.Add(MaxPrivateLbl)
        GrpAppDiag.Controls.Add(MinPBCapLbl)
        GrpAppDiag.Controls.Add(MinPrivateLbl)
        GrpAppDiag.Controls.Add(GrowthCapLbl)
        GrpAppDiag.Controls.Add(DiffPrivateLbl)
        GrpAppDiag.Controls.Add(WrkSetCapLbl)
        GrpAppDiag.Controls.Add(WorkingSetLbl)
        GrpAppDiag.Controls.Add(PeakWSCapLbl)
        GrpAppDiag.Controls.Add(PeakWSLbl)
        GrpAppDiag.Controls.Add(MgdHeapCapLbl)
        GrpAppDiag.Controls.Add(ManagedHeapLbl)
        GrpAppDiag.Controls.Add(ManagedHeapBar)
        GrpAppDiag.Controls.Add(ThreadCapLbl)
        GrpAppDiag.Controls.Add(ThreadCntLbl)
        GrpAppDiag.Controls.Add(HandleCapLbl)
        GrpAppDiag.Controls.Add(HandleCnt)
        GrpAppDiag.Controls.Add(GCGen0CapLbl)
        GrpAppDiag.Controls.Add(GCGen0Lbl)
        GrpAppDiag.Controls.Add(GCGen1CapLbl)
        GrpAppDiag.Controls.Add(GCGen1Lbl)
        GrpAppDiag.Controls.Add(GCGen2CapLbl)
        GrpAppDiag.Controls.Add(GCGen2Lbl)
        GrpAppDiag.Controls.Add(Gen2NoteLbl)
        GrpAppDiag.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GrpAppDiag.Location = New Point(6, 329)
        GrpAppDiag.Name = "GrpAppDiag"
        GrpAppDiag.Size = New Size(688, 272)
        GrpAppDiag.TabIndex = 3
        GrpAppDiag.TabStop = False
        GrpAppDiag.Text = "Application Diagnostics"
        ' 
        ' LOHSizeTextLbl
        ' 
        LOHSizeTextLbl.AutoSize = True
        LOHSizeTextLbl.Font = New Font("Segoe UI Variable Text", 9F)
        LOHSizeTextLbl.Location = New Point(507, 151)
        LOHSizeTextLbl.Name = "LOHSizeTextLbl"
        LOHSizeTextLbl.Size = New Size(58, 16)
        LOHSizeTextLbl.TabIndex = 33
        LOHSizeTextLbl.Text = "LOH Size:"
        ' 
        ' FragTxtLbl
        ' 
        FragTxtLbl.AutoSize = True
        FragTxtLbl.Font = New Font("Segoe UI Variable Text", 9F)
        FragTxtLbl.Location = New Point(454, 130)
        FragTxtLbl.Name = "FragTxtLbl"
        FragTxtLbl.Size = New Size(111, 16)
        FragTxtLbl.TabIndex = 32
        FragTxtLbl.Text = "Fragmentation Size:"
        ' 
        ' FragLbl
        ' 
        FragLbl.AutoSize = True
        FragLbl.Font = New Font("Segoe UI Variable Text", 9F)
        FragLbl.Location = New Point(571, 130)
        FragLbl.Name = "FragLbl"
        FragLbl.Size = New Size(29, 16)
        FragLbl.TabIndex = 31
        FragLbl.Text = "XXX"
        ' 
        ' LOHSizeLbl
        ' 
        LOHSizeLbl.AutoSize = True
        LOHSizeLbl.Font = New Font("Segoe UI Variable Text", 9F)
        LOHSizeLbl.Location = New Point(571, 151)
        LOHSizeLbl.Name = "LOHSizeLbl"
        LOHSizeLbl.Size = New Size(29, 16)
        LOHSizeLbl.TabIndex = 30
        LOHSizeLbl.Text = "XXX"
        ' 
        ' CPUCapLbl
        ' 
        CPUCapLbl.AutoSize = True
        CPUCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        CPUCapLbl.Location = New Point(8, 20)
        CPUCapLbl.Name = "CPUCapLbl"
        CPUCapLbl.Size = New Size(122, 16)
        CPUCapLbl.TabIndex = 0
        CPUCapLbl.Text = "CPU Usage (all cores):"
        ' 
        ' CPUPercentLbl
        ' 
        CPUPercentLbl.AutoSize = True
        CPUPercentLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        CPUPercentLbl.Location = New Point(166, 20)
        CPUPercentLbl.Name = "CPUPercentLbl"
        CPUPercentLbl.Size = New Size(20, 16)
        CPUPercentLbl.TabIndex = 1
        CPUPercentLbl.Text = "—"
        ' 
        ' CPUBar
        ' 
        CPUBar.Location = New Point(8, 38)
        CPUBar.Name = "CPUBar"
        CPUBar.Size = New Size(672, 18)
        CPUBar.Style = ProgressBarStyle.Continuous
        CPUBar.TabIndex = 2
        ' 
        ' PBCapLbl
        ' 
        PBCapLbl.AutoSize = True
        PBCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        PBCapLbl.Location = New Point(8, 64)
        PBCapLbl.Name = "PBCapLbl"
        PBCapLbl.Size = New Size(126, 16)
        PBCapLbl.TabIndex = 3
        PBCapLbl.Text = "Private Bytes (current):"
        ' 
        ' PrivateBytesLbl
        ' 
        PrivateBytesLbl.AutoSize = True
        PrivateBytesLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        PrivateBytesLbl.Location = New Point(172, 64)
        PrivateBytesLbl.Name = "PrivateBytesLbl"
        PrivateBytesLbl.Size = New Size(20, 16)
        PrivateBytesLbl.TabIndex = 4
        PrivateBytesLbl.Text = "—"
        ' 
        ' PrivBytesBar
        ' 
        PrivBytesBar.Location = New Point(8, 82)
        PrivBytesBar.Name = "PrivBytesBar"
        PrivBytesBar.Size = New Size(672, 18)
        PrivBytesBar.Style = ProgressBarStyle.Continuous
        PrivBytesBar.TabIndex = 5
        ' 
        ' MaxPBCapLbl
        ' 
        MaxPBCapLbl.AutoSize = True
        MaxPBCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        MaxPBCapLbl.Location = New Point(8, 108)
        MaxPBCapLbl.Name = "MaxPBCapLbl"
        MaxPBCapLbl.Size = New Size(35, 16)
        MaxPBCapLbl.TabIndex = 6
        MaxPBCapLbl.Text = "Peak:"
        ' 
        ' MaxPrivateLbl
        ' 
        MaxPrivateLbl.AutoSize = True
        MaxPrivateLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        MaxPrivateLbl.Location = New Point(48, 108)
        MaxPrivateLbl.Name = "MaxPrivateLbl"
        MaxPrivateLbl.Size = New Size(20, 16)
        MaxPrivateLbl.TabIndex = 7
        MaxPrivateLbl.Text = "—"
        ' 
        ' MinPBCapLbl
        ' 
        MinPBCapLbl.AutoSize = True
        MinPBCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        MinPBCapLbl.Location = New Point(178, 108)
        MinPBCapLbl.Name = "MinPBCapLbl"
        MinPBCapLbl.Size = New Size(31, 16)
        MinPBCapLbl.TabIndex = 8
        MinPBCapLbl.Text = "Min:"
        ' 
        ' MinPrivateLbl
        ' 
        MinPrivateLbl.AutoSize = True
        MinPrivateLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        MinPrivateLbl.Location = New Point(212, 108)
        MinPrivateLbl.Name = "MinPrivateLbl"
        MinPrivateLbl.Size = New Size(20, 16)
        MinPrivateLbl.TabIndex = 9
        MinPrivateLbl.Text = "—"
        ' 
        ' GrowthCapLbl
        ' 
        GrowthCapLbl.AutoSize = True
        GrowthCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        GrowthCapLbl.Location = New Point(305, 108)
        GrowthCapLbl.Name = "GrowthCapLbl"
        GrowthCapLbl.Size = New Size(114, 16)
        GrowthCapLbl.TabIndex = 10
        GrowthCapLbl.Text = "Growth (Peak−Min):"
        ' 
        ' DiffPrivateLbl
        ' 
        DiffPrivateLbl.AutoSize = True
        DiffPrivateLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        DiffPrivateLbl.Location = New Point(425, 108)
        DiffPrivateLbl.Name = "DiffPrivateLbl"
        DiffPrivateLbl.Size = New Size(20, 16)
        DiffPrivateLbl.TabIndex = 11
        DiffPrivateLbl.Text = "—"
        ' 
        ' WrkSetCapLbl
        ' 
        WrkSetCapLbl.AutoSize = True
        WrkSetCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        WrkSetCapLbl.Location = New Point(8, 130)
        WrkSetCapLbl.Name = "WrkSetCapLbl"
        WrkSetCapLbl.Size = New Size(75, 16)
        WrkSetCapLbl.TabIndex = 12
        WrkSetCapLbl.Text = "Working Set:"
        ' 
        ' WorkingSetLbl
        ' 
        WorkingSetLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        WorkingSetLbl.Location = New Point(88, 130)
        WorkingSetLbl.Name = "WorkingSetLbl"
        WorkingSetLbl.Size = New Size(120, 16)
        WorkingSetLbl.TabIndex = 13
        WorkingSetLbl.Text = "—"
        ' 
        ' PeakWSCapLbl
        ' 
        PeakWSCapLbl.AutoSize = True
        PeakWSCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        PeakWSCapLbl.Location = New Point(218, 130)
        PeakWSCapLbl.Name = "PeakWSCapLbl"
        PeakWSCapLbl.Size = New Size(56, 16)
        PeakWSCapLbl.TabIndex = 14
        PeakWSCapLbl.Text = "Peak WS:"
        ' 
        ' PeakWSLbl
        ' 
        PeakWSLbl.AutoSize = True
        PeakWSLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        PeakWSLbl.Location = New Point(282, 130)
        PeakWSLbl.Name = "PeakWSLbl"
        PeakWSLbl.Size = New Size(20, 16)
        PeakWSLbl.TabIndex = 15
        PeakWSLbl.Text = "—"
        ' 
        ' MgdHeapCapLbl
        ' 
        MgdHeapCapLbl.AutoSize = True
        MgdHeapCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        MgdHeapCapLbl.Location = New Point(8, 152)
        MgdHeapCapLbl.Name = "MgdHeapCapLbl"
        MgdHeapCapLbl.Size = New Size(125, 16)
        MgdHeapCapLbl.TabIndex = 16
        MgdHeapCapLbl.Text = "Managed Heap (.NET):"
        ' 
        ' ManagedHeapLbl
        ' 
        ManagedHeapLbl.AutoSize = True
        ManagedHeapLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        ManagedHeapLbl.Location = New Point(152, 152)
        ManagedHeapLbl.Name = "ManagedHeapLbl"
        ManagedHeapLbl.Size = New Size(20, 16)
        ManagedHeapLbl.TabIndex = 17
        ManagedHeapLbl.Text = "—"
        ' 
        ' ManagedHeapBar
        ' 
        ManagedHeapBar.Location = New Point(8, 170)
        ManagedHeapBar.Name = "ManagedHeapBar"
        ManagedHeapBar.Size = New Size(672, 18)
        ManagedHeapBar.Style = ProgressBarStyle.Continuous
        ManagedHeapBar.TabIndex = 18
        ' 
        ' ThreadCapLbl
        ' 
        ThreadCapLbl.AutoSize = True
        ThreadCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        ThreadCapLbl.Location = New Point(8, 196)
        ThreadCapLbl.Name = "ThreadCapLbl"
        ThreadCapLbl.Size = New Size(51, 16)
        ThreadCapLbl.TabIndex = 19
        ThreadCapLbl.Text = "Threads:"
        ' 
        ' ThreadCntLbl
        ' 
        ThreadCntLbl.AutoSize = True
        ThreadCntLbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        ThreadCntLbl.Location = New Point(68, 196)
        ThreadCntLbl.Name = "ThreadCntLbl"
        ThreadCntLbl.Size = New Size(20, 16)
        ThreadCntLbl.TabIndex = 20
        ThreadCntLbl.Text = "—"
        ' 
        ' HandleCapLbl
        ' 
        HandleCapLbl.AutoSize = True
        HandleCapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        HandleCapLbl.Location = New Point(158, 196)
        HandleCapLbl.Name = "HandleCapLbl"
        HandleCapLbl.Size = New Size(84, 16)
        HandleCapLbl.TabIndex = 21
        HandleCapLbl.Text = "Open Handles:"
        ' 
        ' HandleCnt
        ' 
        HandleCnt.AutoSize = True
        HandleCnt.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        HandleCnt.Location = New Point(258, 196)
        HandleCnt.Name = "HandleCnt"
        HandleCnt.Size = New Size(20, 16)
        HandleCnt.TabIndex = 22
        HandleCnt.Text = "—"
        ' 
        ' GCGen0CapLbl
        ' 
        GCGen0CapLbl.AutoSize = True
        GCGen0CapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        GCGen0CapLbl.Location = New Point(8, 218)
        GCGen0CapLbl.Name = "GCGen0CapLbl"
        GCGen0CapLbl.Size = New Size(59, 16)
        GCGen0CapLbl.TabIndex = 23
        GCGen0CapLbl.Text = "GC Gen 0:"
        ' 
        ' GCGen0Lbl
        ' 
        GCGen0Lbl.AutoSize = True
        GCGen0Lbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GCGen0Lbl.Location = New Point(72, 218)
        GCGen0Lbl.Name = "GCGen0Lbl"
        GCGen0Lbl.Size = New Size(20, 16)
        GCGen0Lbl.TabIndex = 24
        GCGen0Lbl.Text = "—"
        ' 
        ' GCGen1CapLbl
        ' 
        GCGen1CapLbl.AutoSize = True
        GCGen1CapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        GCGen1CapLbl.Location = New Point(142, 218)
        GCGen1CapLbl.Name = "GCGen1CapLbl"
        GCGen1CapLbl.Size = New Size(38, 16)
        GCGen1CapLbl.TabIndex = 25
        GCGen1CapLbl.Text = "Gen 1:"
        ' 
        ' GCGen1Lbl
        ' 
        GCGen1Lbl.AutoSize = True
        GCGen1Lbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GCGen1Lbl.Location = New Point(186, 218)
        GCGen1Lbl.Name = "GCGen1Lbl"
        GCGen1Lbl.Size = New Size(20, 16)
        GCGen1Lbl.TabIndex = 26
        GCGen1Lbl.Text = "—"
        ' 
        ' GCGen2CapLbl
        ' 
        GCGen2CapLbl.AutoSize = True
        GCGen2CapLbl.Font = New Font("Segoe UI Variable Display", 9F)
        GCGen2CapLbl.Location = New Point(256, 218)
        GCGen2CapLbl.Name = "GCGen2CapLbl"
        GCGen2CapLbl.Size = New Size(83, 16)
        GCGen2CapLbl.TabIndex = 27
        GCGen2CapLbl.Text = "Gen 2 (watch):"
        ' 
        ' GCGen2Lbl
        ' 
        GCGen2Lbl.AutoSize = True
        GCGen2Lbl.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GCGen2Lbl.Location = New Point(360, 218)
        GCGen2Lbl.Name = "GCGen2Lbl"
        GCGen2Lbl.Size = New Size(20, 16)
        GCGen2Lbl.TabIndex = 28
        GCGen2Lbl.Text = "—"
        ' 
        ' Gen2NoteLbl
        ' 
        Gen2NoteLbl.Font = New Font("Segoe UI Variable Display", 8F, FontStyle.Italic)
        Gen2NoteLbl.ForeColor = Color.DimGray
        Gen2NoteLbl.Location = New Point(8, 238)
        Gen2NoteLbl.Name = "Gen2NoteLbl"
        Gen2NoteLbl.Size = New Size(672, 28)
        Gen2NoteLbl.TabIndex = 29
        Gen2NoteLbl.Text = "ⓘ  Gen 2 collections are expensive. A steadily rising count indicates managed memory pressure or a possible leak."
        ' 
        ' GrpDiagMsg
        ' 
        GrpDiagMsg.Controls.Add(DiagMsgLbl)
        GrpDiagMsg.Font = New Font("Segoe UI Variable Display", 9F, FontStyle.Bold)
        GrpDiagMsg.Location = New Point(6, 607)
        GrpDiagMsg.Name = "GrpDiagMsg"
        GrpDiagMsg.Size = New Size(688, 310)
        GrpDiagMsg.TabIndex = 4
        GrpDiagMsg.TabStop = False
        GrpDiagMsg.Text = "Diagnostic Assessment"
        ' 
        ' DiagMsgLbl
        ' 
        DiagMsgLbl.Font = New Font("Segoe UI Variable Display", 8.5F)
        DiagMsgLbl.Location = New Point(6, 34)
        DiagMsgLbl.Name = "DiagMsgLbl"
        DiagMsgLbl.Size = New Size(672, 284)
        DiagMsgLbl.TabIndex = 0
        DiagMsgLbl.Text = "Collecting initial sample — please wait…"
        ' 
        ' ReturnBtn
        ' 
        ReturnBtn.Font = New Font("Segoe UI Variable Display", 12F, FontStyle.Bold)
        ReturnBtn.Location = New Point(281, 947)
        ReturnBtn.Name = "ReturnBtn"
        ReturnBtn.Size = New Size(130, 48)
        ReturnBtn.TabIndex = 0
        ReturnBtn.Text = "Close"
        ReturnBtn.UseVisualStyleBackColor = True
        ' 
        ' PCDiagnostics
        ' 
        AutoScaleDimensions = New SizeF(7F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(700, 1005)
        ControlBox = False
        Controls.Add(GrpOS)
        Controls.Add(HealthPanel)
        Controls.Add(GrpSysMem)
        Controls.Add(GrpAppDiag)
        Controls.Add(GrpDiagMsg)
        Controls.Add(ReturnBtn)
        Font = New Font("Segoe UI Variable Display", 9F)
        Name = "PCDiagnostics"
        Text = "PC & Application Diagnostics"
        GrpOS.ResumeLayout(False)
        HealthPanel.ResumeLayout(False)
        GrpSysMem.ResumeLayout(False)
        GrpSysMem.PerformLayout()
        GrpAppDiag.ResumeLayout(False)
        GrpAppDiag.PerformLayout()
        GrpDiagMsg.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents PCSystemTimer As Timer
    Friend WithEvents DiagToolTip As ToolTip
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents GrpOS As GroupBox
    Friend WithEvents HealthPanel As Panel
    Friend WithEvents GrpSysMem As GroupBox
    Friend WithEvents GrpAppDiag As GroupBox
    Friend WithEvents GrpDiagMsg As GroupBox
    Friend WithEvents HealthDotLbl As Label
    Friend WithEvents HealthTitleLbl As Label
    Friend WithEvents HealthStatusLbl As Label
    Friend WithEvents HealthMsgLbl As Label
    Friend WithEvents OSNameCapLbl As Label
    Friend WithEvents OpSysLbl As Label
    Friend WithEvents OSPlatCapLbl As Label
    Friend WithEvents OpSysPlatLbl As Label
    Friend WithEvents OSVerCapLbl As Label
    Friend WithEvents OSVersionLbl As Label
    Friend WithEvents ProcCntCapLbl As Label
    Friend WithEvents ProcessorCntLbl As Label
    Friend WithEvents UptimeCapLbl As Label
    Friend WithEvents UptimeLbl As Label
    Friend WithEvents PhysHdrLbl As Label
    Friend WithEvents PhysTotalCapLbl As Label
    Friend WithEvents TotalPhLbl As Label
    Friend WithEvents PhysAvailCapLbl As Label
    Friend WithEvents PhyMemLbl As Label
    Friend WithEvents PhysFreeCapLbl As Label
    Friend WithEvents PerPhyLbl As Label
    Friend WithEvents PhysMemBar As ProgressBar
    Friend WithEvents VirtHdrLbl As Label
    Friend WithEvents VirtTotalCapLbl As Label
    Friend WithEvents TotVirtLbl As Label
    Friend WithEvents VirtAvailCapLbl As Label
    Friend WithEvents VirtMemLbl As Label
    Friend WithEvents VirtFreeCapLbl As Label
    Friend WithEvents PerVirtMemLbl As Label
    Friend WithEvents VirtMemBar As ProgressBar
    Friend WithEvents CPUCapLbl As Label
    Friend WithEvents CPUPercentLbl As Label
    Friend WithEvents CPUBar As ProgressBar
    Friend WithEvents PBCapLbl As Label
    Friend WithEvents PrivateBytesLbl As Label
    Friend WithEvents PrivBytesBar As ProgressBar
    Friend WithEvents MaxPBCapLbl As Label
    Friend WithEvents MaxPrivateLbl As Label
    Friend WithEvents MinPBCapLbl As Label
    Friend WithEvents MinPrivateLbl As Label
    Friend WithEvents GrowthCapLbl As Label
    Friend WithEvents DiffPrivateLbl As Label
    Friend WithEvents WrkSetCapLbl As Label
    Friend WithEvents WorkingSetLbl As Label
    Friend WithEvents PeakWSCapLbl As Label
    Friend WithEvents PeakWSLbl As Label
    Friend WithEvents MgdHeapCapLbl As Label
    Friend WithEvents ManagedHeapLbl As Label
    Friend WithEvents ManagedHeapBar As ProgressBar
    Friend WithEvents ThreadCapLbl As Label
    Friend WithEvents ThreadCntLbl As Label
    Friend WithEvents HandleCapLbl As Label
    Friend WithEvents HandleCnt As Label
    Friend WithEvents GCGen0CapLbl As Label
    Friend WithEvents GCGen0Lbl As Label
    Friend WithEvents GCGen1CapLbl As Label
    Friend WithEvents GCGen1Lbl As Label
    Friend WithEvents GCGen2CapLbl As Label
    Friend WithEvents GCGen2Lbl As Label
    Friend WithEvents Gen2NoteLbl As Label
    Friend WithEvents DiagMsgLbl As Label
    Friend WithEvents LOHSizeLbl As Label
    Friend WithEvents FragTxtLbl As Label
    Friend WithEvents FragLbl As Label
    Friend WithEvents LOHSizeTextLbl As Label
End Class
