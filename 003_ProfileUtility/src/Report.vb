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
                Rows.Add({Caption, Convert.ToString(FilledValue(Caption, Convert.ToString(CallByName(ReportSettingsTemp, Section & "BLbl" & i, CallType.Get))))})
            End If
        Next
    End Sub

    ''' <summary>
    ''' The "Automatically Filled" value of a caption: the batch entry of that name (Scanner/User
    ''' Input), else what the station holds under that name (run times, data file, recipe,
    ''' operator, initial process values, notes); any other caption keeps its saved value.
    ''' </summary>
    Private Function FilledValue(Caption As String, Saved As String) As String
        If ControlMain Is Nothing Then Return Saved
        Dim Key As Func(Of Object, String) = Function(s) System.Text.RegularExpressions.Regex.Replace(Convert.ToString(s), "\s+", " ").Trim().TrimEnd(":"c).Trim()
        For Each r As DataRow In ControlMain.BatchInfo.Rows
            For c As Integer = 0 To ControlMain.BatchInfo.Columns.Count - 2 Step 4
                If Key(r(c)) = Key(Caption) AndAlso Convert.ToString(r(c + 1)) <> "" Then Return Convert.ToString(r(c + 1))
            Next
        Next
        Select Case Key(Caption)
            Case "Run Start" : Return ControlMain.StartTimeValue.Text
            Case "Run End" : Return ControlMain.RunEndTime
            Case "Data File" : Return ControlMain.DataLogFile
            Case "Recipe name" : Return ControlMain.ProfileCmBx.Text
            Case "Load Operator", "Unload Operator" : Return MainStartup.CurrentUser
            Case "Initial PV 1" : Return ControlMain.InitialPV1
            Case "Initial PV 2" : Return ControlMain.InitialPV2
            Case "User Notes" : Return ControlMain.UserNotes2
        End Select
        Return Saved
    End Function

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
            Dim Summary As Boolean = ReportSettingsTemp IsNot Nothing AndAlso ReportSettingsTemp.SummaryDataCkBx = True AndAlso ControlMain IsNot Nothing
            WritePdf(PdfPath, ReportTitle(), ReportRows(), If(Summary, ControlMain, Nothing))
            MessageBox.Show("Report saved to " & PdfPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the title and the caption/value rows; with a Panel ("Include Profile Summary Data and
    ''' Graph" ticked) they are followed by its run's steps, one row each from the columns of
    ''' Main1.SummaryStepData, and its trend chart.
    ''' </summary>
    Public Shared Sub WritePdf(PdfPath As String, Title As String, Rows As List(Of String()), Optional Panel As Main1 = Nothing)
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
        ' A new page starts when what comes next (Height high) does not fit on the current one.
        Dim NextPageIfFull = Sub(Height As Double)
                                 If y + Height > page.Height.Point - 50 Then
                                     gfx.Dispose()
                                     page = document.AddPage()
                                     gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                                     y = 50
                                 End If
                             End Sub
        For Each r As String() In Rows
            NextPageIfFull(0)
            gfx.DrawString(r(0), TextFont, PdfSharp.Drawing.XBrushes.Black, 40, y)
            gfx.DrawString(r(1), TextFont, PdfSharp.Drawing.XBrushes.Black, 260, y)
            y += 18
        Next
        If Panel IsNot Nothing Then
            Dim Columns() As String = {"StepNumber", "StepType", "StepDataPts", "StepMaxError", "StepMinError", "StepAvgError", "StepStdError", "TolHigh", "TolLow", "MaxPVOuter", "MinPVOuter", "StartTime"}
            Dim Captions() As String = {"Step", "Type", "Points", "Max Error", "Min Error", "Avg Error", "Std Dev", "Tol High", "Tol Low", "PV Max", "PV Min", "Start"}
            Dim X() As Integer = {40, 68, 132, 166, 208, 250, 292, 334, 376, 418, 460, 502}
            Dim SmallFont As New PdfSharp.Drawing.XFont("Arial", 8, PdfSharp.Drawing.XFontStyleEx.Regular)
            NextPageIfFull(40)
            gfx.DrawString("Profile Summary Data", TitleFont, PdfSharp.Drawing.XBrushes.Navy, 40, y + 10)
            y += 30
            For r As Integer = -1 To Panel.SummaryStepData.Rows.Count - 1
                NextPageIfFull(0)
                For c As Integer = 0 To Columns.Length - 1
                    Dim Value As Object = If(r < 0, Captions(c), Panel.SummaryStepData.Rows(r)(Columns(c)))
                    Dim Text As String = If(TypeOf Value Is Double, CDbl(Value).ToString("0.00"), If(TypeOf Value Is DateTime, CDate(Value).ToString("HH:mm:ss"), Value.ToString()))
                    gfx.DrawString(Text, SmallFont, PdfSharp.Drawing.XBrushes.Black, X(c), y)
                Next
                y += 14
            Next
            Using Image As New MemoryStream()
                Panel.Chart1.SaveImage(Image, DataVisualization.Charting.ChartImageFormat.Bmp)
                Image.Position = 0
                Dim Picture = PdfSharp.Drawing.XImage.FromStream(Image)
                Dim Width As Double = page.Width.Point - 80
                Dim Height As Double = Width * Picture.PixelHeight / Picture.PixelWidth
                NextPageIfFull(Height + 20)
                gfx.DrawImage(Picture, 40, y + 10, Width, Height)
            End Using
        End If
        gfx.Dispose()
        document.Save(PdfPath)
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

End Class
