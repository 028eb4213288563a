Imports MBAXPLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with Dim at class level are Private. Only rs is made here (Load scales with
    ''' it); the others hold Nothing until SelectForm.Used assigns them.
    ''' </summary>
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    ''' <summary>
    ''' Unlike the Dim fields, hw is Public, so code outside the form can read and replace it. Its
    ''' type is this form's own class.
    ''' </summary>
    Public hw As PidSets
    Dim Control1 As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    ''' <summary>
    ''' FileName starts as Nothing rather than as a string with content, so code reading it before
    ''' any assignment must allow for Nothing.
    ''' </summary>
    Dim FileName As String
    Dim PMSetupEdit As PMSetupEdit

    '5.12.23
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    Dim Tolerance As Tolerance
    Dim rs As New Resize()

    ''' <summary>
    ''' IsLoaded starts as False, and nothing in these declarations changes it.
    ''' </summary>
    Dim IsLoaded As Boolean
End Class
