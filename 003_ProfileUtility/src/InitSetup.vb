Imports System.IO
Imports Profile
Imports System.Net.Mail

''' <summary>
''' Loads one controller's settings record and copies its serial port data into the numbered
''' MainStartup fields. RemoveDuplicates compacts a port list with zero treated as an empty
''' slot.
''' </summary>
Public Class InitSetup

    ''' <summary>
    ''' Keeps the first occurrence of each non-zero value, in order, and drops zeros. For
    ''' example {3, 5, 3, 0, 7} gives {3, 5, 7, 0, ... 0}. The caller's array is altered in
    ''' place, because duplicates are zeroed in it before compaction. No As clause is given, so
    ''' the result is typed Object.
    ''' </summary>
    Public Shared Function RemoveDuplicates(ByVal initialArray() As Integer)
        ' The Catch returns Nothing. This happens when the input is Nothing, or when more than
        ' 50 distinct non-zero values overflow ReturnArray.
        Try
            ' i is the outer index of the clearing pass and then the read position of the
            ' compaction pass. Both passes run it from 0 to UBound(initialArray), so for a
            ' five-entry input it takes 0 to 4 twice.
            Dim i As Integer
            ' The starting 0 is never read, because the inner For assigns j before its first use.
            ' The value j holds after that loop, UBound plus 1, is thrown away by the reset before
            ' compaction.
            Dim j As Integer = 0
            ' The result always has 50 slots, indices 0 to 49, whatever the input length.
            ' Unused slots stay 0.
            Dim ReturnArray(49) As Integer
            ' An empty array has UBound -1, so both loops are skipped and 50 zeros come back.
            For i = 0 To UBound(initialArray)
                ' The inner loop scans the whole array, earlier indices included, so the pass
                ' costs length squared comparisons, 2500 for a 50-entry list. Trace {3, 5, 3, 0,
                ' 7}: at i = 0 the match at j = 2 is cleared, giving {3, 5, 0, 0, 7}. At i = 2 and
                ' i = 3 the value is 0, so nothing further is cleared, and 5 and 7 find no
                ' partner.
                For j = 0 To UBound(initialArray)
                    ' Zero marks an empty or already-cleared slot, so it is never used to
                    ' clear other entries. A value already zeroed as a duplicate also skips
                    ' this check.
                    If initialArray(i) <> 0 Then
                        ' Without this test the comparison at j = i would always match and clear
                        ' the outer value itself, so every non-zero entry would be lost, not only
                        ' the repeats.
                        If j <> i Then
                            ' Values are compared as plain Integers, so only exact repeats are
                            ' cleared. In {3, 5, 3} only the pair i = 0, j = 2 matches, and 3 and
                            ' 5 never affect each other.
                            If initialArray(i) = initialArray(j) Then
                                ' The later copy is cleared rather than removed, so indices
                                ' stay valid while the loops run. Earlier equal entries were
                                ' cleared when they were the outer index, so the first one
                                ' found survives.
                                initialArray(j) = 0
                            End If
                        End If
                    End If
                Next j
            Next i
            ' j is reused as the write position in ReturnArray, so it must restart at 0 here.
            j = 0
            ' This second pass closes the gaps left by cleared duplicates and original zeros.
            For i = 0 To UBound(initialArray)
                ' With the cleared input {3, 5, 0, 0, 7}, this test passes at i = 0, 1 and 4, so
                ' 3, 5 and 7 are written to slots 0, 1 and 2. An input that was all zeros writes
                ' nothing and the result stays all zeros.
                If initialArray(i) <> 0 Then
                    ' Survivors keep their input order, because i only moves forward and j
                    ' advances only after a write.
                    ReturnArray(j) = initialArray(i)
                    ' After the loop j equals the number of distinct non-zero values, 3 in the
                    ' example. It is not returned, so the only mark in the result of where the
                    ' data ends is the first 0 slot.
                    j = j + 1
                End If
            Next
            ' The result is ReturnArray, not initialArray. The caller's own array is left holding
            ' the cleared but uncompacted values, {3, 5, 0, 0, 7} in the example, while the result
            ' is {3, 5, 7, 0, ... 0}.
            Return ReturnArray
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' SetupInfoTemp is ByRef, and the caller's variable is replaced by each ReadFile below.
    ''' F4TNumber is text and only names the settings file. The per-controller fields are chosen
    ''' by the F4tNumber stored inside the record.
    ''' </summary>
    Public Shared Sub Info(ByRef SetupInfoTemp As SetupInfo, ByVal F4TNumber As String)
        ' The full path is under the shared application data folder,
        ' ProcessView\Settings\SettingsF4T<n>.XML. ReadFile is given only the file name, while
        ' SaveXML is given this full path.
        Dim SetupInfoPath As String = Path.Combine(Path.Combine(Environment.GetFolderPath(
        Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), "SettingsF4T" + F4TNumber + ".XML")
        ' Any exception ends Info silently. SetupInfoTemp keeps whatever was last assigned to
        ' it, which may be the record re-read from the F4tNumber file.
        Try
            ' SetupInfoTemp is both passed in and overwritten by the result, so whatever the
            ' caller held is replaced before any check runs. If ReadFile throws, the assignment
            ' does not happen and the caller keeps its own record, because the Catch skips
            ' everything after it.
            SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" + F4TNumber + ".XML")
            ' The record is written back only when Validate.ComArray returns True. A failed
            ' save shows a message but does not stop the remaining steps.
            If Validate.ComArray(SetupInfoTemp) = True Then
                ' The save happens before any MainStartup field is touched. The file can therefore
                ' already be rewritten even when a later step throws and leaves the slots
                ' unfilled. The type argument is fixed as SetupInfo, the declared type of the
                ' record.
                If XmlFileHelper.SaveXML(SetupInfoPath, SetupInfoTemp, GetType(SetupInfo)) = False Then
                    ' MessageBox.Show is modal, so Info waits here until the user closes the box.
                    ' It then goes on to the IPAddress check with the unsaved record still in
                    ' SetupInfoTemp.
                    MessageBox.Show("File Save Error!")
                End If
            End If
            ' A record with no IPAddress registers nothing. No slot is filled, no security
            ' menu is applied, and there is no second read.
            If SetupInfoTemp.IPAddress IsNot Nothing Then
                ' This is set before the Select, so it changes even when the stored number
                ' matches no case.
                MainStartup.LastSerialComs = F4TNumber
                ' Stored numbers outside 1 to 50 match no case. They fill no slot, but still
                ' reach SecurityMenus and the port comparison below.
                Select Case SetupInfoTemp.F4tNumber
                    ' Take Info(rec, "3") where SettingsF4T3.XML stores F4tNumber 5.
                    ' LastSerialComs is set from "3", but the slot-5 fields are filled, not slot
                    ' 3. Each case names its own numbered fields, so adding a slot means adding a
                    ' Case both here and in the second Select below.
                    Case 1
                        ' Only case 1 does this. It makes ComPortArray1 refer to the record's
                        ' own array instead of holding a separate copy, so a later change
                        ' through either name shows in both.
                        MainStartup.ComPortArray1 = SetupInfoTemp.ComPortArray
                        ' ControllerExists is only ever set to True here, never cleared. A
                        ' value already True from an earlier call stays True when Formatch
                        ' fails.
                        If CheckComArray.Formatch(SetupInfoTemp, 1) = True Then
                            ' Formatch is given the record and the slot number 1. Only a True
                            ' result marks the slot, and the port copy below runs whatever
                            ' Formatch returns.
                            MainStartup.ControllerExists1 = True
                        End If
                        ' Array.Copy copies exactly the destination's length. Both arrays must
                        ' exist, and the record's list must be at least as long as the
                        ' MainStartup array. Otherwise it throws, the Catch at the end of Info
                        ' takes it, and every later step is skipped, including
                        ' Display.SecurityMenus. Extra entries in the record's list are
                        ' ignored.
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                        ' The first port of the copied list becomes this controller's
                        ' last-used serial port.
                        MainStartup.LastSerialComs1 = MainStartup.ComPortArray1(0)
                        ' Only cases 1 to 10 keep a SetupInfo reference. Cases 11 to 50 store
                        ' just the port list and first port.
                        MainStartup.SetupInfo1 = SetupInfoTemp
                    ' Cases 2 to 50 follow case 1, except that the slot always receives a copy
                    ' of the list, so the record and the slot do not share an array.
                    Case 2
                        ' For slots 2 to 50, Formatch runs before Array.Copy. During that call
                        ' MainStartup.ComPortArray2 still holds the list from any earlier Info
                        ' call, not the one just read.
                        If CheckComArray.Formatch(SetupInfoTemp, 2) = True Then
                            MainStartup.ControllerExists2 = True
                        End If
                        ' The destination is MainStartup's existing array and is not replaced, so
                        ' its length sets the count. With a 50-entry ComPortArray2 and a 60-entry
                        ' record list, entries 0 to 49 are copied and 50 to 59 are left out. With
                        ' a 40-entry record list the copy throws instead.
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                        ' Element 0 is read after the copy, so LastSerialComs2 is the record's
                        ' first listed port. If that entry is 0, LastSerialComs2 becomes 0 as
                        ' well.
                        MainStartup.LastSerialComs2 = MainStartup.ComPortArray2(0)
                        ' SetupInfo2 stores the record as it stands after the first read. Later
                        ' assignments of a new value to SetupInfoTemp change only that variable,
                        ' not this field.
                        MainStartup.SetupInfo2 = SetupInfoTemp
                    Case 3
                        ' Formatch receives the literal 3 that matches the case. It is checked
                        ' against the slot being filled, not against the F4TNumber argument text.
                        If CheckComArray.Formatch(SetupInfoTemp, 3) = True Then
                            MainStartup.ControllerExists3 = True
                        End If
                        ' Take a record list {7, 7, 2} copied into a three-entry ComPortArray3. It
                        ' arrives unchanged, repeats included, because deduplication happens only
                        ' in the second pass below and only when F4tNumber differs from ComPort.
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                        MainStartup.LastSerialComs3 = MainStartup.ComPortArray3(0)
                        MainStartup.SetupInfo3 = SetupInfoTemp
                    Case 4
                        If CheckComArray.Formatch(SetupInfoTemp, 4) = True Then
                            MainStartup.ControllerExists4 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                        MainStartup.LastSerialComs4 = MainStartup.ComPortArray4(0)
                        MainStartup.SetupInfo4 = SetupInfoTemp
                    Case 5
                        If CheckComArray.Formatch(SetupInfoTemp, 5) = True Then
                            MainStartup.ControllerExists5 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                        MainStartup.LastSerialComs5 = MainStartup.ComPortArray5(0)
                        MainStartup.SetupInfo5 = SetupInfoTemp
                    Case 6
                        If CheckComArray.Formatch(SetupInfoTemp, 6) = True Then
                            MainStartup.ControllerExists6 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                        MainStartup.LastSerialComs6 = MainStartup.ComPortArray6(0)
                        MainStartup.SetupInfo6 = SetupInfoTemp
                    Case 7
                        If CheckComArray.Formatch(SetupInfoTemp, 7) = True Then
                            MainStartup.ControllerExists7 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                        MainStartup.LastSerialComs7 = MainStartup.ComPortArray7(0)
                        MainStartup.SetupInfo7 = SetupInfoTemp
                    Case 8
                        If CheckComArray.Formatch(SetupInfoTemp, 8) = True Then
                            MainStartup.ControllerExists8 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                        MainStartup.LastSerialComs8 = MainStartup.ComPortArray8(0)
                        ' SetupInfo8 is replaced on every call whose record stores 8, even when
                        ' Formatch returned False. It can therefore hold a record while
                        ' ControllerExists8 is still False.
                        MainStartup.SetupInfo8 = SetupInfoTemp
                    Case 9
                        If CheckComArray.Formatch(SetupInfoTemp, 9) = True Then
                            MainStartup.ControllerExists9 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                        MainStartup.LastSerialComs9 = MainStartup.ComPortArray9(0)
                        MainStartup.SetupInfo9 = SetupInfoTemp
                    Case 10
                        If CheckComArray.Formatch(SetupInfoTemp, 10) = True Then
                            MainStartup.ControllerExists10 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                        MainStartup.LastSerialComs10 = MainStartup.ComPortArray10(0)
                        ' SetupInfo10 is the last record-holding field. A record stored with
                        ' F4tNumber 11 or higher leaves every SetupInfo field as it was.
                        MainStartup.SetupInfo10 = SetupInfoTemp
                    Case 11
                        If CheckComArray.Formatch(SetupInfoTemp, 11) = True Then
                            MainStartup.ControllerExists11 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                        MainStartup.LastSerialComs11 = MainStartup.ComPortArray11(0)
                    Case 12
                        If CheckComArray.Formatch(SetupInfoTemp, 12) = True Then
                            MainStartup.ControllerExists12 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                        MainStartup.LastSerialComs12 = MainStartup.ComPortArray12(0)
                    Case 13
                        If CheckComArray.Formatch(SetupInfoTemp, 13) = True Then
                            MainStartup.ControllerExists13 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                        MainStartup.LastSerialComs13 = MainStartup.ComPortArray13(0)
                    Case 14
                        If CheckComArray.Formatch(SetupInfoTemp, 14) = True Then
                            MainStartup.ControllerExists14 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                        MainStartup.LastSerialComs14 = MainStartup.ComPortArray14(0)
                    Case 15
                        If CheckComArray.Formatch(SetupInfoTemp, 15) = True Then
                            MainStartup.ControllerExists15 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                        MainStartup.LastSerialComs15 = MainStartup.ComPortArray15(0)
                    Case 16
                        If CheckComArray.Formatch(SetupInfoTemp, 16) = True Then
                            MainStartup.ControllerExists16 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                        MainStartup.LastSerialComs16 = MainStartup.ComPortArray16(0)
                    Case 17
                        If CheckComArray.Formatch(SetupInfoTemp, 17) = True Then
                            MainStartup.ControllerExists17 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                        MainStartup.LastSerialComs17 = MainStartup.ComPortArray17(0)
                    Case 18
                        If CheckComArray.Formatch(SetupInfoTemp, 18) = True Then
                            MainStartup.ControllerExists18 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                        MainStartup.LastSerialComs18 = MainStartup.ComPortArray18(0)
                    Case 19
                        If CheckComArray.Formatch(SetupInfoTemp, 19) = True Then
                            MainStartup.ControllerExists19 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                        MainStartup.LastSerialComs19 = MainStartup.ComPortArray19(0)
                    Case 20
                        If CheckComArray.Formatch(SetupInfoTemp, 20) = True Then
                            MainStartup.ControllerExists20 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                        ' With a first-pass list {0, 6}, LastSerialComs20 becomes 0 here. It
                        ' changes only if the second pass below runs for slot 20.
                        MainStartup.LastSerialComs20 = MainStartup.ComPortArray20(0)
                    Case 21
                        If CheckComArray.Formatch(SetupInfoTemp, 21) = True Then
                            MainStartup.ControllerExists21 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                        MainStartup.LastSerialComs21 = MainStartup.ComPortArray21(0)
                    Case 22
                        If CheckComArray.Formatch(SetupInfoTemp, 22) = True Then
                            MainStartup.ControllerExists22 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                        MainStartup.LastSerialComs22 = MainStartup.ComPortArray22(0)
                    Case 23
                        If CheckComArray.Formatch(SetupInfoTemp, 23) = True Then
                            MainStartup.ControllerExists23 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                        MainStartup.LastSerialComs23 = MainStartup.ComPortArray23(0)
                    Case 24
                        If CheckComArray.Formatch(SetupInfoTemp, 24) = True Then
                            MainStartup.ControllerExists24 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                        MainStartup.LastSerialComs24 = MainStartup.ComPortArray24(0)
                    Case 25
                        If CheckComArray.Formatch(SetupInfoTemp, 25) = True Then
                            MainStartup.ControllerExists25 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                        MainStartup.LastSerialComs25 = MainStartup.ComPortArray25(0)
                    Case 26
                        If CheckComArray.Formatch(SetupInfoTemp, 26) = True Then
                            MainStartup.ControllerExists26 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                        MainStartup.LastSerialComs26 = MainStartup.ComPortArray26(0)
                    Case 27
                        If CheckComArray.Formatch(SetupInfoTemp, 27) = True Then
                            MainStartup.ControllerExists27 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                        MainStartup.LastSerialComs27 = MainStartup.ComPortArray27(0)
                    Case 28
                        If CheckComArray.Formatch(SetupInfoTemp, 28) = True Then
                            MainStartup.ControllerExists28 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                        MainStartup.LastSerialComs28 = MainStartup.ComPortArray28(0)
                    Case 29
                        If CheckComArray.Formatch(SetupInfoTemp, 29) = True Then
                            MainStartup.ControllerExists29 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                        MainStartup.LastSerialComs29 = MainStartup.ComPortArray29(0)
                    Case 30
                        If CheckComArray.Formatch(SetupInfoTemp, 30) = True Then
                            MainStartup.ControllerExists30 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                        MainStartup.LastSerialComs30 = MainStartup.ComPortArray30(0)
                    Case 31
                        If CheckComArray.Formatch(SetupInfoTemp, 31) = True Then
                            MainStartup.ControllerExists31 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                        MainStartup.LastSerialComs31 = MainStartup.ComPortArray31(0)
                    Case 32
                        If CheckComArray.Formatch(SetupInfoTemp, 32) = True Then
                            MainStartup.ControllerExists32 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                        MainStartup.LastSerialComs32 = MainStartup.ComPortArray32(0)
                    Case 33
                        If CheckComArray.Formatch(SetupInfoTemp, 33) = True Then
                            MainStartup.ControllerExists33 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                        MainStartup.LastSerialComs33 = MainStartup.ComPortArray33(0)
                    Case 34
                        If CheckComArray.Formatch(SetupInfoTemp, 34) = True Then
                            MainStartup.ControllerExists34 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                        MainStartup.LastSerialComs34 = MainStartup.ComPortArray34(0)
                    Case 35
                        If CheckComArray.Formatch(SetupInfoTemp, 35) = True Then
                            MainStartup.ControllerExists35 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                        MainStartup.LastSerialComs35 = MainStartup.ComPortArray35(0)
                    Case 36
                        If CheckComArray.Formatch(SetupInfoTemp, 36) = True Then
                            MainStartup.ControllerExists36 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                        MainStartup.LastSerialComs36 = MainStartup.ComPortArray36(0)
                    Case 37
                        If CheckComArray.Formatch(SetupInfoTemp, 37) = True Then
                            MainStartup.ControllerExists37 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                        MainStartup.LastSerialComs37 = MainStartup.ComPortArray37(0)
                    Case 38
                        If CheckComArray.Formatch(SetupInfoTemp, 38) = True Then
                            MainStartup.ControllerExists38 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                        MainStartup.LastSerialComs38 = MainStartup.ComPortArray38(0)
                    Case 39
                        If CheckComArray.Formatch(SetupInfoTemp, 39) = True Then
                            MainStartup.ControllerExists39 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                        MainStartup.LastSerialComs39 = MainStartup.ComPortArray39(0)
                    Case 40
                        If CheckComArray.Formatch(SetupInfoTemp, 40) = True Then
                            MainStartup.ControllerExists40 = True
                        End If
                        ' Take a ComPortArray40 of 10 entries. It receives only the record's first
                        ' 10 ports, so a port listed 11th is missing from the slot though it stays
                        ' in the record.
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                        MainStartup.LastSerialComs40 = MainStartup.ComPortArray40(0)
                    Case 41
                        If CheckComArray.Formatch(SetupInfoTemp, 41) = True Then
                            MainStartup.ControllerExists41 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                        MainStartup.LastSerialComs41 = MainStartup.ComPortArray41(0)
                    Case 42
                        If CheckComArray.Formatch(SetupInfoTemp, 42) = True Then
                            MainStartup.ControllerExists42 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                        MainStartup.LastSerialComs42 = MainStartup.ComPortArray42(0)
                    Case 43
                        If CheckComArray.Formatch(SetupInfoTemp, 43) = True Then
                            MainStartup.ControllerExists43 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                        MainStartup.LastSerialComs43 = MainStartup.ComPortArray43(0)
                    Case 44
                        If CheckComArray.Formatch(SetupInfoTemp, 44) = True Then
                            MainStartup.ControllerExists44 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                        MainStartup.LastSerialComs44 = MainStartup.ComPortArray44(0)
                    Case 45
                        If CheckComArray.Formatch(SetupInfoTemp, 45) = True Then
                            MainStartup.ControllerExists45 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                        MainStartup.LastSerialComs45 = MainStartup.ComPortArray45(0)
                    Case 46
                        If CheckComArray.Formatch(SetupInfoTemp, 46) = True Then
                            MainStartup.ControllerExists46 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                        MainStartup.LastSerialComs46 = MainStartup.ComPortArray46(0)
                    Case 47
                        If CheckComArray.Formatch(SetupInfoTemp, 47) = True Then
                            MainStartup.ControllerExists47 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                        MainStartup.LastSerialComs47 = MainStartup.ComPortArray47(0)
                    Case 48
                        If CheckComArray.Formatch(SetupInfoTemp, 48) = True Then
                            MainStartup.ControllerExists48 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                        MainStartup.LastSerialComs48 = MainStartup.ComPortArray48(0)
                    Case 49
                        If CheckComArray.Formatch(SetupInfoTemp, 49) = True Then
                            MainStartup.ControllerExists49 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                        MainStartup.LastSerialComs49 = MainStartup.ComPortArray49(0)
                    Case 50
                        If CheckComArray.Formatch(SetupInfoTemp, 50) = True Then
                            MainStartup.ControllerExists50 = True
                        End If
                        Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
                        ' This is the last first-pass case. After it, Display.SecurityMenus
                        ' receives the record from the first read, not the one the second pass may
                        ' load.
                        MainStartup.LastSerialComs50 = MainStartup.ComPortArray50(0)
                End Select
                ' This runs for every record that has an IPAddress, whether or not a case
                ' matched.
                Display.SecurityMenus(SetupInfoTemp)
                ' The re-read and deduplication happen only when the stored controller number
                ' and ComPort differ.
                If SetupInfoTemp.F4tNumber <> SetupInfoTemp.ComPort Then
                    ' This reads the file named by the record's own F4tNumber, which can
                    ' differ from the F4TNumber argument. & always joins the parts as text. +
                    ' with a non-string operand would instead try numeric addition.
                    SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & SetupInfoTemp.F4tNumber & ".XML")
                    ' The re-read record must also have an IPAddress. Otherwise its slot is
                    ' not refreshed and nothing is saved.
                    If SetupInfoTemp.IPAddress IsNot Nothing Then
                        ' This runs before the slot copy below, so the MainStartup slot and the
                        ' record both get the compacted list. The stored list always becomes
                        ' 50 entries, zero-padded. If RemoveDuplicates fails it returns
                        ' Nothing; the slot copy below then throws and nothing is saved.
                        SetupInfoTemp.ComPortArray = RemoveDuplicates(SetupInfoTemp.ComPortArray)
                        ' This refreshes only the port list and first port. ControllerExists
                        ' and SetupInfo keep what the first pass set.
                        Select Case SetupInfoTemp.F4tNumber
                            ' This Select keys on the re-read record's F4tNumber. Take a first
                            ' record with F4tNumber 5 and ComPort 2, so SettingsF4T5.XML is read.
                            ' If that file stores F4tNumber 5, the slot-5 fields are refreshed. If
                            ' it stores 8, the slot-8 fields change instead.
                            Case 1
                                ' Case 1 above can leave ComPortArray1 sharing its array with the
                                ' first-pass record. If it still does, this copy overwrites that
                                ' shared array, so the list seen through SetupInfo1 changes too.
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                                ' After compaction, element 0 is the first distinct non-zero port.
                                ' LastSerialComs1 becomes 0 here only when the list held no
                                ' non-zero port at all.
                                MainStartup.LastSerialComs1 = MainStartup.ComPortArray1(0)
                            Case 2
                                ' When RemoveDuplicates succeeds the list has 50 entries, so this
                                ' copy works only when ComPortArray2 has at most 50. A 50-entry
                                ' destination takes the whole list, zero padding included.
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                                MainStartup.LastSerialComs2 = MainStartup.ComPortArray2(0)
                            Case 3
                                ' Trace: a list {4, 4, 9, 0} becomes {4, 9, 0, ... 0}. Copied into
                                ' a four-entry ComPortArray3 it gives {4, 9, 0, 0}, and
                                ' LastSerialComs3 becomes 4.
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                                MainStartup.LastSerialComs3 = MainStartup.ComPortArray3(0)
                            Case 4
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                                MainStartup.LastSerialComs4 = MainStartup.ComPortArray4(0)
                            Case 5
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                                MainStartup.LastSerialComs5 = MainStartup.ComPortArray5(0)
                            Case 6
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                                MainStartup.LastSerialComs6 = MainStartup.ComPortArray6(0)
                            Case 7
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                                MainStartup.LastSerialComs7 = MainStartup.ComPortArray7(0)
                            Case 8
                                ' ControllerExists8 is not consulted here, so the refresh happens
                                ' even for a slot whose Formatch check returned False in the first
                                ' pass.
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                                MainStartup.LastSerialComs8 = MainStartup.ComPortArray8(0)
                            Case 9
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                                MainStartup.LastSerialComs9 = MainStartup.ComPortArray9(0)
                            Case 10
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                                MainStartup.LastSerialComs10 = MainStartup.ComPortArray10(0)
                            Case 11
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                                MainStartup.LastSerialComs11 = MainStartup.ComPortArray11(0)
                            Case 12
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                                MainStartup.LastSerialComs12 = MainStartup.ComPortArray12(0)
                            Case 13
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                                MainStartup.LastSerialComs13 = MainStartup.ComPortArray13(0)
                            Case 14
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                                MainStartup.LastSerialComs14 = MainStartup.ComPortArray14(0)
                            Case 15
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                                MainStartup.LastSerialComs15 = MainStartup.ComPortArray15(0)
                            Case 16
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                                MainStartup.LastSerialComs16 = MainStartup.ComPortArray16(0)
                            Case 17
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                                MainStartup.LastSerialComs17 = MainStartup.ComPortArray17(0)
                            Case 18
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                                MainStartup.LastSerialComs18 = MainStartup.ComPortArray18(0)
                            Case 19
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                                MainStartup.LastSerialComs19 = MainStartup.ComPortArray19(0)
                            Case 20
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                                ' Continuing the slot-20 example, {0, 6} is compacted to {6, 0,
                                ' ... 0}, so LastSerialComs20 moves from 0 to 6.
                                MainStartup.LastSerialComs20 = MainStartup.ComPortArray20(0)
                            Case 21
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                                MainStartup.LastSerialComs21 = MainStartup.ComPortArray21(0)
                            Case 22
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                                MainStartup.LastSerialComs22 = MainStartup.ComPortArray22(0)
                            Case 23
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                                MainStartup.LastSerialComs23 = MainStartup.ComPortArray23(0)
                            Case 24
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                                MainStartup.LastSerialComs24 = MainStartup.ComPortArray24(0)
                            Case 25
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                                MainStartup.LastSerialComs25 = MainStartup.ComPortArray25(0)
                            Case 26
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                                MainStartup.LastSerialComs26 = MainStartup.ComPortArray26(0)
                            Case 27
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                                MainStartup.LastSerialComs27 = MainStartup.ComPortArray27(0)
                            Case 28
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                                MainStartup.LastSerialComs28 = MainStartup.ComPortArray28(0)
                            Case 29
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                                MainStartup.LastSerialComs29 = MainStartup.ComPortArray29(0)
                            Case 30
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                                MainStartup.LastSerialComs30 = MainStartup.ComPortArray30(0)
                            Case 31
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                                MainStartup.LastSerialComs31 = MainStartup.ComPortArray31(0)
                            Case 32
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                                MainStartup.LastSerialComs32 = MainStartup.ComPortArray32(0)
                            Case 33
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                                MainStartup.LastSerialComs33 = MainStartup.ComPortArray33(0)
                            Case 34
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                                MainStartup.LastSerialComs34 = MainStartup.ComPortArray34(0)
                            Case 35
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                                MainStartup.LastSerialComs35 = MainStartup.ComPortArray35(0)
                            Case 36
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                                MainStartup.LastSerialComs36 = MainStartup.ComPortArray36(0)
                            Case 37
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                                MainStartup.LastSerialComs37 = MainStartup.ComPortArray37(0)
                            Case 38
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                                MainStartup.LastSerialComs38 = MainStartup.ComPortArray38(0)
                            Case 39
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                                MainStartup.LastSerialComs39 = MainStartup.ComPortArray39(0)
                            Case 40
                                ' As in the first pass, a 10-entry ComPortArray40 takes only the
                                ' first 10 entries. These are now the first 10 distinct ports,
                                ' with zeros only after them.
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                                MainStartup.LastSerialComs40 = MainStartup.ComPortArray40(0)
                            Case 41
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                                MainStartup.LastSerialComs41 = MainStartup.ComPortArray41(0)
                            Case 42
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                                MainStartup.LastSerialComs42 = MainStartup.ComPortArray42(0)
                            Case 43
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                                MainStartup.LastSerialComs43 = MainStartup.ComPortArray43(0)
                            Case 44
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                                MainStartup.LastSerialComs44 = MainStartup.ComPortArray44(0)
                            Case 45
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                                MainStartup.LastSerialComs45 = MainStartup.ComPortArray45(0)
                            Case 46
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                                MainStartup.LastSerialComs46 = MainStartup.ComPortArray46(0)
                            Case 47
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                                MainStartup.LastSerialComs47 = MainStartup.ComPortArray47(0)
                            Case 48
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                                MainStartup.LastSerialComs48 = MainStartup.ComPortArray48(0)
                            Case 49
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                                MainStartup.LastSerialComs49 = MainStartup.ComPortArray49(0)
                            ' A re-read record whose F4tNumber is outside 1 to 50 skips this
                            ' Select. It is still deduplicated, saved and read again below.
                            Case 50
                                Array.Copy(SetupInfoTemp.ComPortArray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
                                MainStartup.LastSerialComs50 = MainStartup.ComPortArray50(0)
                        End Select
                        ' The record read from the F4tNumber file is written back to that same
                        ' file, in the folder of SetupInfoPath. A failed save shows a message,
                        ' like the first save.
                        If XmlFileHelper.SaveXML(Path.Combine(Path.GetDirectoryName(SetupInfoPath), "SettingsF4T" & SetupInfoTemp.F4tNumber & ".XML"), SetupInfoTemp, GetType(SetupInfo)) = False Then
                            ' After the message, Info still performs the final ReadFile below. A
                            ' failed save therefore does not stop the caller's record from being
                            ' replaced.
                            MessageBox.Show("File Save Error!")
                        End If
                        ' This reads the argument's file again, so the ByRef caller receives
                        ' the record as it now stands on disk.
                        SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" + F4TNumber + ".XML")
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
