' Picks one of fifty numbered IBatchInfo members by the Name this Main1 instance carries, gives it
' a "Print N" caption and shows it. Each instance reaches only the member whose number matches its
' own name. The handler reads Name and writes to one member; it keeps no state of its own between
' clicks.
Partial Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The declaration has no Handles clause, so this runs only after it is attached to an event,
    ''' for example with AddHandler. Neither sender nor e is read. The choice of target depends only
    ''' on this control's Name, so every button wired here on one instance opens the same member.
    ''' </summary>
    Private Sub PrintBtn_Click(sender As Object, e As EventArgs)
        ' Name is compared as an exact string. Under the default Option Compare Binary the match
        ' is case-sensitive, so "controlmain3" matches nothing. A name with spaces added, or any
        ' name outside ControlMain1 to ControlMain50, falls through every Case and the click does
        ' nothing.
        Select Case Name
            ' Every case keeps the same pattern: ControlMainN drives IBatchInfoN with the caption
            ' "Print N". For example, an instance named "ControlMain1" captions IBatchInfo1 as
            ' "Print 1". A new number needs all three parts kept in step.
            Case "ControlMain1"
                IBatchInfo1.Text = "Print 1"
                ' Text is set before Show. The caption is assigned on every click, even if the
                ' member is already visible.
                IBatchInfo1.Show()

            Case "ControlMain2"
                IBatchInfo2.Text = "Print 2"
                IBatchInfo2.Show()

            Case "ControlMain3"
                IBatchInfo3.Text = "Print 3"
                IBatchInfo3.Show()

            Case "ControlMain4"
                IBatchInfo4.Text = "Print 4"
                IBatchInfo4.Show()

            Case "ControlMain5"
                IBatchInfo5.Text = "Print 5"
                IBatchInfo5.Show()

            Case "ControlMain6"
                IBatchInfo6.Text = "Print 6"
                IBatchInfo6.Show()

            Case "ControlMain7"
                IBatchInfo7.Text = "Print 7"
                IBatchInfo7.Show()

            Case "ControlMain8"
                IBatchInfo8.Text = "Print 8"
                IBatchInfo8.Show()


            ' Blank lines between cases carry no meaning. This case follows the same pattern:
            ' "ControlMain9" opens IBatchInfo9 captioned "Print 9".
            Case "ControlMain9"
                IBatchInfo9.Text = "Print 9"
                IBatchInfo9.Show()

            Case "ControlMain10"
                IBatchInfo10.Text = "Print 10"
                IBatchInfo10.Show()

            Case "ControlMain11"
                IBatchInfo11.Text = "Print 11"
                IBatchInfo11.Show()

            Case "ControlMain12"
                IBatchInfo12.Text = "Print 12"
                IBatchInfo12.Show()

            Case "ControlMain13"
                IBatchInfo13.Text = "Print 13"
                IBatchInfo13.Show()

            Case "ControlMain14"
                IBatchInfo14.Text = "Print 14"
                IBatchInfo14.Show()

            Case "ControlMain15"
                IBatchInfo15.Text = "Print 15"
                IBatchInfo15.Show()

            Case "ControlMain16"
                IBatchInfo16.Text = "Print 16"
                IBatchInfo16.Show()

            Case "ControlMain17"
                IBatchInfo17.Text = "Print 17"
                IBatchInfo17.Show()

            Case "ControlMain18"
                IBatchInfo18.Text = "Print 18"
                IBatchInfo18.Show()

            Case "ControlMain19"
                IBatchInfo19.Text = "Print 19"
                IBatchInfo19.Show()

            Case "ControlMain20"
                IBatchInfo20.Text = "Print 20"
                IBatchInfo20.Show()

            Case "ControlMain21"
                IBatchInfo21.Text = "Print 21"
                IBatchInfo21.Show()

            Case "ControlMain22"
                IBatchInfo22.Text = "Print 22"
                IBatchInfo22.Show()

            Case "ControlMain23"
                IBatchInfo23.Text = "Print 23"
                IBatchInfo23.Show()

            Case "ControlMain24"
                IBatchInfo24.Text = "Print 24"
                IBatchInfo24.Show()

            Case "ControlMain25"
                IBatchInfo25.Text = "Print 25"
                IBatchInfo25.Show()

            Case "ControlMain26"
                IBatchInfo26.Text = "Print 26"
                IBatchInfo26.Show()


            ' Worked trace: an instance named "ControlMain27" skips the first twenty-six cases,
            ' sets IBatchInfo27.Text to "Print 27" and shows it. No other IBatchInfo member is
            ' touched.
            Case "ControlMain27"
                IBatchInfo27.Text = "Print 27"
                IBatchInfo27.Show()

            Case "ControlMain28"
                IBatchInfo28.Text = "Print 28"
                IBatchInfo28.Show()

            Case "ControlMain29"
                IBatchInfo29.Text = "Print 29"
                IBatchInfo29.Show()

            Case "ControlMain30"
                IBatchInfo30.Text = "Print 30"
                IBatchInfo30.Show()

            Case "ControlMain31"
                IBatchInfo31.Text = "Print 31"
                IBatchInfo31.Show()

            Case "ControlMain32"
                IBatchInfo32.Text = "Print 32"
                IBatchInfo32.Show()

            Case "ControlMain33"
                IBatchInfo33.Text = "Print 33"
                IBatchInfo33.Show()

            Case "ControlMain34"
                IBatchInfo34.Text = "Print 34"
                IBatchInfo34.Show()


            ' A typo in either the Case string or the member number would quietly route a click to
            ' the wrong member or to none. The pairings here run 35 to 35, 36 to 36, and so on.
            Case "ControlMain35"
                IBatchInfo35.Text = "Print 35"
                IBatchInfo35.Show()

            Case "ControlMain36"
                IBatchInfo36.Text = "Print 36"
                IBatchInfo36.Show()

            Case "ControlMain37"
                IBatchInfo37.Text = "Print 37"
                IBatchInfo37.Show()

            Case "ControlMain38"
                IBatchInfo38.Text = "Print 38"
                IBatchInfo38.Show()

            Case "ControlMain39"
                IBatchInfo39.Text = "Print 39"
                IBatchInfo39.Show()

            Case "ControlMain40"
                IBatchInfo40.Text = "Print 40"
                IBatchInfo40.Show()

            Case "ControlMain41"
                IBatchInfo41.Text = "Print 41"
                IBatchInfo41.Show()

            Case "ControlMain42"
                IBatchInfo42.Text = "Print 42"
                IBatchInfo42.Show()

            Case "ControlMain43"
                IBatchInfo43.Text = "Print 43"
                IBatchInfo43.Show()

            Case "ControlMain44"
                IBatchInfo44.Text = "Print 44"
                IBatchInfo44.Show()

            Case "ControlMain45"
                IBatchInfo45.Text = "Print 45"
                IBatchInfo45.Show()

            Case "ControlMain46"
                IBatchInfo46.Text = "Print 46"
                IBatchInfo46.Show()

            Case "ControlMain47"
                IBatchInfo47.Text = "Print 47"
                IBatchInfo47.Show()

            Case "ControlMain48"
                IBatchInfo48.Text = "Print 48"
                IBatchInfo48.Show()

            Case "ControlMain49"
                IBatchInfo49.Text = "Print 49"
                IBatchInfo49.Show()


            ' This is the last case. There is no Case Else, so an unexpected Name gives no message
            ' or exception, just no visible result from the click.
            Case "ControlMain50"
                IBatchInfo50.Text = "Print 50"
                IBatchInfo50.Show()

        End Select
    End Sub

End Class
