' Fills the main form's DataGridView1, and for the first six slots also WebGridView2, with entries
' for numbered setup slots 1 to 50, then removes trailing rows with no name. GridView shows the
' progress label and bar, calls ReadSetup.InfoFile, and then goes through the slots in fixed
' order. A slot whose SetupInfo has a SaveFlag and passes CheckComArray.Formatch for its own
' number goes to AddNewRow.AddRow together with the AxMbaxp control of the same number; any other
' slot gets blank placeholder rows. All state lives in shared members of MainStartup, and nothing
' clears the grids first, so new rows are appended after whatever is already there. After the last
' slot the progress indicators are hidden again and the trailing-row trim runs.
Imports System.Drawing.Drawing2D
Public Class Populate
    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are MainStartup's SetupInfo1 to
    ''' SetupInfo50 and AxMbaxp1 to AxMbaxp50, and its output is rows appended to the two grids.
    ''' Because it appends, calling it twice without clearing the grids in between adds a second set
    ''' of slot rows below the first.
    ''' </summary>
    Public Shared Sub GridView()

        ' An exception at any step ends the method; the Catch reports it and hides the progress
        ' indicators. Slots after that point get no row.
        Try
            Dim Plocation As Short = MainStartup.DataGridView1.RowCount + 1
            Dim Tb = New TabPage
            ' New String(8) sets the upper bound, not the length, so this array holds nine empty
            ' strings. Rows.Add fills cells in column order from the array's values. Each call
            ' makes a separate new row, so one array serves every blank DataGridView1 row added
            ' below.
            Dim NewRow() As String = New String(8) {"", "", "", "", "", "", "", "", ""}
            ' Upper bound 7 gives eight empty strings. This array is only used for WebGridView2,
            ' and only in the else branches of slots 1 to 6.
            Dim NewRow2() As String = New String(7) {"", "", "", "", "", "", "", ""}

            ' The indicators are shown before any slot work. They are hidden at the end of the Try
            ' on success and in the Catch on failure, so both paths leave them hidden.
            MainStartup.ProgressBarLabel1.Visible = True
            MainStartup.DataViewProgressBar1.Visible = True
            ' Runs before any SetupInfo member is tested. Every slot check below reads the objects
            ' only after this call returns, so moving it later would make the early slots test
            ' whatever state existed before the call.
            ReadSetup.InfoFile()


            ' The same test is repeated for each slot n from 1 to 50: SetupInfon must have a
            ' SaveFlag, and CheckComArray.Formatch(SetupInfon, n) must return True. Because VB's
            ' And does not short-circuit, Formatch is called for every slot, including slots whose
            ' SaveFlag is Nothing, and any exception it raises ends the whole method.
            If MainStartup.SetupInfo1.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo1, 1) = True Then
                ' The control and the setup object always carry the same number as the slot, and
                ' that number is also passed to Formatch above. Copying a block for a new slot
                ' means changing all four numbers together, or a control gets paired with another
                ' slot's setup.
                AddNewRow.AddRow(MainStartup.AxMbaxp1, MainStartup.SetupInfo1)

                If MainStartup.AxMbaxp1 IsNot Nothing Then

                End If
            Else
                ' Example: if SetupInfo1.SaveFlag is Nothing, Formatch still runs, the condition
                ' is False, and slot 1 adds one nine-cell blank row here and one eight-cell blank
                ' row to WebGridView2.
                MainStartup.DataGridView1.Rows.Add(NewRow)

                ' WebGridView2 gets a blank row only in this branch and only for slots 1 to 6. A
                ' slot that passes its check adds nothing here directly; anything it contributes
                ' to that grid must come from AddRow.
                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            If MainStartup.SetupInfo2.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo2, 2) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp2, MainStartup.SetupInfo2)

                If MainStartup.AxMbaxp2 IsNot Nothing Then

                End If
            Else
                ' Slot 2 follows the same pattern as slot 1. A SaveFlag that is set is not enough
                ' on its own: if Formatch(SetupInfo2, 2) returns False, the slot still falls
                ' through to these blank rows.
                MainStartup.DataGridView1.Rows.Add(NewRow)

                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            If MainStartup.SetupInfo3.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo3, 3) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp3, MainStartup.SetupInfo3)

                If MainStartup.AxMbaxp3 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            If MainStartup.SetupInfo4.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo4, 4) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp4, MainStartup.SetupInfo4)

                If MainStartup.AxMbaxp4 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            If MainStartup.SetupInfo5.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo5, 5) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp5, MainStartup.SetupInfo5)

                If MainStartup.AxMbaxp5 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            If MainStartup.SetupInfo6.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo6, 6) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp6, MainStartup.SetupInfo6)

                If MainStartup.AxMbaxp6 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

                MainStartup.WebGridView2.Rows.Add(NewRow2)
            End If

            ' From slot 7 onward, the else branch writes only to DataGridView1. For slots 7 to 50,
            ' WebGridView2 receives nothing from this method except through AddRow.
            If MainStartup.SetupInfo7.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo7, 7) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp7, MainStartup.SetupInfo7)

                If MainStartup.AxMbaxp7 IsNot Nothing Then

                End If
            Else
                ' A failed check for slots 7 to 50 adds exactly one nine-cell blank row to
                ' DataGridView1. These blank rows are among those the trim loop at the end can
                ' remove if they sit at the bottom of the grid.
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo8.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo8, 8) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp8, MainStartup.SetupInfo8)

                If MainStartup.AxMbaxp8 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo9.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo9, 9) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp9, MainStartup.SetupInfo9)

                If MainStartup.AxMbaxp9 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo10.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo10, 10) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp10, MainStartup.SetupInfo10)

                If MainStartup.AxMbaxp10 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo11.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo11, 11) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp11, MainStartup.SetupInfo11)

                If MainStartup.AxMbaxp11 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo12.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo12, 12) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp12, MainStartup.SetupInfo12)

                If MainStartup.AxMbaxp12 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo13.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo13, 13) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp13, MainStartup.SetupInfo13)

                If MainStartup.AxMbaxp13 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo14.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo14, 14) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp14, MainStartup.SetupInfo14)

                If MainStartup.AxMbaxp14 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo15.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo15, 15) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp15, MainStartup.SetupInfo15)

                If MainStartup.AxMbaxp15 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo16.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo16, 16) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp16, MainStartup.SetupInfo16)

                If MainStartup.AxMbaxp16 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo17.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo17, 17) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp17, MainStartup.SetupInfo17)

                If MainStartup.AxMbaxp17 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo18.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo18, 18) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp18, MainStartup.SetupInfo18)

                If MainStartup.AxMbaxp18 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If
            If MainStartup.SetupInfo19.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo19, 19) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp19, MainStartup.SetupInfo19)

                If MainStartup.AxMbaxp19 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If
            If MainStartup.SetupInfo20.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo20, 20) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp20, MainStartup.SetupInfo20)

                If MainStartup.AxMbaxp20 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo21.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo21, 21) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp21, MainStartup.SetupInfo21)

                If MainStartup.AxMbaxp21 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo22.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo22, 22) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp22, MainStartup.SetupInfo22)

                If MainStartup.AxMbaxp22 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo23.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo23, 23) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp23, MainStartup.SetupInfo23)

                If MainStartup.AxMbaxp23 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo24.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo24, 24) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp24, MainStartup.SetupInfo24)

                If MainStartup.AxMbaxp24 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo25.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo25, 25) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp25, MainStartup.SetupInfo25)

                If MainStartup.AxMbaxp25 IsNot Nothing Then

                End If
            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            ' From slot 26 onward, the block is only the check, the AddRow call and the blank-row
            ' fallback. Slots still run strictly in order, 26 through 50, after slots 1 to 25.
            If MainStartup.SetupInfo26.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo26, 26) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp26, MainStartup.SetupInfo26)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo27.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo27, 27) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp27, MainStartup.SetupInfo27)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo28.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo28, 28) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp28, MainStartup.SetupInfo28)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo29.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo29, 29) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp29, MainStartup.SetupInfo29)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo30.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo30, 30) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp30, MainStartup.SetupInfo30)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo31.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo31, 31) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp31, MainStartup.SetupInfo31)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo32.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo32, 32) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp32, MainStartup.SetupInfo32)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo33.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo33, 33) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp33, MainStartup.SetupInfo33)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo34.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo34, 34) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp34, MainStartup.SetupInfo34)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo35.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo35, 35) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp35, MainStartup.SetupInfo35)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo36.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo36, 36) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp36, MainStartup.SetupInfo36)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo37.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo37, 37) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp37, MainStartup.SetupInfo37)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo38.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo38, 38) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp38, MainStartup.SetupInfo38)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo39.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo39, 39) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp39, MainStartup.SetupInfo39)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo40.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo40, 40) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp40, MainStartup.SetupInfo40)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo41.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo41, 41) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp41, MainStartup.SetupInfo41)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo42.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo42, 42) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp42, MainStartup.SetupInfo42)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo43.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo43, 43) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp43, MainStartup.SetupInfo43)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo44.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo44, 44) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp44, MainStartup.SetupInfo44)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo45.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo45, 45) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp45, MainStartup.SetupInfo45)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo46.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo46, 46) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp46, MainStartup.SetupInfo46)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo47.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo47, 47) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp47, MainStartup.SetupInfo47)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)

            End If

            If MainStartup.SetupInfo48.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo48, 48) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp48, MainStartup.SetupInfo48)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)
            End If

            If MainStartup.SetupInfo49.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo49, 49) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp49, MainStartup.SetupInfo49)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)
            End If

            ' Slot 50 is the last slot read. No SetupInfo or AxMbaxp number above 50 is touched,
            ' so adding a slot means adding another block here, before the progress indicators are
            ' hidden.
            If MainStartup.SetupInfo50.SaveFlag IsNot Nothing _
           And CheckComArray.Formatch(MainStartup.SetupInfo50, 50) = True Then
                AddNewRow.AddRow(MainStartup.AxMbaxp50, MainStartup.SetupInfo50)

            Else
                MainStartup.DataGridView1.Rows.Add(NewRow)
            End If

            ' The indicators are hidden before the trim loop runs. An exception thrown during the
            ' trim still reaches the Catch, which sets them hidden again.
            MainStartup.DataViewProgressBar1.Visible = False
            MainStartup.ProgressBarLabel1.Visible = False


            ' Index of the last row. For an empty grid this is -1, and the For below runs zero
            ' times, so nothing is removed.
            Dim index As Integer = MainStartup.DataGridView1.Rows.Count - 1
            ' The upper bound is evaluated once, at the starting index. The loop variable i is
            ' never read: each pass looks at the current last row through index, and the loop ends
            ' either by Exit For or after index + 1 passes.
            For i As Integer = 0 To index
                ' A row is removed only if it is the current last row, its F4tName cell compares
                ' equal to the empty string, and it is not row 0. In VB's comparison a Nothing
                ' cell value also equals "", so cells that were never set count as empty. The
                ' index > 0 test means the first row is never removed, even when it is blank.
                If MainStartup.DataGridView1.Rows.Item(index).Cells("F4tName").Value = "" _
                And index > 0 Then
                    ' The removed row is always the last one, so no other row moves. Decrementing
                    ' index keeps it pointing at the new last row for the next pass.
                    MainStartup.DataGridView1.Rows.RemoveAt(index)
                    index -= 1
                Else
                    ' Trimming stops at the first named row found from the bottom. Blank rows
                    ' above it stay. Example with five rows named A, "", B, "", "": rows 4 and 3
                    ' are removed, row 2 (B) stops the loop, and the blank row 1 remains.
                    Exit For
                End If
            Next
        Catch ex As Exception
            MainStartup.DataViewProgressBar1.Visible = False
            MainStartup.ProgressBarLabel1.Visible = False
            ' Only the exception's message is shown. Rows added before the failure stay in the
            ' grids, because nothing removes them here. The trim loop is skipped if the failure
            ' happened before it.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
