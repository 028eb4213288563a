' Declares the fields of a Windows Forms setup window: designer controls wired with WithEvents,
' references to other forms and helper objects, and public flags that other code can read or set.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' designer's component container before passing disposal on to the base form.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Drawing.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents ExitButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ProfileCkBx As CheckBox
    Friend WithEvents EditLbl As Label
    Friend WithEvents RuiCkBx As CheckBox
    Friend WithEvents OffsetLbl As Label
    Friend WithEvents OffsetLstBx As ListBox
    Friend WithEvents RuiNameLbl As Label
    Friend WithEvents RuiNameLstBx As ListBox
    Friend WithEvents RUIInfoLbl As Label
    Friend WithEvents InputScaleLbl As Label
    Friend WithEvents InputScaleCmBx As ComboBox
    Friend WithEvents UnitsTxBx2 As TextBox
    Friend WithEvents UnitsTxBx1 As TextBox
    Friend WithEvents Label2 As Label

    Private ControlMainName As String
    Dim NewTab As New TabPage
    Private ComPort As New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Public Control As Control1
    Private Alarm1 As Alarm1
    Private Alarm2 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    ''' <summary>
    ''' This binds to the application's default instance of that form through My.Forms, so it shares
    ''' that instance's state instead of creating a new form.
    ''' </summary>
    Private DataLogSetup As DataLogSetup = My.Forms.IDataLogSetup1
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private SetupEdit As SetupEdit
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
    Private workers As New List(Of BackgroundWorker)
    Private myPort As Array
    ''' <summary>
    ''' An upper bound of 49 gives 50 elements, indexes 0 through 49.
    ''' </summary>
    Private CommsArray(49) As Integer
    Private NewPortNumber As Integer
    Private SelectedRUI As Integer = 0
    Public TuneMenu As Boolean = True
    Public Alarm14Menu As Boolean = True
    Public Alarm58Menu As Boolean = True
    ''' <summary>
    ''' Field initializers run for each instance before the constructor body, so LocalIPs is called
    ''' before InitializeComponent.
    ''' </summary>
    Public IParray() As String = LocalIPs()
    Public ScannedArray() As String
    Public ListBoxFlag As Boolean = False
    Public ControllerExists As Boolean = True
    Public ScanErrorFlag As Boolean = True
    Public fullPath As String = ""
    Private rs As New Resize

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on explicit disposal, not from a finalizer, and only
            ' when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
