' Opens the report and report-editing windows that belong to this instance of the control, deletes
' a selected chart annotation when Delete is pressed, and lets the user choose the annotation font
' and color. Several instances of the control exist, and the menu handlers pick one of fifteen
' report windows by the control's Name. The same Delete logic appears in KeyDown handlers for the
' chart, the control itself and many buttons, so the key works whichever of these has focus. A
' font choice is applied to the chart's annotations, stored in Menus and written to an XML
' settings file so it carries over between runs.
Imports System.IO

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows the report window that pairs with this control instance, but only after a profile has
    ''' run.
    ''' </summary>
    Private Sub ViewReportMenuItem_Click(sender As Object, e As EventArgs) Handles ViewReportMenuItem.Click
        ' A visible stop-time value is taken as the sign that a profile has finished, so there is
        ' data to report.
        If StopTimeValue.Visible = False Then
            MessageBox.Show("A Profile must be run before viewing the Report Form!")
            Exit Sub
        End If

        ' The control's Name picks the window, for example "ControlMain3" shows IReport3 titled
        ' "Report 3". A name outside ControlMain1 to ControlMain15 matches no case and nothing
        ' happens.
        Select Case Me.Name
            Case "ControlMain1"
                IReport1.Text = "Report 1"
                IReport1.Show()
            Case "ControlMain2"
                IReport2.Text = "Report 2"
                IReport2.Show()

            Case "ControlMain3"
                IReport3.Text = "Report 3"
                IReport3.Show()

            Case "ControlMain4"
                IReport4.Text = "Report 4"
                IReport4.Show()

            Case "ControlMain5"
                IReport5.Text = "Report 5"
                IReport5.Show()

            Case "ControlMain6"
                IReport6.Text = "Report 6"
                IReport6.Show()

            Case "ControlMain7"
                IReport7.Text = "Report 7"
                IReport7.Show()

            Case "ControlMain8"
                IReport8.Text = "Report 8"
                IReport8.Show()

            Case "ControlMain9"
                IReport9.Text = "Report 9"
                IReport9.Show()

            Case "ControlMain10"
                IReport10.Text = "Report 10"
                IReport10.Show()

            Case "ControlMain11"
                IReport11.Text = "Report 11"
                IReport11.Show()
            Case "ControlMain12"
                IReport12.Text = "Report 12"
                IReport12.Show()
            Case "ControlMain13"
                IReport13.Text = "Report 13"
                IReport13.Show()
            Case "ControlMain14"
                IReport14.Text = "Report 14"
                IReport14.Show()
            Case "ControlMain15"
                IReport15.Text = "Report 15"
                IReport15.Show()

        End Select

    End Sub
    ''' <summary>
    ''' Shows the report configuration window for this instance. Unlike viewing, no profile needs to
    ''' have run first.
    ''' </summary>
    Private Sub ConfigureReportMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigureReportMenuItem.Click
        ' Same Name-to-window mapping as the view handler, for example "ControlMain12" opens
        ' IEditReport12. An unmatched name does nothing.
        Select Case Me.Name
            Case "ControlMain1"
                IEditReport1.Text = "Edit Report 1"
                IEditReport1.Show()
            Case "ControlMain2"
                IEditReport2.Text = "Edit Report 2"
                IEditReport2.Show()
            Case "ControlMain3"
                IEditReport3.Text = "Edit Report 3"
                IEditReport3.Show()
            Case "ControlMain4"
                IEditReport4.Text = "Edit Report 4"
                IEditReport4.Show()
            Case "ControlMain5"
                IEditReport5.Text = "Edit Report 5"
                IEditReport5.Show()
            Case "ControlMain6"
                IEditReport6.Text = "Edit Report 6"
                IEditReport6.Show()
            Case "ControlMain7"
                IEditReport7.Text = "Edit Report 7"
                IEditReport7.Show()
            Case "ControlMain8"
                IEditReport8.Text = "Edit Report 8"
                IEditReport8.Show()

            Case "ControlMain9"
                IEditReport9.Text = "Edit Report 9"
                IEditReport9.Show()

            Case "ControlMain10"
                IEditReport10.Text = "Edit Report 10"
                IEditReport10.Show()

            Case "ControlMain11"
                IEditReport11.Text = "Edit Report 11"
                IEditReport11.Show()
            Case "ControlMain12"
                IEditReport12.Text = "Edit Report 12"
                IEditReport12.Show()
            Case "ControlMain13"
                IEditReport13.Text = "Edit Report 13"
                IEditReport13.Show()
            Case "ControlMain14"
                IEditReport14.Text = "Edit Report 14"
                IEditReport14.Show()
            Case "ControlMain15"
                IEditReport15.Text = "Edit Report 15"
                IEditReport15.Show()
        End Select
    End Sub

    '***********************************************************************************
    'Keydown Event to detect if User wants to delete a selected Annotation on Trend page
    '***********************************************************************************
    Private Sub Chart1_KeyDown(sender As Object, e As KeyEventArgs) Handles Chart1.KeyDown

        ' Only the Delete key is handled. Any other key passes through untouched.
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            ' Walks the chart's annotations looking for one the user has selected.
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    ' Jumping to the label ends the search at the first selected annotation, so at
                    ' most one annotation is removed per key press even if several are selected.
                    GoTo myLabel
                End If
            Next
