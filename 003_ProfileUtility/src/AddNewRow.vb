''' <summary>
''' Adds a saved controller to the main and web grids. When the comms pop-up is showing and the
''' newest comms log entry names the same controller, it also appends an On-Line entry to
''' CommsDataTable and copies it into the pop-up's log grid. AddRow fills the grids first, then
''' passes the same SetupInfo to AddComOK, which reads the log's last row before adding its own.
''' </summary>
Public Class AddNewRow
    ''' <summary>
    ''' Adds the grid row of a saved controller: its name and network address, and in the
    ''' "Communications Enabled" column whether its Modbus connection is open; the web grid gets a
    ''' row with its name. While the comms pop-up is active the controller is logged on line.
    ''' </summary>
    Public Shared Sub AddRow(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByRef SetupInfoTemp As SetupInfo)
        ' New String(8) makes nine cells: the name goes in the first, the address in the ninth,
        ' and the seven between start empty. Rows.Add returns the new row's index, which the next
        ' line uses.
        Dim RowIndex As Integer = MainStartup.DataGridView1.Rows.Add(New String(8) {SetupInfoTemp.F4tName, "", "", "", "", "", "", "", SetupInfoTemp.IPAddress})
        MainStartup.DataGridView1.Rows(RowIndex).Cells("Enabled").Value = ComPort.IsConnected()
        MainStartup.WebGridView2.Rows.Add(New String(7) {SetupInfoTemp.F4tName, "", "", "", "", "", "", ""})
        AddComOK(SetupInfoTemp)
    End Sub

    Private Shared Sub AddComOK(ByRef SetupInfoTemp As SetupInfo)
        If MainStartup.CommsPopUpFlag = True Then
            ' The log must already hold a row: on an empty table, Count - 1 reads index -1.
            If MainStartup.CommsDataTable.Rows(MainStartup.CommsDataTable.Rows.Count - 1).Item("Controller") = SetupInfoTemp.F4tName Then
                Dim row As DataRow
                row = MainStartup.CommsDataTable.NewRow
                row("Time Stamp") = Date.Now.ToString("M/dd/yyyy HH:mm:ss tt")
                ' The previous entry's stamp, parsed by CDate under the current culture, starts
                ' the duration. It has to be read before the new row is added and becomes the last
                ' one.
                Dim COMOnTime As Date = CDate(MainStartup.CommsDataTable.Rows(MainStartup.CommsDataTable.Rows.Count - 1)("Time Stamp"))
                Dim duration As TimeSpan = Date.Now - COMOnTime
                MainStartup.MainTab.TabPages.Item(SetupInfoTemp.F4TRowNumber + 1).Enabled = True
                row("Duration") = duration
                row("Controller") = SetupInfoTemp.F4tName
                row("Status") = "On-Line"
                row("DataOn") = MainStartup.CommsDataTable.Rows(MainStartup.CommsDataTable.Rows.Count - 1)("DataOn")
                MainStartup.CommsDataTable.Rows.Add(row)
                ' RowCount indexes both the table and ComLogDGV, so the two need equal row counts
                ' for values to land in the row just added.
                Dim RowCount = MainStartup.CommsDataTable.Rows.Count - 1
                CommsPopUp.ComLogDGV.Rows.Add()
                CommsPopUp.ComLogDGV.Rows(CommsPopUp.ComLogDGV.Rows.Count - 1).Cells("Status").Style.ForeColor = Color.DarkGreen
                For column As Integer = 0 To MainStartup.CommsDataTable.Columns.Count - 1
                    If column = 1 Then
                        ' Column 1 gets this text instead of the TimeSpan. For example, 90 minutes
                        ' gives TotalHours 1.5, floored to 1, plus Minutes 30, shown as "1 Hours
                        ' 30 Minutes". Hours keep counting past a day.
                        Dim hours As Integer = CInt(Math.Floor(duration.TotalHours))
                        Dim minutes As Integer = duration.Minutes
                        Dim FormattedDuration As String = String.Format("{0} Hours {1} Minutes", hours, minutes)
                        CommsPopUp.ComLogDGV.Rows.Item(RowCount).Cells.Item(column).Value = FormattedDuration
                    Else
                        CommsPopUp.ComLogDGV.Rows.Item(RowCount).Cells.Item(column).Value = MainStartup.CommsDataTable.Rows(RowCount).Item(column).ToString
                    End If
                Next
            End If
        End If
    End Sub
End Class
