Partial Class FloatingForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FloatingForm
        '
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Name = "FloatingForm"
        Me.ResumeLayout(False)

    End Sub
End Class
