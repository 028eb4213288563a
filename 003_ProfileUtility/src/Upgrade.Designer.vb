<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Upgrade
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
        Me.UpgradeLbl = New System.Windows.Forms.Label()
        Me.UpgradeTxBx = New System.Windows.Forms.TextBox()
        Me.SubBtn = New System.Windows.Forms.Button()
        Me.SerNumLbl = New System.Windows.Forms.Label()
        Me.SNLbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'UpgradeLbl
        '
        Me.UpgradeLbl.AutoSize = True
        Me.UpgradeLbl.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpgradeLbl.Location = New System.Drawing.Point(12, 27)
        Me.UpgradeLbl.Name = "UpgradeLbl"
        Me.UpgradeLbl.Size = New System.Drawing.Size(279, 32)
        Me.UpgradeLbl.TabIndex = 0
        Me.UpgradeLbl.Text = "Enter Upgrade Code:"
        '
        'UpgradeTxBx
        '
        Me.UpgradeTxBx.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpgradeTxBx.Location = New System.Drawing.Point(290, 24)
        Me.UpgradeTxBx.MaxLength = 6
        Me.UpgradeTxBx.Name = "UpgradeTxBx"
        Me.UpgradeTxBx.Size = New System.Drawing.Size(124, 39)
        Me.UpgradeTxBx.TabIndex = 1
        Me.UpgradeTxBx.Text = "XXXXXX"
        '
        'SubBtn
        '
        Me.SubBtn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubBtn.Location = New System.Drawing.Point(150, 123)
        Me.SubBtn.Name = "SubBtn"
        Me.SubBtn.Size = New System.Drawing.Size(132, 52)
        Me.SubBtn.TabIndex = 2
        Me.SubBtn.Text = "Submit"
        Me.SubBtn.UseVisualStyleBackColor = True
        '
        'SerNumLbl
        '
        Me.SerNumLbl.AutoSize = True
        Me.SerNumLbl.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerNumLbl.Location = New System.Drawing.Point(105, 77)
        Me.SerNumLbl.Name = "SerNumLbl"
        Me.SerNumLbl.Size = New System.Drawing.Size(201, 32)
        Me.SerNumLbl.TabIndex = 3
        Me.SerNumLbl.Text = "Serial Number:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SNLbl
        '
        Me.SNLbl.AutoSize = True
        Me.SNLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SNLbl.Location = New System.Drawing.Point(312, 77)
        Me.SNLbl.Name = "SNLbl"
        Me.SNLbl.Size = New System.Drawing.Size(53, 32)
        Me.SNLbl.TabIndex = 4
        Me.SNLbl.Text = "XX"
        '
        'Upgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 187)
        Me.Controls.Add(Me.SNLbl)
        Me.Controls.Add(Me.SerNumLbl)
        Me.Controls.Add(Me.SubBtn)
        Me.Controls.Add(Me.UpgradeTxBx)
        Me.Controls.Add(Me.UpgradeLbl)
        Me.Name = "Upgrade"
        Me.Text = "Upgrade Code"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UpgradeLbl As Label
    Friend WithEvents UpgradeTxBx As TextBox
    Friend WithEvents SubBtn As Button
    Friend WithEvents SerNumLbl As Label
    Friend WithEvents SNLbl As Label
End Class
