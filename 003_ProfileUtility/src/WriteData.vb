Imports System.Windows.Forms
Imports System.IO
Imports System
Imports System.Data
Imports System.Globalization


Public Class WriteData

    ''' <summary>
    ''' Appends one CSV row to the data log and, when enabled, to a backup file, then optionally
    ''' adds it to dt. The last comma field of headerStr and dataStr is the IsSummary flag: it
    ''' reaches dt but is left out of both files. Rows in summaryData are written after the row and
    ''' then cleared.
    ''' </summary>
    Public Shared Sub CreateCSVfile(ByVal backupPath As String, ByVal dataLogPath As String, ByVal headerStr As String,
                            ByVal dataStr As String, ByVal dataLogSettingsTemp As DataLogSettings,
                            ByVal dt As DataTable, ByVal viewData As ViewData,
                            Optional ByVal updateDGV As Boolean = True,
                            Optional ByVal addToDataTable As Boolean = True,
                            Optional ByVal summaryData As DataTable = Nothing)


        Dim DataLogDir As String
        Dim BackUpDir As String
        Dim BackUpFileName As String

        ' GetDirectoryName gives "" for a bare file name and Nothing for a root or null path; VB
        ' compares both as equal to "", so the data log block is skipped.
        DataLogDir = Path.GetDirectoryName(dataLogPath)
        BackUpDir = Path.GetDirectoryName(backupPath)
        Try
            If (DataLogDir <> "") Then

                ' The header is written only when the file is created; an existing file is
                ' appended to without checking its header. Dropping the last field turns
                ' "Date,Time,PV,IsSummary" into "Date,Time,PV".
                If Not File.Exists(dataLogPath) Then

                    Dim headerArray As String() = headerStr.Split(","c)
                    Dim headerStrWithoutLastValue As String = String.Join(",", headerArray.Take(headerArray.Length - 1))

                    Using sw As StreamWriter = New StreamWriter(dataLogPath, False)
                        sw.WriteLine(headerStrWithoutLastValue)

                        ' The summary header is written only at creation, so a log first created
                        ' without summaryData later gets summary rows with no header for them.
                        If summaryData IsNot Nothing Then

                            Dim summaryHeaderStr As String = "StepNumber,StepType,DataPoints,MaxPVError,MinPVError,AvgPVError,StdDevError," &
                                                             "HighTol1,LowTol1,MaxPVOuter,MinPVOuter,MaxPVInner,MinPVInner," &
                                                             "MaxPVError2,MinPVError2,AvgPVError2,StdDevError2,HighTol2,LowTol2," &
                                                             "MaxPVOuter2,MinPVOuter2,MaxPVInner2,MinPVInner2," &
                                                             "StartTime,EndTime,PVStdDev,PVStdDev2,TargetSP,TargetSP2,PVAvg,PVAvg2"

                            sw.WriteLine(summaryHeaderStr)
                        End If

                    End Using

                    ' Delete protection is applied once, right after creation, and only with the
                    ' permission box set and a log interval.
                    If (dataLogSettingsTemp.PermissionCkBx AndAlso Not String.IsNullOrEmpty(dataLogSettingsTemp.LogIntervalValue)) Then
                        Permission.PreventDelete(dataLogPath)
                    End If
                End If

                ' Only a row as long as the header ends with the IsSummary value, which the file leaves out.
                Dim dataArray As String() = dataStr.Split(","c)
                Dim dataStrWithoutLastValue As String
                ' With a four-field header, "a,b,c,1" is written as "a,b,c", while a three-field
                ' "a,b,c" is written unchanged.
                If dataArray.Length = headerStr.Split(","c).Length Then
                    dataStrWithoutLastValue = String.Join(",", dataArray.Take(dataArray.Length - 1))
                Else
                    dataStrWithoutLastValue = dataStr
                End If

                Using sw As StreamWriter = New StreamWriter(dataLogPath, True)
                    sw.WriteLine(dataStrWithoutLastValue)

                    If summaryData IsNot Nothing AndAlso summaryData.Rows.Count > 0 Then

                        For Each row As DataRow In summaryData.Rows
                            ' Commas inside summary values become spaces so each value stays one
                            ' CSV column.
                            Dim summaryRowStr As String = String.Join(",", row.ItemArray.Select(Function(x) x.ToString().Replace(",", " ")))
                            sw.WriteLine(summaryRowStr)
                        Next

                    End If


                End Using

                If addToDataTable Then

                    ' IsSummary is added as the last column when missing; the copy loop below
                    ' fills every column but the last by position and sets IsSummary by name.
                    If Not dt.Columns.Contains("IsSummary") Then
                        dt.Columns.Add("IsSummary", GetType(Integer))
                    End If

                    Dim dataArrayWithoutLastValue As String() = dataStr.Split(","c)
                    Dim lastValue As String = dataArrayWithoutLastValue(dataArrayWithoutLastValue.Length - 1)
                    Dim lastNumberValue As Integer
                    ' A non-integer last field counts as 0, a normal row.
                    If Not Integer.TryParse(lastValue, lastNumberValue) Then
                        lastNumberValue = 0
                    End If

                    ' A numeric first field of six or more characters is taken as a compact date:
                    ' with DateFormat "yyyy/MM/dd" it is parsed as "yyyyMMdd" and stored as
                    ' "yyyy-MM-dd". A mismatch makes ParseExact throw into the outer Catch after
                    ' the files were written, so the row is missing from dt only.
                    If dataArrayWithoutLastValue.Length > 0 _
                       AndAlso IsNumeric(dataArrayWithoutLastValue(0)) _
                       AndAlso dataArrayWithoutLastValue(0).Length >= 6 Then

                        Dim sourceDateFormat As String = dataLogSettingsTemp.DateFormat.Replace("/", "")
                        Dim targetDateFormat As String = dataLogSettingsTemp.DateFormat.Replace("/", "-")

                        Dim originalDate As DateTime = DateTime.ParseExact(dataArrayWithoutLastValue(0), sourceDateFormat, CultureInfo.InvariantCulture)
                        dataArrayWithoutLastValue(0) = originalDate.ToString(targetDateFormat)

                    End If


                    ' A row whose first field matches the header's first field, ignoring case, is
                    ' treated as a header line and not added.
                    If Not String.Equals(dataArrayWithoutLastValue(0), headerStr.Split(","c)(0), StringComparison.OrdinalIgnoreCase) Then

                        Dim targetCount As Integer = dt.Columns.Count

                        ' Extra fields are cut to the column count, the flag surviving in
                        ' lastNumberValue; short rows are padded with empty strings and the final
                        ' slot gets the flag.
                        If dataArrayWithoutLastValue.Length > targetCount Then
                            Array.Resize(dataArrayWithoutLastValue, targetCount)
                        ElseIf dataArrayWithoutLastValue.Length < targetCount Then
                            Dim oldLength As Integer = dataArrayWithoutLastValue.Length
                            Array.Resize(dataArrayWithoutLastValue, targetCount)
                            For i = oldLength To targetCount - 2
                                dataArrayWithoutLastValue(i) = ""
                            Next
                            dataArrayWithoutLastValue(targetCount - 1) = lastValue
                        End If

                        Dim newRow As DataRow = dt.NewRow()
                        ' With five columns, indices 0 to 3 are copied and index 4, IsSummary, is
                        ' set from lastNumberValue.
                        For i As Integer = 0 To Math.Min(dataArrayWithoutLastValue.Length - 2, targetCount - 2)
                            newRow(i) = dataArrayWithoutLastValue(i)
                        Next

                        newRow("IsSummary") = lastNumberValue

                        dt.Rows.Add(newRow)


                    End If

                End If

            End If



            ' The backup is written whether or not the data log branch ran, and only when its path
            ' has a directory part, the backup box is set, a log interval exists and the path is
            ' not "None".
            If BackUpDir <> "" AndAlso dataLogSettingsTemp.BackUpCkBx AndAlso Not String.IsNullOrEmpty(dataLogSettingsTemp.LogIntervalValue) _
            AndAlso backupPath <> "None" AndAlso backupPath <> "" Then


                BackUpFileName = Path.GetFileName(backupPath)


                If Not File.Exists(backupPath) Then


                    ' Unlike the data log, the backup gets no summary header line, though summary
                    ' rows are appended to it below.
                    Using sw As StreamWriter = File.CreateText(backupPath)


                        Dim headerArray As String() = headerStr.Split(","c)
                        Dim headerStrWithoutLastValue As String = String.Join(",", headerArray.Take(headerArray.Length - 1))


                        sw.WriteLine(headerStrWithoutLastValue)
                    End Using


                    ' The log interval is already required by the enclosing condition, so only the
                    ' permission box decides here.
                    If dataLogSettingsTemp.PermissionCkBx Then
                        Permission.PreventDelete(backupPath)
                    End If

                End If


                Dim dataArray As String() = dataStr.Split(","c)
                Dim dataStrWithoutLastValue As String

                If dataArray.Length = headerStr.Split(","c).Length Then
                    dataStrWithoutLastValue = String.Join(",", dataArray.Take(dataArray.Length - 1))
                Else

                    dataStrWithoutLastValue = dataStr
                End If

                Using sw As StreamWriter = File.AppendText(backupPath)


                    sw.WriteLine(dataStrWithoutLastValue)

                    If summaryData IsNot Nothing AndAlso summaryData.Rows.Count > 0 Then

                        For Each row As DataRow In summaryData.Rows
                            Dim summaryRowStr As String = String.Join(",", row.ItemArray.Select(Function(x) x.ToString().Replace(",", " ")))
                            sw.WriteLine(summaryRowStr)
                        Next

                    End If

                End Using

            End If


            ' Clearing the caller's summaryData keeps the same summary rows from being written
            ' again on the next call; this is skipped when an exception reaches the Catch.
            If summaryData IsNot Nothing Then summaryData.Rows.Clear()

        Catch ex As System.Exception
            ' Errors are shown and not rethrown; writes that finished before the failure stay in
            ' place.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the viewer grid to dataTable, or to a sorted copy when the sort box is checked and
    ''' Date and Time columns exist; exceptions are swallowed.
    ''' </summary>
    Private Shared Sub UpdateDataGridView(ByVal viewData As ViewData, ByVal dataTable As DataTable)
        Dim dgv As DataGridView
        Dim sortedData As DataTable

        Try
            dgv = viewData.DataViewerDGV
            dgv.SuspendLayout()
            dgv.Columns.Clear()
            dgv.DataSource = Nothing

            If Not dataTable.Columns.Contains("IsSummary") Then
                dataTable.Columns.Add("IsSummary", GetType(Integer))
            End If

            ' Null flags become 0 so the Select filters below treat those rows as normal data.
            For Each row As DataRow In dataTable.Rows
                If row.IsNull("IsSummary") Then
                    row("IsSummary") = 0
                End If
            Next

            sortedData = New DataTable
            ' Clone copies only the schema; rows are added below as value copies through
            ' ItemArray.
            sortedData = dataTable.Clone

            If viewData.SortDataCkBx.Checked AndAlso dataTable.Columns.Contains("Date") AndAlso dataTable.Columns.Contains("Time") Then

                ' Normal rows come first, descending by Date then Time (textual order for string
                ' columns), followed by summary rows in ascending flag order.
                Dim normalRows = dataTable.Select("IsSummary = 0 OR IsSummary IS NULL", "[Date] DESC, [Time] DESC")
                For Each row In normalRows
                    sortedData.Rows.Add(row.ItemArray)
                Next

                Dim summaryRows = dataTable.Select("IsSummary > 0", "IsSummary ASC")
                For Each row In summaryRows
                    sortedData.Rows.Add(row.ItemArray)
                Next

                dgv.DataSource = sortedData
            Else
                dgv.DataSource = dataTable

                If viewData.SortDataCkBx.Checked Then

                End If

            End If


            ' Removing the grid column after binding hides IsSummary while the bound table keeps
            ' it; before binding the column would not exist yet.
            If dgv.Columns.Contains("IsSummary") Then
                dgv.Columns.Remove("IsSummary")
            End If

            If dgv.Columns.Contains("DataPoints") Then
                dgv.Columns("DataPoints").HeaderText = "N Data Points"
            End If

            dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            dgv.ResumeLayout()
            dgv.PerformLayout()
            dgv.Refresh()
            dgv = Nothing

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes _HeaderStr and _DataStr exactly as given, each followed by a newline, to the audit
    ''' log and optionally a backup, with none of CreateCSVfile's field stripping, summary rows or
    ''' DataTable update.
    ''' </summary>
    Public Shared Sub CreateAuditfile(ByVal BackupPath As String, ByVal _DataLogPath As String, ByVal _HeaderStr As String,
                             ByVal _DataStr As String, ByVal DataLogSettingsTemp As DataLogSettings)
        Dim DataLogDir As String

        Dim BackUpDir As String
        Dim BackUpFileName As String


        DataLogDir = Path.GetDirectoryName(_DataLogPath)
        BackUpDir = Path.GetDirectoryName(BackupPath)
        Try

            If (DataLogDir <> "") Then

                If Not File.Exists(_DataLogPath) Then

                    ' A failure creating the file or applying protection is ignored and the append
                    ' below still runs, so the file can lack a header.
                    Try

                        Using sw As StreamWriter = File.CreateText(_DataLogPath)
                            sw.Write(_HeaderStr)
                            sw.Write(Environment.NewLine)
                            sw.Close()
                        End Using


                        ' In VB, Nothing <> "" is False, so this matches the String.IsNullOrEmpty
                        ' test in CreateCSVfile.
                        If ((DataLogSettingsTemp.PermissionCkBx = True) And (DataLogSettingsTemp.LogIntervalValue <> "")) Then
                            Permission.PreventDelete(_DataLogPath)
                        End If


                    Catch ex As Exception


                    End Try


                End If

                Try

                    Using sw As StreamWriter = File.AppendText(_DataLogPath)

                        sw.Write(_DataStr)
                        sw.Write(Environment.NewLine)
                        sw.Close()

                    End Using

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try


            End If



            ' Same gating as the backup in CreateCSVfile; header and append failures are handled
            ' as for the audit log.
            If BackUpDir <> "" AndAlso (DataLogSettingsTemp.BackUpCkBx = True And DataLogSettingsTemp.LogIntervalValue <> "") _
            AndAlso (BackupPath <> "None" And BackupPath <> "") Then

                BackUpFileName = Path.GetFileName(BackupPath)

                Try

                    If Not File.Exists(BackupPath) Then
                        Try

                            Using sw As StreamWriter = File.CreateText(BackupPath)
                                sw.Write(_HeaderStr)
                                sw.Write(Environment.NewLine)
                                sw.Close()
                            End Using

                            If (DataLogSettingsTemp.PermissionCkBx = True) Then
                                Permission.PreventDelete(BackupPath)
                            End If

                        Catch ex As Exception

                        End Try
                    End If

                    Try

                        Using sw As StreamWriter = File.AppendText(BackupPath)

                            sw.Write(_DataStr)
                            sw.Write(Environment.NewLine)
                            sw.Close()

                        End Using

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                Catch ex As Exception

                End Try

            End If

        Catch ex As System.Exception


        End Try

    End Sub

End Class
