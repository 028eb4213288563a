Imports System.ComponentModel
Imports System.IO
Partial Public Class SystemSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This copies the dialog state into MainStartup.Menus, matches tabs and menus to the
    ''' checkboxes, points the analyzer browsers, saves the XML file and, when chosen, connects the
    ''' PLC. Everything after the MAC checks sits inside a Try whose Catch shows the error and
    ''' leaves the form open, so a failure skips the remaining steps.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        'Save Setting Changes
        MainStartup.Menus.F4TUsedCkBx = F4TCkBx.Checked
        ' These flags are copied before MAC validation runs, so the Vibe flags copied here may be
        ' reset to False below when the matching address is rejected.
        MainStartup.Menus.F4UsedCkBx = F4CkBx.Checked
        MainStartup.Menus.D4TUsedCkBx = D4TCkBx.Checked
        MainStartup.Menus.PLCUsedCkBx = PLCCkBx.Checked
        MainStartup.Menus.VibeUsedCkBx = VibeCkBx.Checked
        MainStartup.Menus.VibeUsedCkBx2 = VibeCkBx2.Checked
        MainStartup.Menus.VibeUsedCkBx3 = VibeCkBx3.Checked
        MainStartup.Menus.VibeUsedCkBx4 = VibeCkBx4.Checked
        MainStartup.Menus.SettingsCkBx = SettingsCkBx.Checked
        MainStartup.Menus.PMUsedCkBx = PMCkBx.Checked
        MainStartup.Menus.EventOutUsedCkBx = Event914CkBx.Checked
        MainStartup.Menus.EventOutFile = EventOutFileTxBx.Text
        ' SelectedItem is an Object, so whatever item the combo box holds is stored as is; with
        ' nothing selected the value is Nothing.
        MainStartup.Menus.VariableNumber = VarNumCmBx.SelectedItem
        'Check MAC Address validity for WebDaq 504 #1
        If MacAddrTxBx.Text <> "XXXXXX" And MacAddrTxBx.Text <> "" And VibeCkBx.Checked Then
            ' The address is stored only when the device is checked and the text is accepted; with
            ' the box unchecked the MAC already held in Menus is left untouched.
            MainStartup.Menus.VibeMACAddr = MacAddrTxBx.Text
        ElseIf (MacAddrTxBx.Text = "XXXXXX" Or MacAddrTxBx.Text = "") And VibeCkBx.Checked Then
            ' The literal XXXXXX and an empty box are the two texts rejected here, so a device
            ' with either is turned off rather than saved.
            MessageBox.Show("An invalid MAC address for WebDaq 504-1 was detected, WebDaq 504-1 will be Disabled")
            ' Clearing the checkbox here matters: the tab code below reads VibeCkBx.Checked, so
            ' the Analyzer 1 tabs are removed and its browser is not pointed at a device.
            VibeCkBx.Checked = False
            MainStartup.Menus.VibeUsedCkBx = False
            MainStartup.Menus.SettingsCkBx = SettingsCkBx.Checked
        End If

        'Check MAC Address validity for WebDaq 504 #2
        If MacAddrTxBx2.Text <> "XXXXXX" And MacAddrTxBx2.Text <> "" And VibeCkBx2.Checked Then
            ' Devices 2 to 4 follow the same accept-or-disable rule as device 1, each with its own
            ' text box, checkbox and Menus fields.
            MainStartup.Menus.VibeMACAddr2 = MacAddrTxBx2.Text
        ElseIf (MacAddrTxBx2.Text = "XXXXXX" Or MacAddrTxBx2.Text = "") And VibeCkBx2.Checked Then
            MessageBox.Show("An invalid MAC address for WebDaq 504-2 was detected, WebDaq 504-2 will be Disabled")
            VibeCkBx2.Checked = False
            MainStartup.Menus.VibeUsedCkBx2 = False
        End If

        'Check MAC Address validity for WebDaq 504 #3
        If MacAddrTxBx3.Text <> "XXXXXX" And MacAddrTxBx3.Text <> "" And VibeCkBx3.Checked Then
            MainStartup.Menus.VibeMACAddr3 = MacAddrTxBx3.Text
        ElseIf (MacAddrTxBx3.Text = "XXXXXX" Or MacAddrTxBx3.Text = "") And VibeCkBx3.Checked Then
            MessageBox.Show("An invalid MAC address for WebDaq 504-3 was detected, WebDaq 504-3 will be Disabled")
            VibeCkBx3.Checked = False
            MainStartup.Menus.VibeUsedCkBx3 = False
        End If

        'Check MAC Address validity for WebDaq 504 #4
        If MacAddrTxBx4.Text <> "XXXXXX" And MacAddrTxBx4.Text <> "" And VibeCkBx4.Checked Then
            MainStartup.Menus.VibeMACAddr4 = MacAddrTxBx4.Text
        ElseIf (MacAddrTxBx4.Text = "XXXXXX" Or MacAddrTxBx4.Text = "") And VibeCkBx4.Checked Then
            MessageBox.Show("An invalid MAC address for WebDaq 504-4 was detected, WebDaq 504-4 will be Disabled")
            VibeCkBx4.Checked = False
            MainStartup.Menus.VibeUsedCkBx4 = False
        End If

        ' FoundPLC is reused as a general "tab already present" flag for every caption search
        ' below, not only for the PLC tab, and is reset before each search.
        Dim FoundPLC As Boolean = False
        With MainStartup.MainTab
            Try
                If PLCCkBx.Checked = False Then
                    FoundPLC = False
                    Dim RmCntrPLC As Integer = 0
                    ' Tabs are recognised only by their caption text, so renaming a tab caption in
                    ' the main window stops it from being found, removed or detected here.
                    ' RmCntrPLC counts the position reached in the enumeration and is passed to
                    ' RemoveAt.
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "PLC I/O" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrPLC)
                        End If
                        RmCntrPLC = RmCntrPLC + 1
                    Next
                Else
                    FoundPLC = False
                    For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                        If AppTab.Text = "PLC I/O" Then
                            FoundPLC = True
                        End If
                    Next
                    If FoundPLC = False Then
                        ' Inserting at TabCount - 1 places PLC I/O just ahead of the final tab;
                        ' with tabs [first, last] TabCount is 2, so it goes in at index 1, giving
                        ' [first, PLC I/O, last]. With no tabs at all the index would be -1, which
                        ' throws and lands in the Catch at the end.
                        MainStartup.MainTab.TabPages.Insert(MainStartup.MainTab.TabCount - 1, MainStartup.TabPage6)
                    End If
                End If
                ' TabPageCount is the number of tabs to leave after each insertion point: the
                ' final tab plus any higher-numbered analyzer tabs already placed. Starting from
                ' [first, PLC I/O, last], Analyzer 4 goes in at 3 - 1 = 2, Analyzer 3 at 4 - 2 =
                ' 2, Analyzer 2 at 5 - 3 = 2, giving [first, PLC I/O, Analyzer 2, Analyzer 3,
                ' Analyzer 4, last].
                Dim TabPageCount As Integer = 1

                ' Analyzers are handled from 4 down to 2 so that each lower-numbered tab is
                ' inserted in front of those already placed.
                If VibeCkBx4.Checked = False Then
                    Dim RmCntrVibe4 As Integer = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 4" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe4)
                        End If
                        RmCntrVibe4 = RmCntrVibe4 + 1
                    Next
                Else
                    FoundPLC = False
                    For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                        If AppTab.Text = "Analyzer 4" Then
                            FoundPLC = True
                            ' TabPageCount is raised even when Analyzer 4 already exists, so
                            ' Analyzer 3 is still inserted in front of it rather than behind it.
                            TabPageCount = 2
                        End If
                    Next
                    If FoundPLC = False Then
                        ' For a missing Analyzer 4 the insert point counts back TabPageCount tabs
                        ' from the end, which at this stage is 1, putting it just before the final
                        ' tab.
                        MainStartup.MainTab.TabPages.Insert(MainStartup.MainTab.TabCount - TabPageCount, MainStartup.TabPage5)
                        TabPageCount = 2
                    End If
                End If

                If VibeCkBx3.Checked = False Then
                    Dim RmCntrVibe3 As Integer = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 3" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe3)
                        End If
                        RmCntrVibe3 = RmCntrVibe3 + 1
                    Next
                Else
                    FoundPLC = False
                    For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                        If AppTab.Text = "Analyzer 3" Then
                            FoundPLC = True
                            TabPageCount = 3
                        End If
                    Next
                    If FoundPLC = False Then
                        ' Analyzer 3 is inserted TabPageCount places from the end, which is 2 when
                        ' Analyzer 4 was placed or found above.
                        MainStartup.MainTab.TabPages.Insert(MainStartup.MainTab.TabCount - TabPageCount, MainStartup.TabPage4)
                        TabPageCount = 3
                    End If
                End If

                If VibeCkBx2.Checked = False Then
                    Dim RmCntrVibe2 As Integer = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 2" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe2)
                        End If
                        RmCntrVibe2 = RmCntrVibe2 + 1
                    Next
                Else
                    FoundPLC = False
                    For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                        If AppTab.Text = "Analyzer 2" Then
                            FoundPLC = True
                            TabPageCount = 4
                        End If
                    Next
                    If FoundPLC = False Then
                        ' Analyzer 2 uses the count left by the Analyzer 3 step, so it lands
                        ' directly before Analyzer 3 when both are present.
                        MainStartup.MainTab.TabPages.Insert(MainStartup.MainTab.TabCount - TabPageCount, MainStartup.TabPage3)
                        TabPageCount = 4
                    End If
                End If

                ' Turning Analyzer 1 off removes both its settings tab and its main tab, in two
                ' separate passes with the position counter reset to 0 between them.
                If VibeCkBx.Checked = False Then
                    Dim RmCntrVibe1 As Integer = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 1 Settings" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe1)
                        End If
                        RmCntrVibe1 = RmCntrVibe1 + 1
                    Next
                    RmCntrVibe1 = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 1" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe1)
                        End If
                        RmCntrVibe1 = RmCntrVibe1 + 1
                    Next
                Else
                    FoundPLC = False
                    For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                        If AppTab.Text = "Analyzer 1" Then
                            FoundPLC = True
                        End If
                    Next
                    If FoundPLC = False Then
                        ' Unlike Analyzers 2 to 4, Analyzer 1 is placed at fixed index 1, directly
                        ' after the first tab, and its settings tab at index 2, directly after it.
                        MainStartup.MainTab.TabPages.Insert(1, MainStartup.TabPage1)
                        If SettingsCkBx.Checked Then
                            MainStartup.MainTab.TabPages.Insert(2, MainStartup.TabPage2)
                        End If
                    End If
                    ' When Analyzer 1 already exists, only its settings tab is reconciled: added
                    ' at index 2 when SettingsCkBx is checked and missing, removed when
                    ' SettingsCkBx is clear.
                    If FoundPLC Then
                        If SettingsCkBx.Checked Then
                            FoundPLC = False
                            For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                                If AppTab.Text = "Analyzer 1 Settings" Then
                                    FoundPLC = True
                                End If
                            Next
                            If FoundPLC = False Then
                                MainStartup.MainTab.TabPages.Insert(2, MainStartup.TabPage2)
                            End If
                        Else
                            Dim RmCntrVibe11 As Integer = 0
                            For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                                If AppTab1.Text = "Analyzer 1 Settings" Then
                                    MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe11)
                                End If
                                RmCntrVibe11 = RmCntrVibe11 + 1
                            Next
                        End If
                    End If
                End If

                ' This runs whatever the Analyzer 1 state, so the settings tab is gone whenever
                ' SettingsCkBx is clear; if an earlier branch already removed it, the search finds
                ' nothing and no tab is removed.
                If SettingsCkBx.Checked = False Then
                    Dim RmCntrVibe1 As Integer = 0
                    For Each AppTab1 As TabPage In MainStartup.MainTab.TabPages
                        If AppTab1.Text = "Analyzer 1 Settings" Then
                            MainStartup.MainTab.TabPages.RemoveAt(RmCntrVibe1)
                        End If
                        RmCntrVibe1 = RmCntrVibe1 + 1
                    Next
                End If

                ' The PLC names are saved even when the PLC is not used. Twelve input and eight
                ' output names are kept, matching the 12 and 8 coils read when the PLC connects.
                MainStartup.Menus.PLCINName1 = InputTxBx0.Text
                MainStartup.Menus.PLCINName2 = InputTxBx1.Text
                MainStartup.Menus.PLCINName3 = InputTxBx2.Text
                MainStartup.Menus.PLCINName4 = InputTxBx3.Text
                MainStartup.Menus.PLCINName5 = InputTxBx4.Text
                MainStartup.Menus.PLCINName6 = InputTxBx5.Text
                MainStartup.Menus.PLCINName7 = InputTxBx6.Text
                MainStartup.Menus.PLCINName8 = InputTxBx7.Text
                MainStartup.Menus.PLCINName9 = InputTxBx8.Text
                MainStartup.Menus.PLCINName10 = InputTxBx9.Text
                MainStartup.Menus.PLCINName11 = InputTxBx10.Text
                MainStartup.Menus.PLCINName12 = InputTxBx11.Text
                MainStartup.Menus.PLCINOffName1 = InputOffTxBx0.Text
                MainStartup.Menus.PLCINOffName2 = InputOffTxBx1.Text
                MainStartup.Menus.PLCINOffName3 = InputOffTxBx2.Text
                MainStartup.Menus.PLCINOffName4 = InputOffTxBx3.Text
                MainStartup.Menus.PLCINOffName5 = InputOffTxBx4.Text
                MainStartup.Menus.PLCINOffName6 = InputOffTxBx5.Text
                MainStartup.Menus.PLCINOffName7 = InputOffTxBx6.Text
                MainStartup.Menus.PLCINOffName8 = InputOffTxBx7.Text
                MainStartup.Menus.PLCINOffName9 = InputOffTxBx8.Text
                MainStartup.Menus.PLCINOffName10 = InputOffTxBx9.Text
                MainStartup.Menus.PLCINOffName11 = InputOffTxBx10.Text
                MainStartup.Menus.PLCINOffName12 = InputOffTxBx11.Text
                MainStartup.Menus.PLCOUTName1 = OutTxBx0.Text
                MainStartup.Menus.PLCOUTName2 = OutTxBx1.Text
                MainStartup.Menus.PLCOUTName3 = OutTxBx2.Text
                MainStartup.Menus.PLCOUTName4 = OutTxBx3.Text
                MainStartup.Menus.PLCOUTName5 = OutTxBx4.Text
                MainStartup.Menus.PLCOUTName6 = OutTxBx5.Text
                MainStartup.Menus.PLCOUTName7 = OutTxBx6.Text
                MainStartup.Menus.PLCOUTName8 = OutTxBx7.Text
                MainStartup.Menus.PLCOUTOffName1 = OutOffTxBx0.Text
                MainStartup.Menus.PLCOUTOffName2 = OutOffTxBx1.Text
                MainStartup.Menus.PLCOUTOffName3 = OutOffTxBx2.Text
                MainStartup.Menus.PLCOUTOffName4 = OutOffTxBx3.Text
                MainStartup.Menus.PLCOUTOffName5 = OutOffTxBx4.Text
                MainStartup.Menus.PLCOUTOffName6 = OutOffTxBx5.Text
                MainStartup.Menus.PLCOUTOffName7 = OutOffTxBx6.Text
                MainStartup.Menus.PLCOUTOffName8 = OutOffTxBx7.Text
                ' The IP text is stored as typed; it is parsed into four numbers only later, when
                ' the PLC connection is set up.
                MainStartup.Menus.PLCIPAddr = IPTxBx.Text
                ' A blank network box keeps the network address already held in Menus instead of
                ' clearing it.
                If NetworkTxBx.Text <> "" Then MainStartup.Menus.PLCNetworkAddr = NetworkTxBx.Text

                'Connect to WebDaq.local, this will make it so update process does not need mac address
                Try
                    ' Each device has its own Try, so a malformed address for one device shows a
                    ' message and the others are still handled. Any other exception in this block
                    ' reaches an empty Catch, and the method carries on to the menu items.
                    If VibeCkBx.Checked Then
                        Try
                            Dim MyUri As New Uri("http://webdaq-" & MacAddrTxBx.Text & ".local/")
                            ' Assigning Source points that browser at the device page, and the
                            ' matching text box shows the same URL.
                            MainStartup.WebView22.Source = MyUri
                            MainStartup.UrlTextTxBx.Text = MyUri.ToString
                            If MacAddrTxBx.Text <> "XXXXXX" Or MacAddrTxBx.Text <> "" Then
                                MainStartup.Menus.VibeMACAddr = MacAddrTxBx.Text
                            End If
                        Catch Ex As UriFormatException
                            MessageBox.Show("Unable to open WebDaq 504-1 with the MAC address entered: " & Ex.Message)
                        End Try
                    End If

                    ' The settings browser is pointed at a fixed public address on port 8080
                    ' instead of a device address.
                    If SettingsCkBx.Checked Then
                        Dim MyUri5 As New Uri("http://www.portquiz.net:8080")
                        MainStartup.WebView26.Source = MyUri5
                        MainStartup.UrlTextTxBx5.Text = MyUri5.ToString
                    End If

                    If VibeCkBx2.Checked Then
                        Try
                            Dim MyUri As New Uri("http://webdaq-" & MacAddrTxBx2.Text & ".local/")
                            MainStartup.WebView23.Source = MyUri
                            MainStartup.UrlTextTxBx2.Text = MyUri.ToString
                            If MacAddrTxBx2.Text <> "XXXXXX" Or MacAddrTxBx2.Text <> "" Then
                                MainStartup.Menus.VibeMACAddr2 = MacAddrTxBx2.Text
                            End If
                        Catch Ex As UriFormatException
                            MessageBox.Show("Unable to open WebDaq 504-2 with the MAC address entered: " & Ex.Message)
                        End Try
                    End If

                    If VibeCkBx3.Checked Then
                        Try
                            Dim MyUri As New Uri("http://webdaq-" & MacAddrTxBx3.Text & ".local/")
                            MainStartup.WebView24.Source = MyUri
                            If MacAddrTxBx3.Text <> "XXXXXX" Or MacAddrTxBx3.Text <> "" Then
                                MainStartup.Menus.VibeMACAddr3 = MacAddrTxBx3.Text
                            End If
                        Catch Ex As UriFormatException
                            MessageBox.Show("Unable to open WebDaq 504-3 with the MAC address entered: " & Ex.Message)
                        End Try
                    End If

                    If VibeCkBx4.Checked Then
                        Try
                            Dim MyUri As New Uri("http://webdaq-" & MacAddrTxBx4.Text & ".local/")
                            MainStartup.WebView25.Source = MyUri
                            MainStartup.UrlTextTxBx4.Text = MyUri.ToString
                            If MacAddrTxBx4.Text <> "XXXXXX" Or MacAddrTxBx4.Text <> "" Then
                                MainStartup.Menus.VibeMACAddr4 = MacAddrTxBx4.Text
                            End If
                        Catch Ex As UriFormatException
                            MessageBox.Show("Unable to open WebDaq 504-4 with the MAC address entered: " & Ex.Message)
                        End Try
                    End If
                Catch Ex As Exception
                End Try

                'Deactivate Enable Used Units
                If D4TCkBx.Checked = False Then
                    ' Unchecked units only have their menu items hidden and their Enabled state is
                    ' left as is; checked units have their items both shown and enabled.
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                    MainStartup.EditD4TConfigurationMenuItem.Visible = False
                Else
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                    MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                    MainStartup.EditD4TConfigurationMenuItem.Visible = True
                    MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                End If
                If F4CkBx.Checked = False Then
                    MainStartup.AddNewF4MenuItem.Visible = False
                Else
                    MainStartup.AddNewF4MenuItem.Visible = True
                    MainStartup.AddNewF4MenuItem.Enabled = True
                End If
                If F4TCkBx.Checked = False Then
                    MainStartup.AddF4TMenuItem.Visible = False
                Else
                    MainStartup.AddF4TMenuItem.Visible = True
                    MainStartup.AddF4TMenuItem.Enabled = True
                End If
                If PMCkBx.Checked = False Then
                    MainStartup.AddNewPMMenuItem.Visible = False
                Else
                    MainStartup.AddNewPMMenuItem.Visible = True
                    MainStartup.AddNewPMMenuItem.Enabled = True
                End If
                ' The settings menu item is shown when any of the four controller types is
                ' checked; no branch here hides it again.
                If F4CkBx.Checked Or F4TCkBx.Checked Or PMCkBx.Checked Or D4TCkBx.Checked Then
                    MainStartup.SettingsMenuItem.Visible = True
                    MainStartup.SettingsMenuItem.Enabled = True
                End If
                ' Each colour is taken from the BackColor of its picker button and stored as a
                ' string through ColorToString.Convert, so the button colour itself is the saved
                ' setting.
                MainStartup.Menus.OnTextcolor = ColorToString.Convert(IOOnColorBtn.BackColor)
                MainStartup.Menus.OffTextcolor = ColorToString.Convert(IOOffColorBtn.BackColor)
                MainStartup.Menus.InOffColor0 = ColorToString.Convert(InOffColorBtn0.BackColor)
                MainStartup.Menus.InOffColor1 = ColorToString.Convert(InOffColorBtn1.BackColor)
                MainStartup.Menus.InOffColor2 = ColorToString.Convert(InOffColorBtn2.BackColor)
                MainStartup.Menus.InOffColor3 = ColorToString.Convert(InOffColorBtn3.BackColor)
                MainStartup.Menus.InOffColor4 = ColorToString.Convert(InOffColorBtn4.BackColor)
                MainStartup.Menus.InOffColor5 = ColorToString.Convert(InOffColorBtn5.BackColor)
                MainStartup.Menus.InOffColor6 = ColorToString.Convert(InOffColorBtn6.BackColor)
                MainStartup.Menus.InOffColor7 = ColorToString.Convert(InOffColorBtn7.BackColor)
                MainStartup.Menus.InOffColor8 = ColorToString.Convert(InOffColorBtn8.BackColor)
                MainStartup.Menus.InOffColor9 = ColorToString.Convert(InOffColorBtn9.BackColor)
                MainStartup.Menus.InOffColor10 = ColorToString.Convert(InOffColorBtn10.BackColor)
                MainStartup.Menus.InOffColor11 = ColorToString.Convert(InOffColorBtn11.BackColor)
                MainStartup.Menus.InOnColor0 = ColorToString.Convert(InOnColorBtn0.BackColor)
                MainStartup.Menus.InOnColor1 = ColorToString.Convert(InOnColorBtn1.BackColor)
                MainStartup.Menus.InOnColor2 = ColorToString.Convert(InOnColorBtn2.BackColor)
                MainStartup.Menus.InOnColor3 = ColorToString.Convert(InOnColorBtn3.BackColor)
                MainStartup.Menus.InOnColor4 = ColorToString.Convert(InOnColorBtn4.BackColor)
                MainStartup.Menus.InOnColor5 = ColorToString.Convert(InOnColorBtn5.BackColor)
                MainStartup.Menus.InOnColor6 = ColorToString.Convert(InOnColorBtn6.BackColor)
                MainStartup.Menus.InOnColor7 = ColorToString.Convert(InOnColorBtn7.BackColor)
                MainStartup.Menus.InOnColor8 = ColorToString.Convert(InOnColorBtn8.BackColor)
                MainStartup.Menus.InOnColor9 = ColorToString.Convert(InOnColorBtn9.BackColor)
                MainStartup.Menus.InOnColor10 = ColorToString.Convert(InOnColorBtn10.BackColor)
                MainStartup.Menus.InOnColor11 = ColorToString.Convert(InOnColorBtn11.BackColor)
                MainStartup.Menus.OutOffColor0 = ColorToString.Convert(OutOffColorBtn0.BackColor)
                MainStartup.Menus.OutOffColor1 = ColorToString.Convert(OutOffColorBtn1.BackColor)
                MainStartup.Menus.OutOffColor2 = ColorToString.Convert(OutOffColorBtn2.BackColor)
                MainStartup.Menus.OutOffColor3 = ColorToString.Convert(OutOffColorBtn3.BackColor)
                MainStartup.Menus.OutOffColor4 = ColorToString.Convert(OutOffColorBtn4.BackColor)
                MainStartup.Menus.OutOffColor5 = ColorToString.Convert(OutOffColorBtn5.BackColor)
                MainStartup.Menus.OutOffColor6 = ColorToString.Convert(OutOffColorBtn6.BackColor)
                MainStartup.Menus.OutOffColor7 = ColorToString.Convert(OutOffColorBtn7.BackColor)
                MainStartup.Menus.OutOnColor0 = ColorToString.Convert(OutOnColorBtn0.BackColor)
                MainStartup.Menus.OutOnColor1 = ColorToString.Convert(OutOnColorBtn1.BackColor)
                MainStartup.Menus.OutOnColor2 = ColorToString.Convert(OutOnColorBtn2.BackColor)
                MainStartup.Menus.OutOnColor3 = ColorToString.Convert(OutOnColorBtn3.BackColor)
                MainStartup.Menus.OutOnColor4 = ColorToString.Convert(OutOnColorBtn4.BackColor)
                MainStartup.Menus.OutOnColor5 = ColorToString.Convert(OutOnColorBtn5.BackColor)
                MainStartup.Menus.OutOnColor6 = ColorToString.Convert(OutOnColorBtn6.BackColor)
                MainStartup.Menus.OutOnColor7 = ColorToString.Convert(OutOnColorBtn7.BackColor)

                'Save Menus Variable to file
                Dim Filename1 As String = "SettingsF4TM.XML"
                Try
                    ' folderPath and FullPath are fields, not locals; on a default Windows install
                    ' CommonApplicationData is C:\ProgramData, giving
                    ' C:\ProgramData\ProcessView\Settings\SettingsF4TM.XML.
                    folderPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                    FullPath = IO.Path.Combine(folderPath, Filename1)
                    ' FirstTimeMenus runs only when the settings file does not exist yet, and it
                    ' runs before the save below.
                    If Not IO.File.Exists(FullPath) Then Display.FirstTimeMenus() 'SetUp Default Menus
                    If Not IO.Directory.Exists(folderPath) Then System.IO.Directory.CreateDirectory(folderPath) 'FilePath
                    ' SaveXML writes the whole Menus object as a MenuMgr; its Boolean result picks
                    ' which message the user sees.
                    If XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                        MessageBox.Show("System Configuraiton Settings Saved!")
                    Else
                        MessageBox.Show("Save XML File Error")
                    End If
                Catch Ex As Exception
                    ' Any exception in the save block shows this fixed text, and the method
                    ' carries on, so the form still closes after a failed save.
                    MessageBox.Show("Directory Create Error 3")
                End Try
                If Event914CkBx.Checked Then
                    'Save Save915 status messages to file
                    folderPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Event Output")
                    ' Only the folder for event output is created here. folderPath is overwritten
                    ' with this path, replacing the settings folder stored above.
                    If Not IO.Directory.Exists(folderPath) Then System.IO.Directory.CreateDirectory(folderPath) 'FilePath
                End If

                ' The PLC step runs last, after the save, and reads the IP and network address
                ' back from Menus rather than from the text boxes.
                If PLCCkBx.Checked Then
                    'Connect to PLC ComPort
                    ComPort = MainStartup.AxMbaxpPLC
                    ComPort.Connection = MBAXPLib.enumConnection.TCP_IP
                    ComPort.LicenseKey("YOUR-LICENSE-KEY")
                    Dim IPAddr() As String = MainStartup.Menus.PLCIPAddr.Split(".")
                    ComPort.IPAddr1 = CShort(IPAddr(0))
                    ComPort.IPAddr2 = CShort(IPAddr(1))
                    ComPort.IPAddr3 = CShort(IPAddr(2))
                    ComPort.IPAddr4 = CShort(IPAddr(3))
                    ' A connection is opened only if one is not already active, so pressing Exit
                    ' again does not reopen it.
                    If Not ComPort.IsConnected Then ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        ' The PLC row is written into the last row of DataGridView1, with cells
                        ' addressed by column name; an empty grid gives index -1 and throws into
                        ' the Catch at the end.
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("F4tName").Value = "Northwind PLC"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("AlarmState").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("ActiveProfile").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("ProfileStatus").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("CurrentStep").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("StepNumber").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("StepTime").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("TotalTime").Value = "NA"
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("NetworkAddress").Value = IPTxBx.Text
                        MainStartup.DataGridView1.Rows(MainStartup.DataGridView1.Rows.Count - 1).Cells("Enabled").Value = True
                        ' Each read is registered under its own id (223, 224, 225) and then
                        ' enabled with that same id. Twelve input coils, eight output coils and
                        ' four holding registers are requested, all at MainStartup.UpdateRate1.
                        ComPort.ReadCoilStatus(223, MainStartup.Menus.PLCNetworkAddr, MainStartup.PLCInputAddr, 12, MainStartup.UpdateRate1)
                        ComPort.UpdateEnable(223)
                        ComPort.ReadCoilStatus(224, MainStartup.Menus.PLCNetworkAddr, MainStartup.PLCOutputAddr, 8, MainStartup.UpdateRate1)
                        ComPort.UpdateEnable(224)
                        ComPort.ReadHoldingRegisters(225, MainStartup.Menus.PLCNetworkAddr, MainStartup.PLCRegisterAddr, 4, MainStartup.UpdateRate1)
                        ComPort.UpdateEnable(225)
                    Else
                        ' A failed connection removes the PLC I/O tab and clears PLCCkBx instead
                        ' of raising an error, so the form still closes.
                        MessageBox.Show("Unable to establish communications with PLC")
                        Dim RmCntrPLC As Integer = 0
                        For Each AppTab As TabPage In MainStartup.MainTab.TabPages
                            If AppTab.Text = "PLC I/O" Then
                                FoundPLC = True
                                MainStartup.MainTab.TabPages.RemoveAt(RmCntrPLC)
                            End If
                            RmCntrPLC = RmCntrPLC + 1
                        Next
                        ' The settings file was already written above, so clearing the checkbox
                        ' here changes only the dialog.
                        PLCCkBx.Checked = False
                    End If
                End If
            Catch Ex As Exception
                ' Exit Sub skips Me.Close below, so the dialog stays open with the values entered.
                ' Any Menus fields, tabs and browsers changed before the failure keep their new
                ' state.
                MessageBox.Show("System setup could not be completed: " & Ex.Message)
                Exit Sub
            End Try
        End With
        ' This is reached only when no step above threw.
        Me.Close() 'Close Setup Form
    End Sub
End Class
