Imports System.Reflection

''' <summary>
''' A data log started and ended from station 1's View Data window: the file it writes and the
''' grid it shows.
''' </summary>
Public Class DataLogTests

    Private Shared ReadOnly Forms As Global.Profile.Utility.My.MyProject.MyForms = Global.Profile.Utility.My.MyProject.Forms

    ''' <summary>Starts station 1's log in a new folder from its View Data window, logs two rows and gives the folder.</summary>
    Private Shared Function StartLogWithTwoRows() As String
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N"))
        Dim Panel = MainStartup.ControlMain1
        MainStartup.DataLogSettings1.DataFileFolderPath = Folder
        MainStartup.DataLogSettings1.UserNameCkBx = True
        MainStartup.DataLogSettings1.EncryptCkBx = False
        MainStartup.DataLogSettings1.DateFormat = "MM/dd/yyyy"
        Panel.Name = "ControlMain1"
        Panel.EnableLbl.Text = "OFF"
        Panel.ViewDataLogMenuItem.PerformClick()
        Forms.IViewData1.StartDataLogBtn.PerformClick()
        Dim Tick = GetType(Main1).GetMethod("DataTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Tick.Invoke(Panel, {Nothing, EventArgs.Empty})
        Tick.Invoke(Panel, {Nothing, EventArgs.Empty})
        Return Folder
    End Function

    <Fact>
    Public Sub LoggedRowsHaveTheHeadersFieldsAndTheNotesColumn()
        Dim Panel = MainStartup.ControlMain1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Dim Folder = StartLogWithTwoRows()
        Try
            Forms.IViewData1.EndDataLogBtn.PerformClick()

            Dim Lines = IO.File.ReadAllLines(Panel.DataLogFile)
            Dim Header = Lines(0).Split(","c)
            Assert.Contains("* User Name", Header)
            Assert.Equal(8, Lines.Length)
            For Each Line In Lines
                Assert.Equal(Header.Length, Line.Split(","c).Length)
            Next
            Dim Grid = Forms.IViewData1.DataViewerDGV
            Assert.Contains(Grid.Rows.Cast(Of DataGridViewRow), Function(Row) "End of Datalog File".Equals(Row.Cells("* Data Log Notes").Value))
        Finally
            Panel.DataTimer.Enabled = False
            Forms.IViewData1.Close()
            Closer.Stop()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' With "Start/Stop with profile", the profile's end ends the log as End Data Log does: the
    ''' timer stops and the end markers close the file.
    ''' </summary>
    <Fact>
    Public Sub ProfileEndEndsALogStartedWithTheProfile()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Dim Panel = MainStartup.ControlMain1
        Dim Folder = StartLogWithTwoRows()
        Try
            Panel.Isloaded = True
            Forms.IViewData1.Close()
            Panel.ProfileStatusValue1.Text = "Running"
            MainStartup.DataLogSettings1.DataLogProfCkBx = True
            Panel.ProfileStatusValue1.Text = "Completed"

            Assert.False(Panel.DataTimer.Enabled)
            Dim Lines = IO.File.ReadAllLines(Panel.DataLogFile)
            Assert.Contains("Data Log Ended", Lines(Lines.Length - 4))
            Assert.Contains("End of Datalog File", Lines.Last())
        Finally
            Panel.Isloaded = False
            MainStartup.DataLogSettings1.DataLogProfCkBx = False
            Panel.DataTimer.Enabled = False
            Closer.Stop()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ProfileEndWritesTheReportWithItsValuesFilled()
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "ReportTests" & Guid.NewGuid().ToString("N"))
        Dim Panel = MainStartup.ControlMain1
        Panel.Name = "ControlMain1"
        Panel.DataLogFile = "Run7.csv"
        MainStartup.SetupInfo1.F4tName = "Oven 1"
        Panel.StartTimeValue.Text = "10:00:00"
        MainStartup.ReportSettings1.ReportCkBx = True
        MainStartup.ReportSettings1.PDFReportFolder = Folder
        MainStartup.ReportSettings1.GILbl3 = "Data File:"
        MainStartup.ReportSettings1.GILbl4 = "Run Start:"
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Panel.Isloaded = True
            Panel.ProfileStatusValue1.Text = "Running"
            Panel.ProfileStatusValue1.Text = "Completed"
            GetType(Main1).GetMethod("UpdateFormAndReport", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Panel, Nothing)
            Assert.Single(IO.Directory.GetFiles(Folder, "*.pdf"))
            Dim Rows = Forms.IReport1.ReportRows()
            Assert.Contains(Rows, Function(Row) Row(0) = "Data File:" AndAlso Row(1) = "Run7.csv")
            Assert.Contains(Rows, Function(Row) Row(0) = "Run Start:" AndAlso Row(1) = "10:00:00")
        Finally
            Panel.Isloaded = False
            Forms.IReport1.Close()
            Closer.Stop()
            MainStartup.ReportSettings1.ReportCkBx = False
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
