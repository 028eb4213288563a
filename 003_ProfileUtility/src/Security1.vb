' Defines a designer-generated form whose constructor builds its controls and whose disposal
' releases its component container; it also keeps five shared strings, a loaded flag and a Resize
' object.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Resources
Imports AxMBAXPLib
Imports MBAXPLib
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Security1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so all Security1 instances see the same five values, each starting empty.
    ''' </summary>
    Public Shared OldPassword As String = ""
    Public Shared OldPin As String = ""
    Public Shared OldUserName As String = ""
    Public Shared OldFullName As String = ""
    Public Shared OldRole As String = ""
    Dim IsLoaded As Boolean = False
    Private rs As New Resize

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
            ' Runs base disposal even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
