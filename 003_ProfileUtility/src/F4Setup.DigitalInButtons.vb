' Each click toggles the caption of digital-input buttons 3 and 4 between "Used" and "Not Used",
' so the button text itself stores whether that input is used.
Partial Public Class F4Setup
    Inherits System.Windows.Forms.Form

    Private Sub DigitalInBtn3_Click(sender As Object, e As EventArgs) Handles DigitalInBtn3.Click
        ' The comparison is exact, so any other caption, including an empty one, becomes "Used" on
        ' the next click.
        If DigitalInBtn3.Text = "Used" Then
            DigitalInBtn3.Text = "Not Used"
        Else
            DigitalInBtn3.Text = "Used"
        End If
    End Sub


    Private Sub DigitalInBtn4_Click(sender As Object, e As EventArgs) Handles DigitalInBtn4.Click
        If DigitalInBtn4.Text = "Used" Then
            DigitalInBtn4.Text = "Not Used"
        Else
            DigitalInBtn4.Text = "Used"
        End If

    End Sub

    Private Sub UnitsTxBx3_TextChanged(sender As Object, e As EventArgs)

    End Sub
End Class
