''' <summary>
''' Reports whether a SetupGraph form has at least one of its six pen check boxes both checked and
''' visible.
''' </summary>
Public Class CheckGraph

    Public Shared Function Enabled(SetupGraph As SetupGraph) As Boolean
        Dim Check As Boolean = False
        ' And binds tighter than Or, so each box is tested as a Checked-and-Visible pair, and a
        ' checked but hidden box does not count.
        If (SetupGraph.PenChkBx1.Checked And SetupGraph.PenChkBx1.Visible _
              Or SetupGraph.PenChkBx2.Checked And SetupGraph.PenChkBx2.Visible _
        Or SetupGraph.PenChkBx3.Checked And SetupGraph.PenChkBx3.Visible _
        Or SetupGraph.PenChkBx4.Checked And SetupGraph.PenChkBx4.Visible _
        Or SetupGraph.PenChkBx5.Checked And SetupGraph.PenChkBx5.Visible _
        Or SetupGraph.PenChkBx6.Checked And SetupGraph.PenChkBx6.Visible) Then
            Check = True
        Else
            Check = False
        End If
        Enabled = Check
    End Function
    End Class
