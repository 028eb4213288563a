' Shows a notes box for a trend chart. When the form closes through the return button, it turns
' the chart, the batch table in ControlMain.BatchInfo and up to six note lines into either a saved
' PDF or a print preview. The form title picks the path: a title containing "Batch" exports
' through DrawTable, and any other title goes to PrintTable, whose pages PrintPage draws; a title
' containing "Fast" uses FastChart.Chart1 instead of ControlMain.Chart1. Load must run first,
' since it hands the shared fields to SelectForm.Used before any handler reads them. DrawTable,
' FormatTable and DrawBatchTable filter the same layout of four-column groups, and PrintRow
' carries the table position from one printed page to the next.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security.Cryptography.Pkcs
Imports System.Windows.Forms.DataVisualization.Charting
Imports MBAXPLib


Public Class BatchInfo
    Inherits Form

    ''' <summary>
    ''' Created here and passed to SelectForm.Used in Load; nothing else in this form touches it.
    ''' </summary>
    Private ComPort As New AxMBAXPLib.AxMbaxp
    ''' <summary>
    ''' Source of BatchInfo, Chart1, UserNotes2 and SaveFD. No line in this form assigns it; it is
    ''' only passed to SelectForm.Used in Load.
    ''' </summary>
    Dim ControlMain As Main1
    ''' <summary>
    ''' Read for the group header names BatchCol0 to BatchCol4 and for YaxisMaxL during the PDF
    ''' export.
    ''' </summary>
    Dim SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' Public, unlike the other fields, but in this form it is only passed to SelectForm.Used.
    ''' </summary>
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    ''' <summary>
    ''' Its DateFormat formats the date in every chart title this form draws.
    ''' </summary>
    Dim DataLogSettingsTemp As DataLogSettings
    Dim TempValue As String = ""
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Set in Load to the same chart the other methods pick from the title, and read only by
    ''' PrintDocument1_PrintPage.
    ''' </summary>
    Dim GraphPix As DataVisualization.Charting.Chart
    ''' <summary>
    ''' Filled by PrintDocument1_PrintPage with the note text split at line feeds; Line1 to Line6
    ''' take the first six pieces and LineArrayCount the index of the last piece.
    ''' </summary>
    Dim notesarray As String()
    Dim LineArrayCount As Integer = 0
    ''' <summary>
    ''' Each slot keeps a single space until a page with that many note pieces is drawn.
    ''' </summary>
    Dim Line1 As String = " "
    Dim Line2 As String = " "
    Dim Line3 As String = " "
    Dim Line4 As String = " "
    Dim Line5 As String = " "
    Dim Line6 As String = " "
    Dim LineCount As Integer = 0
    ''' <summary>
    ''' Used only in Load to scale the form and its controls.
    ''' </summary>
    Dim rs As New Resize
    ''' <summary>
    ''' One preview dialog serves the whole life of the form; each PrintTable call gives it a fresh
    ''' document.
    ''' </summary>
    Dim ppd As New PrintPreviewDialog
    ''' <summary>
    ''' The first table row of the next printed page; back to 0 after the last page.
    ''' </summary>
    Dim PrintRow As Integer = 0
    ''' <summary>
    ''' Scales the form, fetches the shared objects, loads the saved notes and picks the chart that
    ''' printing will draw.
    ''' </summary>
    Private Sub BatchInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----------------------------------------
        '--------- Set form Dimensions ----------
        '----------------------------------------
        Dim CurrentVersion As Version = Environment.OSVersion.Version
        ' And binds tighter than Or, so scaling is skipped when the OS version is 6.1 or when
        ' DisplayScale is True; for example, version 10.0 with DisplayScale False scales.
        If Not (CurrentVersion.Major = 6 And CurrentVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
            rs.FindAllControls(Me)
            ' The target size is the current size times the stored factors, rounded by CInt; an
            ' 800 by 600 form with factors 1.25 and 1.5 becomes 1000 by 900.
            Dim frmSz As New System.Drawing.Size(CInt(Me.Size.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
            ' FindAllControls walks this form first, then ResizeAllControls gets both the old and
            ' the target size. Me.Size is set only afterwards, so Me.Width and Me.Height still
            ' hold the old size here.
            rs.ResizeAllControls(Me, Me.Width, Me.Height, frmSz)
            Me.Size = frmSz
        End If
        '----------------------------------------
        '----------------------------------------
        '----------------------------------------

        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        ' The box starts with ControlMain.UserNotes2. Edits are drawn into the output, but this
        ' form never writes them back.
        UserNotesTxtBx.Text = ControlMain.UserNotes2
        ' The printing methods repeat the same title test, so GraphPix and the chart they draw
        ' agree.
        If Me.Text.Contains("Fast") Then
            GraphPix = FastChart.Chart1
        Else
            GraphPix = ControlMain.Chart1
        End If



    End Sub

    ''' <summary>
    ''' The title decides the output. Both paths open modal dialogs, so the form closes only after
    ''' the save dialog or the print preview is dismissed.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click

        ' The live ControlMain.BatchInfo keeps all its rows and columns while DrawTable trims this
        ' copy.
        Dim dt = ControlMain.BatchInfo.Copy

        Dim isbatch = Me.Text.Contains("Batch")
        If isbatch Then
            If Me.Text.Contains("Fast") Then
                ' Margins are in PDF points: the table top is at 400, its caption 20 points higher
                ' at 380, and the chart image is placed at (50, 50).
                DrawTable(dt, 15, 400, FastChart.Chart1)
            Else
                DrawTable(dt, 15, 400, ControlMain.Chart1)
            End If
        Else
            ' Print path. PrintPage makes its own filtered copy of BatchInfo for each page.
            PrintTable()
        End If

        Me.Close()
        PrintDialog1.Dispose()
        PageSetupDialog1.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a single page: the chart at the top, then the whole unfiltered BatchInfo table with no
    ''' paging, and finally stores the note lines in the form fields.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim IsFast = Me.Text.Contains("Fast")
            Dim PrtFontTitle As Font = New Font("Arial", 12, FontStyle.Bold)
            e.Graphics.DrawString(MainStartup.MainTab.SelectedTab.Text & " Trend Chart            Date: " & Date.Now.ToString(DataLogSettingsTemp.DateFormat), PrtFontTitle, Brushes.Navy, 43, 10)
            ' The chart is painted 330 wider and 75 shorter than its on-screen size, starting
            ' under the title at (43, 43).
            GraphPix.Printing.PrintPaint(e.Graphics, New Rectangle(43, 43, GraphPix.Width + 330, GraphPix.Height - 75))
            Dim table As New DataTable
            ' The live table is read directly; nothing in this method changes it.
            table = ControlMain.BatchInfo
            Dim cellFont As New Font("Arial", 8)
            Dim fontBrush As New SolidBrush(Color.Black)
            Dim cellBackgroundBrush As New SolidBrush(Color.LightGray)
            Dim cellMargin As Integer = 5
            ' One width per column. Each starts at 0 and is only ever increased by the loop below.
            Dim columnWidths(table.Columns.Count - 1) As Integer
            ' First pass: each column's width becomes its widest measured cell plus a 5-unit
            ' margin on both sides. An empty cell is measured as one space, so it still gets a
            ' width.
            For Each row As DataRow In table.Rows
                For columnIndex As Integer = 0 To table.Columns.Count - 1
                    Dim cellText As String = row(columnIndex).ToString()
                    If cellText = "" Then cellText = " "
                    Dim cellSize As SizeF = e.Graphics.MeasureString(cellText, cellFont)
                    Dim cellWidth As Integer = CInt(cellSize.Width) + cellMargin * 2
                    If cellWidth > columnWidths(columnIndex) Then columnWidths(columnIndex) = cellWidth
                Next
            Next
            Dim startX As Integer = 50
            ' The table starts 25 units below the chart's on-screen height, not below the painted
            ' rectangle.
            Dim startY As Integer = GraphPix.Height + 25
            ' Second pass draws all rows on this one page; HasMorePages is never set here, so rows
            ' below the page edge are not carried over.
            For Each row As DataRow In table.Rows
                For columnIndex As Integer = 0 To table.Columns.Count - 1
                    Dim cellText As String = row(columnIndex).ToString()
                    Dim cellWidth As Integer = columnWidths(columnIndex)
                    Dim cellSize As SizeF = e.Graphics.MeasureString(cellText, cellFont)
                    Dim cellHeight As Integer = CInt(cellSize.Height) + cellMargin * 2
                    Dim cellRectangle As New Rectangle(startX, startY, cellWidth, cellHeight)
                    ' Empty text becomes a space after measuring, so the gray fill below catches
                    ' empty cells.
                    If cellText = "" Then cellText = " "
                    If cellText = " " Then
                        e.Graphics.FillRectangle(cellBackgroundBrush, cellRectangle)
                    End If
                    e.Graphics.DrawRectangle(Pens.Black, cellRectangle)
                    ' Text is inset by the cell margin from the cell's top left corner.
                    e.Graphics.DrawString(cellText, cellFont, fontBrush, startX + cellMargin, startY + cellMargin)
                    startX += columnWidths(columnIndex)
                Next
                startX = 50
                ' Each row moves down by the height of a single space plus both margins, so every
                ' row is equally tall whatever its text.
                startY += CInt(e.Graphics.MeasureString(" ", cellFont).Height) + cellMargin * 2
            Next

            ' Splitting always leaves at least one piece, so LineArrayCount is never below 0.
            notesarray = UserNotesTxtBx.Text.Split(vbLf)
            LineArrayCount = notesarray.Length - 1

            ' Slots with no matching piece keep what they held before: a space at first, or text
            ' from an earlier page.
            If notesarray.Length > 0 Then Line1 = notesarray(0)
            If notesarray.Length > 1 Then Line2 = notesarray(1)
            If notesarray.Length > 2 Then Line3 = notesarray(2)
            If notesarray.Length > 3 Then Line4 = notesarray(3)
            If notesarray.Length > 4 Then Line5 = notesarray(4)
            If notesarray.Length > 5 Then Line6 = notesarray(5)

        Catch ex As Exception
            ' Any drawing failure only shows its message, and the page keeps what was drawn up to
            ' that point.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub UserNotesTxtBx_KeyDown(sender As Object, e As KeyEventArgs) Handles UserNotesTxtBx.KeyDown
        'restricts user to 5 (0-4) lines when entering notes
        If UserNotesTxtBx.Text.Length > 0 Then
            ' After four line breaks Lines.Length is 5, so the next Enter is marked handled and
            ' the message appears; other keys are not checked.
            If UserNotesTxtBx.Lines.Length = 5 And e.KeyCode = Keys.Enter Then
                e.Handled = True
                MessageBox.Show("Maximum Number Of Lines Reached!")
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a new landscape document on each call and shows it in the shared preview dialog,
    ''' which asks PrintPage for pages until HasMorePages is False.
    ''' </summary>
    Public Sub PrintTable()

        Try

            Dim PrintBatchData As New PrintDocument

            PrintBatchData.DefaultPageSettings.Landscape = True
            ' Printing margins are in hundredths of an inch, so 15 means 0.15 inch on every side;
            ' PrintPage works from MarginBounds or fixed offsets.
            PrintBatchData.DefaultPageSettings.Margins = New Printing.Margins(15, 15, 15, 15)
            ' PrintPage is attached to this new document here; its own Handles clause covers only
            ' PrintDocument1.
            AddHandler PrintBatchData.PrintPage, AddressOf PrintPage
            ppd.Document = PrintBatchData
            ' ShowDialog blocks until the preview is closed; the preview raises the PrintPage
            ' events itself.
            ppd.ShowDialog()
            ppd.TopMost = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Draws one landscape page: chart, title, the filtered batch table from PrintRow onward, and
    ''' the notes footer. The chart is resized for printing, and its size is put back at the end of
    ''' each page.
    ''' </summary>
    Private Sub PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim tempG = e.Graphics
            Dim t As String = ""
            Dim strListNotes() As String
            Dim txtline1 As String = ""
            Dim txtline2 As String = ""
            Dim txtline3 As String = ""
            Dim txtline4 As String = ""
            Dim txtline5 As String = ""
            Dim txtline6 As String = ""

            Dim LineCount As Integer = 0
            Dim IsFast = Me.Text.Contains("Fast")
            Dim tempChart As New DataVisualization.Charting.Chart
            Dim tempSizeH As Integer = 0
            Dim tempSizeW As Integer = 0
            ' tempSizeW and tempSizeH hold the on-screen size so it can be restored after drawing.
            If Me.Text.Contains("Fast") Then
                tempChart = FastChart.Chart1
                tempSizeH = FastChart.Chart1.Height
                tempSizeW = FastChart.Chart1.Width
            Else
                tempChart = ControlMain.Chart1
                tempSizeH = ControlMain.Chart1.Height
                tempSizeW = ControlMain.Chart1.Width
            End If
            ' Landscape is set both on PrintDocument1 and on this page's settings; only
            ' e.PageSettings belongs to the page being drawn.
            PrintDocument1.DefaultPageSettings.Landscape = True
            e.PageSettings.Landscape = True
            ' Defining the page area for printing

            Dim PrtFontTitle As New Font("Arial", 12, FontStyle.Bold)

            Dim PageMaxSize As Size
            ' The current limit is saved so the temporary 1001 by 801 limit can be removed once
            ' the page is drawn.
            PageMaxSize = tempChart.MaximumSize
            tempChart.MaximumSize = New Size(1001, 801)
            ' The print size is requested as 1100 by 450 under that limit; the rectangle painted
            ' below uses whatever Width and Height the chart reports afterwards.
            tempChart.Height = 450
            tempChart.Width = 1100
            ' White only while painting, so the printout has a white background; the line after
            ' painting sets the control colour again.
            tempChart.BackColor = Color.White

            If Me.Text.Contains("Fast") Then
                FastChart.Chart1.Printing.PrintPaint(e.Graphics, New Rectangle(0, 40, tempChart.Width, tempChart.Height))
            Else
                ControlMain.Chart1.Printing.PrintPaint(e.Graphics, New Rectangle(0, 40, tempChart.Width, tempChart.Height))
            End If
            tempChart.BackColor = System.Drawing.SystemColors.Control
            ' The title sits at MarginBounds.Top, which is 15 with the margins from PrintTable,
            ' above the chart painted from y 40.
            e.Graphics.DrawString(MainStartup.MainTab.SelectedTab.Text & " Trend Chart            Date: " & Date.Now.ToString(DataLogSettingsTemp.DateFormat), PrtFontTitle, Brushes.Navy, 43, e.MarginBounds.Top)

            Dim dtPrint As DataTable = New DataTable
            ' FormatTable trims a copy, so BatchInfo keeps every row for the next page. With no
            ' rows, dtPrint stays an empty table and the table block is skipped.
            If ControlMain.BatchInfo.Rows.Count > 0 Then dtPrint = FormatTable(ControlMain.BatchInfo.Copy)

            Dim cellHeight As Double = 0

            Dim marginLeft As Double = 0
            Dim marginTop As Double = 0
            ' Create a new PDF document
            Dim document = New PdfSharp.Pdf.PdfDocument()
            document.Info.Title = "ProcessView Print Graph"

            ' Also skipped when FormatTable has removed every row for lack of a "True" flag.
            If dtPrint.Rows.Count > 0 Then

                Dim colw As SizeF() = New SizeF(dtPrint.Columns.Count - 1) {}
                Dim widestColWidth As Double = 0
                Dim rowHeight As Double = 20
                Dim tableWidth As Double = 0
                Dim tableHeight As Double = 0

                ' Draw the title
                e.Graphics.DrawString("Batch Information Table", PrtFontTitle, Brushes.Navy, 43, tempChart.Height + 40)

                ' Draw the table border and lines
                Dim startX As Single = e.MarginBounds.Left + 45
                ' The table starts 70 below the chart's print height: with Top 15 and height 450
                ' that gives 535, the figure used in the page-break example below.
                Dim startY As Single = (e.MarginBounds.Top + tempChart.Height) + 70
                Dim tableWidth1 As Single = e.MarginBounds.Width
                Dim tableHeight1 As Single = e.MarginBounds.Height
                Dim margin As Single = 0
                Dim columnWidth1 As Single = tableWidth1 / dtPrint.Columns.Count
                Dim rowHeight1 As Single = 20
                Dim headerFont = New Font("Arial", 10, FontStyle.Bold)
                Dim font11 As Font = New Font("Arial", 8)
                Dim brush As SolidBrush = New SolidBrush(Color.LightGray)
                Dim brush2 As SolidBrush = New SolidBrush(Color.White)
                Dim pen As System.Drawing.Pen = New Pen(Color.Black)
                ' PDFsharp needs a resolver before any XFont is built. The setting is
                ' process-wide, so only the first call anywhere sets it.
                If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver()
                Dim XFont1 = New PdfSharp.Drawing.XFont("Arial", 8)
                ' Centres text both ways inside each cell rectangle.
                Dim format As StringFormat = New StringFormat()
                format.Alignment = StringAlignment.Center
                format.LineAlignment = StringAlignment.Center

                ' Measure each column title and find the max col width
                For colIndex As Integer = 0 To dtPrint.Columns.Count - 1
                    Dim columnTitle As String = dtPrint.Columns(colIndex).ColumnName
                    ' Measure the width and height of the column title and each value in the column
                    Dim maxWidth As String = ""
                    Dim maxValue = e.Graphics.MeasureString(maxWidth, Me.Font)
                    For rowIndex As Integer = 0 To dtPrint.Rows.Count - 1
                        Dim value As String = dtPrint.Rows(rowIndex)(columnTitle).ToString()
                        If value.Length > maxWidth.Length Then
                            maxWidth = value
                        End If
                        If columnTitle.Length > maxWidth.Length Then
                            maxWidth = columnTitle
                        End If
                        Dim cellSize As SizeF = e.Graphics.MeasureString(maxWidth, Me.Font)
                        ' colw is only set inside the row loop, so this block needs at least one
                        ' row.
                        colw(colIndex) = cellSize
                    Next
                Next

                ' Sum the column widths to get the table width
                Dim colSpacing As Double = 1
                For colIndex As Integer = 0 To dtPrint.Columns.Count - 1
                    tableWidth += colw(colIndex).Width + 1.5
                Next
                rowHeight = colw(0).Height
                cellHeight = rowHeight * dtPrint.Rows.Count
                Dim currX As Double = 0

                ' Starts at PrintRow, which is 0 on the first page. Y positions count from that
                ' row, so each page's first row lands at startY.
                For rowIndex _
    As Integer = PrintRow To dtPrint.Rows.Count - 1
                    Dim row As DataRow = dtPrint.Rows(rowIndex)
                    For colIndex As Integer = 0 To dtPrint.Columns.Count - 1
                        Dim cellValue As Object = row(colIndex)
                        ' Each cell is 7 narrower than its measured width and exactly 20 high.
                        ' currX carries the x offset along the row and is reset after it.
                        Dim rectn As RectangleF = New RectangleF(startX + currX, startY + (rowIndex - PrintRow) * rowHeight1, colw(colIndex).Width - 7, rowHeight1)
                        currX += colw(colIndex).Width - 7  ' column.Witdth causes the output data to be squeezed. Ideally this should alleviate the issue but doesn't quite work
                        If rowIndex = 0 Then
                            e.Graphics.FillRectangle(brush2, rectn)
                        Else
                            e.Graphics.FillRectangle(brush2, rectn)
                        End If
                        e.Graphics.DrawRectangle(pen, rectn.X, rectn.Y, rectn.Width, rectn.Height)
                        If rowIndex = 0 Then
                            e.Graphics.DrawString(cellValue.ToString(), font11, Brushes.Black, rectn, format)
                        Else
                            e.Graphics.DrawString(cellValue.ToString(), font11, Brushes.Black, rectn, format)
                        End If

                        ' Empty cells end up light gray; cells with text stay white.
                        If cellValue.ToString() = "" Then
                            e.Graphics.FillRectangle(brush, rectn)
                        End If
                    Next
                    currX = 0
                    ' Breaks when the row after the next would cross the bottom margin. Example:
                    ' with MarginBounds.Top 15 and Bottom 835, startY is 15 + 450 + 70 = 535. At
                    ' the page's row 14, 535 + 16 * 20 = 855 > 835, so 15 rows are drawn and the
                    ' next page goes on from the row after.
                    If startY + (rowIndex - PrintRow + 2) * rowHeight1 > e.MarginBounds.Bottom AndAlso rowIndex < dtPrint.Rows.Count - 1 Then

                        e.HasMorePages = True
                        ' Kept in a field because each page is a separate PrintPage call; the next
                        ' call resumes from this row.
                        PrintRow = rowIndex + 1
                        Exit For
                    End If
                Next
                ' Reset after the last page, so a new preview or a second rendering of this one
                ' starts from the first row.
                If Not e.HasMorePages Then PrintRow = 0

            End If

            ' Draw the footer
            t = "User Notes: " & vbCrLf & vbCrLf
            ' The footer goes on every page at fixed offsets above MarginBounds.Bottom, 15 apart:
            ' 170 for the heading, then 135 for the first line down to 60 for the sixth.
            strListNotes = UserNotesTxtBx.Text.Split(vbLf)
            LineArrayCount = strListNotes.Length - 1

            If strListNotes.Length > 0 Then txtline1 = strListNotes(0)
            If strListNotes.Length > 1 Then txtline2 = strListNotes(1)
            If strListNotes.Length > 2 Then txtline3 = strListNotes(2)
            If strListNotes.Length > 3 Then txtline4 = strListNotes(3)
            If strListNotes.Length > 4 Then txtline5 = strListNotes(4)
            If strListNotes.Length > 5 Then txtline6 = strListNotes(5)

            Dim PrintBatchFont As New Font("Arial", 10, FontStyle.Bold)
            Dim PrintBatchData As New Font("Arial", 9, FontStyle.Bold)
            Dim PrintBatchBrush As New SolidBrush(Color.Black)

            ' No footer is drawn when the box is empty. An empty line between others is skipped
            ' but keeps its slot.
            If UserNotesTxtBx.TextLength > 0 Then
                e.Graphics.DrawString(t, PrtFontTitle, Brushes.Navy, 43, e.MarginBounds.Bottom - 170)

                If txtline1 <> "" Then
                    Dim PrintBatchBrush1 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline1, PrintBatchData, PrintBatchBrush1, New Point(43, e.MarginBounds.Bottom - 135))
                End If
                If txtline2 <> "" Then
                    Dim DocumentBatchBrush2 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline2, PrintBatchData, DocumentBatchBrush2, New Point(43, e.MarginBounds.Bottom - 120))
                End If
                If txtline3 <> "" Then
                    Dim DocumentBatchBrush3 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline3, PrintBatchData, DocumentBatchBrush3, New Point(43, e.MarginBounds.Bottom - 105))
                End If
                If txtline4 <> "" Then
                    Dim DocumentBatchBrush4 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline4, PrintBatchData, DocumentBatchBrush4, New Point(43, e.MarginBounds.Bottom - 90))
                End If
                If txtline5 <> "" Then
                    Dim DocumentBatchBrush5 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline5, PrintBatchData, DocumentBatchBrush5, New Point(43, e.MarginBounds.Bottom - 75))
                End If
                If txtline6 <> "" Then
                    Dim DocumentBatchBrush6 As New SolidBrush(Color.Black)
                    e.Graphics.DrawString(txtline6, PrintBatchData, DocumentBatchBrush6, New Point(43, e.MarginBounds.Bottom - 60))
                End If
            End If

            ' The limit is restored first, so the saved on-screen size can be set again without
            ' the temporary cap.
            tempChart.MaximumSize = PageMaxSize

            If Me.Text.Contains("Fast") Then
                Dim tempSize = FastChart.Chart1.Size
                FastChart.Chart1.Size = New Size(tempSizeW, tempSizeH)
                ' Repaints the fast chart at its restored size.
                FastChart.Chart1.Refresh()
                tempSize = FastChart.Chart1.Size
            Else
                ControlMain.Chart1.Size = New Size(tempSizeW, tempSizeH)
            End If

        Catch ex As Exception
            ' Any failure on a page is shown with a print-failure prefix.
            MessageBox.Show("Print Operation Failure! " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renames and filters dt in place, so callers pass a copy. Captures Chart1 as an image, lays
    ''' out the table and notes, then asks where to save. Any exception ends the method with its
    ''' message shown.
    ''' </summary>
    Public Sub DrawTable(dt As DataTable, marginLeft As Double, marginTop As Double, Chart1 As DataVisualization.Charting.Chart)

        Dim gapHeight As Double
        Try
            ' The on-screen size is kept in these two values and restored just before the save
            ' dialog opens.
            Dim tempSizeH As Integer = Chart1.Height
            Dim tempSizeW As Integer = Chart1.Width
            Dim strListNotes() As String
            Dim txtline1 As String = " "
            Dim txtline2 As String = " "
            Dim txtline3 As String = " "
            Dim txtline4 As String = " "
            Dim txtline5 As String = " "
            Dim txtline6 As String = " "
            ' Must happen before the XFont on the next line is built, since PDFsharp needs a
            ' resolver to create fonts.
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New DejaVuFontResolver()
            Dim XFont1 = New PdfSharp.Drawing.XFont("Microsoft Sans Serif", 8, PdfSharp.Drawing.XFontStyleEx.Regular)
            ' Header names go on the first column of each four-column group, with a leading space.
            ' The count checks let tables with fewer groups through without error.
            If dt.Columns.Count > 0 Then dt.Columns(0).ColumnName = " " & SetupInfoTemp.BatchCol0
            If dt.Columns.Count > 4 Then dt.Columns(4).ColumnName = " " & SetupInfoTemp.BatchCol1
            If dt.Columns.Count > 8 Then dt.Columns(8).ColumnName = " " & SetupInfoTemp.BatchCol2
            If dt.Columns.Count > 12 Then dt.Columns(12).ColumnName = " " & SetupInfoTemp.BatchCol3
            If dt.Columns.Count > 16 Then dt.Columns(16).ColumnName = " " & SetupInfoTemp.BatchCol4

            Dim checked As Boolean = False

            ' This first loop (top half of code) removes data rows that are not selected for viewing in Batch settings
            For n = dt.Rows.Count - 1 To 0 Step -1
                For i = 2 To dt.Columns.Count - 2 Step 4
                    If dt.Rows(n)(i) = "True" Then
                        checked = True
                        Exit For
                    End If
                Next
                If checked = False Then
                    dt.Rows.RemoveAt(n)
                End If
                checked = False
            Next

            Dim checked2 As Boolean = False
            ' The following loop (2nd half of code) removes batch data columns that are not selected for viewing in Batch settings
            For n = dt.Columns.Count - 2 To 2 Step -4
                ' removes each set of four colums that hold the fours batch parameters (4-11,12-19,20-27) if the first (active variable) is off
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)(n) = "True" Then
                        checked2 = True
                        Exit For
                    End If
                Next
                If checked2 = False Then
                    dt.Columns.RemoveAt(n + 1)
                    dt.Columns.RemoveAt(n)
                    dt.Columns.RemoveAt(n - 1)
                    dt.Columns.RemoveAt(n - 2)
                End If
                checked2 = False
            Next
            ' The final is removing all the headers in columns 2-27 that are irrelevant
            For n = dt.Columns.Count - 1 To 2 Step -4
                dt.Columns.RemoveAt(n)
                dt.Columns.RemoveAt(n - 1)
            Next

            ' Create a new PDF document
            Dim document = New PdfSharp.Pdf.PdfDocument()
            document.Info.Title = "ProcessView Graph"

            Dim page = document.AddPage
            page.Orientation = PdfSharp.PageOrientation.Landscape
            Dim gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

            Dim XFont = New PdfSharp.Drawing.XFont("Arial", 8, PdfSharp.Drawing.XFontStyleEx.Regular)
            Dim cellFormat = New PdfSharp.Drawing.XStringFormat()
            cellFormat.LineAlignment = PdfSharp.Drawing.XLineAlignment.Center
            cellFormat.Alignment = PdfSharp.Drawing.XStringAlignment.Center
            Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(gfx)

            ' Set some constants
            Dim numColumns As Integer = dt.Columns.Count
            Dim numRows As Integer = dt.Rows.Count

            ' Create a MemoryStream to hold the chart image
            Dim ms As New MemoryStream()

            ' Set chart properties

            Dim tempChart = Chart1

            ' The live chart is set to 950 by 450 for the capture, so the image size does not
            ' depend on the window.
            Chart1.Size = New Size(950, 450)
            Chart1.BackColor = Color.White
            ' With YaxisMaxL equal to "NaN", the Y axis limits are cleared and rescaled so the
            ' capture fits the data. These limits stay on the live chart afterwards.
            If SetupInfoTemp.YaxisMaxL = "NaN" Then
                Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
                Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
                Chart1.ChartAreas(0).RecalculateAxesScale()
            End If

            ' Captured as BMP into memory, then saved again as JPEG to a temp file, because XImage
            ' is loaded from a path.
            Chart1.SaveImage(ms, ChartImageFormat.Bmp)
            Chart1.BackColor = System.Drawing.SystemColors.Control

            Chart1.Size = New Size(tempChart.Width, tempChart.Height)
            ' Save the chart image to disk
            Dim bmp As New Bitmap(ms)
            ' XImage is loaded from this path below. Each export overwrites the file. If the file is
            ' locked, Save throws and the Catch at the end shows why and ends the export with no PDF.
            Dim imageFilePath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "capture.jpg")
            bmp.Save(imageFilePath, System.Drawing.Imaging.ImageFormat.Jpeg)

            ' Render the chart image on the PDF
            Dim graphic = PdfSharp.Drawing.XImage.FromFile(imageFilePath)

            ' Set PDF document width to fit the image
            page.Width = CType(graphic.PixelWidth * 72 / graphic.HorizontalResolution + 90, PdfSharp.Drawing.XUnit) ' scale pdf page width
            Dim topMargin As PdfSharp.Drawing.XUnit = PdfSharp.Drawing.XUnit.FromInch(1) ' scale pdf page height
            ' Height grows by one inch (72 points) over the page's current height.
            page.Height = page.Height.Point + topMargin.Point
            ' The bitmap is no longer needed once the JPEG is on disk.
            bmp.Dispose()

            ' Drawn at a point, so the image keeps its own size in points, 50 points in from the
            ' top left.
            gfx.DrawImage(graphic, 50, 50) 'place graph on pdf document        ' scale draw image location on PDF page
            Dim Height As Integer = CInt(graphic.Size.Height)
            Dim dpi As Double = 96
            Dim picSize As New PdfSharp.Drawing.XSize(graphic.Width / dpi, graphic.Height / dpi)
            ' default size point is 96dpi in PDF, regardless of original image dpi    ' scale changes the mm or in to a PDF point format (72 points/inch)

            If dt.Rows.Count > 0 Then

                Dim colw As PdfSharp.Drawing.XSize() = New PdfSharp.Drawing.XSize(dt.Columns.Count - 1) {}
                Dim rowHeight As Double = 0
                Dim tableWidth As Double = 0


                ' Measure each column's values and find the max col width
                For colIndex = 0 To dt.Columns.Count - 1
                    Dim columnTitle = dt.Columns(colIndex).ColumnName
                    ' Measure the width and height of each value in the column
                    Dim maxWidth As String = ""
                    For rowIndex = 0 To dt.Rows.Count - 1

                        Dim value As String = dt.Rows(rowIndex)(columnTitle).ToString()

                        If value.Length > maxWidth.Length Then
                            maxWidth = value
                        End If
                        Dim tmpsize = gfx.MeasureString(maxWidth, XFont)
                        Dim cellPadding As Double = 1
                        tmpsize.Width += cellPadding + 3
                        tmpsize.Height += cellPadding
                        colw(colIndex) = tmpsize
                    Next
                Next

                ' Sum the column widths to get the table width
                Dim colSpacing As Double = 1.5 'Padding each column in body table
                For colIndex As Integer = 0 To dt.Columns.Count - 1
                    ' tableWidth adds 1.5 per column that the cell positions below leave out, so
                    ' the border runs 1.5 times the column count past the last cell. gapWidth
                    ' holds that same slack.
                    tableWidth += colw(colIndex).Width + 1.5
                Next

                ' Every row uses the first column's measured height plus 2.
                rowHeight = colw(0).Height + 2
                Dim currY As Double = 0

                ' The date title is drawn at y 10 from marginLeft, and only when the table has
                ' rows.
                gfx.DrawString(" Trend Chart            Date: " & Date.Now.ToString(DataLogSettingsTemp.DateFormat), XFont, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, 10, page.Width.Point, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)

                ' Draw the table headers
                Dim gapWidth As Double = dt.Columns.Count * colSpacing
                gapHeight = numRows * rowHeight
                gfx.DrawString("Batch Information Table", XFont, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop - 20, page.Width.Point, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                ' The outer border is one point taller than the rows, so the last row's bottom
                ' edge stays inside it.
                gfx.DrawRectangle(PdfSharp.Drawing.XPens.Black, marginLeft, marginTop, tableWidth, gapHeight + 1)

                ' Walks the columns in pairs and draws a vertical line at each inner column edge.
                ' colw(colIndex + 1) is read, so the column count must be even, which the
                ' filtering gives when it starts from full four-column groups.
                For colIndex As Integer = 0 To numColumns - 1 Step 2
                    If colIndex > 0 Then
                        gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft + currY, marginTop, marginLeft + currY, marginTop + gapHeight + 1)
                    End If
                    currY += colw(colIndex).Width

                    gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft + currY, marginTop, marginLeft + currY, marginTop + gapHeight + 1)
                    currY += colw(colIndex + 1).Width
                Next
                currY = 0

                ' Draw each row
                For rowIndex = 0 To numRows - 1
                    Dim tempY As Double = page.Height.Point
                    Dim tempIndex As Double = rowIndex * 20
                    If rowIndex > 0 Then
                        gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft, marginTop + rowIndex * rowHeight, marginLeft + tableWidth, marginTop + rowIndex * rowHeight)
                    End If
                    For colIndex = 0 To numColumns - 1
                        Dim tableData = dt.Rows(rowIndex)(colIndex).ToString()
                        ' Text is placed 2 points in and 1.25 points down from the cell's top
                        ' left, in a box as wide as the column.
                        tf.DrawString(tableData, XFont, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(marginLeft + currY + 2, marginTop + rowIndex * rowHeight + 1.25, colw(colIndex).Width, rowHeight), PdfSharp.Drawing.XStringFormats.TopLeft)
                        ' Empty cells get a light gray box inset by 1 point. In the last column,
                        ' the box is widened by gapWidth so it reaches the border that tableWidth
                        ' placed further right.
                        If dt.Rows(rowIndex)(colIndex).ToString = "" Then
                            If colIndex = numColumns - 1 Then
                                gfx.DrawRectangle(PdfSharp.Drawing.XBrushes.LightGray, marginLeft + currY + 1, marginTop + rowIndex * rowHeight + 1, colw(colIndex).Width + gapWidth - 2, rowHeight - 1)
                            Else
                                gfx.DrawRectangle(PdfSharp.Drawing.XBrushes.LightGray, marginLeft + currY + 1, marginTop + rowIndex * rowHeight + 1, colw(colIndex).Width - 2, rowHeight - 1)
                            End If
                        End If
                        currY += colw(colIndex).Width
                    Next
                    currY = 0
                Next
            End If

            ' Draw the footer
            strListNotes = UserNotesTxtBx.Text.Split(vbLf)

            ' Split always returns at least one piece, so this block always runs; slots without a
            ' piece stay a single space.
            If strListNotes.Length - 1 >= 0 Then
                If strListNotes.Length > 0 Then txtline1 = strListNotes(0)
                If strListNotes.Length > 1 Then txtline2 = strListNotes(1)
                If strListNotes.Length > 2 Then txtline3 = strListNotes(2)
                If strListNotes.Length > 3 Then txtline4 = strListNotes(3)
                If strListNotes.Length > 4 Then txtline5 = strListNotes(4)
                If strListNotes.Length > 5 Then txtline6 = strListNotes(5)

                ' The heading sits 10 points below the table; the six lines start 15 points under
                ' the heading and step 10 points apart.
                gfx.DrawString("User Notes:", XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 10, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline1, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 25, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline2, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 35, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline3, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 45, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline4, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 55, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline5, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 65, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
                gfx.DrawString(txtline6, XFont1, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop + gapHeight + 75, 50, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
            End If

            ' Puts back the on-screen size saved at the start; the capture had set it to 950 by
            ' 450.
            Chart1.Width = tempSizeW
            Chart1.Height = tempSizeH

            ControlMain.SaveFD.OverwritePrompt = True

            Dim p As New SaveFileDialog
            p.Filter = "PDF File|*.pdf"
            p.Title = "Save as PDF File"
            ' Nothing is written if the dialog is cancelled. On OK the PDF is saved and its path
            ' passed to Process.Start, and a failure there is caught and shown like any other.
            If p.ShowDialog = DialogResult.OK Then
                'will save the temporary pdf file at the right location when the user clicks on a button 
                Dim pdfFileName As String = p.FileName
                document.Save(pdfFileName)
                Process.Start(pdfFileName)
            End If

            ControlMain.SaveFD.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same three filters as DrawTable, but only to tables of exactly 20 columns and
    ''' without renaming headers; other tables come back unchanged. It filters in place, which is
    ''' why PrintPage passes a copy. Declared without a type, it returns Object; a swallowed
    ''' exception makes it return Nothing.
    ''' </summary>
    Function FormatTable(dt As DataTable)

        Try
            If dt.Columns.Count = 20 Then
                Dim checked As Boolean = False
                ' This first loop (top half of code) removes data rows that are not selected for viewing in Batch settings
                For n As Integer = dt.Rows.Count - 1 To 0 Step -1
                    For i As Integer = 2 To dt.Columns.Count - 2 Step 4
                        If dt.Rows(n)(i) = "True" Then
                            checked = True
                            Exit For
                        End If
                    Next
                    If checked = False Then
                        dt.Rows.RemoveAt(n)
                    End If
                    checked = False
                Next

                Dim checked2 As Boolean = False
                ' The following loop (2nd half of code) removes batch data columns that are not selected for viewing in Batch settings
                For n As Integer = dt.Columns.Count - 2 To 2 Step -4
                    ' removes each set of four colums that hold the fours batch parameters (4-11,12-19,20-27) if the first (active variable) is off
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i)(n) = "True" Then
                            checked2 = True
                            Exit For
                        End If
                    Next
                    If checked2 = False Then
                        dt.Columns.RemoveAt(n + 1)
                        dt.Columns.RemoveAt(n)
                        dt.Columns.RemoveAt(n - 1)
                        dt.Columns.RemoveAt(n - 2)
                    End If
                    checked2 = False
                Next
                ' The final is removing all the headers in columns 2-27 that are irrelevant
                For n As Integer = dt.Columns.Count - 1 To 2 Step -4
                    dt.Columns.RemoveAt(n)
                    dt.Columns.RemoveAt(n - 1)
                Next

                Return dt

            Else
                Return dt
            End If

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Renames, filters and draws a batch table onto the given page by the same rules as DrawTable,
    ''' without chart or notes. Columns 0, 4, 8, 12 and 16 are renamed without checks, so dt needs
    ''' at least 17 columns, and dt is changed in place.
    ''' </summary>
    Sub DrawBatchTable(dt As DataTable, gfx As PdfSharp.Drawing.XGraphics, marginLeft As Double, marginTop As Double, document As PdfSharp.Pdf.PdfDocument, page As PdfSharp.Pdf.PdfPage)

        Dim XFont1 = New PdfSharp.Drawing.XFont("Microsoft Sans Serif", 8, PdfSharp.Drawing.XFontStyleEx.Regular)
        dt.Columns(0).ColumnName = " " & SetupInfoTemp.BatchCol0
        dt.Columns(4).ColumnName = " " & SetupInfoTemp.BatchCol1
        dt.Columns(8).ColumnName = " " & SetupInfoTemp.BatchCol2
        dt.Columns(12).ColumnName = " " & SetupInfoTemp.BatchCol3
        dt.Columns(16).ColumnName = " " & SetupInfoTemp.BatchCol4

        Dim checked As Boolean = False

        ' This first loop (top half of code) removes data rows that are not selected for viewing in Batch settings
        For n As Integer = dt.Rows.Count - 1 To 0 Step -1
            For i As Integer = 2 To dt.Columns.Count - 2 Step 4
                If dt.Rows(n)(i) = "True" Then
                    checked = True
                    Exit For
                End If
            Next
            If checked = False Then
                dt.Rows.RemoveAt(n)
            End If
            checked = False
        Next

        Dim checked2 As Boolean = False
        ' The following loop (2nd half of code) removes batch data columns that are not selected for viewing in Batch settings
        For n As Integer = dt.Columns.Count - 2 To 2 Step -4
            ' removes each set of four colums that hold the fours batch parameters (4-11,12-19,20-27) if the first (active variable) is off
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)(n) = "True" Then
                    checked2 = True
                    Exit For
                End If
            Next
            If checked2 = False Then
                dt.Columns.RemoveAt(n + 1)
                dt.Columns.RemoveAt(n)
                dt.Columns.RemoveAt(n - 1)
                dt.Columns.RemoveAt(n - 2)
            End If
            checked2 = False
        Next
        ' The final is removing all the headers in columns 2-27 that are irrelevant
        For n As Integer = dt.Columns.Count - 1 To 2 Step -4
            dt.Columns.RemoveAt(n)
            dt.Columns.RemoveAt(n - 1)
        Next

        ' Replaces any title the caller set on the document.
        document.Info.Title = "Datatable to PDFsharp Table Example"

        ' The gfx argument is replaced by a new XGraphics for page, so drawing goes through this
        ' one.
        gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)

        Dim XFont = New PdfSharp.Drawing.XFont("Arial", 8, PdfSharp.Drawing.XFontStyleEx.Regular)
        Dim cellFormat = New PdfSharp.Drawing.XStringFormat()
        cellFormat.LineAlignment = PdfSharp.Drawing.XLineAlignment.Center
        cellFormat.Alignment = PdfSharp.Drawing.XStringAlignment.Center
        Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(gfx)

        ' Set some constants
        Dim numColumns As Integer = dt.Columns.Count
        Dim numRows As Integer = dt.Rows.Count

        Dim colw As PdfSharp.Drawing.XSize() = New PdfSharp.Drawing.XSize(dt.Columns.Count - 1) {}
        Dim rowHeight As Double = 0
        Dim tableWidth As Double = 0


        ' Measure each column's values and find the max col width
        For colIndex = 0 To dt.Columns.Count - 1
            Dim columnTitle = dt.Columns(colIndex).ColumnName
            ' Measure the width and height of each value in the column
            Dim maxWidth As String = ""
            For rowIndex = 0 To dt.Rows.Count - 1

                Dim value As String = dt.Rows(rowIndex)(columnTitle).ToString()

                If value.Length > maxWidth.Length Then
                    maxWidth = value
                End If
                Dim tmpsize = gfx.MeasureString(maxWidth, XFont)
                Dim cellPadding As Double = 1
                tmpsize.Width += cellPadding + 3
                tmpsize.Height += cellPadding
                colw(colIndex) = tmpsize
            Next
        Next

        ' Sum the column widths to get the table width
        Dim colSpacing As Double = 1.5 'Padding each column in body table
        For colIndex As Integer = 0 To dt.Columns.Count - 1
            tableWidth += colw(colIndex).Width + 1.5
        Next

        rowHeight = colw(0).Height + 2
        Dim currY As Double = 0

        ' Draw the table headers
        Dim gapWidth As Double = dt.Columns.Count * colSpacing
        ' Local here; in DrawTable the same value also sets where the notes go.
        Dim gapHeight As Double = numRows * rowHeight
        gfx.DrawString("Batch Information Table", XFont, PdfSharp.Drawing.XBrushes.Navy, New PdfSharp.Drawing.XRect(marginLeft, marginTop - 20, page.Width.Point, page.Height.Point), PdfSharp.Drawing.XStringFormats.TopLeft)
        gfx.DrawRectangle(PdfSharp.Drawing.XPens.Black, marginLeft, marginTop, tableWidth, gapHeight + 1)

        ' Same paired column lines as DrawTable, so an even column count is needed here too.
        For colIndex As Integer = 0 To numColumns - 1 Step 2
            If colIndex > 0 Then
                gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft + currY, marginTop, marginLeft + currY, marginTop + gapHeight + 1)
            End If
            currY += colw(colIndex).Width

            gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft + currY, marginTop, marginLeft + currY, marginTop + gapHeight + 1)
            currY += colw(colIndex + 1).Width
        Next
        currY = 0

        ' Draw each row
        For rowIndex = 0 To numRows - 1
            Dim tempY As Double = page.Height.Point
            Dim tempIndex As Double = rowIndex * 20
            If rowIndex > 0 Then
                gfx.DrawLine(PdfSharp.Drawing.XPens.Black, marginLeft, marginTop + rowIndex * rowHeight, marginLeft + tableWidth, marginTop + rowIndex * rowHeight)
            End If
            For colIndex = 0 To numColumns - 1
                Dim tableData = dt.Rows(rowIndex)(colIndex).ToString()
                tf.DrawString(tableData, XFont, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(marginLeft + currY + 2, marginTop + rowIndex * rowHeight + 1.25, colw(colIndex).Width, rowHeight), PdfSharp.Drawing.XStringFormats.TopLeft)
                If dt.Rows(rowIndex)(colIndex).ToString = "" Then
                    If colIndex = numColumns - 1 Then
                        gfx.DrawRectangle(PdfSharp.Drawing.XBrushes.LightGray, marginLeft + currY + 1, marginTop + rowIndex * rowHeight + 1, colw(colIndex).Width + gapWidth - 2, rowHeight - 1)
                    Else
                        gfx.DrawRectangle(PdfSharp.Drawing.XBrushes.LightGray, marginLeft + currY + 1, marginTop + rowIndex * rowHeight + 1, colw(colIndex).Width - 2, rowHeight - 1)
                    End If
                End If
                currY += colw(colIndex).Width
            Next
            currY = 0
        Next

    End Sub


End Class

''' <summary>
''' PDFsharp 6 (Core build) finds no fonts by itself: every family the PDFs ask for ("Arial",
''' "Microsoft Sans Serif") is drawn with DejaVu Sans, regular or bold, from Debian's font folder.
''' </summary>
Public Class DejaVuFontResolver
    Implements PdfSharp.Fonts.IFontResolver
    ''' <summary>
    ''' Family and italic are ignored and only bold picks the face. The returned face name is what
    ''' PDFsharp later passes to GetFont.
    ''' </summary>
    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
        Return New PdfSharp.Fonts.FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"))
    End Function
    Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
        ' The face name becomes the file name, so DejaVuSans-Bold reads DejaVuSans-Bold.ttf from
        ' this folder. A missing file makes ReadAllBytes throw, and the export's Catch shows the
        ' message.
        Return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
    End Function
End Class
