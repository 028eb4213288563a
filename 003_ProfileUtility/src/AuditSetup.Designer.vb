<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuditSetup))
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.AuditEnableCkBx = New System.Windows.Forms.CheckBox()
        Me.AuditCommentCkBx = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(146, 330)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'AuditEnableCkBx
        '
        Me.AuditEnableCkBx.AutoSize = True
        Me.AuditEnableCkBx.Location = New System.Drawing.Point(218, 136)
        Me.AuditEnableCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditEnableCkBx.Name = "AuditEnableCkBx"
        Me.AuditEnableCkBx.Size = New System.Drawing.Size(109, 19)
        Me.AuditEnableCkBx.TabIndex = 173
        Me.AuditEnableCkBx.Text = "Enable Audit Trail"
        Me.AuditEnableCkBx.UseVisualStyleBackColor = True
        '
        'AuditCommentCkBx
        '
        Me.AuditCommentCkBx.AutoSize = True
        Me.AuditCommentCkBx.Location = New System.Drawing.Point(218, 193)
        Me.AuditCommentCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditCommentCkBx.Name = "AuditCommentCkBx"
        Me.AuditCommentCkBx.Size = New System.Drawing.Size(165, 19)
        Me.AuditCommentCkBx.TabIndex = 174
        Me.AuditCommentCkBx.Text = "Enable Audit Trail Comments"
        Me.AuditCommentCkBx.UseVisualStyleBackColor = True
        '
        'AuditSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 422)
        Me.Controls.Add(Me.AuditCommentCkBx)
        Me.Controls.Add(Me.AuditEnableCkBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "AuditSetup"
        Me.Text = "Audit Trail Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ReturnBtn As Button
    Friend WithEvents AuditEnableCkBx As CheckBox
    Friend WithEvents AuditCommentCkBx As CheckBox
End Class
