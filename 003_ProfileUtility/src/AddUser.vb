' Adds a user's event note to the current data log. It resolves the log file's path and puts the
' note at the Data_Log_Notes position of the pending CSV row held in Main1.DataRow. When that row
' already held data, it also stamps the note on the last SQLDataTable row, rewrites the CSV
' through WriteData.CreateCSVfile and rebinds the ViewData grid. Main1 carries the shared state:
' paths, header and data rows, both tables and the data timer.
Imports System.IO
Imports System.Text
Public Class AddUser

    Private Const DataLogNotesColumn As String = "Data_Log_Notes"

    Public Shared Sub Note(eventString As String, controlMain As Main1, viewData As ViewData, dataLogSetup As DataLogSetup, dataLogSettingsTemp As DataLogSettings)

        Try
            Dim tempFolderPath As String = Path.Combine(Path.GetTempPath(), "DataLogTemp")
            Dim fullPath As String
            Dim folderPath As String

            ' With EncryptCkBx set, the file keeps its name but goes in a DataLogTemp folder under
            ' the temp path instead of at DataLogFile.
            If dataLogSettingsTemp.EncryptCkBx Then
                folderPath = Path.GetFullPath(tempFolderPath)
                fullPath = Path.Combine(folderPath, Path.GetFileName(controlMain.DataLogFile))
            Else
                fullPath = Path.GetFullPath(controlMain.DataLogFile)
                folderPath = Path.GetDirectoryName(fullPath)
            End If

            controlMain.FullPath = fullPath
            controlMain.FolderPath = folderPath
            controlMain.FileName2 = Path.GetFileName(controlMain.DataLogFile)

            ' The note's CSV position comes from the table's column order, so header and table
            ' columns must line up.
            Dim dataLogNotesIndex As Integer = GetColumnIndex(controlMain.SQLDataTable, DataLogNotesColumn)
            If dataLogNotesIndex = -1 Then
                ' The empty Catch swallows this like any other failure, so a missing column ends
                ' the call with nothing written.
                Throw New ArgumentException($"'{DataLogNotesColumn}' column not found in SQLDataTable")
            End If

            Dim Hour As Timer = controlMain.DataTimer

            Dim eventNoteString As String = $"Event Note: {eventString}"
            Dim rowData As StringBuilder = New StringBuilder

            ' An empty DataRow gives an empty array, which leads to the notes-only branch and
            ' later skips the table update and file write.
            Dim dataRowArray As String() = If(String.IsNullOrEmpty(controlMain.DataRow), Array.Empty(Of String)(), controlMain.DataRow.Split(","c))
            Dim expectedColumnCount As Integer = controlMain.HeaderRow.Split(","c).Length

            ' The old row is reused only while the data timer runs and it has more than two
            ' fields. Otherwise a row holding only the note is built.
            If Hour.Enabled AndAlso dataRowArray.Length > 2 Then

                If dataRowArray.Length > dataLogNotesIndex Then
                    dataRowArray(dataLogNotesIndex) = eventNoteString
                Else
                    ' Resize pads with Nothing, and the loop blanks slots from the end down to the
                    ' notes index. String.Join writes any remaining Nothing as empty text.
                    Array.Resize(dataRowArray, expectedColumnCount)
                    For i As Integer = dataRowArray.Length - 1 To dataLogNotesIndex Step -1
                        dataRowArray(i) = ""
                    Next
                    dataRowArray(dataLogNotesIndex) = eventNoteString
                End If

                ' The last column is set to "0" on both branches.
                If dataRowArray.Length >= expectedColumnCount Then
                    dataRowArray(expectedColumnCount - 1) = "0"
                Else
                    Array.Resize(dataRowArray, expectedColumnCount)
                    dataRowArray(expectedColumnCount - 1) = "0"
                End If

                rowData.Append(String.Join(",", dataRowArray))
            Else

                ' Example: notes index 3 with six header columns gives ",,,", then the note, then
                ' 6 - 3 - 2 = 1 comma, then ",0". That is six fields, with the note fourth and "0"
                ' last.
                rowData.Append(New String(","c, dataLogNotesIndex))
                rowData.Append(eventNoteString)
                Dim trailingCommas As Integer = expectedColumnCount - dataLogNotesIndex - 2
                If trailingCommas > 0 Then
                    rowData.Append(New String(","c, trailingCommas))
                End If
                rowData.Append(",0")
            End If

            controlMain.DataRow = rowData.ToString()

            ' This tests the original split. So with the timer off but old data present, the last
            ' table row still gets the note while DataRow holds only the note.
            If dataRowArray.Length > 2 AndAlso controlMain.SQLDataTable.Rows.Count > 0 Then
                Dim row As DataRow = controlMain.SQLDataTable.Rows(controlMain.SQLDataTable.Rows.Count - 1)
                row(DataLogNotesColumn) = eventNoteString
                row("IsSummary") = "0"
                WriteData.CreateCSVfile(
                        controlMain.BackupPath,
                        controlMain.FullPath,
                        controlMain.HeaderRow,
                        controlMain.DataRow,
                        dataLogSettingsTemp,
                        controlMain.StoreDataTable,
                        viewData,
                        True,
                        True,
                        Nothing)

                viewData.DataLogTable = controlMain.StoreDataTable

                ' The grid is touched only once its handle exists. Invoke runs the rebind on the
                ' grid's thread when called from elsewhere.
                If viewData.IsHandleCreated Then
                    If viewData.DataViewerDGV.InvokeRequired Then
                        viewData.DataViewerDGV.Invoke(Sub() UpdateDataGridView(viewData, controlMain.StoreDataTable))
                    Else
                        UpdateDataGridView(viewData, controlMain.StoreDataTable)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column whose name equals columnName, or -1 if none does.
    ''' </summary>
    Private Shared Function GetColumnIndex(dataTable As DataTable, columnName As String) As Integer
        For i As Integer = 0 To dataTable.Columns.Count - 1
            If dataTable.Columns(i).ColumnName = columnName Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Shared Sub UpdateDataGridView(viewData As ViewData, dataTable As DataTable)
        Dim dgv As DataGridView = viewData.DataViewerDGV
        ' Clearing the columns and nulling DataSource first makes the grid redo its binding even
        ' when the same DataTable instance is assigned again.
        dgv.Columns.Clear()
        dgv.DataSource = Nothing
        dgv.DataSource = dataTable
        dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        dgv.Refresh()
    End Sub

End Class
