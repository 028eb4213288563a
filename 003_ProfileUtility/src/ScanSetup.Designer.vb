<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanSetup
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScanSetup))
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.BatchGV1 = New System.Windows.Forms.DataGridView()
        Me.Batch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Required1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Required2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Required3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Required4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Required5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ClearFieldsCkBx = New System.Windows.Forms.CheckBox()
        Me.ColDGV = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnableBtn = New System.Windows.Forms.Button()
        Me.DisableBtn = New System.Windows.Forms.Button()
        Me.EditColLbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.BatchGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(453, 469)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 57)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Save " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Exit"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(598, 469)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(122, 57)
        Me.CancelBtn.TabIndex = 175
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'BatchGV1
        '
        Me.BatchGV1.AllowUserToAddRows = False
        Me.BatchGV1.AllowUserToDeleteRows = False
        Me.BatchGV1.AllowUserToResizeColumns = False
        Me.BatchGV1.AllowUserToResizeRows = False
        Me.BatchGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.BatchGV1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BatchGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.BatchGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BatchGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Batch, Me.Enable1, Me.Required1, Me.Part1, Me.Enable2, Me.Required2, Me.Part2, Me.Enable3, Me.Required3, Me.Part3, Me.Enable4, Me.Required4, Me.Part4, Me.Enable5, Me.Required5})
        Me.BatchGV1.Location = New System.Drawing.Point(12, 12)
        Me.BatchGV1.Name = "BatchGV1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BatchGV1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.BatchGV1.RowHeadersVisible = False
        Me.BatchGV1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.BatchGV1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.BatchGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.BatchGV1.Size = New System.Drawing.Size(1037, 309)
        Me.BatchGV1.TabIndex = 185
        '
        'Batch
        '
        Me.Batch.HeaderText = "Batch Data"
        Me.Batch.Name = "Batch"
        Me.Batch.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Batch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Batch.Width = 65
        '
        'Enable1
        '
        Me.Enable1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable1.HeaderText = "Enable"
        Me.Enable1.Name = "Enable1"
        Me.Enable1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Enable1.Width = 44
        '
        'Required1
        '
        Me.Required1.HeaderText = "Required"
        Me.Required1.Name = "Required1"
        Me.Required1.Width = 56
        '
        'Part1
        '
        Me.Part1.HeaderText = "Parameters A"
        Me.Part1.Name = "Part1"
        Me.Part1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Part1.Width = 77
        '
        'Enable2
        '
        Me.Enable2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable2.HeaderText = "Enable"
        Me.Enable2.Name = "Enable2"
        Me.Enable2.Width = 44
        '
        'Required2
        '
        Me.Required2.HeaderText = "Required"
        Me.Required2.Name = "Required2"
        Me.Required2.Width = 56
        '
        'Part2
        '
        Me.Part2.HeaderText = "Parameters B"
        Me.Part2.Name = "Part2"
        Me.Part2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Part2.Width = 76
        '
        'Enable3
        '
        Me.Enable3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable3.HeaderText = "Enable"
        Me.Enable3.Name = "Enable3"
        Me.Enable3.Width = 44
        '
        'Required3
        '
        Me.Required3.HeaderText = "Required"
        Me.Required3.Name = "Required3"
        Me.Required3.Width = 56
        '
        'Part3
        '
        Me.Part3.HeaderText = "Parameters C"
        Me.Part3.Name = "Part3"
        Me.Part3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Part3.Width = 78
        '
        'Enable4
        '
        Me.Enable4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable4.HeaderText = "Enable"
        Me.Enable4.Name = "Enable4"
        Me.Enable4.Width = 44
        '
        'Required4
        '
        Me.Required4.HeaderText = "Required"
        Me.Required4.Name = "Required4"
        Me.Required4.Width = 56
        '
        'Part4
        '
        Me.Part4.HeaderText = "Parameters D"
        Me.Part4.Name = "Part4"
        Me.Part4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Part4.Width = 78
        '
        'Enable5
        '
        Me.Enable5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable5.HeaderText = "Enable"
        Me.Enable5.Name = "Enable5"
        Me.Enable5.Width = 44
        '
        'Required5
        '
        Me.Required5.HeaderText = "Required"
        Me.Required5.Name = "Required5"
        Me.Required5.Width = 56
        '
        'ClearFieldsCkBx
        '
        Me.ClearFieldsCkBx.AutoSize = True
        Me.ClearFieldsCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearFieldsCkBx.Location = New System.Drawing.Point(375, 365)
        Me.ClearFieldsCkBx.Name = "ClearFieldsCkBx"
        Me.ClearFieldsCkBx.Size = New System.Drawing.Size(293, 20)
        Me.ClearFieldsCkBx.TabIndex = 186
        Me.ClearFieldsCkBx.Text = "Clear All Fields when Batch Input Window Loads"
        Me.ClearFieldsCkBx.UseVisualStyleBackColor = True
        '
        'ColDGV
        '
        Me.ColDGV.AllowUserToAddRows = False
        Me.ColDGV.AllowUserToDeleteRows = False
        Me.ColDGV.AllowUserToOrderColumns = True
        Me.ColDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.ColDGV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ColDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ColDGV.ColumnHeadersVisible = False
        Me.ColDGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.ColDGV.Location = New System.Drawing.Point(57, 383)
        Me.ColDGV.Name = "ColDGV"
        Me.ColDGV.Size = New System.Drawing.Size(118, 110)
        Me.ColDGV.TabIndex = 190
        '
        'Column1
        '
        Me.Column1.HeaderText = "Edit Column Names"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 5
        '
        'EnableBtn
        '
        Me.EnableBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.EnableBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableBtn.Location = New System.Drawing.Point(227, 375)
        Me.EnableBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.EnableBtn.Name = "EnableBtn"
        Me.EnableBtn.Size = New System.Drawing.Size(122, 57)
        Me.EnableBtn.TabIndex = 191
        Me.EnableBtn.Text = "Enable All"
        Me.EnableBtn.UseVisualStyleBackColor = True
        '
        'DisableBtn
        '
        Me.DisableBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.DisableBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisableBtn.Location = New System.Drawing.Point(227, 436)
        Me.DisableBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.DisableBtn.Name = "DisableBtn"
        Me.DisableBtn.Size = New System.Drawing.Size(122, 57)
        Me.DisableBtn.TabIndex = 192
        Me.DisableBtn.Text = "Disable All"
        Me.DisableBtn.UseVisualStyleBackColor = True
        '
        'EditColLbl
        '
        Me.EditColLbl.AutoSize = True
        Me.EditColLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditColLbl.Location = New System.Drawing.Point(38, 365)
        Me.EditColLbl.Name = "EditColLbl"
        Me.EditColLbl.Size = New System.Drawing.Size(152, 16)
        Me.EditColLbl.TabIndex = 193
        Me.EditColLbl.Text = "Edit Table Column Names:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(775, 355)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 160)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'ScanSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1097, 551)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EditColLbl)
        Me.Controls.Add(Me.DisableBtn)
        Me.Controls.Add(Me.EnableBtn)
        Me.Controls.Add(Me.ColDGV)
        Me.Controls.Add(Me.ClearFieldsCkBx)
        Me.Controls.Add(Me.BatchGV1)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ScanSetup"
        Me.Text = "Batch Setup"
        CType(Me.BatchGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ReturnBtn As Button
    Friend WithEvents CancelBtn As Button
    Friend WithEvents BatchGV1 As DataGridView
    Friend WithEvents Batch As DataGridViewTextBoxColumn
    Friend WithEvents Enable1 As DataGridViewCheckBoxColumn
    Friend WithEvents Required1 As DataGridViewCheckBoxColumn
    Friend WithEvents Part1 As DataGridViewTextBoxColumn
    Friend WithEvents Enable2 As DataGridViewCheckBoxColumn
    Friend WithEvents Required2 As DataGridViewCheckBoxColumn
    Friend WithEvents Part2 As DataGridViewTextBoxColumn
    Friend WithEvents Enable3 As DataGridViewCheckBoxColumn
    Friend WithEvents Required3 As DataGridViewCheckBoxColumn
    Friend WithEvents Part3 As DataGridViewTextBoxColumn
    Friend WithEvents Enable4 As DataGridViewCheckBoxColumn
    Friend WithEvents Required4 As DataGridViewCheckBoxColumn
    Friend WithEvents Part4 As DataGridViewTextBoxColumn
    Friend WithEvents Enable5 As DataGridViewCheckBoxColumn
    Friend WithEvents Required5 As DataGridViewCheckBoxColumn
    Friend WithEvents ClearFieldsCkBx As CheckBox
    Friend WithEvents ColDGV As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents EnableBtn As Button
    Friend WithEvents DisableBtn As Button
    Friend WithEvents EditColLbl As Label
    Friend WithEvents Label1 As Label
End Class
