' Sets up the PID settings form as it loads. Unless the OS version is 6.1 or display scaling is
' already on, it first rescales the form and each group box. It then passes the form and the
' shared setup objects to SelectForm.Used. Only when ControlMain reports it is loaded does it pick
' a display path from SetupInfoTemp.F4ChannelNumber: one path reads and shows the legacy F4
' settings, and the other hides those groups and reads the F4T loops, cascade and crossover data.
' IsLoaded stays False through all of this and becomes True only if every step completes.
Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Form Functions "

    Private Sub PidSets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Cleared first so it reads True only after a load with no exception.
            IsLoaded = False

            Dim osVersion As Version = Environment.OSVersion.Version

            ' And binds tighter than Or, so this is (Major 6 and Minor 1) Or DisplayScale; scaling
            ' runs only when both are false, e.g. version 10.0 with DisplayScale False.
            If Not (osVersion.Major = 6 And osVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
                rs.FindAllControls(Me)
                'Base Form
                Dim NewSize As New Size(CInt(Me.Size.Width * My.Forms.MainStartup.widthScale), CInt(Me.Height * My.Forms.MainStartup.heightScale))
                ' The current width and height are passed before Me.Size is changed below, so
                ' ResizeAllControls still sees the unscaled dimensions.
                rs.ResizeAllControls(Me, Me.Width, Me.Height, NewSize)

                'PID Settings 1 Group Box
                rs.FindAllControls(PIDSet1GrpBx)
                rs.ResizeAllGroupBoxControls(PIDSet1GrpBx, 404, 212)

                'PID Settings 2 Group Box
                rs.FindAllControls(PIDSet2GrpBx)
                rs.ResizeAllGroupBoxControls(PIDSet2GrpBx, 404, 212)

                'Cascade Settings Group Box
                rs.FindAllControls(CascadeGrpBx)
                rs.ResizeAllGroupBoxControls(CascadeGrpBx, 402, 212)

                'F4T Crossover Group Box
                rs.FindAllControls(F4TCrossGrpBx)
                rs.ResizeAllGroupBoxControls(F4TCrossGrpBx, 298, 159)

                'F4T PID Settings Group Box
                rs.FindAllControls(F4TPIDSetGrpBx)
                rs.ResizeAllGroupBoxControls(F4TPIDSetGrpBx, 270, 180)

                'Cas Inner Group Box
                rs.FindAllControls(CasInnerGrpBx)
                rs.ResizeAllGroupBoxControls(CasInnerGrpBx, 270, 180)

                'Cas Outer Group Box
                rs.FindAllControls(CasOuterGrpBx)
                rs.ResizeAllGroupBoxControls(CasOuterGrpBx, 270, 180)

                ' The form itself is resized only after all of its child controls have been
                ' rescaled.
                Me.Size = NewSize
            End If

            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control1, Alarm11, Alarm22, FileName, Tune, DataLogSetup,
                            Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                            DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, Me)

            If ControlMain.Isloaded = True Then
                ' Any nonzero channel below 9 takes this legacy path, and 0 takes the F4T path
                ' below; a channel of 9 or more takes neither path, so the form only shows what
                ' scaling and SelectForm.Used left.
                If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
                    F4TPIDSetGrpBx.Visible = False
                    CasInnerGrpBx.Visible = False
                    CasOuterGrpBx.Visible = False
                    F4TCrossGrpBx.Visible = False
                    ZoneCmBx.Visible = False
                    ZoneLbl.Visible = False
                    PidSetActiveLbl.Visible = False
                    PIDActiveLbl.Visible = False

                    ' Maps the divisor to a numeric format string: a divisor of 100 gives "F2",
                    ' two decimals. Any other divisor leaves DecString1 as it was.
                    Select Case ControlMain.F4Divisor1
                        Case 1
                            ControlMain.DecString1 = "F0"
                        Case 10
                            ControlMain.DecString1 = "F1"
                        Case 100
                            ControlMain.DecString1 = "F2"
                        Case 1000
                            ControlMain.DecString1 = "F3"

                    End Select

                    Select Case ControlMain.F4Divisor2
                        Case 1
                            ControlMain.DecString2 = "F0"
                        Case 10
                            ControlMain.DecString2 = "F1"
                        Case 100
                            ControlMain.DecString2 = "F2"
                        Case 1000
                            ControlMain.DecString2 = "F3"
                    End Select

                    ' The PID values are read before InitF4Displays fills the controls.
                    ReadPID1(ControlMain, ComPort, SetupInfoTemp)
                    InitF4Displays(ControlMain, ComPort, SetupInfoTemp, Me)

                End If


                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ZoneCmBx.Select()
                    PIDSet1GrpBx.Visible = False
                    PIDSet2GrpBx.Visible = False
                    CascadeGrpBx.Visible = False
                    ' Mono validates every box while the form closes, hidden ones too: the empty
                    ' legacy-F4 boxes of these groups take no part, so they can't stop the close.
                    For Each Box As Control In PIDSet1GrpBx.Controls.Cast(Of Control).Concat(PIDSet2GrpBx.Controls.Cast(Of Control)).Concat(CascadeGrpBx.Controls.Cast(Of Control))
                        Box.CausesValidation = False
                    Next


                    ' CheckLoop runs before the four data reads, which pass indexes 0 to 3 in
                    ' order; the cascade read then reuses index 0.
                    CheckLoop(ControlMain, ComPort, SetupInfoTemp, Me)
                    ReadF4TData1(ControlMain, ComPort, SetupInfoTemp, 0)
                    ReadF4TData2(ControlMain, ComPort, SetupInfoTemp, 1)
                    ReadF4TData3(ControlMain, ComPort, SetupInfoTemp, 2)
                    ReadF4TData4(ControlMain, ComPort, SetupInfoTemp, 3)
                    InitF4TDisplays(ControlMain, ComPort, SetupInfoTemp, Me)
                    ReadCasF4TData1(ControlMain, ComPort, SetupInfoTemp, 0)
                    InitF4TCascadeDisplays(ControlMain, ComPort, SetupInfoTemp, Me)
                    InitCrossoverDisplays(ControlMain, ComPort, SetupInfoTemp, Me)

                    ' Setting -1 and then 0 makes the selection always change, so
                    ' SelectedIndexChanged fires for the first zone even when it was already
                    ' selected.
                    ZoneCmBx.SelectedIndex = -1
                    ZoneCmBx.SelectedIndex = 0
                End If

            End If

            IsLoaded = True
        Catch ex As Exception
            ' On any exception the message is shown with the form title and IsLoaded stays False.
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Class
