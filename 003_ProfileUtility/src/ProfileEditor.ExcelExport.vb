' Exports the profile being edited to an Excel workbook through Office COM interop, and reformats
' and stores a step's end setpoint when its text box is validated. The export copies the working
' profile table and drops the internal columns. It then renames and reorders the remaining columns
' into readable headers, based on which process-variable names are set and which event buttons on
' ControlMain are visible. Finally it writes headers and rows cell by cell and wraps them in an
' Excel table whose range comes from GetExcelColumnLetter. Both handlers call SelectForm.Used with
' the same argument list and then assign the title variable back to Text before doing their own
' work.
Imports System.Data.OleDb
Imports System.GC
Imports System.IO.Ports
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports NancyClasses
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports MQTTnet

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    Private Sub ExcelExportBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExcelExportBtn.Click
        ' The three COM references start as Nothing so that the Finally block closes and releases
        ' only the objects that were actually created.
        Dim ExcApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim ExcWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim ExcWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            ' Works on a copy so that the column removals and renames below do not alter
            ' TempProfile, which the editor keeps using.
            Dim bndtab As DataTable = TempProfile.Copy()
            Dim myval As Integer = 0
            Dim result As DialogResult
            Dim profName As String = " "
            Dim excelFileName As String
            ExcApp = New Microsoft.Office.Interop.Excel.Application
            ExcWorkBook = ExcApp.Workbooks.Add()
            ' Excel collections are one-based, so index 1 is the first sheet of the new workbook.
            ExcWorkSheet = ExcWorkBook.Sheets(1)
            Dim mytitle As String = Text
            SelectForm.Used(mytitle, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, excelFileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                            SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                             Tolerance, PidSets)

            Text = mytitle

            SaveFD.OverwritePrompt = True

            Dim commonFileDlg As New SaveFileDialog
            commonFileDlg.Filter = "XLSX File (*.xlsx)|*.xlsx| XLS File ( *.xls)|*.xls"
            commonFileDlg.Title = "Save Profile as Xcel Worksheet File"
            If (commonFileDlg.ShowDialog() = DialogResult.OK) Then
                excelFileName = commonFileDlg.FileName
            Else
                ' Exit Sub inside the Try still runs the Finally block, so the Excel instance
                ' started above is closed and released when the user cancels.
                Exit Sub
            End If
            ' Row 0 must exist. With an empty profile this throws, and the Catch ends the
            ' export with a message and no file.
            profName = bndtab.Rows(0)("ProfileName").ToString()
            ' Replaces \ / : * ? [ ] < > | with "_" because Excel rejects some of these in sheet
            ' names.
            Dim strFilename As String = Regex.Replace(profName, "[\\\/\:\*\?\[\]\<\>\|]", "_")
            ' The new column is moved to ordinal 0 so that it becomes the first column of the
            ' sheet; it is filled with step numbers after the layout is settled.
            bndtab.Columns.Add("Step Number")
            bndtab.Columns("Step Number").SetOrdinal(0)
            ' Removing or looking up a column that does not exist throws, so a table missing any
            ' of these names ends the export in the Catch with only a message.
            bndtab.Columns.Remove("Password")
            bndtab.Columns.Remove("LogData")
            bndtab.Columns.Remove("ProfileName")
            bndtab.Columns.Remove("EndF4SP1")
            bndtab.Columns.Remove("EndF4SP2")
            bndtab.Columns.Remove("Ch1PIDSet")
            bndtab.Columns.Remove("Ch2PIDSet")
            bndtab.Columns.Remove("SoakHR")
            bndtab.Columns.Remove("SoakMIN")
            bndtab.Columns.Remove("SoakSEC")
            ' myval is the column count after the removals, so SetOrdinal(myval - 1) moves a
            ' column to the end. Each later move pushes the earlier ones left by one. The columns
            ' therefore end in the order they are moved: GuarSoakEnab1 to 4, GuarSoakDev1 to 4,
            ' Jump Step, then Jump Count last.
            myval = bndtab.Columns.Count
            bndtab.Columns("GuarSoakEnab1").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakEnab2").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakEnab3").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakEnab4").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakDev1").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakDev2").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakDev3").SetOrdinal(myval - 1)
            bndtab.Columns("GuarSoakDev4").SetOrdinal(myval - 1)
            ' The column is renamed before it is moved, so the move must look it up by its new
            ' name.
            bndtab.Columns("JumpStep").ColumnName = "Jump Step"
            bndtab.Columns("Jump Step").SetOrdinal(myval - 1)
            bndtab.Columns("JumpCount").ColumnName = "Jump Count"
            bndtab.Columns("Jump Count").SetOrdinal(myval - 1)
            bndtab.Columns("EventOut1").ColumnName = "Event Output 1"
            bndtab.Columns("EventOut2").ColumnName = "Event Output 2"
            bndtab.Columns("EventOut3").ColumnName = "Event Output 3"
            bndtab.Columns("EventOut4").ColumnName = "Event Output 4"
            bndtab.Columns("EventOut5").ColumnName = "Event Output 5"
            bndtab.Columns("EventOut6").ColumnName = "Event Output 6"
            bndtab.Columns("EventOut7").ColumnName = "Event Output 7"
            bndtab.Columns("EventOut8").ColumnName = "Event Output 8"
            ' An event output column stays in the export only while the matching event button on
            ' ControlMain is visible.
            If ControlMain.EventBtn1.Visible = False Then
                bndtab.Columns.Remove("Event Output 1")
            End If
            If ControlMain.EventBtn2.Visible = False Then
                bndtab.Columns.Remove("Event Output 2")
            End If
            If ControlMain.EventBtn3.Visible = False Then
                bndtab.Columns.Remove("Event Output 3")
            End If
            If ControlMain.EventBtn4.Visible = False Then
                bndtab.Columns.Remove("Event Output 4")
            End If
            If ControlMain.EventBtn5.Visible = False Then
                bndtab.Columns.Remove("Event Output 5")
            End If
            If ControlMain.EventBtn6.Visible = False Then
                bndtab.Columns.Remove("Event Output 6")
            End If
            If ControlMain.EventBtn7.Visible = False Then
                bndtab.Columns.Remove("Event Output 7")
            End If
            If ControlMain.EventBtn8.Visible = False Then
                bndtab.Columns.Remove("Event Output 8")
            End If
            ' These renames run before the per-channel blocks. The blocks below use only the
            ' original channel column names, so this order does not affect them.
            bndtab.Columns("WaitEvent1").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 1"
            bndtab.Columns("WaitEvent2").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 2"
            bndtab.Columns("WaitEvent3").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 3"
            bndtab.Columns("WaitEvent4").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 4"
            bndtab.Columns("AutoStart").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Mode"
            bndtab.Columns("AutoStartHR").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Hour"
            bndtab.Columns("AutoStartMIN").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Minute"
            bndtab.Columns("AutoStartSEC").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Second"
            bndtab.Columns("AutoStartMONTH").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Month"
            bndtab.Columns("AutoStartYEAR").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Year"
            bndtab.Columns("AutoStartDOW").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Day of Week"
            bndtab.Columns("JumpProfile").ColumnName = SetupInfoTemp.PV1Name & "Jump Profile Number"
            bndtab.Columns("InstHR").ColumnName = SetupInfoTemp.PV1Name & "Instant Hour"
            bndtab.Columns("InstMIN").ColumnName = SetupInfoTemp.PV1Name & "Instant Minute"
            bndtab.Columns("InstSEC").ColumnName = SetupInfoTemp.PV1Name & "Instant Second"
            bndtab.Columns("StepType").ColumnName = "Step Type"
            'Proc 1 columns
            If SetupInfoTemp.PV1Name <> "" Then
                bndtab.Columns("GuarSoakDev1").ColumnName = SetupInfoTemp.PV1Name & " Garanteed Soak Deviation"
                bndtab.Columns("GuarSoakEnab1").ColumnName = SetupInfoTemp.PV1Name & " Garanteed Soak Enabled"
                bndtab.Columns("Rate1").ColumnName = SetupInfoTemp.PV1Name & " Rate"
                bndtab.Columns("TargetSP1").ColumnName = SetupInfoTemp.PV1Name & " Target Setpoint"
                bndtab.Columns("WaitCond1").ColumnName = SetupInfoTemp.PV1Name & " Wait Condition"
                bndtab.Columns("WaitValue1").ColumnName = SetupInfoTemp.PV1Name & " Wait Value"
                bndtab.Columns("EndStep1").ColumnName = SetupInfoTemp.PV1Name & " End Step"
                bndtab.Columns("WaitAnlg1").ColumnName = SetupInfoTemp.PV1Name & " Wait Analog Enable"
                bndtab.Columns("WaitAnlgValue1").ColumnName = SetupInfoTemp.PV1Name & " Wait Analog Value"
            Else
                bndtab.Columns.Remove("GuarSoakDev1")
                bndtab.Columns.Remove("GuarSoakEnab1")
                bndtab.Columns.Remove("Rate1")
                bndtab.Columns.Remove("TargetSP1")
                bndtab.Columns.Remove("WaitCond1")
                bndtab.Columns.Remove("WaitValue1")
                bndtab.Columns.Remove("EndStep1")
                bndtab.Columns.Remove("WaitAnlg1")
                bndtab.Columns.Remove("WaitAnlgValue1")
            End If
            If SetupInfoTemp.PV2Name <> "" Then
                bndtab.Columns("GuarSoakDev2").ColumnName = SetupInfoTemp.PV2Name & " Garanteed Soak Deviation"
                bndtab.Columns("GuarSoakEnab2").ColumnName = SetupInfoTemp.PV2Name & " Garanteed Soak Enabled"
                bndtab.Columns("Rate2").ColumnName = SetupInfoTemp.PV2Name & " Rate"
                bndtab.Columns("TargetSP2").ColumnName = SetupInfoTemp.PV2Name & " Target Setpoint"
                bndtab.Columns("WaitCond2").ColumnName = SetupInfoTemp.PV2Name & " Wait Condition"
                bndtab.Columns("WaitValue2").ColumnName = SetupInfoTemp.PV2Name & " Wait Value"
                bndtab.Columns("EndStep2").ColumnName = SetupInfoTemp.PV2Name & " End Step"
                bndtab.Columns("WaitAnlg2").ColumnName = SetupInfoTemp.PV2Name & " Wait Analog Enable"
                bndtab.Columns("WaitAnlgValue2").ColumnName = SetupInfoTemp.PV2Name & " Wait Analog Value"
            Else
                bndtab.Columns.Remove("GuarSoakDev2")
                bndtab.Columns.Remove("GuarSoakEnab2")
                bndtab.Columns.Remove("Rate2")
                bndtab.Columns.Remove("TargetSP2")
                bndtab.Columns.Remove("WaitCond2")
                bndtab.Columns.Remove("WaitValue2")
                bndtab.Columns.Remove("EndStep2")
                bndtab.Columns.Remove("WaitAnlg2")
                bndtab.Columns.Remove("WaitAnlgValue2")
            End If
            If SetupInfoTemp.PV3Name <> "" Then
                bndtab.Columns("GuarSoakDev3").ColumnName = SetupInfoTemp.PV3Name & " Garanteed Soak Deviation"
                bndtab.Columns("GuarSoakEnab3").ColumnName = SetupInfoTemp.PV3Name & " Garanteed Soak Enabled"
                bndtab.Columns("Rate3").ColumnName = SetupInfoTemp.PV3Name & " Rate"
                bndtab.Columns("TargetSP3").ColumnName = SetupInfoTemp.PV3Name & " Target Setpoint"
                bndtab.Columns("WaitCond3").ColumnName = SetupInfoTemp.PV3Name & " Wait Condition"
                bndtab.Columns("WaitValue3").ColumnName = SetupInfoTemp.PV3Name & " Wait Value"
                bndtab.Columns("EndStep3").ColumnName = SetupInfoTemp.PV3Name & " End Step"
                bndtab.Columns("WaitAnlg3").ColumnName = SetupInfoTemp.PV3Name & " Wait Analog Enable"
                bndtab.Columns("WaitAnlgValue3").ColumnName = SetupInfoTemp.PV3Name & " Wait Analog Value"
            Else
                bndtab.Columns.Remove("GuarSoakDev3")
                bndtab.Columns.Remove("GuarSoakEnab3")
                bndtab.Columns.Remove("Rate3")
                bndtab.Columns.Remove("TargetSP3")
                bndtab.Columns.Remove("WaitCond3")
                bndtab.Columns.Remove("WaitValue3")
                bndtab.Columns.Remove("EndStep3")
                bndtab.Columns.Remove("WaitAnlg3")
                bndtab.Columns.Remove("WaitAnlgValue3")
            End If
            ' Channel 4 renames or removes only the seven columns listed in this block.
            If SetupInfoTemp.PV4Name <> "" Then
                bndtab.Columns("GuarSoakDev4").ColumnName = SetupInfoTemp.PV4Name & " Garanteed Soak Deviation"
                bndtab.Columns("GuarSoakEnab4").ColumnName = SetupInfoTemp.PV4Name & " Garanteed Soak Enabled"
                bndtab.Columns("Rate4").ColumnName = SetupInfoTemp.PV4Name & " Rate"
                bndtab.Columns("TargetSP4").ColumnName = SetupInfoTemp.PV4Name & " Target Setpoint"
                bndtab.Columns("WaitCond4").ColumnName = SetupInfoTemp.PV4Name & " Wait Condition"
                bndtab.Columns("WaitValue4").ColumnName = SetupInfoTemp.PV4Name & " Wait Value"
                bndtab.Columns("EndStep4").ColumnName = SetupInfoTemp.PV4Name & " End Step"
            Else
                bndtab.Columns.Remove("GuarSoakDev4")
                bndtab.Columns.Remove("GuarSoakEnab4")
                bndtab.Columns.Remove("Rate4")
                bndtab.Columns.Remove("TargetSP4")
                bndtab.Columns.Remove("WaitCond4")
                bndtab.Columns.Remove("WaitValue4")
                bndtab.Columns.Remove("EndStep4")
            End If

            ' Step numbers are one-based, so table row 0 becomes step 1.
            For i As Integer = 0 To bndtab.Rows.Count - 1
                bndtab.Rows(i)("Step Number") = i + 1
            Next
            ' Headers go to sheet row 3 and Excel columns are one-based, leaving rows 1 and 2 for
            ' the title above the table.
            For i As Integer = 0 To bndtab.Columns.Count - 1
                ExcWorkSheet.Cells(3, i + 1) = bndtab.Columns(i).ColumnName
            Next
            ' Table row Irow lands on sheet row Irow + 4, directly under the headers. Each cell is
            ' a separate COM call, so R rows and C columns cost R times C calls.
            For Irow As Integer = 0 To bndtab.Rows.Count - 1
                For Icol As Integer = 0 To bndtab.Columns.Count - 1
                    ExcWorkSheet.Cells(Irow + 4, Icol + 1).Value = bndtab.Rows(Irow)(Icol)
                Next
            Next
            ' The title goes into cell D1, which is row 1, column 4.
            ExcWorkSheet.Cells(1, 4) = profName & " Profile Table"
            ' Excel rejects sheet names over 31 characters, so the name is cut to that length.
            ExcWorkSheet.Name = Strings.Left("Profile_" & strFilename, 31)
            Dim tableRange1 As Microsoft.Office.Interop.Excel.Range
            ' Only the single title cell D1 gets the larger font.
            tableRange1 = DirectCast(ExcWorkSheet.Cells(1, 4), Microsoft.Office.Interop.Excel.Range)
            tableRange1.Font.Name = "Arial"
            tableRange1.Font.Size = 16
            ' The count of the remaining columns gives the letter of the table's last column; for
            ' example, 30 columns gives "AD".
            Dim LastColumnLetter As String = GetExcelColumnLetter(bndtab.Columns.Count)
            ' The range spans the header row down to the last data row; for example, 10 rows and
            ' 30 columns give "A3:AD13".
            Dim sourceRange As Microsoft.Office.Interop.Excel.Range = ExcWorkSheet.Range("A3:" & LastColumnLetter & (bndtab.Rows.Count + 3).ToString())
            ' xlYes marks the first row of the range as the header row, so the names written to
            ' row 3 become the table's column headers. The empty argument leaves the link source
            ' unset.
            ExcWorkSheet.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, sourceRange, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes)
            ' The match ignores case. Any other extension is saved in the 97-2003 xlExcel8 format.
            If String.Equals(System.IO.Path.GetExtension(excelFileName), ".xlsx", System.StringComparison.OrdinalIgnoreCase) Then
                ExcWorkBook.SaveAs(excelFileName)
            Else
                ExcWorkBook.SaveAs(excelFileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
            End If

        Catch ex As Exception
            ' Any failure lands here and is reported only as a message box, including an empty
            ' profile, a missing column or Excel being unavailable.
            MessageBox.Show(ex.Message)
        Finally
            ' Close(False) discards unsaved changes without prompting, so after a successful
            ' SaveAs nothing is written again and after a failure nothing is saved. Quit then ends
            ' the Excel instance.
            If ExcWorkBook IsNot Nothing Then ExcWorkBook.Close(False)
            If ExcApp IsNot Nothing Then ExcApp.Quit()
            ' Releasing the sheet, then the workbook, then the application drops the runtime's COM
            ' references so the Excel process is not held open by this form.
            If ExcWorkSheet IsNot Nothing AndAlso Marshal.IsComObject(ExcWorkSheet) Then Marshal.ReleaseComObject(ExcWorkSheet)
            If ExcWorkBook IsNot Nothing AndAlso Marshal.IsComObject(ExcWorkBook) Then Marshal.ReleaseComObject(ExcWorkBook)
            If ExcApp IsNot Nothing AndAlso Marshal.IsComObject(ExcApp) Then Marshal.ReleaseComObject(ExcApp)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a one-based column number to Excel's letter form by treating it as a base-26 number
    ''' without a zero digit. For example, 28 gives modulo (27 Mod 26) = 1, which is "B", and then
    ''' (28 - 1) \ 26 = 1. That leaves modulo 0, which is "A", so the result is "AB". For 26, modulo
    ''' 25 gives "Z" and (26 - 25) \ 26 = 0 ends the loop. Zero or a negative number returns an
    ''' empty string.
    ''' </summary>
    Public Function GetExcelColumnLetter(ByVal columnNumber As Integer) As String
        Dim columnLetter As String = String.Empty
        While columnNumber > 0
            ' Subtracting 1 first maps 1 to 26 onto "A" to "Z"; without it, 26 would wrap to a
            ' zero digit.
            Dim modulo As Integer = (columnNumber - 1) Mod 26
            columnLetter = Chr(65 + modulo) & columnLetter
            columnNumber = (columnNumber - modulo) \ 26
        End While
        Return columnLetter
    End Function

    Private Sub EndSP1TxBx_Validated(sender As Object, e As EventArgs) Handles EndSP1TxBx.Validated
        ' The handler does nothing until IsLoaded is set, so validation events raised while the
        ' form is being filled are ignored.
        If IsLoaded Then

            Dim mytitle As String = Text
            SelectForm.Used(mytitle, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1,
                           SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp,
                            Tolerance, PidSets)
            Text = mytitle
            Try
                ' With no step selected, nothing is parsed or stored.
                If StepLstBx.SelectedIndex <> -1 Then
                    Dim st As Integer = StepLstBx.SelectedIndex
                    ' Input equal to NoString is left as typed and not written to the row.
                    If EndSP1TxBx.Text <> NoString Then

                        Dim d1 As Double
                        ' Parsing follows the current culture, so the decimal and group separators
                        ' depend on the user's regional settings.
                        If Double.TryParse(EndSP1TxBx.Text, d1) Then
                            ' The box shows two decimals while the row keeps the full value; for
                            ' example, typing 3.14159 displays 3.14 but stores 3.14159 in
                            ' EndF4SP1.
                            EndSP1TxBx.Text = FormatNumber(d1, 2)
                            TempProfile.Rows(st).Item("EndF4SP1") = d1
                        Else
                            MessageBox.Show("Not a valid number")
                            ' After invalid input the box shows the row's stored EndF4SP1 value
                            ' again.
                            EndSP1TxBx.Text = TempProfile.Rows(st).Item("EndF4SP1").ToString()
                        End If


                    End If
                End If
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shown is raised only the first time the form is displayed, so FinalizeInitialization runs
    ''' once the form is visible rather than during load.
    ''' </summary>
    Private Sub ProfileEditor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FinalizeInitialization()
    End Sub

End Class
