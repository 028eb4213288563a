''' <summary>
''' On load, colors Label1 AliceBlue and gives focus to the form's first control.
''' </summary>
Public Class ProfileLoading

    Private Sub BusyMessage1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.ForeColor = Color.AliceBlue
        Me.Controls.Item(0).Focus()
    End Sub
End Class
