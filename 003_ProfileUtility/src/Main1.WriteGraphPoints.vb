' Plots one sample per call onto the trend chart. WriteGraphPoints advances the shared
' DataPointIndex, records the wall-clock time of the sample in DataPointTimes, and then adds one
' point for each enabled pen at that index. Zone, power, limit and PID 3/4 readings go through
' AddNumericPenPoint, which converts them with CDbl and passes them to AddNumericDataPointToChart.
' PID 1/2 setpoints, current setpoints, bands and analog labels go to AddDataPointToChart as text.
' After the pens are plotted, the oldest points are trimmed unless the chart is paused, the Y axis
' format is refreshed and the duration display is updated.
Imports System.Linq
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports AxMBAXPLib
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    Public Sub WriteGraphPoints(SetupInfoTemp As SetupInfo)
        ' A frozen chart returns before the index or the timestamp list change, so the next sample
        ' resumes at the following index. Any exception thrown after that point is caught and
        ' discarded. The rest of the sample is then skipped (remaining pens, trimming, axis and
        ' duration), but the index step and the timestamp already added stay in place.
        Try
            ' Skip if frozen
            If IsChartFrozen = True Then Exit Sub
            ' Increment data-point index
            DataPointIndex += 1
            ' Capture execution timestamp to track when each data point is added
            ' Allows accurate time to be displayed at cursor during zoom/scroll
            ' This can be useful for post-test data review
            DataPointTimes.Add(DateTime.Now)
            ' Add start time to display
            If DataPointIndex = 2 Then
                ' The start time is shown only on the second sample, so it is set once. It is read
                ' from position 1 of DataPointTimes and formatted with the user's date format
                ' followed by a 24-hour time.
                StartTimeValue.Text = DataPointTimes(1).ToString(DataLogSettingsTemp.DateFormat & " HH:mm:ss")
            End If

            ' Every series plotted in this call uses this one X value, so points from different
            ' pens taken in the same sample line up at the same index.
            Dim dataPointIndexLoc As Integer = DataPointIndex
            ' If CDbl cannot convert a value, only that series is left out of this sample and
            ' the later series, trimming, axis and duration steps still run. Because And does
            ' not short-circuit, both sides are always
            ' evaluated. If ZonePV1 is numeric, comparing with Nothing means comparing with zero,
            ' so a reading of exactly 0 is not plotted. If it is a String, an empty string is
            ' skipped like Nothing.
            If SetupInfoTemp.PenCkBx1 = True And ZonePV1 <> Nothing Then
                AddNumericPenPoint("Zone 1", dataPointIndexLoc, ZonePV1)
            End If
            If SetupInfoTemp.PenCkBx2 = True And ZonePV2 <> Nothing Then
                AddNumericPenPoint("Zone 2", dataPointIndexLoc, ZonePV2)
            End If
            If SetupInfoTemp.PenCkBx3 = True And ZonePV3 <> Nothing Then
                AddNumericPenPoint("Zone 3", dataPointIndexLoc, ZonePV3)
            End If
            If SetupInfoTemp.PenCkBx4 = True And ZonePV4 <> Nothing Then
                AddNumericPenPoint("Zone 4", dataPointIndexLoc, ZonePV4)
            End If
            If SetupInfoTemp.PenCkBx5 = True And ZonePV5 <> Nothing Then
                AddNumericPenPoint("Zone 5", dataPointIndexLoc, ZonePV5)
            End If
            If SetupInfoTemp.PenCkBx6 = True And ZonePV6 <> Nothing Then
                AddNumericPenPoint("Zone 6", dataPointIndexLoc, ZonePV6)
            End If
            If SetupInfoTemp.PenCkBx9 = True And TempHeatPwr <> Nothing Then
                AddNumericPenPoint("PID 1 Heat PWR", dataPointIndexLoc, TempHeatPwr)
            End If
            If SetupInfoTemp.PenCkBx10 = True And TempCoolPwr <> Nothing Then
                AddNumericPenPoint("PID 1 Cool PWR", dataPointIndexLoc, TempCoolPwr)
            End If
            If SetupInfoTemp.PenCkBx11 = True And HumHeatPwr <> Nothing Then
                AddNumericPenPoint("PID 2 Heat PWR", dataPointIndexLoc, HumHeatPwr)
            End If
            If SetupInfoTemp.PenCkBx12 = True And HumCoolPwr <> Nothing Then
                AddNumericPenPoint("PID 2 Cool PWR", dataPointIndexLoc, HumCoolPwr)
            End If
            If SetupInfoTemp.PenCkBx13 = True And Pwr3 <> Nothing Then
                AddNumericPenPoint("PID 3 Heat PWR", dataPointIndexLoc, Pwr3)
            End If
            If SetupInfoTemp.PenCkBx14 = True And CoolPwr3 <> Nothing Then
                AddNumericPenPoint("PID 3 Cool PWR", dataPointIndexLoc, CoolPwr3)
            End If
            If SetupInfoTemp.PenCkBx15 = True And Pwr4 <> Nothing Then
                AddNumericPenPoint("PID 4 Heat PWR", dataPointIndexLoc, Pwr4)
            End If
            If SetupInfoTemp.PenCkBx16 = True And CoolPwr4 <> Nothing Then
                AddNumericPenPoint("PID 4 Cool PWR", dataPointIndexLoc, CoolPwr4)
            End If
            If SetupInfoTemp.PenCkBx18 = True And Limit1 <> Nothing Then
                AddNumericPenPoint("Limit 1", dataPointIndexLoc, Limit1)
            End If
            If SetupInfoTemp.PenCkBx19 = True And Limit2 <> Nothing Then
                AddNumericPenPoint("Limit 2", dataPointIndexLoc, Limit2)
            End If
            ' And and AndAlso share one precedence level and are evaluated left to right. Contains
            ' therefore runs only when the pen is enabled and Setpoint1 is neither Nothing nor
            ' empty. A reading that contains "Off" is not plotted, and any other text is passed on
            ' unconverted.
            If SetupInfoTemp.PenCkBx20 = True And Setpoint1 <> Nothing AndAlso Setpoint1.Contains("Off") = False Then
                AddDataPointToChart("PID 1 Setpoint", dataPointIndexLoc, Setpoint1.ToString)
            End If
            ' This uses the same guard as PID 1: the text goes to AddDataPointToChart as is, and
            ' any value containing "Off" is dropped.
            If SetupInfoTemp.PenCkBx21 = True And Setpoint2 <> Nothing AndAlso Setpoint2.Contains("Off") = False Then
                AddDataPointToChart("PID 2 Setpoint", dataPointIndexLoc, Setpoint2.ToString)
            End If
            ' PID 3 and 4 setpoints get no "Off" check and go through CDbl instead, so a value
            ' that is not numeric is dropped by the conversion.
            If SetupInfoTemp.PenCkBx22 = True And Setpoint3 <> Nothing Then
                AddNumericPenPoint("PID 3 Setpoint", dataPointIndexLoc, Setpoint3)
            End If
            If SetupInfoTemp.PenCkBx23 = True And Setpoint4 <> Nothing Then
                AddNumericPenPoint("PID 4 Setpoint", dataPointIndexLoc, Setpoint4)
            End If
            ' The PID 1/2 current setpoints follow the setpoint pattern: text containing "Off" is
            ' skipped and everything else is passed as text, not converted here.
            If SetupInfoTemp.PIDCurSPCkBx1 = True And CurrentSP1 <> Nothing AndAlso CurrentSP1.Contains("Off") = False Then
                AddDataPointToChart("PID 1 Current SP", dataPointIndexLoc, CurrentSP1.ToString)
            End If
            If SetupInfoTemp.PIDCurSPCkBx2 = True And CurrentSP2 <> Nothing AndAlso CurrentSP2.Contains("Off") = False Then
                AddDataPointToChart("PID 2 Current SP", dataPointIndexLoc, CurrentSP2.ToString)
            End If
            If SetupInfoTemp.PIDCurSPCkBx3 = True And CurrentSP3 <> Nothing Then
                AddNumericPenPoint("PID 3 Current SP", dataPointIndexLoc, CurrentSP3)
            End If
            If SetupInfoTemp.PIDCurSPCkBx4 = True And CurrentSP4 <> Nothing Then
                AddNumericPenPoint("PID 4 Current SP", dataPointIndexLoc, CurrentSP4)
            End If
            If SetupInfoTemp.PenCkBx17 = True And SetpointTemperature <> Nothing Then
                ' Placeholders made only of three or four dashes count as no setpoint and are
                ' skipped. Any other text, numeric or not, is handed to AddDataPointToChart.
                If SetpointTemperature <> "---" And SetpointTemperature <> "----" Then
                    AddDataPointToChart("Current Setpoint", dataPointIndexLoc, SetpointTemperature.ToString)
                End If
            End If
            If SetupInfoTemp.PenCkBx24 = True And SetpointTemperature2 <> Nothing Then
                If SetpointTemperature2 <> "---" And SetpointTemperature2 <> "----" Then
                    AddDataPointToChart("Current Setpoint 2", dataPointIndexLoc, SetpointTemperature2.ToString)
                End If
            End If
            If SetupInfoTemp.BandHighCkBx = True And BandHighTxt <> Nothing Then
                ' Both first-band pens are gated on the SetpointTemperature text, not on the band
                ' text. When the setpoint is a dash placeholder, neither band is drawn, even if
                ' BandHighTxt or BandLowTxt holds a value.
                If SetpointTemperature <> "---" And SetpointTemperature <> "----" Then
                    AddDataPointToChart("High Band", dataPointIndexLoc, BandHighTxt.ToString)
                End If
            End If
            If SetupInfoTemp.BandLowCkBx = True And BandLowTxt <> Nothing Then
                If SetpointTemperature <> "---" And SetpointTemperature <> "----" Then
                    AddDataPointToChart("Low Band", dataPointIndexLoc, BandLowTxt.ToString)
                End If
            End If
            If SetupInfoTemp.BandHighCkBx2 = True And BandHighTxt2 <> Nothing Then
                ' The second pair of bands is gated the same way, on SetpointTemperature2 rather
                ' than on its own band text.
                If SetpointTemperature2 <> "---" And SetpointTemperature2 <> "----" Then
                    AddDataPointToChart("High Band 2", dataPointIndexLoc, BandHighTxt2.ToString)
                End If
            End If
            If SetupInfoTemp.BandLowCkBx2 = True And BandLowTxt2 <> Nothing Then
                If SetpointTemperature2 <> "---" And SetpointTemperature2 <> "----" Then
                    AddDataPointToChart("Low Band 2", dataPointIndexLoc, BandLowTxt2.ToString)
                End If
            End If

            ' Each analog pen reads the displayed text of its label on Analog and passes it on
            ' unconverted. A label showing "XXXXXX" is not plotted for this sample.
            If SetupInfoTemp.AinPenCkBx11 = True And Analog.AinValueLbl11.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 11", dataPointIndexLoc, Analog.AinValueLbl11.Text)
            End If
            If SetupInfoTemp.AinPenCkBx12 = True And Analog.AinValueLbl12.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 12", dataPointIndexLoc, Analog.AinValueLbl12.Text)
            End If
            If SetupInfoTemp.AinPenCkBx13 = True And Analog.AinValueLbl13.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 13", dataPointIndexLoc, Analog.AinValueLbl13.Text)
            End If
            If SetupInfoTemp.AinPenCkBx14 = True And Analog.AinValueLbl14.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 14", dataPointIndexLoc, Analog.AinValueLbl14.Text)
            End If
            If SetupInfoTemp.AinPenCkBx21 = True And Analog.AinValueLbl21.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 21", dataPointIndexLoc, Analog.AinValueLbl21.Text)
            End If
            If SetupInfoTemp.AinPenCkBx22 = True And Analog.AinValueLbl22.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 22", dataPointIndexLoc, Analog.AinValueLbl22.Text)
            End If
            If SetupInfoTemp.AinPenCkBx23 = True And Analog.AinValueLbl23.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 23", dataPointIndexLoc, Analog.AinValueLbl23.Text)
            End If
            If SetupInfoTemp.AinPenCkBx24 = True And Analog.AinValueLbl24.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 24", dataPointIndexLoc, Analog.AinValueLbl24.Text)
            End If
            If SetupInfoTemp.AinPenCkBx31 = True And Analog.AinValueLbl31.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 31", dataPointIndexLoc, Analog.AinValueLbl31.Text)
            End If
            If SetupInfoTemp.AinPenCkBx32 = True And Analog.AinValueLbl32.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 32", dataPointIndexLoc, Analog.AinValueLbl32.Text)
            End If
            If SetupInfoTemp.AinPenCkBx33 = True And Analog.AinValueLbl33.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 33", dataPointIndexLoc, Analog.AinValueLbl33.Text)
            End If
            If SetupInfoTemp.AinPenCkBx34 = True And Analog.AinValueLbl34.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 34", dataPointIndexLoc, Analog.AinValueLbl34.Text)
            End If
            If SetupInfoTemp.AinPenCkBx41 = True And Analog.AinValueLbl41.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 41", dataPointIndexLoc, Analog.AinValueLbl41.Text)
            End If
            If SetupInfoTemp.AinPenCkBx42 = True And Analog.AinValueLbl42.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 42", dataPointIndexLoc, Analog.AinValueLbl42.Text)
            End If
            If SetupInfoTemp.AinPenCkBx43 = True And Analog.AinValueLbl43.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 43", dataPointIndexLoc, Analog.AinValueLbl43.Text)
            End If
            If SetupInfoTemp.AinPenCkBx44 = True And Analog.AinValueLbl44.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 44", dataPointIndexLoc, Analog.AinValueLbl44.Text)
            End If
            If SetupInfoTemp.AinPenCkBx51 = True And Analog.AinValueLbl51.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 51", dataPointIndexLoc, Analog.AinValueLbl51.Text)
            End If
            If SetupInfoTemp.AinPenCkBx52 = True And Analog.AinValueLbl52.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 52", dataPointIndexLoc, Analog.AinValueLbl52.Text)
            End If
            If SetupInfoTemp.AinPenCkBx53 = True And Analog.AinValueLbl53.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 53", dataPointIndexLoc, Analog.AinValueLbl53.Text)
            End If
            If SetupInfoTemp.AinPenCkBx54 = True And Analog.AinValueLbl54.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 54", dataPointIndexLoc, Analog.AinValueLbl54.Text)
            End If
            If SetupInfoTemp.AinPenCkBx61 = True And Analog.AinValueLbl61.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 61", dataPointIndexLoc, Analog.AinValueLbl61.Text)
            End If
            If SetupInfoTemp.AinPenCkBx62 = True And Analog.AinValueLbl62.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 62", dataPointIndexLoc, Analog.AinValueLbl62.Text)
            End If
            If SetupInfoTemp.AinPenCkBx63 = True And Analog.AinValueLbl63.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 63", dataPointIndexLoc, Analog.AinValueLbl63.Text)
            End If
            If SetupInfoTemp.AinPenCkBx64 = True And Analog.AinValueLbl64.Text <> "XXXXXX" Then
                AddDataPointToChart("Analog 64", dataPointIndexLoc, Analog.AinValueLbl64.Text)
            End If

            ' Trimming is keyed on the IsChartPaused flag, while the duration update below checks
            ' whether the status label text contains "Paused". The two conditions are independent,
            ' so changing one does not affect the other.
            If Not IsChartPaused Then RemoveOldestDataPoint()
            ' Update axis format after adding a new point
            ConfigureChartYAxisFormat()
            ' Update duration display if not paused
            If Not GraphStatLbl.Text.Contains("Paused") Then UpdateDurationDisplay()

        Catch ex As Exception
            ' Handle any exceptions that occur within the main try block
        End Try
    End Sub

    ' Converts one pen reading with CDbl and plots it; a reading that cannot be converted is
    ' left off the chart for this sample only.
    Private Sub AddNumericPenPoint(seriesName As String, xIndex As Integer, rawValue As Object)
        ' Only cast and overflow failures are caught here. Any other exception reaches the
        ' catch-all in WriteGraphPoints and ends the whole sample there.
        Dim numericValue As Double
        Try
            ' CDbl on a string parses with the current culture. With a period as decimal
            ' separator, "12.5" gives 12.5, while "abc" raises InvalidCastException and the pen is
            ' simply left out of this sample.
            numericValue = CDbl(rawValue)
        Catch ex As InvalidCastException
            Exit Sub
        Catch ex As OverflowException
            Exit Sub
        End Try
        ' This line is reached only after a successful conversion, so the chart receives a Double
        ' rather than the raw text that AddDataPointToChart is given elsewhere.
        AddNumericDataPointToChart(seriesName, xIndex, numericValue)
    End Sub

End Class
