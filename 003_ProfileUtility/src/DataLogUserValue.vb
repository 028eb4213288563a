''' <summary>
''' A small dialog that, on OK, copies the typed text into MainStartup.UserValueText and returns OK,
''' while Cancel returns Cancel without copying.
''' </summary>
Public Class DataLogUserValue
    Private Sub DataLogUserValue_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        MainStartup.UserValueText = UserTextTxBx.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
