' Lets the user set up the batch-input grid: its five text column headers, the row labels in each,
' and an Enable and a Required check box beside every label. Load scales the form, gets the shared
' setup objects from SelectForm.Used, then fills BatchGV1 with either a default 12-row layout or
' the XML table saved in SetupInfoTemp. It also lists the text headers in ColDGV so they can be
' renamed. ReturnBtn writes the grid back as XML into SetupInfoTemp and saves it under the common
' application data folder. Isloaded keeps header edits from acting until Load has finished.
Imports System.ComponentModel
Imports System.IO
Imports System.Reflection.Emit
Imports AxMBAXPLib
Imports MBAXPLib

Public Class ScanSetup
    Dim ComPort As AxMbaxp = New AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim FileName As String = ""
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
    Dim TempValue As String = ""
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    ''' <summary>
    ''' Along with the other setup objects above, this is handed to SelectForm.Used in Load.
    ''' SetupInfoTemp and FileName are never assigned anywhere else in this class, so that call has
    ''' to set them.
    ''' </summary>
    Dim Database As Utility.Database
    Dim ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Set only at the end of Load, so ColDGV_CellValueChanged ignores any value changes raised
    ''' while Load fills ColDGV.
    ''' </summary>
    Dim Isloaded As Boolean = False
    ''' <summary>
    ''' Holds the table parsed from SetupInfoTemp.BatchInputTable. It is only filled when a saved
    ''' layout exists.
    ''' </summary>
    Dim dataTable As DataTable
    Dim rs As Resize = New Resize()


    Private Sub ScanSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim VersionOut As Version = Environment.OSVersion.Version
        ' No resizing is done on OS version 6.1 or when DisplayScale is set. Example otherwise: an
        ' 800x600 form with widthScale and heightScale of 1.25 and TestScale not 1.5 gets Scale
        ' 0.75, which gives 750 by 562.5, and 562.5 rounds to even as 562.
        If (VersionOut.Major = 6 And VersionOut.Minor = 1) Or MainStartup.Menus.DisplayScale = True Then
        Else
            Dim Scale As Single = 0
            If MainStartup.widthScale > 1 Then
                If MainStartup.TestScale = 1.5 Then
                    Scale = 1
                Else
                    Scale = 0.75
                End If
            Else
                Scale = 1
            End If
            Dim temp As Drawing.Size = New Drawing.Size(Me.Size.Width * MainStartup.widthScale * Scale, Me.Height * MainStartup.heightScale * Scale)
            rs.FindAllControls(Me)
            rs.ResizeAllControls(Me, Me.Width, Me.Height, temp)
            Me.Size = temp
        End If
        ' Every later step reads SetupInfoTemp. If it is still Nothing after this call, the first
        ' access below throws, and the Catch disables ReturnBtn.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit,
                        F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)


        Try


            If (SetupInfoTemp.ClearFieldsCkBx Is Nothing) = False Then
                Me.ClearFieldsCkBx.Checked = SetupInfoTemp.ClearFieldsCkBx

            Else
                Me.ClearFieldsCkBx.Checked = False
            End If
            ' With no saved table, the grid gets 12 default rows. Each row has five groups of
            ' three cells: label, Enable, Required. The string "False" in the check-box cells is
            ' later read back by CBool in ReturnBtn_Click.
            If (SetupInfoTemp.BatchInputTable Is Nothing) = True Then

                Me.BatchGV1.Rows.Add(New String() {"Load Operator:", False, False, "Parameter A1:", False, False, "Parameter B1:", False, False, "Parameter C1:", False, False, "Parameter D1:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Unload Operator:", False, False, "Parameter  A2:", False, False, "Parameter B2:", False, False, "Parameter C2:", False, False, "Parameter D2:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Batch ID", False, False, "Parameter  A3:", False, False, "Parameter B3:", False, False, "Parameter C3:", False, False, "Parameter D3:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Product ID:", False, False, "Parameter  A4:", False, False, "Parameter B4:", False, False, "Parameter C4:", False, False, "Parameter D4:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Parameter 2:", False, False, "Parameter  A5:", False, False, "Parameter B5:", False, False, "Parameter C5:", False, False, "Parameter D5:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Parameter 3:", False, False, "Parameter  A6:", False, False, "Parameter B6:", False, False, "Parameter C6:", False, False, "Parameter D6:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Parameter 4:", False, False, "Parameter  A7:", False, False, "Parameter B7:", False, False, "Parameter C7:", False, False, "Parameter D7:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"Parameter 5:", False, False, "Parameter  A8:", False, False, "Parameter B8:", False, False, "Parameter C8:", False, False, "Parameter D8:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"", False, False, "Parameter  A9:", False, False, "Parameter B9:", False, False, "Parameter C9:", False, False, "Parameter D9:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"", False, False, "Parameter  A10:", False, False, "Parameter B10:", False, False, "Parameter C10:", False, False, "Parameter D10:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"", False, False, "Parameter  A11:", False, False, "Parameter B11:", False, False, "Parameter C11:", False, False, "Parameter D11:", False, False})
                Me.BatchGV1.Rows.Add(New String() {"", False, False, "Parameter  A12:", False, False, "Parameter B12:", False, False, "Parameter C12:", False, False, "Parameter D12:", False, False})
                Me.BatchGV1.ClearSelection()


                Me.BatchGV1.AllowUserToAddRows = False
            Else


                ' The header columns sit at indices 0, 3, 6, 9 and 12, the first cell of each
                ' three-column group. The cells between them are the check boxes.
                BatchGV1.Columns.Item(0).HeaderText = SetupInfoTemp.BatchCol0
                BatchGV1.Columns.Item(3).HeaderText = SetupInfoTemp.BatchCol1
                BatchGV1.Columns.Item(6).HeaderText = SetupInfoTemp.BatchCol2
                BatchGV1.Columns.Item(9).HeaderText = SetupInfoTemp.BatchCol3
                BatchGV1.Columns.Item(12).HeaderText = SetupInfoTemp.BatchCol4
                Dim set1 As DataSet = New DataSet()

                ' ReadXml gets no schema here, because ReturnBtn_Click writes without one. So
                ' every column comes back as text, and the booleans arrive as the strings "true"
                ' or "false".
                Using reader As StringReader = New StringReader(SetupInfoTemp.BatchInputTable)
                    set1.ReadXml(reader)

                End Using
                dataTable = set1.Tables(0)

                For p = 0 To dataTable.Rows.Count - 1
                    BatchGV1.Rows.Add()
                    ' The step of 3 walks each group's label column. It then reads i+1 (Enable)
                    ' and i+2 (Required). With 15 columns, i runs 0, 3, 6, 9, 12, and the last
                    ' group reads columns 13 and 14.
                    For i = 0 To BatchGV1.Columns.Count - 1 Step 3
                        BatchGV1.Rows(p).Cells(i).Value = dataTable.Rows(p)(i)
                        ' Only the exact text "false" clears a box. Any other value, including an
                        ' empty one, checks it.
                        If dataTable.Rows(p)(i + 1) = "false" Then
                            BatchGV1.Rows(p).Cells(i + 1).Value = False
                        Else
                            BatchGV1.Rows(p).Cells(i + 1).Value = True
                        End If
                        If dataTable.Rows(p)(i + 2) = "false" Then
                            BatchGV1.Rows(p).Cells(i + 2).Value = False
                        Else
                            BatchGV1.Rows(p).Cells(i + 2).Value = True
                        End If

                    Next
                Next
                ' The first three labels in the first column are locked and grayed. If the saved
                ' table has fewer than three rows, these lines throw and ReturnBtn is disabled by
                ' the Catch.
                BatchGV1.Rows(0).Cells(0).ReadOnly = True
                BatchGV1.Rows(0).Cells(0).Style.ForeColor = Color.DarkGray
                BatchGV1.Rows(1).Cells(0).ReadOnly = True
                BatchGV1.Rows(1).Cells(0).Style.ForeColor = Color.DarkGray
                BatchGV1.Rows(2).Cells(0).ReadOnly = True
                BatchGV1.Rows(2).Cells(0).Style.ForeColor = Color.DarkGray


                Me.BatchGV1.AllowUserToAddRows = False


            End If

            ' Check-box columns are filtered out by their header text. So ColDGV gets one row per
            ' text column, and row n stands for grid column n*3.
            For Each column As DataGridViewColumn In BatchGV1.Columns
                If column.HeaderText <> "Enable" And column.HeaderText <> "Required" Then
                    ColDGV.Rows.Add(New String() {column.HeaderText})
                End If
            Next
            ' AutoFitTable reads Rows(0) of both grids, so it needs at least one row in each.
            AutoFitTable()

        Catch ex As Exception
            ' Disabling ReturnBtn stops a half-loaded grid from being saved over the stored
            ' settings. CancelBtn still closes the form.
            ReturnBtn.Enabled = False
            MessageBox.Show("Error Loading Batch Input Settings: " & ex.Message)
        End Try

        Isloaded = True
    End Sub


    'Moving Items in Lostboxes
    Public Sub MoveListViewItemUp(ByVal _ListView As ListView)
        ' If no item is selected, SelectedItems(0) throws, and the empty Catch makes the call do
        ' nothing. The top item is left in place.
        Try
            If _ListView.SelectedItems(0).Index <> 0 Then
                Dim idx As Integer = _ListView.SelectedItems(0).Index
                Dim itm As ListViewItem
                itm = _ListView.SelectedItems(0)
                _ListView.Items.Remove(itm)
                _ListView.Items.Insert(idx - 1, itm)
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same as MoveListViewItemUp but one slot down. The last item stays where it is, and having no
    ''' selection is silently ignored.
    ''' </summary>
    Sub MoveListViewItemDown(ByVal _ListView As ListView)
        Try
            If _ListView.SelectedItems(0).Index + 1 <> _ListView.Items.Count Then
                Dim idx As Integer = _ListView.SelectedItems(0).Index
                Dim itm As ListViewItem
                itm = _ListView.SelectedItems(0)
                _ListView.Items.Remove(itm)
                _ListView.Items.Insert(idx + 1, itm)
            End If
        Catch
        End Try
    End Sub


    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Try

            ' The column order has to match the grid's 15 cells, because Load reads the saved XML
            ' back by position, not by name.
            Dim BatchInputtable As DataTable = New DataTable
            BatchInputtable.Columns.Add("Batch Info", GetType(String))
            BatchInputtable.Columns.Add("Enabled 0", GetType(Boolean))
            BatchInputtable.Columns.Add("Required 0", GetType(Boolean))
            BatchInputtable.Columns.Add("Parameters A", GetType(String))
            BatchInputtable.Columns.Add("Enabled 1", GetType(Boolean))
            BatchInputtable.Columns.Add("Required 1", GetType(Boolean))
            BatchInputtable.Columns.Add("Parameters B", GetType(String))
            BatchInputtable.Columns.Add("Enabled 2", GetType(Boolean))
            BatchInputtable.Columns.Add("Required 2", GetType(Boolean))
            BatchInputtable.Columns.Add("Parameters C", GetType(String))
            BatchInputtable.Columns.Add("Enabled 3", GetType(Boolean))
            BatchInputtable.Columns.Add("Required 3", GetType(Boolean))
            BatchInputtable.Columns.Add("Parameters D", GetType(String))
            BatchInputtable.Columns.Add("Enabled 4", GetType(Boolean))
            BatchInputtable.Columns.Add("Required 4", GetType(Boolean))
            ' Blank label cells become a single space first. Otherwise Value.ToString in the next
            ' loop would throw on Nothing.
            For Each row2 As DataGridViewRow In BatchGV1.Rows()
                If row2.Cells(0).Value Is Nothing Then
                    row2.Cells(0).Value = " "
                End If
                If row2.Cells(3).Value Is Nothing Then
                    row2.Cells(3).Value = " "
                End If
                If row2.Cells(6).Value Is Nothing Then
                    row2.Cells(6).Value = " "
                End If
                If row2.Cells(9).Value Is Nothing Then
                    row2.Cells(9).Value = " "
                End If
                If row2.Cells(12).Value Is Nothing Then
                    row2.Cells(12).Value = " "
                End If
            Next
            For Each row1 As DataGridViewRow In BatchGV1.Rows()
                ' CBool turns either a real Boolean or the "True"/"False" strings of the default
                ' rows into a Boolean. An empty check-box cell gives False.
                Dim newrow As Object() = New Object() {row1.Cells(0).Value.ToString, CBool(row1.Cells(1).Value), CBool(row1.Cells(2).Value),
                                                              row1.Cells(3).Value.ToString, CBool(row1.Cells(4).Value), CBool(row1.Cells(5).Value),
                                                              row1.Cells(6).Value.ToString, CBool(row1.Cells(7).Value), CBool(row1.Cells(8).Value),
                                                              row1.Cells(9).Value.ToString, CBool(row1.Cells(10).Value), CBool(row1.Cells(11).Value),
                                                              row1.Cells(12).Value.ToString, CBool(row1.Cells(13).Value), CBool(row1.Cells(14).Value)}
                BatchInputtable.Rows.Add(newrow)
            Next
            BatchInputtable.TableName = "BatchData"

            Dim stream2 As MemoryStream = New MemoryStream()
            ' The second argument writes no schema. That is why Load compares the boolean text
            ' with "false" instead of reading typed values.
            BatchInputtable.WriteXml(stream2, True)
            stream2.Seek(0, SeekOrigin.Begin)

            Dim ReadStr = New StreamReader(stream2)
            Dim TextAreaString As String = ReadStr.ReadToEnd()

            SetupInfoTemp.BatchInputTable = TextAreaString
            ' BatchTable is cleared so that only the XML string in BatchInputTable carries the
            ' grid data.
            SetupInfoTemp.BatchTable = Nothing

            ' The headers are taken from the grid as it is now. This replaces whatever
            ' ColDGV_CellValueChanged stored earlier.
            SetupInfoTemp.BatchCol0 = BatchGV1.Columns.Item(0).HeaderText
            SetupInfoTemp.BatchCol1 = BatchGV1.Columns.Item(3).HeaderText
            SetupInfoTemp.BatchCol2 = BatchGV1.Columns.Item(6).HeaderText
            SetupInfoTemp.BatchCol3 = BatchGV1.Columns.Item(9).HeaderText
            SetupInfoTemp.BatchCol4 = BatchGV1.Columns.Item(12).HeaderText
            SetupInfoTemp.ClearFieldsCkBx = Me.ClearFieldsCkBx.Checked

            Dim datapath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings") 'Getting Comman Application Data path.
            Dim completeFileName As String = IO.Path.Combine(datapath, Me.FileName)

            If Not System.IO.Directory.Exists(datapath) Then
                System.IO.Directory.CreateDirectory(datapath)
            End If
            ' A False result from SaveXML only skips the message. The form still closes at the end
            ' unless an exception is thrown.
            If XmlFileHelper.SaveXML(completeFileName, SetupInfoTemp, GetType(SetupInfo)) Then
                MessageBox.Show("Batch Input Settings Updated!")
            End If
            ' The menu settings are rewritten only when that file already exists, and it goes to
            ' the same folder as the setup file.
            If IO.File.Exists(datapath + "\" + "SettingsF4TM.XML") Then

                If Not XmlFileHelper.SaveXML(datapath + "\" + "SettingsF4TM.XML", MainStartup.Menus, GetType(MenuMgr)) Then
                    MessageBox.Show("Error Saving XML File")
                End If
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Error Saving Batch Input Settings: " & ex.Message)
        End Try

    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Marks Enter as handled so the key is dropped instead of being processed further.
    ''' </summary>
    Private Sub EditNameRichTxBx_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        End If
    End Sub


    Private Sub ColDGV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles ColDGV.CellValueChanged
        If Isloaded Then
            Dim Index As Integer = 0
            ' The ColDGV row picks the grid column: row 0 maps to column 0 and row 4 maps to
            ' column 12. The matching BatchCol field gets the header as it was before the rename.
            ' If the row is 5 or higher, Index stays 0, so column 0 is renamed.
            Select Case ColDGV.CurrentCell.RowIndex

                Case 0
                    Index = 0
                    SetupInfoTemp.BatchCol0 = BatchGV1.Columns.Item(Index).HeaderText
                Case 1
                    Index = 3
                    SetupInfoTemp.BatchCol1 = BatchGV1.Columns.Item(Index).HeaderText

                Case 2
                    Index = 6
                    SetupInfoTemp.BatchCol2 = BatchGV1.Columns.Item(Index).HeaderText

                Case 3
                    Index = 9
                    SetupInfoTemp.BatchCol3 = BatchGV1.Columns.Item(Index).HeaderText

                Case 4
                    Index = 12
                    SetupInfoTemp.BatchCol4 = BatchGV1.Columns.Item(Index).HeaderText

            End Select
            ' Both the header and the column Name are set to the new text. AutoFitTable then
            ' resizes the grid to the new column widths.
            BatchGV1.Columns.Item(Index).HeaderText = ColDGV.CurrentCell.Value
            BatchGV1.Columns.Item(Index).Name = ColDGV.CurrentCell.Value
            AutoFitTable()

        End If
    End Sub

    Private Sub EnableBtn_Click(sender As Object, e As EventArgs) Handles EnableBtn.Click
        ' Columns 1, 4, 7, 10 and 13 are the Enable boxes, and all of them are checked in every
        ' row.
        For i = 1 To BatchGV1.Columns.Count - 1 Step 3
            For Row = 0 To BatchGV1.Rows.Count - 1
                BatchGV1.Rows(Row).Cells(i).Value = True
            Next
        Next
        ' Afterwards, the first group's Enable box is cleared from row 8 on. In the default layout
        ' those are the four rows with blank labels.
        For RowOff = 8 To BatchGV1.Rows.Count - 1
            BatchGV1.Rows(RowOff).Cells(1).Value = False
        Next
    End Sub

    Private Sub DisableBtn_Click(sender As Object, e As EventArgs) Handles DisableBtn.Click
        ' Clears only the Enable boxes (columns 1, 4, 7, 10, 13). The Required boxes keep their
        ' state.
        For i = 1 To BatchGV1.Columns.Count - 1 Step 3
            For Row = 0 To BatchGV1.Rows.Count - 1
                BatchGV1.Rows(Row).Cells(i).Value = False
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each grid is sized to fit its content. The width is the sum of the visible column widths
    ''' plus 4, and the height is the visible row count times the height of row 0. BatchGV1 adds 30
    ''' to the height and ColDGV adds 4.
    ''' </summary>
    Private Sub AutoFitTable()
        Dim Width2 As Integer = 0
        Dim Height2 As Integer = 0

        For i = 0 To BatchGV1.Columns.Count - 1
            ' Visibility is checked on the row 0 cell of each column. A column counts only if that
            ' cell is visible.
            If BatchGV1.Rows(0).Cells(i).Visible Then
                Width2 = Width2 + BatchGV1.Columns(i).Width
            End If

        Next
        BatchGV1.Width = Width2 + 4
        ' Example: 12 visible rows of 22 pixels give 264, so BatchGV1.Height becomes 294.
        Height2 = BatchGV1.Rows.GetRowCount(DataGridViewElementStates.Visible) * BatchGV1.Rows(0).Height
        BatchGV1.Height = Height2 + 30
        BatchGV1.RowHeadersVisible = False

        'Edit Col DGV
        Height2 = 0
        Width2 = 0
        ' The same sizing is done for ColDGV, the grid that edits the column names.
        For i = 0 To ColDGV.Columns.Count - 1
            If ColDGV.Rows(0).Cells(i).Visible Then
                Width2 = Width2 + ColDGV.Columns(i).Width
            End If

        Next
        ColDGV.Width = Width2 + 4
        Height2 = ColDGV.Rows.GetRowCount(DataGridViewElementStates.Visible) * ColDGV.Rows(0).Height
        ColDGV.Height = Height2 + 4
        ColDGV.RowHeadersVisible = False
    End Sub
End Class
