''' <summary>
''' Modbus client contract: write a register block from a start address, read a count of holding
''' registers, and set the target slave address.
''' </summary>
Public Interface IModbusClient
    Function WriteMultipleRegisters(startAddress As Integer, values As Integer()) As Boolean
    Function ReadHoldingRegisters(startAddress As Integer, count As Integer) As Integer()

    Property SlaveAddress As Byte
End Interface
