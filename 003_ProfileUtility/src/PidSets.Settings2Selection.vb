' Fills the second group of settings text boxes from one of five stored slots when the user picks
' an entry in PidSetCmBx2. Each slot is a pair of arrays on ControlMain, an A array and a B array,
' shown at once in the A and B boxes. Positions 0, 5 and 6 are scaled by ControlMain.F4Divisor2
' and formatted with ControlMain.DecString2, while the Int and Der boxes are divided by 100 and
' shown with two decimals. ControlMain.PIDUnits decides which pair of array positions feeds the
' Int and Der boxes.
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the selected index changes, including changes made from code, so the boxes
    ''' follow the selected slot. This handler only reads the ControlMain arrays and writes nothing
    ''' back to them.
    ''' </summary>
    Private Sub PidSetCmBx2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles PidSetCmBx2.SelectedIndexChanged


        ' Index 0 maps to the arrays ending in 1, index 1 to those ending in 2, and so on up to
        ' index 4 and the arrays ending in 5. Any other index, such as -1 when nothing is
        ' selected, matches no case and leaves the boxes showing their previous values.
        Select Case PidSetCmBx2.SelectedIndex

            Case 0
                ' The divisor turns the stored whole number into display units. For example, a
                ' stored 1234 with a divisor of 10 and a format string of "F1" shows as 123.4. The
                ' same divisor and format serve positions 0, 5 and 6 of every array, so changing
                ' either on ControlMain changes all of those boxes together.
                PB2ATxBx.Text = (ControlMain.PidSet2A1(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                ' When PIDUnits equals 1, the Int and Der boxes read positions 1 and 3. For any
                ' other value they read positions 2 and 4. Each array keeps both pairs, so the
                ' units setting only chooses which stored pair is displayed.
                If ControlMain.PIDUnits = 1 Then
                    ' The element is turned into text and then divided by 100, which relies on
                    ' Visual Basic converting that text back to a number for the division. A
                    ' stored 250 becomes "250", then 2.5, and shows as "2.50". The F2 format is
                    ' fixed here and does not follow DecString2.
                    Int2ATxBx.Text = (((ControlMain.PidSet2A1(1)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A1(3)).ToString) / 100).ToString("F2")
                Else
                    ' Same scaling by 100 and F2 format as the other units branch, applied to
                    ' positions 2 and 4 instead.
                    Int2ATxBx.Text = (((ControlMain.PidSet2A1(2)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A1(4)).ToString) / 100).ToString("F2")
                End If


                DB2ATxBx.Text = (ControlMain.PidSet2A1(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2ATxBx.Text = (ControlMain.PidSet2A1(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                ' The B array of the same slot fills the B boxes with the identical layout:
                ' position 0 to PB, 5 to DB and 6 to His, each scaled by F4Divisor2.
                PB2BTxBx.Text = (ControlMain.PidSet2B1(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                ' PIDUnits is checked again for the B array, so A and B use the same pair of
                ' positions for their Int and Der boxes.
                If ControlMain.PIDUnits = 1 Then
                    Int2BTxBx.Text = (((ControlMain.PidSet2B1(1)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B1(3)).ToString) / 100).ToString("F2")
                Else
                    Int2BTxBx.Text = (((ControlMain.PidSet2B1(2)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B1(4)).ToString) / 100).ToString("F2")
                End If

                DB2BTxBx.Text = (ControlMain.PidSet2B1(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)


                His2BTxBx.Text = (ControlMain.PidSet2B1(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)


            ' Each remaining case repeats the Case 0 steps exactly and differs only in which A and
            ' B arrays it reads. A change to the layout or scaling has to be made in all five
            ' cases to keep the slots consistent.
            Case 1
                PB2ATxBx.Text = (ControlMain.PidSet2A2(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2ATxBx.Text = (((ControlMain.PidSet2A2(1)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A2(3)).ToString) / 100).ToString("F2")
                Else
                    Int2ATxBx.Text = (((ControlMain.PidSet2A2(2)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A2(4)).ToString) / 100).ToString("F2")
                End If

                DB2ATxBx.Text = (ControlMain.PidSet2A2(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2ATxBx.Text = (ControlMain.PidSet2A2(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)


                PB2BTxBx.Text = (ControlMain.PidSet2B2(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2BTxBx.Text = (((ControlMain.PidSet2B2(1)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B2(3)).ToString) / 100).ToString("F2")
                Else
                    Int2BTxBx.Text = (((ControlMain.PidSet2B2(2)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B2(4)).ToString) / 100).ToString("F2")
                End If

                DB2BTxBx.Text = (ControlMain.PidSet2B2(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)


                His2BTxBx.Text = (ControlMain.PidSet2B2(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

            Case 2
                PB2ATxBx.Text = (ControlMain.PidSet2A3(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2ATxBx.Text = (((ControlMain.PidSet2A3(1)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A3(3)).ToString) / 100).ToString("F2")
                Else
                    Int2ATxBx.Text = (((ControlMain.PidSet2A3(2)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A3(4)).ToString) / 100).ToString("F2")
                End If

                DB2ATxBx.Text = (ControlMain.PidSet2A3(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2ATxBx.Text = (ControlMain.PidSet2A3(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                PB2BTxBx.Text = (ControlMain.PidSet2B3(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2BTxBx.Text = (((ControlMain.PidSet2B3(1)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B3(3)).ToString) / 100).ToString("F2")
                Else
                    Int2BTxBx.Text = (((ControlMain.PidSet2B3(2)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B3(4)).ToString) / 100).ToString("F2")
                End If

                DB2BTxBx.Text = (ControlMain.PidSet2B3(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2BTxBx.Text = (ControlMain.PidSet2B3(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

            Case 3
                PB2ATxBx.Text = (ControlMain.PidSet2A4(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2ATxBx.Text = (((ControlMain.PidSet2A4(1)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A4(3)).ToString) / 100).ToString("F2")
                Else
                    Int2ATxBx.Text = (((ControlMain.PidSet2A4(2)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A4(4)).ToString) / 100).ToString("F2")
                End If

                DB2ATxBx.Text = (ControlMain.PidSet2A4(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2ATxBx.Text = (ControlMain.PidSet2A4(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                PB2BTxBx.Text = (ControlMain.PidSet2B4(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2BTxBx.Text = (((ControlMain.PidSet2B4(1)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B4(3)).ToString) / 100).ToString("F2")
                Else
                    Int2BTxBx.Text = (((ControlMain.PidSet2B4(2)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B4(4)).ToString) / 100).ToString("F2")
                End If

                DB2BTxBx.Text = (ControlMain.PidSet2B4(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2BTxBx.Text = (ControlMain.PidSet2B4(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

            ' Index 4 is the last handled value, so combo box entries beyond the fifth would leave
            ' the boxes unchanged.
            Case 4
                PB2ATxBx.Text = (ControlMain.PidSet2A5(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2ATxBx.Text = (((ControlMain.PidSet2A5(1)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A5(3)).ToString) / 100).ToString("F2")
                Else
                    Int2ATxBx.Text = (((ControlMain.PidSet2A5(2)).ToString) / 100).ToString("F2")
                    Der2ATxBx.Text = (((ControlMain.PidSet2A5(4)).ToString) / 100).ToString("F2")
                End If

                DB2ATxBx.Text = (ControlMain.PidSet2A5(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                His2ATxBx.Text = (ControlMain.PidSet2A5(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                PB2BTxBx.Text = (ControlMain.PidSet2B5(0) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                If ControlMain.PIDUnits = 1 Then
                    Int2BTxBx.Text = (((ControlMain.PidSet2B5(1)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B5(3)).ToString) / 100).ToString("F2")
                Else
                    Int2BTxBx.Text = (((ControlMain.PidSet2B5(2)).ToString) / 100).ToString("F2")
                    Der2BTxBx.Text = (((ControlMain.PidSet2B5(4)).ToString) / 100).ToString("F2")
                End If

                DB2BTxBx.Text = (ControlMain.PidSet2B5(5) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

                ' His2BTxBx is the last box set in every case, so after this line all ten A and B
                ' boxes show the chosen slot.
                His2BTxBx.Text = (ControlMain.PidSet2B5(6) / ControlMain.F4Divisor2).ToString(ControlMain.DecString2)

        End Select

    End Sub

End Class
