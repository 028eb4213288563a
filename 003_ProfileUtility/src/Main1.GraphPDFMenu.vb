Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports MQTTnet
Imports System.Drawing.Drawing2D
Imports AxMaskedEditBox
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TaskBar
Imports System.Security
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Runtime.Versioning
Imports System.Runtime.ExceptionServices
Imports Profile.Utility.clsXML
Imports Profile.Utility.ComfortControlSupport
Imports Profile.Utility.ProcessMQTTSupport
Imports System.Data.SqlClient
Imports PdfSharp
Imports Nancy
Imports Nancy.Hosting.Self
Imports System.Timers
Imports System.Threading.Thread
Imports System.Net.Http


Partial Class Main1
    Inherits UserControl


    ''' <summary>
    ''' This handler runs on GraphPDFMenuItem.Click. It does not read sender or e, so the result is
    ''' the same however the click is raised.
    ''' </summary>
    Private Sub GraphPDFMenuItem_Click(sender As Object, e As EventArgs) Handles GraphPDFMenuItem.Click
        ' Which window opens depends only on this control's Name, not on Batch. Each panel must be
        ' named exactly ControlMain1 to ControlMain50. Any other name matches no Case, so the
        ' click does nothing and raises no error.
        Select Case Me.Name

            ' Every Case follows one pattern: ControlMainN sets the title of IBatchInfoN to "Batch
            ' N" and then shows it. For example, ControlMain7 shows IBatchInfo7 titled "Batch 7".
            ' A panel beyond fifty would need its own Case and its own IBatchInfo window, and the
            ' number must match in all three places.
            Case "ControlMain1"
                ' The title is set before Show, so the window appears already titled. If the
                ' window is opened again, the same title is written again.
                IBatchInfo1.Text = "Batch 1"
                IBatchInfo1.Show()
            ' Visual Basic's Select Case runs only the first Case whose label matches and never
            ' falls through into the next one, so each name reaches exactly one pair of lines.
            Case "ControlMain2"
                IBatchInfo2.Text = "Batch 2"
                ' Show returns without waiting for the window to be closed, so the handler ends
                ' right after this call. A second click on the same panel shows the same
                ' IBatchInfo2 object again rather than building a new window.
                IBatchInfo2.Show()
            ' The labels are compared by plain string equality under the file's Option Compare
            ' setting. With the default binary setting, a panel named "controlmain3" in lower case
            ' matches nothing.
            Case "ControlMain3"
                IBatchInfo3.Text = "Batch 3"
                IBatchInfo3.Show()
            Case "ControlMain4"
                IBatchInfo4.Text = "Batch 4"
                IBatchInfo4.Show()
            Case "ControlMain5"
                IBatchInfo5.Text = "Batch 5"
                IBatchInfo5.Show()
            Case "ControlMain6"
                IBatchInfo6.Text = "Batch 6"
                IBatchInfo6.Show()
            Case "ControlMain7"
                IBatchInfo7.Text = "Batch 7"
                IBatchInfo7.Show()
            Case "ControlMain8"
                IBatchInfo8.Text = "Batch 8"
                IBatchInfo8.Show()
            Case "ControlMain9"
                IBatchInfo9.Text = "Batch 9"
                IBatchInfo9.Show()
            ' The whole string must match, not a prefix. A panel named ControlMain10 compares
            ' unequal to "ControlMain1" above and lands here, and ControlMain1 never reaches this
            ' Case.
            Case "ControlMain10"
                IBatchInfo10.Text = "Batch 10"
                IBatchInfo10.Show()
            ' Me.Name is read at click time, not when the panel is created. Renaming a panel at
            ' runtime changes which batch window its next click opens.
            Case "ControlMain11"
                IBatchInfo11.Text = "Batch 11"
                IBatchInfo11.Show()
            Case "ControlMain12"
                IBatchInfo12.Text = "Batch 12"
                IBatchInfo12.Show()
            Case "ControlMain13"
                IBatchInfo13.Text = "Batch 13"
                IBatchInfo13.Show()
            Case "ControlMain14"
                IBatchInfo14.Text = "Batch 14"
                IBatchInfo14.Show()
            Case "ControlMain15"
                IBatchInfo15.Text = "Batch 15"
                IBatchInfo15.Show()
            Case "ControlMain16"
                IBatchInfo16.Text = "Batch 16"
                IBatchInfo16.Show()
            Case "ControlMain17"
                IBatchInfo17.Text = "Batch 17"
                IBatchInfo17.Show()
            Case "ControlMain18"
                IBatchInfo18.Text = "Batch 18"
                IBatchInfo18.Show()
            Case "ControlMain19"
                IBatchInfo19.Text = "Batch 19"
                IBatchInfo19.Show()
            ' The title is a literal written separately in each Case, not built from Me.Name.
            ' Editing only a Case label changes which panel opens this window but leaves what the
            ' window is called unchanged.
            Case "ControlMain20"
                IBatchInfo20.Text = "Batch 20"
                IBatchInfo20.Show()
            Case "ControlMain21"
                IBatchInfo21.Text = "Batch 21"
                IBatchInfo21.Show()
            Case "ControlMain22"
                IBatchInfo22.Text = "Batch 22"
                IBatchInfo22.Show()
            Case "ControlMain23"
                IBatchInfo23.Text = "Batch 23"
                IBatchInfo23.Show()
            Case "ControlMain24"
                IBatchInfo24.Text = "Batch 24"
                IBatchInfo24.Show()
            Case "ControlMain25"
                IBatchInfo25.Text = "Batch 25"
                IBatchInfo25.Show()
            Case "ControlMain26"
                IBatchInfo26.Text = "Batch 26"
                IBatchInfo26.Show()
            Case "ControlMain27"
                IBatchInfo27.Text = "Batch 27"
                IBatchInfo27.Show()
            Case "ControlMain28"
                IBatchInfo28.Text = "Batch 28"
                IBatchInfo28.Show()
            Case "ControlMain29"
                ' Each Case touches only its own window. A click on ControlMain30 writes
                ' IBatchInfo30's Text and leaves every other batch window's title unchanged.
                IBatchInfo29.Text = "Batch 29"
                IBatchInfo29.Show()
            Case "ControlMain30"
                IBatchInfo30.Text = "Batch 30"
                IBatchInfo30.Show()
            Case "ControlMain31"
                IBatchInfo31.Text = "Batch 31"
                IBatchInfo31.Show()
            Case "ControlMain32"
                IBatchInfo32.Text = "Batch 32"
                IBatchInfo32.Show()
            Case "ControlMain33"
                IBatchInfo33.Text = "Batch 33"
                IBatchInfo33.Show()
            Case "ControlMain34"
                IBatchInfo34.Text = "Batch 34"
                IBatchInfo34.Show()
            Case "ControlMain35"
                IBatchInfo35.Text = "Batch 35"
                IBatchInfo35.Show()
            Case "ControlMain36"
                IBatchInfo36.Text = "Batch 36"
                IBatchInfo36.Show()
            Case "ControlMain37"
                IBatchInfo37.Text = "Batch 37"
                IBatchInfo37.Show()
            Case "ControlMain38"
                IBatchInfo38.Text = "Batch 38"
                IBatchInfo38.Show()
            Case "ControlMain39"
                ' The name is the only key, so two panels both named ControlMain39 would open and
                ' retitle the same IBatchInfo39. Neither panel would get a window of its own.
                IBatchInfo39.Text = "Batch 39"
                IBatchInfo39.Show()
            Case "ControlMain40"
                IBatchInfo40.Text = "Batch 40"
                IBatchInfo40.Show()
            Case "ControlMain41"
                IBatchInfo41.Text = "Batch 41"
                IBatchInfo41.Show()
            Case "ControlMain42"
                IBatchInfo42.Text = "Batch 42"
                IBatchInfo42.Show()
            Case "ControlMain43"
                IBatchInfo43.Text = "Batch 43"
                IBatchInfo43.Show()
            Case "ControlMain44"
                IBatchInfo44.Text = "Batch 44"
                IBatchInfo44.Show()
            Case "ControlMain45"
                IBatchInfo45.Text = "Batch 45"
                IBatchInfo45.Show()
            Case "ControlMain46"
                IBatchInfo46.Text = "Batch 46"
                IBatchInfo46.Show()
            Case "ControlMain47"
                IBatchInfo47.Text = "Batch 47"
                IBatchInfo47.Show()
            Case "ControlMain48"
                IBatchInfo48.Text = "Batch 48"
                IBatchInfo48.Show()
            Case "ControlMain49"
                IBatchInfo49.Text = "Batch 49"
                IBatchInfo49.Show()
            ' Because every label is distinct, the order of the Cases does not change which one
            ' runs. A new ControlMain51 Case can therefore go anywhere inside the Select.
            Case "ControlMain50"
                IBatchInfo50.Text = "Batch 50"
                ' Nothing follows Show, either inside the Select or after End Select, so a click
                ' does no further work here. What the window does once shown depends only on its
                ' own code.
                IBatchInfo50.Show()

        End Select
    End Sub

End Class
