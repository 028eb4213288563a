Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports Profile.Utility.Setups
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SetupEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' This field has the same type as the form that declares it. It holds a reference to a
    ''' separate SetupEdit instance, and it stays Nothing until something assigns it.
    ''' </summary>
    Dim ia As SetupEdit
    ''' <summary>
    ''' Public, so code outside this form can read or replace it. Like every reference field here,
    ''' it has no initializer and is Nothing until assigned, so any access before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    '03/14/18 - 2.0 - Added START
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    '03/14/18 - 2.0 - Added END
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    '01/21/2019- OvenTool - Adding Analog/Digital config to controller screens - START
    Dim Analog As Analog
    Dim Database As Database
    '01/21/2019- OvenTool - Adding Analog/Digital config to controller screens - END
    '5.4.2
    Dim ReportSettingsTemp As ReportMgr
End Class
