' Builds a preview of a data log file name in DateLbl whenever a check box in FileListView
' changes, once the form has loaded. The handler reads the text of the first nine list items and
' maps each one to a fragment taken from the clock, the batch table, the controller name or the
' selected profile. It then joins the fragments of the checked items in list order. The joined
' text goes through FileNameValidator, an optional user value is appended, and ".csv" ends the
' name. Any exception is swallowed, so a failure leaves the label as far as it had been built.
Partial Public Class DataLogSetup
    Inherits Form

    ''' <summary>
    ''' Work runs in two passes. The first computes a fragment for each of the nine slots, checked
    ''' or not. The second joins only the fragments of checked slots, so the list order is the order
    ''' of the name.
    ''' </summary>
    Private Sub FileListView_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles FileListView.ItemChecked
        ' There is one fragment per list position. A fragment stays empty when its item text
        ' matches none of the cases, so an unknown item adds nothing even when checked.
        Dim Month1 As String = ""
        Dim Month2 As String = ""
        Dim Month3 As String = ""
        Dim Month4 As String = ""
        Dim Month5 As String = ""
        Dim Month6 As String = ""
        Dim Month7 As String = ""
        Dim Month8 As String = ""
        Dim Month9 As String = ""
        ' Shared by all nine slots, so a profile name read for an earlier slot is still held when
        ' a later slot also reads Active Profile.
        Dim ActiveProfile As String = ""
        Try
            ' Until IsLoaded is true nothing is built, and DateLbl keeps its current text.
            If IsLoaded Then
                ' Items(0) through Items(8) are read by index, so the list needs at least nine
                ' items. With fewer, the indexer throws before DateLbl is touched, and the empty
                ' Catch leaves the previous name showing.
                If FileListView.Items(0) IsNot Nothing Then
                    ' Each item's text picks its fragment, while its position decides which
                    ' variable it fills and which separator follows it.
                    Select Case FileListView.Items(0).Text
                        Case "Month"
                            ' "MM" is the two-digit month, while "mm" under Minutes is the minute.
                            ' "HH" gives a 24-hour value, so 2 PM appears as 14.
                            Month1 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month1 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month1 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            ' In this slot the hour is followed by an underscore. For example,
                            ' Hours, Minutes and Seconds in the first three slots at 14:05:30 give
                            ' "14_05-30_".
                            Month1 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month1 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month1 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            ' Reads row index 2, column index 1 of BatchInfo and converts it with
                            ' ToString. Every slot reads this same cell.
                            Month1 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            ' SetupInfoTemp.F4tName is used as it stands here; the whole joined
                            ' text passes through FileNameValidator only after all slots are
                            ' joined.
                            Month1 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            ' With no selection, ActiveProfile keeps whatever an earlier slot
                            ' stored, or the empty string, so the fragment may be just "_".
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ' This keeps the text after the first colon of the selected profile.
                            ' If nothing is selected, ActiveProfile may still be empty. If the
                            ' item has no colon, its text is used as it stands.
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            ' Split(":"c)(1) takes the text between the first and second colons,
                            ' so "3:Ramp:Soak" gives "Ramp" and the fragment "Ramp_".
                            Month1 = ActiveProfile & "_"
                    End Select
                End If
                ' Slot two puts a dash after Hours, unlike slot one, so the same item text can end
                ' in a different separator depending on where it sits in the list.
                If FileListView.Items(1) IsNot Nothing Then
                    Select Case FileListView.Items(1).Text
                        Case "Month"
                            Month2 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month2 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month2 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month2 = Now.ToString("HH") & "-"
                        Case "Minutes"
                            Month2 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month2 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            ' Since every slot reads the same batch cell, two items named Batch ID
                            ' would repeat the value in the name.
                            Month2 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month2 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ' When nothing is selected, the name kept from an earlier slot is
                            ' reused. A piece produced by Split on ":" never contains a colon, so
                            ' it passes through this line unchanged.
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month2 = ActiveProfile & "_"
                    End Select
                End If
                ' Slot three ends every date and time fragment with an underscore. So Year, Month
                ' and Day in slots one to three give year, dash, month, dash, day, underscore.
                If FileListView.Items(2) IsNot Nothing Then
                    Select Case FileListView.Items(2).Text
                        Case "Month"
                            Month3 = Now.ToString("MM") & "_"
                        Case "Day"
                            Month3 = Now.ToString("dd") & "_"
                        Case "Year"
                            Month3 = Now.ToString("yyyy") & "_"
                        Case "Hours"
                            Month3 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month3 = Now.ToString("mm") & "_"
                        Case "Seconds"
                            Month3 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month3 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month3 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month3 = ActiveProfile & "_"
                    End Select
                End If
                ' Slots four and five use the same separators as slot two, with a dash after
                ' Hours.
                If FileListView.Items(3) IsNot Nothing Then
                    Select Case FileListView.Items(3).Text
                        Case "Month"
                            Month4 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month4 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month4 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month4 = Now.ToString("HH") & "-"
                        Case "Minutes"
                            Month4 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month4 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month4 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month4 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month4 = ActiveProfile & "_"
                    End Select
                End If
                If FileListView.Items(4) IsNot Nothing Then
                    Select Case FileListView.Items(4).Text
                        Case "Month"
                            Month5 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month5 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month5 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month5 = Now.ToString("HH") & "-"
                        Case "Minutes"
                            Month5 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month5 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month5 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month5 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month5 = ActiveProfile & "_"
                    End Select
                End If
                ' Slots six to nine return to an underscore after Hours, as in slot one.
                If FileListView.Items(5) IsNot Nothing Then
                    Select Case FileListView.Items(5).Text
                        Case "Month"
                            Month6 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month6 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month6 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month6 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month6 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month6 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month6 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month6 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month6 = ActiveProfile & "_"
                    End Select
                End If
                If FileListView.Items(6) IsNot Nothing Then
                    Select Case FileListView.Items(6).Text
                        Case "Month"
                            Month7 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month7 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month7 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month7 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month7 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month7 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month7 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month7 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month7 = ActiveProfile & "_"
                    End Select
                End If
                If FileListView.Items(7) IsNot Nothing Then
                    Select Case FileListView.Items(7).Text
                        Case "Month"
                            Month8 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month8 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month8 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month8 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month8 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month8 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month8 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month8 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month8 = ActiveProfile & "_"
                    End Select
                End If
                ' The ninth item is the last one read, so items after it never reach the file
                ' name.
                If FileListView.Items(8) IsNot Nothing Then
                    Select Case FileListView.Items(8).Text
                        Case "Month"
                            Month9 = Now.ToString("MM") & "-"
                        Case "Day"
                            Month9 = Now.ToString("dd") & "-"
                        Case "Year"
                            Month9 = Now.ToString("yyyy") & "-"
                        Case "Hours"
                            Month9 = Now.ToString("HH") & "_"
                        Case "Minutes"
                            Month9 = Now.ToString("mm") & "-"
                        Case "Seconds"
                            Month9 = Now.ToString("ss") & "_"
                        Case "Batch ID"
                            Month9 = ControlMain.BatchInfo.Rows(2).Item(1).ToString & "_"
                        Case "Controller Name"
                            Month9 = SetupInfoTemp.F4tName & "_"
                        Case "Active Profile"
                            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                ActiveProfile = ControlMain.ProfileCmBx.SelectedItem.ToString()
                            End If
                            ActiveProfile = If(ActiveProfile.IndexOf(":"c) >= 0, ActiveProfile.Split(":"c)(1), ActiveProfile)
                            Month9 = ActiveProfile & "_"
                    End Select
                End If
                ' The label is rebuilt from empty on each pass, so the name follows the current
                ' checked state instead of accumulating earlier fragments.
                DateLbl.Text = ""
                If FileListView.Items(0) IsNot Nothing Then
                    ' ItemChecked is raised after the check state changes, so the item the user
                    ' just toggled already reports its new Checked value here.
                    If FileListView.Items(0).Checked Then DateLbl.Text = DateLbl.Text & Month1
                End If
                If FileListView.Items(1) IsNot Nothing Then
                    If FileListView.Items(1).Checked Then DateLbl.Text = DateLbl.Text & Month2
                End If
                If FileListView.Items(2) IsNot Nothing Then
                    If FileListView.Items(2).Checked Then DateLbl.Text = DateLbl.Text & Month3
                End If
                If FileListView.Items(3) IsNot Nothing Then
                    If FileListView.Items(3).Checked Then DateLbl.Text = DateLbl.Text & Month4
                End If
                If FileListView.Items(4) IsNot Nothing Then
                    If FileListView.Items(4).Checked Then DateLbl.Text = DateLbl.Text & Month5
                End If
                If FileListView.Items(5) IsNot Nothing Then
                    If FileListView.Items(5).Checked Then DateLbl.Text = DateLbl.Text & Month6
                End If
                If FileListView.Items(6) IsNot Nothing Then
                    If FileListView.Items(6).Checked Then DateLbl.Text = DateLbl.Text & Month7
                End If
                If FileListView.Items(7) IsNot Nothing Then
                    If FileListView.Items(7).Checked Then DateLbl.Text = DateLbl.Text & Month8
                End If
                If FileListView.Items(8) IsNot Nothing Then
                    If FileListView.Items(8).Checked Then DateLbl.Text = DateLbl.Text & Month9
                End If
                ' Cleaning runs on the joined fragments before the user value and ".csv" are
                ' added, so the extension and the joining underscore added below never pass
                ' through this call.
                DateLbl.Text = FileNameValidator.RemoveFileNameChars(DateLbl.Text, "_")


                'This entire section prevents invalid characters from being in the file name or user's value entry
                UserValueTxBx.Text = FileNameValidator.RemoveFileNameChars(UserValueTxBx.Text, "_")
                ' The user value is appended only when its check box is set and the cleaned text
                ' is not empty.
                If UserValueChkbx.Checked And UserValueTxBx.Text <> "" Then
                    ' Every fragment ends in "_" or "-", so this adds a second separator. If
                    ' cleaning leaves the text as it is, "14_05-30_" with the value Run becomes
                    ' "14_05-30__Run.csv", and with no checked items it becomes "_Run.csv".
                    DateLbl.Text = DateLbl.Text & "_" & UserValueTxBx.Text & ".csv"
                Else
                    ' With no user value, the last fragment's separator stays before the
                    ' extension, as in "14_05-30_.csv". With no checked items the name is just
                    ' ".csv".
                    DateLbl.Text = DateLbl.Text & ".csv"
                End If

            End If

        Catch
        End Try
    End Sub

End Class
