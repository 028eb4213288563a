' Status reports whether the given port has a recorded communication error, returning False when
' there is none. It creates a new AxMbaxp panel and hands it, with a set of form and setup
' variables, to SelectForm.Used. Afterwards only the panel's connection state and the setup's
' ComPortNumber are read. A connected panel returns False at once. Otherwise the matching
' MainStartup.ComErrorN flag is returned. When that flag is clear, the data-log halt and one-time
' flags on ControlMain are reset first.
Imports AxMBAXPLib

Public Class CheckCom


    '   This function checks if the port is open
    '   it returns a false if there is no error

    Public Shared Function Status(PortNumber As String, ControlMain As Main1)

        ' A new panel instance is created here and passed to SelectForm.Used, before IsConnected
        ' is checked on it.
        Dim MbaxpPanel1 As New AxMbaxp
        Dim SetupInfoTemp1 As SetupInfo
        Dim Control11 As Control1
        Dim Alarm11 As Alarm1
        Dim Alarm22 As Alarm2
        Dim Limit1 As Limit
        Dim SetupGraph1 As SetupGraph
        Dim Tune1 As Tune
        Dim DataLogSetup1 As DataLogSetup
        Dim SoftAlarm1 As SoftAlarms
        Dim EditProfile1 As ProfileEditor
        Dim PostRun As ViewData
        Dim Profile11 As Profile1
        Dim F4SetupEdit As F4SetupEdit
        Dim Setup1 As SetupEdit
        Dim FileName As String = ""
        Dim PMSetupEdit1 As PMSetupEdit
        Dim DataLogPoint As DataLogSettings
        Dim VariablesPoint As Variables
        Dim PidTemp As PidSets
        Dim TolPoint As Tolerance
        Dim AnalogPoint As Analog
        Dim DatabasePoint As Database
        Dim ReportMgrPoint As ReportMgr
        ' Starting False means a ComPortNumber outside 1 to 25 matches no case and reports no
        ' error.
        Dim ErrorFlag As Boolean = False
        ' Of everything passed here, only MbaxpPanel1 and SetupInfoTemp1 are read by the code that
        ' follows.
        SelectForm.Used(PortNumber, ControlMain, MbaxpPanel1, SetupInfoTemp1, Control11, Alarm11, Alarm22, FileName, Tune1, DataLogSetup1, Limit1, PostRun, Profile11, Setup1, F4SetupEdit, SoftAlarm1, EditProfile1, SetupGraph1, PMSetupEdit1, DataLogPoint, VariablesPoint, AnalogPoint, DatabasePoint, ReportMgrPoint, TolPoint, PidTemp)
        ' A connected panel short-circuits: no error flag is consulted and ControlMain's flags are
        ' left untouched.
        If MbaxpPanel1.IsConnected() Then
            Return False
        Else
            ' With ComPortNumber 3 and MainStartup.ComError3 set, ErrorFlag becomes True, so True
            ' is returned and ControlMain's flags are not reset.
            Select Case SetupInfoTemp1.ComPortNumber
                Case 1
                    If MainStartup.ComError1 Then ErrorFlag = True
                Case 2
                    If MainStartup.ComError2 Then ErrorFlag = True
                Case 3
                    If MainStartup.ComError3 Then ErrorFlag = True
                Case 4
                    If MainStartup.ComError4 Then ErrorFlag = True
                Case 5
                    If MainStartup.ComError5 Then ErrorFlag = True
                Case 6
                    If MainStartup.ComError6 Then ErrorFlag = True
                Case 7
                    If MainStartup.ComError7 Then ErrorFlag = True
                Case 8
                    If MainStartup.ComError8 Then ErrorFlag = True
                Case 9
                    If MainStartup.ComError9 Then ErrorFlag = True
                Case 10
                    If MainStartup.ComError10 Then ErrorFlag = True
                Case 11
                    If MainStartup.ComError11 Then ErrorFlag = True
                Case 12
                    If MainStartup.ComError12 Then ErrorFlag = True
                Case 13
                    If MainStartup.ComError13 Then ErrorFlag = True
                Case 14
                    If MainStartup.ComError14 Then ErrorFlag = True
                Case 15
                    If MainStartup.ComError15 Then ErrorFlag = True
                Case 16
                    If MainStartup.ComError16 Then ErrorFlag = True
                Case 17
                    If MainStartup.ComError17 Then ErrorFlag = True
                Case 18
                    If MainStartup.ComError18 Then ErrorFlag = True
                Case 19
                    If MainStartup.ComError19 Then ErrorFlag = True
                Case 20
                    If MainStartup.ComError20 Then ErrorFlag = True
                Case 21
                    If MainStartup.ComError21 Then ErrorFlag = True
                Case 22
                    If MainStartup.ComError22 Then ErrorFlag = True
                Case 23
                    If MainStartup.ComError23 Then ErrorFlag = True
                Case 24
                    If MainStartup.ComError24 Then ErrorFlag = True
                Case 25
                    If MainStartup.ComError25 Then ErrorFlag = True

            End Select
            ' The two ControlMain flags are cleared only on this path, where the panel is not
            ' connected and no error is recorded for the port.
            If ErrorFlag = False Then
                ControlMain.DataLogHaltFlag = False
                ControlMain.OneTimeFlag = False
            End If
            ' The function declares no return type, so the Boolean is returned as an Object.
            Return ErrorFlag
        End If
    End Function

End Class
