' Reads, for each of eight alarms, whether it is in use and what it is called from a controller's
' holding registers through the ComPort control. It writes the results into ControlMain.AlarmTypes
' and AlarmName, the SetupInfo alarm fields and the panel's alarm labels. Each alarm first gets a
' one-register read whose value decides whether it is in use. A used alarm then gets a
' twenty-register read that yields one character per register. ReadAll returns True only when the
' port is connected and every WaitFor.F4CommOK check reports True; an exception ends it with
' False, possibly after some fields were already written.
Imports System.IO
Imports AxMBAXPLib

Public Class AlarmNames
    Public Shared Function ReadAll(ComPort As AxMbaxp, ByRef SetupInfoTemp As SetupInfo, ControlMain As Main1) As Boolean

        Dim GridRowCount As Short = MainStartup.DataGridView1.RowCount
        Dim NextRowNumber As Short = MainStartup.DataGridView1.RowCount + 1


        Dim GridTabPg As New TabPage


        Dim MenuMgrInt As New MenuMgr

        Dim CommonDataPath As String = Path.Combine(Environment.GetFolderPath(
            Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

        Dim ReadOK As Boolean = False

        Dim i As Integer
        Dim SetupInfoVar As SetupInfo

        ' Both reads step by the alarm index i: the single register is at 1330 + 100·i (1330, 1430
        ' … 2030), and each name block starts at 52620 + 20·i (52620, 52640 … 52760) and is twenty
        ' registers long.
        Dim Addr1 As Integer = 1330
        Dim Addr2 As Integer = 52620
        Dim NSize2 As Integer = 20
        Dim NSize1 As Integer = 100


        Try

            ' MainStartup.FirstTimeFlag2 is set to 1 only when a SetupInfo was passed in, before
            ' any register is read.
            If Not IsNothing(SetupInfoTemp) Then
                Dim F4tNum As Short = SetupInfoTemp.F4tNumber

                MainStartup.FirstTimeFlag2 = 1

                SetupInfoVar = SetupInfoTemp
                SetupInfoTemp = SetupInfoVar
            End If

            If MainStartup.LicenseFlag = False Then
                MainStartup.LicenseFlag = True
            End If

            ' With the port disconnected nothing is read or written, ReadOK stays False and the
            ' function returns False.
            If ComPort.IsConnected Then

                ReadOK = True

                ' A failed wait does not stop the loop: ReadOK drops to False, but the remaining
                ' alarms are still read and their register values are used as they stand.
                For i = 0 To 7

                    ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, Addr1 + i * NSize1, 1,
                                                 MainStartup.UpdateRate1)
                    ComPort.UpdateOnce(0)
                    If Not WaitFor.F4CommOK(ComPort) = True Then ReadOK = False

                    ' Register(0, 0) holds the value from the single-register read. Any value
                    ' other than 62 marks the alarm as used and starts the name read, which loads
                    ' into the same index 0 and replaces it, so each read must be followed by its
                    ' UpdateOnce before its registers are used.
                    If ComPort.Register(0, 0) <> 62 Then
                        ControlMain.AlarmTypes(i) = True

                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, Addr2 + i * NSize2, 20,
                                                     MainStartup.UpdateRate1)
                        ComPort.UpdateOnce(0)
                        If Not WaitFor.F4CommOK(ComPort) = True Then ReadOK = False

                        ' Each of the twenty registers becomes one character through Chr, kept in
                        ' register order.
                        Dim S1 As String = Chr(ComPort.Register(0, 0))
                        Dim S2 As String = Chr(ComPort.Register(0, 1))
                        Dim S3 As String = Chr(ComPort.Register(0, 2))
                        Dim S4 As String = Chr(ComPort.Register(0, 3))
                        Dim S5 As String = Chr(ComPort.Register(0, 4))
                        Dim S6 As String = Chr(ComPort.Register(0, 5))
                        Dim S7 As String = Chr(ComPort.Register(0, 6))
                        Dim S8 As String = Chr(ComPort.Register(0, 7))
                        Dim S9 As String = Chr(ComPort.Register(0, 8))
                        Dim S10 As String = Chr(ComPort.Register(0, 9))
                        Dim S11 As String = Chr(ComPort.Register(0, 10))
                        Dim S12 As String = Chr(ComPort.Register(0, 11))
                        Dim S13 As String = Chr(ComPort.Register(0, 12))
                        Dim S14 As String = Chr(ComPort.Register(0, 13))
                        Dim S15 As String = Chr(ComPort.Register(0, 14))
                        Dim S16 As String = Chr(ComPort.Register(0, 15))
                        Dim S17 As String = Chr(ComPort.Register(0, 16))
                        Dim S18 As String = Chr(ComPort.Register(0, 17))
                        Dim S19 As String = Chr(ComPort.Register(0, 18))
                        Dim S20 As String = Chr(ComPort.Register(0, 19))

                        ControlMain.AlarmName(i) = S1 & S2 & S3 & S4 & S5 & S6 & S7 & S8 & S9 & S10 & S11 & S12 & S13 &
                                                   S14 & S15 & S16 & S17 & S18 & S19 & S20

                        Dim TempString As String = ControlMain.AlarmName(i)
                        Dim LString As Integer = -1

                        ' This loop finds the 1-based position of the first null character. For
                        ' registers giving "Oven" followed by nulls, j stops at 5 and Left keeps 4
                        ' characters. A block that starts with a null gives position 1 and an
                        ' empty name.
                        For j As Integer = 1 To Len(TempString)
                            'find null position  in string
                            If Mid(TempString, j, 1) = vbNullChar Then
                                LString = j
                                Exit For
                            End If
                        Next

                        If LString > 0 Then 'remove nulls
                            ControlMain.AlarmName(i) = Microsoft.VisualBasic.Left(TempString, LString - 1)
                        End If
                    Else
                        ' An unused alarm only has its flag cleared; its AlarmName entry keeps
                        ' whatever it held before and is copied into SetupInfo below.
                        ControlMain.AlarmTypes(i) = False

                    End If

                Next

                SetupInfoTemp.AlarmName1 = "Alarm 1"
                SetupInfoTemp.AlarmName2 = "Alarm 2"
                SetupInfoTemp.AlarmName3 = "Alarm 3"
                SetupInfoTemp.AlarmName4 = "Alarm 4"
                SetupInfoTemp.AlarmName5 = "Alarm 5"
                SetupInfoTemp.AlarmName6 = "Alarm 6"
                SetupInfoTemp.AlarmName7 = "Alarm 7"
                SetupInfoTemp.AlarmName8 = "Alarm 8"
                SetupInfoTemp.AlarmName1 = ControlMain.AlarmName(0)
                SetupInfoTemp.AlarmName2 = ControlMain.AlarmName(1)
                SetupInfoTemp.AlarmName3 = ControlMain.AlarmName(2)
                SetupInfoTemp.AlarmName4 = ControlMain.AlarmName(3)
                SetupInfoTemp.AlarmName5 = ControlMain.AlarmName(4)
                SetupInfoTemp.AlarmName6 = ControlMain.AlarmName(5)
                SetupInfoTemp.AlarmName7 = ControlMain.AlarmName(6)
                SetupInfoTemp.AlarmName8 = ControlMain.AlarmName(7)

                SetupInfoTemp.AlarmUsed1 = ControlMain.AlarmTypes(0)
                SetupInfoTemp.AlarmUsed2 = ControlMain.AlarmTypes(1)
                SetupInfoTemp.AlarmUsed3 = ControlMain.AlarmTypes(2)
                SetupInfoTemp.AlarmUsed4 = ControlMain.AlarmTypes(3)
                SetupInfoTemp.AlarmUsed5 = ControlMain.AlarmTypes(4)
                SetupInfoTemp.AlarmUsed6 = ControlMain.AlarmTypes(5)
                SetupInfoTemp.AlarmUsed7 = ControlMain.AlarmTypes(6)
                SetupInfoTemp.AlarmUsed8 = ControlMain.AlarmTypes(7)
                ' The station menus offer Alarms 1-4 and 5-8 by AlarmButtonN = "Used", the caption
                ' the F4 and PM setup forms save; an F4T's setup forms have no such buttons, its
                ' alarms in use are the ones read here.
                For n As Integer = 1 To 8
                    ' CallByName sets AlarmButton1 to AlarmButton8 by late binding, so each of
                    ' those property names must exist on SetupInfo or the call throws and the
                    ' Catch ends the function with False.
                    CallByName(SetupInfoTemp, "AlarmButton" & n, CallType.Let, If(ControlMain.AlarmTypes(n - 1), "Used", "Not Used"))
                Next


                ' An empty name, as from a block that starts with a null, falls back to "Alarm n"
                ' for the displayed text, while the AlarmName field itself stays empty.
                If SetupInfoTemp.AlarmName1 = "" Then
                    SetupInfoTemp.AlarmText1 = "Alarm 1"
                Else : SetupInfoTemp.AlarmText1 = SetupInfoTemp.AlarmName1
                End If

                If SetupInfoTemp.AlarmName2 = "" Then
                    SetupInfoTemp.AlarmText2 = "Alarm 2"
                Else : SetupInfoTemp.AlarmText2 = SetupInfoTemp.AlarmName2
                End If

                If SetupInfoTemp.AlarmName3 = "" Then
                    SetupInfoTemp.AlarmText3 = "Alarm 3"
                Else : SetupInfoTemp.AlarmText3 = SetupInfoTemp.AlarmName3
                End If

                If SetupInfoTemp.AlarmName4 = "" Then
                    SetupInfoTemp.AlarmText4 = "Alarm 4"
                Else : SetupInfoTemp.AlarmText4 = SetupInfoTemp.AlarmName4
                End If

                If SetupInfoTemp.AlarmName5 = "" Then
                    SetupInfoTemp.AlarmText5 = "Alarm 5"
                Else : SetupInfoTemp.AlarmText5 = SetupInfoTemp.AlarmName5
                End If

                If SetupInfoTemp.AlarmName6 = "" Then
                    SetupInfoTemp.AlarmText6 = "Alarm 6"
                Else : SetupInfoTemp.AlarmText6 = SetupInfoTemp.AlarmName6
                End If

                If SetupInfoTemp.AlarmName7 = "" Then
                    SetupInfoTemp.AlarmText7 = "Alarm 7"
                Else : SetupInfoTemp.AlarmText7 = SetupInfoTemp.AlarmName7
                End If

                If SetupInfoTemp.AlarmName8 = "" Then
                    SetupInfoTemp.AlarmText8 = "Alarm 8"
                Else : SetupInfoTemp.AlarmText8 = SetupInfoTemp.AlarmName8
                End If

                ' The panel's alarm labels carry the names.
                For n As Integer = 1 To 8
                    ' Controls.Find searches nested controls too and the first match is used. If
                    ' no AlarmLbl of that number exists, indexing the empty result throws, and the
                    ' function ends with False after SetupInfo has already been updated.
                    ControlMain.Controls.Find("AlarmLbl" & n, True)(0).Text = CallByName(SetupInfoTemp, "AlarmText" & n, CallType.Get)
                Next

            End If

            If ReadOK Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

    End Function

End Class
