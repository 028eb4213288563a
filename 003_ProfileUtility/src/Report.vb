''' <summary>
''' The QA run report of one station (QA Reports > View Report, opened as IReportN with the title
''' "Report N" once a profile has run). It lists the report title, the run's profile, start and
''' stop time, and the caption/value pairs configured in Configure Report (ReportMgr: general
''' information GILbl/GIBLbl 1-17 and parts P1-P4 Lbl/BLbl 1-12; empty captions are left out).
''' PDFBtn saves the same report as a PDF in ReportMgr.PDFReportFolder (or
''' ProcessView\Reports when none is set); Main1 clicks it at the end of a profile when an automatic
''' report is wanted.
''' </summary>
Public Class Report

    Private ComPort As New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private Control As Control1
    Private Alarm1 As Alarm1
    Private Alarm2 As Alarm2
    Private FileName As String = ""
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private Limit As Limit
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private SetupEdit As SetupEdit
    Private F4SetupEdit As F4SetupEdit
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private SetupGraph As SetupGraph
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    Private Tolerance As Tolerance
    Private PidSets As PidSets

    Private Sub SelectStation()
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
    End Sub

    Private Sub Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SelectStation()
            FillReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the report as caption/value rows, in the order they are shown and printed.
    ''' </summary>
    Public Function ReportRows() As List(Of String())
        Dim Rows As New List(Of String())
        If ControlMain IsNot Nothing Then
            Rows.Add({"Controller", SetupInfoTemp.F4tName})
            Rows.Add({"Profile", ControlMain.ProfileCmBx.Text})
            Rows.Add({"Run Start", ControlMain.StartTimeValue.Text})
            Rows.Add({"Run End", ControlMain.StopTimeValue.Text})
        End If
        If ReportSettingsTemp IsNot Nothing Then
            AddSection(Rows, "GI", 17)
            For Each Part As String In {"P1", "P2", "P3", "P4"}
                AddSection(Rows, Part, 12)
            Next
        End If
        Return Rows
    End Function

    Private Sub AddSection(Rows As List(Of String()), Section As String, Count As Integer)
        For i As Integer = 1 To Count
            Dim Caption As String = Convert.ToString(CallByName(ReportSettingsTemp, Section & "Lbl" & i, CallType.Get))
            If Caption <> "" Then
                Rows.Add({Caption, Convert.ToString(CallByName(ReportSettingsTemp, Section & "BLbl" & i, CallType.Get))})
            End If
        Next
    End Sub

    Private Function ReportTitle() As String
        If ReportSettingsTemp Is Nothing Then Return Me.Text
        Dim Parts As New List(Of String)
        For i As Integer = 1 To 5
            Dim t As String = Convert.ToString(CallByName(ReportSettingsTemp, "TitleLbl" & i, CallType.Get))
            If t <> "" Then Parts.Add(t)
        Next
        Return If(Parts.Count > 0, String.Join(" ", Parts), Me.Text)
    End Function

    Private Sub FillReport()
        TitleLbl.Text = ReportTitle()
        ReportDGV.Rows.Clear()
        For Each r As String() In ReportRows()
            ReportDGV.Rows.Add(r(0), r(1))
        Next
    End Sub

    ''' <summary>
    ''' Writes the report to &lt;folder&gt;\&lt;ReportName or title&gt;_yyyyMMdd_HHmmss.pdf.
    ''' </summary>
    Private Sub PDFBtn_Click(sender As Object, e As EventArgs) Handles PDFBtn.Click
        Try
            If ControlMain Is Nothing Then SelectStation()
            Dim Folder As String = If(ReportSettingsTemp IsNot Nothing, ReportSettingsTemp.PDFReportFolder, Nothing)
            If String.IsNullOrEmpty(Folder) Then
                Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Reports")
            End If
            If Not Directory.Exists(Folder) Then Directory.CreateDirectory(Folder)
            Dim Name As String = If(ReportSettingsTemp IsNot Nothing AndAlso Convert.ToString(ReportSettingsTemp.ReportName) <> "", Convert.ToString(ReportSettingsTemp.ReportName), Me.Text)
            For Each c As Char In Path.GetInvalidFileNameChars()
                Name = Name.Replace(c, "_"c)
            Next
            Dim PdfPath As String = Path.Combine(Folder, Name & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf")
            WritePdf(PdfPath, ReportTitle(), ReportRows())
            MessageBox.Show("Report saved to " & PdfPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Shared Sub WritePdf(PdfPath As String, Title As String, Rows As List(Of String()))
        If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver()
        Dim document As New PdfSharp.Pdf.PdfDocument()
        document.Info.Title = Title
        Dim TitleFont As New PdfSharp.Drawing.XFont("Arial", 14, PdfSharp.Drawing.XFontStyleEx.Bold)
        Dim TextFont As New PdfSharp.Drawing.XFont("Arial", 10, PdfSharp.Drawing.XFontStyleEx.Regular)
        Dim page = document.AddPage()
        Dim gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
        gfx.DrawString(Title, TitleFont, PdfSharp.Drawing.XBrushes.Navy, 40, 50)
        gfx.DrawString("Date: " & DateTime.Now.ToString(), TextFont, PdfSharp.Drawing.XBrushes.Black, 40, 70)
        Dim y As Double = 100
        For Each r As String() In Rows
            ' A new page starts when the current one is full.
            If y > page.Height.Point - 50 Then
                gfx.Dispose()
                page = document.AddPage()
                gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                y = 50
            End If
            gfx.DrawString(r(0), TextFont, PdfSharp.Drawing.XBrushes.Black, 40, y)
            gfx.DrawString(r(1), TextFont, PdfSharp.Drawing.XBrushes.Black, 260, y)
            y += 18
        Next
        gfx.Dispose()
        document.Save(PdfPath)
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

End Class
