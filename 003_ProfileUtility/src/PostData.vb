Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Holds the data for one report: its identifier, the two data tables, the screenshot path and the
''' alarm column flag.
''' </summary>
Public Class PostData


    ''' <summary>
    ''' Gets or sets the database identifier.
    ''' </summary>
    ''' <value>
    ''' The identifier.
    ''' </value>

    Property Id As Integer

    Property AlarmColExists As Boolean

    ''' <summary>
    ''' Gets or sets the data table2. Present Step_Rec_No, elapsed.
    ''' </summary>
    ''' <value>
    ''' The data table2.
    ''' </value>

    Property DataTable2 As DataTable
    ''' <summary>
    ''' Gets or sets the screeen shot image path.
    ''' </summary>
    ''' <value>
    ''' The image path.
    ''' </value>

    Property ImagePath As String
    ''' <summary>
    ''' Gets or sets the data table 1. PV && SP 1-4
    ''' </summary>
    ''' <value>
    ''' The data table1.
    ''' </value>

    Property DataTable1 As DataTable
End Class
