''' <summary>
''' Reads the controller's temperature unit and sets the degree text on the main form, but only when
''' F4ChannelNumber is 0. F4TUnits queues a one-register read, sends it with UpdateOnce and polls
''' IsBusy in a counted loop that shares ControlMain.CommError and MainStartup.TimeoutCount.
''' Depending on the unit read and on slot 24, it then writes a unit code back using the same send
''' and poll pattern.
''' </summary>
Public Class Read
    Public Shared Sub F4TUnits(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp)

        Dim Y As Integer
        Dim X As Integer
        Dim RetVar As Short = 0

        If SetupInfoTemp.F4ChannelNumber = 0 Then

            ' Y is used only in the timeout message: it holds the fourth IP octet, or the network
            ' address when that octet is 0.
            If ComPort.IPAddr4 = 0 Then

                Y = CInt(SetupInfoTemp.NetworkAddr)

            Else

                Y = ComPort.IPAddr4
            End If


            ComPort.ReadHoldingRegisters(0, CInt(SetupInfoTemp.NetworkAddr), ControlMain.UnitsAddr, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            ControlMain.CommError = False
            X = 0

            ' The loop polls with no delay, so the timeout is a count of loop passes rather than a
            ' time. On the last pass the error is shown once and CommError ends the loop.
            While ComPort.IsBusy(0) And X < MainStartup.TimeoutCount And Not ControlMain.CommError

                X += 1

                If X = MainStartup.TimeoutCount Then

                    MessageBox.Show("53-Communications Error " & Y.ToString & " Please check serial port settings, Ethernet IP Adress and or restart PC")

                    ControlMain.CommError = True

                End If
            End While

            If X < MainStartup.TimeoutCount Then

                ControlMain.CommError = False

            Else
                Exit Sub
            End If


            ' The registers are read only when the request finished in time.
            ControlMain.Units0 = ComPort.Register(0, 0)
            RetVar = ComPort.Register(24, 0)

            ' Only "30" gives Fahrenheit; any other value, including 15, gives Celsius. Chr(176)
            ' is the degree sign.
            If ControlMain.Units0 = "30" Then
                ControlMain.Units = Chr(176) & "F"

            Else
                ControlMain.Units = Chr(176) & "C"
            End If


            ' The ElseIf pairs with this test. RetVar 15 with Units0 30 writes 30, RetVar other
            ' than 15 with Units0 15 writes 15, and any other pair writes nothing.
            If RetVar = 15 Then

                If ControlMain.Units0 = 30 Then


                    ComPort.PresetSingleRegister(0, CInt(SetupInfoTemp.NetworkAddr), ControlMain.ModbusUnitsAddr, MainStartup.UpdateRate0)
                    ' The value goes into slot 0 after the write is queued but before UpdateOnce
                    ' sends it.
                    ComPort.Register(0, 0) = 30
                    ComPort.UpdateOnce(0)

                    X = 0

                    While ComPort.IsBusy(0) And X < MainStartup.TimeoutCount And Not ControlMain.CommError

                        X += 1

                        If X = MainStartup.TimeoutCount Then

                            MessageBox.Show("54-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")


                            ControlMain.CommError = True

                        End If
                    End While

                    If X < MainStartup.TimeoutCount Then


                        ControlMain.CommError = False
                    Else
                        Exit Sub
                    End If

                End If

            ElseIf ControlMain.Units0 = 15 Then

                ComPort.PresetSingleRegister(0, CInt(SetupInfoTemp.NetworkAddr), ControlMain.ModbusUnitsAddr, MainStartup.UpdateRate0)
                ComPort.Register(0, 0) = 15
                ComPort.UpdateOnce(0)

                X = 0

                While ComPort.IsBusy(0) And X < MainStartup.TimeoutCount And Not ControlMain.CommError

                    X += 1

                    If X = MainStartup.TimeoutCount Then

                        MessageBox.Show("55-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                        ControlMain.CommError = True

                    End If
                End While

                ' Unlike the two waits above, a timeout here has no early exit, though the sub
                ' ends right after anyway.
                If X < MainStartup.TimeoutCount Then

                    ControlMain.CommError = False


                End If

            End If

        End If

    End Sub
End Class
