' Fills the form's paired A and B text boxes with one of five stored parameter sets whenever the
' user picks an entry in PidSetCmBx1. The numbers come from shared arrays on ControlMain,
' PidSet1A1 to PidSet1A5 and PidSet1B1 to PidSet1B5, each read at slots 0 to 6, so every array
' must hold at least seven elements when a selection is made. Slots 0, 5 and 6 are scaled by
' ControlMain.F4Divisor1 and shown with the format in ControlMain.DecString1. The two middle boxes
' take slots 1 and 3 or slots 2 and 4, depending on ControlMain.PIDUnits, and show them divided by
' 100 with two decimals.
Imports System
Imports Microsoft.VisualBasic
Imports System.Runtime
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the combo box index to one pair of sets: index 0 reads the arrays ending in 1, index 1
    ''' those ending in 2, and so on up to index 4 and the arrays ending in 5. The A array feeds the
    ''' boxes named with 1A and the B array those named with 1B, always in the same slot order.
    ''' </summary>
    Private Sub PidSetCmBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PidSetCmBx1.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and any value outside 0 to 4 matches no
        ' Case, so the text boxes then keep whatever they showed before.
        Dim PidSetSelect = PidSetCmBx1.SelectedIndex

        Select Case PidSetSelect
            Case 0
                ' The / operator divides without truncating, so fractional digits survive; for
                ' example, a stored 1234 with an F4Divisor1 of 10 and a one-decimal DecString1
                ' shows 123.4.
                PB1ATxBx.Text = (ControlMain.PidSet1A1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                ' When PIDUnits is 1, slots 1 and 3 are shown, otherwise slots 2 and 4, so each
                ' array carries both pairs but only one pair is displayed at a time.
                If ControlMain.PIDUnits = 1 Then
                    ' The slot is turned into text, parsed back as a Double under the current
                    ' culture, then divided by 100; a stored 250 appears as 2.50, since F2 always
                    ' rounds to exactly two decimals.
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A1(1).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A1(3).ToString) / 100).ToString("F2")
                Else
                    ' This branch covers every PIDUnits value other than 1, including 0 and any
                    ' unexpected number.
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A1(2).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A1(4).ToString) / 100).ToString("F2")
                End If
                ' Slots 5 and 6 use the same divisor and format as slot 0, not the fixed division
                ' by 100 applied to the middle slots.
                DB1ATxBx.Text = (ControlMain.PidSet1A1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1ATxBx.Text = (ControlMain.PidSet1A1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                ' The B boxes repeat the A steps against the B array with the same set number, so
                ' the A and B columns always show the same set.
                PB1BTxBx.Text = (ControlMain.PidSet1B1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B1(1).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B1(3).ToString) / 100).ToString("F2")
                Else
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B1(2).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B1(4).ToString) / 100).ToString("F2")
                End If
                DB1BTxBx.Text = (ControlMain.PidSet1B1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1BTxBx.Text = (ControlMain.PidSet1B1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
            ' Cases 1 to 4 repeat case 0 exactly and change only the array suffix; any change to
            ' the slot layout or scaling has to be made in all five cases and for both A and B.
            Case 1
                PB1ATxBx.Text = (ControlMain.PidSet1A2(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A2(1).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A2(3).ToString) / 100).ToString("F2")
                Else
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A2(2).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A2(4).ToString) / 100).ToString("F2")
                End If
                DB1ATxBx.Text = (ControlMain.PidSet1A2(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1ATxBx.Text = (ControlMain.PidSet1A2(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                PB1BTxBx.Text = (ControlMain.PidSet1B2(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B2(1).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B2(3).ToString) / 100).ToString("F2")
                Else
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B2(2).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B2(4).ToString) / 100).ToString("F2")
                End If
                DB1BTxBx.Text = (ControlMain.PidSet1B2(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1BTxBx.Text = (ControlMain.PidSet1B2(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
            Case 2
                PB1ATxBx.Text = (ControlMain.PidSet1A3(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A3(1).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A3(3).ToString) / 100).ToString("F2")
                Else
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A3(2).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A3(4).ToString) / 100).ToString("F2")
                End If
                DB1ATxBx.Text = (ControlMain.PidSet1A3(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1ATxBx.Text = (ControlMain.PidSet1A3(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                PB1BTxBx.Text = (ControlMain.PidSet1B3(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B3(1).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B3(3).ToString) / 100).ToString("F2")
                Else
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B3(2).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B3(4).ToString) / 100).ToString("F2")
                End If
                DB1BTxBx.Text = (ControlMain.PidSet1B3(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1BTxBx.Text = (ControlMain.PidSet1B3(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
            Case 3
                PB1ATxBx.Text = (ControlMain.PidSet1A4(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A4(1).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A4(3).ToString) / 100).ToString("F2")
                Else
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A4(2).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A4(4).ToString) / 100).ToString("F2")
                End If
                DB1ATxBx.Text = (ControlMain.PidSet1A4(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1ATxBx.Text = (ControlMain.PidSet1A4(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                PB1BTxBx.Text = (ControlMain.PidSet1B4(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B4(1).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B4(3).ToString) / 100).ToString("F2")
                Else
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B4(2).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B4(4).ToString) / 100).ToString("F2")
                End If
                DB1BTxBx.Text = (ControlMain.PidSet1B4(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1BTxBx.Text = (ControlMain.PidSet1B4(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
            ' Index 4 is the last set handled; a sixth combo box entry would need its own Case
            ' here, or selecting it would leave the boxes unchanged.
            Case 4
                PB1ATxBx.Text = (ControlMain.PidSet1A5(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A5(1).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A5(3).ToString) / 100).ToString("F2")
                Else
                    Int1ATxBx.Text = (CDbl(ControlMain.PidSet1A5(2).ToString) / 100).ToString("F2")
                    Der1ATxBx.Text = (CDbl(ControlMain.PidSet1A5(4).ToString) / 100).ToString("F2")
                End If
                DB1ATxBx.Text = (ControlMain.PidSet1A5(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1ATxBx.Text = (ControlMain.PidSet1A5(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                PB1BTxBx.Text = (ControlMain.PidSet1B5(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B5(1).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B5(3).ToString) / 100).ToString("F2")
                Else
                    Int1BTxBx.Text = (CDbl(ControlMain.PidSet1B5(2).ToString) / 100).ToString("F2")
                    Der1BTxBx.Text = (CDbl(ControlMain.PidSet1B5(4).ToString) / 100).ToString("F2")
                End If
                DB1BTxBx.Text = (ControlMain.PidSet1B5(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His1BTxBx.Text = (ControlMain.PidSet1B5(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
        End Select  'PidSetSelect
    End Sub
End Class
