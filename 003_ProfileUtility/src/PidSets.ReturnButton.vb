' Closes this form when the return button is clicked.
Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

End Class
