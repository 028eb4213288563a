' Declares part of a Windows Forms window class, adding designer-style control fields and private
' references to other application types. The control fields are declared WithEvents, and the
' reference fields start as Nothing until other code assigns them.
Imports System.ComponentModel
Imports System.Runtime.InteropServices.ComTypes
Imports AxMBAXPLib
Imports MBAXPLib
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class EditReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, any Handles clauses on them are attached whenever the
    ''' field is assigned a control.
    ''' </summary>
    Friend WithEvents RUserTxBx13 As RichTextBox
    Friend WithEvents G1Lbl17 As TextBox
    Friend WithEvents P1UserTxBx12 As TextBox
    Friend WithEvents P1TempLbl12 As TextBox
    Friend WithEvents P2UserTxBx12 As TextBox
    Friend WithEvents P2TempLbl12 As TextBox
    Friend WithEvents P3UserTxBx12 As TextBox
    Friend WithEvents P3TempLbl12 As TextBox
    Friend WithEvents P4UserTxBx12 As TextBox
    Friend WithEvents P4TempLbl12 As TextBox
    Friend WithEvents PDFSaveCkBx As CheckBox
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents BatchGrpBx As GroupBox

    ''' <summary>
    ''' Each of these reference fields is Nothing until assigned, so code must assign one before
    ''' calling its members.
    ''' </summary>
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' Inside this class, the name Control means this public field, so code here must fully qualify
    ''' the Windows Forms Control type.
    ''' </summary>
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
    Private SetupEdit As SetupEdit
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Dim at class level makes this field Private, and it is Nothing until set.
    ''' </summary>
    Dim ReportFile As String


End Class
