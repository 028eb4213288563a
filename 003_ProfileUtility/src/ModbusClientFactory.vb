''' <summary>
''' Wraps an AxMbaxp control in an AxMbaxpModbusClient and returns it as IModbusClient, with
''' overloads that also pass a slave address and an update rate. The SetupInfo overload reads the
''' address from NetworkAddr through CByte, which throws OverflowException outside 0 to 255, and
''' always uses an update rate of 25.
''' </summary>
Public Class ModbusClientFactory
    Public Shared Function CreateModbusClient(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp) As IModbusClient
        Return New AxMbaxpModbusClient(axMbaxpControl)
    End Function
    Public Shared Function CreateModbusClient(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp, ByVal slaveAddress As Byte) As IModbusClient
        Return New AxMbaxpModbusClient(axMbaxpControl, slaveAddress)
    End Function
    Public Shared Function CreateModbusClient(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp, ByVal slaveAddress As Byte, ByVal updateRate As Integer) As IModbusClient
        Return New AxMbaxpModbusClient(axMbaxpControl, slaveAddress, updateRate)
    End Function
    Public Shared Function CreateModbusClient(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp, ByVal setupInfo As SetupInfo) As IModbusClient
        Return New AxMbaxpModbusClient(axMbaxpControl, CByte(setupInfo.NetworkAddr), 25)
    End Function
End Class
