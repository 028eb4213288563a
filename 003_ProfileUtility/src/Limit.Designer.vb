<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Limit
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
        Me.Limit1GrpBx = New System.Windows.Forms.GroupBox()
        Me.LimitTempTitleLbl1 = New System.Windows.Forms.Label()
        Me.LimitTemp1 = New System.Windows.Forms.Label()
        Me.LimitStatusTitleLbl1 = New System.Windows.Forms.Label()
        Me.LimitStatusLbl1 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.Limit1GrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Limit1GrpBx
        '
        Me.Limit1GrpBx.Controls.Add(Me.LimitTempTitleLbl1)
        Me.Limit1GrpBx.Controls.Add(Me.LimitTemp1)
        Me.Limit1GrpBx.Controls.Add(Me.LimitStatusTitleLbl1)
        Me.Limit1GrpBx.Controls.Add(Me.LimitStatusLbl1)
        Me.Limit1GrpBx.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Limit1GrpBx.Location = New System.Drawing.Point(12, 12)
        Me.Limit1GrpBx.Name = "Limit1GrpBx"
        Me.Limit1GrpBx.Size = New System.Drawing.Size(300, 130)
        Me.Limit1GrpBx.TabIndex = 0
        Me.Limit1GrpBx.Text = "Limit 1"
        '
        'LimitTempTitleLbl1
        '
        Me.LimitTempTitleLbl1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitTempTitleLbl1.Location = New System.Drawing.Point(15, 35)
        Me.LimitTempTitleLbl1.Name = "LimitTempTitleLbl1"
        Me.LimitTempTitleLbl1.Size = New System.Drawing.Size(110, 23)
        Me.LimitTempTitleLbl1.TabIndex = 1
        Me.LimitTempTitleLbl1.Text = "Limit Value:"
        '
        'LimitTemp1
        '
        Me.LimitTemp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LimitTemp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LimitTemp1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitTemp1.Location = New System.Drawing.Point(130, 32)
        Me.LimitTemp1.Name = "LimitTemp1"
        Me.LimitTemp1.Size = New System.Drawing.Size(150, 28)
        Me.LimitTemp1.TabIndex = 2
        Me.LimitTemp1.Text = ""
        '
        'LimitStatusTitleLbl1
        '
        Me.LimitStatusTitleLbl1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitStatusTitleLbl1.Location = New System.Drawing.Point(15, 80)
        Me.LimitStatusTitleLbl1.Name = "LimitStatusTitleLbl1"
        Me.LimitStatusTitleLbl1.Size = New System.Drawing.Size(110, 23)
        Me.LimitStatusTitleLbl1.TabIndex = 3
        Me.LimitStatusTitleLbl1.Text = "Limit Status:"
        '
        'LimitStatusLbl1
        '
        Me.LimitStatusLbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LimitStatusLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LimitStatusLbl1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitStatusLbl1.Location = New System.Drawing.Point(130, 77)
        Me.LimitStatusLbl1.Name = "LimitStatusLbl1"
        Me.LimitStatusLbl1.Size = New System.Drawing.Size(150, 28)
        Me.LimitStatusLbl1.TabIndex = 4
        Me.LimitStatusLbl1.Text = ""
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(202, 152)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(110, 36)
        Me.ReturnBtn.TabIndex = 5
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Limit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 200)
        Me.Controls.Add(Me.Limit1GrpBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Limit"
        Me.Text = "Limit"
        Me.Limit1GrpBx.ResumeLayout(False)
        Me.Limit1GrpBx.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Limit1GrpBx As GroupBox
    Friend WithEvents LimitTempTitleLbl1 As Label
    Friend WithEvents LimitTemp1 As Label
    Friend WithEvents LimitStatusTitleLbl1 As Label
    Friend WithEvents LimitStatusLbl1 As Label
    Friend WithEvents ReturnBtn As Button
End Class
