''' <summary>
''' F4T counterpart of D4TInitConfig and MCT4InitConfig, called when a new F4T's communications are
''' set up: reads the controller's part number (15 registers from address 16, one character each)
''' through the station's port (Configure.PartNumber) into the Setup form. Its twelfth character is the loop configuration
''' code kept in Setup.F4TConfig, which SaveSettings, SetupExit2, Build, InitTune and F4TEnable read.
''' A failed read leaves F4TConfig as it was.
''' </summary>
Public Class InitConfig
    Public Shared Sub TabPage(ByRef ControlMain As Main1, ByRef Setup As Setup, ByRef SetupInfoTemp As SetupInfo)
        Dim ComPort As AxMBAXPLib.AxMbaxp = Nothing
        Dim Control As Control1 = Nothing, Alarm1 As Alarm1 = Nothing, Alarm2 As Alarm2 = Nothing, Tune As Tune = Nothing
        Dim DataLogSetup As DataLogSetup = Nothing, Limit As Limit = Nothing, ViewData As ViewData = Nothing, Profile1 As Profile1 = Nothing
        Dim SetupEdit As SetupEdit = Nothing, F4SetupEdit As F4SetupEdit = Nothing, SoftAlarms As SoftAlarms = Nothing
        Dim ProfileEditor As ProfileEditor = Nothing, Graph As SetupGraph = Nothing, PMSetupEdit As PMSetupEdit = Nothing
        Dim DataLogSettings As DataLogSettings = Nothing, Variables As Variables = Nothing, Analog As Analog = Nothing
        Dim Database As Database = Nothing, ReportSettings As ReportMgr = Nothing, Tolerance As Tolerance = Nothing, PidSets As PidSets = Nothing
        Dim FileName As String = ""
        SelectForm.Used(CStr(SetupInfoTemp.F4tNumber), ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, Graph, PMSetupEdit, DataLogSettings, Variables, Analog, Database, ReportSettings, Tolerance, PidSets)
        If ComPort Is Nothing Then Exit Sub
        Dim Part As String = Configure.PartNumber(ComPort, SetupInfoTemp)
        If Part <> "" Then Setup.F4TConfig = Part.Substring(11, 1)
        Setup.F4TPartNumLbl.Text = Part
    End Sub
End Class
