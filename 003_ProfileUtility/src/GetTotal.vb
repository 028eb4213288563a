' Sums per-step values read through ComPort for the profile selected in ControlMain, from the step
' shown in StepNumber to the last step, taking 60 off the sum whenever it reaches 60. It returns 0
' when ControlMain is not loaded, no profile is selected, or the first read fails. Each read is
' queued on ComPort and run by UpdateOnce(0), and its result is used only if WaitFor.F4CommOK
' returns True.
Imports MBAXPLib

Public Class GetTotal

    Shared Function Seconds(SetupInfoTemp As SetupInfo, ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp) As Integer
        Dim MySeconds As Integer
        MySeconds = 0

        If ControlMain.IsLoaded = True Then
            Dim Temp As String
            Temp = ""
            Dim CurrentProfile As Integer
            CurrentProfile = 0
            Dim StepNumberVar As Integer
            StepNumberVar = 0
            Dim TimeVar As Integer
            TimeVar = 0
            Dim CurrentStep As Integer
            CurrentStep = CType(ControlMain.StepNumber.Text.Substring(0, ControlMain.StepNumber.Text.Length), Integer)

            If ControlMain.ProfileCmBx.SelectedIndex <> -1 Then
                Temp = (CType(ControlMain.ProfileCmBx.SelectedItem.ToString.Split(":"c)(0), Integer) - 1)

                ' An item such as "3:A" gives Temp = 2 and register 48002 + 2 × 2 = 48006.
                CurrentProfile = 48002 + (CType(Temp, Double) * 2)

                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, CurrentProfile, 01, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    CurrentProfile = ComPort.Register(0, 0)
                Else
                    Return MySeconds
                End If

                ' The value just read is written to register 18888 (8888 + 10000); the outcome is
                ' not checked, so the reads below still run.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, (8888 + 10000), MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = CType(CurrentProfile, Short)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    'ok
                End If

                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 18920, 01, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                If WaitFor.F4CommOK(ComPort) = True Then
                    StepNumberVar = ComPort.Register(0, 0)
                End If

                ' Steps are zero-based here: StepNumber 2 with 5 steps reads i = 1 to 4, which is
                ' registers 19270 to 19780 in steps of 170. A failed step read adds 0.
                For i As Integer = CurrentStep - 1 To StepNumberVar - 1
                    TimeVar = 0
                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 19100 + (i * 170), 01, MainStartup.UpdateRate0)
                    ComPort.UpdateOnce(0)
                    If WaitFor.F4CommOK(ComPort) = True Then
                        TimeVar = ComPort.Register(0, 0)
                    End If
                    MySeconds = MySeconds + TimeVar
                    ' For example, readings of 50 then 30 give 50, then 80 − 60 = 20.
                    If MySeconds >= 60 Then
                        MySeconds = MySeconds - 60
                    End If
                Next
            End If
            Return MySeconds
        Else
            Return MySeconds

        End If

    End Function

End Class
