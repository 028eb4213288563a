Public Class CommsPopUp
    Private Sub CommsPopUp_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        Me.CenterToParent() 'Set Position
        ComLogDGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ComLogDGV.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect

        ComLogDGV.ClearSelection() 'Ensure no selection enabled as this causes an error to appear.

        ' Empty the grid first so that a reload never duplicates rows.
        ComLogDGV.Rows.Clear()
        'Pull in the DataTable into a DataGridView
        For Count = 0 To MainStartup.CommsDataTable.Rows.Count - 1
            ComLogDGV.Rows.Add() 'Add a new row
            ComLogDGV.Rows(Count).Cells("Status").Style.ForeColor = Color.Red
            For Columns = 0 To MainStartup.CommsDataTable.Columns.Count - 1

                If Columns = 1 Then
                    ' The Duration column always shows NA, whatever the table holds there.
                    ComLogDGV.Rows(Count).Cells(Columns).Value = "NA"
                Else
                    ' Table columns map to grid columns by position, so the table must have no
                    ' more than the grid's five columns. Every value is shown as text.
                    ComLogDGV.Rows(Count).Cells(Columns).Value = MainStartup.CommsDataTable.Rows(Count)(Columns).ToString

                End If
            Next
        Next

        'Set Flag so, that we know the CommsPopUp WinForm is open.

        MainStartup.CommsPopUpFlag = True

    End Sub

    Private Sub CommsPopUp_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        'Set Flag so, that we know the CommsPopUp WinForm is closed.

        MainStartup.CommsPopUpFlag = False
    End Sub
End Class
