Option Strict Off
Option Explicit On

Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

#Region "DataLog File Name Controls"

    ''' <summary>
    ''' Rebuilds the file-name preview in DateLbl after the selected part moves up. It reads the
    ''' first nine list positions, so the list must hold at least nine items. With fewer, indexing
    ''' throws and the empty Catch ends the rebuild silently, leaving the label as far as it got.
    ''' </summary>
    Private Sub UpBtn_Click(sender As Object, e As EventArgs) Handles UpBtn.Click
        ' One Try covers the move and the whole rebuild. A throw anywhere, including inside
        ' MoveListViewItemUp, skips every later step and shows no message.
        Try

            ' Moves item up in list and then adds datalog items to label accordingly

            MoveListViewItemUp(FileListView)

            ' There is one piece per list position, not per part. A piece stays empty when the
            ' text at its position matches no case, so an unknown part adds nothing.
            Dim dateonetemp As String = ""
            Dim datetwotemp As String = ""
            Dim datethreetemp As String = ""
            Dim datefourtemp As String = ""
            Dim datefivetemp As String = ""
            Dim datesixtemp As String = ""
            Dim dateseventemp As String = ""
            Dim dateeighttemp As String = ""
            ' The nine pieces match list positions 0 to 8. A part moved to position 9 or later is
            ' never formatted and never reaches the preview, even when its box is checked.
            Dim datenintemp As String = ""

            ' This test does not guard against a short list. Items(n) throws for a position past
            ' the end instead of returning Nothing, so control goes straight to the Catch.
            If FileListView.Items(0) IsNot Nothing Then
                Select Case FileListView.Items(0).Text
                    Case "Month"
                        ' "MM" is the month and "mm" (Minutes) is the minute, so the two format
                        ' strings must not be swapped.
                        dateonetemp = Now.ToString("MM") & "-"
                    Case "Day"
                        dateonetemp = Now.ToString("dd") & "-"
                    Case "Year"
                        dateonetemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        ' "HH" is the hour on the 24-hour clock, padded to two digits, so 2 p.m.
                        ' gives "14".
                        dateonetemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        dateonetemp = Now.ToString("mm") & "-"
                    ' Seconds, Batch ID, Controller Name and Active Profile end in "_" at every
                    ' position. Only Month, Day, Year, Hours and Minutes change their separator
                    ' with position.
                    Case "Seconds"
                        dateonetemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        ' The batch piece is filled only when BatchInfo has rows. With an empty
                        ' table it stays empty and adds nothing to the name.
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            ' Rows(2)(1) reads the second column of the third row. With one or two
                            ' rows this index throws, and the Catch ends the rebuild. DateLbl
                            ' keeps its earlier text because it is cleared only further down.
                            dateonetemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        dateonetemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ' SelectedItem is an Object joined late-bound under Option Strict Off.
                        ' With no profile selected it joins as an empty string, so this part adds
                        ' only "_".
                        dateonetemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(1) IsNot Nothing Then
                Select Case FileListView.Items(1).Text
                    Case "Month"
                        datetwotemp = Now.ToString("MM") & "-"
                    Case "Day"
                        datetwotemp = Now.ToString("dd") & "-"
                    Case "Year"
                        datetwotemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        ' At position 1 Hours ends in "-", but at position 0 it ends in "_". At
                        ' 14:05, Hours then Minutes gives "14_05-". After Minutes is moved up,
                        ' Minutes then Hours gives "05-14-".
                        datetwotemp = Now.ToString("HH") & "-"
                    Case "Minutes"
                        datetwotemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        datetwotemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datetwotemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datetwotemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        ' The whole SelectedItem text is used here. The ItemChecked handler keeps
                        ' only the text after the first colon. The same profile can therefore look
                        ' different in the preview depending on which handler last rebuilt the
                        ' label.
                        datetwotemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            ' At this position every part ends in "_". Separators are chosen per position, so the
            ' same part can get a different separator after it moves, and each block has to be
            ' edited on its own.
            If FileListView.Items(2) IsNot Nothing Then
                Select Case FileListView.Items(2).Text
                    Case "Month"
                        datethreetemp = Now.ToString("MM") & "_"
                    Case "Day"
                        datethreetemp = Now.ToString("dd") & "_"
                    Case "Year"
                        datethreetemp = Now.ToString("yyyy") & "_"
                    Case "Hours"
                        datethreetemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        datethreetemp = Now.ToString("mm") & "_"
                    Case "Seconds"
                        datethreetemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datethreetemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datethreetemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        datethreetemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            ' Positions 1, 3 and 4 end Hours with "-". Positions 0 and 5 to 8 end it with "_", and
            ' position 2 ends every part with "_".
            If FileListView.Items(3) IsNot Nothing Then
                Select Case FileListView.Items(3).Text
                    Case "Month"
                        datefourtemp = Now.ToString("MM") & "-"
                    Case "Day"
                        datefourtemp = Now.ToString("dd") & "-"
                    Case "Year"
                        datefourtemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        datefourtemp = Now.ToString("HH") & "-"
                    Case "Minutes"
                        datefourtemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        datefourtemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datefourtemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datefourtemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        datefourtemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(4) IsNot Nothing Then
                Select Case FileListView.Items(4).Text
                    Case "Month"
                        datefivetemp = Now.ToString("MM") & "-"
                    Case "Day"
                        datefivetemp = Now.ToString("dd") & "-"
                    Case "Year"
                        datefivetemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        datefivetemp = Now.ToString("HH") & "-"
                    Case "Minutes"
                        datefivetemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        datefivetemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datefivetemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datefivetemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        datefivetemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(5) IsNot Nothing Then
                Select Case FileListView.Items(5).Text
                    Case "Month"
                        datesixtemp = Now.ToString("MM") & "-"
                    Case "Day"
                        datesixtemp = Now.ToString("dd") & "-"
                    Case "Year"
                        datesixtemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        ' From here to position 8 the blocks match position 0. Changing a
                        ' separator for one of these positions still means editing only that
                        ' block.
                        datesixtemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        datesixtemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        datesixtemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datesixtemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datesixtemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        datesixtemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(6) IsNot Nothing Then
                Select Case FileListView.Items(6).Text
                    Case "Month"
                        dateseventemp = Now.ToString("MM") & "-"
                    Case "Day"
                        dateseventemp = Now.ToString("dd") & "-"
                    Case "Year"
                        dateseventemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        dateseventemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        dateseventemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        dateseventemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            dateseventemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        dateseventemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        dateseventemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(7) IsNot Nothing Then
                Select Case FileListView.Items(7).Text
                    Case "Month"
                        dateeighttemp = Now.ToString("MM") & "-"
                    Case "Day"
                        dateeighttemp = Now.ToString("dd") & "-"
                    Case "Year"
                        dateeighttemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        dateeighttemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        dateeighttemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        dateeighttemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            dateeighttemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        dateeighttemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        dateeighttemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            If FileListView.Items(8) IsNot Nothing Then
                Select Case FileListView.Items(8).Text
                    Case "Month"
                        datenintemp = Now.ToString("MM") & "-"
                    Case "Day"
                        datenintemp = Now.ToString("dd") & "-"
                    Case "Year"
                        datenintemp = Now.ToString("yyyy") & "-"
                    Case "Hours"
                        datenintemp = Now.ToString("HH") & "_"
                    Case "Minutes"
                        datenintemp = Now.ToString("mm") & "-"
                    Case "Seconds"
                        datenintemp = Now.ToString("ss") & "_"
                    Case "Batch ID"
                        If ControlMain.BatchInfo.Rows.Count > 0 Then
                            datenintemp = ControlMain.BatchInfo.Rows(2)(1).ToString & "_"
                        End If
                    Case "Controller Name"
                        datenintemp = SetupInfoTemp.F4tName & "_"
                    Case "Active Profile"
                        datenintemp = ControlMain.ProfileCmBx.SelectedItem & "_"
                End Select
            End If

            ' The label is emptied only after all nine pieces are built. A throw while building
            ' leaves the old preview. A throw in the Checked reads below leaves only the pieces
            ' appended so far.
            DateLbl.Text = ""
            ' The first piece is assigned rather than appended. This gives the same result as
            ' appending because the label was just emptied.
            If FileListView.Items(0).Checked = True Then
                DateLbl.Text = dateonetemp
            End If

            ' Only checked parts reach the preview, joined in list order. An unchecked part is
            ' still formatted above but then dropped.
            If FileListView.Items(1).Checked = True Then
                ' Checked is read after the move. A checked part that moved keeps its checkmark,
                ' so it still contributes, now at its new position with that position's separator.
                DateLbl.Text &= datetwotemp
            End If

            If FileListView.Items(2).Checked = True Then
                DateLbl.Text &= datethreetemp
            End If

            If FileListView.Items(3).Checked = True Then
                DateLbl.Text &= datefourtemp
            End If

            If FileListView.Items(4).Checked = True Then
                DateLbl.Text &= datefivetemp
            End If

            If FileListView.Items(5).Checked = True Then
                DateLbl.Text &= datesixtemp
            End If

            If FileListView.Items(6).Checked = True Then
                DateLbl.Text &= dateseventemp
            End If

            If FileListView.Items(7).Checked = True Then
                DateLbl.Text &= dateeighttemp
            End If

            If FileListView.Items(8).Checked = True Then
                DateLbl.Text &= datenintemp
            End If

            ' The controller name and ".csv" close the preview whether or not the Controller Name
            ' part is checked.
            ' The user value is added only when the box is checked and the text is not empty.
            If UserValueChkbx.Checked = True And UserValueTxBx.Text <> "" Then
                ' For example, take Month at position 0 and Hours at position 1, both checked, in
                ' March at 14:05, with F4tName "C1" and user value "Run". The result is "03-" &
                ' "14-" & "C1" & "_Run" & ".csv" = "03-14-C1_Run.csv". If the Controller Name part
                ' is also checked, the name appears twice. No character cleaning runs in this
                ' handler, unlike the ItemChecked handler. Text from the pieces, F4tName or the
                ' user box reaches the label unchanged.
                DateLbl.Text = DateLbl.Text & SetupInfoTemp.F4tName & "_" & UserValueTxBx.Text & ".csv"
            Else
                ' With the same parts but an unchecked box or empty text, the result is
                ' "03-14-C1.csv". With no parts checked, the preview is just F4tName followed by
                ' ".csv".
                DateLbl.Text = DateLbl.Text & SetupInfoTemp.F4tName & ".csv"
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region
End Class
