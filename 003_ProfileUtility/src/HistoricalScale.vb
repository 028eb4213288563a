' Lets the user adjust the chart on the DataView1 form from a small dialog kept on top. On load it
' rebuilds the chart's series list from fifteen series fields and keeps only the usable ones. It
' turns on the secondary Y axis only when one of those series plots against it, and shows the
' right-axis controls to match. The buttons read a number from Keyboard1 to set Y-axis limits,
' checking each new limit against the opposite bound. The checkboxes return an axis to automatic
' scaling, and the font buttons restyle axis labels and save the choice to XML through
' MainStartup.Menus. IsLoaded only becomes True in Shown, so the change handlers ignore the values
' that Load writes into the controls.
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Public Class HistoricalScale
    ''' <summary>
    ''' Stays False through Load so that filling the text boxes there does not trigger the
    ''' TextChanged handlers to write titles back to the chart.
    ''' </summary>
    Private IsLoaded As Boolean = False

    Private Sub HistoricalScale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps this dialog above the DataView form it edits.
        Me.TopMost = True

        Try
            ' If there is no view form, the dialog opens without changing any chart or control.
            Dim viewForm = DataView1
            If viewForm Is Nothing Then
                Return
            End If

            ' --- Only add enabled and populated series ---
            Dim allSeries As Series() = {
        viewForm.s1, viewForm.s2, viewForm.s3, viewForm.s4, viewForm.s5, viewForm.s6,
        viewForm.s7, viewForm.s8, viewForm.s9, viewForm.s10, viewForm.s11, viewForm.s12,
        viewForm.s13, viewForm.s14, viewForm.s15
    }

            ' The chart is emptied first so that series which are Nothing, disabled or have no
            ' points are left off entirely, rather than hanging on from an earlier layout.
            viewForm.Chart1.Series.Clear()
            For Each ser As Series In allSeries
                If ser IsNot Nothing AndAlso ser.Enabled AndAlso ser.Points.Count > 0 Then
                    viewForm.Chart1.Series.Add(ser)
                End If
            Next

            ' --- Axis2 (Y2) logic: Only show if a series has secondary Y axis ---
            Dim hasSecondaryAxis As Boolean = viewForm.HasSecondaryYAxisSeries(viewForm.Chart1)
            ' HasSecondaryYAxisSeries checks only the series just re-added. The secondary axis
            ' gets a fixed 0 to 35 range, and its title falls back to "Process" when YAxisName2 is
            ' empty. When the axis is off, its title is cleared, so RightAxisNameTxBx starts
            ' empty.
            With viewForm.Chart1.ChartAreas(0).AxisY2
                .Enabled = If(hasSecondaryAxis, DataVisualization.Charting.AxisEnabled.True, DataVisualization.Charting.AxisEnabled.False)
                If .Enabled = AxisEnabled.True Then
                    .Minimum = 0
                    .Maximum = 35
                    .LabelStyle.Enabled = True
                    .LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular)
                    .LabelStyle.ForeColor = Color.Black
                    .Title = If(MainStartup.YAxisName2 <> "", MainStartup.YAxisName2, "Process")
                    .TitleFont = New Font("Arial", 14, FontStyle.Regular)
                Else
                    .Title = ""
                End If
            End With

            ' Rescales now that the series set and the Y2 settings have changed.
            DataView1.Chart1.ChartAreas(0).RecalculateAxesScale()

            ' Show/hide axis2 controls
            If hasSecondaryAxis Then
                ' The right-axis limit buttons and the autoscale box appear only when the
                ' secondary axis is enabled.
                RightMaxBtn.Visible = True
                RightMinBtn.Visible = True
                RightScaleCkBx.Visible = True
            Else
                RightMaxBtn.Visible = False
                RightMinBtn.Visible = False
                RightScaleCkBx.Visible = False
            End If

            ' Sync textboxes with chart axes
            LeftAxisNameTxBx.Text = DataView1.Chart1.ChartAreas(0).AxisY.Title
            ' These assignments run before IsLoaded is True, so they only mirror the chart and do
            ' not edit it.
            RightAxisNameTxBx.Text = DataView1.Chart1.ChartAreas(0).AxisY2.Title

            ' Redraw the chart to reflect changes
            viewForm.Chart1.ChartAreas(0).RecalculateAxesScale()
            ' Invalidate marks the chart dirty and Refresh repaints it at once.
            viewForm.Chart1.Invalidate()
            viewForm.Chart1.Refresh()

        Catch ex As Exception
            ' Any failure during setup is only reported, and the dialog still opens with whatever
            ' state was reached.
            MessageBox.Show($"Error in HistoricalScale: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first series whose YAxisType is Secondary, and False when no series is,
    ''' including when the chart has no series.
    ''' </summary>
    Public Function HasSecondaryYAxisSeries(chart As DataVisualization.Charting.Chart) As Boolean
        For Each s As DataVisualization.Charting.Series In chart.Series
            If s.YAxisType = DataVisualization.Charting.AxisType.Secondary Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Display1 is cleared before the keypad opens, so empty text afterwards means nothing was
    ''' entered, and the handler leaves without changing the axis.
    ''' </summary>
    Private Sub YMaxBtn_Click(sender As Object, e As EventArgs) Handles YMaxBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        Dim state As Double = 0
        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        Try
            ' The current left minimum is the lower bound for the new maximum. Before that check,
            ' the X axis goes back to automatic maximum and interval. Unchecking LeftScaleCkBx
            ' does not autoscale, because its handler acts only on Checked = True.
            state = DataView1.Chart1.ChartAreas(0).AxisY.Minimum
            DataView1.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            DataView1.Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
            Me.LeftScaleCkBx.Checked = False
        Catch
            ' If the axis cannot be read, the bound becomes 0, so only positive maxima pass.
            state = 0
        End Try

        ' With a minimum of 10, entering 50 sets the maximum to 50 and entering 5 shows the
        ' message. An automatic minimum is NaN, so any value is accepted.
        If Convert.ToDouble(Keyboard1.Display1.Text) > state Or Double.IsNaN(state) Then
            DataView1.Chart1.ChartAreas(0).AxisY.Maximum = Convert.ToDouble(Keyboard1.Display1.Text)
        Else
            MessageBox.Show(" Enter a value above the minimum axis value on the chart")
        End If
        Keyboard1.Dispose()

    End Sub

    ''' <summary>
    ''' When checked after the form is shown, this clears both left Y limits to NaN (automatic),
    ''' resets zoom, drops the zero start and rescales. Unchecking changes nothing, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub LeftScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LeftScaleCkBx.CheckedChanged
        Try
            If IsLoaded Then
                ' The handler acts only when the form caption is neither "DataView" nor empty.
                If Me.Text <> "DataView" And Me.Text <> "" Then
                    If Me.LeftScaleCkBx.Checked = True Then
                        DataView1.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                        DataView1.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                        DataView1.Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
                        DataView1.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
                        DataView1.Chart1.ChartAreas(0).RecalculateAxesScale()
                        DataView1.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the left autoscale handler for the secondary Y axis.
    ''' </summary>
    Private Sub RightScaleCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles RightScaleCkBx.CheckedChanged
        Try
            If IsLoaded Then
                If Me.Text <> "DataView" And Me.Text <> "" Then
                    If Me.RightScaleCkBx.Checked = True Then
                        DataView1.Chart1.ChartAreas(0).AxisY2.Minimum = Double.NaN
                        DataView1.Chart1.ChartAreas(0).AxisY2.Maximum = Double.NaN
                        DataView1.Chart1.ChartAreas(0).AxisY2.ScaleView.ZoomReset()
                        DataView1.Chart1.ChartAreas(0).AxisY2.IsStartedFromZero = False
                        DataView1.Chart1.ChartAreas(0).RecalculateAxesScale()
                        DataView1.Chart1.ChartAreas(0).AxisY2.ScaleView.Zoom(Double.NaN, Double.NaN)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' When a font is stored, the dialog starts from that saved font and ARGB color. On OK, the
    ''' same font and color go to both the left and right Y-axis labels.
    ''' </summary>
    Private Sub YAxisFont_Click(sender As Object, e As EventArgs) Handles YAxisFont.Click
        DataView1.FontDialog1.ShowColor = True

        Dim converter As New FontConverter

        If MainStartup.Menus.YAxisFont <> "" Then
            DataView1.FontDialog1.Font = CType(converter.ConvertFromString(MainStartup.Menus.YAxisFont), Font)
            DataView1.FontDialog1.Color = Color.FromArgb(MainStartup.Menus.YAxisColor)
        End If

        If DataView1.FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            DataView1.Chart1.ChartAreas(0).AxisY.LabelStyle.Font = DataView1.FontDialog1.Font
            DataView1.Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = DataView1.FontDialog1.Color
            DataView1.Chart1.ChartAreas(0).AxisY2.LabelStyle.Font = DataView1.FontDialog1.Font
            DataView1.Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = DataView1.FontDialog1.Color

            ' FontConverter text is what ConvertFromString above reads back next time. The color
            ' is kept as its ARGB integer in text form.
            MainStartup.Menus.YAxisFont = converter.ConvertToString(DataView1.FontDialog1.Font)
            MainStartup.Menus.YAxisColor = DataView1.FontDialog1.Color.ToArgb.ToString()

            DataView1.FontDialog1.Dispose()
            ' If saving fails, the chart and Menus keep the new font anyway. Only the file is left
            ' unchanged.
            If Not XmlFileHelper.SaveXML(DataView1.fullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                MessageBox.Show("Save XML File Error")
                Exit Sub
            End If
        Else
            DataView1.FontDialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Works like YAxisFont_Click but styles only the X-axis labels and stores them in the XAxis
    ''' settings.
    ''' </summary>
    Private Sub XAxisFontBtn_Click(sender As Object, e As EventArgs) Handles XAxisFontBtn.Click
        DataView1.FontDialog1.ShowColor = True

        Dim converter As New FontConverter

        If MainStartup.Menus.XAxisFont <> "" Then
            DataView1.FontDialog1.Font = CType(converter.ConvertFromString(MainStartup.Menus.XAxisFont), Font)
            DataView1.FontDialog1.Color = Color.FromArgb(MainStartup.Menus.XAxisColor)
        End If

        If DataView1.FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            DataView1.Chart1.ChartAreas(0).AxisX.LabelStyle.Font = DataView1.FontDialog1.Font
            DataView1.Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = DataView1.FontDialog1.Color
            MainStartup.Menus.XAxisFont = converter.ConvertToString(DataView1.FontDialog1.Font)
            MainStartup.Menus.XAxisColor = DataView1.FontDialog1.Color.ToArgb.ToString()
            DataView1.FontDialog1.Dispose()

            If Not XmlFileHelper.SaveXML(DataView1.fullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                MessageBox.Show("Save XML File Error")
                Exit Sub
            End If
        Else
            DataView1.FontDialog1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' After the form is shown, each keystroke is copied straight into the left axis title.
    ''' </summary>
    Private Sub LeftAxisNameTxBx_TextChanged(sender As Object, e As EventArgs) Handles LeftAxisNameTxBx.TextChanged
        If IsLoaded Then
            If Me.Text <> "DataView" And Me.Text <> "" Then
                DataView1.Chart1.ChartAreas(0).AxisY.Title = Me.LeftAxisNameTxBx.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same live update for the secondary axis title.
    ''' </summary>
    Private Sub RightAxisNameTxBx_TextChanged(sender As Object, e As EventArgs) Handles RightAxisNameTxBx.TextChanged
        If IsLoaded Then
            If Me.Text <> "DataView" And Me.Text <> "" Then
                DataView1.Chart1.ChartAreas(0).AxisY2.Title = Me.RightAxisNameTxBx.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new right minimum is applied only when it is below the current right maximum, or when that
    ''' maximum is automatic (NaN). Otherwise it is silently ignored. For example, with the
    ''' load-time maximum of 35, entering 40 does nothing.
    ''' </summary>
    Private Sub RightMinBtn_Click(sender As Object, e As EventArgs) Handles RightMinBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim state As Double

        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        Try
            ' If the maximum cannot be read, the bound is 0, so only negative minima are accepted.
            state = DataView1.Chart1.ChartAreas(0).AxisY2.Maximum
        Catch
            state = 0
        End Try

        If Convert.ToDouble(Keyboard1.Display1.Text) < state Or Double.IsNaN(state) Then
            DataView1.Chart1.ChartAreas(0).AxisY2.Minimum = Convert.ToDouble(Keyboard1.Display1.Text)
        End If
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Mirrors YMaxBtn_Click for the secondary axis. The current Y2 minimum bounds the entry, and
    ''' the X axis is reset to automatic.
    ''' </summary>
    Private Sub RightMaxBtn_Click(sender As Object, e As EventArgs) Handles RightMaxBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        Dim state As Double = 0
        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        Try
            ' Right after load the Y2 minimum is 0, so the first maximum entered must be positive.
            state = DataView1.Chart1.ChartAreas(0).AxisY2.Minimum

            DataView1.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN
            DataView1.Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
            Me.RightScaleCkBx.Checked = False
        Catch
            state = 0
        End Try

        If Convert.ToDouble(Keyboard1.Display1.Text) > state Or Double.IsNaN(state) Then
            DataView1.Chart1.ChartAreas(0).AxisY2.Maximum = Convert.ToDouble(Keyboard1.Display1.Text)
        Else
            MessageBox.Show(" Enter a value above the minimum axis value on the chart")
        End If
        Keyboard1.Dispose()

    End Sub

    ''' <summary>
    ''' Mirrors RightMinBtn_Click for the left axis. An entry at or above the current maximum is
    ''' dropped without a message.
    ''' </summary>
    Private Sub YminBtn_Click(sender As Object, e As EventArgs) Handles YminBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim state As Double

        If Keyboard1.Display1.Text = "" Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        Try
            state = DataView1.Chart1.ChartAreas(0).AxisY.Maximum
        Catch
            state = 0
        End Try

        If Convert.ToDouble(Keyboard1.Display1.Text) < state Or Double.IsNaN(state) Then
            DataView1.Chart1.ChartAreas(0).AxisY.Minimum = Convert.ToDouble(Keyboard1.Display1.Text)
        End If
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished filling the controls, so from here on edits in the
    ''' dialog reach the chart.
    ''' </summary>
    Private Sub HistoricalScale_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        IsLoaded = True
    End Sub
End Class
