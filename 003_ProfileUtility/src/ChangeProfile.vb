''' <summary>
''' Re-points an existing set of polled Modbus holding-register reads to a new register offset, with
''' the number of reads and their sizes chosen by the controller's channel setting. Each transaction
''' number is first passed to UpdateDisable, then re-issued through ReadHoldingRegisters with its
''' base address from ControlMain plus Offset, then passed to UpdateEnable. Four channel cases are
''' handled: 0, 1 to 3, 4 to 9, and above 9. Any exception is swallowed, so callers get no failure
''' signal.
''' </summary>
Public Class ChangeProfile
    Public Shared Sub Address(ComPort As AxMBAXPLib.AxMbaxp, ControlMain As Main1, ByVal SetupInfoTemp As SetupInfo, Offset As Integer)
        Try
            ' The same numbers are given later to ReadHoldingRegisters and UpdateEnable, so the
            ' three calls must stay in step for each transaction.
            ComPort.UpdateDisable(6)
            ComPort.UpdateDisable(11)
            ComPort.UpdateDisable(14)
            ComPort.UpdateDisable(13)

            If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then ComPort.UpdateDisable(15)
            ComPort.UpdateDisable(8)
            ' Transactions 7 and 24 are only read and re-enabled for channel 0.
            If SetupInfoTemp.F4ChannelNumber = 0 Then ComPort.UpdateDisable(7)
            If SetupInfoTemp.F4ChannelNumber = 0 Then ComPort.UpdateDisable(24)

            Try
                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                    ' The start is the stored base plus Offset; for example, a base of 200 with
                    ' Offset 10 starts the read at register 210.
                    ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, CInt(ControlMain.ProfileStatusAddr + Offset), 6, CInt(MainStartup.UpdateRate1))
                Else
                    If SetupInfoTemp.F4ChannelNumber < 4 Then
                        ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, CInt(ControlMain.ProfileStatusAddr + Offset), 1, CInt(MainStartup.UpdateRate1))
                    End If
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9 Then
                    ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, CInt(ControlMain.StepTimeSecAddr + Offset), 6, CInt(MainStartup.UpdateRate1))
                Else
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, CInt(ControlMain.StepTimeSecAddr + Offset), 3, CInt(MainStartup.UpdateRate1))
                    End If
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, CInt(ControlMain.StepNumberAddr + Offset), 12, CInt(MainStartup.UpdateRate1))
                Else
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, CInt(ControlMain.StepNumberAddr + Offset), 2, CInt(MainStartup.UpdateRate1))
                    Else
                        ' Channels 4 and up, and values below 0, read six registers from
                        ' StepTypeAddr instead of StepNumberAddr.
                        ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, CInt(ControlMain.StepTypeAddr + Offset), 6, CInt(MainStartup.UpdateRate1))
                    End If
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, CInt(ControlMain.AlarmStatus1Addr + Offset), 1, CInt(MainStartup.UpdateRate1))
                Else
                    ' Only channels 1 to 3 read five alarm registers; channel 0 and 4 and up read
                    ' one.
                    If SetupInfoTemp.F4ChannelNumber < 4 Then
                        ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, CInt(ControlMain.AlarmStatus1Addr + Offset), 5, CInt(MainStartup.UpdateRate1))
                    Else
                        ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, CInt(ControlMain.AlarmStatus1Addr + Offset), 1, CInt(MainStartup.UpdateRate1))
                    End If
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' This is the only read that polls at UpdateRate2.
                    ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, CInt(ControlMain.CurrentProfileAddr + Offset), 20, CInt(MainStartup.UpdateRate2))
                Else
                    If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                        ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, CInt(ControlMain.CurrentProfileAddr + Offset), 10, CInt(MainStartup.UpdateRate2))
                    End If
                End If

                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ComPort.ReadHoldingRegisters(24, SetupInfoTemp.NetworkAddr, CInt(ControlMain.ModbusUnitsAddr + Offset), 1, CInt(MainStartup.UpdateRate1))
                    ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, CInt(ControlMain.AlarmStatus2Addr + Offset), 1, CInt(MainStartup.UpdateRate1))
                    ComPort.ReadHoldingRegisters(7, SetupInfoTemp.NetworkAddr, CInt(ControlMain.NumberFileStepsAddr + Offset), 10, CInt(MainStartup.UpdateRate1))
                End If
                ' Above 9, only transaction 15 is added, with the same single-register read that
                ' channel 0 uses.
                If SetupInfoTemp.F4ChannelNumber > 9 Then ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, CInt(ControlMain.AlarmStatus2Addr + Offset), 1, CInt(MainStartup.UpdateRate1))
            Catch ex As Exception

            End Try
            ' Transaction 13 is re-enabled only for channels below 4, the only cases that re-read
            ' it.
            If SetupInfoTemp.F4ChannelNumber < 4 Then ComPort.UpdateEnable(13)
            ComPort.UpdateEnable(11)
            ComPort.UpdateEnable(14)
            ComPort.UpdateEnable(8)
            ComPort.UpdateEnable(6)
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.UpdateEnable(15)
                ComPort.UpdateEnable(7)
                ComPort.UpdateEnable(24)
            End If
            If SetupInfoTemp.F4ChannelNumber > 9 Then ComPort.UpdateEnable(15)
        Catch ex As Exception

        End Try
    End Sub
End Class
