' Opens a numbered database setup window from the Database menu of whichever instance of this
' control was clicked. The click handler reads the control's own Name, which is expected to run
' from ControlMain1 to ControlMain50, and picks the IDatabase member with the same number. That
' member gets a matching "Setup Database N" title and is then shown, so each instance reaches its
' own setup window through one shared handler.
Partial Public Class Main1
    Inherits UserControl

#Region " Database "

    ''' <summary>
    ''' Runs on the Database menu item's Click event through the Handles clause, which in Visual
    ''' Basic requires DatabaseMenuItem to be a field declared WithEvents. The sender and event
    ''' arguments are ignored, so the window chosen depends only on this instance's Name.
    ''' </summary>
    Private Sub DatabaseMenuItem_Click(sender As Object, e As EventArgs) Handles DatabaseMenuItem.Click
        ' Name is the Name property this control inherits. It is set when the instance is created
        ' or designed. A name outside ControlMain1 to ControlMain50, including an empty one,
        ' matches no Case. With no Case Else, such a click does nothing.
        Select Case Name
            Case "ControlMain1"
                ' The title is set before Show so the window already carries its number when it
                ' appears. For example, the instance named ControlMain1 produces the caption
                ' "Setup Database 1".
                IDatabase1.Text = "Setup Database 1"
                ' Each branch touches only its own numbered member, so the other forty-nine
                ' windows keep whatever title and visibility they already had.
                IDatabase1.Show()
            Case "ControlMain2"
                IDatabase2.Text = "Setup Database 2"
                IDatabase2.Show()
            Case "ControlMain3"
                IDatabase3.Text = "Setup Database 3"
                IDatabase3.Show()
            Case "ControlMain4"
                IDatabase4.Text = "Setup Database 4"
                IDatabase4.Show()
            Case "ControlMain5"
                IDatabase5.Text = "Setup Database 5"
                IDatabase5.Show()
            Case "ControlMain6"
                IDatabase6.Text = "Setup Database 6"
                IDatabase6.Show()
            Case "ControlMain7"
                IDatabase7.Text = "Setup Database 7"
                IDatabase7.Show()
            Case "ControlMain8"
                IDatabase8.Text = "Setup Database 8"
                IDatabase8.Show()
            Case "ControlMain9"
                IDatabase9.Text = "Setup Database 9"
                IDatabase9.Show()
            ' Select Case compares whole strings, so ControlMain10 reaches only this branch and
            ' never the ControlMain1 branch, even though it begins with that text. The same holds
            ' for ControlMain11 to ControlMain19 and for every other two-digit name.
            Case "ControlMain10"
                IDatabase10.Text = "Setup Database 10"
                IDatabase10.Show()
            Case "ControlMain11"
                IDatabase11.Text = "Setup Database 11"
                IDatabase11.Show()
            Case "ControlMain12"
                IDatabase12.Text = "Setup Database 12"
                IDatabase12.Show()
            Case "ControlMain13"
                IDatabase13.Text = "Setup Database 13"
                IDatabase13.Show()
            Case "ControlMain14"
                IDatabase14.Text = "Setup Database 14"
                IDatabase14.Show()
            Case "ControlMain15"
                IDatabase15.Text = "Setup Database 15"
                IDatabase15.Show()
            Case "ControlMain16"
                IDatabase16.Text = "Setup Database 16"
                IDatabase16.Show()
            Case "ControlMain17"
                IDatabase17.Text = "Setup Database 17"
                IDatabase17.Show()
            Case "ControlMain18"
                IDatabase18.Text = "Setup Database 18"
                IDatabase18.Show()
            Case "ControlMain19"
                IDatabase19.Text = "Setup Database 19"
                IDatabase19.Show()
            Case "ControlMain20"
                IDatabase20.Text = "Setup Database 20"
                IDatabase20.Show()
            Case "ControlMain21"
                IDatabase21.Text = "Setup Database 21"
                IDatabase21.Show()
            Case "ControlMain22"
                IDatabase22.Text = "Setup Database 22"
                IDatabase22.Show()
            Case "ControlMain23"
                IDatabase23.Text = "Setup Database 23"
                IDatabase23.Show()
            Case "ControlMain24"
                IDatabase24.Text = "Setup Database 24"
                IDatabase24.Show()
            Case "ControlMain25"
                IDatabase25.Text = "Setup Database 25"
                IDatabase25.Show()
            Case "ControlMain26"
                IDatabase26.Text = "Setup Database 26"
                IDatabase26.Show()
            Case "ControlMain27"
                IDatabase27.Text = "Setup Database 27"
                IDatabase27.Show()
            Case "ControlMain28"
                IDatabase28.Text = "Setup Database 28"
                IDatabase28.Show()
            Case "ControlMain29"
                IDatabase29.Text = "Setup Database 29"
                IDatabase29.Show()
            Case "ControlMain30"
                IDatabase30.Text = "Setup Database 30"
                IDatabase30.Show()
            Case "ControlMain31"
                IDatabase31.Text = "Setup Database 31"
                IDatabase31.Show()
            Case "ControlMain32"
                IDatabase32.Text = "Setup Database 32"
                IDatabase32.Show()
            Case "ControlMain33"
                IDatabase33.Text = "Setup Database 33"
                IDatabase33.Show()
            Case "ControlMain34"
                IDatabase34.Text = "Setup Database 34"
                IDatabase34.Show()
            Case "ControlMain35"
                IDatabase35.Text = "Setup Database 35"
                IDatabase35.Show()
            Case "ControlMain36"
                IDatabase36.Text = "Setup Database 36"
                IDatabase36.Show()
            Case "ControlMain37"
                IDatabase37.Text = "Setup Database 37"
                IDatabase37.Show()
            Case "ControlMain38"
                IDatabase38.Text = "Setup Database 38"
                IDatabase38.Show()
            Case "ControlMain39"
                IDatabase39.Text = "Setup Database 39"
                IDatabase39.Show()
            Case "ControlMain40"
                IDatabase40.Text = "Setup Database 40"
                IDatabase40.Show()
            Case "ControlMain41"
                IDatabase41.Text = "Setup Database 41"
                IDatabase41.Show()
            Case "ControlMain42"
                IDatabase42.Text = "Setup Database 42"
                IDatabase42.Show()
            Case "ControlMain43"
                IDatabase43.Text = "Setup Database 43"
                IDatabase43.Show()
            Case "ControlMain44"
                IDatabase44.Text = "Setup Database 44"
                IDatabase44.Show()
            Case "ControlMain45"
                IDatabase45.Text = "Setup Database 45"
                IDatabase45.Show()
            Case "ControlMain46"
                IDatabase46.Text = "Setup Database 46"
                IDatabase46.Show()
            Case "ControlMain47"
                IDatabase47.Text = "Setup Database 47"
                IDatabase47.Show()
            Case "ControlMain48"
                IDatabase48.Text = "Setup Database 48"
                IDatabase48.Show()
            Case "ControlMain49"
                IDatabase49.Text = "Setup Database 49"
                IDatabase49.Show()
            ' This is the highest number handled. A control named ControlMain51 or above falls
            ' through the Select and opens no window. Supporting it needs both a new Case and a
            ' matching IDatabase member.
            Case "ControlMain50"
                IDatabase50.Text = "Setup Database 50"
                IDatabase50.Show()
        End Select
    End Sub

#End Region

End Class
