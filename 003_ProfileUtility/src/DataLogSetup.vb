Imports MBAXPLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle this label's events through Handles clauses, and Friend makes
    ''' it visible across the assembly.
    ''' </summary>
    Friend WithEvents BadgeLbl As Label

    ''' <summary>
    ''' Like the other object fields below, this stays Nothing until some code assigns it.
    ''' </summary>
    Private ControlMain As Main1

    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    ''' <summary>
    ''' Named Control, this field hides the Windows Forms Control type inside this class, so that
    ''' type needs full qualification here.
    ''' </summary>
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit1 As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private gw As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData

    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Holds the default Date value until assigned.
    ''' </summary>
    Private TimeNow As Date

End Class
