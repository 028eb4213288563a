' Loads comma-separated files into DataTables and pushes rows from them into the DataViewerDGV
' grid on a ViewData form. GetCsvData parses the file itself, keeping the first line as column
' names, and reports failures to the caller through the ByRef NetworkError flag. A failure counter
' lives across calls, so only every third consecutive failure shows a message. GetCsvData1 reads
' the same kind of file through the Jet OLE DB text driver instead and returns Nothing on any
' failure. CopyToDGV appends only the last row of a table on each call, so it is meant to be
' called once per newly added row.
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.Common
Imports Microsoft.VisualBasic.FileIO
Imports System.Linq

Public Class ReadData

    Public Shared Sub Bind_Grid_DataLogTable(DT As DataTable, ViewData As ViewData)

    End Sub
    Public Shared Sub CopyToDGV(DT As DataTable, ViewData As ViewData)



        Try

            ' The grid is unbound first because rows cannot be added programmatically to a
            ' data-bound DataGridView.
            ViewData.DataViewerDGV.DataSource = Nothing
            ' Columns are built from DT only on the first call; later calls copy cells by index,
            ' so DT must keep the same column order.
            If ViewData.DataViewerDGV.Columns.Count = 0 Then 'Only add columns one time
                ViewData.DataViewerDGV.Columns.Clear()
                ViewData.DataViewerDGV.Rows.Clear()
                For Each col As DataColumn In DT.Columns
                    ViewData.DataViewerDGV.Columns.Add(col.ColumnName, col.ColumnName)
                Next
            End If
            If DT.Rows.Count > 0 Then
                ' Only the newest DataTable row is appended, because earlier rows are expected to
                ' be in the grid from earlier calls.
                Dim row As DataRow = DT.Rows(DT.Rows.Count - 1) 'Get last datatable row
                Dim rowIndex As Integer = ViewData.DataViewerDGV.Rows.Add() 'Add one new line in dgv
                Dim currentRow As DataGridViewRow = ViewData.DataViewerDGV.Rows(rowIndex)
                For i = 0 To row.ItemArray.Length - 1
                    currentRow.Cells(i).Value = row.ItemArray(i)
                Next
            Else
                MessageBox.Show("The DataTable is empty.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show($"Error adding row to viewer:{Environment.NewLine}{ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Shared Function GetCsvData(strFolderPath As String, strFileName As String, ByRef NetworkError As Boolean) As DataTable
        Dim strFilePath = Path.Combine(strFolderPath, strFileName)
        Dim dt As New DataTable()

        ' Static makes this counter survive between calls. It counts consecutive failures and
        ' resets after a success or after the third failure.
        Static Retrys As Integer = 0
        Try
            If Retrys < 3 Then
                Using parser As New TextFieldParser(strFilePath)
                    parser.TextFieldType = FieldType.Delimited
                    parser.SetDelimiters(","c)
                    parser.HasFieldsEnclosedInQuotes = True

                    ' This loop reads only the header line and then exits. On an empty file no
                    ' columns are created and an empty table is returned.
                    While Not parser.EndOfData
                        Dim sHeaders As String() = parser.ReadFields()
                        'get the columns names, then add records
                        Dim colNameCounts As New Dictionary(Of String, Integer)
                        For Each colName As String In sHeaders
                            Dim newColName As String = colName
                            ' Repeated header names get a numeric suffix. For the headers A,B,A,A
                            ' the columns become A, B, A_1, A_2.
                            If colNameCounts.ContainsKey(colName) Then
                                colNameCounts(colName) += 1
                                newColName = $"{colName}_{colNameCounts(colName)}"
                            Else
                                colNameCounts.Add(colName, 0) 'the 1st one has no "_suffix"
                            End If
                            dt.Columns.Add(New DataColumn(newColName) With {.AllowDBNull = True})
                        Next
                        Exit While 'done with column names
                    End While

                    'now reading the data records add the rows for each record
                    While Not parser.EndOfData
                        Dim fields As String() = parser.ReadFields()
                        ' When the field count matches, empty fields become Nothing so they are
                        ' stored as DBNull.
                        If fields.Length = dt.Columns.Count Then
                            'the count of columns matches, so add the row
                            For i As Integer = 0 To fields.Length - 1
                                If String.IsNullOrEmpty(fields(i)) Then
                                    fields(i) = Nothing
                                End If
                            Next

                            dt.Rows.Add(fields)
                        Else
                            ' When the field count differs, surplus fields are dropped and missing
                            ' ones stay DBNull. With 3 columns, a 5-field record keeps fields 0 to
                            ' 2, and a 2-field record leaves column 2 null.
                            Dim dr As DataRow = dt.NewRow()
                            For i As Integer = 0 To Math.Min(fields.Length - 1, dt.Columns.Count - 1)
                                If Not String.IsNullOrEmpty(fields(i)) Then
                                    dr(i) = fields(i)
                                End If
                            Next
                            dt.Rows.Add(dr)

                        End If
                    End While
                End Using
                ' A full successful read clears the failure count and the error flag.
                Retrys = 0
                NetworkError = False
            End If


        Catch ex As Exception
            ' The caller still receives dt, which may hold rows read before the exception.
            NetworkError = True
            Retrys += 1
            If Retrys >= 3 Then
                MessageBox.Show($"Error reading file: {strFilePath}{Environment.NewLine}{ex.Message}{Environment.NewLine}Three attempts were made and aborted.")
                Retrys = 0
            End If
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The folder is the OLE DB data source and the file name is the table. HDR=Yes takes column
    ''' names from the first line, and CharacterSet=65001 reads the file as UTF-8.
    ''' </summary>
    Public Shared Function GetCsvData1(strFolderPath As String, strFileName As String, Database As Database) As DataTable
        Try

            Dim sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strFolderPath & ";Extended Properties='text;HDR=Yes;FMT=Delimited;CharacterSet=65001;'"
            Dim CsnData As New OleDbConnection(sConnectionString)
            Dim strSQL As String = Nothing

            Try

                ' A missing file yields Nothing rather than an exception.
                If File.Exists(strFolderPath & "\" & strFileName) Then
                    ' Open connection.
                    If CsnData.State = ConnectionState.Closed Then
                        CsnData.Open()
                    ElseIf CsnData.State = ConnectionState.Open Then
                        CsnData.Close()
                        CsnData.Open()
                    Else
                        CsnData.Close()
                        CsnData.Open()
                    End If


                    ' Any "]" in the file name is doubled so the name stays a single bracketed
                    ' identifier.
                    Dim sSql As String = "SELECT * FROM [" & strFileName.Replace("]", "]]") & "]"

                    ' Create dataset and fill with imformation from the datatable with passed SQL statement.
                    Dim command As New OleDbCommand(sSql, CsnData)
                    Dim adapter As New OleDbDataAdapter()
                    adapter.SelectCommand = command
                    Dim dataSet As New DataSet()
                    adapter.Fill(dataSet)
                    adapter.Dispose()

                    ' Return datatable.
                    Return dataSet.Tables(0)

                Else
                    Return Nothing
                End If


            Catch exp As Exception
                Return Nothing
            Finally
                ' Finally runs after either Return, so the connection is closed on success, on a
                ' missing file and on error.
                CsnData.Close()
            End Try


        Catch Exp As Exception
            Return Nothing
        End Try

    End Function

End Class
