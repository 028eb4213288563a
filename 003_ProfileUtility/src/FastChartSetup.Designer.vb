<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FastChartSetup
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
        Me.AutoScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.YMaxLbl = New System.Windows.Forms.Label()
        Me.YMaxTxBx = New System.Windows.Forms.TextBox()
        Me.YMinLbl = New System.Windows.Forms.Label()
        Me.YMinTxBx = New System.Windows.Forms.TextBox()
        Me.SampleRateLbl = New System.Windows.Forms.Label()
        Me.SampleRateCmBx = New System.Windows.Forms.ComboBox()
        Me.PensGrpBx = New System.Windows.Forms.GroupBox()
        Me.FastPenCkBx1 = New System.Windows.Forms.CheckBox()
        Me.FastColorBtn1 = New System.Windows.Forms.Button()
        Me.FastPenCkBx2 = New System.Windows.Forms.CheckBox()
        Me.FastColorBtn2 = New System.Windows.Forms.Button()
        Me.FastPenCkBx3 = New System.Windows.Forms.CheckBox()
        Me.FastColorBtn3 = New System.Windows.Forms.Button()
        Me.FastPenCkBx4 = New System.Windows.Forms.CheckBox()
        Me.FastColorBtn4 = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PensGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'AutoScaleCkBx
        '
        Me.AutoScaleCkBx.AutoSize = True
        Me.AutoScaleCkBx.Location = New System.Drawing.Point(20, 15)
        Me.AutoScaleCkBx.Name = "AutoScaleCkBx"
        Me.AutoScaleCkBx.Size = New System.Drawing.Size(140, 21)
        Me.AutoScaleCkBx.TabIndex = 0
        Me.AutoScaleCkBx.Text = "Left Auto Scale"
        Me.AutoScaleCkBx.UseVisualStyleBackColor = True
        '
        'YMaxLbl
        '
        Me.YMaxLbl.Location = New System.Drawing.Point(20, 50)
        Me.YMaxLbl.Name = "YMaxLbl"
        Me.YMaxLbl.Size = New System.Drawing.Size(120, 20)
        Me.YMaxLbl.TabIndex = 1
        Me.YMaxLbl.Text = "Left Y Axis Max"
        '
        'YMaxTxBx
        '
        Me.YMaxTxBx.Location = New System.Drawing.Point(150, 47)
        Me.YMaxTxBx.Name = "YMaxTxBx"
        Me.YMaxTxBx.Size = New System.Drawing.Size(100, 22)
        Me.YMaxTxBx.TabIndex = 2
        '
        'YMinLbl
        '
        Me.YMinLbl.Location = New System.Drawing.Point(20, 80)
        Me.YMinLbl.Name = "YMinLbl"
        Me.YMinLbl.Size = New System.Drawing.Size(120, 20)
        Me.YMinLbl.TabIndex = 3
        Me.YMinLbl.Text = "Left Y Axis Min"
        '
        'YMinTxBx
        '
        Me.YMinTxBx.Location = New System.Drawing.Point(150, 77)
        Me.YMinTxBx.Name = "YMinTxBx"
        Me.YMinTxBx.Size = New System.Drawing.Size(100, 22)
        Me.YMinTxBx.TabIndex = 4
        '
        'SampleRateLbl
        '
        Me.SampleRateLbl.Location = New System.Drawing.Point(20, 110)
        Me.SampleRateLbl.Name = "SampleRateLbl"
        Me.SampleRateLbl.Size = New System.Drawing.Size(120, 20)
        Me.SampleRateLbl.TabIndex = 5
        Me.SampleRateLbl.Text = "Sample Rate (ms)"
        '
        'SampleRateCmBx
        '
        Me.SampleRateCmBx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SampleRateCmBx.Items.AddRange(New Object() {"250", "500", "750", "1000"})
        Me.SampleRateCmBx.Location = New System.Drawing.Point(150, 107)
        Me.SampleRateCmBx.Name = "SampleRateCmBx"
        Me.SampleRateCmBx.Size = New System.Drawing.Size(100, 24)
        Me.SampleRateCmBx.TabIndex = 6
        '
        'PensGrpBx
        '
        Me.PensGrpBx.Controls.Add(Me.FastPenCkBx1)
        Me.PensGrpBx.Controls.Add(Me.FastColorBtn1)
        Me.PensGrpBx.Controls.Add(Me.FastPenCkBx2)
        Me.PensGrpBx.Controls.Add(Me.FastColorBtn2)
        Me.PensGrpBx.Controls.Add(Me.FastPenCkBx3)
        Me.PensGrpBx.Controls.Add(Me.FastColorBtn3)
        Me.PensGrpBx.Controls.Add(Me.FastPenCkBx4)
        Me.PensGrpBx.Controls.Add(Me.FastColorBtn4)
        Me.PensGrpBx.Location = New System.Drawing.Point(20, 140)
        Me.PensGrpBx.Name = "PensGrpBx"
        Me.PensGrpBx.Size = New System.Drawing.Size(230, 150)
        Me.PensGrpBx.TabIndex = 7
        Me.PensGrpBx.Text = "Pens"
        '
        'FastPenCkBx1
        '
        Me.FastPenCkBx1.AutoSize = True
        Me.FastPenCkBx1.Location = New System.Drawing.Point(10, 25)
        Me.FastPenCkBx1.Name = "FastPenCkBx1"
        Me.FastPenCkBx1.Size = New System.Drawing.Size(140, 21)
        Me.FastPenCkBx1.TabIndex = 0
        Me.FastPenCkBx1.Text = "Process Value"
        Me.FastPenCkBx1.UseVisualStyleBackColor = True
        '
        'FastColorBtn1
        '
        Me.FastColorBtn1.Location = New System.Drawing.Point(170, 22)
        Me.FastColorBtn1.Name = "FastColorBtn1"
        Me.FastColorBtn1.Size = New System.Drawing.Size(45, 25)
        Me.FastColorBtn1.TabIndex = 1
        Me.FastColorBtn1.Text = ""
        '
        'FastPenCkBx2
        '
        Me.FastPenCkBx2.AutoSize = True
        Me.FastPenCkBx2.Location = New System.Drawing.Point(10, 55)
        Me.FastPenCkBx2.Name = "FastPenCkBx2"
        Me.FastPenCkBx2.Size = New System.Drawing.Size(140, 21)
        Me.FastPenCkBx2.TabIndex = 2
        Me.FastPenCkBx2.Text = "Current Setpoint"
        Me.FastPenCkBx2.UseVisualStyleBackColor = True
        '
        'FastColorBtn2
        '
        Me.FastColorBtn2.Location = New System.Drawing.Point(170, 52)
        Me.FastColorBtn2.Name = "FastColorBtn2"
        Me.FastColorBtn2.Size = New System.Drawing.Size(45, 25)
        Me.FastColorBtn2.TabIndex = 3
        Me.FastColorBtn2.Text = ""
        '
        'FastPenCkBx3
        '
        Me.FastPenCkBx3.AutoSize = True
        Me.FastPenCkBx3.Location = New System.Drawing.Point(10, 85)
        Me.FastPenCkBx3.Name = "FastPenCkBx3"
        Me.FastPenCkBx3.Size = New System.Drawing.Size(140, 21)
        Me.FastPenCkBx3.TabIndex = 4
        Me.FastPenCkBx3.Text = "Target Setpoint"
        Me.FastPenCkBx3.UseVisualStyleBackColor = True
        '
        'FastColorBtn3
        '
        Me.FastColorBtn3.Location = New System.Drawing.Point(170, 82)
        Me.FastColorBtn3.Name = "FastColorBtn3"
        Me.FastColorBtn3.Size = New System.Drawing.Size(45, 25)
        Me.FastColorBtn3.TabIndex = 5
        Me.FastColorBtn3.Text = ""
        '
        'FastPenCkBx4
        '
        Me.FastPenCkBx4.AutoSize = True
        Me.FastPenCkBx4.Location = New System.Drawing.Point(10, 115)
        Me.FastPenCkBx4.Name = "FastPenCkBx4"
        Me.FastPenCkBx4.Size = New System.Drawing.Size(140, 21)
        Me.FastPenCkBx4.TabIndex = 6
        Me.FastPenCkBx4.Text = "Percent Power"
        Me.FastPenCkBx4.UseVisualStyleBackColor = True
        '
        'FastColorBtn4
        '
        Me.FastColorBtn4.Location = New System.Drawing.Point(170, 112)
        Me.FastColorBtn4.Name = "FastColorBtn4"
        Me.FastColorBtn4.Size = New System.Drawing.Size(45, 25)
        Me.FastColorBtn4.TabIndex = 7
        Me.FastColorBtn4.Text = ""
        '
        'SaveBtn
        '
        Me.SaveBtn.Location = New System.Drawing.Point(20, 305)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(100, 35)
        Me.SaveBtn.TabIndex = 8
        Me.SaveBtn.Text = "Save"
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(150, 305)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(100, 35)
        Me.ReturnBtn.TabIndex = 9
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'FastChartSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 355)
        Me.Controls.Add(Me.AutoScaleCkBx)
        Me.Controls.Add(Me.YMaxLbl)
        Me.Controls.Add(Me.YMaxTxBx)
        Me.Controls.Add(Me.YMinLbl)
        Me.Controls.Add(Me.YMinTxBx)
        Me.Controls.Add(Me.SampleRateLbl)
        Me.Controls.Add(Me.SampleRateCmBx)
        Me.Controls.Add(Me.SaveBtn)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.PensGrpBx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FastChartSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fast Graph Setup"
        Me.PensGrpBx.ResumeLayout(False)
        Me.PensGrpBx.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AutoScaleCkBx As CheckBox
    Friend WithEvents YMaxLbl As Label
    Friend WithEvents YMaxTxBx As TextBox
    Friend WithEvents YMinLbl As Label
    Friend WithEvents YMinTxBx As TextBox
    Friend WithEvents SampleRateLbl As Label
    Friend WithEvents SampleRateCmBx As ComboBox
    Friend WithEvents PensGrpBx As GroupBox
    Friend WithEvents FastPenCkBx1 As CheckBox
    Friend WithEvents FastColorBtn1 As Button
    Friend WithEvents FastPenCkBx2 As CheckBox
    Friend WithEvents FastColorBtn2 As Button
    Friend WithEvents FastPenCkBx3 As CheckBox
    Friend WithEvents FastColorBtn3 As Button
    Friend WithEvents FastPenCkBx4 As CheckBox
    Friend WithEvents FastColorBtn4 As Button
    Friend WithEvents SaveBtn As Button
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents ColorDialog1 As ColorDialog
End Class
