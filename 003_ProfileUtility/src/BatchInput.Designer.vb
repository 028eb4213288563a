<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BatchInput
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
        Me.BatchGV1 = New System.Windows.Forms.DataGridView()
        Me.Batch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Part4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enable5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.BatchGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BatchGV1
        '
        Me.BatchGV1.AllowUserToOrderColumns = True
        Me.BatchGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BatchGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Batch, Me.Enable1, Me.Part1, Me.Enable2, Me.Part2, Me.Enable3, Me.Part3, Me.Enable4, Me.Part4, Me.Enable5})
        Me.BatchGV1.Location = New System.Drawing.Point(12, 143)
        Me.BatchGV1.Name = "BatchGV1"
        Me.BatchGV1.Size = New System.Drawing.Size(1011, 345)
        Me.BatchGV1.TabIndex = 0
        '
        'Batch
        '
        Me.Batch.HeaderText = "Batch Data"
        Me.Batch.Name = "Batch"
        Me.Batch.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Batch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Enable1
        '
        Me.Enable1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable1.HeaderText = "Enable"
        Me.Enable1.Name = "Enable1"
        Me.Enable1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Enable1.Width = 46
        '
        'Part1
        '
        Me.Part1.HeaderText = "Product ID 1"
        Me.Part1.Name = "Part1"
        Me.Part1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Enable2
        '
        Me.Enable2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable2.HeaderText = "Enable"
        Me.Enable2.Name = "Enable2"
        Me.Enable2.Width = 46
        '
        'Part2
        '
        Me.Part2.HeaderText = "Product ID 2"
        Me.Part2.Name = "Part2"
        Me.Part2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Enable3
        '
        Me.Enable3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable3.HeaderText = "Enable"
        Me.Enable3.Name = "Enable3"
        Me.Enable3.Width = 46
        '
        'Part3
        '
        Me.Part3.HeaderText = "Product ID 3"
        Me.Part3.Name = "Part3"
        Me.Part3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Enable4
        '
        Me.Enable4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable4.HeaderText = "Enable"
        Me.Enable4.Name = "Enable4"
        Me.Enable4.Width = 46
        '
        'Part4
        '
        Me.Part4.HeaderText = "Product ID 4"
        Me.Part4.Name = "Part4"
        Me.Part4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Part4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Enable5
        '
        Me.Enable5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Enable5.HeaderText = "Enable"
        Me.Enable5.Name = "Enable5"
        Me.Enable5.Width = 46
        '
        'BatchInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1057, 689)
        Me.Controls.Add(Me.BatchGV1)
        Me.Name = "BatchInput"
        Me.Text = "Batch Information Setup"
        CType(Me.BatchGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BatchGV1 As DataGridView
    Friend WithEvents Batch As DataGridViewTextBoxColumn
    Friend WithEvents Enable1 As DataGridViewCheckBoxColumn
    Friend WithEvents Part1 As DataGridViewTextBoxColumn
    Friend WithEvents Enable2 As DataGridViewCheckBoxColumn
    Friend WithEvents Part2 As DataGridViewTextBoxColumn
    Friend WithEvents Enable3 As DataGridViewCheckBoxColumn
    Friend WithEvents Part3 As DataGridViewTextBoxColumn
    Friend WithEvents Enable4 As DataGridViewCheckBoxColumn
    Friend WithEvents Part4 As DataGridViewTextBoxColumn
    Friend WithEvents Enable5 As DataGridViewCheckBoxColumn
End Class
