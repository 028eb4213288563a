Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MBAXPLib
Imports System.Net.Mail
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Security.Principal
Imports Microsoft.Office.Interop
Imports System.Data.Sql
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Extensions.ManagedClient
Imports Nancy.Hosting.Self
Imports System.Timers


Partial Public Class MainStartup
    Inherits Form


    ''' <summary>
    ''' This handler opens the setup editor for the selected network row. It picks the generic, F4
    ''' or PM editor from that row's channel number, or the MCT4 editor when the channel number is
    ''' 20. Otherwise it shows a warning. Every editor is opened modelessly with Show, so the main
    ''' window stays usable while it is open.
    ''' </summary>
    Private Sub LabelsMenuItem_Click(sender As Object, e As EventArgs) Handles LabelsMenuItem.Click
        ' This holds the zero-based row index, not a label. It is used both as the Case selector
        ' and as the row to read cells from.
        Dim Label As Integer
        ' CurrentRow is Nothing when the grid has no current cell, and then the command returns
        ' at once. The command therefore needs a row to be selected before it does anything.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' CurrentRow is the row holding the grid's current cell, so when several rows are
        ' highlighted only that one row is acted on. Its Index is the row's position in the grid's
        ' Rows collection, and every Select below keys on that value.
        Label = DataGridView1.CurrentRow.Index
        ' Implicit Integer-to-String conversion gives the one-based row number as text. For
        ' example, grid index 4 becomes "5".
        Dim x As String = (Label + 1)
        ' This runs before any of the checks below, so it is called for every row, including rows
        ' that end in a warning or open nothing. SetupInfoTemp is read only after this call.
        Dim ControlMain As Main1 = Nothing, ComPort As AxMBAXPLib.AxMbaxp = Nothing, SetupInfoTemp As SetupInfo = Nothing, Control As Control1 = Nothing, Alarm12 As Alarm1 = Nothing, Alarm22 As Alarm2 = Nothing, FileName As String = "", Tune As Tune = Nothing, DataLogSetup As DataLogSetup = Nothing, Limit As Limit = Nothing, ViewData As ViewData = Nothing, Profile1 As Profile1 = Nothing, SetupEdit As SetupEdit = Nothing, F4SetupEdit As F4SetupEdit = Nothing, SoftAlarms As SoftAlarms = Nothing, ProfileEditor As ProfileEditor = Nothing, SetupGraph As SetupGraph = Nothing, PMSetupEdit As PMSetupEdit = Nothing, DataLogSettingsTemp As DataLogSettings = Nothing, Variables As Variables = Nothing, Analog As Analog = Nothing, Database As Database = Nothing, ReportSettingsTemp As ReportMgr = Nothing, Tolerance As Tolerance = Nothing, PidSets As PidSets = Nothing
        ' After this call the handler reads only two things: SetupInfoTemp.F4ChannelNumber and the
        ' text in the row's first cell. For a whole-number channel the test below lets through 3
        ' and anything lower, 10, and 20. A channel of 5 or 15, for example, fails it and ends in
        ' the blank-row warning even when the row's cells are filled, unless the row is "Monitor
        ' Graph".
        SelectForm.Used(x, ControlMain, ComPort, SetupInfoTemp, Control, Alarm12, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' A row labelled "Monitor Graph" never reaches an editor and always ends in the controller
        ' warning at the bottom.
        If DataGridView1.Rows(Label).Cells(0).Value <> "Monitor Graph" Then

            ' Channel number 20 is listed here so that it passes this check and can reach the MCT4
            ' branch further down.
            If SetupInfoTemp.F4ChannelNumber <= 3 Or (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Or SetupInfoTemp.F4ChannelNumber = 20 Then
                ' Rows whose first cell is empty, and every row while
                ' SetupInfoTemp.F4ChannelNumber is 20, skip the per-row editors and go to the Else
                ' branch. There only channel 20 opens anything, so an empty row with any other
                ' channel number closes the command silently with no warning.
                If DataGridView1.Rows(Label).Cells(0).Value <> "" And SetupInfoTemp.F4ChannelNumber <> 20 Then
                    ' Label is the zero-based grid index. Each Case names its own SetupInfo object
                    ' and editor forms by hand, and nothing is computed from the index. When you
                    ' add or move a row, check the SetupInfo and form numbers inside its Case, not
                    ' just the Case value. An index with no matching Case, including anything from
                    ' 50 up, opens nothing and shows no message.
                    Select Case Label
                        ' The first grid row. Every Case in this Select maps grid index n to
                        ' objects numbered n + 1, so index 0 uses SetupInfo1 and the three editor
                        ' forms ending in 1.
                        Case 0
                            ' The editor type comes from this row's own SetupInfo object. It does
                            ' not come from SetupInfoTemp, which only decided whether this Select
                            ' was reached at all. Zero selects the generic setup editor.
                            If SetupInfo1.F4ChannelNumber = 0 Then
                                ' The caption is set before Show so the window opens with its
                                ' number already in the title bar. The same pattern repeats in
                                ' every Case below.
                                ISetupEdit1.Text = "Edit Setup 1"
                                ' Show returns at once, so the handler ends while the editor stays
                                ' open. A second click on the same row runs this branch again and
                                ' assigns the caption above again.
                                ISetupEdit1.Show()
                            Else
                                ' The channel number is already known to be nonzero here, so this
                                ' branch takes 1 to 3 and also any negative value. Everything from
                                ' 4 up goes to the PM editor.
                                If SetupInfo1.F4ChannelNumber < 4 Then
                                    ' For example, a SetupInfo1.F4ChannelNumber of 2 lands here
                                    ' and opens IF4SetupEdit1. Its caption is the same text the
                                    ' generic editor gets, so the title bar alone does not tell
                                    ' the two editor types apart.
                                    IF4SetupEdit1.Text = "Edit Setup 1"
                                    IF4SetupEdit1.Show()
                                Else
                                    ' The PM editor is used for channel numbers from 4 upward. Its
                                    ' caption is set here just as for the other editor types.
                                    IPMSetupEdit1.Text = "PM Edit Setup 1"
                                    ' SetupInfoTemp and SetupInfo1 are read separately. With both
                                    ' at 10, the outer test passes because 10 lies between 9 and
                                    ' 11, and the 20 check fails. Because 10 is neither 0 nor
                                    ' below 4, this line opens the PM editor.
                                    IPMSetupEdit1.Show()
                                End If
                            End If
                        ' Grid index 1, the second row, uses SetupInfo2 and the forms ending in 2.
                        ' The three-way choice is the same as in Case 0, repeated with the numbers
                        ' changed.
                        Case 1
                            ' The value is read from SetupInfo2 twice, once here and once in the
                            ' nested test. Nothing between the two reads assigns it, so both tests
                            ' see the same number.
                            If SetupInfo2.F4ChannelNumber = 0 Then
                                ISetupEdit2.Text = "Edit Setup 2"
                                ISetupEdit2.Show()
                            Else
                                ' A channel of 3 stops here and opens the F4 editor. A channel of
                                ' 4 fails this test and falls through to the PM editor below.
                                If SetupInfo2.F4ChannelNumber < 4 Then
                                    IF4SetupEdit2.Text = "Edit Setup 2"
                                    IF4SetupEdit2.Show()
                                Else
                                    ' This PM caption has no "PM" prefix, unlike Case 0, so it
                                    ' reads exactly like the generic and F4 captions for row 2.
                                    IPMSetupEdit2.Text = "Edit Setup 2"
                                    IPMSetupEdit2.Show()
                                End If
                            End If

                        ' Grid index 2 maps to SetupInfo3, ISetupEdit3, IF4SetupEdit3 and
                        ' IPMSetupEdit3. No code is shared between Cases, so editing one Case
                        ' leaves every other Case untouched.
                        Case 2
                            If SetupInfo3.F4ChannelNumber = 0 Then
                                ISetupEdit3.Text = "Edit Setup 3"
                                ISetupEdit3.Show()
                            Else
                                ' For example, a channel of -1 in SetupInfo3 is nonzero and below
                                ' 4, so it opens IF4SetupEdit3 rather than the PM editor.
                                If SetupInfo3.F4ChannelNumber < 4 Then
                                    IF4SetupEdit3.Text = "Edit Setup 3"
                                    IF4SetupEdit3.Show()
                                Else
                                    ' As in Case 1, the PM editor's caption here leaves out the
                                    ' "PM" prefix.
                                    IPMSetupEdit3.Text = "Edit Setup 3"
                                    IPMSetupEdit3.Show()
                                End If
                            End If

                        ' Grid index 3, the fourth row, uses the objects numbered 4. The blank
                        ' line before the outer End If below is layout only.
                        Case 3
                            If SetupInfo4.F4ChannelNumber = 0 Then
                                ISetupEdit4.Text = "Edit Setup 4"
                                ISetupEdit4.Show()
                            Else
                                If SetupInfo4.F4ChannelNumber < 4 Then
                                    IF4SetupEdit4.Text = "Edit Setup 4"
                                    IF4SetupEdit4.Show()
                                Else
                                    ' Here the PM caption carries the "PM" prefix again, as in
                                    ' Case 0.
                                    IPMSetupEdit4.Text = "PM Edit Setup 4"
                                    IPMSetupEdit4.Show()
                                End If

                            End If

                        ' Grid index 4 uses SetupInfo5. With a channel of 0 there, the generic
                        ' ISetupEdit5 opens with the caption "Edit Setup 5".
                        Case 4
                            If SetupInfo5.F4ChannelNumber = 0 Then
                                ISetupEdit5.Text = "Edit Setup 5"
                                ISetupEdit5.Show()
                            Else
                                If SetupInfo5.F4ChannelNumber < 4 Then
                                    IF4SetupEdit5.Text = "Edit Setup 5"
                                    IF4SetupEdit5.Show()
                                Else
                                    ' This PM caption also has no "PM" prefix. From Case 5 through
                                    ' Case 19 the prefix is present.
                                    IPMSetupEdit5.Text = "Edit Setup 5"
                                    IPMSetupEdit5.Show()
                                End If
                            End If

                        ' Grid index 5 uses SetupInfo6 and the forms ending in 6. A SetupInfo6
                        ' channel of 8, for example, is nonzero and not below 4, so it reaches the
                        ' PM editor.
                        Case 5
                            If SetupInfo6.F4ChannelNumber = 0 Then
                                ISetupEdit6.Text = "Edit Setup 6"
                                ISetupEdit6.Show()
                            Else
                                If SetupInfo6.F4ChannelNumber < 4 Then
                                    IF4SetupEdit6.Text = "Edit Setup 6"
                                    IF4SetupEdit6.Show()
                                Else
                                    ' From this Case through Case 19, every PM caption starts with
                                    ' "PM", so those windows can be told apart from the generic
                                    ' and F4 editors by their title.
                                    IPMSetupEdit6.Text = "PM Edit Setup 6"
                                    IPMSetupEdit6.Show()
                                End If
                            End If


                        ' Grid index 6 maps to the objects numbered 7. The caption number is typed
                        ' into each string by hand, so it has to be changed together with the form
                        ' names if this Case is moved.
                        Case 6
                            If SetupInfo7.F4ChannelNumber = 0 Then
                                ISetupEdit7.Text = "Edit Setup 7"
                                ISetupEdit7.Show()
                            Else
                                If SetupInfo7.F4ChannelNumber < 4 Then
                                    IF4SetupEdit7.Text = "Edit Setup 7"
                                    IF4SetupEdit7.Show()
                                Else
                                    ' Any channel from 4 upward in SetupInfo7 ends here, including
                                    ' 10 or 20 if SetupInfo7 holds them. The earlier 20 test
                                    ' checked SetupInfoTemp, not SetupInfo7.
                                    IPMSetupEdit7.Text = "PM Edit Setup 7"
                                    IPMSetupEdit7.Show()
                                End If
                            End If

                        ' Grid index 7, the eighth row, reads SetupInfo8 and opens one of
                        ' ISetupEdit8, IF4SetupEdit8 or IPMSetupEdit8.
                        Case 7
                            If SetupInfo8.F4ChannelNumber = 0 Then
                                ISetupEdit8.Text = "Edit Setup 8"
                                ISetupEdit8.Show()
                            Else
                                If SetupInfo8.F4ChannelNumber < 4 Then
                                    IF4SetupEdit8.Text = "Edit Setup 8"
                                    IF4SetupEdit8.Show()
                                Else
                                    IPMSetupEdit8.Text = "PM Edit Setup 8"
                                    IPMSetupEdit8.Show()
                                End If
                            End If

                        ' Grid index 8 maps to SetupInfo9. A channel of 1 there opens
                        ' IF4SetupEdit9 with the caption "Edit Setup 9".
                        Case 8
                            If SetupInfo9.F4ChannelNumber = 0 Then
                                ISetupEdit9.Text = "Edit Setup 9"
                                ISetupEdit9.Show()
                            Else
                                If SetupInfo9.F4ChannelNumber < 4 Then
                                    IF4SetupEdit9.Text = "Edit Setup 9"
                                    IF4SetupEdit9.Show()
                                Else
                                    IPMSetupEdit9.Text = "PM Edit Setup 9"
                                    IPMSetupEdit9.Show()
                                End If
                            End If

                        ' Grid index 9 is the tenth row and the first whose objects carry a
                        ' two-digit suffix, 10. No code links the Case value to the suffix; the
                        ' offset of one is kept by hand.
                        Case 9
                            If SetupInfo10.F4ChannelNumber = 0 Then
                                ISetupEdit10.Text = "Edit Setup 10"
                                ISetupEdit10.Show()
                            Else
                                If SetupInfo10.F4ChannelNumber < 4 Then
                                    IF4SetupEdit10.Text = "Edit Setup 10"
                                    IF4SetupEdit10.Show()
                                Else
                                    IPMSetupEdit10.Text = "PM Edit Setup 10"
                                    IPMSetupEdit10.Show()
                                End If
                            End If

                        ' Grid index 10 uses SetupInfo11. The channel value 10 that can pass the
                        ' outer test has nothing to do with this index; the Case value is the row
                        ' position.
                        Case 10
                            If SetupInfo11.F4ChannelNumber = 0 Then
                                ISetupEdit11.Text = "Edit Setup 11"
                                ISetupEdit11.Show()
                            Else
                                If SetupInfo11.F4ChannelNumber < 4 Then
                                    IF4SetupEdit11.Text = "Edit Setup 11"
                                    IF4SetupEdit11.Show()
                                Else
                                    IPMSetupEdit11.Text = "PM Edit Setup 11"
                                    IPMSetupEdit11.Show()
                                End If
                            End If

                        ' Grid index 11 maps to the objects numbered 12 and follows the same split
                        ' as every Case in this Select: zero, below four, and four or above.
                        Case 11
                            If SetupInfo12.F4ChannelNumber = 0 Then
                                ISetupEdit12.Text = "Edit Setup 12"
                                ISetupEdit12.Show()
                            Else
                                If SetupInfo12.F4ChannelNumber < 4 Then
                                    IF4SetupEdit12.Text = "Edit Setup 12"
                                    IF4SetupEdit12.Show()
                                Else
                                    IPMSetupEdit12.Text = "PM Edit Setup 12"
                                    IPMSetupEdit12.Show()
                                End If
                            End If

                        ' Grid index 12 reads SetupInfo13. A channel of 0 opens ISetupEdit13, 1 to
                        ' 3 or any negative value opens IF4SetupEdit13, and 4 or more opens
                        ' IPMSetupEdit13.
                        Case 12
                            If SetupInfo13.F4ChannelNumber = 0 Then
                                ISetupEdit13.Text = "Edit Setup 13"
                                ISetupEdit13.Show()
                            Else
                                If SetupInfo13.F4ChannelNumber < 4 Then
                                    IF4SetupEdit13.Text = "Edit Setup 13"
                                    IF4SetupEdit13.Show()
                                Else
                                    IPMSetupEdit13.Text = "PM Edit Setup 13"
                                    IPMSetupEdit13.Show()
                                End If
                            End If


                        ' Grid index 13 uses the objects numbered 14. It is reached only when the
                        ' row's first cell is neither empty nor "Monitor Graph".
                        Case 13
                            If SetupInfo14.F4ChannelNumber = 0 Then
                                ISetupEdit14.Text = "Edit Setup 14"
                                ISetupEdit14.Show()
                            Else
                                If SetupInfo14.F4ChannelNumber < 4 Then
                                    IF4SetupEdit14.Text = "Edit Setup 14"
                                    IF4SetupEdit14.Show()
                                Else
                                    IPMSetupEdit14.Text = "PM Edit Setup 14"
                                    IPMSetupEdit14.Show()
                                End If
                            End If

                        ' Grid index 14 maps to SetupInfo15 and the editor forms ending in 15.
                        Case 14
                            If SetupInfo15.F4ChannelNumber = 0 Then
                                ISetupEdit15.Text = "Edit Setup 15"
                                ISetupEdit15.Show()
                            Else
                                If SetupInfo15.F4ChannelNumber < 4 Then
                                    IF4SetupEdit15.Text = "Edit Setup 15"
                                    IF4SetupEdit15.Show()
                                Else
                                    IPMSetupEdit15.Text = "PM Edit Setup 15"
                                    IPMSetupEdit15.Show()
                                End If
                            End If
                        ' Grid index 15, the sixteenth row, uses the objects numbered 16. Only the
                        ' chosen editor gets its Text set; this handler leaves the other two forms
                        ' for the row untouched.
                        Case 15
                            If SetupInfo16.F4ChannelNumber = 0 Then
                                ISetupEdit16.Text = "Edit Setup 16"
                                ISetupEdit16.Show()
                            Else
                                If SetupInfo16.F4ChannelNumber < 4 Then
                                    IF4SetupEdit16.Text = "Edit Setup 16"
                                    IF4SetupEdit16.Show()
                                Else
                                    IPMSetupEdit16.Text = "PM Edit Setup 16"
                                    ' The caption is assigned on every click, even when this
                                    ' window is already showing.
                                    IPMSetupEdit16.Show()
                                End If
                            End If

                        ' Grid index 16 reads SetupInfo17. For example, a
                        ' SetupInfo17.F4ChannelNumber of 6 skips both the zero test and the
                        ' below-four test and opens IPMSetupEdit17.
                        Case 16
                            If SetupInfo17.F4ChannelNumber = 0 Then
                                ISetupEdit17.Text = "Edit Setup 17"
                                ISetupEdit17.Show()
                            Else
                                If SetupInfo17.F4ChannelNumber < 4 Then
                                    IF4SetupEdit17.Text = "Edit Setup 17"
                                    IF4SetupEdit17.Show()
                                Else
                                    IPMSetupEdit17.Text = "PM Edit Setup 17"
                                    IPMSetupEdit17.Show()
                                End If
                            End If

                        ' Grid index 17 maps to SetupInfo18 and the forms ending in 18.
                        Case 17
                            If SetupInfo18.F4ChannelNumber = 0 Then
                                ISetupEdit18.Text = "Edit Setup 18"
                                ISetupEdit18.Show()
                            Else
                                If SetupInfo18.F4ChannelNumber < 4 Then
                                    IF4SetupEdit18.Text = "Edit Setup 18"
                                    IF4SetupEdit18.Show()
                                Else
                                    IPMSetupEdit18.Text = "PM Edit Setup 18"
                                    IPMSetupEdit18.Show()
                                End If
                            End If

                        ' Grid index 18 uses the objects numbered 19.
                        Case 18
                            If SetupInfo19.F4ChannelNumber = 0 Then
                                ISetupEdit19.Text = "Edit Setup 19"
                                ISetupEdit19.Show()
                            Else
                                If SetupInfo19.F4ChannelNumber < 4 Then
                                    IF4SetupEdit19.Text = "Edit Setup 19"
                                    IF4SetupEdit19.Show()
                                Else
                                    IPMSetupEdit19.Text = "PM Edit Setup 19"
                                    IPMSetupEdit19.Show()
                                End If
                            End If

                        ' Grid index 19 uses SetupInfo20. It is the last Case whose PM caption
                        ' starts with "PM" before the run of Cases 20 to 38 that drop the prefix.
                        Case 19
                            If SetupInfo20.F4ChannelNumber = 0 Then
                                ISetupEdit20.Text = "Edit Setup 20"
                                ISetupEdit20.Show()
                            Else
                                If SetupInfo20.F4ChannelNumber < 4 Then
                                    IF4SetupEdit20.Text = "Edit Setup 20"
                                    IF4SetupEdit20.Show()
                                Else
                                    IPMSetupEdit20.Text = "PM Edit Setup 20"
                                    IPMSetupEdit20.Show()
                                End If
                            End If

                        ' This is grid index 20, not channel 20. A row at this index whose
                        ' SetupInfoTemp channel is 20 never reaches this Select; it goes to the
                        ' MCT4 Select below and opens IMCT4SetupEdit21.
                        Case 20
                            If SetupInfo21.F4ChannelNumber = 0 Then
                                ISetupEdit21.Text = "Edit Setup 21"
                                ISetupEdit21.Show()
                            Else
                                If SetupInfo21.F4ChannelNumber < 4 Then
                                    IF4SetupEdit21.Text = "Edit Setup 21"
                                    IF4SetupEdit21.Show()
                                Else
                                    ' From here through Case 38, the PM editor's caption is a
                                    ' plain "Edit Setup N" with no "PM" prefix.
                                    IPMSetupEdit21.Text = "Edit Setup 21"
                                    IPMSetupEdit21.Show()
                                End If
                            End If


                        ' Grid index 21 maps to SetupInfo22 and the forms ending in 22.
                        Case 21
                            If SetupInfo22.F4ChannelNumber = 0 Then
                                ISetupEdit22.Text = "Edit Setup 22"
                                ISetupEdit22.Show()
                            Else
                                If SetupInfo22.F4ChannelNumber < 4 Then
                                    IF4SetupEdit22.Text = "Edit Setup 22"
                                    IF4SetupEdit22.Show()
                                Else
                                    IPMSetupEdit22.Text = "Edit Setup 22"
                                    IPMSetupEdit22.Show()
                                End If
                            End If


                        ' Grid index 22 uses the objects numbered 23.
                        Case 22
                            If SetupInfo23.F4ChannelNumber = 0 Then
                                ISetupEdit23.Text = "Edit Setup 23"
                                ISetupEdit23.Show()
                            Else
                                If SetupInfo23.F4ChannelNumber < 4 Then
                                    IF4SetupEdit23.Text = "Edit Setup 23"
                                    IF4SetupEdit23.Show()
                                Else
                                    IPMSetupEdit23.Text = "Edit Setup 23"
                                    IPMSetupEdit23.Show()
                                End If
                            End If


                        ' Grid index 23 reads SetupInfo24. A channel of 0 there opens ISetupEdit24
                        ' with the caption "Edit Setup 24".
                        Case 23
                            If SetupInfo24.F4ChannelNumber = 0 Then
                                ISetupEdit24.Text = "Edit Setup 24"
                                ISetupEdit24.Show()
                            Else
                                If SetupInfo24.F4ChannelNumber < 4 Then
                                    IF4SetupEdit24.Text = "Edit Setup 24"
                                    IF4SetupEdit24.Show()
                                Else
                                    IPMSetupEdit24.Text = "Edit Setup 24"
                                    IPMSetupEdit24.Show()
                                End If
                            End If

                        ' Grid index 24 uses SetupInfo25. It is also the highest index the MCT4
                        ' Select below handles, so for rows past this one the handler can open a
                        ' generic, F4 or PM editor but never an MCT4 editor.
                        Case 24
                            If SetupInfo25.F4ChannelNumber = 0 Then
                                ISetupEdit25.Text = "Edit Setup 25"
                                ISetupEdit25.Show()
                            Else
                                If SetupInfo25.F4ChannelNumber < 4 Then
                                    IF4SetupEdit25.Text = "Edit Setup 25"
                                    IF4SetupEdit25.Show()
                                Else
                                    IPMSetupEdit25.Text = "Edit Setup 25"
                                    IPMSetupEdit25.Show()
                                End If
                            End If

                        ' Grid index 25 maps to SetupInfo26. If SetupInfoTemp's channel is 20 for
                        ' this row, nothing opens, because the MCT4 Select stops at "24".
                        Case 25
                            If SetupInfo26.F4ChannelNumber = 0 Then
                                ISetupEdit26.Text = "Edit Setup 26"
                                ISetupEdit26.Show()
                            Else
                                If SetupInfo26.F4ChannelNumber < 4 Then
                                    IF4SetupEdit26.Text = "Edit Setup 26"
                                    IF4SetupEdit26.Show()
                                Else
                                    IPMSetupEdit26.Text = "Edit Setup 26"
                                    IPMSetupEdit26.Show()
                                End If
                            End If

                        ' Grid index 26 uses the objects numbered 27.
                        Case 26
                            If SetupInfo27.F4ChannelNumber = 0 Then
                                ISetupEdit27.Text = "Edit Setup 27"
                                ISetupEdit27.Show()
                            Else
                                If SetupInfo27.F4ChannelNumber < 4 Then
                                    IF4SetupEdit27.Text = "Edit Setup 27"
                                    IF4SetupEdit27.Show()
                                Else
                                    IPMSetupEdit27.Text = "Edit Setup 27"
                                    IPMSetupEdit27.Show()
                                End If
                            End If

                        ' Grid index 27 maps to SetupInfo28 and the editor forms ending in 28.
                        Case 27
                            If SetupInfo28.F4ChannelNumber = 0 Then
                                ISetupEdit28.Text = "Edit Setup 28"
                                ISetupEdit28.Show()
                            Else
                                If SetupInfo28.F4ChannelNumber < 4 Then
                                    IF4SetupEdit28.Text = "Edit Setup 28"
                                    IF4SetupEdit28.Show()
                                Else
                                    IPMSetupEdit28.Text = "Edit Setup 28"
                                    IPMSetupEdit28.Show()
                                End If
                            End If

                        ' Grid index 28 reads SetupInfo29. For instance, a channel of 3 there
                        ' opens IF4SetupEdit29.
                        Case 28
                            If SetupInfo29.F4ChannelNumber = 0 Then
                                ISetupEdit29.Text = "Edit Setup 29"
                                ISetupEdit29.Show()
                            Else
                                If SetupInfo29.F4ChannelNumber < 4 Then
                                    IF4SetupEdit29.Text = "Edit Setup 29"
                                    IF4SetupEdit29.Show()
                                Else
                                    IPMSetupEdit29.Text = "Edit Setup 29"
                                    IPMSetupEdit29.Show()
                                End If
                            End If

                        ' Grid index 29, the thirtieth row, uses the objects numbered 30.
                        Case 29
                            If SetupInfo30.F4ChannelNumber = 0 Then
                                ISetupEdit30.Text = "Edit Setup 30"
                                ISetupEdit30.Show()
                            Else
                                If SetupInfo30.F4ChannelNumber < 4 Then
                                    IF4SetupEdit30.Text = "Edit Setup 30"
                                    IF4SetupEdit30.Show()
                                Else
                                    IPMSetupEdit30.Text = "Edit Setup 30"
                                    IPMSetupEdit30.Show()
                                End If
                            End If

                        ' Grid index 30 maps to SetupInfo31.
                        Case 30
                            If SetupInfo31.F4ChannelNumber = 0 Then
                                ISetupEdit31.Text = "Edit Setup 31"
                                ISetupEdit31.Show()
                            Else
                                If SetupInfo31.F4ChannelNumber < 4 Then
                                    IF4SetupEdit31.Text = "Edit Setup 31"
                                    IF4SetupEdit31.Show()
                                Else
                                    IPMSetupEdit31.Text = "Edit Setup 31"
                                    IPMSetupEdit31.Show()
                                End If
                            End If

                        ' Grid index 31 uses SetupInfo32 and the forms ending in 32.
                        Case 31
                            If SetupInfo32.F4ChannelNumber = 0 Then
                                ISetupEdit32.Text = "Edit Setup 32"
                                ISetupEdit32.Show()
                            Else
                                If SetupInfo32.F4ChannelNumber < 4 Then
                                    IF4SetupEdit32.Text = "Edit Setup 32"
                                    IF4SetupEdit32.Show()
                                Else
                                    IPMSetupEdit32.Text = "Edit Setup 32"
                                    IPMSetupEdit32.Show()
                                End If
                            End If

                        ' Grid index 32 maps to the objects numbered 33.
                        Case 32
                            If SetupInfo33.F4ChannelNumber = 0 Then
                                ISetupEdit33.Text = "Edit Setup 33"
                                ISetupEdit33.Show()
                            Else
                                If SetupInfo33.F4ChannelNumber < 4 Then
                                    IF4SetupEdit33.Text = "Edit Setup 33"
                                    IF4SetupEdit33.Show()
                                Else
                                    IPMSetupEdit33.Text = "Edit Setup 33"
                                    IPMSetupEdit33.Show()
                                End If
                            End If

                        ' Grid index 33 reads SetupInfo34. A channel of 9 there is not below 4, so
                        ' it opens IPMSetupEdit34.
                        Case 33
                            If SetupInfo34.F4ChannelNumber = 0 Then
                                ISetupEdit34.Text = "Edit Setup 34"
                                ISetupEdit34.Show()
                            Else
                                If SetupInfo34.F4ChannelNumber < 4 Then
                                    IF4SetupEdit34.Text = "Edit Setup 34"
                                    IF4SetupEdit34.Show()
                                Else
                                    IPMSetupEdit34.Text = "Edit Setup 34"
                                    IPMSetupEdit34.Show()
                                End If
                            End If

                        ' Grid index 34 uses the objects numbered 35.
                        Case 34
                            If SetupInfo35.F4ChannelNumber = 0 Then
                                ISetupEdit35.Text = "Edit Setup 35"
                                ISetupEdit35.Show()
                            Else
                                If SetupInfo35.F4ChannelNumber < 4 Then
                                    IF4SetupEdit35.Text = "Edit Setup 35"
                                    IF4SetupEdit35.Show()
                                Else
                                    IPMSetupEdit35.Text = "Edit Setup 35"
                                    IPMSetupEdit35.Show()
                                End If
                            End If

                        ' Grid index 35 maps to SetupInfo36.
                        Case 35
                            If SetupInfo36.F4ChannelNumber = 0 Then
                                ISetupEdit36.Text = "Edit Setup 36"
                                ISetupEdit36.Show()
                            Else
                                If SetupInfo36.F4ChannelNumber < 4 Then
                                    IF4SetupEdit36.Text = "Edit Setup 36"
                                    IF4SetupEdit36.Show()
                                Else
                                    IPMSetupEdit36.Text = "Edit Setup 36"
                                    IPMSetupEdit36.Show()
                                End If
                            End If

                        ' Grid index 36 uses SetupInfo37 and the editor forms ending in 37.
                        Case 36
                            If SetupInfo37.F4ChannelNumber = 0 Then
                                ISetupEdit37.Text = "Edit Setup 37"
                                ISetupEdit37.Show()
                            Else
                                If SetupInfo37.F4ChannelNumber < 4 Then
                                    IF4SetupEdit37.Text = "Edit Setup 37"
                                    IF4SetupEdit37.Show()
                                Else
                                    IPMSetupEdit37.Text = "Edit Setup 37"
                                    IPMSetupEdit37.Show()
                                End If
                            End If

                        ' Grid index 37 maps to the objects numbered 38.
                        Case 37
                            If SetupInfo38.F4ChannelNumber = 0 Then
                                ISetupEdit38.Text = "Edit Setup 38"
                                ISetupEdit38.Show()
                            Else
                                If SetupInfo38.F4ChannelNumber < 4 Then
                                    IF4SetupEdit38.Text = "Edit Setup 38"
                                    IF4SetupEdit38.Show()
                                Else
                                    IPMSetupEdit38.Text = "Edit Setup 38"
                                    IPMSetupEdit38.Show()
                                End If
                            End If

                        ' Grid index 38 uses SetupInfo39. It is the last Case whose PM caption
                        ' lacks the "PM" prefix.
                        Case 38
                            If SetupInfo39.F4ChannelNumber = 0 Then
                                ISetupEdit39.Text = "Edit Setup 39"
                                ISetupEdit39.Show()
                            Else
                                If SetupInfo39.F4ChannelNumber < 4 Then
                                    IF4SetupEdit39.Text = "Edit Setup 39"
                                    IF4SetupEdit39.Show()
                                Else
                                    IPMSetupEdit39.Text = "Edit Setup 39"
                                    IPMSetupEdit39.Show()
                                End If
                            End If

                        ' Grid index 39, the fortieth row, maps to the objects numbered 40.
                        Case 39
                            If SetupInfo40.F4ChannelNumber = 0 Then
                                ISetupEdit40.Text = "Edit Setup 40"
                                ISetupEdit40.Show()
                            Else
                                If SetupInfo40.F4ChannelNumber < 4 Then
                                    IF4SetupEdit40.Text = "Edit Setup 40"
                                    IF4SetupEdit40.Show()
                                Else
                                    ' From this Case to the end of the Select, the PM caption
                                    ' starts with "PM" again.
                                    IPMSetupEdit40.Text = "PM Edit Setup 40"
                                    IPMSetupEdit40.Show()
                                End If
                            End If

                        ' Grid index 40 uses SetupInfo41 and the forms ending in 41.
                        Case 40
                            If SetupInfo41.F4ChannelNumber = 0 Then
                                ISetupEdit41.Text = "Edit Setup 41"
                                ISetupEdit41.Show()
                            Else
                                If SetupInfo41.F4ChannelNumber < 4 Then
                                    IF4SetupEdit41.Text = "Edit Setup 41"
                                    IF4SetupEdit41.Show()
                                Else
                                    IPMSetupEdit41.Text = "PM Edit Setup 41"
                                    IPMSetupEdit41.Show()
                                End If
                            End If

                        ' Grid index 41 maps to SetupInfo42.
                        Case 41
                            If SetupInfo42.F4ChannelNumber = 0 Then
                                ISetupEdit42.Text = "Edit Setup 42"
                                ISetupEdit42.Show()
                            Else
                                If SetupInfo42.F4ChannelNumber < 4 Then
                                    IF4SetupEdit42.Text = "Edit Setup 42"
                                    IF4SetupEdit42.Show()
                                Else
                                    IPMSetupEdit42.Text = "PM Edit Setup 42"
                                    IPMSetupEdit42.Show()
                                End If
                            End If

                        ' Grid index 42 uses the objects numbered 43.
                        Case 42
                            If SetupInfo43.F4ChannelNumber = 0 Then
                                ISetupEdit43.Text = "Edit Setup 43"
                                ISetupEdit43.Show()
                            Else
                                If SetupInfo43.F4ChannelNumber < 4 Then
                                    IF4SetupEdit43.Text = "Edit Setup 43"
                                    IF4SetupEdit43.Show()
                                Else
                                    IPMSetupEdit43.Text = "PM Edit Setup 43"
                                    IPMSetupEdit43.Show()
                                End If
                            End If

                        ' Grid index 43 maps to SetupInfo44. A channel of 0 there opens
                        ' ISetupEdit44.
                        Case 43
                            If SetupInfo44.F4ChannelNumber = 0 Then
                                ISetupEdit44.Text = "Edit Setup 44"
                                ISetupEdit44.Show()
                            Else
                                If SetupInfo44.F4ChannelNumber < 4 Then
                                    IF4SetupEdit44.Text = "Edit Setup 44"
                                    IF4SetupEdit44.Show()
                                Else
                                    IPMSetupEdit44.Text = "PM Edit Setup 44"
                                    IPMSetupEdit44.Show()
                                End If
                            End If

                        ' Grid index 44 uses SetupInfo45 and the forms ending in 45.
                        Case 44
                            If SetupInfo45.F4ChannelNumber = 0 Then
                                ISetupEdit45.Text = "Edit Setup 45"
                                ISetupEdit45.Show()
                            Else
                                If SetupInfo45.F4ChannelNumber < 4 Then
                                    IF4SetupEdit45.Text = "Edit Setup 45"
                                    IF4SetupEdit45.Show()
                                Else
                                    IPMSetupEdit45.Text = "PM Edit Setup 45"
                                    IPMSetupEdit45.Show()
                                End If
                            End If

                        ' Grid index 45 maps to the objects numbered 46.
                        Case 45
                            If SetupInfo46.F4ChannelNumber = 0 Then
                                ISetupEdit46.Text = "Edit Setup 46"
                                ISetupEdit46.Show()
                            Else
                                If SetupInfo46.F4ChannelNumber < 4 Then
                                    IF4SetupEdit46.Text = "Edit Setup 46"
                                    IF4SetupEdit46.Show()
                                Else
                                    IPMSetupEdit46.Text = "PM Edit Setup 46"
                                    IPMSetupEdit46.Show()
                                End If
                            End If

                        ' Grid index 46 uses SetupInfo47.
                        Case 46
                            If SetupInfo47.F4ChannelNumber = 0 Then
                                ISetupEdit47.Text = "Edit Setup 47"
                                ISetupEdit47.Show()
                            Else
                                If SetupInfo47.F4ChannelNumber < 4 Then
                                    IF4SetupEdit47.Text = "Edit Setup 47"
                                    IF4SetupEdit47.Show()
                                Else
                                    IPMSetupEdit47.Text = "PM Edit Setup 47"
                                    IPMSetupEdit47.Show()
                                End If
                            End If

                        ' Grid index 47 maps to SetupInfo48 and the editor forms ending in 48.
                        Case 47
                            If SetupInfo48.F4ChannelNumber = 0 Then
                                ISetupEdit48.Text = "Edit Setup 48"
                                ISetupEdit48.Show()
                            Else
                                If SetupInfo48.F4ChannelNumber < 4 Then
                                    IF4SetupEdit48.Text = "Edit Setup 48"
                                    IF4SetupEdit48.Show()
                                Else
                                    IPMSetupEdit48.Text = "PM Edit Setup 48"
                                    IPMSetupEdit48.Show()
                                End If
                            End If

                        ' Grid index 48 uses the objects numbered 49.
                        Case 48
                            If SetupInfo49.F4ChannelNumber = 0 Then
                                ISetupEdit49.Text = "Edit Setup 49"
                                ISetupEdit49.Show()
                            Else
                                If SetupInfo49.F4ChannelNumber < 4 Then
                                    IF4SetupEdit49.Text = "Edit Setup 49"
                                    IF4SetupEdit49.Show()
                                Else
                                    IPMSetupEdit49.Text = "PM Edit Setup 49"
                                    IPMSetupEdit49.Show()
                                End If
                            End If

                        ' Grid index 49, the fiftieth row, is the last Case here and uses
                        ' SetupInfo50 and the forms ending in 50.
                        Case 49
                            If SetupInfo50.F4ChannelNumber = 0 Then
                                ISetupEdit50.Text = "Edit Setup 50"
                                ISetupEdit50.Show()
                            Else
                                ' For example, a SetupInfo50.F4ChannelNumber of 2 opens
                                ' IF4SetupEdit50 with the caption "Edit Setup 50".
                                If SetupInfo50.F4ChannelNumber < 4 Then
                                    IF4SetupEdit50.Text = "Edit Setup 50"
                                    IF4SetupEdit50.Show()
                                Else
                                    IPMSetupEdit50.Text = "PM Edit Setup 50"
                                    ' After any Show in this Select, the Select ends and control
                                    ' falls through the End If chain to the end of the handler,
                                    ' with no message shown.
                                    IPMSetupEdit50.Show()
                                End If
                            End If
                    End Select
                Else
                    ' This is reached either because the first cell was empty or because the
                    ' channel number is 20. An MCT4 row therefore opens its editor even when its
                    ' first cell is blank.
                    If SetupInfoTemp.F4ChannelNumber = 20 Then
                        ' This matches on the index converted to text, so the Case labels must
                        ' stay quoted strings. For example, Label 3 becomes "3" and opens
                        ' IMCT4SetupEdit4. An index with no matching label, and any index above
                        ' 24, opens nothing.
                        Select Case Label.ToString
                            ' Unlike the numeric Select above, these labels are compared as text.
                            ' Label.ToString of a non-negative index has no padding or sign, so
                            ' "0" matches only index 0. SetupInfo1 is not read here; the choice
                            ' rests on SetupInfoTemp alone.
                            Case "0"
                                ' MCT4 captions put "Setup" before "Edit", the reverse of the
                                ' other editors' "Edit Setup N".
                                IMCT4SetupEdit1.Text = "MCT4 Setup Edit 1"
                                IMCT4SetupEdit1.Show()
                            ' Index 1 opens IMCT4SetupEdit2. The same offset of one between index
                            ' and form number holds as in the numeric Select.
                            Case "1"
                                IMCT4SetupEdit2.Text = "MCT4 Setup Edit 2"
                                IMCT4SetupEdit2.Show()
                            Case "2"
                                IMCT4SetupEdit3.Text = "MCT4 Setup Edit 3"
                                IMCT4SetupEdit3.Show()
                            Case "3"
                                IMCT4SetupEdit4.Text = "MCT4 Setup Edit 4"
                                IMCT4SetupEdit4.Show()
                            Case "4"
                                IMCT4SetupEdit5.Text = "MCT4 Setup Edit 5"
                                IMCT4SetupEdit5.Show()
                            Case "5"
                                IMCT4SetupEdit6.Text = "MCT4 Setup Edit 6"
                                IMCT4SetupEdit6.Show()
                            Case "6"
                                IMCT4SetupEdit7.Text = "MCT4 Setup Edit 7"
                                IMCT4SetupEdit7.Show()
                            Case "7"
                                IMCT4SetupEdit8.Text = "MCT4 Setup Edit 8"
                                IMCT4SetupEdit8.Show()
                            Case "8"
                                IMCT4SetupEdit9.Text = "MCT4 Setup Edit 9"
                                IMCT4SetupEdit9.Show()
                            ' Index 9 is the last single-digit label. From "10" on, each label is
                            ' two characters, and text equality means "10" never matches "1", nor
                            ' "1" match "10".
                            Case "9"
                                IMCT4SetupEdit10.Text = "MCT4 Setup Edit 10"
                                IMCT4SetupEdit10.Show()
                            ' Index 10 opens IMCT4SetupEdit11. This is the grid position and has
                            ' no link to the channel value 10, which also passes the outer test.
                            Case "10"
                                IMCT4SetupEdit11.Text = "MCT4 Setup Edit 11"
                                IMCT4SetupEdit11.Show()
                            Case "11"
                                IMCT4SetupEdit12.Text = "MCT4 Setup Edit 12"
                                IMCT4SetupEdit12.Show()
                            Case "12"
                                IMCT4SetupEdit13.Text = "MCT4 Setup Edit 13"
                                IMCT4SetupEdit13.Show()
                            Case "13"
                                IMCT4SetupEdit14.Text = "MCT4 Setup Edit 14"
                                IMCT4SetupEdit14.Show()
                            Case "14"
                                IMCT4SetupEdit15.Text = "MCT4 Setup Edit 15"
                                IMCT4SetupEdit15.Show()
                            Case "15"
                                IMCT4SetupEdit16.Text = "MCT4 Setup Edit 16"
                                IMCT4SetupEdit16.Show()
                            Case "16"
                                IMCT4SetupEdit17.Text = "MCT4 Setup Edit 17"
                                IMCT4SetupEdit17.Show()
                            Case "17"
                                IMCT4SetupEdit18.Text = "MCT4 Setup Edit 18"
                                IMCT4SetupEdit18.Show()
                            Case "18"
                                IMCT4SetupEdit19.Text = "MCT4 Setup Edit 19"
                                IMCT4SetupEdit19.Show()
                            Case "19"
                                IMCT4SetupEdit20.Text = "MCT4 Setup Edit 20"
                                IMCT4SetupEdit20.Show()
                            ' The label "20" here is a grid position. The channel value 20 is what
                            ' brought control into this Select in the first place.
                            Case "20"
                                IMCT4SetupEdit21.Text = "MCT4 Setup Edit 21"
                                IMCT4SetupEdit21.Show()
                            Case "21"
                                IMCT4SetupEdit22.Text = "MCT4 Setup Edit 22"
                                IMCT4SetupEdit22.Show()
                            Case "22"
                                IMCT4SetupEdit23.Text = "MCT4 Setup Edit 23"
                                IMCT4SetupEdit23.Show()
                            Case "23"
                                IMCT4SetupEdit24.Text = "MCT4 Setup Edit 24"
                                IMCT4SetupEdit24.Show()
                            ' "24" is the last label. Index 25 becomes "25", matches nothing, and
                            ' the handler ends without opening a window or showing a message.
                            Case "24"
                                IMCT4SetupEdit25.Text = "MCT4 Setup Edit 25"
                                IMCT4SetupEdit25.Show()

                        End Select
                    End If
                End If

            Else
                ' This warning appears only when the channel check above fails. Rows that pass it
                ' but have an empty first cell end in the branch further up instead.
                MessageBox.Show("Blank Network View Row Selected! Please select a populated Network View Row")
            End If
        Else
            ' This is the only feedback a "Monitor Graph" row gets. The SelectForm.Used call above
            ' has already run for it.
            MessageBox.Show("Please select an F4T or F4 controller")
        End If
    End Sub
End Class
