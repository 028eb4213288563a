' A data-log viewer window that starts and ends logging on the main control panel and shows a log
' file in a grid. It adds user notes to the running log, appends electronic signature rows to a
' finished CSV log and exports that log to a signed XML file. It also verifies such XML files and
' opens, decrypts and graphs saved logs. Shared state lives on the panel object ControlMain (its
' DataTimer, DataRow, HeaderRow, path fields and StoreDataTable) and on the MainStartup module,
' and the handlers set these before calling WriteData, ReadData, Security and the graph window.
' ControlMain, SetupInfoTemp, DataLogSettingsTemp and the other references are passed to
' SelectForm.Used together with the window title, and no other line in this class assigns them, so
' that call must come before they are used. Encrypted logs are written as plain CSV in a
' DataLogTemp folder under the system temp directory, and EndDataLog encrypts that copy to the
' name with "_csv.encrypt" in place of ".csv".
Imports System.IO
Imports System.Xml
Imports System.IO.Ports
Imports System.Security.Cryptography.Xml
Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' The window's Text drives several choices: it is passed to SelectForm.Used, it picks one of fifty
''' signature dialogs in SignBtn_Click, and it is handed to the graph window through
''' MainStartup.ControlMainNum.
''' </summary>
Public Class ViewData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created with the form and passed to SelectForm.Used along with the form references below.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp

    ''' <summary>
    ''' The main control panel whose timer, status label, chart, path fields and data row this
    ''' window reads and writes; in this class it receives its value only through the
    ''' SelectForm.Used calls.
    ''' </summary>
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim jq As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    ''' <summary>
    ''' Source of the EncryptCkBx, DataLogProfCkBx and DataFileFolderPath settings that decide where
    ''' logs are written and whether logging may start.
    ''' </summary>
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Public NoteStatus As Boolean = False
    Public CurrentIndex As Integer = 0
    Public SortDir As Boolean = True
    ''' <summary>
    ''' Table that the sort checkbox and VisibleChanged sort and show; the note and signing handlers
    ''' replace it with ControlMain.StoreDataTable, and Start Data Log empties it.
    ''' </summary>
    Public DataLogTable As New DataTable
    ''' <summary>
    ''' False until Load has finished, and the sort and visibility handlers do nothing while it is
    ''' False.
    ''' </summary>
    Private Isloaded As Boolean = False
    Dim rs As New Resize
    Public UserSignature As String = ""
    Public MeanofChange As String = ""
    ''' <summary>
    ''' Sizes the window for display scaling, rebinds the grid, fetches the shared references, and
    ''' then sets the button states and file label from the panel's logging state. All of this sits
    ''' in one Try with an empty Catch, so an exception part way through leaves the later steps
    ''' undone, while Isloaded is still set to True afterwards.
    ''' </summary>
    Private Sub ViewData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Detect OS version
            Dim osVersion As Version = Environment.OSVersion.Version

            ' Extra factor multiplied with MainStartup.widthScale and heightScale when the window
            ' is resized.
            Dim tempscale As Single
            Dim tempsize As Size
            ' Determine whether to disable DPI scaling based on the OS version
            If osVersion.Major = 6 And osVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then
                ' For older OS, disable scaling by not applying DPI adjustments
            Else
                'For newer OS adjust based on scale size
                tempscale = 0
                ' Example: widthScale 1.25 with TestScale 1.2 gives tempscale 0.75, so an 800
                ' pixel wide form becomes 800 × 1.25 × 0.75 = 750. With TestScale 1.5 the factor
                ' is 1 and the width becomes 1000. A widthScale of 1 or less also uses a factor of
                ' 1.
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        tempscale = 1
                    Else
                        tempscale = 0.75
                    End If
                Else
                    tempscale = 1
                End If
                'adjust the size based on scale size
                tempsize = New Size(CInt(Size.Width * MainStartup.widthScale * tempscale), CInt(Me.Height * MainStartup.heightScale * tempscale))
                'update the size 
                rs.FindAllControls(Me)
                ' Runs before Me.Size is set, so the Width and Height passed here are still the
                ' size from before scaling, paired with the new tempsize.
                rs.ResizeAllControls(Me, Me.Width, Me.Height, tempsize)
                Me.Size = tempsize 'apply main form size
            End If

            ' Clearing the columns and reassigning the same source makes the grid generate its
            ' columns again from that source, after which the widths are fitted to all cells.
            If (DataViewerDGV.DataSource IsNot Nothing) Then
                Dim gridSource As Object = DataViewerDGV.DataSource
                DataViewerDGV.Columns.Clear()
                DataViewerDGV.DataSource = Nothing
                DataViewerDGV.DataSource = gridSource
                DataViewerDGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                DataViewerDGV.Refresh()
            End If

            ' ---------- Make sure the form name, function and path are correct ---------
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                                Control, Alarm11, Alarm22,
                                FileName, Tune, DataLogSetup, Limit, Me,
                                Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                                ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                                Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' -------------- End of Used Form Setup -----------------------------------
            If MainStartup.Menus.DigitalSigCkBx = False Then
                SignBtn.Visible = False
                VerifyBtn.Visible = False
            End If
            ' With no rows there is nothing to end, so End Data Log starts out disabled; the rules
            ' below can overrule this.
            If DataViewerDGV.Rows.Count = 0 Then
                EndDataLogBtn.Enabled = False
            Else
                EndDataLogBtn.Enabled = True
            End If

            ' A non-empty DataLogFile means the panel has a log. Its path is stored in the module
            ' for other windows and is shown in the label.
            If ControlMain.DataLogFile <> "" Then
                MainStartup.DataFileNameTemp = ControlMain.DataLogFile
                If DataLogSettingsTemp.EncryptCkBx = False Then
                    ' SignBtn, ViewGraphBtn, DecryptBtn and EndDataLog all read this label, using
                    ' its extension or the "_csv.encrypt" text to tell a plain CSV from an
                    ' encrypted file.
                    FileLbl.Text = System.IO.Path.GetFullPath(ControlMain.DataLogFile)
                Else
                    ' An encrypted log is shown with its folder, as when logging started: End Data
                    ' Log writes the encrypted file there.
                    FileLbl.Text = ControlMain.DataLogFile.Replace(".csv", "_csv.encrypt")
                End If
            End If


            ' Button states come from three rules applied in turn, each later rule overriding the
            ' earlier ones. A running profile or an ON label disables Start, DataLogProfCkBx does
            ' the same, and an OFF label with an empty grid enables Start again. Example: profile
            ' used, label "OFF" and grid empty ends with Start enabled and End disabled. The label
            ' is compared with " ON " including its spaces, the exact text Start Data Log writes.
            If SetupInfoTemp.ProfileUsed Or ControlMain.EnableLbl.Text = " ON " Then
                StartDataLogBtn.Enabled = False
                EndDataLogBtn.Enabled = True
            Else
                StartDataLogBtn.Enabled = True
                EndDataLogBtn.Enabled = False
            End If

            If DataLogSettingsTemp.DataLogProfCkBx = True Then
                StartDataLogBtn.Enabled = False
                EndDataLogBtn.Enabled = True
            End If

            If ControlMain.EnableLbl.Text <> " ON " And DataViewerDGV.Rows.Count = 0 Then StartDataLogBtn.Enabled = True : EndDataLogBtn.Enabled = False
            ' The signature setting is applied again after the button rules; VerifyBtn keeps the
            ' visibility set earlier.
            If MainStartup.Menus.DigitalSigCkBx = False Then
                SignBtn.Visible = False
            Else
                SignBtn.Visible = True
            End If

            ' The progress bar is shown only while signing, and the decrypt button only after an
            ' encrypted file has been loaded.
            ProgressBar.Visible = False
            DecryptBtn.Visible = False

        Catch

        End Try
        ' Set outside the Try, so the sort and visibility handlers start working even if a step
        ' above threw.
        Isloaded = True
    End Sub

    ''' <summary>
    ''' Closes the window and then disposes both file dialogs.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
        OpenDataLogFileDialog.Dispose()
        SaveDataLogFileDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the notes field of the panel's current DataRow with "User Note: " plus the text box
    ''' contents. It then writes that row through WriteData.CreateCSVfile and rebinds the grid from
    ''' the stored table. Exceptions are shown in a message box.
    ''' </summary>
    Private Sub Note1Btn_Click_1(sender As Object, e As EventArgs) Handles Note1Btn.Click
        Try

            ' ---------- Make sure the form name, function and path are correct ---------
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp,
                            Control, Alarm11, Alarm22,
                            FileName, Tune, DataLogSetup, Limit, Me,
                            Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                            ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                            Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' -------------- End of Used Form Setup -----------------------------------

            If ControlMain.DataTimer.Enabled = True Then 'only add data if logging is active
                Dim iDataTableColCnt As Integer
                Dim iDBcolCnt As Integer
                Dim iCommentColPosition As Integer

                ' iCommentColPosition is the grid index of the "* Data Log Notes" column and is
                ' used as an index into the comma-separated DataRow, so grid columns and row
                ' fields must be in the same order. Example: DataRow "10:00,25.1,24.9," splits
                ' into four fields, and with the notes column at index 3 the fourth, empty field
                ' gets the note.
                iDataTableColCnt = DataViewerDGV.ColumnCount
                iDBcolCnt = ControlMain.SQLDataTable.Columns.Count
                iCommentColPosition = DataViewerDGV.Columns.IndexOf(DataViewerDGV.Columns("* Data Log Notes")) 'find position of comments column in datagridview
                ' Encrypted logs are written in plain form to this temp folder, and the encrypted
                ' copy is made only when logging ends.
                Dim TempDir As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")

                ' Plain logs are written where DataLogFile points. Encrypted logs go to the file
                ' of the same name inside the temp folder, so a DataLogFile ending in run.csv is
                ' written to DataLogTemp\run.csv.
                If DataLogSettingsTemp.EncryptCkBx = False Then
                    ControlMain.FullPath = System.IO.Path.GetFullPath(ControlMain.DataLogFile)
                    ControlMain.FolderPath = System.IO.Path.GetDirectoryName(ControlMain.DataLogFile)
                Else ' Get path and filename of encrypted file
                    ControlMain.FolderPath = System.IO.Path.GetFullPath(TempDir)
                    ControlMain.FullPath = ControlMain.FolderPath + "\" + System.IO.Path.GetFileName(ControlMain.DataLogFile)
                End If
                ControlMain.FileName2 = System.IO.Path.GetFileName(ControlMain.DataLogFile)


                Dim iCommentcount As Integer

                iCommentcount = iDataTableColCnt - 2

                ' Spliting the DataRow before the note is added
                Dim fields = ControlMain.DataRow.Split(","c)
                ' Check if the insertion index is within the bounds of the fields array
                If iCommentColPosition >= 0 AndAlso iCommentColPosition < fields.Length Then
                    ' Put NoteTxtBx.Text in the notes field
                    Dim updatedList As New List(Of String)(fields)
                    ' The note fills the row's field of the notes column, so the row keeps the
                    ' header's field count. If the column is missing, IndexOf returns -1 and the
                    ' message below is shown instead.
                    updatedList(iCommentColPosition) = "User Note: " & NoteTxtBx.Text

                    ' Join the updated list back into a string
                    Dim updatedString As String = String.Join(",", updatedList)

                    ' Output the updated string
                    ControlMain.DataRow = updatedString
                Else
                    ' When the notes column is missing or DataRow has fewer fields, only this
                    ' message appears, and the row is still written below without the note.
                    MessageBox.Show("Column not found or index out of range.")
                End If

                ' Passes the header row, this data row, the settings and
                ' ControlMain.StoreDataTable for the write to FullPath. The grid is rebound, the
                ' note confirmed and the text box reset only when NetworkError stays False.
                WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                ' This window's table follows StoreDataTable even after a network error, so later
                ' sorting works on the same table.
                Me.DataLogTable = ControlMain.StoreDataTable
                If ControlMain.NetworkError = False Then
                    DataLogTable = ControlMain.StoreDataTable
                    ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    MessageBox.Show("Note Added to Data Log")
                    NoteTxtBx.Text = "Enter Text To Add To The Data Log File Here"
                    DataViewerDGV.Refresh()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


    ''' <summary>
    ''' Appends an electronic signature block to a finished CSV log and then exports the log to a
    ''' signed XML file. It runs only when the label shows a .csv file and the last notes cell in
    ''' the grid reads "End of Datalog File" or "End of Digital Signature", so a log can be signed
    ''' again after an earlier block. Acceptance comes from the chosen dialog, and the user and
    ''' meaning of change come from MainStartup.
    ''' </summary>
    Private Sub SignBtn_Click(sender As Object, e As EventArgs) Handles SignBtn.Click

        'Find the value for note comments in the data grid view and test for end of file comment and if XML signature is complete.
        Dim iDataGridcommentrow = DataViewerDGV.Rows.Count - 1 'set row pos for end of file comment detection
        Dim iColCount As Integer = DataViewerDGV.ColumnCount
        ' Gets one comma for each column before the notes column, so each signature line prefixed
        ' with it lands in the notes field of its CSV row.
        Dim iColSkip As String = ""
        Dim TempDir As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")

        'Get note from electronic signature note form.
        Dim ElectronicSignature As New ElectronicSignature
        ' The window title picks one of fifty preset signature dialogs, with "View Data 1" using
        ' IElectronicSignature1 and so on; any other title keeps the new dialog created above.
        Select Case Me.Text
            Case "View Data 1"
                IElectronicSignature1.Text = "Electronic Signature 1"
                ElectronicSignature = IElectronicSignature1
            Case "View Data 2"
                IElectronicSignature2.Text = "Electronic Signature 2"
                ElectronicSignature = IElectronicSignature2
            Case "View Data 3"
                IElectronicSignature3.Text = "Electronic Signature 3"
                ElectronicSignature = IElectronicSignature3
            Case "View Data 4"
                IElectronicSignature4.Text = "Electronic Signature 4"
                ElectronicSignature = IElectronicSignature4
            Case "View Data 5"
                IElectronicSignature5.Text = "Electronic Signature 5"
                ElectronicSignature = IElectronicSignature5
            Case "View Data 6"
                IElectronicSignature6.Text = "ElectronicSignature 6"
                ElectronicSignature = IElectronicSignature6
            Case "View Data 7"
                IElectronicSignature7.Text = "Electronic Signature 7"
                ElectronicSignature = IElectronicSignature7
            Case "View Data 8"
                IElectronicSignature8.Text = "Electronic Signature 8"
                ElectronicSignature = IElectronicSignature8
            Case "View Data 9"
                IElectronicSignature9.Text = "Electronic Signature 9"
                ElectronicSignature = IElectronicSignature9
            Case "View Data 10"
                IElectronicSignature10.Text = "Electronic Signature 10"
                ElectronicSignature = IElectronicSignature10
            Case "View Data 11"
                IElectronicSignature11.Text = "Electronic Signature 11"
                ElectronicSignature = IElectronicSignature11
            Case "View Data 12"
                IElectronicSignature12.Text = "Electronic Signature 12"
                ElectronicSignature = IElectronicSignature12
            Case "View Data 13"
                IElectronicSignature13.Text = "Electronic Signature 13"
                ElectronicSignature = IElectronicSignature13
            Case "View Data 14"
                IElectronicSignature14.Text = "Electronic Signature 14"
                ElectronicSignature = IElectronicSignature14
            Case "View Data 15"
                IElectronicSignature15.Text = "Electronic Signature 15"
                ElectronicSignature = IElectronicSignature15
            Case "View Data 16"
                IElectronicSignature16.Text = "Electronic Signature 16"
                ElectronicSignature = IElectronicSignature16
            Case "View Data 17"
                IElectronicSignature17.Text = "Electronic Signature 17"
                ElectronicSignature = IElectronicSignature17
            Case "View Data 18"
                IElectronicSignature18.Text = "Electronic Signature 18"
                ElectronicSignature = IElectronicSignature18
            Case "View Data 19"
                IElectronicSignature19.Text = "Electronic Signature 19"
                ElectronicSignature = IElectronicSignature19
            Case "View Data 20"
                IElectronicSignature20.Text = "Electronic Signature 20"
                ElectronicSignature = IElectronicSignature20
            Case "View Data 21"
                IElectronicSignature21.Text = "Electronic Signature 21"
                ElectronicSignature = IElectronicSignature21
            Case "View Data 22"
                IElectronicSignature22.Text = "Electronic Signature 22"
                ElectronicSignature = IElectronicSignature22
            Case "View Data 23"
                IElectronicSignature23.Text = "Electronic Signature 23"
                ElectronicSignature = IElectronicSignature23
            Case "View Data 24"
                IElectronicSignature24.Text = "Electronic Signature 24"
                ElectronicSignature = IElectronicSignature24
            Case "View Data 25"
                IElectronicSignature25.Text = "Electronic Signature 25"
                ElectronicSignature = IElectronicSignature25
            Case "View Data 26"
                IElectronicSignature26.Text = "Electronic Signature 26"
                ElectronicSignature = IElectronicSignature26
            Case "View Data 27"
                IElectronicSignature27.Text = "Electronic Signature 27"
                ElectronicSignature = IElectronicSignature27
            Case "View Data 28"
                IElectronicSignature28.Text = "Electronic Signature 28"
                ElectronicSignature = IElectronicSignature28
            Case "View Data 29"
                IElectronicSignature29.Text = "Electronic Signature 29"
                ElectronicSignature = IElectronicSignature29
            Case "View Data 30"
                IElectronicSignature30.Text = "Electronic Signature 30"
                ElectronicSignature = IElectronicSignature30
            Case "View Data 31"
                IElectronicSignature31.Text = "Electronic Signature 31"
                ElectronicSignature = IElectronicSignature31
            Case "View Data 32"
                IElectronicSignature32.Text = "Electronic Signature 32"
                ElectronicSignature = IElectronicSignature32
            Case "View Data 33"
                IElectronicSignature33.Text = "Electronic Signature 33"
                ElectronicSignature = IElectronicSignature33
            Case "View Data 34"
                IElectronicSignature34.Text = "Electronic Signature 34"
                ElectronicSignature = IElectronicSignature34
            Case "View Data 35"
                IElectronicSignature35.Text = "Electronic Signature 35"
                ElectronicSignature = IElectronicSignature35
            Case "View Data 36"
                IElectronicSignature36.Text = "Electronic Signature 36"
                ElectronicSignature = IElectronicSignature36
            Case "View Data 37"
                IElectronicSignature37.Text = "Electronic Signature 37"
                ElectronicSignature = IElectronicSignature37
            Case "View Data 38"
                IElectronicSignature38.Text = "Electronic Signature 38"
                ElectronicSignature = IElectronicSignature38
            Case "View Data 39"
                IElectronicSignature39.Text = "Electronic Signature 39"
                ElectronicSignature = IElectronicSignature39
            Case "View Data 40"
                IElectronicSignature40.Text = "Electronic Signature 40"
                ElectronicSignature = IElectronicSignature40
            Case "View Data 41"
                IElectronicSignature41.Text = "Electronic Signature 41"
                ElectronicSignature = IElectronicSignature41
            Case "View Data 42"
                IElectronicSignature42.Text = "Electronic Signature 42"
                ElectronicSignature = IElectronicSignature42
            Case "View Data 43"
                IElectronicSignature43.Text = "Electronic Signature 43"
                ElectronicSignature = IElectronicSignature43
            Case "View Data 44"
                IElectronicSignature44.Text = "Electronic Signature 44"
                ElectronicSignature = IElectronicSignature44
            Case "View Data 45"
                IElectronicSignature45.Text = "Electronic Signature 45"
                ElectronicSignature = IElectronicSignature45
            Case "View Data 46"
                IElectronicSignature46.Text = "Electronic Signature 46"
                ElectronicSignature = IElectronicSignature46
            Case "View Data 47"
                IElectronicSignature47.Text = "Electronic Signature 47"
                ElectronicSignature = IElectronicSignature47
            Case "View Data 48"
                IElectronicSignature48.Text = "Electronic Signature 48"
                ElectronicSignature = IElectronicSignature48
            Case "View Data 49"
                IElectronicSignature49.Text = "Electronic Signature 49"
                ElectronicSignature = IElectronicSignature49
            Case "View Data 50"
                IElectronicSignature50.Text = "Electronic Signature 50"
                ElectronicSignature = IElectronicSignature50
        End Select


        If Path.GetExtension(FileLbl.Text) = ".csv" Then
            ' The >= 0 test guards an empty grid and the IsNot Nothing test guards an empty cell
            ' before ToString; the grid must have a "* Data Log Notes" column for this lookup.
            If iDataGridcommentrow >= 0 AndAlso DataViewerDGV.Item("* Data Log Notes", iDataGridcommentrow).Value IsNot Nothing AndAlso (DataViewerDGV.Item("* Data Log Notes", iDataGridcommentrow).Value.ToString = "End of Datalog File" Or DataViewerDGV.Item("* Data Log Notes", iDataGridcommentrow).Value.ToString = "End of Digital Signature") Then 'Check if data log is done logging and XML is not already signed

                ' Nothing is written unless the dialog returns OK; a cancelled dialog is only
                ' closed and disposed below.
                If ElectronicSignature.ShowDialog() = DialogResult.OK Then
                    'Find the folder path and filename of the encrypted file
                    TempDir = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")
                    ' FolderPath, FullPath and FileName2 are rebuilt from the label, so the
                    ' signature rows go to the file being viewed rather than to the panel's
                    ' current log.
                    If Path.GetExtension(FileLbl.Text.ToString) = ".csv" Then
                        ControlMain.FolderPath = System.IO.Path.GetDirectoryName(FileLbl.Text.ToString)
                        ControlMain.FullPath = ControlMain.FolderPath + "\" + System.IO.Path.GetFileName(FileLbl.Text.ToString)
                    Else
                        ControlMain.FolderPath = System.IO.Path.GetFullPath(TempDir)
                        ControlMain.FullPath = ControlMain.FolderPath + "\" + System.IO.Path.GetFileName(FileLbl.Text.ToString.Replace("_csv.encrypt", ".csv"))
                    End If
                    ControlMain.FileName2 = System.IO.Path.GetFileName(FileLbl.Text.ToString.Replace("_csv.encrypt", ".csv"))

                    ' Example: if "* Data Log Notes" is the fourth column, three commas are
                    ' collected. If no column has that header, one comma per column is collected.
                    For Each column As DataGridViewColumn In DataViewerDGV.Columns 'check and find column id of notes 
                        If column.HeaderText = "* Data Log Notes" Then Exit For
                        iColSkip = iColSkip & ","
                    Next

                    Dim strAcceptance As String = ""
                    If ElectronicSignature.AcceptRBtn.Checked = True Then
                        strAcceptance = "Acceptance: Document Accepted "
                    Else
                        strAcceptance = "Acceptance: Document Rejected "
                    End If
                    'Get data from the file
                    ReadData.GetCsvData(DataLogSettingsTemp.DataFileFolderPath, ControlMain.FileName2, ControlMain.NetworkError)
                    ' The first write below passes an empty DataRow. The signature lines then
                    ' follow one per CreateCSVfile call, and each call rebinds the grid from
                    ' StoreDataTable when NetworkError is False.
                    ControlMain.DataRow = ""

                    ' Reads the file at FolderPath\FileName2 into DataLogTable before anything is
                    ' appended.
                    DataLogTable = ReadData.GetCsvData(ControlMain.FolderPath, ControlMain.FileName2, ControlMain.NetworkError)
                    'add comment and signature to file
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If

                    ' Rows are appended in this order: heading, user, signing time, acceptance,
                    ' meaning of change, and the "End of Digital Signature" marker. That marker is
                    ' one of the two end texts the check above accepts, which is what allows a
                    ' repeat signing.
                    ControlMain.DataRow = iColSkip & "Digital Signature:"
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If
                    ' The user and meaning come from MainStartup, not from this window's
                    ' UserSignature and MeanofChange fields.
                    ControlMain.DataRow = iColSkip & "User: " & MainStartup.UserSignature
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If
                    ' DateTime.Now.ToString() uses the current culture's format, so the
                    ' signing-time text depends on the machine's settings.
                    ControlMain.DataRow = iColSkip & " Signature Signing Time: " & DateTime.Now.ToString()
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If

                    ControlMain.DataRow = iColSkip & strAcceptance
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If

                    ControlMain.DataRow = iColSkip & "Meaning of change: " & MainStartup.MeanofChange
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If

                    ControlMain.DataRow = iColSkip & "End of Digital Signature"
                    WriteData.CreateCSVfile(ControlMain.BackupPath, ControlMain.FullPath, ControlMain.HeaderRow, ControlMain.DataRow, DataLogSettingsTemp, ControlMain.StoreDataTable, Me, True, True, Nothing)
                    DataLogTable = ControlMain.StoreDataTable
                    If ControlMain.NetworkError = False Then
                        DataLogTable = ControlMain.StoreDataTable
                        ReadData.Bind_Grid_DataLogTable(DataLogTable, Me)
                    End If
                    ' The progress bar is shown for the XML conversion and signing steps and
                    ' hidden again after them.
                    DataViewerDGV.Refresh()
                    ProgressBar.Visible = True
                    ProgressBar.Value = 0

                    'Create XML File
                    Dim XMLFile As String = FileLbl.Text.ToString.Replace("_csv.encrypt", "_csv_signed.xml").Replace(".csv", "_csv_signed.xml")
                    ' Signed XML files go to ProcessView\Signed Data Log Files under the common
                    ' application data folder, which is created if missing. The file name is the
                    ' label's file name with "_csv.encrypt" or ".csv" replaced by
                    ' "_csv_signed.xml", so run.csv becomes run_csv_signed.xml.
                    Dim XMLFilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Signed Data Log Files")
                    If Not Directory.Exists(XMLFilePath) Then
                        Directory.CreateDirectory(XMLFilePath)
                    End If
                    ' This local FileName hides the class field of the same name inside this
                    ' block.
                    Dim FileName = My.Computer.FileSystem.GetName(XMLFile)
                    Dim FinalPath As String = Path.Combine(XMLFilePath, FileName)
                    ' The CSV at FullPath, which now ends with the signature rows, is passed for
                    ' conversion to FinalPath. That XML file is then passed with the progress bar
                    ' to Sign.AndCreateSignedXMLFile.
                    ConvertCSVto.Xml(ControlMain.FullPath, "Data Log", ","c, FinalPath, Nothing)

                    'Add the digital signature to XML file
                    Sign.AndCreateSignedXMLFile(ProgressBar, FinalPath)
                    ProgressBar.Value = 0
                    ProgressBar.Visible = False
                    ' The audit entry is added only after the XML steps return.
                    AddAudit.Controller(ControlMain, "", "", "Digital Signature added to file", SetupInfoTemp, DataLogSettingsTemp)
                    MessageBox.Show("Digital Signature added to the file!")
                End If

                ' Runs whether or not OK was chosen.
                ElectronicSignature.Close()
                ElectronicSignature.Dispose()

            Else
                ' Also shown when the last notes cell is empty or holds any other text.
                MessageBox.Show("File cannot be signed while datalogging, please wait until datalog is finished logging!")

            End If
        Else
            MessageBox.Show("Electronic Signatures can only be added to CSV files not encrypted files, please load a CSV file to be signed!")
        End If


    End Sub

    ''' <summary>
    ''' Opens the graph window for the log in the grid once that log has finished. It copies the
    ''' panel's chart axis titles and scales, the profile name and the file names into MainStartup.
    ''' An encrypted log is first decrypted to the temp folder. All exceptions are swallowed by the
    ''' outer empty Catch.
    ''' </summary>
    Private Sub ViewGraphBtn_Click(sender As Object, e As EventArgs) Handles ViewGraphBtn.Click
        Try

            MainStartup.UserNotes2 = ControlMain.UserNotes2
            MainStartup.ManualDataView = True

            ' Close any open forms if necessary
            If Application.OpenForms().OfType(Of DataView).Any Then
                ' The graph window's default instance is closed before the shared values are reset
                ' and it is shown again.
                DataView1.Close()
            End If

            If DataViewerDGV.Rows.Count > 0 Then
                Dim iEndFlag As String = ""
                Dim iEndRow As Integer = 0
                Dim iLastCol As Integer

                ' Identify the last column in the DataGridView
                iLastCol = DataViewerDGV.Columns.Count - 1
                ' The end marker is read from row iEndRow - 1, the second-to-last grid row, in the
                ' notes column. With a single row that index is -1 and the lookup throws into the
                ' outer Catch, so nothing opens.
                iEndRow = DataViewerDGV.Rows.Count - 1

                MainStartup.DataFileNameTemp = ControlMain.DataLogFile

                ' Search for the "End of Datalog File" marker in the DataGridView rows
                For i As Integer = 0 To DataViewerDGV.Columns.Count - 1
                    If DataViewerDGV.Columns(i).Name = "* Data Log Notes" Then
                        If DataViewerDGV.Rows(iEndRow - 1).Cells(i).Value IsNot DBNull.Value Then
                            ' Matching below uses Contains, so any notes text that includes "End
                            ' of Datalog File" counts as finished.
                            iEndFlag = DataViewerDGV.Rows(iEndRow - 1).Cells(i).Value
                            Exit For
                        End If
                    End If
                Next

                ' Check if the "End of Datalog File" marker is present
                If iEndFlag.Contains("End of Datalog File") Then
                    'Show the data
                    MainStartup.ViewGraphFlag = True
                    MainStartup.ViewGraphFlag2 = True
                    MainStartup.PrintFlag = True

                    ' Set axis and scaling information in MainStartup module
                    MainStartup.YAxisName = ControlMain.Chart1.ChartAreas(0).AxisY.Title
                    ' The secondary axis title is copied only when AxisY2 is enabled and is
                    ' otherwise left empty; its scale limits are copied either way.
                    If ControlMain.Chart1.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True Then
                        MainStartup.YAxisName2 = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
                    Else
                        MainStartup.YAxisName2 = ""
                    End If
                    MainStartup.YaxisScaleHigh = ControlMain.Chart1.ChartAreas(0).AxisY.Maximum
                    MainStartup.YaxisScaleLow = ControlMain.Chart1.ChartAreas(0).AxisY.Minimum
                    MainStartup.YaxisScaleHigh = ControlMain.Chart1.ChartAreas(0).AxisY.Maximum
                    MainStartup.Y1ScaleMax = ControlMain.Chart1.ChartAreas(0).AxisY.Maximum
                    MainStartup.Y1ScaleMin = ControlMain.Chart1.ChartAreas(0).AxisY.Minimum
                    MainStartup.Y2ScaleMax = ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum
                    MainStartup.Y2ScaleMin = ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum

                    ' Assign the profile name from the control panel
                    MainStartup.ProfileName = ControlMain.ProfileCmBx.SelectedItem

                    ' Handle encrypted file decryption if necessary
                    If FileLbl.Text.Contains(".encrypt") Then
                        ' Get the filename associated with the text box
                        Dim textFileLname As String = FileLbl.Text.ToString

                        ' Find the folder path and filename of the encrypted file
                        Dim strTempDir As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")
                        ' The selected encrypted log is decrypted into DataLogTemp under its name
                        ' with ".csv" in place of "_csv.encrypt", and the graph window is pointed
                        ' at that plain copy.
                        Dim bytKey As Byte()
                        Dim bytIV As Byte()
                        Dim strName As String = My.Computer.FileSystem.GetName(textFileLname)
                        Dim strTempFile As String = My.Computer.FileSystem.CombinePath(strTempDir, strName)
                        Dim strDecryptedFileName As String = (strTempFile.Replace("_csv.encrypt", ".csv"))
                        Dim strFilePath As String
                        Dim strEncryptFileName As String


                        strFilePath = textFileLname
                        strEncryptFileName = System.IO.Path.GetFullPath(strDecryptedFileName)
                        ' Key and IV both come from MainStartup.AuditPassword, the same password
                        ' EndDataLog uses to encrypt, so decryption needs it unchanged.
                        bytKey = Key.CreateKey(MainStartup.AuditPassword)
                        bytIV = IVector.CreateIV(MainStartup.AuditPassword)
                        Security.EncryptOrDecryptFile(strFilePath, strEncryptFileName, bytKey, bytIV, Security.CryptoAction.ActionDecrypt, ControlMain, False)
                        ' For an encrypted log, DataFileNameTemp names the decrypted copy; for a
                        ' plain log the line below sets it to the label text instead.
                        MainStartup.DataFileNameTemp = strTempFile.Replace("_csv.encrypt", ".csv")

                    End If

                    ' Store the filename of text box in a variable for other forms
                    MainStartup.ViewDataFile = FileLbl.Text
                    If Not FileLbl.Text.Contains(".encrypt") Then MainStartup.DataFileNameTemp = FileLbl.Text

                    ' Open DataView1
                    Try
                        ' ControlMainNum receives this window's title, such as "View Data 2".
                        MainStartup.ControlMainNum = Me.Text
                        DataView1.Show()
                    Catch

                    End Try
                Else
                    ' Show error message if the end of the data log file has not been detected
                    MessageBox.Show("Cannot display a graph since the data is still being logged and has not finished logging data!")
                End If
            Else
                ' If the DataGridView has no rows, show error message
                MessageBox.Show("Cannot display a graph since the Data Log File Viewer has no data!")
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a saved CSV or encrypted log and shows it in the grid. An encrypted file
    ''' is decrypted into DataLogTemp with a key and IV from MainStartup.AuditPassword and read from
    ''' there, while a plain file is read where it is. The result goes into ControlMain.DataLogTable
    ''' and is bound directly. Hiding and showing the window again makes VisibleChanged bind this
    ''' window's DataLogTable in its place.
    ''' </summary>
    Private Sub LoadDataBtn_Click(sender As Object, e As EventArgs) Handles LoadDataBtn.Click
        Try
            DataViewerDGV.DataSource = Nothing
            DataViewerDGV.Rows.Clear()
            OpenDataLogFileDialog.Dispose()
            'Set the filter and flags for opening data logging files
            If ControlMain.DataLogFile <> "" Then
                ' The dialog starts in the folder of the panel's current log, or in
                ' ProcessView\Data Log Files under common application data when no log is set.
                OpenDataLogFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(ControlMain.DataLogFile))
            Else
                OpenDataLogFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ProcessView\Data Log Files"
            End If

            OpenDataLogFileDialog.Title = "Open Data Log File"
            ' Filter index 1 lists .csv files and index 2 lists .encrypt files.
            OpenDataLogFileDialog.Filter = "CSV Files (*.csv)|*.csv|ENCRYPT Files (*.encrypt) |*.encrypt"
            OpenDataLogFileDialog.FileName = ""
            Dim FilePath As String = ""


            ' Load filename into object and display then populate datagrid view with data log file
            ' Open the File Dialog
            If OpenDataLogFileDialog.ShowDialog() = DialogResult.OK Then
                FilePath = OpenDataLogFileDialog.FileName
                FileLbl.Text = FilePath ' Set the filename of the text box

                ' The test uses Contains, so any chosen path with ".encrypt" anywhere in it goes
                ' through decryption.
                If FilePath.Contains(".encrypt") Then

                    DecryptBtn.Visible = True
                    'Find the folder path and filename of the encrypted file
                    Dim strTempDir As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")
                    Dim bytKey As Byte()
                    Dim bytIHV As Byte()
                    Dim strName As String = My.Computer.FileSystem.GetName(FilePath)
                    Dim strTempFile As String = My.Computer.FileSystem.CombinePath(strTempDir, strName)
                    ' Example: a chosen run_csv.encrypt decrypts to DataLogTemp\run.csv, and
                    ' strName is changed the same way below so GetCsvData reads that copy.
                    Dim strDecryptedFileName As String = (strTempFile.Replace("_csv.encrypt", ".csv"))
                    Dim strFilePath As String
                    Dim strEncryptFileName As String

                    OpenDataLogFileDialog.Dispose()

                    strFilePath = FilePath
                    strEncryptFileName = System.IO.Path.GetFullPath(strDecryptedFileName)
                    bytKey = Key.CreateKey(MainStartup.AuditPassword)
                    bytIHV = IVector.CreateIV(MainStartup.AuditPassword)
                    Security.EncryptOrDecryptFile(strFilePath, strEncryptFileName, bytKey, bytIHV, Security.CryptoAction.ActionDecrypt, ControlMain, False)
                    strName = strName.Replace("_csv.encrypt", ".csv")
                    ControlMain.DataLogTable = ReadData.GetCsvData(strTempDir, strName, ControlMain.NetworkError)
                Else
                    ControlMain.DataLogTable = ReadData.GetCsvData(System.IO.Path.GetDirectoryName(FileLbl.Text.ToString), System.IO.Path.GetFileName(FileLbl.Text.ToString), ControlMain.NetworkError)
                End If

                ' Rows are cleared while DataSource is Nothing, and the columns are dropped so the
                ' new binding builds them from the table's columns.
                DataViewerDGV.Rows.Clear()

                DataViewerDGV.Columns.Clear()
                DataViewerDGV.DataSource = ControlMain.DataLogTable
                ' Assumes one grid column per table column after binding, and gives each of them
                ' AllCells sizing.
                For i As Integer = 0 To ControlMain.DataLogTable.Columns.Count - 1
                    DataViewerDGV.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Next
                If ControlMain.NetworkError = False Then DataViewerDGV.Refresh()

            End If
            OpenDataLogFileDialog.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Starts logging on the panel. It clears the grid and table, saves the data file settings,
    ''' builds the header row when the timer is off, switches the panel status to ON, shows the
    ''' target file and enables the panel's DataTimer. It does not start when DataFileFolderPath is
    ''' Nothing.
    ''' </summary>
    Private Sub StartDataLogBtn_Click(sender As Object, e As EventArgs) Handles StartDataLogBtn.Click

        Try
            If Not DataLogSettingsTemp.DataFileFolderPath Is Nothing Then

                DataViewerDGV.DataSource = Nothing
                DataLogTable.Clear()
                DataLogTable.Columns.Clear()
                DataViewerDGV.Rows.Clear()
                DataViewerDGV.Columns.Clear()
                DataViewerDGV.Refresh()
                CreateDataFile.Save(DataLogSetup, ControlMain, SetupInfoTemp, DataLogSettingsTemp)

                ' Build.HeaderRow runs only while the timer is off. When logging is already
                ' running, only the message is shown and the steps below still run.
                If ControlMain.DataTimer.Enabled = False Then  'only save header if logging is not active.
                    If Build.HeaderRow(ControlMain, DataLogSettingsTemp, Alarm11, Limit, SetupInfoTemp, DataLogSetup) Then
                    End If
                Else
                    MessageBox.Show("Data is already logging, no parameters will be saved while logging!")
                End If

                ' The indicators are set to ON before the DataRow check below, which sets them
                ' back to OFF if the check fails.
                ControlMain.EnableLbl.Text = " ON "
                ControlMain.EnableLbl.ForeColor = System.Drawing.Color.Green
                ControlMain.EnableLbl.BackColor = Color.Transparent
                ControlMain.DataLogOffPxBx.Visible = False
                ControlMain.DataLogPxBx.Visible = True
                MainStartup.LoginFlag = True

                ' Encrypted logs are shown under the encrypted name, and EndDataLog later reads
                ' this label as its encryption target.
                If DataLogSettingsTemp.EncryptCkBx = False Then  ' display the location to log the file on view screen.
                    FileLbl.Text = ControlMain.DataLogFile
                Else
                    FileLbl.Text = ControlMain.DataLogFile.Replace(".csv", "_csv.encrypt")
                End If

                ' The timer starts only when DataLogFile is set and DataRow is longer than 2
                ' characters. Otherwise the logging indicators are set back to off.
                If ControlMain.DataLogFile IsNot Nothing AndAlso ControlMain.DataRow IsNot Nothing AndAlso ControlMain.DataRow.Length > 2 Then
                    ControlMain.DataTimer.Enabled = True
                Else
                    MessageBox.Show("Data File or Data Error!")
                    ControlMain.EnableLbl.Text = "OFF"
                    ControlMain.EnableLbl.ForeColor = System.Drawing.Color.Gray
                    ControlMain.DataLogOffPxBx.Visible = True
                    ControlMain.DataLogPxBx.Visible = False
                    Exit Sub
                End If
                StartDataLogBtn.Enabled = False
                EndDataLogBtn.Enabled = True
                ' The audit entry names the file logging started to.
                AddAudit.Controller(ControlMain, "", "", "Data Logging Started to File: " & ControlMain.DataLogFile, SetupInfoTemp, DataLogSettingsTemp)
            Else
                MessageBox.Show("Datalog folder path not found, please select the Data Log Setup menu" & "and save settings before trying to start datalogging!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes this window's shared references to EndDataLog.
    ''' </summary>
    Private Sub EndDataLogBtn_Click(sender As Object, e As EventArgs) Handles EndDataLogBtn.Click
        EndDataLog(ControlMain, SetupInfoTemp, DataLogSetup, DataLogSettingsTemp)
    End Sub

    ''' <summary>
    ''' Ends the log as End Data Log does. The panel also calls it at a profile's end when logging
    ''' starts and stops with the profile, with its own objects, as this window may never have
    ''' been opened.
    ''' </summary>
    Public Sub EndDataLog(ControlMain As Main1, SetupInfoTemp As SetupInfo, DataLogSetup As DataLogSetup, DataLogSettingsTemp As DataLogSettings)
        ' Work is done only while the panel's DataTimer is on. In that case the audit entry comes
        ' first, then the timer stops, the panel indicators switch to OFF and AppendData.Write is
        ' called. The button, label and note changes act on this window's own controls, whichever
        ' objects the caller passes in.
        Try
            If ControlMain.DataTimer.Enabled = True Then
                AddAudit.Controller(ControlMain, "", "", "Data Logging Disabled", SetupInfoTemp, DataLogSettingsTemp)
                ControlMain.DataTimer.Enabled = False
                ControlMain.EnableLbl.BackColor = Color.Transparent
                ControlMain.EnableLbl.Text = "OFF"
                ControlMain.EnableLbl.ForeColor = System.Drawing.Color.Gray
                ControlMain.DataLogOffPxBx.Visible = True
                ControlMain.DataLogPxBx.Visible = False

                StartDataLogBtn.Enabled = True

                ' Runs after the timer has been stopped and before the encryption step below.
                AppendData.Write(ControlMain, SetupInfoTemp, Me, DataLogSetup, DataLogSettingsTemp)

                EndDataLogBtn.Enabled = False
                StartDataLogBtn.Enabled = True
                Dim iRowCount As Integer = ControlMain.SQLDataTable.Rows.Count

                ' Handle encrypted files
                If DataLogSettingsTemp.EncryptCkBx = True Then

                    ' For encrypted logging, the plain copy DataLogTemp\<name of DataLogFile> is
                    ' encrypted to the path in FileLbl.Text with a key and IV from
                    ' MainStartup.AuditPassword. The label therefore has to hold the
                    ' "_csv.encrypt" name set by Load or Start Data Log.
                    Dim strPassword As String = MainStartup.AuditPassword
                    Dim strFileToDecrypt As String = ""
                    Dim strTempDir As String = My.Computer.FileSystem.CombinePath(My.Computer.FileSystem.SpecialDirectories.Temp, "DataLogTemp")
                    Dim strTempFile As String = strTempDir + "\" + System.IO.Path.GetFileName(ControlMain.DataLogFile)
                    Dim iIndex As Integer = 0
                    Dim bytKey As Byte()
                    Dim bytIHV As Byte()

                    ControlMain.strFileToEncrypt = strTempFile


                    ' Loop through each backslash in the string
                    While ControlMain.strFileToEncrypt.IndexOf("\"c, iIndex) <> -1
                        ' Leaves iIndex one past the last backslash: for "a\b\c.csv" the loop
                        ' finds backslashes at 1 and 3 and ends with iIndex = 4, the start of the
                        ' file name.
                        iIndex = ControlMain.strFileToEncrypt.IndexOf("\"c, iIndex) + 1
                    End While
                    ' strOutputEncrypt keeps only the file name of the temp copy.
                    ControlMain.strOutputEncrypt = IO.Path.GetFileName(ControlMain.strFileToEncrypt)
                    strFileToDecrypt = FileLbl.Text
                    ControlMain.strFileToDecrypt = strFileToDecrypt
                    bytKey = Key.CreateKey(strPassword)
                    bytIHV = IVector.CreateIV(strPassword)
                    Security.EncryptOrDecryptFile(ControlMain.strFileToEncrypt, strFileToDecrypt, bytKey, bytIHV, Security.CryptoAction.ActionEncrypt, ControlMain, True)
                    ' After the encrypted file is made, the note button and box on this window are
                    ' disabled.
                    Note1Btn.Enabled = False
                    NoteTxtBx.Enabled = False
                End If
            Else
                ' Without a running timer, only the panel indicators are reset to OFF and nothing
                ' is written.
                ControlMain.EnableLbl.BackColor = Color.Transparent
                ControlMain.EnableLbl.Text = "OFF"
                ControlMain.EnableLbl.ForeColor = System.Drawing.Color.Gray
                ControlMain.DataLogOffPxBx.Visible = True
                ControlMain.DataLogPxBx.Visible = False
                MessageBox.Show("Data Logging is not active!")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Decrypts the encrypted log named in the label into a CSV beside it, so
    ''' folder\run_csv.encrypt becomes folder\run.csv. The key and IV come from
    ''' MainStartup.AuditPassword. There is no Try around this handler.
    ''' </summary>
    Private Sub DecryptBtn_Click(sender As Object, e As EventArgs) Handles DecryptBtn.Click
        'Find the folder path and filename of the encrypted file

        Dim strTempDir As String = My.Computer.FileSystem.GetParentPath(FileLbl.Text.ToString)
        Dim bytKey As Byte()
        Dim bytIHV As Byte()
        Dim strTempFile As String = FileLbl.Text
        Dim strName As String = My.Computer.FileSystem.GetName(strTempFile)
        Dim strDecryptedFileName As String = (strTempFile.Replace("_csv.encrypt", ".csv"))
        Dim strFilePath As String
        Dim strEncryptFileName As String

        strFilePath = strTempFile
        strEncryptFileName = System.IO.Path.GetFullPath(strDecryptedFileName)

        bytKey = Key.CreateKey(MainStartup.AuditPassword)
        bytIHV = IVector.CreateIV(MainStartup.AuditPassword)
        Security.EncryptOrDecryptFile(strFilePath, strEncryptFileName, bytKey, bytIHV, Security.CryptoAction.ActionDecrypt, ControlMain, False)
        MessageBox.Show("File decrypted and saved as CSV file")
    End Sub

    ''' <summary>
    ''' Has no Handles clause. When called, it shows the DigitalSignature form's default instance.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        DigitalSignature.Show()
    End Sub

    ''' <summary>
    ''' Checks a signed XML log. It loads the chosen file with whitespace preserved, takes the first
    ''' XML-DSig Signature element and runs SignedXml.CheckSignature, which checks against the key
    ''' in the signature's KeyInfo. A file with no Signature element gets the same invalid message
    ''' as a failed check. Load errors are not caught here.
    ''' </summary>
    Private Sub VerifyBtn_Click(sender As Object, e As EventArgs) Handles VerifyBtn.Click
        Dim filepath As String

        OpenDataLogFileDialog.Dispose()

        OpenDataLogFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\ProcessView\Signed Data Log Files"
        OpenDataLogFileDialog.Title = "Verify Signed Data Log File"
        OpenDataLogFileDialog.Filter = "SIGNED XML Files (*.xml)|*.xml"
        OpenDataLogFileDialog.FileName = ""
        filepath = ""

        If (OpenDataLogFileDialog.ShowDialog() = DialogResult.OK) Then
            ' Store filepath in a variable '

            filepath = OpenDataLogFileDialog.FileName


            ' PreserveWhitespace must stay True, because the digest covers the document as it was
            ' signed and dropped whitespace would make a valid file fail.
            Dim xmlDoc As New XmlDocument() With {.PreserveWhitespace = True}
            xmlDoc.Load(filepath)

            Dim xmlSigned As New SignedXml(xmlDoc)

            ' Only the first Signature element in the XML-DSig namespace is checked.
            Dim nodeList As XmlNodeList = xmlDoc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)
            If nodeList.Count = 0 Then
                MessageBox.Show("Invalid signature!!! Do not use this file as it may have been tampered with!")
                Return
            End If
            xmlSigned.LoadXml(CType(nodeList(0), XmlElement))

            If xmlSigned.CheckSignature() Then
                MessageBox.Show("Signature verified and file is safe to use!  You can import the XML file into Excel and use!")
            Else
                MessageBox.Show("Invalid signature!!! Do not use this file as it may have been tampered with!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-sorts the grid from this window's DataLogTable once Load has finished, and only while the
    ''' panel label reads "OFF". Rows are ordered by IsSummary first, then by Date and Time,
    ''' descending when checked and ascending when not. The table needs IsSummary, Date and Time
    ''' columns, or the Sort assignment throws into the empty Catch after the grid columns have
    ''' already been cleared.
    ''' </summary>
    Private Sub SortDataCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles SortDataCkBx.CheckedChanged
        Try

            Dim bIsDataLogging As Boolean = False
            If Isloaded = True Then

                If bIsDataLogging = False And ControlMain.EnableLbl.Text = "OFF" Then

                    ' Suspend layout before making changes
                    Dim dgv As DataGridView = DataViewerDGV
                    ' Layout is suspended while the columns are cleared and the view is rebound,
                    ' so the grid lays out once at ResumeLayout.
                    dgv.SuspendLayout()

                    ' Clear existing columns and data source
                    dgv.Columns.Clear()
                    dgv.DataSource = Nothing

                    ' Sort DataTable
                    If SortDataCkBx.Checked = True Then
                        ' IsSummary ASC puts rows with 0 before rows with 1 in both directions.
                        DataLogTable.DefaultView.Sort = "IsSummary ASC, Date DESC, Time DESC"
                    Else
                        DataLogTable.DefaultView.Sort = "IsSummary ASC, Date ASC, Time ASC"
                    End If

                    ' Reassign data source
                    dgv.DataSource = DataLogTable.DefaultView

                    ' Make necessary adjustments to the new DataGridView
                    If dgv.Columns.Contains("IsSummary") Then
                        ' The IsSummary helper column is hidden after binding, because the
                        ' regenerated columns are visible by default.
                        dgv.Columns("IsSummary").Visible = False
                    End If

                    ' Resume layout after data assignment
                    dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

                    dgv.ResumeLayout()
                    dgv.Refresh()


                    ' Release the temporary DataGridView
                    dgv = Nothing
                Else
                    MessageBox.Show("Data cannot be sorted while Data Logging is active, wait until data logging has completed or stopped!")
                    ' Setting Checked back to True raises CheckedChanged again when the box had
                    ' been unchecked.
                    SortDataCkBx.Checked = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each time the window becomes visible after Load, prepares this window's DataLogTable for
    ''' display. It adds an IsSummary column with 0 in null cells, adds and fills a SortDateTime
    ''' column once, sorts the default view on it, binds it and hides the helper columns. Exceptions
    ''' are swallowed.
    ''' </summary>
    Private Sub ViewData_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim dgv As DataGridView
        Try
            If Isloaded = True AndAlso Me.Visible = True AndAlso DataLogTable IsNot Nothing AndAlso DataViewerDGV IsNot Nothing Then
                dgv = DataViewerDGV
                dgv.SuspendLayout()

                ' Ensure the IsSummary column exists
                If Not DataLogTable.Columns.Contains("IsSummary") Then
                    ' IsSummary is added as an Integer column, and its null cells are set to 0
                    ' every time the window is shown.
                    DataLogTable.Columns.Add("IsSummary", GetType(Integer))
                End If
                For Each row As DataRow In DataLogTable.Rows
                    If row.IsNull("IsSummary") Then row("IsSummary") = 0
                Next

                ' Ensure SortDateTime exists and is populated
                If Not DataLogTable.Columns.Contains("SortDateTime") Then
                    ' SortDateTime is filled only when the column is first added, so rows appended
                    ' to the table later keep a null value in it.
                    DataLogTable.Columns.Add("SortDateTime", GetType(DateTime))
                    For Each r As DataRow In DataLogTable.Rows
                        Try
                            ' Rows with no Date or Time are left null. If the table has no Date or
                            ' Time column, IsNull throws and the Catch below gives the row the
                            ' current time.
                            If Not r.IsNull("Date") And Not r.IsNull("Time") Then
                                Dim d As String = r("Date").ToString()
                                Dim t As String = r("Time").ToString()
                                ' Parse fixed format MM-dd-yyyy HH:mm:ss
                                Dim dt As DateTime
                                ' Date and Time are joined with a space and parsed exactly as
                                ' MM-dd-yyyy HH:mm:ss, month first with a 24-hour clock. Text in
                                ' another layout falls back to the current culture's parser and
                                ' then to the current time.
                                If DateTime.TryParseExact(d & " " & t, "MM-dd-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, dt) Then
                                    r("SortDateTime") = dt
                                Else
                                    ' Fallback parse using current culture
                                    If DateTime.TryParse(d & " " & t, dt) Then
                                        r("SortDateTime") = dt
                                    Else
                                        ' Last resort: assign now (shouldn't usually happen)
                                        r("SortDateTime") = DateTime.Now
                                    End If
                                End If
                            End If
                        Catch
                            r("SortDateTime") = DateTime.Now
                        End Try
                    Next
                End If

                ' Apply sort without recreating objects
                Try
                    ' This sort replaces the IsSummary, Date and Time sort set by the checkbox
                    ' handler, so a checked box shows the newest rows first. If Sort throws, the
                    ' view is left unsorted.
                    If SortDataCkBx.Checked AndAlso DataLogTable.Columns.Contains("SortDateTime") Then
                        DataLogTable.DefaultView.Sort = "SortDateTime DESC"
                    Else
                        DataLogTable.DefaultView.Sort = "SortDateTime ASC"
                    End If
                Catch ex As Exception
                    DataLogTable.DefaultView.Sort = ""
                End Try

                ' Assign data source only if it changed
                If dgv.DataSource Is Nothing OrElse Not Object.ReferenceEquals(dgv.DataSource, DataLogTable.DefaultView) Then
                    ' The grid is rebound only when it shows something other than this table's
                    ' default view, so its columns are not rebuilt on every show. A table bound by
                    ' LoadDataBtn counts as different and is replaced.
                    dgv.DataSource = DataLogTable.DefaultView
                End If

                ' Adjust columns
                If dgv.Columns.Contains("IsSummary") Then dgv.Columns("IsSummary").Visible = False
                If dgv.Columns.Contains("SortDateTime") Then dgv.Columns("SortDateTime").Visible = False
                ' The DataPoints column is shown under the header "N Data Points".
                If dgv.Columns.Contains("DataPoints") Then dgv.Columns("DataPoints").HeaderText = "N Data Points"
                dgv.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

                ' ResumeLayout, PerformLayout and Refresh apply the column changes made while
                ' layout was suspended.
                dgv.ResumeLayout()
                dgv.PerformLayout()
                dgv.Refresh()
                dgv = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
