''' <summary>
''' Builds the empty column schema for a profile table. One shared function creates a DataTable with
''' ProfileName followed by seventy typed columns. Their fixed order sets each column's ordinal. No
''' rows are added, so callers fill the table and read it by name or by position. Any exception
''' while adding columns is swallowed, and the table is returned with whatever columns were built so
''' far.
''' </summary>
Public Class CreateProfile

    ''' <summary>
    ''' There is no As clause, so this returns Object, and callers must cast the result to DataTable
    ''' under strict typing. The table has no name and no primary key, so nothing here stops two
    ''' rows from sharing a ProfileName.
    ''' </summary>
    Public Shared Function DataTable()

        Dim _dt As New DataTable

        Try

            ' ProfileName is ordinal 0 and has no Field number, so each Field N comment below
            ' equals that column's ordinal. For example, Password is index 1, GuarSoakDev1 is
            ' index 3 and JumpProfile is index 70, giving 71 columns. Inserting a column anywhere
            ' shifts every later ordinal.
            _dt.Columns.Add(New DataColumn("ProfileName", GetType(String)))
            _dt.Columns.Add(New DataColumn("Password", GetType(String))) 'Field 1
            _dt.Columns.Add(New DataColumn("LogData", GetType(String))) 'Field 2
            ' A value stored later in a Double or Integer column must convert to that type. If it
            ' cannot, the error comes when the row field is set, not here.
            _dt.Columns.Add(New DataColumn("GuarSoakDev1", GetType(Double))) 'Field 3
            _dt.Columns.Add(New DataColumn("GuarSoakDev2", GetType(Double))) 'Field 4
            _dt.Columns.Add(New DataColumn("GuarSoakDev3", GetType(Double))) 'Field 5
            _dt.Columns.Add(New DataColumn("GuarSoakDev4", GetType(Double))) 'Field 6
            _dt.Columns.Add(New DataColumn("StepType", GetType(String))) 'Field 7
            ' A duration is split across three Integer columns, so 1:30:05 is stored as 1, 30 and
            ' 5.
            _dt.Columns.Add(New DataColumn("Hours", GetType(Integer))) 'Field 8
            _dt.Columns.Add(New DataColumn("Minutes", GetType(Integer))) 'Field 9
            _dt.Columns.Add(New DataColumn("Seconds", GetType(Integer))) 'Field 10
            _dt.Columns.Add(New DataColumn("JumpStep", GetType(Integer))) 'Field 11
            _dt.Columns.Add(New DataColumn("JumpCount", GetType(Integer))) 'Field 12
            _dt.Columns.Add(New DataColumn("Rate1", GetType(Double))) 'Field 13
            _dt.Columns.Add(New DataColumn("Rate2", GetType(Double))) 'Field 14
            _dt.Columns.Add(New DataColumn("Rate3", GetType(Double))) 'Field 15
            _dt.Columns.Add(New DataColumn("Rate4", GetType(Double))) 'Field 16
            _dt.Columns.Add(New DataColumn("TargetSP1", GetType(Double))) 'Field 17
            _dt.Columns.Add(New DataColumn("TargetSP2", GetType(Double))) 'Field 18
            _dt.Columns.Add(New DataColumn("TargetSP3", GetType(Double))) 'Field 19
            _dt.Columns.Add(New DataColumn("TargetSP4", GetType(Double))) 'Field 20
            ' Each String WaitCond column is followed by its Double WaitValue column, giving four
            ' pairs at Fields 21 through 28.
            _dt.Columns.Add(New DataColumn("WaitCond1", GetType(String))) 'Field 21
            _dt.Columns.Add(New DataColumn("WaitValue1", GetType(Double))) 'Field 22
            _dt.Columns.Add(New DataColumn("WaitCond2", GetType(String))) 'Field 23
            _dt.Columns.Add(New DataColumn("WaitValue2", GetType(Double))) 'Field 24
            _dt.Columns.Add(New DataColumn("WaitCond3", GetType(String))) 'Field 25
            _dt.Columns.Add(New DataColumn("WaitValue3", GetType(Double))) 'Field 26
            _dt.Columns.Add(New DataColumn("WaitCond4", GetType(String))) 'Field 27
            _dt.Columns.Add(New DataColumn("WaitValue4", GetType(Double))) 'Field 28
            _dt.Columns.Add(New DataColumn("GuarSoakEnab1", GetType(String))) 'Field 29
            _dt.Columns.Add(New DataColumn("GuarSoakEnab2", GetType(String))) 'Field 30
            _dt.Columns.Add(New DataColumn("GuarSoakEnab3", GetType(String))) 'Field 31
            _dt.Columns.Add(New DataColumn("GuarSoakEnab4", GetType(String))) 'Field 32
            _dt.Columns.Add(New DataColumn("EventOut1", GetType(String))) 'Field 33
            _dt.Columns.Add(New DataColumn("EventOut2", GetType(String))) 'Field 34
            _dt.Columns.Add(New DataColumn("EventOut3", GetType(String))) 'Field 35
            _dt.Columns.Add(New DataColumn("EventOut4", GetType(String))) 'Field 36
            _dt.Columns.Add(New DataColumn("EventOut5", GetType(String))) 'Field 37
            _dt.Columns.Add(New DataColumn("EventOut6", GetType(String))) 'Field 38
            _dt.Columns.Add(New DataColumn("EventOut7", GetType(String))) 'Field 39
            _dt.Columns.Add(New DataColumn("EventOut8", GetType(String))) 'Field 40
            _dt.Columns.Add(New DataColumn("EndStep1", GetType(String))) 'Field 41
            _dt.Columns.Add(New DataColumn("EndStep2", GetType(String))) 'Field 42
            _dt.Columns.Add(New DataColumn("EndStep3", GetType(String))) 'Field 43
            _dt.Columns.Add(New DataColumn("EndStep4", GetType(String))) 'Field 44
            _dt.Columns.Add(New DataColumn("Ch1PIDSet", GetType(Integer))) 'Field 45
            _dt.Columns.Add(New DataColumn("Ch2PIDSet", GetType(Integer))) 'Field 46
            _dt.Columns.Add(New DataColumn("EndF4SP1", GetType(Integer))) 'Field 47
            _dt.Columns.Add(New DataColumn("EndF4SP2", GetType(Integer))) 'Field 48
            ' Uses the same three-column time split as Hours, Minutes and Seconds.
            _dt.Columns.Add(New DataColumn("SoakHR", GetType(Integer))) 'Field 49
            _dt.Columns.Add(New DataColumn("SoakMIN", GetType(Integer))) 'Field 50
            _dt.Columns.Add(New DataColumn("SoakSEC", GetType(Integer))) 'Field 51
            ' Alternates String and Double like the WaitCond pairs, but there are only three
            ' pairs, at Fields 52 through 57.
            _dt.Columns.Add(New DataColumn("WaitAnlg1", GetType(String))) 'Field 52
            _dt.Columns.Add(New DataColumn("WaitAnlgValue1", GetType(Double))) 'Field 53
            _dt.Columns.Add(New DataColumn("WaitAnlg2", GetType(String))) 'Field 54
            _dt.Columns.Add(New DataColumn("WaitAnlgValue2", GetType(Double))) 'Field 55
            _dt.Columns.Add(New DataColumn("WaitAnlg3", GetType(String))) 'Field 56
            _dt.Columns.Add(New DataColumn("WaitAnlgValue3", GetType(Double))) 'Field 57
            _dt.Columns.Add(New DataColumn("WaitEvent1", GetType(String))) 'Field 58
            _dt.Columns.Add(New DataColumn("WaitEvent2", GetType(String))) 'Field 59
            _dt.Columns.Add(New DataColumn("WaitEvent3", GetType(String))) 'Field 60
            _dt.Columns.Add(New DataColumn("WaitEvent4", GetType(String))) 'Field 61
            _dt.Columns.Add(New DataColumn("AutoStart", GetType(String))) 'Field 62
            ' The auto-start hour, minute and second are Integer, while the day, month, year and
            ' weekday at Fields 66 through 69 are String.
            _dt.Columns.Add(New DataColumn("AutoStartHR", GetType(Integer))) 'Field 63
            _dt.Columns.Add(New DataColumn("AutoStartMIN", GetType(Integer))) 'Field 64
            _dt.Columns.Add(New DataColumn("AutoStartSEC", GetType(Integer))) 'Field 65
            _dt.Columns.Add(New DataColumn("AutoStartDAY", GetType(String))) 'Field 66
            _dt.Columns.Add(New DataColumn("AutoStartMONTH", GetType(String))) 'Field 67
            _dt.Columns.Add(New DataColumn("AutoStartYEAR", GetType(String))) 'Field 68
            _dt.Columns.Add(New DataColumn("AutoStartDOW", GetType(String))) 'Field 69
            _dt.Columns.Add(New DataColumn("JumpProfile", GetType(Integer))) 'Field 70

        Catch

        End Try

        ' Each call returns a new instance, so callers never share one table.
        Return _dt

    End Function

End Class
