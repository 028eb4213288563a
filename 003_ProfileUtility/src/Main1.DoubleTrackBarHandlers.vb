Imports System
Imports System.Security.Permissions
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports AxMBAXPLib
Imports Microsoft.Office.Interop
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ' Flag used to tell whether the program has triggered the trackbar change

    ' Setup parameter for temp (local) and MBAcqXP (global) instance of parameters

    ' Main control mode variable - key code change to main code

    ' Variable to determine if form has been loaded

    ' Previous trackbar handle values

    Private Sub DebugAxisState(callerName As String)

    End Sub

    ' Updates the x-axis range when the left handle moves

    Private Sub DoubleTrackBar1_LeftValueChanged_1(sender As Object, e As EventArgs) Handles DoubleTrackBar1.LeftValueChanged
        ' Any exception is swallowed, so a failed update leaves the labels and axis as they were.
        Try

            ' Changes that arrive before the form is loaded are ignored.
            If Isloaded = True Then
                ' Store previous value for comparison
                PreviousLeftValue = DoubleTrackBar1.ValueLeft

                ' Get the active series index
                Dim ch As Integer = CInt(Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph))
                ' -1 means no active series, so there is nothing to map the handle onto.
                If ch = -1 Then Return

                ' Ensure the chart has enough points
                If Chart1.Series(ch).Points.Count <= 15 Then Return

                ' Check if ValueLeft is within the valid range
                If DoubleTrackBar1.ValueLeft < 0 OrElse DoubleTrackBar1.ValueLeft >= Chart1.Series(ch).Points.Count Then
                    Return
                End If

                ' Ensure the point exists and is valid
                If Chart1.Series(ch).Points(DoubleTrackBar1.ValueLeft) Is Nothing Then
                    Return
                End If

                ' Update UI elements
                UpdateLeftPositionLabel(DoubleTrackBar1.ValueLeft)
                If DoubleTrackBar1.Visible AndAlso ShouldUpdateAxisFromTrackbar() Then
                    UpdateXAxisFromLeftTrackbar(DoubleTrackBar1.ValueLeft)
                End If

                ' Reset program trigger flag
                ProgramTrackBar = False

            End If

        Catch ex As Exception


        End Try
    End Sub

    ' Updates the x-axis range when the right handle moves

    Private Sub DoubleTrackBar1_RightValueChanged_1(sender As Object, e As EventArgs) Handles DoubleTrackBar1.RightValueChanged
        Try

            If Isloaded = True Then
                ' Store previous value for comparison
                PreviousRightValue = DoubleTrackBar1.ValueRight

                Dim ch As Integer = CInt(Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph))
                If ch = -1 Then Return

                ' Ensure the chart has enough points
                If Chart1.Series(ch).Points.Count <= 15 Then Return

                ' Check if ValueRight is within the valid range
                Dim rightIndex As Integer = DoubleTrackBar1.ValueRight - 1
                If rightIndex < 0 OrElse rightIndex >= Chart1.Series(ch).Points.Count Then
                    Return
                End If

                ' Ensure the point exists and is valid
                If Chart1.Series(ch).Points(rightIndex) Is Nothing Then
                    Return
                End If

                ' Update UI elements
                UpdateRightPositionLabel(rightIndex)
                If DoubleTrackBar1.Visible AndAlso ShouldUpdateAxisFromTrackbar() Then
                    UpdateXAxisFromRightTrackbar(rightIndex)
                End If

            End If

        Catch ex As Exception


        End Try
    End Sub


    Private Function ShouldUpdateAxisFromTrackbar() As Boolean
        Try
            Dim currentStatus As String = Me.GraphStatLbl.Text.Trim()
            ' Only update axis from trackbar if not actively trending
            ' Allow updates when paused or after completion
            Dim isTrending As Boolean = (currentStatus = "Trending")
            ' Axis changes from the handles are allowed only when paused, or at profile end with a
            ' status of Completed or Terminated. Any other status text, including an empty one,
            ' returns False.
            Return (currentStatus = "Paused" OrElse
                   (currentStatus = "Profile End" AndAlso (ProfileStatusValue1.Text = "Completed" OrElse ProfileStatusValue1.Text = "Terminated"))) AndAlso
                   Not isTrending
        Catch ex As Exception
            ' If the status cannot be read, handle moves do not change the axis.
            Return False
        End Try
    End Function

    Private Sub UpdateXAxisFromLeftTrackbar(leftIndex As Integer)

        Try
            ' Left handle controls the axis minimum; the current maximum is kept
            Dim newMinimum As Double = leftIndex
            Dim currentMaximum As Double = Chart1.ChartAreas(0).AxisX.Maximum

            If Double.IsNaN(currentMaximum) Then
                ' With no maximum set yet, the view runs ten points past the last shown point; for
                ' example, ValueRight 100 gives 99 + 10 = 109.
                currentMaximum = DoubleTrackBar1.ValueRight - 1 + 10 ' Default amount beyond right handle
            End If

            ' Don't extend axis when left handle moves beyond the current maximum
            If newMinimum >= currentMaximum Then
                ' Force the left handle index to be one less than the axis maximum
                ' This prevents cross-dragging issues
                newMinimum = currentMaximum - 1
            End If


            ApplyXAxisRange(newMinimum, currentMaximum, "LeftTrackbar")

            ' Update the duration display
            UpdateDurationDisplay()

        Catch ex As Exception


        End Try
    End Sub

    Private Sub UpdateXAxisFromRightTrackbar(rightIndex As Integer)

        Try
            ' Right handle directly controls the axis maximum
            Dim newMaximum As Double = rightIndex + 1
            Dim currentMinimum As Double = Chart1.ChartAreas(0).AxisX.Minimum

            If Double.IsNaN(currentMinimum) Then
                currentMinimum = DoubleTrackBar1.ValueLeft
            End If

            ' Ensure new maximum is greater than current minimum
            If newMaximum <= currentMinimum Then
                ' Force the right handle index to allow at least one point of view
                newMaximum = currentMinimum + 1


            End If


            ApplyXAxisRange(currentMinimum, newMaximum, "RightTrackbar")

            ' Update the duration display
            UpdateDurationDisplay()

            ' Ensure Y-axis format remains unchanged after trackbar movement
            ConfigureChartYAxisFormat()

        Catch ex As Exception


        End Try
    End Sub

    ' Helper method to apply X-axis range safely
    Private Sub ApplyXAxisRange(minimum As Double, maximum As Double, source As String)
        Try
            ' Validate the values before setting
            If Double.IsNaN(minimum) OrElse Double.IsNaN(maximum) OrElse minimum >= maximum Then
                Return
            End If

            ' Set the Minimum and Maximum values directly
            ' and use ScaleView.Zoom to force the chart to update its display
            With Chart1.ChartAreas(0).AxisX
                .Minimum = minimum
                .Maximum = maximum
                ' Force the chart to update its display by using ScaleView.Zoom
                If .ScaleView.IsZoomed Then
                    .ScaleView.Zoom(minimum, maximum)
                End If
                .ScaleView.Zoomable = True  ' Ensure zoom setting is preserved
            End With

            ' Ensure chart updates - do this only once after all settings
            Chart1.Invalidate()

        Catch ex As Exception
        End Try
    End Sub

    ' Helper method to update left position label
    Private Sub UpdateLeftPositionLabel(leftIndex As Integer)
        Try
            Dim fullRangeMax As Integer = DoubleTrackBar1.Maximum - 1
            ' The handle position is scaled to the control width; for example, Maximum 501,
            ' ValueLeft 250 and width 400 give 250 / 500 * 400 = 200 px. If Maximum is 1, the
            ' divisor is zero, CInt throws, and the label stays where it was.
            Dim leftPix As Double = (DoubleTrackBar1.ValueLeft / fullRangeMax) * DoubleTrackBar1.Size.Width

            ' Pass the current data index directly to the time display method
            Dim leftTimeStr As String = GetTimeDisplayForIndex(leftIndex)
            LeftValueLbl.Text = leftTimeStr
            ' The label is moved 26 px left of the handle position, in the control's parent
            ' coordinates.
            LeftValueLbl.Left = CInt(leftPix) + DoubleTrackBar1.Left - 26

            ' Only show the label if the track bar is visible
            If DoubleTrackBar1.Visible Then
                LeftValueLbl.Visible = True
            End If

            ' Handle overlap
            If LeftValueLbl.Bounds.IntersectsWith(RightValueLbl.Bounds) Then
                ' The left label takes priority; the right label becomes visible again on its next
                ' update while the trackbar is visible.
                RightValueLbl.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Helper method to update right position label
    Private Sub UpdateRightPositionLabel(rightIndex As Integer)
        Try
            Dim fullRangeMax As Integer = DoubleTrackBar1.Maximum - 1
            Dim rightPix As Double = (DoubleTrackBar1.ValueRight / fullRangeMax) * DoubleTrackBar1.Size.Width
            ' Pass the current data index directly to the time display method
            Dim rightTimeStr As String = GetTimeDisplayForIndex(rightIndex)
            RightValueLbl.Text = rightTimeStr
            ' The same scaling as the left label, but shifted 28 px.
            RightValueLbl.Left = CInt(rightPix) + DoubleTrackBar1.Left - 28

            ' Only show the label if the track bar is visible
            If DoubleTrackBar1.Visible Then
                RightValueLbl.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Helper method to force chart refresh
    Private Sub ForceChartRefresh()
        Try
            ' Single refresh sequence to avoid excessive updates
            Chart1.Invalidate()
            ' DoEvents runs pending messages, so other handlers, including the trackbar handlers,
            ' can execute before Update paints the chart.
            Application.DoEvents()
            Chart1.Update()

            ' Short delay before final update
            System.Threading.Thread.Sleep(10)

        Catch ex As Exception
        End Try
    End Sub

    ' Returns the time display text for a data index
    Private Function GetTimeDisplayForIndex(dataIndex As Integer) As String
        Try
            ' Get DateTime for the data index
            Dim startDateTime As DateTime
            Dim endDateTime As DateTime

            ' Try to get the DateTime for this index
            If GetDateTimeFromIndex(dataIndex, dataIndex, startDateTime, endDateTime) Then
                ' This is 24-hour clock time with the date dropped; for example, 14:05:09.
                Return startDateTime.ToString("HH:mm:ss")
            Else
                ' Fallback: try to get time from chart point tag
                Dim activeSeries As Integer = CInt(Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph))
                If activeSeries <> -1 AndAlso dataIndex >= 0 AndAlso dataIndex < Chart1.Series(activeSeries).Points.Count Then
                    Dim dataPoint As DataVisualization.Charting.DataPoint = Chart1.Series(activeSeries).Points(dataIndex)
                    If dataPoint.Tag IsNot Nothing Then
                        Try
                            If TypeOf dataPoint.Tag Is DateTime Then
                                Dim tagDateTime As DateTime = DirectCast(dataPoint.Tag, DateTime)
                                Return tagDateTime.ToString("HH:mm:ss")
                            ElseIf TypeOf dataPoint.Tag Is String Then
                                Dim tagTime As DateTime
                                ' TryParse uses the current culture, so tag strings must match the
                                ' machine's date format.
                                If DateTime.TryParse(dataPoint.Tag.ToString(), tagTime) Then
                                    Return tagTime.ToString("HH:mm:ss")
                                End If
                            End If
                        Catch
                            ' Ignore tag parsing errors
                        End Try
                    End If
                End If

                ' Final fallback: return simple point identifier
                If GraphMode = 0 Then
                    ' Index 7 gives "Pt007" in GraphMode 0 and "Point 7" in other modes.
                    Return $"Pt{dataIndex:D3}"
                Else
                    Return $"Point {dataIndex}"
                End If
            End If
        Catch ex As Exception
            ' Index 7 gives "Idx7".
            Return $"Idx{dataIndex}" ' Simple safe fallback
        End Try
    End Function

    ' Returns the time display text for a data index, trying a single DateTime lookup first
    Private Function GetTimeDisplayForIndexAdvanced(dataIndex As Integer) As String
        Try
            Dim baseTime As DateTime

            ' First try to get the time for this specific index
            If TryGetSingleDateTime(dataIndex, baseTime) Then
                Return baseTime.ToString("HH:mm:ss")
            Else
                ' Use the simple method as a final fallback
                Return GetTimeDisplayForIndex(dataIndex)
            End If
        Catch ex As Exception
            ' Use the simple method as a final fallback
            Return GetTimeDisplayForIndex(dataIndex)
        End Try
    End Function

    ' Helper method to get a single DateTime from a data index
    Private Function TryGetSingleDateTime(dataIndex As Integer, ByRef resultTime As DateTime) As Boolean
        Try
            Dim dateTime1 As DateTime, dateTime2 As DateTime

            ' Try to get time using the index-based function
            If GetDateTimeFromIndex(dataIndex, dataIndex, dateTime1, dateTime2) Then
                ' Start and end are both looked up for the same index, so only the start time is
                ' used.
                resultTime = dateTime1
                Return True
            End If

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Update trackbar for the current display mode
    Private Sub UpdateTrackBarForCurrentMode()
        Try
            If Chart1.Series.Count > 0 Then
                Dim activeSeries As Integer = CInt(Find.ActiveSeries(SetupInfoTemp, Me, SetupGraph))
                If activeSeries <> -1 Then
                    Dim totalPoints As Integer = Chart1.Series(activeSeries).Points.Count

                    If Me.GraphStatLbl.Text = "Trending" Then
                        ' In trending mode, position trackbar to show most recent data
                        Dim defaultDataPointsDisplayed As Integer = 450
                        If totalPoints > defaultDataPointsDisplayed Then
                            DoubleTrackBar1.ValueLeft = totalPoints - defaultDataPointsDisplayed
                            ' ValueRight is set to the point count because the right handle is
                            ' exclusive.
                            DoubleTrackBar1.ValueRight = totalPoints
                        Else
                            ' With 450 points or fewer, the left handle starts at 1, not 0.
                            DoubleTrackBar1.ValueLeft = 1
                            DoubleTrackBar1.ValueRight = totalPoints
                        End If
                    ElseIf Me.GraphStatLbl.Text = "Paused" Then
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
