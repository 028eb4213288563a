''' <summary>
''' Shared helper with no state of its own. Every result is written into the forms passed in, into
''' MainStartup by its type name and into My.Forms.Limit. It sets control properties directly, so it
''' must run on the thread that created those controls.
''' </summary>
Public Class ProfileGUI
    ''' <summary>
    ''' Decodes the register block named by EventHandle (6, 7, 8, 11, 13, 14, 15 or 16; any other
    ''' value does nothing). It shows the result on the panel, in grid row RowNum, on the alarm form
    ''' and on the limit form. SetupInfoTemp.F4ChannelNumber picks the register layout: 0, non-zero
    ''' below 4, or above 9. Each case treats 4 to 9 in its own way. An exception not caught by an
    ''' inner Try ends the whole update at the outer Catch. Fields after the failing one then keep
    ''' the previous poll's values.
    ''' </summary>
    Public Shared Sub UpdateProfileStatus(ByVal CommPort As AxMBAXPLib.AxMbaxp, ByVal EventHandle As Int16, ByVal RowNum As Int16, ByVal ProfileTime1 As Profile.Utility.ProfileTimes, ByVal AlarmState As Alarm, ByVal ControlMain As Main1, ByVal AlarmForm1 As Alarm1, SetupInfoTemp As SetupInfo)
        Dim _Units As String = ControlMain.Units
        ' temp is an Int16, so each register value assigned to it is narrowed. Under VB's
        ' conversion rules, a value outside -32768 to 32767 would raise an OverflowException on
        ' assignment, and that ends the whole update.
        Dim temp As Int16
        ' temp2 holds the alarm 1 code for case 14 on every layout. As an Int16 it can hold the
        ' -32000 code that the layouts 1 to 3 branch tests.
        Dim temp2 As Int16

        ' Every Select path runs inside this Try, so the method returns normally to its caller
        ' even when something fails. A failure shows up only as fields that kept their previous
        ' text.
        Try

            ' Nothing is decoded unless ControlMain.EventNotFound is True and EventHandle is
            ' non-zero.
            If ControlMain.EventNotFound And EventHandle <> 0 Then
                ' Each call decodes exactly one register block, the one named by EventHandle. Each
                ' case reads only Register(n, ...) where n equals its own case number. Refreshing
                ' the whole display therefore takes one call per block. A handle with no Case
                ' here, such as 9, 10 or 12, passes through the Select without touching anything.
                Select Case EventHandle

                    ' Block 6 carries the profile status on every layout. It also holds the total
                    ' time on channel 0, or the step and profile numbers above 9. Layouts 4 to 9
                    ' match none of the three branches below, so for them this case reads the
                    ' status register and then changes nothing.
                    Case 6

                        ' The status is read before the off-line check. Only the channel 0 and
                        ' below-4 branches use this value; the above-9 branch reads the register
                        ' again.
                        temp = CommPort.Register(6, 0)
                        ' Rows whose NetworkAddress cell reads "Off Line" are skipped and keep
                        ' their last shown values. This row lookup is outside any inner Try, so a
                        ' RowNum past the last row ends the update through the outer Catch.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            ' Channel 0 uses the large status codes 149, 146, 251, 253, 252 and
                            ' 1783. For each code the grid cell and the panel label get the same
                            ' text, though not always the same colour.
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                ' Failures inside the status Select are swallowed here. The
                                ' total-time read that follows therefore still runs even when a
                                ' grid or label write threw.
                                Try
                                    Select Case temp
                                        ' Running is the one status painted lime, on both the grid
                                        ' cell and the panel label. The below-4 and above-9
                                        ' branches use the same lime for their own Running codes.
                                        Case 149  ' Running
                                            ' Cells are found by column name, so every name used
                                            ' in this method must match a column of DataGridView1.
                                            ' A missing name throws, and the nearest enclosing
                                            ' Catch takes over.
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                            ControlMain.ProfileStatusValue1.Text = "Running"

                                        ' Paused is yellow on both views, with black text in the
                                        ' grid.
                                        Case 146  ' Paused
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                            ControlMain.ProfileStatusValue1.Text = "Paused"

                                        ' Idle is white on both views. Channel 0 has a dedicated
                                        ' code for it, while above 9 the panel text Idle comes
                                        ' from code 62.
                                        Case 251  ' Idle
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Idle"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Idle"

                                        Case 253  ' Terminated
                                            ' Terminated writes each view only when that form
                                            ' reports Isloaded. The other codes write both views
                                            ' without that check.
                                            If ControlMain.Isloaded Then
                                                ' Terminated shows white on the panel but yellow in
                                                ' the grid, so the two views differ in colour for
                                                ' this status.
                                                ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                ControlMain.ProfileStatusValue1.Text = "Terminated"
                                            End If
                                            If MainStartup.Isloaded Then
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Terminated"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            End If
                                        ' Completed is the only status the grid shows as white
                                        ' text on blue. The panel label stays white.
                                        Case 252  ' Completed
                                            If ControlMain.Isloaded Then
                                                ControlMain.ProfileStatusValue1.BackColor = Color.White
                                                ControlMain.ProfileStatusValue1.Text = "Completed"
                                            End If
                                            ' This only checks that the grid is not empty, not
                                            ' that RowNum is below the row count. An index past
                                            ' the end throws, and the inner Catch skips the rest
                                            ' of the status update.
                                            If MainStartup.DataGridView1.Rows.Count > 0 Then
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Completed"
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Blue
                                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.White
                                                End If

                                        ' Code 1783 is shown on both views in white, with the text
                                        ' spelled "Calandar" exactly as written here.
                                        Case 1783
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Calandar"
                                            If MainStartup.DataGridView1.Rows.Count > 0 Then
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Calandar"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            End If
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Calandar"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black

                                        ' Any code not listed, including the small codes 0 to 3
                                        ' used by the below-4 layout, shows Unknown in white on
                                        ' both views.
                                        Case Else  ' Unknown
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black

                                    End Select
                                Catch
                                End Try
                                ' Register(6, 4) is shown first and Register(6, 2) second, with no
                                ' seconds field, which appears as "--". {0:00} pads to two digits:
                                ' 5 and 7 give "05:07:--". Values of 100 or more keep all their
                                ' digits. The label write is outside a Try, so a failure here ends
                                ' the whole update.
                                Dim http As String = String.Format("{0:00}", CommPort.Register(6, 2))
                                Dim minut As String = String.Format("{0:00}", CommPort.Register(6, 4))
                                ControlMain.TotalTimeRaimLbl.Text = minut + ":" + http + ":" + "--"
                                Try
                                    ' The grid gets the same hours:minutes:-- text as the panel
                                    ' label. A failed grid write is swallowed here, so only the
                                    ' grid cell is left stale.
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = (minut + ":" + http + ":" + "--").ToString()
                                    Dim TempBtn As DataGridViewCell = MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime")
                                Catch
                                End Try
                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then

                                ' This layout reports status as the small codes 0 to 3, not the
                                ' codes used on channel 0. Total time is not read for it.
                                Try
                                    ' temp still holds the value read from Register(6, 0) before
                                    ' the off-line check. This branch reads no further status
                                    ' register.
                                    Select Case temp
                                        ' Code 0 means Terminated on this layout. The panel label
                                        ' is white and the grid cell yellow, the same colours
                                        ' channel 0 uses for its Terminated code 253.
                                        Case 0      ' Terminated
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Terminated"

                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Terminated"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black

                                        ' Pre-Run exists only on this layout and shows white on
                                        ' both views.
                                        Case 1    ' Pre-Run
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Pre-Run"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Pre-Run"

                                        ' Running is code 2 here instead of 149. The texts and
                                        ' colours match the channel 0 Running case.
                                        Case 2    ' Running
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                            ControlMain.ProfileStatusValue1.Text = "Running"

                                        ' Paused is code 3 here instead of 146, with the same
                                        ' yellow on both views.
                                        Case 3   ' Paused
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                            ControlMain.ProfileStatusValue1.Text = "Paused"

                                        ' Any code above 3 lands here and shows Unknown, including
                                        ' the channel 0 codes such as 149 or 146.
                                        Case Else  ' Unknown
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                    End Select

                                Catch
                                End Try

                                ' This is a separate Try, so "NA" is written even when the status
                                ' update above failed.
                                Try
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = "NA"
                                Catch
                                End Try

                            ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                                ' One Try spans the step, status and profile reads. A single
                                ' failure therefore skips everything after it in this branch, up
                                ' to the separate NA write below.
                                Try

                                    ' On the layout above 9, block 6 holds the step number at
                                    ' offset 4, the status at 0 and the profile number at 2.
                                    ' Channel 0 uses the same offsets for other values.
                                    Dim _temp As Int32 = CommPort.Register(6, 4)

                                    ' On the layout above 9 the three range checks fold the raw
                                    ' step value into 0 to 9. They run one after another: 15
                                    ' becomes 5, 27 becomes 7 and 38 becomes 8. Values below 10,
                                    ' or 40 and over, pass through unchanged. A folded value is
                                    ' always under 10, so no later check can fold it again.
                                    If _temp > 9 And _temp < 20 Then
                                        _temp = _temp - 10
                                    End If

                                    If _temp > 19 And _temp < 30 Then
                                        _temp = _temp - 20
                                    End If

                                    If _temp > 29 And _temp < 40 Then
                                        _temp = _temp - 30
                                    End If

                                    ' The Int32 becomes text when assigned to the label. A folded
                                    ' 27 shows as "7", and an unfolded 45 shows as "45".
                                    ControlMain.StepNumber.Text = _temp

                                    ' The grid copies the label text rather than the number, which
                                    ' keeps the two views equal.
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = ControlMain.StepNumber.Text

                                    ' Only this fresh read decides the status shown on this
                                    ' layout. The value read before the off-line check plays no
                                    ' part here.
                                    temp = CommPort.Register(6, 0)

                                    ' This layout knows three status codes: 146 Paused, 62 Off and
                                    ' 149 Running. It has no code that produces Completed,
                                    ' Terminated or Calandar.
                                    Select Case temp

                                        ' Paused uses the same code, 146, and the same yellow as
                                        ' on channel 0.
                                        Case 146 ' Paused
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Paused"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Yellow
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Yellow
                                            ControlMain.ProfileStatusValue1.Text = "Paused"

                                        ' For code 62 the grid shows "Off" and the panel shows
                                        ' "Idle". Any comparison against either text must use that
                                        ' view's word.
                                        Case 62 ' Off
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Off"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Idle"

                                        ' Running uses 149 and lime, as on channel 0.
                                        Case 149 ' Running
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Running"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.Lime
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black
                                            ControlMain.ProfileStatusValue1.BackColor = Color.Lime
                                            ControlMain.ProfileStatusValue1.Text = "Running"

                                        ' Any other code, including channel 0's 251 Idle, shows
                                        ' Unknown on both views here.
                                        Case Else
                                            ControlMain.ProfileStatusValue1.BackColor = Color.White
                                            ControlMain.ProfileStatusValue1.Text = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Value = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ProfileStatus").Style.ForeColor = Color.Black

                                    End Select

                                    Dim Step1 As Int32 = 0

                                    ' Step1 is an Int32, so the profile number read from offset 2
                                    ' is not narrowed to Int16 the way temp is.
                                    Step1 = CommPort.Register(6, 2)

                                    ' Profile numbers start at 1: profile n selects combo index n
                                    ' - 1, so 3 selects index 2. Zero or a negative number leaves
                                    ' both the grid and the combo unchanged. A number beyond the
                                    ' item count makes SelectedIndex throw after the grid cell is
                                    ' written, and the Catch below swallows it.
                                    If Step1 > 0 Then

                                        ' For example, a register value of 4 writes "Profile 4" to
                                        ' the grid and then selects combo index 3.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = "Profile " + Step1.ToString()
                                        ControlMain.ProfileCmBx.SelectedIndex = Step1 - 1
                                    End If

                                Catch
                                End Try

                                ' This is a separate Try, so "NA" is written even when the step or
                                ' status reads above failed.
                                Try
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("TotalTime").Value = "NA"
                                Catch
                                End Try
                            End If
                        End If

                    Case 7
                        ' Case 7 does not check the layout. Event outputs 5 to 8 come from offsets
                        ' 2, 4, 6 and 8 for every F4ChannelNumber. There is no Try here, so an
                        ' exception on one button ends the update and leaves the later buttons
                        ' unchanged.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            temp = CommPort.Register(7, 0)

                            ' temp is reused for each of the four reads, so each Select below sees
                            ' only the value read just before it.
                            temp = CommPort.Register(7, 2)


                            ' The four buttons here and buttons 1 to 4 under channel 0 in case 8
                            ' share one mapping: 62 OFF, 63 ON in green, 1557 NC, anything else
                            ' NA.
                            Select Case temp
                                ' OFF is black text. Only ON changes the colour, to ForestGreen,
                                ' and NC and NA stay black as well.
                                Case 62 '= "Off"
                                    ControlMain.EventBtn5.ForeColor = Color.Black
                                    ControlMain.EventBtn5.Text = "OFF"

                                Case 63 '= "On"
                                    ControlMain.EventBtn5.ForeColor = Color.ForestGreen
                                    ControlMain.EventBtn5.Text = "ON"

                                Case 1557 '= "NC = "No Connect"
                                    ControlMain.EventBtn5.ForeColor = Color.Black
                                    ControlMain.EventBtn5.Text = "NC"

                                Case Else
                                    ControlMain.EventBtn5.ForeColor = Color.Black
                                    ControlMain.EventBtn5.Text = "NA"

                            End Select
                            ' Only ForeColor and Text are set on the event buttons. Their
                            ' BackColor is never changed anywhere in this method.
                            temp = CommPort.Register(7, 4)
                            Select Case temp
                                Case 62 '= "Off"
                                    ControlMain.EventBtn6.ForeColor = Color.Black
                                    ControlMain.EventBtn6.Text = "OFF"

                                Case 63 '= "On"
                                    ControlMain.EventBtn6.ForeColor = Color.ForestGreen
                                    ControlMain.EventBtn6.Text = "ON"

                                Case 1557 '= "NC = "No Connect"
                                    ControlMain.EventBtn6.ForeColor = Color.Black
                                    ControlMain.EventBtn6.Text = "NC"

                                Case Else
                                    ControlMain.EventBtn6.ForeColor = Color.Black
                                    ControlMain.EventBtn6.Text = "NA"

                            End Select

                            ' Event 7 repeats the same four-way mapping on the value at offset 6.
                            temp = CommPort.Register(7, 6)

                            Select Case temp
                                Case 62 '= "Off"
                                    ControlMain.EventBtn7.ForeColor = Color.Black
                                    ControlMain.EventBtn7.Text = "OFF"

                                Case 63 '= "On"
                                    ControlMain.EventBtn7.ForeColor = Color.ForestGreen
                                    ControlMain.EventBtn7.Text = "ON"


                                Case 1557 '= "NC = "No Connect"
                                    ControlMain.EventBtn7.ForeColor = Color.Black
                                    ControlMain.EventBtn7.Text = "NC"

                                Case Else
                                    ControlMain.EventBtn7.ForeColor = Color.Black
                                    ControlMain.EventBtn7.Text = "NA"

                            End Select

                            ' Event 8 is the last button in this case. If its read throws, buttons
                            ' 5 to 7 keep the texts just written.
                            temp = CommPort.Register(7, 8)

                            Select Case temp
                                Case 62 '= "Off"
                                    ControlMain.EventBtn8.ForeColor = Color.Black
                                    ControlMain.EventBtn8.Text = "OFF"

                                Case 63 '= "On"
                                    ControlMain.EventBtn8.ForeColor = Color.ForestGreen
                                    ControlMain.EventBtn8.Text = "ON"

                                Case 1557 '= "NC = "No Connect"
                                    ControlMain.EventBtn8.ForeColor = Color.Black
                                    ControlMain.EventBtn8.Text = "NC"

                                Case Else
                                    ControlMain.EventBtn8.ForeColor = Color.Black
                                    ControlMain.EventBtn8.Text = "NA"

                            End Select

                        End If

                    ' Block 8 carries the current step number, the step type and the event
                    ' outputs. For layouts 4 to 9 this case writes only the grid step number,
                    ' copied from the panel label, because no layout branch below matches them.
                    Case 8
                        ' This done flag is raised before the off-line check, so off-line rows set
                        ' it too. Cases 11, 14 and 15 do the same. Case 13 raises its flag only
                        ' for rows that are on line, and cases 6, 7 and 16 raise none.
                        MainStartup.SerialComsDone8 = True
                        ' Off-line rows stop here, after the done flag has already been set.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            ' On channel 0 the step number from offset 0 is shown as read. There
                            ' is no Completed or Terminated override on this layout.
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                ControlMain.StepNumber.Text = CommPort.Register(8, 0)
                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then
                                ' This decision uses the panel status text that an earlier case 6
                                ' event left, not a register read here.
                                If ControlMain.ProfileStatusValue1.Text = "Completed" Or ControlMain.ProfileStatusValue1.Text = "Terminated" Then
                                    ControlMain.StepNumber.Text = "0"
                                Else
                                    ControlMain.StepNumber.Text = CommPort.Register(8, 0)
                                End If
                            End If

                            Dim number1 As Int32 = ControlMain.StepNumberAddr

                            Try

                                ' The grid step number copies the panel text for every layout. On
                                ' the layout above 9 that text comes from case 6, because case 8
                                ' does not set it there.
                                MainStartup.DataGridView1.Rows(RowNum).Cells("StepNumber").Value = ControlMain.StepNumber.Text

                            Catch
                            End Try

                            ' temp1 is an Int16 reused for the step type and for each event read
                            ' on all three layouts. Each read replaces the previous value before
                            ' its Select.
                            Dim temp1 As Int16

                            ' Block 8 is laid out per layout. Channel 0 has the step number at
                            ' offset 0, the step type at 2 and events 1 to 4 at 4, 6, 8 and 10.
                            ' Below 4, the step number and the step type both come from offset 0.
                            ' Above 9, the step type is at 0 and events 1 and 2 are at 2 and 4.
                            If SetupInfoTemp.F4ChannelNumber = 0 Then

                                ' The channel 0 step type sits at offset 2, whereas the other two
                                ' layouts read it from offset 0.
                                temp1 = CommPort.Register(8, 2)

                                ' Only the step-type Select is guarded. The four event reads below
                                ' it are not, so a failure there ends the whole update and leaves
                                ' the later buttons unchanged.
                                Try

                                    ' Step-type codes differ between layouts: Ramp Time is 1928
                                    ' here but 143 on the other two. The three tables are not
                                    ' interchangeable.
                                    Select Case temp1

                                        ' Soak is code 87 on all three layouts, and it shows the
                                        ' same text on the label and in the grid.
                                        Case 87 ' Soak
                                            ControlMain.StepTypeValue1.Text = "Soak"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"

                                        Case 1928 ' Ramp Time
                                            ControlMain.StepTypeValue1.Text = "Ramp Time"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"

                                        ' Ramp Rate is code 81 on all three layouts.
                                        Case 81 ' Ramp Rate
                                            ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"

                                        ' Wait For, code 1542, and Inst Change, code 1927, appear
                                        ' only in the channel 0 table. On other layouts they would
                                        ' show Unknown.
                                        Case 1542 ' Wait For
                                            ControlMain.StepTypeValue1.Text = "Wait For"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait For"

                                        Case 1927 ' Inst Change
                                            ControlMain.StepTypeValue1.Text = "Inst Change"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Inst Change"

                                        ' End is code 27 on all three layouts.
                                        Case 27 ' End
                                            ControlMain.StepTypeValue1.Text = "End"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"

                                        ' A code outside the table shows Unknown on both views.
                                        ' The step number shown above is not cleared.
                                        Case Else
                                            ControlMain.StepTypeValue1.Text = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"

                                    End Select

                                Catch
                                End Try

                                ' Event output 1 on channel 0 is read from offset 4. The same
                                ' button reads offset 2 on the layout above 9.
                                temp1 = CommPort.Register(8, 4)

                                Select Case temp1
                                    Case 62 '= "Off"
                                        ControlMain.EventBtn1.ForeColor = Color.Black
                                        ControlMain.EventBtn1.Text = "OFF"

                                    Case 63 '= "On"
                                        ControlMain.EventBtn1.ForeColor = Color.ForestGreen
                                        ControlMain.EventBtn1.Text = "ON"

                                    Case 1557 '= "NC = "No Connect"
                                        ControlMain.EventBtn1.ForeColor = Color.Black
                                        ControlMain.EventBtn1.Text = "NC"

                                    Case Else
                                        ControlMain.EventBtn1.ForeColor = Color.Black
                                        ControlMain.EventBtn1.Text = "NA"
                                End Select

                                ' Event 2 is read from offset 6 here and from offset 4 above 9.
                                temp1 = CommPort.Register(8, 6)

                                Select Case temp1
                                    Case 62 '= "Off"
                                        ControlMain.EventBtn2.ForeColor = Color.Black
                                        ControlMain.EventBtn2.Text = "OFF"

                                    Case 63 '= "On"
                                        ControlMain.EventBtn2.ForeColor = Color.ForestGreen
                                        ControlMain.EventBtn2.Text = "ON"

                                    Case 1557 '= "NC = "No Connect"
                                        ControlMain.EventBtn2.ForeColor = Color.Black
                                        ControlMain.EventBtn2.Text = "NC"

                                    Case Else
                                        ControlMain.EventBtn2.ForeColor = Color.Black
                                        ControlMain.EventBtn2.Text = "NA"

                                End Select

                                ' Events 3 and 4, at offsets 8 and 10, are written only on channel
                                ' 0. Every other layout leaves these two buttons as they were.
                                temp1 = CommPort.Register(8, 8)

                                Select Case temp1
                                    Case 62 '= "Off"
                                        ControlMain.EventBtn3.ForeColor = Color.Black
                                        ControlMain.EventBtn3.Text = "OFF"

                                    Case 63 '= "On"
                                        ControlMain.EventBtn3.ForeColor = Color.ForestGreen
                                        ControlMain.EventBtn3.Text = "ON"

                                    Case 1557 '= "NC = "No Connect"
                                        ControlMain.EventBtn3.ForeColor = Color.Black
                                        ControlMain.EventBtn3.Text = "NC"

                                    Case Else
                                        ControlMain.EventBtn3.ForeColor = Color.Black
                                        ControlMain.EventBtn3.Text = "NA"

                                End Select

                                ' As with the other event reads on this layout, a failure here
                                ' goes to the outer Catch and ends the update.
                                temp1 = CommPort.Register(8, 10)

                                Select Case temp1
                                    Case 62 '= "Off"
                                        ControlMain.EventBtn4.ForeColor = Color.Black
                                        ControlMain.EventBtn4.Text = "OFF"

                                    Case 63 '= "On"

                                        ControlMain.EventBtn4.ForeColor = Color.ForestGreen
                                        ControlMain.EventBtn4.Text = "ON"

                                    Case 1557 '= "NC = "No Connect"
                                        ControlMain.EventBtn4.ForeColor = Color.Black
                                        ControlMain.EventBtn4.Text = "NC"

                                    Case Else
                                        ControlMain.EventBtn4.ForeColor = Color.Black
                                        ControlMain.EventBtn4.Text = "NA"

                                End Select

                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then

                                ' On this layout offset 0 is read once more, now as the step type.
                                ' The read happens even when F4ProfileLoaded stops the result from
                                ' being shown.
                                temp1 = CommPort.Register(8, 0)

                                ' While F4ProfileLoaded is True the step type is read but not
                                ' displayed, so the previous text stays.
                                If Not ControlMain.F4ProfileLoaded Then
                                    ' Failures in this Select are swallowed. Nothing follows it in
                                    ' this branch, so no event buttons are updated on this layout
                                    ' at all.
                                    Try

                                        Select Case temp1

                                            Case 87 ' Soak
                                                ControlMain.StepTypeValue1.Text = "Soak"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"

                                            ' Ramp Time is code 143 here, as above 9, against 1928
                                            ' on channel 0.
                                            Case 143 ' Ramp Time
                                                ControlMain.StepTypeValue1.Text = "Ramp Time"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"

                                            Case 81 ' Ramp Rate
                                                ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"

                                            ' Code 209 shows as "Wait Process" here but as "Wait
                                            ' Proc" above 9, so the same code gives different text
                                            ' depending on the layout.
                                            Case 209 ' Wait Process
                                                ControlMain.StepTypeValue1.Text = "Wait Process"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Process"

                                            Case 144 ' Wait Event
                                                ControlMain.StepTypeValue1.Text = "Wait Event"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Event"

                                            ' Code 210 shows as "Wait Proc/Evnt" here and as "Wait
                                            ' Proc/Evt" above 9.
                                            Case 210 ' Wait Process/Event
                                                ControlMain.StepTypeValue1.Text = "Wait Proc/Evnt"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Proc/Evnt"

                                            ' Jump, code 116, exists on this layout and above 9
                                            ' but not in the channel 0 table.
                                            Case 116 ' Jump
                                                ControlMain.StepTypeValue1.Text = "Jump"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Jump"

                                            Case 27 ' End
                                                ControlMain.StepTypeValue1.Text = "End"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"

                                            ' Code 50 is shown as "Unused" on both views, on this
                                            ' layout and above 9 alike.
                                            Case 50 ' Reset
                                                ControlMain.StepTypeValue1.Text = "Unused"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unused"

                                            Case Else
                                                ControlMain.StepTypeValue1.Text = "Unknown"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"

                                        End Select

                                    Catch
                                    End Try
                                End If

                            ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then


                                ' This read sits outside the Try that follows, so a failure here
                                ' skips the step type and both events by way of the outer Catch.
                                temp1 = CommPort.Register(8, 0)

                                ' One Try covers the step type and both event buttons. A failing
                                ' step-type write therefore also skips the two event updates.
                                Try
                                    Select Case temp1

                                        Case 50 ' Reset
                                            ControlMain.StepTypeValue1.Text = "Unused"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unused"

                                        Case 87 ' Soak
                                            ControlMain.StepTypeValue1.Text = "Soak"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Soak"

                                        Case 144 ' Wait Event
                                            ControlMain.StepTypeValue1.Text = "Wait Event"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Event"

                                        Case 209 ' Wait Proc
                                            ControlMain.StepTypeValue1.Text = "Wait Proc"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Proc"

                                        Case 210 ' Wait Proc/Evt
                                            ControlMain.StepTypeValue1.Text = "Wait Proc/Evt"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Proc/Evt"

                                        Case 116 ' Jump
                                            ControlMain.StepTypeValue1.Text = "Jump"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Jump"

                                        ' Wait Time, code 1543, exists only in this table. On
                                        ' channel 0 the neighbouring code 1542 means Wait For
                                        ' instead.
                                        Case 1543 ' Wait Time
                                            ControlMain.StepTypeValue1.Text = "Wait Time"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Wait Time"

                                        Case 81 ' Ramp Rate
                                            ControlMain.StepTypeValue1.Text = "Ramp Rate"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Rate"

                                        ' Code 143 is Ramp Time here, as on the below-4 layout.
                                        Case 143 ' Ramp Time
                                            ControlMain.StepTypeValue1.Text = "Ramp Time"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Ramp Time"

                                        Case 27 ' End
                                            ControlMain.StepTypeValue1.Text = "End"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "End"

                                        Case Else
                                            ControlMain.StepTypeValue1.Text = "Unknown"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("CurrentStep").Value = "Unknown"

                                    End Select

                                    temp1 = CommPort.Register(8, 2)

                                    ' The layout above 9 has only two event outputs and no NC
                                    ' code, so 1557 shows as NA here.
                                    Select Case temp1
                                        Case 62 '= "Off"
                                            ControlMain.EventBtn1.ForeColor = Color.Black
                                            ControlMain.EventBtn1.Text = "OFF"

                                        Case 63 '= "On"
                                            ControlMain.EventBtn1.ForeColor = Color.ForestGreen
                                            ControlMain.EventBtn1.Text = "ON"

                                        Case Else
                                            ControlMain.EventBtn1.ForeColor = Color.Black
                                            ControlMain.EventBtn1.Text = "NA"
                                    End Select

                                    temp1 = CommPort.Register(8, 4)

                                    Select Case temp1
                                        Case 62 '= "Off"
                                            ControlMain.EventBtn2.ForeColor = Color.Black
                                            ControlMain.EventBtn2.Text = "OFF"

                                        Case 63 '= "On"
                                            ControlMain.EventBtn2.ForeColor = Color.ForestGreen
                                            ControlMain.EventBtn2.Text = "ON"

                                        Case Else
                                            ControlMain.EventBtn2.ForeColor = Color.Black
                                            ControlMain.EventBtn2.Text = "NA"
                                    End Select

                                Catch
                                End Try

                            End If
                        End If

                    ' Block 11 holds the remaining step time. It is formatted into ProfileTime1 as
                    ' two-digit strings and then shown on the panel label and in the grid.
                    ' ProfileTime1 keeps the last strings written until the next case 11 call.
                    Case 11
                        MainStartup.SerialComsDone11 = True
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                ' Channel 0 takes hours from offset 4, minutes from 2 and seconds
                                ' from 0. For example, 3, 5 and 9 show as "03:05:09".
                                ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 2))
                                ProfileTime1.StepTimeHr = String.Format("{0:00}", CommPort.Register(11, 4))
                                ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 0))


                                ' The label is set outside any Try, so a failure here ends the
                                ' update before the grid cell is written.
                                ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec

                                Try
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec

                                Catch
                                End Try
                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                                ' This layout keeps hours, minutes and seconds in consecutive
                                ' offsets 0, 1 and 2, not in steps of two.
                                ProfileTime1.StepTimeHr = String.Format("{0:00}", CommPort.Register(11, 0))
                                ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 1))
                                ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 2))


                                ' When the panel shows Completed or Terminated, the step time is
                                ' forced to 00:00:00 whatever the registers hold. This grid write
                                ' is outside a Try.
                                If ControlMain.ProfileStatusValue1.Text = "Completed" Or ControlMain.ProfileStatusValue1.Text = "Terminated" Then
                                    ControlMain.StepTimeRemainLbl.Text = "00:00:00"
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "00:00:00"
                                ElseIf Convert.ToInt16(ProfileTime1.StepTimeHr) < 24 Then
                                    ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec
                                    Catch
                                    End Try
                                    ' The font returns to 28 points here because the Autostart
                                    ' branch shrinks it to 24.
                                    If ControlMain.StepTimeRemainLbl.Font.Size <> 28 Then
                                        ' A new Font is built with the same name and style, so
                                        ' only the size changes. The check skips the rebuild when
                                        ' the size is already 28.
                                        ControlMain.StepTimeRemainLbl.Font = New Font(ControlMain.StepTimeRemainLbl.Font.Name, 28, ControlMain.StepTimeRemainLbl.Font.Style)
                                    End If
                                Else
                                    ' An hour count of 24 or more is shown as "Autostart" rather
                                    ' than a time.
                                    ControlMain.StepTimeRemainLbl.Font = New Font(ControlMain.StepTimeRemainLbl.Font.Name, 24, ControlMain.StepTimeRemainLbl.Font.Style)
                                    ' The label shows Autostart at 24 points, and the grid cell
                                    ' gets the same word inside its own Try.
                                    ControlMain.StepTimeRemainLbl.Text = "Autostart"
                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = "Autostart"
                                    Catch
                                    End Try
                                End If

                            Else

                                ' This branch takes every layout not matched above, which means 4
                                ' and over. It reads the same offsets as channel 0.
                                ProfileTime1.StepTimeHr = String.Format("{0:00}", CommPort.Register(11, 4))
                                ProfileTime1.StepTimeMin = String.Format("{0:00}", CommPort.Register(11, 2))
                                ProfileTime1.StepTimeSec = String.Format("{0:00}", CommPort.Register(11, 0))


                                ' This path has no Completed or Terminated override and no
                                ' Autostart test. The time is shown exactly as read, and the label
                                ' font is left as it is.
                                ControlMain.StepTimeRemainLbl.Text = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec

                                Try
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("StepTime").Value = ProfileTime1.StepTimeHr & ":" & ProfileTime1.StepTimeMin & ":" & ProfileTime1.StepTimeSec

                                Catch
                                End Try

                            End If
                        End If
                    ' Block 13 holds the active profile, as characters on channel 0 and below 4,
                    ' or as numbers above 9. Layouts 4 to 9 match no branch below, so for them
                    ' only the done flag is set.
                    Case 13
                        ' Off-line rows leave SerialComsDone97 untouched.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            ' Unlike cases 8, 11, 14 and 15, this flag is raised only after the
                            ' off-line check.
                            MainStartup.SerialComsDone97 = True
                            If SetupInfoTemp.F4ChannelNumber = 0 Then
                                ' If any of the twenty reads or the Chr conversions fails, both
                                ' the combo and the grid writes are skipped and keep their
                                ' previous values.
                                Try
                                    ' On channel 0 the profile name is 20 registers, one character
                                    ' each. Chr turns each register value into one character. Null
                                    ' characters are removed so a shorter name can equal a list
                                    ' item exactly.
                                    Dim channel0 As String = Chr(CommPort.Register(13, 0))
                                    Dim channel1 As String = Chr(CommPort.Register(13, 1))
                                    Dim channel2 As String = Chr(CommPort.Register(13, 2))
                                    Dim channel3 As String = Chr(CommPort.Register(13, 3))
                                    Dim channel4 As String = Chr(CommPort.Register(13, 4))

                                    Dim channel5 As String = Chr(CommPort.Register(13, 5))
                                    Dim channel6 As String = Chr(CommPort.Register(13, 6))
                                    Dim channel7 As String = Chr(CommPort.Register(13, 7))
                                    Dim channel8 As String = Chr(CommPort.Register(13, 8))
                                    Dim channel9 As String = Chr(CommPort.Register(13, 9))

                                    Dim channel10 As String = Chr(CommPort.Register(13, 10))
                                    Dim channel11 As String = Chr(CommPort.Register(13, 11))
                                    Dim channel12 As String = Chr(CommPort.Register(13, 12))
                                    Dim channel13 As String = Chr(CommPort.Register(13, 13))
                                    Dim channel14 As String = Chr(CommPort.Register(13, 14))

                                    Dim channel15 As String = Chr(CommPort.Register(13, 15))
                                    Dim channel16 As String = Chr(CommPort.Register(13, 16))
                                    Dim channel17 As String = Chr(CommPort.Register(13, 17))
                                    Dim channel18 As String = Chr(CommPort.Register(13, 18))
                                    Dim channel19 As String = Chr(CommPort.Register(13, 19))

                                    ' Setting SelectedItem selects only an item equal to this
                                    ' string. If none matches, SelectedIndex keeps its current
                                    ' value.
                                    ControlMain.ProfileCmBx.SelectedItem = (channel0 & channel1 & channel2 & channel3 & channel4 & channel5 & channel6 & channel7 & channel8 & channel9 & channel10 & channel11 & channel12 & channel13 & channel14 & channel15 & channel16 & channel17 & channel18 & channel19).Replace(vbNullChar, "")
                                    ' The grid receives the same null-stripped text as the combo,
                                    ' whether or not the combo found a matching item.
                                    MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = (channel0 & channel1 & channel2 & channel3 & channel4 & channel5 & channel6 & channel7 & channel8 & channel9 & channel10 & channel11 & channel12 & channel13 & channel14 & channel15 & channel16 & channel17 & channel18 & channel19).Replace(vbNullChar, "")
                                    MainStartup.SerialComsDone97 = True
                                Catch
                                End Try

                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 Then

                                ' F4ProfileIsZero chooses between reading the profile name and
                                ' showing that no profile is loaded.
                                If ControlMain.F4ProfileIsZero = False Then
                                    ' The ten reads and both grid writes share this Try.
                                    Try
                                        Dim temp1 As Int32 = ControlMain.CurrentProfileAddr
                                        ' Below 4 the name is 10 registers, used as read with no
                                        ' null characters removed. A list item must match all ten
                                        ' characters to be selected.
                                        Dim channel0 As String = Chr(CommPort.Register(13, 0))
                                        Dim channel1 As String = Chr(CommPort.Register(13, 1))
                                        Dim channel2 As String = Chr(CommPort.Register(13, 2))
                                        Dim channel3 As String = Chr(CommPort.Register(13, 3))
                                        Dim channel4 As String = Chr(CommPort.Register(13, 4))

                                        Dim channel5 As String = Chr(CommPort.Register(13, 5))
                                        Dim channel6 As String = Chr(CommPort.Register(13, 6))
                                        Dim channel7 As String = Chr(CommPort.Register(13, 7))
                                        Dim channel8 As String = Chr(CommPort.Register(13, 8))
                                        Dim channel9 As String = Chr(CommPort.Register(13, 9))

                                        ' The combo changes only while F4ProfileLoaded is False.
                                        ' The grid cell is written either way by the line after
                                        ' this If.
                                        If ControlMain.F4ProfileLoaded = False Then
                                            ControlMain.ProfileCmBx.SelectedItem = (channel0 & channel1 & channel2 & channel3 & channel4 & channel5 & channel6 & channel7 & channel8 & channel9)
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = (channel0 & channel1 & channel2 & channel3 & channel4 & channel5 & channel6 & channel7 & channel8 & channel9)
                                            Catch
                                            End Try
                                        End If
                                        ' This write is covered by the Try opened before the
                                        ' reads, so a failure here is still swallowed.
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = (channel0 & channel1 & channel2 & channel3 & channel4 & channel5 & channel6 & channel7 & channel8 & channel9)
                                    Catch
                                    End Try
                                Else
                                    ' Inside this branch F4ChannelNumber is already below 4, so
                                    ' this test always passes.
                                    If SetupInfoTemp.F4ChannelNumber < 10 Then
                                        ' With no profile loaded, the selection is cleared and the
                                        ' grid names that state instead of a profile.
                                        ControlMain.ProfileCmBx.SelectedIndex = -1
                                        ' The grid text and the done flag share this Try. If the
                                        ' grid write throws, the flag is not set here, though it
                                        ' was already set when the on-line check passed.
                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = "Profile Not Loaded"
                                            MainStartup.SerialComsDone97 = True
                                        Catch
                                        End Try
                                    End If

                                End If
                            ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then

                                ' The layout above 9 shows the profile number from offset 0 in the
                                ' grid. The combo is given "Current File: " plus the value at
                                ' offset 2, and it selects only if the list holds that exact text.
                                MainStartup.DataGridView1.Rows(RowNum).Cells("ActiveProfile").Value = CommPort.Register(13, 0).ToString
                                ' This line runs right after the grid write, with no Try of its
                                ' own. A failure in either line ends the update through the outer
                                ' Catch.
                                ControlMain.ProfileCmBx.SelectedItem = "Current File: " + CommPort.Register(13, 2).ToString
                            End If
                        End If
                    ' Block 14 holds alarm 1 status on every layout. On layouts 1 to 3 it also
                    ' holds alarm 2, at offset 4.
                    Case 14
                        MainStartup.SerialComsDone14 = True
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then

                            temp2 = CommPort.Register(14, 0)
                            ' The raw code is stored before any layout decoding, so State1 holds
                            ' the register value for every layout.
                            AlarmState.State1 = temp2

                            ' On channel 0, Start Up and Blocked leave the grid cell as it was.
                            ' Alarm 2 and the layouts of 4 and over write "Start/Block" for the
                            ' same codes.
                            If SetupInfoTemp.F4ChannelNumber = 0 Then

                                ' Channel 0 knows these codes: 7 and 8 are process alarms, 61
                                ' Safe, 88 Start Up, 12 Blocked and 28 Error. Each code sets the
                                ' panel label and AlarmForm1's label to the same text and colours.
                                Select Case temp2
                                    ' A process alarm sets the grid cell to Alarm at once,
                                    ' whatever the other labels show.
                                    Case 7 ' = "High Process"
                                        ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "High Process"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "High Process"

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    Case 8 ' "Low Process"

                                        ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Low Process"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Low Process"

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    ' Safe does not write the grid directly. It only runs the
                                    ' all-clear check below, which may or may not turn the cell
                                    ' Safe.
                                    Case 61 ' - "Safe"

                                        ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Safe"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Safe"

                                        ' The summary cell goes back to Safe only when all eight
                                        ' alarm labels and both limit labels on the panel show a
                                        ' non-alarm text. Each alarm case writes "Alarm" at once,
                                        ' so the cell keeps showing Alarm until some later Safe
                                        ' reading finds every label clear. AlarmStatus1 was set to
                                        ' Safe just above, so its own term always passes. The
                                        ' other labels are compared with whatever text earlier
                                        ' polls left in them.
                                        If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And _
                                        (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And _
                                        (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try
                                        End If


                                    Case 88 ' "Start Up"

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Start Up"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Start Up"

                                    Case 12 '"Blocked"

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Blocked"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Blocked"

                                    ' Error paints the labels Color.Red rather than DarkRed and,
                                    ' like a process alarm, marks the grid Alarm.
                                    Case 28 ' - "Error"

                                        ControlMain.AlarmStatus1.BackColor = Color.Red
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Error"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.Red
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Error"

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try


                                    ' An unknown code does not touch the grid cell. "Unknown" is
                                    ' not one of the texts the all-clear checks accept, though.
                                    ' While this label shows it, no Safe reading elsewhere can
                                    ' turn the summary cell Safe.
                                    Case Else ' Unknown

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Unknown"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Unknown"

                                End Select

                            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

                                ' On this layout case 14 decodes both alarm channels, from offsets
                                ' 0 and 4. Case 15 skips these layouts.
                                Dim tempCh2 As Int16
                                tempCh2 = CommPort.Register(14, 4)

                                ' Alarm 1 on this layout knows four codes: -32000, 0, 1 and 3.
                                ' Every alarm code shows the plain text "Alarm" rather than a
                                ' specific kind.
                                Select Case temp2

                                    ' -32000 is treated like codes 1 and 3: both labels and the
                                    ' grid show Alarm.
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

                                    ' On this layout 0 is the clear code, not 61 as on the others.
                                    Case 0   ' = "Safe"
                                        ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Safe"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Safe"

                                        ' Channel 1 is decoded before channel 2 in the same poll.
                                        ' This check therefore sees AlarmStatus2 as the previous
                                        ' poll left it. The matching check after the channel 2
                                        ' update below is the one that can clear the cell once
                                        ' both read Safe.
                                        If ControlMain.AlarmStatus1.Text = "Safe" And ControlMain.AlarmStatus2.Text = "Safe" Then
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        End If

                                    ' Codes 1 and 3 give identical labels and grid text, so the
                                    ' views do not tell them apart.
                                    Case 1  '= "System Alarm"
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
                                    Case 3 '= "Channel Alarm"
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
                                    ' Any code not listed leaves AlarmStatus1, the alarm form
                                    ' label and the grid cell as the previous poll left them.
                                    Case Else
                                End Select

                                ' tempCh2 was read before either Select, so both channels come
                                ' from the same poll. Codes other than 0, 1 and 3 leave the
                                ' channel 2 labels and the grid cell as they were.
                                Select Case tempCh2
                                    Case 0   ' = "Safe"
                                        ControlMain.AlarmStatus2.BackColor = Color.ForestGreen
                                        ControlMain.AlarmStatus2.ForeColor = Color.White
                                        ControlMain.AlarmStatus2.Text = "Safe"

                                        AlarmForm1.AlarmStatus2.BackColor = Color.ForestGreen
                                        AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus2.Text = "Safe"

                                        ' Both channel labels must read Safe. The other panel
                                        ' labels play no part in this check for this layout.
                                        If ControlMain.AlarmStatus1.Text = "Safe" And ControlMain.AlarmStatus2.Text = "Safe" Then
                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        End If

                                    ' Channel 2 handles codes 1 and 3 as channel 1 does. -32000
                                    ' has no case here and falls to Case Else.
                                    Case 1  '= "System Alarm"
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
                                    Case 3 '= "Channel Alarm"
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
                                    Case Else
                                End Select

                            Else

                                ' For layouts of 4 and over the codes decode as on channel 0,
                                ' except that Start Up and Blocked also write "Start/Block" to the
                                ' grid.
                                Select Case temp2
                                    ' High and Low Process mark the grid Alarm at once, as on
                                    ' channel 0.
                                    Case 7 ' = "High Process"
                                        ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "High Process"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "High Process"


                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    Case 8 ' "Low Process"

                                        ControlMain.AlarmStatus1.BackColor = Color.DarkRed
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Low Process"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.DarkRed
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Low Process"


                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    Case 61 ' - "Safe"

                                        ControlMain.AlarmStatus1.BackColor = Color.ForestGreen
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Safe"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.ForestGreen
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Safe"


                                        ' Same all-clear check as on channel 0. AlarmStatus1 was
                                        ' just set to Safe, so only the other nine labels can
                                        ' block it.
                                        If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And _
                                        (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And _
                                        (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And _
                                        (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then

                                            Try
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                                MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                            Catch
                                            End Try

                                        End If
                                    ' Unlike channel 0, Start Up overwrites the grid cell here. A
                                    ' row showing Alarm from an earlier reading therefore switches
                                    ' to Start/Block.
                                    Case 88 ' "Start Up"

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Start Up"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Start Up"

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Start/Block"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.Black

                                        Catch
                                        End Try

                                    Case 12 '"Blocked"

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Blocked"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Blocked"


                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Start/Block"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.White
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.Black
                                        Catch
                                        End Try

                                    ' Error uses Color.Red labels and marks the grid Alarm, as on
                                    ' channel 0.
                                    Case 28 ' - "Error"

                                        ControlMain.AlarmStatus1.BackColor = Color.Red
                                        ControlMain.AlarmStatus1.ForeColor = Color.White
                                        ControlMain.AlarmStatus1.Text = "Error"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.Red
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.White
                                        AlarmForm1.AlarmStatus1.Text = "Error"

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    ' Unknown leaves the grid cell untouched, as on channel 0.
                                    Case Else ' Unknown

                                        ControlMain.AlarmStatus1.BackColor = Color.White
                                        ControlMain.AlarmStatus1.ForeColor = Color.Black
                                        ControlMain.AlarmStatus1.Text = "Unknown"

                                        AlarmForm1.AlarmStatus1.BackColor = Color.White
                                        AlarmForm1.AlarmStatus1.ForeColor = Color.Black
                                        AlarmForm1.AlarmStatus1.Text = "Unknown"

                                End Select


                            End If
                        End If
                    ' Block 15 holds alarm 2 status. It is written to the panel, to AlarmForm1 and
                    ' to the grid summary.
                    Case 15

                        MainStartup.SerialComsDone15 = True
                        ' Alarm 2 is decoded only for channel 0 and for layouts above 9. Layouts 1
                        ' to 9 leave AlarmStatus2 to case 14 or unchanged.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" AndAlso (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then

                            ' status1 is an Int16, so the register value is narrowed on
                            ' assignment, as with temp and temp2.
                            Dim status1 As Int16 = CommPort.Register(15, 0)
                            ' State2 receives the code boxed as Object, while State1 receives the
                            ' Int16 value.
                            AlarmState.State2 = CType(status1, Object)


                            ' This is the code table case 14 uses on channel 0 and above 9: 7, 8,
                            ' 61, 88, 12 and 28. Each case writes AlarmForm1.AlarmStatus2
                            ' alongside the panel label.
                            Select Case status1

                                ' Codes 7 and 8 mark the grid Alarm at once.
                                Case 7
                                    ' = "High Process"
                                    ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                    ControlMain.AlarmStatus2.ForeColor = Color.White
                                    ControlMain.AlarmStatus2.Text = "High Process"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                    AlarmForm1.AlarmStatus2.Text = "High Process"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                    Catch
                                    End Try

                                Case 8
                                    ' "Low Process"
                                    ControlMain.AlarmStatus2.BackColor = Color.DarkRed
                                    ControlMain.AlarmStatus2.ForeColor = Color.White
                                    ControlMain.AlarmStatus2.Text = "Low Process"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.DarkRed
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                    AlarmForm1.AlarmStatus2.Text = "Low Process"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                    Catch
                                    End Try

                                ' As in the other Safe cases, this code writes nothing to the grid
                                ' directly. It only runs the all-clear check.
                                Case 61
                                    ' - "Safe"
                                    ControlMain.AlarmStatus2.BackColor = Color.ForestGreen
                                    ControlMain.AlarmStatus2.ForeColor = Color.White
                                    ControlMain.AlarmStatus2.Text = "Safe"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.ForestGreen
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                    AlarmForm1.AlarmStatus2.Text = "Safe"

                                    ' AlarmStatus2 was just set to Safe, so its term passes. The
                                    ' cell clears only if all other labels already show non-alarm
                                    ' texts.
                                    If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And _
                                    (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And _
                                    (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try
                                    End If

                                ' On every layout that reaches this case, Start Up and Blocked on
                                ' alarm 2 write "Start/Block" to the grid.
                                Case 88
                                    ' "Start Up"
                                    ControlMain.AlarmStatus2.BackColor = Color.White
                                    ControlMain.AlarmStatus2.ForeColor = Color.Black
                                    ControlMain.AlarmStatus2.Text = "Start Up"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.White
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                    AlarmForm1.AlarmStatus2.Text = "Start Up"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Start/Block"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.White
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.Black

                                    Catch
                                    End Try

                                Case 12
                                    ' "Blocked"
                                    ControlMain.AlarmStatus2.BackColor = Color.White
                                    ControlMain.AlarmStatus2.ForeColor = Color.Black
                                    ControlMain.AlarmStatus2.Text = "Blocked"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.White
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                    AlarmForm1.AlarmStatus2.Text = "Blocked"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Start/Block"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.White
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.Black
                                    Catch
                                    End Try

                                ' Error uses Color.Red and marks the grid Alarm.
                                Case 28
                                    ' - "Error"
                                    ControlMain.AlarmStatus2.BackColor = Color.Red
                                    ControlMain.AlarmStatus2.ForeColor = Color.White
                                    ControlMain.AlarmStatus2.Text = "Error"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.Red
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.White
                                    AlarmForm1.AlarmStatus2.Text = "Error"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                    Catch
                                    End Try

                                ' Unknown leaves the grid cell as it was.
                                Case Else
                                    ' Unknown
                                    ControlMain.AlarmStatus2.BackColor = Color.White
                                    ControlMain.AlarmStatus2.ForeColor = Color.Black
                                    ControlMain.AlarmStatus2.Text = "Unknown"

                                    AlarmForm1.AlarmStatus2.BackColor = Color.White
                                    AlarmForm1.AlarmStatus2.ForeColor = Color.Black
                                    ' Only the panel text feeds the all-clear checks.
                                    AlarmForm1.AlarmStatus2.Text = "Unknown"

                            End Select
                        End If

                    ' Block 16 holds the limit 1 status. It is shown on the panel, on the limit
                    ' form and in the grid summary.
                    Case 16
                        ' Limit 1 is decoded for every layout, and this case raises no done flag.
                        If MainStartup.DataGridView1.Rows(RowNum).Cells("NetworkAddress").Value <> "Off Line" Then
                            ' Temp3 is an Int16, narrowed like the other status reads.
                            Dim Temp3 As Int16 = CommPort.Register(16, 0)
                            Select Case Temp3
                                ' High and Low Limit mark the grid Alarm, as the process alarms
                                ' do.
                                Case 51 ' = "High Limit"
                                    ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                    ControlMain.LimitStatus1.ForeColor = Color.White
                                    ControlMain.LimitStatus1.Text = "High Limit"

                                    ' My.Forms.Limit is the default instance. Touching it creates
                                    ' the form if it does not exist yet, so these labels are kept
                                    ' current even while it is not shown.
                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.Text = "High Limit"

                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                    Catch
                                    End Try

                                Case 52 ' = "Low Limit"
                                    ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                    ControlMain.LimitStatus1.ForeColor = Color.White
                                    ControlMain.LimitStatus1.Text = "Low Limit"

                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.Text = "Low Limit"


                                    Try
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Alarm"
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.Red
                                        MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                    Catch
                                    End Try

                                ' LimitStatus1 has just been set to Safe, so its term in the check
                                ' passes. The alarm labels and LimitStatus2 still decide whether
                                ' the cell clears.
                                Case 61 ' = "Safe"
                                    ControlMain.LimitStatus1.BackColor = Color.ForestGreen
                                    ControlMain.LimitStatus1.ForeColor = Color.White
                                    ControlMain.LimitStatus1.Text = "Safe"

                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.ForestGreen
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.Text = "Safe"

                                    ' This all-clear check and the others read LimitStatus2 and
                                    ' AlarmStatus3 to AlarmStatus8. This method never writes those
                                    ' labels, so their texts come from other code.
                                    If (ControlMain.AlarmStatus1.Text = "Safe" Or ControlMain.AlarmStatus1.Text = "Start Up" Or ControlMain.AlarmStatus1.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus2.Text = "Safe" Or ControlMain.AlarmStatus2.Text = "Start Up" Or ControlMain.AlarmStatus2.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus3.Text = "Safe" Or ControlMain.AlarmStatus3.Text = "Start Up" Or ControlMain.AlarmStatus3.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus4.Text = "Safe" Or ControlMain.AlarmStatus4.Text = "Start Up" Or ControlMain.AlarmStatus4.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus5.Text = "Safe" Or ControlMain.AlarmStatus5.Text = "Start Up" Or ControlMain.AlarmStatus5.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus6.Text = "Safe" Or ControlMain.AlarmStatus6.Text = "Start Up" Or ControlMain.AlarmStatus6.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus7.Text = "Safe" Or ControlMain.AlarmStatus7.Text = "Start Up" Or ControlMain.AlarmStatus7.Text = "Blocked") And _
                                    (ControlMain.AlarmStatus8.Text = "Safe" Or ControlMain.AlarmStatus8.Text = "Start Up" Or ControlMain.AlarmStatus8.Text = "Blocked") And _
                                    (ControlMain.LimitStatus1.Text = "Safe" Or ControlMain.LimitStatus1.Text = "Off") And _
                                    (ControlMain.LimitStatus2.Text = "Safe" Or ControlMain.LimitStatus2.Text = "Off") Then

                                        Try
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Value = "Safe"
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.BackColor = Color.ForestGreen
                                            MainStartup.DataGridView1.Rows(RowNum).Cells("AlarmState").Style.ForeColor = Color.White
                                        Catch
                                        End Try

                                    End If


                                ' Error turns the limit labels red but leaves the grid cell
                                ' unchanged. Since "Error" is not an accepted text, it also keeps
                                ' the summary from returning to Safe.
                                Case 28 ' "Error"
                                    ControlMain.LimitStatus1.BackColor = Color.DarkRed
                                    ControlMain.LimitStatus1.ForeColor = Color.White
                                    ControlMain.LimitStatus1.Text = "Error"

                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.DarkRed
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.Text = "Error"

                                ' Off leaves the grid cell unchanged and counts as non-alarm in
                                ' the all-clear checks.
                                Case 62 ' = "Off"
                                    ControlMain.LimitStatus1.BackColor = Color.White
                                    ControlMain.LimitStatus1.ForeColor = Color.Black
                                    ControlMain.LimitStatus1.Text = "Off"

                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.Black
                                    My.Forms.Limit.LimitStatusLbl1.Text = "Off"

                                ' Unknown is neither Safe nor Off. While it shows, no all-clear
                                ' check can turn the grid cell Safe, yet this case does not write
                                ' the cell itself.
                                Case Else
                                    ControlMain.LimitStatus1.BackColor = Color.White
                                    ControlMain.LimitStatus1.ForeColor = Color.Black
                                    ControlMain.LimitStatus1.Text = "Unknown"

                                    My.Forms.Limit.LimitStatusLbl1.BackColor = Color.White
                                    My.Forms.Limit.LimitStatusLbl1.ForeColor = Color.Black
                                    My.Forms.Limit.LimitStatusLbl1.Text = "Unknown"

                            End Select
                        End If
                End Select

            End If
        Catch
        End Try
    End Sub

End Class
