' Declares part of a Windows Forms form class that holds its control fields, its disposal logic
' and the state it keeps between events. Controls come in numbered parallel sets (holdback, final
' setpoint, event output), so each set can be handled alike by index. The constructor runs
' InitializeComponent, so the controls exist only after construction. Field initializers such as
' those for ComPort, TempProfile and rs run before that call. Dispose releases the components
' container and then the base form.
Imports System.IO.Ports
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the components container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call. When disposing is False,
            ' as on the finalizer path, managed objects are left alone, and a form with no
            ' container skips this step.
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
    ''' The holdback group, limit text box, labels and combo box repeat with suffixes 1, 2 and 3,
    ''' one set per index.
    ''' </summary>
    Friend WithEvents HoldbackGrpBx1 As GroupBox
    Friend WithEvents HoldBackLimTxBx1 As TextBox
    Friend WithEvents HoldbackLimLbl1 As Label
    Friend WithEvents HoldBackLbl1 As Label
    Friend WithEvents HoldBackCmBx1 As ComboBox
    Friend WithEvents Label8 As Label
    ''' <summary>
    ''' Ramp and dwell unit choices sit in a single group rather than one per index.
    ''' </summary>
    Friend WithEvents RampDwellGrpBx As GroupBox
    Friend WithEvents DwellUnitLbl As Label
    Friend WithEvents DwellUnitCmBx As ComboBox
    Friend WithEvents RampUnitLbl As Label
    Friend WithEvents RampUnitCmBx As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents HoldbackGrpBx2 As GroupBox
    Friend WithEvents HoldBackLimTxBx2 As TextBox
    Friend WithEvents HoldbackLimLbl2 As Label
    Friend WithEvents HoldBackLbl2 As Label
    Friend WithEvents HoldBackCmBx2 As ComboBox
    Friend WithEvents Label11 As Label
    ''' <summary>
    ''' Final setpoint groups follow the same 1 to 3 numbering as the holdback groups.
    ''' </summary>
    Friend WithEvents FinalSPGrpBx1 As GroupBox
    Friend WithEvents FinalSPTxBx1 As TextBox
    Friend WithEvents FinalSPLbl1 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents FinalSPGrpBx2 As GroupBox
    Friend WithEvents FinalSPTxBx2 As TextBox
    Friend WithEvents FinalSPLbl2 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Button1 As Button
    ''' <summary>
    ''' The event output combo boxes and labels declared here are numbered 7 to 9.
    ''' </summary>
    Friend WithEvents EventCmboBx9 As ComboBox
    Friend WithEvents EventOutLbl9 As Label
    Friend WithEvents EventCmboBx8 As ComboBox
    Friend WithEvents EventOutLbl8 As Label
    Friend WithEvents EventCmboBx7 As ComboBox
    Friend WithEvents EventOutLbl7 As Label
    Friend WithEvents ControlGrpBx3 As GroupBox
    Friend WithEvents SP3TxBx As TextBox
    Friend WithEvents SP3Lbl As Label
    Friend WithEvents FinalSPGrpBx3 As GroupBox
    Friend WithEvents FinalSPTxBx3 As TextBox
    Friend WithEvents FinalSPLbl3 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents HoldbackGrpBx3 As GroupBox
    Friend WithEvents HoldBackLimTxBx3 As TextBox
    Friend WithEvents HoldbackLimLbl3 As Label
    Friend WithEvents HoldBackLbl3 As Label
    Friend WithEvents HoldBackCmBx3 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents StatusLabel As Label

    Dim FormText As String

    ''' <summary>
    ''' This ActiveX control is created by its field initializer, which in Visual Basic runs before
    ''' the constructor body and so before InitializeComponent.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp


#Region "Program downloader"

    Private _programDownloader As MCT4ProgramDownloader
    ''' <summary>
    ''' Starts False on each new form instance.
    ''' </summary>
    Private _isDownloading As Boolean = False
#End Region

    Dim ControlMain As Main1

    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim PauseSerialComPort As Boolean
    Private DataLogSettingsTemp As DataLogSettings
    Dim TempValue As String = ""
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr

    ''' <summary>
    ''' The table starts empty and is public, so code outside the form can read or fill it.
    ''' </summary>
    Public TempProfile As New DataTable

    ''' <summary>
    ''' Each input event status begins at zero.
    ''' </summary>
    Private InputEvent1Status As Integer = 0
    Private InputEvent2Status As Integer = 0
    Private InputEvent3Status As Integer = 0
    Private InputEvent4Status As Integer = 0
    ''' <summary>
    ''' These four public flags all start False.
    ''' </summary>
    Public DeleteProfileFlag As Boolean = False
    Public EditProfileFlag As Boolean = False
    Public ImportFileFlag As Boolean = False
    Public OffLineEditorFlag As Boolean = False


    Private IsLoaded As Boolean = False


    Dim NoString As String = String.Empty
    Private ProfileBusy As Boolean = False

    Private ControlVisible1 As Boolean = False
    Private ControlVisible2 As Boolean = False
    Private ControlVisible3 As Boolean = False
    Private ControlVisible4 As Boolean = False

    ''' <summary>
    ''' The time parts are kept as strings, each starting at "0".
    ''' </summary>
    Private InstantHour As String = "0"
    Private InstantMin As String = "0"
    Private InstantSec As String = "0"

    Private rs As New Resize

    ''' <summary>
    ''' InitializeComponent must run here, before any control field is used, since until then those
    ''' fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
