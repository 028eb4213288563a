<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class D4TSetupEdit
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
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.F4TPartNumLbl = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.UnitsTxBx24 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx23 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx22 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx21 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx20 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx19 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx18 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx17 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx16 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx15 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx14 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx13 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx12 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx11 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx10 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx9 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx8 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx7 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx6 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx5 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx4 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx3 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx2 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx1 = New System.Windows.Forms.TextBox()
        Me.NameTxBx24 = New System.Windows.Forms.TextBox()
        Me.NameTxBx23 = New System.Windows.Forms.TextBox()
        Me.NameTxBx22 = New System.Windows.Forms.TextBox()
        Me.NameTxBx21 = New System.Windows.Forms.TextBox()
        Me.NameTxBx20 = New System.Windows.Forms.TextBox()
        Me.NameTxBx19 = New System.Windows.Forms.TextBox()
        Me.NameTxBx18 = New System.Windows.Forms.TextBox()
        Me.NameTxBx17 = New System.Windows.Forms.TextBox()
        Me.NameTxBx16 = New System.Windows.Forms.TextBox()
        Me.NameTxBx15 = New System.Windows.Forms.TextBox()
        Me.NameTxBx14 = New System.Windows.Forms.TextBox()
        Me.NameTxBx13 = New System.Windows.Forms.TextBox()
        Me.NameTxBx12 = New System.Windows.Forms.TextBox()
        Me.NameTxBx11 = New System.Windows.Forms.TextBox()
        Me.NameTxBx10 = New System.Windows.Forms.TextBox()
        Me.NameTxBx9 = New System.Windows.Forms.TextBox()
        Me.NameTxBx8 = New System.Windows.Forms.TextBox()
        Me.NameTxBx7 = New System.Windows.Forms.TextBox()
        Me.NameTxBx6 = New System.Windows.Forms.TextBox()
        Me.NameTxBx5 = New System.Windows.Forms.TextBox()
        Me.NameTxBx4 = New System.Windows.Forms.TextBox()
        Me.NameTxBx3 = New System.Windows.Forms.TextBox()
        Me.NameTxBx2 = New System.Windows.Forms.TextBox()
        Me.NameTxBx1 = New System.Windows.Forms.TextBox()
        Me.SensorCkBx24 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx23 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx22 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx21 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx20 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx19 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx18 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx17 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx16 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx15 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx14 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx13 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx12 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx11 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx10 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx9 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx8 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx7 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx6 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx5 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx4 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx3 = New System.Windows.Forms.CheckBox()
        Me.SensorCkBx2 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.SensorCkBx1 = New System.Windows.Forms.CheckBox()
        Me.AnalogScLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(340, 468)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 70)
        Me.ExitButton.TabIndex = 414
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'F4TPartNumLbl
        '
        Me.F4TPartNumLbl.AutoSize = True
        Me.F4TPartNumLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4TPartNumLbl.Location = New System.Drawing.Point(298, 118)
        Me.F4TPartNumLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.F4TPartNumLbl.Name = "F4TPartNumLbl"
        Me.F4TPartNumLbl.Size = New System.Drawing.Size(213, 26)
        Me.F4TPartNumLbl.TabIndex = 797
        Me.F4TPartNumLbl.Text = "F4TXXXXXXXXXXXXX"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(543, 57)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 15)
        Me.Label10.TabIndex = 796
        Me.Label10.Text = "D4T Slot #"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(637, 57)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 15)
        Me.Label11.TabIndex = 795
        Me.Label11.Text = "Analog Input"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(742, 57)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 15)
        Me.Label17.TabIndex = 794
        Me.Label17.Text = "Units"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(9, 57)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 15)
        Me.Label26.TabIndex = 793
        Me.Label26.Text = "D4T Slot #"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(103, 57)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 15)
        Me.Label27.TabIndex = 792
        Me.Label27.Text = "Analog Input"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(208, 57)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 15)
        Me.Label28.TabIndex = 791
        Me.Label28.Text = "Units"
        '
        'UnitsTxBx24
        '
        Me.UnitsTxBx24.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx24.Location = New System.Drawing.Point(735, 505)
        Me.UnitsTxBx24.MaxLength = 4
        Me.UnitsTxBx24.Name = "UnitsTxBx24"
        Me.UnitsTxBx24.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx24.TabIndex = 790
        Me.UnitsTxBx24.Text = "XXXX"
        '
        'UnitsTxBx23
        '
        Me.UnitsTxBx23.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx23.Location = New System.Drawing.Point(735, 467)
        Me.UnitsTxBx23.MaxLength = 4
        Me.UnitsTxBx23.Name = "UnitsTxBx23"
        Me.UnitsTxBx23.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx23.TabIndex = 789
        Me.UnitsTxBx23.Text = "XXXX"
        '
        'UnitsTxBx22
        '
        Me.UnitsTxBx22.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx22.Location = New System.Drawing.Point(735, 428)
        Me.UnitsTxBx22.MaxLength = 4
        Me.UnitsTxBx22.Name = "UnitsTxBx22"
        Me.UnitsTxBx22.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx22.TabIndex = 788
        Me.UnitsTxBx22.Text = "XXXX"
        '
        'UnitsTxBx21
        '
        Me.UnitsTxBx21.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx21.Location = New System.Drawing.Point(735, 390)
        Me.UnitsTxBx21.MaxLength = 4
        Me.UnitsTxBx21.Name = "UnitsTxBx21"
        Me.UnitsTxBx21.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx21.TabIndex = 787
        Me.UnitsTxBx21.Text = "XXXX"
        '
        'UnitsTxBx20
        '
        Me.UnitsTxBx20.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx20.Location = New System.Drawing.Point(735, 347)
        Me.UnitsTxBx20.MaxLength = 4
        Me.UnitsTxBx20.Name = "UnitsTxBx20"
        Me.UnitsTxBx20.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx20.TabIndex = 786
        Me.UnitsTxBx20.Text = "XXXX"
        '
        'UnitsTxBx19
        '
        Me.UnitsTxBx19.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx19.Location = New System.Drawing.Point(735, 309)
        Me.UnitsTxBx19.MaxLength = 4
        Me.UnitsTxBx19.Name = "UnitsTxBx19"
        Me.UnitsTxBx19.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx19.TabIndex = 785
        Me.UnitsTxBx19.Text = "XXXX"
        '
        'UnitsTxBx18
        '
        Me.UnitsTxBx18.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx18.Location = New System.Drawing.Point(735, 271)
        Me.UnitsTxBx18.MaxLength = 4
        Me.UnitsTxBx18.Name = "UnitsTxBx18"
        Me.UnitsTxBx18.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx18.TabIndex = 784
        Me.UnitsTxBx18.Text = "XXXX"
        '
        'UnitsTxBx17
        '
        Me.UnitsTxBx17.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx17.Location = New System.Drawing.Point(735, 233)
        Me.UnitsTxBx17.MaxLength = 4
        Me.UnitsTxBx17.Name = "UnitsTxBx17"
        Me.UnitsTxBx17.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx17.TabIndex = 783
        Me.UnitsTxBx17.Text = "XXXX"
        '
        'UnitsTxBx16
        '
        Me.UnitsTxBx16.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx16.Location = New System.Drawing.Point(735, 194)
        Me.UnitsTxBx16.MaxLength = 4
        Me.UnitsTxBx16.Name = "UnitsTxBx16"
        Me.UnitsTxBx16.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx16.TabIndex = 782
        Me.UnitsTxBx16.Text = "XXXX"
        '
        'UnitsTxBx15
        '
        Me.UnitsTxBx15.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx15.Location = New System.Drawing.Point(735, 156)
        Me.UnitsTxBx15.MaxLength = 4
        Me.UnitsTxBx15.Name = "UnitsTxBx15"
        Me.UnitsTxBx15.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx15.TabIndex = 781
        Me.UnitsTxBx15.Text = "XXXX"
        '
        'UnitsTxBx14
        '
        Me.UnitsTxBx14.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx14.Location = New System.Drawing.Point(735, 118)
        Me.UnitsTxBx14.MaxLength = 4
        Me.UnitsTxBx14.Name = "UnitsTxBx14"
        Me.UnitsTxBx14.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx14.TabIndex = 780
        Me.UnitsTxBx14.Text = "XXXX"
        '
        'UnitsTxBx13
        '
        Me.UnitsTxBx13.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx13.Location = New System.Drawing.Point(735, 78)
        Me.UnitsTxBx13.MaxLength = 4
        Me.UnitsTxBx13.Name = "UnitsTxBx13"
        Me.UnitsTxBx13.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx13.TabIndex = 779
        Me.UnitsTxBx13.Text = "XXXX"
        '
        'UnitsTxBx12
        '
        Me.UnitsTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx12.Location = New System.Drawing.Point(201, 505)
        Me.UnitsTxBx12.MaxLength = 4
        Me.UnitsTxBx12.Name = "UnitsTxBx12"
        Me.UnitsTxBx12.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx12.TabIndex = 778
        Me.UnitsTxBx12.Text = "XXXX"
        '
        'UnitsTxBx11
        '
        Me.UnitsTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx11.Location = New System.Drawing.Point(201, 467)
        Me.UnitsTxBx11.MaxLength = 4
        Me.UnitsTxBx11.Name = "UnitsTxBx11"
        Me.UnitsTxBx11.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx11.TabIndex = 777
        Me.UnitsTxBx11.Text = "XXXX"
        '
        'UnitsTxBx10
        '
        Me.UnitsTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx10.Location = New System.Drawing.Point(201, 428)
        Me.UnitsTxBx10.MaxLength = 4
        Me.UnitsTxBx10.Name = "UnitsTxBx10"
        Me.UnitsTxBx10.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx10.TabIndex = 776
        Me.UnitsTxBx10.Text = "XXXX"
        '
        'UnitsTxBx9
        '
        Me.UnitsTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx9.Location = New System.Drawing.Point(201, 390)
        Me.UnitsTxBx9.MaxLength = 4
        Me.UnitsTxBx9.Name = "UnitsTxBx9"
        Me.UnitsTxBx9.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx9.TabIndex = 775
        Me.UnitsTxBx9.Text = "XXXX"
        '
        'UnitsTxBx8
        '
        Me.UnitsTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx8.Location = New System.Drawing.Point(201, 347)
        Me.UnitsTxBx8.MaxLength = 4
        Me.UnitsTxBx8.Name = "UnitsTxBx8"
        Me.UnitsTxBx8.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx8.TabIndex = 774
        Me.UnitsTxBx8.Text = "XXXX"
        '
        'UnitsTxBx7
        '
        Me.UnitsTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx7.Location = New System.Drawing.Point(201, 309)
        Me.UnitsTxBx7.MaxLength = 4
        Me.UnitsTxBx7.Name = "UnitsTxBx7"
        Me.UnitsTxBx7.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx7.TabIndex = 773
        Me.UnitsTxBx7.Text = "XXXX"
        '
        'UnitsTxBx6
        '
        Me.UnitsTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx6.Location = New System.Drawing.Point(201, 271)
        Me.UnitsTxBx6.MaxLength = 4
        Me.UnitsTxBx6.Name = "UnitsTxBx6"
        Me.UnitsTxBx6.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx6.TabIndex = 772
        Me.UnitsTxBx6.Text = "XXXX"
        '
        'UnitsTxBx5
        '
        Me.UnitsTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx5.Location = New System.Drawing.Point(201, 233)
        Me.UnitsTxBx5.MaxLength = 4
        Me.UnitsTxBx5.Name = "UnitsTxBx5"
        Me.UnitsTxBx5.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx5.TabIndex = 771
        Me.UnitsTxBx5.Text = "XXXX"
        '
        'UnitsTxBx4
        '
        Me.UnitsTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx4.Location = New System.Drawing.Point(201, 194)
        Me.UnitsTxBx4.MaxLength = 4
        Me.UnitsTxBx4.Name = "UnitsTxBx4"
        Me.UnitsTxBx4.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx4.TabIndex = 770
        Me.UnitsTxBx4.Text = "XXXX"
        '
        'UnitsTxBx3
        '
        Me.UnitsTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx3.Location = New System.Drawing.Point(201, 156)
        Me.UnitsTxBx3.MaxLength = 4
        Me.UnitsTxBx3.Name = "UnitsTxBx3"
        Me.UnitsTxBx3.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx3.TabIndex = 769
        Me.UnitsTxBx3.Text = "XXXX"
        '
        'UnitsTxBx2
        '
        Me.UnitsTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx2.Location = New System.Drawing.Point(201, 118)
        Me.UnitsTxBx2.MaxLength = 4
        Me.UnitsTxBx2.Name = "UnitsTxBx2"
        Me.UnitsTxBx2.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx2.TabIndex = 768
        Me.UnitsTxBx2.Text = "XXXX"
        '
        'UnitsTxBx1
        '
        Me.UnitsTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx1.Location = New System.Drawing.Point(201, 78)
        Me.UnitsTxBx1.MaxLength = 4
        Me.UnitsTxBx1.Name = "UnitsTxBx1"
        Me.UnitsTxBx1.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx1.TabIndex = 767
        Me.UnitsTxBx1.Text = "XXXX"
        '
        'NameTxBx24
        '
        Me.NameTxBx24.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx24.Location = New System.Drawing.Point(622, 505)
        Me.NameTxBx24.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx24.MaxLength = 14
        Me.NameTxBx24.Name = "NameTxBx24"
        Me.NameTxBx24.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx24.TabIndex = 766
        Me.NameTxBx24.Text = "Slot 6 Input 4"
        '
        'NameTxBx23
        '
        Me.NameTxBx23.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx23.Location = New System.Drawing.Point(622, 467)
        Me.NameTxBx23.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx23.MaxLength = 14
        Me.NameTxBx23.Name = "NameTxBx23"
        Me.NameTxBx23.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx23.TabIndex = 765
        Me.NameTxBx23.Text = "Slot 6 Input 3"
        '
        'NameTxBx22
        '
        Me.NameTxBx22.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx22.Location = New System.Drawing.Point(622, 428)
        Me.NameTxBx22.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx22.MaxLength = 14
        Me.NameTxBx22.Name = "NameTxBx22"
        Me.NameTxBx22.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx22.TabIndex = 764
        Me.NameTxBx22.Text = "Slot 6 Input 2"
        '
        'NameTxBx21
        '
        Me.NameTxBx21.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx21.Location = New System.Drawing.Point(622, 390)
        Me.NameTxBx21.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx21.MaxLength = 14
        Me.NameTxBx21.Name = "NameTxBx21"
        Me.NameTxBx21.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx21.TabIndex = 763
        Me.NameTxBx21.Text = "Slot 6 Input 1"
        '
        'NameTxBx20
        '
        Me.NameTxBx20.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx20.Location = New System.Drawing.Point(622, 347)
        Me.NameTxBx20.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx20.MaxLength = 14
        Me.NameTxBx20.Name = "NameTxBx20"
        Me.NameTxBx20.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx20.TabIndex = 762
        Me.NameTxBx20.Text = "Slot 5 Input 4"
        '
        'NameTxBx19
        '
        Me.NameTxBx19.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx19.Location = New System.Drawing.Point(622, 309)
        Me.NameTxBx19.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx19.MaxLength = 14
        Me.NameTxBx19.Name = "NameTxBx19"
        Me.NameTxBx19.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx19.TabIndex = 761
        Me.NameTxBx19.Text = "Slot 5 Input 3"
        '
        'NameTxBx18
        '
        Me.NameTxBx18.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx18.Location = New System.Drawing.Point(622, 271)
        Me.NameTxBx18.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx18.MaxLength = 14
        Me.NameTxBx18.Name = "NameTxBx18"
        Me.NameTxBx18.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx18.TabIndex = 760
        Me.NameTxBx18.Text = "Slot 5 Input 2"
        '
        'NameTxBx17
        '
        Me.NameTxBx17.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx17.Location = New System.Drawing.Point(622, 233)
        Me.NameTxBx17.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx17.MaxLength = 14
        Me.NameTxBx17.Name = "NameTxBx17"
        Me.NameTxBx17.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx17.TabIndex = 759
        Me.NameTxBx17.Text = "Slot 5 Input 1"
        '
        'NameTxBx16
        '
        Me.NameTxBx16.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx16.Location = New System.Drawing.Point(622, 194)
        Me.NameTxBx16.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx16.MaxLength = 14
        Me.NameTxBx16.Name = "NameTxBx16"
        Me.NameTxBx16.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx16.TabIndex = 758
        Me.NameTxBx16.Text = "Slot 4 Input 4"
        '
        'NameTxBx15
        '
        Me.NameTxBx15.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx15.Location = New System.Drawing.Point(622, 156)
        Me.NameTxBx15.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx15.MaxLength = 14
        Me.NameTxBx15.Name = "NameTxBx15"
        Me.NameTxBx15.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx15.TabIndex = 757
        Me.NameTxBx15.Text = "Slot 4 Input 3"
        '
        'NameTxBx14
        '
        Me.NameTxBx14.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx14.Location = New System.Drawing.Point(622, 118)
        Me.NameTxBx14.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx14.MaxLength = 14
        Me.NameTxBx14.Name = "NameTxBx14"
        Me.NameTxBx14.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx14.TabIndex = 756
        Me.NameTxBx14.Text = "Slot 4 Input 2"
        '
        'NameTxBx13
        '
        Me.NameTxBx13.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx13.Location = New System.Drawing.Point(622, 78)
        Me.NameTxBx13.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx13.MaxLength = 14
        Me.NameTxBx13.Name = "NameTxBx13"
        Me.NameTxBx13.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx13.TabIndex = 755
        Me.NameTxBx13.Text = "Slot 4 Input 1"
        '
        'NameTxBx12
        '
        Me.NameTxBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx12.Location = New System.Drawing.Point(82, 505)
        Me.NameTxBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx12.MaxLength = 14
        Me.NameTxBx12.Name = "NameTxBx12"
        Me.NameTxBx12.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx12.TabIndex = 754
        Me.NameTxBx12.Text = "Slot 3 Input 4"
        '
        'NameTxBx11
        '
        Me.NameTxBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx11.Location = New System.Drawing.Point(82, 467)
        Me.NameTxBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx11.MaxLength = 14
        Me.NameTxBx11.Name = "NameTxBx11"
        Me.NameTxBx11.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx11.TabIndex = 753
        Me.NameTxBx11.Text = "Slot 3 Input 3"
        '
        'NameTxBx10
        '
        Me.NameTxBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx10.Location = New System.Drawing.Point(82, 428)
        Me.NameTxBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx10.MaxLength = 14
        Me.NameTxBx10.Name = "NameTxBx10"
        Me.NameTxBx10.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx10.TabIndex = 752
        Me.NameTxBx10.Text = "Slot 3 Input 2"
        '
        'NameTxBx9
        '
        Me.NameTxBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx9.Location = New System.Drawing.Point(82, 390)
        Me.NameTxBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx9.MaxLength = 14
        Me.NameTxBx9.Name = "NameTxBx9"
        Me.NameTxBx9.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx9.TabIndex = 751
        Me.NameTxBx9.Text = "Slot 3 Input 1"
        '
        'NameTxBx8
        '
        Me.NameTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx8.Location = New System.Drawing.Point(82, 347)
        Me.NameTxBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx8.MaxLength = 14
        Me.NameTxBx8.Name = "NameTxBx8"
        Me.NameTxBx8.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx8.TabIndex = 750
        Me.NameTxBx8.Text = "Slot 2 Input 4"
        '
        'NameTxBx7
        '
        Me.NameTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx7.Location = New System.Drawing.Point(82, 309)
        Me.NameTxBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx7.MaxLength = 14
        Me.NameTxBx7.Name = "NameTxBx7"
        Me.NameTxBx7.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx7.TabIndex = 749
        Me.NameTxBx7.Text = "Slot 2 Input 3"
        '
        'NameTxBx6
        '
        Me.NameTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx6.Location = New System.Drawing.Point(82, 271)
        Me.NameTxBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx6.MaxLength = 14
        Me.NameTxBx6.Name = "NameTxBx6"
        Me.NameTxBx6.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx6.TabIndex = 748
        Me.NameTxBx6.Text = "Slot 2 Input 2"
        '
        'NameTxBx5
        '
        Me.NameTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx5.Location = New System.Drawing.Point(82, 233)
        Me.NameTxBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx5.MaxLength = 14
        Me.NameTxBx5.Name = "NameTxBx5"
        Me.NameTxBx5.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx5.TabIndex = 747
        Me.NameTxBx5.Text = "Slot 2 Input 1"
        '
        'NameTxBx4
        '
        Me.NameTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx4.Location = New System.Drawing.Point(82, 194)
        Me.NameTxBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx4.MaxLength = 14
        Me.NameTxBx4.Name = "NameTxBx4"
        Me.NameTxBx4.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx4.TabIndex = 746
        Me.NameTxBx4.Text = "Slot 1 Input 4"
        '
        'NameTxBx3
        '
        Me.NameTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx3.Location = New System.Drawing.Point(82, 156)
        Me.NameTxBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx3.MaxLength = 14
        Me.NameTxBx3.Name = "NameTxBx3"
        Me.NameTxBx3.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx3.TabIndex = 745
        Me.NameTxBx3.Text = "Slot 1 Input 3"
        '
        'NameTxBx2
        '
        Me.NameTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx2.Location = New System.Drawing.Point(82, 118)
        Me.NameTxBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx2.MaxLength = 14
        Me.NameTxBx2.Name = "NameTxBx2"
        Me.NameTxBx2.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx2.TabIndex = 744
        Me.NameTxBx2.Text = "Slot 1 Input 2"
        '
        'NameTxBx1
        '
        Me.NameTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx1.Location = New System.Drawing.Point(82, 78)
        Me.NameTxBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.NameTxBx1.MaxLength = 14
        Me.NameTxBx1.Name = "NameTxBx1"
        Me.NameTxBx1.Size = New System.Drawing.Size(108, 29)
        Me.NameTxBx1.TabIndex = 743
        Me.NameTxBx1.Text = "Slot 1 Input 1"
        '
        'SensorCkBx24
        '
        Me.SensorCkBx24.AutoSize = True
        Me.SensorCkBx24.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx24.Location = New System.Drawing.Point(546, 508)
        Me.SensorCkBx24.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx24.Name = "SensorCkBx24"
        Me.SensorCkBx24.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx24.TabIndex = 742
        Me.SensorCkBx24.Text = "Slot 6"
        Me.SensorCkBx24.UseVisualStyleBackColor = True
        '
        'SensorCkBx23
        '
        Me.SensorCkBx23.AutoSize = True
        Me.SensorCkBx23.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx23.Location = New System.Drawing.Point(546, 470)
        Me.SensorCkBx23.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx23.Name = "SensorCkBx23"
        Me.SensorCkBx23.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx23.TabIndex = 741
        Me.SensorCkBx23.Text = "Slot 6"
        Me.SensorCkBx23.UseVisualStyleBackColor = True
        '
        'SensorCkBx22
        '
        Me.SensorCkBx22.AutoSize = True
        Me.SensorCkBx22.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx22.Location = New System.Drawing.Point(546, 430)
        Me.SensorCkBx22.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx22.Name = "SensorCkBx22"
        Me.SensorCkBx22.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx22.TabIndex = 740
        Me.SensorCkBx22.Text = "Slot 6"
        Me.SensorCkBx22.UseVisualStyleBackColor = True
        '
        'SensorCkBx21
        '
        Me.SensorCkBx21.AutoSize = True
        Me.SensorCkBx21.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx21.Location = New System.Drawing.Point(546, 392)
        Me.SensorCkBx21.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx21.Name = "SensorCkBx21"
        Me.SensorCkBx21.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx21.TabIndex = 739
        Me.SensorCkBx21.Text = "Slot 6"
        Me.SensorCkBx21.UseVisualStyleBackColor = True
        '
        'SensorCkBx20
        '
        Me.SensorCkBx20.AutoSize = True
        Me.SensorCkBx20.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx20.Location = New System.Drawing.Point(546, 350)
        Me.SensorCkBx20.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx20.Name = "SensorCkBx20"
        Me.SensorCkBx20.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx20.TabIndex = 738
        Me.SensorCkBx20.Text = "Slot 5"
        Me.SensorCkBx20.UseVisualStyleBackColor = True
        '
        'SensorCkBx19
        '
        Me.SensorCkBx19.AutoSize = True
        Me.SensorCkBx19.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx19.Location = New System.Drawing.Point(546, 312)
        Me.SensorCkBx19.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx19.Name = "SensorCkBx19"
        Me.SensorCkBx19.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx19.TabIndex = 737
        Me.SensorCkBx19.Text = "Slot 5"
        Me.SensorCkBx19.UseVisualStyleBackColor = True
        '
        'SensorCkBx18
        '
        Me.SensorCkBx18.AutoSize = True
        Me.SensorCkBx18.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx18.Location = New System.Drawing.Point(546, 273)
        Me.SensorCkBx18.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx18.Name = "SensorCkBx18"
        Me.SensorCkBx18.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx18.TabIndex = 736
        Me.SensorCkBx18.Text = "Slot 5"
        Me.SensorCkBx18.UseVisualStyleBackColor = True
        '
        'SensorCkBx17
        '
        Me.SensorCkBx17.AutoSize = True
        Me.SensorCkBx17.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx17.Location = New System.Drawing.Point(546, 235)
        Me.SensorCkBx17.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx17.Name = "SensorCkBx17"
        Me.SensorCkBx17.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx17.TabIndex = 735
        Me.SensorCkBx17.Text = "Slot 5"
        Me.SensorCkBx17.UseVisualStyleBackColor = True
        '
        'SensorCkBx16
        '
        Me.SensorCkBx16.AutoSize = True
        Me.SensorCkBx16.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx16.Location = New System.Drawing.Point(546, 196)
        Me.SensorCkBx16.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx16.Name = "SensorCkBx16"
        Me.SensorCkBx16.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx16.TabIndex = 734
        Me.SensorCkBx16.Text = "Slot 4"
        Me.SensorCkBx16.UseVisualStyleBackColor = True
        '
        'SensorCkBx15
        '
        Me.SensorCkBx15.AutoSize = True
        Me.SensorCkBx15.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx15.Location = New System.Drawing.Point(546, 158)
        Me.SensorCkBx15.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx15.Name = "SensorCkBx15"
        Me.SensorCkBx15.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx15.TabIndex = 733
        Me.SensorCkBx15.Text = "Slot 4"
        Me.SensorCkBx15.UseVisualStyleBackColor = True
        '
        'SensorCkBx14
        '
        Me.SensorCkBx14.AutoSize = True
        Me.SensorCkBx14.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx14.Location = New System.Drawing.Point(546, 120)
        Me.SensorCkBx14.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx14.Name = "SensorCkBx14"
        Me.SensorCkBx14.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx14.TabIndex = 732
        Me.SensorCkBx14.Text = "Slot 4"
        Me.SensorCkBx14.UseVisualStyleBackColor = True
        '
        'SensorCkBx13
        '
        Me.SensorCkBx13.AutoSize = True
        Me.SensorCkBx13.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx13.Location = New System.Drawing.Point(546, 81)
        Me.SensorCkBx13.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx13.Name = "SensorCkBx13"
        Me.SensorCkBx13.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx13.TabIndex = 731
        Me.SensorCkBx13.Text = "Slot 4"
        Me.SensorCkBx13.UseVisualStyleBackColor = True
        '
        'SensorCkBx12
        '
        Me.SensorCkBx12.AutoSize = True
        Me.SensorCkBx12.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx12.Location = New System.Drawing.Point(5, 505)
        Me.SensorCkBx12.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx12.Name = "SensorCkBx12"
        Me.SensorCkBx12.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx12.TabIndex = 730
        Me.SensorCkBx12.Text = "Slot 3"
        Me.SensorCkBx12.UseVisualStyleBackColor = True
        '
        'SensorCkBx11
        '
        Me.SensorCkBx11.AutoSize = True
        Me.SensorCkBx11.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx11.Location = New System.Drawing.Point(5, 467)
        Me.SensorCkBx11.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx11.Name = "SensorCkBx11"
        Me.SensorCkBx11.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx11.TabIndex = 729
        Me.SensorCkBx11.Text = "Slot 3"
        Me.SensorCkBx11.UseVisualStyleBackColor = True
        '
        'SensorCkBx10
        '
        Me.SensorCkBx10.AutoSize = True
        Me.SensorCkBx10.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx10.Location = New System.Drawing.Point(5, 430)
        Me.SensorCkBx10.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx10.Name = "SensorCkBx10"
        Me.SensorCkBx10.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx10.TabIndex = 728
        Me.SensorCkBx10.Text = "Slot 3"
        Me.SensorCkBx10.UseVisualStyleBackColor = True
        '
        'SensorCkBx9
        '
        Me.SensorCkBx9.AutoSize = True
        Me.SensorCkBx9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx9.Location = New System.Drawing.Point(5, 392)
        Me.SensorCkBx9.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx9.Name = "SensorCkBx9"
        Me.SensorCkBx9.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx9.TabIndex = 727
        Me.SensorCkBx9.Text = "Slot 3"
        Me.SensorCkBx9.UseVisualStyleBackColor = True
        '
        'SensorCkBx8
        '
        Me.SensorCkBx8.AutoSize = True
        Me.SensorCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx8.Location = New System.Drawing.Point(5, 347)
        Me.SensorCkBx8.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx8.Name = "SensorCkBx8"
        Me.SensorCkBx8.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx8.TabIndex = 726
        Me.SensorCkBx8.Text = "Slot 2"
        Me.SensorCkBx8.UseVisualStyleBackColor = True
        '
        'SensorCkBx7
        '
        Me.SensorCkBx7.AutoSize = True
        Me.SensorCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx7.Location = New System.Drawing.Point(5, 309)
        Me.SensorCkBx7.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx7.Name = "SensorCkBx7"
        Me.SensorCkBx7.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx7.TabIndex = 725
        Me.SensorCkBx7.Text = "Slot 2"
        Me.SensorCkBx7.UseVisualStyleBackColor = True
        '
        'SensorCkBx6
        '
        Me.SensorCkBx6.AutoSize = True
        Me.SensorCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx6.Location = New System.Drawing.Point(5, 271)
        Me.SensorCkBx6.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx6.Name = "SensorCkBx6"
        Me.SensorCkBx6.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx6.TabIndex = 724
        Me.SensorCkBx6.Text = "Slot 2"
        Me.SensorCkBx6.UseVisualStyleBackColor = True
        '
        'SensorCkBx5
        '
        Me.SensorCkBx5.AutoSize = True
        Me.SensorCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx5.Location = New System.Drawing.Point(5, 233)
        Me.SensorCkBx5.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx5.Name = "SensorCkBx5"
        Me.SensorCkBx5.Size = New System.Drawing.Size(70, 25)
        Me.SensorCkBx5.TabIndex = 723
        Me.SensorCkBx5.Text = "Slot 2"
        Me.SensorCkBx5.UseVisualStyleBackColor = True
        '
        'SensorCkBx4
        '
        Me.SensorCkBx4.AutoSize = True
        Me.SensorCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx4.Location = New System.Drawing.Point(5, 196)
        Me.SensorCkBx4.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx4.Name = "SensorCkBx4"
        Me.SensorCkBx4.Size = New System.Drawing.Size(67, 25)
        Me.SensorCkBx4.TabIndex = 722
        Me.SensorCkBx4.Text = "Slot 1"
        Me.SensorCkBx4.UseVisualStyleBackColor = True
        '
        'SensorCkBx3
        '
        Me.SensorCkBx3.AutoSize = True
        Me.SensorCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx3.Location = New System.Drawing.Point(5, 158)
        Me.SensorCkBx3.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx3.Name = "SensorCkBx3"
        Me.SensorCkBx3.Size = New System.Drawing.Size(67, 25)
        Me.SensorCkBx3.TabIndex = 721
        Me.SensorCkBx3.Text = "Slot 1"
        Me.SensorCkBx3.UseVisualStyleBackColor = True
        '
        'SensorCkBx2
        '
        Me.SensorCkBx2.AutoSize = True
        Me.SensorCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx2.Location = New System.Drawing.Point(5, 120)
        Me.SensorCkBx2.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx2.Name = "SensorCkBx2"
        Me.SensorCkBx2.Size = New System.Drawing.Size(67, 25)
        Me.SensorCkBx2.TabIndex = 720
        Me.SensorCkBx2.Text = "Slot 1"
        Me.SensorCkBx2.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(128, 8)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(551, 26)
        Me.Label29.TabIndex = 719
        Me.Label29.Text = " Enable or Disable Analog Inputs for Monitoring and Data Logging"
        '
        'SensorCkBx1
        '
        Me.SensorCkBx1.AutoSize = True
        Me.SensorCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorCkBx1.Location = New System.Drawing.Point(5, 78)
        Me.SensorCkBx1.Margin = New System.Windows.Forms.Padding(2)
        Me.SensorCkBx1.Name = "SensorCkBx1"
        Me.SensorCkBx1.Size = New System.Drawing.Size(67, 25)
        Me.SensorCkBx1.TabIndex = 718
        Me.SensorCkBx1.Text = "Slot 1"
        Me.SensorCkBx1.UseVisualStyleBackColor = True
        '
        'AnalogScLbl
        '
        Me.AnalogScLbl.AutoSize = True
        Me.AnalogScLbl.BackColor = System.Drawing.Color.Transparent
        Me.AnalogScLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogScLbl.ForeColor = System.Drawing.Color.Black
        Me.AnalogScLbl.Location = New System.Drawing.Point(353, 246)
        Me.AnalogScLbl.Name = "AnalogScLbl"
        Me.AnalogScLbl.Size = New System.Drawing.Size(85, 32)
        Me.AnalogScLbl.TabIndex = 798
        Me.AnalogScLbl.Text = "Input Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal Scale"
        Me.AnalogScLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleCmBx.FormattingEnabled = True
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(347, 286)
        Me.InputScaleCmBx.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(100, 24)
        Me.InputScaleCmBx.TabIndex = 799
        '
        'D4TSetupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 556)
        Me.Controls.Add(Me.AnalogScLbl)
        Me.Controls.Add(Me.InputScaleCmBx)
        Me.Controls.Add(Me.F4TPartNumLbl)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.UnitsTxBx24)
        Me.Controls.Add(Me.UnitsTxBx23)
        Me.Controls.Add(Me.UnitsTxBx22)
        Me.Controls.Add(Me.UnitsTxBx21)
        Me.Controls.Add(Me.UnitsTxBx20)
        Me.Controls.Add(Me.UnitsTxBx19)
        Me.Controls.Add(Me.UnitsTxBx18)
        Me.Controls.Add(Me.UnitsTxBx17)
        Me.Controls.Add(Me.UnitsTxBx16)
        Me.Controls.Add(Me.UnitsTxBx15)
        Me.Controls.Add(Me.UnitsTxBx14)
        Me.Controls.Add(Me.UnitsTxBx13)
        Me.Controls.Add(Me.UnitsTxBx12)
        Me.Controls.Add(Me.UnitsTxBx11)
        Me.Controls.Add(Me.UnitsTxBx10)
        Me.Controls.Add(Me.UnitsTxBx9)
        Me.Controls.Add(Me.UnitsTxBx8)
        Me.Controls.Add(Me.UnitsTxBx7)
        Me.Controls.Add(Me.UnitsTxBx6)
        Me.Controls.Add(Me.UnitsTxBx5)
        Me.Controls.Add(Me.UnitsTxBx4)
        Me.Controls.Add(Me.UnitsTxBx3)
        Me.Controls.Add(Me.UnitsTxBx2)
        Me.Controls.Add(Me.UnitsTxBx1)
        Me.Controls.Add(Me.NameTxBx24)
        Me.Controls.Add(Me.NameTxBx23)
        Me.Controls.Add(Me.NameTxBx22)
        Me.Controls.Add(Me.NameTxBx21)
        Me.Controls.Add(Me.NameTxBx20)
        Me.Controls.Add(Me.NameTxBx19)
        Me.Controls.Add(Me.NameTxBx18)
        Me.Controls.Add(Me.NameTxBx17)
        Me.Controls.Add(Me.NameTxBx16)
        Me.Controls.Add(Me.NameTxBx15)
        Me.Controls.Add(Me.NameTxBx14)
        Me.Controls.Add(Me.NameTxBx13)
        Me.Controls.Add(Me.NameTxBx12)
        Me.Controls.Add(Me.NameTxBx11)
        Me.Controls.Add(Me.NameTxBx10)
        Me.Controls.Add(Me.NameTxBx9)
        Me.Controls.Add(Me.NameTxBx8)
        Me.Controls.Add(Me.NameTxBx7)
        Me.Controls.Add(Me.NameTxBx6)
        Me.Controls.Add(Me.NameTxBx5)
        Me.Controls.Add(Me.NameTxBx4)
        Me.Controls.Add(Me.NameTxBx3)
        Me.Controls.Add(Me.NameTxBx2)
        Me.Controls.Add(Me.NameTxBx1)
        Me.Controls.Add(Me.SensorCkBx24)
        Me.Controls.Add(Me.SensorCkBx23)
        Me.Controls.Add(Me.SensorCkBx22)
        Me.Controls.Add(Me.SensorCkBx21)
        Me.Controls.Add(Me.SensorCkBx20)
        Me.Controls.Add(Me.SensorCkBx19)
        Me.Controls.Add(Me.SensorCkBx18)
        Me.Controls.Add(Me.SensorCkBx17)
        Me.Controls.Add(Me.SensorCkBx16)
        Me.Controls.Add(Me.SensorCkBx15)
        Me.Controls.Add(Me.SensorCkBx14)
        Me.Controls.Add(Me.SensorCkBx13)
        Me.Controls.Add(Me.SensorCkBx12)
        Me.Controls.Add(Me.SensorCkBx11)
        Me.Controls.Add(Me.SensorCkBx10)
        Me.Controls.Add(Me.SensorCkBx9)
        Me.Controls.Add(Me.SensorCkBx8)
        Me.Controls.Add(Me.SensorCkBx7)
        Me.Controls.Add(Me.SensorCkBx6)
        Me.Controls.Add(Me.SensorCkBx5)
        Me.Controls.Add(Me.SensorCkBx4)
        Me.Controls.Add(Me.SensorCkBx3)
        Me.Controls.Add(Me.SensorCkBx2)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.SensorCkBx1)
        Me.Controls.Add(Me.ExitButton)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "D4TSetupEdit"
        Me.Text = "D4T Setup Edit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ExitButton As Button
    Friend WithEvents F4TPartNumLbl As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents UnitsTxBx24 As TextBox
    Friend WithEvents UnitsTxBx23 As TextBox
    Friend WithEvents UnitsTxBx22 As TextBox
    Friend WithEvents UnitsTxBx21 As TextBox
    Friend WithEvents UnitsTxBx20 As TextBox
    Friend WithEvents UnitsTxBx19 As TextBox
    Friend WithEvents UnitsTxBx18 As TextBox
    Friend WithEvents UnitsTxBx17 As TextBox
    Friend WithEvents UnitsTxBx16 As TextBox
    Friend WithEvents UnitsTxBx15 As TextBox
    Friend WithEvents UnitsTxBx14 As TextBox
    Friend WithEvents UnitsTxBx13 As TextBox
    Friend WithEvents UnitsTxBx12 As TextBox
    Friend WithEvents UnitsTxBx11 As TextBox
    Friend WithEvents UnitsTxBx10 As TextBox
    Friend WithEvents UnitsTxBx9 As TextBox
    Friend WithEvents UnitsTxBx8 As TextBox
    Friend WithEvents UnitsTxBx7 As TextBox
    Friend WithEvents UnitsTxBx6 As TextBox
    Friend WithEvents UnitsTxBx5 As TextBox
    Friend WithEvents UnitsTxBx4 As TextBox
    Friend WithEvents UnitsTxBx3 As TextBox
    Friend WithEvents UnitsTxBx2 As TextBox
    Friend WithEvents UnitsTxBx1 As TextBox
    Friend WithEvents NameTxBx24 As TextBox
    Friend WithEvents NameTxBx23 As TextBox
    Friend WithEvents NameTxBx22 As TextBox
    Friend WithEvents NameTxBx21 As TextBox
    Friend WithEvents NameTxBx20 As TextBox
    Friend WithEvents NameTxBx19 As TextBox
    Friend WithEvents NameTxBx18 As TextBox
    Friend WithEvents NameTxBx17 As TextBox
    Friend WithEvents NameTxBx16 As TextBox
    Friend WithEvents NameTxBx15 As TextBox
    Friend WithEvents NameTxBx14 As TextBox
    Friend WithEvents NameTxBx13 As TextBox
    Friend WithEvents NameTxBx12 As TextBox
    Friend WithEvents NameTxBx11 As TextBox
    Friend WithEvents NameTxBx10 As TextBox
    Friend WithEvents NameTxBx9 As TextBox
    Friend WithEvents NameTxBx8 As TextBox
    Friend WithEvents NameTxBx7 As TextBox
    Friend WithEvents NameTxBx6 As TextBox
    Friend WithEvents NameTxBx5 As TextBox
    Friend WithEvents NameTxBx4 As TextBox
    Friend WithEvents NameTxBx3 As TextBox
    Friend WithEvents NameTxBx2 As TextBox
    Friend WithEvents NameTxBx1 As TextBox
    Friend WithEvents SensorCkBx24 As CheckBox
    Friend WithEvents SensorCkBx23 As CheckBox
    Friend WithEvents SensorCkBx22 As CheckBox
    Friend WithEvents SensorCkBx21 As CheckBox
    Friend WithEvents SensorCkBx20 As CheckBox
    Friend WithEvents SensorCkBx19 As CheckBox
    Friend WithEvents SensorCkBx18 As CheckBox
    Friend WithEvents SensorCkBx17 As CheckBox
    Friend WithEvents SensorCkBx16 As CheckBox
    Friend WithEvents SensorCkBx15 As CheckBox
    Friend WithEvents SensorCkBx14 As CheckBox
    Friend WithEvents SensorCkBx13 As CheckBox
    Friend WithEvents SensorCkBx12 As CheckBox
    Friend WithEvents SensorCkBx11 As CheckBox
    Friend WithEvents SensorCkBx10 As CheckBox
    Friend WithEvents SensorCkBx9 As CheckBox
    Friend WithEvents SensorCkBx8 As CheckBox
    Friend WithEvents SensorCkBx7 As CheckBox
    Friend WithEvents SensorCkBx6 As CheckBox
    Friend WithEvents SensorCkBx5 As CheckBox
    Friend WithEvents SensorCkBx4 As CheckBox
    Friend WithEvents SensorCkBx3 As CheckBox
    Friend WithEvents SensorCkBx2 As CheckBox
    Friend WithEvents Label29 As Label
    Friend WithEvents SensorCkBx1 As CheckBox
    Friend WithEvents AnalogScLbl As Label
    Friend WithEvents InputScaleCmBx As ComboBox
End Class
