' Handles the monitor-graph setup controls that act on the first chart area of Monitor1.Chart1.
' These include on/off checkboxes that relabel themselves, combo boxes that move each numbered
' series between the primary and secondary Y axis, a keypad entry for the right axis maximum, left
' and right auto-scale toggles, and font dialogs for axis labels. Axis limits, auto-scale state
' and font choices are written both to the chart and to Menus fields, so Menus holds the settings
' while the chart shows them. The right-maximum button and the right auto-scale checkbox interact:
' an accepted maximum unchecks the checkbox, whose handler then relabels the auto-scale indicator
' as off. The font handlers open their dialog on the saved Menus string when one exists, otherwise
' on the chart's current style.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

#Region "Checkbox Checks"
    ''' <summary>
    ''' Shows the check state in the box's own caption and colour: checked gives a dark green "On",
    ''' unchecked a black "Off". The handlers below repeat this pattern, one per box.
    ''' </summary>
    Private Sub AinCkBx43_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx43.CheckedChanged
        If AinCkBx43.Checked = True Then
            AinCkBx43.ForeColor = Color.DarkGreen
            AinCkBx43.Text = "On"
        Else
            AinCkBx43.ForeColor = Color.Black
            AinCkBx43.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx44_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx44.CheckedChanged
        If AinCkBx44.Checked = True Then
            AinCkBx44.ForeColor = Color.DarkGreen
            AinCkBx44.Text = "On"
        Else
            AinCkBx44.ForeColor = Color.Black
            AinCkBx44.Text = "Off"
        End If
    End Sub

    ''' <summary>
    ''' This toggle matches the ones above, but it has no Handles clause. It runs only when it is
    ''' attached to the event elsewhere, and the same holds for boxes 52 to 54.
    ''' </summary>
    Private Sub AinCkBx51_CheckedChanged(sender As Object, e As EventArgs)
        If AinCkBx51.Checked = True Then
            AinCkBx51.ForeColor = Color.DarkGreen
            AinCkBx51.Text = "On"
        Else
            AinCkBx51.ForeColor = Color.Black
            AinCkBx51.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx52_CheckedChanged(sender As Object, e As EventArgs)
        If AinCkBx52.Checked = True Then
            AinCkBx52.ForeColor = Color.DarkGreen
            AinCkBx52.Text = "On"
        Else
            AinCkBx52.ForeColor = Color.Black
            AinCkBx52.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx53_CheckedChanged(sender As Object, e As EventArgs)
        If AinCkBx53.Checked = True Then
            AinCkBx53.ForeColor = Color.DarkGreen
            AinCkBx53.Text = "On"
        Else
            AinCkBx53.ForeColor = Color.Black
            AinCkBx53.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx54_CheckedChanged(sender As Object, e As EventArgs)
        If AinCkBx54.Checked = True Then
            AinCkBx54.ForeColor = Color.DarkGreen
            AinCkBx54.Text = "On"
        Else
            AinCkBx54.ForeColor = Color.Black
            AinCkBx54.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx61_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx61.CheckedChanged
        If AinCkBx61.Checked = True Then
            AinCkBx61.ForeColor = Color.DarkGreen
            AinCkBx61.Text = "On"
        Else
            AinCkBx61.ForeColor = Color.Black
            AinCkBx61.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx62_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx62.CheckedChanged
        If AinCkBx62.Checked = True Then
            AinCkBx62.ForeColor = Color.DarkGreen
            AinCkBx62.Text = "On"
        Else
            AinCkBx62.ForeColor = Color.Black
            AinCkBx62.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx63_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx63.CheckedChanged
        If AinCkBx63.Checked = True Then
            AinCkBx63.ForeColor = Color.DarkGreen
            AinCkBx63.Text = "On"
        Else
            AinCkBx63.ForeColor = Color.Black
            AinCkBx63.Text = "Off"
        End If
    End Sub

    Private Sub AinCkBx64_CheckedChanged(sender As Object, e As EventArgs) Handles AinCkBx64.CheckedChanged
        If AinCkBx64.Checked = True Then
            AinCkBx64.ForeColor = Color.DarkGreen
            AinCkBx64.Text = "On"
        Else
            AinCkBx64.ForeColor = Color.Black
            AinCkBx64.Text = "Off"
        End If
    End Sub

