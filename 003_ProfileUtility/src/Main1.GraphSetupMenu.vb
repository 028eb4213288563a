' Opens the graph setup window that belongs to whichever Main1 control the menu was clicked on.
' The choice rests only on the control's runtime Name: a Main1 named ControlMainN opens the Nth
' ISetupGraph default form from My.Forms, gives it a caption with the same N and shows it
' modelessly. Because these are default instances, every control that carries the same Name
' reaches the same setup window. Values entered in that window stay there between openings until
' the form is closed and disposed.
Option Strict Off
Option Explicit On
Imports System.Threading.Thread
Imports System.Math
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Data.OleDb

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ''' <summary>
    ''' Handles the menu click. The handler never reads sender or e, so the outcome depends on
    ''' Me.Name alone. Fifty names are matched, ControlMain1 through ControlMain50. Any other name,
    ''' such as a designer default or ControlMain51, falls through because there is no Case Else,
    ''' and the click does nothing.
    ''' </summary>
    Private Sub GraphSetupMenuItem_Click(sender As Object, e As EventArgs) Handles GraphSetupMenuItem.Click
        ' String matching follows the project's Option Compare setting. With the default binary
        ' compare, the case must match exactly, so controlmain3 would not select the ControlMain3
        ' branch.
        Select Case Me.Name
            ' Worked example: a Main1 whose Name is ControlMain1 lands here. Reading
            ' My.Forms.ISetupGraph1 creates that form's default instance if none exists or the
            ' previous one was disposed. The caption is then set, and Show displays the form
            ' without blocking this control.
            Case "ControlMain1"
                ' The caption is assigned before Show on every click, so the numbered title
                ' replaces the design-time caption each time the window is opened.
                My.Forms.ISetupGraph1.Text = "Setup Graph 1"
                ' Calling Show on a setup form that is already open does not create a second
                ' window, because the same default instance is reused.
                My.Forms.ISetupGraph1.Show()
            Case "ControlMain2"
                My.Forms.ISetupGraph2.Text = "Setup Graph 2"
                My.Forms.ISetupGraph2.Show()
            Case "ControlMain3"
                My.Forms.ISetupGraph3.Text = "Setup Graph 3"
                My.Forms.ISetupGraph3.Show()
            Case "ControlMain4"
                My.Forms.ISetupGraph4.Text = "Setup Graph 4"
                My.Forms.ISetupGraph4.Show()
            Case "ControlMain5"
                My.Forms.ISetupGraph5.Text = "Setup Graph 5"
                My.Forms.ISetupGraph5.Show()
            Case "ControlMain6"
                My.Forms.ISetupGraph6.Text = "Setup Graph 6"
                My.Forms.ISetupGraph6.Show()
            Case "ControlMain7"
                My.Forms.ISetupGraph7.Text = "Setup Graph 7"
                My.Forms.ISetupGraph7.Show()
            Case "ControlMain8"
                My.Forms.ISetupGraph8.Text = "Setup Graph 8"
                My.Forms.ISetupGraph8.Show()
            Case "ControlMain9"
                My.Forms.ISetupGraph9.Text = "Setup Graph 9"
                My.Forms.ISetupGraph9.Show()
            ' Every branch follows the same pattern. Adding a graph therefore needs both a new
            ' ControlMainN case here and a matching ISetupGraphN form, since each form is reached
            ' through its own named My.Forms property and not by index.
            Case "ControlMain10"
                My.Forms.ISetupGraph10.Text = "Setup Graph 10"
                My.Forms.ISetupGraph10.Show()
            Case "ControlMain11"
                My.Forms.ISetupGraph11.Text = "Setup Graph 11"
                My.Forms.ISetupGraph11.Show()
            Case "ControlMain12"
                My.Forms.ISetupGraph12.Text = "Setup Graph 12"
                My.Forms.ISetupGraph12.Show()
            Case "ControlMain13"
                My.Forms.ISetupGraph13.Text = "Setup Graph 13"
                My.Forms.ISetupGraph13.Show()
            Case "ControlMain14"
                My.Forms.ISetupGraph14.Text = "Setup Graph 14"
                My.Forms.ISetupGraph14.Show()
            Case "ControlMain15"
                My.Forms.ISetupGraph15.Text = "Setup Graph 15"
                My.Forms.ISetupGraph15.Show()
            Case "ControlMain16"
                My.Forms.ISetupGraph16.Text = "Setup Graph 16"
                My.Forms.ISetupGraph16.Show()
            Case "ControlMain17"
                My.Forms.ISetupGraph17.Text = "Setup Graph 17"
                My.Forms.ISetupGraph17.Show()
            Case "ControlMain18"
                My.Forms.ISetupGraph18.Text = "Setup Graph 18"
                My.Forms.ISetupGraph18.Show()
            Case "ControlMain19"
                My.Forms.ISetupGraph19.Text = "Setup Graph 19"
                My.Forms.ISetupGraph19.Show()
            Case "ControlMain20"
                My.Forms.ISetupGraph20.Text = "Setup Graph 20"
                My.Forms.ISetupGraph20.Show()
            Case "ControlMain21"
                My.Forms.ISetupGraph21.Text = "Setup Graph 21"
                My.Forms.ISetupGraph21.Show()
            Case "ControlMain22"
                My.Forms.ISetupGraph22.Text = "Setup Graph 22"
                My.Forms.ISetupGraph22.Show()
            Case "ControlMain23"
                My.Forms.ISetupGraph23.Text = "Setup Graph 23"
                My.Forms.ISetupGraph23.Show()
            Case "ControlMain24"
                My.Forms.ISetupGraph24.Text = "Setup Graph 24"
                My.Forms.ISetupGraph24.Show()
            Case "ControlMain25"
                My.Forms.ISetupGraph25.Text = "Setup Graph 25"
                My.Forms.ISetupGraph25.Show()
            Case "ControlMain26"
                My.Forms.ISetupGraph26.Text = "Setup Graph 26"
                My.Forms.ISetupGraph26.Show()
            Case "ControlMain27"
                My.Forms.ISetupGraph27.Text = "Setup Graph 27"
                My.Forms.ISetupGraph27.Show()
            Case "ControlMain28"
                My.Forms.ISetupGraph28.Text = "Setup Graph 28"
                My.Forms.ISetupGraph28.Show()
            Case "ControlMain29"
                My.Forms.ISetupGraph29.Text = "Setup Graph 29"
                My.Forms.ISetupGraph29.Show()
            Case "ControlMain30"
                My.Forms.ISetupGraph30.Text = "Setup Graph 30"
                My.Forms.ISetupGraph30.Show()
            Case "ControlMain31"
                My.Forms.ISetupGraph31.Text = "Setup Graph 31"
                My.Forms.ISetupGraph31.Show()
            Case "ControlMain32"
                My.Forms.ISetupGraph32.Text = "Setup Graph 32"
                My.Forms.ISetupGraph32.Show()
            Case "ControlMain33"
                My.Forms.ISetupGraph33.Text = "Setup Graph 33"
                My.Forms.ISetupGraph33.Show()
            Case "ControlMain34"
                My.Forms.ISetupGraph34.Text = "Setup Graph 34"
                My.Forms.ISetupGraph34.Show()
            Case "ControlMain35"
                My.Forms.ISetupGraph35.Text = "Setup Graph 35"
                My.Forms.ISetupGraph35.Show()
            Case "ControlMain36"
                My.Forms.ISetupGraph36.Text = "Setup Graph 36"
                My.Forms.ISetupGraph36.Show()
            Case "ControlMain37"
                My.Forms.ISetupGraph37.Text = "Setup Graph 37"
                My.Forms.ISetupGraph37.Show()
            Case "ControlMain38"
                My.Forms.ISetupGraph38.Text = "Setup Graph 38"
                My.Forms.ISetupGraph38.Show()
            Case "ControlMain39"
                My.Forms.ISetupGraph39.Text = "Setup Graph 39"
                My.Forms.ISetupGraph39.Show()
            Case "ControlMain40"
                My.Forms.ISetupGraph40.Text = "Setup Graph 40"
                My.Forms.ISetupGraph40.Show()
            Case "ControlMain41"
                My.Forms.ISetupGraph41.Text = "Setup Graph 41"
                My.Forms.ISetupGraph41.Show()
            Case "ControlMain42"
                My.Forms.ISetupGraph42.Text = "Setup Graph 42"
                My.Forms.ISetupGraph42.Show()
            Case "ControlMain43"
                My.Forms.ISetupGraph43.Text = "Setup Graph 43"
                My.Forms.ISetupGraph43.Show()
            Case "ControlMain44"
                My.Forms.ISetupGraph44.Text = "Setup Graph 44"
                My.Forms.ISetupGraph44.Show()
            Case "ControlMain45"
                My.Forms.ISetupGraph45.Text = "Setup Graph 45"
                My.Forms.ISetupGraph45.Show()
            Case "ControlMain46"
                My.Forms.ISetupGraph46.Text = "Setup Graph 46"
                My.Forms.ISetupGraph46.Show()
            Case "ControlMain47"
                My.Forms.ISetupGraph47.Text = "Setup Graph 47"
                My.Forms.ISetupGraph47.Show()
            Case "ControlMain48"
                My.Forms.ISetupGraph48.Text = "Setup Graph 48"
                My.Forms.ISetupGraph48.Show()
            Case "ControlMain49"
                My.Forms.ISetupGraph49.Text = "Setup Graph 49"
                My.Forms.ISetupGraph49.Show()
            ' ControlMain50 is the highest name handled here; a Main1 given a higher number gets
            ' no setup window from this menu.
            Case "ControlMain50"
                My.Forms.ISetupGraph50.Text = "Setup Graph 50"
                My.Forms.ISetupGraph50.Show()
        End Select

    End Sub

#End Region

End Class
