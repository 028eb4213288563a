<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanInput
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
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.InputDGV = New System.Windows.Forms.DataGridView()
        Me.GroupCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FieldCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RequiredCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        CType(Me.InputDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLbl.Location = New System.Drawing.Point(12, 9)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(330, 21)
        Me.InfoLbl.TabIndex = 0
        Me.InfoLbl.Text = "Enter or scan the batch information"
        '
        'InputDGV
        '
        Me.InputDGV.AllowUserToAddRows = False
        Me.InputDGV.AllowUserToDeleteRows = False
        Me.InputDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InputDGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupCol, Me.FieldCol, Me.ValueCol, Me.RequiredCol})
        Me.InputDGV.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputDGV.Location = New System.Drawing.Point(12, 40)
        Me.InputDGV.Name = "InputDGV"
        Me.InputDGV.RowHeadersVisible = False
        Me.InputDGV.Size = New System.Drawing.Size(660, 420)
        Me.InputDGV.TabIndex = 1
        '
        'GroupCol
        '
        Me.GroupCol.HeaderText = "Group"
        Me.GroupCol.Name = "GroupCol"
        Me.GroupCol.ReadOnly = True
        Me.GroupCol.Width = 140
        '
        'FieldCol
        '
        Me.FieldCol.HeaderText = "Field"
        Me.FieldCol.Name = "FieldCol"
        Me.FieldCol.ReadOnly = True
        Me.FieldCol.Width = 180
        '
        'ValueCol
        '
        Me.ValueCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ValueCol.HeaderText = "Value"
        Me.ValueCol.Name = "ValueCol"
        '
        'RequiredCol
        '
        Me.RequiredCol.HeaderText = "Required"
        Me.RequiredCol.Name = "RequiredCol"
        Me.RequiredCol.ReadOnly = True
        Me.RequiredCol.Width = 80
        '
        'SaveBtn
        '
        Me.SaveBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.SaveBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveBtn.Location = New System.Drawing.Point(412, 470)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(130, 50)
        Me.SaveBtn.TabIndex = 2
        Me.SaveBtn.Text = "Save and Exit"
        Me.SaveBtn.UseVisualStyleBackColor = False
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(552, 470)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(120, 50)
        Me.CancelBtn.TabIndex = 3
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = False
        '
        'ScanInput
        '
        Me.AcceptButton = Me.SaveBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 532)
        Me.Controls.Add(Me.InfoLbl)
        Me.Controls.Add(Me.InputDGV)
        Me.Controls.Add(Me.SaveBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.Name = "ScanInput"
        Me.Text = "Scanner/User Input"
        CType(Me.InputDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InfoLbl As System.Windows.Forms.Label
    Friend WithEvents InputDGV As System.Windows.Forms.DataGridView
    Friend WithEvents GroupCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RequiredCol As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SaveBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
