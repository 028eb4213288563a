''' <summary>
''' On form load, fills the batch grid with six rows of field labels, each label followed by a False
''' flag.
''' </summary>
Public Class BatchInput
    Private Sub BatchInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Each array holds ten values in label, flag order, so the grid needs ten columns in
            ' that layout. The first pair names a batch field, and the next four pairs name one
            ' field each for products 1 to 4.
            BatchGV1.Rows.Add({"Batch ID", False, "Product  1 Number", False, "Product 2 Number", False, "Product 3 Number", False, "Product 4 Number", False})
            BatchGV1.Rows.Add({"Load Operator", False, "Product 1 Rev", False, "Product 2 Rev", False, "Product 3 Rev", False, "Product 4 Rev", False})
            BatchGV1.Rows.Add({"Unload Operator", False, "Job Order #1", False, "Job Order #2", False, "Job Order #3", False, "Job Order #4", False})
            BatchGV1.Rows.Add({"Furnace ID", False, "Misc 1-A", False, "Misc 2-A", False, "Misc 3-A", False, "Misc 4-A", False})
            BatchGV1.Rows.Add({"Specification", False, "Misc 1-B", False, "Misc 2-B", False, "Misc 3-B", False, "Misc 4-B", False})
            BatchGV1.Rows.Add({"Specification Rev", False, "Misc 1-C", False, "Misc 2-C", False, "Misc 3-C", False, "Misc 4-C", False})
            ' Leaves no cell highlighted when the form opens.
            BatchGV1.ClearSelection()
            BatchGV1.AllowUserToAddRows = False
            BatchGV1.Rows.RemoveAt(BatchGV1.Rows.Count)

        Catch ex As Exception

        End Try
    End Sub
End Class
