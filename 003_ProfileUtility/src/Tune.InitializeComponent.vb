Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tune))
        Me.PIDGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.Zone1Lbl = New System.Windows.Forms.Label()
        Me.ZonePVLbl1 = New System.Windows.Forms.Label()
        Me.AutotuneaggLbl1 = New System.Windows.Forms.Label()
        Me.CascadeRangeGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.CascadeLbl1 = New System.Windows.Forms.Label()
        Me.FunctionCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.RangeLowLbl1 = New System.Windows.Forms.Label()
        Me.RangeLowBtn1 = New System.Windows.Forms.Button()
        Me.RangeHighLbl1 = New System.Windows.Forms.Label()
        Me.RangeHighBtn1 = New System.Windows.Forms.Button()
        Me.StartBtn1 = New System.Windows.Forms.Button()
        Me.SetpointLbl1 = New System.Windows.Forms.Label()
        Me.OuterPIDGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.OuterDBLbl1 = New System.Windows.Forms.Label()
        Me.OuterDBBtn1 = New System.Windows.Forms.Button()
        Me.OuterCoolPBBtn1 = New System.Windows.Forms.Button()
        Me.OuterIntLbl1 = New System.Windows.Forms.Label()
        Me.OuterIntBtn1 = New System.Windows.Forms.Button()
        Me.OuterHeatPBLbl1 = New System.Windows.Forms.Label()
        Me.OuterHeatPBBtn1 = New System.Windows.Forms.Button()
        Me.OuterCoolPBLbl1 = New System.Windows.Forms.Label()
        Me.OuterDerLbl1 = New System.Windows.Forms.Label()
        Me.OuterDerBtn1 = New System.Windows.Forms.Button()
        Me.SetpointBtn1 = New System.Windows.Forms.Button()
        Me.InnerPIDGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.CoolPBBtn1 = New System.Windows.Forms.Button()
        Me.IntLbl1 = New System.Windows.Forms.Label()
        Me.IntBtn1 = New System.Windows.Forms.Button()
        Me.HeatPBLbl1 = New System.Windows.Forms.Label()
        Me.HeatPBBtn1 = New System.Windows.Forms.Button()
        Me.DeadBandLbl1 = New System.Windows.Forms.Label()
        Me.CoolPBLbl1 = New System.Windows.Forms.Label()
        Me.DeadBandBtn1 = New System.Windows.Forms.Button()
        Me.DerLbl1 = New System.Windows.Forms.Label()
        Me.DerBtn1 = New System.Windows.Forms.Button()
        Me.AutoStatusValue1 = New System.Windows.Forms.Label()
        Me.AutoSPBtn1 = New System.Windows.Forms.Button()
        Me.AutoTuneLbl1 = New System.Windows.Forms.Label()
        Me.AutoCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.AutoStatusLbl1 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.PIDGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.Zone3Lbl = New System.Windows.Forms.Label()
        Me.ZonePVLbl3 = New System.Windows.Forms.Label()
        Me.SetpointLbl3 = New System.Windows.Forms.Label()
        Me.SetpointBtn3 = New System.Windows.Forms.Button()
        Me.AutoStatusValue3 = New System.Windows.Forms.Label()
        Me.AutoStatusLbl3 = New System.Windows.Forms.Label()
        Me.StartBtn3 = New System.Windows.Forms.Button()
        Me.AutotuneaggLbl3 = New System.Windows.Forms.Label()
        Me.AutoCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.AutoSPBtn3 = New System.Windows.Forms.Button()
        Me.AutoTuneLbl3 = New System.Windows.Forms.Label()
        Me.DeadBandBtn3 = New System.Windows.Forms.Button()
        Me.DeadBandLbl3 = New System.Windows.Forms.Label()
        Me.DirBtn3 = New System.Windows.Forms.Button()
        Me.DerLbl3 = New System.Windows.Forms.Label()
        Me.CoolPBBtn3 = New System.Windows.Forms.Button()
        Me.CoolPBLbl3 = New System.Windows.Forms.Label()
        Me.HeatPBBtn3 = New System.Windows.Forms.Button()
        Me.HeatPBLbl3 = New System.Windows.Forms.Label()
        Me.IntBtn3 = New System.Windows.Forms.Button()
        Me.IntLbl3 = New System.Windows.Forms.Label()
        Me.PIDGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.Zone4Lbl = New System.Windows.Forms.Label()
        Me.ZonePVLbl4 = New System.Windows.Forms.Label()
        Me.SetpointLbl4 = New System.Windows.Forms.Label()
        Me.AutoStatusValue4 = New System.Windows.Forms.Label()
        Me.SetpointBtn4 = New System.Windows.Forms.Button()
        Me.AutoStatusLbl4 = New System.Windows.Forms.Label()
        Me.StartBtn4 = New System.Windows.Forms.Button()
        Me.AutotuneaggLbl4 = New System.Windows.Forms.Label()
        Me.AutoCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.AutoSPBtn4 = New System.Windows.Forms.Button()
        Me.AutoTuneLbl4 = New System.Windows.Forms.Label()
        Me.DeadBandBtn4 = New System.Windows.Forms.Button()
        Me.DeadBandLbl4 = New System.Windows.Forms.Label()
        Me.DirBtn4 = New System.Windows.Forms.Button()
        Me.DerLbl4 = New System.Windows.Forms.Label()
        Me.CoolPBBtn4 = New System.Windows.Forms.Button()
        Me.CoolPBLbl4 = New System.Windows.Forms.Label()
        Me.HeatPBBtn4 = New System.Windows.Forms.Button()
        Me.HeatPBLbl4 = New System.Windows.Forms.Label()
        Me.IntBtn4 = New System.Windows.Forms.Button()
        Me.IntLbl4 = New System.Windows.Forms.Label()
        Me.PIDGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.Zone2Lbl = New System.Windows.Forms.Label()
        Me.ZonePVLbl2 = New System.Windows.Forms.Label()
        Me.AutotuneaggLbl2 = New System.Windows.Forms.Label()
        Me.CascadeRangeGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.CascadeLbl2 = New System.Windows.Forms.Label()
        Me.FunctionCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.RangeLowLbl2 = New System.Windows.Forms.Label()
        Me.RangeLowBtn2 = New System.Windows.Forms.Button()
        Me.RangeHighLbl2 = New System.Windows.Forms.Label()
        Me.RangeHighBtn2 = New System.Windows.Forms.Button()
        Me.SetpointLbl2 = New System.Windows.Forms.Label()
        Me.OuterPIDGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.OuterDBLbl2 = New System.Windows.Forms.Label()
        Me.OuterDBBtn2 = New System.Windows.Forms.Button()
        Me.OuterCoolPBBtn2 = New System.Windows.Forms.Button()
        Me.OuterIntLbl2 = New System.Windows.Forms.Label()
        Me.OuterIntBtn2 = New System.Windows.Forms.Button()
        Me.OuterHeatPBLbl2 = New System.Windows.Forms.Label()
        Me.OuterHeatPBBtn2 = New System.Windows.Forms.Button()
        Me.OuterCoolLbl2 = New System.Windows.Forms.Label()
        Me.OuterDerLbl2 = New System.Windows.Forms.Label()
        Me.OuterDerBtn2 = New System.Windows.Forms.Button()
        Me.SetpointBtn2 = New System.Windows.Forms.Button()
        Me.InnerPIDGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.CoolPBBtn2 = New System.Windows.Forms.Button()
        Me.IntLbl2 = New System.Windows.Forms.Label()
        Me.IntBtn2 = New System.Windows.Forms.Button()
        Me.HeatPBLbl2 = New System.Windows.Forms.Label()
        Me.HeatPBBtn2 = New System.Windows.Forms.Button()
        Me.CoolPBLbl2 = New System.Windows.Forms.Label()
        Me.DerLbl2 = New System.Windows.Forms.Label()
        Me.DerBtn2 = New System.Windows.Forms.Button()
        Me.DeadBandBtn2 = New System.Windows.Forms.Button()
        Me.DeadBandLbl2 = New System.Windows.Forms.Label()
        Me.AutoStatusValue2 = New System.Windows.Forms.Label()
        Me.AutoSPBtn2 = New System.Windows.Forms.Button()
        Me.AutoStatusLbl2 = New System.Windows.Forms.Label()
        Me.AutoTuneLbl2 = New System.Windows.Forms.Label()
        Me.StartBtn2 = New System.Windows.Forms.Button()
        Me.AutoCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.PIDGrpBx1.SuspendLayout()
        Me.CascadeRangeGrpBx1.SuspendLayout()
        Me.OuterPIDGrpBx1.SuspendLayout()
        Me.InnerPIDGrpBx1.SuspendLayout()
        Me.PIDGrpBx3.SuspendLayout()
        Me.PIDGrpBx4.SuspendLayout()
        Me.PIDGrpBx2.SuspendLayout()
        Me.CascadeRangeGrpBx2.SuspendLayout()
        Me.OuterPIDGrpBx2.SuspendLayout()
        Me.InnerPIDGrpBx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PIDGrpBx1
        '
        Me.PIDGrpBx1.Controls.Add(Me.Zone1Lbl)
        Me.PIDGrpBx1.Controls.Add(Me.ZonePVLbl1)
        Me.PIDGrpBx1.Controls.Add(Me.AutotuneaggLbl1)
        Me.PIDGrpBx1.Controls.Add(Me.CascadeRangeGrpBx1)
        Me.PIDGrpBx1.Controls.Add(Me.StartBtn1)
        Me.PIDGrpBx1.Controls.Add(Me.SetpointLbl1)
        Me.PIDGrpBx1.Controls.Add(Me.OuterPIDGrpBx1)
        Me.PIDGrpBx1.Controls.Add(Me.SetpointBtn1)
        Me.PIDGrpBx1.Controls.Add(Me.InnerPIDGrpBx1)
        Me.PIDGrpBx1.Controls.Add(Me.AutoStatusValue1)
        Me.PIDGrpBx1.Controls.Add(Me.AutoSPBtn1)
        Me.PIDGrpBx1.Controls.Add(Me.AutoTuneLbl1)
        Me.PIDGrpBx1.Controls.Add(Me.AutoCmboBx1)
        Me.PIDGrpBx1.Controls.Add(Me.AutoStatusLbl1)
        resources.ApplyResources(Me.PIDGrpBx1, "PIDGrpBx1")
        Me.PIDGrpBx1.Name = "PIDGrpBx1"
        Me.PIDGrpBx1.TabStop = False
        '
        'Zone1Lbl
        '
        resources.ApplyResources(Me.Zone1Lbl, "Zone1Lbl")
        Me.Zone1Lbl.Name = "Zone1Lbl"
        '
        'ZonePVLbl1
        '
        resources.ApplyResources(Me.ZonePVLbl1, "ZonePVLbl1")
        Me.ZonePVLbl1.ForeColor = System.Drawing.Color.Black
        Me.ZonePVLbl1.Name = "ZonePVLbl1"
        '
        'AutotuneaggLbl1
        '
        resources.ApplyResources(Me.AutotuneaggLbl1, "AutotuneaggLbl1")
        Me.AutotuneaggLbl1.Name = "AutotuneaggLbl1"
        '
        'CascadeRangeGrpBx1
        '
        Me.CascadeRangeGrpBx1.Controls.Add(Me.CascadeLbl1)
        Me.CascadeRangeGrpBx1.Controls.Add(Me.FunctionCmboBx1)
        Me.CascadeRangeGrpBx1.Controls.Add(Me.RangeLowLbl1)
        Me.CascadeRangeGrpBx1.Controls.Add(Me.RangeLowBtn1)
        Me.CascadeRangeGrpBx1.Controls.Add(Me.RangeHighLbl1)
        Me.CascadeRangeGrpBx1.Controls.Add(Me.RangeHighBtn1)
        resources.ApplyResources(Me.CascadeRangeGrpBx1, "CascadeRangeGrpBx1")
        Me.CascadeRangeGrpBx1.Name = "CascadeRangeGrpBx1"
        Me.CascadeRangeGrpBx1.TabStop = False
        '
        'CascadeLbl1
        '
        resources.ApplyResources(Me.CascadeLbl1, "CascadeLbl1")
        Me.CascadeLbl1.Name = "CascadeLbl1"
        '
        'FunctionCmboBx1
        '
        resources.ApplyResources(Me.FunctionCmboBx1, "FunctionCmboBx1")
        Me.FunctionCmboBx1.FormattingEnabled = True
        Me.FunctionCmboBx1.Items.AddRange(New Object() {resources.GetString("FunctionCmboBx1.Items"), resources.GetString("FunctionCmboBx1.Items1")})
        Me.FunctionCmboBx1.Name = "FunctionCmboBx1"
        '
        'RangeLowLbl1
        '
        resources.ApplyResources(Me.RangeLowLbl1, "RangeLowLbl1")
        Me.RangeLowLbl1.ForeColor = System.Drawing.Color.Black
        Me.RangeLowLbl1.Name = "RangeLowLbl1"
        '
        'RangeLowBtn1
        '
        Me.RangeLowBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.RangeLowBtn1, "RangeLowBtn1")
        Me.RangeLowBtn1.Name = "RangeLowBtn1"
        Me.RangeLowBtn1.UseVisualStyleBackColor = True
        '
        'RangeHighLbl1
        '
        resources.ApplyResources(Me.RangeHighLbl1, "RangeHighLbl1")
        Me.RangeHighLbl1.ForeColor = System.Drawing.Color.Black
        Me.RangeHighLbl1.Name = "RangeHighLbl1"
        '
        'RangeHighBtn1
        '
        Me.RangeHighBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.RangeHighBtn1, "RangeHighBtn1")
        Me.RangeHighBtn1.Name = "RangeHighBtn1"
        Me.RangeHighBtn1.UseVisualStyleBackColor = True
        '
        'StartBtn1
        '
        Me.StartBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.StartBtn1, "StartBtn1")
        Me.StartBtn1.Name = "StartBtn1"
        Me.StartBtn1.UseVisualStyleBackColor = True
        '
        'SetpointLbl1
        '
        resources.ApplyResources(Me.SetpointLbl1, "SetpointLbl1")
        Me.SetpointLbl1.ForeColor = System.Drawing.Color.Black
        Me.SetpointLbl1.Name = "SetpointLbl1"
        '
        'OuterPIDGrpBx1
        '
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterDBLbl1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterDBBtn1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterCoolPBBtn1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterIntLbl1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterIntBtn1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterHeatPBLbl1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterHeatPBBtn1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterCoolPBLbl1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterDerLbl1)
        Me.OuterPIDGrpBx1.Controls.Add(Me.OuterDerBtn1)
        resources.ApplyResources(Me.OuterPIDGrpBx1, "OuterPIDGrpBx1")
        Me.OuterPIDGrpBx1.Name = "OuterPIDGrpBx1"
        Me.OuterPIDGrpBx1.TabStop = False
        '
        'OuterDBLbl1
        '
        resources.ApplyResources(Me.OuterDBLbl1, "OuterDBLbl1")
        Me.OuterDBLbl1.ForeColor = System.Drawing.Color.Black
        Me.OuterDBLbl1.Name = "OuterDBLbl1"
        '
        'OuterDBBtn1
        '
        Me.OuterDBBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterDBBtn1, "OuterDBBtn1")
        Me.OuterDBBtn1.Name = "OuterDBBtn1"
        Me.OuterDBBtn1.UseVisualStyleBackColor = True
        '
        'OuterCoolPBBtn1
        '
        Me.OuterCoolPBBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterCoolPBBtn1, "OuterCoolPBBtn1")
        Me.OuterCoolPBBtn1.Name = "OuterCoolPBBtn1"
        Me.OuterCoolPBBtn1.UseVisualStyleBackColor = True
        '
        'OuterIntLbl1
        '
        resources.ApplyResources(Me.OuterIntLbl1, "OuterIntLbl1")
        Me.OuterIntLbl1.ForeColor = System.Drawing.Color.Black
        Me.OuterIntLbl1.Name = "OuterIntLbl1"
        '
        'OuterIntBtn1
        '
        Me.OuterIntBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterIntBtn1, "OuterIntBtn1")
        Me.OuterIntBtn1.Name = "OuterIntBtn1"
        Me.OuterIntBtn1.UseVisualStyleBackColor = True
        '
        'OuterHeatPBLbl1
        '
        resources.ApplyResources(Me.OuterHeatPBLbl1, "OuterHeatPBLbl1")
        Me.OuterHeatPBLbl1.ForeColor = System.Drawing.Color.Black
        Me.OuterHeatPBLbl1.Name = "OuterHeatPBLbl1"
        '
        'OuterHeatPBBtn1
        '
        Me.OuterHeatPBBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterHeatPBBtn1, "OuterHeatPBBtn1")
        Me.OuterHeatPBBtn1.Name = "OuterHeatPBBtn1"
        Me.OuterHeatPBBtn1.UseVisualStyleBackColor = True
        '
        'OuterCoolPBLbl1
        '
        resources.ApplyResources(Me.OuterCoolPBLbl1, "OuterCoolPBLbl1")
        Me.OuterCoolPBLbl1.ForeColor = System.Drawing.Color.Black
        Me.OuterCoolPBLbl1.Name = "OuterCoolPBLbl1"
        '
        'OuterDerLbl1
        '
        resources.ApplyResources(Me.OuterDerLbl1, "OuterDerLbl1")
        Me.OuterDerLbl1.ForeColor = System.Drawing.Color.Black
        Me.OuterDerLbl1.Name = "OuterDerLbl1"
        '
        'OuterDerBtn1
        '
        Me.OuterDerBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterDerBtn1, "OuterDerBtn1")
        Me.OuterDerBtn1.Name = "OuterDerBtn1"
        Me.OuterDerBtn1.UseVisualStyleBackColor = True
        '
        'SetpointBtn1
        '
        Me.SetpointBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SetpointBtn1, "SetpointBtn1")
        Me.SetpointBtn1.Name = "SetpointBtn1"
        Me.SetpointBtn1.UseVisualStyleBackColor = True
        '
        'InnerPIDGrpBx1
        '
        Me.InnerPIDGrpBx1.Controls.Add(Me.CoolPBBtn1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.IntLbl1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.IntBtn1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.HeatPBLbl1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.HeatPBBtn1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.DeadBandLbl1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.CoolPBLbl1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.DeadBandBtn1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.DerLbl1)
        Me.InnerPIDGrpBx1.Controls.Add(Me.DerBtn1)
        resources.ApplyResources(Me.InnerPIDGrpBx1, "InnerPIDGrpBx1")
        Me.InnerPIDGrpBx1.Name = "InnerPIDGrpBx1"
        Me.InnerPIDGrpBx1.TabStop = False
        '
        'CoolPBBtn1
        '
        Me.CoolPBBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.CoolPBBtn1, "CoolPBBtn1")
        Me.CoolPBBtn1.Name = "CoolPBBtn1"
        Me.CoolPBBtn1.UseVisualStyleBackColor = True
        '
        'IntLbl1
        '
        resources.ApplyResources(Me.IntLbl1, "IntLbl1")
        Me.IntLbl1.ForeColor = System.Drawing.Color.Black
        Me.IntLbl1.Name = "IntLbl1"
        '
        'IntBtn1
        '
        Me.IntBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.IntBtn1, "IntBtn1")
        Me.IntBtn1.Name = "IntBtn1"
        Me.IntBtn1.UseVisualStyleBackColor = True
        '
        'HeatPBLbl1
        '
        resources.ApplyResources(Me.HeatPBLbl1, "HeatPBLbl1")
        Me.HeatPBLbl1.ForeColor = System.Drawing.Color.Black
        Me.HeatPBLbl1.Name = "HeatPBLbl1"
        '
        'HeatPBBtn1
        '
        Me.HeatPBBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.HeatPBBtn1, "HeatPBBtn1")
        Me.HeatPBBtn1.Name = "HeatPBBtn1"
        Me.HeatPBBtn1.UseVisualStyleBackColor = True
        '
        'DeadBandLbl1
        '
        resources.ApplyResources(Me.DeadBandLbl1, "DeadBandLbl1")
        Me.DeadBandLbl1.ForeColor = System.Drawing.Color.Black
        Me.DeadBandLbl1.Name = "DeadBandLbl1"
        '
        'CoolPBLbl1
        '
        resources.ApplyResources(Me.CoolPBLbl1, "CoolPBLbl1")
        Me.CoolPBLbl1.ForeColor = System.Drawing.Color.Black
        Me.CoolPBLbl1.Name = "CoolPBLbl1"
        '
        'DeadBandBtn1
        '
        Me.DeadBandBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DeadBandBtn1, "DeadBandBtn1")
        Me.DeadBandBtn1.Name = "DeadBandBtn1"
        Me.DeadBandBtn1.UseVisualStyleBackColor = True
        '
        'DerLbl1
        '
        resources.ApplyResources(Me.DerLbl1, "DerLbl1")
        Me.DerLbl1.ForeColor = System.Drawing.Color.Black
        Me.DerLbl1.Name = "DerLbl1"
        '
        'DerBtn1
        '
        Me.DerBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DerBtn1, "DerBtn1")
        Me.DerBtn1.Name = "DerBtn1"
        Me.DerBtn1.UseVisualStyleBackColor = True
        '
        'AutoStatusValue1
        '
        Me.AutoStatusValue1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.AutoStatusValue1, "AutoStatusValue1")
        Me.AutoStatusValue1.ForeColor = System.Drawing.Color.Green
        Me.AutoStatusValue1.Name = "AutoStatusValue1"
        '
        'AutoSPBtn1
        '
        Me.AutoSPBtn1.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.AutoSPBtn1, "AutoSPBtn1")
        Me.AutoSPBtn1.Name = "AutoSPBtn1"
        Me.AutoSPBtn1.UseVisualStyleBackColor = True
        '
        'AutoTuneLbl1
        '
        resources.ApplyResources(Me.AutoTuneLbl1, "AutoTuneLbl1")
        Me.AutoTuneLbl1.ForeColor = System.Drawing.Color.Black
        Me.AutoTuneLbl1.Name = "AutoTuneLbl1"
        '
        'AutoCmboBx1
        '
        resources.ApplyResources(Me.AutoCmboBx1, "AutoCmboBx1")
        Me.AutoCmboBx1.FormattingEnabled = True
        Me.AutoCmboBx1.Items.AddRange(New Object() {resources.GetString("AutoCmboBx1.Items"), resources.GetString("AutoCmboBx1.Items1"), resources.GetString("AutoCmboBx1.Items2")})
        Me.AutoCmboBx1.Name = "AutoCmboBx1"
        '
        'AutoStatusLbl1
        '
        resources.ApplyResources(Me.AutoStatusLbl1, "AutoStatusLbl1")
        Me.AutoStatusLbl1.Name = "AutoStatusLbl1"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.ReturnBtn, "ReturnBtn")
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'PIDGrpBx3
        '
        Me.PIDGrpBx3.Controls.Add(Me.Zone3Lbl)
        Me.PIDGrpBx3.Controls.Add(Me.ZonePVLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.SetpointLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.SetpointBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.AutoStatusValue3)
        Me.PIDGrpBx3.Controls.Add(Me.AutoStatusLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.StartBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.AutotuneaggLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.AutoCmboBx3)
        Me.PIDGrpBx3.Controls.Add(Me.AutoSPBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.AutoTuneLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.DeadBandBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.DeadBandLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.DirBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.DerLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.CoolPBBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.CoolPBLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.HeatPBBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.HeatPBLbl3)
        Me.PIDGrpBx3.Controls.Add(Me.IntBtn3)
        Me.PIDGrpBx3.Controls.Add(Me.IntLbl3)
        resources.ApplyResources(Me.PIDGrpBx3, "PIDGrpBx3")
        Me.PIDGrpBx3.Name = "PIDGrpBx3"
        Me.PIDGrpBx3.TabStop = False
        '
        'Zone3Lbl
        '
        resources.ApplyResources(Me.Zone3Lbl, "Zone3Lbl")
        Me.Zone3Lbl.Name = "Zone3Lbl"
        '
        'ZonePVLbl3
        '
        resources.ApplyResources(Me.ZonePVLbl3, "ZonePVLbl3")
        Me.ZonePVLbl3.ForeColor = System.Drawing.Color.Black
        Me.ZonePVLbl3.Name = "ZonePVLbl3"
        '
        'SetpointLbl3
        '
        resources.ApplyResources(Me.SetpointLbl3, "SetpointLbl3")
        Me.SetpointLbl3.ForeColor = System.Drawing.Color.Black
        Me.SetpointLbl3.Name = "SetpointLbl3"
        '
        'SetpointBtn3
        '
        Me.SetpointBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SetpointBtn3, "SetpointBtn3")
        Me.SetpointBtn3.Name = "SetpointBtn3"
        Me.SetpointBtn3.UseVisualStyleBackColor = True
        '
        'AutoStatusValue3
        '
        Me.AutoStatusValue3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.AutoStatusValue3, "AutoStatusValue3")
        Me.AutoStatusValue3.ForeColor = System.Drawing.Color.Green
        Me.AutoStatusValue3.Name = "AutoStatusValue3"
        '
        'AutoStatusLbl3
        '
        resources.ApplyResources(Me.AutoStatusLbl3, "AutoStatusLbl3")
        Me.AutoStatusLbl3.Name = "AutoStatusLbl3"
        '
        'StartBtn3
        '
        Me.StartBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.StartBtn3, "StartBtn3")
        Me.StartBtn3.Name = "StartBtn3"
        Me.StartBtn3.UseVisualStyleBackColor = True
        '
        'AutotuneaggLbl3
        '
        resources.ApplyResources(Me.AutotuneaggLbl3, "AutotuneaggLbl3")
        Me.AutotuneaggLbl3.Name = "AutotuneaggLbl3"
        '
        'AutoCmboBx3
        '
        resources.ApplyResources(Me.AutoCmboBx3, "AutoCmboBx3")
        Me.AutoCmboBx3.FormattingEnabled = True
        Me.AutoCmboBx3.Items.AddRange(New Object() {resources.GetString("AutoCmboBx3.Items"), resources.GetString("AutoCmboBx3.Items1"), resources.GetString("AutoCmboBx3.Items2")})
        Me.AutoCmboBx3.Name = "AutoCmboBx3"
        '
        'AutoSPBtn3
        '
        Me.AutoSPBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.AutoSPBtn3, "AutoSPBtn3")
        Me.AutoSPBtn3.Name = "AutoSPBtn3"
        Me.AutoSPBtn3.UseVisualStyleBackColor = True
        '
        'AutoTuneLbl3
        '
        resources.ApplyResources(Me.AutoTuneLbl3, "AutoTuneLbl3")
        Me.AutoTuneLbl3.ForeColor = System.Drawing.Color.Black
        Me.AutoTuneLbl3.Name = "AutoTuneLbl3"
        '
        'DeadBandBtn3
        '
        Me.DeadBandBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DeadBandBtn3, "DeadBandBtn3")
        Me.DeadBandBtn3.Name = "DeadBandBtn3"
        Me.DeadBandBtn3.UseVisualStyleBackColor = True
        '
        'DeadBandLbl3
        '
        resources.ApplyResources(Me.DeadBandLbl3, "DeadBandLbl3")
        Me.DeadBandLbl3.ForeColor = System.Drawing.Color.Black
        Me.DeadBandLbl3.Name = "DeadBandLbl3"
        '
        'DirBtn3
        '
        Me.DirBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DirBtn3, "DirBtn3")
        Me.DirBtn3.Name = "DirBtn3"
        Me.DirBtn3.UseVisualStyleBackColor = True
        '
        'DerLbl3
        '
        resources.ApplyResources(Me.DerLbl3, "DerLbl3")
        Me.DerLbl3.ForeColor = System.Drawing.Color.Black
        Me.DerLbl3.Name = "DerLbl3"
        '
        'CoolPBBtn3
        '
        Me.CoolPBBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.CoolPBBtn3, "CoolPBBtn3")
        Me.CoolPBBtn3.Name = "CoolPBBtn3"
        Me.CoolPBBtn3.UseVisualStyleBackColor = True
        '
        'CoolPBLbl3
        '
        resources.ApplyResources(Me.CoolPBLbl3, "CoolPBLbl3")
        Me.CoolPBLbl3.ForeColor = System.Drawing.Color.Black
        Me.CoolPBLbl3.Name = "CoolPBLbl3"
        '
        'HeatPBBtn3
        '
        Me.HeatPBBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.HeatPBBtn3, "HeatPBBtn3")
        Me.HeatPBBtn3.Name = "HeatPBBtn3"
        Me.HeatPBBtn3.UseVisualStyleBackColor = True
        '
        'HeatPBLbl3
        '
        resources.ApplyResources(Me.HeatPBLbl3, "HeatPBLbl3")
        Me.HeatPBLbl3.ForeColor = System.Drawing.Color.Black
        Me.HeatPBLbl3.Name = "HeatPBLbl3"
        '
        'IntBtn3
        '
        Me.IntBtn3.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.IntBtn3, "IntBtn3")
        Me.IntBtn3.Name = "IntBtn3"
        Me.IntBtn3.UseVisualStyleBackColor = True
        '
        'IntLbl3
        '
        resources.ApplyResources(Me.IntLbl3, "IntLbl3")
        Me.IntLbl3.ForeColor = System.Drawing.Color.Black
        Me.IntLbl3.Name = "IntLbl3"
        '
        'PIDGrpBx4
        '
        Me.PIDGrpBx4.Controls.Add(Me.Zone4Lbl)
        Me.PIDGrpBx4.Controls.Add(Me.ZonePVLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.SetpointLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.AutoStatusValue4)
        Me.PIDGrpBx4.Controls.Add(Me.SetpointBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.AutoStatusLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.StartBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.AutotuneaggLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.AutoCmboBx4)
        Me.PIDGrpBx4.Controls.Add(Me.AutoSPBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.AutoTuneLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.DeadBandBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.DeadBandLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.DirBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.DerLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.CoolPBBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.CoolPBLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.HeatPBBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.HeatPBLbl4)
        Me.PIDGrpBx4.Controls.Add(Me.IntBtn4)
        Me.PIDGrpBx4.Controls.Add(Me.IntLbl4)
        resources.ApplyResources(Me.PIDGrpBx4, "PIDGrpBx4")
        Me.PIDGrpBx4.Name = "PIDGrpBx4"
        Me.PIDGrpBx4.TabStop = False
        '
        'Zone4Lbl
        '
        resources.ApplyResources(Me.Zone4Lbl, "Zone4Lbl")
        Me.Zone4Lbl.Name = "Zone4Lbl"
        '
        'ZonePVLbl4
        '
        resources.ApplyResources(Me.ZonePVLbl4, "ZonePVLbl4")
        Me.ZonePVLbl4.ForeColor = System.Drawing.Color.Black
        Me.ZonePVLbl4.Name = "ZonePVLbl4"
        '
        'SetpointLbl4
        '
        resources.ApplyResources(Me.SetpointLbl4, "SetpointLbl4")
        Me.SetpointLbl4.ForeColor = System.Drawing.Color.Black
        Me.SetpointLbl4.Name = "SetpointLbl4"
        '
        'AutoStatusValue4
        '
        Me.AutoStatusValue4.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.AutoStatusValue4, "AutoStatusValue4")
        Me.AutoStatusValue4.ForeColor = System.Drawing.Color.Green
        Me.AutoStatusValue4.Name = "AutoStatusValue4"
        '
        'SetpointBtn4
        '
        Me.SetpointBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SetpointBtn4, "SetpointBtn4")
        Me.SetpointBtn4.Name = "SetpointBtn4"
        Me.SetpointBtn4.UseVisualStyleBackColor = True
        '
        'AutoStatusLbl4
        '
        resources.ApplyResources(Me.AutoStatusLbl4, "AutoStatusLbl4")
        Me.AutoStatusLbl4.Name = "AutoStatusLbl4"
        '
        'StartBtn4
        '
        Me.StartBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.StartBtn4, "StartBtn4")
        Me.StartBtn4.Name = "StartBtn4"
        Me.StartBtn4.UseVisualStyleBackColor = True
        '
        'AutotuneaggLbl4
        '
        resources.ApplyResources(Me.AutotuneaggLbl4, "AutotuneaggLbl4")
        Me.AutotuneaggLbl4.Name = "AutotuneaggLbl4"
        '
        'AutoCmboBx4
        '
        resources.ApplyResources(Me.AutoCmboBx4, "AutoCmboBx4")
        Me.AutoCmboBx4.FormattingEnabled = True
        Me.AutoCmboBx4.Items.AddRange(New Object() {resources.GetString("AutoCmboBx4.Items"), resources.GetString("AutoCmboBx4.Items1"), resources.GetString("AutoCmboBx4.Items2")})
        Me.AutoCmboBx4.Name = "AutoCmboBx4"
        '
        'AutoSPBtn4
        '
        Me.AutoSPBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.AutoSPBtn4, "AutoSPBtn4")
        Me.AutoSPBtn4.Name = "AutoSPBtn4"
        Me.AutoSPBtn4.UseVisualStyleBackColor = True
        '
        'AutoTuneLbl4
        '
        resources.ApplyResources(Me.AutoTuneLbl4, "AutoTuneLbl4")
        Me.AutoTuneLbl4.ForeColor = System.Drawing.Color.Black
        Me.AutoTuneLbl4.Name = "AutoTuneLbl4"
        '
        'DeadBandBtn4
        '
        Me.DeadBandBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DeadBandBtn4, "DeadBandBtn4")
        Me.DeadBandBtn4.Name = "DeadBandBtn4"
        Me.DeadBandBtn4.UseVisualStyleBackColor = True
        '
        'DeadBandLbl4
        '
        resources.ApplyResources(Me.DeadBandLbl4, "DeadBandLbl4")
        Me.DeadBandLbl4.ForeColor = System.Drawing.Color.Black
        Me.DeadBandLbl4.Name = "DeadBandLbl4"
        '
        'DirBtn4
        '
        Me.DirBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DirBtn4, "DirBtn4")
        Me.DirBtn4.Name = "DirBtn4"
        Me.DirBtn4.UseVisualStyleBackColor = True
        '
        'DerLbl4
        '
        resources.ApplyResources(Me.DerLbl4, "DerLbl4")
        Me.DerLbl4.ForeColor = System.Drawing.Color.Black
        Me.DerLbl4.Name = "DerLbl4"
        '
        'CoolPBBtn4
        '
        Me.CoolPBBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.CoolPBBtn4, "CoolPBBtn4")
        Me.CoolPBBtn4.Name = "CoolPBBtn4"
        Me.CoolPBBtn4.UseVisualStyleBackColor = True
        '
        'CoolPBLbl4
        '
        resources.ApplyResources(Me.CoolPBLbl4, "CoolPBLbl4")
        Me.CoolPBLbl4.ForeColor = System.Drawing.Color.Black
        Me.CoolPBLbl4.Name = "CoolPBLbl4"
        '
        'HeatPBBtn4
        '
        Me.HeatPBBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.HeatPBBtn4, "HeatPBBtn4")
        Me.HeatPBBtn4.Name = "HeatPBBtn4"
        Me.HeatPBBtn4.UseVisualStyleBackColor = True
        '
        'HeatPBLbl4
        '
        resources.ApplyResources(Me.HeatPBLbl4, "HeatPBLbl4")
        Me.HeatPBLbl4.ForeColor = System.Drawing.Color.Black
        Me.HeatPBLbl4.Name = "HeatPBLbl4"
        '
        'IntBtn4
        '
        Me.IntBtn4.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.IntBtn4, "IntBtn4")
        Me.IntBtn4.Name = "IntBtn4"
        Me.IntBtn4.UseVisualStyleBackColor = True
        '
        'IntLbl4
        '
        resources.ApplyResources(Me.IntLbl4, "IntLbl4")
        Me.IntLbl4.ForeColor = System.Drawing.Color.Black
        Me.IntLbl4.Name = "IntLbl4"
        '
        'PIDGrpBx2
        '
        Me.PIDGrpBx2.Controls.Add(Me.Zone2Lbl)
        Me.PIDGrpBx2.Controls.Add(Me.ZonePVLbl2)
        Me.PIDGrpBx2.Controls.Add(Me.AutotuneaggLbl2)
        Me.PIDGrpBx2.Controls.Add(Me.CascadeRangeGrpBx2)
        Me.PIDGrpBx2.Controls.Add(Me.SetpointLbl2)
        Me.PIDGrpBx2.Controls.Add(Me.OuterPIDGrpBx2)
        Me.PIDGrpBx2.Controls.Add(Me.SetpointBtn2)
        Me.PIDGrpBx2.Controls.Add(Me.InnerPIDGrpBx2)
        Me.PIDGrpBx2.Controls.Add(Me.AutoStatusValue2)
        Me.PIDGrpBx2.Controls.Add(Me.AutoSPBtn2)
        Me.PIDGrpBx2.Controls.Add(Me.AutoStatusLbl2)
        Me.PIDGrpBx2.Controls.Add(Me.AutoTuneLbl2)
        Me.PIDGrpBx2.Controls.Add(Me.StartBtn2)
        Me.PIDGrpBx2.Controls.Add(Me.AutoCmboBx2)
        resources.ApplyResources(Me.PIDGrpBx2, "PIDGrpBx2")
        Me.PIDGrpBx2.Name = "PIDGrpBx2"
        Me.PIDGrpBx2.TabStop = False
        '
        'Zone2Lbl
        '
        resources.ApplyResources(Me.Zone2Lbl, "Zone2Lbl")
        Me.Zone2Lbl.Name = "Zone2Lbl"
        '
        'ZonePVLbl2
        '
        resources.ApplyResources(Me.ZonePVLbl2, "ZonePVLbl2")
        Me.ZonePVLbl2.ForeColor = System.Drawing.Color.Black
        Me.ZonePVLbl2.Name = "ZonePVLbl2"
        '
        'AutotuneaggLbl2
        '
        resources.ApplyResources(Me.AutotuneaggLbl2, "AutotuneaggLbl2")
        Me.AutotuneaggLbl2.Name = "AutotuneaggLbl2"
        '
        'CascadeRangeGrpBx2
        '
        Me.CascadeRangeGrpBx2.Controls.Add(Me.CascadeLbl2)
        Me.CascadeRangeGrpBx2.Controls.Add(Me.FunctionCmboBx2)
        Me.CascadeRangeGrpBx2.Controls.Add(Me.RangeLowLbl2)
        Me.CascadeRangeGrpBx2.Controls.Add(Me.RangeLowBtn2)
        Me.CascadeRangeGrpBx2.Controls.Add(Me.RangeHighLbl2)
        Me.CascadeRangeGrpBx2.Controls.Add(Me.RangeHighBtn2)
        resources.ApplyResources(Me.CascadeRangeGrpBx2, "CascadeRangeGrpBx2")
        Me.CascadeRangeGrpBx2.Name = "CascadeRangeGrpBx2"
        Me.CascadeRangeGrpBx2.TabStop = False
        '
        'CascadeLbl2
        '
        resources.ApplyResources(Me.CascadeLbl2, "CascadeLbl2")
        Me.CascadeLbl2.Name = "CascadeLbl2"
        '
        'FunctionCmboBx2
        '
        resources.ApplyResources(Me.FunctionCmboBx2, "FunctionCmboBx2")
        Me.FunctionCmboBx2.FormattingEnabled = True
        Me.FunctionCmboBx2.Items.AddRange(New Object() {resources.GetString("FunctionCmboBx2.Items"), resources.GetString("FunctionCmboBx2.Items1")})
        Me.FunctionCmboBx2.Name = "FunctionCmboBx2"
        '
        'RangeLowLbl2
        '
        resources.ApplyResources(Me.RangeLowLbl2, "RangeLowLbl2")
        Me.RangeLowLbl2.ForeColor = System.Drawing.Color.Black
        Me.RangeLowLbl2.Name = "RangeLowLbl2"
        '
        'RangeLowBtn2
        '
        Me.RangeLowBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.RangeLowBtn2, "RangeLowBtn2")
        Me.RangeLowBtn2.Name = "RangeLowBtn2"
        Me.RangeLowBtn2.UseVisualStyleBackColor = True
        '
        'RangeHighLbl2
        '
        resources.ApplyResources(Me.RangeHighLbl2, "RangeHighLbl2")
        Me.RangeHighLbl2.ForeColor = System.Drawing.Color.Black
        Me.RangeHighLbl2.Name = "RangeHighLbl2"
        '
        'RangeHighBtn2
        '
        Me.RangeHighBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.RangeHighBtn2, "RangeHighBtn2")
        Me.RangeHighBtn2.Name = "RangeHighBtn2"
        Me.RangeHighBtn2.UseVisualStyleBackColor = True
        '
        'SetpointLbl2
        '
        resources.ApplyResources(Me.SetpointLbl2, "SetpointLbl2")
        Me.SetpointLbl2.ForeColor = System.Drawing.Color.Black
        Me.SetpointLbl2.Name = "SetpointLbl2"
        '
        'OuterPIDGrpBx2
        '
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterDBLbl2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterDBBtn2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterCoolPBBtn2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterIntLbl2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterIntBtn2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterHeatPBLbl2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterHeatPBBtn2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterCoolLbl2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterDerLbl2)
        Me.OuterPIDGrpBx2.Controls.Add(Me.OuterDerBtn2)
        resources.ApplyResources(Me.OuterPIDGrpBx2, "OuterPIDGrpBx2")
        Me.OuterPIDGrpBx2.Name = "OuterPIDGrpBx2"
        Me.OuterPIDGrpBx2.TabStop = False
        '
        'OuterDBLbl2
        '
        resources.ApplyResources(Me.OuterDBLbl2, "OuterDBLbl2")
        Me.OuterDBLbl2.ForeColor = System.Drawing.Color.Black
        Me.OuterDBLbl2.Name = "OuterDBLbl2"
        '
        'OuterDBBtn2
        '
        Me.OuterDBBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterDBBtn2, "OuterDBBtn2")
        Me.OuterDBBtn2.Name = "OuterDBBtn2"
        Me.OuterDBBtn2.UseVisualStyleBackColor = True
        '
        'OuterCoolPBBtn2
        '
        Me.OuterCoolPBBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterCoolPBBtn2, "OuterCoolPBBtn2")
        Me.OuterCoolPBBtn2.Name = "OuterCoolPBBtn2"
        Me.OuterCoolPBBtn2.UseVisualStyleBackColor = True
        '
        'OuterIntLbl2
        '
        resources.ApplyResources(Me.OuterIntLbl2, "OuterIntLbl2")
        Me.OuterIntLbl2.ForeColor = System.Drawing.Color.Black
        Me.OuterIntLbl2.Name = "OuterIntLbl2"
        '
        'OuterIntBtn2
        '
        Me.OuterIntBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterIntBtn2, "OuterIntBtn2")
        Me.OuterIntBtn2.Name = "OuterIntBtn2"
        Me.OuterIntBtn2.UseVisualStyleBackColor = True
        '
        'OuterHeatPBLbl2
        '
        resources.ApplyResources(Me.OuterHeatPBLbl2, "OuterHeatPBLbl2")
        Me.OuterHeatPBLbl2.ForeColor = System.Drawing.Color.Black
        Me.OuterHeatPBLbl2.Name = "OuterHeatPBLbl2"
        '
        'OuterHeatPBBtn2
        '
        Me.OuterHeatPBBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterHeatPBBtn2, "OuterHeatPBBtn2")
        Me.OuterHeatPBBtn2.Name = "OuterHeatPBBtn2"
        Me.OuterHeatPBBtn2.UseVisualStyleBackColor = True
        '
        'OuterCoolLbl2
        '
        resources.ApplyResources(Me.OuterCoolLbl2, "OuterCoolLbl2")
        Me.OuterCoolLbl2.ForeColor = System.Drawing.Color.Black
        Me.OuterCoolLbl2.Name = "OuterCoolLbl2"
        '
        'OuterDerLbl2
        '
        resources.ApplyResources(Me.OuterDerLbl2, "OuterDerLbl2")
        Me.OuterDerLbl2.ForeColor = System.Drawing.Color.Black
        Me.OuterDerLbl2.Name = "OuterDerLbl2"
        '
        'OuterDerBtn2
        '
        Me.OuterDerBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.OuterDerBtn2, "OuterDerBtn2")
        Me.OuterDerBtn2.Name = "OuterDerBtn2"
        Me.OuterDerBtn2.UseVisualStyleBackColor = True
        '
        'SetpointBtn2
        '
        Me.SetpointBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SetpointBtn2, "SetpointBtn2")
        Me.SetpointBtn2.Name = "SetpointBtn2"
        Me.SetpointBtn2.UseVisualStyleBackColor = True
        '
        'InnerPIDGrpBx2
        '
        Me.InnerPIDGrpBx2.Controls.Add(Me.CoolPBBtn2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.IntLbl2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.IntBtn2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.HeatPBLbl2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.HeatPBBtn2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.CoolPBLbl2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.DerLbl2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.DerBtn2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.DeadBandBtn2)
        Me.InnerPIDGrpBx2.Controls.Add(Me.DeadBandLbl2)
        resources.ApplyResources(Me.InnerPIDGrpBx2, "InnerPIDGrpBx2")
        Me.InnerPIDGrpBx2.Name = "InnerPIDGrpBx2"
        Me.InnerPIDGrpBx2.TabStop = False
        '
        'CoolPBBtn2
        '
        Me.CoolPBBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.CoolPBBtn2, "CoolPBBtn2")
        Me.CoolPBBtn2.Name = "CoolPBBtn2"
        Me.CoolPBBtn2.UseVisualStyleBackColor = True
        '
        'IntLbl2
        '
        resources.ApplyResources(Me.IntLbl2, "IntLbl2")
        Me.IntLbl2.ForeColor = System.Drawing.Color.Black
        Me.IntLbl2.Name = "IntLbl2"
        '
        'IntBtn2
        '
        Me.IntBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.IntBtn2, "IntBtn2")
        Me.IntBtn2.Name = "IntBtn2"
        Me.IntBtn2.UseVisualStyleBackColor = True
        '
        'HeatPBLbl2
        '
        resources.ApplyResources(Me.HeatPBLbl2, "HeatPBLbl2")
        Me.HeatPBLbl2.ForeColor = System.Drawing.Color.Black
        Me.HeatPBLbl2.Name = "HeatPBLbl2"
        '
        'HeatPBBtn2
        '
        Me.HeatPBBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.HeatPBBtn2, "HeatPBBtn2")
        Me.HeatPBBtn2.Name = "HeatPBBtn2"
        Me.HeatPBBtn2.UseVisualStyleBackColor = True
        '
        'CoolPBLbl2
        '
        resources.ApplyResources(Me.CoolPBLbl2, "CoolPBLbl2")
        Me.CoolPBLbl2.ForeColor = System.Drawing.Color.Black
        Me.CoolPBLbl2.Name = "CoolPBLbl2"
        '
        'DerLbl2
        '
        resources.ApplyResources(Me.DerLbl2, "DerLbl2")
        Me.DerLbl2.ForeColor = System.Drawing.Color.Black
        Me.DerLbl2.Name = "DerLbl2"
        '
        'DerBtn2
        '
        Me.DerBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DerBtn2, "DerBtn2")
        Me.DerBtn2.Name = "DerBtn2"
        Me.DerBtn2.UseVisualStyleBackColor = True
        '
        'DeadBandBtn2
        '
        Me.DeadBandBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DeadBandBtn2, "DeadBandBtn2")
        Me.DeadBandBtn2.Name = "DeadBandBtn2"
        Me.DeadBandBtn2.UseVisualStyleBackColor = True
        '
        'DeadBandLbl2
        '
        resources.ApplyResources(Me.DeadBandLbl2, "DeadBandLbl2")
        Me.DeadBandLbl2.ForeColor = System.Drawing.Color.Black
        Me.DeadBandLbl2.Name = "DeadBandLbl2"
        '
        'AutoStatusValue2
        '
        Me.AutoStatusValue2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.AutoStatusValue2, "AutoStatusValue2")
        Me.AutoStatusValue2.ForeColor = System.Drawing.Color.Green
        Me.AutoStatusValue2.Name = "AutoStatusValue2"
        '
        'AutoSPBtn2
        '
        Me.AutoSPBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.AutoSPBtn2, "AutoSPBtn2")
        Me.AutoSPBtn2.Name = "AutoSPBtn2"
        Me.AutoSPBtn2.UseVisualStyleBackColor = True
        '
        'AutoStatusLbl2
        '
        resources.ApplyResources(Me.AutoStatusLbl2, "AutoStatusLbl2")
        Me.AutoStatusLbl2.Name = "AutoStatusLbl2"
        '
        'AutoTuneLbl2
        '
        resources.ApplyResources(Me.AutoTuneLbl2, "AutoTuneLbl2")
        Me.AutoTuneLbl2.ForeColor = System.Drawing.Color.Black
        Me.AutoTuneLbl2.Name = "AutoTuneLbl2"
        '
        'StartBtn2
        '
        Me.StartBtn2.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.StartBtn2, "StartBtn2")
        Me.StartBtn2.Name = "StartBtn2"
        Me.StartBtn2.UseVisualStyleBackColor = True
        '
        'AutoCmboBx2
        '
        resources.ApplyResources(Me.AutoCmboBx2, "AutoCmboBx2")
        Me.AutoCmboBx2.FormattingEnabled = True
        Me.AutoCmboBx2.Items.AddRange(New Object() {resources.GetString("AutoCmboBx2.Items"), resources.GetString("AutoCmboBx2.Items1"), resources.GetString("AutoCmboBx2.Items2")})
        Me.AutoCmboBx2.Name = "AutoCmboBx2"
        '
        'Tune
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PIDGrpBx2)
        Me.Controls.Add(Me.PIDGrpBx4)
        Me.Controls.Add(Me.PIDGrpBx3)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.PIDGrpBx1)
        Me.Name = "Tune"
        Me.PIDGrpBx1.ResumeLayout(False)
        Me.PIDGrpBx1.PerformLayout()
        Me.CascadeRangeGrpBx1.ResumeLayout(False)
        Me.CascadeRangeGrpBx1.PerformLayout()
        Me.OuterPIDGrpBx1.ResumeLayout(False)
        Me.InnerPIDGrpBx1.ResumeLayout(False)
        Me.PIDGrpBx3.ResumeLayout(False)
        Me.PIDGrpBx3.PerformLayout()
        Me.PIDGrpBx4.ResumeLayout(False)
        Me.PIDGrpBx4.PerformLayout()
        Me.PIDGrpBx2.ResumeLayout(False)
        Me.PIDGrpBx2.PerformLayout()
        Me.CascadeRangeGrpBx2.ResumeLayout(False)
        Me.CascadeRangeGrpBx2.PerformLayout()
        Me.OuterPIDGrpBx2.ResumeLayout(False)
        Me.InnerPIDGrpBx2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
