' Opens the alarm window that belongs to this instance of the control when its alarm menu item is
' clicked. The instance is identified only by its Name, which must be "ControlMain" followed by a
' number from 1 to 50. Each number maps to exactly one of the fifty IAlarm2_ fields. The matching
' window gets a fixed "Alarm N" title and is then shown. No state is shared between instances
' beyond those fields, and calls need no particular order; the handler can run on every click.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Collections.Concurrent
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Net.Mime.MediaTypeNames
Imports Nancy.Hosting.Self
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Windows.Forms.DataVisualization.Charting
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Client.Options
Imports MQTTnet.Server
Imports System.Net.NetworkInformation
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography.X509Certificates
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Security.Permissions
Imports System.Globalization.NumberFormatInfo
Imports S = Profile.Utility.Enumerations.ScreenId
Imports System.Drawing.Drawing2D
Imports Profile.Utility.Enumerations



Partial Public Class Main1

    Inherits UserControl

    ''' <summary>
    ''' Handles the click by routing on this control's own Name rather than on the sender. So every
    ''' instance that shares this class and handler reaches its own alarm window. The only link
    ''' between a hosting control and its window is the literal number embedded in both names.
    ''' </summary>
    Private Sub Alarms58MenuItem_Click(sender As Object, e As EventArgs) Handles Alarms58MenuItem.Click
        ' Any exception from setting the title or showing the window ends the handler and is
        ' reported to the operator in a message box.
        Try
            ' The whole string must equal one of the case labels. A Name such as "ControlMain51",
            ' "ControlMain01" or an empty string matches nothing. In that case the handler ends
            ' without showing a window and without any message.
            Select Case Me.Name
                ' For example, an instance named "ControlMain1" takes this branch. IAlarm2_1 is
                ' titled "Alarm 1" and shown. No other IAlarm2_ field is touched.
                Case "ControlMain1"
                    ' The title is assigned before Show, so the window appears with its numbered
                    ' caption already in place. It is also reassigned on every click, so any
                    ' caption changed elsewhere is reset here.
                    IAlarm2_1.Text = "Alarm 1"
                    IAlarm2_1.Show()
                Case "ControlMain2"
                    IAlarm2_2.Text = "Alarm 2"
                    IAlarm2_2.Show()
                Case "ControlMain3"
                    IAlarm2_3.Text = "Alarm 3"
                    IAlarm2_3.Show()
                Case "ControlMain4"
                    IAlarm2_4.Text = "Alarm 4"
                    IAlarm2_4.Show()
                Case "ControlMain5"
                    IAlarm2_5.Text = "Alarm 5"
                    IAlarm2_5.Show()
                Case "ControlMain6"
                    IAlarm2_6.Text = "Alarm 6"
                    IAlarm2_6.Show()
                Case "ControlMain7"
                    IAlarm2_7.Text = "Alarm 7"
                    IAlarm2_7.Show()
                Case "ControlMain8"
                    IAlarm2_8.Text = "Alarm 8"
                    IAlarm2_8.Show()
                Case "ControlMain9"
                    IAlarm2_9.Text = "Alarm 9"
                    IAlarm2_9.Show()
                ' From here on the numbers have two digits. Matching is still on the full string,
                ' so "ControlMain10" never falls into the "ControlMain1" branch.
                Case "ControlMain10"
                    IAlarm2_10.Text = "Alarm 10"
                    IAlarm2_10.Show()
                Case "ControlMain11"
                    IAlarm2_11.Text = "Alarm 11"
                    IAlarm2_11.Show()
                Case "ControlMain12"
                    IAlarm2_12.Text = "Alarm 12"
                    IAlarm2_12.Show()
                Case "ControlMain13"
                    IAlarm2_13.Text = "Alarm 13"
                    IAlarm2_13.Show()
                Case "ControlMain14"
                    IAlarm2_14.Text = "Alarm 14"
                    IAlarm2_14.Show()
                Case "ControlMain15"
                    IAlarm2_15.Text = "Alarm 15"
                    IAlarm2_15.Show()
                Case "ControlMain16"
                    IAlarm2_16.Text = "Alarm 16"
                    IAlarm2_16.Show()
                Case "ControlMain17"
                    IAlarm2_17.Text = "Alarm 17"
                    IAlarm2_17.Show()
                Case "ControlMain18"
                    IAlarm2_18.Text = "Alarm 18"
                    IAlarm2_18.Show()
                Case "ControlMain19"
                    IAlarm2_19.Text = "Alarm 19"
                    IAlarm2_19.Show()
                ' Every branch follows the same three-part pattern: the number in the control
                ' name, the field suffix and the title text. A change to one branch must keep all
                ' three in step.
                Case "ControlMain20"
                    IAlarm2_20.Text = "Alarm 20"
                    IAlarm2_20.Show()
                Case "ControlMain21"
                    IAlarm2_21.Text = "Alarm 21"
                    IAlarm2_21.Show()
                Case "ControlMain22"
                    IAlarm2_22.Text = "Alarm 22"
                    IAlarm2_22.Show()
                Case "ControlMain23"
                    IAlarm2_23.Text = "Alarm 23"
                    IAlarm2_23.Show()
                Case "ControlMain24"
                    IAlarm2_24.Text = "Alarm 24"
                    IAlarm2_24.Show()
                Case "ControlMain25"
                    IAlarm2_25.Text = "Alarm 25"
                    IAlarm2_25.Show()
                Case "ControlMain26"
                    IAlarm2_26.Text = "Alarm 26"
                    IAlarm2_26.Show()
                Case "ControlMain27"
                    IAlarm2_27.Text = "Alarm 27"
                    IAlarm2_27.Show()
                Case "ControlMain28"
                    IAlarm2_28.Text = "Alarm 28"
                    IAlarm2_28.Show()
                Case "ControlMain29"
                    IAlarm2_29.Text = "Alarm 29"
                    IAlarm2_29.Show()
                Case "ControlMain30"
                    IAlarm2_30.Text = "Alarm 30"
                    IAlarm2_30.Show()
                Case "ControlMain31"
                    IAlarm2_31.Text = "Alarm 31"
                    IAlarm2_31.Show()
                Case "ControlMain32"
                    IAlarm2_32.Text = "Alarm 32"
                    IAlarm2_32.Show()
                Case "ControlMain33"
                    IAlarm2_33.Text = "Alarm 33"
                    IAlarm2_33.Show()
                Case "ControlMain34"
                    IAlarm2_34.Text = "Alarm 34"
                    IAlarm2_34.Show()
                Case "ControlMain35"
                    IAlarm2_35.Text = "Alarm 35"
                    IAlarm2_35.Show()
                Case "ControlMain36"
                    IAlarm2_36.Text = "Alarm 36"
                    IAlarm2_36.Show()
                Case "ControlMain37"
                    IAlarm2_37.Text = "Alarm 37"
                    IAlarm2_37.Show()
                Case "ControlMain38"
                    IAlarm2_38.Text = "Alarm 38"
                    IAlarm2_38.Show()
                Case "ControlMain39"
                    IAlarm2_39.Text = "Alarm 39"
                    IAlarm2_39.Show()
                Case "ControlMain40"
                    IAlarm2_40.Text = "Alarm 40"
                    IAlarm2_40.Show()
                Case "ControlMain41"
                    IAlarm2_41.Text = "Alarm 41"
                    IAlarm2_41.Show()
                Case "ControlMain42"
                    IAlarm2_42.Text = "Alarm 42"
                    IAlarm2_42.Show()
                Case "ControlMain43"
                    IAlarm2_43.Text = "Alarm 43"
                    IAlarm2_43.Show()
                Case "ControlMain44"
                    IAlarm2_44.Text = "Alarm 44"
                    IAlarm2_44.Show()
                Case "ControlMain45"
                    IAlarm2_45.Text = "Alarm 45"
                    IAlarm2_45.Show()
                Case "ControlMain46"
                    IAlarm2_46.Text = "Alarm 46"
                    IAlarm2_46.Show()
                Case "ControlMain47"
                    IAlarm2_47.Text = "Alarm 47"
                    IAlarm2_47.Show()
                Case "ControlMain48"
                    IAlarm2_48.Text = "Alarm 48"
                    IAlarm2_48.Show()
                Case "ControlMain49"
                    IAlarm2_49.Text = "Alarm 49"
                    IAlarm2_49.Show()
                ' This is the last branch, which makes 50 the highest instance number handled.
                ' Supporting another instance needs both a new IAlarm2_ field and a new case
                ' written in the same pattern.
                Case "ControlMain50"
                    IAlarm2_50.Text = "Alarm 50"
                    IAlarm2_50.Show()
            End Select

        Catch ex As Exception
            ' Only the exception text reaches the operator, under the fixed caption "Alarm". The
            ' caption does not say which numbered window failed. The exception is not rethrown, so
            ' the click returns normally.
            MessageBox.Show(ex.Message, "Alarm", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
