' Event handlers of the data-log setup form turn the user's interval, date format, PDF and print
' options, graph folder and pen colour into fields of DataLogSettingsTemp and ReportSettingsTemp,
' and into the data timer of ControlMain. Several handlers act only when IsLoaded is True.
' Settings are written as XML files whose names end in SetupInfoTemp.F4tNumber. The data-log file
' goes under CommonApplicationData\ProcessView\Settings and the report file goes under folderPath.
' ReturnBtn copies the path labels into the settings, saves once more and closes the form, and
' RotateChar is a string helper that works on its own.
Imports Profile.Main
Imports MBAXPLib 'analyzer lib
Imports Microsoft.Win32
Imports System.Runtime.Serialization '**serialization
Imports System.Security.Permissions
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the number in LogIntervalValue to milliseconds for the chosen unit, writes it to
    ''' ControlMain.DataTimer.Interval, then logs the old and new seconds through AddAudit. Example:
    ''' 2 with "Min" gives 2*1000*60 = 120000 ms.
    ''' </summary>
    Private Sub UnitsCmboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UnitsCmboBx.SelectedIndexChanged
        If IsLoaded = True Then
            Dim interval As Double
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me, Limit1, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' The old interval in seconds is read before any change so the audit entry can show
            ' the value before and after; e.g. 5000 ms gives 5.
            interval = ControlMain.DataTimer.Interval / 1000
            Try
                'if the unit value is Sec then check if value is low or high

                If UnitsCmboBx.Text = "Sec" Then 'sec
                    ' Seconds must be above 4. A value of 4 or less leaves the timer as it is and
                    ' switches the combo to index 1, which runs this handler again under that
                    ' unit.
                    If Convert.ToDecimal(LogIntervalValue.Text) > 4 Then
                        ' The text is multiplied through VB's implicit string-to-number
                        ' conversion. Non-numeric text throws, and the empty Catch then skips the
                        ' reformat and the audit.
                        ControlMain.DataTimer.Interval = Convert.ToInt64(LogIntervalValue.Text * 1000)
                    Else
                        MsgBox("Enter a value greater than 4 seconds")
                        UnitsCmboBx.SelectedIndex = 1
                    End If
                ElseIf UnitsCmboBx.Text = "Min" Then 'minutes 
                    ControlMain.DataTimer.Interval = Convert.ToInt64(LogIntervalValue.Text * 1000 * 60)
                Else  'hours
                    ControlMain.DataTimer.Interval = Convert.ToInt64(LogIntervalValue.Text * 1000 * 60 * 60)
                End If
                Dim Interval1 As Double = ControlMain.DataTimer.Interval / 1000
                Dim interval2 As Single = Convert.ToDecimal(LogIntervalValue.Text)

                ' Rewrites the value with one decimal, and the format adds a leading space: "7"
                ' becomes " 7.0".
                LogIntervalValue.Text = String.Format("{0: 0.0}", interval2)
                AddAudit.Controller(ControlMain, interval.ToString, Interval1.ToString, "Changed Data Interval (seconds) ", SetupInfoTemp, DataLogSettingsTemp)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Selected indexes 0 to 2 each store a date pattern in DataLogSettingsTemp.DateFormat and show
    ''' today's date in it. Index 3 or anything else changes nothing.
    ''' </summary>
    Private Sub DateCboBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DateCboBx.SelectedIndexChanged
        If IsLoaded = True Then
            Dim varDT As DateTime = DateTime.Now
            Select Case DateCboBx.SelectedIndex
                Case 0
                    TodayDateLbl.Text = System.DateTime.Now.ToString("MM/dd/yyyy")
                    DataLogSettingsTemp.DateFormat = "MM/dd/yyyy"
                Case 1
                    TodayDateLbl.Text = System.DateTime.Now.ToString("dd/MM/yyyy")
                    DataLogSettingsTemp.DateFormat = "dd/MM/yyyy"
                Case 2
                    TodayDateLbl.Text = System.DateTime.Now.ToString("yyyy/MM/dd")
                    DataLogSettingsTemp.DateFormat = "yyyy/MM/dd"
                Case 3
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Turning auto print on clears the report's auto PDF flag and saves ReportSettingsTemp at
    ''' once. Unchecking the box saves nothing.
    ''' </summary>
    Private Sub PrintProfCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PrintProfCkBx.CheckedChanged
        If PrintProfCkBx.Checked = True Then
            If ReportSettingsTemp.ReportCkBx = True Then
                MessageBox.Show("Auto Print will replace the Auto Report Save PDF function")
            End If
            ReportSettingsTemp.ReportCkBx = False
            Dim reportName As String = "ReportSettings" & SetupInfoTemp.F4tNumber & ".XML"
            Dim ReportPath = System.IO.Path.Combine(folderPath, reportName)
            XmlFileHelper.SaveXML(ReportPath, ReportSettingsTemp, GetType(ReportMgr))
        End If
    End Sub
    ''' <summary>
    ''' Runs on both check and uncheck. It mirrors the box into DataLogSettingsTemp.PDFProfCkBx,
    ''' always clears ReportSettingsTemp.ReportCkBx, then saves both XML files.
    ''' </summary>
    Private Sub PDFProfCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PDFProfCkBx.CheckedChanged   'save PDF
        If PDFProfCkBx.Checked = True Then
            If ReportSettingsTemp.ReportCkBx = True Then
                MessageBox.Show("Auto Save PDF will replace the Auto Report Save PDF function")
            End If
            DataLogSettingsTemp.PDFProfCkBx = True
        Else
            DataLogSettingsTemp.PDFProfCkBx = False
        End If
        ReportSettingsTemp.ReportCkBx = False
        FileName = "DataLogSettings" & SetupInfoTemp.F4tNumber & ".XML"
        Dim SavePath = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), FileName)
        Try
            ' If the data-log save throws, the user is not told. Only a False result from the
            ' report save below brings up a message.
            XmlFileHelper.SaveXML(SavePath, DataLogSettingsTemp, GetType(DataLogSettings))
        Catch
        End Try
        Dim reportName As String = "ReportSettings" & SetupInfoTemp.F4tNumber & ".XML"
        SavePath = System.IO.Path.Combine(folderPath, reportName)
        If Not XmlFileHelper.SaveXML(SavePath, ReportSettingsTemp, GetType(ReportMgr)) Then
            MessageBox.Show("Report Settings Save Error!")
        End If

    End Sub

    ''' <summary>
    ''' Opens the folder dialog at the stored graph folder. When no folder is stored, it opens at
    ''' ProcessView\Graphs under common application data, creating that folder and clearing its
    ''' read-only attribute if it is missing. Only an OK result changes GraphFolderPath, and nothing
    ''' is written to disk here.
    ''' </summary>
    Private Sub PDFSaveBtn_Click(sender As Object, e As EventArgs) Handles PDFSaveBtn.Click
        If IsLoaded = True Then
            Dim _pdfFolder As String
            Dim applicationFolderPath = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Graphs")
            _pdfFolder = DataLogSettingsTemp.GraphFolderPath
            If DataLogSettingsTemp.GraphFolderPath Is Nothing Then
                Try
                    ' Determine whether the root directory exists.
                    If Not (Directory.Exists(applicationFolderPath)) Then

                        ' Try to create the directory.
                        Directory.CreateDirectory(applicationFolderPath)
                        Dim dInfo As DirectoryInfo = New DirectoryInfo(applicationFolderPath)
                        dInfo.Attributes = dInfo.Attributes And Not FileAttributes.ReadOnly
                    End If
                Catch ex As Exception
                    ' A creation error is shown, but the default path is still offered in the
                    ' dialog.
                    MessageBox.Show(ex.Message & " Directory Create Error")
                End Try
                _pdfFolder = applicationFolderPath
            Else
                _pdfFolder = DataLogSettingsTemp.GraphFolderPath
            End If
            PDFPathLbl.Text = _pdfFolder
            FolderBrowserDialog1.SelectedPath = _pdfFolder
            FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _pdfFolder = FolderBrowserDialog1.SelectedPath
                PDFPathLbl.Text = _pdfFolder
                DataLogSettingsTemp.GraphFolderPath = _pdfFolder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs SaveDataLog.SettingsSave and copies the data and backup path labels into both
    ''' DataLogSettingsTemp and ControlMain. It then writes the data-log XML and closes the form.
    ''' </summary>
    Private Sub ReturnBtn_Click_1(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        'Used to stop looped statement from running more than once. 
        '(Clicking on text box causes a form to open, closing word form activates Text Box Click)
        SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me, Limit1, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Try
            SaveDataLog.SettingsSave(Me, DataLogSettingsTemp)
            DataLogSettingsTemp.DataFileFolderPath = DataLogPathLbl.Text
            DataLogSettingsTemp.BackUpFile = BackupFileLbl.Text
            ControlMain.FullPath = DataLogPathLbl.Text
            ControlMain.BackupPath = BackupFileLbl.Text
            Dim FileFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            FileName = "DataLogSettings" & SetupInfoTemp.F4tNumber & ".XML"
            Dim SavePath = Path.Combine(FileFolder, FileName)
            Try
                XmlFileHelper.SaveXML(SavePath, DataLogSettingsTemp, GetType(DataLogSettings))
            Catch
            End Try
        Catch ex As Exception
            ' An error is shown on the desktop, and the form still closes after it.
            MessageBox.Show(ex.Message, "Excepetion", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End Try
        Close()
        ' The dialogs are disposed only after Close has been called.
        SaveFD.Dispose()
        FolderBrowserDialog1.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the character at position one place left or right, wrapping around at either end.
    ''' Empty input, or a position outside 0 to Length-1, returns the input unchanged.
    ''' </summary>
    Public Function RotateChar(ByVal input As String, ByVal direction As String, ByVal position As Integer) As String
        If (input <> "" And position >= 0 And position < input.Length) Then   'Checks that string is not empty, position is not negative, and position is smaller than the length of the string

            Dim charToRotate As String = input(position)
            input = input.Remove(position, 1)
            If direction = "right" Then
                ' Moving right: "abcd" at position 1 becomes "acbd". For position 3, removing the
                ' last character leaves position equal to the new length, so "d" wraps to the
                ' front and gives "dabc".
                input = input.Insert(If(position = input.Length, 0, position + 1), charToRotate)
            ElseIf direction = "left" Then
                ' Moving left: "abcd" at position 2 becomes "acbd". For position 0, "a" goes to
                ' the end and gives "bcda".
                input = input.Insert(If(position = 0, input.Length, position - 1), charToRotate)
            Else
                Return input
            End If

            Return input

        End If
        Return input
    End Function

    ''' <summary>
    ''' Shows the picked colour on the button and stores its string form in
    ''' DataLogSettingsTemp.BadgeColor. Cancelling changes nothing, and any error is ignored.
    ''' </summary>
    Private Sub PenColorBtn1_Click(sender As Object, e As EventArgs) Handles PenColorBtn1.Click
        Try
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me, Limit1, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PenColorBtn1.BackColor = ColorDialog1.Color
                DataLogSettingsTemp.BadgeColor = ColorToString.Convert(ColorDialog1.Color)
                ColorDialog1.Dispose()
            Else
                ColorDialog1.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
