<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatabaseCopy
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
        Me.BusyLbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BusyLbl
        '
        Me.BusyLbl.Location = New System.Drawing.Point(12, 20)
        Me.BusyLbl.Name = "BusyLbl"
        Me.BusyLbl.Size = New System.Drawing.Size(330, 40)
        Me.BusyLbl.TabIndex = 0
        Me.BusyLbl.Text = "Creating the database, please wait..."
        Me.BusyLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DatabaseCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 80)
        Me.Controls.Add(Me.BusyLbl)
        Me.ControlBox = False
        Me.TopMost = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatabaseCopy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BusyLbl As Label
End Class
