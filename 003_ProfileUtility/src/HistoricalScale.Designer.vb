<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoricalScale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoricalScale))
        Me.RightScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.RightMaxBtn = New System.Windows.Forms.Button()
        Me.RightMinBtn = New System.Windows.Forms.Button()
        Me.LeftScaleCkBx = New System.Windows.Forms.CheckBox()
        Me.YMaxBtn = New System.Windows.Forms.Button()
        Me.YminBtn = New System.Windows.Forms.Button()
        Me.XAxisFontBtn = New System.Windows.Forms.Button()
        Me.YAxisFont = New System.Windows.Forms.Button()
        Me.TitleLbl = New System.Windows.Forms.Label()
        Me.RightTitleLbl = New System.Windows.Forms.Label()
        Me.RightAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.LeftTitleLbl = New System.Windows.Forms.Label()
        Me.LeftAxisNameTxBx = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'RightScaleCkBx
        '
        Me.RightScaleCkBx.AutoSize = True
        Me.RightScaleCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightScaleCkBx.Location = New System.Drawing.Point(203, 128)
        Me.RightScaleCkBx.Name = "RightScaleCkBx"
        Me.RightScaleCkBx.Size = New System.Drawing.Size(57, 52)
        Me.RightScaleCkBx.TabIndex = 604
        Me.RightScaleCkBx.Text = "Right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scale"
        Me.RightScaleCkBx.UseVisualStyleBackColor = True
        '
        'RightMaxBtn
        '
        Me.RightMaxBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.RightMaxBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightMaxBtn.Location = New System.Drawing.Point(124, 121)
        Me.RightMaxBtn.Name = "RightMaxBtn"
        Me.RightMaxBtn.Size = New System.Drawing.Size(67, 64)
        Me.RightMaxBtn.TabIndex = 603
        Me.RightMaxBtn.Text = "Right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Y-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MAX"
        Me.RightMaxBtn.UseVisualStyleBackColor = True
        '
        'RightMinBtn
        '
        Me.RightMinBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.RightMinBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightMinBtn.Location = New System.Drawing.Point(45, 121)
        Me.RightMinBtn.Name = "RightMinBtn"
        Me.RightMinBtn.Size = New System.Drawing.Size(69, 64)
        Me.RightMinBtn.TabIndex = 602
        Me.RightMinBtn.Text = "Right" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Y-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MIN"
        Me.RightMinBtn.UseVisualStyleBackColor = True
        '
        'LeftScaleCkBx
        '
        Me.LeftScaleCkBx.AutoSize = True
        Me.LeftScaleCkBx.Checked = True
        Me.LeftScaleCkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LeftScaleCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftScaleCkBx.Location = New System.Drawing.Point(204, 55)
        Me.LeftScaleCkBx.Name = "LeftScaleCkBx"
        Me.LeftScaleCkBx.Size = New System.Drawing.Size(56, 52)
        Me.LeftScaleCkBx.TabIndex = 601
        Me.LeftScaleCkBx.Text = "Left" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Auto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Scale"
        Me.LeftScaleCkBx.UseVisualStyleBackColor = True
        '
        'YMaxBtn
        '
        Me.YMaxBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.YMaxBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YMaxBtn.Location = New System.Drawing.Point(124, 48)
        Me.YMaxBtn.Name = "YMaxBtn"
        Me.YMaxBtn.Size = New System.Drawing.Size(67, 65)
        Me.YMaxBtn.TabIndex = 600
        Me.YMaxBtn.Text = "Left " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Y-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MAX"
        Me.YMaxBtn.UseVisualStyleBackColor = True
        '
        'YminBtn
        '
        Me.YminBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.YminBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YminBtn.Location = New System.Drawing.Point(45, 48)
        Me.YminBtn.Name = "YminBtn"
        Me.YminBtn.Size = New System.Drawing.Size(69, 65)
        Me.YminBtn.TabIndex = 599
        Me.YminBtn.Text = "Left " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Y-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MIN"
        Me.YminBtn.UseVisualStyleBackColor = True
        '
        'XAxisFontBtn
        '
        Me.XAxisFontBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XAxisFontBtn.Location = New System.Drawing.Point(153, 190)
        Me.XAxisFontBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.XAxisFontBtn.Name = "XAxisFontBtn"
        Me.XAxisFontBtn.Size = New System.Drawing.Size(92, 63)
        Me.XAxisFontBtn.TabIndex = 598
        Me.XAxisFontBtn.Text = "Change X-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Font "
        Me.XAxisFontBtn.UseVisualStyleBackColor = True
        '
        'YAxisFont
        '
        Me.YAxisFont.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YAxisFont.Location = New System.Drawing.Point(45, 190)
        Me.YAxisFont.Margin = New System.Windows.Forms.Padding(2)
        Me.YAxisFont.Name = "YAxisFont"
        Me.YAxisFont.Size = New System.Drawing.Size(92, 63)
        Me.YAxisFont.TabIndex = 597
        Me.YAxisFont.Text = "Change Y-Axis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Font "
        Me.YAxisFont.UseVisualStyleBackColor = True
        '
        'TitleLbl
        '
        Me.TitleLbl.AutoSize = True
        Me.TitleLbl.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLbl.ForeColor = System.Drawing.Color.Navy
        Me.TitleLbl.Location = New System.Drawing.Point(41, 9)
        Me.TitleLbl.Name = "TitleLbl"
        Me.TitleLbl.Size = New System.Drawing.Size(209, 22)
        Me.TitleLbl.TabIndex = 605
        Me.TitleLbl.Text = "Change Axis Properties"
        '
        'RightTitleLbl
        '
        Me.RightTitleLbl.AutoSize = True
        Me.RightTitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightTitleLbl.Location = New System.Drawing.Point(42, 320)
        Me.RightTitleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RightTitleLbl.Name = "RightTitleLbl"
        Me.RightTitleLbl.Size = New System.Drawing.Size(104, 16)
        Me.RightTitleLbl.TabIndex = 609
        Me.RightTitleLbl.Text = "Right Y-Axis Title"
        '
        'RightAxisNameTxBx
        '
        Me.RightAxisNameTxBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightAxisNameTxBx.Location = New System.Drawing.Point(39, 337)
        Me.RightAxisNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RightAxisNameTxBx.Name = "RightAxisNameTxBx"
        Me.RightAxisNameTxBx.Size = New System.Drawing.Size(206, 21)
        Me.RightAxisNameTxBx.TabIndex = 608
        Me.RightAxisNameTxBx.Text = "Process"
        '
        'LeftTitleLbl
        '
        Me.LeftTitleLbl.AutoSize = True
        Me.LeftTitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftTitleLbl.Location = New System.Drawing.Point(42, 267)
        Me.LeftTitleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LeftTitleLbl.Name = "LeftTitleLbl"
        Me.LeftTitleLbl.Size = New System.Drawing.Size(97, 16)
        Me.LeftTitleLbl.TabIndex = 607
        Me.LeftTitleLbl.Text = "Left Y-Axis Title"
        '
        'LeftAxisNameTxBx
        '
        Me.LeftAxisNameTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftAxisNameTxBx.Location = New System.Drawing.Point(39, 285)
        Me.LeftAxisNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.LeftAxisNameTxBx.Name = "LeftAxisNameTxBx"
        Me.LeftAxisNameTxBx.Size = New System.Drawing.Size(206, 23)
        Me.LeftAxisNameTxBx.TabIndex = 606
        Me.LeftAxisNameTxBx.Text = "Temperature"
        '
        'HistoricalScale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 381)
        Me.Controls.Add(Me.RightTitleLbl)
        Me.Controls.Add(Me.RightAxisNameTxBx)
        Me.Controls.Add(Me.LeftTitleLbl)
        Me.Controls.Add(Me.LeftAxisNameTxBx)
        Me.Controls.Add(Me.TitleLbl)
        Me.Controls.Add(Me.RightScaleCkBx)
        Me.Controls.Add(Me.RightMaxBtn)
        Me.Controls.Add(Me.RightMinBtn)
        Me.Controls.Add(Me.LeftScaleCkBx)
        Me.Controls.Add(Me.YMaxBtn)
        Me.Controls.Add(Me.YminBtn)
        Me.Controls.Add(Me.XAxisFontBtn)
        Me.Controls.Add(Me.YAxisFont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HistoricalScale"
        Me.Text = "Axis Properties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RightScaleCkBx As CheckBox
    Friend WithEvents RightMaxBtn As Button
    Friend WithEvents RightMinBtn As Button
    Friend WithEvents LeftScaleCkBx As CheckBox
    Friend WithEvents YMaxBtn As Button
    Friend WithEvents YminBtn As Button
    Friend WithEvents XAxisFontBtn As Button
    Friend WithEvents YAxisFont As Button
    Friend WithEvents TitleLbl As Label
    Friend WithEvents RightTitleLbl As Label
    Friend WithEvents RightAxisNameTxBx As TextBox
    Friend WithEvents LeftTitleLbl As Label
    Friend WithEvents LeftAxisNameTxBx As TextBox
End Class
