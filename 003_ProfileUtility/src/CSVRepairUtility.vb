Imports System.IO
Imports System.Text
''' <summary>
''' Writes a copy of a data-log CSV that ends in the two end-marker rows. The selected file is only
''' read and never changed.
''' </summary>
Public Class CSVRepairUtility

#Region "Methods"

    Public Shared Sub Main()
        RepairCSVFile()
    End Sub

    ''' <summary>
    ''' Any exception in the outer block is shown in a message box and is not passed to the caller.
    ''' </summary>
    Public Shared Sub RepairCSVFile()
        Try
            ' Use OpenFileDialog to select a CSV file
            Dim openFileDialog As New OpenFileDialog()
            openFileDialog.Title = "Select CSV File to Repair"
            openFileDialog.Filter = "CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
            openFileDialog.FilterIndex = 1

            ' Set initial directory to datalog files directory
            Try
                ' If neither folder exists, the dialog opens at its default location.
                Dim dataLogsDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView", "Data Log Files")
                If Directory.Exists(dataLogsDir) Then
                    openFileDialog.InitialDirectory = dataLogsDir
                Else
                    Dim appDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                    If Directory.Exists(appDataDir) Then
                        openFileDialog.InitialDirectory = appDataDir
                    End If
                End If
            Catch ex As Exception
                ' If setting initial directory fails, continue without it
            End Try

            ' Show file dialog and get user selection
            If openFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim selectedFile As String = openFileDialog.FileName
                Dim originalFileInfo As New FileInfo(selectedFile)

                ' Create repaired filename (with _Repaired suffix)
                Dim repairedFile As String = Path.GetFileNameWithoutExtension(selectedFile) &
                "_Repaired" & Path.GetExtension(selectedFile)
                ' Example: Run1.csv becomes Run1_Repaired.csv in the same folder, and an existing
                ' file of that name is overwritten.
                Dim repairedFilePath As String = Path.Combine(originalFileInfo.DirectoryName, repairedFile)

                ' Read all lines from the original file
                Dim lines() As String = File.ReadAllLines(selectedFile)

                ' Lines are parsed one at a time, so a quoted field that spans lines is not
                ' rejoined.
                If lines.Length = 0 Then
                    MessageBox.Show("The selected file is empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                ' Parse header to find column indices
                Dim headerColumns() As String = ParseCSVLine(lines(0))
                Dim timeColumnIndex As Integer = -1
                Dim notesColumnIndex As Integer = -1

                ' Find the required columns by header name
                For i As Integer = 0 To headerColumns.Length - 1
                    ' Names are trimmed and matched exactly, including case. If a name repeats,
                    ' the last match wins.
                    Dim columnName As String = headerColumns(i).Trim()
                    If columnName = "Time" Then
                        timeColumnIndex = i
                    ElseIf columnName = "* Data Log Notes" Then
                        notesColumnIndex = i
                    End If
                Next

                ' Validate that we found both required columns
                If timeColumnIndex = -1 Then
                    MessageBox.Show("Could not find 'Time' column in the CSV file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                If notesColumnIndex = -1 Then
                    MessageBox.Show("Could not find '* Data Log Notes' column in the CSV file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                ' Validate column layout (Time should come before * Data Log Notes)
                If timeColumnIndex >= notesColumnIndex Then
                    MessageBox.Show("Invalid column layout: Time column must come before * Data Log Notes column.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                ' Find the last line with data in the first column
                Dim lastDataLineIndex As Integer = -1

                ' Work backwards from the end
                For i As Integer = lines.Length - 1 To 1 Step -1 ' Skip header (index 0)
                    ' Index 0 is the header and is never counted. The last data row is the last
                    ' one whose first column is not blank, and that column need not be Time.
                    Dim columns() As String = ParseCSVLine(lines(i))
                    If columns.Length > 0 AndAlso Not String.IsNullOrWhiteSpace(columns(0)) Then
                        lastDataLineIndex = i
                        Exit For
                    End If
                Next

                ' This happens when the file holds only the header or only rows with a blank first
                ' column.
                If lastDataLineIndex = -1 Then
                    MessageBox.Show("Could not find any data rows in the CSV file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                ' Check for "Data Log Ended" and "End of Datalog File" markers in the * Data Log Notes column
                Dim hasDataLogEnded As Boolean = False
                Dim hasEndOfDatalogFile As Boolean = False
                Dim dataLogEndedLineIndex As Integer = -1
                Dim endOfDatalogFileLineIndex As Integer = -1

                ' Search for the end markers in the * Data Log Notes column
                For i As Integer = 0 To lines.Length - 1
                    ' The whole file is scanned, header included. A marker counts only on an exact
                    ' match after trimming, and if it repeats, the last line that has it is kept.
                    Dim columns() As String = ParseCSVLine(lines(i))
                    If columns.Length > notesColumnIndex Then
                        Dim notesValue As String = columns(notesColumnIndex).Trim().Replace(vbCr, "").Replace(vbLf, "")

                        If notesValue = "Data Log Ended" Then
                            hasDataLogEnded = True
                            dataLogEndedLineIndex = i
                        ElseIf notesValue = "End of Datalog File" Then
                            hasEndOfDatalogFile = True
                            endOfDatalogFileLineIndex = i
                        End If
                    End If
                Next

                ' Find where the first data log notes block (Event Notes, etc.) begins
                Dim hasActualDataAfterNotes As Boolean = False
                Dim searchEndIndex As Integer = lastDataLineIndex

                ' The scan stops at the first note row. "Event Note:" and "Profile Completed"
                ' match anywhere in the field, but "Data Log Ended" must match exactly. Example: a
                ' first note at index 40 gives searchEndIndex 39, while a note at index 1 gives 0,
                ' so no rows are checked for data.
                For i As Integer = 1 To lastDataLineIndex
                    Dim columns() As String = ParseCSVLine(lines(i))
                    If columns.Length > notesColumnIndex Then
                        Dim notesValue As String = columns(notesColumnIndex).Trim()

                        ' The data ends on the line before the first data log note
                        If notesValue.Contains("Event Note:") OrElse
                           notesValue.Contains("Profile Completed") OrElse
                           notesValue = "Data Log Ended" Then
                            searchEndIndex = i - 1
                            Exit For
                        End If
                    End If
                Next

                ' Look for actual process data (between the Time and * Data Log Notes columns) before the notes block
                For i As Integer = 1 To searchEndIndex
                    Dim columns() As String = ParseCSVLine(lines(i))

                    ' Example: Time at 1 and notes at 6 means columns 2 to 5 are checked. A blank
                    ' or a literal "0" is not data, but "0.0" is. Fields missing from a short row
                    ' are skipped.
                    For k As Integer = timeColumnIndex + 1 To notesColumnIndex - 1
                        If k < columns.Length Then
                            Dim value As String = columns(k).Trim()
                            If Not String.IsNullOrWhiteSpace(value) AndAlso
                               value <> "0" AndAlso
                               value <> "" Then
                                hasActualDataAfterNotes = True
                                Exit For
                            End If
                        End If
                    Next

                    If hasActualDataAfterNotes Then Exit For
                Next

                ' NOW handle the scenarios properly

                ' Scenario 1: Both end markers exist (proper end state)
                If hasDataLogEnded AndAlso hasEndOfDatalogFile Then
                    ' Check if the file contains any actual logged process data
                    If hasActualDataAfterNotes Then
                        MessageBox.Show($"File already has proper end markers and contains logged process data.{Environment.NewLine}" &
                   $"No repair needed.{Environment.NewLine}" &
                   $"'Data Log Ended' found at line {dataLogEndedLineIndex + 1}{Environment.NewLine}" &
                   $"'End of Datalog File' found at line {endOfDatalogFileLineIndex + 1}",
                   "No Repair Needed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show($"File has proper end markers but contains NO PROCESS DATA.{Environment.NewLine}" &
                   $"Only timestamps were recorded - no temperatures, setpoints, or alarm data.{Environment.NewLine}" &
                   $"'Data Log Ended' found at line {dataLogEndedLineIndex + 1}{Environment.NewLine}" &
                   $"'End of Datalog File' found at line {endOfDatalogFileLineIndex + 1}{Environment.NewLine}{Environment.NewLine}" &
                   "This indicates the logging system started but failed to record any process data.",
                   "File Has Markers But No Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    ' With both markers present, the file is never rewritten, whether or not it
                    ' has data.
                    Return
                End If

                ' Scenario 2: Only one or no end markers
                If hasDataLogEnded OrElse hasEndOfDatalogFile Then
                    ' We have some markers but not complete - check for actual data
                    If Not hasActualDataAfterNotes Then
                        MessageBox.Show($"File has partial markers but contains NO PROCESS DATA.{Environment.NewLine}" &
                   $"Only timestamps were recorded - no temperatures, setpoints, or alarm data.{Environment.NewLine}" &
                   $"'Data Log Ended': {hasDataLogEnded} {If(hasDataLogEnded, $"(line {dataLogEndedLineIndex + 1})", "")}{Environment.NewLine}" &
                   $"'End of Datalog File': {hasEndOfDatalogFile} {If(hasEndOfDatalogFile, $"(line {endOfDatalogFileLineIndex + 1})", "")}{Environment.NewLine}{Environment.NewLine}" &
                   "Cannot repair a file with no actual process data.",
                   "No Data To Repair", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    Else
                        ' We have partial markers and actual data - proceed with repair
                        If MessageBox.Show($"File has partial end markers but contains process data.{Environment.NewLine}" &
                    $"'Data Log Ended': {hasDataLogEnded} {If(hasDataLogEnded, $"(line {dataLogEndedLineIndex + 1})", "")}{Environment.NewLine}" &
                    $"'End of Datalog File': {hasEndOfDatalogFile} {If(hasEndOfDatalogFile, $"(line {endOfDatalogFileLineIndex + 1})", "")}{Environment.NewLine}{Environment.NewLine}" &
                    "Do you want to repair the file anyway?",
                    "Partial Markers Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                            ' Answering No leaves no file written.
                            Return
                        End If
                    End If
                ElseIf Not hasActualDataAfterNotes Then
                    ' No end markers and no actual data
                    MessageBox.Show($"File has NO END MARKERS and NO PROCESS DATA.{Environment.NewLine}" &
               $"Only Date and Time columns contain data.{Environment.NewLine}" &
               $"No temperatures, setpoints, or alarm status were logged.{Environment.NewLine}{Environment.NewLine}" &
               $"Cannot repair a file that never recorded any process data.{Environment.NewLine}This indicates the data logging never started properly.",
               "No Data To Repair", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Only this combination stops here. A file with no markers but with process
                    ' data falls through and is repaired without a prompt.
                    Return
                End If

                ' Create the repaired file content
                Dim repairedLines As New List(Of String)

                ' Always include everything up to the last data line
                ' This ensures we don't lose any process data that may have been recorded
                For i As Integer = 0 To lastDataLineIndex
                    ' Lines after lastDataLineIndex are not copied. Trailing rows with a blank
                    ' first column, and any marker rows among them, are dropped before the new
                    ' trailer is added.
                    repairedLines.Add(lines(i))
                Next

                ' Add the end of datalog file markers with proper CSV formatting
                repairedLines.Add(CreateEmptyRow(headerColumns.Length))
                ' The trailer is one blank row, Data Log Ended, two blank rows, then End of
                ' Datalog File. Each row has as many fields as the header. Example: 8 columns with
                ' notes last gives ",,,,,,,Data Log Ended".
                repairedLines.Add(CreateRowWithMarker(headerColumns.Length, notesColumnIndex, "Data Log Ended"))
                repairedLines.Add(CreateEmptyRow(headerColumns.Length))
                repairedLines.Add(CreateEmptyRow(headerColumns.Length))
                repairedLines.Add(CreateRowWithMarker(headerColumns.Length, notesColumnIndex, "End of Datalog File"))

                ' Write the repaired content to file
                File.WriteAllLines(repairedFilePath, repairedLines.ToArray())

                ' Success message
                MessageBox.Show($"File successfully repaired and saved as:{Environment.NewLine}{repairedFilePath}",
                   "Repair Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            MessageBox.Show($"An error occurred while repairing the file:{Environment.NewLine}{ex.Message}",
               "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Splits on commas outside double quotes. Quote marks are dropped, and a doubled quote inside
    ''' quotes becomes one. Example: a,"b,c","""" gives a, then b,c, then a single quote. An empty
    ''' line gives one empty field. Whitespace is kept, so callers trim.
    ''' </summary>
    Private Shared Function ParseCSVLine(ByVal line As String) As String()
        ' Strip any trailing carriage returns or line feeds
        line = line.TrimEnd(vbCr.ToCharArray()).TrimEnd(vbLf.ToCharArray())

        Dim result As New List(Of String)
        Dim inQuotes As Boolean = False
        Dim currentField As New StringBuilder()

        For i As Integer = 0 To line.Length - 1
            Dim ch As Char = line(i)

            If ch = """"c Then
                If inQuotes AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                    ' Handle escaped quotes ("")
                    currentField.Append(""""c)
                    ' This skips the second quote of the pair so that it does not toggle quoting.
                    i += 1
                Else
                    inQuotes = Not inQuotes
                End If
            ElseIf ch = ","c AndAlso Not inQuotes Then
                result.Add(currentField.ToString())
                currentField.Clear()
            Else
                currentField.Append(ch)
            End If
        Next

        ' Add the last field
        result.Add(currentField.ToString())

        Return result.ToArray()
    End Function

    ''' <summary>
    ''' The result has columnCount - 1 commas, e.g. 5 gives ",,,,". A count of 0 gives an empty
    ''' string.
    ''' </summary>
    Private Shared Function CreateEmptyRow(ByVal columnCount As Integer) As String
        ' Create a row with the specified number of empty columns
        Dim columns(columnCount - 1) As String
        For i As Integer = 0 To columnCount - 1
            columns(i) = ""
        Next

        Return String.Join(",", columns)
    End Function

    ''' <summary>
    ''' A markerColumnIndex outside 0 to columnCount - 1 gives a row with no marker. The marker is
    ''' written unquoted, so it must not contain a comma or a quote.
    ''' </summary>
    Private Shared Function CreateRowWithMarker(ByVal columnCount As Integer,
                                        ByVal markerColumnIndex As Integer, ByVal marker As String) As String
        ' Create a row with empty columns except for the marker in the specified column
        Dim columns(columnCount - 1) As String
        For i As Integer = 0 To columnCount - 1
            If i = markerColumnIndex Then
                columns(i) = marker
            Else
                columns(i) = ""
            End If
        Next

        Return String.Join(",", columns)
    End Function

#End Region

End Class
