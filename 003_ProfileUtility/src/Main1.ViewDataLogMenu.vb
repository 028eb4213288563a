' Opens the data-view window that belongs to whichever Main1 control raised a menu click. The
' control knows which window is its own only through its Name, which is expected to be
' "ControlMain1" through "ControlMain50". Each name is tied to its own IViewDataN object, which
' gets a numbered caption and is then shown. The number in the control name, the caption and the
' object must stay in step in every branch, since nothing checks them against each other. A
' control whose Name matches no case does nothing when the item is clicked.
Imports System.Data.SqlTypes

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Profile.Utility.ptuGlobalVariable.clsComDevice
Imports Profile.Utility.ptuGlobalVariable.clsRestWebserviceDevice
Imports MQTTnet
Imports MQTTnet.Server


Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs on every click of ViewDataLogMenuItem. The sender and event arguments are ignored, so
    ''' the result depends only on this control's own Name.
    ''' </summary>
    Private Sub ViewDataLogMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewDataLogMenuItem.Click
        ' Me.Name is compared with each literal as a whole string. With no Case Else, a control
        ' named outside the fifty listed names (for example "ControlMain51" or "Main1") silently
        ' shows nothing.
        Select Case Me.Name
            ' Worked case: a control named "ControlMain1" sets the caption of IViewData1 to "View
            ' Data 1" and then shows IViewData1. The other forty-nine branches are never reached
            ' for that control.
            Case "ControlMain1"
                ' The caption is assigned on every click before Show. Any caption set elsewhere on
                ' IViewData1 is replaced by this fixed text each time the menu item is used.
                IViewData1.Text = "View Data 1"
                IViewData1.Show()

            Case "ControlMain2"
                IViewData2.Text = "View Data 2"
                IViewData2.Show()

            Case "ControlMain3"
                IViewData3.Text = "View Data 3"
                IViewData3.Show()

            Case "ControlMain4"
                IViewData4.Text = "View Data 4"
                IViewData4.Show()

            Case "ControlMain5"
                IViewData5.Text = "View Data 5"
                IViewData5.Show()

            Case "ControlMain6"
                IViewData6.Text = "View Data 6"
                IViewData6.Show()

            Case "ControlMain7"
                IViewData7.Text = "View Data 7"
                IViewData7.Show()

            Case "ControlMain8"
                IViewData8.Text = "View Data 8"
                IViewData8.Show()

            Case "ControlMain9"
                IViewData9.Text = "View Data 9"
                IViewData9.Show()

            ' Whole-string matching keeps two-digit names apart: "ControlMain10" does not match
            ' the "ControlMain1" case above, so the order of the cases does not affect which
            ' window opens.
            Case "ControlMain10"
                IViewData10.Text = "View Data 10"
                IViewData10.Show()

            Case "ControlMain11"
                IViewData11.Text = "View Data 11"
                IViewData11.Show()

            Case "ControlMain12"
                IViewData12.Text = "View Data 12"
                IViewData12.Show()

            Case "ControlMain13"
                IViewData13.Text = "View Data 13"
                IViewData13.Show()

            Case "ControlMain14"
                IViewData14.Text = "View Data 14"
                IViewData14.Show()

            Case "ControlMain15"
                IViewData15.Text = "View Data 15"
                IViewData15.Show()

            Case "ControlMain16"
                IViewData16.Text = "View Data 16"
                IViewData16.Show()

            Case "ControlMain17"
                IViewData17.Text = "View Data 17"
                IViewData17.Show()

            Case "ControlMain18"
                IViewData18.Text = "View Data 18"
                IViewData18.Show()

            Case "ControlMain19"
                IViewData19.Text = "View Data 19"
                IViewData19.Show()

            Case "ControlMain20"
                IViewData20.Text = "View Data 20"
                IViewData20.Show()

            Case "ControlMain21"
                IViewData21.Text = "View Data 21"
                IViewData21.Show()

            Case "ControlMain22"
                IViewData22.Text = "View Data 22"
                IViewData22.Show()

            Case "ControlMain23"
                IViewData23.Text = "View Data 23"
                IViewData23.Show()

            ' Each branch uses its own object. For example, "ControlMain24" touches only
            ' IViewData24, so opening one control's view leaves the views for the other controls
            ' as they are.
            Case "ControlMain24"
                IViewData24.Text = "View Data 24"
                IViewData24.Show()

            Case "ControlMain25"
                IViewData25.Text = "View Data 25"
                IViewData25.Show()

            Case "ControlMain26"
                IViewData26.Text = "View Data 26"
                IViewData26.Show()

            Case "ControlMain27"
                IViewData27.Text = "View Data 27"
                IViewData27.Show()

            Case "ControlMain28"
                IViewData28.Text = "View Data 28"
                IViewData28.Show()

            Case "ControlMain29"
                IViewData29.Text = "View Data 29"
                IViewData29.Show()

            Case "ControlMain30"
                IViewData30.Text = "View Data 30"
                IViewData30.Show()

            Case "ControlMain31"
                IViewData31.Text = "View Data 31"
                IViewData31.Show()

            Case "ControlMain32"
                IViewData32.Text = "View Data 32"
                IViewData32.Show()

            Case "ControlMain33"
                IViewData33.Text = "View Data 33"
                IViewData33.Show()

            Case "ControlMain34"
                IViewData34.Text = "View Data 34"
                IViewData34.Show()

            Case "ControlMain35"
                IViewData35.Text = "View Data 35"
                IViewData35.Show()

            Case "ControlMain36"
                IViewData36.Text = "View Data 36"
                IViewData36.Show()

            Case "ControlMain37"
                IViewData37.Text = "View Data 37"
                IViewData37.Show()

            Case "ControlMain38"
                IViewData38.Text = "View Data 38"
                IViewData38.Show()

            Case "ControlMain39"
                IViewData39.Text = "View Data 39"
                IViewData39.Show()

            Case "ControlMain40"
                IViewData40.Text = "View Data 40"
                IViewData40.Show()

            Case "ControlMain41"
                IViewData41.Text = "View Data 41"
                IViewData41.Show()

            Case "ControlMain42"
                IViewData42.Text = "View Data 42"
                IViewData42.Show()

            Case "ControlMain43"
                IViewData43.Text = "View Data 43"
                IViewData43.Show()

            Case "ControlMain44"
                IViewData44.Text = "View Data 44"
                IViewData44.Show()

            Case "ControlMain45"
                IViewData45.Text = "View Data 45"
                IViewData45.Show()

            Case "ControlMain46"
                IViewData46.Text = "View Data 46"
                IViewData46.Show()

            Case "ControlMain47"
                IViewData47.Text = "View Data 47"
                IViewData47.Show()

            Case "ControlMain48"
                IViewData48.Text = "View Data 48"
                IViewData48.Show()

            Case "ControlMain49"
                IViewData49.Text = "View Data 49"
                IViewData49.Show()

            ' This is the last handled name. Adding a fifty-first control needs a new case here, a
            ' matching object and a matching caption. Otherwise that control's menu item will do
            ' nothing.
            Case "ControlMain50"
                ' The caption text follows the same pattern as the control name, so
                ' "ControlMain50" yields "View Data 50". A copied branch with a mismatched number
                ' would label or open the wrong window.
                IViewData50.Text = "View Data 50"
                IViewData50.Show()

        End Select
    End Sub
End Class
