' Declares the fields of a Windows Forms window: designer-managed labels, buttons and two font
' dialogs exposed through WithEvents, plus private references to other forms and settings objects.
' The DesignerGenerated attribute marks the class as maintained by the Windows Forms designer.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SetupGraph
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this assembly bind to these controls' events.
    ''' </summary>
    Friend WithEvents AInTxBx23 As Label
    Friend WithEvents AInTxBx22 As Label
    Friend WithEvents XAxisFontBtn As Button
    Friend WithEvents YAxisFont As Button
    ''' <summary>
    ''' Each dialog keeps its own Font value between showings.
    ''' </summary>
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents FontDialog2 As FontDialog
    Friend WithEvents Label8 As Label
    Friend WithEvents TrendModeBtn As Button
    Friend WithEvents InfoLabel As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private to this class.
    ''' </summary>
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim ii As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim FileName As String
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    Dim MenuMgrTemp As MenuMgr

    ''' <summary>
    ''' Starts as False until code assigns it.
    ''' </summary>
    Dim TimeChangeFlag As Boolean
    Dim rs As Resize
End Class
