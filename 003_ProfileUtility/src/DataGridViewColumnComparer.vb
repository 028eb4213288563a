' Sorts DataGridView rows on three named columns: a summary flag, then a date, then a time. The
' constructor fixes the column names and the direction. Compare is called in pairs by whatever
' sort receives this comparer, so every item it is given must be a DataGridViewRow whose three
' cells hold text that can be parsed.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class DataGridViewColumnComparer
    Implements IComparer

    Private ReadOnly isSummaryCol As String
    Private ReadOnly dateCol As String
    Private ReadOnly timeCol As String
    Private ReadOnly descending As Boolean
    Public Sub New(ByVal isSummaryCol As String, ByVal dateCol As String, ByVal timeCol As String, ByVal descending As Boolean)
        Me.isSummaryCol = isSummaryCol
        Me.dateCol = dateCol
        Me.timeCol = timeCol
        Me.descending = descending
    End Sub

    ''' <summary>
    ''' Orders rows by the summary flag first, then by date and time in the chosen direction.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim CompareResult As Integer = 0
        Dim xItem, yItem As DataGridViewRow
        xItem = CType(x, DataGridViewRow)
        yItem = CType(y, DataGridViewRow)

        ' Summary flags compare ascending even when descending is set, so a row flagged 0 always
        ' comes before a row flagged 1, and summary rows stay grouped at one end.
        Dim xIsSummaryRow As Integer = Integer.Parse(xItem.Cells(isSummaryCol).Value.ToString)
        Dim yIsSummaryRow As Integer = Integer.Parse(yItem.Cells(isSummaryCol).Value.ToString)
        CompareResult = xIsSummaryRow.CompareTo(yIsSummaryRow)

        ' How to sort the 3 columns
        If CompareResult <> 0 Then
            Return CompareResult
        End If
        'READINGS DATE
        Dim xDate As Date = Date.Parse(xItem.Cells(dateCol).Value.ToString)
        Dim yDate As Date = Date.Parse(yItem.Cells(dateCol).Value.ToString)
        CompareResult = xDate.CompareTo(yDate)

        If CompareResult <> 0 Then
            If descending Then
                Return -CompareResult
            Else
                Return CompareResult
            End If
        End If
        'READINGS TIME
        Dim xTime As TimeSpan = TimeSpan.Parse(xItem.Cells(timeCol).Value.ToString)
        Dim yTime As TimeSpan = TimeSpan.Parse(yItem.Cells(timeCol).Value.ToString)

        If descending Then
            Return -xTime.CompareTo(yTime)
        Else
            Return xTime.CompareTo(yTime)
        End If
    End Function
End Class
