' Form state for settings files: a folder under machine-wide application data, the chosen file
' name and path, and the communication control held by MainStartup.
Imports System.IO

Partial Public Class SystemSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim folderPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
    Private Filename As String = ""
    Private FullPath As String = ""

    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures whatever MainStartup
    ''' holds when the form is created.
    ''' </summary>
    Private ComPort As AxMBAXPLib.AxMbaxp = MainStartup.AxMbaxpPLC

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
