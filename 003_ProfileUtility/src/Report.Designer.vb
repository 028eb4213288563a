<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Me.TitleLbl = New System.Windows.Forms.Label()
        Me.ReportDGV = New System.Windows.Forms.DataGridView()
        Me.ItemCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDFBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        CType(Me.ReportDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLbl
        '
        Me.TitleLbl.AutoSize = True
        Me.TitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLbl.ForeColor = System.Drawing.Color.Navy
        Me.TitleLbl.Location = New System.Drawing.Point(12, 9)
        Me.TitleLbl.Name = "TitleLbl"
        Me.TitleLbl.Size = New System.Drawing.Size(80, 25)
        Me.TitleLbl.TabIndex = 0
        Me.TitleLbl.Text = "Report"
        '
        'ReportDGV
        '
        Me.ReportDGV.AllowUserToAddRows = False
        Me.ReportDGV.AllowUserToDeleteRows = False
        Me.ReportDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportDGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemCol, Me.ValueCol})
        Me.ReportDGV.Location = New System.Drawing.Point(12, 45)
        Me.ReportDGV.Name = "ReportDGV"
        Me.ReportDGV.ReadOnly = True
        Me.ReportDGV.RowHeadersVisible = False
        Me.ReportDGV.Size = New System.Drawing.Size(660, 480)
        Me.ReportDGV.TabIndex = 1
        '
        'ItemCol
        '
        Me.ItemCol.HeaderText = "Item"
        Me.ItemCol.Name = "ItemCol"
        Me.ItemCol.ReadOnly = True
        Me.ItemCol.Width = 250
        '
        'ValueCol
        '
        Me.ValueCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ValueCol.HeaderText = "Value"
        Me.ValueCol.Name = "ValueCol"
        Me.ValueCol.ReadOnly = True
        '
        'PDFBtn
        '
        Me.PDFBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PDFBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PDFBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFBtn.Location = New System.Drawing.Point(412, 535)
        Me.PDFBtn.Name = "PDFBtn"
        Me.PDFBtn.Size = New System.Drawing.Size(130, 50)
        Me.PDFBtn.TabIndex = 2
        Me.PDFBtn.Text = "Save PDF"
        Me.PDFBtn.UseVisualStyleBackColor = False
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(552, 535)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(120, 50)
        Me.ReturnBtn.TabIndex = 3
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = False
        '
        'Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 597)
        Me.Controls.Add(Me.TitleLbl)
        Me.Controls.Add(Me.ReportDGV)
        Me.Controls.Add(Me.PDFBtn)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Name = "Report"
        Me.Text = "Report"
        CType(Me.ReportDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleLbl As System.Windows.Forms.Label
    Friend WithEvents ReportDGV As System.Windows.Forms.DataGridView
    Friend WithEvents ItemCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFBtn As System.Windows.Forms.Button
    Friend WithEvents ReturnBtn As System.Windows.Forms.Button
End Class
