Partial Public Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Left axis minimum from the keypad, like YmaxBtn: it must be below the current maximum,
    ''' and a fixed minimum turns left autoscale off.
    ''' </summary>
    Private Sub YminBtn_Click(sender As Object, e As EventArgs) Handles YminBtn.Click
        ' The display is cleared first, so empty text after the dialog closes means nothing was
        ' entered, and only the keypad is disposed.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim result As Double = 0
        If Keyboard1.Display1.Text <> "" Then
            ' If reading the maximum throws, result stays 0 and the new minimum must be below 0.
            Try
                result = MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum
            Catch
                result = 0
            End Try
            If Convert.ToDouble(Keyboard1.Display1.Text) < result Then
                MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = Convert.ToDouble(Keyboard1.Display1.Text)
                MainStartup.Menus.YaxisMinL = Keyboard1.Display1.Text
                MainStartup.Monitor1.LAutoScaleLbl.ForeColor = Color.Black
                ' Changing Checked to False raises LeftScaleCkBx_CheckedChanged, which relabels
                ' but never sets the colour on that path, so the label is turned black first.
                LeftScaleCkBx.Checked = False
            Else
                MessageBox.Show(" Enter a value below the maximum axis value on the chart")
            End If
        End If
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Right axis minimum from the keypad, like RMaxBtn.
    ''' </summary>
    Private Sub RMinBtn_Click(sender As Object, e As EventArgs) Handles RMinBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        Dim Rmax As Double = 0.0
        If Keyboard1.Display1.Text <> "" Then
            Try
                Rmax = Monitor1.Chart1.ChartAreas(0).AxisY2.Maximum
            Catch
                Rmax = 0.0
            End Try
            ' Same strict rule against the right maximum. If reading it threw, Rmax is 0.
            If Convert.ToDouble(Keyboard1.Display1.Text) < Rmax Then
                Monitor1.Chart1.ChartAreas(0).AxisY2.Minimum = Convert.ToDouble(Keyboard1.Display1.Text)
                ' The entered text is saved as typed, so the saved right minimum matches the
                ' chart.
                Menus.YaxisMinR = Keyboard1.Display1.Text
                Monitor1.RAutoScaleLbl.ForeColor = Color.Black
                RightScaleCkBx.Checked = False
            Else
                MessageBox.Show(" Enter a value below the maximum axis value on the chart")
            End If
        End If
        Keyboard1.Dispose()
    End Sub

End Class
