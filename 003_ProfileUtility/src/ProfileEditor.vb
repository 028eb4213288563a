' A partial Windows Forms form that holds editor state: a COM control instance, a temporary
' profile DataTable, a status integer for each of four input events, public mode flags other code
' can set, and hour, minute and second values kept as strings that start at "0". Construction runs
' the designer setup, and disposal frees the designer container before the base form.
Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    Private ComPort As New AxMBAXPLib.AxMbaxp
    Dim FileName As String = ""
    Dim TempValue As String = ""
    Public TempProfile As New DataTable
    Dim InputEvent1Status As Integer = 0
    Dim InputEvent2Status As Integer = 0
    Dim InputEvent3Status As Integer = 0
    Dim InputEvent4Status As Integer = 0
    ''' <summary>
    ''' These flags are public so code outside the form can pick delete, edit, import or offline
    ''' mode; each starts False.
    ''' </summary>
    Public DeleteProfileFlag As Boolean = False
    Public EditProfileFlag As Boolean = False
    Public ImportFileFlag As Boolean = False
    Public OffLineEditorFlag As Boolean = False
    Dim IsLoaded As Boolean = False
    Dim NoString As String = String.Empty
    Dim ProfileBusy As Boolean = False
    Dim ControlVisible1 As Boolean = False
    Dim ControlVisible2 As Boolean = False
    Dim ControlVisible3 As Boolean = False
    Dim ControlVisible4 As Boolean = False
    Dim InstantHour As String = "0"
    Dim InstantMin As String = "0"
    Dim InstantSec As String = "0"
    Dim rs As New Resize

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call sits in Finally so the base form is still disposed if freeing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
