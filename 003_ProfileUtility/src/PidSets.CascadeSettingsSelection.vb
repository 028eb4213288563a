' Shows one of five stored parameter sets for two channels, 3A and 3B, whenever the selection in
' PidSetCmBx3 changes. The selected index picks a matching pair of ControlMain arrays,
' PidSet3A1/PidSet3B1 through PidSet3A5/PidSet3B5. Values from those arrays are scaled and
' formatted into the PB, Int, Der, DB and His text boxes of each channel. The form only reads
' ControlMain's arrays, F4Divisor1, DecString1 and PIDUnits and never writes them. Those arrays
' must already hold at least seven elements before the selection changes, because indexes 0
' through 6 are read.
Partial Public Class PidSets
    Inherits Form

    ''' <summary>
    ''' Runs on every change of SelectedIndex, including changes made from code, not only on user
    ''' clicks. When nothing is selected, SelectedIndex is -1 and no case matches, so every text box
    ''' keeps whatever it showed before.
    ''' </summary>
    Private Sub PidSetCmBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PidSetCmBx3.SelectedIndexChanged
        Dim SelectedPidSet As Integer
        SelectedPidSet = PidSetCmBx3.SelectedIndex
        ' Index 0 maps to the arrays numbered 1, index 1 to those numbered 2, and so on up to
        ' index 4 and the arrays numbered 5. There is no Case Else, so any index above 4 leaves
        ' the boxes unchanged.
        Select Case SelectedPidSet

            Case 0
                ' The value at index 0 is divided by ControlMain.F4Divisor1 and formatted with
                ' ControlMain.DecString1, so the decimals shown follow those shared settings. For
                ' example, if the divisor were 10 and the format "F1", a stored 255 would show as
                ' 25.5.
                PB3ATxBx.Text = (ControlMain.PidSet3A1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                ' Only a PIDUnits of exactly 1 takes this branch, and it reads indexes 1 and 3.
                ' Every other value, not just 0, falls to the Else branch, which reads indexes 2
                ' and 4. Each array therefore keeps both unit forms of Int and Der side by side.
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    ' The element is turned into text and parsed back by CDbl, both under the
                    ' current culture, then divided by a fixed 100 and shown with two decimals.
                    ' For example, a stored 1234 shows as 12.34. Unlike PB, this scaling ignores
                    ' F4Divisor1.
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A1(1).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A1(3).ToString)/100).ToString("F2")
                Else
                    ' Same /100 and "F2" scaling as the MB/Sec branch, applied to the other unit's
                    ' slots at indexes 2 and 4.
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A1(2).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A1(4).ToString)/100).ToString("F2")
                End If
                ' Index 5 (DB) and index 6 (His) use the same divisor and format string as PB at
                ' index 0. A change to that scaling rule has to be applied to all three.
                DB3ATxBx.Text = (ControlMain.PidSet3A1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3ATxBx.Text = (ControlMain.PidSet3A1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


                ' The B array has the same seven-slot layout as the A array and fills the parallel
                ' B boxes. The PIDUnits test is repeated here because the A and B branches are
                ' independent.
                PB3BTxBx.Text = (ControlMain.PidSet3B1(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B1(1).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B1(3).ToString)/100).ToString("F2")
                Else
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B1(2).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B1(4).ToString)/100).ToString("F2")
                End If
                DB3BTxBx.Text = (ControlMain.PidSet3B1(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3BTxBx.Text = (ControlMain.PidSet3B1(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)

            ' Cases 1 through 4 repeat case 0 line for line, with only the array number changed.
            ' Any change to the slot layout or scaling has to be made in all five cases and for
            ' both A and B.
            Case 1
                PB3ATxBx.Text = (ControlMain.PidSet3A2(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A2(1).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A2(3).ToString)/100).ToString("F2")
                Else
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A2(2).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A2(4).ToString)/100).ToString("F2")
                End If
                DB3ATxBx.Text = (ControlMain.PidSet3A2(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3ATxBx.Text = (ControlMain.PidSet3A2(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


                PB3BTxBx.Text = (ControlMain.PidSet3B2(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B2(1).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B2(3).ToString)/100).ToString("F2")
                Else
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B2(2).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B2(4).ToString)/100).ToString("F2")
                End If
                DB3BTxBx.Text = (ControlMain.PidSet3B2(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3BTxBx.Text = (ControlMain.PidSet3B2(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)

            ' Index 2 reads the arrays numbered 3. The slot meanings are the same as in case 0.
            Case 2
                PB3ATxBx.Text = (ControlMain.PidSet3A3(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A3(1).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A3(3).ToString)/100).ToString("F2")
                Else
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A3(2).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A3(4).ToString)/100).ToString("F2")
                End If
                DB3ATxBx.Text = (ControlMain.PidSet3A3(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3ATxBx.Text = (ControlMain.PidSet3A3(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


                PB3BTxBx.Text = (ControlMain.PidSet3B3(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B3(1).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B3(3).ToString)/100).ToString("F2")
                Else
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B3(2).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B3(4).ToString)/100).ToString("F2")
                End If
                DB3BTxBx.Text = (ControlMain.PidSet3B3(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3BTxBx.Text = (ControlMain.PidSet3B3(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


            ' Index 3 reads the arrays numbered 4. The slot meanings are the same as in case 0.
            Case 3
                PB3ATxBx.Text = (ControlMain.PidSet3A4(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A4(1).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A4(3).ToString)/100).ToString("F2")
                Else
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A4(2).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A4(4).ToString)/100).ToString("F2")
                End If
                DB3ATxBx.Text = (ControlMain.PidSet3A4(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3ATxBx.Text = (ControlMain.PidSet3A4(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


                PB3BTxBx.Text = (ControlMain.PidSet3B4(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B4(1).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B4(3).ToString)/100).ToString("F2")
                Else
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B4(2).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B4(4).ToString)/100).ToString("F2")
                End If
                DB3BTxBx.Text = (ControlMain.PidSet3B4(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3BTxBx.Text = (ControlMain.PidSet3B4(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)

            ' Index 4 reads the arrays numbered 5 and is the last set handled. Adding a sixth
            ' combo box entry would need a new case and a new pair of ControlMain arrays.
            Case 4
                PB3ATxBx.Text = (ControlMain.PidSet3A5(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A5(1).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A5(3).ToString)/100).ToString("F2")
                Else
                    Int3ATxBx.Text = (CDbl(ControlMain.PidSet3A5(2).ToString)/100).ToString("F2")
                    Der3ATxBx.Text = (CDbl(ControlMain.PidSet3A5(4).ToString)/100).ToString("F2")
                End If
                DB3ATxBx.Text = (ControlMain.PidSet3A5(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3ATxBx.Text = (ControlMain.PidSet3A5(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)


                PB3BTxBx.Text = (ControlMain.PidSet3B5(0) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                If ControlMain.PIDUnits = 1 Then         ' 0 = V/O_S, 1 = MB/Sec
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B5(1).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B5(3).ToString)/100).ToString("F2")
                Else
                    Int3BTxBx.Text = (CDbl(ControlMain.PidSet3B5(2).ToString)/100).ToString("F2")
                    Der3BTxBx.Text = (CDbl(ControlMain.PidSet3B5(4).ToString)/100).ToString("F2")
                End If
                ' After this block, all ten 3A and 3B boxes reflect the selected set, since each
                ' case writes every box on both channels.
                DB3BTxBx.Text = (ControlMain.PidSet3B5(5) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)
                His3BTxBx.Text = (ControlMain.PidSet3B5(6) / ControlMain.F4Divisor1).ToString(ControlMain.DecString1)

        End Select


    End Sub

End Class
