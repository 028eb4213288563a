''' <summary>
''' Comment dialog that empties its text box every time it loads and closes on return.
''' </summary>
Public Class AuditComment
    Private Sub AuditComment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CommentTxBx.Clear()
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub
End Class
