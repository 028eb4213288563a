' Holds process-wide shared settings that any code reads and writes without an instance: a version
' string, unit labels, a default IP address and timeout, and several flags and counters. Values
' last for the life of the process.
Imports System.Timers

Public Class GlobalVariables
    Public Shared Property Version As String = "8.18"
    Public Shared Property Units0 As Short
    Public Shared Property IPaddr As String = "192.168.0.222"
    Public Shared Property Timeout As Integer = 60
    Public Shared Property IPCount As Integer
    Public Shared Property StatusFlag As Boolean = False
    Public Shared Property SMSFlag As Integer = 0
    ''' <summary>
    ''' Chr(176) is the degree sign, so Units starts as "°C", while Units1 to Units8 start empty.
    ''' </summary>
    Public Shared Units As String = Chr(176) & "C"
    Public Shared Units1 As String = ""
    Public Shared Units2 As String = ""
    Public Shared Units3 As String = ""
    Public Shared Units4 As String = ""
    Public Shared Units5 As String = ""
    Public Shared Units6 As String = ""
    Public Shared Units7 As String = ""
    Public Shared Units8 As String = ""
    Public Shared EOPflag As Boolean = False
    Public Shared F4Tnumber As Integer
End Class
