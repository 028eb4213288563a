'Class for sending serial commands to read segment total data in meter/RTU
Public Class ReadTotal

    'Profile Total 1
    Public Shared Function StepsF4(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)

        ' ProfileLength is kept as text so it can be replaced by "ERR". F4Info records any failed
        ' exchange without stopping the scan. TotalNumRegStart stays 1, so the loop always writes
        ' register 4001.
        Dim ProfileLength As String = "0"
        Dim F4Info As Boolean = True
        Dim TotalNumRegStart As Short = 1
        Dim TotalNumReg As Short = 0

        'Select profile number
        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000, 25)
        ' With nothing chosen, the combo box is set to its first entry, which is a visible change
        ' on the form. Register 4000 then receives SelectedIndex + 1.
        If ControlMain.ProfileCmBx.SelectedIndex = -1 Then
            ControlMain.ProfileCmBx.SelectedIndex = 0
        End If
        ComPort.Register(0, 0) = ControlMain.ProfileCmBx.SelectedIndex + 1
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) <> True Then
            F4Info = False
        End If

        For Idxf4 As Int32 = 0 To 255 Step 1

            ' The count is set before the read, so a scan that never sees 5 returns "256". For
            ' example, a 5 read when Idxf4 = 2 returns "3".
            ProfileLength = Idxf4 + 1

            ' SET F4 PROFILE REQUEST REGISTERS
            ' Write to segment GI block request register (Start profile select #) 
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 4000 + TotalNumRegStart, 25)
            ComPort.Register(0, 0) = Idxf4 + 1
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) <> True Then
                F4Info = False
            End If

            ' F4 current profiles recorded in processor shown below
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4003, 1, 25)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) <> True Then
                F4Info = False
            End If
            TotalNumReg = ComPort.Register(0, 0)

            If TotalNumReg = 5 Then
                Exit For
            End If
        Next
        ' Failures only clear F4Info, so every pass still runs and the result becomes "ERR" at the
        ' end.
        If F4Info = False Then ProfileLength = "ERR"
        Return ProfileLength.ToString
    End Function

    'Profile Total Temporary 1
    Public Shared Function StepsF4T(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)

        ' F4 current profiles recorded in processor shown below   
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16820, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        If WaitFor.F4CommOK(ComPort) <> True Then
            Return "ERR"
        End If
        ' The result is either the text "ERR" or an Integer, so callers must handle both.
        Return CInt(ComPort.Register(0, 0))
    End Function

    'Profile MT Total 1
    Public Shared Function StepsPM(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)

        Dim TotalLength As Int32 = 0
        Dim TotalNumReg As Int16 = 0
        Dim PMProfileType As Int32 = 0

        ' Indexes 0 to 3 start the scan at slot 0, 10, 20 or 30. Any other index, including -1,
        ' leaves the start at 0.
        Select Case ControlMain.ProfileCmBx.SelectedIndex
            Case 0
                PMProfileType = 0
            Case 1
                PMProfileType = 10
            Case 2
                PMProfileType = 20
            Case 3
                PMProfileType = 30
        End Select

        For Idxf4 As Int32 = PMProfileType To 39 Step 1

            'Update the Total Register Length
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4500 + (Idxf4 * 100), 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) <> True Then
                Return "ERR"
            End If
            TotalNumReg = ComPort.Register(0, 0)

            If TotalNumReg = 27 Then
                ' The length counts from the start slot. For example, index 1 starts at 10, and a
                ' 27 read when Idxf4 = 12 (register 5700) gives 3. If no 27 appears through slot
                ' 39, the result is 0.
                TotalLength = (Idxf4 + 1) - PMProfileType
                Exit For
            End If
        Next

        Return TotalLength
    End Function

    'Delay
    Public Shared Sub waitdelay(ByVal interval As Integer)

        Dim sw As New Stopwatch
        sw.Start()
        ' DoEvents lets form events run during the wait, so other handlers can execute inside this
        ' call. An interval of zero or less returns at once.
        Do While sw.ElapsedMilliseconds < interval
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub
End Class
