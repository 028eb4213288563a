' Holds the Setup form's shared state: flags, file names, menu switches, controller and limit
' settings, and helper objects that the form's other members read and set. All of them are set by
' field initializers, which run before the constructor calls InitializeComponent. Dispose releases
' the designer's component container and then the base form.
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Data.Common  ' Needed for the Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports AxMBAXPLib    ' Needed for Multibus Active X
Imports System.Net.Mail
Imports System.ComponentModel.ComponentResourceManager
Imports System.Net.Sockets

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private FileName1 As String = "" ' ending file name 8/26/2024
    Private NewTab As TabPage = New TabPage() ' Added 11/28/2023
    Private ComPort As AxMbaxp = New AxMbaxp()  ' 3/9/2020
    ''' <summary>
    ''' This refers to the form instance exposed through My.Forms, not a newly created form.
    ''' </summary>
    Private DataLogSetup As DataLogSetup = My.Forms.IDataLogSetup1
    Private FileName As String = ""
    Private FirstTimeFlag As Boolean = False  ' FirstTimeFlag 4/19/2022
    Private workers As List(Of BackgroundWorker) = New List(Of BackgroundWorker)() ' 7/6/2023
    Private MenuMgrTemp As MenuMgr = New MenuMgr()  ' Added 8/24/2023
    Public TuneMenu As Boolean = True ' Added 2/28/2023
    Public Alarm14Menu As Boolean = True  ' Added 3/11/2024
    Public Alarm58Menu As Boolean = True  ' Added 3/11/2024
    ''' <summary>
    ''' LocalIPs is called once for each Setup instance, while the fields initialize.
    ''' </summary>
    Public IParray As String() = LocalIPs()  ' Added 7/9/2023
    Public ListBoxFlag As Boolean = False  ' 7/9/2023
    Public ControllerExists As Boolean = True ' 7/9/2023
    Public ScanErrorFlag As Boolean = True
    Public IPfoundFlag As Boolean = False
    Public IsLoaded As Boolean = False
    Public F4TConfig As String = "" '8/16/2023
    Public Cascade1 As Boolean = False ' Added 11/27/2023
    Public Cascade2 As Boolean = False ' Added 12/8/2023
    ''' <summary>
    ''' Limit use is stored as text defaulting to "NO", paired with slot numbers defaulting to 0.
    ''' </summary>
    Public LimitUsed1 As String = "NO", LimitUsed2 As String = "NO" ' Added 12/12/2023
    Public LimitSlotNum1 As Integer = 0, LimitSlotNum2 As Integer = 0 ' Added 12/12/2023

    Dim rs As Resize = New Resize()

    ''' <summary>
    ''' Field initializers have already run here, so designer code can use those fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' Managed components are released only when disposing is True, and only if the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
