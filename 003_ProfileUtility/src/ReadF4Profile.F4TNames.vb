Imports AxMBAXPLib

Partial Public Class ReadF4Profile

#Region "ReadProfileName Vars"
    Private Shared TempRslt As Integer   ' result code of a failed setup read
    Private Shared CommPace As Integer = 0 ' > 0 pauses DelayBetweenPoll between characters
    Private Const vbStx As String = ChrW(2)

#End Region

#Region "Read ProfileNames"
    ''' <summary>
    ''' Fills the profile list and the main screen's selector with the names of profile slots 1 to
    ''' 40, read in 14 Modbus holding-register blocks. Each name takes 20 registers, one character
    ''' per register. A 100-register block carries three names, at offsets 0, 40 and 80. Registers
    ''' 20 to 39 and 60 to 79 of each block are read but never used. ControlMain.ProfileNameArray
    ''' must have at least 40 elements, because slots are written by index up to 39.
    ''' </summary>
    Public Shared Sub F4TNames(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal Profile1 As Profile1, ByVal ProfileEditor As ProfileEditor)
        ' Any exception or timeout ends the read where it happens; an exception shows its message.
        ' The list box keeps the names added so far, the selector keeps its earlier items, and
        ' PauseSerialComPort is reset in every case.
        Try
            ' Both lists start empty so that a slot whose name is now blank does not keep a name
            ' from an earlier read.
            Profile1.ProfileListBx.Items.Clear()
            ' Clearing sets every slot to Nothing. The selector loop at the end treats Nothing
            ' like an empty string, so blank slots are left out there.
            Array.Clear(ControlMain.ProfileNameArray, 0, ControlMain.ProfileNameArray.Length)
            ' First block: 100 registers from ProfileNameAddr1 hold the names of profiles 1, 2 and
            ' 3. Every block in this method uses request slot 0, and each block's names are taken
            ' out before the next request is issued on that slot.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr1, 100, MainStartup.UpdateRate0)
            ' Triggers the exchange for slot 0 once. The loop below then polls IsBusy(0) until it
            ' clears or the count runs out.
            ComPort.UpdateOnce(0)
            ' Timeout counts loop passes, not time. The wait lasts up to TimeoutCount checks of
            ' IsBusy with no pause between them, so its length in time depends on how fast the
            ' loop spins.
            Dim Timeout As Integer = 0
            ' CommError is cleared first so an error left from an earlier read does not skip this
            ' wait.
            ControlMain.CommError = False
            ' In Visual Basic, And does not short-circuit, so IsBusy(0) is called on every check
            ' even after another test has already failed. If TimeoutCount is zero or below, the
            ' body never runs, no message appears and the registers below are parsed without any
            ' wait.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                ' The counter goes up once for each busy check. With TimeoutCount = 3, a request
                ' that is still busy on three checks takes Timeout to 1, then 2, then 3, and the
                ' third pass raises the error.
                Timeout = Timeout + 1
                ' The message appears at most once per block, on the pass where the count reaches
                ' its limit.
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 124 marks the first block, and the later blocks use 125 to 137 in
                    ' order. For example, 131 means block 8, profiles 22 to 24.
                    MessageBox.Show("124-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ' Setting the flag here, together with Timeout reaching the limit, ends the
                    ' loop on this pass. Finally does not reset CommError, so after a timeout the
                    ' flag is still True for the caller and for any later code that reads
                    ' ControlMain.CommError.
                    ControlMain.CommError = True
                End If
            End While
            ' CommError is cleared whenever the count stayed below the limit.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' Exit Try goes straight to Finally, so the Catch and the selector rebuild are both
            ' skipped. A timeout on this first block leaves the list box empty and every
            ' ProfileNameArray element Nothing, because no name has been parsed yet.
            If ControlMain.CommError Then Exit Try

            ' After a timeout the read stops above, so slot 0's registers are only parsed once the
            ' request has finished. Profile 1 is registers 0 to 19 of this block, so a name
            ' has at most 20 characters.
            Dim ProfileByte1_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            ' Null characters are removed wherever they appear, and only trailing spaces are cut;
            ' leading spaces stay. A name made only of nulls and spaces becomes empty, and its
            ' slot is left out. For example, 20 registers holding "Soak 1" followed by 14 nulls
            ' give "Soak 1".
            Dim ProfileByte1 As String = ProfileByte1_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' Only non-empty names are listed. The slot number in the text still follows the
            ' profile's position, so gaps in the numbering show which slots are blank.
            If Not ProfileByte1 = "" Then
                ' Entries read "slot:name", e.g. "1:Soak 1". The slot number comes from the name's
                ' position in the block, not from the controller.
                Profile1.ProfileListBx.Items.Add("1" & ":" & ProfileByte1)
                ' The array index is always the slot number minus one.
                ControlMain.ProfileNameArray(0) = "1" & ":" & ProfileByte1
            End If

            ' Profile 2 is registers 40 to 59 of the first block.
            Dim ProfileByte2_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            ' Profile 2 gets the same cleanup as profile 1. Leading spaces stay: two spaces, then
            ' "Oven", then 14 nulls give "  Oven", which is listed as "2:  Oven".
            Dim ProfileByte2 As String = ProfileByte2_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' If profile 2 is blank, index 1 stays Nothing, but profile 3 can still be listed, so
            ' the list box may show a "1:" entry followed directly by a "3:" entry.
            If Not ProfileByte2 = "" Then
                ' Entries are appended in slot order. An entry's position in the list box equals
                ' its slot minus one only while no earlier slot was blank.
                Profile1.ProfileListBx.Items.Add("2" & ":" & ProfileByte2)
                ' The selector loop at the end reads this same string from index 1, so for each
                ' slot the list box and the selector show identical text.
                ControlMain.ProfileNameArray(1) = "2" & ":" & ProfileByte2
            End If

            ' Profile 3 is registers 80 to 99, the last name in a 100-register block.
            Dim ProfileByte3_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            ' Registers 80 to 99 are the last 20 that the first request fetched, so this name ends
            ' exactly at the end of the 100-register block.
            Dim ProfileByte3 As String = ProfileByte3_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' After trimming, a slot that held only spaces or nulls counts as blank, the same as
            ' an unused one.
            If Not ProfileByte3 = "" Then
                Profile1.ProfileListBx.Items.Add("3" & ":" & ProfileByte3)
                ' Index 2 for slot 3 completes the first block. The next request reuses slot 0 and
                ' replaces these registers, so no block-one value can be read after this point.
                ControlMain.ProfileNameArray(2) = "3" & ":" & ProfileByte3
            End If

            ' Second block, from ProfileNameAddr2: profiles 4, 5 and 6 at the same offsets 0, 40
            ' and 80, error code 125.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr2, 100, MainStartup.UpdateRate0)
            ' This sends the second request once, so the wait that follows covers this exchange
            ' alone.
            ComPort.UpdateOnce(0)
            ' The counter is reset for each block so every block gets a full wait of its own.
            Timeout = 0
            ' CommError is already False here, because a True flag after block one would have left
            ' through Exit Try. Only IsBusy(0) and the counter can end this wait.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                ' Timeout starts again from zero for this block, so the count reflects only how
                ' long this second exchange stays busy.
                Timeout = Timeout + 1
                ' The error fires on the pass that brings Timeout to TimeoutCount. A request still
                ' busy after that many checks counts as failed, even if it would have finished one
                ' check later.
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 125 marks the second block. When it appears, profiles 1 to 3 have
                    ' already been read and any non-blank ones are in the list box.
                    MessageBox.Show("125-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ' The flag set here ends this loop, and the Exit Try below acts on it.
                    ControlMain.CommError = True
                End If
            End While
            ' A count below the limit means the loop ended because IsBusy(0) cleared, so this
            ' block counts as received.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' After a timeout here, the list box keeps at most the entries for slots 1 to 3, and
            ' ProfileNameArray indexes 3 to 39 stay Nothing. The selector is not rebuilt, so it
            ' keeps whatever items it had before this call.
            If ControlMain.CommError Then Exit Try

            ' Profile 4 is registers 0 to 19 of the second block, array index 3.
            Dim ProfileByte4_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            ' Profile 4 is cut the same 20 registers at offset 0. A 20-letter name with no nulls
            ' and no trailing spaces is kept whole.
            Dim ProfileByte4 As String = ProfileByte4_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' A blank profile 4 is simply left out, and the read goes on with profile 5 in the
            ' same block.
            If Not ProfileByte4 = "" Then
                Profile1.ProfileListBx.Items.Add("4" & ":" & ProfileByte4)
                ' For block b, counted from 1, the first name is slot 3b−2 at index 3b−3. Here b =
                ' 2 gives slot 4 at index 3.
                ControlMain.ProfileNameArray(3) = "4" & ":" & ProfileByte4
            End If

            ' Profile 5 is registers 40 to 59 of the second block. Registers 20 to 39, between
            ' names 4 and 5, are skipped.
            Dim ProfileByte5_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte5 As String = ProfileByte5_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' Only a name that is still non-empty after the nulls are removed and the trailing
            ' spaces are cut reaches the list.
            If Not ProfileByte5 = "" Then
                Profile1.ProfileListBx.Items.Add("5" & ":" & ProfileByte5)
                ' The middle name of block b is slot 3b−1 at index 3b−2. Here b = 2 gives slot 5
                ' at index 4.
                ControlMain.ProfileNameArray(4) = "5" & ":" & ProfileByte5
            End If

            ' Profile 6 is registers 80 to 99. The last name of block b is slot 3b at index 3b−1,
            ' so b = 2 gives slot 6 at index 5.
            Dim ProfileByte6_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte6 As String = ProfileByte6_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' A blank profile 6 leaves index 5 as Nothing, and the final selector loop skips it.
            If Not ProfileByte6 = "" Then
                Profile1.ProfileListBx.Items.Add("6" & ":" & ProfileByte6)
                ' Writing by fixed index means a name always lands in its own slot, whatever
                ' blanks come before it.
                ControlMain.ProfileNameArray(5) = "6" & ":" & ProfileByte6
            End If

            ' Third block, from ProfileNameAddr3: profiles 7, 8 and 9, error code 126.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr3, 100, MainStartup.UpdateRate0)
            ' This is the third request on slot 0. Its data replaces block two's registers, which
            ' have all been parsed above.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' Timeout was set back to 0 on the previous line, so this block gets the full
            ' TimeoutCount checks however long block two took.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                ' This limit check has the same shape as in every other block; only the code in
                ' the message differs.
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 126 means profiles 1 to 6 were read before this block failed.
                    MessageBox.Show("126-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A finished exchange leaves the count below the limit and the flag False.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves at most six list entries, one for each non-blank slot from 1
            ' to 6, and ProfileNameArray indexes 6 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 7 is the first name of block 3: slot 3×3−2 = 7, at array index 6.
            Dim ProfileByte7_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte7 As String = ProfileByte7_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' Because the test uses the trimmed text, a slot filled with spaces gives no entry,
            ' just like a slot filled with nulls.
            If Not ProfileByte7 = "" Then
                Profile1.ProfileListBx.Items.Add("7" & ":" & ProfileByte7)
                ' The label "7" comes from this line's fixed text, not from anything read off the
                ' controller.
                ControlMain.ProfileNameArray(6) = "7" & ":" & ProfileByte7
            End If

            ' Profile 8 is the middle name of block 3: registers 40 to 59, slot 3×3−1 = 8, index
            ' 7.
            Dim ProfileByte8_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte8 As String = ProfileByte8_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' A blank profile 8 leaves a gap between "7:" and "9:" in the list box.
            If Not ProfileByte8 = "" Then
                Profile1.ProfileListBx.Items.Add("8" & ":" & ProfileByte8)
                ' Index 7 is filled only when the name is non-empty; otherwise the Nothing from
                ' Array.Clear stays there.
                ControlMain.ProfileNameArray(7) = "8" & ":" & ProfileByte8
            End If

            ' Profile 9 ends block 3: registers 80 to 99, slot 9, index 8.
            Dim ProfileByte9_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte9 As String = ProfileByte9_0.Replace(vbNullChar, "").TrimEnd(" ")
            ' Once this test has run, all three names from block three have been taken out of slot
            ' 0 and the slot can be reused.
            If Not ProfileByte9 = "" Then
                Profile1.ProfileListBx.Items.Add("9" & ":" & ProfileByte9)
                ' Index 8 is the last index filled from the first three blocks, so nine of the 40
                ' slots are settled at this point.
                ControlMain.ProfileNameArray(8) = "9" & ":" & ProfileByte9
            End If

            ' Fourth block, from ProfileNameAddr4: profiles 10, 11 and 12, error code 127.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr4, 100, MainStartup.UpdateRate0)
            ' This is the fourth exchange. Each block is requested only after the previous one has
            ' been parsed, so there is never more than one request outstanding on slot 0.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The wait loop here has the same three exit conditions as in the first block.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 127 means profiles 1 to 9 were handled before this block failed.
                    MessageBox.Show("127-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A count below the limit marks a completed exchange, and the flag is cleared.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' On a timeout here, ProfileNameArray indexes 9 to 39 stay Nothing, and list entries
            ' exist only for slots 1 to 9.
            If ControlMain.CommError Then Exit Try

            ' Profile 10 is the first two-digit slot. Its list text is "10:" followed by the name,
            ' for example "10:Ramp".
            Dim ProfileByte10_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            ' A name in which nulls and letters alternate, such as "A", null, "B", becomes "AB",
            ' because Replace takes out every null and does not stop at the first one.
            Dim ProfileByte10 As String = ProfileByte10_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte10 = "" Then
                Profile1.ProfileListBx.Items.Add("10" & ":" & ProfileByte10)
                ' Block 4 gives b = 4, so the first name is slot 10 at index 9.
                ControlMain.ProfileNameArray(9) = "10" & ":" & ProfileByte10
            End If

            ' Profile 11 is registers 40 to 59 of block 4, at index 10.
            Dim ProfileByte11_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte11 As String = ProfileByte11_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte11 = "" Then
                Profile1.ProfileListBx.Items.Add("11" & ":" & ProfileByte11)
                ' The middle name of block 4 is slot 3×4−1 = 11, which matches the literal "11"
                ' used in the text.
                ControlMain.ProfileNameArray(10) = "11" & ":" & ProfileByte11
            End If

            ' Profile 12 is registers 80 to 99 of block 4, at index 11.
            Dim ProfileByte12_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte12 As String = ProfileByte12_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte12 = "" Then
                Profile1.ProfileListBx.Items.Add("12" & ":" & ProfileByte12)
                ' After this line, block four's names are stored and slot 0 can take the next
                ' request.
                ControlMain.ProfileNameArray(11) = "12" & ":" & ProfileByte12
            End If

            ' Fifth block, from ProfileNameAddr5: profiles 13, 14 and 15, error code 128.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr5, 100, MainStartup.UpdateRate0)
            ' The fifth exchange fetches the registers that hold profiles 13 to 15.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' As in every block, the loop stops at whichever comes first: the slot goes idle, or
            ' the count reaches its limit.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 128 means block 5 failed after profiles 1 to 12 were handled.
                    MessageBox.Show("128-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A finished exchange leaves CommError False, so the parsing below goes ahead.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 12 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Each register value goes through Chr. A value that Chr does not accept throws, the
            ' Catch shows the message, and slots 13 onward are not read in this call.
            Dim ProfileByte13_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            ' The trimmed result can be shorter than 20 characters but never longer, because only
            ' 20 registers feed it.
            Dim ProfileByte13 As String = ProfileByte13_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte13 = "" Then
                Profile1.ProfileListBx.Items.Add("13" & ":" & ProfileByte13)
                ' For b = 5, the first name is slot 13 at index 12.
                ControlMain.ProfileNameArray(12) = "13" & ":" & ProfileByte13
            End If

            ' Profile 14 is registers 40 to 59 of block 5, at index 13.
            Dim ProfileByte14_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte14 As String = ProfileByte14_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte14 = "" Then
                Profile1.ProfileListBx.Items.Add("14" & ":" & ProfileByte14)
                ' The slot number and the array index always differ by one. Here they are 14 and
                ' 13.
                ControlMain.ProfileNameArray(13) = "14" & ":" & ProfileByte14
            End If

            ' Profile 15 is registers 80 to 99 of block 5, at index 14.
            Dim ProfileByte15_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte15 As String = ProfileByte15_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte15 = "" Then
                Profile1.ProfileListBx.Items.Add("15" & ":" & ProfileByte15)
                ' With index 14 filled or left Nothing, 15 slots have been processed so far.
                ControlMain.ProfileNameArray(14) = "15" & ":" & ProfileByte15
            End If

            ' Sixth block, from ProfileNameAddr6: profiles 16, 17 and 18, error code 129.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr6, 100, MainStartup.UpdateRate0)
            ' The sixth exchange covers profiles 16 to 18.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' Timeout was reset just above, so this block's wait does not include checks used by
            ' earlier blocks.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 129 means block 6 failed after profiles 1 to 15 were handled.
                    MessageBox.Show("129-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A completed exchange clears the flag before the Exit Try test.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here keeps list entries for non-blank slots from 1 to 15 only.
            If ControlMain.CommError Then Exit Try

            ' Profile 16 is registers 0 to 19 of block 6, at index 15.
            Dim ProfileByte16_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte16 As String = ProfileByte16_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte16 = "" Then
                Profile1.ProfileListBx.Items.Add("16" & ":" & ProfileByte16)
                ' For b = 6, the first name is slot 3×6−2 = 16.
                ControlMain.ProfileNameArray(15) = "16" & ":" & ProfileByte16
            End If

            ' Profile 17 is registers 40 to 59 of block 6, at index 16.
            Dim ProfileByte17_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte17 As String = ProfileByte17_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte17 = "" Then
                Profile1.ProfileListBx.Items.Add("17" & ":" & ProfileByte17)
                ' A blank profile 17 leaves index 16 as Nothing, which the selector loop skips.
                ControlMain.ProfileNameArray(16) = "17" & ":" & ProfileByte17
            End If

            ' Profile 18 is registers 80 to 99 of block 6, at index 17.
            Dim ProfileByte18_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte18 As String = ProfileByte18_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte18 = "" Then
                Profile1.ProfileListBx.Items.Add("18" & ":" & ProfileByte18)
                ' Index 17 finishes block 6: the last name of block b sits at index 3b−1 = 17.
                ControlMain.ProfileNameArray(17) = "18" & ":" & ProfileByte18
            End If

            ' Seventh block, from ProfileNameAddr7: profiles 19, 20 and 21, error code 130.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr7, 100, MainStartup.UpdateRate0)
            ' The seventh exchange covers profiles 19 to 21.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The condition is unchanged from the earlier blocks. CommError is False on entry
            ' because no timeout has happened yet.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 130 means block 7 failed after profiles 1 to 18 were handled.
                    MessageBox.Show("130-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A count below the limit means the data for block 7 arrived.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 18 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 19 is registers 0 to 19 of block 7, at index 18.
            Dim ProfileByte19_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte19 As String = ProfileByte19_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte19 = "" Then
                Profile1.ProfileListBx.Items.Add("19" & ":" & ProfileByte19)
                ' For b = 7, the first name is slot 19 at index 18.
                ControlMain.ProfileNameArray(18) = "19" & ":" & ProfileByte19
            End If

            ' Profile 20 is registers 40 to 59 of block 7, at index 19.
            Dim ProfileByte20_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte20 As String = ProfileByte20_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte20 = "" Then
                Profile1.ProfileListBx.Items.Add("20" & ":" & ProfileByte20)
                ' Index 19 holds slot 20, half of the 40 slots.
                ControlMain.ProfileNameArray(19) = "20" & ":" & ProfileByte20
            End If

            ' Profile 21 is registers 80 to 99 of block 7, at index 20.
            Dim ProfileByte21_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte21 As String = ProfileByte21_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte21 = "" Then
                Profile1.ProfileListBx.Items.Add("21" & ":" & ProfileByte21)
                ' The last name of block 7 is slot 3×7 = 21 at index 20.
                ControlMain.ProfileNameArray(20) = "21" & ":" & ProfileByte21
            End If

            ' Eighth block, from ProfileNameAddr8: profiles 22, 23 and 24, error code 131.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr8, 100, MainStartup.UpdateRate0)
            ' The eighth exchange covers profiles 22 to 24.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The wait repeats the same busy check, again limited by TimeoutCount.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 131 means profiles 1 to 21 were handled before this block failed.
                    MessageBox.Show("131-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A completed exchange clears the flag, and parsing goes on.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves at most 21 list entries and indexes 21 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 22 is registers 0 to 19 of block 8.
            Dim ProfileByte22_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte22 As String = ProfileByte22_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte22 = "" Then
                Profile1.ProfileListBx.Items.Add("22" & ":" & ProfileByte22)
                ' For b = 8, the first name is slot 22 at index 21.
                ControlMain.ProfileNameArray(21) = "22" & ":" & ProfileByte22
            End If

            ' Profile 23 is registers 40 to 59 of the eighth block, array index 22.
            Dim ProfileByte23_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            ' The trailing-space cut works the same way here: "Hold", then 16 spaces, gives
            ' "Hold".
            Dim ProfileByte23 As String = ProfileByte23_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte23 = "" Then
                Profile1.ProfileListBx.Items.Add("23" & ":" & ProfileByte23)
                ' Index 22 is filled only when the trimmed name is non-empty.
                ControlMain.ProfileNameArray(22) = "23" & ":" & ProfileByte23
            End If

            ' Profile 24 is registers 80 to 99 of block 8, at index 23.
            Dim ProfileByte24_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte24 As String = ProfileByte24_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte24 = "" Then
                Profile1.ProfileListBx.Items.Add("24" & ":" & ProfileByte24)
                ' After slot 24, 24 of the 40 slots have been processed.
                ControlMain.ProfileNameArray(23) = "24" & ":" & ProfileByte24
            End If

            ' Ninth block, from ProfileNameAddr9: profiles 25, 26 and 27, error code 132.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr9, 100, MainStartup.UpdateRate0)
            ' The ninth exchange covers profiles 25 to 27.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The loop runs at most TimeoutCount passes for this block.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 132 means block 9 failed after profiles 1 to 24 were handled.
                    MessageBox.Show("132-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A finished exchange lets the parsing below run.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 24 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 25 is registers 0 to 19 of block 9, at index 24.
            Dim ProfileByte25_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte25 As String = ProfileByte25_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte25 = "" Then
                Profile1.ProfileListBx.Items.Add("25" & ":" & ProfileByte25)
                ' For b = 9, the first name is slot 3×9−2 = 25.
                ControlMain.ProfileNameArray(24) = "25" & ":" & ProfileByte25
            End If

            ' Profile 26 is registers 40 to 59 of block 9, at index 25.
            Dim ProfileByte26_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte26 As String = ProfileByte26_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte26 = "" Then
                Profile1.ProfileListBx.Items.Add("26" & ":" & ProfileByte26)
                ' A blank profile 26 leaves a gap between "25:" and "27:" in the list box.
                ControlMain.ProfileNameArray(25) = "26" & ":" & ProfileByte26
            End If

            ' Profile 27 is registers 80 to 99 of block 9, at index 26.
            Dim ProfileByte27_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte27 As String = ProfileByte27_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte27 = "" Then
                Profile1.ProfileListBx.Items.Add("27" & ":" & ProfileByte27)
                ' Index 26 is the last index for block 9, since 3×9−1 = 26.
                ControlMain.ProfileNameArray(26) = "27" & ":" & ProfileByte27
            End If

            ' Tenth block, from ProfileNameAddr10: profiles 28, 29 and 30, error code 133.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr10, 100, MainStartup.UpdateRate0)
            ' The tenth exchange covers profiles 28 to 30.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The wait has the same limits as the earlier blocks and restarts from zero.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 133 means profiles 1 to 27 were handled before this block failed.
                    MessageBox.Show("133-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A completed exchange clears the flag here.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 27 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 28 is registers 0 to 19 of block 10, at index 27.
            Dim ProfileByte28_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte28 As String = ProfileByte28_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte28 = "" Then
                Profile1.ProfileListBx.Items.Add("28" & ":" & ProfileByte28)
                ' For b = 10, the first name is slot 28 at index 27.
                ControlMain.ProfileNameArray(27) = "28" & ":" & ProfileByte28
            End If

            ' Profile 29 is registers 40 to 59 of block 10, at index 28.
            Dim ProfileByte29_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte29 As String = ProfileByte29_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte29 = "" Then
                Profile1.ProfileListBx.Items.Add("29" & ":" & ProfileByte29)
                ControlMain.ProfileNameArray(28) = "29" & ":" & ProfileByte29
            End If

            ' Profile 30 is registers 80 to 99 of block 10, at index 29.
            Dim ProfileByte30_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte30 As String = ProfileByte30_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte30 = "" Then
                Profile1.ProfileListBx.Items.Add("30" & ":" & ProfileByte30)
                ' Index 29 closes block 10, and 30 slots have been processed.
                ControlMain.ProfileNameArray(29) = "30" & ":" & ProfileByte30
            End If

            ' Eleventh block, from ProfileNameAddr11: profiles 31, 32 and 33, error code 134.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr11, 100, MainStartup.UpdateRate0)
            ' The eleventh exchange covers profiles 31 to 33.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The busy loop for block 11 has the same shape and limits as the others.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 134 means block 11 failed after profiles 1 to 30 were handled.
                    MessageBox.Show("134-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A count below the limit means block 11 arrived.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 30 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 31 is registers 0 to 19 of block 11, at index 30.
            Dim ProfileByte31_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte31 As String = ProfileByte31_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte31 = "" Then
                Profile1.ProfileListBx.Items.Add("31" & ":" & ProfileByte31)
                ' For b = 11, the first name is slot 3×11−2 = 31.
                ControlMain.ProfileNameArray(30) = "31" & ":" & ProfileByte31
            End If

            ' Profile 32 is registers 40 to 59 of block 11, at index 31.
            Dim ProfileByte32_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte32 As String = ProfileByte32_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte32 = "" Then
                Profile1.ProfileListBx.Items.Add("32" & ":" & ProfileByte32)
                ControlMain.ProfileNameArray(31) = "32" & ":" & ProfileByte32
            End If

            ' Profile 33 is registers 80 to 99 of block 11, at index 32.
            Dim ProfileByte33_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte33 As String = ProfileByte33_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte33 = "" Then
                Profile1.ProfileListBx.Items.Add("33" & ":" & ProfileByte33)
                ' The last name of block 11 is slot 33 at index 32.
                ControlMain.ProfileNameArray(32) = "33" & ":" & ProfileByte33
            End If

            ' Twelfth block, from ProfileNameAddr12: profiles 34, 35 and 36, error code 135.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr12, 100, MainStartup.UpdateRate0)
            ' The twelfth exchange covers profiles 34 to 36.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The wait for block 12 starts again from Timeout = 0.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 135 means profiles 1 to 33 were handled before this block failed.
                    MessageBox.Show("135-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A finished exchange clears the flag.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 33 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 34 is registers 0 to 19 of block 12, at index 33.
            Dim ProfileByte34_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte34 As String = ProfileByte34_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte34 = "" Then
                Profile1.ProfileListBx.Items.Add("34" & ":" & ProfileByte34)
                ' For b = 12, the first name is slot 34 at index 33.
                ControlMain.ProfileNameArray(33) = "34" & ":" & ProfileByte34
            End If

            ' Profile 35 is registers 40 to 59 of block 12, at index 34.
            Dim ProfileByte35_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte35 As String = ProfileByte35_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte35 = "" Then
                Profile1.ProfileListBx.Items.Add("35" & ":" & ProfileByte35)
                ControlMain.ProfileNameArray(34) = "35" & ":" & ProfileByte35
            End If

            ' Profile 36 is registers 80 to 99 of block 12, at index 35.
            Dim ProfileByte36_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte36 As String = ProfileByte36_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte36 = "" Then
                Profile1.ProfileListBx.Items.Add("36" & ":" & ProfileByte36)
                ' After index 35, 36 slots have been processed.
                ControlMain.ProfileNameArray(35) = "36" & ":" & ProfileByte36
            End If

            ' Thirteenth block, from ProfileNameAddr13: profiles 37, 38 and 39, error code 136.
            ' With 13 full blocks of three names, 39 slots are covered and one is left for the
            ' last block.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr13, 100, MainStartup.UpdateRate0)
            ' This triggers the thirteenth exchange on slot 0.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' This is the last full-size wait: the next block asks for only 20 registers.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 136 means block 13 failed after profiles 1 to 36 were handled.
                    MessageBox.Show("136-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A completed exchange clears the flag.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here leaves indexes 36 to 39 as Nothing.
            If ControlMain.CommError Then Exit Try

            ' Profile 37 is registers 0 to 19 of block 13, at index 36.
            Dim ProfileByte37_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            Dim ProfileByte37 As String = ProfileByte37_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte37 = "" Then
                Profile1.ProfileListBx.Items.Add("37" & ":" & ProfileByte37)
                ' For b = 13, the first name is slot 3×13−2 = 37.
                ControlMain.ProfileNameArray(36) = "37" & ":" & ProfileByte37
            End If

            ' Profile 38 is registers 40 to 59 of block 13, at index 37.
            Dim ProfileByte38_0 As String = Chr(ComPort.Register(0, 40)) & Chr(ComPort.Register(0, 41)) & Chr(ComPort.Register(0, 42)) & Chr(ComPort.Register(0, 43)) & Chr(ComPort.Register(0, 44)) & Chr(ComPort.Register(0, 45)) & Chr(ComPort.Register(0, 46)) & Chr(ComPort.Register(0, 47)) & Chr(ComPort.Register(0, 48)) & Chr(ComPort.Register(0, 49)) & Chr(ComPort.Register(0, 50)) & Chr(ComPort.Register(0, 51)) & Chr(ComPort.Register(0, 52)) & Chr(ComPort.Register(0, 53)) & Chr(ComPort.Register(0, 54)) & Chr(ComPort.Register(0, 55)) & Chr(ComPort.Register(0, 56)) & Chr(ComPort.Register(0, 57)) & Chr(ComPort.Register(0, 58)) & Chr(ComPort.Register(0, 59))
            Dim ProfileByte38 As String = ProfileByte38_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte38 = "" Then
                Profile1.ProfileListBx.Items.Add("38" & ":" & ProfileByte38)
                ControlMain.ProfileNameArray(37) = "38" & ":" & ProfileByte38
            End If

            ' Profile 39 is registers 80 to 99 of block 13, the last name taken from a
            ' 100-register block.
            Dim ProfileByte39_0 As String = Chr(ComPort.Register(0, 80)) & Chr(ComPort.Register(0, 81)) & Chr(ComPort.Register(0, 82)) & Chr(ComPort.Register(0, 83)) & Chr(ComPort.Register(0, 84)) & Chr(ComPort.Register(0, 85)) & Chr(ComPort.Register(0, 86)) & Chr(ComPort.Register(0, 87)) & Chr(ComPort.Register(0, 88)) & Chr(ComPort.Register(0, 89)) & Chr(ComPort.Register(0, 90)) & Chr(ComPort.Register(0, 91)) & Chr(ComPort.Register(0, 92)) & Chr(ComPort.Register(0, 93)) & Chr(ComPort.Register(0, 94)) & Chr(ComPort.Register(0, 95)) & Chr(ComPort.Register(0, 96)) & Chr(ComPort.Register(0, 97)) & Chr(ComPort.Register(0, 98)) & Chr(ComPort.Register(0, 99))
            Dim ProfileByte39 As String = ProfileByte39_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte39 = "" Then
                Profile1.ProfileListBx.Items.Add("39" & ":" & ProfileByte39)
                ' Index 38 is the last index filled from a full-size block, since 3×13−1 = 38.
                ControlMain.ProfileNameArray(38) = "39" & ":" & ProfileByte39
            End If

            ' The last block reads only 20 registers from ProfileNameAddr14, enough for profile 40
            ' alone; offsets 40 and 80 are not read here. Error code 137.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.ProfileNameAddr14, 20, MainStartup.UpdateRate0)
            ' Only 20 registers are requested this time, so the parsing below stays within offsets
            ' 0 to 19 of this exchange.
            ComPort.UpdateOnce(0)
            Timeout = 0
            ' The short block is waited on in the same way as the full ones, with the counter just
            ' reset.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    ' Code 137 means profiles 1 to 39 were handled before this last block failed.
                    MessageBox.Show("137-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' A completed exchange clears the flag.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' A timeout here can leave 39 names in the list box while the selector keeps its old
            ' items, because the rebuild below is skipped.
            If ControlMain.CommError Then Exit Try

            ' Profile 40 is registers 0 to 19, the whole of this short block, array index 39.
            Dim ProfileByte40_0 As String = Chr(ComPort.Register(0, 0)) & Chr(ComPort.Register(0, 1)) & Chr(ComPort.Register(0, 2)) & Chr(ComPort.Register(0, 3)) & Chr(ComPort.Register(0, 4)) & Chr(ComPort.Register(0, 5)) & Chr(ComPort.Register(0, 6)) & Chr(ComPort.Register(0, 7)) & Chr(ComPort.Register(0, 8)) & Chr(ComPort.Register(0, 9)) & Chr(ComPort.Register(0, 10)) & Chr(ComPort.Register(0, 11)) & Chr(ComPort.Register(0, 12)) & Chr(ComPort.Register(0, 13)) & Chr(ComPort.Register(0, 14)) & Chr(ComPort.Register(0, 15)) & Chr(ComPort.Register(0, 16)) & Chr(ComPort.Register(0, 17)) & Chr(ComPort.Register(0, 18)) & Chr(ComPort.Register(0, 19))
            ' The same cleanup as for every other slot applies to the last name.
            Dim ProfileByte40 As String = ProfileByte40_0.Replace(vbNullChar, "").TrimEnd(" ")
            If Not ProfileByte40 = "" Then
                ' A blank profile 40 leaves index 39 as Nothing, and the selector loop skips it.
                Profile1.ProfileListBx.Items.Add("40" & ":" & ProfileByte40)
                ' Index 39 is the highest index the array must hold. An array with fewer than 40
                ' elements would throw at the first read or write past its end, and the Catch
                ' would report it.
                ControlMain.ProfileNameArray(39) = "40" & ":" & ProfileByte40
            End If

            ' The selector is rebuilt from ProfileNameArray only after all 14 blocks, in slot
            ' order 1 to 40. It therefore matches the list box only when the whole read finishes.
            ControlMain.ProfileCmBx.Items.Clear()
            ' The bound 39 is tied to the 40 profile slots and to the array size required above.
            For Indx As Integer = 0 To 39
                ' In Visual Basic, comparing with "" is also true for Nothing, so cleared slots
                ' are skipped as well as blank ones.
                If Not ControlMain.ProfileNameArray(Indx) = "" Then ControlMain.ProfileCmBx.Items.Add(ControlMain.ProfileNameArray(Indx).ToString)
            Next
            ' Reached only after a full pass without an exception or timeout; the Finally block
            ' also clears the flag on the other paths.
            MainStartup.PauseSerialComPort = False
        Catch xmsg As Exception
            ' Only the message text is shown. Names added before the exception stay in the list
            ' box, and CommError keeps whatever value it had.
            MessageBox.Show(xmsg.Message)
        Finally
            ' This runs after a normal finish, after Exit Try on a timeout and after the Catch, so
            ' the serial pause flag is released on every way out of the Try.
            MainStartup.PauseSerialComPort = False
        End Try
    End Sub

#End Region

End Class
