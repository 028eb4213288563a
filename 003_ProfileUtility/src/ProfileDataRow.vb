''' <summary>
''' Holds one step of a profile as editable values: step type, duration, jump target, four
''' setpoints, guaranteed soak settings and eight event outputs. On/off settings are stored as text,
''' and the read-only properties turn them into booleans by a case-insensitive comparison with "ON".
''' The step's duration can be read as whole minutes.
''' </summary>
Public Class ProfileDataRow
    Property ProfileName As String = ""
    Property LogData As String = ""
    Property GuarSoakDev1 As Double = 0.0
    Property GuarSoakDev2 As Double = 0.0
    Property GuarSoakDev3 As Double = 0.0
    Property GuarSoakDev4 As Double = 0.0
    Property StepType As String = ""
    Property Hours As Integer = 0
    Property Minutes As Integer = 0
    Property Seconds As Integer = 0
    Property JumpStep As Integer = 0
    Property JumpCount As Integer = 0
    Property TargetSP1 As Double = 0.0
    Property TargetSP2 As Double = 0.0
    Property TargetSP3 As Double = 0.0
    Property TargetSP4 As Double = 0.0
    ''' <summary>
    ''' Text fields default to "Off"; setting one to Nothing makes the matching ToUpper call in the
    ''' lookups below throw.
    ''' </summary>
    Property GuarSoakEnab1 As String = "Off"
    Property GuarSoakEnab2 As String = "Off"
    Property GuarSoakEnab3 As String = "Off"
    Property GuarSoakEnab4 As String = "Off"
    Property EventOut1 As String = "Off"
    Property EventOut2 As String = "Off"
    Property EventOut3 As String = "Off"
    Property EventOut4 As String = "Off"
    Property EventOut5 As String = "Off"
    Property EventOut6 As String = "Off"
    Property EventOut7 As String = "Off"
    Property EventOut8 As String = "Off"
    Property EndStep1 As String = ""
    Property EndStep2 As String = ""
    Property EndStep3 As String = ""
    Property EndStep4 As String = ""
    Property EndF4SP1 As Integer = 0
    Property EndF4SP2 As Integer = 0
    ''' <summary>
    ''' The default indexer lets row(3) read event output 3; "on", "On" and "ON" are all true, and
    ''' an event number outside 1 to 8 returns False.
    ''' </summary>
    Default ReadOnly Property IsEventOn(ByVal eventNumber As Integer) As Boolean
        Get
            Select Case eventNumber
                Case 1
                    Return EventOut1.ToUpper() = "ON"
                Case 2
                    Return EventOut2.ToUpper() = "ON"
                Case 3
                    Return EventOut3.ToUpper() = "ON"
                Case 4
                    Return EventOut4.ToUpper() = "ON"
                Case 5
                    Return EventOut5.ToUpper() = "ON"
                Case 6
                    Return EventOut6.ToUpper() = "ON"
                Case 7
                    Return EventOut7.ToUpper() = "ON"
                Case 8
                    Return EventOut8.ToUpper() = "ON"
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Loops 1 to 4 map to GuarSoakEnab1 to GuarSoakEnab4; any other loop number reports the soak
    ''' as disabled.
    ''' </summary>
    ReadOnly Property IsGuarSoakEnabled(ByVal loopNumber As Integer) As Boolean
        Get
            Select Case loopNumber
                Case 1
                    Return GuarSoakEnab1.ToUpper() = "ON"
                Case 2
                    Return GuarSoakEnab2.ToUpper() = "ON"
                Case 3
                    Return GuarSoakEnab3.ToUpper() = "ON"
                Case 4
                    Return GuarSoakEnab4.ToUpper() = "ON"
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Rounds to the nearest minute: 1 h 5 min 29 s gives 65, and 1 h 5 min 30 s gives 66. Any
    ''' Seconds value of 30 or more adds only one minute, even if it is above 59.
    ''' </summary>
    ReadOnly Property TotalTimeInMinutes As Integer
        Get
            Dim wholeMinutes As Integer = 60 * Hours + Minutes
            Dim roundUp As Integer
            If Seconds < 30 Then
                roundUp = 0
            Else
                roundUp = 1
            End If
            Return wholeMinutes + roundUp
        End Get
    End Property

End Class
