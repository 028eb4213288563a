<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tolerance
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
        Me.TolGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.HighBandCkBx1 = New System.Windows.Forms.CheckBox()
        Me.HighBandBtn1 = New System.Windows.Forms.Button()
        Me.HighBandLbl1 = New System.Windows.Forms.Label()
        Me.LowBandCkBx1 = New System.Windows.Forms.CheckBox()
        Me.LowBandBtn1 = New System.Windows.Forms.Button()
        Me.LowBandLbl1 = New System.Windows.Forms.Label()
        Me.TolGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.HighBandCkBx2 = New System.Windows.Forms.CheckBox()
        Me.HighBandBtn2 = New System.Windows.Forms.Button()
        Me.HighBandLbl2 = New System.Windows.Forms.Label()
        Me.LowBandCkBx2 = New System.Windows.Forms.CheckBox()
        Me.LowBandBtn2 = New System.Windows.Forms.Button()
        Me.LowBandLbl2 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.TolGrpBx1.SuspendLayout()
        Me.TolGrpBx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TolGrpBx1
        '
        Me.TolGrpBx1.Controls.Add(Me.HighBandCkBx1)
        Me.TolGrpBx1.Controls.Add(Me.HighBandBtn1)
        Me.TolGrpBx1.Controls.Add(Me.HighBandLbl1)
        Me.TolGrpBx1.Controls.Add(Me.LowBandCkBx1)
        Me.TolGrpBx1.Controls.Add(Me.LowBandBtn1)
        Me.TolGrpBx1.Controls.Add(Me.LowBandLbl1)
        Me.TolGrpBx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TolGrpBx1.Location = New System.Drawing.Point(12, 12)
        Me.TolGrpBx1.Name = "TolGrpBx1"
        Me.TolGrpBx1.Size = New System.Drawing.Size(360, 140)
        Me.TolGrpBx1.TabIndex = 0
        Me.TolGrpBx1.Text = "Tolerance Bands 1"
        '
        'HighBandCkBx1
        '
        Me.HighBandCkBx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandCkBx1.Location = New System.Drawing.Point(15, 32)
        Me.HighBandCkBx1.Name = "HighBandCkBx1"
        Me.HighBandCkBx1.Size = New System.Drawing.Size(160, 24)
        Me.HighBandCkBx1.TabIndex = 1
        Me.HighBandCkBx1.Text = "High Band"
        '
        'HighBandBtn1
        '
        Me.HighBandBtn1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandBtn1.Location = New System.Drawing.Point(180, 28)
        Me.HighBandBtn1.Name = "HighBandBtn1"
        Me.HighBandBtn1.Size = New System.Drawing.Size(100, 30)
        Me.HighBandBtn1.TabIndex = 2
        Me.HighBandBtn1.Text = "High Band +"
        Me.HighBandBtn1.UseVisualStyleBackColor = True
        '
        'HighBandLbl1
        '
        Me.HighBandLbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HighBandLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HighBandLbl1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandLbl1.Location = New System.Drawing.Point(285, 31)
        Me.HighBandLbl1.Name = "HighBandLbl1"
        Me.HighBandLbl1.Size = New System.Drawing.Size(60, 24)
        Me.HighBandLbl1.TabIndex = 3
        Me.HighBandLbl1.Text = ""
        '
        'LowBandCkBx1
        '
        Me.LowBandCkBx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandCkBx1.Location = New System.Drawing.Point(15, 82)
        Me.LowBandCkBx1.Name = "LowBandCkBx1"
        Me.LowBandCkBx1.Size = New System.Drawing.Size(160, 24)
        Me.LowBandCkBx1.TabIndex = 4
        Me.LowBandCkBx1.Text = "Low Band"
        '
        'LowBandBtn1
        '
        Me.LowBandBtn1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandBtn1.Location = New System.Drawing.Point(180, 78)
        Me.LowBandBtn1.Name = "LowBandBtn1"
        Me.LowBandBtn1.Size = New System.Drawing.Size(100, 30)
        Me.LowBandBtn1.TabIndex = 5
        Me.LowBandBtn1.Text = "Low Band -"
        Me.LowBandBtn1.UseVisualStyleBackColor = True
        '
        'LowBandLbl1
        '
        Me.LowBandLbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LowBandLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LowBandLbl1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandLbl1.Location = New System.Drawing.Point(285, 81)
        Me.LowBandLbl1.Name = "LowBandLbl1"
        Me.LowBandLbl1.Size = New System.Drawing.Size(60, 24)
        Me.LowBandLbl1.TabIndex = 6
        Me.LowBandLbl1.Text = ""
        '
        'TolGrpBx2
        '
        Me.TolGrpBx2.Controls.Add(Me.HighBandCkBx2)
        Me.TolGrpBx2.Controls.Add(Me.HighBandBtn2)
        Me.TolGrpBx2.Controls.Add(Me.HighBandLbl2)
        Me.TolGrpBx2.Controls.Add(Me.LowBandCkBx2)
        Me.TolGrpBx2.Controls.Add(Me.LowBandBtn2)
        Me.TolGrpBx2.Controls.Add(Me.LowBandLbl2)
        Me.TolGrpBx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TolGrpBx2.Location = New System.Drawing.Point(12, 162)
        Me.TolGrpBx2.Name = "TolGrpBx2"
        Me.TolGrpBx2.Size = New System.Drawing.Size(360, 140)
        Me.TolGrpBx2.TabIndex = 7
        Me.TolGrpBx2.Text = "Tolerance Bands 2"
        '
        'HighBandCkBx2
        '
        Me.HighBandCkBx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandCkBx2.Location = New System.Drawing.Point(15, 32)
        Me.HighBandCkBx2.Name = "HighBandCkBx2"
        Me.HighBandCkBx2.Size = New System.Drawing.Size(160, 24)
        Me.HighBandCkBx2.TabIndex = 8
        Me.HighBandCkBx2.Text = "High Band"
        '
        'HighBandBtn2
        '
        Me.HighBandBtn2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandBtn2.Location = New System.Drawing.Point(180, 28)
        Me.HighBandBtn2.Name = "HighBandBtn2"
        Me.HighBandBtn2.Size = New System.Drawing.Size(100, 30)
        Me.HighBandBtn2.TabIndex = 9
        Me.HighBandBtn2.Text = "High Band +"
        Me.HighBandBtn2.UseVisualStyleBackColor = True
        '
        'HighBandLbl2
        '
        Me.HighBandLbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HighBandLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HighBandLbl2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighBandLbl2.Location = New System.Drawing.Point(285, 31)
        Me.HighBandLbl2.Name = "HighBandLbl2"
        Me.HighBandLbl2.Size = New System.Drawing.Size(60, 24)
        Me.HighBandLbl2.TabIndex = 10
        Me.HighBandLbl2.Text = ""
        '
        'LowBandCkBx2
        '
        Me.LowBandCkBx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandCkBx2.Location = New System.Drawing.Point(15, 82)
        Me.LowBandCkBx2.Name = "LowBandCkBx2"
        Me.LowBandCkBx2.Size = New System.Drawing.Size(160, 24)
        Me.LowBandCkBx2.TabIndex = 11
        Me.LowBandCkBx2.Text = "Low Band"
        '
        'LowBandBtn2
        '
        Me.LowBandBtn2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandBtn2.Location = New System.Drawing.Point(180, 78)
        Me.LowBandBtn2.Name = "LowBandBtn2"
        Me.LowBandBtn2.Size = New System.Drawing.Size(100, 30)
        Me.LowBandBtn2.TabIndex = 12
        Me.LowBandBtn2.Text = "Low Band -"
        Me.LowBandBtn2.UseVisualStyleBackColor = True
        '
        'LowBandLbl2
        '
        Me.LowBandLbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LowBandLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LowBandLbl2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowBandLbl2.Location = New System.Drawing.Point(285, 81)
        Me.LowBandLbl2.Name = "LowBandLbl2"
        Me.LowBandLbl2.Size = New System.Drawing.Size(60, 24)
        Me.LowBandLbl2.TabIndex = 13
        Me.LowBandLbl2.Text = ""
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(242, 315)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(130, 36)
        Me.ReturnBtn.TabIndex = 14
        Me.ReturnBtn.Text = "Save And Exit"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Tolerance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 362)
        Me.Controls.Add(Me.TolGrpBx1)
        Me.Controls.Add(Me.TolGrpBx2)
        Me.Controls.Add(Me.ReturnBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Tolerance"
        Me.Text = "Tolerance"
        Me.TolGrpBx1.ResumeLayout(False)
        Me.TolGrpBx1.PerformLayout()
        Me.TolGrpBx2.ResumeLayout(False)
        Me.TolGrpBx2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TolGrpBx1 As GroupBox
    Friend WithEvents HighBandCkBx1 As CheckBox
    Friend WithEvents HighBandBtn1 As Button
    Friend WithEvents HighBandLbl1 As Label
    Friend WithEvents LowBandCkBx1 As CheckBox
    Friend WithEvents LowBandBtn1 As Button
    Friend WithEvents LowBandLbl1 As Label
    Friend WithEvents TolGrpBx2 As GroupBox
    Friend WithEvents HighBandCkBx2 As CheckBox
    Friend WithEvents HighBandBtn2 As Button
    Friend WithEvents HighBandLbl2 As Label
    Friend WithEvents LowBandCkBx2 As CheckBox
    Friend WithEvents LowBandBtn2 As Button
    Friend WithEvents LowBandLbl2 As Label
    Friend WithEvents ReturnBtn As Button
End Class
