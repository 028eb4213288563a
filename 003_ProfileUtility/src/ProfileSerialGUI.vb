Imports System.Diagnostics
Imports System.Globalization
Imports System.IO.Ports
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Security.Permissions
Imports Microsoft.Office.Interop
''' <summary>
''' The class holds a single Shared method. The state it shows lives on the forms and in MainStartup
''' fields, not in this class.
''' </summary>
Public Class ProfileSerialGUI

    ''' <summary>
    ''' Handles one finished read for one controller row. EventHandle names the register block that
    ''' came back (6, 7, 8, 11, 13, 14, 15 or 16), and each case reads only that block through
    ''' CommPort.Register(EventHandle, offset). Decoded states go to the ControlMain detail window,
    ''' AlarmForm1, FastChart, Limit, Profile1 and row RowNum of the overview grid.
    ''' SerialComsFinished is set True only when a polling cycle is complete; other calls leave it
    ''' as it was.
    ''' </summary>
    Public Shared Sub UpdateProfileStatus(Profile1 As Profile1, CommPort As AxMBAXPLib.AxMbaxp, EventHandle As Short, RowNum As Short, ProfileTime1 As ProfileTimes, AlarmState As Alarm, ControlMain As Main1, AlarmForm1 As Alarm1, Limit As Limit, SetupInfoTemp As SetupInfo, ByRef SerialComsFinished As Boolean)

        Dim Units As String
        Units = ControlMain.Units


        ' Everything below runs inside one Try, so an exception from a register read, from a grid
        ' write outside an inner Try, or from a combo change stops the rest of this call. Labels,
        ' cells and MainStartup fields written before the throw keep their new values, and nothing
        ' is rolled back.
        Try
            ' The control's name carries its 1-based row, so "ControlMain3" gives "3", which must
            ' equal RowNum + 1. A result that reaches the wrong detail window is dropped here and
            ' never written into another controller's row.
            Dim Tmp As String = ControlMain.Name.Replace("ControlMain", "")
            ' Results with EventHandle 0, or with RowNum past the end of the grid, are also
            ' dropped, so every Rows(RowNum) below can index without a bounds check. A
            ' CommPort.Connection of 32 skips the whole update.
            If Tmp = CStr(RowNum + 1) And EventHandle <> 0 And RowNum < MainStartup.DataGridView1.Rows.Count And CommPort.Connection <> 32 Then
                Dim ErrCheck As Short
                ' The result is fetched once, for the same handle that then picks the block to
                ' decode, so a result for one block never drives the decoding of another.
                ErrCheck = CommPort.GetResult(EventHandle)
                ' Only results 0 and 23 are decoded. Any other result leaves every label, grid
                ' cell and SerialComsDone flag untouched, so the cycle waits until that block is
                ' read again successfully.
                If ErrCheck = 0 Or ErrCheck = 23 Then
                    ' LastSerialComs records the 1-based row of the last controller whose read was
                    ' accepted, but only while the port's Connection is non-zero.
                    If CommPort.Connection <> 0 Then
                        MainStartup.LastSerialComs = RowNum + 1
                    End If

                    ' Handles other than the eight listed match no case and set no done flag. The
                    ' end-of-cycle test after this Select still runs for them on channel 0, so
                    ' such a call can complete a cycle whose seven flags were already set.
                    Select Case EventHandle
                        Case 6
                            ' This marks that a block 6 result has been accepted at least once.
                            MainStartup.SerialComsStart = 1
                            ' Rows marked "Off Line" keep their old display. The done flag for the
                            ' block is still set so the cycle can finish without them.
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                ' Offset 0 is read once, before the channel test, and all three
                                ' decodings below switch on this same value. A read that throws
                                ' here skips the rest of block 6, including its done flag.
                                Dim IntAlarmStatus1 As Short = CommPort.Register(6, 0)
                                ' Three decodings follow. Channel 0 uses the state codes 7, 8, 61,
                                ' 88, 12 and 28. Channels 1 to 3 also read a second word at offset
                                ' 4 and use 0, 1, 3 and -32000. Any other channel number reuses
                                ' the channel 0 codes with different grid rules for Start Up and
                                ' Blocked.
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    Select Case IntAlarmStatus1
                                        Case 7 'High Alarm Status 1
                                            ' Each state is written to three places that must stay
                                            ' in step: the detail label, the AlarmForm1 label and
                                            ' the AlarmStat1 text field.
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "High Process"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "High Process"
                                            ControlMain.AlarmStat1 = "High Process"
                                            ' Each grid write sits in its own Try. A failing cell
                                            ' therefore leaves the two labels and AlarmStat1
                                            ' already updated, and the block still goes on to set
                                            ' its done flag.
                                            Try
                                                ' All alarm and limit sources of the row share the
                                                ' grid's AlarmState cell. An alarm from any one of
                                                ' them sets it to "Alarm", and it returns to "Safe"
                                                ' only through the full check that follows a Safe
                                                ' reading.
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                ' The grid cell uses Red while the detail and alarm
                                                ' labels use DarkRed for the same state, so a colour
                                                ' test on one will not match the other.
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' Low Process takes the same steps as code 7. The three
                                        ' label copies get the new text, and the grid cell is
                                        ' forced to Alarm without checking the other sources.
                                        Case 8 'Low Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Low Process"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Low Process"
                                            ControlMain.AlarmStat1 = "Low Process"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' In this branch, Safe is the only code that can return
                                        ' the grid cell to Safe.
                                        Case 61 'Safe Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Safe"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Safe"
                                            ControlMain.AlarmStat1 = "Safe"
                                            ' The row goes back to "Safe" only when all eight
                                            ' alarm labels read Safe, Start Up or Blocked and both
                                            ' limit labels read Safe or Off. The label for this
                                            ' register was set just above, so its new state is
                                            ' part of the check. If any other source still shows
                                            ' an alarm, or any label reads Error or Unknown, the
                                            ' cell keeps its last value.
                                            If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then
                                                Try
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                Catch
                                                End Try
                                            End If


                                        ' In this branch Start Up and Blocked change only the
                                        ' labels, and the grid cell keeps whatever it last showed.
                                        Case 88 'Start Up Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Start Up"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Start Up"
                                            ControlMain.AlarmStat1 = "Start Up"
                                        ' Blocked is written exactly like Start Up, with a white
                                        ' label and black text. In this channel 0 branch, neither
                                        ' state touches the grid cell.
                                        Case 12 'Blocked Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Blocked"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Blocked"
                                            ControlMain.AlarmStat1 = "Blocked"

                                        ' Error counts as an alarm for the grid. Because "Error"
                                        ' is not among the accepted texts, it also keeps the row
                                        ' from returning to Safe.
                                        Case 28 'Error Bound Alarm Status 1
                                            ' Error uses Red on both labels, where High and Low
                                            ' Process use DarkRed. Both kinds still count the same
                                            ' in the grid.
                                            ControlMain.AlarmStatus1.BackColor = Color.Red
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Error"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.Red
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Error"
                                            ControlMain.AlarmStat1 = "Error"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' Codes not listed show "Unknown" on the labels but leave
                                        ' the grid cell as it was. "Unknown" also keeps the row
                                        ' from returning to Safe.
                                        Case Else
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Unknown"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Unknown"
                                            ControlMain.AlarmStat1 = "Unknown"
                                    End Select



                                ElseIf (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Then
                                    ' For channels 1 to 3, both alarm words come from block 6:
                                    ' offset 0 drives AlarmStatus1 and offset 4 drives
                                    ' AlarmStatus2. AlarmStat1 is not written in this branch.
                                    Dim IntAlarmStatus2 As Short = CommPort.Register(6, 4)
                                    ' Values other than -32000, 0, 1 and 3 have no case, so the
                                    ' labels keep their previous read.
                                    Select Case IntAlarmStatus1
                                        ' Codes -32000, 1 and 3 all show a plain "Alarm" text
                                        ' rather than High or Low Process, and each raises the
                                        ' grid cell directly.
                                        Case -32000
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Alarm"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Alarm"

                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' On this word, 0 is the only value that can set the grid
                                        ' cell back to Safe.
                                        Case 0
                                            ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Safe"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Safe"
                                            ' Here the grid returns to Safe when just the two
                                            ' alarm labels read Safe. The eight-alarm and limit
                                            ' check is not used for channels 1 to 3.
                                            If ControlMain.AlarmStatus1.Text = "Safe" And ControlMain.AlarmStatus2.Text = "Safe" Then
                                                Try
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                Catch
                                                End Try
                                            End If
                                        ' Codes 1 and 3 are handled identically to -32000 for the
                                        ' first word.
                                        Case 1
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Alarm"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Alarm"

                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        Case 3
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Alarm"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Alarm"

                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                    End Select
                                    ' The second word gets the same handling. A Safe on either
                                    ' word rechecks both labels before the cell is cleared.
                                    Select Case IntAlarmStatus2
                                        ' AlarmStatus1 has already been set from this call's
                                        ' offset 0 word, so this check compares two current
                                        ' readings. For example, if offsets 0 and 4 both read 0,
                                        ' the cell becomes Safe here even if the first check
                                        ' failed.
                                        Case 0
                                            ControlMain.AlarmStatus2.BackColor = Color.ForestGreen
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Safe"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.ForestGreen
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Safe"
                                            If ControlMain.AlarmStatus1.Text = "Safe" And ControlMain.AlarmStatus2.Text = "Safe" Then
                                                Try
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                Catch
                                                End Try
                                            End If
                                        ' The second word has no -32000 case. That value, like any
                                        ' other unlisted one, leaves AlarmStatus2 as it was.
                                        Case 1
                                            ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Alarm"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Alarm"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                        Case 3
                                            ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Alarm"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Alarm"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                    End Select
                                Else
                                    ' Channel numbers outside 0 to 3 reuse the channel 0 codes.
                                    ' Here, though, Start Up and Blocked also write "Safe" to the
                                    ' grid unless it already shows "Alarm".
                                    Select Case IntAlarmStatus1
                                        Case 7 'High Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "High Process"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "High Process"
                                            ControlMain.AlarmStat1 = "High Process"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        Case 8 'Low Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Low Process"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Low Process"
                                            ControlMain.AlarmStat1 = "Low Process"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                        ' Safe in this branch uses the same ten-label check as
                                        ' channel 0, so an alarm still shown by any other source
                                        ' keeps the cell at Alarm.
                                        Case 61
                                            ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Safe"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Safe"
                                            ControlMain.AlarmStat1 = "Safe"
                                            If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then
                                                Try
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                Catch
                                                End Try
                                            End If


                                        Case 88 'Start Up Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Start Up"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Start Up"
                                            ControlMain.AlarmStat1 = "Start Up"
                                            Try
                                                ' This check keeps a Start Up or Blocked reading
                                                ' from clearing an alarm raised by another source.
                                                If MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value <> "Alarm" Then
                                                    ' A cell that holds no value yet compares as unequal
                                                    ' to "Alarm", so the first Start Up or Blocked read
                                                    ' on a fresh row writes Safe. A cell already showing
                                                    ' Safe is rewritten with the same text and colours.
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                End If
                                            Catch
                                            End Try
                                        Case 12 'Blocked Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Blocked"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Blocked"
                                            ControlMain.AlarmStat1 = "Blocked"
                                            Try
                                                If MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value <> "Alarm" Then
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                End If
                                            Catch
                                            End Try

                                        Case 28 'Error Bound Alarm Status 1
                                            ControlMain.AlarmStatus1.BackColor = Color.Red
                                            ControlMain.AlarmStatus1.ForeColor = Color.White
                                            ControlMain.AlarmStatus1.Text = "Error"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.Red
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus1.Text = "Error"
                                            ControlMain.AlarmStat1 = "Error"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' As in the channel 0 branch, an unlisted code changes
                                        ' only the labels and AlarmStat1, and the grid cell keeps
                                        ' whatever it last showed.
                                        Case Else
                                            ControlMain.AlarmStatus1.BackColor = Color.White
                                            ControlMain.AlarmStatus1.ForeColor = Color.Black
                                            ControlMain.AlarmStatus1.Text = "Unknown"
                                            AlarmForm1.AlarmStatus1.BackColor = Color.White
                                            AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus1.Text = "Unknown"
                                            ControlMain.AlarmStat1 = "Unknown"
                                    End Select
                                End If
                            End If
                            ' The flag is set even for Off Line rows and unmatched channels, so
                            ' the end-of-cycle test can still pass.
                            MainStartup.SerialComsDone6 = True
                        ' Block 7 is decoded only for channel 0. Every other channel number, and
                        ' every Off Line row, goes straight to the done flag.
                        Case 7


                            ' This Off Line test guards each block. The cell value is compared as
                            ' text, and an empty cell counts as not Off Line, so a row whose
                            ' address cell was never filled is decoded like any other.
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    ' For channel 0, block 7 offsets 2, 4, 6 and 8 drive event
                                    ' buttons 5 to 8, one word per button.
                                    Dim IntAlarmEvnts1 As Short = CommPort.Register(7, 0)
                                    ' Each word is read whether or not its button is visible.
                                    ' Visibility only decides whether the code is decoded or "NA"
                                    ' is shown.
                                    Dim IntAlarmEvnts2 As Short = CommPort.Register(7, 2)
                                    ' A hidden event button always shows "NA" and keeps its
                                    ' colour. Visible buttons map 62 to OFF, 63 to ON, 1557 to NC
                                    ' and anything else to NA.
                                    If ControlMain.EventBtn5.Visible = True Then
                                        ' Every case sets both the colour and the text. For
                                        ' example, a word of 63 paints the button text ForestGreen
                                        ' and shows ON, and a later 62 turns it back to black with
                                        ' OFF.
                                        Select Case IntAlarmEvnts2
                                            Case 62
                                                ControlMain.EventBtn5.ForeColor = Color.Black
                                                ControlMain.EventBtn5.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn5.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn5.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn5.ForeColor = Color.Black
                                                ControlMain.EventBtn5.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn5.ForeColor = Color.Black
                                                ControlMain.EventBtn5.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn5.Text = "NA"
                                    End If
                                    Dim IntAlarmEvnts3 As Short = CommPort.Register(7, 4)
                                    If ControlMain.EventBtn6.Visible = True Then
                                        Select Case IntAlarmEvnts3
                                            Case 62
                                                ControlMain.EventBtn6.ForeColor = Color.Black
                                                ControlMain.EventBtn6.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn6.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn6.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn6.ForeColor = Color.Black
                                                ControlMain.EventBtn6.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn6.ForeColor = Color.Black
                                                ControlMain.EventBtn6.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn6.Text = "NA"
                                    End If
                                    Dim IntAlarmEvnts4 As Short = CommPort.Register(7, 6)
                                    If ControlMain.EventBtn7.Visible = True Then
                                        Select Case IntAlarmEvnts4
                                            Case 62
                                                ControlMain.EventBtn7.ForeColor = Color.Black
                                                ControlMain.EventBtn7.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn7.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn7.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn7.ForeColor = Color.Black
                                                ControlMain.EventBtn7.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn7.ForeColor = Color.Black
                                                ControlMain.EventBtn7.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn7.Text = "NA"
                                    End If
                                    Dim IntAlarmEvnts5 As Short = CommPort.Register(7, 8)
                                    If ControlMain.EventBtn8.Visible = True Then
                                        Select Case IntAlarmEvnts5
                                            Case 62
                                                ControlMain.EventBtn8.ForeColor = Color.Black
                                                ControlMain.EventBtn8.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn8.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn8.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn8.ForeColor = Color.Black
                                                ControlMain.EventBtn8.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn8.ForeColor = Color.Black
                                                ControlMain.EventBtn8.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn8.Text = "NA"
                                    End If
                                End If
                            End If
                            ' The flag is set on every path through block 7, including other
                            ' channels and Off Line rows, so this block never holds up the
                            ' end-of-cycle test.
                            MainStartup.SerialComsDone7 = True
                        ' Block 8 handles the step number, then, in a second channel test, the
                        ' step type and event buttons. The two tests cover different ranges:
                        ' channel 4 and channels 11 and up decode nothing here, and channels 5 to
                        ' 10 get only the second part.
                        Case 8
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                ' For channel numbers above 3, no step number is read in this
                                ' block. The range 5 to 10 gets it from block 14 instead.
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    ' The register value becomes its decimal text on assignment,
                                    ' so step 4 shows "4". FastChart, Profile1 and the grid then
                                    ' copy the label text instead of reading the port again.
                                    ControlMain.StepNumber.Text = CommPort.Register(8, 0)
                                    ' FastChart and Profile1 are not passed in, so every
                                    ' controller row writes to the same ones.
                                    FastChart.StepNumber.Text = ControlMain.StepNumber.Text
                                    Profile1.StepLbl.Text = ControlMain.StepNumber.Text
                                    ' For channel 0 this grid write has no inner Try. A failure
                                    ' goes straight to the outer handler and skips the rest of
                                    ' block 8 for this call, done flag included.
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = ControlMain.StepNumber.Text
                                ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                                    ' ProfileStatusValue1 is set by block 14 on an earlier call.
                                    ' For channels 1 to 3, a finished profile therefore forces
                                    ' step 0 here whatever the controller reports.
                                    If ControlMain.ProfileStatusValue1.Text = "Completed" Or ControlMain.ProfileStatusValue1.Text = "Terminated" Then
                                        ' FastChart takes the literal "0" while Profile1 copies
                                        ' the label, so both show 0. The grid then takes the same
                                        ' text in the guarded write below.
                                        ControlMain.StepNumber.Text = "0"
                                        FastChart.StepNumber.Text = "0"
                                        Profile1.StepLbl.Text = ControlMain.StepNumber.Text
                                    Else
                                        ' A negative channel number also takes this branch,
                                        ' because the test only asks for a value below 4 once 0
                                        ' has been ruled out.
                                        ControlMain.StepNumber.Text = CommPort.Register(8, 0)
                                        FastChart.StepNumber.Text = ControlMain.StepNumber.Text
                                        Profile1.StepLbl.Text = ControlMain.StepNumber.Text
                                    End If
                                    Try
                                        ' Only the grid write is guarded here. A failing read
                                        ' above falls through to the outer handler.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = ControlMain.StepNumber.Text
                                    Catch
                                    End Try
                                End If
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    ' Without a profile, the step type shows "NA" and the rate
                                    ' labels keep their last visibility.
                                    If SetupInfoTemp.ProfileUsed = True Then
                                        Dim IntStepType As Short = CommPort.Register(8, 2)
                                        ' A grid write that fails inside this Try skips the
                                        ' FastChart copy after the Select, so FastChart can be
                                        ' left one step type behind the detail label.
                                        Try
                                            Select Case IntStepType
                                                Case 87
                                                    ControlMain.StepTypeValue1.Text = "Soak"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"

                                                ' Ramp Time hides the four rate labels and Ramp Rate
                                                ' shows them. Every other step type leaves them as
                                                ' the last ramp step set them.
                                                Case 1928
                                                    ControlMain.StepTypeValue1.Text = "Ramp Time"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"
                                                    ControlMain.RateValueLbl1.Visible = False
                                                    ControlMain.RateLbl1.Visible = False
                                                    ControlMain.RateValueLbl2.Visible = False
                                                    ControlMain.RateLbl2.Visible = False
                                                Case 81
                                                    ControlMain.RateValueLbl1.Visible = True
                                                    ControlMain.RateLbl1.Visible = True
                                                    ControlMain.RateValueLbl2.Visible = True
                                                    ControlMain.RateLbl2.Visible = True
                                                    ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"
                                                Case 1542
                                                    ControlMain.StepTypeValue1.Text = "Wait For"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait For"
                                                Case 1927
                                                    ControlMain.StepTypeValue1.Text = "Inst Change"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Inst Change"
                                                Case 27
                                                    ControlMain.StepTypeValue1.Text = "End"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"
                                                Case Else
                                                    ControlMain.StepTypeValue1.Text = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"
                                            End Select
                                            ' FastChart copies the detail label after the Select,
                                            ' so it gets whatever text the matching case wrote,
                                            ' including "Unknown".
                                            FastChart.StepTypeValue1.Text = ControlMain.StepTypeValue1.Text
                                        Catch
                                        End Try
                                    Else
                                        ' These three "NA" writes are not wrapped. A failing grid
                                        ' write leaves the event buttons below undecoded for this
                                        ' call.
                                        ControlMain.StepTypeValue1.Text = "NA"
                                        FastChart.StepTypeValue1.Text = "NA"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "NA"
                                    End If

                                    ' For channel 0, block 8 offsets 4, 6, 8 and 10 drive event
                                    ' buttons 1 to 4, using the same codes as block 7.
                                    Dim IntProgReg1 As Short = CommPort.Register(8, 4)

                                    If ControlMain.EventBtn1.Visible = True Then
                                        Select Case IntProgReg1
                                            Case 62
                                                ControlMain.EventBtn1.ForeColor = Color.Black
                                                ControlMain.EventBtn1.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn1.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn1.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn1.ForeColor = Color.Black
                                                ControlMain.EventBtn1.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn1.ForeColor = Color.Black
                                                ControlMain.EventBtn1.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn1.Text = "NA"
                                    End If

                                    ' Offsets step by 2 for each button, so button 2 uses offset
                                    ' 6, button 3 offset 8 and button 4 offset 10. Each button is
                                    ' decoded independently of the others.
                                    Dim IntProgReg2 As Short = CommPort.Register(8, 6)

                                    If ControlMain.EventBtn2.Visible = True Then
                                        Select Case IntProgReg2
                                            Case 62
                                                ControlMain.EventBtn2.ForeColor = Color.Black
                                                ControlMain.EventBtn2.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn2.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn2.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn2.ForeColor = Color.Black
                                                ControlMain.EventBtn2.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn2.ForeColor = Color.Black
                                                ControlMain.EventBtn2.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn2.Text = "NA"
                                    End If
                                    Dim IntProgReg3 As Short = CommPort.Register(8, 8)
                                    If ControlMain.EventBtn3.Visible = True Then
                                        Select Case IntProgReg3
                                            Case 62
                                                ControlMain.EventBtn3.ForeColor = Color.Black
                                                ControlMain.EventBtn3.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn3.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn3.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn3.ForeColor = Color.Black
                                                ControlMain.EventBtn3.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn3.ForeColor = Color.Black
                                                ControlMain.EventBtn3.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn3.Text = "NA"
                                    End If
                                    Dim IntProgReg4 As Short = CommPort.Register(8, 10)
                                    If ControlMain.EventBtn4.Visible = True Then
                                        Select Case IntProgReg4
                                            Case 62
                                                ControlMain.EventBtn4.ForeColor = Color.Black
                                                ControlMain.EventBtn4.Text = "OFF"
                                            Case 63
                                                ControlMain.EventBtn4.ForeColor = Color.ForestGreen
                                                ControlMain.EventBtn4.Text = "ON"
                                            Case 1557
                                                ControlMain.EventBtn4.ForeColor = Color.Black
                                                ControlMain.EventBtn4.Text = "NC"
                                            Case Else
                                                ControlMain.EventBtn4.ForeColor = Color.Black
                                                ControlMain.EventBtn4.Text = "NA"
                                        End Select
                                    Else
                                        ControlMain.EventBtn4.Text = "NA"
                                    End If
                                ElseIf (SetupInfoTemp.F4ChannelNumber < 4) Then
                                    ' Once a profile on channels 1 to 3 has Completed or
                                    ' Terminated, the step type word is not read and all three
                                    ' displays show "----".
                                    If ControlMain.ProfileStatusValue1.Text <> "Completed" And ControlMain.ProfileStatusValue1.Text <> "Terminated" Then
                                        ' Channels 1 to 3 keep the step type at offset 1 and
                                        ' number it 0 to 5, unlike the code values used for
                                        ' channel 0.
                                        Dim IntStepType As Short = CommPort.Register(8, 1)
                                        Try
                                            Select Case IntStepType
                                                ' "Autostart" here is step type code 0. Block 11
                                                ' writes the same word to the step time label when
                                                ' the hour value is outside 0 to 99, which is a
                                                ' separate test on a separate block.
                                                Case 0
                                                    ControlMain.StepTypeValue1.Text = "Autostart"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Autostart"
                                                Case 1
                                                    ControlMain.StepTypeValue1.Text = "Ramp Time"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"
                                                Case 2
                                                    ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"
                                                Case 3
                                                    ControlMain.StepTypeValue1.Text = "Soak"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"
                                                Case 4
                                                    ControlMain.StepTypeValue1.Text = "Jump"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Jump"
                                                Case 5
                                                    ControlMain.StepTypeValue1.Text = "End"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"
                                                Case Else
                                                    ControlMain.StepTypeValue1.Text = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"
                                            End Select
                                            FastChart.StepTypeValue1.Text = ControlMain.StepTypeValue1.Text
                                        Catch
                                        End Try
                                    Else
                                        ' These dashes go with the "0" step number and the
                                        ' "00:00:00" time that blocks 8 and 11 show once
                                        ' ProfileStatusValue1 reads Completed or Terminated.
                                        ControlMain.StepTypeValue1.Text = "----"
                                        FastChart.StepTypeValue1.Text = "----"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "----"
                                    End If
                                ElseIf SetupInfoTemp.F4ChannelNumber > 4 And SetupInfoTemp.F4ChannelNumber < 11 Then


                                    ' For channels 5 to 10 the step type is at offset 0 of block
                                    ' 8. The step number for this range comes from block 14.
                                    If SetupInfoTemp.ProfileUsed = True Then
                                        Dim intState As Short = ControlMain.StepTypeAddr
                                        Dim IntOffset As Short = SetupInfoTemp.RuiOffset

                                        ' The codes in this range differ from channel 0: Ramp Time
                                        ' is 143 here but 1928 there, and Wait For has no case
                                        ' here. The four rate labels are never shown or hidden for
                                        ' this range.
                                        Dim IntStepType As Short = CommPort.Register(8, 0)
                                        Try
                                            Select Case IntStepType
                                                Case 50
                                                    ControlMain.StepTypeValue1.Text = "Unused"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unused"
                                                Case 87
                                                    ControlMain.StepTypeValue1.Text = "Soak"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"
                                                Case 144
                                                    ControlMain.StepTypeValue1.Text = "Wait Event"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Event"
                                                Case 209
                                                    ControlMain.StepTypeValue1.Text = "Wait Proc"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Proc"
                                                Case 210
                                                    ControlMain.StepTypeValue1.Text = "Wait Proc/Evt"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Proc/Evt"
                                                Case 116
                                                    ControlMain.StepTypeValue1.Text = "Jump"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Jump"
                                                Case 1543
                                                    ControlMain.StepTypeValue1.Text = "Wait Time"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Time"
                                                Case 81
                                                    ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"
                                                Case 143
                                                    ControlMain.StepTypeValue1.Text = "Ramp Time"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"
                                                Case 27
                                                    ControlMain.StepTypeValue1.Text = "End"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"
                                                ' A value of 1 matches this empty case, so the step
                                                ' type labels keep their previous text.
                                                Case 1
                                                Case Else
                                                    ControlMain.StepTypeValue1.Text = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"
                                            End Select
                                            ' Event words at offsets 2 and 4 drive buttons 1 and 2
                                            ' without a visibility check, and this range has no NC
                                            ' state.
                                            Dim IntEvnt1State As Short = CommPort.Register(8, 2)
                                            ' The event words are read inside the same Try as the
                                            ' step type. A failing grid write above therefore
                                            ' skips both buttons for this call, and they keep
                                            ' their previous text.
                                            Select Case IntEvnt1State
                                                Case 62
                                                    ControlMain.EventBtn1.ForeColor = Color.Black
                                                    ControlMain.EventBtn1.Text = "OFF"
                                                Case 63
                                                    ControlMain.EventBtn1.ForeColor = Color.ForestGreen
                                                    ControlMain.EventBtn1.Text = "ON"
                                                Case Else
                                                    ControlMain.EventBtn1.ForeColor = Color.Black
                                                    ControlMain.EventBtn1.Text = "NA"
                                            End Select
                                            Dim IntEvnt2State As Short = CommPort.Register(8, 4)

                                            Select Case IntEvnt2State
                                                Case 62
                                                    ControlMain.EventBtn2.ForeColor = Color.Black
                                                    ControlMain.EventBtn2.Text = "OFF"
                                                Case 63
                                                    ControlMain.EventBtn2.ForeColor = Color.ForestGreen
                                                    ControlMain.EventBtn2.Text = "ON"
                                                Case Else
                                                    ControlMain.EventBtn2.ForeColor = Color.Black
                                                    ControlMain.EventBtn2.Text = "NA"
                                            End Select
                                        Catch
                                        End Try
                                    Else
                                        ' Unlike the channel 0 "NA" branch, this branch does not
                                        ' write FastChart's step type label, so it keeps its last
                                        ' text.
                                        ControlMain.StepTypeValue1.Text = "NA"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "NA"

                                    End If
                                End If
                            End If
                            ' The flag is set after every path, including channel 4 and channels
                            ' 11 and up, which decode nothing in this block.
                            MainStartup.SerialComsDone8 = True
                        ' Block 11 carries the step time remaining. Channel 0 and channels 5 to 10
                        ' share one register layout, and channels 1 to 3 use another. Channel 4
                        ' and channels 11 and up match none of the branches and only set the done
                        ' flag.
                        Case 11



                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    If SetupInfoTemp.ProfileUsed = True Then
                                        ' Channel 0 stores seconds at offset 0, minutes at 2 and
                                        ' hours at 4. Minutes and seconds are padded to two digits
                                        ' but hours are not, so 125, 5 and 9 display as
                                        ' "125:05:09".
                                        ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 2))
                                        ProfileTime1.StepTimeHr = CommPort.Register(11, 4).ToString
                                        ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 0))
                                        ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                        ' Profile1 here is the form passed in by the caller, while
                                        ' FastChart is referred to directly. Of the two, only
                                        ' FastChart is the same object for every controller row.
                                        Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                        Catch
                                        End Try
                                    Else
                                        ' Only the grid shows "NA". The detail label keeps its
                                        ' last time.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "NA"
                                    End If
                                ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then


                                    ' Channels 1 to 3 store hours, minutes and seconds at offsets
                                    ' 0, 1 and 2, all padded to two digits, so 2, 5 and 9 display
                                    ' as "02:05:09".
                                    ProfileTime1.StepTimeHr = String.Format("{0:00}", CommPort.Register(11, 0))
                                    ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 1))
                                    ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 2))


                                    ' A finished profile shows "00:00:00" whatever time the
                                    ' controller still reports.
                                    If ControlMain.ProfileStatusValue1.Text = "Completed" Or ControlMain.ProfileStatusValue1.Text = "Terminated" Then
                                        ControlMain.StepTimeRemainLbl.Text = "00:00:00"
                                        Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "00:00:00"

                                    Else
                                        Dim temp As Integer = Convert.ToInt16(ProfileTime1.StepTimeHr)
                                        ' Hours outside 0 to 99 replace the time with "Autostart"
                                        ' in the smaller 24-point font, and a valid time switches
                                        ' back to 28 points. A negative hour such as -1 formats as
                                        ' "-01" and converts back to -1, so it also gives
                                        ' "Autostart".
                                        If temp < 100 And temp >= 0 Then
                                            ' For example, hours 12, minutes 3 and seconds 40 are
                                            ' stored as "12", "03" and "40". The hour converts to
                                            ' 12, which passes the range test, and the label shows
                                            ' "12:03:40".
                                            ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                            Catch
                                            End Try
                                            ' The font is replaced only when its size differs, so
                                            ' a steady run of valid times does not build a new
                                            ' Font on every call.
                                            If ControlMain.StepTimeRemainLbl.Font.Size <> 28 Then
                                                ControlMain.StepTimeRemainLbl.Font = New Font(ControlMain.StepTimeRemainLbl.Font.Name, 28, ControlMain.StepTimeRemainLbl.Font.Style)
                                            End If
                                            Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                        Else
                                            ' Here the 24-point font is built on every
                                            ' out-of-range read, with no size check. The grid
                                            ' write below is guarded, but the label writes are
                                            ' not.
                                            ControlMain.StepTimeRemainLbl.Font = New Font(ControlMain.StepTimeRemainLbl.Font.Name, 24, ControlMain.StepTimeRemainLbl.Font.Style)
                                            ControlMain.StepTimeRemainLbl.Text = "Autostart"
                                            Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "Autostart"
                                            Catch
                                            End Try
                                        End If
                                    End If
                                ElseIf SetupInfoTemp.F4ChannelNumber > 4 And SetupInfoTemp.F4ChannelNumber < 11 Then
                                    If SetupInfoTemp.ProfileUsed = True Then
                                        ' Channels 5 to 10 use the channel 0 layout: seconds at 0,
                                        ' minutes at 2 and unpadded hours at 4.
                                        ProfileTime1.StepTimeHr = CommPort.Register(11, 4).ToString
                                        ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 2))
                                        ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 0))
                                        ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                        Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                        Catch
                                        End Try
                                    Else
                                        ' Unlike channel 0, this "NA" branch also blanks the
                                        ' detail label and Profile1, not only the grid cell.
                                        ControlMain.StepTimeRemainLbl.Text = "NA"
                                        Profile1.StepTimeRemaing.Text = ControlMain.StepTimeRemainLbl.Text
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "NA"
                                    End If
                                End If
                            End If
                            MainStartup.SerialComsDone11 = True
                        ' Block 13 carries the active profile name. Channels 4 to 9 match none of
                        ' the branches below and only set the done flag.
                        Case 13

                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                If SetupInfoTemp.F4ChannelNumber = 0 Then
                                    ' The name is decoded only while ControlMain.F4ProfileLoaded
                                    ' is False. Once it is True, this block no longer updates the
                                    ' grid's ActiveProfile cell.
                                    If SetupInfoTemp.ProfileUsed = True And ControlMain.F4ProfileLoaded = False Then
                                        Try
                                            ' The profile name spans 20 words with one character
                                            ' each. Null characters are removed anywhere but
                                            ' spaces only from the end, so "AB" followed by nulls
                                            ' and spaces compares as "AB".
                                            Dim Reg0 As String = Chr(CommPort.Register(13, 0))
                                            Dim Reg1 As String = Chr(CommPort.Register(13, 1))
                                            Dim Reg2 As String = Chr(CommPort.Register(13, 2))
                                            Dim Reg3 As String = Chr(CommPort.Register(13, 3))
                                            Dim Reg4 As String = Chr(CommPort.Register(13, 4))
                                            Dim Reg5 As String = Chr(CommPort.Register(13, 5))
                                            Dim Reg6 As String = Chr(CommPort.Register(13, 6))
                                            Dim Reg7 As String = Chr(CommPort.Register(13, 7))
                                            Dim Reg8 As String = Chr(CommPort.Register(13, 8))
                                            Dim Reg9 As String = Chr(CommPort.Register(13, 9))
                                            Dim Reg10 As String = Chr(CommPort.Register(13, 10))
                                            Dim Reg11 As String = Chr(CommPort.Register(13, 11))
                                            Dim Reg12 As String = Chr(CommPort.Register(13, 12))
                                            Dim Reg13 As String = Chr(CommPort.Register(13, 13))
                                            Dim Reg14 As String = Chr(CommPort.Register(13, 14))
                                            Dim Reg15 As String = Chr(CommPort.Register(13, 15))
                                            Dim Reg16 As String = Chr(CommPort.Register(13, 16))
                                            Dim Reg17 As String = Chr(CommPort.Register(13, 17))
                                            Dim Reg18 As String = Chr(CommPort.Register(13, 18))
                                            Dim Reg19 As String = Chr(CommPort.Register(13, 19))
                                            ' The twenty characters are joined in offset order, so
                                            ' offset 0 gives the first character of the name.
                                            Dim MustRepeat As String = Reg0 + Reg1 + Reg2 + Reg3 + Reg4 + Reg5 + Reg6 + Reg7 + Reg8 + Reg9 + Reg10 + Reg11 + Reg12 + Reg13 + Reg14 + Reg15 + Reg16 + Reg17 + Reg18 + Reg19
                                            Dim Repeat As String = MustRepeat.Replace(vbNullChar, "").TrimEnd(" "c)
                                            Dim IntRepeat As Integer = 0
                                            ' This search runs only when nothing is selected, and
                                            ' the first exact match wins.
                                            If ControlMain.ProfileCmBx.SelectedIndex = -1 Then
                                                For IntRepeat = 0 To ControlMain.ProfileCmBx.Items.Count - 1
                                                    Dim DispProfile As String = ControlMain.ProfileCmBx.Items(IntRepeat).ToString
                                                    Dim Number As Int16 = DispProfile.IndexOf(":")
                                                    ' Combo items are compared by the text after their
                                                    ' first colon, so "3:SOAK TEST" matches a controller
                                                    ' name of "SOAK TEST". An item with no colon gives
                                                    ' IndexOf -1, so Remove(0, 0) keeps the whole item
                                                    ' and compares all of it.
                                                    If DispProfile.Remove(0, Number + 1) = Repeat Then
                                                        ControlMain.ProfileCmBx.SelectedIndex = IntRepeat
                                                        ControlMain.ProfileCmBx.SelectionLength = 0
                                                        ' Exit For stops at the first item whose name part
                                                        ' matches, so later items with the same name are
                                                        ' never chosen.
                                                        Exit For
                                                    End If
                                                Next
                                            End If
                                            ' This inner Try absorbs failures in the grid or combo
                                            ' here, so the done flag set just after it still runs.
                                            Try
                                                If ControlMain.ProfileCmBx.Items.Count > 0 Then
                                                    If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                                        ' The grid takes the current selection before the
                                                        ' search below runs. When the search changes the
                                                        ' selection, the grid shows the new name on the next
                                                        ' block 13 read.
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = ControlMain.ProfileCmBx.SelectedItem.ToString
                                                        ' Even with a selection already made, the search
                                                        ' still runs and replaces the selection with the
                                                        ' item that matches the controller, whenever one
                                                        ' exists.
                                                        For IntRepeat = 0 To ControlMain.ProfileCmBx.Items.Count - 1
                                                            Dim DispProfile As String = ControlMain.ProfileCmBx.Items(IntRepeat).ToString
                                                            Dim Number As Int16 = DispProfile.IndexOf(":")
                                                            If DispProfile.Remove(0, Number + 1) = Repeat Then
                                                                ControlMain.ProfileCmBx.SelectedIndex = IntRepeat
                                                                ControlMain.ProfileCmBx.SelectionLength = 0
                                                                Exit For
                                                            End If
                                                        Next
                                                    Else
                                                        For IntRepeat = 0 To ControlMain.ProfileCmBx.Items.Count - 1
                                                            Dim DispProfile As String = ControlMain.ProfileCmBx.Items(IntRepeat).ToString
                                                            Dim Number As Int16 = DispProfile.IndexOf(":")
                                                            If DispProfile.Remove(0, Number + 1) = Repeat Then
                                                                ControlMain.ProfileCmBx.SelectedIndex = IntRepeat
                                                                ControlMain.ProfileCmBx.SelectionLength = 0
                                                                Exit For
                                                            End If
                                                        Next
                                                    End If
                                                Else
                                                    ' With an empty list, the grid shows the decoded
                                                    ' name directly.
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = Repeat
                                                End If
                                            Catch
                                            End Try
                                            MainStartup.SerialComsDone97 = True
                                        Catch
                                        End Try
                                    Else
                                        ' This branch is taken both when no profile is used and
                                        ' when ControlMain.F4ProfileLoaded is True. In either case
                                        ' the cell is set to "NA".
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = "NA"
                                    End If
                                ElseIf (SetupInfoTemp.F4ChannelNumber < 4) And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                    ' For channels 1 to 3, nothing is read while F4ProfileIsZero
                                    ' is True.
                                    If ControlMain.F4ProfileIsZero = False Then
                                        Try


                                            Dim intState As Short = ControlMain.CurrentProfileAddr
                                            ' Channels 1 to 3 use ten name words. Unlike channel
                                            ' 0, the nulls and trailing spaces are kept here.
                                            Dim Reg0 As String = Chr(CommPort.Register(13, 0))
                                            Dim Reg1 As String = Chr(CommPort.Register(13, 1))
                                            Dim Reg2 As String = Chr(CommPort.Register(13, 2))
                                            Dim Reg3 As String = Chr(CommPort.Register(13, 3))
                                            Dim Reg4 As String = Chr(CommPort.Register(13, 4))
                                            Dim Reg5 As String = Chr(CommPort.Register(13, 5))
                                            Dim Reg6 As String = Chr(CommPort.Register(13, 6))
                                            Dim Reg7 As String = Chr(CommPort.Register(13, 7))
                                            Dim Reg8 As String = Chr(CommPort.Register(13, 8))
                                            Dim Reg9 As String = Chr(CommPort.Register(13, 9))


                                            ' The ten words above are read whether or not the
                                            ' profile is loaded. Only the matching and grid writes
                                            ' below depend on F4ProfileLoaded.
                                            If ControlMain.F4ProfileLoaded = False Then

                                                Dim MustRepeat As String = Reg0 + Reg1 + Reg2 + Reg3 + Reg4 + Reg5 + Reg6 + Reg7 + Reg8 + Reg9
                                                Dim IntRepeat As Integer = 0
                                                ' The search runs only when nothing is selected.
                                                ' Unlike channel 0, a selection already made is
                                                ' never replaced here by a later match.
                                                If ControlMain.ProfileCmBx.SelectedIndex = -1 Then
                                                    For IntRepeat = 0 To ControlMain.ProfileCmBx.Items.Count - 1
                                                        ' Matching is a substring test on the raw ten
                                                        ' characters, so any padding the controller sends
                                                        ' must also appear in the item text. The first item
                                                        ' that contains it wins.
                                                        If ControlMain.ProfileCmBx.Items(IntRepeat).ToString.Contains(MustRepeat) = True Then
                                                            ControlMain.ProfileCmBx.SelectedIndex = IntRepeat
                                                            ControlMain.ProfileCmBx.SelectionLength = 0
                                                            Exit For
                                                        End If
                                                    Next
                                                End If

                                                Try

                                                    ' When the list has items but none is selected,
                                                    ' neither write runs and the cell keeps its last
                                                    ' value.
                                                    If ControlMain.ProfileCmBx.Items.Count > 0 Then
                                                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = ControlMain.ProfileCmBx.SelectedItem.ToString
                                                        End If
                                                    Else
                                                        ' With an empty list, the raw ten characters go to
                                                        ' the grid, padding included.
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = MustRepeat
                                                    End If
                                                Catch
                                                End Try

                                            End If
                                            ' This copy runs whether or not the profile is loaded,
                                            ' so the grid keeps following the selection after
                                            ' decoding stops.
                                            If ControlMain.ProfileCmBx.Items.Count > 0 Then
                                                If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = ControlMain.ProfileCmBx.SelectedItem.ToString
                                                End If
                                            End If


                                        Catch
                                        End Try
                                    End If

                                ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                                    ' Channel numbers above 9 read nothing here and only mirror
                                    ' the current selection into the grid.
                                    If ControlMain.ProfileCmBx.Items.Count > 0 Then
                                        If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = ControlMain.ProfileCmBx.SelectedItem.ToString
                                        End If
                                    End If
                                End If
                            End If
                            ' Block 13 sets its own flag even when the decode above failed or was
                            ' skipped.
                            MainStartup.SerialComsDone97 = True

                        Case 14
                            ' LastSerialComs is set here a second time in the same call, to the
                            ' same row and under the same Connection test as at the top.
                            If CommPort.Connection <> 0 Then
                                MainStartup.LastSerialComs = RowNum + 1
                            End If

                            ' NewStatus is read once, before the debounce, and used both for the
                            ' test and for the display.
                            Dim NewStatus As Short = CommPort.Register(14, 0)

                            ' Tmp14 is built exactly like Tmp, which already had to equal RowNum +
                            ' 1, so the case taken below always belongs to this row. For example,
                            ' RowNum 0 uses the "1" counter and status.
                            Dim Tmp14 As String = ControlMain.Name.Replace("ControlMain", "")


                            ' Counter stays 0 unless a new status is pending. Only Counter 0 lets
                            ' the status display below update.
                            Dim Counter As Short = 0
                            ' Names outside "1" to "12" match no case, so those rows are never
                            ' debounced.
                            Select Case Tmp14

                                Case "1"
                                    ' A status different from the stored one must be read three
                                    ' times before it is accepted. Take a stored 149 and reads of
                                    ' 146. The first two calls raise the counter to 1 and then 2
                                    ' and skip the display. The third call brings it to 3, stores
                                    ' 146, resets the counter and updates the display. The counter
                                    ' is not cleared when a read matches the stored value again,
                                    ' so the three differing reads need not be consecutive. While
                                    ' the read matches the stored status, the display updates on
                                    ' every call.
                                    If NewStatus <> MainStartup.ProfileStatus1 Then
                                        MainStartup.ProfileStatCntr1 += 1
                                        Counter = MainStartup.ProfileStatCntr1
                                    End If
                                    ' This test also runs when the read matched, but the counter
                                    ' can only reach 3 straight after an increment, because
                                    ' reaching 3 resets it to 0 at once.
                                    If MainStartup.ProfileStatCntr1 = 3 Then
                                        MainStartup.ProfileStatCntr1 = 0
                                        Counter = 0
                                        ' The count does not need the same new value each time.
                                        ' Against a stored 149, reads of 146, 251 and 146 also
                                        ' reach 3, and the third read, 146, is stored.
                                        MainStartup.ProfileStatus1 = NewStatus
                                    End If
                                ' Rows 2 to 12 repeat the row 1 steps with their own counter and
                                ' stored status fields, so one controller's pending change never
                                ' holds back another's display.
                                Case "2"
                                    If NewStatus <> MainStartup.ProfileStatus2 Then
                                        MainStartup.ProfileStatCntr2 += 1
                                        Counter = MainStartup.ProfileStatCntr2
                                    End If
                                    If MainStartup.ProfileStatCntr2 = 3 Then
                                        MainStartup.ProfileStatCntr2 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus2 = NewStatus
                                    End If
                                Case "3"
                                    If NewStatus <> MainStartup.ProfileStatus3 Then
                                        MainStartup.ProfileStatCntr3 += 1
                                        Counter = MainStartup.ProfileStatCntr3
                                    End If
                                    If MainStartup.ProfileStatCntr3 = 3 Then
                                        MainStartup.ProfileStatCntr3 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus3 = NewStatus
                                    End If
                                Case "4"
                                    If NewStatus <> MainStartup.ProfileStatus4 Then
                                        MainStartup.ProfileStatCntr4 += 1
                                        Counter = MainStartup.ProfileStatCntr4
                                    End If
                                    If MainStartup.ProfileStatCntr4 = 3 Then
                                        MainStartup.ProfileStatCntr4 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus4 = NewStatus
                                    End If
                                Case "5"
                                    If NewStatus <> MainStartup.ProfileStatus5 Then
                                        MainStartup.ProfileStatCntr5 += 1
                                        Counter = MainStartup.ProfileStatCntr5
                                    End If
                                    If MainStartup.ProfileStatCntr5 = 3 Then
                                        MainStartup.ProfileStatCntr5 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus5 = NewStatus
                                    End If
                                Case "6"
                                    If NewStatus <> MainStartup.ProfileStatus6 Then
                                        MainStartup.ProfileStatCntr6 += 1
                                        Counter = MainStartup.ProfileStatCntr6
                                    End If
                                    If MainStartup.ProfileStatCntr6 = 3 Then
                                        MainStartup.ProfileStatCntr6 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus6 = NewStatus
                                    End If
                                Case "7"
                                    If NewStatus <> MainStartup.ProfileStatus7 Then
                                        MainStartup.ProfileStatCntr7 += 1
                                        Counter = MainStartup.ProfileStatCntr7
                                    End If
                                    If MainStartup.ProfileStatCntr7 = 3 Then
                                        MainStartup.ProfileStatCntr7 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus7 = NewStatus
                                    End If
                                Case "8"
                                    If NewStatus <> MainStartup.ProfileStatus8 Then
                                        MainStartup.ProfileStatCntr8 += 1
                                        Counter = MainStartup.ProfileStatCntr8
                                    End If
                                    If MainStartup.ProfileStatCntr8 = 3 Then
                                        MainStartup.ProfileStatCntr8 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus8 = NewStatus
                                    End If
                                Case "9"
                                    If NewStatus <> MainStartup.ProfileStatus9 Then
                                        MainStartup.ProfileStatCntr9 += 1
                                        Counter = MainStartup.ProfileStatCntr9
                                    End If
                                    If MainStartup.ProfileStatCntr9 = 3 Then
                                        MainStartup.ProfileStatCntr9 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus9 = NewStatus
                                    End If
                                Case "10"
                                    If NewStatus <> MainStartup.ProfileStatus10 Then
                                        MainStartup.ProfileStatCntr10 += 1
                                        Counter = MainStartup.ProfileStatCntr10
                                    End If
                                    If MainStartup.ProfileStatCntr10 = 3 Then
                                        MainStartup.ProfileStatCntr10 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus10 = NewStatus
                                    End If
                                Case "11"
                                    If NewStatus <> MainStartup.ProfileStatus11 Then
                                        MainStartup.ProfileStatCntr11 += 1
                                        Counter = MainStartup.ProfileStatCntr11
                                    End If
                                    If MainStartup.ProfileStatCntr11 = 3 Then
                                        MainStartup.ProfileStatCntr11 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus11 = NewStatus
                                    End If
                                Case "12"
                                    If NewStatus <> MainStartup.ProfileStatus12 Then
                                        MainStartup.ProfileStatCntr12 += 1
                                        Counter = MainStartup.ProfileStatCntr12
                                    End If
                                    If MainStartup.ProfileStatCntr12 = 3 Then
                                        MainStartup.ProfileStatCntr12 = 0
                                        Counter = 0
                                        MainStartup.ProfileStatus12 = NewStatus
                                    End If
                            End Select


                            Dim DataRows As Integer = MainStartup.DataGridView1.Rows.Count
                            ' Off Line rows and rows with a pending status change skip all block
                            ' 14 display work, including the timing label. The done flag below is
                            ' still set for them.
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" And Counter = 0 Then


                                ' Channel 4 and channels 11 and up match no branch. They skip the
                                ' timing label and the status display and only set the done flag.
                                If SetupInfoTemp.F4ChannelNumber = 0 Then

                                    ' FastChart shows the milliseconds between two accepted block
                                    ' 14 updates for this controller, then the count restarts for
                                    ' the next interval.
                                    ControlMain.StopWatch7.Stop()
                                    ' ElapsedMilliseconds is taken after Stop, so the value shown
                                    ' is the full interval up to this call. For example, accepted
                                    ' updates at 0 ms and 1250 ms show "1250".
                                    Dim timeMS7 As Long = ControlMain.StopWatch7.ElapsedMilliseconds
                                    FastChart.Time2Lbl.Text = timeMS7.ToString
                                    ' Restart zeroes the stopwatch and starts it again in one
                                    ' step. Calls held back by a pending status change never reach
                                    ' this code, so their time is added to the next interval
                                    ' shown.
                                    ControlMain.StopWatch7.Restart()

                                    If SetupInfoTemp.ProfileUsed = True Then
                                        Try
                                            ' Calendar and unlisted codes update the grid and the
                                            ' detail label but leave FastChart's status label as
                                            ' it was.
                                            Select Case NewStatus
                                                Case 149
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                                    ControlMain.ProfileStatusValue1.Text = "Running"
                                                    FastChart.ProfileStatusValue1.BackColor = Color.Lime
                                                    FastChart.ProfileStatusValue1.Text = "Running"
                                                Case 146
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                                    ControlMain.ProfileStatusValue1.Text = "Paused"
                                                    FastChart.ProfileStatusValue1.BackColor = Color.Yellow
                                                    FastChart.ProfileStatusValue1.Text = "Paused"
                                                Case 251
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Idle"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                    ControlMain.ProfileStatusValue1.Text = "Idle"
                                                    FastChart.ProfileStatusValue1.BackColor = Color.White
                                                    FastChart.ProfileStatusValue1.Text = "Idle"
                                                ' Terminated and Completed change the detail and
                                                ' FastChart labels only while ControlMain.Isloaded
                                                ' is True. The grid part of Terminated depends on
                                                ' MainStartup.Isloaded instead.
                                                Case 253
                                                    If ControlMain.Isloaded = True Then
                                                        ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                        ControlMain.ProfileStatusValue1.Text = "Terminated"
                                                        FastChart.ProfileStatusValue1.BackColor = Color.White
                                                        FastChart.ProfileStatusValue1.Text = "Terminated"
                                                    End If
                                                    If MainStartup.Isloaded = True Then
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Terminated"
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    End If
                                                Case 252
                                                    If ControlMain.Isloaded = True Then
                                                        ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                        ControlMain.ProfileStatusValue1.Text = "Completed"
                                                        FastChart.ProfileStatusValue1.BackColor = Color.White
                                                        FastChart.ProfileStatusValue1.Text = "Completed"
                                                    End If
                                                    ' Unlike Terminated, Completed writes the grid
                                                    ' whenever the grid has rows, without checking
                                                    ' MainStartup.Isloaded.
                                                    If MainStartup.DataGridView1.Rows.Count > 0 Then
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Completed"
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Blue
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.White
                                                    End If
                                                Case 1783
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                    ControlMain.ProfileStatusValue1.Text = "Calendar"
                                                    If MainStartup.DataGridView1.Rows.Count > 0 Then
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Calendar"
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    End If

                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Calendar"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                Case Else
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                    ControlMain.ProfileStatusValue1.Text = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            End Select
                                        Catch
                                        End Try
                                    Else
                                        ' Without a profile, only the grid cell changes. The
                                        ' detail and FastChart labels keep their last status, and
                                        ' the total time below is still read.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "NA"

                                        ' Only the back colour is reset here. The fore colour
                                        ' stays as the last decoded status left it, for example
                                        ' white after Completed.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                    End If

                                    ' Total time has hours at offset 4 and minutes at 2, with no
                                    ' seconds, so 5 hours and 30 minutes display as "05:30:--".
                                    Dim intProfileMin As String = String.Format("{0:00}", CommPort.Register(14, 2))
                                    Dim intProfileHr As String = String.Format("{0:00}", CommPort.Register(14, 4))
                                    ControlMain.TotalTimeRaimLbl.Text = intProfileHr & ":" & intProfileMin & ":--"
                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = intProfileHr & ":" & intProfileMin & ":--"
                                    Catch
                                    End Try

                                ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then

                                    ' Channels 1 to 3, and any negative channel number, use the
                                    ' same stopwatch timing as channel 0.
                                    ControlMain.StopWatch7.Stop()
                                    Dim timeMS7 As Long = ControlMain.StopWatch7.ElapsedMilliseconds
                                    FastChart.Time2Lbl.Text = timeMS7.ToString
                                    ControlMain.StopWatch7.Restart()
                                    Try
                                        ' This range decodes the status whether or not ProfileUsed
                                        ' is set.
                                        Select Case NewStatus
                                            ' Status 0 shows Terminated when
                                            ' ControlMain.StopStartFlag is True and Completed
                                            ' otherwise. Blocks 8 and 11 read this text on later
                                            ' calls to blank the step number, step type and step
                                            ' time.
                                            Case 0
                                                ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                FastChart.ProfileStatusValue1.BackColor = Color.White
                                                ' So status 0 with StopStartFlag True gives a yellow
                                                ' "Terminated" cell, and with it False a blue
                                                ' "Completed" cell with white text.
                                                If ControlMain.StopStartFlag = True Then
                                                    ControlMain.ProfileStatusValue1.Text = "Terminated"
                                                    FastChart.ProfileStatusValue1.Text = "Terminated"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Terminated"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                Else
                                                    ControlMain.ProfileStatusValue1.Text = "Completed"
                                                    FastChart.ProfileStatusValue1.Text = "Completed"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Completed"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Blue
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.White
                                                End If
                                            ' Pre-Run shows as a white grid cell and a white
                                            ' detail label, the same look that Idle has for
                                            ' channel 0.
                                            Case 1
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Pre-Run"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                ControlMain.ProfileStatusValue1.Text = "Pre-Run"
                                                FastChart.ProfileStatusValue1.BackColor = Color.White
                                                FastChart.ProfileStatusValue1.Text = "Pre-Run"
                                            Case 2
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                                ControlMain.ProfileStatusValue1.Text = "Running"
                                                FastChart.ProfileStatusValue1.BackColor = Color.Lime
                                                FastChart.ProfileStatusValue1.Text = "Running"
                                            Case 3
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                                ControlMain.ProfileStatusValue1.Text = "Paused"
                                                FastChart.ProfileStatusValue1.BackColor = Color.Yellow
                                                FastChart.ProfileStatusValue1.Text = "Paused"
                                            Case Else
                                                ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                ControlMain.ProfileStatusValue1.Text = "Unknown"
                                                FastChart.ProfileStatusValue1.BackColor = Color.White
                                                FastChart.ProfileStatusValue1.Text = "Unknown"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                        End Select
                                    Catch
                                    End Try
                                    ' Channels 1 to 3 have no total time, so the grid shows "NA".
                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = "NA"
                                    Catch
                                    End Try
                                ElseIf SetupInfoTemp.F4ChannelNumber > 4 And SetupInfoTemp.F4ChannelNumber < 11 Then
                                    ' The step number, status and active profile for this range
                                    ' are read inside one Try. A failure part way through leaves
                                    ' the later displays on their previous values.
                                    If SetupInfoTemp.ProfileUsed = True Then
                                        Dim ItemName As String = ControlMain.Name
                                        Try
                                            ' For channels 5 to 10 the step number is offset 4 of
                                            ' block 14, reduced to its last digit for values 10 to
                                            ' 39, so 23 shows as 3. Values below 10 or from 40 up
                                            ' are shown unchanged.
                                            Dim Temp14 As Integer = CommPort.Register(14, 4)
                                            If Temp14 > 9 And Temp14 < 20 Then
                                                Temp14 -= 10
                                            ElseIf Temp14 > 19 And Temp14 < 30 Then
                                                Temp14 -= 20
                                            ElseIf Temp14 > 29 And Temp14 < 40 Then
                                                Temp14 -= 30
                                            End If
                                            ControlMain.StepNumber.Text = Temp14
                                            Profile1.StepLbl.Text = ControlMain.StepNumber.Text

                                            MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = ControlMain.StepNumber.Text
                                            ' Offset 0 of block 14 is read again here, and this
                                            ' second read decides the display. The debounce above
                                            ' used the first read.
                                            NewStatus = CommPort.Register(14, 0)

                                            ' Only three codes are mapped for this range, and
                                            ' FastChart's status label is never written here.
                                            Select Case NewStatus
                                                Case 146
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                                    ControlMain.ProfileStatusValue1.Text = "Paused"
                                                ' Code 62 shows "Off" in the grid but "Idle" in the
                                                ' detail window.
                                                Case 62
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Off"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                    ControlMain.ProfileStatusValue1.Text = "Idle"
                                                Case 149
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                                    ControlMain.ProfileStatusValue1.Text = "Running"
                                                Case Else
                                                    ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                    ControlMain.ProfileStatusValue1.Text = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            End Select
                                            Dim ActProfile As Integer = 0
                                            ' Offset 2 holds the active profile number. A value of
                                            ' 3 shows "Profile 3" and selects the third combo
                                            ' item, index 2. A number past the end of a non-empty
                                            ' list makes SelectedIndex throw, which the Try above
                                            ' absorbs after the grid has been written. Zero or
                                            ' below leaves both untouched.
                                            Dim ActProfileHex As Integer = CommPort.Register(14, 2)
                                            ActProfile = ActProfileHex
                                            If ActProfile > 0 Then
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = "Profile " & ActProfile.ToString
                                                If ControlMain.ProfileCmBx.Items.Count > 0 Then ControlMain.ProfileCmBx.SelectedIndex = ActProfile - 1

                                            End If

                                        Catch
                                        End Try
                                    Else
                                        ' Without a profile, the step number and status cells show
                                        ' "NA", but the active profile cell keeps its last value.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = "NA"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "NA"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                    End If
                                    ' Channels 5 to 10 always show "NA" for total time.
                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = "NA"
                                    Catch
                                    End Try

                                End If
                            End If

                            MainStartup.SerialComsDone14 = True
                        Case 15
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                ' Block 15 is decoded only for channel 0 and channel numbers above
                                ' 9. For channels 1 to 3, the second alarm word comes from block 6
                                ' instead.
                                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then


                                    ' Block 15 uses the same codes as block 6, applied to
                                    ' AlarmStatus2 and AlarmStat2. Start Up and Blocked here write
                                    ' Safe unless the grid already shows Alarm, and this holds for
                                    ' channel 0 as well.
                                    Select Case CommPort.Register(15, 0)
                                        Case 7 'High Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "High Process"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "High Process"
                                            ControlMain.AlarmStat2 = "High Process"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                        Case 8 'Low Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Low Process"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Low Process"
                                            ControlMain.AlarmStat2 = "Low Process"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        ' The ten-label check reads AlarmStatus1 as block 6 last
                                        ' left it. A Safe second word clears the row only if block
                                        ' 6 has also reported a state that counts as non-alarm.
                                        Case 61 'Safe Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.ForestGreen
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Safe"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.ForestGreen
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Safe"
                                            ControlMain.AlarmStat2 = "Safe"
                                            If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then
                                                Try
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                Catch
                                                End Try
                                            End If
                                        Case 88 'Start Up Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.White
                                            ControlMain.AlarmStatus2.ForeColor = Color.Black
                                            ControlMain.AlarmStatus2.Text = "Start Up"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.White
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus2.Text = "Start Up"
                                            ControlMain.AlarmStat2 = "Start Up"
                                            Try
                                                If MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value <> "Alarm" Then
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                End If
                                            Catch
                                            End Try
                                        Case 12 'Blocked Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.White
                                            ControlMain.AlarmStatus2.ForeColor = Color.Black
                                            ControlMain.AlarmStatus2.Text = "Blocked"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.White
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus2.Text = "Blocked"
                                            ControlMain.AlarmStat2 = "Blocked"
                                            Try
                                                If MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value <> "Alarm" Then
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                                End If
                                            Catch
                                            End Try
                                        Case 28 'Error Bound Alarm Status 2
                                            ControlMain.AlarmStatus2.BackColor = Color.Red
                                            ControlMain.AlarmStatus2.ForeColor = Color.White
                                            ControlMain.AlarmStatus2.Text = "Error"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.Red
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                            AlarmForm1.AlarmStatus2.Text = "Error"
                                            ControlMain.AlarmStat2 = "Error"
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        Case Else ' Not an F4
                                            ControlMain.AlarmStatus2.BackColor = Color.White
                                            ControlMain.AlarmStatus2.ForeColor = Color.Black
                                            ControlMain.AlarmStatus2.Text = "Unknown"
                                            AlarmForm1.AlarmStatus2.BackColor = Color.White
                                            AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                            AlarmForm1.AlarmStatus2.Text = "Unknown"
                                            ControlMain.AlarmStat2 = "Unknown"
                                    End Select
                                End If
                            End If
                            ' For channels 5 to 10 without a profile, block 15 ends the cycle on
                            ' its own, whether or not the row is Off Line. The done flags are not
                            ' reset on this path.
                            If SetupInfoTemp.ProfileUsed = False And SetupInfoTemp.F4ChannelNumber > 4 And SetupInfoTemp.F4ChannelNumber < 11 Then
                                SerialComsFinished = True

                            End If
                            MainStartup.SerialComsDone15 = True
                        Case 16
                            ' Unlike blocks 6 and 15, this block has no channel test, so the limit
                            ' word is decoded for every channel number on an on-line row.
                            If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                                ' The limit word sets LimitStatus1 in both the detail window and
                                ' the Limit window.
                                Select Case CommPort.Register(16, 0)
                                    Case 51 'High Limit Status 2
                                        ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                        ControlMain.LimitStatus1.ForeColor = Color.White
                                        ControlMain.LimitStatus1.Text = "High Limit"
                                        Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                        Limit.LimitStatusLbl1.ForeColor = Color.White
                                        Limit.LimitStatusLbl1.Text = "High Limit"
                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try
                                    Case 52 'Low Limit Status 2
                                        ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                        ControlMain.LimitStatus1.ForeColor = Color.White
                                        ControlMain.LimitStatus1.Text = "Low Limit"
                                        Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                        Limit.LimitStatusLbl1.ForeColor = Color.White
                                        Limit.LimitStatusLbl1.Text = "Low Limit"
                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    ' No block in this method writes LimitStatus2, so the check
                                    ' below depends on whatever text that label already holds.
                                    Case 61 'Safe Limit Status 2
                                        ControlMain.LimitStatus1.BackColor = Color.ForestGreen
                                        ControlMain.LimitStatus1.ForeColor = Color.White
                                        ControlMain.LimitStatus1.Text = "Safe"
                                        Limit.LimitStatusLbl1.BackColor = Color.ForestGreen
                                        Limit.LimitStatusLbl1.ForeColor = Color.White
                                        Limit.LimitStatusLbl1.Text = "Safe"
                                        If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                        End If


                                    ' Error and Off update only the labels, and the grid cell
                                    ' keeps its last value. Off still counts as non-alarm in the
                                    ' Safe check, while Error and Unknown keep the row from
                                    ' returning to Safe.
                                    Case 28 'Error Bound Setpoint Status 2
                                        ' On the limit labels, Error uses DarkRed, the same colour
                                        ' as a high or low limit, whereas the alarm labels use Red
                                        ' for Error.
                                        ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                        ControlMain.LimitStatus1.ForeColor = Color.White
                                        ControlMain.LimitStatus1.Text = "Error"
                                        Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                        Limit.LimitStatusLbl1.ForeColor = Color.White
                                        Limit.LimitStatusLbl1.Text = "Error"
                                    Case 62 'Off Setpoint Status 2
                                        ControlMain.LimitStatus1.BackColor = Color.White
                                        ControlMain.LimitStatus1.ForeColor = Color.Black
                                        ControlMain.LimitStatus1.Text = "Off"
                                        Limit.LimitStatusLbl1.BackColor = Color.White
                                        Limit.LimitStatusLbl1.ForeColor = Color.Black
                                        Limit.LimitStatusLbl1.Text = "Off"

                                    Case Else ' Not an F4
                                        ControlMain.LimitStatus1.BackColor = Color.White
                                        ControlMain.LimitStatus1.ForeColor = Color.Black
                                        ControlMain.LimitStatus1.Text = "Unknown"
                                        Limit.LimitStatusLbl1.BackColor = Color.White
                                        Limit.LimitStatusLbl1.ForeColor = Color.Black
                                        Limit.LimitStatusLbl1.Text = "Unknown"
                                End Select
                            End If
                            MainStartup.SerialComsDone16 = True
                    End Select
                    ' The end of the cycle is tested here only for channel 0. Channels 5 to 10
                    ' without a profile finish in block 15. No other channel setup sets
                    ' SerialComsFinished in this method.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' The seven flags are shared MainStartup fields, not per-row ones, so a
                        ' block from any row counts toward the cycle. All of them are cleared
                        ' before SerialComsFinished is raised, so the next cycle starts from
                        ' nothing. The block 13 flag is not required.
                        If MainStartup.SerialComsDone11 = True And MainStartup.SerialComsDone7 = True And MainStartup.SerialComsDone14 = True And MainStartup.SerialComsDone15 = True And MainStartup.SerialComsDone6 = True And MainStartup.SerialComsDone8 = True And MainStartup.SerialComsDone16 = True Then
                            ' The seven flags are cleared in the same call that finds the last one
                            ' set, so the block that completes a cycle does not count toward the
                            ' next cycle.
                            MainStartup.SerialComsDone11 = False
                            MainStartup.SerialComsDone7 = False
                            MainStartup.SerialComsDone14 = False
                            MainStartup.SerialComsDone15 = False
                            MainStartup.SerialComsDone16 = False
                            MainStartup.SerialComsDone6 = False
                            MainStartup.SerialComsDone8 = False
                            ' SerialComsFinished is ByRef, so this True reaches the caller's own
                            ' variable. Nothing in this method sets it back to False.
                            SerialComsFinished = True
                        End If

                    End If

                End If
            End If


        Catch ex As Exception
            ' Each failing call shows its own message box and returns without setting the done
            ' flag for the block it was handling.
            MessageBox.Show(ex.Message)
        End Try


    End Sub
End Class