' The label sits on the removal so that both routes reach it: a jump after a match, or the loop
' ending without finding one.
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If

    End Sub

    ''' <summary>
    ''' Covers the case where the user control itself has focus rather than the chart. The logic
    ''' matches Chart1_KeyDown.
    ''' </summary>
    Private Sub Main1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If

    End Sub
    '***********************************************************************************
    '***********************************************************************************

    Private Sub AnnotateBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles AnnotateBtn.KeyDown
        ' Focus stays on a button after it is clicked, so each button repeats the Delete handling
        ' to keep the key working.
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the zoom-out button has focus. Only the first selected annotation
    ''' is removed.
    ''' </summary>
    Private Sub ZoomOutBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles ZoomOutBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the forward button has focus.
    ''' </summary>
    Private Sub ForwardButton_KeyDown(sender As Object, e As KeyEventArgs) Handles ForwardButton.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the play button has focus.
    ''' </summary>
    Private Sub PlayBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles PlayBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the rewind button has focus.
    ''' </summary>
    Private Sub RewindButton_KeyDown(sender As Object, e As KeyEventArgs) Handles RewindButton.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the clear-trend button has focus.
    ''' </summary>
    Private Sub ClearTrendBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles ClearTrendBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' The same Delete handling. No Handles clause is attached here.
    ''' </summary>
    Private Sub TrendMode_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the start-profile button has focus.
    ''' </summary>
    Private Sub ButtonStartProfile_KeyDown(sender As Object, e As KeyEventArgs) Handles ButtonStartProfile.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' The same Delete handling, with no Handles clause attached here.
    ''' </summary>
    Private Sub ButtonStopProfile_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' Delete handling for when the pause-profile button has focus.
    ''' </summary>
    Private Sub ButtonPauseProfile_KeyDown(sender As Object, e As KeyEventArgs) Handles ButtonPauseProfile.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    ''' <summary>
    ''' The same Delete handling, with no Handles clause attached here.
    ''' </summary>
    Private Sub ButtonResumeProfile_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
    '********************************************************************
    'Sub to use Font Dialog to Change Annotation line  & Font Properties
    '********************************************************************
    Private Sub AnnFontBtn_Click(sender As Object, e As EventArgs) Handles AnnFontBtn.Click

        ' File name of the settings file, combined with the settings folder below.
        Dim xmlFilename As String = "SettingsF4TM.XML"

        ' Lets the user pick a text color along with the font, since annotation color is stored
        ' too.
        FontDialog1.ShowColor = True

        ' The converter turns a Font into text such as "Arial, 9pt" and back, so the font can be
        ' kept as a string in Menus.
        Dim fontConverter As New FontConverter
        ' When a font has been stored before, the dialog opens with that font and the stored color
        ' already selected.
        If Menus.AnnoFont <> Nothing Then
            FontDialog1.Font = CType(fontConverter.ConvertFromString(CStr(Menus.AnnoFont)), Font)
            ' The color comes back from its stored ARGB integer text. Opaque red is saved as
            ' "-65536", and CInt turns it back into -65536, which FromArgb turns into red.
            FontDialog1.Color = Color.FromArgb(CInt(Menus.AnnoColor))
        End If

        ' Cancelling leaves the chart, Menus and the settings file unchanged.
        If FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The choice is stored in Menus whether or not notes are on the chart.
            Menus.AnnoFont = fontConverter.ConvertToString(FontDialog1.Font)
            ' Stores the color as the signed integer from ToArgb, so the load step above can
            ' rebuild it.
            Menus.AnnoColor = FontDialog1.Color.ToArgb.ToString
            ' Applies the new font and color to every annotation already on the chart.
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                ann.Font = FontDialog1.Font
                ann.ForeColor = FontDialog1.Color
            Next
            FontDialog1.Dispose()
        Else
            ' On cancel the method ends here, so nothing below runs.
            FontDialog1.Dispose()
            Exit Sub
        End If
        ' Save Font Selection
        Dim directoryPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim file = Path.Combine(directoryPath, xmlFilename)

        ' The folder is created on first use so the save below has somewhere to write.
        If Directory.Exists(directoryPath) = False Then
            Directory.CreateDirectory(directoryPath)
        End If
        ' The confirmation appears only when SaveXML returns True; otherwise nothing is reported.
        If XmlFileHelper.SaveXML(file, Menus, GetType(MenuMgr)) = True Then
            MessageBox.Show("Annotate Font Settings Updated!")
        End If

    End Sub

    ''' <summary>
    ''' Delete handling for when the font button has focus, the last of the focus-specific copies.
    ''' </summary>
    Private Sub AnnFontBtn_KeyDown(sender As Object, e As KeyEventArgs) Handles AnnFontBtn.KeyDown
        If e.KeyCode = Keys.Delete Then
            Dim annToDelete As DataVisualization.Charting.Annotation = Nothing
            For Each ann As DataVisualization.Charting.Annotation In Chart1.Annotations
                If ann.IsSelected = True Then
                    annToDelete = ann
                    GoTo myLabel
                End If
            Next
myLabel:    Chart1.Annotations.Remove(annToDelete)
        End If
    End Sub
End Class
