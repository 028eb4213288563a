''' <summary>
''' Converts a delimited text file to XML by loading each line into a DataTable named after the data
''' name, then saving that table with DataTable.WriteXml.
''' </summary>
Public Class ConvertCSVto

#Region "Methods"

    Public Shared Sub Xml(ByVal _inputFile As String, ByVal _dataName As String, ByVal _separator As Char, ByVal _outputFile As String, Optional ByVal _fieldnames() As String = Nothing)

        Dim _dt As New Data.DataTable(_dataName)
        Dim _isFirstLine As Boolean = True

        GC.Collect()
        Using _sr As New IO.StreamReader(_inputFile)

            Do While Not _sr.EndOfStream

                ' A plain Split on the separator, so a quoted field that contains the separator is
                ' broken apart.
                Dim _row() As String = _sr.ReadLine.Split(_separator)

                ' The first line sets the column count and is also added as a data row. A later
                ' line with more fields than that makes Rows.Add throw.
                If _isFirstLine Then

                    For i = 0 To _row.Length - 1

                        Dim _fieldname As String = ""

                        If IsNothing(_fieldnames) Then
                            'Use default field names from column 0 to n.
                            _fieldname = "Field" & i.ToString("000")
                        Else
                            'Use header names to name the data table fields.
                            _fieldname = _fieldnames(i)
                        End If
                        _dt.Columns.Add(_fieldname)

                    Next
                    _isFirstLine = False

                End If

                'Populate the datatable
                _dt.Rows.Add(_row)

            Loop

            _dt.WriteXml(_outputFile)
            _dt.Dispose()

        End Using

    End Sub

#End Region

End Class
