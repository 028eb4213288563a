' Holds the data-log setup form's shared settings fields; the constructor builds the form's
' controls, and disposal releases the components container before the base form.
Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ComPort As New AxMBAXPLib.AxMbaxp()

    Dim FileName As String = ""
    Dim rs As New Resize()
    Dim IsLoaded As Boolean = False
    ''' <summary>
    ''' Resolves to ProcessView\Settings under the machine-wide application data folder, once per
    ''' form instance.
    ''' </summary>
    Dim folderPath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

    Public FileFormat As String = ""
    Public EncrptEnable As Boolean = False
    Public DataLogMode As Boolean = False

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
            ' Finally ensures the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
