''' <summary>
''' Builds the date-and-name text for a data log file name from up to nine user-arranged slots, each
''' of which can be a piece of the current time, a batch ID, the controller name or the active
''' profile name. The only method, Values, reads a selector string (ListBx1 to ListBx9) and a check
''' flag (ListCkBx1 to ListCkBx9) for each slot from DataLogSettings. It formats every slot's part
''' from a single clock reading, pulling the batch and profile values from the main form and the
''' controller name from SetupInfo. It then joins the checked parts in slot order. When the first
''' selector is empty, a fixed year-month-day_hour-minute-second stamp is returned instead. Any
''' exception is swallowed, and the function then returns Nothing, because Values is only assigned
''' at the very end.
''' </summary>
Public Class GetDate


    ''' <summary>
    ''' The function has no As clause, so it returns Object holding the built String. ControlMain
    ''' supplies the BatchInfo table and the ProfileCmBx selection, and SetupInfoTemp supplies
    ''' F4tName.
    ''' </summary>
    Public Shared Function Values(DataLogSettingsTemp As DataLogSettings, ControlMain As Main1, SetupInfoTemp As SetupInfo)
        Try
            ' Each DateN holds the formatted part for slot N. It stays empty when the slot's
            ' selector matches no Case, or when the Batch ID or Active Profile guard fails, so a
            ' checked slot can still add nothing.
            Dim Date1 As String = ""
            Dim Date2 As String = ""
            Dim Date3 As String = ""
            Dim Date4 As String = ""
            Dim Date5 As String = ""
            Dim Date6 As String = ""
            Dim Date7 As String = ""
            Dim Date8 As String = ""
            Dim Date9 As String = ""
            ' The clock is read once so that every slot formats the same instant. Separate
            ' Date.Now calls per slot could straddle a second or minute boundary and give minutes
            ' and seconds from different moments.
            Dim Date_Time As DateTime = Date.Now
            Dim FinalFileDate As String = ""

            ' Only ListBx1 is tested for emptiness. If it is empty, every other slot setting and
            ' check flag is ignored and the default stamp below is used.
            If DataLogSettingsTemp.ListBx1 <> "" Then

                ' Selector text must match a Case exactly, since Select Case on strings compares
                ' by the module's Option Compare setting. An unmatched value leaves the part empty
                ' and raises no error.
                Select Case DataLogSettingsTemp.ListBx1

                    Case "Month"
                        ' Format specifiers are case sensitive: "MM" is the two-digit month and
                        ' "mm" is minutes, while "HH" is the 24-hour clock, so 3 PM gives 15.
                        Date1 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date1 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date1 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        ' In slot 1, Hours and Seconds end with "_" and the other time parts end
                        ' with "-". The separator therefore depends on both the part and the slot
                        ' it sits in.
                        Date1 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date1 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date1 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        ' Batch ID is the cell at row index 2, column 1 of BatchInfo, which is the
                        ' third row. The guard needs at least three rows, otherwise the part stays
                        ' empty.
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date1 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        ' The controller name is appended as is, without the colon replacement
                        ' applied to the profile name.
                        Date1 = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ' A SelectedIndex of -1 means no profile is selected, so the part stays
                        ' empty. Colons are replaced because Windows file names cannot contain
                        ' ':'.
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date1 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                ' Slot 2 ends Hours with "-" rather than "_", unlike slot 1. Choosing Hours,
                ' Minutes and Seconds in slots 1 to 3 gives "HH_mm-ss_".
                Select Case DataLogSettingsTemp.ListBx2

                    Case "Month"
                        Date2 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date2 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date2 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date2 = Date_Time.ToString("HH") + "-"

                    Case "Minutes"
                        Date2 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date2 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date2 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date2 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date2 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                ' Slot 3 ends every part with "_". With Year, Month and Day in slots 1 to 3 the
                ' result is "yyyy-MM-dd_", which closes a date group before any later slots.
                Select Case DataLogSettingsTemp.ListBx3

                    Case "Month"
                        Date3 = Date_Time.ToString("MM") + "_"

                    Case "Day"
                        Date3 = Date_Time.ToString("dd") + "_"

                    Case "Year"
                        Date3 = Date_Time.ToString("yyyy") + "_"

                    Case "Hours"
                        Date3 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date3 = Date_Time.ToString("mm") + "_"

                    Case "Seconds"
                        Date3 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date3 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date3 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date3 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                ' Slot 4 uses the same separators as slot 2: "-" after every time part except
                ' Seconds.
                Select Case DataLogSettingsTemp.ListBx4

                    Case "Month"
                        Date4 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date4 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date4 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date4 = Date_Time.ToString("HH") + "-"

                    Case "Minutes"
                        Date4 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date4 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date4 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date4 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date4 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                ' Slot 5 repeats slot 4's separators, so Hours, Minutes and Seconds in slots 4 to
                ' 6 give "HH-mm-ss_".
                Select Case DataLogSettingsTemp.ListBx5

                    Case "Month"
                        Date5 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date5 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date5 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date5 = Date_Time.ToString("HH") + "-"

                    Case "Minutes"
                        Date5 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date5 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date5 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date5 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date5 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If

                End Select

                ' Slots 6 through 9 use slot 1's separators, ending Hours and Seconds with "_" and
                ' the other time parts with "-".
                Select Case DataLogSettingsTemp.ListBx6

                    Case "Month"
                        Date6 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date6 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date6 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date6 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date6 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date6 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date6 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date6 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date6 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If

                End Select

                Select Case DataLogSettingsTemp.ListBx7

                    Case "Month"
                        Date7 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date7 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date7 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date7 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date7 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date7 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date7 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date7 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date7 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If

                End Select

                Select Case DataLogSettingsTemp.ListBx8

                    Case "Month"
                        Date8 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date8 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date8 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date8 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date8 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date8 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date8 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date8 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date8 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                Select Case DataLogSettingsTemp.ListBx9

                    Case "Month"
                        Date9 = Date_Time.ToString("MM") + "-"

                    Case "Day"
                        Date9 = Date_Time.ToString("dd") + "-"

                    Case "Year"
                        Date9 = Date_Time.ToString("yyyy") + "-"

                    Case "Hours"
                        Date9 = Date_Time.ToString("HH") + "_"

                    Case "Minutes"
                        Date9 = Date_Time.ToString("mm") + "-"

                    Case "Seconds"
                        Date9 = Date_Time.ToString("ss") + "_"

                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 2 Then
                            Date9 = ControlMain.BatchInfo.Rows(2).Item(1).ToString + "_"
                        End If

                    Case "Controller Name"
                        Date9 = SetupInfoTemp.F4tName & "_"

                    Case "Active Profile"
                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                            Date9 = ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(":", "_") + "_"
                        End If
                End Select

                ' Every slot's part is computed even when its box is unchecked. Only checked parts
                ' are kept, always in slot order 1 to 9. Slot 1 assigns rather than appends, which
                ' works because FinalFileDate starts empty. For example, if only slots 1 and 3 are
                ' checked and hold Year and Day, the result is "yyyy-dd_".
                If DataLogSettingsTemp.ListCkBx1 = True Then
                    FinalFileDate = Date1
                End If
                If DataLogSettingsTemp.ListCkBx2 = True Then
                    FinalFileDate = FinalFileDate + Date2
                End If
                If DataLogSettingsTemp.ListCkBx3 = True Then
                    FinalFileDate = FinalFileDate + Date3
                End If
                If DataLogSettingsTemp.ListCkBx4 = True Then
                    FinalFileDate = FinalFileDate + Date4
                End If
                If DataLogSettingsTemp.ListCkBx5 = True Then
                    FinalFileDate = FinalFileDate + Date5
                End If
                If DataLogSettingsTemp.ListCkBx6 = True Then
                    FinalFileDate = FinalFileDate + Date6
                End If
                If DataLogSettingsTemp.ListCkBx7 = True Then
                    FinalFileDate = FinalFileDate + Date7
                End If
                If DataLogSettingsTemp.ListCkBx8 = True Then
                    FinalFileDate = FinalFileDate + Date8
                End If
                If DataLogSettingsTemp.ListCkBx9 = True Then
                    FinalFileDate = FinalFileDate + Date9
                End If

                ' The custom result keeps the trailing separator of the last non-empty checked
                ' part. If no slot is checked, or every checked part is empty, the returned string
                ' is empty.
                Values = FinalFileDate

            Else
                ' The default stamp uses the same clock reading and has the layout
                ' yyyy-MM-dd_HH-mm-ss with no trailing separator, unlike the custom path.
                FinalFileDate = Date_Time.ToString("yyyy") + "-" + Date_Time.ToString("MM") + "-" + Date_Time.ToString("dd") + "_" + Date_Time.ToString("HH") + "-" + Date_Time.ToString("mm") + "-" + Date_Time.ToString("ss")
                Values = FinalFileDate
            End If

        Catch ex As Exception

        End Try
    End Function


End Class
