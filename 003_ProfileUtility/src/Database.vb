Imports System.Configuration
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Form for entering server, database and login settings and testing a SQL Server login. It uploads
''' ControlMain.SQLDataTable to one of three targets chosen by the DatabaseTypeCmBx index: a SQL
''' Server database (0), a new Access file (1), or a cloud SQL server (2 or 3).
''' </summary>
Public Class Database
    ''' <summary>
    ''' Table being uploaded. UpLoadBtn assigns it from ControlMain.SQLDataTable, so it refers to
    ''' that same DataTable object. Any column renames made on it, as the Access path does, also
    ''' appear in ControlMain's table.
    ''' </summary>
    Public dtResults As New DataTable
    ''' <summary>
    ''' Command object reused by both upload paths to run CREATE DATABASE when CheckDatabaseExists
    ''' reports the database missing.
    ''' </summary>
    Public DBObj As SqlCommand
    Public DBStr As String
    Public DBExists As Byte = 0
    ''' <summary>
    ''' Kept equal to DataNameTxBx after load by its TextChanged handler, which also lower-cases it.
    ''' The CREATE DATABASE statements, GetConnectionString2 and the cloud path read this field, not
    ''' the text box.
    ''' </summary>
    Public DatabaseName As String
    ''' <summary>
    ''' Shared server connection. LoginBtn opens it, the case 0 upload reuses it, the cloud upload
    ''' closes it before opening its own, and LogoutBtn closes it. It is replaced, and the old one
    ''' disposed, on each login.
    ''' </summary>
    Public conn As SqlConnection
    ''' <summary>
    ''' Normalised form of the "DefaultCloudConnection" config string, built during Load.
    ''' </summary>
    Public TempConnectString As String
    Public AccessPW As String
    Public AccessUN As String
    Private ComPort As New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    ''' <summary>
    ''' Name of the settings XML file that ReturnBtn writes. It is passed to SelectForm.Used with
    ''' the other form references; locals named FileName in UpLoadBtn hide it.
    ''' </summary>
    Private FileName As String = ""
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private ReportSettingsTemp As ReportMgr
    Public flash As Boolean = False
    ''' <summary>
    ''' Stays False until Load finishes without an exception. While False, the TextChanged handlers
    ''' skip their write-back, so filling the boxes from saved settings does not feed back into
    ''' SetupInfoTemp or the exe config.
    ''' </summary>
    Dim Isloaded As Boolean = False
    ''' <summary>
    ''' Read only by ExecuteSQLStmt, which overwrites it before use.
    ''' </summary>
    Public ConnectionString As String = "Integrated Security=SSPI;Initial Catalog=;Data Source=localhost;"
    Dim reader As SqlDataReader = Nothing
    Dim cmd As SqlCommand = Nothing
    Dim sql As String = ""
    ''' <summary>
    ''' Resize helper that records the controls and scales them along with the form during Load.
    ''' </summary>
    Dim rs As New Resize


    ''' <summary>
    ''' Scales the form for the display, then fills the input boxes either with placeholders or with
    ''' the saved SetupInfo values.
    ''' </summary>
    Private Sub Database_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim osVersion As Version = Environment.OSVersion.Version
        ' Scaling is skipped only when the OS reports version 6.1. Every other version goes
        ' through the resize below.
        If Not ((osVersion.Major = 6) And (osVersion.Minor = 1)) Then
            Dim newSize As Size
            Dim deviceScaler As Single = 1
            ' Worked example: widthScale 1.25 with TestScale not 1.5 gives deviceScaler 0.75. An
            ' 800x600 form with heightScale 1.25 becomes 800*1.25*0.75 = 750 wide and
            ' 600*1.25*0.75 = 562.5 high, which is converted to an Integer for Size.
            If (MainStartup.widthScale > 1) Then
                If MainStartup.TestScale = 1.5 Then
                    deviceScaler = 1
                Else
                    deviceScaler = 0.75
                End If
            Else
                deviceScaler = 1
            End If

            newSize = New Size(Size.Width * MainStartup.widthScale * deviceScaler, Height * MainStartup.heightScale * deviceScaler)
            ' Controls are collected and resized while Width and Height still hold the old size.
            ' ResizeAllControls receives old and new sizes before the form itself is resized on
            ' the next step.
            rs.FindAllControls(Me)
            rs.ResizeAllControls(Me, Width, Height, newSize)
            Size = newSize
        End If

        Try
            ' Runs before the settings code below, which reads SetupInfoTemp and ControlMain with
            ' no Nothing check. Later handlers use those fields the same way.
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Me, ReportSettingsTemp, Tolerance, PidSets)
            ' Returns Nothing when the named entry is absent from connectionStrings. If the
            ' builder throws on the string, the catch shows the message and Isloaded stays False.
            TempConnectString = Database.GetConnectionStringByName("DefaultCloudConnection") ' get the default value from xml config file
            Dim csb = New System.Data.SqlClient.SqlConnectionStringBuilder(TempConnectString) ' take the ConnectionString from the configuration file 
            TempConnectString = csb.ConnectionString ' save the value of the fully formed ConnectionString for later
            ' An empty saved ConnectString is taken to mean no settings were saved yet, so prompt
            ' text is shown instead of saved values.
            If SetupInfoTemp.ConnectString = "" Then
                ServerTxBx.Text = "Server Name"
                If DatabaseName = "" Then
                    DataNameTxBx.Text = "database name"
                Else
                    DataNameTxBx.Text = DatabaseName
                End If
                UsernameTxtBx.Text = "Username"
                PasswordTxtBx.Text = "Password"
            Else
                ServerTxBx.Text = SetupInfoTemp.ConnectString
                DBFileLocationTxBx.Text = SetupInfoTemp.SQLServerFile
                ' Assigning SelectedIndex raises SelectedIndexChanged when the value changes,
                ' which shows or hides the controls for the restored database type.
                DatabaseTypeCmBx.SelectedIndex = SetupInfoTemp.DBFormat
                DataNameTxBx.Text = SetupInfoTemp.DatabaseName
                PasswordTxtBx.Text = SetupInfoTemp.DBPassword
                UsernameTxtBx.Text = SetupInfoTemp.DBUsername
                LoginDBCkBx.Checked = SetupInfoTemp.LoginDBCkBx
            End If
            ' The local-file option always starts unchecked, and the file path box and label start
            ' disabled whichever branch ran.
            LocalDBCkBx.Checked = False
            DBFileLocationTxBx.Enabled = False
            DBFileNameLbl.Enabled = False
            Isloaded = True
        Catch ex As Exception
            MessageBox.Show("Database Connection Error! " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a connection string for the selected type and opens a fresh SqlConnection as a login
    ''' test. A successful open shows green "Connected"; anything else resets the indicator.
    ''' </summary>
    Private Sub LoginBtn_Click(sender As Object, e As EventArgs) Handles LoginBtn.Click ' connect to the server
        Try ' Test connect to the command DB
            Dim csb1 As String
            If DataNameTxBx.Text <> "" Then ' test for blank database name which will assign insert into Master Db
                ' For types 0, 2 and 3 this yields an SQL authentication string built from the
                ' username and password boxes. The DatabaseName argument is only used when the
                ' Access type is selected.
                csb1 = GetConnectionString(DatabaseName)
                If conn IsNot Nothing Then conn.Dispose()
                conn = New SqlConnection(CStr(csb1))
                Try
                    ' A failed Open only shows a message. The connection then stays Closed, so the
                    ' state test below takes the error branch.
                    conn.Open() ' test connection to server
                Catch ex As Exception
                    MessageBox.Show("Unable to Establish Connection with Server! Check Server Name is correct and Database Name, User Name and Password are correct for your account!" & vbCrLf & ex.Message)
                End Try

                ' ConnectionState.Open has the value 1, so this is the open-connection test.
                If conn.State = 1 Then
                    ConnectLbl.Text = "Connected"
                    ConnectLbl.ForeColor = Color.Green
                    ' SQLFlag guards the success message so it appears only on the first
                    ' successful login. Later logins just refresh the indicators.
                    If ControlMain.SQLFlag = False Then
                        ControlMain.SQLFlag = True
                        MessageBox.Show("Connected to Server/Instance")
                    End If
                    ControlMain.DBLogInPxBx.Visible = True
                Else
                    MessageBox.Show("ERROR - not connected to Server/Instance!")
                    ConnectLbl.Text = "No Connection"
                    ConnectLbl.ForeColor = Color.Black
                    ControlMain.DBLogInPxBx.Visible = False
                End If
            Else
                MessageBox.Show("Please Enter a valid Database Name")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uploads ControlMain.SQLDataTable to the target chosen in DatabaseTypeCmBx. Nothing happens
    ''' when the table has no rows. Index -1 matches no case and only clears the grid.
    ''' </summary>
    Private Sub UpLoadBtn_Click(sender As Object, e As EventArgs) Handles UpLoadBtn.Click
        dtResults = ControlMain.SQLDataTable
        If dtResults.Rows.Count > 0 Then
            Select Case DatabaseTypeCmBx.SelectedIndex ' MS SQL Local File
                Case 0
                    Try
                        ' Needs the connection left open by LoginBtn. For this type that
                        ' connection points at master.
                        If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then 'Connect to the local sql system or create the database
                            ' The existence check uses the text box, while the CREATE statement
                            ' uses DatabaseName. The TextChanged handler keeps the two equal after
                            ' load.
                            If CheckDatabaseExists(conn, DataNameTxBx.Text) = False Then
                                DatabaseCopy.Show()
                                Try ' a DB didn't exist so Create it
                                    DBObj = conn.CreateCommand
                                    ' Closing brackets are doubled inside the bracketed name, so
                                    ' a]b becomes [a]]b].
                                    DBStr = "CREATE DATABASE [" & Replace(DatabaseName, "]", "]]") & "]"
                                    DBObj.CommandType = CommandType.Text
                                    DBObj.CommandText = DBStr
                                    ' The timeout is in seconds: 300 allows five minutes for
                                    ' database creation.
                                    DBObj.CommandTimeout = 300 ' Sometimes We need to wait a minute
                                    DBObj.ExecuteNonQuery()
                                    MessageBox.Show(DatabaseName & " Database Created... OK to continue!")
                                Catch ex As Exception ' no database was created
                                    MessageBox.Show(ex.Message)
                                End Try
                                DatabaseCopy.Close()
                            End If
                            ' Switches the open connection from master to the target database, so
                            ' the table below is created there.
                            conn.ChangeDatabase(DataNameTxBx.Text)

                            If conn.State <> 1 Then
                                MessageBox.Show("ERROR - Not connected to database!")
                            End If
                            Dim FileName As String
                            ' The table name is derived from the data log file name. For example,
                            ' "Run 1-A.csv" becomes Run_1_A, and a name starting with a digit such
                            ' as "7 zone" becomes _7_zone. An empty name makes FileName(0) throw,
                            ' and the outer catch reports it.
                            FileName = Path.GetFileNameWithoutExtension(ControlMain.DataLogFile)
                            FileName = FileName.Replace(" ", "_").Replace("-", "_")
                            If IsNumeric(CStr(FileName(0))) Then
                                FileName = FileName.Insert(0, "_")
                            End If
                            FileLbl.Text = "dbo." & FileName
                            Dim sql As String
                            sql = ""
                            ' Single quotes are doubled so the bracketed name stays inside the
                            ' N'...' literal. type U limits the match to user tables. Because the
                            ' CREATE is wrapped in IF NOT EXISTS, later uploads of the same log
                            ' append to the existing table.
                            sql = sql & "IF Not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'" & ("[dbo]." & QuoteIdentifier(FileName)).Replace("'", "''") & "') AND type in (N'U'))"
                            sql = sql & " BEGIN "
                            sql = sql & "CREATE TABLE " & QuoteIdentifier(FileName)
                            sql = sql & "("
                            ' The identity column is not in the DataTable. That is why the bulk
                            ' copy below maps columns by name: mapping by position would be
                            ' shifted by this extra column.
                            sql = sql & "data_id INT PRIMARY KEY IDENTITY (1, 1),"

                            dtResults = ControlMain.SQLDataTable


                            Dim idx As Integer = 0
                            ' Every data column becomes varchar(max), with a comma after all but
                            ' the last. Columns A and B give [A] varchar(max),[B] varchar(max).
                            For Each column In dtResults.Columns
                                Try
                                    If idx <> dtResults.Columns.Count - 1 Then
                                        sql = sql & QuoteIdentifier(dtResults.Columns.Item(idx).ColumnName) & " varchar(max),"
                                    Else
                                        sql = sql & QuoteIdentifier(dtResults.Columns.Item(idx).ColumnName) & " varchar(max)"
                                    End If
                                    idx += 1
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message)
                                End Try
                            Next
                            sql = sql & ") "
                            sql = sql & "END "


                            ' These removals apply to the whole statement, so a column named
                            ' Temp_% is created as [Temp]. The bulk copy mapping applies the same
                            ' two removals to its destination names so the two stay matched.
                            sql = sql.Replace("_%", "") ' Replace bad characters
                            sql = sql.Replace("*_", "") ' Replace bad characters
                            Dim cmd As New SqlCommand(sql, conn)
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                            ' SAVE TABLE
                            Using bulkCopy As New SqlBulkCopy(conn)
                                ' This value is overwritten below before WriteToServer. The
                                ' schema-qualified dbo.[name] is what the copy uses.
                                bulkCopy.DestinationTableName = QuoteIdentifier(FileName)


                                For Each column In dtResults.Columns
                                    ' Maps each source column by its DataTable name to the cleaned
                                    ' destination column name.
                                    bulkCopy.ColumnMappings.Add(column.ToString, column.ToString.Replace("_%", "").Replace("*_", ""))
                                Next
                                AddHandler bulkCopy.SqlRowsCopied, AddressOf OnSqlRowsCopied ' event allowing to track the progress

                                bulkCopy.DestinationTableName = "dbo." & QuoteIdentifier(FileName)
                                ' Raises SqlRowsCopied after every 50 rows, routed to
                                ' OnSqlRowsCopied.
                                bulkCopy.NotifyAfter = 50
                                Try
                                    bulkCopy.WriteToServer(dtResults)
                                    ' The grid is unbound and its rows and columns are cleared
                                    ' before rebinding, so columns are regenerated from dtResults.
                                    SQLDataDGV.DataSource = Nothing
                                    SQLDataDGV.Rows.Clear()
                                    SQLDataDGV.Columns.Clear()
                                    SQLDataDGV.DataSource = dtResults
                                    SQLDataDGV.Refresh()
                                    ' COUNT(*) counts every row in the table, including rows from
                                    ' earlier uploads into it, not only this batch.
                                    Dim sqlQuery As String = "SELECT COUNT(*) FROM dbo." & QuoteIdentifier(FileName)
                                    Dim cmd1 As SqlCommand = New SqlCommand(sqlQuery, conn)
                                    Dim maxValue As Int64 = Convert.ToInt32(cmd1.ExecuteScalar())
                                    ' The success message appears only while SQLFlag is False. A
                                    ' successful LoginBtn sets it to True.
                                    If ControlMain.SQLFlag = False Then

                                        MessageBox.Show("Database Upload Successful! " & maxValue.ToString & " rows added")
                                    End If

                                Catch ex As Exception
                                    ' A failed bulk copy also resets the connection indicators
                                    ' shown here and on the main form.
                                    MessageBox.Show(ex.Message)
                                    ConnectLbl.Text = "No Connection"
                                    ConnectLbl.ForeColor = Color.Black
                                    ControlMain.DBLogInPxBx.Visible = False
                                End Try
                            End Using
                        Else
                            MessageBox.Show("Please Connect To SQL Server first!")
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                Case 1 ' MS Access Local File write out table into database
                    Try
                        ' Access path: asks for a new .accdb file, creates it, creates one table
                        ' named after the log file, inserts all rows through a data adapter, then
                        ' sets a database password.
                        If ControlMain.SQLDataTable.Rows.Count > 0 Then
                            Dim FileName As String = ""
                            SaveFD.OverwritePrompt = True

                            MessageBox.Show("Please Create a Data base File To have data stored In")
                            Dim dialog As New SaveFileDialog
                            dialog.Filter = "ACCDB File|*.accdb"
                            dialog.Title = "Save As accdb File"
                            If dialog.ShowDialog() = DialogResult.OK Then
                                ' If the dialog is cancelled, the path box keeps its previous
                                ' value, and that value is what gets created and opened.
                                DBFileLocationTxBx.Text = dialog.FileName
                            End If
                            ' Shown modally, so the steps below wait until the login dialog
                            ' closes. MainStartup.AccessPW is read later for the password step.
                            AccessLogin.ShowDialog()

                            FileName = Path.GetFileNameWithoutExtension(dialog.FileName)
                            DataNameTxBx.Text = FileName
                            ' A False result has already shown the COM error. The code still goes
                            ' on to open the file named in the box.
                            If CreateAccessDatabase(DBFileLocationTxBx.Text) = True Then
                                MsgBox("Database created")
                            End If
                            dtResults = ControlMain.SQLDataTable

                            ' open the Access Database
                            Dim aconn As New OleDb.OleDbConnection() With
                                {
                                    .ConnectionString = GetConnectionString(DBFileLocationTxBx.Text)
                                }
                            ' This builder replaces the connection string assigned just above.
                            ' Share Exclusive opens the file exclusively, which Access requires
                            ' for ALTER DATABASE PASSWORD.
                            Dim builder As New OleDbConnectionStringBuilder()
                            builder("Provider") = "Microsoft.ACE.OLEDB.12.0"
                            builder("Data Source") = DBFileLocationTxBx.Text
                            builder("Mode") = "Share Exclusive"
                            aconn.ConnectionString = builder.ConnectionString
                            Try
                                aconn.Open()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                            ' Only spaces are replaced here: hyphens stay, and no leading
                            ' underscore is added, unlike the SQL Server path.
                            FileName = Path.GetFileNameWithoutExtension(ControlMain.DataLogFile)
                            FileName = FileName.Replace(" ", "_")
                            FileLbl.Text = FileName
                            Dim sql As String = ""
                            sql = sql & "CREATE TABLE " & QuoteIdentifier(FileName)
                            sql = sql & "("
                            Dim idx As Integer = 0
                            For Each column In dtResults.Columns
                                ' Replace bad characters (Old IniFile Format) and rename Time
                                Dim accessColumn As String = dtResults.Columns.Item(idx).ColumnName.Replace("_%", "").Replace("*_", "").Replace("Time", "Time_HHMMSS")
                                If idx <> dtResults.Columns.Count - 1 Then
                                    sql = sql & QuoteIdentifier(accessColumn) & " varchar(25),"
                                Else
                                    sql = sql & QuoteIdentifier(accessColumn) & " varchar(200)"
                                End If

                                idx += 1
                            Next
                            sql = sql & ")"
                            Dim rowID As Integer = 0
                            ' The DataTable columns get the same renames as the CREATE statement,
                            ' so the INSERT that OleDbCommandBuilder generates from the table
                            ' matches them. rowID is a column index here.
                            For rowID = 0 To dtResults.Columns.Count - 1
                                dtResults.Columns.Item(rowID).ColumnName = dtResults.Columns.Item(rowID).ColumnName.Replace("_%", "")
                                dtResults.Columns.Item(rowID).ColumnName = dtResults.Columns.Item(rowID).ColumnName.Replace("*_", "")
                                dtResults.Columns.Item(rowID).ColumnName = dtResults.Columns.Item(rowID).ColumnName.Replace("Time", "Time_HHMMSS")
                            Next

                            SQLDataDGV.DataSource = dtResults

                            ' write datatable to accessDB
                            If aconn.State = ConnectionState.Open Then
                                Using command As New OleDb.OleDbCommand()
                                    With command
                                        .Connection = aconn
                                        .CommandText = sql
                                        Try
                                            .ExecuteNonQuery()
                                        Catch ex As Exception
                                            MessageBox.Show(ex.Message)
                                        End Try
                                        ' The command text is left as SELECT * on the new table.
                                        ' The adapter below uses it as its select command, and the
                                        ' command builder derives the INSERT from it.
                                        .CommandText = "SELECT * FROM " & QuoteIdentifier(FileName)
                                        Try
                                            .ExecuteNonQuery()
                                        Catch ex As Exception
                                            MessageBox.Show(ex.Message)
                                        End Try
                                    End With

                                    Using adapter As New OleDbDataAdapter(command)
                                        Dim cb As New OleDb.OleDbCommandBuilder(adapter)
                                        If (Not IsNothing(dtResults)) Then
                                            Using cb
                                                ' Update inserts only rows whose RowState is Added
                                                ' and returns the number of rows written, which the
                                                ' message shows.
                                                MsgBox(adapter.Update(dtResults) & " rows updated")
                                            End Using
                                        End If
                                    End Using
                                End Using
                            End If
                            ' set the pass word for the database file and close the file
                            If aconn.State = ConnectionState.Open Then
                                Using aconn
                                    Using command As New OleDb.OleDbCommand()
                                        With command
                                            .Connection = aconn
                                            ' Access syntax is new password then old password.
                                            ' NULL as the old value sets a password on a file that
                                            ' has none; this needs the exclusive mode set above.
                                            .CommandText = "ALTER DATABASE PASSWORD " & MainStartup.AccessPW & " NULL"
                                            Try
                                                .ExecuteNonQuery()
                                            Catch ex As Exception
                                                MessageBox.Show(ex.Message)
                                            End Try
                                        End With
                                    End Using
                                End Using
                            End If
                            aconn.Close()

                        Else
                            MessageBox.Show("No Data Available, Cannot create database!")
                        End If
                    Catch ex As Exception
                    End Try
                ' Cloud path. It needs conn to exist (LoginBtn has run) and a database name. It
                ' creates the database through conn if missing, then uses a second connection
                ' opened on that database for the table and the bulk copy.
                Case 2, 3 ' Capture The Datatable and upload to server(AWS or Azure) data base by table
                    Try
                        ' The lower-case database name comes from the text box handler, which
                        ' lower-cases every entry after load.
                        If IsNothing(conn) = False And DatabaseName <> "" Then ' test connection to local server and lower case table name
                            If CheckDatabaseExists(conn, DatabaseName) = False Then
                                DatabaseCopy.Show()
                                Try ' a DB didn't exist so Create it
                                    DBObj = conn.CreateCommand
                                    DBStr = "CREATE DATABASE [" & Replace(DatabaseName, "]", "]]") & "]"
                                    DBObj.CommandType = CommandType.Text
                                    DBObj.CommandText = DBStr
                                    DBObj.CommandTimeout = 300 ' Sometimes We need to wait a minute
                                    DBObj.ExecuteNonQuery()
                                    MessageBox.Show(DatabaseName & " Database Created... OK To continue!")
                                Catch ex As Exception ' no database was created
                                    MessageBox.Show(ex.Message)
                                End Try
                                DatabaseCopy.Close()
                            End If
                            Try
                                ' The login connection is closed here. Instead of ChangeDatabase
                                ' as in case 0, the work continues on a new connection whose
                                ' Initial Catalog is DatabaseName.
                                conn.Close()
                            Catch
                            End Try

                            Dim conStr As String = GetConnectionString2(DatabaseName)
                            Using conn2 As New SqlConnection(conStr)
                            Try
                                conn2.Open()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                            ' The code continues even when the open failed. The CREATE and bulk
                            ' copy then fail and their catches show the errors.
                            If conn2.State = ConnectionState.Open Then
                                MessageBox.Show("Connected To database " & DatabaseName)
                            Else
                                MessageBox.Show("Error - Not connected To database!")
                            End If

                            Dim FileName As String
                            FileName = Path.GetFileNameWithoutExtension(ControlMain.DataLogFile)
                            ' Only spaces are replaced; a leading digit is not prefixed here,
                            ' unlike case 0.
                            FileName = FileName.Replace(" ", "_")
                            FileLbl.Text = "dbo." & FileName
                            Dim sql As String
                            sql = ""
                            sql = sql & "If Not EXISTS (Select * FROM sys.objects WHERE object_id = OBJECT_ID(N'" & ("[dbo]." & QuoteIdentifier(FileName)).Replace("'", "''") & "') AND type in (N'U'))"
                            sql = sql & " BEGIN "
                            sql = sql & "CREATE TABLE " & QuoteIdentifier(FileName)
                            sql = sql & "("
                            sql = sql & "data_id INT PRIMARY KEY IDENTITY (1, 1),"

                            dtResults = ControlMain.SQLDataTable

                            Dim idx As Integer = 0
                            For Each column In dtResults.Columns
                                If idx <> dtResults.Columns.Count - 1 Then
                                    sql = sql & QuoteIdentifier(dtResults.Columns.Item(idx).ColumnName) & " varchar(max),"
                                Else
                                    sql = sql & QuoteIdentifier(dtResults.Columns.Item(idx).ColumnName) & " varchar(max)"
                                End If
                                idx += 1
                            Next
                            sql = sql & ") "
                            sql = sql & "END "
                            sql = sql.Replace("_%", "") ' Replace bad characters
                            sql = sql.Replace("*_", "") ' Replace bad characters
                            Dim cmd As New SqlCommand(sql, conn2)
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = sql
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                            ' Same name-based mapping as case 0, so the identity data_id column is
                            ' skipped and cleaned column names match.
                            Using bulkCopy As New SqlBulkCopy(conn2)
                                bulkCopy.DestinationTableName = QuoteIdentifier(FileName)


                                For Each column In dtResults.Columns
                                    bulkCopy.ColumnMappings.Add(column.ToString, column.ToString.Replace("_%", "").Replace("*_", ""))
                                Next
                                AddHandler bulkCopy.SqlRowsCopied, AddressOf OnSqlRowsCopied ' event allowing to track the progress
                                bulkCopy.DestinationTableName = "dbo." & QuoteIdentifier(FileName)
                                bulkCopy.NotifyAfter = 50
                                Try
                                    bulkCopy.WriteToServer(dtResults)
                                    SQLDataDGV.DataSource = dtResults
                                    MessageBox.Show("Upload Successful")
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message)
                                End Try

                            End Using
                            conn2.Close()
                            End Using
                        Else
                            MessageBox.Show("Please Connect to Cloud Service first!")
                        End If
                    Catch ex As Exception
                    End Try
            End Select
            ' Unbinds the grid after every upload attempt that had rows, whichever case ran.
            SQLDataDGV.DataSource = Nothing ' "clear datagrid on close
        End If
    End Sub
    ''' <summary>
    ''' Returns an SqlClient string for types 0, 2 and 3, and an OLE DB string for type 1. Username
    ''' and password are set on the SQL builder before the type is checked, so the -1 case still
    ''' returns a credentials-only SQL string after its message.
    ''' </summary>
    Private Function GetConnectionString(DatabaseName As String) As String

        Dim csbResult As String
        Dim csb As New System.Data.SqlClient.SqlConnectionStringBuilder
        Dim builder As New OleDbConnectionStringBuilder()
        csb.Password = PasswordTxtBx.Text ' get the password as the last thing after this build
        csb.UserID = UsernameTxtBx.Text ' get the user name next
        Select Case DatabaseTypeCmBx.SelectedIndex ' What command base are we using - SQL or Access
            Case -1 ' invalid
                MessageBox.Show("Please select a Database Format")
            Case 0 ' MS SQL
                ' Local SQL Server: SQL authentication against master, with AttachDBFilename taken
                ' from the file box.
                csb("Data Source") = ServerTxBx.Text
                csb("integrated Security") = False
                csb("Initial Catalog") = "master"
                csb("AttachDBFilename") = DBFileLocationTxBx.Text
            Case 1 ' MS Access
                builder("Provider") = "Microsoft.ACE.OLEDB.12.0"
                builder("Data Source") = DatabaseName
                builder("Mode") = "Share Exclusive"
            Case 2 ' MS Azure
                ' The port follows the comma, so a server box of myserver gives Data Source
                ' tcp:myserver, 1433.
                csb.DataSource = "tcp:" & ServerTxBx.Text & ", 1433"
            Case 3 ' Amazon AWS
                csb.DataSource = ServerTxBx.Text & ", 1433"
        End Select

        If DatabaseTypeCmBx.SelectedIndex <> 1 Then
            csbResult = csb.ConnectionString
        Else
            csbResult = builder.ConnectionString
        End If
        Return csbResult
    End Function
    ''' <summary>
    ''' Builds the cloud connection string with DatabaseName as Initial Catalog. A server name
    ''' containing the AWS host suffix gets host,1433 and trusts the server certificate. Any other
    ''' server gets tcp:host, 1433 with encryption on and certificate validation.
    ''' </summary>
    Private Function GetConnectionString2(DatabaseName As String) As String
        Dim conStr As New SqlConnectionStringBuilder
        If ServerTxBx.Text.Contains("amazonaws.com") = True Then
            conStr.DataSource = ServerTxBx.Text & ",1433"
            conStr.TrustServerCertificate = True
        Else
            conStr.DataSource = "tcp:" & ServerTxBx.Text & ", 1433"
            conStr.PersistSecurityInfo = False
            conStr.MultipleActiveResultSets = False
            conStr.Encrypt = True
            conStr.TrustServerCertificate = False
        End If
        ' ConnectTimeout is in seconds: 300 waits up to five minutes for the open.
        conStr.ConnectTimeout = 300
        conStr.UserID = UsernameTxtBx.Text
        conStr.Password = PasswordTxtBx.Text
        conStr.InitialCatalog = DatabaseName
        Return conStr.ConnectionString
    End Function
    ''' <summary>
    ''' Handler for the bulk copy progress event raised every 50 rows in both SQL upload paths.
    ''' </summary>
    Private Sub OnSqlRowsCopied(ByVal sender As Object, ByVal args As SqlRowsCopiedEventArgs)
    End Sub
    ''' <summary>
    ''' Brackets a name for T-SQL by doubling each closing bracket: a]b gives [a]]b], and Nothing
    ''' gives [].
    ''' </summary>
    Private Shared Function QuoteIdentifier(name As String) As String
        Return "[" & If(name, "").Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Queries sys.databases with the name passed as a parameter. It returns True only if a row
    ''' matches. A Nothing connection or a failed query shows a message and returns False, which
    ''' callers treat as "create it".
    ''' </summary>
    Public Shared Function CheckDatabaseExists(sqlConnection As SqlConnection, database As String) As Boolean
        Dim result As Boolean = False
        Dim sql As String = "select * from sys.databases where name=@name"
        Dim commandText As String = sql
        If commandText <> "" And (Not sqlConnection Is Nothing) Then
            Using command As New SqlCommand(commandText, sqlConnection)
                command.Parameters.AddWithValue("@name", If(database, ""))
                Try
                    Using reader As SqlDataReader = command.ExecuteReader()
                        result = reader.HasRows
                    End Using
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End Using
        Else
            MessageBox.Show("SQL Connection not established! Please connect to cloud service first!")
        End If
        Return result
    End Function

    ''' <summary>
    ''' After load, lower-cases each edit and copies the result into DatabaseName and SetupInfoTemp.
    ''' Assigning Text moves the caret to the start, so the caret position is saved first and put
    ''' back. Typing MyDB gives mydb.
    ''' </summary>
    Private Sub DataNameTxBx_TextChanged(sender As Object, e As EventArgs) Handles DataNameTxBx.TextChanged
        ' *** Changes case to lower case for MS SQL database table
        If Isloaded = True Then
            Dim caret As Integer = DataNameTxBx.SelectionStart
            DataNameTxBx.Text = DataNameTxBx.Text.ToLower
            DataNameTxBx.SelectionStart = caret
            DatabaseName = DataNameTxBx.Text
            SetupInfoTemp.DatabaseName = DataNameTxBx.Text
        End If
    End Sub
    ''' <summary>
    ''' Copies the form values into SetupInfoTemp and writes it as XML under
    ''' CommonApplicationData\ProcessView\Settings, using the FileName field as the file name. The
    ''' form is hidden rather than closed, so its state and conn survive for the next showing.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Try
            SetupInfoTemp.SQLServerFile = DBFileLocationTxBx.Text
            SetupInfoTemp.DBFormat = DatabaseTypeCmBx.SelectedIndex
            SetupInfoTemp.ConnectString = ServerTxBx.Text
            SetupInfoTemp.DatabaseName = DataNameTxBx.Text
            SetupInfoTemp.DBPassword = PasswordTxtBx.Text
            SetupInfoTemp.DBUsername = UsernameTxtBx.Text
            SetupInfoTemp.LoginDBCkBx = LoginDBCkBx.Checked
            If XmlFileHelper.SaveXML(Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), FileName), SetupInfoTemp, GetType(SetupInfo)) = False Then
                MessageBox.Show("Save Error")
            End If
        Catch ex As Exception
        End Try
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Returns the named connectionStrings entry, or Nothing when there is no such entry.
    ''' </summary>
    Private Shared Function GetConnectionStringByName(ByVal name As String) As String

        ' Assume failure.
        Dim returnValue As String = Nothing

        ' Look for the name in the connectionStrings section.
        Dim settings As ConnectionStringSettings =
            ConfigurationManager.ConnectionStrings(name)

        ' If found, return the connection string.
        If Not settings Is Nothing Then returnValue = settings.ConnectionString
        Return returnValue

    End Function


    ''' <summary>
    ''' After load, each edit is stored in SetupInfoTemp and written to the exe config's
    ''' ConnectString appSetting.
    ''' </summary>
    Private Sub ServerTxBx_TextChanged(sender As Object, e As EventArgs) Handles ServerTxBx.TextChanged
        If Isloaded = True Then
            SetupInfoTemp.ConnectString = ServerTxBx.Text
            AddUpdateAppSettings("ConnectString", ServerTxBx.Text) ' update the xml config file with new ConnectionString information
        End If
    End Sub
    ''' <summary>
    ''' Adds the key if missing or updates it otherwise, then saves only modified sections.
    ''' Refreshing the section makes later ConfigurationManager reads see the new value. Only
    ''' ConfigurationErrorsException is caught; other exceptions reach the caller.
    ''' </summary>
    Sub AddUpdateAppSettings(key As String, value As String)


        Try
            Dim configFile = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
            Dim settings = configFile.AppSettings.Settings
            If IsNothing(settings(key)) Then
                settings.Add(key, value)
            Else
                settings(key).Value = value
            End If
            configFile.Save(System.Configuration.ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection(configFile.AppSettings.SectionInformation.Name)

        Catch e As ConfigurationErrorsException
        End Try
    End Sub


    ''' <summary>
    ''' Creates an empty Access file at the given path through ADOX. A COMException is shown and
    ''' gives False; other exceptions propagate.
    ''' </summary>
    Public Function CreateAccessDatabase(ByVal DatabaseFullPath As String) As Boolean

        Dim cat As New ADOX.Catalog()
        Try


            Dim ConString As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & DatabaseFullPath
            cat.Create(ConString)

            Return True
        Catch ex As COMException
            MessageBox.Show(ex.Message & " , Database will not be created")
            Return False
        Finally
            cat = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Flips encryption of the connectionStrings section in the named exe config: it decrypts if
    ''' protected and encrypts with the DPAPI provider if not, then saves. Errors, including a
    ''' missing section, are swallowed.
    ''' </summary>
    Public Shared Sub ToggleConfigEncryption(ByVal exeConfigName As String)
        Try
            ' Takes the executable file name without the 
            '.config extension.
            Dim config = ConfigurationManager.OpenExeConfiguration(exeConfigName)
            Dim section As ConnectionStringsSection =
                DirectCast(config.GetSection("connectionStrings"), ConnectionStringsSection)
            If section.SectionInformation.IsProtected Then
                ' Decrypt if encrypted.
                section.SectionInformation.UnprotectSection()
            Else
                ' Encrypt if not encrypted.
                section.SectionInformation.ProtectSection(
                    "DataProtectionConfigurationProvider")
            End If
            ' Save the current configuration.
            config.Save()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The thread is a foreground thread, so the process cannot exit while the loop below is still
    ''' running.
    ''' </summary>
    Public Sub CastBlinkingEffectBG()
        Dim newThread As New Thread(New ThreadStart(AddressOf CastBlinkingEffectCallee))
        newThread.IsBackground = False
        newThread.Start()
    End Sub

    Private Sub CastBlinkingEffectCallee()
        CastBlinkingEffect(2000)
    End Sub

    ''' <summary>
    ''' Each pass sleeps 500 ms and then 2000 ms. With the 2000 count passed by
    ''' CastBlinkingEffectCallee, that is 2000 × 2.5 s = 5000 s, about 83 minutes.
    ''' </summary>
    Private Sub CastBlinkingEffect(_blinkCount As Integer)
        Dim delayInMs As Integer = 2000
        Dim color As Color
        color = Color.Green
        Dim i As Integer = 0
        Do While (i < _blinkCount)
            Application.DoEvents() ' give time to other threads
            Thread.Sleep(delayInMs - 1500)
            Application.DoEvents()
            Thread.Sleep(delayInMs)
            i = i + 1
        Loop
        Exit Sub
    End Sub
    ''' <summary>
    ''' Closes conn, points it at the local server's mydb catalog with Windows authentication,
    ''' reopens it and runs the statement. conn must already exist. Only SqlException from the
    ''' statement is caught, so open failures propagate.
    ''' </summary>
    Private Sub ExecuteSQLStmt(sql As String)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        ConnectionString = "Integrated Security=SSPI;Initial Catalog=mydb;Data Source=localhost;"
        conn.ConnectionString = ConnectionString

        conn.Open()
        cmd = New SqlCommand(sql, conn)
        Try
            cmd.ExecuteNonQuery()
        Catch defaultSqlException As SqlException
            MessageBox.Show(defaultSqlException.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles masking of the password box.
    ''' </summary>
    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        If PasswordTxtBx.UseSystemPasswordChar = True Then
            PasswordTxtBx.UseSystemPasswordChar = False
        Else
            PasswordTxtBx.UseSystemPasswordChar = True
        End If
    End Sub
    ''' <summary>
    ''' Access (index 1) hides the server and login controls because it works from a file. The file
    ''' path box is shown for SQL Server and Access and hidden for the cloud types and for index -1.
    ''' </summary>
    Private Sub DatabaseTypeCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DatabaseTypeCmBx.SelectedIndexChanged ' local SQL W/O user id & PW
        If DatabaseTypeCmBx.SelectedIndex = 1 Then ' MS Access
            UserNameLbl.Visible = False
            UsernameTxtBx.Visible = False
            PasswordLbl.Visible = False
            PasswordTxtBx.Visible = False
            LoginBtn.Visible = False
            ConnectLbl.Visible = False
            ShowPWBtn.Visible = False
            ServerLbl.Visible = False
            ServerTxBx.Visible = False
        Else
            UserNameLbl.Visible = True
            UsernameTxtBx.Visible = True
            PasswordLbl.Visible = True
            PasswordTxtBx.Visible = True
            LoginBtn.Visible = True
            ConnectLbl.Visible = True
            ShowPWBtn.Visible = True
            ServerLbl.Visible = True
            ServerTxBx.Visible = True
        End If

        If DatabaseTypeCmBx.SelectedIndex = 0 Or DatabaseTypeCmBx.SelectedIndex = 1 Then ' MS SQL Or MS Access
            DBFileLocationTxBx.Visible = True
            DBFileNameLbl.Visible = True
        Else 'amazon or Azure (cloud Services)
            DBFileLocationTxBx.Visible = False
            DBFileNameLbl.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The file path box and its label are enabled only while the checkbox is checked.
    ''' </summary>
    Private Sub LocalDBCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LocalDBCkBx.CheckedChanged
        If LocalDBCkBx.Checked = True Then
            DBFileNameLbl.Enabled = True
            DBFileLocationTxBx.Enabled = True
        Else
            DBFileNameLbl.Enabled = False
            DBFileLocationTxBx.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Closes conn if it is open but keeps the object, so the cloud upload's IsNothing(conn) test
    ''' still passes. A Nothing conn throws inside the Try and is ignored, and the indicators are
    ''' reset either way.
    ''' </summary>
    Private Sub LogoutBtn_Click(sender As Object, e As EventArgs) Handles LogoutBtn.Click
        Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        Catch ex As Exception
        End Try
        ConnectLbl.Text = "No Connection"
        ConnectLbl.ForeColor = Color.Black
        ControlMain.DBLogInPxBx.Visible = False
    End Sub
End Class
