' Declares the WinForms setup form F4Setup: its input controls and the fields it keeps to other
' forms and setup objects of the program. Field initializers run when an instance is created,
' before the constructor body calls InitializeComponent. The Dispose override releases the
' component container and then hands off to the base form.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Xml.Serialization


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F4Setup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents so that event handlers in the rest of the partial
    ''' class can attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents IPLabelGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents IPLbl6 As System.Windows.Forms.Label
    Friend WithEvents IPLbl5 As System.Windows.Forms.Label
    Friend WithEvents IPLbl4 As System.Windows.Forms.Label
    Friend WithEvents IPLbl3 As System.Windows.Forms.Label
    Friend WithEvents IPlbl2 As System.Windows.Forms.Label
    Friend WithEvents IPLbl1 As System.Windows.Forms.Label
    Friend WithEvents IpInfoLbl As System.Windows.Forms.Label
    Friend WithEvents IPNoteLbl As System.Windows.Forms.Label
    Friend WithEvents ModbusRTUCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents ConnectLbl As System.Windows.Forms.Label
    Friend WithEvents ThumbsUpPxBx As System.Windows.Forms.PictureBox
    Friend WithEvents DigitalInTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInBtn4 As System.Windows.Forms.Button
    Friend WithEvents DigitalInBtn3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DigitalInTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInBtn2 As System.Windows.Forms.Button
    Friend WithEvents DigitalInBtn1 As System.Windows.Forms.Button
    Friend WithEvents InputScaleLbl As System.Windows.Forms.Label
    Friend WithEvents InputScaleCmBx As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These two objects are created as soon as the form is instantiated, whatever later code does
    ''' with them.
    ''' </summary>
    Private NewTab As New TabPage
    Private ComPort As New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Public Control As Control1
    Private Alarm1 As Alarm1
    Private Alarm2 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private SetupEdit As SetupEdit
    ''' <summary>
    ''' The file name starts empty rather than Nothing, so string operations on it do not fail
    ''' before a name is set.
    ''' </summary>
    Private FileName As String = ""
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    Private MenuMgrTemp As New MenuMgr
    Dim myPort As Array
    Dim NewPortNumber As Integer = 0
    ''' <summary>
    ''' LocalIPs() is called once, during construction, so this array holds the result from when the
    ''' form was created.
    ''' </summary>
    Public IParray As String() = LocalIPs()
    Public ScannedArray As String()
    ''' <summary>
    ''' The flag starts True and stays so until other code clears it.
    ''' </summary>
    Public ScanErrorFlag As Boolean = True
    Public CurrentIParray As String()
    Dim rs As New Resize

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the components container is left alone and only base
            ' cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
