''' <summary>
''' Loads the audit trail view: rescales controls by MainStartup's factors unless excluded, makes
''' sure the audit folder exists and shows a date-based audit file name stored back in MainStartup.
''' Each batch of added grid rows refits the grid to its columns and rows within its parent.
''' </summary>
Public Class AuditTrail
    Dim rs As New Resize


    Private Sub AuditTrail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim osInfo As Version = System.Environment.OSVersion.Version
        ' And binds tighter than Or, so scaling is skipped on OS version 6.1 or when DisplayScale
        ' is set; otherwise every control is resized to the new size.
        If Not (osInfo.Major = 6 And osInfo.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
            rs.FindAllControls(Me)
            Dim newSize As New Size(CInt(Size.Width * MainStartup.widthScale), CInt(Height * MainStartup.heightScale))
            rs.ResizeAllControls(Me, Width, Height, newSize)
            Size = newSize
        End If


        AuditGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        AuditGridView.Dock = DockStyle.None
        AuditGridView.AutoSize = True
        ' Fill replaces the AllCells mode set above, so the columns end up stretched to the grid's
        ' width.
        AuditGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        Dim date1 As Date

        'This will check that the audit trail folder for records has been created for the
        'Config file
        Dim AuditDirPath As String = ""
        Dim NewMonthFile As String = ""

        date1 = Date.Now


        ' The "M" standard format gives the culture's month-and-day pattern, followed here by the
        ' four-digit year.
        NewMonthFile = date1.ToString("M") & " " & date1.ToString("yyyy") & "  Audit Trail_csv.encrypt"

        AuditDirPath = MainStartup.AuditFolderPath
        If Not System.IO.Directory.Exists(AuditDirPath) Then
            System.IO.Directory.CreateDirectory(AuditDirPath)
        End If
        ' IsNot compares string references rather than text, so the newly built name is normally
        ' stored.
        If NewMonthFile IsNot MainStartup.AuditFileName Then
            MainStartup.AuditFileName = NewMonthFile
        End If

        AuditTrailFileLbl.Text = MainStartup.AuditFolderPath & "\" & MainStartup.AuditFileName


    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Hide()
        SaveAuditFileDialog.Dispose()
        OpenAuditFileDialog.Dispose()
    End Sub

    'Fucntion to resize the audit grid view to fit the size of the form.
    Private Sub ResizeDataGridView(ByVal grid As DataGridView)
        grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        ' Determine width required by columns
        Dim requiredWidth As Integer = 0
        For Each col As DataGridViewColumn In grid.Columns
            requiredWidth += col.Width
        Next
        If grid.DisplayedRowCount(False) < grid.Rows.Count Then
            ' Vertical scroll bar appears
            requiredWidth += System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
        End If
        ' Add a little margin
        requiredWidth += 5

        ' Determine height required by rows
        Dim requiredHeight As Integer = grid.ColumnHeadersHeight
        For r As Integer = 0 To grid.Rows.Count - 1
            requiredHeight += grid.Rows(r).Height
        Next
        If requiredWidth > grid.Parent.ClientSize.Width Then
            ' Horizontal scroll bar appears
            requiredHeight += SystemInformation.HorizontalScrollBarHeight
        End If
        ' Add a little margin
        requiredHeight += 2

        ' Width is capped 20 pixels inside the parent's client width; e.g. columns of 100 and 150
        ' with all rows shown need 255, which a 300-wide parent (limit 280) allows.
        grid.Width = Math.Min(requiredWidth, grid.Parent.ClientSize.Width - 20)
        grid.Height = requiredHeight

    End Sub

    Private Sub AuditGridView_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles AuditGridView.RowsAdded
        ResizeDataGridView(CType(sender, DataGridView))
    End Sub

End Class
