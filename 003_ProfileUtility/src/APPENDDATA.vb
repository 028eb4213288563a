Public Class AppendData
    Private Shared _isUpdatingGrid As Boolean = False

    ''' <summary>
    ''' Closes a data log when logging is ended by hand (ViewData.EndDataLogBtn): appends the
    ''' trailer that CSVRepairUtility also restores, one blank row, "Data Log Ended", two blank rows
    ''' and "End of Datalog File", with the text in the "* Data Log Notes" column. The rows go
    ''' through WriteData.CreateCSVfile, so they also reach the backup file and StoreDataTable, and
    ''' the viewer grid is refreshed. With encryption on, the plain copy in %TEMP%\DataLogTemp is
    ''' written, as AddUser.Note does. An error refreshing the grid is shown in a message box; any
    ''' other exception ends the method silently.
    ''' </summary>
    Public Shared Sub Write(controlMain As Main1, setupInfoTemp As SetupInfo, viewData As ViewData, dataLogSetup As DataLogSetup, dataLogSettingsTemp As DataLogSettings)
        Try
            Dim tempFolderPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTemp")
            If dataLogSettingsTemp.EncryptCkBx Then
                controlMain.FolderPath = IO.Path.GetFullPath(tempFolderPath)
                controlMain.FullPath = IO.Path.Combine(controlMain.FolderPath, IO.Path.GetFileName(controlMain.DataLogFile))
            Else
                controlMain.FullPath = IO.Path.GetFullPath(controlMain.DataLogFile)
                controlMain.FolderPath = IO.Path.GetDirectoryName(controlMain.FullPath)
            End If
            controlMain.FileName2 = IO.Path.GetFileName(controlMain.DataLogFile)

            ' HeaderRow ends with the IsSummary column, which CreateCSVfile leaves out of the file.
            Dim headerColumns As String() = controlMain.HeaderRow.Split(","c)
            Dim notesIndex As Integer = Array.IndexOf(headerColumns, "* Data Log Notes")
            If notesIndex < 0 Then notesIndex = headerColumns.Length - 2

            For Each marker As String In {"", "Data Log Ended", "", "", "End of Datalog File"}
                Dim fields(headerColumns.Length - 1) As String
                For i As Integer = 0 To fields.Length - 1
                    fields(i) = ""
                Next
                fields(notesIndex) = marker
                fields(fields.Length - 1) = "0"
                controlMain.DataRow = String.Join(",", fields)
                WriteData.CreateCSVfile(controlMain.BackupPath, controlMain.FullPath, controlMain.HeaderRow, controlMain.DataRow,
                                        dataLogSettingsTemp, controlMain.StoreDataTable, viewData, True, True, Nothing)
            Next

            viewData.DataLogTable = controlMain.StoreDataTable
            If viewData.IsHandleCreated Then
                If viewData.DataViewerDGV.InvokeRequired Then
                    viewData.DataViewerDGV.Invoke(Sub() UpdateDataGridView(viewData, controlMain.StoreDataTable))
                Else
                    UpdateDataGridView(viewData, controlMain.StoreDataTable)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Splits on commas outside double quotes and drops the quote characters. For example,
    ''' a,"b,c",d gives a | b,c | d. A doubled quote produces no character. An empty line gives one
    ''' empty field, and a trailing comma gives a trailing empty field.
    ''' </summary>
    Private Shared Function ParseCsvLine(line As String) As String()
        Dim fields As New List(Of String)
        Dim currentField As New System.Text.StringBuilder()
        Dim inQuotes As Boolean = False

        For i As Integer = 0 To line.Length - 1
            Dim ch As Char = line(i)

            If ch = """"c Then
                inQuotes = Not inQuotes  ' Toggle the quote state
            ElseIf ch = ","c AndAlso Not inQuotes Then
                ' Add current field and start a new one
                fields.Add(currentField.ToString())
                currentField.Clear()
            Else
                ' Add character to current field
                currentField.Append(ch)
            End If
        Next

        ' Add the last field
        fields.Add(currentField.ToString())

        Return fields.ToArray()
    End Function

    Private Shared Sub UpdateDataGridView(viewData As ViewData, dataTable As DataTable)
        Try
            ' Skips calls made while an update is already in progress.
            If _isUpdatingGrid Then Return
            _isUpdatingGrid = True

            If viewData?.DataViewerDGV Is Nothing OrElse dataTable Is Nothing Then Return

            With viewData.DataViewerDGV
                Dim tempDt As DataTable = dataTable
                Dim cleared As Boolean = False
                Try
                .SuspendLayout()
                .Columns.Clear()
                .DataSource = Nothing

                ' Add 'IsSummary' column if not present
                If Not dataTable.Columns.Contains("IsSummary") Then
                    ' This column is added to the caller's DataTable itself, not to a copy.
                    dataTable.Columns.Add("IsSummary", GetType(Integer))
                End If

                ' Ensure all existing rows have a valid 'IsSummary' value
                For Each row As DataRow In dataTable.Rows
                    ' Null or non-numeric values become 0, so those rows sort as ordinary data
                    ' rows.
                    Dim isSummaryValue As Integer = 0
                    If Not row.IsNull("IsSummary") Then
                        Integer.TryParse(row("IsSummary").ToString(), isSummaryValue)
                    End If
                    row("IsSummary") = isSummaryValue
                Next

                ' Sort and assign DataTable
                If viewData.SortDataCkBx.Checked AndAlso
                   dataTable.Columns.Contains("Date") AndAlso
                   dataTable.Columns.Contains("Time") Then
                    ' Clone copies only the schema. The sorted copy is what gets bound, and the
                    ' caller's table keeps its row order.
                    tempDt =
                        dataTable.Clone()

                    ' Step 1: Add rows ordered by Date and Time, ensuring IsSummary rows do not interfere
                    Dim sortedRows() As DataRow = dataTable.Select("IsSummary = 0 OR IsSummary IS NULL", "[Date] DESC, [Time] DESC")
                    For Each row In sortedRows
                        tempDt.Rows.Add(row.ItemArray)
                    Next

                    ' Step 2: Add the IsSummary rows at the end, ensuring they appear in the correct order
                    Dim summaryRows() As DataRow = dataTable.Select("IsSummary > 0", "IsSummary ASC")
                    For Each row In summaryRows
                        tempDt.Rows.Add(row.ItemArray)
                    Next

                    Try
                        .DataSource = tempDt
                        cleared = True
                    Catch ex As InvalidOperationException
                        Throw
                    End Try
                Else
                    Try
                        .DataSource = dataTable
                    Catch ex As InvalidOperationException
                        Throw
                    End Try
                End If

                ' Remove 'IsSummary' column from the DataGridView
                If .Columns.Contains("IsSummary") Then
                    Try
                        ' This hides the column in the grid only; it stays in the DataTable.
                        .Columns.Remove("IsSummary")
                    Catch ex As InvalidOperationException
                        Throw
                    End Try
                End If

                ' Update column header if necessary
                If .Columns.Contains("DataPoints") Then
                    .Columns("DataPoints").HeaderText = "N Data Points"
                End If

                .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                Finally
                    ' Layout is resumed even when binding throws, so the grid is not left
                    ' suspended.
                    .ResumeLayout() ' Ensure layout updates occur
                    .PerformLayout() ' Force layout update
                    .Refresh() ' Refresh the DataGridView
                End Try

                ' Debugging: build row content after updating
                For Each row As DataGridViewRow In .Rows
                    If row.Index < 10 Then ' Debug first 10 rows
                        Dim rowContent = String.Join(", ", row.Cells.Cast(Of DataGridViewCell)().Take(7).Select(Function(c) If(c.Value Is Nothing, "NULL", c.Value.ToString())))
                    End If
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            _isUpdatingGrid = False
        End Try
    End Sub

End Class
