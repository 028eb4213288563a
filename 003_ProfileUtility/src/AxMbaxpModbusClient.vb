Imports System.Threading

''' <summary>
''' Wraps one AxMbaxp control. Every call uses the same handle, slave address and update rate, so
''' the defaults 0, 1 and 25 apply until they are changed.
''' </summary>
Public Class AxMbaxpModbusClient
    Implements IModbusClient

    Public Sub Example6_WritePattern(ByVal comPort As AxMBAXPLib.AxMbaxp, ByVal setupInfoTemp As SetupInfo)

        Dim modbus As IModbusClient = ModbusClientFactory.CreateModbusClient(comPort, setupInfoTemp)

        ' Write a single register

        Dim success As Boolean = modbus.WriteMultipleRegisters(4000, New Integer() {25})
        ' The next write reuses address 4000, so the value 25 written here is overwritten by 100.
        Console.WriteLine($"Write operation: {If(success, "SUCCESS", "FAILED")}")

        ' Write multiple registers

        Dim values() As Integer = {100, 200, 300}

        success = modbus.WriteMultipleRegisters(4000, values)
        Console.WriteLine($"Multi-write operation: {If(success, "SUCCESS", "FAILED")}")
    End Sub


    Private _axMbaxpControl As AxMBAXPLib.AxMbaxp
    Private _slaveAddress As Byte = 1
    Private _updateRate As Integer = 25
    Private _handle As Integer = 0


    ''' <summary>
    ''' Constructor that accepts the existing AxMbaxp control
    ''' </summary>
    Public Sub New(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp)
        ' The control is required, and checking it before assignment means the field is never
        ' Nothing.
        If axMbaxpControl Is Nothing Then
            Throw New ArgumentNullException("axMbaxpControl")
        End If
        _axMbaxpControl = axMbaxpControl
    End Sub

    ''' <summary>
    ''' Constructor with slave address specification
    ''' </summary>
    Public Sub New(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp, ByVal slaveAddress As Byte)
        If axMbaxpControl Is Nothing Then
            Throw New ArgumentNullException("axMbaxpControl")
        End If
        _axMbaxpControl = axMbaxpControl
        _slaveAddress = slaveAddress
    End Sub

    ''' <summary>
    ''' Constructor with update rate specification
    ''' </summary>
    Public Sub New(ByVal axMbaxpControl As AxMBAXPLib.AxMbaxp, ByVal slaveAddress As Byte, ByVal updateRate As Integer)
        If axMbaxpControl Is Nothing Then
            Throw New ArgumentNullException("axMbaxpControl")
        End If
        _axMbaxpControl = axMbaxpControl
        _slaveAddress = slaveAddress
        _updateRate = updateRate
    End Sub

    ''' <summary>
    ''' Gets or sets the Modbus slave address
    ''' </summary>
    Public Property SlaveAddress As Byte Implements IModbusClient.SlaveAddress
        Get
            Return _slaveAddress
        End Get
        Set(value As Byte)
            _slaveAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the update rate
    ''' </summary>
    Public Property UpdateRate As Integer
        Get
            Return _updateRate
        End Get
        Set(value As Integer)
            _updateRate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the communication handle
    ''' </summary>
    Public Property Handle As Integer
        Get
            Return _handle
        End Get
        Set(value As Integer)
            _handle = value
        End Set
    End Property

    ''' <summary>
    ''' Writes multiple registers to the slave device
    ''' </summary>
    Public Function WriteMultipleRegisters(ByVal startAddress As Integer, ByVal values() As Integer) As Boolean Implements IModbusClient.WriteMultipleRegisters
        ' More than 32767 values overflows CShort, and a Nothing array throws
        ' NullReferenceException; both end in the Catch and return False. An empty array stages no
        ' registers.
        Try
            Dim currentAddress As Integer = startAddress

            ' Setup the multi-register write
            _axMbaxpControl.PresetMultipleRegisters(_handle, _slaveAddress, startAddress, CShort(values.Length), _updateRate)


            ' Set each register value
            For i = 0 To values.Length - 1

                Dim value As Integer = values(i)

                ' Values are staged by position i within the block just set up, and nothing is
                ' sent until UpdateOnce.
                _axMbaxpControl.Register(_handle, i) = value

                currentAddress += i

            Next

            ' Execute the write operation
            _axMbaxpControl.UpdateOnce(_handle)


            ' Wait for completion and verify
            Return WaitFor.F4CommOK(_axMbaxpControl)

        Catch ex As Exception
            Console.WriteLine($"Error in WriteMultipleRegisters: {ex.Message}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads holding registers from the slave device
    ''' </summary>
    Public Function ReadHoldingRegisters(ByVal startAddress As Integer, ByVal count As Integer) As Integer() Implements IModbusClient.ReadHoldingRegisters
        ' A count above 32767 overflows CShort and ends in the Catch. A count of zero yields an
        ' empty array if the read succeeds.
        Try

            ' Setup the read operation
            _axMbaxpControl.ReadHoldingRegisters(_handle, _slaveAddress, startAddress, CShort(count), _updateRate)

            ' Execute the read operation
            _axMbaxpControl.UpdateOnce(_handle)


            ' Wait for completion
            If Not WaitForCompletion() Then

                Console.WriteLine($"Failed to read {count} registers starting from {startAddress}")

                ' Callers treat Nothing as failure, which is how TestCommunication detects a dead
                ' link.
                Return Nothing
            End If

            ' Extract the values
            Dim values(count - 1) As Integer
            For i = 0 To count - 1

                values(i) = _axMbaxpControl.Register(_handle, i)

            Next

            Return values

        Catch ex As Exception
            Console.WriteLine($"Error in ReadHoldingRegisters: {ex.Message}")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Waits for the current operation to complete
    ''' </summary>
    Private Function WaitForCompletion() As Boolean
        Dim busyCounter As Integer = 0
        Dim result As Short = 0
        Dim success As Boolean = True
        ' At 100 polls with a 10 ms sleep each, a busy control is waited on for about one second
        ' before giving up.
        Dim maxWaitTime As Integer = 100

        Try
            ' Wait for operation to complete
            While _axMbaxpControl.IsBusy(_handle) And busyCounter < maxWaitTime
                busyCounter += 1

                ' A timeout marks failure but does not return early, so the result code is still
                ' read and logged.
                If busyCounter = maxWaitTime Then
                    success = False
                End If

                Thread.Sleep(10) ' Small delay to prevent CPU hogging
            End While

            ' Check result
            result = _axMbaxpControl.GetResult(_handle)
            ' Any nonzero result code counts as failure, even when the busy wait ended in time.
            If result <> 0 Then
                success = False
                Console.WriteLine($"Modbus operation failed with error code: {result}")
            End If

        Catch ex As Exception
            Console.WriteLine($"Exception in WaitForCompletion: {ex.Message}")
            success = False
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Tests communication with the slave device
    ''' </summary>
    Public Function TestCommunication() As Boolean
        Try
            ' Reads one register at address 0, and any failure, including an exception, reports
            ' False.
            Return ReadHoldingRegisters(0, 1) IsNot Nothing
        Catch
            Return False
        End Try
    End Function


    Public Async Sub Example7_DropInReplacement()
        Try

            Dim program As AutomaticProgram = F4ProgramXmlConverter.LoadProgramFromF4Xml("F4 Test2.xml")
            Console.WriteLine($"✅ Loaded: {program.ProgramName} with {program.TotalSteps} steps")

        Catch ex As Exception
            Console.WriteLine($"❌ Error: {ex.Message}")
        End Try
    End Sub


End Class
