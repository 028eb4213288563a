' Opens the scanner/user input window that belongs to whichever of up to fifty Main1 controls
' received the menu click. Each Main1 instance is told apart only by its Name property,
' ControlMain1 through ControlMain50, and the handler maps that number to the matching IScanInputN
' form. The forms are reached through My.Forms default instances, so the same window object is
' reused for a control until it is disposed, after which the next access builds a fresh one. No
' state is shared between cases; each one only sets a caption and shows its own form.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Security
Imports MQTTnet
Imports VB = Microsoft.VisualBasic

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs when the batch input menu item is clicked. The sender and event arguments are not used,
    ''' since the target form is chosen from this control's own name rather than from which item
    ''' fired.
    ''' </summary>
    Private Sub BatchInputMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchInputMenuItem.Click

        ' The match is on the whole Name string. A control named ControlMain51, or one still
        ' carrying a designer default name, falls through because there is no Case Else, and the
        ' click then does nothing and shows no error. Renaming a Main1 instance therefore cuts its
        ' link to its input form.
        Select Case Me.Name


            ' Example: the control named ControlMain1 sets IScanInput1's caption to "Scanner/User
            ' Input 1" and shows it.
            Case "ControlMain1"
                ' The caption is assigned before Show so the window appears with its numbered
                ' title on first display; this also overwrites whatever title the form designer
                ' gave it.
                My.Forms.IScanInput1.Text = "Scanner/User Input 1"
                ' Show is modeless, so the handler returns at once and the user can keep working
                ' in this control while the input form is open. A second click reuses the same
                ' default instance rather than opening another window.
                My.Forms.IScanInput1.Show()
            Case "ControlMain2"
                My.Forms.IScanInput2.Text = "Scanner/User Input 2"
                My.Forms.IScanInput2.Show()
            Case "ControlMain3"
                My.Forms.IScanInput3.Text = "Scanner/User Input 3"
                My.Forms.IScanInput3.Show()
            Case "ControlMain4"
                My.Forms.IScanInput4.Text = "Scanner/User Input 4"
                My.Forms.IScanInput4.Show()
            Case "ControlMain5"
                My.Forms.IScanInput5.Text = "Scanner/User Input 5"
                My.Forms.IScanInput5.Show()
            Case "ControlMain6"
                My.Forms.IScanInput6.Text = "Scanner/User Input 6"
                My.Forms.IScanInput6.Show()
            Case "ControlMain7"
                My.Forms.IScanInput7.Text = "Scanner/User Input 7"
                My.Forms.IScanInput7.Show()
            Case "ControlMain8"
                My.Forms.IScanInput8.Text = "Scanner/User Input 8"
                My.Forms.IScanInput8.Show()
            Case "ControlMain9"
                My.Forms.IScanInput9.Text = "Scanner/User Input 9"
                My.Forms.IScanInput9.Show()


            ' From here on the number has two digits. Because each Case compares the full string,
            ' ControlMain1 is never confused with ControlMain10 through ControlMain19.
            Case "ControlMain10"
                My.Forms.IScanInput10.Text = "Scanner/User Input 10"
                My.Forms.IScanInput10.Show()
            Case "ControlMain11"
                My.Forms.IScanInput11.Text = "Scanner/User Input 11"
                My.Forms.IScanInput11.Show()
            Case "ControlMain12"
                My.Forms.IScanInput12.Text = "Scanner/User Input 12"
                My.Forms.IScanInput12.Show()
            Case "ControlMain13"
                My.Forms.IScanInput13.Text = "Scanner/User Input 13"
                My.Forms.IScanInput13.Show()
            Case "ControlMain14"
                My.Forms.IScanInput14.Text = "Scanner/User Input 14"
                My.Forms.IScanInput14.Show()
            Case "ControlMain15"
                My.Forms.IScanInput15.Text = "Scanner/User Input 15"
                My.Forms.IScanInput15.Show()


            ' Each remaining case repeats the same pattern. Adding another control needs both a
            ' new IScanInput form and a new Case here, since nothing builds the form name from the
            ' control's name.
            Case "ControlMain16"
                My.Forms.IScanInput16.Text = "Scanner/User Input 16"
                My.Forms.IScanInput16.Show()
            Case "ControlMain17"
                My.Forms.IScanInput17.Text = "Scanner/User Input 17"
                My.Forms.IScanInput17.Show()
            Case "ControlMain18"
                My.Forms.IScanInput18.Text = "Scanner/User Input 18"
                My.Forms.IScanInput18.Show()
            Case "ControlMain19"
                My.Forms.IScanInput19.Text = "Scanner/User Input 19"
                My.Forms.IScanInput19.Show()
            Case "ControlMain20"
                My.Forms.IScanInput20.Text = "Scanner/User Input 20"
                My.Forms.IScanInput20.Show()

            Case "ControlMain21"
                My.Forms.IScanInput21.Text = "Scanner/User Input 21"
                My.Forms.IScanInput21.Show()
            Case "ControlMain22"
                My.Forms.IScanInput22.Text = "Scanner/User Input 22"
                My.Forms.IScanInput22.Show()
            Case "ControlMain23"
                My.Forms.IScanInput23.Text = "Scanner/User Input 23"
                My.Forms.IScanInput23.Show()
            Case "ControlMain24"
                My.Forms.IScanInput24.Text = "Scanner/User Input 24"
                My.Forms.IScanInput24.Show()
            Case "ControlMain25"
                My.Forms.IScanInput25.Text = "Scanner/User Input 25"
                My.Forms.IScanInput25.Show()
            Case "ControlMain26"
                My.Forms.IScanInput26.Text = "Scanner/User Input 26"
                My.Forms.IScanInput26.Show()
            Case "ControlMain27"
                My.Forms.IScanInput27.Text = "Scanner/User Input 27"
                My.Forms.IScanInput27.Show()
            Case "ControlMain28"
                My.Forms.IScanInput28.Text = "Scanner/User Input 28"
                My.Forms.IScanInput28.Show()
            Case "ControlMain29"
                My.Forms.IScanInput29.Text = "Scanner/User Input 29"
                My.Forms.IScanInput29.Show()
            Case "ControlMain30"
                My.Forms.IScanInput30.Text = "Scanner/User Input 30"
                My.Forms.IScanInput30.Show()

            Case "ControlMain31"
                My.Forms.IScanInput31.Text = "Scanner/User Input 31"
                My.Forms.IScanInput31.Show()
            Case "ControlMain32"
                My.Forms.IScanInput32.Text = "Scanner/User Input 32"
                My.Forms.IScanInput32.Show()
            Case "ControlMain33"
                My.Forms.IScanInput33.Text = "Scanner/User Input 33"
                My.Forms.IScanInput33.Show()
            Case "ControlMain34"
                My.Forms.IScanInput34.Text = "Scanner/User Input 34"
                My.Forms.IScanInput34.Show()
            Case "ControlMain35"
                My.Forms.IScanInput35.Text = "Scanner/User Input 35"
                My.Forms.IScanInput35.Show()
            Case "ControlMain36"
                My.Forms.IScanInput36.Text = "Scanner/User Input 36"
                My.Forms.IScanInput36.Show()
            Case "ControlMain37"
                My.Forms.IScanInput37.Text = "Scanner/User Input 37"
                My.Forms.IScanInput37.Show()
            Case "ControlMain38"
                My.Forms.IScanInput38.Text = "Scanner/User Input 38"
                My.Forms.IScanInput38.Show()
            Case "ControlMain39"
                My.Forms.IScanInput39.Text = "Scanner/User Input 39"
                My.Forms.IScanInput39.Show()
            Case "ControlMain40"
                My.Forms.IScanInput40.Text = "Scanner/User Input 40"
                My.Forms.IScanInput40.Show()

            Case "ControlMain41"
                My.Forms.IScanInput41.Text = "Scanner/User Input 41"
                My.Forms.IScanInput41.Show()
            Case "ControlMain42"
                My.Forms.IScanInput42.Text = "Scanner/User Input 42"
                My.Forms.IScanInput42.Show()
            Case "ControlMain43"
                My.Forms.IScanInput43.Text = "Scanner/User Input 43"
                My.Forms.IScanInput43.Show()
            Case "ControlMain44"
                My.Forms.IScanInput44.Text = "Scanner/User Input 44"
                My.Forms.IScanInput44.Show()
            Case "ControlMain45"
                My.Forms.IScanInput45.Text = "Scanner/User Input 45"
                My.Forms.IScanInput45.Show()
            Case "ControlMain46"
                My.Forms.IScanInput46.Text = "Scanner/User Input 46"
                My.Forms.IScanInput46.Show()
            Case "ControlMain47"
                My.Forms.IScanInput47.Text = "Scanner/User Input 47"
                My.Forms.IScanInput47.Show()
            Case "ControlMain48"
                My.Forms.IScanInput48.Text = "Scanner/User Input 48"
                My.Forms.IScanInput48.Show()
            Case "ControlMain49"
                My.Forms.IScanInput49.Text = "Scanner/User Input 49"
                My.Forms.IScanInput49.Show()
            ' ControlMain50 is the highest name handled here; any name beyond it leaves the Select
            ' with no match.
            Case "ControlMain50"
                My.Forms.IScanInput50.Text = "Scanner/User Input 50"
                My.Forms.IScanInput50.Show()
        End Select
    End Sub


End Class
