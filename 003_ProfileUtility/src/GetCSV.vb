' Reads a comma-delimited file into a DataTable of string columns and stores it in the shared
' ViewData.DataLogTable. The first row fixes the width and is kept as data; later rows are fitted
' to it. Rejected lines are reported in a message box and skipped, and an empty file leaves the
' table Nothing.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FieldType

Public Class GetCSV
    Public Shared Sub Data(ByVal FilePath As String, ByVal DataView As ViewData)
        Dim MyReader As New TextFieldParser(FilePath)
        MyReader.TextFieldType = Delimited
        MyReader.SetDelimiters(",")

        Dim dt As DataTable = Nothing
        Dim dc As DataColumn
        Dim dr As DataRow
        Dim columnCount As Integer
        Dim i As Integer

        While Not MyReader.EndOfData
            Try
                Dim currentRow As String() = MyReader.ReadFields()

                'Loop through field in the file.  If filed is blank the code will not break.
                If currentRow IsNot Nothing Then
                    ' Create table definition when reading the first row
                    If dt Is Nothing Then
                        dt = New DataTable("TextFileTable")
                        ' GetUpperBound gives the last index, so a five-field first row yields
                        ' columnCount 4 and columns Column0 to Column4.
                        columnCount = currentRow.GetUpperBound(0)

                        'Create the appropriate columns
                        For i = 0 To columnCount
                            dc = New DataColumn
                            dc.DataType = System.Type.GetType("System.String")
                            dc.ColumnName = "Column" & i
                            dc.Caption = "Column" & i
                            dc.ReadOnly = True
                            dc.Unique = False
                            dt.Columns.Add(dc)
                        Next

                    End If
                    dr = dt.NewRow
                    ' A shorter row throws at the first missing index; the empty Catch keeps
                    ' fields already copied and leaves the rest DBNull, and the row is still
                    ' added, while extra fields are dropped.
                    Try

                        For i = 0 To columnCount
                            dr("Column" & i) = currentRow(i).ToString
                        Next
                    Catch

                    End Try
                    dt.Rows.Add(dr)
                End If
            Catch ex As MalformedLineException
                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
            End Try
        End While
        MyReader.Dispose()
        ViewData.DataLogTable = dt

    End Sub

End Class
