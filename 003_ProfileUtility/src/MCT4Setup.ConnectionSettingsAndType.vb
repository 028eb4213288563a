' Adapts the setup form's loop controls to the chosen controller type and the limit option.
' Picking a control type shows one, two or three loop slots, each made of a name box, a unit label
' and a loop label. It fills in default names and shows or hides event rows 4 to 6. The limit
' checkbox records its state in SetupInfoTemp.MCTLimit and turns the first free slot into a
' "Limit" slot. The two handlers depend on each other: the type handler reads LimitCkBx, and for
' types 3 and 4 either handler unchecks it, which re-raises CheckedChanged and clears MCTLimit.
' ConnectionSettings groups the communication parameters as plain values.
Imports MBAXPLib
Imports Profile
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports Profile.Profile
Imports PdfSharp
Imports PdfSharp.Pdf

Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Link parameters held as integers plus one string. ProtocolMode, Parity and StopBits start at
    ''' 0 and DataBits at 1. BaudRate, NetworkAddress, ComPortNumber and DelayBetweenPoll start at
    ''' 0, and IPAddress starts as Nothing.
    ''' </summary>
    Private Class ConnectionSettings

        Public Property BaudRate As Integer

        Public Property ProtocolMode As Integer = 0

        Public Property Parity As Integer = 0

        Public Property StopBits As Integer = 0

        Public Property DataBits As Integer = 1

        Public Property NetworkAddress As Integer

        Public Property ComPortNumber As Integer

        Public Property IPAddress As String

        Public Property DelayBetweenPoll As Integer
    End Class
    ''' <summary>
    ''' Each case sets the visibility of all three slots, so switching from any earlier type leaves
    ''' no slot showing from the old layout. A SelectedIndex outside 0 to 4, such as -1 when the
    ''' selection is cleared, matches no case and leaves every control as it was.
    ''' </summary>
    Private Sub CtrlTypeCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CtrlTypeCmBx.SelectedIndexChanged
        Select Case CtrlTypeCmBx.SelectedIndex
            Case 0 'single loop
                CntrlTxBx1.Visible = True
                CntrlTxBx2.Visible = False
                CntrlTxBx3.Visible = False
                CntrlUnitLbl1.Visible = True
                CntrlUnitLbl2.Visible = False
                CntrlUnitLbl3.Visible = False
                LoopLbl1.Visible = True
                LoopLbl2.Visible = False
                LoopLbl3.Visible = False
                CntrlTxBx1.Text = "Loop 1"
                LoopLbl1.Text = "Control Loop 1"

                ' The limit takes the first slot the loops leave free. For a single loop that is
                ' slot 2, with both its box and label renamed "Limit".
                If LimitCkBx.Checked Then
                    CntrlTxBx2.Visible = True
                    CntrlUnitLbl2.Visible = True
                    LoopLbl2.Visible = True
                    LoopLbl2.Text = "Limit"
                    CntrlTxBx2.Text = "Limit"
                End If

                ' Single loop is the only type that hides event rows 4 to 6. Every other case
                ' shows them again.
                EventText4.Visible = False
                OutButton4.Visible = False
                ReadOnly4.Visible = False
                EventText5.Visible = False
                OutButton5.Visible = False
                ReadOnly5.Visible = False
                EventText6.Visible = False
                OutButton6.Visible = False
                ReadOnly6.Visible = False


            Case 1 'cascade
                CntrlTxBx1.Visible = True
                CntrlTxBx2.Visible = True
                CntrlTxBx3.Visible = False
                CntrlUnitLbl1.Visible = True
                CntrlUnitLbl2.Visible = True
                CntrlUnitLbl3.Visible = False
                LoopLbl1.Visible = True
                LoopLbl2.Visible = True
                LoopLbl3.Visible = False
                CntrlTxBx1.Text = "Cascade Primary Loop"
                CntrlTxBx2.Text = "Cascade Secondary Loop"
                LoopLbl1.Text = "Cascade Primary Loop"
                LoopLbl2.Text = "Cascade Secondary Loop"

                ' Cascade fills slots 1 and 2, so the limit moves to slot 3.
                If LimitCkBx.Checked Then
                    CntrlTxBx3.Visible = True
                    CntrlUnitLbl3.Visible = True
                    LoopLbl3.Visible = True
                    LoopLbl3.Text = "Limit"
                    CntrlTxBx3.Text = "Limit"
                End If

                EventText4.Visible = True
                OutButton4.Visible = True
                ReadOnly4.Visible = True
                EventText5.Visible = True
                OutButton5.Visible = True
                ReadOnly5.Visible = True
                EventText6.Visible = True
                OutButton6.Visible = True
                ReadOnly6.Visible = True

            Case 2 'two loop control
                CntrlTxBx1.Visible = True
                CntrlTxBx2.Visible = True
                CntrlTxBx3.Visible = False
                CntrlUnitLbl1.Visible = True
                CntrlUnitLbl2.Visible = True
                CntrlUnitLbl3.Visible = False
                LoopLbl1.Visible = True
                LoopLbl2.Visible = True
                LoopLbl3.Visible = False
                CntrlTxBx1.Text = "Loop 1"
                CntrlTxBx2.Text = "Loop 2"
                LoopLbl1.Text = "Control Loop 1"
                LoopLbl2.Text = "Control Loop 2"

                ' Two-loop control also fills slots 1 and 2, so the limit again goes to slot 3.
                If LimitCkBx.Checked Then
                    CntrlTxBx3.Visible = True
                    CntrlUnitLbl3.Visible = True
                    LoopLbl3.Visible = True
                    LoopLbl3.Text = "Limit"
                    CntrlTxBx3.Text = "Limit"
                End If

                EventText4.Visible = True
                OutButton4.Visible = True
                ReadOnly4.Visible = True
                EventText5.Visible = True
                OutButton5.Visible = True
                ReadOnly5.Visible = True
                EventText6.Visible = True
                OutButton6.Visible = True
                ReadOnly6.Visible = True

            Case 3 'one loop plus cascade
                ' Types 3 and 4 fill all three slots, leaving no room for a limit. Setting Checked
                ' to False raises LimitCkBx_CheckedChanged, whose Else branch resets
                ' SetupInfoTemp.MCTLimit. This happens before the slots below are shown and
                ' renamed.
                If LimitCkBx.Checked Then
                    MessageBox.Show("Limit is not available for this configuration")
                    LimitCkBx.Checked = False
                End If
                CntrlTxBx1.Visible = True
                CntrlTxBx2.Visible = True
                CntrlTxBx3.Visible = True
                CntrlUnitLbl1.Visible = True
                CntrlUnitLbl2.Visible = True
                CntrlUnitLbl3.Visible = True
                LoopLbl1.Visible = True
                LoopLbl2.Visible = True
                LoopLbl3.Visible = True
                CntrlTxBx1.Text = "Loop 1"
                CntrlTxBx2.Text = "Cascade Primary Loop"
                CntrlTxBx3.Text = "Cascade Secondary Loop"
                LoopLbl1.Text = "Control Loop 1"
                LoopLbl2.Text = "Cascade Primary Loop"
                LoopLbl3.Text = "Cascade Secondary Loop"
                EventText4.Visible = True
                OutButton4.Visible = True
                ReadOnly4.Visible = True
                EventText5.Visible = True
                OutButton5.Visible = True
                ReadOnly5.Visible = True
                EventText6.Visible = True
                OutButton6.Visible = True
                ReadOnly6.Visible = True

            ' Same rule as type 3: three loops use every slot, so the limit is refused and
            ' unchecked before the layout is set.
            Case 4 'Three loop control
                If LimitCkBx.Checked Then
                    MessageBox.Show("Limit is not available for this configuration")
                    LimitCkBx.Checked = False
                End If
                CntrlTxBx1.Visible = True
                CntrlTxBx2.Visible = True
                CntrlTxBx3.Visible = True
                CntrlUnitLbl1.Visible = True
                CntrlUnitLbl2.Visible = True
                CntrlUnitLbl3.Visible = True
                LoopLbl1.Visible = True
                LoopLbl2.Visible = True
                LoopLbl3.Visible = True
                CntrlTxBx1.Text = "Loop 1"
                CntrlTxBx2.Text = "Loop 2"
                CntrlTxBx3.Text = "Loop 3"
                LoopLbl1.Text = "Control Loop 1"
                LoopLbl2.Text = "Control Loop 2"
                LoopLbl3.Text = "Control Loop 3"
                EventText4.Visible = True
                OutButton4.Visible = True
                ReadOnly4.Visible = True
                EventText5.Visible = True
                OutButton5.Visible = True
                ReadOnly5.Visible = True
                EventText6.Visible = True
                OutButton6.Visible = True
                ReadOnly6.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Keeps SetupInfoTemp.MCTLimit in step with the checkbox and opens a limit slot when one is
    ''' free. Example: with type 3 selected, checking the box sets MCTLimit to True, shows the
    ''' message, then unchecks the box. That re-enters this handler through the Else branch and sets
    ''' MCTLimit back to False.
    ''' </summary>
    Private Sub LimitCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LimitCkBx.CheckedChanged
        If LimitCkBx.Checked = True Then
            SetupInfoTemp.MCTLimit = True
            ' The slot chosen for each type matches the limit placement in
            ' CtrlTypeCmBx_SelectedIndexChanged, so both paths give the same layout.
            Select Case CtrlTypeCmBx.SelectedIndex
                Case 0
                    CntrlTxBx1.Visible = True
                    CntrlTxBx2.Visible = True
                    CntrlTxBx3.Visible = False
                    CntrlUnitLbl1.Visible = True
                    CntrlUnitLbl2.Visible = True
                    CntrlUnitLbl3.Visible = False
                    LoopLbl1.Visible = True
                    LoopLbl2.Visible = True
                    LoopLbl3.Visible = False
                    ' LoopLbl1 text is left as the type handler set it; only the name boxes and
                    ' the limit label are rewritten here.
                    CntrlTxBx1.Text = "Loop 1"
                    CntrlTxBx2.Text = "Limit"
                    LoopLbl2.Text = "Limit"

                ' Only the limit slot's label text changes. LoopLbl1 and LoopLbl2 keep the text
                ' last set by CtrlTypeCmBx_SelectedIndexChanged.
                Case 1
                    CntrlTxBx1.Visible = True
                    CntrlTxBx2.Visible = True
                    CntrlTxBx3.Visible = True
                    CntrlUnitLbl1.Visible = True
                    CntrlUnitLbl2.Visible = True
                    CntrlUnitLbl3.Visible = True
                    LoopLbl1.Visible = True
                    LoopLbl2.Visible = True
                    LoopLbl3.Visible = True
                    CntrlTxBx1.Text = "Cascade Primary Loop"
                    CntrlTxBx2.Text = "Cascade Secondary Loop"
                    CntrlTxBx3.Text = "Limit"
                    LoopLbl3.Text = "Limit"

                Case 2
                    CntrlTxBx1.Visible = True
                    CntrlTxBx2.Visible = True
                    CntrlTxBx3.Visible = True
                    CntrlUnitLbl1.Visible = True
                    CntrlUnitLbl2.Visible = True
                    CntrlUnitLbl3.Visible = True
                    LoopLbl1.Visible = True
                    LoopLbl2.Visible = True
                    LoopLbl3.Visible = True
                    CntrlTxBx1.Text = "Loop 1"
                    CntrlTxBx2.Text = "Loop 2"
                    CntrlTxBx3.Text = "Limit"
                    LoopLbl3.Text = "Limit"

                ' Unchecking here runs this handler again nested inside the current call. The
                ' nested call takes the Else branch, and the outer call then finishes with nothing
                ' left to do.
                Case 3
                    MessageBox.Show("Limit is not available for this configuration")
                    LimitCkBx.Checked = False

                Case 4
                    MessageBox.Show("Limit is not available for this configuration")
                    LimitCkBx.Checked = False
            End Select
        Else
            ' Unchecking only clears the flag. The "Limit" slot stays visible and named until the
            ' control type is changed again.
            SetupInfoTemp.MCTLimit = False
        End If
    End Sub

    ''' <summary>
    ''' Empty handler, so clicking the loop 2 label does nothing.
    ''' </summary>
    Private Sub LoopLbl2_Click(sender As Object, e As EventArgs) Handles LoopLbl2.Click

    End Sub
End Class
