Partial Public Class EditReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks this controller's report settings from the form title ("Edit Report N") and shows them.
    ''' </summary>
    Private Sub EditReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ReadReport.Settings(ReportSettingsTemp, Me)
            ReportSaveCkBx.Checked = ReportSettingsTemp.ReportCkBx
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The same setting as PDFSaveCkBx (Load sets both from ReportCkBx), so the two stay alike.
    ''' </summary>
    Private Sub ReportSaveCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ReportSaveCkBx.CheckedChanged
        PDFSaveCkBx.Checked = ReportSaveCkBx.Checked
        If ReportSettingsTemp IsNot Nothing Then ReportSettingsTemp.ReportCkBx = ReportSaveCkBx.Checked
    End Sub

    Private Sub SummaryDataCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles SummaryDataCkBx.CheckedChanged
        If ReportSettingsTemp IsNot Nothing Then ReportSettingsTemp.SummaryDataCkBx = SummaryDataCkBx.Checked
    End Sub

    ''' <summary>
    ''' Chooses the folder the report PDF is saved to.
    ''' </summary>
    Private Sub FileLocationBtn_Click(sender As Object, e As EventArgs) Handles FileLocationBtn.Click
        If ReportPathLbl.Text <> "File Path" Then FolderBrowserDialog1.SelectedPath = ReportPathLbl.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ReportPathLbl.Text = FolderBrowserDialog1.SelectedPath
            ReportSettingsTemp.PDFReportFolder = ReportPathLbl.Text
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited labels and options back into the report settings (the reverse of
    ''' ReadReport.Settings), writes ReportSettingsN.XML and closes.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Try
            For n = 1 To 5
                CallByName(ReportSettingsTemp, "TitleLbl" & n, CallType.Let, Controls.Find("TitleTxBx" & n, True)(0).Text)
            Next
            For n = 1 To 16
                CallByName(ReportSettingsTemp, "GILbl" & n, CallType.Let, Controls.Find("G1Lbl" & n, True)(0).Text)
            Next
            For p = 1 To 4
                For n = 1 To 12
                    CallByName(ReportSettingsTemp, "P" & p & "Lbl" & n, CallType.Let, Controls.Find("P" & p & "TempLbl" & n, True)(0).Text)
                Next
            Next
            ReportSettingsTemp.SummaryDataCkBx = SummaryDataCkBx.Checked
            ReportSettingsTemp.ReportCkBx = PDFSaveCkBx.Checked
            ReportSettingsTemp.PDFReportFolder = ReportPathLbl.Text
            If Not XmlFileHelper.SaveXML(Path.Combine(folderPath, "ReportSettings" & SetupInfoTemp.F4tNumber & ".XML"), ReportSettingsTemp, GetType(ReportMgr)) Then
                MessageBox.Show("Report Settings Save Error!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Close()
    End Sub

End Class
