' Eleven TextChanged handlers, one per unit text box from 14 through 24, apply the same rule: when
' the box holds exactly "F" or "C", the character with code 176 is put in front of that letter.
' Each handler touches only its own box, and the handlers share no other state.
Partial Public Class D4TSetup
    Inherits System.Windows.Forms.Form

    Private Sub UnitsTxBx14_TextChanged(sender As Object, e As EventArgs)
        ' Only the bare letter matches, so longer text such as "CF", or a value that already
        ' carries the prefix, is left as it is.
        If UnitsTxBx14.Text = "F" Or UnitsTxBx14.Text = "C" Then
            ' Setting Text raises TextChanged again. That nested call sees two characters, for
            ' example Chr(176) & "F", fails the test and stops, so the rewrite happens once.
            UnitsTxBx14.Text = Chr(176) & UnitsTxBx14.Text
        End If
    End Sub

    Private Sub UnitsTxBx15_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx15.Text = "F" Or UnitsTxBx15.Text = "C" Then
            UnitsTxBx15.Text = Chr(176) & UnitsTxBx15.Text
        End If
    End Sub

    Private Sub UnitsTxBx16_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx16.Text = "F" Or UnitsTxBx16.Text = "C" Then
            UnitsTxBx16.Text = Chr(176) & UnitsTxBx16.Text
        End If
    End Sub

    Private Sub UnitsTxBx17_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx17.Text = "F" Or UnitsTxBx17.Text = "C" Then
            UnitsTxBx17.Text = Chr(176) & UnitsTxBx17.Text
        End If
    End Sub

    Private Sub UnitsTxBx18_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx18.Text = "F" Or UnitsTxBx18.Text = "C" Then
            UnitsTxBx18.Text = Chr(176) & UnitsTxBx18.Text
        End If
    End Sub

    Private Sub UnitsTxBx19_TextChanged(sender As Object, e As EventArgs)
        ' Box 19 follows the same single-letter rule as box 14.
        If UnitsTxBx19.Text = "F" Or UnitsTxBx19.Text = "C" Then
            UnitsTxBx19.Text = Chr(176) & UnitsTxBx19.Text
        End If
    End Sub

    Private Sub UnitsTxBx20_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx20.Text = "F" Or UnitsTxBx20.Text = "C" Then
            UnitsTxBx20.Text = Chr(176) & UnitsTxBx20.Text
        End If
    End Sub

    Private Sub UnitsTxBx21_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx21.Text = "F" Or UnitsTxBx21.Text = "C" Then
            UnitsTxBx21.Text = Chr(176) & UnitsTxBx21.Text
        End If
    End Sub

    Private Sub UnitsTxBx22_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx22.Text = "F" Or UnitsTxBx22.Text = "C" Then
            UnitsTxBx22.Text = Chr(176) & UnitsTxBx22.Text
        End If
    End Sub

    Private Sub UnitsTxBx23_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx23.Text = "F" Or UnitsTxBx23.Text = "C" Then
            UnitsTxBx23.Text = Chr(176) & UnitsTxBx23.Text
        End If
    End Sub

    Private Sub UnitsTxBx24_TextChanged(sender As Object, e As EventArgs)
        ' The last box in the set gets the same one-time prefix as the others.
        If UnitsTxBx24.Text = "F" Or UnitsTxBx24.Text = "C" Then
            UnitsTxBx24.Text = Chr(176) & UnitsTxBx24.Text
        End If
    End Sub

End Class
