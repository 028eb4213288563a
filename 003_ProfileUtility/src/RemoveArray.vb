' Removes one entry from a per-port list of integers and writes the result back to shared state
' and to a settings file. Item uses SetupInfoTemp.ComPortNumber to pick one of fifty
' SetupInfo/ComPortArray field pairs on MainStartup and copies that port's array into ComArray. It
' then deletes the first slot holding SelectedRow + 1 by shifting later entries left and copies
' the result into the chosen SetupInfo. It saves that SetupInfo as XML while the list is
' non-empty, and finally overwrites the same port's global array and LastSerialComs field. The
' arrays are handled as lists ended by a 0, with at least fifty slots.
Imports System.IO
Public Class RemoveArray
    ''' <summary>
    ''' SetupInfoTemp is ByRef, so for ports 1 to 50 the caller's variable ends up holding
    ''' MainStartup's SetupInfo for that port. ComArray is passed ByVal, but as an array its
    ''' elements are shared with the caller, so the caller sees the shortened list. Only
    ''' ComPortNumber is read from the incoming SetupInfoTemp, because the Select below replaces it.
    ''' </summary>
    Public Shared Sub Item(ByRef SetupInfoTemp As SetupInfo, SelectedRow As Integer, ByVal ComArray() As Integer)
        ' Settings files live in a ProcessView\Settings folder under the machine-wide common
        ' application data folder; this method does not create that folder itself.
        Dim SettingsDirectoryPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim FileName As String = ""
        Dim i, MatchPoint As Integer
        ' Ports 1 to 50 each have their own SetupInfo and ComPortArray fields. Any other number
        ' matches no case, so SetupInfoTemp and ComArray stay as passed in and the removal then
        ' works on the caller's own array.
        Select Case SetupInfoTemp.ComPortNumber
            Case 1
                ' Replaces the caller's SetupInfoTemp with the port's stored SetupInfo, so the
                ' copy and the save further down use that object and its ComPortNumber rather than
                ' the one passed in.
                SetupInfoTemp = MainStartup.SetupInfo1
                ' Fills the caller's array from the stored one. ComArray.Length elements are
                ' copied, so the stored array must be at least as long as ComArray or Array.Copy
                ' throws.
                Array.Copy(MainStartup.ComPortArray1, ComArray, ComArray.Length)
            Case 2
                SetupInfoTemp = MainStartup.SetupInfo2
                Array.Copy(MainStartup.ComPortArray2, ComArray, ComArray.Length)
            Case 3
                SetupInfoTemp = MainStartup.SetupInfo3
                Array.Copy(MainStartup.ComPortArray3, ComArray, ComArray.Length)
            Case 4
                SetupInfoTemp = MainStartup.SetupInfo4
                Array.Copy(MainStartup.ComPortArray4, ComArray, ComArray.Length)
            Case 5
                SetupInfoTemp = MainStartup.SetupInfo5
                Array.Copy(MainStartup.ComPortArray5, ComArray, ComArray.Length)
            Case 6
                SetupInfoTemp = MainStartup.SetupInfo6
                Array.Copy(MainStartup.ComPortArray6, ComArray, ComArray.Length)
            Case 7
                SetupInfoTemp = MainStartup.SetupInfo7
                Array.Copy(MainStartup.ComPortArray7, ComArray, ComArray.Length)
            Case 8
                SetupInfoTemp = MainStartup.SetupInfo8
                Array.Copy(MainStartup.ComPortArray8, ComArray, ComArray.Length)
            Case 9
                SetupInfoTemp = MainStartup.SetupInfo9
                Array.Copy(MainStartup.ComPortArray9, ComArray, ComArray.Length)
            Case 10
                SetupInfoTemp = MainStartup.SetupInfo10
                Array.Copy(MainStartup.ComPortArray10, ComArray, ComArray.Length)
            Case 11
                SetupInfoTemp = MainStartup.SetupInfo11
                Array.Copy(MainStartup.ComPortArray11, ComArray, ComArray.Length)
            Case 12
                SetupInfoTemp = MainStartup.SetupInfo12
                Array.Copy(MainStartup.ComPortArray12, ComArray, ComArray.Length)
            Case 13
                SetupInfoTemp = MainStartup.SetupInfo13
                Array.Copy(MainStartup.ComPortArray13, ComArray, ComArray.Length)
            Case 14
                SetupInfoTemp = MainStartup.SetupInfo14
                Array.Copy(MainStartup.ComPortArray14, ComArray, ComArray.Length)
            Case 15
                SetupInfoTemp = MainStartup.SetupInfo15
                Array.Copy(MainStartup.ComPortArray15, ComArray, ComArray.Length)
            Case 16
                SetupInfoTemp = MainStartup.SetupInfo16
                Array.Copy(MainStartup.ComPortArray16, ComArray, ComArray.Length)
            Case 17
                SetupInfoTemp = MainStartup.SetupInfo17
                Array.Copy(MainStartup.ComPortArray17, ComArray, ComArray.Length)
            Case 18
                SetupInfoTemp = MainStartup.SetupInfo18
                Array.Copy(MainStartup.ComPortArray18, ComArray, ComArray.Length)
            Case 19
                SetupInfoTemp = MainStartup.SetupInfo19
                Array.Copy(MainStartup.ComPortArray19, ComArray, ComArray.Length)
            Case 20
                SetupInfoTemp = MainStartup.SetupInfo20
                Array.Copy(MainStartup.ComPortArray20, ComArray, ComArray.Length)
            Case 21
                SetupInfoTemp = MainStartup.SetupInfo21
                Array.Copy(MainStartup.ComPortArray21, ComArray, ComArray.Length)
            Case 22
                SetupInfoTemp = MainStartup.SetupInfo22
                Array.Copy(MainStartup.ComPortArray22, ComArray, ComArray.Length)
            Case 23
                SetupInfoTemp = MainStartup.SetupInfo23
                Array.Copy(MainStartup.ComPortArray23, ComArray, ComArray.Length)
            Case 24
                SetupInfoTemp = MainStartup.SetupInfo24
                Array.Copy(MainStartup.ComPortArray24, ComArray, ComArray.Length)
            Case 25
                SetupInfoTemp = MainStartup.SetupInfo25
                Array.Copy(MainStartup.ComPortArray25, ComArray, ComArray.Length)
            Case 26
                SetupInfoTemp = MainStartup.SetupInfo26
                Array.Copy(MainStartup.ComPortArray26, ComArray, ComArray.Length)
            Case 27
                SetupInfoTemp = MainStartup.SetupInfo27
                Array.Copy(MainStartup.ComPortArray27, ComArray, ComArray.Length)
            Case 28
                SetupInfoTemp = MainStartup.SetupInfo28
                Array.Copy(MainStartup.ComPortArray28, ComArray, ComArray.Length)
            Case 29
                SetupInfoTemp = MainStartup.SetupInfo29
                Array.Copy(MainStartup.ComPortArray29, ComArray, ComArray.Length)
            Case 30
                SetupInfoTemp = MainStartup.SetupInfo30
                Array.Copy(MainStartup.ComPortArray30, ComArray, ComArray.Length)
            Case 31
                SetupInfoTemp = MainStartup.SetupInfo31
                Array.Copy(MainStartup.ComPortArray31, ComArray, ComArray.Length)
            Case 32
                SetupInfoTemp = MainStartup.SetupInfo32
                Array.Copy(MainStartup.ComPortArray32, ComArray, ComArray.Length)
            Case 33
                SetupInfoTemp = MainStartup.SetupInfo33
                Array.Copy(MainStartup.ComPortArray33, ComArray, ComArray.Length)
            Case 34
                SetupInfoTemp = MainStartup.SetupInfo34
                Array.Copy(MainStartup.ComPortArray34, ComArray, ComArray.Length)
            Case 35
                SetupInfoTemp = MainStartup.SetupInfo35
                Array.Copy(MainStartup.ComPortArray35, ComArray, ComArray.Length)
            Case 36
                SetupInfoTemp = MainStartup.SetupInfo36
                Array.Copy(MainStartup.ComPortArray36, ComArray, ComArray.Length)
            Case 37
                SetupInfoTemp = MainStartup.SetupInfo37
                Array.Copy(MainStartup.ComPortArray37, ComArray, ComArray.Length)
            Case 38
                SetupInfoTemp = MainStartup.SetupInfo38
                Array.Copy(MainStartup.ComPortArray38, ComArray, ComArray.Length)
            Case 39
                SetupInfoTemp = MainStartup.SetupInfo39
                Array.Copy(MainStartup.ComPortArray39, ComArray, ComArray.Length)
            Case 40
                SetupInfoTemp = MainStartup.SetupInfo40
                Array.Copy(MainStartup.ComPortArray40, ComArray, ComArray.Length)
            Case 41
                SetupInfoTemp = MainStartup.SetupInfo41
                Array.Copy(MainStartup.ComPortArray41, ComArray, ComArray.Length)
            Case 42
                SetupInfoTemp = MainStartup.SetupInfo42
                Array.Copy(MainStartup.ComPortArray42, ComArray, ComArray.Length)
            Case 43
                SetupInfoTemp = MainStartup.SetupInfo43
                Array.Copy(MainStartup.ComPortArray43, ComArray, ComArray.Length)
            Case 44
                SetupInfoTemp = MainStartup.SetupInfo44
                Array.Copy(MainStartup.ComPortArray44, ComArray, ComArray.Length)
            Case 45
                SetupInfoTemp = MainStartup.SetupInfo45
                Array.Copy(MainStartup.ComPortArray45, ComArray, ComArray.Length)
            Case 46
                SetupInfoTemp = MainStartup.SetupInfo46
                Array.Copy(MainStartup.ComPortArray46, ComArray, ComArray.Length)
            Case 47
                SetupInfoTemp = MainStartup.SetupInfo47
                Array.Copy(MainStartup.ComPortArray47, ComArray, ComArray.Length)
            Case 48
                SetupInfoTemp = MainStartup.SetupInfo48
                Array.Copy(MainStartup.ComPortArray48, ComArray, ComArray.Length)
            Case 49
                SetupInfoTemp = MainStartup.SetupInfo49
                Array.Copy(MainStartup.ComPortArray49, ComArray, ComArray.Length)
            Case 50
                ' Port 50 is the last case; the second Select below uses the same fifty ports when
                ' it writes the result back.
                SetupInfoTemp = MainStartup.SetupInfo50
                Array.Copy(MainStartup.ComPortArray50, ComArray, ComArray.Length)
        End Select

        'check array based on selected row, and then with i + 1 pop last arrays, and then with i+ 2 push 0 to end
        i = 0
        ' MatchPoint becomes the write position for the left shift once a match is found.
        MatchPoint = 0
        ' Scans slots 0 to 49, so ComArray must hold at least fifty elements or the scan throws
        ' IndexOutOfRangeException.
        For i = 0 To 49
            ' Entries are stored one higher than the zero-based row index, so row 4 is found as
            ' value 5, and 0 marks an empty slot.
            If ComArray(i) = (SelectedRow + 1) Then
                MatchPoint = i
                ' Each pass moves the next entry down one slot. For example, with [3,5,7,9,0,...]
                ' and SelectedRow 2, the value 3 at slot 0 is found and overwritten step by step,
                ' which gives [5,7,9,0,...].
                Do While MatchPoint <= 49
                    ' At MatchPoint 48 and 49 there is no slot two ahead, so the shift ends there
                    ' and the last slot is set to 0 so the list still ends with a 0.
                    If MatchPoint = 49 Then
                        ComArray(MatchPoint) = 0
                        Exit Do
                    ElseIf MatchPoint = 48 OrElse ComArray(MatchPoint + 2) = 0 Then
                        ' Pulls the last entry down and clears its old slot. For [3,5,7,0,...],
                        ' removing 5 at slot 1 puts 7 in slot 1 and 0 in slot 2, which gives
                        ' [3,7,0,...]. Any nonzero values after the first 0 are not moved.
                        ComArray(MatchPoint) = ComArray(MatchPoint + 1)
                        ComArray(MatchPoint + 1) = 0
                        Exit Do
                    Else
                        ' More entries follow, so one is copied down and the loop continues. The
                        ' slot just read is overwritten on the next pass, so no value is lost
                        ' before it has been moved.
                        ComArray(MatchPoint) = ComArray(MatchPoint + 1)
                    End If
                    ' Advances the write position. The While bound of 49 is only a backstop,
                    ' because the branches above always exit by slot 49.
                    MatchPoint = MatchPoint + 1
                Loop
                ' Only the first slot holding the value is removed, so a duplicate later in the
                ' list stays. If the value is absent, the array is left unchanged apart from the
                ' copy made above.
                Exit For
            End If
        Next

        ' Copies the updated list into the port's SetupInfo before saving, so the XML holds the
        ' list after the removal. The number of elements copied is the length of the SetupInfo
        ' array, so ComArray must be at least that long.
        Array.Copy(ComArray, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

        ' A 0 in slot 0 means the list is now empty. In that case no file is written, and the
        ' settings file on disk keeps its earlier contents.
        If ComArray(0) <> 0 Then
            ' Each port has its own file; for example, port 3 gives SettingsF4T3.XML in the
            ' settings folder.
            FileName = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
            ' Serializes the whole SetupInfo, including the ComPortArray just updated, as type
            ' SetupInfo.
            XmlFileHelper.SaveXML(Path.Combine(SettingsDirectoryPath, FileName), SetupInfoTemp, GetType(SetupInfo))
        End If


        ' Writes back to the global fields even when the list is empty, so in that case the
        ' in-memory state and the saved file differ. The selector is the ComPortNumber of the
        ' SetupInfo chosen in the first Select.
        Select Case SetupInfoTemp.ComPortNumber
            Case 1
                ' Copies as many elements as the global array holds, so ComArray must be at least
                ' that long.
                Array.Copy(ComArray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                ' LastSerialComs takes the first remaining entry, which is the one shifted into
                ' slot 0, or 0 when the list is empty.
                MainStartup.LastSerialComs1 = ComArray(0)
            Case 2
                Array.Copy(ComArray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                MainStartup.LastSerialComs2 = ComArray(0)
            Case 3
                Array.Copy(ComArray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                MainStartup.LastSerialComs3 = ComArray(0)
            Case 4
                Array.Copy(ComArray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                MainStartup.LastSerialComs4 = ComArray(0)
            Case 5
                Array.Copy(ComArray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                MainStartup.LastSerialComs5 = ComArray(0)
            Case 6
                Array.Copy(ComArray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                MainStartup.LastSerialComs6 = ComArray(0)
            Case 7
                Array.Copy(ComArray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                MainStartup.LastSerialComs7 = ComArray(0)
            Case 8
                Array.Copy(ComArray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                MainStartup.LastSerialComs8 = ComArray(0)
            Case 9
                Array.Copy(ComArray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                MainStartup.LastSerialComs9 = ComArray(0)
            Case 10
                Array.Copy(ComArray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                MainStartup.LastSerialComs10 = ComArray(0)
            Case 11
                Array.Copy(ComArray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                MainStartup.LastSerialComs11 = ComArray(0)
            Case 12
                Array.Copy(ComArray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                MainStartup.LastSerialComs12 = ComArray(0)
            Case 13
                Array.Copy(ComArray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                MainStartup.LastSerialComs13 = ComArray(0)
            Case 14
                Array.Copy(ComArray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                MainStartup.LastSerialComs14 = ComArray(0)
            Case 15
                Array.Copy(ComArray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                MainStartup.LastSerialComs15 = ComArray(0)
            Case 16
                Array.Copy(ComArray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                MainStartup.LastSerialComs16 = ComArray(0)
            Case 17
                Array.Copy(ComArray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                MainStartup.LastSerialComs17 = ComArray(0)
            Case 18
                Array.Copy(ComArray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                MainStartup.LastSerialComs18 = ComArray(0)
            Case 19
                Array.Copy(ComArray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                MainStartup.LastSerialComs19 = ComArray(0)
            Case 20
                Array.Copy(ComArray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                MainStartup.LastSerialComs20 = ComArray(0)
            Case 21
                Array.Copy(ComArray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                MainStartup.LastSerialComs21 = ComArray(0)
            Case 22
                Array.Copy(ComArray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                MainStartup.LastSerialComs22 = ComArray(0)
            Case 23
                Array.Copy(ComArray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                MainStartup.LastSerialComs23 = ComArray(0)
            Case 24
                Array.Copy(ComArray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                MainStartup.LastSerialComs24 = ComArray(0)
            Case 25
                Array.Copy(ComArray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                MainStartup.LastSerialComs25 = ComArray(0)
            Case 26
                Array.Copy(ComArray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                MainStartup.LastSerialComs26 = ComArray(0)
            Case 27
                Array.Copy(ComArray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                MainStartup.LastSerialComs27 = ComArray(0)
            Case 28
                Array.Copy(ComArray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                MainStartup.LastSerialComs28 = ComArray(0)
            Case 29
                Array.Copy(ComArray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                MainStartup.LastSerialComs29 = ComArray(0)
            Case 30
                Array.Copy(ComArray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                MainStartup.LastSerialComs30 = ComArray(0)
            Case 31
                Array.Copy(ComArray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                MainStartup.LastSerialComs31 = ComArray(0)
            Case 32
                Array.Copy(ComArray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                MainStartup.LastSerialComs32 = ComArray(0)
            Case 33
                Array.Copy(ComArray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                MainStartup.LastSerialComs33 = ComArray(0)
            Case 34
                Array.Copy(ComArray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                MainStartup.LastSerialComs34 = ComArray(0)
            Case 35
                Array.Copy(ComArray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                MainStartup.LastSerialComs35 = ComArray(0)
            Case 36
                Array.Copy(ComArray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                MainStartup.LastSerialComs36 = ComArray(0)
            Case 37
                Array.Copy(ComArray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                MainStartup.LastSerialComs37 = ComArray(0)
            Case 38
                Array.Copy(ComArray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                MainStartup.LastSerialComs38 = ComArray(0)
            Case 39
                Array.Copy(ComArray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                MainStartup.LastSerialComs39 = ComArray(0)
            Case 40
                Array.Copy(ComArray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                MainStartup.LastSerialComs40 = ComArray(0)
            Case 41
                Array.Copy(ComArray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                MainStartup.LastSerialComs41 = ComArray(0)
            Case 42
                Array.Copy(ComArray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                MainStartup.LastSerialComs42 = ComArray(0)
            Case 43
                Array.Copy(ComArray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                MainStartup.LastSerialComs43 = ComArray(0)
            Case 44
                Array.Copy(ComArray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                MainStartup.LastSerialComs44 = ComArray(0)
            Case 45
                Array.Copy(ComArray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                MainStartup.LastSerialComs45 = ComArray(0)
            Case 46
                Array.Copy(ComArray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                MainStartup.LastSerialComs46 = ComArray(0)
            Case 47
                Array.Copy(ComArray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                MainStartup.LastSerialComs47 = ComArray(0)
            Case 48
                Array.Copy(ComArray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                MainStartup.LastSerialComs48 = ComArray(0)
            Case 49
                Array.Copy(ComArray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                MainStartup.LastSerialComs49 = ComArray(0)
            Case 50
                ' This is the write-back for port 50. A port number with no case updates no global
                ' array or LastSerialComs field.
                Array.Copy(ComArray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
                MainStartup.LastSerialComs50 = ComArray(0)
        End Select
    End Sub
End Class
