Imports Nancy

Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

#Region "Buttons"
    ''' <summary>
    ''' Rebuilds the file name preview in DateLbl after moving the selected element down. Each of
    ''' the nine list slots gives one part, and ticked parts are joined in slot order.
    ''' </summary>
    Private Sub DownBtn_Click(sender As Object, e As EventArgs) Handles DownBtn.Click
        ' The move runs inside the same Try as the rebuild, so if moving the item throws, control
        ' jumps to the empty Catch before DateLbl is touched and the old preview stays on screen.
        Try
            ' The item is moved before the slots are read, so the preview shows the new order.
            ' Reading first would show the order from before the click.
            MoveListViewItemDown(FileListView)
            ' Each of the nine locals holds the part for one list slot, whatever element sits
            ' there: dateString slot 0, monstr 1, bStr 2, cString 3, timeString 4, ucStr 5, lcStr
            ' 6, Controller 7, ActProfile 8. They start as "", so a slot whose text matches no
            ' case adds nothing when joined.
            Dim dateString As String = ""
            Dim monstr As String = ""
            Dim bStr As String = ""
            Dim cString As String = ""
            Dim timeString As String = ""
            Dim ucStr As String = ""
            Dim lcStr As String = ""
            'Control 
            Dim Controller As String = ""
            Dim ActProfile As String = ""

            ' The list must hold at least nine items. Indexing past the end throws, and the empty
            ' Catch then stops the rebuild with the label part-built.
            If FileListView.Items(0) IsNot Nothing Then
                ' The text is matched exactly. An item with any other text leaves this slot empty,
                ' even when ticked.
                Select Case FileListView.Items(0).Text
                    ' "MM" is the two-digit month with a leading zero, so March in slot 0 gives
                    ' "03-".
                    Case "Month"
                        ' The separator depends on the slot as well as the element, so moving an
                        ' element can change the character that follows it.
                        dateString = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        ' "dd" pads the day to two digits, so the fifth day in slot 0 gives "05-".
                        dateString = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        ' "yyyy" gives the four-digit year, so this part is five characters long
                        ' with its dash.
                        dateString = Date.Now.ToString("yyyy") & "-"
                    ' "HH" is the 24-hour clock with a leading zero, so at hour 14 this part is
                    ' "14_" and at hour 9 it is "09_".
                    Case "Hours"
                        ' In slots 0 and 5 to 8, Hours ends in "_", but in slots 1, 3 and 4 it
                        ' ends in "-".
                        dateString = Date.Now.ToString("HH") & "_"
                    ' Minutes and Seconds end differently in this slot: at 14:05:07, Minutes gives
                    ' "05-" and Seconds gives "07_".
                    Case "Minutes"
                        dateString = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        dateString = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        ' Batch ID is read from row 2, column 1 of BatchInfo. With an empty table
                        ' the slot stays empty.
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            ' DataTable rows and columns are indexed from 0, so this reads the
                            ' third row's second column. A DBNull cell gives "" from ToString,
                            ' which leaves this part as just "_".
                            dateString = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        ' F4tName is also added by the ending below, so a ticked Controller Name
                        ' shows the name twice. With the name "Ctl" alone in slot 0 and nothing
                        ' else ticked, the preview is "Ctl_Ctl.csv".
                        dateString = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ' SelectedItem is an Object, so it is joined as text with "&".
                        dateString = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If
            ' Slot 1 differs from slot 0 only for Hours, which ends in "-" here. Hours in slot 1
            ' and Minutes in slot 2 at 14:05 give "14-05_".
            If FileListView.Items(1) IsNot Nothing Then
                Select Case FileListView.Items(1).Text
                    Case "Month"
                        monstr = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        monstr = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        monstr = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        monstr = Date.Now.ToString("HH") & "-"
                    Case "Minutes"
                        monstr = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        monstr = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            monstr = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        monstr = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ' With nothing selected, SelectedItem is Nothing, which "&" treats as an
                        ' empty string, so the part is just "_".
                        monstr = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Because slot 2 always closes with "_", Hours, Minutes and Seconds in slots 0, 1 and
            ' 2 at 14:05:07 give "14_05-07_".
            If FileListView.Items(2) IsNot Nothing Then
                Select Case FileListView.Items(2).Text
                    Case "Month"
                        ' Every element in slot 2 ends in "_", date parts included.
                        bStr = Date.Now.ToString("MM") & "_"
                    Case "Day"
                        bStr = Date.Now.ToString("dd") & "_"
                    Case "Year"
                        bStr = Date.Now.ToString("yyyy") & "_"
                    Case "Hours"
                        bStr = Date.Now.ToString("HH") & "_"
                    Case "Minutes"
                        bStr = Date.Now.ToString("mm") & "_"
                    Case "Seconds"
                        bStr = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            bStr = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        bStr = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        bStr = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Slot 3 uses the same separators as slot 1: "_" after Seconds, Batch ID, Controller
            ' Name and Active Profile, and "-" after Month, Day, Year, Hours and Minutes.
            If FileListView.Items(3) IsNot Nothing Then
                Select Case FileListView.Items(3).Text
                    Case "Month"
                        cString = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        cString = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        cString = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        cString = Date.Now.ToString("HH") & "-"
                    Case "Minutes"
                        cString = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        cString = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            cString = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        cString = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        cString = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Slot 4 repeats slot 3's separators exactly. Swapping the elements in slots 3 and 4
            ' therefore only swaps their order in the preview and never changes a separator.
            If FileListView.Items(4) IsNot Nothing Then
                Select Case FileListView.Items(4).Text
                    Case "Month"
                        timeString = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        timeString = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        timeString = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        timeString = Date.Now.ToString("HH") & "-"
                    Case "Minutes"
                        timeString = Date.Now.ToString("mm") & "-"
                    ' Seconds, Batch ID, Controller Name and Active Profile end in "_" in every
                    ' slot. Only Month, Day, Year, Hours and Minutes change separator with their
                    ' position.
                    Case "Seconds"
                        timeString = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            timeString = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        timeString = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        timeString = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Slots 5 to 8 share slot 0's separators, where Hours and Seconds end in "_" and the
            ' other date parts in "-". Moving Hours from slot 4 down to slot 5 at hour 14 turns
            ' "14-" into "14_".
            If FileListView.Items(5) IsNot Nothing Then
                Select Case FileListView.Items(5).Text
                    Case "Month"
                        ucStr = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        ucStr = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        ucStr = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        ucStr = Date.Now.ToString("HH") & "_"
                    Case "Minutes"
                        ucStr = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        ucStr = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            ucStr = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        ucStr = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ucStr = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            If FileListView.Items(6) IsNot Nothing Then
                Select Case FileListView.Items(6).Text
                    Case "Month"
                        lcStr = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        lcStr = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        lcStr = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        lcStr = Date.Now.ToString("HH") & "_"
                    Case "Minutes"
                        lcStr = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        lcStr = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            lcStr = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        lcStr = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        lcStr = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Despite its name, Controller holds whatever element is in slot 7, not only the
            ' controller name.
            If FileListView.Items(7) IsNot Nothing Then
                Select Case FileListView.Items(7).Text
                    Case "Month"
                        Controller = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        Controller = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        Controller = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        Controller = Date.Now.ToString("HH") & "_"
                    Case "Minutes"
                        Controller = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        Controller = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            Controller = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        Controller = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        Controller = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Likewise, ActProfile holds slot 8's part. It is the last part built before the label
            ' is written.
            If FileListView.Items(8) IsNot Nothing Then
                Select Case FileListView.Items(8).Text
                    Case "Month"
                        ActProfile = Date.Now.ToString("MM") & "-"
                    Case "Day"
                        ActProfile = Date.Now.ToString("dd") & "-"
                    Case "Year"
                        ActProfile = Date.Now.ToString("yyyy") & "-"
                    Case "Hours"
                        ActProfile = Date.Now.ToString("HH") & "_"
                    Case "Minutes"
                        ActProfile = Date.Now.ToString("mm") & "-"
                    Case "Seconds"
                        ActProfile = Date.Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            ActProfile = ControlMain.BatchInfo.Rows(2)(1).ToString + "_"
                        End If
                    Case "Controller Name"
                        ActProfile = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ActProfile = ControlMain.ProfileCmBx.SelectedItem & "_"

                End Select
            End If

            ' Slot 0 replaces the label text and later slots append to it, so the preview starts
            ' from slot 0's part.
            If FileListView.Items(0).Checked Then
                ' Assigning rather than appending clears whatever the previous click left in
                ' DateLbl, so parts never pile up across clicks.
                DateLbl.Text = dateString
            Else
                ' With slot 0 unticked the label is blanked rather than left as it was, so slot 1
                ' onward starts from an empty preview.
                DateLbl.Text = ""
            End If
            ' Example: Year, Month, Day ticked in slots 0, 1 and 2 give "yyyy-" then "MM-" then
            ' "dd_", which is "yyyy-MM-dd_" before the ending.
            If FileListView.Items(1).Checked Then
                ' A part is built for every slot but joined here only when its slot is ticked. An
                ' unticked slot adds nothing to the name even when its element matched a case.
                DateLbl.Text &= monstr
            End If
            If FileListView.Items(2).Checked Then
                DateLbl.Text &= bStr
            End If
            If FileListView.Items(3).Checked Then
                DateLbl.Text &= cString
            End If
            If FileListView.Items(4).Checked Then
                DateLbl.Text &= timeString
            End If
            If FileListView.Items(5).Checked Then
                DateLbl.Text &= ucStr
            End If
            If FileListView.Items(6).Checked Then
                DateLbl.Text &= lcStr
            End If
            If FileListView.Items(7).Checked Then
                DateLbl.Text &= Controller
            End If

            ' The checks run from slot 0 to slot 8, so list order becomes name order. Moving an
            ' item down by one swaps its part with the part that followed it.
            If FileListView.Items(8).Checked Then
                DateLbl.Text &= ActProfile
            End If

            ' Every preview ends in the controller name and ".csv", whatever is ticked.
            ' The user value is added only when its box is ticked and the text is not empty. Both
            ' conditions are checked, because "And" does not short-circuit.
            If UserValueChkbx.Checked = True And Not UserValueTxBx.Text = "" Then
                ' With "yyyy-MM-dd_" from the slots, the name "Ctl" and user value "A", the label
                ' becomes "yyyy-MM-dd_Ctl_A.csv".
                DateLbl.Text = DateLbl.Text & SetupInfoTemp.F4tName & "_" & UserValueTxBx.Text & ".csv"
            Else
                ' This branch also covers a ticked box with empty text, giving
                ' "yyyy-MM-dd_Ctl.csv". With no slot ticked, the label is just "Ctl.csv".
                DateLbl.Text = DateLbl.Text & SetupInfoTemp.F4tName & ".csv"
            End If

        Catch

        End Try

    End Sub

#End Region

End Class
