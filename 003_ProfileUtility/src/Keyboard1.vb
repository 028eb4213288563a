''' <summary>
''' On-screen keypad. Callers clear Display1, open it with ShowDialog and read Display1.Text when
''' it closes: Enter keeps the entry, while Cancel or closing the window leaves Display1 empty, which
''' every caller takes as "nothing entered". The keys only add characters, so an IP address
''' ("127.0.0.1") or a negative value ("-12.5") can be typed as well as a plain number.
''' </summary>
Public Class Keyboard1

    Private Sub NumberBtn_Click(sender As Object, e As EventArgs) Handles Btn0.Click, Btn1.Click, Btn2.Click, Btn3.Click, Btn4.Click, Btn5.Click, Btn6.Click, Btn7.Click, Btn8.Click, Btn9.Click, DotBtn.Click, MinusBtn.Click
        Display1.Text = Display1.Text & CType(sender, Button).Text
    End Sub

    Private Sub ClearBtn_Click(sender As Object, e As EventArgs) Handles ClearBtn.Click
        Display1.Text = ""
    End Sub

    Private Sub BackBtn_Click(sender As Object, e As EventArgs) Handles BackBtn.Click
        If Display1.Text.Length > 0 Then
            Display1.Text = Display1.Text.Substring(0, Display1.Text.Length - 1)
        End If
    End Sub

    Private Sub EnterBtn_Click(sender As Object, e As EventArgs) Handles EnterBtn.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ' Cancel, Escape and the window's close box all end here without OK, so the entry is dropped.
    Private Sub Keyboard1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.DialogResult <> DialogResult.OK Then
            Display1.Text = ""
        End If
    End Sub

    Private Sub Keyboard1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Display1.Focus()
    End Sub
End Class
