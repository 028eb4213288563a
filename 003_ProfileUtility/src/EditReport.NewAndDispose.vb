' Declares the report editor's shared fields and constructor, and releases the designer's
' components before the base form disposes itself.
Imports System.IO
Imports System.Data.OleDb
Imports MBAXPLib
Imports Profile.ISO
Imports System.ComponentModel

Partial Public Class EditReport
    Inherits System.Windows.Forms.Form

    'Wymagane przez Projektanta Windows Forms

    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim FileName As String = ""
    Dim TempValue As String = ""

    ''' <summary>
    ''' Settings folder under the machine-wide application data directory; declared without a type,
    ''' so it is an Object.
    ''' </summary>
    Private folderPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\")

    Dim folderPath2 As String = ""

    Private rs As New Resize

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
