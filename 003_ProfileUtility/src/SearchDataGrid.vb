''' <summary>
''' Both functions detect newly matching rows in MainStartup.DataGridView1: a row counts when its
''' cell in the given column has just begun to equal a text. A per-row flag array on MainStartup
''' ensures a continuing match is reported only once. Each function returns a 1-based row number, or
''' 0 when nothing newly matched.
''' </summary>
Public Class SearchDataGrid

    Public Shared Function Alarm(Alert As String, Column As Integer) As Integer
        Dim CurrentState As Integer = 0

        Try
            ' Every row is visited, and with several new matches the last one's number is
            ' returned. Any exception stops the scan silently and returns the result so far.
            For i = 0 To MainStartup.DataGridView1.RowCount - 1
                If Convert.ToString(MainStartup.DataGridView1.Item(Column, i).Value) = Alert Then
                    If MainStartup.AlarmArray(i) = False Then
                        ' A first match in row 0 returns 1. Later calls return 0 for that row
                        ' until it stops matching and its flag resets.
                        CurrentState = i + 1
                        MainStartup.AlarmArray(i) = True
                    End If
                Else
                    MainStartup.AlarmArray(i) = False
                End If
            Next
        Catch
        End Try
        Return CurrentState
    End Function
    ''' <summary>
    ''' Applies the same rule to a single row. An out-of-range RowIndex or Column is swallowed and
    ''' gives 0.
    ''' </summary>
    Public Shared Function EOP(Alert As String, Column As Integer, RowIndex As Integer) As Integer
        Dim CurrentState As Integer = 0
        Try
            Dim CurrentString As String
            CurrentString = Convert.ToString(MainStartup.DataGridView1.Item(Column, RowIndex).Value)
            If CurrentString = Alert Then
                If MainStartup.EOPArray(RowIndex) = False Then
                    CurrentState = RowIndex + 1
                    MainStartup.EOPArray(RowIndex) = True
                End If
            Else
                MainStartup.EOPArray(RowIndex) = False
            End If
        Catch
        End Try
        Return CurrentState
    End Function

End Class
