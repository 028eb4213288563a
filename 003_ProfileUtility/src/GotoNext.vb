''' <summary>
''' Round-robin over the controllers that share the serial link (AxMbaxp51Serial in
''' MainStartup.SerialResultOk.vb). Serial controllers show "Slave #: n" (or "Slave RUI #: n") as their network
''' address in MainStartup.DataGridView1; rows marked "Off Line" are skipped.
''' </summary>
Public Class GotoNext

    ''' <summary>
    ''' Returns the 1-based number of the next serial controller after Current, wrapping after the
    ''' last row. With no other serial controller, Current is returned.
    ''' </summary>
    Public Shared Function Controller(ByVal Current As Integer) As Integer
        Dim Rows As Integer = Math.Min(MainStartup.DataGridView1.Rows.Count, 50)
        For i As Integer = 1 To Rows
            ' Row index of the i-th controller after Current (Current is 1-based, rows 0-based).
            Dim Row As Integer = (Current - 1 + i) Mod Rows
            If Row < 0 Then Row += Rows
            Dim Address As String = Convert.ToString(MainStartup.DataGridView1.Rows(Row).Cells("NetworkAddress").Value)
            If Address.Contains("Slave") And Address <> "Off Line" Then
                Return Row + 1
            End If
        Next
        Return Current
    End Function

End Class
