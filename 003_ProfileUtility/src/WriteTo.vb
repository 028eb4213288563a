Imports System.Data
Imports System.Windows.Forms

Public Class WriteTo
    ''' <summary>
    ''' Splits on commas and fills columns by position; more fields than columns throws, rethrown to
    ''' the caller, and the row is added only after every field is assigned.
    ''' </summary>
    Public Shared Sub DataTable(ByVal Data As String, ByRef DataTable As Data.DataTable)
        Try
            Dim dr As DataRow = DataTable.NewRow()
            Dim DataArray As String() = Data.Split(","c)

            For i As Integer = 0 To DataArray.Length - 1
                dr(i) = DataArray(i)
            Next
            DataTable.Rows.Add(dr)
        Catch ex As System.Exception
            Throw

        End Try
    End Sub
End Class
