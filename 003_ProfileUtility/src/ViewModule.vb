Imports Nancy
Imports Nancy.ViewEngines

Public Class ViewModule
    Inherits NancyModule

    ''' <summary>
    ''' Shared by all instances and rewritten by every "/" request, so it holds the alarm-column
    ''' visibility seen by the most recent one.
    ''' </summary>
    Public Shared AlarmExists As Boolean = False
    Public Sub New()

        ' The Try covers only registering the routes; the lambdas run later, per request, so
        ' exceptions thrown inside them are not caught here.
        Try
            [Get]("/") = Function(parameters)
                             Dim ProcessDataTableResult As String
                             Dim StrongSearch As String

                             ProcessDataTableResult = MainStartup.Instance.GetDataViewValue(MainStartup.Instance.DataGridView1, 2, 1)

                             ' The grid must have an "AlarmState" column; its visibility picks
                             ' both the view name and the model's AlarmColExists flag.
                             AlarmExists = MainStartup.Instance.DataGridView1.Columns("AlarmState").Visible

                             StrongSearch = MainStartup.Test1

                             Dim DataT As DataTable = MainStartup.Test2()

                             Dim appFolder As String = AppDomain.CurrentDomain.BaseDirectory
                             Dim imagePath As String = "~/Debug/Splash.jpg"
                             ' Both branches build the same model except for AlarmColExists; the
                             ' alarm branch names the view with its .vbhtml extension.
                             If AlarmExists = True Then

                                 Dim newmodule = New PostData With {.AlarmColExists = True, .ImagePath = imagePath, .DataTable1 = DataT}
                                 Return View("ViewData.vbhtml", newmodule)


                             Else
                                 Dim newmodule = New PostData With {.AlarmColExists = False, .ImagePath = imagePath, .DataTable1 = DataT}
                                 Return View("ViewData", newmodule)

                             End If


                         End Function


            ' Built like "/", but fills DataTable2 from GetProcessData and keeps alarm visibility
            ' in a local instead of the shared field.
            [Get]("/data") = Function(parameters)


                                 Dim ProcessDataTableResult As String
                                 Dim StrongSearch As String
                                 ProcessDataTableResult = MainStartup.Instance.GetDataViewValue2(MainStartup.Instance.WebGridView2, 1, 1)
                                 StrongSearch = MainStartup.Test1

                                 Dim DataT1 As DataTable = MainStartup.GetProcessData()


                                 Dim appFolder As String = AppDomain.CurrentDomain.BaseDirectory
                                 Dim imagePath As String = "~/Debug/Splash.jpg"
                                 Dim AlarmColVisible As Boolean = MainStartup.Instance.DataGridView1.Columns("AlarmState").Visible

                                 If AlarmColVisible = True Then
                                     Dim newmodule = New PostData With {.AlarmColExists = True, .ImagePath = imagePath, .DataTable2 = DataT1}
                                     Return View("ProcessData.vbhtml", newmodule)
                                 Else
                                     Dim newmodule = New PostData With {.AlarmColExists = False, .ImagePath = imagePath, .DataTable2 = DataT1}
                                     Return View("ProcessData", newmodule)
                                 End If


                             End Function


        Catch ex As Exception

        End Try

    End Sub
End Class
