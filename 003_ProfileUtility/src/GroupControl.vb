' Lets the user build a group of up to 25 controllers and keep scan-input check box labels and
' states, all held in the shared MainStartup.Menus object. On load, the controller list is filled
' from the F4tName column of MainStartup.DataGridView1, the check boxes are relabelled and
' restored, and FillGroupList copies the non-empty ControlGroup slots into GroupLstBx. Add and
' Remove edit GroupLstBx; Remove also blanks the slot at the removed position. ReturnBtn copies
' everything back, rewrites the slots with ClearGroup then SaveGroupList, and writes Menus to the
' settings XML. StartStopProfile drives one row's ControlMain form by finding its tab in
' MainStartup.MainTab and clicking its start button.
Imports System.IO

Public Class GroupControl
    ''' <summary>
    ''' StartStopProfile declares a local with this same name, so that method neither reads nor
    ''' writes this field.
    ''' </summary>
    Dim ControlMain As Main1
    ''' <summary>
    ''' Holds the tab index found by StartStopProfile's name search. It persists between calls, so
    ''' if no tab text matches, the index from the previous call (or 0 at first) is used.
    ''' </summary>
    Dim TabIndex1 As Integer = 0
    ''' <summary>
    ''' Runs when the form opens. The order matters: controllers and labels are set first, then
    ''' saved check states, and finally FillGroupList adds the saved group.
    ''' </summary>
    Private Sub GroupControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Count As Integer
        ' Adds each row's F4tName cell value as a list item, in grid row order. Rows are read
        ' through the MainStartup form's grid, not copied from Menus.
        For Count = 0 To MainStartup.DataGridView1.Rows.Count - 1
            ControllerLstBx.Items.Add(MainStartup.DataGridView1.Rows(Count).Cells("F4tName").Value)
        Next


        ' A label is replaced only when the matching MainStartup.ScanInput value is non-empty;
        ' otherwise the box keeps its designer text. Box 6 is never relabelled here.
        If MainStartup.ScanInput1 <> "" Then
            ScanInputCkBx1.Text = MainStartup.ScanInputLbl1
        End If
        If MainStartup.ScanInput2 <> "" Then
            ScanInputCkBx2.Text = MainStartup.ScanInputLbl2
        End If
        If MainStartup.ScanInput3 <> "" Then
            ScanInputCkBx3.Text = MainStartup.ScanInputLbl3
        End If
        If MainStartup.ScanInput4 <> "" Then
            ScanInputCkBx4.Text = MainStartup.ScanInputLbl4
        End If
        If MainStartup.ScanInput5 <> "" Then
            ScanInputCkBx5.Text = MainStartup.ScanInputLbl5
        End If
        ' The saved states override the designer default, where every box starts checked. Only
        ' boxes 1 to 6 are loaded here.
        ScanInputCkBx1.Checked = MainStartup.Menus.ScanInputCkBx1
        ScanInputCkBx2.Checked = MainStartup.Menus.ScanInputCkBx2
        ScanInputCkBx3.Checked = MainStartup.Menus.ScanInputCkBx3
        ScanInputCkBx4.Checked = MainStartup.Menus.ScanInputCkBx4
        ScanInputCkBx5.Checked = MainStartup.Menus.ScanInputCkBx5
        ScanInputCkBx6.Checked = MainStartup.Menus.ScanInputCkBx6
        FillGroupList()
    End Sub

    Private Sub ControllerLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ControllerLstBx.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Copies the form state back into MainStartup.Menus before closing. ScanInput1 to 6 in Menus
    ''' receive the check box captions, while Load takes those captions from
    ''' MainStartup.ScanInputLbl1 to 5.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        MainStartup.Menus.ScanInput1 = ScanInputCkBx1.Text
        MainStartup.Menus.ScanInput2 = ScanInputCkBx2.Text
        MainStartup.Menus.ScanInput3 = ScanInputCkBx3.Text
        MainStartup.Menus.ScanInput4 = ScanInputCkBx4.Text
        MainStartup.Menus.ScanInput5 = ScanInputCkBx5.Text
        MainStartup.Menus.ScanInput6 = ScanInputCkBx6.Text
        MainStartup.Menus.ScanInputCkBx1 = ScanInputCkBx1.Checked
        MainStartup.Menus.ScanInputCkBx2 = ScanInputCkBx2.Checked
        MainStartup.Menus.ScanInputCkBx3 = ScanInputCkBx3.Checked
        MainStartup.Menus.ScanInputCkBx4 = ScanInputCkBx4.Checked
        MainStartup.Menus.ScanInputCkBx5 = ScanInputCkBx5.Checked
        MainStartup.Menus.ScanInputCkBx6 = ScanInputCkBx6.Checked
        ' ClearGroup must run before SaveGroupList, because SaveGroupList writes only the slots
        ' that have a list item. For example, if the list shrank from 5 items to 3, slots 4 and 5
        ' would otherwise keep their old names, and FillGroupList would reload them next time.
        ClearGroup()
        SaveGroupList()
        ' The settings file sits under CommonApplicationData in a ProcessView\Settings folder. It
        ' is written only if it already exists; if it does not, the changes stay in the in-memory
        ' Menus only.
        Dim ApplicationPath As String = Path.Combine(
         Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
         "ProcessView")
        If File.Exists(ApplicationPath & "\Settings\SettingsF4TM.XML") Then
            ' On a failed save a message is shown, but the form still closes and the in-memory
            ' Menus keeps the new values.
            If Not XmlFileHelper.SaveXML(ApplicationPath & "\Settings\SettingsF4TM.XML", MainStartup.Menus, GetType(MenuMgr)) Then
                MessageBox.Show("Error Saving XML File")
            End If
        End If
        Me.Close()
    End Sub

    Private Sub AddBtn_Click(sender As Object, e As EventArgs) Handles AddBtn.Click
        ' No duplicate check is made, so the same controller can be added more than once. Adding
        ' is also not capped at 25 items, but SaveGroupList stores only the first 25.
        If ControllerLstBx.SelectedIndex <> -1 Then
            GroupLstBx.Items.Add(ControllerLstBx.SelectedItem)

        Else
            MessageBox.Show("Please select a controller in the Controller list box!")
        End If
    End Sub

    Private Sub RemoveBtn_Click(sender As Object, e As EventArgs) Handles RemoveBtn.Click
        ' A selection is required; with none, SelectedIndex is -1 and the user is prompted
        ' instead.
        If GroupLstBx.SelectedIndex <> -1 Then
            Dim RemovedIndex As Integer = GroupLstBx.SelectedIndex
            GroupLstBx.Items.RemoveAt(RemovedIndex)
            ' Only the slot at the removed position is blanked. Later list items shift up, but
            ' their slots do not move until ReturnBtn rewrites every slot. Example: removing index
            ' 1 from [A, B, C] leaves the list [A, C] with ControlGroup2 blank and ControlGroup3
            ' still C; on return the slots become A then C. An index above 24 matches no case and
            ' changes no slot.
            Select Case RemovedIndex
                Case 0
                    MainStartup.Menus.ControlGroup1 = ""
                Case 1
                    MainStartup.Menus.ControlGroup2 = ""
                Case 2
                    MainStartup.Menus.ControlGroup3 = ""
                Case 3
                    MainStartup.Menus.ControlGroup4 = ""
                Case 4
                    MainStartup.Menus.ControlGroup5 = ""
                Case 5
                    MainStartup.Menus.ControlGroup6 = ""
                Case 6
                    MainStartup.Menus.ControlGroup7 = ""
                Case 7
                    MainStartup.Menus.ControlGroup8 = ""
                Case 8
                    MainStartup.Menus.ControlGroup9 = ""
                Case 9
                    MainStartup.Menus.ControlGroup10 = ""
                Case 10
                    MainStartup.Menus.ControlGroup11 = ""
                Case 11
                    MainStartup.Menus.ControlGroup12 = ""
                Case 12
                    MainStartup.Menus.ControlGroup13 = ""
                Case 13
                    MainStartup.Menus.ControlGroup14 = ""
                Case 14
                    MainStartup.Menus.ControlGroup15 = ""
                Case 15
                    MainStartup.Menus.ControlGroup16 = ""
                Case 16
                    MainStartup.Menus.ControlGroup17 = ""
                Case 17
                    MainStartup.Menus.ControlGroup18 = ""
                Case 18
                    MainStartup.Menus.ControlGroup19 = ""
                Case 19
                    MainStartup.Menus.ControlGroup20 = ""
                Case 20
                    MainStartup.Menus.ControlGroup21 = ""
                Case 21
                    MainStartup.Menus.ControlGroup22 = ""
                Case 22
                    MainStartup.Menus.ControlGroup23 = ""
                Case 23
                    MainStartup.Menus.ControlGroup24 = ""
                Case 24
                    MainStartup.Menus.ControlGroup25 = ""

            End Select
        Else
            MessageBox.Show("Please select a controller from the Group List Box to remove!")
        End If

    End Sub
    ''' <summary>
    ''' Row 1 to 25 picks the matching MainStartup.ControlMainN form, and Mode 1 starts while Mode 2
    ''' stops. ControlName must equal a tab's text in MainStartup.MainTab. For any other Row,
    ''' ControlMain stays Nothing, and Mode 1 or 2 then fails when reading ProfileStatusValue1.
    ''' </summary>
    Private Sub StartStopProfile(Row As Integer, Mode As Integer, ControlName As String)
        Dim ControlMain As Main1
        Select Case Row
            Case 1
                ControlMain = MainStartup.ControlMain1
            Case 2
                ControlMain = MainStartup.ControlMain2
            Case 3
                ControlMain = MainStartup.ControlMain3
            Case 4
                ControlMain = MainStartup.ControlMain4
            Case 5
                ControlMain = MainStartup.ControlMain5
            Case 6
                ControlMain = MainStartup.ControlMain6
            Case 7
                ControlMain = MainStartup.ControlMain7
            Case 8
                ControlMain = MainStartup.ControlMain8
            Case 9
                ControlMain = MainStartup.ControlMain9
            Case 10
                ControlMain = MainStartup.ControlMain10
            Case 11
                ControlMain = MainStartup.ControlMain11
            Case 12
                ControlMain = MainStartup.ControlMain12
            Case 13
                ControlMain = MainStartup.ControlMain13
            Case 14
                ControlMain = MainStartup.ControlMain14
            Case 15
                ControlMain = MainStartup.ControlMain15
            Case 16
                ControlMain = MainStartup.ControlMain16
            Case 17
                ControlMain = MainStartup.ControlMain17
            Case 18
                ControlMain = MainStartup.ControlMain18
            Case 19
                ControlMain = MainStartup.ControlMain19
            Case 20
                ControlMain = MainStartup.ControlMain20
            Case 21
                ControlMain = MainStartup.ControlMain21
            Case 22
                ControlMain = MainStartup.ControlMain22
            Case 23
                ControlMain = MainStartup.ControlMain23
            Case 24
                ControlMain = MainStartup.ControlMain24
            Case 25
                ControlMain = MainStartup.ControlMain25
        End Select
        Dim count As Integer
        ' Starts at 1, so tab 0 is never matched. Each tab is selected in turn so its text can be
        ' read, which changes MainTab's selection during the search. If two tabs share the name,
        ' the later one wins. Example: with tabs [Home, A, B] and ControlName B, TabIndex1 becomes
        ' 2.
        For count = 1 To MainStartup.MainTab.TabPages.Count - 1
            MainStartup.MainTab.SelectedIndex = count
            If MainStartup.MainTab.SelectedTab.Text = ControlName Then TabIndex1 = count
        Next
        ' Any Mode other than 1 or 2 does nothing here, leaving MainTab on its last tab from the
        ' search loop.
        Select Case Mode
            Case 1 'Start
                ' A start is allowed only when the status text is neither Running nor Paused. The
                ' matching tab is selected before the click.
                If ControlMain.ProfileStatusValue1.Text <> "Running" And ControlMain.ProfileStatusValue1.Text <> "Paused" Then
                    MainStartup.MainTab.SelectedIndex = TabIndex1
                    ControlMain.ButtonStartProfile.PerformClick()
                Else
                    MessageBox.Show(ControlName + " has a profile running or paused, therefore it cannot be started!")
                End If
            Case 2 'Stop
                ' Stopping reuses ButtonStartProfile. RemoteStopFlag and MainStartup.StopNumber
                ' are set first, so they are already in place when PerformClick raises the
                ' button's Click event.
                If ControlMain.ProfileStatusValue1.Text = "Running" Or ControlMain.ProfileStatusValue1.Text = "Paused" Then
                    ControlMain.RemoteStopFlag = True
                    MainStartup.StopNumber = TabIndex1
                    MainStartup.MainTab.SelectedIndex = TabIndex1
                    ControlMain.ButtonStartProfile.PerformClick()
                Else
                    MessageBox.Show(ControlName + " has a profile already terminated or ended, therefore it cannot be stopped!")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so nothing in this class wires it to an event.
    ''' </summary>
    Private Sub ButtonPauseProfile_Click(sender As Object, e As EventArgs)

        End Sub

    ''' <summary>
    ''' Appends each non-empty slot in slot order, so blank slots between names are dropped.
    ''' Example: slots 1 = A, 2 = empty, 3 = B give the list [A, B]. The list is not cleared first,
    ''' so a second call would add the names again.
    ''' </summary>
    Private Sub FillGroupList()
        If MainStartup.Menus.ControlGroup1 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup1)
        End If
        If MainStartup.Menus.ControlGroup2 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup2)
        End If
        If MainStartup.Menus.ControlGroup3 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup3)
        End If
        If MainStartup.Menus.ControlGroup4 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup4)
        End If
        If MainStartup.Menus.ControlGroup5 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup5)
        End If
        If MainStartup.Menus.ControlGroup6 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup6)
        End If
        If MainStartup.Menus.ControlGroup7 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup7)
        End If
        If MainStartup.Menus.ControlGroup8 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup8)
        End If
        If MainStartup.Menus.ControlGroup9 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup9)
        End If
        If MainStartup.Menus.ControlGroup10 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup10)
        End If
        If MainStartup.Menus.ControlGroup11 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup11)
        End If
        If MainStartup.Menus.ControlGroup12 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup12)
        End If
        If MainStartup.Menus.ControlGroup13 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup13)
        End If
        If MainStartup.Menus.ControlGroup14 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup14)
        End If
        If MainStartup.Menus.ControlGroup15 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup15)
        End If
        If MainStartup.Menus.ControlGroup16 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup16)
        End If
        If MainStartup.Menus.ControlGroup17 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup17)
        End If
        If MainStartup.Menus.ControlGroup18 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup18)
        End If
        If MainStartup.Menus.ControlGroup19 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup19)
        End If
        If MainStartup.Menus.ControlGroup20 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup20)
        End If
        If MainStartup.Menus.ControlGroup21 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup21)
        End If
        If MainStartup.Menus.ControlGroup22 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup22)
        End If
        If MainStartup.Menus.ControlGroup23 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup23)
        End If
        If MainStartup.Menus.ControlGroup24 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup24)
        End If
        If MainStartup.Menus.ControlGroup25 <> "" Then
            GroupLstBx.Items.Add(MainStartup.Menus.ControlGroup25)
        End If
    End Sub
    ''' <summary>
    ''' Copies list item i into ControlGroup slot i + 1 for the first 25 items; items past 25 are
    ''' ignored. The Object-to-string comparison and assignment rely on late binding. An item whose
    ''' text is empty is skipped, so its slot keeps whatever it held, which is blank after
    ''' ClearGroup.
    ''' </summary>
    Public Sub SaveGroupList()
        Dim ListBoxCount As Integer
        ' The count is read once, so each slot test is a bounds check against the list size at
        ' call time.
        ListBoxCount = GroupLstBx.Items.Count
        If ListBoxCount > 0 Then
            If GroupLstBx.Items(0) <> "" Then
                MainStartup.Menus.ControlGroup1 = GroupLstBx.Items(0)
            End If
        End If
        If ListBoxCount > 1 Then
            If GroupLstBx.Items(1) <> "" Then
                MainStartup.Menus.ControlGroup2 = GroupLstBx.Items(1)
            End If
        End If
        If ListBoxCount > 2 Then
            If GroupLstBx.Items(2) <> "" Then
                MainStartup.Menus.ControlGroup3 = GroupLstBx.Items(2)
            End If
        End If
        If ListBoxCount > 3 Then
            If GroupLstBx.Items(3) <> "" Then
                MainStartup.Menus.ControlGroup4 = GroupLstBx.Items(3)

            End If
        End If
        If ListBoxCount > 4 Then
            If GroupLstBx.Items(4) <> "" Then
                MainStartup.Menus.ControlGroup5 = GroupLstBx.Items(4)
            End If
        End If
        If ListBoxCount > 5 Then
            If GroupLstBx.Items(5) <> "" Then
                MainStartup.Menus.ControlGroup6 = GroupLstBx.Items(5)
            End If
        End If
        If ListBoxCount > 6 Then
            If GroupLstBx.Items(6) <> "" Then
                MainStartup.Menus.ControlGroup7 = GroupLstBx.Items(6)
            End If
        End If
        If ListBoxCount > 7 Then
            If GroupLstBx.Items(7) <> "" Then
                MainStartup.Menus.ControlGroup8 = GroupLstBx.Items(7)
            End If
        End If
        If ListBoxCount > 8 Then
            If GroupLstBx.Items(8) <> "" Then
                MainStartup.Menus.ControlGroup9 = GroupLstBx.Items(8)
            End If
        End If
        If ListBoxCount > 9 Then
            If GroupLstBx.Items(9) <> "" Then
                MainStartup.Menus.ControlGroup10 = GroupLstBx.Items(9)
            End If
        End If
        If ListBoxCount > 10 Then
            If GroupLstBx.Items(10) <> "" Then
                MainStartup.Menus.ControlGroup11 = GroupLstBx.Items(10)
            End If
        End If
        If ListBoxCount > 11 Then
            If GroupLstBx.Items(11) <> "" Then
                MainStartup.Menus.ControlGroup12 = GroupLstBx.Items(11)
            End If
        End If
        If ListBoxCount > 12 Then
            If GroupLstBx.Items(12) <> "" Then
                MainStartup.Menus.ControlGroup13 = GroupLstBx.Items(12)
            End If
        End If
        If ListBoxCount > 13 Then
            If GroupLstBx.Items(13) <> "" Then
                MainStartup.Menus.ControlGroup14 = GroupLstBx.Items(13)
            End If
        End If
        If ListBoxCount > 14 Then
            If GroupLstBx.Items(14) <> "" Then
                MainStartup.Menus.ControlGroup15 = GroupLstBx.Items(14)
            End If
        End If
        If ListBoxCount > 15 Then
            If GroupLstBx.Items(15) <> "" Then
                MainStartup.Menus.ControlGroup16 = GroupLstBx.Items(15)
            End If
        End If
        If ListBoxCount > 16 Then
            If GroupLstBx.Items(16) <> "" Then
                MainStartup.Menus.ControlGroup17 = GroupLstBx.Items(16)
            End If
        End If
        If ListBoxCount > 17 Then
            If GroupLstBx.Items(17) <> "" Then
                MainStartup.Menus.ControlGroup18 = GroupLstBx.Items(17)
            End If
        End If
        If ListBoxCount > 18 Then
            If GroupLstBx.Items(18) <> "" Then
                MainStartup.Menus.ControlGroup19 = GroupLstBx.Items(18)
            End If
        End If
        If ListBoxCount > 19 Then
            If GroupLstBx.Items(19) <> "" Then
                MainStartup.Menus.ControlGroup20 = GroupLstBx.Items(19)
            End If
        End If
        If ListBoxCount > 20 Then
            If GroupLstBx.Items(20) <> "" Then
                MainStartup.Menus.ControlGroup21 = GroupLstBx.Items(20)
            End If
        End If
        If ListBoxCount > 21 Then
            If GroupLstBx.Items(21) <> "" Then
                MainStartup.Menus.ControlGroup22 = GroupLstBx.Items(21)
            End If
        End If
        If ListBoxCount > 22 Then
            If GroupLstBx.Items(22) <> "" Then
                MainStartup.Menus.ControlGroup23 = GroupLstBx.Items(22)
            End If
        End If
        If ListBoxCount > 23 Then
            If GroupLstBx.Items(23) <> "" Then
                MainStartup.Menus.ControlGroup24 = GroupLstBx.Items(23)
            End If
        End If
        If ListBoxCount > 24 Then
            If GroupLstBx.Items(24) <> "" Then
                MainStartup.Menus.ControlGroup25 = GroupLstBx.Items(24)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Blanks all 25 ControlGroup slots in the in-memory Menus only. Nothing reaches the settings
    ''' file until ReturnBtn saves the XML.
    ''' </summary>
    Public Sub ClearGroup()
        MainStartup.Menus.ControlGroup1 = ""
        MainStartup.Menus.ControlGroup2 = ""
        MainStartup.Menus.ControlGroup3 = ""
        MainStartup.Menus.ControlGroup4 = ""
        MainStartup.Menus.ControlGroup5 = ""
        MainStartup.Menus.ControlGroup6 = ""
        MainStartup.Menus.ControlGroup7 = ""
        MainStartup.Menus.ControlGroup8 = ""
        MainStartup.Menus.ControlGroup9 = ""
        MainStartup.Menus.ControlGroup10 = ""
        MainStartup.Menus.ControlGroup11 = ""
        MainStartup.Menus.ControlGroup12 = ""
        MainStartup.Menus.ControlGroup13 = ""
        MainStartup.Menus.ControlGroup14 = ""
        MainStartup.Menus.ControlGroup15 = ""
        MainStartup.Menus.ControlGroup16 = ""
        MainStartup.Menus.ControlGroup17 = ""
        MainStartup.Menus.ControlGroup18 = ""
        MainStartup.Menus.ControlGroup19 = ""
        MainStartup.Menus.ControlGroup20 = ""
        MainStartup.Menus.ControlGroup21 = ""
        MainStartup.Menus.ControlGroup22 = ""
        MainStartup.Menus.ControlGroup23 = ""
        MainStartup.Menus.ControlGroup24 = ""
        MainStartup.Menus.ControlGroup25 = ""
    End Sub

   
End Class
