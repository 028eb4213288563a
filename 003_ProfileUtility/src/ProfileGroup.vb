''' <summary>
''' Decides which channel panels of the profile editor are shown, based on the saved setup. View
''' first hides every group box and every end and wait control of the four channels. It then
''' switches some back on according to F4ChannelNumber: 0 gives a full panel for each named process
''' value, 1 to 3 and any negative value give group boxes chosen by zone settings, and 4 or more use
''' a second zone layout. Any exception is caught and dropped, so visibility stays as far as it had
''' got.
''' </summary>
Public Class ProfileGroup
    Public Shared Sub View(ByVal SetupInfoTemp As SetupInfo, ProfileEditor As ProfileEditor, ControlMain As Main1)

        Try
            ' Hiding everything first means a channel left over from an earlier setup never stays
            ' visible, because each branch below only switches controls on and never off.
            ProfileEditor.ControlGrpBx1.Visible = False
            ProfileEditor.ControlGrpBx2.Visible = False
            ProfileEditor.ControlGrpBx3.Visible = False
            ProfileEditor.ControlGrpBx4.Visible = False
            ProfileEditor.EndCmboBx1.Visible = False
            ProfileEditor.EndCmboBx2.Visible = False
            ProfileEditor.EndCmboBx3.Visible = False
            ProfileEditor.EndCmboBx4.Visible = False
            ProfileEditor.EndLbl1.Visible = False
            ProfileEditor.EndLbl2.Visible = False
            ProfileEditor.EndLbl3.Visible = False
            ProfileEditor.EndLbl4.Visible = False
            ProfileEditor.WaitCondCmboBx1.Visible = False
            ProfileEditor.WaitCondCmboBx2.Visible = False
            ProfileEditor.WaitCondCmboBx3.Visible = False
            ProfileEditor.WaitCondCmboBx4.Visible = False
            ProfileEditor.WaitLbl1.Visible = False
            ProfileEditor.WaitLbl2.Visible = False
            ProfileEditor.WaitLbl3.Visible = False
            ProfileEditor.WaitLbl4.Visible = False


            ' The wait value labels and text boxes are hidden here, and no branch in View shows
            ' them again.
            ProfileEditor.WaitValueLbl1.Visible = False
            ProfileEditor.WaitValueLbl2.Visible = False
            ProfileEditor.WaitValueLbl3.Visible = False
            ProfileEditor.WaitValueLbl4.Visible = False

            ProfileEditor.WaitValueTxBx1.Visible = False
            ProfileEditor.WaitValueTxBx2.Visible = False
            ProfileEditor.WaitValueTxBx3.Visible = False
            ProfileEditor.WaitValueTxBx4.Visible = False

            'F4
            If SetupInfoTemp.F4ChannelNumber = 0 Then

                ' An empty name leaves that channel hidden, and a Nothing name counts as empty
                ' too, since Visual Basic compares Nothing as equal to an empty string.
                If SetupInfoTemp.PV1Name <> "" Then
                    ProfileEditor.ControlGrpBx1.Visible = True
                    ProfileEditor.EndCmboBx1.Visible = True
                    ProfileEditor.EndLbl1.Visible = True
                    ProfileEditor.WaitCondCmboBx1.Visible = True
                    ProfileEditor.WaitLbl1.Visible = True
                    ' Only this mode shows the end and wait controls and puts the process value
                    ' name in the group title.
                    ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.PV1Name
                End If
                If SetupInfoTemp.PV2Name <> "" Then
                    ProfileEditor.ControlGrpBx2.Visible = True
                    ProfileEditor.EndCmboBx2.Visible = True
                    ProfileEditor.EndLbl2.Visible = True
                    ProfileEditor.WaitCondCmboBx2.Visible = True
                    ProfileEditor.WaitLbl2.Visible = True
                    ProfileEditor.ControlGrpBx2.Text = SetupInfoTemp.PV2Name
                End If
                If SetupInfoTemp.PV3Name <> "" Then
                    ProfileEditor.ControlGrpBx3.Visible = True
                    ProfileEditor.EndCmboBx3.Visible = True
                    ProfileEditor.EndLbl3.Visible = True
                    ProfileEditor.WaitCondCmboBx3.Visible = True
                    ProfileEditor.WaitLbl3.Visible = True
                    ProfileEditor.ControlGrpBx3.Text = SetupInfoTemp.PV3Name
                End If
                If SetupInfoTemp.PV4Name <> "" Then
                    ProfileEditor.ControlGrpBx4.Visible = True
                    ProfileEditor.EndCmboBx4.Visible = True
                    ProfileEditor.EndLbl4.Visible = True
                    ProfileEditor.WaitCondCmboBx4.Visible = True
                    ProfileEditor.WaitLbl4.Visible = True
                    ProfileEditor.ControlGrpBx4.Text = SetupInfoTemp.PV4Name
                End If
                'F2
            ElseIf (SetupInfoTemp.F4ChannelNumber < 4) And (SetupInfoTemp.F4ChannelNumber <> 0) Then
                ' Reached for F4ChannelNumber 1, 2 or 3, and also for negative values, since -1 is
                ' below 4 and not 0. Here only group boxes 1 to 3 can appear, with no title and no
                ' end or wait controls, and box 4 stays hidden.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    ' Loop choice 0 or 1 shows box 1, while choice 2 or any other value leaves it
                    ' hidden.
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0 ' Loop 1 (Monitor)
                            ProfileEditor.ControlGrpBx1.Visible = True
                        Case 1
                            ProfileEditor.ControlGrpBx1.Visible = True
                        Case 2 'Disabled(Monitor)
                        Case Else


                    End Select
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    ' For zone 2 only choice 0 shows the box, and 1 or any other value keeps it
                    ' hidden.
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        Case 0 '"Loop 1 (Monitor)"
                            ProfileEditor.ControlGrpBx2.Visible = True
                        Case 1 '"Disabled"
                        Case Else

                    End Select
                End If
                If SetupInfoTemp.ZoneButton3 = "YES" Then
                    ' Zone 3 likewise shows its box only for choice 0.
                    Select Case SetupInfoTemp.ZoneLoopComboBox3
                        Case 0 '"Loop 1 (Monitor)"
                            ProfileEditor.ControlGrpBx3.Visible = True

                        Case 1 ' "disabled"

                    End Select
                End If
                ' Eurotherm
            Else
                ' Reached when F4ChannelNumber is 4 or more. Only boxes 1 and 2 can show, each for
                ' loop choice 0 or 1; for example, ZoneButton2 "YES" with choice 1 shows box 2.
                If SetupInfoTemp.ZoneButton1 = "YES" Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox1
                        Case 0 '"PID"
                            ProfileEditor.ControlGrpBx1.Visible = True
                        Case 1 '"off"
                            ProfileEditor.ControlGrpBx1.Visible = True
                        Case Else

                    End Select
                End If
                If SetupInfoTemp.ZoneButton2 = "YES" Then
                    Select Case SetupInfoTemp.ZoneLoopComboBox2
                        Case 0 '"PID"
                            ProfileEditor.ControlGrpBx2.Visible = True
                        Case 1 '"off"
                            ProfileEditor.ControlGrpBx2.Visible = True
                        Case Else

                    End Select
                End If

            End If

        Catch

        End Try
    End Sub
End Class
