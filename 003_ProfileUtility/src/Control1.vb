' Declares the designer half of a Windows Forms window: disposal of its component container, and
' fields for the window's helper forms, serial-port control, setup objects and text-edit state.
' Field initializers run when the form is constructed, before the constructor body, and the
' constructor then calls InitializeComponent.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Windows.Markup
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.ComponentModel
Imports Profile.Common
Imports MQTTnet
Imports MQTTnet.Client
Imports Nancy
Imports Nancy.ModelBinding
Imports Nancy.Hosting.Self
Imports System.Runtime.InteropServices.Marshal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form release its handle even if disposing the components
        ' throws.
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched; components stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Created during construction; most other object fields here start as Nothing until assigned.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Public Control As Control1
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
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    ''' <summary>
    ''' Starts False; Friend lets other classes in the same assembly read it.
    ''' </summary>
    Friend IsLoaded As Boolean = False
    Dim TempSP As String = ""
    Dim TempPowerSP As String = ""
    Dim TempControlMode As String = ""
    Dim TempValue As String = ""
    Dim TextChanging As Boolean = False
    Dim KeyTime As Integer = 0
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Dim Payload As String
    Dim Topic As String
    ''' <summary>
    ''' Also created during construction, before InitializeComponent runs.
    ''' </summary>
    Dim rs As New Resize

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
