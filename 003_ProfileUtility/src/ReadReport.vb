' Copies an already loaded ReportMgr into the EditReport form: five titles, sixteen GI labels,
' four groups of twelve profile labels, two option check boxes and a report folder. Nothing is
' read from disk here, so the caller must fill ReportSettingsTemp first. The only path work is
' building a default folder under the common application data directory, which is shown only when
' no folder is stored.
Imports System.IO
'Class to read report settings and write to masterprofile form 
Public Class ReadReport
    'module for reading Report settings file
    Public Shared Sub Settings(ByRef ReportSettingsTemp As ReportMgr, ByRef EditReport As EditReport)

        ' Read Report
        Dim ReportDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
            "ProcessView\Reports")

        ' Assign title labels
        EditReport.TitleTxBx1.Text = ReportSettingsTemp.TitleLbl1
        ' Each value is copied one to one by matching number. The assignments are independent, so
        ' their order does not matter. Renaming a ReportMgr field or a form control breaks only
        ' its matching line.
        EditReport.TitleTxBx2.Text = ReportSettingsTemp.TitleLbl2
        EditReport.TitleTxBx3.Text = ReportSettingsTemp.TitleLbl3
        EditReport.TitleTxBx4.Text = ReportSettingsTemp.TitleLbl4
        EditReport.TitleTxBx5.Text = ReportSettingsTemp.TitleLbl5

        ' Assign GI labels
        EditReport.G1Lbl1.Text = ReportSettingsTemp.GILbl1
        ' GILbl values go to controls named G1Lbl. The number after Lbl, 1 through 16, is the only
        ' link between source and target.
        EditReport.G1Lbl2.Text = ReportSettingsTemp.GILbl2
        EditReport.G1Lbl3.Text = ReportSettingsTemp.GILbl3
        EditReport.G1Lbl4.Text = ReportSettingsTemp.GILbl4
        EditReport.G1Lbl5.Text = ReportSettingsTemp.GILbl5
        EditReport.G1Lbl6.Text = ReportSettingsTemp.GILbl6
        EditReport.G1Lbl7.Text = ReportSettingsTemp.GILbl7
        EditReport.G1Lbl8.Text = ReportSettingsTemp.GILbl8
        EditReport.G1Lbl9.Text = ReportSettingsTemp.GILbl9
        EditReport.G1Lbl10.Text = ReportSettingsTemp.GILbl10
        EditReport.G1Lbl11.Text = ReportSettingsTemp.GILbl11
        EditReport.G1Lbl12.Text = ReportSettingsTemp.GILbl12
        EditReport.G1Lbl13.Text = ReportSettingsTemp.GILbl13
        EditReport.G1Lbl14.Text = ReportSettingsTemp.GILbl14
        EditReport.G1Lbl15.Text = ReportSettingsTemp.GILbl15
        EditReport.G1Lbl16.Text = ReportSettingsTemp.GILbl16

        'Assign profile 1 labels
        EditReport.P1TempLbl1.Text = ReportSettingsTemp.P1Lbl1
        ' Each profile group follows the scheme PnLblm to PnTempLblm, twelve per group. Adding a
        ' thirteenth label needs a new field in ReportMgr, a new control on the form and a new
        ' line in all four groups here.
        EditReport.P1TempLbl2.Text = ReportSettingsTemp.P1Lbl2
        EditReport.P1TempLbl3.Text = ReportSettingsTemp.P1Lbl3
        EditReport.P1TempLbl4.Text = ReportSettingsTemp.P1Lbl4
        EditReport.P1TempLbl5.Text = ReportSettingsTemp.P1Lbl5
        EditReport.P1TempLbl6.Text = ReportSettingsTemp.P1Lbl6
        EditReport.P1TempLbl7.Text = ReportSettingsTemp.P1Lbl7
        EditReport.P1TempLbl8.Text = ReportSettingsTemp.P1Lbl8
        EditReport.P1TempLbl9.Text = ReportSettingsTemp.P1Lbl9
        EditReport.P1TempLbl10.Text = ReportSettingsTemp.P1Lbl10
        EditReport.P1TempLbl11.Text = ReportSettingsTemp.P1Lbl11
        EditReport.P1TempLbl12.Text = ReportSettingsTemp.P1Lbl12

        'Assign profile 2 labels
        EditReport.P2TempLbl1.Text = ReportSettingsTemp.P2Lbl1
        ' Same pairing as profile 1, with the group number 2 on both sides.
        EditReport.P2TempLbl2.Text = ReportSettingsTemp.P2Lbl2
        EditReport.P2TempLbl3.Text = ReportSettingsTemp.P2Lbl3
        EditReport.P2TempLbl4.Text = ReportSettingsTemp.P2Lbl4
        EditReport.P2TempLbl5.Text = ReportSettingsTemp.P2Lbl5
        EditReport.P2TempLbl6.Text = ReportSettingsTemp.P2Lbl6
        EditReport.P2TempLbl7.Text = ReportSettingsTemp.P2Lbl7
        EditReport.P2TempLbl8.Text = ReportSettingsTemp.P2Lbl8
        EditReport.P2TempLbl9.Text = ReportSettingsTemp.P2Lbl9
        EditReport.P2TempLbl10.Text = ReportSettingsTemp.P2Lbl10
        EditReport.P2TempLbl11.Text = ReportSettingsTemp.P2Lbl11
        EditReport.P2TempLbl12.Text = ReportSettingsTemp.P2Lbl12

        'Assign profile 3 labels
        EditReport.P3TempLbl1.Text = ReportSettingsTemp.P3Lbl1
        EditReport.P3TempLbl2.Text = ReportSettingsTemp.P3Lbl2
        EditReport.P3TempLbl3.Text = ReportSettingsTemp.P3Lbl3
        EditReport.P3TempLbl4.Text = ReportSettingsTemp.P3Lbl4
        EditReport.P3TempLbl5.Text = ReportSettingsTemp.P3Lbl5
        EditReport.P3TempLbl6.Text = ReportSettingsTemp.P3Lbl6
        EditReport.P3TempLbl7.Text = ReportSettingsTemp.P3Lbl7
        EditReport.P3TempLbl8.Text = ReportSettingsTemp.P3Lbl8
        EditReport.P3TempLbl9.Text = ReportSettingsTemp.P3Lbl9
        EditReport.P3TempLbl10.Text = ReportSettingsTemp.P3Lbl10
        EditReport.P3TempLbl11.Text = ReportSettingsTemp.P3Lbl11
        EditReport.P3TempLbl12.Text = ReportSettingsTemp.P3Lbl12

        'Assign profile 4 labels
        EditReport.P4TempLbl1.Text = ReportSettingsTemp.P4Lbl1
        ' Profile 4 is the last group copied. A fifth group would need its own block, since
        ' nothing here loops over groups.
        EditReport.P4TempLbl2.Text = ReportSettingsTemp.P4Lbl2
        EditReport.P4TempLbl3.Text = ReportSettingsTemp.P4Lbl3
        EditReport.P4TempLbl4.Text = ReportSettingsTemp.P4Lbl4
        EditReport.P4TempLbl5.Text = ReportSettingsTemp.P4Lbl5
        EditReport.P4TempLbl6.Text = ReportSettingsTemp.P4Lbl6
        EditReport.P4TempLbl7.Text = ReportSettingsTemp.P4Lbl7
        EditReport.P4TempLbl8.Text = ReportSettingsTemp.P4Lbl8
        EditReport.P4TempLbl9.Text = ReportSettingsTemp.P4Lbl9
        EditReport.P4TempLbl10.Text = ReportSettingsTemp.P4Lbl10
        EditReport.P4TempLbl11.Text = ReportSettingsTemp.P4Lbl11
        EditReport.P4TempLbl12.Text = ReportSettingsTemp.P4Lbl12

        'Assign report options
        EditReport.SummaryDataCkBx.Checked = ReportSettingsTemp.SummaryDataCkBx
        ' The PDF save box takes its state from ReportCkBx, so here the names do not pair the way
        ' they do in the lines above.
        EditReport.PDFSaveCkBx.Checked = ReportSettingsTemp.ReportCkBx
        ' Only Nothing selects the default. An empty string is not Nothing, so a stored empty
        ' folder is shown as a blank label rather than the default path.
        If ReportSettingsTemp.PDFReportFolder IsNot Nothing Then
            EditReport.ReportPathLbl.Text = ReportSettingsTemp.PDFReportFolder
        Else
            ' ReportDir is used only on this branch. For example, a ReportMgr whose
            ' PDFReportFolder was never set shows ProcessView\Reports under common application
            ' data. Neither ByRef parameter is reassigned, so only control properties change for
            ' the caller.
            EditReport.ReportPathLbl.Text = ReportDir
        End If

    End Sub

End Class
