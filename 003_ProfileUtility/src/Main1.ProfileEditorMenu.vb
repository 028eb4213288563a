Imports System.Timers
Imports PdfSharp
Imports PdfSharp.Drawing
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop.Excel

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Routes on this panel's Name, so the Name must be exactly "ControlMain" followed by a number.
    ''' Any other Name matches no Case, and the click then does nothing, with no error. The number
    ''' in the Name, the editor field and the title must all agree. For example, "ControlMain7"
    ''' opens editor 7 titled "Profile Editor 7". To add a channel, add a Case in each branch that
    ''' keeps all three in step.
    ''' </summary>
    Private Sub ProfileEditorMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProfileEditorMenuItem.Click
        ' Only the exact value 20 switches to the IMCT4ProfileEditor set. Every other value uses
        ' the IProfileEditor set, which covers channels 1 to 50.
        If SetupInfoTemp.F4ChannelNumber <> 20 Then
            ' There is no Case Else. An unmatched Name falls through silently rather than opening
            ' a default editor.
            Select Case Name
                ' Each Case compares the whole Name string, so "ControlMain1" does not also catch
                ' "ControlMain10" through "ControlMain19". Whether letter case matters follows the
                ' Option Compare setting in force for this file, so a panel named with different
                ' capitals may match nothing.
                Case "ControlMain1"
                    ' The title is set before Show, so the window first appears with the channel's
                    ' caption. It is reassigned on every click, which overwrites any other caption
                    ' given to this editor.
                    IProfileEditor1.Text = "Profile Editor 1"
                    ' Show returns without waiting for the editor to close, so this handler ends
                    ' at once and the user can go back to this panel while the editor stays up.
                    ' Nothing here checks whether the editor is already visible before it is shown
                    ' again.
                    IProfileEditor1.Show()
                ' Name is read when the click happens, not when the panel is built, so renaming
                ' the panel at run time changes which editor the next click opens.
                Case "ControlMain2"
                    IProfileEditor2.Text = "Profile Editor 2"
                    IProfileEditor2.Show()
                Case "ControlMain3"
                    IProfileEditor3.Text = "Profile Editor 3"
                    IProfileEditor3.Show()
                Case "ControlMain4"
                    IProfileEditor4.Text = "Profile Editor 4"
                    IProfileEditor4.Show()
                Case "ControlMain5"
                    IProfileEditor5.Text = "Profile Editor 5"
                    IProfileEditor5.Show()
                Case "ControlMain6"
                    IProfileEditor6.Text = "Profile Editor 6"
                    IProfileEditor6.Show()
                Case "ControlMain7"
                    IProfileEditor7.Text = "Profile Editor 7"
                    IProfileEditor7.Show()
                Case "ControlMain8"
                    IProfileEditor8.Text = "Profile Editor 8"
                    IProfileEditor8.Show()
                Case "ControlMain9"
                    IProfileEditor9.Text = "Profile Editor 9"
                    IProfileEditor9.Show()
                ' Worked example: a panel named "ControlMain10" with F4ChannelNumber at 5 takes
                ' the first branch, fails the nine Cases above, matches here, and shows
                ' IProfileEditor10 with the title "Profile Editor 10".
                Case "ControlMain10"
                    IProfileEditor10.Text = "Profile Editor 10"
                    IProfileEditor10.Show()
                Case "ControlMain11"
                    IProfileEditor11.Text = "Profile Editor 11"
                    IProfileEditor11.Show()
                Case "ControlMain12"
                    IProfileEditor12.Text = "Profile Editor 12"
                    IProfileEditor12.Show()
                Case "ControlMain13"
                    IProfileEditor13.Text = "Profile Editor 13"
                    IProfileEditor13.Show()
                Case "ControlMain14"
                    IProfileEditor14.Text = "Profile Editor 14"
                    IProfileEditor14.Show()
                Case "ControlMain15"
                    IProfileEditor15.Text = "Profile Editor 15"
                    IProfileEditor15.Show()
                Case "ControlMain16"
                    IProfileEditor16.Text = "Profile Editor 16"
                    IProfileEditor16.Show()
                Case "ControlMain17"
                    IProfileEditor17.Text = "Profile Editor 17"
                    IProfileEditor17.Show()
                Case "ControlMain18"
                    IProfileEditor18.Text = "Profile Editor 18"
                    IProfileEditor18.Show()
                Case "ControlMain19"
                    IProfileEditor19.Text = "Profile Editor 19"
                    IProfileEditor19.Show()
                ' The 20 here is only the panel number. F4ChannelNumber equal to 20 picks the
                ' whole IMCT4 set in the other branch; it does not pick this editor. A panel named
                ' "ControlMain20" reaches this Case only when F4ChannelNumber is some other value.
                Case "ControlMain20"
                    IProfileEditor20.Text = "Profile Editor 20"
                    IProfileEditor20.Show()
                Case "ControlMain21"
                    IProfileEditor21.Text = "Profile Editor 21"
                    IProfileEditor21.Show()
                Case "ControlMain22"
                    IProfileEditor22.Text = "Profile Editor 22"
                    IProfileEditor22.Show()
                Case "ControlMain23"
                    IProfileEditor23.Text = "Profile Editor 23"
                    IProfileEditor23.Show()
                Case "ControlMain24"
                    IProfileEditor24.Text = "Profile Editor 24"
                    IProfileEditor24.Show()
                ' This is the last Case that has a twin in the IMCT4 branch, so panels 1 to 25
                ' open an editor whatever value F4ChannelNumber holds.
                Case "ControlMain25"
                    IProfileEditor25.Text = "Profile Editor 25"
                    IProfileEditor25.Show()
                ' From here down to ControlMain50, each Case exists only in this branch, so these
                ' panels open an editor only while F4ChannelNumber is not 20.
                Case "ControlMain26"
                    IProfileEditor26.Text = "Profile Editor 26"
                    IProfileEditor26.Show()
                Case "ControlMain27"
                    IProfileEditor27.Text = "Profile Editor 27"
                    IProfileEditor27.Show()
                Case "ControlMain28"
                    IProfileEditor28.Text = "Profile Editor 28"
                    IProfileEditor28.Show()
                Case "ControlMain29"
                    IProfileEditor29.Text = "Profile Editor 29"
                    IProfileEditor29.Show()
                Case "ControlMain30"
                    IProfileEditor30.Text = "Profile Editor 30"
                    IProfileEditor30.Show()
                Case "ControlMain31"
                    ' The title text is written out by hand in each Case rather than built from
                    ' Name, so when a Case is copied, the number in the string must be edited
                    ' along with the Case label and the editor field.
                    IProfileEditor31.Text = "Profile Editor 31"
                    IProfileEditor31.Show()
                Case "ControlMain32"
                    IProfileEditor32.Text = "Profile Editor 32"
                    IProfileEditor32.Show()
                Case "ControlMain33"
                    IProfileEditor33.Text = "Profile Editor 33"
                    IProfileEditor33.Show()
                Case "ControlMain34"
                    IProfileEditor34.Text = "Profile Editor 34"
                    IProfileEditor34.Show()
                Case "ControlMain35"
                    IProfileEditor35.Text = "Profile Editor 35"
                    IProfileEditor35.Show()
                Case "ControlMain36"
                    IProfileEditor36.Text = "Profile Editor 36"
                    IProfileEditor36.Show()
                Case "ControlMain37"
                    IProfileEditor37.Text = "Profile Editor 37"
                    IProfileEditor37.Show()
                Case "ControlMain38"
                    IProfileEditor38.Text = "Profile Editor 38"
                    IProfileEditor38.Show()
                Case "ControlMain39"
                    IProfileEditor39.Text = "Profile Editor 39"
                    IProfileEditor39.Show()
                Case "ControlMain40"
                    IProfileEditor40.Text = "Profile Editor 40"
                    IProfileEditor40.Show()
                ' Only the Case that matches Name runs. Visual Basic Select Case does not fall
                ' through into the next Case, so each pair of lines touches exactly one editor.
                Case "ControlMain41"
                    IProfileEditor41.Text = "Profile Editor 41"
                    IProfileEditor41.Show()
                Case "ControlMain42"
                    IProfileEditor42.Text = "Profile Editor 42"
                    IProfileEditor42.Show()
                Case "ControlMain43"
                    IProfileEditor43.Text = "Profile Editor 43"
                    IProfileEditor43.Show()
                Case "ControlMain44"
                    IProfileEditor44.Text = "Profile Editor 44"
                    IProfileEditor44.Show()
                Case "ControlMain45"
                    IProfileEditor45.Text = "Profile Editor 45"
                    IProfileEditor45.Show()
                Case "ControlMain46"
                    IProfileEditor46.Text = "Profile Editor 46"
                    IProfileEditor46.Show()
                Case "ControlMain47"
                    IProfileEditor47.Text = "Profile Editor 47"
                    IProfileEditor47.Show()
                Case "ControlMain48"
                    IProfileEditor48.Text = "Profile Editor 48"
                    IProfileEditor48.Show()
                Case "ControlMain49"
                    IProfileEditor49.Text = "Profile Editor 49"
                    IProfileEditor49.Show()
                ' This is the last Case of this set. A Name such as "ControlMain51" or
                ' "ControlMain0" passes every Case, and the Select ends with nothing shown.
                Case "ControlMain50"
                    IProfileEditor50.Text = "Profile Editor 50"
                    IProfileEditor50.Show()

            End Select
        Else
            ' This set has only 25 Cases. Panels named ControlMain26 to ControlMain50 open nothing
            ' while F4ChannelNumber is 20.
            Select Case Name
                ' F4ChannelNumber is read on each click, so changing it between clicks moves later
                ' clicks to the other set. An editor already shown from the first set is left as
                ' it was, because this branch never touches the IProfileEditor fields.
                Case "ControlMain1"
                    ' The titles here are the same as in the other branch, so the caption alone
                    ' does not show which editor set is open.
                    IMCT4ProfileEditor1.Text = "Profile Editor 1"
                    ' Worked example: with F4ChannelNumber at 20 and Name "ControlMain1", the If
                    ' test is false, so control comes here. IMCT4ProfileEditor1 opens and
                    ' IProfileEditor1 is left untouched.
                    IMCT4ProfileEditor1.Show()
                Case "ControlMain2"
                    IMCT4ProfileEditor2.Text = "Profile Editor 2"
                    IMCT4ProfileEditor2.Show()
                Case "ControlMain3"
                    IMCT4ProfileEditor3.Text = "Profile Editor 3"
                    IMCT4ProfileEditor3.Show()
                Case "ControlMain4"
                    IMCT4ProfileEditor4.Text = "Profile Editor 4"
                    IMCT4ProfileEditor4.Show()
                Case "ControlMain5"
                    IMCT4ProfileEditor5.Text = "Profile Editor 5"
                    IMCT4ProfileEditor5.Show()
                Case "ControlMain6"
                    IMCT4ProfileEditor6.Text = "Profile Editor 6"
                    IMCT4ProfileEditor6.Show()
                Case "ControlMain7"
                    IMCT4ProfileEditor7.Text = "Profile Editor 7"
                    IMCT4ProfileEditor7.Show()
                Case "ControlMain8"
                    IMCT4ProfileEditor8.Text = "Profile Editor 8"
                    IMCT4ProfileEditor8.Show()
                Case "ControlMain9"
                    IMCT4ProfileEditor9.Text = "Profile Editor 9"
                    IMCT4ProfileEditor9.Show()
                Case "ControlMain10"
                    IMCT4ProfileEditor10.Text = "Profile Editor 10"
                    IMCT4ProfileEditor10.Show()
                Case "ControlMain11"
                    IMCT4ProfileEditor11.Text = "Profile Editor 11"
                    IMCT4ProfileEditor11.Show()
                Case "ControlMain12"
                    IMCT4ProfileEditor12.Text = "Profile Editor 12"
                    IMCT4ProfileEditor12.Show()
                Case "ControlMain13"
                    IMCT4ProfileEditor13.Text = "Profile Editor 13"
                    IMCT4ProfileEditor13.Show()
                Case "ControlMain14"
                    IMCT4ProfileEditor14.Text = "Profile Editor 14"
                    IMCT4ProfileEditor14.Show()
                Case "ControlMain15"
                    IMCT4ProfileEditor15.Text = "Profile Editor 15"
                    IMCT4ProfileEditor15.Show()
                Case "ControlMain16"
                    IMCT4ProfileEditor16.Text = "Profile Editor 16"
                    IMCT4ProfileEditor16.Show()
                Case "ControlMain17"
                    IMCT4ProfileEditor17.Text = "Profile Editor 17"
                    IMCT4ProfileEditor17.Show()
                Case "ControlMain18"
                    IMCT4ProfileEditor18.Text = "Profile Editor 18"
                    IMCT4ProfileEditor18.Show()
                Case "ControlMain19"
                    IMCT4ProfileEditor19.Text = "Profile Editor 19"
                    IMCT4ProfileEditor19.Show()
                ' Worked example: F4ChannelNumber 20 and Name "ControlMain20" land here and show
                ' IMCT4ProfileEditor20 titled "Profile Editor 20". That is the same caption
                ' IProfileEditor20 gets in the first branch.
                Case "ControlMain20"
                    IMCT4ProfileEditor20.Text = "Profile Editor 20"
                    IMCT4ProfileEditor20.Show()
                Case "ControlMain21"
                    IMCT4ProfileEditor21.Text = "Profile Editor 21"
                    IMCT4ProfileEditor21.Show()
                Case "ControlMain22"
                    IMCT4ProfileEditor22.Text = "Profile Editor 22"
                    IMCT4ProfileEditor22.Show()
                Case "ControlMain23"
                    IMCT4ProfileEditor23.Text = "Profile Editor 23"
                    IMCT4ProfileEditor23.Show()
                Case "ControlMain24"
                    IMCT4ProfileEditor24.Text = "Profile Editor 24"
                    IMCT4ProfileEditor24.Show()
                ' This is the last Case of this set. With F4ChannelNumber at 20, a panel named
                ' "ControlMain26" is compared against all 25 Cases and matches none. The click
                ' then ends with no editor and no message.
                Case "ControlMain25"
                    IMCT4ProfileEditor25.Text = "Profile Editor 25"
                    IMCT4ProfileEditor25.Show()

            End Select
        End If
    End Sub
End Class
