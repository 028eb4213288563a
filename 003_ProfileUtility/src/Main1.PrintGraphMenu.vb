' Opens a numbered print window when the print-graph menu item is clicked. The handler reads the
' Name of the Main1 instance that owns the menu and matches it against the fixed set ControlMain1
' through ControlMain50. On a match it shows the default form instance with the same number,
' titled "Print n". Each numbered control is thus paired one-to-one with its own numbered form, so
' several controls can have their print windows open at the same time. Nothing is passed to the
' form except its caption.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports Profile.Utility.Main1
Imports System.Security
Imports System.Net.Mail
Imports Profile.Utility.My
Imports System.IO.Directory
Imports Microsoft
Imports Profile.Utility.IBatchInfo1
Imports Profile.Utility.My.Resources

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "MAX TOOLS"

    ''' <summary>
    ''' The Handles clause runs this on every click of PrintGraphMenuItem in whichever Main1
    ''' instance owns it. The routing relies entirely on that instance's Name having been set to one
    ''' of the ControlMainN values.
    ''' </summary>
    Private Sub PrintGraphMenuItem_Click(sender As Object, e As EventArgs) Handles PrintGraphMenuItem.Click
        ' Name is this control's own Name property, matched as a whole string. There is no Case
        ' Else, so an empty name or any name outside ControlMain1 to ControlMain50, such as
        ' ControlMain51, matches no case and the click does nothing.
        Select Case Name
            Case "ControlMain1"
                ' Reading My.Forms.IBatchInfo1 returns the project's default instance of that
                ' form, creating it if none exists or the last one was disposed. The caption is
                ' set before Show so the window first appears already titled.
                My.Forms.IBatchInfo1.Text = "Print 1"
                ' Show is modeless, so the click handler returns at once. Clicking again while the
                ' window is open reuses the same default instance rather than opening a second
                ' copy.
                My.Forms.IBatchInfo1.Show()
            Case "ControlMain2"
                ' Every case follows the same pattern. The number in the control name, the form
                ' name and the caption must all agree, as in ControlMain2, IBatchInfo2 and "Print
                ' 2".
                My.Forms.IBatchInfo2.Text = "Print 2"
                My.Forms.IBatchInfo2.Show()
            Case "ControlMain3"
                My.Forms.IBatchInfo3.Text = "Print 3"
                My.Forms.IBatchInfo3.Show()
            Case "ControlMain4"
                My.Forms.IBatchInfo4.Text = "Print 4"
                My.Forms.IBatchInfo4.Show()
            Case "ControlMain5"
                My.Forms.IBatchInfo5.Text = "Print 5"
                My.Forms.IBatchInfo5.Show()
            Case "ControlMain6"
                My.Forms.IBatchInfo6.Text = "Print 6"
                My.Forms.IBatchInfo6.Show()
            Case "ControlMain7"
                My.Forms.IBatchInfo7.Text = "Print 7"
                My.Forms.IBatchInfo7.Show()
            Case "ControlMain8"
                My.Forms.IBatchInfo8.Text = "Print 8"
                My.Forms.IBatchInfo8.Show()
            Case "ControlMain9"
                My.Forms.IBatchInfo9.Text = "Print 9"
                My.Forms.IBatchInfo9.Show()
            Case "ControlMain10"
                My.Forms.IBatchInfo10.Text = "Print 10"
                My.Forms.IBatchInfo10.Show()
            Case "ControlMain11"
                My.Forms.IBatchInfo11.Text = "Print 11"
                My.Forms.IBatchInfo11.Show()
            Case "ControlMain12"
                My.Forms.IBatchInfo12.Text = "Print 12"
                My.Forms.IBatchInfo12.Show()
            Case "ControlMain13"
                My.Forms.IBatchInfo13.Text = "Print 13"
                My.Forms.IBatchInfo13.Show()
            Case "ControlMain14"
                My.Forms.IBatchInfo14.Text = "Print 14"
                My.Forms.IBatchInfo14.Show()
            Case "ControlMain15"
                My.Forms.IBatchInfo15.Text = "Print 15"
                My.Forms.IBatchInfo15.Show()
            Case "ControlMain16"
                My.Forms.IBatchInfo16.Text = "Print 16"
                My.Forms.IBatchInfo16.Show()
            Case "ControlMain17"
                My.Forms.IBatchInfo17.Text = "Print 17"
                My.Forms.IBatchInfo17.Show()
            Case "ControlMain18"
                My.Forms.IBatchInfo18.Text = "Print 18"
                My.Forms.IBatchInfo18.Show()
            Case "ControlMain19"
                My.Forms.IBatchInfo19.Text = "Print 19"
                My.Forms.IBatchInfo19.Show()
            Case "ControlMain20"
                My.Forms.IBatchInfo20.Text = "Print 20"
                My.Forms.IBatchInfo20.Show()
            Case "ControlMain21"
                My.Forms.IBatchInfo21.Text = "Print 21"
                My.Forms.IBatchInfo21.Show()
            Case "ControlMain22"
                My.Forms.IBatchInfo22.Text = "Print 22"
                My.Forms.IBatchInfo22.Show()
            Case "ControlMain23"
                My.Forms.IBatchInfo23.Text = "Print 23"
                My.Forms.IBatchInfo23.Show()
            Case "ControlMain24"
                My.Forms.IBatchInfo24.Text = "Print 24"
                My.Forms.IBatchInfo24.Show()
            Case "ControlMain25"
                My.Forms.IBatchInfo25.Text = "Print 25"
                My.Forms.IBatchInfo25.Show()
            Case "ControlMain26"
                My.Forms.IBatchInfo26.Text = "Print 26"
                My.Forms.IBatchInfo26.Show()
            ' Each control name reaches exactly one form. ControlMain27 opens only IBatchInfo27,
            ' never a neighbouring form, so a new slot needs both a matching Case here and a
            ' matching form in the project.
            Case "ControlMain27"
                My.Forms.IBatchInfo27.Text = "Print 27"
                My.Forms.IBatchInfo27.Show()
            Case "ControlMain28"
                My.Forms.IBatchInfo28.Text = "Print 28"
                My.Forms.IBatchInfo28.Show()
            Case "ControlMain29"
                My.Forms.IBatchInfo29.Text = "Print 29"
                My.Forms.IBatchInfo29.Show()
            Case "ControlMain30"
                My.Forms.IBatchInfo30.Text = "Print 30"
                My.Forms.IBatchInfo30.Show()
            Case "ControlMain31"
                My.Forms.IBatchInfo31.Text = "Print 31"
                My.Forms.IBatchInfo31.Show()
            Case "ControlMain32"
                My.Forms.IBatchInfo32.Text = "Print 32"
                My.Forms.IBatchInfo32.Show()
            Case "ControlMain33"
                My.Forms.IBatchInfo33.Text = "Print 33"
                My.Forms.IBatchInfo33.Show()
            Case "ControlMain34"
                My.Forms.IBatchInfo34.Text = "Print 34"
                My.Forms.IBatchInfo34.Show()
            Case "ControlMain35"
                My.Forms.IBatchInfo35.Text = "Print 35"
                My.Forms.IBatchInfo35.Show()
            Case "ControlMain36"
                My.Forms.IBatchInfo36.Text = "Print 36"
                My.Forms.IBatchInfo36.Show()
            Case "ControlMain37"
                My.Forms.IBatchInfo37.Text = "Print 37"
                My.Forms.IBatchInfo37.Show()
            Case "ControlMain38"
                My.Forms.IBatchInfo38.Text = "Print 38"
                My.Forms.IBatchInfo38.Show()
            Case "ControlMain39"
                My.Forms.IBatchInfo39.Text = "Print 39"
                My.Forms.IBatchInfo39.Show()
            Case "ControlMain40"
                My.Forms.IBatchInfo40.Text = "Print 40"
                My.Forms.IBatchInfo40.Show()
            Case "ControlMain41"
                My.Forms.IBatchInfo41.Text = "Print 41"
                My.Forms.IBatchInfo41.Show()
            Case "ControlMain42"
                My.Forms.IBatchInfo42.Text = "Print 42"
                My.Forms.IBatchInfo42.Show()
            Case "ControlMain43"
                My.Forms.IBatchInfo43.Text = "Print 43"
                My.Forms.IBatchInfo43.Show()
            Case "ControlMain44"
                My.Forms.IBatchInfo44.Text = "Print 44"
                My.Forms.IBatchInfo44.Show()
            Case "ControlMain45"
                My.Forms.IBatchInfo45.Text = "Print 45"
                My.Forms.IBatchInfo45.Show()
            Case "ControlMain46"
                My.Forms.IBatchInfo46.Text = "Print 46"
                My.Forms.IBatchInfo46.Show()
            Case "ControlMain47"
                My.Forms.IBatchInfo47.Text = "Print 47"
                My.Forms.IBatchInfo47.Show()
            Case "ControlMain48"
                My.Forms.IBatchInfo48.Text = "Print 48"
                My.Forms.IBatchInfo48.Show()
            Case "ControlMain49"
                My.Forms.IBatchInfo49.Text = "Print 49"
                My.Forms.IBatchInfo49.Show()
            ' ControlMain50 is the highest number handled, so at most fifty controls can open a
            ' print window through this menu item.
            Case "ControlMain50"
                My.Forms.IBatchInfo50.Text = "Print 50"
                ' After this Show the Select ends. The handler changes no state on Main1 itself;
                ' its only effect is setting one form's caption and showing that form.
                My.Forms.IBatchInfo50.Show()
        End Select
    End Sub

#End Region
End Class
