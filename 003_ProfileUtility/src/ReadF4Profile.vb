' Reads five profile names from the controller's holding registers and decodes each name from ten
' registers of one character apiece. It then posts the numbered names to two list boxes and to the
' main form's name array. MemAddr picks the register block and ArrayOffset the first slot. The
' shared PauseSerialComPort flag stays True while the port is in use. The main combo box is then
' rebuilt from the array.
Imports Profile.Utility.WaitFor

Partial Public Class ReadF4Profile
    '... read profiles ...'
    Public Shared Sub Names(ControlMain As Main1, ComPort As AxMBAXPLib.AxMbaxp,
                            SetupInfoTemp As SetupInfo, Profile1Form As Profile1,
                            MemAddr As Int16, ArrayOffset As Int16,
                            ProfileEditor As ProfileEditor)
        Try

            Dim TempStr As String
            Dim TempStr1 As String
            Dim TempStr2 As String
            Dim TempStr3 As String
            Dim TempStr4 As String
            Dim TempStr5 As String
            Dim TempStr6 As String
            Dim TempStr7 As String
            Dim TempStr8 As String
            Dim TempStr9 As String
            Dim TempStr0 As String


            '------- will read both setups and profile information off the F4 
            '--------------------- get general setup info
            ControlMain.CommError = False
            PauseSerialComPort = True
            ' Reads one register at address 3. On failure, the result code goes into TempRslt but
            ' CommError stays False, so name reading still goes ahead.
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 3, 1, 2000)
            ComPort.UpdateOnce(0)    '- this reads parameters stored in F4
            If F4CommOK(ComPort) <> True Then
                ControlMain.CommError = False
                TempRslt = ComPort.GetResult(0)
            End If
            '------------------ This reads the profile names off an F4
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, MemAddr, 50, 2000)
            ComPort.UpdateOnce(0)    '- this reads parameters stored in F4
            If F4CommOK(ComPort) <> True Then
                ControlMain.CommError = True
            End If
            '----------- Decode profile names from F4
            If ControlMain.CommError = False Then
                For X1 = 0 To 4
                    ' Name X1 starts at register X1 * 10. For X1 = 2, that is registers 20 through
                    ' 29.
                    Dim BaseArrayOffset As Integer = X1 * 10
                    ' The low 16 bits of each register become one character through Chr.
                    TempStr = Chr((ComPort.Register(0, BaseArrayOffset + 0) And &HFFFF))
                    If CommPace > 0 Then
                        System.Threading.Thread.Sleep(ComPort.DelayBetweenPoll)
                    End If
                    If TempStr <> vbStx Then
                    End If
                    TempStr1 = Chr((ComPort.Register(0, BaseArrayOffset + 1) And &HFFFF))
                    TempStr2 = Chr((ComPort.Register(0, BaseArrayOffset + 2) And &HFFFF))
                    TempStr3 = Chr((ComPort.Register(0, BaseArrayOffset + 3) And &HFFFF))
                    TempStr4 = Chr((ComPort.Register(0, BaseArrayOffset + 4) And &HFFFF))
                    TempStr5 = Chr((ComPort.Register(0, BaseArrayOffset + 5) And &HFFFF))
                    TempStr6 = Chr((ComPort.Register(0, BaseArrayOffset + 6) And &HFFFF))
                    TempStr7 = Chr((ComPort.Register(0, BaseArrayOffset + 7) And &HFFFF))
                    TempStr8 = Chr((ComPort.Register(0, BaseArrayOffset + 8) And &HFFFF))
                    TempStr9 = Chr((ComPort.Register(0, BaseArrayOffset + 9) And &HFFFF))
                    TempStr0 = TempStr + TempStr1 + TempStr2 + TempStr3 + TempStr4 + TempStr5 +
                        TempStr6 + TempStr7 + TempStr8 + TempStr9
                    ' Null padding and trailing spaces are removed, so a short name shrinks to its
                    ' visible text.
                    TempStr0 = TempStr0.Replace(vbNullChar, "")
                    TempStr0 = TempStr0.TrimEnd(" ")
                    ' Numbering starts at ArrayOffset + 1. With ArrayOffset at 10, the names
                    ' appear as 11: through 15:.
                    Profile1Form.ProfileListBx.Items.Add((ArrayOffset + 1).ToString & ":" & TempStr0)
                    ProfileEditor.ProfileLstBx.Items.Add((ArrayOffset + 1).ToString & ":" & TempStr0)
                    ControlMain.ProfileNameArray(ArrayOffset) = (ArrayOffset + 1).ToString & ":" & TempStr0
                    ' ArrayOffset is passed by value, so this only numbers the next name. The
                    ' caller's value is unchanged.
                    ArrayOffset = ArrayOffset + 1
                Next
            End If
            PauseSerialComPort = False

            ControlMain.ProfileCmBx.Items.Clear()
            ' Only the first 40 slots are scanned, and empty ones are skipped.
            For PlaceInStr As Integer = 0 To 39
                If ControlMain.ProfileNameArray(PlaceInStr) <> "" Then
                    ControlMain.ProfileCmBx.Items.Add(ControlMain.ProfileNameArray(PlaceInStr).ToString)
                End If
            Next
        Catch xmsg As Exception
            MessageBox.Show(xmsg.Message)
        Finally
            ' The flag is cleared here too, so an exception cannot leave the port paused.
            PauseSerialComPort = False
        End Try

    End Sub
End Class
