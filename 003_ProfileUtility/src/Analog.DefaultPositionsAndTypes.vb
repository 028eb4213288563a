' Fills in first-time screen coordinates for the analog display when the settings held in
' SetupInfoTemp have none yet. SetDefaultLabelPositions puts the heading text at a fixed point. It
' then walks the twenty-four channel check boxes in a fixed order and gives each checked channel
' one row, with a name, a value and a unit position. Slots 1 to 3 stack into a left column and
' slots 4 to 6 into a right column, and each column starts again at the top. The method reads and
' writes only SetupInfoTemp, and the class also declares a three-value edit-state enum and a
' window size-limit structure.
Partial Public Class Analog
    Inherits System.Windows.Forms.Form

#Region "Functions/Subroutines"

#Region "Default Label Position"

    ' sets old default locations to labels if they are both set to 0 otherwise if they are not set to 0 the code will do nothing.
    Private Sub SetDefaultLabelPositions()
        ' Any exception inside this block is swallowed by the empty Catch, so a failure partway
        ' leaves the earlier assignments in place and the later ones unmade; for example, when
        ' SetupInfoTemp is Nothing the guard below passes, the first assignment to F4TNameLeftPos
        ' throws, and the method ends with nothing changed.
        Try

            ' will hold true if SetupInfoTemp.AInLeftPos11 or SetupInfoTemp.F4TNameLeftPos does not equal 0
            Dim foundSetting As Boolean = False

            ' Checks if SetupInfoTemp is nothing and then checks AInLeftPos11 and F4TNameLeftPos to see if they equal 0. If both equal 0, foundSetting will be false else foundSetting will be true.
            If SetupInfoTemp IsNot Nothing AndAlso (SetupInfoTemp.AInLeftPos11 <> 0 Or SetupInfoTemp.F4TNameLeftPos <> 0) Then
                ' Any non-zero value in either field is taken to mean positions were already
                ' saved, so existing layouts are never overwritten; AndAlso keeps the field reads
                ' from running when SetupInfoTemp is Nothing.
                foundSetting = True
            End If

            ' foundSetting will stop code if either var != 0 is true.
            If foundSetting Then Return

            'F4TName
            SetupInfoTemp.F4TNameLeftPos = 300
            ' F4TNameLeftPos is always set to 300 just above, so after one full run the guard sees
            ' a non-zero value and later calls return at once, even when channel 11 is unchecked
            ' and AInLeftPos11 stays 0.
            SetupInfoTemp.F4TNameTopPos = 20
            ' The heading font size is fixed at 20 here and does not depend on how many channels
            ' are checked.
            SetupInfoTemp.F4TNameFontSize = 20
            ' currentRow counts only checked channels, so an unchecked box takes no row and the
            ' checked ones after it move up with no gap.
            Dim currentRow As Integer = 0 ' This will track the row number for positioning
            ' Every top coordinate is fourTag_TopPos plus currentRow times fourTag_LeftPos, so
            ' rows sit 30 apart starting at 70; the third checked channel, on row 2, gets 70 + 2 *
            ' 30 = 130.
            Dim fourTag_TopPos As Integer = 70 'top point
            Dim fourTag_LeftPos As Integer = 30 'spacing to go to the next row
            Dim fourTag_InLeftPos As Integer = 20 'left point
            ' In the left column each row puts the name at x 20, the value at x 150 and the unit
            ' at x 230, leaving 130 between name and value and 80 between value and unit.
            Dim fourTag_valueLeftPos As Integer = 150
            Dim fourTag_unitLeftPos As Integer = 230
            ' The right column keeps that same spacing shifted 480 further right: 20 + 480 = 500,
            ' 150 + 480 = 630 and 230 + 480 = 710.
            Dim fourTag_secondColumLeftPos As Integer = 500
            Dim fourTag_valueSecondColumLeftPos As Integer = 630
            Dim fourTag_unitSecondColumLeftPos As Integer = 710

            ' --- Slot 1 ---
            If SetupInfoTemp.SlotCkBx11 = True Then
                ' Name, value and unit all get the same top so the three texts line up on one row;
                ' an unchecked channel's fields are not touched and keep whatever values they
                ' already held.
                SetupInfoTemp.AInLeftPos11 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos11 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos11 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos11 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos11 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos11 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                ' Advancing only inside the If is what closes the gaps; moving this increment
                ' outside would leave a blank row for each unchecked box.
                currentRow += 1
            End If
            ' Worked case: with 11 unchecked and 12 checked, channel 12 lands on row 0 at top 70,
            ' the spot channel 11 would have used.
            If SetupInfoTemp.SlotCkBx12 = True Then
                SetupInfoTemp.AInLeftPos12 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos12 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos12 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos12 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos12 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos12 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            ' The four channels of a slot are tested in order 1 to 4, so within a slot a
            ' lower-numbered checked channel always sits above a higher one.
            If SetupInfoTemp.SlotCkBx13 = True Then
                SetupInfoTemp.AInLeftPos13 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos13 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos13 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos13 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos13 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos13 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx14 = True Then
                SetupInfoTemp.AInLeftPos14 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos14 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos14 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos14 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos14 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos14 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If

            ' --- Slot 2 ---
            If SetupInfoTemp.SlotCkBx21 = True Then
                ' Slot 2 continues the same left column, so its first checked channel follows the
                ' last checked slot 1 channel instead of restarting at 70.
                SetupInfoTemp.AInLeftPos21 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos21 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos21 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos21 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos21 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos21 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx22 = True Then
                SetupInfoTemp.AInLeftPos22 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos22 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos22 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos22 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos22 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos22 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx23 = True Then
                SetupInfoTemp.AInLeftPos23 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos23 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos23 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos23 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos23 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos23 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            ' Channel 24 closes slot 2; whatever row it takes, the next checked left-column
            ' channel comes from slot 3.
            If SetupInfoTemp.SlotCkBx24 = True Then
                SetupInfoTemp.AInLeftPos24 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos24 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos24 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos24 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos24 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos24 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If

            ' --- Slot 3 ---
            If SetupInfoTemp.SlotCkBx31 = True Then
                ' Slot 3 still shares the left column; with all twelve channels of slots 1 to 3
                ' checked, currentRow runs 0 to 11 and the last row sits at 70 + 11 * 30 = 400,
                ' with no upper limit applied.
                SetupInfoTemp.AInLeftPos31 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos31 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos31 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos31 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos31 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos31 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx32 = True Then
                SetupInfoTemp.AInLeftPos32 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos32 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos32 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos32 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos32 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos32 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx33 = True Then
                SetupInfoTemp.AInLeftPos33 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos33 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos33 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos33 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos33 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos33 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            ' Channel 34 is the last in the left column; currentRow after it equals the left
            ' column's row count, and the reset that follows discards it.
            If SetupInfoTemp.SlotCkBx34 = True Then
                SetupInfoTemp.AInLeftPos34 = fourTag_InLeftPos
                SetupInfoTemp.AInTopPos34 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos34 = fourTag_valueLeftPos
                SetupInfoTemp.AinValueTopPos34 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos34 = fourTag_unitLeftPos
                SetupInfoTemp.AinUnitTopPos34 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If

            ' --- Slot 4 ---
            currentRow = 0
            ' currentRow was reset to 0 just above, so slot 4 starts the right column back at top
            ' 70 however many left-column rows were used; without the reset the right column would
            ' begin below the left one's last row.
            If SetupInfoTemp.SlotCkBx41 = True Then
                ' Right-column channels take the second set of x values but the same row
                ' arithmetic as the left column.
                SetupInfoTemp.AInLeftPos41 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos41 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos41 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos41 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos41 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos41 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx42 = True Then
                SetupInfoTemp.AInLeftPos42 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos42 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos42 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos42 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos42 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos42 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx43 = True Then
                SetupInfoTemp.AInLeftPos43 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos43 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos43 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos43 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos43 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos43 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx44 = True Then
                SetupInfoTemp.AInLeftPos44 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos44 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos44 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos44 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos44 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos44 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If

            ' --- Slot 5 ---
            If SetupInfoTemp.SlotCkBx51 = True Then
                ' Slot 5 carries on under slot 4, so if only 41 and 51 are checked in the right
                ' column, channel 51 sits on row 1 at top 100.
                SetupInfoTemp.AInLeftPos51 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos51 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos51 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos51 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos51 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos51 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx52 = True Then
                SetupInfoTemp.AInLeftPos52 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos52 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos52 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos52 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos52 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos52 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx53 = True Then
                SetupInfoTemp.AInLeftPos53 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos53 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos53 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos53 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos53 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos53 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            ' Slot 5 uses the right-column x values too, so a channel here never shares a left
            ' coordinate with any channel from slots 1 to 3.
            If SetupInfoTemp.SlotCkBx54 = True Then
                SetupInfoTemp.AInLeftPos54 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos54 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos54 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos54 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos54 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos54 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If

            ' --- Slot 6 ---
            If SetupInfoTemp.SlotCkBx61 = True Then
                ' Slot 6 ends the right column; as on the left, twelve checked channels put the
                ' last row at top 400.
                SetupInfoTemp.AInLeftPos61 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos61 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos61 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos61 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos61 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos61 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx62 = True Then
                SetupInfoTemp.AInLeftPos62 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos62 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos62 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos62 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos62 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos62 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx63 = True Then
                SetupInfoTemp.AInLeftPos63 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos63 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos63 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos63 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos63 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos63 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                currentRow += 1
            End If
            If SetupInfoTemp.SlotCkBx64 = True Then
                SetupInfoTemp.AInLeftPos64 = fourTag_secondColumLeftPos
                SetupInfoTemp.AInTopPos64 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinValueLeftPos64 = fourTag_valueSecondColumLeftPos
                SetupInfoTemp.AinValueTopPos64 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                SetupInfoTemp.AinUnitLeftPos64 = fourTag_unitSecondColumLeftPos
                SetupInfoTemp.AinUnitTopPos64 = fourTag_TopPos + (currentRow * fourTag_LeftPos)
                ' After the last channel the method ends; its only output is the fields written on
                ' SetupInfoTemp, and it returns no count of placed rows.
                currentRow += 1
            End If
        Catch ex As Exception
        End Try


    End Sub
#End Region


#End Region

    ''' <summary>
    ''' Backed by Integer with None as 0, so a field of this type that was never assigned reads as
    ''' None.
    ''' </summary>
    Public Enum EditState As Integer
        None = 0
        Moving = 1
        FontEditing = 2
    End Enum

    ''' <summary>
    ''' The five Point fields follow the order of the Win32 MINMAXINFO structure sent with
    ''' WM_GETMINMAXINFO, so that order must be kept for the layout to match when such a message is
    ''' read into it.
    ''' </summary>
    Private Structure MINMAXINFO
        Public ptReserved As Point
        ''' <summary>
        ''' As in the Win32 definition, ptMaxSize and ptMaxPosition describe the maximized window,
        ''' while the two track sizes bound how small or large the user can drag it.
        ''' </summary>
        Public ptMaxSize As Point
        Public ptMaxPosition As Point
        Public ptMinTrackSize As Point
        Public ptMaxTrackSize As Point
    End Structure

End Class
