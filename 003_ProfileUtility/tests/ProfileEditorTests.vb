Imports System.IO
Imports System.Reflection

''' <summary>
''' The profile editors' files and programs: a profile made with Create New Profile saved and read
''' back, the MCT4 editor's steps as the MCT4 program download reads them, and its Excel and XML files.
''' </summary>
Public Class ProfileEditorTests

    ''' <summary>
    ''' These flags reach private instance members only, which is how the tests get to the forms'
    ''' handlers, the private GetProfile method, and the IsLoaded and SetupInfoTemp fields.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Sub Click(Target As Object, Handler As String)
        ' Runs a private event handler directly, with the form as sender and EventArgs.Empty, so
        ' no button has to be shown or clicked. If the handler name is misspelt, GetMethod returns
        ' Nothing and Invoke throws NullReferenceException.
        Target.GetType().GetMethod(Handler, Flags).Invoke(Target, New Object() {Target, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub CreatedProfileIsSavedAsAProfileFileThatReadsBack()
        Dim Editor As New ProfileEditor With {.Text = "Profile Editor 1"}
        ' The editor is never shown in this test, so the test builds TempProfile with the private
        ' GetProfile and sets IsLoaded itself before driving the handlers.
        Editor.TempProfile = CType(GetType(ProfileEditor).GetMethod("GetProfile", Flags).Invoke(Editor, Nothing), DataTable)
        GetType(ProfileEditor).GetField("IsLoaded", Flags).SetValue(Editor, True)
        ' Checks that the button is in its create state before it is clicked.
        Assert.Equal("Create New Profile", Editor.CreateProfileBtn.Text)
        Click(Editor, "CreateProfileBtn_Click")
        Editor.StepTypeCmboBx.SelectedItem = "Soak"
        Editor.SP1TxBx.Text = "80"
        Editor.MinTxBx.Text = "5"
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "ProfileEditorTests-created.xml")
        ' Removing any file left by an earlier run means only this export can satisfy the reads
        ' below. File.Delete does not throw when the file is missing.
        File.Delete(FileName)
        ' The dialog answer is set before the export runs, because the export asks for the file
        ' name during the click.
        ExternalsTests.AnswerFileDialog(FileName, "Save")
        Click(Editor, "ExportBtn_Click")

        ' A fresh editor reads the file, so nothing can carry over from the first editor's
        ' in-memory table.
        Dim Other As New ProfileEditor
        Other.ImportProfileFile(FileName)
        Assert.Equal({"Soak"}, Other.StepLstBx.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray())
        ' The 80 typed into SP1TxBx comes back in the TargetSP1 column and converts to the number
        ' 80.0.
        Assert.Equal(80.0, CDbl(Other.TempProfile.Rows(0)("TargetSP1")))
        ' No name was typed, so "NewProfile" is the name the create path stored in the file.
        Assert.Equal("NewProfile", Other.ProfileNameTxBx.Text)
        ' The same file is what the MCT4 editor's "Download F4 File" reads.
        Dim Program As AutomaticProgram = F4ProgramXmlConverter.LoadProgramFromF4Xml(FileName)
        ' The step's setpoint maps to RampTargetSetpointLoop1 and its 5 minutes to DwellTime.
        Assert.Equal(StepType.Soak, Program.Steps(0).StepType)
        Assert.Equal(80, Program.Steps(0).RampTargetSetpointLoop1)
        Assert.Equal(5, Program.Steps(0).DwellTime)
    End Sub

    <Fact>
    Public Sub ExcelExportOfALongProfileNameShortensTheSheetName()
        Dim Editor As New ProfileEditor With {.Text = "Profile Editor 1"}
        ' Gives the unshown editor station 1's setup in its private SetupInfoTemp field before the
        ' Excel export runs.
        GetType(ProfileEditor).GetField("SetupInfoTemp", Flags).SetValue(Editor, MainStartup.SetupInfo1)
        Editor.TempProfile = CType(GetType(ProfileEditor).GetMethod("GetProfile", Flags).Invoke(Editor, Nothing), DataTable)
        Dim Row As DataRow = Editor.TempProfile.NewRow()
        ' The 27-character name makes "Profile_" plus the name 35 characters long.
        Row("ProfileName") = "CureCycleForCompositePanels"
        Row("StepType") = "Soak"
        Editor.TempProfile.Rows.Add(Row)
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "ProfileEditorTests-long.xlsx")
        File.Delete(FileName)
        ExternalsTests.AnswerFileDialog(FileName, "Save")
        Click(Editor, "ExcelExportBtn_Click")

        Assert.True(File.Exists(FileName))
        Using Book As New ClosedXML.Excel.XLWorkbook(FileName)
            ' Excel allows at most 31 characters in a sheet name, so the name is cut to "Profile_"
            ' (8) plus the first 23 characters. Row 3 holds the headers, so row 4, column 2 is the
            ' first step's type.
            Assert.Equal("Soak", Book.Worksheet("Profile_CureCycleForCompositePa").Cell(4, 2).GetString())
        End Using
    End Sub

    <Fact>
    Public Sub MCT4EditorStepsReachTheProgramWithTheirUnitsAndHoldback()
        Dim Editor As New MCT4ProfileEditor With {.Text = "Profile Editor 1"}
        ' The MCT4 editor is shown so that its Load runs. It is closed in Finally so that no
        ' window stays open for later tests.
        Editor.Show()
        Try
            Editor.StepTypeCmboBx.SelectedItem = "Ramp"
            Editor.RampUnitCmBx.SelectedItem = "MM:SS"
            Editor.HoldBackLimTxBx1.Text = "5"
            Editor.SP1TxBx.Text = "150"
            Editor.MinTxBx.Text = "2"
            ' Together with the 2 minutes, this gives a ramp time of 2:05.
            Editor.SecTxBx.Text = "5"
            Editor.EventCmboBx8.SelectedItem = "On"
            ' Inserting commits the Ramp step. The next selection, End, then appears as a second
            ' step.
            Editor.InsertAfterBtn.PerformClick()
            Editor.StepTypeCmboBx.SelectedItem = "End"
            Assert.Equal({"Ramp", "End"}, Editor.StepLstBx.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray())

            ' The program is built straight from the editor's table, without a file.
            Dim Program As AutomaticProgram = DataTableProgramConverter.LoadProgramFromDataTable(Editor.TempProfile)
            Assert.Equal(RampUnits.MinutesSeconds, Program.RampUnits)
            ' The holdback typed for the step ends up on the program as HoldbackLimitLoop1.
            Assert.Equal(5, Program.HoldbackLimitLoop1)
            Assert.Equal(2, Program.Steps.Count)
            ' MM:SS is packed as minutes × 100 + seconds: 2:05 gives 2 × 100 + 5 = 205, not 125
            ' seconds.
            Assert.Equal(205, Program.Steps(0).RampTime)
            Assert.Equal(150, Program.Steps(0).RampTargetSetpointLoop1)
            Assert.True(Program.Steps(0).Event8)
            ' The End row becomes StepType.EndStep.
            Assert.Equal(StepType.EndStep, Program.Steps(1).StepType)
        Finally
            Editor.Close()
        End Try
    End Sub

    ''' <summary>A ramp whose unit cell is blank is packed as hours:minutes, and the program says so too.</summary>
    <Fact>
    Public Sub BlankRampUnitsGiveAnHoursMinutesProgram()
        Dim Table As New DataTable()
        ' Only the four columns the conversion needs are added, all holding text.
        For Each Name In {"StepType", "Hours", "Minutes", "RampUnits"}
            Table.Columns.Add(Name)
        Next
        Table.Rows.Add("Ramp", "1", "20", "")
        Dim Program As AutomaticProgram = DataTableProgramConverter.LoadProgramFromDataTable(Table)
        ' 1 hour 20 minutes is packed as 1 × 100 + 20 = 120, not as 80 minutes.
        Assert.Equal(120, Program.Steps(0).RampTime)
        Assert.Equal(RampUnits.HoursMinutes, Program.RampUnits)
    End Sub

    <Fact>
    Public Sub MCT4EditorExportsToExcelAndToAFileThatImportsBack()
        ' PV1Name sets the header text "Temp Target Setpoint" that the sheet is searched for
        ' below.
        MainStartup.SetupInfo1.PV1Name = "Temp"
        Dim Editor As New MCT4ProfileEditor With {.Text = "Profile Editor 1"}
        Editor.Show()
        Try
            Editor.ProfileNameTxBx.Text = "Bake"
            Editor.StepTypeCmboBx.SelectedItem = "Soak"
            Editor.SP1TxBx.Text = "120"
            Editor.InsertAfterBtn.PerformClick()
            Editor.StepTypeCmboBx.SelectedItem = "End"
            ' The export takes the sheet name from row 0's ProfileName, which gives the sheet
            ' "Profile_Bake".
            Editor.TempProfile.Rows(0)("ProfileName") = "Bake"

            Dim Book As String = Path.Combine(Path.GetTempPath(), "ProfileEditorTests-mct4.xlsx")
            File.Delete(Book)
            ExternalsTests.AnswerFileDialog(Book, "Save")
            Editor.ExcelExportBtn.PerformClick()
            Using Workbook As New ClosedXML.Excel.XLWorkbook(Book)
                Dim Sheet = Workbook.Worksheet("Profile_Bake")
                Assert.Equal("Step Number", Sheet.Cell(3, 1).GetString())
                ' Columns are located by header text in row 3 rather than by fixed position.
                Dim TypeColumn = Sheet.Row(3).CellsUsed().First(Function(c) c.GetString() = "Step Type").Address.ColumnNumber
                Dim SPColumn = Sheet.Row(3).CellsUsed().First(Function(c) c.GetString() = "Temp Target Setpoint").Address.ColumnNumber
                Assert.Equal("Soak", Sheet.Cell(4, TypeColumn).GetString())
                Assert.Equal(120.0, Sheet.Cell(4, SPColumn).GetDouble())
                ' Row 4 holds the first step and row 5 holds the End step.
                Assert.Equal("End", Sheet.Cell(5, TypeColumn).GetString())
            End Using

            Dim Saved As String = Path.Combine(Path.GetTempPath(), "ProfileEditorTests-mct4.xml")
            File.Delete(Saved)
            ExternalsTests.AnswerFileDialog(Saved, "Save")
            Editor.ExportBtn.PerformClick()
            ' Creating a new profile cuts the table to one row, so the two steps seen after the
            ' import must come from the file.
            Editor.CreateProfileBtn.PerformClick()
            Assert.Equal(1, Editor.TempProfile.Rows.Count)
            ExternalsTests.AnswerFileDialog(Saved, "Open")
            Editor.ImportBtn.PerformClick()
            Assert.Equal({"Soak", "End"}, Editor.StepLstBx.Items.Cast(Of Object).Select(Function(i) i.ToString).ToArray())
            Assert.Equal("Bake", Editor.ProfileNameTxBx.Text)
            ' After the import, the first step's setpoint is shown as the text "120".
            Assert.Equal("120", Editor.SP1TxBx.Text)
        Finally
            Editor.Close()
        End Try
    End Sub

    ''' <summary>An upper-case extension and a backslash in the name still give the sheet; an unnamed PV's columns stay out.</summary>
    <Fact>
    Public Sub MCT4ExcelExportTakesABackslashNameAndAnUpperCaseExtension()
        MainStartup.SetupInfo1.PV1Name = "Temp"
        MainStartup.SetupInfo1.PV2Name = ""
        Dim Editor As New MCT4ProfileEditor With {.Text = "Profile Editor 1"}
        Editor.Show()
        Try
            Editor.StepTypeCmboBx.SelectedItem = "Soak"
            Editor.SP1TxBx.Text = "90"
            Editor.TempProfile.Rows(0)("ProfileName") = "Bake\Dry"

            Dim Book As String = Path.Combine(Path.GetTempPath(), "ProfileEditorTests-mct4-upper.XLSX")
            File.Delete(Book)
            ExternalsTests.AnswerFileDialog(Book, "Save")
            Editor.ExcelExportBtn.PerformClick()
            Using Workbook As New ClosedXML.Excel.XLWorkbook(Book)
                Dim Sheet = Workbook.Worksheet("Profile_Bake_Dry")
                Dim Headers = Sheet.Row(3).CellsUsed().Select(Function(c) c.GetString()).ToArray()
                Assert.Contains("Temp Target Setpoint", Headers)
                Assert.DoesNotContain("WaitAnlgValue2", Headers)
            End Using
        Finally
            Editor.Close()
        End Try
    End Sub

End Class
