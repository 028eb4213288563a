<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuditTrail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuditTrail))
        Me.AuditGridView = New System.Windows.Forms.DataGridView()
        Me.TimeStamp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Catagory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OldValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Comments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F4TName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.SaveAuditFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenAuditFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.AuditLbl = New System.Windows.Forms.Label()
        Me.AuditTrailFileLbl = New System.Windows.Forms.Label()
        CType(Me.AuditGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AuditGridView
        '
        Me.AuditGridView.AllowUserToAddRows = False
        Me.AuditGridView.AllowUserToDeleteRows = False
        Me.AuditGridView.AllowUserToOrderColumns = True
        Me.AuditGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.AuditGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AuditGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TimeStamp, Me.UserName, Me.Catagory, Me.Description, Me.OldValue, Me.NewValue, Me.Comments, Me.F4TName, Me.Rev})
        Me.AuditGridView.Location = New System.Drawing.Point(9, 52)
        Me.AuditGridView.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditGridView.Name = "AuditGridView"
        Me.AuditGridView.ReadOnly = True
        Me.AuditGridView.RowHeadersWidth = 51
        Me.AuditGridView.RowTemplate.Height = 24
        Me.AuditGridView.Size = New System.Drawing.Size(1146, 599)
        Me.AuditGridView.TabIndex = 0
        '
        'TimeStamp
        '
        Me.TimeStamp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TimeStamp.HeaderText = "Time Stamp"
        Me.TimeStamp.MinimumWidth = 6
        Me.TimeStamp.Name = "TimeStamp"
        Me.TimeStamp.ReadOnly = True
        Me.TimeStamp.Width = 89
        '
        'UserName
        '
        Me.UserName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UserName.HeaderText = "User"
        Me.UserName.MinimumWidth = 6
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Width = 54
        '
        'Catagory
        '
        Me.Catagory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Catagory.HeaderText = "Catagory"
        Me.Catagory.MinimumWidth = 6
        Me.Catagory.Name = "Catagory"
        Me.Catagory.ReadOnly = True
        Me.Catagory.Width = 76
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Description.HeaderText = "Description"
        Me.Description.MinimumWidth = 6
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Width = 89
        '
        'OldValue
        '
        Me.OldValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OldValue.HeaderText = "Old Value"
        Me.OldValue.MinimumWidth = 6
        Me.OldValue.Name = "OldValue"
        Me.OldValue.ReadOnly = True
        Me.OldValue.Width = 78
        '
        'NewValue
        '
        Me.NewValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NewValue.HeaderText = "New Value"
        Me.NewValue.MinimumWidth = 6
        Me.NewValue.Name = "NewValue"
        Me.NewValue.ReadOnly = True
        Me.NewValue.Width = 83
        '
        'Comments
        '
        Me.Comments.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Comments.HeaderText = "Comments"
        Me.Comments.MinimumWidth = 6
        Me.Comments.Name = "Comments"
        Me.Comments.ReadOnly = True
        Me.Comments.Width = 85
        '
        'F4TName
        '
        Me.F4TName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.F4TName.HeaderText = "F4T Name"
        Me.F4TName.MinimumWidth = 6
        Me.F4TName.Name = "F4TName"
        Me.F4TName.ReadOnly = True
        Me.F4TName.Width = 80
        '
        'Rev
        '
        Me.Rev.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Rev.HeaderText = "Revision"
        Me.Rev.MinimumWidth = 6
        Me.Rev.Name = "Rev"
        Me.Rev.ReadOnly = True
        Me.Rev.Width = 72
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(522, 668)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'SaveAuditFileDialog
        '
        '
        'OpenAuditFileDialog
        '
        '
        'AuditLbl
        '
        Me.AuditLbl.AutoSize = True
        Me.AuditLbl.Location = New System.Drawing.Point(60, 13)
        Me.AuditLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AuditLbl.Name = "AuditLbl"
        Me.AuditLbl.Size = New System.Drawing.Size(119, 15)
        Me.AuditLbl.TabIndex = 175
        Me.AuditLbl.Text = "Current Audit Trail File:"
        '
        'AuditTrailFileLbl
        '
        Me.AuditTrailFileLbl.AutoSize = True
        Me.AuditTrailFileLbl.Location = New System.Drawing.Point(188, 13)
        Me.AuditTrailFileLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AuditTrailFileLbl.Name = "AuditTrailFileLbl"
        Me.AuditTrailFileLbl.Size = New System.Drawing.Size(78, 15)
        Me.AuditTrailFileLbl.TabIndex = 176
        Me.AuditTrailFileLbl.Text = "No File Loaded"
        '
        'AuditTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1166, 745)
        Me.Controls.Add(Me.AuditTrailFileLbl)
        Me.Controls.Add(Me.AuditLbl)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.AuditGridView)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "AuditTrail"
        Me.Text = "Audit Trail Viewer"
        CType(Me.AuditGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AuditGridView As DataGridView
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents SaveAuditFileDialog As SaveFileDialog
    Friend WithEvents OpenAuditFileDialog As OpenFileDialog
    Friend WithEvents AuditLbl As Label
    Friend WithEvents AuditTrailFileLbl As Label
    Friend WithEvents TimeStamp As DataGridViewTextBoxColumn
    Friend WithEvents UserName As DataGridViewTextBoxColumn
    Friend WithEvents Catagory As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents OldValue As DataGridViewTextBoxColumn
    Friend WithEvents NewValue As DataGridViewTextBoxColumn
    Friend WithEvents Comments As DataGridViewTextBoxColumn
    Friend WithEvents F4TName As DataGridViewTextBoxColumn
    Friend WithEvents Rev As DataGridViewTextBoxColumn
End Class
