' Partial Windows Forms class for a setup window that holds fifteen name text boxes, twenty-four
' sensor check boxes, two labels and an input-scale combo box, plus references to related forms
' and helpers and a set of public state flags. Dispose releases the designer's component container
' before the base form, and the constructor builds the controls through InitializeComponent.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class D4TSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if releasing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' container is left alone.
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
    ''' These WithEvents fields stay Nothing until InitializeComponent assigns them, so event
    ''' handlers bound to them cannot fire before construction ends.
    ''' </summary>
    Friend WithEvents NameTxBx15 As TextBox
    Friend WithEvents NameTxBx14 As TextBox
    Friend WithEvents NameTxBx13 As TextBox
    Friend WithEvents NameTxBx12 As TextBox
    Friend WithEvents NameTxBx11 As TextBox
    Friend WithEvents NameTxBx10 As TextBox
    Friend WithEvents NameTxBx9 As TextBox
    Friend WithEvents NameTxBx8 As TextBox
    Friend WithEvents NameTxBx7 As TextBox
    Friend WithEvents NameTxBx6 As TextBox
    Friend WithEvents NameTxBx5 As TextBox
    Friend WithEvents NameTxBx4 As TextBox
    Friend WithEvents NameTxBx3 As TextBox
    Friend WithEvents NameTxBx2 As TextBox
    Friend WithEvents NameTxBx1 As TextBox
    ''' <summary>
    ''' The sensor check boxes are numbered 1 to 24, while the name text boxes only go from 1 to 15.
    ''' </summary>
    Friend WithEvents SensorCkBx24 As CheckBox
    Friend WithEvents SensorCkBx23 As CheckBox
    Friend WithEvents SensorCkBx22 As CheckBox
    Friend WithEvents SensorCkBx21 As CheckBox
    Friend WithEvents SensorCkBx20 As CheckBox
    Friend WithEvents SensorCkBx19 As CheckBox
    Friend WithEvents SensorCkBx18 As CheckBox
    Friend WithEvents SensorCkBx17 As CheckBox
    Friend WithEvents SensorCkBx16 As CheckBox
    Friend WithEvents SensorCkBx15 As CheckBox
    Friend WithEvents SensorCkBx14 As CheckBox
    Friend WithEvents SensorCkBx13 As CheckBox
    Friend WithEvents SensorCkBx12 As CheckBox
    Friend WithEvents SensorCkBx11 As CheckBox
    Friend WithEvents SensorCkBx10 As CheckBox
    Friend WithEvents SensorCkBx9 As CheckBox
    Friend WithEvents SensorCkBx8 As CheckBox
    Friend WithEvents SensorCkBx7 As CheckBox
    Friend WithEvents SensorCkBx6 As CheckBox
    Friend WithEvents SensorCkBx5 As CheckBox
    Friend WithEvents SensorCkBx4 As CheckBox
    Friend WithEvents SensorCkBx3 As CheckBox
    Friend WithEvents SensorCkBx2 As CheckBox
    Friend WithEvents Label29 As Label
    Friend WithEvents SensorCkBx1 As CheckBox
    Friend WithEvents F4TPartNumLbl As Label
    Friend WithEvents AnalogScLbl As Label
    Friend WithEvents InputScaleCmBx As ComboBox

	Dim ControlMainName As String
	Dim NewTab As New TabPage
	Dim MonitorExists As Boolean
	''' <summary>
	''' A new port control is created for each form instance at construction time, not when it is
	''' first used.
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
	''' This takes the default instance kept by My.Forms, so it refers to the same object as
	''' IDataLogSetup1 elsewhere rather than a private copy.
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
	Dim Monitor As MonitorChart
	Dim ReportSettingsTemp As ReportMgr
	Dim FirstTimeFlag As Boolean = False
	Dim workers As New List(Of BackgroundWorker)
	Dim MenuMgrTemp As New MenuMgr
	Dim myPort As Array
    Public D4TConfig As String = ""
    Public TuneMenu As Boolean = True
    Public Alarm14Menu As Boolean = True
    Public Alarm58Menu As Boolean = True
    ''' <summary>
    ''' LocalIPs runs once as a field initializer, before InitializeComponent in the constructor, so
    ''' the array is already filled when the controls are built.
    ''' </summary>
    Public IParray() As String = LocalIPs()
    Public ScannedArray() As String
    Public ListBoxFlag As Boolean = False
    Public ControllerExists As Boolean = True
    Public ScanErrorFlag As Boolean = True
    Public IPfoundFlag As Boolean = False
    Public IsLoaded As Boolean = False
	Public NoString As String = String.Empty
    Dim rs As New Resize

    ''' <summary>
    ''' Field initializers such as the port control and the IP array have already run when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
