' Exports the editor's working profile table to an Excel workbook through Office interop, and
' reports download progress in a status box on the form. The export copies the table, drops
' internal columns, then reorders and renames the rest from the process-variable names in the
' setup. It then numbers the steps, writes a header row and data rows, wraps them in an Excel
' table and saves in the format the file extension picks. Status text goes through UpdateStatus,
' which the download handlers reach on the UI thread. Profile name edits go into the first row of
' the working table, where the export reads the name, and can also be pushed to the main form's
' data model and profile list.
Partial Public Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Excel is started and an empty workbook is created before the save dialog opens. If the user
    ''' cancels, the workbook is closed unsaved and Excel quits. Any exception, including a missing
    ''' column name, ends in the Catch block: the export stops, nothing is saved and the error is
    ''' shown.
    ''' </summary>
    Private Sub ExcelExportBtn_Click(sender As Object, e As EventArgs) Handles ExcelExportBtn.Click
        'export to excel
        Dim ExcelCopy As DataTable
        Dim indexoflastpv As Integer
        Dim ProfileName As String
        Dim xlfilename As String
        Dim xlapp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim xlwb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlws As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            ' The export works on a copy, so all the removals, renames and reordering below leave
            ' TempProfile and the editor's grid as they were.
            ExcelCopy = TempProfile.Copy
            indexoflastpv = 0
            ProfileName = " "

            xlapp = New Microsoft.Office.Interop.Excel.Application
            xlwb = xlapp.Workbooks.Add
            xlws = xlwb.Sheets(1)

            SaveFD.OverwritePrompt = True

            Dim saveDialog As New SaveFileDialog
            saveDialog.Filter = "XLSX File (*.xlsx)|*.xlsx| XLS File ( *.xls)|*.xls" 'set up so you can choose your file type
            saveDialog.Title = "Save Profile as Xcel Worksheet File"


            If saveDialog.ShowDialog = DialogResult.OK Then
                xlfilename = saveDialog.FileName
            Else
                xlwb.Close(False)
                xlapp.Quit()
                Exit Sub
            End If

            ' The profile name comes from the first row only. An empty table throws here and goes
            ' straight to the Catch block.
            ProfileName = ExcelCopy.Rows(0)("ProfileName").ToString

            ' Replaces \ / : * ? [ ] < > | with underscores so the name can be used in the sheet
            ' name.
            Dim ExcelPrName As String = System.Text.RegularExpressions.Regex.Replace(ProfileName, "[\\\/\:\*\?\[\]\<\>\|]", "_")


            ' The new column is moved to ordinal 0 so that step numbers land in sheet column A. It
            ' stays empty until the renumbering loop fills it.
            ExcelCopy.Columns.Add("Step Number")
            ExcelCopy.Columns("Step Number").SetOrdinal(0)
            ' Every column named here and below must exist in the copy. Remove and the name
            ' lookups throw on an unknown name, and the Catch then ends the export with
            ' nothing saved and shows the error message.
            ExcelCopy.Columns.Remove("Password")
            ExcelCopy.Columns.Remove("LogData")
            ExcelCopy.Columns.Remove("ProfileName")
            ExcelCopy.Columns.Remove("EndF4SP1")
            ExcelCopy.Columns.Remove("EndF4SP2")
            ExcelCopy.Columns.Remove("Ch1PIDSet")
            ExcelCopy.Columns.Remove("Ch2PIDSet")
            ExcelCopy.Columns.Remove("SoakHR")
            ExcelCopy.Columns.Remove("SoakMIN")
            ExcelCopy.Columns.Remove("SoakSEC")

            ' The count is taken after the removals, so ordinal count - 1 is the last column. Each
            ' SetOrdinal below moves its column to the end and shifts the previously moved ones
            ' left. The moved columns therefore finish in call order: GuarSoakEnab1-4,
            ' GuarSoakDev1-4, Jump Step, Jump Count.
            indexoflastpv = ExcelCopy.Columns.Count
            'column order
            ExcelCopy.Columns("GuarSoakEnab1").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakEnab2").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakEnab3").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakEnab4").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakDev1").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakDev2").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakDev3").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("GuarSoakDev4").SetOrdinal(indexoflastpv - 1)
            ' The column is renamed before it is moved, so the SetOrdinal lookup on the next line
            ' must use the new name.
            ExcelCopy.Columns("JumpStep").ColumnName = "Jump Step"
            ExcelCopy.Columns("Jump Step").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("JumpCount").ColumnName = "Jump Count"
            ExcelCopy.Columns("Jump Count").SetOrdinal(indexoflastpv - 1)
            ExcelCopy.Columns("EventOut1").ColumnName = "Event Output 1"
            ExcelCopy.Columns("EventOut2").ColumnName = "Event Output 2"
            ExcelCopy.Columns("EventOut3").ColumnName = "Event Output 3"
            ExcelCopy.Columns("EventOut4").ColumnName = "Event Output 4"
            ExcelCopy.Columns("EventOut5").ColumnName = "Event Output 5"
            ExcelCopy.Columns("EventOut6").ColumnName = "Event Output 6"
            ExcelCopy.Columns("EventOut7").ColumnName = "Event Output 7"
            ExcelCopy.Columns("EventOut8").ColumnName = "Event Output 8"
            ExcelCopy.Columns("EventOut9").ColumnName = "Event Output 9"

            ' Event output columns are kept only when the matching button on the main form is
            ' visible. Event Output 9 has no such check and is always kept.
            If Not ControlMain.EventBtn1.Visible Then
                ExcelCopy.Columns.Remove("Event Output 1")
            End If
            If Not ControlMain.EventBtn2.Visible Then
                ExcelCopy.Columns.Remove("Event Output 2")
            End If
            If Not ControlMain.EventBtn3.Visible Then
                ExcelCopy.Columns.Remove("Event Output 3")
            End If
            If Not ControlMain.EventBtn4.Visible Then
                ExcelCopy.Columns.Remove("Event Output 4")
            End If
            If Not ControlMain.EventBtn5.Visible Then
                ExcelCopy.Columns.Remove("Event Output 5")
            End If
            If Not ControlMain.EventBtn6.Visible Then
                ExcelCopy.Columns.Remove("Event Output 6")
            End If
            If Not ControlMain.EventBtn7.Visible Then
                ExcelCopy.Columns.Remove("Event Output 7")
            End If
            If Not ControlMain.EventBtn8.Visible Then
                ExcelCopy.Columns.Remove("Event Output 8")
            End If

            ' The PV1 name is prefixed with no separating space. If PV1Name is "Temp", this header
            ' becomes "TempWait Event 1". If PV1Name is empty, the headers are just the plain
            ' labels.
            ExcelCopy.Columns("WaitEvent1").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 1"
            ExcelCopy.Columns("WaitEvent2").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 2"
            ExcelCopy.Columns("WaitEvent3").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 3"
            ExcelCopy.Columns("WaitEvent4").ColumnName = SetupInfoTemp.PV1Name & "Wait Event 4"
            ExcelCopy.Columns("AutoStart").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Mode"
            ExcelCopy.Columns("AutoStartHR").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Hour"
            ExcelCopy.Columns("AutoStartMIN").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Minute"
            ExcelCopy.Columns("AutoStartSEC").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Second"
            ExcelCopy.Columns("AutoStartMONTH").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Month"
            ExcelCopy.Columns("AutoStartYEAR").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Year"
            ExcelCopy.Columns("AutoStartDOW").ColumnName = SetupInfoTemp.PV1Name & "AutoStart Day of Week"
            ExcelCopy.Columns("JumpProfile").ColumnName = SetupInfoTemp.PV1Name & "Jump Profile Number"
            ExcelCopy.Columns("InstHR").ColumnName = SetupInfoTemp.PV1Name & "Instant Hour"
            ExcelCopy.Columns("InstMIN").ColumnName = SetupInfoTemp.PV1Name & "Instant Minute"
            ExcelCopy.Columns("InstSEC").ColumnName = SetupInfoTemp.PV1Name & "Instant Second"

            ExcelCopy.Columns("StepType").ColumnName = "Step Type"

            ' Rename PV-specific columns
            If SetupInfoTemp.PV1Name <> "" Then
                ' Column names in a DataTable must be unique, ignoring case. If two PV names are
                ' equal, the second block's rename throws a duplicate-name error and the export
                ' ends in the Catch block.
                ExcelCopy.Columns("GuarSoakDev1").ColumnName = SetupInfoTemp.PV1Name & " Garanteed Soak Deviation"
                ExcelCopy.Columns("GuarSoakEnab1").ColumnName = SetupInfoTemp.PV1Name & " Garanteed Soak Enabled"
                ExcelCopy.Columns("Rate1").ColumnName = SetupInfoTemp.PV1Name & " Rate"
                ExcelCopy.Columns("TargetSP1").ColumnName = SetupInfoTemp.PV1Name & " Target Setpoint"
                ExcelCopy.Columns("WaitCond1").ColumnName = SetupInfoTemp.PV1Name & " Wait Condition"
                ExcelCopy.Columns("WaitValue1").ColumnName = SetupInfoTemp.PV1Name & " Wait Value"
                ExcelCopy.Columns("EndStep1").ColumnName = SetupInfoTemp.PV1Name & " End Step"
                ExcelCopy.Columns("WaitAnlg1").ColumnName = SetupInfoTemp.PV1Name & " Wait Analog Enable"
                ExcelCopy.Columns("WaitAnlgValue1").ColumnName = SetupInfoTemp.PV1Name & " Wait Analog Value"
            Else
                ' A PV with an empty name has all of its columns dropped, so the sheet shows only
                ' the process variables that are configured.
                ExcelCopy.Columns.Remove("GuarSoakDev1")
                ExcelCopy.Columns.Remove("GuarSoakEnab1")
                ExcelCopy.Columns.Remove("Rate1")
                ExcelCopy.Columns.Remove("TargetSP1")
                ExcelCopy.Columns.Remove("WaitCond1")
                ExcelCopy.Columns.Remove("WaitValue1")
                ExcelCopy.Columns.Remove("EndStep1")
                ExcelCopy.Columns.Remove("WaitAnlg1")
                ExcelCopy.Columns.Remove("WaitAnlgValue1")
            End If
            If SetupInfoTemp.PV2Name <> "" Then
                ExcelCopy.Columns("GuarSoakDev2").ColumnName = SetupInfoTemp.PV2Name & " Garanteed Soak Deviation"
                ExcelCopy.Columns("GuarSoakEnab2").ColumnName = SetupInfoTemp.PV2Name & " Garanteed Soak Enabled"
                ExcelCopy.Columns("Rate2").ColumnName = SetupInfoTemp.PV2Name & " Rate"
                ExcelCopy.Columns("TargetSP2").ColumnName = SetupInfoTemp.PV2Name & " Target Setpoint"
                ExcelCopy.Columns("WaitCond2").ColumnName = SetupInfoTemp.PV2Name & " Wait Condition"
                ExcelCopy.Columns("WaitValue2").ColumnName = SetupInfoTemp.PV2Name & " Wait Value"
                ExcelCopy.Columns("EndStep2").ColumnName = SetupInfoTemp.PV2Name & " End Step"
                ExcelCopy.Columns("WaitAnlg2").ColumnName = SetupInfoTemp.PV2Name & " Wait Analog Enable"
                ExcelCopy.Columns("WaitAnlgValue2").ColumnName = SetupInfoTemp.PV2Name & " Wait Analog Value"
            Else
                ExcelCopy.Columns.Remove("GuarSoakDev2")
                ExcelCopy.Columns.Remove("GuarSoakEnab2")
                ExcelCopy.Columns.Remove("Rate2")
                ExcelCopy.Columns.Remove("TargetSP2")
                ExcelCopy.Columns.Remove("WaitCond2")
                ExcelCopy.Columns.Remove("WaitValue2")
                ExcelCopy.Columns.Remove("EndStep2")
                ExcelCopy.Columns.Remove("WaitAnlg2")
                ExcelCopy.Columns.Remove("WaitAnlgValue2")
            End If
            If SetupInfoTemp.PV3Name <> "" Then
                ExcelCopy.Columns("GuarSoakDev3").ColumnName = SetupInfoTemp.PV3Name & " Garanteed Soak Deviation"
                ExcelCopy.Columns("GuarSoakEnab3").ColumnName = SetupInfoTemp.PV3Name & " Garanteed Soak Enabled"
                ExcelCopy.Columns("Rate3").ColumnName = SetupInfoTemp.PV3Name & " Rate"
                ExcelCopy.Columns("TargetSP3").ColumnName = SetupInfoTemp.PV3Name & " Target Setpoint"
                ExcelCopy.Columns("WaitCond3").ColumnName = SetupInfoTemp.PV3Name & " Wait Condition"
                ExcelCopy.Columns("WaitValue3").ColumnName = SetupInfoTemp.PV3Name & " Wait Value"
                ExcelCopy.Columns("EndStep3").ColumnName = SetupInfoTemp.PV3Name & " End Step"
                ExcelCopy.Columns("WaitAnlg3").ColumnName = SetupInfoTemp.PV3Name & " Wait Analog Enable"
                ExcelCopy.Columns("WaitAnlgValue3").ColumnName = SetupInfoTemp.PV3Name & " Wait Analog Value"
            Else
                ExcelCopy.Columns.Remove("GuarSoakDev3")
                ExcelCopy.Columns.Remove("GuarSoakEnab3")
                ExcelCopy.Columns.Remove("Rate3")
                ExcelCopy.Columns.Remove("TargetSP3")
                ExcelCopy.Columns.Remove("WaitCond3")
                ExcelCopy.Columns.Remove("WaitValue3")
                ExcelCopy.Columns.Remove("EndStep3")
                ExcelCopy.Columns.Remove("WaitAnlg3")
                ExcelCopy.Columns.Remove("WaitAnlgValue3")
            End If
            ' The fourth PV's block renames or removes seven columns. It handles no wait-analog
            ' columns, unlike the first three blocks.
            If SetupInfoTemp.PV4Name <> "" Then
                ExcelCopy.Columns("GuarSoakDev4").ColumnName = SetupInfoTemp.PV4Name & " Garanteed Soak Deviation"
                ExcelCopy.Columns("GuarSoakEnab4").ColumnName = SetupInfoTemp.PV4Name & " Garanteed Soak Enabled"
                ExcelCopy.Columns("Rate4").ColumnName = SetupInfoTemp.PV4Name & " Rate"
                ExcelCopy.Columns("TargetSP4").ColumnName = SetupInfoTemp.PV4Name & " Target Setpoint"
                ExcelCopy.Columns("WaitCond4").ColumnName = SetupInfoTemp.PV4Name & " Wait Condition"
                ExcelCopy.Columns("WaitValue4").ColumnName = SetupInfoTemp.PV4Name & " Wait Value"
                ExcelCopy.Columns("EndStep4").ColumnName = SetupInfoTemp.PV4Name & " End Step"
            Else
                ExcelCopy.Columns.Remove("GuarSoakDev4")
                ExcelCopy.Columns.Remove("GuarSoakEnab4")
                ExcelCopy.Columns.Remove("Rate4")
                ExcelCopy.Columns.Remove("TargetSP4")
                ExcelCopy.Columns.Remove("WaitCond4")
                ExcelCopy.Columns.Remove("WaitValue4")
                ExcelCopy.Columns.Remove("EndStep4")
            End If


            ' Renumber rows in ExcelCopy
            For j As Integer = 0 To ExcelCopy.Rows.Count - 1
                ' Step numbers follow row position from 1, so the third row gets 3, whatever step
                ' numbering the profile itself carries.
                ExcelCopy.Rows(j).Item("Step Number") = j + 1
            Next

            'Add column names
            For i As Integer = 0 To ExcelCopy.Columns.Count - 1
                ' Headers go in sheet row 3, with Excel columns counted from 1. Row 1 holds the
                ' title and row 2 stays blank.
                xlws.Cells(3, i + 1) = ExcelCopy.Columns(i).ColumnName
            Next

            'then add row values
            For j As Integer = 0 To ExcelCopy.Rows.Count - 1
                For k As Integer = 0 To ExcelCopy.Columns.Count - 1
                    ' Data starts at row 4, so row index j = 0 goes to sheet row 4. Every value is
                    ' written through its own interop call, one cell at a time.
                    xlws.Cells(j + 4, k + 1).Value = ExcelCopy.Rows(j).Item(k)
                Next
            Next
            ' The title goes in cell D1 and uses the raw profile name. The sheet name below uses
            ' the sanitized form instead.
            xlws.Cells(1, 4) = ProfileName & " Profile Table"
            ' Excel limits sheet names to 31 characters. A longer "Profile_" name makes this
            ' assignment fail, and the export ends in the Catch block.
            xlws.Name = "Profile_" & ExcelPrName
            With CType(xlws.Cells(1, 4), Microsoft.Office.Interop.Excel.Range)
                .Font.Name = "Arial"
                .Font.Size = 16
            End With

            Dim rng As Microsoft.Office.Interop.Excel.Range
            Dim cols As String
            ' The range runs from the header row to the last data row. For example, 12 columns and
            ' 5 rows give "A3:L8": the letter comes from the column count, and the last row is 5 +
            ' 3.
            cols = GetExcelColumnLetter(ExcelCopy.Columns.Count)
            rng = xlws.Range("A3:" & cols & (ExcelCopy.Rows.Count + 3).ToString)

            ' xlYes makes Excel treat the first range row, the headers in row 3, as the table's
            ' header row.
            xlws.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange, rng, , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes)

            ' Any extension other than ".xlsx" (in any letter case) is saved in the 97-2003
            ' format, matching the .xls filter entry.
            If String.Equals(IO.Path.GetExtension(xlfilename), ".xlsx", StringComparison.OrdinalIgnoreCase) Then
                xlwb.SaveAs(xlfilename)
            Else
                xlwb.SaveAs(xlfilename, FileFormat:=Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
            End If

            ' Close the workbook before quitting Excel, then release each COM reference so the
            ' Excel process can exit. ReleaseComObject throws on an object that is not a COM
            ' object, so only COM objects are released.
            xlwb.Close()
            xlapp.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(xlws) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlws)
            If System.Runtime.InteropServices.Marshal.IsComObject(xlwb) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlwb)
            If System.Runtime.InteropServices.Marshal.IsComObject(xlapp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlapp)
        Catch ex As Exception
            ' Close and release whatever Excel objects were created so no hidden instance remains.
            Try
                ' Each close or quit step has its own Try. A failure closing the workbook still
                ' lets Quit and the COM releases run, and the original error message is still
                ' shown.
                If xlwb IsNot Nothing Then xlwb.Close(False)
            Catch
            End Try
            Try
                If xlapp IsNot Nothing Then xlapp.Quit()
            Catch
            End Try
            If xlws IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlws) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlws)
            If xlwb IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlwb) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlwb)
            If xlapp IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlapp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlapp)
            MessageBox.Show("Excel export failed: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Converts a 1-based column number to Excel's letters in base 26, where digits run 1 to 26 (A
    ''' to Z) and there is no zero. Subtracting 1 before Mod maps 26 to "Z" and not to a carry.
    ''' Tracing 28: (27 Mod 26) = 1 gives "B", then (28 - 1) \ 26 = 1. Next, (0 Mod 26) = 0 gives
    ''' "A", then (1 - 0) \ 26 = 0, so the result is "AB". Zero or a negative number returns an
    ''' empty string.
    ''' </summary>
    Function GetExcelColumnLetter(ByVal columnNumber As Integer) As String
        Dim columnName As String = String.Empty

        While columnNumber > 0
            Dim modulo As Integer = (columnNumber - 1) Mod 26
            columnName = Chr(65 + modulo) & columnName
            columnNumber = (columnNumber - modulo) \ 26
        End While

        Return columnName
    End Function

    Private Sub ProfileNameTxBx_Validated(sender As Object, e As EventArgs) Handles ProfileNameTxBx.Validated
        ' The name is stored in row 0, which the export reads as the profile name. An empty table
        ' throws here.
        TempProfile.Rows(0).Item("ProfileName") = ProfileNameTxBx.Text
    End Sub

    ''' <summary>
    ''' Only the form's top-level Controls collection is searched, so a TextBox1 nested inside a
    ''' panel or group box is not found, and the title bar is used instead. All exceptions are
    ''' swallowed, so a status update never stops the caller.
    ''' </summary>
    Private Sub UpdateStatus(message As String)
        Try
            ' Try to find TextBox1 by searching through the form's controls
            Dim statusBox As TextBox = Nothing

            For Each ctrl As System.Windows.Forms.Control In Me.Controls
                If TypeOf ctrl Is TextBox AndAlso ctrl.Name = "TextBox1" Then
                    statusBox = DirectCast(ctrl, TextBox)
                    Exit For
                End If
            Next

            ' If we found TextBox1, add the message to it
            If statusBox IsNot Nothing Then
                ' Each entry gets a 24-hour HH:mm:ss timestamp and its own line.
                Dim newMessage As String = $"{DateTime.Now:HH:mm:ss} - {message}" & vbCrLf

                ' Limit the size of the text to prevent performance issues
                If statusBox.Text.Length > 3000 Then
                    ' Once the box holds more than 3000 characters, all earlier text is replaced
                    ' by a marker line and the newest message.
                    statusBox.Text = "... (previous messages cleared) ..." & vbCrLf & newMessage
                Else
                    statusBox.Text += newMessage
                End If

                ' The caret is moved to the end so the box scrolls to the newest line. Refresh
                ' repaints at once, even while the UI thread is busy with other work.
                statusBox.SelectionStart = statusBox.Text.Length
                statusBox.ScrollToCaret()
                statusBox.Refresh()
            Else
                ' Fallback: use form title if TextBox1 not found
                Me.Text = $"MCT4 Profile Editor - {message}"
            End If
        Catch ex As Exception
            ' Silent catch to prevent errors from breaking the application
        End Try
    End Sub

    ''' <summary>
    ''' When called from a worker thread, the handler re-enters itself on the UI thread through
    ''' Invoke, which blocks the caller until the update is done. For example, (3, 10, "Writing")
    ''' shows "Progress [3/10]: Writing".
    ''' </summary>
    Private Sub OnDownloadProgress(stepNumber As Integer, totalSteps As Integer, message As String)
        If InvokeRequired Then
            Invoke(New Action(Of Integer, Integer, String)(AddressOf OnDownloadProgress), stepNumber, totalSteps, message)
        Else
            UpdateStatus($"Progress [{stepNumber}/{totalSteps}]: {message}")
        End If
    End Sub

    ''' <summary>
    ''' This handler uses the same UI-thread marshalling as the progress handler. The success flag
    ''' only chooses between the "completed" and "failed" wording.
    ''' </summary>
    Private Sub OnDownloadCompleted(success As Boolean, message As String)
        If InvokeRequired Then
            Invoke(New Action(Of Boolean, String)(AddressOf OnDownloadCompleted), success, message)
        Else
            UpdateStatus($"Download {If(success, "✅ completed", "❌ failed")}: {message}")
        End If
    End Sub

    ''' <summary>
    ''' The text box name is pushed to the main form. The data model is updated only when both the
    ''' processor and its model exist. Item 0 of the profile combo box is replaced, or added if the
    ''' list is empty, and then selected. Any exception is reduced to a warning status message.
    ''' </summary>
    Private Sub UpdateMainFormProgramName()
        Try
            ' Update ControlMain if available
            If ControlMain IsNot Nothing Then
                ' Update DataModel if available
                If ControlMain.modbusProcessor IsNot Nothing AndAlso ControlMain.modbusProcessor.DataModel IsNot Nothing Then
                    ControlMain.modbusProcessor.DataModel.ProgramName = ProfileNameTxBx.Text
                    UpdateStatus($"Updated DataModel program name to: {ProfileNameTxBx.Text}")
                End If

                ' Add name to ProfileCmBx
                If ControlMain.ProfileCmBx IsNot Nothing Then
                    If ControlMain.ProfileCmBx.Items.Count > 0 Then
                        ControlMain.ProfileCmBx.Items(0) = ProfileNameTxBx.Text
                    Else
                        ControlMain.ProfileCmBx.Items.Add(ProfileNameTxBx.Text)
                    End If
                    ControlMain.ProfileCmBx.Text = ProfileNameTxBx.Text
                    UpdateStatus($"Updated ProfileCmBx to: {ProfileNameTxBx.Text}")
                End If
            End If
        Catch ex As Exception
            UpdateStatus("Warning: Could not update main form program name")
        End Try
    End Sub

End Class
