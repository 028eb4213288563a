''' <summary>
''' Copies the data-logging options between a setup form and a settings object, in both directions,
''' control by control. SettingsSave reads checkbox states, one combo index, a few text boxes and
''' labels into matching settings fields; SettingsRead pushes stored values back into the same
''' controls. Both are shared and keep no state of their own, so the caller supplies the form and
''' the settings object on every call. Each method runs its whole copy inside one Try with an empty
''' Catch, so a failure partway leaves a partial copy and no error reaches the caller. The order of
''' the assignments therefore decides which values survive a failure.
''' </summary>
Public Class SaveDataLog


    ''' <summary>
    ''' Captures the form's current state into the settings object, one field per control, with no
    ''' validation beyond what each property returns. The settings parameter is ByRef, so if
    ''' DataLogSettings is a structure the caller's variable receives the writes; with a class, the
    ''' same object is changed either way. Every control is read directly, so a control that is
    ''' still Nothing ends the copy at that line.
    ''' </summary>
    Public Shared Sub SettingsSave(ByVal DataLogSetup As DataLogSetup, ByRef DataLogSettingsTemp As DataLogSettings)
        ' The single Try covers the whole copy and its Catch is empty, so the first exception ends
        ' the method silently. Fields assigned above the failing line hold new values, and every
        ' field below it keeps whatever it held before. Moving a line therefore changes which
        ' settings survive a failure.
        Try
            ' Zones 1 and 2 carry six flags each: setpoint, current setpoint, inner, outer, heat
            ' and cool. Zones 3 and 4 carry five, with no outer flag. SettingsRead restores
            ' exactly the same sets.
            DataLogSettingsTemp.ZoneSPCkBx1 = DataLogSetup.ZoneSPCkBx1.Checked
            DataLogSettingsTemp.CurSPCkBx1 = DataLogSetup.CurSPCkBx1.Checked
            DataLogSettingsTemp.ZoneInnerCkBx1 = DataLogSetup.ZoneInnerCkBx1.Checked
            DataLogSettingsTemp.ZoneOuterCkBx1 = DataLogSetup.ZoneOuterCkBx1.Checked
            DataLogSettingsTemp.ZoneHeatCkBx1 = DataLogSetup.ZoneHeatCkBx1.Checked
            DataLogSettingsTemp.ZoneCoolCkBx1 = DataLogSetup.ZoneCoolCkBx1.Checked

            DataLogSettingsTemp.ZoneSPCkBx2 = DataLogSetup.ZoneSPCkBx2.Checked
            DataLogSettingsTemp.CurSPCkBx2 = DataLogSetup.CurSPCkBx2.Checked
            DataLogSettingsTemp.ZoneInnerCkBx2 = DataLogSetup.ZoneInnerCkBx2.Checked
            DataLogSettingsTemp.ZoneOuterCkBx2 = DataLogSetup.ZoneOuterCkBx2.Checked
            DataLogSettingsTemp.ZoneHeatCkBx2 = DataLogSetup.ZoneHeatCkBx2.Checked
            DataLogSettingsTemp.ZoneCoolCkBx2 = DataLogSetup.ZoneCoolCkBx2.Checked

            DataLogSettingsTemp.ZoneSPCkBx3 = DataLogSetup.ZoneSPCkBx3.Checked
            DataLogSettingsTemp.CurSPCkBx3 = DataLogSetup.CurSPCkBx3.Checked
            DataLogSettingsTemp.ZoneInnerCkBx3 = DataLogSetup.ZoneInnerCkBx3.Checked
            DataLogSettingsTemp.ZoneHeatCkBx3 = DataLogSetup.ZoneHeatCkBx3.Checked
            DataLogSettingsTemp.ZoneCoolCkBx3 = DataLogSetup.ZoneCoolCkBx3.Checked

            DataLogSettingsTemp.ZoneSPCkBx4 = DataLogSetup.ZoneSPCkBx4.Checked
            DataLogSettingsTemp.CurSPCkBx4 = DataLogSetup.CurSPCkBx4.Checked
            DataLogSettingsTemp.ZoneInnerCkBx4 = DataLogSetup.ZoneInnerCkBx4.Checked
            DataLogSettingsTemp.ZoneHeatCkBx4 = DataLogSetup.ZoneHeatCkBx4.Checked
            DataLogSettingsTemp.ZoneCoolCkBx4 = DataLogSetup.ZoneCoolCkBx4.Checked

            ' Alarms 1 to 8 are copied as three flags each, in the order status, high, low, which
            ' gives 24 fields. The number on each settings field matches the number on its
            ' control.
            DataLogSettingsTemp.AlarmStatCkBx1 = DataLogSetup.AlarmStatCkBx1.Checked
            DataLogSettingsTemp.AlarmHighCkBx1 = DataLogSetup.AlarmHighCkBx1.Checked
            DataLogSettingsTemp.AlarmLowCkBx1 = DataLogSetup.AlarmLowCkBx1.Checked
            DataLogSettingsTemp.AlarmStatCkBx2 = DataLogSetup.AlarmStatCkBx2.Checked
            DataLogSettingsTemp.AlarmHighCkBx2 = DataLogSetup.AlarmHighCkBx2.Checked
            DataLogSettingsTemp.AlarmLowCkBx2 = DataLogSetup.AlarmLowCkBx2.Checked
            DataLogSettingsTemp.AlarmStatCkBx3 = DataLogSetup.AlarmStatCkBx3.Checked
            DataLogSettingsTemp.AlarmHighCkBx3 = DataLogSetup.AlarmHighCkBx3.Checked
            DataLogSettingsTemp.AlarmLowCkBx3 = DataLogSetup.AlarmLowCkBx3.Checked
            DataLogSettingsTemp.AlarmStatCkBx4 = DataLogSetup.AlarmStatCkBx4.Checked
            DataLogSettingsTemp.AlarmHighCkBx4 = DataLogSetup.AlarmHighCkBx4.Checked
            DataLogSettingsTemp.AlarmLowCkBx4 = DataLogSetup.AlarmLowCkBx4.Checked
            DataLogSettingsTemp.AlarmStatCkBx5 = DataLogSetup.AlarmStatCkBx5.Checked
            DataLogSettingsTemp.AlarmHighCkBx5 = DataLogSetup.AlarmHighCkBx5.Checked
            DataLogSettingsTemp.AlarmLowCkBx5 = DataLogSetup.AlarmLowCkBx5.Checked
            DataLogSettingsTemp.AlarmStatCkBx6 = DataLogSetup.AlarmStatCkBx6.Checked
            DataLogSettingsTemp.AlarmHighCkBx6 = DataLogSetup.AlarmHighCkBx6.Checked
            DataLogSettingsTemp.AlarmLowCkBx6 = DataLogSetup.AlarmLowCkBx6.Checked
            DataLogSettingsTemp.AlarmStatCkBx7 = DataLogSetup.AlarmStatCkBx7.Checked
            DataLogSettingsTemp.AlarmHighCkBx7 = DataLogSetup.AlarmHighCkBx7.Checked
            DataLogSettingsTemp.AlarmLowCkBx7 = DataLogSetup.AlarmLowCkBx7.Checked
            DataLogSettingsTemp.AlarmStatCkBx8 = DataLogSetup.AlarmStatCkBx8.Checked
            DataLogSettingsTemp.AlarmHighCkBx8 = DataLogSetup.AlarmHighCkBx8.Checked
            DataLogSettingsTemp.AlarmLowCkBx8 = DataLogSetup.AlarmLowCkBx8.Checked

            ' The controls are spelled InputChkBx while the settings fields are InputCkBx. They
            ' are paired only by their number, 1 to 8, and SettingsRead uses the same pairs.
            DataLogSettingsTemp.InputCkBx1 = DataLogSetup.InputChkBx1.Checked
            DataLogSettingsTemp.InputCkBx2 = DataLogSetup.InputChkBx2.Checked
            DataLogSettingsTemp.InputCkBx3 = DataLogSetup.InputChkBx3.Checked
            DataLogSettingsTemp.InputCkBx4 = DataLogSetup.InputChkBx4.Checked
            DataLogSettingsTemp.InputCkBx5 = DataLogSetup.InputChkBx5.Checked
            DataLogSettingsTemp.InputCkBx6 = DataLogSetup.InputChkBx6.Checked
            DataLogSettingsTemp.InputCkBx7 = DataLogSetup.InputChkBx7.Checked
            DataLogSettingsTemp.InputCkBx8 = DataLogSetup.InputChkBx8.Checked

            DataLogSettingsTemp.EventOutCkBx1 = DataLogSetup.EventOutCkBx1.Checked
            DataLogSettingsTemp.EventOutCkBx2 = DataLogSetup.EventOutCkBx2.Checked
            DataLogSettingsTemp.EventOutCkBx3 = DataLogSetup.EventOutCkBx3.Checked
            DataLogSettingsTemp.EventOutCkBx4 = DataLogSetup.EventOutCkBx4.Checked
            DataLogSettingsTemp.EventOutCkBx5 = DataLogSetup.EventOutCkBx5.Checked
            DataLogSettingsTemp.EventOutCkBx6 = DataLogSetup.EventOutCkBx6.Checked
            DataLogSettingsTemp.EventOutCkBx7 = DataLogSetup.EventOutCkBx7.Checked
            DataLogSettingsTemp.EventOutCkBx8 = DataLogSetup.EventOutCkBx8.Checked

            ' The unsuffixed target and current setpoint pair is the first of four; the others
            ' carry suffixes 2 to 4, matching between control and field.
            DataLogSettingsTemp.TargetSPCkBx = DataLogSetup.TargetSPCkBx.Checked
            DataLogSettingsTemp.CurrentSPCkBx = DataLogSetup.CurrentSPCkBx.Checked
            DataLogSettingsTemp.TargetSPCkBx2 = DataLogSetup.TargetSPCkBx2.Checked
            DataLogSettingsTemp.CurrentSPCkBx2 = DataLogSetup.CurrentSPCkBx2.Checked
            DataLogSettingsTemp.TargetSPCkBx3 = DataLogSetup.TargetSPCkBx3.Checked
            DataLogSettingsTemp.CurrentSPCkBx3 = DataLogSetup.CurrentSPCkBx3.Checked
            DataLogSettingsTemp.TargetSPCkBx4 = DataLogSetup.TargetSPCkBx4.Checked
            DataLogSettingsTemp.CurrentSPCkBx4 = DataLogSetup.CurrentSPCkBx4.Checked

            DataLogSettingsTemp.StepNumCkBx = DataLogSetup.StepNumCkBx.Checked
            DataLogSettingsTemp.StepTypeCkBx = DataLogSetup.StepTypeCkBx.Checked
            DataLogSettingsTemp.ProfileStatusCkBx = DataLogSetup.ProfileStatusCkBx.Checked

            ' Limits 1 and 2 each contribute four flags: status, process value, high and low.
            DataLogSettingsTemp.LimitStatusCkBx1 = DataLogSetup.LimitStatusCkBx1.Checked
            DataLogSettingsTemp.LimitPVCkBx1 = DataLogSetup.LimitPVCkBx1.Checked
            DataLogSettingsTemp.LimitHighCkBx1 = DataLogSetup.LimitHighCkBx1.Checked
            DataLogSettingsTemp.LimitLowCkBx1 = DataLogSetup.LimitLowCkBx1.Checked

            DataLogSettingsTemp.LimitStatusCkBx2 = DataLogSetup.LimitStatusCkBx2.Checked
            DataLogSettingsTemp.LimitPVCkBx2 = DataLogSetup.LimitPVCkBx2.Checked
            DataLogSettingsTemp.LimitHighCkBx2 = DataLogSetup.LimitHighCkBx2.Checked
            DataLogSettingsTemp.LimitLowCkBx2 = DataLogSetup.LimitLowCkBx2.Checked

            DataLogSettingsTemp.PrintProfCkBx = DataLogSetup.PrintProfCkBx.Checked
            DataLogSettingsTemp.DataLogProfCkBx = DataLogSetup.DataLogProfCkBx.Checked
            DataLogSettingsTemp.UserNameCkBx = DataLogSetup.UserNameCkBx.Checked
            ' The index is stored rather than the item text, so the saved number only means
            ' something against the combo's current item order. SelectedIndex is -1 when nothing
            ' is selected, and that -1 is stored as is.
            DataLogSettingsTemp.UnitsCmboBx = DataLogSetup.UnitsCmboBx.SelectedIndex()
            ' The interval is stored exactly as typed, including an empty or non-numeric string;
            ' no parsing happens here.
            DataLogSettingsTemp.LogIntervalValue = DataLogSetup.LogIntervalValue.Text
            DataLogSettingsTemp.PromptUserCkBx = DataLogSetup.PromptUserCkBx.Checked
            DataLogSettingsTemp.FTPChkBx = DataLogSetup.FTPChkBx.Checked
            DataLogSettingsTemp.UserValueChkBx = DataLogSetup.UserValueChkbx.Checked
            ' The user value text is stored as typed. It is copied whether or not the matching
            ' checkbox above is ticked.
            DataLogSettingsTemp.UserValueTxBx = DataLogSetup.UserValueTxBx.Text
            DataLogSettingsTemp.PDFProfCkBx = DataLogSetup.PDFProfCkBx.Checked
            DataLogSettingsTemp.PowerOnChkBx = DataLogSetup.PowerOnChkBx.Checked
            DataLogSettingsTemp.EncryptCkBx = DataLogSetup.EncryptCkBx.Checked

            'if backup check box, then use custom location
            If DataLogSetup.BackupCkBx.Checked() = True Then
                ' When backups are on, the folder is whatever text the path label shows at save
                ' time, taken without checking that the folder exists.
                DataLogSettingsTemp.DataFileFolderPath = DataLogSetup.DataLogPathLbl.Text()
            Else 'no backups
                ' The literal "None" marks that backups are off. Code reading DataFileFolderPath
                ' has to treat that exact string as no folder rather than as a relative path; a
                ' folder actually named None would look the same.
                DataLogSettingsTemp.DataFileFolderPath = "None"
            End If
            DataLogSettingsTemp.DBCkBx = DataLogSetup.DBCkBx.Checked

            ' The backup flag is stored apart from the path. SettingsRead chooses what to restore
            ' by this flag, not by whether the path equals "None".
            DataLogSettingsTemp.BackUpCkBx = DataLogSetup.BackupCkBx.Checked
            ' The backup file label's text is saved whatever the backup flag's state.
            DataLogSettingsTemp.BackUpFile = DataLogSetup.BackupFileLbl.Text
            DataLogSettingsTemp.PermissionCkBx = DataLogSetup.PermissionCkBx.Checked
            DataLogSettingsTemp.ActiveProfileCkBx = DataLogSetup.ActiveProfileCkBx.Checked

            ' The two digits pair directly from control to field, with a first digit of 1 to 6 and
            ' a second of 1 to 4, for 24 boxes. For example, AnInCxBx32 feeds AInCkBx32. Only the
            ' prefixes differ (AnInCxBx versus AInCkBx).
            DataLogSettingsTemp.AInCkBx11 = DataLogSetup.AnInCxBx11.Checked
            DataLogSettingsTemp.AInCkBx12 = DataLogSetup.AnInCxBx12.Checked
            DataLogSettingsTemp.AInCkBx13 = DataLogSetup.AnInCxBx13.Checked
            DataLogSettingsTemp.AInCkBx14 = DataLogSetup.AnInCxBx14.Checked
            DataLogSettingsTemp.AInCkBx21 = DataLogSetup.AnInCxBx21.Checked
            DataLogSettingsTemp.AInCkBx22 = DataLogSetup.AnInCxBx22.Checked
            DataLogSettingsTemp.AInCkBx23 = DataLogSetup.AnInCxBx23.Checked
            DataLogSettingsTemp.AInCkBx24 = DataLogSetup.AnInCxBx24.Checked
            DataLogSettingsTemp.AInCkBx31 = DataLogSetup.AnInCxBx31.Checked
            DataLogSettingsTemp.AInCkBx32 = DataLogSetup.AnInCxBx32.Checked
            DataLogSettingsTemp.AInCkBx33 = DataLogSetup.AnInCxBx33.Checked
            DataLogSettingsTemp.AInCkBx34 = DataLogSetup.AnInCxBx34.Checked
            DataLogSettingsTemp.AInCkBx41 = DataLogSetup.AnInCxBx41.Checked
            DataLogSettingsTemp.AInCkBx42 = DataLogSetup.AnInCxBx42.Checked
            DataLogSettingsTemp.AInCkBx43 = DataLogSetup.AnInCxBx43.Checked
            DataLogSettingsTemp.AInCkBx44 = DataLogSetup.AnInCxBx44.Checked
            DataLogSettingsTemp.AInCkBx51 = DataLogSetup.AnInCxBx51.Checked
            DataLogSettingsTemp.AInCkBx52 = DataLogSetup.AnInCxBx52.Checked
            DataLogSettingsTemp.AInCkBx53 = DataLogSetup.AnInCxBx53.Checked
            DataLogSettingsTemp.AInCkBx54 = DataLogSetup.AnInCxBx54.Checked
            DataLogSettingsTemp.AInCkBx61 = DataLogSetup.AnInCxBx61.Checked
            DataLogSettingsTemp.AInCkBx62 = DataLogSetup.AnInCxBx62.Checked
            DataLogSettingsTemp.AInCkBx63 = DataLogSetup.AnInCxBx63.Checked
            DataLogSettingsTemp.AInCkBx64 = DataLogSetup.AnInCxBx64.Checked

            ' The 24 sequentially numbered RMS boxes fill the two-digit D4T fields in order.
            ' D4T{a}{b} takes RMSCkBx number (a-1)*4+b. For example, D4T23 takes (2-1)*4+3 = 7,
            ' which is RMSCkBx7. Inserting or renumbering a box shifts every later pairing, and
            ' SettingsRead uses the same formula in reverse.
            DataLogSettingsTemp.D4T11 = DataLogSetup.RMSCkBx1.Checked
            DataLogSettingsTemp.D4T12 = DataLogSetup.RMSCkBx2.Checked
            DataLogSettingsTemp.D4T13 = DataLogSetup.RMSCkBx3.Checked
            DataLogSettingsTemp.D4T14 = DataLogSetup.RMSCkBx4.Checked
            DataLogSettingsTemp.D4T21 = DataLogSetup.RMSCkBx5.Checked
            DataLogSettingsTemp.D4T22 = DataLogSetup.RMSCkBx6.Checked
            DataLogSettingsTemp.D4T23 = DataLogSetup.RMSCkBx7.Checked
            DataLogSettingsTemp.D4T24 = DataLogSetup.RMSCkBx8.Checked
            DataLogSettingsTemp.D4T31 = DataLogSetup.RMSCkBx9.Checked
            DataLogSettingsTemp.D4T32 = DataLogSetup.RMSCkBx10.Checked
            DataLogSettingsTemp.D4T33 = DataLogSetup.RMSCkBx11.Checked
            DataLogSettingsTemp.D4T34 = DataLogSetup.RMSCkBx12.Checked
            DataLogSettingsTemp.D4T41 = DataLogSetup.RMSCkBx13.Checked
            DataLogSettingsTemp.D4T42 = DataLogSetup.RMSCkBx14.Checked
            DataLogSettingsTemp.D4T43 = DataLogSetup.RMSCkBx15.Checked
            DataLogSettingsTemp.D4T44 = DataLogSetup.RMSCkBx16.Checked
            DataLogSettingsTemp.D4T51 = DataLogSetup.RMSCkBx17.Checked
            DataLogSettingsTemp.D4T52 = DataLogSetup.RMSCkBx18.Checked
            DataLogSettingsTemp.D4T53 = DataLogSetup.RMSCkBx19.Checked
            DataLogSettingsTemp.D4T54 = DataLogSetup.RMSCkBx20.Checked
            DataLogSettingsTemp.D4T61 = DataLogSetup.RMSCkBx21.Checked
            DataLogSettingsTemp.D4T62 = DataLogSetup.RMSCkBx22.Checked
            DataLogSettingsTemp.D4T63 = DataLogSetup.RMSCkBx23.Checked
            DataLogSettingsTemp.D4T64 = DataLogSetup.RMSCkBx24.Checked

            ' Tolerance flags for sets 1 and 2, a high and a low for each.
            DataLogSettingsTemp.HighTolCkBx1 = DataLogSetup.HighTolCkBx1.Checked
            DataLogSettingsTemp.LowTolCkBx1 = DataLogSetup.LowTolCkBx1.Checked
            DataLogSettingsTemp.HighTolCkBx2 = DataLogSetup.HighTolCkBx2.Checked
            DataLogSettingsTemp.LowTolCkBx2 = DataLogSetup.LowTolCkBx2.Checked

            ' This needs at least nine items in the list view. Items(n) with n past the end throws
            ' ArgumentOutOfRangeException, which the empty Catch swallows. The remaining list
            ' fields, FileFormat, GraphFolderPath and DateFormat then keep their old values. Items
            ' are taken by position: Items(0) goes to ListCkBx1, and so on.
            DataLogSettingsTemp.ListCkBx1 = DataLogSetup.FileListView.Items(0).Checked
            DataLogSettingsTemp.ListCkBx2 = DataLogSetup.FileListView.Items(1).Checked
            DataLogSettingsTemp.ListCkBx3 = DataLogSetup.FileListView.Items(2).Checked
            DataLogSettingsTemp.ListCkBx4 = DataLogSetup.FileListView.Items(3).Checked
            DataLogSettingsTemp.ListCkBx5 = DataLogSetup.FileListView.Items(4).Checked
            DataLogSettingsTemp.ListCkBx6 = DataLogSetup.FileListView.Items(5).Checked
            DataLogSettingsTemp.ListCkBx7 = DataLogSetup.FileListView.Items(6).Checked
            DataLogSettingsTemp.ListCkBx8 = DataLogSetup.FileListView.Items(7).Checked
            DataLogSettingsTemp.ListCkBx9 = DataLogSetup.FileListView.Items(8).Checked

            ' The text of the same nine items is captured by position as well. ListCkBx n and
            ' ListBx n always describe one item, so reordering or sorting the list view changes
            ' which text lands in which field. SettingsRead does not push these list fields back
            ' into the list view.
            DataLogSettingsTemp.ListBx1 = DataLogSetup.FileListView.Items(0).Text
            DataLogSettingsTemp.ListBx2 = DataLogSetup.FileListView.Items(1).Text
            DataLogSettingsTemp.ListBx3 = DataLogSetup.FileListView.Items(2).Text
            DataLogSettingsTemp.ListBx4 = DataLogSetup.FileListView.Items(3).Text
            DataLogSettingsTemp.ListBx5 = DataLogSetup.FileListView.Items(4).Text
            DataLogSettingsTemp.ListBx6 = DataLogSetup.FileListView.Items(5).Text
            DataLogSettingsTemp.ListBx7 = DataLogSetup.FileListView.Items(6).Text
            DataLogSettingsTemp.ListBx8 = DataLogSetup.FileListView.Items(7).Text
            DataLogSettingsTemp.ListBx9 = DataLogSetup.FileListView.Items(8).Text

            ' FileFormat is a member of the form, not a control, and is copied as it stands.
            DataLogSettingsTemp.FileFormat = DataLogSetup.FileFormat
            ' The graph folder comes from the PDF path label's text and is not restored by
            ' SettingsRead.
            DataLogSettingsTemp.GraphFolderPath = DataLogSetup.PDFPathLbl.Text

            'RMS
            Dim DateFormatValue As String
            ' SelectedItem is an Object and is compared with each display string, so a match needs
            ' an item equal to one of these texts. A Nothing selection drops through to Case Else.
            Select Case DataLogSetup.DateCboBx.SelectedItem
                Case "MM/DD/YYYY"
                    ' The display text uses upper case throughout, but the stored value is a .NET
                    ' custom date format string. There, MM is the month and dd and yyyy are day
                    ' and year; a lower-case mm would mean minutes.
                    DateFormatValue = "MM/dd/yyyy"
                Case "DD/MM/YYYY"
                    DateFormatValue = "dd/MM/yyyy"
                Case "YYYY/MM/DD"
                    DateFormatValue = "yyyy/MM/dd"
                ' Case Else covers no selection and any item text not listed above, falling back
                ' to month-first order.
                Case Else
                    DateFormatValue = "MM/dd/yyyy"
            End Select
            ' SettingsRead upper-cases this value to reselect the combo item. For example,
            ' "dd/MM/yyyy" becomes "DD/MM/YYYY", which equals the item text. Each format string
            ' here must therefore stay an exact case variant of its combo item.
            DataLogSettingsTemp.DateFormat = DateFormatValue

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Restores the form from the settings object, the reverse of SettingsSave for most fields. The
    ''' list view entries, FileFormat, the graph folder and the backup file name are not pushed back
    ''' here. Each assignment that changes a checkbox raises that box's CheckedChanged event, so any
    ''' handlers on the form run during the restore, in this order.
    ''' </summary>
    Public Shared Sub SettingsRead(ByVal DataLogSetup As DataLogSetup, ByRef DataLogSettingsTemp As DataLogSettings)

        ' As in SettingsSave, one empty Catch covers everything. One bad value, such as an
        ' out-of-range units index, leaves that control and every control restored after it
        ' showing their previous state, with no error raised.
        Try

            ' CBool accepts a Boolean, a number (nonzero is True) or a string such as "True" or
            ' "False". A value it cannot convert throws InvalidCastException, which stops the
            ' restore at that line.
            DataLogSetup.ZoneSPCkBx1.Checked = CBool(DataLogSettingsTemp.ZoneSPCkBx1)
            DataLogSetup.CurSPCkBx1.Checked = CBool(DataLogSettingsTemp.CurSPCkBx1)
            DataLogSetup.ZoneInnerCkBx1.Checked = CBool(DataLogSettingsTemp.ZoneInnerCkBx1)
            DataLogSetup.ZoneOuterCkBx1.Checked = CBool(DataLogSettingsTemp.ZoneOuterCkBx1)
            DataLogSetup.ZoneHeatCkBx1.Checked = CBool(DataLogSettingsTemp.ZoneHeatCkBx1)
            DataLogSetup.ZoneCoolCkBx1.Checked = CBool(DataLogSettingsTemp.ZoneCoolCkBx1)

            DataLogSetup.ZoneSPCkBx2.Checked = CBool(DataLogSettingsTemp.ZoneSPCkBx2)
            DataLogSetup.CurSPCkBx2.Checked = CBool(DataLogSettingsTemp.CurSPCkBx2)
            DataLogSetup.ZoneInnerCkBx2.Checked = CBool(DataLogSettingsTemp.ZoneInnerCkBx2)
            DataLogSetup.ZoneOuterCkBx2.Checked = CBool(DataLogSettingsTemp.ZoneOuterCkBx2)
            DataLogSetup.ZoneHeatCkBx2.Checked = CBool(DataLogSettingsTemp.ZoneHeatCkBx2)
            DataLogSetup.ZoneCoolCkBx2.Checked = CBool(DataLogSettingsTemp.ZoneCoolCkBx2)

            DataLogSetup.ZoneSPCkBx3.Checked = CBool(DataLogSettingsTemp.ZoneSPCkBx3)
            DataLogSetup.CurSPCkBx3.Checked = CBool(DataLogSettingsTemp.CurSPCkBx3)
            DataLogSetup.ZoneInnerCkBx3.Checked = CBool(DataLogSettingsTemp.ZoneInnerCkBx3)
            DataLogSetup.ZoneHeatCkBx3.Checked = CBool(DataLogSettingsTemp.ZoneHeatCkBx3)
            DataLogSetup.ZoneCoolCkBx3.Checked = CBool(DataLogSettingsTemp.ZoneCoolCkBx3)

            DataLogSetup.ZoneSPCkBx4.Checked = CBool(DataLogSettingsTemp.ZoneSPCkBx4)
            DataLogSetup.CurSPCkBx4.Checked = CBool(DataLogSettingsTemp.CurSPCkBx4)
            DataLogSetup.ZoneInnerCkBx4.Checked = CBool(DataLogSettingsTemp.ZoneInnerCkBx4)
            DataLogSetup.ZoneHeatCkBx4.Checked = CBool(DataLogSettingsTemp.ZoneHeatCkBx4)
            DataLogSetup.ZoneCoolCkBx4.Checked = CBool(DataLogSettingsTemp.ZoneCoolCkBx4)

            DataLogSetup.AlarmStatCkBx1.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx1)
            DataLogSetup.AlarmHighCkBx1.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx1)
            DataLogSetup.AlarmLowCkBx1.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx1)
            DataLogSetup.AlarmStatCkBx2.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx2)
            DataLogSetup.AlarmHighCkBx2.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx2)
            DataLogSetup.AlarmLowCkBx2.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx2)
            DataLogSetup.AlarmStatCkBx3.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx3)
            DataLogSetup.AlarmHighCkBx3.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx3)
            DataLogSetup.AlarmLowCkBx3.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx3)
            DataLogSetup.AlarmStatCkBx4.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx4)
            DataLogSetup.AlarmHighCkBx4.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx4)
            DataLogSetup.AlarmLowCkBx4.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx4)
            DataLogSetup.AlarmStatCkBx5.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx5)
            DataLogSetup.AlarmHighCkBx5.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx5)
            DataLogSetup.AlarmLowCkBx5.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx5)
            DataLogSetup.AlarmStatCkBx6.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx6)
            DataLogSetup.AlarmHighCkBx6.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx6)
            DataLogSetup.AlarmLowCkBx6.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx6)
            DataLogSetup.AlarmStatCkBx7.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx7)
            DataLogSetup.AlarmHighCkBx7.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx7)
            DataLogSetup.AlarmLowCkBx7.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx7)
            DataLogSetup.AlarmStatCkBx8.Checked = CBool(DataLogSettingsTemp.AlarmStatCkBx8)
            DataLogSetup.AlarmHighCkBx8.Checked = CBool(DataLogSettingsTemp.AlarmHighCkBx8)
            DataLogSetup.AlarmLowCkBx8.Checked = CBool(DataLogSettingsTemp.AlarmLowCkBx8)

            DataLogSetup.InputChkBx1.Checked = CBool(DataLogSettingsTemp.InputCkBx1)
            DataLogSetup.InputChkBx2.Checked = CBool(DataLogSettingsTemp.InputCkBx2)
            DataLogSetup.InputChkBx3.Checked = CBool(DataLogSettingsTemp.InputCkBx3)
            DataLogSetup.InputChkBx4.Checked = CBool(DataLogSettingsTemp.InputCkBx4)
            DataLogSetup.InputChkBx5.Checked = CBool(DataLogSettingsTemp.InputCkBx5)
            DataLogSetup.InputChkBx6.Checked = CBool(DataLogSettingsTemp.InputCkBx6)
            DataLogSetup.InputChkBx7.Checked = CBool(DataLogSettingsTemp.InputCkBx7)
            DataLogSetup.InputChkBx8.Checked = CBool(DataLogSettingsTemp.InputCkBx8)

            DataLogSetup.EventOutCkBx1.Checked = CBool(DataLogSettingsTemp.EventOutCkBx1)
            DataLogSetup.EventOutCkBx2.Checked = CBool(DataLogSettingsTemp.EventOutCkBx2)
            DataLogSetup.EventOutCkBx3.Checked = CBool(DataLogSettingsTemp.EventOutCkBx3)
            DataLogSetup.EventOutCkBx4.Checked = CBool(DataLogSettingsTemp.EventOutCkBx4)
            DataLogSetup.EventOutCkBx5.Checked = CBool(DataLogSettingsTemp.EventOutCkBx5)
            DataLogSetup.EventOutCkBx6.Checked = CBool(DataLogSettingsTemp.EventOutCkBx6)
            DataLogSetup.EventOutCkBx7.Checked = CBool(DataLogSettingsTemp.EventOutCkBx7)
            DataLogSetup.EventOutCkBx8.Checked = CBool(DataLogSettingsTemp.EventOutCkBx8)

            DataLogSetup.TargetSPCkBx.Checked = CBool(DataLogSettingsTemp.TargetSPCkBx)
            DataLogSetup.CurrentSPCkBx.Checked = CBool(DataLogSettingsTemp.CurrentSPCkBx)
            DataLogSetup.TargetSPCkBx2.Checked = CBool(DataLogSettingsTemp.TargetSPCkBx2)
            DataLogSetup.CurrentSPCkBx2.Checked = CBool(DataLogSettingsTemp.CurrentSPCkBx2)
            DataLogSetup.TargetSPCkBx3.Checked = CBool(DataLogSettingsTemp.TargetSPCkBx3)
            DataLogSetup.CurrentSPCkBx3.Checked = CBool(DataLogSettingsTemp.CurrentSPCkBx3)
            DataLogSetup.TargetSPCkBx4.Checked = CBool(DataLogSettingsTemp.TargetSPCkBx4)
            DataLogSetup.CurrentSPCkBx4.Checked = CBool(DataLogSettingsTemp.CurrentSPCkBx4)

            DataLogSetup.StepNumCkBx.Checked = CBool(DataLogSettingsTemp.StepNumCkBx)
            DataLogSetup.StepTypeCkBx.Checked = CBool(DataLogSettingsTemp.StepTypeCkBx)
            DataLogSetup.ProfileStatusCkBx.Checked = CBool(DataLogSettingsTemp.ProfileStatusCkBx)

            DataLogSetup.LimitStatusCkBx1.Checked = CBool(DataLogSettingsTemp.LimitStatusCkBx1)
            DataLogSetup.LimitPVCkBx1.Checked = CBool(DataLogSettingsTemp.LimitPVCkBx1)
            DataLogSetup.LimitHighCkBx1.Checked = CBool(DataLogSettingsTemp.LimitHighCkBx1)
            DataLogSetup.LimitLowCkBx1.Checked = CBool(DataLogSettingsTemp.LimitLowCkBx1)

            DataLogSetup.LimitStatusCkBx2.Checked = CBool(DataLogSettingsTemp.LimitStatusCkBx2)
            DataLogSetup.LimitPVCkBx2.Checked = CBool(DataLogSettingsTemp.LimitPVCkBx2)
            DataLogSetup.LimitHighCkBx2.Checked = CBool(DataLogSettingsTemp.LimitHighCkBx2)
            DataLogSetup.LimitLowCkBx2.Checked = CBool(DataLogSettingsTemp.LimitLowCkBx2)

            DataLogSetup.PrintProfCkBx.Checked = CBool(DataLogSettingsTemp.PrintProfCkBx)
            DataLogSetup.DataLogProfCkBx.Checked = CBool(DataLogSettingsTemp.DataLogProfCkBx)
            DataLogSetup.UserNameCkBx.Checked = CBool(DataLogSettingsTemp.UserNameCkBx)
            ' A ComboBox accepts an index from -1, meaning no selection, up to Count-1. A stored
            ' index outside that range throws ArgumentOutOfRangeException. The interval, user
            ' value and every later control then stay unrestored.
            DataLogSetup.UnitsCmboBx.SelectedIndex = CInt(DataLogSettingsTemp.UnitsCmboBx)
            ' CStr turns the stored interval back into text; whatever was typed at save time
            ' reappears unchanged.
            DataLogSetup.LogIntervalValue.Text = CStr(DataLogSettingsTemp.LogIntervalValue)
            DataLogSetup.PromptUserCkBx.Checked = CBool(DataLogSettingsTemp.PromptUserCkBx)
            DataLogSetup.FTPChkBx.Checked = CBool(DataLogSettingsTemp.FTPChkBx)
            DataLogSetup.UserValueChkbx.Checked = CBool(DataLogSettingsTemp.UserValueChkBx)
            DataLogSetup.UserValueTxBx.Text = CStr(DataLogSettingsTemp.UserValueTxBx)
            DataLogSetup.PowerOnChkBx.Checked = CBool(DataLogSettingsTemp.PowerOnChkBx)
            DataLogSetup.EncryptCkBx.Checked = CBool(DataLogSettingsTemp.EncryptCkBx)

            ' The backup flag is restored before the branch below, which reads the same field
            ' directly instead of reading the checkbox.
            DataLogSetup.BackupCkBx.Checked = CBool(DataLogSettingsTemp.BackUpCkBx)
            DataLogSetup.PermissionCkBx.Checked = CBool(DataLogSettingsTemp.PermissionCkBx)
            DataLogSetup.PDFProfCkBx.Checked = CBool(DataLogSettingsTemp.PDFProfCkBx)
            DataLogSetup.DBCkBx.Checked = CBool(DataLogSettingsTemp.DBCkBx)

            ' The raw field is compared with True rather than passed through CBool as on the lines
            ' above. When the flag is on, only the data-log path label is restored, and
            ' BackupFileLbl keeps its current text.
            If DataLogSettingsTemp.BackUpCkBx = True Then
                DataLogSetup.DataLogPathLbl.Text = CStr(DataLogSettingsTemp.DataFileFolderPath)
            Else
                ' With backups off, DataLogPathLbl is left as it was, and BackupFileLbl is pointed
                ' at a fixed subfolder of the machine-wide common application data folder.
                ' Path.Combine inserts the separator between the two parts.
                DataLogSetup.BackupFileLbl.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Backup")
            End If

            ' Restored after the backup branch, so it still runs whichever branch was taken, as
            ' long as nothing above threw.
            DataLogSetup.ActiveProfileCkBx.Checked = CBool(DataLogSettingsTemp.ActiveProfileCkBx)

            ' This uses the same two-digit pairing as the save side, a group of 1 to 6 and then 1
            ' to 4, with 24 boxes in all.
            DataLogSetup.AnInCxBx11.Checked = CBool(DataLogSettingsTemp.AInCkBx11)
            DataLogSetup.AnInCxBx12.Checked = CBool(DataLogSettingsTemp.AInCkBx12)
            DataLogSetup.AnInCxBx13.Checked = CBool(DataLogSettingsTemp.AInCkBx13)
            DataLogSetup.AnInCxBx14.Checked = CBool(DataLogSettingsTemp.AInCkBx14)
            DataLogSetup.AnInCxBx21.Checked = CBool(DataLogSettingsTemp.AInCkBx21)
            DataLogSetup.AnInCxBx22.Checked = CBool(DataLogSettingsTemp.AInCkBx22)
            DataLogSetup.AnInCxBx23.Checked = CBool(DataLogSettingsTemp.AInCkBx23)
            DataLogSetup.AnInCxBx24.Checked = CBool(DataLogSettingsTemp.AInCkBx24)
            DataLogSetup.AnInCxBx31.Checked = CBool(DataLogSettingsTemp.AInCkBx31)
            DataLogSetup.AnInCxBx32.Checked = CBool(DataLogSettingsTemp.AInCkBx32)
            DataLogSetup.AnInCxBx33.Checked = CBool(DataLogSettingsTemp.AInCkBx33)
            DataLogSetup.AnInCxBx34.Checked = CBool(DataLogSettingsTemp.AInCkBx34)
            DataLogSetup.AnInCxBx41.Checked = CBool(DataLogSettingsTemp.AInCkBx41)
            DataLogSetup.AnInCxBx42.Checked = CBool(DataLogSettingsTemp.AInCkBx42)
            DataLogSetup.AnInCxBx43.Checked = CBool(DataLogSettingsTemp.AInCkBx43)
            DataLogSetup.AnInCxBx44.Checked = CBool(DataLogSettingsTemp.AInCkBx44)
            DataLogSetup.AnInCxBx51.Checked = CBool(DataLogSettingsTemp.AInCkBx51)
            DataLogSetup.AnInCxBx52.Checked = CBool(DataLogSettingsTemp.AInCkBx52)
            DataLogSetup.AnInCxBx53.Checked = CBool(DataLogSettingsTemp.AInCkBx53)
            DataLogSetup.AnInCxBx54.Checked = CBool(DataLogSettingsTemp.AInCkBx54)
            DataLogSetup.AnInCxBx61.Checked = CBool(DataLogSettingsTemp.AInCkBx61)
            DataLogSetup.AnInCxBx62.Checked = CBool(DataLogSettingsTemp.AInCkBx62)
            DataLogSetup.AnInCxBx63.Checked = CBool(DataLogSettingsTemp.AInCkBx63)
            DataLogSetup.AnInCxBx64.Checked = CBool(DataLogSettingsTemp.AInCkBx64)

            ' This is the reverse of the save mapping: RMSCkBx number (a-1)*4+b takes D4T{a}{b}.
            ' For example, RMSCkBx14 takes D4T42, since (4-1)*4+2 = 14.
            DataLogSetup.RMSCkBx1.Checked = CBool(DataLogSettingsTemp.D4T11)
            DataLogSetup.RMSCkBx2.Checked = CBool(DataLogSettingsTemp.D4T12)
            DataLogSetup.RMSCkBx3.Checked = CBool(DataLogSettingsTemp.D4T13)
            DataLogSetup.RMSCkBx4.Checked = CBool(DataLogSettingsTemp.D4T14)
            DataLogSetup.RMSCkBx5.Checked = CBool(DataLogSettingsTemp.D4T21)
            DataLogSetup.RMSCkBx6.Checked = CBool(DataLogSettingsTemp.D4T22)
            DataLogSetup.RMSCkBx7.Checked = CBool(DataLogSettingsTemp.D4T23)
            DataLogSetup.RMSCkBx8.Checked = CBool(DataLogSettingsTemp.D4T24)
            DataLogSetup.RMSCkBx9.Checked = CBool(DataLogSettingsTemp.D4T31)
            DataLogSetup.RMSCkBx10.Checked = CBool(DataLogSettingsTemp.D4T32)
            DataLogSetup.RMSCkBx11.Checked = CBool(DataLogSettingsTemp.D4T33)
            DataLogSetup.RMSCkBx12.Checked = CBool(DataLogSettingsTemp.D4T34)
            DataLogSetup.RMSCkBx13.Checked = CBool(DataLogSettingsTemp.D4T41)
            DataLogSetup.RMSCkBx14.Checked = CBool(DataLogSettingsTemp.D4T42)
            DataLogSetup.RMSCkBx15.Checked = CBool(DataLogSettingsTemp.D4T43)
            DataLogSetup.RMSCkBx16.Checked = CBool(DataLogSettingsTemp.D4T44)
            DataLogSetup.RMSCkBx17.Checked = CBool(DataLogSettingsTemp.D4T51)
            DataLogSetup.RMSCkBx18.Checked = CBool(DataLogSettingsTemp.D4T52)
            DataLogSetup.RMSCkBx19.Checked = CBool(DataLogSettingsTemp.D4T53)
            DataLogSetup.RMSCkBx20.Checked = CBool(DataLogSettingsTemp.D4T54)
            DataLogSetup.RMSCkBx21.Checked = CBool(DataLogSettingsTemp.D4T61)
            DataLogSetup.RMSCkBx22.Checked = CBool(DataLogSettingsTemp.D4T62)
            DataLogSetup.RMSCkBx23.Checked = CBool(DataLogSettingsTemp.D4T63)
            DataLogSetup.RMSCkBx24.Checked = CBool(DataLogSettingsTemp.D4T64)

            ' These tolerance flags are the last checkboxes restored. The date combo is reselected
            ' right after them, from the upper-cased format string.
            DataLogSetup.HighTolCkBx1.Checked = CBool(DataLogSettingsTemp.HighTolCkBx1)
            DataLogSetup.LowTolCkBx1.Checked = CBool(DataLogSettingsTemp.LowTolCkBx1)
            DataLogSetup.HighTolCkBx2.Checked = CBool(DataLogSettingsTemp.HighTolCkBx2)
            DataLogSetup.LowTolCkBx2.Checked = CBool(DataLogSettingsTemp.LowTolCkBx2)

            'RMS
            DataLogSetup.DateCboBx.SelectedItem = CStr(DataLogSettingsTemp.DateFormat.ToString).ToUpperInvariant()

        Catch
        End Try

    End Sub
End Class
