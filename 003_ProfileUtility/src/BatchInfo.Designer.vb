<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchInfo))
        Me.UserNotesTxtBx = New System.Windows.Forms.RichTextBox()
        Me.UserNotesLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.SuspendLayout()
        '
        'UserNotesTxtBx
        '
        Me.UserNotesTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNotesTxtBx.Location = New System.Drawing.Point(13, 36)
        Me.UserNotesTxtBx.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UserNotesTxtBx.MaxLength = 280
        Me.UserNotesTxtBx.Name = "UserNotesTxtBx"
        Me.UserNotesTxtBx.Size = New System.Drawing.Size(397, 88)
        Me.UserNotesTxtBx.TabIndex = 334
        Me.UserNotesTxtBx.Text = ""
        '
        'UserNotesLbl
        '
        Me.UserNotesLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNotesLbl.ForeColor = System.Drawing.Color.Navy
        Me.UserNotesLbl.Location = New System.Drawing.Point(13, 11)
        Me.UserNotesLbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UserNotesLbl.Name = "UserNotesLbl"
        Me.UserNotesLbl.Size = New System.Drawing.Size(168, 20)
        Me.UserNotesLbl.TabIndex = 338
        Me.UserNotesLbl.Text = "Add Notes to Graph:"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(146, 132)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 61)
        Me.ReturnBtn.TabIndex = 344
        Me.ReturnBtn.Text = "Continue"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PageSetupDialog1
        '
        '
        'BatchInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(425, 201)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.UserNotesLbl)
        Me.Controls.Add(Me.UserNotesTxtBx)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "BatchInfo"
        Me.Text = "Add Notes To Graph"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserNotesTxtBx As RichTextBox
    Friend WithEvents UserNotesLbl As Label
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
End Class
