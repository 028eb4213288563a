#Region "Imports"
Imports System.Data
Imports System.Data.OleDb
Imports MQTTnet.Client
Imports MQTTnet
Imports System.Security.Cryptography
Imports System.Threading.Thread
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Point
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ProfileEditor


    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A class-level Dim is Private, so only this form's code can reach this reference, which is
    ''' typed as the form's own class and starts as Nothing.
    ''' </summary>
    Dim hz As ProfileEditor


End Class
