Public Class Batch_Entry

    Private Sub Batch_Entry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            BatchInput.BatchGV1.ClearSelection()

            With BatchInput
                Dim sourceGridView As DataGridView = .BatchGV1
                Dim targetGridView As DataGridView = BatchEntryGV

                ' Copy Rows
                Dim rowsCopy As New List(Of DataGridViewRow)
                For Each row As DataGridViewRow In sourceGridView.Rows
                    If Not row.IsNewRow Then

                        ' Clone copies the row's cells but not their values, so the values are
                        ' copied one by one.
                        Dim clonedRow As DataGridViewRow = CType(row.Clone(), DataGridViewRow)
                        ' Copy cell values
                        For Each cell As DataGridViewCell In row.Cells
                            clonedRow.Cells(cell.ColumnIndex).Value = cell.Value

                        Next
                        rowsCopy.Add(clonedRow)

                    End If

                Next

                ' Copy Columns
                targetGridView.Columns.Clear()

                For Each sourceColumn As DataGridViewColumn In sourceGridView.Columns
                    ' A column can belong to only one grid, so clones are added and the source
                    ' grid keeps its own columns.
                    targetGridView.Columns.Add(CType(sourceColumn.Clone(), DataGridViewColumn))
                Next

                ' Add Copied Rows to BatchEntryGV
                targetGridView.Rows.AddRange(rowsCopy.ToArray())

                Dim colstart As Integer = 0
                colstart = 9

                ' Columns come in pairs, a value at i-1 and its tick at i, for i = 9, 7, 5, 3, 1,
                ' so at least ten columns are expected. A pair is dropped when no row ticks it.
                ' Going right to left keeps the lower indexes valid after each removal.
                For i As Integer = colstart To 1 Step -2   ' Start from colstart and go down to 1, skipping every second column
                    If Not CheckForTrueValueInColumn(i) Then
                        BatchEntryGV.Columns.RemoveAt(i)      ' Remove the odd column
                        BatchEntryGV.Columns.RemoveAt(i - 1)  ' Remove the even column directly before the current one
                    End If

                Next

                ' Loop through the DataGridView to convert others to null/blank
                For col As Integer = 1 To BatchEntryGV.Columns.Count - 1 Step 2

                    BlankFalseValueInColumn(col)

                Next

                ' Only the tick columns at odd indexes are removed, right to left. This relies on
                ' the count being even after the pairs were filtered.
                For col As Integer = BatchEntryGV.Columns.Count - 1 To 1 Step -2
                    BatchEntryGV.Columns.RemoveAt(col)
                Next

                Dim newColumn1 As New DataGridViewTextBoxColumn()
                newColumn1.HeaderText = "Input Value"

                Dim newColumn2 As New DataGridViewTextBoxColumn()
                newColumn2.HeaderText = "Input Value"

                Dim newColumn3 As New DataGridViewTextBoxColumn()
                newColumn3.HeaderText = "Input Value"

                Dim newColumn4 As New DataGridViewTextBoxColumn()
                newColumn4.HeaderText = "Input Value"

                Dim newColumn5 As New DataGridViewTextBoxColumn()
                newColumn5.HeaderText = "Input Value"

                ' Each insert shifts the later columns by one, so inserting at 1, 3, 5 puts an
                ' input column after each value column. Example with A, B, C: A, I, B, C, then A,
                ' I, B, I, C, then A, I, B, I, C, I. A count of 0 or above 5 adds no input
                ' columns.
                Select Case BatchEntryGV.Columns.Count
                    Case 5

                        BatchEntryGV.Columns.Insert(1, newColumn1)
                        BatchEntryGV.Columns.Insert(3, newColumn2)
                        BatchEntryGV.Columns.Insert(5, newColumn3)
                        BatchEntryGV.Columns.Insert(7, newColumn4)
                        BatchEntryGV.Columns.Insert(9, newColumn5)

                    Case 4

                        BatchEntryGV.Columns.Insert(1, newColumn1)
                        BatchEntryGV.Columns.Insert(3, newColumn2)
                        BatchEntryGV.Columns.Insert(5, newColumn3)
                        BatchEntryGV.Columns.Insert(7, newColumn4)

                    Case 3
                        BatchEntryGV.Columns.Insert(1, newColumn1)
                        BatchEntryGV.Columns.Insert(3, newColumn2)
                        BatchEntryGV.Columns.Insert(5, newColumn3)
                    Case 2
                        BatchEntryGV.Columns.Insert(1, newColumn1)
                        BatchEntryGV.Columns.Insert(3, newColumn2)
                    Case 1
                        BatchEntryGV.Columns.Insert(1, newColumn1)
                End Select

                ' Loop through each column
                For col As Integer = 0 To BatchEntryGV.Columns.Count - 1

                    ' Move data if necessary
                    MoveDataInColumn(col)

                Next

                ' Rows are walked from the bottom so RemoveAt does not shift rows still to be
                ' checked. Only Nothing counts as empty, so an empty string keeps the row.
                For row As Integer = BatchEntryGV.Rows.Count - 1 To 0 Step -1
                    Dim isEmptyRow = True
                    For col As Integer = 0 To BatchEntryGV.Columns.Count - 1
                        If BatchEntryGV.Rows(row).Cells(col).Value IsNot Nothing Then
                            isEmptyRow = False
                            Exit For
                        End If
                    Next
                    If isEmptyRow Then
                        BatchEntryGV.Rows.RemoveAt(row)
                    End If
                Next

                BatchEntryGV.Update()


            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Function CheckForTrueValueInColumn(columnIndex As Integer) As Boolean
        Try

            ' A value that does not parse as a boolean counts as not ticked.
            For Each row As DataGridViewRow In BatchEntryGV.Rows
                Dim boolValue As Boolean = False
                Dim checkcell As DataGridViewCell = row.Cells(columnIndex)

                ' Check if the cell value is a parsable boolean and if it's true
                If checkcell.Value IsNot Nothing AndAlso Boolean.TryParse(checkcell.Value.ToString(), boolValue) Then
                    If boolValue Then
                        Return True ' Return immediately if a true value is found
                    End If
                End If

            Next
            Return False ' No true value found in the column

        Catch ex As Exception
        End Try

    End Function

    Private Sub BlankFalseValueInColumn(columnIndex As Integer)

        Try

            ' Iterate through the rows in the DataGridView
            For Each row As DataGridViewRow In BatchEntryGV.Rows
                ' Initialize a variable to store the parsed boolean value
                Dim boolValue As Boolean = False

                ' Get the cell in the specified column index
                Dim checkCell As DataGridViewCell = row.Cells(columnIndex)

                ' Callers pass only odd indexes, so the value column before the tick is at index 0
                ' or more. A tick cell that is Nothing or not parseable leaves its value in place.
                Dim cellprev As DataGridViewCell = row.Cells(columnIndex - 1)

                ' Check if the cell value is a parseable boolean and if it's false
                If checkCell.Value IsNot Nothing AndAlso Boolean.TryParse(checkCell.Value.ToString(), boolValue) AndAlso Not boolValue Then
                    ' If the value is false, clear the value of the cell before it
                    cellprev.Value = Nothing
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub MoveDataInColumn(columnIndex As Integer)
        Dim rowCount As Integer = BatchEntryGV.Rows.Count
        ' Loop through each row
        For row As Integer = 0 To rowCount - 1
            Dim value = BatchEntryGV.Rows(row).Cells(columnIndex).Value
            ' Check if current cell has data and needs to be moved
            If value IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(value.ToString()) Then
                ' Find the first empty cell in the target column
                Dim targetRow As Integer = row
                Dim moveIndex As Integer = 0
                ' Only Nothing counts as a free target. A cell holding an empty or blank string is
                ' treated as filled.
                While moveIndex < targetRow AndAlso BatchEntryGV.Rows(moveIndex).Cells(columnIndex).Value IsNot Nothing
                    moveIndex += 1
                End While
                ' If an empty cell is found, move the data
                If moveIndex < targetRow Then
                    BatchEntryGV.Rows(moveIndex).Cells(columnIndex).Value = value
                    BatchEntryGV.Rows(targetRow).Cells(columnIndex).Value = Nothing
                End If
            End If
        Next
    End Sub

End Class
