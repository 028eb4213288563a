' Rebuilds the main form's batch table from XML text kept in the setup and names its columns from
' setup values. Table parses the XML into a DataSet, renames columns in the first table, then
' swaps that table into ControlMain.BatchInfo.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.File
Public Class ReadBatch


    Public Shared Sub Table(ByVal SetupInfoTemp As SetupInfo, ByRef ControlMain As Main1)

        Try

            ' A Nothing batch table leaves BatchInfo as it is.
            If SetupInfoTemp.BatchTable IsNot Nothing Then


                Dim BatchSet As New DataSet
                Dim BatchTbl As DataTable

                Using xmlSR As New StringReader(SetupInfoTemp.BatchTable)
                    BatchSet.ReadXml(xmlSR)
                End Using
                BatchTbl = BatchSet.Tables(0)

                ' Every fourth column from 0 to 16 takes a setup name, and the column after it
                ' takes that name plus " Inputs". For example, columns 4 and 5 become BatchCol1
                ' and BatchCol1 Inputs, while columns such as 2 and 3 keep their XML names.
                BatchTbl.Columns(0).ColumnName = SetupInfoTemp.BatchCol0
                BatchTbl.Columns(4).ColumnName = SetupInfoTemp.BatchCol1
                BatchTbl.Columns(8).ColumnName = SetupInfoTemp.BatchCol2
                BatchTbl.Columns(12).ColumnName = SetupInfoTemp.BatchCol3
                BatchTbl.Columns(16).ColumnName = SetupInfoTemp.BatchCol4

                BatchTbl.Columns(1).ColumnName = SetupInfoTemp.BatchCol0 & " Inputs"
                BatchTbl.Columns(5).ColumnName = SetupInfoTemp.BatchCol1 & " Inputs"
                BatchTbl.Columns(9).ColumnName = SetupInfoTemp.BatchCol2 & " Inputs"
                BatchTbl.Columns(13).ColumnName = SetupInfoTemp.BatchCol3 & " Inputs"
                BatchTbl.Columns(17).ColumnName = SetupInfoTemp.BatchCol4 & " Inputs"


                ' Any failure above, such as too few columns or two equal names, is passed to the
                ' caller before this point, so BatchInfo keeps its old rows.
                ControlMain.BatchInfo.Clear()
                ControlMain.BatchInfo = BatchTbl
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
