''' <summary>
''' Batch information entry at the start of a run (Batch > Scanner/User Input, opened as
''' IScanInputN with the title "Scanner/User Input N"). The fields are those defined in Batch Setup
''' (ScanSetup: SetupInfo.BatchInputTable, five groups of label / enabled / required). The operator
''' types or scans a value for each enabled field. A value that is a product ID mapped in Map
''' Product ID (BarcodeMap, when mapping is enabled) selects that profile on the panel. Save and
''' Exit checks the required fields, stores the entries as SetupInfo.BatchTable (per group: label,
''' input, enabled, required, the layout ReadBatch.Table reads), fills the panel's BatchInfo and
''' writes the controller's settings file.
''' </summary>
Public Class ScanInput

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

    ' The Batch Setup table: 15 columns, three per group (label, enabled, required).
    Private InputTable As DataTable

    Private Sub ScanInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.TopMost = True
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            LoadFields()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function GroupName(Group As Integer) As String
        Select Case Group
            Case 0 : Return SetupInfoTemp.BatchCol0
            Case 1 : Return SetupInfoTemp.BatchCol1
            Case 2 : Return SetupInfoTemp.BatchCol2
            Case 3 : Return SetupInfoTemp.BatchCol3
            Case Else : Return SetupInfoTemp.BatchCol4
        End Select
    End Function

    ''' <summary>
    ''' Lists every enabled field of the Batch Setup table. Unless Batch Setup asks to clear the
    ''' fields, the values saved last time are filled in again.
    ''' </summary>
    Public Sub LoadFields()
        InputDGV.Rows.Clear()
        InputTable = Nothing
        If SetupInfoTemp Is Nothing OrElse SetupInfoTemp.BatchInputTable Is Nothing Then
            InfoLbl.Text = "No batch fields are defined. Use Batch Setup first."
            Exit Sub
        End If
        Dim InputSet As New DataSet
        Using reader As New StringReader(SetupInfoTemp.BatchInputTable)
            InputSet.ReadXml(reader)
        End Using
        InputTable = InputSet.Tables(0)

        Dim Saved As DataTable = Nothing
        If SetupInfoTemp.BatchTable IsNot Nothing And Not CBool(If(SetupInfoTemp.ClearFieldsCkBx, False)) Then
            Dim SavedSet As New DataSet
            Using reader As New StringReader(SetupInfoTemp.BatchTable)
                SavedSet.ReadXml(reader)
            End Using
            If SavedSet.Tables.Count > 0 Then Saved = SavedSet.Tables(0)
        End If

        For Group As Integer = 0 To 4
            For Row As Integer = 0 To InputTable.Rows.Count - 1
                Dim Label As String = Convert.ToString(InputTable.Rows(Row)(Group * 3)).Trim
                If Label <> "" AndAlso IsTrue(InputTable.Rows(Row)(Group * 3 + 1)) Then
                    Dim Value As String = ""
                    If Saved IsNot Nothing AndAlso Row < Saved.Rows.Count AndAlso Saved.Columns.Count > Group * 4 + 1 Then
                        Value = Convert.ToString(Saved.Rows(Row)(Group * 4 + 1))
                    End If
                    Dim i As Integer = InputDGV.Rows.Add(GroupName(Group), Label, Value, IsTrue(InputTable.Rows(Row)(Group * 3 + 2)))
                    InputDGV.Rows(i).Tag = New Integer() {Group, Row}
                End If
            Next
        Next
    End Sub

    Private Shared Function IsTrue(Value As Object) As Boolean
        Return String.Equals(Convert.ToString(Value), "true", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' A scanned or typed value that appears in the product map selects the mapped profile on the
    ''' panel. The map's columns follow the controller's non-blank profile names.
    ''' </summary>
    Private Sub InputDGV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles InputDGV.CellEndEdit
        Try
            If e.ColumnIndex <> ValueCol.Index OrElse ControlMain Is Nothing Then Exit Sub
            If Not ControlMain.ProductMapFlag OrElse ControlMain.ProductTable Is Nothing Then Exit Sub
            Dim Value As String = Convert.ToString(InputDGV.Rows(e.RowIndex).Cells(ValueCol.Index).Value).Trim
            If Value = "" Then Exit Sub
            Dim Names As New List(Of String)
            For Each n As String In ControlMain.ProfileNameArray
                If n <> "" Then Names.Add(n)
            Next
            For Each r As DataRow In ControlMain.ProductTable.Rows
                For c As Integer = 0 To Math.Min(ControlMain.ProductTable.Columns.Count, Names.Count) - 1
                    If Convert.ToString(r(c)) = Value Then
                        ControlMain.ProfileCmBx.SelectedItem = Names(c)
                        InfoLbl.Text = "Product " & Value & " selects profile " & Names(c)
                        Exit Sub
                    End If
                Next
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds the batch table (five groups of label, input, enabled, required) from the entries.
    ''' Returns Nothing and names the field when a required field is empty.
    ''' </summary>
    Public Function BuildBatchTable(ByRef MissingField As String) As DataTable
        Dim Batch As New DataTable("BatchInfo")
        For Group As Integer = 0 To 4
            Batch.Columns.Add("Name " & Group, GetType(String))
            Batch.Columns.Add("Input " & Group, GetType(String))
            Batch.Columns.Add("Enabled " & Group, GetType(Boolean))
            Batch.Columns.Add("Required " & Group, GetType(Boolean))
        Next
        If InputTable Is Nothing Then Return Batch
        For Row As Integer = 0 To InputTable.Rows.Count - 1
            Dim Values(19) As Object
            For Group As Integer = 0 To 4
                Values(Group * 4) = Convert.ToString(InputTable.Rows(Row)(Group * 3)).Trim
                Values(Group * 4 + 1) = ""
                Values(Group * 4 + 2) = IsTrue(InputTable.Rows(Row)(Group * 3 + 1))
                Values(Group * 4 + 3) = IsTrue(InputTable.Rows(Row)(Group * 3 + 2))
            Next
            Batch.Rows.Add(Values)
        Next
        For Each r As DataGridViewRow In InputDGV.Rows
            Dim Key() As Integer = CType(r.Tag, Integer())
            Dim Value As String = Convert.ToString(r.Cells(ValueCol.Index).Value).Trim
            If Value = "" And CBool(r.Cells(RequiredCol.Index).Value) Then
                MissingField = Convert.ToString(r.Cells(FieldCol.Index).Value)
                Return Nothing
            End If
            Batch.Rows(Key(1))(Key(0) * 4 + 1) = Value
        Next
        Return Batch
    End Function

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        Try
            InputDGV.EndEdit()
            Dim Missing As String = ""
            Dim Batch As DataTable = BuildBatchTable(Missing)
            If Batch Is Nothing Then
                MessageBox.Show("Please enter a value for " & Missing)
                Exit Sub
            End If
            Using writer As New StringWriter()
                Batch.WriteXml(writer, XmlWriteMode.WriteSchema)
                SetupInfoTemp.BatchTable = writer.ToString()
            End Using
            ReadBatch.Table(SetupInfoTemp, ControlMain)

            Dim SavePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            If Not Directory.Exists(SavePath) Then Directory.CreateDirectory(SavePath)
            If FileName <> "" Then XmlFileHelper.SaveXML(Path.Combine(SavePath, FileName), SetupInfoTemp, GetType(SetupInfo))
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

End Class
