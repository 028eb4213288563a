' Lets a user pick an encrypted audit trail file, decrypt it to the temp folder, read it as CSV
' into MainStartup.AuditDataTable, and show it in AuditHistoryGridView. Search, print and export
' stay disabled until a load succeeds. Search rebuilds the grid unbound and copies in the matching
' rows of that shared table. Export decrypts a chosen file straight to a CSV path and does not
' touch the grid. Printing runs through PrintDocument1: BeginPrint resets the mRow and newpage
' fields, and each PrintPage call draws a header row and then rows from mRow onward until the page
' is full.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Drawing2D


Public Class AuditTrailHistory
    ''' <summary>
    ''' Resize helper, used only in the Load handler when the scaling condition holds.
    ''' </summary>
    Dim rs As New Utility.Resize
    ''' <summary>
    ''' Index of the next grid row to print. BeginPrint sets it to 0, and PrintPage advances it so
    ''' the following page resumes where the last one stopped.
    ''' </summary>
    Public mRow As Integer = 0
    ''' <summary>
    ''' True when the next PrintPage call must draw the column header row first. BeginPrint sets it,
    ''' and so does every page break.
    ''' </summary>
    Public newpage As Boolean = True
    ''' <summary>
    ''' Held as a field, so the same page setup dialog is reused on each print click.
    ''' </summary>
    Dim PSD As New PageSetupDialog


    Private Sub AuditTrailHistory_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim osVersion As OperatingSystem = Environment.OSVersion

        ' And binds tighter than Or, so resizing is skipped on OS version 6.1 or when DisplayScale
        ' is True. For example, version 10.0 with DisplayScale False makes the inner test False,
        ' and the form is scaled.
        If Not (osVersion.Version.Major = 6 And osVersion.Version.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then

            'Call the function for all controls to find all controls and load the Tag Values with the relative placements.
            rs.FindAllControls(Me)

            ' Scales the current size. For example, 800x600 with widthScale 1.25 and heightScale
            ' 1.5 gives 1000x900, with CInt rounding any fraction.
            Dim newFormSize As New Size(CInt(Me.Size.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))

            'Call the function for all controls to resize all controls recursively allowing for auto resizing of the form.
            'You have to give it the form, the original height, the original width, and the form name.xxx.size.
            rs.ResizeAllControls(Me, Me.Width, Me.Height, newFormSize)

            'This sizes the window to the screen.
            Me.Size = newFormSize

        End If

        AuditHistoryGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        AuditHistoryGridView.Dock = DockStyle.None
        AuditHistoryGridView.AutoSize = False

        ' These later settings are the ones in effect after load: columns fill the grid width, and
        ' the grid sizes itself to its content.
        AuditHistoryGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        AuditHistoryGridView.Dock = DockStyle.None
        AuditHistoryGridView.AutoSize = True

        ' LoadAuditBtn_Click enables these only after a file has been decrypted and bound.
        ' SearchBtn_Click reads MainStartup.AuditDataTable, which that load sets.
        SearchBtn.Enabled = False
        PrintAuditBtn.Enabled = False
        ExportBtn.Enabled = False

    End Sub

    Private Sub LoadAuditBtn_Click(sender As Object, e As EventArgs) Handles LoadAuditBtn.Click
        ' Any failure while loading is shown in a message box.
        Try
            ' Unbinding comes first because a data-bound grid does not allow its Rows collection
            ' to be cleared.
            AuditHistoryGridView.DataSource = Nothing
            AuditHistoryGridView.Rows.Clear()

            OpenAuditFileDialog.Dispose()
            ' The dialog's properties are set again on every use because ExportBtn_Click shares
            ' the same dialog and sets them too.
            OpenAuditFileDialog.InitialDirectory = MainStartup.AuditFolderPath
            OpenAuditFileDialog.Title = "Open Encrypted Audit Trail Log File"
            OpenAuditFileDialog.Filter = "ENCRYPT Files|*.encrypt"
            Dim shortFileName As String = ""

            If OpenAuditFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                shortFileName = OpenAuditFileDialog.FileName
                ' The label holds the chosen full path. PrintAuditBtn_Click uses its text as the
                ' loaded-file flag, and PrintPage prints it in the page title.
                AuditTrailFileLbl.Text = shortFileName

                Dim AuditKey As System.Byte()
                Dim AuditIV As System.Byte()

                ' The decrypted copy goes to the temp folder and keeps the encrypted file's name.
                Dim GetTempDirectory As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
                Dim FileName As String = My.Computer.FileSystem.GetName(shortFileName)
                Dim FullPath As String = My.Computer.FileSystem.CombinePath(GetTempDirectory, FileName)

                OpenAuditFileDialog.Dispose()

                If Not Directory.Exists(GetTempDirectory) Then
                    Directory.CreateDirectory(GetTempDirectory)
                End If

                ' The key and the IV are both derived from MainStartup.AuditPassword. The
                ' decrypted output is written to FullPath in the temp folder.
                AuditKey = Key.CreateKey(CType(MainStartup.AuditPassword, String))
                AuditIV = IVector.CreateIV(MainStartup.AuditPassword)
                Security.AuditEncryptOrDecryptFile(shortFileName, Path.GetFullPath(FullPath), AuditKey, AuditIV, Utility.Security.CryptoAction.ActionDecrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)

                Dim lockStatus As Boolean = False
                ' GetCsvData reads the decrypted copy by folder and file name. The resulting table
                ' is kept on MainStartup so SearchBtn_Click can filter it later.
                MainStartup.AuditDataTable = ReadData.GetCsvData(GetTempDirectory, FileName, lockStatus)

                AuditHistoryGridView.Rows.Clear()
                ' Clearing the designer columns lets the bound table generate its own. The indexes
                ' below need at least nine columns; with fewer the indexer throws, the Catch
                ' shows it, and the buttons stay as they were.
                AuditHistoryGridView.Columns.Clear()
                AuditHistoryGridView.DataSource = MainStartup.AuditDataTable
                AuditHistoryGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' The column at index 6 gets a fixed width of 200 instead of sizing to its
                ' content. SearchBtn_Click repeats this layout so the grid looks the same after a
                ' search.
                AuditHistoryGridView.Columns(6).Width = 200
                AuditHistoryGridView.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                AuditHistoryGridView.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                AuditHistoryGridView.Refresh()

                ' This is reached only when every step above succeeded, so a failed load leaves
                ' the buttons as they were.
                SearchBtn.Enabled = True
                PrintAuditBtn.Enabled = True
                ExportBtn.Enabled = True

            End If

            OpenAuditFileDialog.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Export works independently of the grid. It needs no prior load and leaves
    ''' MainStartup.AuditDataTable untouched.
    ''' </summary>
    Private Sub ExportBtn_Click(sender As Object, e As EventArgs) Handles ExportBtn.Click
        OpenAuditFileDialog.Dispose()
        OpenAuditFileDialog.InitialDirectory = MainStartup.AuditFolderPath
        OpenAuditFileDialog.Title = "Open Encrypted Audit Trail Log File"
        OpenAuditFileDialog.Filter = "ENCRYPT Files|*.encrypt"

        If OpenAuditFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim FullFileName As String = OpenAuditFileDialog.FileName

            Dim AuditKey As System.Byte()
            Dim AuditIV As System.Byte()
            Dim CSVFullFileName As String = FullFileName
            ' For example "...\Audit Trails\Log_csv.encrypt" becomes "...\CSV Audit
            ' Trails\Log.csv". Any other name gets the ".csv" extension, so the output never
            ' overwrites the file read, and every occurrence of "Audit Trails" is replaced.
            CSVFullFileName = Path.ChangeExtension(CSVFullFileName.Replace("_csv.encrypt", ".encrypt"), ".csv").Replace("Audit Trails", "CSV Audit Trails")
            ' The output folder is derived from AuditFolderPath with the same replacement. It is
            ' created before the decrypt writes into it.
            Dim CSVFilePath As String = MainStartup.AuditFolderPath.Replace("Audit Trails", "CSV Audit Trails")

            OpenAuditFileDialog.Dispose()

            If Not Directory.Exists(CSVFilePath) Then
                Directory.CreateDirectory(CSVFilePath)
            End If

            AuditKey = Key.CreateKey(CType(MainStartup.AuditPassword, String))
            AuditIV = IVector.CreateIV(MainStartup.AuditPassword)
            ' This uses the same key and IV derivation as LoadAuditBtn_Click, but it writes the
            ' plain CSV to the rewritten path instead of the temp folder.
            Security.AuditEncryptOrDecryptFile(FullFileName, Path.GetFullPath(CSVFullFileName), AuditKey, AuditIV, Utility.Security.CryptoAction.ActionDecrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)

            MessageBox.Show("Encrypted Audit Trail file exported as a CSV file!")

        End If

        OpenAuditFileDialog.Dispose()

    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click

        Me.Close()
        Me.OpenAuditFileDialog.Dispose()
        Me.PrintPreviewDialog1.Dispose()

    End Sub

    Private Sub PrintAuditBtn_Click(sender As Object, e As EventArgs) Handles PrintAuditBtn.Click

        ' LoadAuditBtn_Click replaces this label text with the chosen path, so any text other than
        ' "No File Loaded" is taken to mean a file is loaded.
        Dim AuditText As String = AuditTrailFileLbl.Text

        If Not (AuditText = "No File Loaded") Then

            PSD.AllowMargins = True
            PSD.AllowOrientation = True
            PSD.AllowPaper = True
            PSD.AllowPrinter = True
            PSD.ShowHelp = True
            PSD.ShowNetwork = True
            PSD.Document = PrintDocument1
            ' Margins are in hundredths of an inch. Because they are set before ShowDialog, the
            ' dialog opens with 25 on every side and landscape preselected each time.
            PSD.Document.DefaultPageSettings.Margins.Top = 25
            PSD.Document.DefaultPageSettings.Margins.Left = 25
            PSD.Document.DefaultPageSettings.Margins.Right = 25
            PSD.Document.DefaultPageSettings.Margins.Bottom = 25
            PSD.Document.DefaultPageSettings.Landscape = True

            PSD.ShowDialog()
            ' Showing the preview renders PrintDocument1, which raises BeginPrint once and then
            ' PrintPage once per page.
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()

        Else

            MessageBox.Show("No file is loaded, please load an Audit Trial file!")

        End If

    End Sub

    ''' <summary>
    ''' Each call draws two title lines at fixed positions. On a new page it adds a header row, then
    ''' draws rows starting at mRow. If the next row would not fit, it sets HasMorePages and
    ''' returns; otherwise it finishes with HasMorePages left False, which ends the job.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            ' LineLimit draws only lines that fit completely, and EllipsisCharacter trims overlong
            ' cell text with "…". Text is centred vertically in each cell.
            Dim StrFormat = New StringFormat(StringFormatFlags.LineLimit) With {
               .LineAlignment = StringAlignment.Center,
               .Trimming = StringTrimming.EllipsisCharacter
             }

            Dim yPos As Integer = e.MarginBounds.Top
            Dim rowHeight As Integer = 0

            Dim dataGridView1 As New DataGridView
            Dim xPos As Single = 50
            ' The titles sit at absolute positions of 25 and 50 on the page, independent of the
            ' margin bounds, which is why the table rows are pushed down by 75.
            Dim titleYPos As Single = 25
            Dim printFont As Font = New Font("Arial", 14)

            ' The print reads the on-screen grid, so cell sizes follow the display and a search
            ' prints only the filtered rows.
            dataGridView1 = AuditHistoryGridView

            e.Graphics.DrawString("ProcessView", printFont, Brushes.Navy, xPos, titleYPos, StrFormat)
            titleYPos = 50
            e.Graphics.DrawString("Audit Trail File: " + AuditTrailFileLbl.Text, printFont, Brushes.Black, xPos, titleYPos, StrFormat)

            If (newpage = True) Then
                ' Row mRow supplies only the cell sizes and visibility for the header; the text
                ' drawn is each column's header. With no rows, this index throws and the Catch
                ' ends the page after the titles.
                Dim dataGridViewRow As DataGridViewRow = dataGridView1.Rows(mRow)

                'print columns on new page
                Dim leftMargin As Integer = e.MarginBounds.Left

                'FOR EACH CELL IN THAT ROW
                For Each dataGridViewCell As DataGridViewCell In dataGridViewRow.Cells
                    If dataGridViewCell.Visible Then

                        ' Printed cells are 15 narrower than on screen and sit 75 below yPos. With
                        ' a 25 top margin and a 120x22 cell, the first header box is at y 100 and
                        ' is 105 wide and 22 high.
                        Dim cellBounds = New Rectangle(leftMargin, yPos + 75, dataGridViewCell.Size.Width - 15, dataGridViewCell.Size.Height)
                        e.Graphics.FillRectangle(Brushes.LightGray, cellBounds)
                        e.Graphics.DrawRectangle(Pens.Black, cellBounds)

                        ' The column's default alignment picks the text alignment. Right-aligned
                        ' text moves 1 left, left-aligned text moves 2 right, and centred text is
                        ' not offset. The Offset does not change Width, so the next column still
                        ' starts flush.
                        Select Case dataGridView1.Columns(dataGridViewCell.ColumnIndex).DefaultCellStyle.Alignment
                            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                StrFormat.Alignment = StringAlignment.Far
                                cellBounds.Offset(-1, 0)
                            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                StrFormat.Alignment = StringAlignment.Center
                            Case Else
                                StrFormat.Alignment = StringAlignment.Near
                                cellBounds.Offset(2, 0)
                        End Select

                        e.Graphics.DrawString(dataGridView1.Columns(dataGridViewCell.ColumnIndex).HeaderText, dataGridView1.Font, Brushes.Black, cellBounds, StrFormat)
                        ' Advancing by the printed width keeps the columns contiguous across the
                        ' page.
                        leftMargin += cellBounds.Width
                        rowHeight = Math.Max(rowHeight, cellBounds.Height)
                    End If
                Next
                yPos += rowHeight
            End If

            ' Cleared so the header row is drawn only once per page.
            newpage = False

            ' The loop starts at mRow, so a continuation page begins with the first row not yet
            ' printed.
            For Count As Integer = mRow To dataGridView1.RowCount - 1

                ' The grid's trailing new-row placeholder is not data, so printing stops when it
                ' is reached.
                If dataGridView1.Rows(Count).IsNewRow Then
                    Exit For
                End If

                Dim dataGridViewRow As DataGridViewRow = dataGridView1.Rows(Count)
                Dim leftMargin As Integer = e.MarginBounds.Left
                ' Reset for each row so rowHeight is the tallest cell of this row only, not of
                ' earlier rows.
                rowHeight = 0

                leftMargin = e.MarginBounds.Left

                For Each dataGridViewCell As DataGridViewCell In dataGridViewRow.Cells
                    If dataGridViewCell.Visible Then

                        Dim cellBounds = New Rectangle(leftMargin, yPos + 75, dataGridViewCell.Size.Width - 15, dataGridViewCell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellBounds)

                        Select Case dataGridView1.Columns(dataGridViewCell.ColumnIndex).DefaultCellStyle.Alignment
                            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                StrFormat.Alignment = StringAlignment.Far
                                cellBounds.Offset(-1, 0)
                            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                StrFormat.Alignment = StringAlignment.Center
                            Case Else
                                StrFormat.Alignment = StringAlignment.Near
                                cellBounds.Offset(2, 0)
                        End Select

                        e.Graphics.DrawString(dataGridViewCell.FormattedValue.ToString(), dataGridView1.Font, Brushes.Black, cellBounds, StrFormat)
                        leftMargin += cellBounds.Width
                        rowHeight = Math.Max(rowHeight, cellBounds.Height)
                    End If

                Next

                'If it reaches the bottom of the page, leave the loop and continue on the next page
                yPos += rowHeight
                mRow = Count + 1

                ' mRow already points past the row just drawn, so a page break resumes on the next
                ' row; the test keeps room for one more row of the same height, drawn 75 below yPos.
                If yPos + 75 + rowHeight > e.MarginBounds.Bottom Then

                    e.HasMorePages = True
                    newpage = True
                    Return
                End If

            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Resetting here lets a second rendering, such as printing from the preview window, start
        ' again at row 0 with a header.
        mRow = 0
        newpage = True

        ' The preview opens at its first page at 100 percent zoom.
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
    End Sub

    ''' <summary>
    ''' The button is enabled only after a successful load, so MainStartup.AuditDataTable is set
    ''' when this runs. The grid is rebuilt unbound with nine fixed columns, and the matching table
    ''' rows are added by value.
    ''' </summary>
    Private Sub SearchBtn_Click(sender As Object, e As EventArgs) Handles SearchBtn.Click

        ' The grid must be unbound before its columns and rows can be changed and rows can be
        ' added directly.
        AuditHistoryGridView.DataSource = Nothing
        AuditHistoryGridView.Rows.Clear()
        AuditHistoryGridView.Columns.Clear()

        Dim column1 As New DataGridViewTextBoxColumn
        column1.HeaderText = "Time Stamp"
        column1.Name = "Time Stamp"
        ' Rows.Add fills cells by position, so the order of these columns must match the column
        ' order in the table.
        AuditHistoryGridView.Columns.Insert(0, column1)
        Dim column2 As New DataGridViewTextBoxColumn
        column2.HeaderText = "Username"
        column2.Name = "User"
        AuditHistoryGridView.Columns.Insert(1, column2)
        Dim column3 As New DataGridViewTextBoxColumn
        column3.HeaderText = "Catagory"
        column3.Name = "Catagory"
        AuditHistoryGridView.Columns.Insert(2, column3)
        Dim column4 As New DataGridViewTextBoxColumn
        column4.HeaderText = "Description"
        column4.Name = "Description"
        AuditHistoryGridView.Columns.Insert(3, column4)
        Dim column5 As New DataGridViewTextBoxColumn
        column5.HeaderText = "Old Value"
        column5.Name = "Old Value"
        AuditHistoryGridView.Columns.Insert(4, column5)
        Dim column6 As New DataGridViewTextBoxColumn
        column6.HeaderText = "New Value"
        column6.Name = "New Value"
        AuditHistoryGridView.Columns.Insert(5, column6)
        Dim column7 As New DataGridViewTextBoxColumn
        column7.HeaderText = "Comments"
        column7.Name = "Comments"
        AuditHistoryGridView.Columns.Insert(6, column7)
        Dim column8 As New DataGridViewTextBoxColumn
        column8.HeaderText = "F4T Name"
        column8.Name = "F4T Name"
        AuditHistoryGridView.Columns.Insert(7, column8)
        Dim column9 As New DataGridViewTextBoxColumn
        column9.HeaderText = "Revision"
        column9.Name = "Revision"
        AuditHistoryGridView.Columns.Insert(8, column9)

        AuditHistoryGridView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(6).Width = 200
        AuditHistoryGridView.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        AuditHistoryGridView.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

        ' The test is a case-sensitive substring match: "adm" matches "admin" but not "Admin". An
        ' empty search box matches every row and restores the full table. The ElseIf chain adds
        ' each row at most once, even when several columns match.
        For Each row As DataRow In MainStartup.AuditDataTable.Rows

            If row("Time Stamp").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("User").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("Catagory").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("Description").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("Old Value").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("New Value").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("Comments").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("F4T Name").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)

            ElseIf row("Revision").ToString().Contains(SearchTxBx.Text) Then
                AuditHistoryGridView.Rows.Add(row.ItemArray)
            End If

        Next

    End Sub

End Class
