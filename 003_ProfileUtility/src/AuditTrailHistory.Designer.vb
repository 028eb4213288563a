<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditTrailHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuditTrailHistory))
        Me.AuditHistoryGridView = New System.Windows.Forms.DataGridView()
        Me.TimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Catagory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OldValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F4TName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadAuditBtn = New System.Windows.Forms.Button()
        Me.ExportBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.AuditTrailFileLbl = New System.Windows.Forms.Label()
        Me.AuditLbl = New System.Windows.Forms.Label()
        Me.OpenAuditFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PrintAuditBtn = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SearchLbl = New System.Windows.Forms.Label()
        Me.SearchTxBx = New System.Windows.Forms.TextBox()
        Me.SearchBtn = New System.Windows.Forms.Button()
        CType(Me.AuditHistoryGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AuditHistoryGridView
        '
        Me.AuditHistoryGridView.AllowUserToAddRows = False
        Me.AuditHistoryGridView.AllowUserToDeleteRows = False
        Me.AuditHistoryGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.AuditHistoryGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.AuditHistoryGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AuditHistoryGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TimeStamp, Me.UserName, Me.Catagory, Me.Description, Me.OldValue, Me.NewValue, Me.Comments, Me.F4TName, Me.Rev})
        Me.AuditHistoryGridView.Location = New System.Drawing.Point(20, 39)
        Me.AuditHistoryGridView.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditHistoryGridView.Name = "AuditHistoryGridView"
        Me.AuditHistoryGridView.ReadOnly = True
        Me.AuditHistoryGridView.RowHeadersWidth = 51
        Me.AuditHistoryGridView.RowTemplate.Height = 24
        Me.AuditHistoryGridView.Size = New System.Drawing.Size(1072, 599)
        Me.AuditHistoryGridView.TabIndex = 1
        '
        'TimeStamp
        '
        Me.TimeStamp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TimeStamp.HeaderText = "Time Stamp"
        Me.TimeStamp.MinimumWidth = 350
        Me.TimeStamp.Name = "TimeStamp"
        Me.TimeStamp.ReadOnly = True
        Me.TimeStamp.Width = 350
        '
        'UserName
        '
        Me.UserName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.UserName.HeaderText = "User"
        Me.UserName.MinimumWidth = 6
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Width = 54
        '
        'Catagory
        '
        Me.Catagory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Catagory.HeaderText = "Catagory"
        Me.Catagory.MinimumWidth = 6
        Me.Catagory.Name = "Catagory"
        Me.Catagory.ReadOnly = True
        Me.Catagory.Width = 76
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Description.HeaderText = "Description"
        Me.Description.MinimumWidth = 6
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 89
        '
        'OldValue
        '
        Me.OldValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.OldValue.HeaderText = "Old Value"
        Me.OldValue.MinimumWidth = 6
        Me.OldValue.Name = "OldValue"
        Me.OldValue.ReadOnly = True
        Me.OldValue.Width = 78
        '
        'NewValue
        '
        Me.NewValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NewValue.HeaderText = "New Value"
        Me.NewValue.MinimumWidth = 6
        Me.NewValue.Name = "NewValue"
        Me.NewValue.ReadOnly = True
        Me.NewValue.Width = 83
        '
        'Comments
        '
        Me.Comments.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Comments.HeaderText = "Comments"
        Me.Comments.MinimumWidth = 6
        Me.Comments.Name = "Comments"
        Me.Comments.ReadOnly = True
        Me.Comments.Width = 85
        '
        'F4TName
        '
        Me.F4TName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.F4TName.HeaderText = "F4T Name"
        Me.F4TName.MinimumWidth = 6
        Me.F4TName.Name = "F4TName"
        Me.F4TName.ReadOnly = True
        Me.F4TName.Width = 80
        '
        'Rev
        '
        Me.Rev.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Rev.HeaderText = "Revision"
        Me.Rev.MinimumWidth = 6
        Me.Rev.Name = "Rev"
        Me.Rev.ReadOnly = True
        Me.Rev.Width = 72
        '
        'LoadAuditBtn
        '
        Me.LoadAuditBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.LoadAuditBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadAuditBtn.Location = New System.Drawing.Point(486, 658)
        Me.LoadAuditBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.LoadAuditBtn.Name = "LoadAuditBtn"
        Me.LoadAuditBtn.Size = New System.Drawing.Size(114, 67)
        Me.LoadAuditBtn.TabIndex = 177
        Me.LoadAuditBtn.Text = "Load Audit Trail File"
        Me.LoadAuditBtn.UseVisualStyleBackColor = True
        '
        'ExportBtn
        '
        Me.ExportBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ExportBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportBtn.Location = New System.Drawing.Point(616, 658)
        Me.ExportBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(114, 67)
        Me.ExportBtn.TabIndex = 176
        Me.ExportBtn.Text = "Export to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CSV File"
        Me.ExportBtn.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(338, 658)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 175
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'AuditTrailFileLbl
        '
        Me.AuditTrailFileLbl.AutoSize = True
        Me.AuditTrailFileLbl.Location = New System.Drawing.Point(145, 8)
        Me.AuditTrailFileLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AuditTrailFileLbl.Name = "AuditTrailFileLbl"
        Me.AuditTrailFileLbl.Size = New System.Drawing.Size(78, 15)
        Me.AuditTrailFileLbl.TabIndex = 179
        Me.AuditTrailFileLbl.Text = "No File Loaded"
        '
        'AuditLbl
        '
        Me.AuditLbl.AutoSize = True
        Me.AuditLbl.Location = New System.Drawing.Point(17, 8)
        Me.AuditLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AuditLbl.Name = "AuditLbl"
        Me.AuditLbl.Size = New System.Drawing.Size(119, 15)
        Me.AuditLbl.TabIndex = 178
        Me.AuditLbl.Text = "Current Audit Trail File:"
        '
        'PrintAuditBtn
        '
        Me.PrintAuditBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.PrintAuditBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintAuditBtn.Location = New System.Drawing.Point(752, 658)
        Me.PrintAuditBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.PrintAuditBtn.Name = "PrintAuditBtn"
        Me.PrintAuditBtn.Size = New System.Drawing.Size(114, 67)
        Me.PrintAuditBtn.TabIndex = 180
        Me.PrintAuditBtn.Text = "Print " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Audit Trail"
        Me.PrintAuditBtn.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'SearchLbl
        '
        Me.SearchLbl.AutoSize = True
        Me.SearchLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchLbl.Location = New System.Drawing.Point(10, 659)
        Me.SearchLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SearchLbl.Name = "SearchLbl"
        Me.SearchLbl.Size = New System.Drawing.Size(98, 15)
        Me.SearchLbl.TabIndex = 181
        Me.SearchLbl.Text = "Search String:"
        '
        'SearchTxBx
        '
        Me.SearchTxBx.Location = New System.Drawing.Point(12, 683)
        Me.SearchTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.SearchTxBx.MaxLength = 25
        Me.SearchTxBx.Name = "SearchTxBx"
        Me.SearchTxBx.Size = New System.Drawing.Size(167, 22)
        Me.SearchTxBx.TabIndex = 182
        '
        'SearchBtn
        '
        Me.SearchBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.SearchBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBtn.Location = New System.Drawing.Point(185, 658)
        Me.SearchBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.SearchBtn.Name = "SearchBtn"
        Me.SearchBtn.Size = New System.Drawing.Size(114, 67)
        Me.SearchBtn.TabIndex = 183
        Me.SearchBtn.Text = "Search Audit Trail File"
        Me.SearchBtn.UseVisualStyleBackColor = True
        '
        'AuditTrailHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1180, 745)
        Me.Controls.Add(Me.SearchBtn)
        Me.Controls.Add(Me.SearchTxBx)
        Me.Controls.Add(Me.SearchLbl)
        Me.Controls.Add(Me.PrintAuditBtn)
        Me.Controls.Add(Me.AuditTrailFileLbl)
        Me.Controls.Add(Me.AuditLbl)
        Me.Controls.Add(Me.LoadAuditBtn)
        Me.Controls.Add(Me.ExportBtn)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.AuditHistoryGridView)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "AuditTrailHistory"
        Me.Text = "Audit Trail Viewer"
        CType(Me.AuditHistoryGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AuditHistoryGridView As Windows.Forms.DataGridView
    Friend WithEvents LoadAuditBtn As Windows.Forms.Button
    Friend WithEvents ExportBtn As Windows.Forms.Button
    Friend WithEvents ReturnBtn As Windows.Forms.Button
    Friend WithEvents AuditTrailFileLbl As Windows.Forms.Label
    Friend WithEvents AuditLbl As Windows.Forms.Label
    Friend WithEvents OpenAuditFileDialog As Windows.Forms.OpenFileDialog
    Friend WithEvents PrintAuditBtn As Windows.Forms.Button
    Friend WithEvents PrintDocument1 As Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As Windows.Forms.PrintPreviewDialog
    Friend WithEvents TimeStamp As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Catagory As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OldValue As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValue As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Comments As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F4TName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rev As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SearchLbl As Windows.Forms.Label
    Friend WithEvents SearchTxBx As Windows.Forms.TextBox
    Friend WithEvents SearchBtn As Windows.Forms.Button
End Class
