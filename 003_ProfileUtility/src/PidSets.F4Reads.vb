Imports System
Imports System.ComponentModel.Design
Imports AxMBAXPLib
Imports MBAXPLib.dMbpEvents_Event
Imports System.Data.OleDb
Partial public Class PidSets
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills thirty A arrays and thirty B arrays, with sixty requests made strictly one after
    ''' another. The groups are 1 to 3, with five sets each in bank A and bank B. Every PidSet array
    ''' must already exist with indexes 0 to 6. A shorter or missing array throws, and the pass ends
    ''' there.
    ''' </summary>
    Public Shared Sub ReadPID1(ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo)
        ' The empty Catch swallows every exception. That includes CShort throwing when NetworkAddr
        ' does not fit a Short, and an index past the end of a PidSet array. Execution leaves at
        ' the first failing statement, so every later request in this pass is skipped and those
        ' arrays keep their earlier values. The caller gets no sign that the pass stopped early.
        Try
            ' Each set has seven values. Set n of a bank starts at base + 10 * (n - 1). The first
            ' six values are one contiguous request of 6 registers at base to base + 5. Offset 6
            ' is never read, and the seventh value comes from a separate single-register request
            ' at base + 7. For example, with PB1AAddr1 = 100, set 1 of A reads 100 to 105 and then
            ' 107. If the count of 6 changes, the copies into indexes 0 to 5 below must change
            ' with it.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ' Every request in this method uses channel 0, so each ReadHoldingRegisters call
            ' replaces the previous request on that channel. The trigger, the wait and the copy
            ' out of Register must all finish before the next call, or the copies would read a
            ' buffer that belongs to a different address.
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            ' Values are copied only when this returns True. On False the target elements keep
            ' whatever they held before, and the pass goes on to the next request. After a pass
            ' with some failures, one array can therefore hold six fresh values and a stale
            ' seventh, or the reverse.
            If WaitFor.F4CommOK(ComPort) = True Then
                ' Register(0, i) is index i of the block just read, so index i holds address base
                ' + i for i from 0 to 5.
                ControlMain.PidSet1A1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1A1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1A1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1A1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1A1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1A1(5) = ComPort.Register(0, 5)
            End If

            ' Index 0 is correct here because this request starts at base + 7 and returns a single
            ' register. Register(0, 0) is therefore address base + 7, not the first register of
            ' the set.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A1(6) = ComPort.Register(0, 0)
            End If

            ' Bank B uses the same layout from PB1BAddr1. For each set the A bank is read before
            ' the B bank, giving the order A1, B1, A2, B2 and so on. Only the base address and the
            ' target array differ from the A block above.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1B1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1B1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1B1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1B1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1B1(5) = ComPort.Register(0, 5)
            End If

            ' The seventh B value comes from PB1BAddr1 + 7, again skipping offset 6.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B1(6) = ComPort.Register(0, 0)
            End If

            ' Second set, 10 registers past the bank base. Following the example base of 100, this
            ' reads 110 to 115 here and then 117 below.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1A2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1A2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1A2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1A2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1A2(5) = ComPort.Register(0, 5)
            End If

            ' 10 + 7 places the seventh value of set 2 at base + 17, one register past the gap at
            ' base + 16.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A2(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1B2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1B2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1B2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1B2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1B2(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B2(6) = ComPort.Register(0, 0)
            End If

            ' Third set, at base + 20 to base + 25 with the seventh value at base + 27.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1A3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1A3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1A3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1A3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1A3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A3(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1B3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1B3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1B3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1B3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1B3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B3(6) = ComPort.Register(0, 0)
            End If

            ' Fourth set, at base + 30 to base + 35 with the seventh value at base + 37.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1A4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1A4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1A4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1A4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1A4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A4(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1B4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1B4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1B4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1B4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1B4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B4(6) = ComPort.Register(0, 0)
            End If

            ' Fifth and last set, at base + 40 to base + 45 with the seventh value at base + 47.
            ' The five sets of one bank therefore cover base to base + 47. Each set reads seven
            ' registers and leaves offsets 6, 8 and 9 unread.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1A5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1A5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1A5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1A5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1A5(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr1 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1A5(6) = ComPort.Register(0, 0)
            End If

            ' The last B set of group 1. A failure on it leaves group 2 still to be read, because
            ' a False result does not stop the pass; only an exception does.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet1B5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet1B5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet1B5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet1B5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet1B5(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr1 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet1B5(6) = ComPort.Register(0, 0)
            End If

            ' Group 2 repeats the group 1 layout from PB1AAddr2 and PB1BAddr2 into the PidSet2
            ' arrays. The offsets 0, 10, 20, 30 and 40 and the extra read at + 7 are unchanged.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2A1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2A1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2A1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2A1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2A1(5) = ComPort.Register(0, 5)
            End If

            ' The seventh value of set 1 in group 2 is at PB1AAddr2 + 7.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A1(6) = ComPort.Register(0, 0)
            End If

            ' The group 2 B bank starts at PB1BAddr2. It is read between the A sets exactly as in
            ' group 1.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2B1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2B1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2B1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2B1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2B1(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B1(6) = ComPort.Register(0, 0)
            End If

            ' Set 2 of group 2 is at PB1AAddr2 + 10 to + 15, then + 17.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2A2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2A2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2A2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2A2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2A2(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A2(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2B2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2B2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2B2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2B2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2B2(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B2(6) = ComPort.Register(0, 0)
            End If

            ' Set 3 of group 2 is at + 20 to + 25, then + 27.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2A3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2A3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2A3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2A3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2A3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A3(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2B3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2B3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2B3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2B3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2B3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B3(6) = ComPort.Register(0, 0)
            End If

            ' Set 4 of group 2 is at + 30 to + 35, then + 37.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2A4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2A4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2A4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2A4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2A4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A4(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2B4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2B4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2B4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2B4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2B4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B4(6) = ComPort.Register(0, 0)
            End If

            ' Set 5 of group 2 is at + 40 to + 45, then + 47.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2A5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2A5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2A5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2A5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2A5(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr2 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2A5(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet2B5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet2B5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet2B5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet2B5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet2B5(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr2 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet2B5(6) = ComPort.Register(0, 0)
            End If

            ' Group 3 repeats the same layout from PB1AAddr3 and PB1BAddr3 into the PidSet3
            ' arrays. Only the bases and the targets change.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3A1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3A1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3A1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3A1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3A1(5) = ComPort.Register(0, 5)
            End If

            ' The seventh value of set 1 in group 3 is at PB1AAddr3 + 7.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A1(6) = ComPort.Register(0, 0)
            End If

            ' The group 3 B bank starts at PB1BAddr3.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B1(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3B1(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3B1(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3B1(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3B1(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3B1(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B1(6) = ComPort.Register(0, 0)
            End If

            ' Set 2 of group 3 is at PB1AAddr3 + 10 to + 15, then + 17.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3A2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3A2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3A2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3A2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3A2(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A2(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 10, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B2(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3B2(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3B2(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3B2(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3B2(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3B2(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 10 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B2(6) = ComPort.Register(0, 0)
            End If

            ' Set 3 of group 3 is at + 20 to + 25, then + 27.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3A3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3A3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3A3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3A3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3A3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A3(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 20, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B3(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3B3(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3B3(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3B3(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3B3(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3B3(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 20 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B3(6) = ComPort.Register(0, 0)
            End If

            ' Set 4 of group 3 is at + 30 to + 35, then + 37.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3A4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3A4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3A4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3A4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3A4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A4(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 30, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B4(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3B4(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3B4(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3B4(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3B4(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3B4(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 30 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B4(6) = ComPort.Register(0, 0)
            End If

            ' Set 5 of group 3 is at + 40 to + 45, then + 47.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3A5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3A5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3A5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3A5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3A5(5) = ComPort.Register(0, 5)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1AAddr3 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3A5(6) = ComPort.Register(0, 0)
            End If

            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 40, 6, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B5(0) = ComPort.Register(0, 0)
                ControlMain.PidSet3B5(1) = ComPort.Register(0, 1)
                ControlMain.PidSet3B5(2) = ComPort.Register(0, 2)
                ControlMain.PidSet3B5(3) = ComPort.Register(0, 3)
                ControlMain.PidSet3B5(4) = ComPort.Register(0, 4)
                ControlMain.PidSet3B5(5) = ComPort.Register(0, 5)
            End If

            ' This is the final request. When it returns, all sixty arrays hold either a value
            ' from this pass or the value they held before it.
            ComPort.ReadHoldingRegisters(CShort(0), CShort(SetupInfoTemp.NetworkAddr), ControlMain.PB1BAddr3 + 40 + 7, 1, MainStartup.UpdateRate0) ' I am using a Rate0 channel for reading 
            ComPort.UpdateOnce(CShort(0)) ' signals the read to occur
            If WaitFor.F4CommOK(ComPort) = True Then
                ControlMain.PidSet3B5(6) = ComPort.Register(0, 0)
            End If

        Catch
        End Try
    End Sub
End Class
