' Declares part of a Windows Forms window class: the designer-built controls (output buttons,
' event text boxes, read-only check boxes, a tab page and eight paired alarm text and check boxes)
' and the state fields the form keeps. When an instance is created, the field initializers run
' first, and then the constructor calls InitializeComponent. Dispose releases the component
' container and then the base form.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports Nancy.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents OutButton2 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents OutButton1 As Button
    Friend WithEvents ControlLbl As Label
    Friend WithEvents LimitCkBx As CheckBox
    Friend WithEvents CtrlTypeCmBx As ComboBox
    Friend WithEvents ReadOnly8 As CheckBox
    Friend WithEvents ReadOnly7 As CheckBox
    Friend WithEvents EventText8 As TextBox
    Friend WithEvents EventText7 As TextBox
    Friend WithEvents OutButton8 As Button
    Friend WithEvents OutButton7 As Button
    Friend WithEvents ReadOnly9 As CheckBox
    Friend WithEvents EventText9 As TextBox
    Friend WithEvents OutButton9 As Button
    Friend WithEvents AlarmPage As TabPage
    Friend WithEvents Info2Lbl As Label
    ''' <summary>
    ''' The alarm text boxes and check boxes are numbered 1 to 8 in matching pairs.
    ''' </summary>
    Friend WithEvents AlmTxBx8 As TextBox
    Friend WithEvents AlmTxBx7 As TextBox
    Friend WithEvents AlmTxBx6 As TextBox
    Friend WithEvents AlmTxBx5 As TextBox
    Friend WithEvents AlmTxBx4 As TextBox
    Friend WithEvents AlmTxBx3 As TextBox
    Friend WithEvents AlmTxBx2 As TextBox
    Friend WithEvents AlmTxBx1 As TextBox
    Friend WithEvents TitleLbl As Label
    Friend WithEvents AlmCkBx8 As CheckBox
    Friend WithEvents AlmCkBx7 As CheckBox
    Friend WithEvents AlmCkBx6 As CheckBox
    Friend WithEvents AlmCkBx5 As CheckBox
    Friend WithEvents AlmCkBx4 As CheckBox
    Friend WithEvents AlmCkBx3 As CheckBox
    Friend WithEvents AlmCkBx2 As CheckBox
    Friend WithEvents AlmCkBx1 As CheckBox
    Friend WithEvents CntrlUnitLbl3 As Label
    Friend WithEvents CntrlUnitLbl2 As Label
    Friend WithEvents CntrlUnitLbl1 As Label

#Region "Variables"
    Dim ControlMainName As String
    Dim FileName1 As String = ""
    Dim ErrorCode As Integer
    Dim NewTab As New TabPage
    Dim MonitorExists As Boolean
    ''' <summary>
    ''' This object is created in a field initializer, so every instance gets one at construction,
    ''' before InitializeComponent runs.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Public Control As Control1
    Dim Alarm1 As Alarm1
    Dim Alarm2 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    ''' <summary>
    ''' This takes the My.Forms default instance, so the form shares that instance with any other
    ''' code that uses the same property instead of making its own.
    ''' </summary>
    Dim DataLogSetup As DataLogSetup = My.Forms.IDataLogSetup1
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    Dim FirstTimeFlag As Boolean = False
    ''' <summary>
    ''' Starts as an empty list.
    ''' </summary>
    Dim workers As New List(Of BackgroundWorker)
    Dim MenuMgrTemp As New MenuMgr
    Dim myPort As Array
    Dim SaveSetupInfo As SetupInfo
    Public TuneMenu As Boolean = True
    Public Alarm14Menu As Boolean = True
    Public Alarm58Menu As Boolean = True
    ''' <summary>
    ''' LocalIPs is called once, when the instance is created, so the array keeps the addresses
    ''' found at that moment unless it is reassigned.
    ''' </summary>
    Public IParray() As String = LocalIPs()
    Public ScannedArray() As String
    Public ListBoxFlag As Boolean = False
    Public ControllerExists As Boolean = True
    Public ScanErrorFlag As Boolean = True
    Public IPfoundFlag As Boolean = False
    Public IsLoaded As Boolean = False
    Public F4TConfig As String = ""
    Public Cascade1 As Boolean = False
    Public Cascade2 As Boolean = False
    ''' <summary>
    ''' Both limit flags start as the string "NO" and both slot numbers start at 0.
    ''' </summary>
    Public LimitUsed1 As String = "NO"
    Public LimitUsed2 As String = "NO"
    Public LimitSlotNum1 As Integer = 0
    Public LimitSlotNum2 As Integer = 0
    Private rs As Resize = New Resize
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed component
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
