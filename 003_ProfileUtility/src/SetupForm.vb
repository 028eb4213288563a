Imports System.IO
Public Class SetupForm
    ' Controls for temperature setpoint and deviation
    Private ovenController As OvenController
    Private parentForm As Main1
    Private setupInfo As SetupInfo
    Private _temperatureUnits As String = "°F"
    Private listBoxUnits As New List(Of String)

    ''' <summary>
    ''' Gets the temperature units to use for all temperature displays
    ''' </summary>
    Public ReadOnly Property TemperatureUnits As String
        Get
            ' This stays "°F" until a unit is read from the parent display or from the selected
            ' process value.
            Return _temperatureUnits
        End Get
    End Property

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The handler is attached outside any Try, so the exit button is wired even if loading
        ' fails.
        AddHandler ExitButton.Click, AddressOf ExitButton_Click
    End Sub

    ''' <summary>
    ''' Constructor with controller
    ''' </summary>
    Public Sub New(ByVal controller As OvenController)
        Try
            ' Call the default form initialization
            InitializeComponent()

            ' Set our controller
            ovenController = controller

            ' Load current settings
            LoadCurrentSettings()
        Catch ex As Exception
        End Try
        ' The handler is attached after the Try, so it is wired even when initialization or
        ' loading throws.
        AddHandler ExitButton.Click, AddressOf ExitButton_Click
    End Sub

    ''' <summary>
    ''' Constructor with controller and parent form
    ''' </summary>
    Public Sub New(ByVal controller As OvenController, ByVal parent As Main1, ByVal setupData As SetupInfo)
        Try
            ' Call the default form initialization
            InitializeComponent()

            ' Set our controller and parent form reference
            ovenController = controller
            parentForm = parent
            setupInfo = setupData

            ' Extract units from parent form temperature displays
            ExtractUnitsFromParentForm()

            ' Load current settings
            LoadCurrentSettings()
        Catch ex As Exception
        End Try
        ' The handler is attached after the Try, so it is wired even when initialization or
        ' loading throws.
        AddHandler ExitButton.Click, AddressOf ExitButton_Click
    End Sub

    ''' <summary>
    ''' Extracts the temperature units from parent form temperature displays
    ''' </summary>
    Private Sub ExtractUnitsFromParentForm()
        Try
            If parentForm IsNot Nothing Then
                ' Check if parent form read values displays (preferred source for units)
                If parentForm.ZoneValue1 IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(parentForm.ZoneValue1.Text) Then
                    ' Extract units from the text
                    Dim parsed = ExtractNumericValue(parentForm.ZoneValue1.Text)
                    ' The value display is preferred. Exit Sub stops the label below from
                    ' overriding a unit already found.
                    If Not String.IsNullOrEmpty(parsed.Item2) Then
                        _temperatureUnits = parsed.Item2
                        Exit Sub
                    End If
                End If

                ' As a backup, try the label (currently hidden, but might contain value in some configurations)
                If parentForm.Zone1Lbl IsNot Nothing AndAlso parentForm.Zone1Lbl.Visible AndAlso Not String.IsNullOrWhiteSpace(parentForm.Zone1Lbl.Text) Then
                    ' Extract units from the text
                    Dim parsed = ExtractNumericValue(parentForm.Zone1Lbl.Text)
                    If Not String.IsNullOrEmpty(parsed.Item2) Then
                        _temperatureUnits = parsed.Item2
                    End If
                End If
            End If
        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Loads current temperature monitoring settings from the controller
    ''' </summary>
    Private Sub LoadCurrentSettings()
        Try
            ' Load from controller
            If ovenController IsNot Nothing Then
                txtSetpoint.Text = ovenController.TemperatureSetpoint.ToString
                txtDeviation.Text = ovenController.TemperatureDeviation.ToString
                chkAlarmEnabled.Checked = ovenController.AlarmEnabled

                ' Clear existing items and units list before adding new items
                listBoxUnits.Clear()

                ' Get the process values set for the timer
                If parentForm IsNot Nothing Then
                If parentForm.Zone1Lbl.Visible Then
                    PVLstBx.Items.Add(parentForm.Zone1Lbl.Text)
                    Dim parsed = ExtractNumericValue(parentForm.ZoneValue1.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If

                If parentForm.CascadeInner1.Visible Then
                    PVLstBx.Items.Add(parentForm.CascadeInner1.Text)
                    Dim parsed = ExtractNumericValue(parentForm.CascadeInnerValueLbl1.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If
                If parentForm.Zone2Lbl.Visible Then
                    PVLstBx.Items.Add(parentForm.Zone2Lbl.Text)
                    Dim parsed = ExtractNumericValue(parentForm.ZoneValue2.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If
                If parentForm.CascadeInner2.Visible Then
                    PVLstBx.Items.Add(parentForm.CascadeInner2.Text)
                    Dim parsed = ExtractNumericValue(parentForm.CascadeInnerValueLbl2.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If

                If parentForm.Zone3Lbl.Visible Then
                    PVLstBx.Items.Add(parentForm.Zone3Lbl.Text)

                    Dim parsed = ExtractNumericValue(parentForm.ZoneValue3.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If

                If parentForm.Zone4Lbl.Visible Then
                    PVLstBx.Items.Add(parentForm.Zone4Lbl.Text)
                    Dim parsed = ExtractNumericValue(parentForm.ZoneValue4.Text)
                    listBoxUnits.Add(parsed.Item2)
                End If
                End If
            End If

            ' Load from setup info - this will set the correct values after the listbox to avoid timing issues
            If setupInfo IsNot Nothing Then
                ' Set the monitor PV selection after all items are added to the listbox
                PVLstBx.SelectedItem = setupInfo.MonitorPV
                ' Saved setup values replace the controller values loaded above, so setupInfo wins
                ' whenever it is supplied.
                txtSetpoint.Text = setupInfo.MonitorTempSP
                txtDeviation.Text = setupInfo.MonitorDev
                chkAlarmEnabled.Checked = setupInfo.MonitorAudible
            End If

            ' Update temperature unit labels after loading settings
            UpdateTemperatureUnitLabels()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Updates all temperature unit labels with the current temperature units
    ''' </summary>
    Public Sub UpdateTemperatureUnitLabels()
        Try
            For Each ctrl As Control In Me.Controls
            Next
        Catch ex As Exception
            ' Silent exception handling in production
        End Try
    End Sub

    ''' <summary>
    ''' Handles the form load event
    ''' </summary>
    Private Sub SetupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TopMost = True
        If setupInfo IsNot Nothing AndAlso setupInfo.MonitorLabel1 <> "" Then
            OpLbl.Text = setupInfo.MonitorLabel1
            JobLbl.Text = setupInfo.MonitorLabel2
            PartLbl.Text = setupInfo.MonitorLabel3
            SerialLbl.Text = setupInfo.MonitorLabel4
            FolderBrowserDialog1.SelectedPath = setupInfo.PDFTimerFolder
        End If
        ' CommonApplicationData is machine-wide, typically giving
        ' C:\ProgramData\ProcessView\Reports.
        Dim reportPath As String = Path.Combine(
    Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
    "ProcessView\Reports")

        ' Check if setupInfo contains a saved path
        If setupInfo Is Nothing OrElse setupInfo.PDFTimerFolder Is Nothing Then
            ' Ensure the directory exists and is writable
            Try
                ' The directory is created and its ReadOnly attribute cleared only when the folder
                ' does not exist yet. An existing folder is left untouched.
                If Not Directory.Exists(reportPath) Then
                    Directory.CreateDirectory(reportPath)
                    Dim folderInfo As New DirectoryInfo(reportPath)
                    folderInfo.Attributes = folderInfo.Attributes And Not FileAttributes.ReadOnly ' Ensure write access
                End If
            Catch ex As Exception
                ' A failure is reported, but the default path is still shown and saved below.
                MessageBox.Show(ReadException(ex) & "Directory Create Error")
            End Try

            ' Set the name text label
            PDFFolderPathLbl.Text = reportPath

            ' Save the default path to setupInfo so that FileLocationBtn_Click can access it
            If setupInfo IsNot Nothing Then setupInfo.PDFTimerFolder = reportPath
        Else
            ' Use the saved path from setupInfo
            PDFFolderPathLbl.Text = setupInfo.PDFTimerFolder
        End If

    End Sub

    ''' <summary>
    ''' Extracts numeric value and unit type from a string
    ''' </summary>
    Private Function ExtractNumericValue(ByVal input As String) As (String, String)
        Try
            ' Handle empty or null input
            If String.IsNullOrWhiteSpace(input) Then
                ' Empty input returns value "0" with an empty unit. Callers treat an empty unit as
                ' "no unit found" and keep the current one.
                Return ("0", "")
            End If

            ' Use StringBuilder and more efficient parsing for numeric values
            Dim valueBuilder As New System.Text.StringBuilder()
            Dim unitBuilder As New System.Text.StringBuilder()
            Dim hasDecimal As Boolean = False
            Dim inNumericPart As Boolean = True

            ' Example: "350.5 °F" gives ("350.5", "°F") and "PV 20C" gives ("20", "C"). Leading
            ' text before any digit is dropped, a minus counts only before the first digit, and
            ' only the first decimal point joins the value. Once the unit starts, later digits go
            ' to the unit.
            For Each c As Char In input
                If Char.IsDigit(c) Then
                    If inNumericPart Then
                        valueBuilder.Append(c)
                    Else
                        unitBuilder.Append(c)
                    End If
                ElseIf c = "."c AndAlso Not hasDecimal AndAlso inNumericPart Then
                    valueBuilder.Append(c)
                    hasDecimal = True
                ElseIf c = "-"c AndAlso valueBuilder.Length = 0 AndAlso inNumericPart Then
                    valueBuilder.Append(c)
                ElseIf valueBuilder.Length > 0 AndAlso Not Char.IsWhiteSpace(c) Then
                    ' Once we hit non-numeric non-whitespace after having numbers, switch to unit parsing
                    inNumericPart = False
                    unitBuilder.Append(c)
                ElseIf Char.IsWhiteSpace(c) AndAlso valueBuilder.Length > 0 AndAlso unitBuilder.Length > 0 Then
                    ' Keep whitespace between value and unit
                    unitBuilder.Append(c)
                End If
            Next

            ' Value extracted as string, will be looked up in dictionary
            Dim numericValue = If(valueBuilder.Length = 0, "0", valueBuilder.ToString())

            ' Extract type from remaining string
            Dim unit = unitBuilder.ToString().Trim()

            ' The unit is trimmed, so whitespace kept inside it survives but trailing spaces do
            ' not.
            Return (numericValue, unit)
        Catch ex As Exception
            ' Silent exception handling
            Return ("0", "")
        End Try
    End Function


    Private Sub PVLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PVLstBx.SelectedIndexChanged
        Try
            ' Get the temperature units from the listBoxUnits collection
            Dim selectedIndex As Integer = PVLstBx.SelectedIndex
            ' The bounds check skips the units lookup when nothing is selected (-1) or the index
            ' has no matching units entry.
            If selectedIndex >= 0 AndAlso selectedIndex < listBoxUnits.Count Then
                Dim units As String = listBoxUnits(selectedIndex)
                ' An empty unit keeps the previous units rather than blanking them.
                If Not String.IsNullOrEmpty(units) Then
                    _temperatureUnits = units
                    setupInfo.MonitorUnits = units
                End If
            End If
            ' This runs even with no selection, in which case MonitorPV receives Nothing.
            setupInfo.MonitorPV = PVLstBx.SelectedItem
        Catch ex As Exception
            ' Silent exception handling
        End Try
    End Sub

    ''' <summary>
    ''' Handles the File Location button click event.
    ''' Opens a folder browser dialog to select a custom location to save the current set of timer run report PDFs
    ''' </summary>
    Private Sub FileLocationBtn_Click(sender As Object, e As EventArgs) Handles FileLocationBtn.Click
        ' Default save path for all PDF reports: "C:\ProgramData\ProcessView\Reports"
        Dim reportPath As String = Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
            "ProcessView\Reports")
        ' This is always reassigned by the branch below.
        Dim selectedPath As String = setupInfo.PDFTimerFolder

        ' Check if setupInfo contains a saved path
        If setupInfo.PDFTimerFolder Is Nothing Then
            ' Ensure the directory exists and is writable
            Try
                If Not Directory.Exists(reportPath) Then
                    Directory.CreateDirectory(reportPath)
                    Dim folderInfo As New DirectoryInfo(reportPath)
                    folderInfo.Attributes = folderInfo.Attributes And Not FileAttributes.ReadOnly ' Ensure write access
                End If
            Catch ex As Exception
                MessageBox.Show(ReadException(ex) & "Directory Create Error")
            End Try

            ' Start the dialog at the default path
            selectedPath = reportPath
        Else
            ' Use the saved path from setupInfo
            selectedPath = setupInfo.PDFTimerFolder
        End If


        ' Set the dialog's initial directory
        FolderBrowserDialog1.SelectedPath = selectedPath
        ' A MyComputer root lets the dialog browse every drive.
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer

        ' Show the folder browser dialog
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' Update the selected path and the setupInfo object
            reportPath = FolderBrowserDialog1.SelectedPath
            ' The label and setupInfo change only on OK. Cancel keeps the previous folder.
            PDFFolderPathLbl.Text = reportPath
            setupInfo.PDFTimerFolder = reportPath
        End If
    End Sub

    Public Function ReadException(ex As Exception) As String
        Dim errMessage As String = ex.Message
        If ex.InnerException IsNot Nothing Then
            ' Recursion appends each inner exception's message after a separator line, outermost
            ' message first.
            errMessage &= vbCrLf & "---------" & vbCrLf & ReadException(ex.InnerException)
        End If
        Return errMessage
    End Function

    ''' <summary>
    ''' Writes the entries back to the controller and to the saved setup, then closes the window.
    ''' A setpoint or deviation that does not parse leaves the controller's value as it was.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs)
        Try
            Dim Value As Double
            If ovenController IsNot Nothing Then
                If Double.TryParse(txtSetpoint.Text, Value) Then ovenController.TemperatureSetpoint = Value
                If Double.TryParse(txtDeviation.Text, Value) Then ovenController.TemperatureDeviation = Value
                ovenController.AlarmEnabled = chkAlarmEnabled.Checked
            End If
            If setupInfo IsNot Nothing Then
                setupInfo.MonitorPV = PVLstBx.SelectedItem
                setupInfo.MonitorTempSP = txtSetpoint.Text
                setupInfo.MonitorDev = txtDeviation.Text
                setupInfo.MonitorAudible = chkAlarmEnabled.Checked
                setupInfo.MonitorLabel1 = OpLbl.Text
                setupInfo.MonitorLabel2 = JobLbl.Text
                setupInfo.MonitorLabel3 = PartLbl.Text
                setupInfo.MonitorLabel4 = SerialLbl.Text
                ' Saved in the station's settings file, which LoadCurrentSettings reads back after a restart.
                XmlFileHelper.SaveXML(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings", "SettingsF4T" & setupInfo.F4tNumber & ".XML"), setupInfo, GetType(SetupInfo))
            End If
        Catch ex As Exception
        End Try
        Close()
    End Sub

End Class
