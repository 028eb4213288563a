' Declares the partial Windows Forms class Tune, with its Dispose override, designer-managed
' controls for two cascade-range groups and four zone readouts, and private references to other
' forms and settings objects. Construction runs InitializeComponent first. Disposal releases the
' component container and then the base form.
Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures MyBase.Dispose still runs if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True. A
            ' finalizer call passes False and skips them. The Nothing check covers a form that
            ' holds no components.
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
    ''' WithEvents makes Handles clauses attach to whatever control is assigned to these fields, and
    ''' re-attach if the field is replaced.
    ''' </summary>
    Friend WithEvents RangeHighBtn1 As System.Windows.Forms.Button
    Friend WithEvents CascadeRangeGrpBx2 As System.Windows.Forms.GroupBox
    Friend WithEvents CascadeLbl2 As System.Windows.Forms.Label
    Friend WithEvents FunctionCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents RangeLowLbl2 As System.Windows.Forms.Label
    Friend WithEvents RangeLowBtn2 As System.Windows.Forms.Button
    Friend WithEvents RangeHighLbl2 As System.Windows.Forms.Label
    Friend WithEvents RangeHighBtn2 As System.Windows.Forms.Button
    Friend WithEvents Zone1Lbl As System.Windows.Forms.Label
    Friend WithEvents ZonePVLbl1 As System.Windows.Forms.Label
    Friend WithEvents Zone3Lbl As System.Windows.Forms.Label
    Friend WithEvents ZonePVLbl3 As System.Windows.Forms.Label
    Friend WithEvents Zone4Lbl As System.Windows.Forms.Label
    Friend WithEvents ZonePVLbl4 As System.Windows.Forms.Label
    Friend WithEvents Zone2Lbl As System.Windows.Forms.Label
    Friend WithEvents ZonePVLbl2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and each starts as Nothing.
    ''' </summary>
    Dim ComPort As AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1

    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Dim Control As Control1
    Dim Alarm11 As Alarm1

    Dim Alarm22 As Alarm2
    Dim Limit As Limit

    Dim SetupGraph As SetupGraph
    Dim il As Utility.Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Dim FileName As String = ""
    Private PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As Utility.DataLogSettings

    Dim TempValue As String = ""
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As Utility.ReportMgr
    ''' <summary>
    ''' The Resize helper is created along with the form.
    ''' </summary>
    Dim rs As New Resize
    ''' <summary>
    ''' IsLoaded starts False for each new Tune instance.
    ''' </summary>
    Dim IsLoaded As Boolean = False

    ''' <summary>
    ''' The designer controls exist only after InitializeComponent returns, so any setup that uses
    ''' them must follow that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
