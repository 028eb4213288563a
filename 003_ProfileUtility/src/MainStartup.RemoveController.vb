Imports System.Configuration
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem


Partial Public Class MainStartup
    Inherits Form

    ''' <summary>
    ''' This removes the controller on the grid's current row after the user confirms. It stops that
    ''' slot's timers, closes its connection when its tests match, and resets its settings objects.
    ''' It then removes its tab and files and clears its grid row. When no controller is left, it
    ''' deletes the saved network settings and returns the menus to their first-run state.
    ''' </summary>
    Private Sub RemoveF4TMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveF4TMenuItem.Click
        ' The Catch is empty, so an exception at any step ends the handler with no message. Steps
        ' already done stay done, such as stopped timers or a closed connection, and the steps
        ' after it never run.
        Try
            ' Index keeps its default of 0 until the grid has rows. Every later step reads it as a
            ' grid row index, not a slot number. It goes unchanged to RemoveArray.Item, to the
            ' file deletes as a Short, and to the row removal or blanking at the end.
            Dim Index As Integer
            ' With no rows at all, nothing happens and no message is shown.
            If DataGridView1.Rows.Count <> 0 Then
                ' If the grid has rows but no current row is set, CurrentRow is Nothing. Reading
                ' its Index then throws, and the Catch ends the handler silently.
                Index = DataGridView1.CurrentRow.Index

                ' The cell value is late-bound and compared to "", and Visual Basic treats Nothing
                ' as equal to "". A row blanked further down, whose cells were set to Nothing,
                ' therefore counts as empty here and cannot be removed a second time.
                If DataGridView1.Rows(Index).Cells("F4tName").Value = "" Then

                    ' After this message the handler does nothing more. The prompt, the Select
                    ' Case, the tab and file cleanup, the row change and the menu reset all sit in
                    ' the ElseIf branch below, so an empty row leaves every setting, connection
                    ' and file as it was. Answering No to the prompt has the same result.
                    MessageBox.Show("You have selected an empty row!  Please select a non empty row to delete")

                ElseIf MsgBox("Are you sure you want to remove the selected F4T, Legacy F4 or PM Controller?  All configuration settings will be lost!", MsgBoxStyle.YesNo, "Remove F4T/F4 Message") = MsgBoxResult.Yes Then
                    ' Grid rows are numbered from 0 and slots from 1, so the case number is the
                    ' row index plus one. For example, the third row has Index 2, selects Case 3
                    ' and acts on SetupInfo3, ControlMain3 and AxMbaxp3. A row index of 50 or more
                    ' matches no case, but the tab, file and row cleanup below still runs for it.
                    Select Case Index + 1
                        ' Case 1 runs for grid row 0. Its steps are in this order: stop the
                        ' timers, hide the label, run the channel test, run the address test, then
                        ' replace the settings objects. Both tests read SetupInfo1 before it is
                        ' replaced. After the replacement, the removed controller's channel number
                        ' and address can no longer be read.
                        Case 1
                            ' The four timers of the old ControlMain1 are disabled before that
                            ' reference is replaced at the end of this case. Without this, an
                            ' enabled Windows Forms timer would keep ticking on an instance this
                            ' form no longer holds.
                            ControlMain1.ArrayTimer.Enabled = False
                            ' Each timer is disabled on its own line. If one of these property
                            ' reads throws, the timers after it stay enabled, the slot keeps its
                            ' old SetupInfo1 and ControlMain1, and its grid row is left as it was.
                            ControlMain1.DataTimer.Enabled = False
                            ' ChartTimer is stopped in the same way as the other three. The order
                            ' among the four makes no difference to the result, as long as all
                            ' four run before ControlMain1 is replaced.
                            ControlMain1.ChartTimer.Enabled = False
                            ControlMain1.AlarmTimer.Enabled = False
                            ' For slot 1 the label is hidden before either test runs, so it stays
                            ' hidden even when a later test throws. Slots 2 to 12 hide their label
                            ' only after the channel test, and from slot 14 on this handler never
                            ' changes label visibility.
                            ComStatusLbl1.Visible = False
                            ' Only when F4ChannelNumber is 0 does this test clear
                            ' ControllerExists1 and close AxMbaxp1. Other channel numbers leave
                            ' both as they are unless the address test below matches.
                            If SetupInfo1.F4ChannelNumber = 0 Then
                                ' Clearing ControllerExists1 here feeds the combined test after
                                ' End Select, which reads all fifty flags at once.
                                ControllerExists1 = False
                                ' When the channel number is 0 and the address also holds "Slave"
                                ' or "Server", CloseConnection runs twice on AxMbaxp1: once here
                                ' and once in the address test below.
                                AxMbaxp1.CloseConnection()
                                ' Only the text is cleared here. Visibility was already turned off
                                ' above, whatever the channel number.
                                ComStatusLbl1.Text = ""
                            End If
                            ' Or does not short-circuit, so both Contains calls always run. An
                            ' IPAddress of Nothing throws here, and the Catch then ends the
                            ' handler.
                            If SetupInfo1.IPAddress.ToString().Contains("Slave") Or SetupInfo1.IPAddress.ToString().Contains("Server") Then
                                ' This close runs whatever F4ChannelNumber is. For example, with
                                ' channel 2 and an address containing "Server", the block above is
                                ' skipped, but AxMbaxp1 is still closed here and ControllerExists1
                                ' is still cleared.
                                AxMbaxp1.CloseConnection()
                                ' When the channel number was 0, the flag was already False, so
                                ' setting it again changes nothing. When the channel number was
                                ' not 0, this line is the only place the flag gets cleared for
                                ' slot 1.
                                ControllerExists1 = False
                                ' The grid row index is passed here, not the slot number, so for
                                ' slot 1 the value is 0.
                                RemoveArray.Item(SetupInfo1, Index, ComPortArray1)
                                ' ComPortArray1(0) is read only after RemoveArray.Item has run, so
                                ' it sees the array as that call left it. If the array is empty at
                                ' this point, the read throws, and the Catch ends the handler
                                ' before any tab, file or grid row is cleared.
                                LastSerialComs1 = ComPortArray1(0)
                            End If
                            ' Fresh SetupInfo and Main1 objects reset the slot's settings, so a
                            ' controller added to this slot later starts from defaults, not from
                            ' the removed one.
                            SetupInfo1 = New SetupInfo()
                            ' The replacement runs whether or not either test matched. For
                            ' example, with channel 3 and an address holding neither word,
                            ' AxMbaxp1 is not closed and ControllerExists1 keeps its value, yet
                            ' SetupInfo1 and ControlMain1 still become new objects.
                            ControlMain1 = New Main1()

                        ' Case 2 runs for grid row 1. It takes the same steps as slot 1, but hides
                        ' ComStatusLbl2 only after the channel test. An exception in that test
                        ' therefore leaves the label visible.
                        Case 2
                            ControlMain2.ArrayTimer.Enabled = False
                            ControlMain2.DataTimer.Enabled = False
                            ControlMain2.ChartTimer.Enabled = False
                            ControlMain2.AlarmTimer.Enabled = False
                            ' If reading SetupInfo2.F4ChannelNumber throws, the timers above are
                            ' already off, but the label, the flag and the connection are
                            ' untouched, and the Catch ends the handler.
                            If SetupInfo2.F4ChannelNumber = 0 Then
                                ControllerExists2 = False
                                AxMbaxp2.CloseConnection()
                                ComStatusLbl2.Text = ""
                            End If
                            ' This is the first point in slot 2 where the label is hidden. It is
                            ' reached whether or not the channel test matched.
                            ComStatusLbl2.Visible = False
                            If SetupInfo2.IPAddress.ToString().Contains("Slave") Or SetupInfo2.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp2.CloseConnection()
                                ControllerExists2 = False
                                ' For slot 2 the value passed is 1, the grid row index, one less
                                ' than the slot number in the names on this line.
                                RemoveArray.Item(SetupInfo2, Index, ComPortArray2)
                                LastSerialComs2 = ComPortArray2(0)
                            End If
                            ' SetupInfo2 is replaced only after RemoveArray.Item has been given
                            ' the old object, so that call receives the removed controller's
                            ' settings, not the defaults.
                            SetupInfo2 = New SetupInfo()
                            ControlMain2 = New Main1()

                        ' Case 3 runs for grid row 2, and RemoveArray.Item receives 2. Like slot
                        ' 2, it hides ComStatusLbl3 after the channel test.
                        Case 3
                            ControlMain3.ArrayTimer.Enabled = False
                            ControlMain3.DataTimer.Enabled = False
                            ControlMain3.ChartTimer.Enabled = False
                            ControlMain3.AlarmTimer.Enabled = False
                            If SetupInfo3.F4ChannelNumber = 0 Then
                                ControllerExists3 = False
                                AxMbaxp3.CloseConnection()
                                ComStatusLbl3.Text = ""
                            End If
                            ComStatusLbl3.Visible = False
                            If SetupInfo3.IPAddress.ToString().Contains("Slave") Or SetupInfo3.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp3.CloseConnection()
                                ControllerExists3 = False
                                ' Here the slot number is 3 and Index is 2. Both numbers appear on
                                ' this line, and only the second is a grid row index.
                                RemoveArray.Item(SetupInfo3, Index, ComPortArray3)
                                LastSerialComs3 = ComPortArray3(0)
                            End If
                            SetupInfo3 = New SetupInfo()
                            ControlMain3 = New Main1()

                        ' Case 4 runs for grid row 3, and RemoveArray.Item receives 3.
                        ' ComStatusLbl4 is hidden only after the unconditional close below, so an
                        ' exception from CloseConnection leaves it visible.
                        Case 4
                            ControlMain4.ArrayTimer.Enabled = False
                            ControlMain4.DataTimer.Enabled = False
                            ControlMain4.ChartTimer.Enabled = False
                            ControlMain4.AlarmTimer.Enabled = False
                            If SetupInfo4.F4ChannelNumber = 0 Then
                                ControllerExists4 = False
                                ' For slot 4, the channel test disables AxMbaxp4 instead of
                                ' closing it. The close on the next line runs whatever the channel
                                ' number is.
                                AxMbaxp4.Enabled = False
                                ' The text is cleared only for channel 0. For any other channel
                                ' the text stays, even though the label is hidden a few lines
                                ' down.
                                ComStatusLbl4.Text = ""
                            End If
                            ' When the address also holds "Slave" or "Server", CloseConnection
                            ' runs again a few lines down, so a matching slot 4 is closed twice.
                            ' After a channel-0 removal AxMbaxp4 is also disabled, and nothing in
                            ' this handler enables it again.
                            AxMbaxp4.CloseConnection()
                            ComStatusLbl4.Visible = False
                            If SetupInfo4.IPAddress.ToString().Contains("Slave") Or SetupInfo4.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp4.CloseConnection()
                                ControllerExists4 = False
                                ' For slot 4 the value passed is 3, and the same value later goes
                                ' to the file deletes as CShort(3).
                                RemoveArray.Item(SetupInfo4, Index, ComPortArray4)
                                LastSerialComs4 = ComPortArray4(0)
                            End If
                            SetupInfo4 = New SetupInfo()
                            ControlMain4 = New Main1()

                        ' Cases 5 to 12 follow the same order as slot 2: timers, channel test,
                        ' hiding the label, then the address test. Each passes its grid row index,
                        ' which is the case number minus one. Slot 5 passes 4 and slot 12 passes
                        ' 11.
                        Case 5
                            ControlMain5.ArrayTimer.Enabled = False
                            ControlMain5.DataTimer.Enabled = False
                            ControlMain5.ChartTimer.Enabled = False
                            ControlMain5.AlarmTimer.Enabled = False
                            If SetupInfo5.F4ChannelNumber = 0 Then
                                ControllerExists5 = False
                                AxMbaxp5.CloseConnection()
                                ComStatusLbl5.Text = ""
                            End If
                            ComStatusLbl5.Visible = False
                            ' String.Contains compares ordinally and is case-sensitive. An address
                            ' reading "slave" or "SERVER" therefore matches neither word, and the
                            ' close, the flag clear and RemoveArray.Item are all skipped for slot
                            ' 5.
                            If SetupInfo5.IPAddress.ToString().Contains("Slave") Or SetupInfo5.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp5.CloseConnection()
                                ControllerExists5 = False
                                RemoveArray.Item(SetupInfo5, Index, ComPortArray5)
                                LastSerialComs5 = ComPortArray5(0)
                            End If
                            ' A slot 5 whose address did not match still loses its settings here,
                            ' so its old address cannot be tested again later.
                            SetupInfo5 = New SetupInfo()
                            ControlMain5 = New Main1()

                        ' Case 6 runs for grid row 5. Its channel test and address test are
                        ' independent. Channel 0 with a matching address clears the flag in both
                        ' blocks and closes AxMbaxp6 twice.
                        Case 6
                            ControlMain6.ArrayTimer.Enabled = False
                            ControlMain6.DataTimer.Enabled = False
                            ControlMain6.ChartTimer.Enabled = False
                            ControlMain6.AlarmTimer.Enabled = False
                            If SetupInfo6.F4ChannelNumber = 0 Then
                                ControllerExists6 = False
                                AxMbaxp6.CloseConnection()
                                ComStatusLbl6.Text = ""
                            End If
                            ComStatusLbl6.Visible = False
                            ' Contains matches the word anywhere in the text, at the start, in the
                            ' middle or at the end, so any address that includes "Slave" or
                            ' "Server" takes this branch.
                            If SetupInfo6.IPAddress.ToString().Contains("Slave") Or SetupInfo6.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp6.CloseConnection()
                                ControllerExists6 = False
                                RemoveArray.Item(SetupInfo6, Index, ComPortArray6)
                                ' When the address does not match, LastSerialComs6 is not assigned
                                ' at all and keeps whatever value it held before this removal.
                                LastSerialComs6 = ComPortArray6(0)
                            End If
                            SetupInfo6 = New SetupInfo()
                            ControlMain6 = New Main1()

                        ' Case 7 runs for grid row 6. For example, if slot 7 is the only
                        ' controller and its address holds "Slave", this case clears
                        ' ControllerExists7, and the combined test after End Select finds every
                        ' flag False.
                        Case 7
                            ControlMain7.ArrayTimer.Enabled = False
                            ControlMain7.DataTimer.Enabled = False
                            ControlMain7.ChartTimer.Enabled = False
                            ControlMain7.AlarmTimer.Enabled = False
                            If SetupInfo7.F4ChannelNumber = 0 Then
                                ControllerExists7 = False
                                AxMbaxp7.CloseConnection()
                                ComStatusLbl7.Text = ""
                            End If
                            ComStatusLbl7.Visible = False
                            ' Because Or evaluates both sides, SetupInfo7.IPAddress is read and
                            ' converted to text twice. An exception on either call ends the
                            ' handler before RemoveArray.Item runs.
                            If SetupInfo7.IPAddress.ToString().Contains("Slave") Or SetupInfo7.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp7.CloseConnection()
                                ControllerExists7 = False
                                RemoveArray.Item(SetupInfo7, Index, ComPortArray7)
                                LastSerialComs7 = ComPortArray7(0)
                            End If
                            SetupInfo7 = New SetupInfo()
                            ControlMain7 = New Main1()

                        ' Case 8 runs for grid row 7. Channel 0 alone clears ControllerExists8 and
                        ' closes AxMbaxp8 even when the address holds neither word, and
                        ' RemoveArray.Item is then not called.
                        Case 8
                            ControlMain8.ArrayTimer.Enabled = False
                            ControlMain8.DataTimer.Enabled = False
                            ControlMain8.ChartTimer.Enabled = False
                            ControlMain8.AlarmTimer.Enabled = False
                            If SetupInfo8.F4ChannelNumber = 0 Then
                                ControllerExists8 = False
                                AxMbaxp8.CloseConnection()
                                ComStatusLbl8.Text = ""
                            End If
                            ComStatusLbl8.Visible = False
                            ' The two words are tested on the same converted text. An address
                            ' holding both "Slave" and "Server" takes this branch once, exactly
                            ' like an address holding only one of them.
                            If SetupInfo8.IPAddress.ToString().Contains("Slave") Or SetupInfo8.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp8.CloseConnection()
                                ControllerExists8 = False
                                ' This call is skipped for a channel-0 slot whose address holds
                                ' neither word, so ComPortArray8 and LastSerialComs8 keep their
                                ' old values in that case.
                                RemoveArray.Item(SetupInfo8, Index, ComPortArray8)
                                LastSerialComs8 = ComPortArray8(0)
                            End If
                            SetupInfo8 = New SetupInfo()
                            ControlMain8 = New Main1()

                        ' Case 9 runs for grid row 8, and RemoveArray.Item receives 8.
                        Case 9
                            ControlMain9.ArrayTimer.Enabled = False
                            ControlMain9.DataTimer.Enabled = False
                            ControlMain9.ChartTimer.Enabled = False
                            ControlMain9.AlarmTimer.Enabled = False
                            If SetupInfo9.F4ChannelNumber = 0 Then
                                ControllerExists9 = False
                                AxMbaxp9.CloseConnection()
                                ComStatusLbl9.Text = ""
                            End If
                            ComStatusLbl9.Visible = False
                            If SetupInfo9.IPAddress.ToString().Contains("Slave") Or SetupInfo9.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp9.CloseConnection()
                                ControllerExists9 = False
                                RemoveArray.Item(SetupInfo9, Index, ComPortArray9)
                                ' ComPortArray9 is passed into the call and read right after it.
                                ' The value stored is element 0 as it stands after the call,
                                ' whatever length the array has.
                                LastSerialComs9 = ComPortArray9(0)
                            End If
                            SetupInfo9 = New SetupInfo()
                            ControlMain9 = New Main1()

                        ' Case 10 runs for grid row 9. Like its neighbours, it hides
                        ' ComStatusLbl10 after the channel test and before the address test.
                        Case 10
                            ControlMain10.ArrayTimer.Enabled = False
                            ControlMain10.DataTimer.Enabled = False
                            ControlMain10.ChartTimer.Enabled = False
                            ControlMain10.AlarmTimer.Enabled = False
                            If SetupInfo10.F4ChannelNumber = 0 Then
                                ControllerExists10 = False
                                AxMbaxp10.CloseConnection()
                                ComStatusLbl10.Text = ""
                            End If
                            ComStatusLbl10.Visible = False
                            If SetupInfo10.IPAddress.ToString().Contains("Slave") Or SetupInfo10.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp10.CloseConnection()
                                ControllerExists10 = False
                                ' For slot 10 the value passed is 9.
                                RemoveArray.Item(SetupInfo10, Index, ComPortArray10)
                                LastSerialComs10 = ComPortArray10(0)
                            End If
                            SetupInfo10 = New SetupInfo()
                            ControlMain10 = New Main1()

                        ' Case 11 runs for grid row 10, and RemoveArray.Item receives 10.
                        Case 11
                            ControlMain11.ArrayTimer.Enabled = False
                            ControlMain11.DataTimer.Enabled = False
                            ControlMain11.ChartTimer.Enabled = False
                            ControlMain11.AlarmTimer.Enabled = False
                            If SetupInfo11.F4ChannelNumber = 0 Then
                                ControllerExists11 = False
                                AxMbaxp11.CloseConnection()
                                ComStatusLbl11.Text = ""
                            End If
                            ComStatusLbl11.Visible = False
                            If SetupInfo11.IPAddress.ToString().Contains("Slave") Or SetupInfo11.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp11.CloseConnection()
                                ControllerExists11 = False
                                RemoveArray.Item(SetupInfo11, Index, ComPortArray11)
                                LastSerialComs11 = ComPortArray11(0)
                            End If
                            ' The new SetupInfo11 starts from whatever its constructor sets, so
                            ' the next time this slot is tested, the channel and address values
                            ' are those defaults.
                            SetupInfo11 = New SetupInfo()
                            ControlMain11 = New Main1()

                        ' Case 12 runs for grid row 11. It is the last slot that hides its label
                        ' after the channel test.
                        Case 12
                            ControlMain12.ArrayTimer.Enabled = False
                            ControlMain12.DataTimer.Enabled = False
                            ControlMain12.ChartTimer.Enabled = False
                            ControlMain12.AlarmTimer.Enabled = False
                            If SetupInfo12.F4ChannelNumber = 0 Then
                                ControllerExists12 = False
                                AxMbaxp12.CloseConnection()
                                ComStatusLbl12.Text = ""
                            End If
                            ComStatusLbl12.Visible = False
                            If SetupInfo12.IPAddress.ToString().Contains("Slave") Or SetupInfo12.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp12.CloseConnection()
                                ControllerExists12 = False
                                RemoveArray.Item(SetupInfo12, Index, ComPortArray12)
                                LastSerialComs12 = ComPortArray12(0)
                            End If
                            SetupInfo12 = New SetupInfo()
                            ControlMain12 = New Main1()

                        ' Case 13 runs for grid row 12. Like slot 1, it hides its label before the
                        ' channel test, so the label stays hidden even if a later step throws.
                        Case 13
                            ControlMain13.ArrayTimer.Enabled = False
                            ControlMain13.DataTimer.Enabled = False
                            ControlMain13.ChartTimer.Enabled = False
                            ControlMain13.AlarmTimer.Enabled = False
                            ComStatusLbl13.Visible = False
                            If SetupInfo13.F4ChannelNumber = 0 Then
                                ControllerExists13 = False
                                AxMbaxp13.CloseConnection()
                                ComStatusLbl13.Text = ""
                            End If
                            ' For slot 13 the value passed to RemoveArray.Item below is 12.
                            If SetupInfo13.IPAddress.ToString().Contains("Slave") Or SetupInfo13.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp13.CloseConnection()
                                ControllerExists13 = False
                                RemoveArray.Item(SetupInfo13, Index, ComPortArray13)
                                LastSerialComs13 = ComPortArray13(0)
                            End If
                            SetupInfo13 = New SetupInfo()
                            ControlMain13 = New Main1()

                        ' Case 14 runs for grid row 13. It clears ComStatusLbl14's text when the
                        ' channel number is 0 but never hides the label, and slot 15 does the
                        ' same.
                        Case 14
                            ControlMain14.ArrayTimer.Enabled = False
                            ControlMain14.DataTimer.Enabled = False
                            ControlMain14.ChartTimer.Enabled = False
                            ControlMain14.AlarmTimer.Enabled = False
                            If SetupInfo14.F4ChannelNumber = 0 Then
                                ControllerExists14 = False
                                AxMbaxp14.CloseConnection()
                                ' The label stays visible with empty text. For any other channel
                                ' number, both its text and its visibility stay as they were.
                                ComStatusLbl14.Text = ""
                            End If
                            If SetupInfo14.IPAddress.ToString().Contains("Slave") Or SetupInfo14.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp14.CloseConnection()
                                ControllerExists14 = False
                                ' For slot 14 the value passed is 13.
                                RemoveArray.Item(SetupInfo14, Index, ComPortArray14)
                                LastSerialComs14 = ComPortArray14(0)
                            End If
                            SetupInfo14 = New SetupInfo()
                            ControlMain14 = New Main1()

                        ' Case 15 runs for grid row 14. Its steps match slot 14, with
                        ' ComStatusLbl15 left visible.
                        Case 15
                            ControlMain15.ArrayTimer.Enabled = False
                            ControlMain15.DataTimer.Enabled = False
                            ControlMain15.ChartTimer.Enabled = False
                            ControlMain15.AlarmTimer.Enabled = False
                            If SetupInfo15.F4ChannelNumber = 0 Then
                                ControllerExists15 = False
                                AxMbaxp15.CloseConnection()
                                ' This is the last slot whose label text is changed by this
                                ' handler.
                                ComStatusLbl15.Text = ""
                            End If
                            If SetupInfo15.IPAddress.ToString().Contains("Slave") Or SetupInfo15.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp15.CloseConnection()
                                ControllerExists15 = False
                                RemoveArray.Item(SetupInfo15, Index, ComPortArray15)
                                LastSerialComs15 = ComPortArray15(0)
                            End If
                            SetupInfo15 = New SetupInfo()
                            ControlMain15 = New Main1()

                        ' Slots 16 to 25 still run the channel and address tests, but leave the
                        ' status label's text and visibility unchanged.
                        Case 16
                            ControlMain16.ArrayTimer.Enabled = False
                            ControlMain16.DataTimer.Enabled = False
                            ControlMain16.ChartTimer.Enabled = False
                            ControlMain16.AlarmTimer.Enabled = False
                            If SetupInfo16.F4ChannelNumber = 0 Then
                                ControllerExists16 = False
                                ' The channel test here only clears ControllerExists16 and closes
                                ' AxMbaxp16. The slot's status label is not mentioned.
                                AxMbaxp16.CloseConnection()
                            End If
                            If SetupInfo16.IPAddress.ToString().Contains("Slave") Or SetupInfo16.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp16.CloseConnection()
                                ControllerExists16 = False
                                ' For slot 16 the value passed is 15.
                                RemoveArray.Item(SetupInfo16, Index, ComPortArray16)
                                LastSerialComs16 = ComPortArray16(0)
                            End If
                            SetupInfo16 = New SetupInfo()
                            ControlMain16 = New Main1()

                        ' Case 17 runs for grid row 16, and RemoveArray.Item receives 16.
                        Case 17
                            ControlMain17.ArrayTimer.Enabled = False
                            ControlMain17.DataTimer.Enabled = False
                            ControlMain17.ChartTimer.Enabled = False
                            ControlMain17.AlarmTimer.Enabled = False
                            If SetupInfo17.F4ChannelNumber = 0 Then
                                ControllerExists17 = False
                                AxMbaxp17.CloseConnection()
                            End If
                            If SetupInfo17.IPAddress.ToString().Contains("Slave") Or SetupInfo17.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp17.CloseConnection()
                                ControllerExists17 = False
                                RemoveArray.Item(SetupInfo17, Index, ComPortArray17)
                                LastSerialComs17 = ComPortArray17(0)
                            End If
                            SetupInfo17 = New SetupInfo()
                            ControlMain17 = New Main1()

                        ' Case 18 runs for grid row 17. For example, channel 0 and an address
                        ' containing "Server" close AxMbaxp18 twice, clear ControllerExists18 in
                        ' both blocks and pass 17 to RemoveArray.Item.
                        Case 18
                            ControlMain18.ArrayTimer.Enabled = False
                            ControlMain18.DataTimer.Enabled = False
                            ControlMain18.ChartTimer.Enabled = False
                            ControlMain18.AlarmTimer.Enabled = False
                            If SetupInfo18.F4ChannelNumber = 0 Then
                                ControllerExists18 = False
                                AxMbaxp18.CloseConnection()
                            End If
                            If SetupInfo18.IPAddress.ToString().Contains("Slave") Or SetupInfo18.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp18.CloseConnection()
                                ControllerExists18 = False
                                RemoveArray.Item(SetupInfo18, Index, ComPortArray18)
                                LastSerialComs18 = ComPortArray18(0)
                            End If
                            SetupInfo18 = New SetupInfo()
                            ControlMain18 = New Main1()

                        ' Case 19 runs for grid row 18. For example, channel 1 and an address
                        ' holding neither word only stop the timers and replace the settings.
                        ' ControllerExists19 keeps its value, and AxMbaxp19 is not closed.
                        Case 19
                            ControlMain19.ArrayTimer.Enabled = False
                            ControlMain19.DataTimer.Enabled = False
                            ControlMain19.ChartTimer.Enabled = False
                            ControlMain19.AlarmTimer.Enabled = False
                            If SetupInfo19.F4ChannelNumber = 0 Then
                                ControllerExists19 = False
                                AxMbaxp19.CloseConnection()
                            End If
                            If SetupInfo19.IPAddress.ToString().Contains("Slave") Or SetupInfo19.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp19.CloseConnection()
                                ControllerExists19 = False
                                RemoveArray.Item(SetupInfo19, Index, ComPortArray19)
                                LastSerialComs19 = ComPortArray19(0)
                            End If
                            SetupInfo19 = New SetupInfo()
                            ControlMain19 = New Main1()

                        ' Case 20 runs for grid row 19, and RemoveArray.Item receives 19.
                        Case 20
                            ControlMain20.ArrayTimer.Enabled = False
                            ControlMain20.DataTimer.Enabled = False
                            ControlMain20.ChartTimer.Enabled = False
                            ControlMain20.AlarmTimer.Enabled = False
                            If SetupInfo20.F4ChannelNumber = 0 Then
                                ControllerExists20 = False
                                AxMbaxp20.CloseConnection()
                            End If
                            If SetupInfo20.IPAddress.ToString().Contains("Slave") Or SetupInfo20.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp20.CloseConnection()
                                ControllerExists20 = False
                                RemoveArray.Item(SetupInfo20, Index, ComPortArray20)
                                LastSerialComs20 = ComPortArray20(0)
                            End If
                            SetupInfo20 = New SetupInfo()
                            ControlMain20 = New Main1()

                        ' Case 21 runs for grid row 20, and RemoveArray.Item receives 20.
                        Case 21
                            ControlMain21.ArrayTimer.Enabled = False
                            ControlMain21.DataTimer.Enabled = False
                            ControlMain21.ChartTimer.Enabled = False
                            ControlMain21.AlarmTimer.Enabled = False
                            If SetupInfo21.F4ChannelNumber = 0 Then
                                ControllerExists21 = False
                                AxMbaxp21.CloseConnection()
                            End If
                            If SetupInfo21.IPAddress.ToString().Contains("Slave") Or SetupInfo21.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp21.CloseConnection()
                                ControllerExists21 = False
                                RemoveArray.Item(SetupInfo21, Index, ComPortArray21)
                                LastSerialComs21 = ComPortArray21(0)
                            End If
                            SetupInfo21 = New SetupInfo()
                            ControlMain21 = New Main1()

                        ' Case 22 runs for grid row 21, and RemoveArray.Item receives 21.
                        Case 22
                            ControlMain22.ArrayTimer.Enabled = False
                            ControlMain22.DataTimer.Enabled = False
                            ControlMain22.ChartTimer.Enabled = False
                            ControlMain22.AlarmTimer.Enabled = False
                            If SetupInfo22.F4ChannelNumber = 0 Then
                                ControllerExists22 = False
                                AxMbaxp22.CloseConnection()
                            End If
                            If SetupInfo22.IPAddress.ToString().Contains("Slave") Or SetupInfo22.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp22.CloseConnection()
                                ControllerExists22 = False
                                RemoveArray.Item(SetupInfo22, Index, ComPortArray22)
                                LastSerialComs22 = ComPortArray22(0)
                            End If
                            SetupInfo22 = New SetupInfo()
                            ControlMain22 = New Main1()

                        ' Case 23 runs for grid row 22, and RemoveArray.Item receives 22.
                        Case 23
                            ControlMain23.ArrayTimer.Enabled = False
                            ControlMain23.DataTimer.Enabled = False
                            ControlMain23.ChartTimer.Enabled = False
                            ControlMain23.AlarmTimer.Enabled = False
                            If SetupInfo23.F4ChannelNumber = 0 Then
                                ControllerExists23 = False
                                AxMbaxp23.CloseConnection()
                            End If
                            If SetupInfo23.IPAddress.ToString().Contains("Slave") Or SetupInfo23.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp23.CloseConnection()
                                ControllerExists23 = False
                                RemoveArray.Item(SetupInfo23, Index, ComPortArray23)
                                LastSerialComs23 = ComPortArray23(0)
                            End If
                            SetupInfo23 = New SetupInfo()
                            ControlMain23 = New Main1()

                        ' Case 24 runs for grid row 23, and RemoveArray.Item receives 23.
                        Case 24
                            ControlMain24.ArrayTimer.Enabled = False
                            ControlMain24.DataTimer.Enabled = False
                            ControlMain24.ChartTimer.Enabled = False
                            ControlMain24.AlarmTimer.Enabled = False
                            If SetupInfo24.F4ChannelNumber = 0 Then
                                ControllerExists24 = False
                                AxMbaxp24.CloseConnection()
                            End If
                            If SetupInfo24.IPAddress.ToString().Contains("Slave") Or SetupInfo24.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp24.CloseConnection()
                                ControllerExists24 = False
                                RemoveArray.Item(SetupInfo24, Index, ComPortArray24)
                                LastSerialComs24 = ComPortArray24(0)
                            End If
                            SetupInfo24 = New SetupInfo()
                            ControlMain24 = New Main1()

                        ' Case 25 runs for grid row 24. It is the last slot with a channel test
                        ' standing on its own, ahead of the address test.
                        Case 25
                            ControlMain25.ArrayTimer.Enabled = False
                            ControlMain25.DataTimer.Enabled = False
                            ControlMain25.ChartTimer.Enabled = False
                            ControlMain25.AlarmTimer.Enabled = False
                            If SetupInfo25.F4ChannelNumber = 0 Then
                                ControllerExists25 = False
                                AxMbaxp25.CloseConnection()
                            End If
                            If SetupInfo25.IPAddress.ToString().Contains("Slave") Or SetupInfo25.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp25.CloseConnection()
                                ControllerExists25 = False
                                RemoveArray.Item(SetupInfo25, Index, ComPortArray25)
                                LastSerialComs25 = ComPortArray25(0)
                            End If
                            SetupInfo25 = New SetupInfo()
                            ControlMain25 = New Main1()

                        ' Case 26 runs for grid row 25, and RemoveArray.Item receives 25 when the
                        ' address matches.
                        Case 26
                            ControlMain26.ArrayTimer.Enabled = False
                            ControlMain26.DataTimer.Enabled = False
                            ControlMain26.ChartTimer.Enabled = False
                            ControlMain26.AlarmTimer.Enabled = False
                            ' For slots 26 and 27 the channel test sits inside the address test.
                            ' ControllerExists26 is cleared only when the address holds "Slave" or
                            ' "Server" and the channel number is also 0.
                            If SetupInfo26.IPAddress.ToString().Contains("Slave") Or SetupInfo26.IPAddress.ToString().Contains("Server") Then
                                ' This close runs for every matching address, whatever the channel
                                ' number.
                                AxMbaxp26.CloseConnection()
                                If SetupInfo26.F4ChannelNumber = 0 Then
                                    ' When the address matches but the channel number is not 0,
                                    ' ControllerExists26 keeps its value, even though AxMbaxp26
                                    ' was closed just above.
                                    ControllerExists26 = False
                                    ' Together with the close above, a channel-0 slot 26 with a
                                    ' matching address has CloseConnection called twice in a row.
                                    AxMbaxp26.CloseConnection()
                                End If

                                ' RemoveArray.Item runs for every matching address, whether or not
                                ' the channel test matched. A channel-0 slot whose address holds
                                ' neither word reaches neither this call nor the flag clear.
                                RemoveArray.Item(SetupInfo26, Index, ComPortArray26)
                                LastSerialComs26 = ComPortArray26(0)
                            End If
                            SetupInfo26 = New SetupInfo()
                            ControlMain26 = New Main1()

                        ' Case 27 runs for grid row 26. It has the same nested tests as slot 26,
                        ' so a channel-0 slot 27 with a non-matching address keeps
                        ' ControllerExists27 and is never closed.
                        Case 27
                            ControlMain27.ArrayTimer.Enabled = False
                            ControlMain27.DataTimer.Enabled = False
                            ControlMain27.ChartTimer.Enabled = False
                            ControlMain27.AlarmTimer.Enabled = False
                            If SetupInfo27.IPAddress.ToString().Contains("Slave") Or SetupInfo27.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp27.CloseConnection()
                                ' Reached only after a match and the close above. When this test
                                ' is True, the flag is cleared and a second close follows.
                                If SetupInfo27.F4ChannelNumber = 0 Then
                                    ControllerExists27 = False
                                    AxMbaxp27.CloseConnection()
                                End If
                                RemoveArray.Item(SetupInfo27, Index, ComPortArray27)
                                LastSerialComs27 = ComPortArray27(0)
                            End If
                            SetupInfo27 = New SetupInfo()
                            ControlMain27 = New Main1()

                        ' Case 28 runs for grid row 27, and RemoveArray.Item receives 27.
                        Case 28
                            ControlMain28.ArrayTimer.Enabled = False
                            ControlMain28.DataTimer.Enabled = False
                            ControlMain28.ChartTimer.Enabled = False
                            ControlMain28.AlarmTimer.Enabled = False
                            ' From slot 28 on there is no channel test. The flag is cleared and
                            ' the connection closed only when the address holds "Slave" or
                            ' "Server".
                            If SetupInfo28.IPAddress.ToString().Contains("Slave") Or SetupInfo28.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp28.CloseConnection()
                                ControllerExists28 = False
                                RemoveArray.Item(SetupInfo28, Index, ComPortArray28)
                                ' For slot 28 the value passed is 27.
                                LastSerialComs28 = ComPortArray28(0)
                            End If
                            SetupInfo28 = New SetupInfo()
                            ControlMain28 = New Main1()

                        ' Cases 29 to 50 repeat slot 28 with their own numbers. Each passes the
                        ' case number minus one, so slot 29 passes 28 and slot 50 passes 49.
                        Case 29
                            ControlMain29.ArrayTimer.Enabled = False
                            ControlMain29.DataTimer.Enabled = False
                            ControlMain29.ChartTimer.Enabled = False
                            ControlMain29.AlarmTimer.Enabled = False
                            ' Here the address alone decides whether the flag is cleared and the
                            ' connection closed. A slot 29 whose address holds neither word keeps
                            ' ControllerExists29, even though its settings are reset below.
                            If SetupInfo29.IPAddress.ToString().Contains("Slave") Or SetupInfo29.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp29.CloseConnection()
                                ControllerExists29 = False
                                RemoveArray.Item(SetupInfo29, Index, ComPortArray29)
                                LastSerialComs29 = ComPortArray29(0)
                            End If
                            SetupInfo29 = New SetupInfo()
                            ControlMain29 = New Main1()

                        ' Case 30 runs for grid row 29, and RemoveArray.Item receives 29.
                        Case 30
                            ControlMain30.ArrayTimer.Enabled = False
                            ControlMain30.DataTimer.Enabled = False
                            ControlMain30.ChartTimer.Enabled = False
                            ControlMain30.AlarmTimer.Enabled = False
                            If SetupInfo30.IPAddress.ToString().Contains("Slave") Or SetupInfo30.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp30.CloseConnection()
                                ControllerExists30 = False
                                RemoveArray.Item(SetupInfo30, Index, ComPortArray30)
                                LastSerialComs30 = ComPortArray30(0)
                            End If
                            SetupInfo30 = New SetupInfo()
                            ControlMain30 = New Main1()
                        ' Case 31 runs for grid row 30, and RemoveArray.Item receives 30.
                        Case 31
                            ControlMain31.ArrayTimer.Enabled = False
                            ControlMain31.DataTimer.Enabled = False
                            ControlMain31.ChartTimer.Enabled = False
                            ControlMain31.AlarmTimer.Enabled = False
                            If SetupInfo31.IPAddress.ToString().Contains("Slave") Or SetupInfo31.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp31.CloseConnection()
                                ControllerExists31 = False
                                RemoveArray.Item(SetupInfo31, Index, ComPortArray31)
                                LastSerialComs31 = ComPortArray31(0)
                            End If
                            SetupInfo31 = New SetupInfo()
                            ControlMain31 = New Main1()

                        ' Case 32 runs for grid row 31, and RemoveArray.Item receives 31.
                        Case 32
                            ControlMain32.ArrayTimer.Enabled = False
                            ControlMain32.DataTimer.Enabled = False
                            ControlMain32.ChartTimer.Enabled = False
                            ControlMain32.AlarmTimer.Enabled = False
                            If SetupInfo32.IPAddress.ToString().Contains("Slave") Or SetupInfo32.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp32.CloseConnection()
                                ControllerExists32 = False
                                RemoveArray.Item(SetupInfo32, Index, ComPortArray32)
                                LastSerialComs32 = ComPortArray32(0)
                            End If
                            SetupInfo32 = New SetupInfo()
                            ControlMain32 = New Main1()

                        ' Case 33 runs for grid row 32, and RemoveArray.Item receives 32.
                        Case 33
                            ControlMain33.ArrayTimer.Enabled = False
                            ControlMain33.DataTimer.Enabled = False
                            ControlMain33.ChartTimer.Enabled = False
                            ControlMain33.AlarmTimer.Enabled = False
                            If SetupInfo33.IPAddress.ToString().Contains("Slave") Or SetupInfo33.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp33.CloseConnection()
                                ControllerExists33 = False
                                RemoveArray.Item(SetupInfo33, Index, ComPortArray33)

                                ' As in the other slots, element 0 is read only after the call, so
                                ' an empty ComPortArray33 throws here and stops the handler before
                                ' any tab, file or row is cleared.
                                LastSerialComs33 = ComPortArray33(0)
                            End If
                            SetupInfo33 = New SetupInfo()
                            ControlMain33 = New Main1()


                        ' Case 34 runs for grid row 33, and RemoveArray.Item receives 33.
                        Case 34
                            ControlMain34.ArrayTimer.Enabled = False
                            ControlMain34.DataTimer.Enabled = False
                            ControlMain34.ChartTimer.Enabled = False
                            ControlMain34.AlarmTimer.Enabled = False
                            If SetupInfo34.IPAddress.ToString().Contains("Slave") Or SetupInfo34.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp34.CloseConnection()
                                ControllerExists34 = False
                                RemoveArray.Item(SetupInfo34, Index, ComPortArray34)

                                LastSerialComs34 = ComPortArray34(0)
                            End If
                            SetupInfo34 = New SetupInfo()
                            ControlMain34 = New Main1()

                        ' Case 35 runs for grid row 34, and RemoveArray.Item receives 34.
                        Case 35
                            ControlMain35.ArrayTimer.Enabled = False
                            ControlMain35.DataTimer.Enabled = False
                            ControlMain35.ChartTimer.Enabled = False
                            ControlMain35.AlarmTimer.Enabled = False
                            If SetupInfo35.IPAddress.ToString().Contains("Slave") Or SetupInfo35.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp35.CloseConnection()
                                ControllerExists35 = False
                                RemoveArray.Item(SetupInfo35, Index, ComPortArray35)

                                LastSerialComs35 = ComPortArray35(0)
                            End If
                            SetupInfo35 = New SetupInfo()
                            ControlMain35 = New Main1()

                        ' Case 36 runs for grid row 35, and RemoveArray.Item receives 35.
                        Case 36
                            ControlMain36.ArrayTimer.Enabled = False
                            ControlMain36.DataTimer.Enabled = False
                            ControlMain36.ChartTimer.Enabled = False
                            ControlMain36.AlarmTimer.Enabled = False
                            If SetupInfo36.IPAddress.ToString().Contains("Slave") Or SetupInfo36.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp36.CloseConnection()
                                ControllerExists36 = False
                                RemoveArray.Item(SetupInfo36, Index, ComPortArray36)

                                LastSerialComs36 = ComPortArray36(0)
                            End If
                            SetupInfo36 = New SetupInfo()
                            ControlMain36 = New Main1()

                        ' Case 37 runs for grid row 36, and RemoveArray.Item receives 36.
                        Case 37
                            ControlMain37.ArrayTimer.Enabled = False
                            ControlMain37.DataTimer.Enabled = False
                            ControlMain37.ChartTimer.Enabled = False
                            ControlMain37.AlarmTimer.Enabled = False
                            If SetupInfo37.IPAddress.ToString().Contains("Slave") Or SetupInfo37.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp37.CloseConnection()
                                ControllerExists37 = False
                                RemoveArray.Item(SetupInfo37, Index, ComPortArray37)

                                LastSerialComs37 = ComPortArray37(0)
                            End If
                            SetupInfo37 = New SetupInfo()
                            ControlMain37 = New Main1()

                        ' Case 38 runs for grid row 37, and RemoveArray.Item receives 37.
                        Case 38
                            ControlMain38.ArrayTimer.Enabled = False
                            ControlMain38.DataTimer.Enabled = False
                            ControlMain38.ChartTimer.Enabled = False
                            ControlMain38.AlarmTimer.Enabled = False
                            If SetupInfo38.IPAddress.ToString().Contains("Slave") Or SetupInfo38.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp38.CloseConnection()
                                ControllerExists38 = False
                                RemoveArray.Item(SetupInfo38, Index, ComPortArray38)

                                LastSerialComs38 = ComPortArray38(0)
                            End If
                            SetupInfo38 = New SetupInfo()
                            ControlMain38 = New Main1()

                        ' Case 39 runs for grid row 38, and RemoveArray.Item receives 38.
                        Case 39
                            ControlMain39.ArrayTimer.Enabled = False
                            ControlMain39.DataTimer.Enabled = False
                            ControlMain39.ChartTimer.Enabled = False
                            ControlMain39.AlarmTimer.Enabled = False
                            If SetupInfo39.IPAddress.ToString().Contains("Slave") Or SetupInfo39.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp39.CloseConnection()
                                ControllerExists39 = False
                                RemoveArray.Item(SetupInfo39, Index, ComPortArray39)

                                LastSerialComs39 = ComPortArray39(0)
                            End If
                            SetupInfo39 = New SetupInfo()
                            ControlMain39 = New Main1()

                        ' Case 40 runs for grid row 39, and RemoveArray.Item receives 39.
                        Case 40
                            ControlMain40.ArrayTimer.Enabled = False
                            ControlMain40.DataTimer.Enabled = False
                            ControlMain40.ChartTimer.Enabled = False
                            ControlMain40.AlarmTimer.Enabled = False
                            If SetupInfo40.IPAddress.ToString().Contains("Slave") Or SetupInfo40.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp40.CloseConnection()
                                ControllerExists40 = False
                                RemoveArray.Item(SetupInfo40, Index, ComPortArray40)

                                LastSerialComs40 = ComPortArray40(0)
                            End If
                            SetupInfo40 = New SetupInfo()
                            ControlMain40 = New Main1()


                        ' Case 41 runs for grid row 40, and RemoveArray.Item receives 40.
                        Case 41
                            ControlMain41.ArrayTimer.Enabled = False
                            ControlMain41.DataTimer.Enabled = False
                            ControlMain41.ChartTimer.Enabled = False
                            ControlMain41.AlarmTimer.Enabled = False
                            If SetupInfo41.IPAddress.ToString().Contains("Slave") Or SetupInfo41.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp41.CloseConnection()
                                ControllerExists41 = False
                                RemoveArray.Item(SetupInfo41, Index, ComPortArray41)

                                LastSerialComs41 = ComPortArray41(0)
                            End If
                            SetupInfo41 = New SetupInfo()
                            ControlMain41 = New Main1()

                        ' Case 42 runs for grid row 41, and RemoveArray.Item receives 41.
                        Case 42
                            ControlMain42.ArrayTimer.Enabled = False
                            ControlMain42.DataTimer.Enabled = False
                            ControlMain42.ChartTimer.Enabled = False
                            ControlMain42.AlarmTimer.Enabled = False
                            If SetupInfo42.IPAddress.ToString().Contains("Slave") Or SetupInfo42.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp42.CloseConnection()
                                ControllerExists42 = False
                                RemoveArray.Item(SetupInfo42, Index, ComPortArray42)

                                LastSerialComs42 = ComPortArray42(0)
                            End If
                            SetupInfo42 = New SetupInfo()
                            ControlMain42 = New Main1()

                        ' Case 43 runs for grid row 42, and RemoveArray.Item receives 42.
                        Case 43
                            ControlMain43.ArrayTimer.Enabled = False
                            ControlMain43.DataTimer.Enabled = False
                            ControlMain43.ChartTimer.Enabled = False
                            ControlMain43.AlarmTimer.Enabled = False
                            If SetupInfo43.IPAddress.ToString().Contains("Slave") Or SetupInfo43.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp43.CloseConnection()
                                ControllerExists43 = False
                                RemoveArray.Item(SetupInfo43, Index, ComPortArray43)

                                LastSerialComs43 = ComPortArray43(0)
                            End If
                            SetupInfo43 = New SetupInfo()
                            ControlMain43 = New Main1()

                        ' Case 44 runs for grid row 43, and RemoveArray.Item receives 43.
                        Case 44
                            ControlMain44.ArrayTimer.Enabled = False
                            ControlMain44.DataTimer.Enabled = False
                            ControlMain44.ChartTimer.Enabled = False
                            ControlMain44.AlarmTimer.Enabled = False
                            If SetupInfo44.IPAddress.ToString().Contains("Slave") Or SetupInfo44.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp44.CloseConnection()
                                ControllerExists44 = False
                                RemoveArray.Item(SetupInfo44, Index, ComPortArray44)

                                LastSerialComs44 = ComPortArray44(0)
                            End If
                            SetupInfo44 = New SetupInfo()
                            ControlMain44 = New Main1()

                        ' Case 45 runs for grid row 44, and RemoveArray.Item receives 44.
                        Case 45
                            ControlMain45.ArrayTimer.Enabled = False
                            ControlMain45.DataTimer.Enabled = False
                            ControlMain45.ChartTimer.Enabled = False
                            ControlMain45.AlarmTimer.Enabled = False
                            If SetupInfo45.IPAddress.ToString().Contains("Slave") Or SetupInfo45.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp45.CloseConnection()
                                ControllerExists45 = False
                                RemoveArray.Item(SetupInfo45, Index, ComPortArray45)

                                LastSerialComs45 = ComPortArray45(0)
                            End If
                            SetupInfo45 = New SetupInfo()
                            ControlMain45 = New Main1()

                        ' Case 46 runs for grid row 45, and RemoveArray.Item receives 45.
                        Case 46
                            ControlMain46.ArrayTimer.Enabled = False
                            ControlMain46.DataTimer.Enabled = False
                            ControlMain46.ChartTimer.Enabled = False
                            ControlMain46.AlarmTimer.Enabled = False
                            If SetupInfo46.IPAddress.ToString().Contains("Slave") Or SetupInfo46.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp46.CloseConnection()
                                ControllerExists46 = False
                                RemoveArray.Item(SetupInfo46, Index, ComPortArray46)

                                LastSerialComs46 = ComPortArray46(0)
                            End If
                            SetupInfo46 = New SetupInfo()
                            ControlMain46 = New Main1()

                        ' Case 47 runs for grid row 46, and RemoveArray.Item receives 46.
                        Case 47
                            ControlMain47.ArrayTimer.Enabled = False
                            ControlMain47.DataTimer.Enabled = False
                            ControlMain47.ChartTimer.Enabled = False
                            ControlMain47.AlarmTimer.Enabled = False
                            If SetupInfo47.IPAddress.ToString().Contains("Slave") Or SetupInfo47.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp47.CloseConnection()
                                ControllerExists47 = False
                                RemoveArray.Item(SetupInfo47, Index, ComPortArray47)

                                LastSerialComs47 = ComPortArray47(0)
                            End If
                            SetupInfo47 = New SetupInfo()
                            ControlMain47 = New Main1()

                        ' Case 48 runs for grid row 47, and RemoveArray.Item receives 47.
                        Case 48
                            ControlMain48.ArrayTimer.Enabled = False
                            ControlMain48.DataTimer.Enabled = False
                            ControlMain48.ChartTimer.Enabled = False
                            ControlMain48.AlarmTimer.Enabled = False
                            If SetupInfo48.IPAddress.ToString().Contains("Slave") Or SetupInfo48.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp48.CloseConnection()
                                ControllerExists48 = False
                                RemoveArray.Item(SetupInfo48, Index, ComPortArray48)

                                LastSerialComs48 = ComPortArray48(0)
                            End If
                            SetupInfo48 = New SetupInfo()
                            ControlMain48 = New Main1()


                        ' Case 49 runs for grid row 48, and RemoveArray.Item receives 48.
                        Case 49
                            ControlMain49.ArrayTimer.Enabled = False
                            ControlMain49.DataTimer.Enabled = False
                            ControlMain49.ChartTimer.Enabled = False
                            ControlMain49.AlarmTimer.Enabled = False
                            If SetupInfo49.IPAddress.ToString().Contains("Slave") Or SetupInfo49.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp49.CloseConnection()
                                ControllerExists49 = False
                                RemoveArray.Item(SetupInfo49, Index, ComPortArray49)

                                LastSerialComs49 = ComPortArray49(0)
                            End If
                            SetupInfo49 = New SetupInfo()
                            ControlMain49 = New Main1()

                        ' Case 50 is the highest slot and runs for grid row 49. A current row of
                        ' 49 is the last index that reaches any slot's timers, settings or
                        ' connection.
                        Case 50
                            ControlMain50.ArrayTimer.Enabled = False
                            ControlMain50.DataTimer.Enabled = False
                            ControlMain50.ChartTimer.Enabled = False
                            ControlMain50.AlarmTimer.Enabled = False
                            ' As with slots 28 to 49, only this address test can clear
                            ' ControllerExists50 or close AxMbaxp50.
                            If SetupInfo50.IPAddress.ToString().Contains("Slave") Or SetupInfo50.IPAddress.ToString().Contains("Server") Then
                                AxMbaxp50.CloseConnection()
                                ControllerExists50 = False
                                ' For slot 50 the value passed is 49.
                                RemoveArray.Item(SetupInfo50, Index, ComPortArray50)

                                LastSerialComs50 = ComPortArray50(0)
                            End If
                            ' After this reset, control leaves the Select Case and reaches the
                            ' combined flag test, which runs for every confirmed removal that got
                            ' this far.
                            SetupInfo50 = New SetupInfo()
                            ControlMain50 = New Main1()


                    End Select

                    ' And does not short-circuit, so all fifty flags are read every time. The test
                    ' is True only when every flag is False. For example, with controllers in
                    ' slots 1 and 2, removing slot 1 can clear ControllerExists1, but if
                    ' ControllerExists2 is still True the test is False.
                    If ControllerExists1 = False And ControllerExists2 = False And ControllerExists3 = False And ControllerExists4 = False And ControllerExists5 = False And ControllerExists6 = False And ControllerExists7 = False And ControllerExists8 = False And ControllerExists9 = False And ControllerExists10 = False And ControllerExists11 = False And ControllerExists12 = False And ControllerExists13 = False And ControllerExists14 = False And ControllerExists15 = False And ControllerExists16 = False And ControllerExists17 = False And ControllerExists18 = False And ControllerExists19 = False And ControllerExists20 = False And ControllerExists21 = False And
                                ControllerExists22 = False And ControllerExists23 = False And ControllerExists24 = False And ControllerExists25 = False And ControllerExists26 = False And ControllerExists27 = False And ControllerExists28 = False And ControllerExists29 = False And ControllerExists30 = False And ControllerExists31 = False And
                                ControllerExists32 = False And ControllerExists33 = False And ControllerExists34 = False And ControllerExists35 = False And ControllerExists36 = False And ControllerExists37 = False And ControllerExists38 = False And ControllerExists39 = False And ControllerExists40 = False And ControllerExists41 = False And ControllerExists42 = False And ControllerExists43 = False And ControllerExists44 = False And ControllerExists45 = False And
                                ControllerExists46 = False And ControllerExists47 = False And ControllerExists48 = False And ControllerExists49 = False And ControllerExists50 = False Then
                        ' ComStatusLbl13 is the only item this test changes. No other label or
                        ' flag is touched here, and for a removal of slot 13 its own case has
                        ' already hidden it.
                        ComStatusLbl13.Visible = False
                    End If
                    ' Rows whose NetworkAddress reads "Off Line" skip the tab search and only have
                    ' their files deleted. A cell holding Nothing compares unequal to "Off Line",
                    ' so it takes the tab path.
                    If DataGridView1.Rows(Index).Cells("NetworkAddress").Value <> "Off Line" Then
                        ' A row with an empty name never reaches this point, because the empty-row
                        ' test above stops it first. Here result therefore holds a non-empty name.
                        Dim result As String = DataGridView1.Rows(Index).Cells("F4TName").Value
                        ' The search starts at tab 1, so tab 0 is never matched or removed. When
                        ' tab 0 is the only tab, no search is made and the files are deleted
                        ' directly.
                        If MainTab.TabCount <> 1 Then
                            ' Tab position and Index are unrelated, because the match is by text.
                            ' For example, with four tabs, s runs 1, 2 and 3. A match at s = 2
                            ' removes that tab and deletes the files for the row index, whatever
                            ' that index is.
                            For s = 1 To MainTab.TabCount - 1
                                ' If two tabs carry the same text, only the first one found from
                                ' position 1 is removed.
                                If result = MainTab.TabPages(s).Text Then
                                    ' The tab is removed inside the loop and Exit For follows at
                                    ' once. A Visual Basic For loop evaluates its upper bound only
                                    ' once, at the start. Looping on after a removal would index
                                    ' past the end of the now shorter TabPages collection.
                                    MainTab.TabPages.Remove(MainTab.TabPages(s))
                                    ' On this path the files for this index are deleted only when
                                    ' a tab's text equals the row's F4TName. If no tab matches,
                                    ' the loop ends and the files remain.
                                    Delete.F4TFile(CShort(Index))
                                    ' The data file is deleted after the settings file. If the
                                    ' first delete throws, the data file stays, the row stays, and
                                    ' the menus are not reset.
                                    Delete.F4TDataFile(CShort(Index))
                                    Exit For
                                End If
                            Next
                        Else
                            ' With exactly one tab, that tab is kept, and both files are deleted
                            ' without any text comparison.
                            Delete.F4TFile(CShort(Index))
                            Delete.F4TDataFile(CShort(Index))
                        End If
                    Else

                        ' An "Off Line" row removes no tab, so any tab named after this controller
                        ' stays open.
                        Delete.F4TFile(CShort(Index))
                        Delete.F4TDataFile(CShort(Index))
                    End If

                    ' Only the last row is removed outright. Any other row is blanked in place, so
                    ' the rows after it keep their index. Row position is how the Select Case
                    ' above finds a controller's slot (Index + 1). Removing a middle row would
                    ' shift every later controller onto the wrong slot's SetupInfo, ControlMain
                    ' and AxMbaxp objects.
                    If Index = DataGridView1.Rows.Count - 1 Then
                        ' For example, with five rows, removing row 4 leaves four rows, while
                        ' removing row 2 keeps five rows with row 2 blanked. A blanked row that
                        ' later becomes the last row is never removed here, because the empty-row
                        ' test stops at it first.
                        DataGridView1.Rows.RemoveAt(Index)
                    Else


                        ' The last column, when it holds a check box, gets False so the box shows
                        ' a Boolean value. Every other cell gets Nothing, which the empty-row test
                        ' above reads as "".
                        For Each cell As DataGridViewCell In DataGridView1.Rows(Index).Cells
                            ' AndAlso checks the cell type only for the last column. For example,
                            ' with six columns only a check box at ColumnIndex 5 gets False, and a
                            ' check box in any other column gets Nothing.
                            If cell.ColumnIndex = DataGridView1.Columns.Count - 1 AndAlso TypeOf cell Is DataGridViewCheckBoxCell Then
                                cell.Value = False
                            Else
                                ' Blanking the F4tName cell here is what the empty-row test at the
                                ' top later reads as "".
                                cell.Value = Nothing
                            End If
                        Next
                    End If

                    ' The network counts as empty when the grid has no rows, or has one row whose
                    ' first cell is "". Only row 0 is checked. With two rows where row 0 has been
                    ' blanked, Count is 2, so the network still counts as in use.
                    If DataGridView1.Rows.Count = 0 OrElse (DataGridView1.Rows.Count = 1 AndAlso DataGridView1.Rows(0).Cells(0).Value = "") Then
                        ' This file is deleted only when no controller row remains. Removing any
                        ' other controller keeps it.
                        Delete.F4TMFile()
                    End If

                    ' The message appears before RemoveFlag is set and before the menus change, so
                    ' both happen only after the user closes it.
                    MessageBox.Show("The Controller has been removed from the Network! If you want to add a controller later you will need to restart ProcessView")
                    ' RemoveFlag is set on every confirmed removal that gets past the message,
                    ' whether or not any controller rows remain.
                    RemoveFlag = True
                    ' The grid is not changed after the same test above, so this repeats that
                    ' result. The menus are reset exactly when the file was deleted there.
                    If DataGridView1.Rows.Count = 0 OrElse (DataGridView1.Rows.Count = 1 AndAlso DataGridView1.Rows(0).Cells(0).Value = "") Then
                        ' The menus return to their first-run state. Adding controllers and the
                        ' profile editor and settings items become available. Items that need an
                        ' existing controller are turned off, including this remove item itself.
                        AddF4TMenuItem.Enabled = True
                        ' Together with the two items around it, this lets the user add a new F4T,
                        ' F4 or PM controller once the grid counts as empty.
                        AddNewF4MenuItem.Enabled = True
                        AddNewPMMenuItem.Enabled = True
                        EmailMenuItem.Enabled = False
                        EditF4TMenuItem.Enabled = False
                        SecurityMenuItem.Enabled = False
                        LoginMenuItem1.Enabled = False
                        ProfileEditorMenuItem.Enabled = True
                        ' In the empty state the refresh button is hidden. When rows remain, the
                        ' ElseIf branch below clicks it instead.
                        RefreshBtn.Visible = False
                        WebServerMenuItem.Enabled = False
                        QualityControlMenuItem.Enabled = False
                        LogoutMenuItem.Enabled = False
                        ' With this item disabled, the remove handler cannot be reached from the
                        ' menu again until something else enables it.
                        RemoveF4TMenuItem.Enabled = False
                        SettingsMenuItem.Enabled = True
                        ' FirstTimeMenus runs after the items above have been set, so any item it
                        ' also sets ends with its value.
                        Display.FirstTimeMenus()

                        ' The path is the common application data folder plus
                        ' ProcessView\Settings\SettingsF4TM.xml. It is deleted only when no
                        ' controller row is left.
                        Dim plainPath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), "SettingsF4TM.xml")
                        ' File.Delete raises an exception when the folder is missing. This Exists
                        ' check keeps that case from reaching the empty Catch.
                        If (File.Exists(plainPath)) Then
                            ' This file is removed together with the first-run menu state, so both
                            ' happen in the same branch and under the same test.
                            File.Delete(plainPath)
                        End If
                    ElseIf Not (DataGridView1.Rows.Count = 0 OrElse (DataGridView1.Rows.Count = 1 AndAlso DataGridView1.Rows(0).Cells(0).Value = "")) Then
                        ' The ElseIf condition is the exact negation of the If above, so this
                        ' branch acts as a plain Else. For example, two rows with row 0 blanked
                        ' still count as in use, so the refresh runs.
                        RefreshBtn.PerformClick()  ' we might want to refresh this if we remove a PM controller
                    End If

                End If

            End If


        Catch
        End Try
    End Sub

End Class
