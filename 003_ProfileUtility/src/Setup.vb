' Declares the Setup form's designer component container and the fields it keeps: references to
' objects of other program types, setup, data log and report settings, a port list and a public
' string array.
Imports Microsoft.VisualBasic
Imports AxMBAXPLib
Imports MBAXPLib
Imports Microsoft.Office.Interop
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Threading
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Module variable definitions
    Dim ControlMainName As String
    ''' <summary>
    ''' Class-level Dim fields are private to Setup; only Control and ScannedArray below are
    ''' reachable from other classes.
    ''' </summary>
    Dim ErrorCode As Integer
    Dim MonitorExists As Boolean
    Dim ControlMain As Main1

    Dim SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' Inside this class, an unqualified Control means this field, so the Windows Forms Control
    ''' type needs its full name here.
    ''' </summary>
    Public Control As Control1
    Dim Alarm1 As Alarm1
    Dim Alarm2 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Dim myPort As Array          'Variable used to populate list box
    Dim SaveSetupInfo As SetupInfo

    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until an array is assigned.
    ''' </summary>
    Public ScannedArray() As String


End Class
