<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProfileEditSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileEditSelection))
        Me.TitleLbl = New System.Windows.Forms.Label()
        Me.F4TChkBx = New System.Windows.Forms.CheckBox()
        Me.F4ChkBx = New System.Windows.Forms.CheckBox()
        Me.PMChkBx = New System.Windows.Forms.CheckBox()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.MCT4CkBx = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'TitleLbl
        '
        Me.TitleLbl.AutoSize = True
        Me.TitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLbl.ForeColor = System.Drawing.Color.Navy
        Me.TitleLbl.Location = New System.Drawing.Point(20, 31)
        Me.TitleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TitleLbl.Name = "TitleLbl"
        Me.TitleLbl.Size = New System.Drawing.Size(253, 62)
        Me.TitleLbl.TabIndex = 0
        Me.TitleLbl.Text = "Select Controller Type " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Off-line Profile Edit" &
    "or"
        '
        'F4TChkBx
        '
        Me.F4TChkBx.AutoSize = True
        Me.F4TChkBx.Checked = True
        Me.F4TChkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.F4TChkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4TChkBx.Location = New System.Drawing.Point(24, 115)
        Me.F4TChkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.F4TChkBx.Name = "F4TChkBx"
        Me.F4TChkBx.Size = New System.Drawing.Size(138, 25)
        Me.F4TChkBx.TabIndex = 1
        Me.F4TChkBx.Text = "F4T Controller"
        Me.F4TChkBx.UseVisualStyleBackColor = True
        '
        'F4ChkBx
        '
        Me.F4ChkBx.AutoSize = True
        Me.F4ChkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4ChkBx.Location = New System.Drawing.Point(24, 148)
        Me.F4ChkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.F4ChkBx.Name = "F4ChkBx"
        Me.F4ChkBx.Size = New System.Drawing.Size(186, 25)
        Me.F4ChkBx.TabIndex = 2
        Me.F4ChkBx.Text = "Legacy F4 Controller"
        Me.F4ChkBx.UseVisualStyleBackColor = True
        '
        'PMChkBx
        '
        Me.PMChkBx.AutoSize = True
        Me.PMChkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PMChkBx.Location = New System.Drawing.Point(24, 179)
        Me.PMChkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PMChkBx.Name = "PMChkBx"
        Me.PMChkBx.Size = New System.Drawing.Size(202, 25)
        Me.PMChkBx.TabIndex = 3
        Me.PMChkBx.Text = "EZ-Zone PM Controller"
        Me.PMChkBx.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(88, 260)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 4
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'MCT4CkBx
        '
        Me.MCT4CkBx.AutoSize = True
        Me.MCT4CkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MCT4CkBx.Location = New System.Drawing.Point(24, 208)
        Me.MCT4CkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.MCT4CkBx.Name = "MCT4CkBx"
        Me.MCT4CkBx.Size = New System.Drawing.Size(156, 25)
        Me.MCT4CkBx.TabIndex = 5
        Me.MCT4CkBx.Text = "MCT4 Controller"
        Me.MCT4CkBx.UseVisualStyleBackColor = True
        '
        'ProfileEditSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(304, 337)
        Me.ControlBox = False
        Me.Controls.Add(Me.MCT4CkBx)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.PMChkBx)
        Me.Controls.Add(Me.F4ChkBx)
        Me.Controls.Add(Me.F4TChkBx)
        Me.Controls.Add(Me.TitleLbl)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ProfileEditSelection"
        Me.Text = "Select Controller"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleLbl As Label
    Friend WithEvents F4TChkBx As CheckBox
    Friend WithEvents F4ChkBx As CheckBox
    Friend WithEvents PMChkBx As CheckBox
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents MCT4CkBx As CheckBox
End Class
