' Declares the designer half of a Windows Forms form. It holds references to many other forms and
' objects of the program, creates an AxMbaxp control instance as the form is constructed, and
' releases its designer components when disposed.
Imports System.ComponentModel
Imports AxMBAXPLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SetupMonitorGraph
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FontDialog1 As Windows.Forms.FontDialog

    ''' <summary>
    ''' Field initializers run inside the constructor before InitializeComponent, so this instance
    ''' exists before any designer code runs.
    ''' </summary>
    Dim ComPort As AxMbaxp = New AxMBAXPLib.AxMbaxp

    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Public Control As Control1
    Dim Alarm11 As Utility.Alarm1
    Dim Alarm22 As Utility.Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Utility.Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so code that reads it before assignment gets
    ''' a String.
    ''' </summary>
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    Dim NoString As String = String.Empty
    Dim IsLoaded As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call frees the components, not finalization, and it skips
            ' them when the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
