Option Explicit On
Imports System.Media
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports excel = Microsoft.Office.Interop.Excel
Imports Profile.Utility.clsIniFile
Imports Microsoft.Office.Interop.Excel


Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

End Class
