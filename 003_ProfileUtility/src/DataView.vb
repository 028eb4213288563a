''' <summary>
''' Historical trend of a finished data log (shown as DataView1 from the data log viewer's "View
''' Graph"). The file is MainStartup.DataFileNameTemp, or one picked in a file dialog when none is
''' given. Its columns are Date, Time and the logged values: every column after Time that holds
''' numbers becomes a series (at most 15, kept in s1 to s15 for the Axis Properties dialog), plotted
''' against the time of day; power columns ("PWR") go on the right axis. The axis titles and, for a
''' graph opened from a panel, the panel's scales come from MainStartup. The axis fonts chosen in
''' HistoricalScale are kept in MainStartup.Menus and saved to fullPath.
''' </summary>
Public Class DataView

    Public fullPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\SettingsF4TM.XML")
    Friend s1, s2, s3, s4, s5, s6, s7, s8, s9, s10, s11, s12, s13, s14, s15 As DataVisualization.Charting.Series

    Private Sub DataView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim FileName As String = MainStartup.DataFileNameTemp
            ' An encrypted log is read from the decrypted copy the data log viewer makes in
            ' %TEMP%\DataLogTemp.
            If FileName <> "" And FileName.Contains("_csv.encrypt") Then
                FileName = Path.Combine(My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp"), Path.GetFileName(FileName).Replace("_csv.encrypt", ".csv"))
            End If
            If FileName = "" Or Not File.Exists(FileName) Then
                If OpenFileDialog1.ShowDialog() = DialogResult.OK Then FileName = OpenFileDialog1.FileName
                ' An encrypted log picked here is decrypted to %TEMP%\DataLogTemp with the key the
                ' data log viewer's Load Data Log File uses, and that copy is read.
                If FileName.Contains("_csv.encrypt") AndAlso File.Exists(FileName) Then
                    Dim Decrypted As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "DataLogTemp")).FullName, Path.GetFileName(FileName).Replace("_csv.encrypt", ".csv"))
                    Security.AuditEncryptOrDecryptFile(FileName, Decrypted, Key.CreateKey(MainStartup.AuditPassword), IVector.CreateIV(MainStartup.AuditPassword), Security.CryptoAction.ActionDecrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
                    FileName = Decrypted
                End If
            End If
            If File.Exists(FileName) Then
                FileLbl.Text = FileName
                LoadFile(FileName)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the data log file into Chart1 and sets the axes. Returns the number of series.
    ''' </summary>
    Friend Function LoadFile(ByVal FileName As String) As Integer
        Dim NetworkError As Boolean = False
        Dim Table As DataTable = ReadData.GetCsvData(Path.GetDirectoryName(FileName), Path.GetFileName(FileName), NetworkError)
        Dim AllSeries(14) As DataVisualization.Charting.Series
        Dim Count As Integer = 0
        Dim Times As New List(Of Double)
        ' X is the time of day of each row; a time earlier than the row before means the log ran
        ' past midnight, so a day is added from there on.
        Dim Day As DateTime = DateTime.Today
        Dim Previous As TimeSpan = TimeSpan.Zero
        For Each Row As DataRow In Table.Rows
            Dim RowTime As TimeSpan
            If Table.Columns.Count > 1 AndAlso TimeSpan.TryParse(Row(1).ToString, RowTime) Then
                If RowTime < Previous Then Day = Day.AddDays(1)
                Previous = RowTime
                Times.Add(Day.Add(RowTime).ToOADate)
            Else
                Times.Add(Double.NaN)
            End If
        Next

        Chart1.Series.Clear()
        For Col As Integer = 2 To Table.Columns.Count - 1
            If Count > 14 Then Exit For
            Dim Ser As New DataVisualization.Charting.Series(Table.Columns(Col).ColumnName)
            Ser.ChartArea = "ChartArea1"
            Ser.Legend = "Legend1"
            Ser.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
            Ser.XValueType = DataVisualization.Charting.ChartValueType.DateTime
            If Table.Columns(Col).ColumnName.Contains("PWR") Then Ser.YAxisType = DataVisualization.Charting.AxisType.Secondary
            For RowNum As Integer = 0 To Table.Rows.Count - 1
                Dim Value As Double
                If Not Double.IsNaN(Times(RowNum)) AndAlso Double.TryParse(Table.Rows(RowNum)(Col).ToString, Value) Then
                    Ser.Points.AddXY(Times(RowNum), Value)
                End If
            Next
            If Ser.Points.Count > 0 Then
                AllSeries(Count) = Ser
                Chart1.Series.Add(Ser)
                Count = Count + 1
            End If
        Next
        s1 = AllSeries(0) : s2 = AllSeries(1) : s3 = AllSeries(2) : s4 = AllSeries(3) : s5 = AllSeries(4)
        s6 = AllSeries(5) : s7 = AllSeries(6) : s8 = AllSeries(7) : s9 = AllSeries(8) : s10 = AllSeries(9)
        s11 = AllSeries(10) : s12 = AllSeries(11) : s13 = AllSeries(12) : s14 = AllSeries(13) : s15 = AllSeries(14)

        With Chart1.ChartAreas(0)
            .AxisY.Title = MainStartup.YAxisName
            If HasSecondaryYAxisSeries(Chart1) Then
                .AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                .AxisY2.Title = MainStartup.YAxisName2
            Else
                .AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
            End If
            ' A graph opened from a panel's data log keeps that panel's scales.
            If MainStartup.ManualDataView = True Then
                Try
                    .AxisY.Maximum = MainStartup.Y1ScaleMax
                    .AxisY.Minimum = MainStartup.Y1ScaleMin
                    If .AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True Then
                        .AxisY2.Maximum = MainStartup.Y2ScaleMax
                        .AxisY2.Minimum = MainStartup.Y2ScaleMin
                    End If
                Catch
                End Try
            End If
            Dim Converter As New FontConverter
            If MainStartup.Menus.YAxisFont <> "" Then
                .AxisY.LabelStyle.Font = CType(Converter.ConvertFromString(MainStartup.Menus.YAxisFont), Font)
                .AxisY.LabelStyle.ForeColor = Color.FromArgb(MainStartup.Menus.YAxisColor)
                .AxisY2.LabelStyle.Font = .AxisY.LabelStyle.Font
                .AxisY2.LabelStyle.ForeColor = .AxisY.LabelStyle.ForeColor
            End If
            If MainStartup.Menus.XAxisFont <> "" Then
                .AxisX.LabelStyle.Font = CType(Converter.ConvertFromString(MainStartup.Menus.XAxisFont), Font)
                .AxisX.LabelStyle.ForeColor = Color.FromArgb(MainStartup.Menus.XAxisColor)
            End If
        End With
        Chart1.Titles.Clear()
        If MainStartup.ProfileName <> "" Then Chart1.Titles.Add(MainStartup.ProfileName)
        Return Count
    End Function

    ''' <summary>
    ''' True when a series of the chart is drawn on the right (secondary) axis.
    ''' </summary>
    Public Function HasSecondaryYAxisSeries(chart As DataVisualization.Charting.Chart) As Boolean
        For Each s As DataVisualization.Charting.Series In chart.Series
            If s.YAxisType = DataVisualization.Charting.AxisType.Secondary Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub AxisBtn_Click(sender As Object, e As EventArgs) Handles AxisBtn.Click
        HistoricalScale.Show()
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub

    Private Sub DataView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The Axis Properties dialog works on this window, so it closes with it.
        If Application.OpenForms().OfType(Of HistoricalScale).Any Then HistoricalScale.Close()
        MainStartup.ManualDataView = False
    End Sub
End Class

''' <summary>
''' The one historical trend window, used through its default instance (DataView1.Show()).
''' </summary>
Public Class DataView1
    Inherits DataView
End Class
