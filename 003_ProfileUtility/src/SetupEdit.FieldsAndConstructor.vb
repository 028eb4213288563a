' Holds state for a Windows Forms dialog, including an ActiveX control instance, a file name,
' public flags, "NO"-defaulted limit settings, slot numbers and scale values, plus a resize
' helper; construction builds the designer controls and disposal frees them.
Partial Public Class SetupEdit
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim FileName As String = ""
    Dim IsLoaded As Boolean = False
    Public LastTypeFlag As Boolean = False
    Public F4TConfig As String = ""
    Public OneTimeFlag As Boolean = False
    '2007/05/28 Store Simple LimitUsed
    Public LimitUsed1 As String = "NO"
    Public LimitUsed2 As String = "NO"
    Public LimitSlotNum1 As Integer = 0
    Public LimitSlotNum2 As Integer = 0
    Public TempAnalogScale As Integer = 0
    Public TempInputScale As Integer = 0
    Private rs As New Resize

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs base disposal even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
