<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewData))
        Me.DataViewerDGV = New System.Windows.Forms.DataGridView()
        Me.DataLogTitleLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.DataLogLbl = New System.Windows.Forms.Label()
        Me.FileLbl = New System.Windows.Forms.Label()
        Me.Note1Btn = New System.Windows.Forms.Button()
        Me.NoteTxtBx = New System.Windows.Forms.TextBox()
        Me.SignBtn = New System.Windows.Forms.Button()
        Me.ViewGraphBtn = New System.Windows.Forms.Button()
        Me.LoadDataBtn = New System.Windows.Forms.Button()
        Me.StartDataLogBtn = New System.Windows.Forms.Button()
        Me.EndDataLogBtn = New System.Windows.Forms.Button()
        Me.OpenDataLogFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.DecryptBtn = New System.Windows.Forms.Button()
        Me.SaveDataLogFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.VerifyBtn = New System.Windows.Forms.Button()
        Me.SortDataCkBx = New System.Windows.Forms.CheckBox()
        CType(Me.DataViewerDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataViewerDGV
        '
        Me.DataViewerDGV.AllowUserToAddRows = False
        Me.DataViewerDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataViewerDGV.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataViewerDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataViewerDGV, "DataViewerDGV")
        Me.DataViewerDGV.Name = "DataViewerDGV"
        Me.DataViewerDGV.RowHeadersVisible = False
        Me.DataViewerDGV.RowTemplate.ReadOnly = True
        '
        'DataLogTitleLbl
        '
        resources.ApplyResources(Me.DataLogTitleLbl, "DataLogTitleLbl")
        Me.DataLogTitleLbl.Name = "DataLogTitleLbl"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.ReturnBtn, "ReturnBtn")
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'DataLogLbl
        '
        resources.ApplyResources(Me.DataLogLbl, "DataLogLbl")
        Me.DataLogLbl.Name = "DataLogLbl"
        '
        'FileLbl
        '
        resources.ApplyResources(Me.FileLbl, "FileLbl")
        Me.FileLbl.Name = "FileLbl"
        '
        'Note1Btn
        '
        Me.Note1Btn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.Note1Btn, "Note1Btn")
        Me.Note1Btn.Name = "Note1Btn"
        Me.Note1Btn.UseVisualStyleBackColor = True
        '
        'NoteTxtBx
        '
        resources.ApplyResources(Me.NoteTxtBx, "NoteTxtBx")
        Me.NoteTxtBx.Name = "NoteTxtBx"
        '
        'SignBtn
        '
        Me.SignBtn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.SignBtn, "SignBtn")
        Me.SignBtn.Name = "SignBtn"
        Me.SignBtn.UseVisualStyleBackColor = True
        '
        'ViewGraphBtn
        '
        Me.ViewGraphBtn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.ViewGraphBtn, "ViewGraphBtn")
        Me.ViewGraphBtn.Name = "ViewGraphBtn"
        Me.ViewGraphBtn.UseVisualStyleBackColor = True
        '
        'LoadDataBtn
        '
        resources.ApplyResources(Me.LoadDataBtn, "LoadDataBtn")
        Me.LoadDataBtn.Name = "LoadDataBtn"
        Me.LoadDataBtn.UseVisualStyleBackColor = True
        '
        'StartDataLogBtn
        '
        resources.ApplyResources(Me.StartDataLogBtn, "StartDataLogBtn")
        Me.StartDataLogBtn.Name = "StartDataLogBtn"
        Me.StartDataLogBtn.UseVisualStyleBackColor = True
        '
        'EndDataLogBtn
        '
        resources.ApplyResources(Me.EndDataLogBtn, "EndDataLogBtn")
        Me.EndDataLogBtn.Name = "EndDataLogBtn"
        Me.EndDataLogBtn.UseVisualStyleBackColor = True
        '
        'OpenDataLogFileDialog
        '
        Me.OpenDataLogFileDialog.FileName = "OpenFileDialog1"
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.Name = "ProgressBar"
        '
        'DecryptBtn
        '
        Me.DecryptBtn.BackColor = System.Drawing.Color.Gainsboro
        resources.ApplyResources(Me.DecryptBtn, "DecryptBtn")
        Me.DecryptBtn.Name = "DecryptBtn"
        Me.DecryptBtn.UseVisualStyleBackColor = True
        '
        'VerifyBtn
        '
        resources.ApplyResources(Me.VerifyBtn, "VerifyBtn")
        Me.VerifyBtn.Name = "VerifyBtn"
        Me.VerifyBtn.UseVisualStyleBackColor = True
        '
        'SortDataCkBx
        '
        resources.ApplyResources(Me.SortDataCkBx, "SortDataCkBx")
        Me.SortDataCkBx.Checked = True
        Me.SortDataCkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SortDataCkBx.Name = "SortDataCkBx"
        Me.SortDataCkBx.UseVisualStyleBackColor = True
        '
        'ViewData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SortDataCkBx)
        Me.Controls.Add(Me.VerifyBtn)
        Me.Controls.Add(Me.DecryptBtn)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.EndDataLogBtn)
        Me.Controls.Add(Me.StartDataLogBtn)
        Me.Controls.Add(Me.LoadDataBtn)
        Me.Controls.Add(Me.ViewGraphBtn)
        Me.Controls.Add(Me.SignBtn)
        Me.Controls.Add(Me.NoteTxtBx)
        Me.Controls.Add(Me.Note1Btn)
        Me.Controls.Add(Me.FileLbl)
        Me.Controls.Add(Me.DataLogLbl)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.DataLogTitleLbl)
        Me.Controls.Add(Me.DataViewerDGV)
        Me.Name = "ViewData"
        CType(Me.DataViewerDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataViewerDGV As System.Windows.Forms.DataGridView
    Friend WithEvents DataLogTitleLbl As System.Windows.Forms.Label
    Friend WithEvents ReturnBtn As System.Windows.Forms.Button
    Friend WithEvents DataLogLbl As System.Windows.Forms.Label
    Friend WithEvents FileLbl As System.Windows.Forms.Label
    Friend WithEvents NoteBtn As System.Windows.Forms.Button
    Friend WithEvents Note1Btn As System.Windows.Forms.Button
    Friend WithEvents NoteTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents SignBtn As System.Windows.Forms.Button
    Friend WithEvents ViewGraphBtn As System.Windows.Forms.Button
    Friend WithEvents LoadDataBtn As System.Windows.Forms.Button
    Friend WithEvents StartDataLogBtn As System.Windows.Forms.Button
    Friend WithEvents EndDataLogBtn As System.Windows.Forms.Button
    Friend WithEvents OpenDataLogFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents DecryptBtn As System.Windows.Forms.Button
    Friend WithEvents SaveDataLogFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents VerifyBtn As System.Windows.Forms.Button
    Friend WithEvents SortDataCkBx As CheckBox
End Class