#End Region
#Region "Axis change"
    ''' <summary>
    ''' Puts series "Monitor 1" on the primary (left) Y axis when the first item is chosen. Any
    ''' other index puts it on the secondary (right) axis, including -1 when nothing is selected.
    ''' </summary>
    Private Sub AxisCmBx11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx11.SelectedIndexChanged
        If AxisCmBx11.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 1").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 1").YAxisType = AxisType.Secondary
        End If
    End Sub

    ''' <summary>
    ''' Box names encode row and column: AxisCmBxRC drives series "Monitor ((R-1)*4 + C)". Here
    ''' AxisCmBx12 is row 1, column 2, giving Monitor 2, and the last box, AxisCmBx64, gives
    ''' (6-1)*4+4 = 24.
    ''' </summary>
    Private Sub AxisCmBx12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx12.SelectedIndexChanged
        If AxisCmBx12.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 2").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 2").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx13.SelectedIndexChanged
        If AxisCmBx13.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 3").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 3").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx14_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx14.SelectedIndexChanged
        If AxisCmBx14.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 4").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 4").YAxisType = AxisType.Secondary
        End If
    End Sub

    ''' <summary>
    ''' This handler and the others for rows 2 to 5 have no Handles clause, so each acts only if it
    ''' is wired to its combo box elsewhere. AxisCmBx21 maps to (2-1)*4+1 = Monitor 5.
    ''' </summary>
    Private Sub AxisCmBx21_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx21.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 5").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 5").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx22_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx22.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 6").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 6").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx23_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx23.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 7").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 7").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx24_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx24.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 8").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 8").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx31_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx31.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 9").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 9").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx32_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx32.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 10").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 10").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx33_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx33.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 11").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 11").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx34_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx34.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 12").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 12").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx41_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx41.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 13").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 13").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx42_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx42.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 14").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 14").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx43_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx43.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 15").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 15").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx44_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx44.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 16").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 16").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx51_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx51.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 17").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 17").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx52_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx52.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 18").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 18").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx53_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx53.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 19").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 19").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx54_SelectedIndexChanged(sender As Object, e As EventArgs)
        If AxisCmBx54.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 20").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 20").YAxisType = AxisType.Secondary
        End If
    End Sub

    ''' <summary>
    ''' The row 6 handlers are wired with Handles again. AxisCmBx61 gives (6-1)*4+1 = Monitor 21.
    ''' </summary>
    Private Sub AxisCmBx61_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx61.SelectedIndexChanged
        If AxisCmBx61.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 21").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 21").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx62_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx62.SelectedIndexChanged
        If AxisCmBx62.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 22").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 22").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx63_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx63.SelectedIndexChanged
        If AxisCmBx63.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 23").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 23").YAxisType = AxisType.Secondary
        End If
    End Sub

    Private Sub AxisCmBx64_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AxisCmBx64.SelectedIndexChanged
        If AxisCmBx64.SelectedIndex = 0 Then
            Monitor1.Chart1.Series("Monitor 24").YAxisType = AxisType.Primary
        Else
            Monitor1.Chart1.Series("Monitor 24").YAxisType = AxisType.Secondary
        End If
    End Sub
#End Region

