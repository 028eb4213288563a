' Two event handlers for each Main1 control instance. The menu handler opens the variables window
' whose number matches the instance's Name. The profile handler runs when the user commits a
' choice in ProfileCmBx. It records the chosen profile in this control and in the MainStartup
' grid, then writes it to the controller at SetupInfoTemp.NetworkAddr through ComPort. The
' register layout it writes depends on SetupInfoTemp.F4ChannelNumber. F4ProfileLoaded is True only
' while that send is in progress and is cleared on every exit path, including when an exception is
' caught.
Imports System.Windows
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region " F4 Profile Link Start Addr "

    ''' <summary>
    ''' Chooses the IVariables window from this instance's Name. For example, a control named
    ''' "ControlMain7" retitles IVariables7 to "Variables 7" and shows it. Its caption is set on
    ''' every click, before Show.
    ''' </summary>
    Private Sub RemoteControlMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteControlMenuItem.Click
        ' Only the exact names "ControlMain1" through "ControlMain50" match. Any other Name falls
        ' through the Select, and the click does nothing.
        Select Case Me.Name
            Case "ControlMain1"
                IVariables1.Text = "Variables 1"
                IVariables1.Show()
            Case "ControlMain2"
                IVariables2.Text = "Variables 2"
                IVariables2.Show()
            Case "ControlMain3"
                IVariables3.Text = "Variables 3"
                IVariables3.Show()
            Case "ControlMain4"
                IVariables4.Text = "Variables 4"
                IVariables4.Show()
            Case "ControlMain5"
                IVariables5.Text = "Variables 5"
                IVariables5.Show()
            Case "ControlMain6"
                IVariables6.Text = "Variables 6"
                IVariables6.Show()
            Case "ControlMain7"
                IVariables7.Text = "Variables 7"
                IVariables7.Show()
            Case "ControlMain8"
                IVariables8.Text = "Variables 8"
                IVariables8.Show()
            Case "ControlMain9"
                IVariables9.Text = "Variables 9"
                IVariables9.Show()
            Case "ControlMain10"
                IVariables10.Text = "Variables 10"
                IVariables10.Show()
            Case "ControlMain11"
                IVariables11.Text = "Variables 11"
                IVariables11.Show()
            Case "ControlMain12"
                IVariables12.Text = "Variables 12"
                IVariables12.Show()
            Case "ControlMain13"
                IVariables13.Text = "Variables 13"
                IVariables13.Show()
            Case "ControlMain14"
                IVariables14.Text = "Variables 14"
                IVariables14.Show()
            Case "ControlMain15"
                IVariables15.Text = "Variables 15"
                IVariables15.Show()
            Case "ControlMain16"
                IVariables16.Text = "Variables 16"
                IVariables16.Show()
            Case "ControlMain17"
                IVariables17.Text = "Variables 17"
                IVariables17.Show()
            Case "ControlMain18"
                IVariables18.Text = "Variables 18"
                IVariables18.Show()
            Case "ControlMain19"
                IVariables19.Text = "Variables 19"
                IVariables19.Show()
            Case "ControlMain20"
                IVariables20.Text = "Variables 20"
                IVariables20.Show()
            Case "ControlMain21"
                IVariables21.Text = "Variables 21"
                IVariables21.Show()
            Case "ControlMain22"
                IVariables22.Text = "Variables 22"
                IVariables22.Show()
            Case "ControlMain23"
                IVariables23.Text = "Variables 23"
                IVariables23.Show()
            Case "ControlMain24"
                IVariables24.Text = "Variables 24"
                IVariables24.Show()
            Case "ControlMain25"
                IVariables25.Text = "Variables 25"
                IVariables25.Show()
            Case "ControlMain26"
                IVariables26.Text = "Variables 26"
                IVariables26.Show()
            Case "ControlMain27"
                IVariables27.Text = "Variables 27"
                IVariables27.Show()
            Case "ControlMain28"
                IVariables28.Text = "Variables 28"
                IVariables28.Show()
            Case "ControlMain29"
                IVariables29.Text = "Variables 29"
                IVariables29.Show()
            Case "ControlMain30"
                IVariables30.Text = "Variables 30"
                IVariables30.Show()
            Case "ControlMain31"
                IVariables31.Text = "Variables 31"
                IVariables31.Show()
            Case "ControlMain32"
                IVariables32.Text = "Variables 32"
                IVariables32.Show()
            Case "ControlMain33"
                IVariables33.Text = "Variables 33"
                IVariables33.Show()
            Case "ControlMain34"
                IVariables34.Text = "Variables 34"
                IVariables34.Show()
            Case "ControlMain35"
                IVariables35.Text = "Variables 35"
                IVariables35.Show()
            Case "ControlMain36"
                IVariables36.Text = "Variables 36"
                IVariables36.Show()
            Case "ControlMain37"
                IVariables37.Text = "Variables 37"
                IVariables37.Show()
            Case "ControlMain38"
                IVariables38.Text = "Variables 38"
                IVariables38.Show()
            Case "ControlMain39"
                IVariables39.Text = "Variables 39"
                IVariables39.Show()
            Case "ControlMain40"
                IVariables40.Text = "Variables 40"
                IVariables40.Show()
            Case "ControlMain41"
                IVariables41.Text = "Variables 41"
                IVariables41.Show()
            Case "ControlMain42"
                IVariables42.Text = "Variables 42"
                IVariables42.Show()
            Case "ControlMain43"
                IVariables43.Text = "Variables 43"
                IVariables43.Show()
            Case "ControlMain44"
                IVariables44.Text = "Variables 44"
                IVariables44.Show()
            Case "ControlMain45"
                IVariables45.Text = "Variables 45"
                IVariables45.Show()
            Case "ControlMain46"
                IVariables46.Text = "Variables 46"
                IVariables46.Show()
            Case "ControlMain47"
                IVariables47.Text = "Variables 47"
                IVariables47.Show()
            Case "ControlMain48"
                IVariables48.Text = "Variables 48"
                IVariables48.Show()
            Case "ControlMain49"
                IVariables49.Text = "Variables 49"
                IVariables49.Show()
            Case "ControlMain50"
                IVariables50.Text = "Variables 50"
                IVariables50.Show()
        End Select
    End Sub

#End Region

#Region " Profile Selection on Main Screen "
    'Select ProfileSelected F4
    'Select StartStep F4

    Public Sub ProfileCmBx_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles ProfileCmBx.SelectionChangeCommitted
        ' Row and i start at 0. If an exception is thrown before they are assigned, the handler
        ' has already sent nothing, because the writes only come after both are set.
        Dim Row As Integer = 0
        Dim i As Short = 0
        Try
            'Check to see if the current Profile is displayed on the F4
            If Isloaded Then
                ' Channel number 20 does not accept a profile choice from this combo. Any
                ' selection other than the first entry is snapped back to index 0, and nothing is
                ' sent.
                If SetupInfoTemp.F4ChannelNumber = 20 Then
                    If ProfileCmBx.SelectedIndex <> 0 Then
                        ProfileCmBx.SelectedIndex = 0
                    End If
                Else
                    MainStartup.LocalProfileFlag = True 'stop local control from activating Headstarts when sending profiles.

                    ' Loading is refused while the status label reads "Running" or "Paused". Any
                    ' other status text, including an empty one, lets the load go ahead.
                    If ProfileStatusValue1.Text <> "Running" And ProfileStatusValue1.Text <> "Paused" Then


                        ' This flag marks a send in progress. It is set before the writes and
                        ' cleared after the branch, so other code reading it sees True only for
                        ' the length of this handler.
                        F4ProfileLoaded = True
                        Row = SetupInfoTemp.F4TRowNumber
                        ' The profile number is the text before the first colon of the selected
                        ' item. For example, an item "3:Soak" gives i = 3. A prefix that is not
                        ' numeric makes CType throw, and the Catch reports it. The same parse is
                        ' repeated for ActiveProfile, so the two always hold the same value.
                        i = CType(ProfileCmBx.SelectedItem.ToString.Split(":".ToCharArray())(0), Short)
                        ActiveProfile = CType(ProfileCmBx.SelectedItem.ToString.Split(":".ToCharArray())(0), Short)
                        ' A new profile always starts at step 1. The channel 1 to 3 branch sends
                        ' the same value to register 4001.
                        StartStepTxBx.Text = "1"

                        'Show loaded Profile on Profile Summary Selection Screen
                        MainStartup.DataGridView1.Rows(Row).Cells("ActiveProfile").Value = ProfileCmBx.SelectedItem.ToString()

                        ' This is reset on every load. Only the channel 1 to 3 branch sets it back
                        ' to True, and only when profile 0 is chosen.
                        F4ProfileIsZero = False

                        'load a profile into the F4
                        If SetupInfoTemp.F4ChannelNumber = 0 Then 'If SF then call the F4 'Load Active Profile' to send the profile to the F4
                            ' This handles channel 0. The profile number goes straight to register
                            ' 16558, with MainStartup.UpdateRate0 as the last preset argument.
                            ' CurrentProfileAddr is not touched on this path. Every write in this
                            ' handler follows the same three steps on entry 0 of ComPort. First
                            ' preset the target register, then put the value in Register(0, 0),
                            ' then call UpdateOnce(0). The value must be in place before
                            ' UpdateOnce sends it.
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 16558, MainStartup.UpdateRate0) 'Ch 3 updaterate
                            ComPort.Register(0, 0) = i
                            ComPort.UpdateOnce(0)
                            ' Nothing runs on either outcome of this check, so the handler goes on
                            ' whatever F4CommOK returns. The same holds for the later checks.
                            If WaitFor.F4CommOK(ComPort) = True Then
                            End If
                        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                            ' Maps the profile number to a base address that steps by 10. Profile
                            ' n from 1 to 40 gives 3500 + 10 × (n − 1); for example, profile 5
                            ' gives 3540. Profile 0 shares 3500 with profile 1 and is told apart
                            ' only by F4ProfileIsZero. A number above 40 matches no case, so
                            ' CurrentProfileAddr keeps its earlier value. This handler only stores
                            ' CurrentProfileAddr and does not send it.
                            Select Case i
                                Case 0
                                    F4ProfileIsZero = True
                                    CurrentProfileAddr = 3500
                                Case 1
                                    CurrentProfileAddr = 3500
                                Case 2
                                    CurrentProfileAddr = 3510
                                Case 3
                                    CurrentProfileAddr = 3520
                                Case 4
                                    CurrentProfileAddr = 3530
                                Case 5
                                    CurrentProfileAddr = 3540
                                Case 6
                                    CurrentProfileAddr = 3550
                                Case 7
                                    CurrentProfileAddr = 3560
                                Case 8
                                    CurrentProfileAddr = 3570
                                Case 9
                                    CurrentProfileAddr = 3580
                                Case 10
                                    CurrentProfileAddr = 3590
                                Case 11
                                    CurrentProfileAddr = 3600
                                Case 12
                                    CurrentProfileAddr = 3610
                                Case 13
                                    CurrentProfileAddr = 3620
                                Case 14
                                    CurrentProfileAddr = 3630
                                Case 15
                                    CurrentProfileAddr = 3640
                                Case 16
                                    CurrentProfileAddr = 3650
                                Case 17
                                    CurrentProfileAddr = 3660
                                Case 18
                                    CurrentProfileAddr = 3670
                                Case 19
                                    CurrentProfileAddr = 3680
                                Case 20
                                    CurrentProfileAddr = 3690
                                Case 21
                                    CurrentProfileAddr = 3700
                                Case 22
                                    CurrentProfileAddr = 3710
                                Case 23
                                    CurrentProfileAddr = 3720
                                Case 24
                                    CurrentProfileAddr = 3730
                                Case 25
                                    CurrentProfileAddr = 3740
                                Case 26
                                    CurrentProfileAddr = 3750
                                Case 27
                                    CurrentProfileAddr = 3760
                                Case 28
                                    CurrentProfileAddr = 3770
                                Case 29
                                    CurrentProfileAddr = 3780
                                Case 30
                                    CurrentProfileAddr = 3790
                                Case 31
                                    CurrentProfileAddr = 3800
                                Case 32
                                    CurrentProfileAddr = 3810
                                Case 33
                                    CurrentProfileAddr = 3820
                                Case 34
                                    CurrentProfileAddr = 3830
                                Case 35
                                    CurrentProfileAddr = 3840
                                Case 36
                                    CurrentProfileAddr = 3850
                                Case 37
                                    CurrentProfileAddr = 3860
                                Case 38
                                    CurrentProfileAddr = 3870
                                Case 39
                                    CurrentProfileAddr = 3880
                                Case 40
                                    CurrentProfileAddr = 3890
                            End Select
                            'load profile #, start step and end step F4
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, 25)
                            ' This handles channels 1 to 3. The profile number is written to
                            ' register 4000. The 25 in these presets differs from the UpdateRate0
                            ' used on the other two paths.
                            ComPort.Register(0, 0) = i
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                            End If
                            'load start step F4
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4001, 25)
                            ' The start step is written to register 4001 as the fixed value 1,
                            ' matching the "1" put in StartStepTxBx.
                            ComPort.Register(0, 0) = 1
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                            End If
                            'set the profile status to no profile loaded
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 25, 25)
                            ' This runs last, after the profile number and start step. It writes 0
                            ' to register 25, which the comment above calls the profile status.
                            ComPort.Register(0, 0) = 0
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                            End If
                        Else 'its a PM
                            ' Holds 0 unless a case below matches. With a SelectedIndex above 3,
                            ' the value 0 is what gets written, and PMProfileNumber keeps its old
                            ' value.
                            Dim ProfileStartAddrPM As Integer = 0
                            ' Unlike the other branches, this one uses the combo's position rather
                            ' than the number parsed from the item text. Index k from 0 to 3 gives
                            ' PMProfileNumber k + 1. The start value is 1 for index 0 and 10 × k
                            ' for the others, so index 2 gives 20.
                            Select Case ProfileCmBx.SelectedIndex
                                Case 0
                                    ProfileStartAddrPM = 1
                                    PMProfileNumber = 1
                                Case 1
                                    ProfileStartAddrPM = 10
                                    PMProfileNumber = 2
                                Case 2
                                    ProfileStartAddrPM = 20
                                    PMProfileNumber = 3
                                Case 3
                                    ProfileStartAddrPM = 30
                                    PMProfileNumber = 4
                            End Select
                            ' Resets the step display to 1. StartStepTxBx was already reset above.
                            StepNumber.Text = "1"
                            'load profile #, start step and end step F4
                            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ProfileStartAddr + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                            ' The target register is ProfileStartAddr offset by
                            ' SetupInfoTemp.RuiOffset. The value written is the start address
                            ' chosen above, not the profile number.
                            ComPort.Register(0, 0) = ProfileStartAddrPM
                            ComPort.UpdateOnce(0)
                            If WaitFor.F4CommOK(ComPort) = True Then
                            End If
                        End If
                    Else
                        ' Nothing is sent on this path and the selection stays where the user left
                        ' it. The flag below is still cleared.
                        MessageBox.Show("Profile cannot be loaded and made the Active Profile!  Current Active Profile is Running or Paused.  Please stop the current running Profile then load a new Profile.")
                    End If
                    ' Runs after both the send branches and the refusal message, so the flag never
                    ' stays True once a normal pass finishes. LocalProfileFlag, set earlier, is
                    ' not reset here.
                    F4ProfileLoaded = False
                End If

            End If

        Catch ex As Exception
            ' Parse failures, a missing SelectedItem, a bad grid row or a communication exception
            ' all end here. The flag is cleared so later code does not treat a load as still in
            ' progress. Writes already sent before the failure stay applied.
            F4ProfileLoaded = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region


End Class
