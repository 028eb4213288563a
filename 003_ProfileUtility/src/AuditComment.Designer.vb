<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditComment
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
        Me.CommentTxBx = New System.Windows.Forms.RichTextBox()
        Me.CommentLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CommentTxBx
        '
        Me.CommentTxBx.Location = New System.Drawing.Point(9, 36)
        Me.CommentTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.CommentTxBx.Name = "CommentTxBx"
        Me.CommentTxBx.Size = New System.Drawing.Size(326, 86)
        Me.CommentTxBx.TabIndex = 0
        Me.CommentTxBx.Text = ""
        '
        'CommentLbl
        '
        Me.CommentLbl.AutoSize = True
        Me.CommentLbl.Location = New System.Drawing.Point(9, 8)
        Me.CommentLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CommentLbl.Name = "CommentLbl"
        Me.CommentLbl.Size = New System.Drawing.Size(193, 15)
        Me.CommentLbl.TabIndex = 1
        Me.CommentLbl.Text = "Enter the reason for the change below:"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(116, 137)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'AuditComment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.CommentLbl)
        Me.Controls.Add(Me.CommentTxBx)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "AuditComment"
        Me.Text = "Reason Why"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CommentTxBx As RichTextBox
    Friend WithEvents CommentLbl As Label
    Friend WithEvents ReturnBtn As Button
End Class
