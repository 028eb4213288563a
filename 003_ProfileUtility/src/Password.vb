''' <summary>
''' Collects a typed entry and, depending on the caption the form was given before it was shown,
''' opens either the Setup form or one of fifty numbered ISetupEdit forms, then closes itself. The
''' caption acts as the routing key: "Password A" leads to Setup, and "Password 1" through "Password
''' 50" lead to ISetupEdit1 through ISetupEdit50. Callers must set the caption before showing the
''' form, because Button1_Click reads it only at click time. The load handler pins the form on top
''' and clears the entry box, and the click handler does all checking and dispatch in one pass.
''' </summary>
Public Class Password

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' T holds the typed entry for both checks below, while Text without a qualifier is the
        ' form's own caption, not the box.
        Dim T As String = TextBox1.Text

        ' AndAlso short-circuits, so with caption "Password A" this early check is skipped and the
        ' Select Case below does the checking, while any other caption needs one of the three
        ' accepted entries here. Example: caption "Password 7" with entry "user1234" makes the
        ' third comparison False, so the whole condition is False and flow continues.
        If Text <> "Password A" AndAlso T <> "oem1234" AndAlso T <> "user1234" AndAlso T <> "tpsnet" Then
            MsgBox("Passord in Invalid", MsgBoxStyle.Critical, "Information")
            ' On a rejected entry the form closes and returns before any target form is opened.
            Close()
            Exit Sub
        End If

        ' Dispatches on the caption; a caption that matches no case falls through with nothing
        ' shown, and the form still closes at the end.
        Select Case Text
            Case "Password A"
                ' All three accepted entries open the same Setup form. The Else branch reports a
                ' mismatch but, unlike the early check, does not return, so the Close below still
                ' runs.
                If T = "oem1234" Then

                    Setup.Show()
                ElseIf T = "user1234" Then

                    Setup.Show()
                ElseIf T = "tpsnet" Then

                    Setup.Show()
                Else
                    MsgBox("Passord in Invalid", MsgBoxStyle.Critical, "Information")

                End If
            Case "Password 1"

                ' Each numbered case sets the target form's caption to "Edit Setup N" before
                ' showing it, so caption "Password N" maps to ISetupEditN with the same N. Adding
                ' a number needs both a new case and a matching form.
                ISetupEdit1.Text = "Edit Setup 1"
                ISetupEdit1.Show()
            Case "Password 2"
                ISetupEdit2.Text = "Edit Setup 2"
                ISetupEdit2.Show()
            Case "Password 3"
                ISetupEdit3.Text = "Edit Setup 3"
                ISetupEdit3.Show()
            Case "Password 4"
                ISetupEdit4.Text = "Edit Setup 4"
                ISetupEdit4.Show()
            Case "Password 5"
                ISetupEdit5.Text = "Edit Setup 5"
                ISetupEdit5.Show()
            Case "Password 6"
                ISetupEdit6.Text = "Edit Setup 6"
                ISetupEdit6.Show()
            Case "Password 7"
                ISetupEdit7.Text = "Edit Setup 7"
                ISetupEdit7.Show()
            Case "Password 8"
                ISetupEdit8.Text = "Edit Setup 8"
                ISetupEdit8.Show()
            Case "Password 9"
                ISetupEdit9.Text = "Edit Setup 9"
                ISetupEdit9.Show()
            Case "Password 10"
                ISetupEdit10.Text = "Edit Setup 10"
                ISetupEdit10.Show()
            Case "Password 11"
                ISetupEdit11.Text = "Edit Setup 11"
                ISetupEdit11.Show()
            Case "Password 12"
                ISetupEdit12.Text = "Edit Setup 12"
                ISetupEdit12.Show()
            Case "Password 13"
                ISetupEdit13.Text = "Edit Setup 13"
                ISetupEdit13.Show()
            Case "Password 14"
                ISetupEdit14.Text = "Edit Setup 14"
                ISetupEdit14.Show()
            Case "Password 15"
                ISetupEdit15.Text = "Edit Setup 15"
                ISetupEdit15.Show()
            Case "Password 16"
                ISetupEdit16.Text = "Edit Setup 16"
                ISetupEdit16.Show()
            Case "Password 17"
                ISetupEdit17.Text = "Edit Setup 17"
                ISetupEdit17.Show()
            Case "Password 18"
                ISetupEdit18.Text = "Edit Setup 18"
                ISetupEdit18.Show()
            Case "Password 19"
                ISetupEdit19.Text = "Edit Setup 19"
                ISetupEdit19.Show()
            Case "Password 20"
                ISetupEdit20.Text = "Edit Setup 20"
                ISetupEdit20.Show()
            Case "Password 21"
                ISetupEdit21.Text = "Edit Setup 21"
                ISetupEdit21.Show()
            Case "Password 22"
                ISetupEdit22.Text = "Edit Setup 22"
                ISetupEdit22.Show()
            Case "Password 23"
                ISetupEdit23.Text = "Edit Setup 23"
                ISetupEdit23.Show()
            Case "Password 24"
                ISetupEdit24.Text = "Edit Setup 24"
                ISetupEdit24.Show()
            Case "Password 25"
                ISetupEdit25.Text = "Edit Setup 25"
                ISetupEdit25.Show()
            Case "Password 26"
                ISetupEdit26.Text = "Edit Setup 26"
                ISetupEdit26.Show()
            Case "Password 27"
                ISetupEdit27.Text = "Edit Setup 27"
                ISetupEdit27.Show()
            Case "Password 28"
                ISetupEdit28.Text = "Edit Setup 28"
                ISetupEdit28.Show()
            Case "Password 29"
                ISetupEdit29.Text = "Edit Setup 29"
                ISetupEdit29.Show()
            Case "Password 30"
                ISetupEdit30.Text = "Edit Setup 30"
                ISetupEdit30.Show()
            Case "Password 31"
                ISetupEdit31.Text = "Edit Setup 31"
                ISetupEdit31.Show()
            Case "Password 32"
                ISetupEdit32.Text = "Edit Setup 32"
                ISetupEdit32.Show()
            Case "Password 33"
                ISetupEdit33.Text = "Edit Setup 33"
                ISetupEdit33.Show()
            Case "Password 34"
                ISetupEdit34.Text = "Edit Setup 34"
                ISetupEdit34.Show()
            Case "Password 35"
                ISetupEdit35.Text = "Edit Setup 35"
                ISetupEdit35.Show()
            Case "Password 36"
                ISetupEdit36.Text = "Edit Setup 36"
                ISetupEdit36.Show()
            Case "Password 37"
                ISetupEdit37.Text = "Edit Setup 37"
                ISetupEdit37.Show()
            Case "Password 38"
                ISetupEdit38.Text = "Edit Setup 38"
                ISetupEdit38.Show()
            Case "Password 39"
                ISetupEdit39.Text = "Edit Setup 39"
                ISetupEdit39.Show()
            Case "Password 40"
                ISetupEdit40.Text = "Edit Setup 40"
                ISetupEdit40.Show()
            Case "Password 41"
                ISetupEdit41.Text = "Edit Setup 41"
                ISetupEdit41.Show()
            Case "Password 42"
                ISetupEdit42.Text = "Edit Setup 42"
                ISetupEdit42.Show()
            Case "Password 43"
                ISetupEdit43.Text = "Edit Setup 43"
                ISetupEdit43.Show()
            Case "Password 44"
                ISetupEdit44.Text = "Edit Setup 44"
                ISetupEdit44.Show()
            Case "Password 45"
                ISetupEdit45.Text = "Edit Setup 45"
                ISetupEdit45.Show()
            Case "Password 46"
                ISetupEdit46.Text = "Edit Setup 46"
                ISetupEdit46.Show()
            Case "Password 47"
                ISetupEdit47.Text = "Edit Setup 47"
                ISetupEdit47.Show()
            Case "Password 48"
                ISetupEdit48.Text = "Edit Setup 48"
                ISetupEdit48.Show()
            Case "Password 49"
                ISetupEdit49.Text = "Edit Setup 49"
                ISetupEdit49.Show()
            Case "Password 50"
                ISetupEdit50.Text = "Edit Setup 50"
                ISetupEdit50.Show()
        End Select
        ' Reached on every path except the early rejection, so this form closes whether or not
        ' anything was opened.
        Close()
    End Sub

    Private Sub Password_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' TopMost keeps the prompt above other windows that are not themselves topmost.
        Me.TopMost = True

        ' Starts each load with an empty entry box, so an earlier entry is not carried into the
        ' next check.
        TextBox1.Text = ""
    End Sub
End Class
