''' <summary>
''' Handles its own Load event with an empty method, so loading runs no setup.
''' </summary>
Public Class AnalogInformation

    Private Sub AnalogInformation_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


End Class
