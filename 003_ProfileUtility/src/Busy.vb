' Loading starts Timer1; each tick places the form 10 pixels right of and below the mouse pointer.
Imports System.Timers
Imports System.Windows.Forms

Public Class Busy
    Private Sub Busy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Me.Location = New Point(MousePosition.X + 10, MousePosition.Y + 10)
    End Sub
End Class