#Region "Enter Axis Min and Max"
    ''' <summary>
    ''' Asks for a new maximum for the right-hand axis (AxisY2) on the Keyboard1 dialog and accepts
    ''' it only if it is above that axis's current minimum. An accepted value is also stored in
    ''' Menus.YaxisMaxR, and right auto-scale is turned off.
    ''' </summary>
    Private Sub RMaxBtn_Click(sender As Object, e As EventArgs) Handles RMaxBtn.Click
        ' The display is cleared before the dialog is shown, so an empty display afterwards means
        ' nothing was entered.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim Rmin As Double = 0.0
        ' An empty entry cancels the button: the keypad form is disposed and no axis or setting is
        ' touched.
        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        End If
        ' The minimum read here becomes the comparison bound. If any step in this block throws,
        ' including the X-axis resets that come after the read, the bound falls back to 0.
        Try
            Rmin = Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum
            ' Assigning the string "NaN" converts to Double.NaN, which puts the X maximum back on
            ' automatic. The X interval type is set to plain numbers at the same time.
            Monitor1.Chart1.ChartAreas(0).AxisX.Maximum = "NaN"
            Monitor1.Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Number
        Catch
            Rmin = 0.0
        End Try
        ' The entry text is converted to a number for this comparison. For example, with an AxisY2
        ' minimum of 10, "25" becomes the new maximum, while "5" or "10" shows the warning and
        ' leaves the axis unchanged.
        If Keyboard1.Display1.Text > Rmin Then
            Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = Keyboard1.Display1.Text
            Menus.YaxisMaxR = Keyboard1.Display1.Text
            ' Unchecking RightScaleCkBx fires its CheckedChanged handler, which sets the indicator
            ' text to "Right Auto Scale Off". The colour is reset here because that handler
            ' changes only the text when the box is unchecked.
            Monitor1.RAutoScaleLbl.ForeColor = Color.Black
            RightScaleCkBx.Checked = False
        Else
            MessageBox.Show(" Enter a value above the minimum axis value on the chart")
        End If
        ' Runs on both the accepted and rejected paths, so the keypad form is always disposed once
        ' a value was entered.
        Keyboard1.Dispose()
    End Sub
#End Region

#Region "Auto Scale"
    ''' <summary>
    ''' Checking the box hands the left axis (AxisY) back to automatic scaling. Its limits become
    ''' NaN, any zoom is cleared and the axis is no longer forced to include zero, so it fits the
    ''' data range.
    ''' </summary>
    Private Sub LeftScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LeftScaleCkBx.CheckedChanged

        Try
            ' The IsLoaded guard keeps this handler from acting before the form is loaded, so
            ' setting Checked during setup neither resets the chart nor overwrites the saved Menus
            ' limits.
            If IsLoaded = True Then
                If LeftScaleCkBx.Checked = True Then
                    Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = "NaN"
                    Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = "NaN"
                    Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                    Monitor1.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
                    Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
                    ' Menus keeps the string "NaN" as the saved limit, which matches the automatic
                    ' state just given to the axis.
                    Menus.YaxisMaxL = "NaN"
                    Menus.YaxisMinL = "NaN"
                    Monitor1.LAutoScaleLbl.Text = "Left Auto Scale On"
                    Monitor1.LAutoScaleLbl.ForeColor = Color.Green
                Else
                    Monitor1.LAutoScaleLbl.Text = "Left Auto Scale Off"
                End If
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the left handler, applied to the right axis (AxisY2) and to the
    ''' Menus.YaxisMaxR and YaxisMinR settings. RMaxBtn_Click unchecks this box after it accepts a
    ''' manual maximum.
    ''' </summary>
    Private Sub RightScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles RightScaleCkBx.CheckedChanged
        ' Any exception in this block is discarded, so the chart, Menus and the label stay as far
        ' as the steps got before the failure.
        Try
            If IsLoaded = True Then
                If RightScaleCkBx.Checked = True Then
                    Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = "NaN"
                    Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum = "NaN"
                    Monitor1.Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset()
                    Monitor1.Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False
                    Monitor1.Chart1.ChartAreas(0).AxisY2.ScaleView.Zoom(Double.NaN, Double.NaN)
                    Menus.YaxisMaxR = "NaN"
                    Menus.YaxisMinR = "NaN"
                    Monitor1.RAutoScaleLbl.Text = "Right Auto Scale On"
                    Monitor1.RAutoScaleLbl.ForeColor = Color.Green
                Else
                    Monitor1.RAutoScaleLbl.Text = "Right Auto Scale Off"

                End If
            End If
        Catch

        End Try


    End Sub
#End Region

#Region "X AxisFont"
    ''' <summary>
    ''' Lets the user pick the X-axis label font and colour. The dialog starts from the chart's
    ''' current label style, but a font saved in Menus replaces it together with the saved colour.
    ''' </summary>
    Private Sub XAxisFontBtn_Click(sender As Object, e As EventArgs) Handles XAxisFontBtn.Click
        FontDialog1.Font = Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.Font
        FontDialog1.Color = Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor
        FontDialog1.ShowColor = True
        ' FontConverter turns a Font into a string such as "Arial, 9pt" and back again, which is
        ' how the choice is kept in Menus.MXAxisFont.
        Dim TConverter As New FontConverter
        If Menus.MXAxisFont <> "" Then
            FontDialog1.Font = TConverter.ConvertFromString(Menus.MXAxisFont)
            ' The colour is kept as the text of its ARGB integer, for example "-65536" for opaque
            ' red. It is converted back to an Integer for FromArgb.
            FontDialog1.Color = Color.FromArgb(Menus.MXAxisColor)
        End If
        ' Any result other than Cancel applies the choice to the chart and saves the font and
        ' colour strings. Cancel leaves both the chart and Menus unchanged.
        If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.Font = FontDialog1.Font
            Monitor1.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = FontDialog1.Color
            Menus.MXAxisFont = TConverter.ConvertToString(FontDialog1.Font)
            Menus.MXAxisColor = FontDialog1.Color.ToArgb.ToString
            ' FontDialog1 is disposed on both branches after each use.
            FontDialog1.Dispose()
        Else

            FontDialog1.Dispose()
            Exit Sub
        End If
    End Sub
#End Region

#Region "Y Axis Font"
    ''' <summary>
    ''' Follows the same flow as the X-axis handler, but one choice is applied to the label styles
    ''' of both the left (AxisY) and right (AxisY2) axes. It is saved once, in Menus.MYAxisFont and
    ''' MYAxisColor.
    ''' </summary>
    Private Sub YAxisFont_Click(sender As Object, e As EventArgs) Handles YAxisFont.Click
        FontDialog1.Font = Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.Font
        FontDialog1.Color = Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor
        FontDialog1.ShowColor = True
        Dim TConverter As New FontConverter
        ' Saved settings take precedence over the chart's current style, so the dialog opens on
        ' the font and colour last chosen through this button.
        If Menus.MYAxisFont <> "" Then
            FontDialog1.Font = TConverter.ConvertFromString(Menus.MYAxisFont)
            FontDialog1.Color = Color.FromArgb(Menus.MYAxisColor)
        End If
        If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.Font = FontDialog1.Font
            Monitor1.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = FontDialog1.Color
            Monitor1.Chart1.ChartAreas(0).AxisY2.LabelStyle.Font = FontDialog1.Font
            Monitor1.Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = FontDialog1.Color
            Menus.MYAxisFont = TConverter.ConvertToString(FontDialog1.Font)
            Menus.MYAxisColor = FontDialog1.Color.ToArgb.ToString
            FontDialog1.Dispose()
        Else

            FontDialog1.Dispose()
            Exit Sub
        End If
    End Sub
#End Region
End Class
