Imports System.Text.RegularExpressions
Imports AxMBAXPLib

''' <summary>
''' AddComm has no fields of its own. Both Shared subs keep their state in their ByRef arguments and
''' in members reached through MainStartup. The ControllerExists flags, ControlMain names,
''' ComPortArray lists and LastSerialComs values that one call writes are therefore there for the
''' next call and for other code. ToArray takes a Setup form and ToMCT4Array an MCT4Setup form;
''' apart from the IPLabel clearing, they run the same steps in the same order.
''' </summary>
Public Class AddComm

    ''' <summary>
    ''' Finds the first free controller slot from 1 to 50 and fills SetupInfoTemp with that slot
    ''' number and its serial-port or Ethernet grouping. It then adds the slot to its group's list
    ''' in MainStartup. SetupInfoTemp and RowNumber are ByRef, so the caller gets back the chosen
    ''' slot and whatever object the last settings-file read produced. If no slot is free, RowNumber
    ''' keeps the caller's value and the rest of the sub still runs with it.
    ''' </summary>
    Public Shared Sub ToArray(ByRef SetupInfoTemp As SetupInfo, ByRef RowNumber As Integer, ByRef Setup As Setup)
        ' A new control is created on every call. Its Name is read after the two SelectForm.Used
        ' calls, and the digits in it give the group number T.
        Dim myAXARCtrl As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
        ' Main1 through Tune1, like the other form variables below that are declared without New,
        ' start as Nothing. Their role here is to fill the long argument list of SelectForm.Used,
        ' which takes them in a fixed order after the slot string, Main1, the control and
        ' SetupInfoTemp. Both calls receive the same variables in the same positions.
        Dim Main1 As Main1
        Dim Control1 As Control1
        Dim Alarm1 As Alarm1
        Dim Alarm2 As Alarm2
        ' Variable names and types differ here: Limit1 is a Limit, SetupGraph1 a SetupGraph and
        ' Tune1 a Tune. Which parameter of SelectForm.Used each one fills is decided by its
        ' position in the argument list, not by its name.
        Dim Limit1 As Limit
        Dim SetupGraph1 As SetupGraph
        Dim Tune1 As Tune
        ' Reading My.Forms.IDataLogSetup1 creates that form's default instance if none exists yet.
        Dim DataLogSetup1 As DataLogSetup = My.Forms.IDataLogSetup1
        Dim SoftAlarms1 As SoftAlarms
        Dim ProfileEdit1 As ProfileEditor
        Dim ViewData1 As ViewData
        Dim Profile1 As Profile1
        Dim F4SetupEdit1 As F4SetupEdit
        Dim SetupEdit1 As SetupEdit
        ' FileName starts empty and goes to both SelectForm.Used calls in the same position.
        ' Nothing else in this sub reads or sets it.
        Dim FileName As String = ""
        Dim PMSetupEdit1 As PMSetupEdit
        Dim DataLogSettings1 As DataLogSettings
        Dim Variables1 As Variables
        Dim PidSets1 As PidSets
        Dim Tolerance1 As Tolerance
        Dim Analog1 As Analog
        Dim Database1 As Database
        Dim ReportMgr1 As ReportMgr
        ' PortName is filled only on the Modbus RTU path. On the Ethernet path it stays empty and
        ' SetupInfoTemp.ComPort is not written at all.
        Dim PortName As String = ""
        ' NewNumber holds the result of PortCheck or IPCheck. When the Ethernet path finds an
        ' empty IPLabel, neither check runs, NewNumber stays 0 and it is never read.
        Dim NewNumber As Integer = 0
        Dim TC As TabPage = New TabPage
        ' AddMainStartup is True while the search is still looking. It turns False only in a block
        ' that also sets RowNumber, so after the fifty blocks it is False exactly when a slot was
        ' claimed during this call. It is not read after the slot-50 block.
        Dim AddMainStartup As Boolean = True
        ' Settings folder under the all-users application data folder; slot N's file is
        ' SettingsF4TN.XML inside it. The existence check uses this full path, while
        ' GetSetupInfo.ReadFile below is given only the file name.
        Dim CheckF4 As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' Any exception in the body ends the sub through the Catch, which shows its message, for
        ' example a null SelectedItem, a short IP label or an Array.Copy size mismatch.
        ' ControllerExists flags and control names set before the failure stay set.
        Try
            ' A null object ends the sub before any file is read or any slot is marked.
            If SetupInfoTemp Is Nothing Then
                ' Leaving here bypasses the Catch, so no message appears. RowNumber keeps the
                ' caller's value and the caller's SetupInfoTemp stays Nothing, with no flag, name
                ' or group list touched.
                Exit Sub
            End If
            ' Slot search. A slot is free when its settings file is missing, or when the file
            ' exists and CheckComArray.Formatch returns False for it. Slots are tried in order
            ' from 1 to 50 and the first free one wins, so a new controller never skips a lower
            ' free slot.
            If System.IO.File.Exists(CheckF4 & "\SettingsF4T1.XML") Then
                ' Whatever ReadFile returns replaces SetupInfoTemp, even if slot 1 turns out to be
                ' taken. Because the parameter is ByRef, the caller's reference is replaced too,
                ' and from here on the caller's original object is no longer the one being filled.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo1, "SettingsF4T1.XML")

                ' Formatch receives the object just read and the slot number. Only a False result
                ' frees a slot whose settings file already exists.
                If CheckComArray.Formatch(SetupInfoTemp, 1) = False Then
                    ' The 1 set here is used as the slot number from now on. It goes to both
                    ' SelectForm.Used calls as the string "1", becomes F4tNumber, can become
                    ' ComPortNumber, and is the value placed in a group list.
                    RowNumber = 1
                    ' Clearing AddMainStartup skips every later slot block, so at most one slot is
                    ' claimed per call.
                    AddMainStartup = False
                    ' The slot is marked as existing at once, before SelectForm.Used runs, so an
                    ' exception later in the sub leaves it marked.
                    MainStartup.ControllerExists1 = True
                    ' The shared ControlMain1 is renamed at the moment slot 1 is claimed, before
                    ' either SelectForm.Used call runs. If it already carried that name, the
                    ' assignment changes nothing.
                    MainStartup.ControlMain1.Name = "ControlMain1"
                End If
            Else
                ' No file for slot 1, so it is taken without reading anything and SetupInfoTemp is
                ' still the object the caller passed.
                RowNumber = 1
                ' As in the file-exists branch, clearing the flag keeps slots 2 to 50 from being
                ' looked at. On this path no settings file at all is opened during the call.
                AddMainStartup = False
                ' On this path Formatch is never called for slot 1. The flag is set purely because
                ' SettingsF4T1.XML is absent from the settings folder.
                MainStartup.ControllerExists1 = True
                ' Both slot-1 branches give ControlMain1 the same name, so its name after the call
                ' does not depend on whether the file existed.
                MainStartup.ControlMain1.Name = "ControlMain1"
            End If
            ' Slot 2 is tried only when slot 1 was taken, which means SettingsF4T1.XML existed and
            ' was read into SetupInfoTemp.
            If AddMainStartup = True Then
                ' The tested path is CheckF4 followed by "\SettingsF4T2.XML". The backslash is
                ' written in because Path.Combine produced CheckF4 without a trailing separator.
                ' File.Exists returns False instead of throwing when a path cannot be checked, for
                ' example without read permission, and such a file is treated here exactly like a
                ' missing one.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T2.XML") Then
                    ' This read replaces SetupInfoTemp again. A slot that is reused here starts
                    ' from the contents of its own file.
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo2, "SettingsF4T2.XML")
                    ' Formatch is given index 2, matching the file number, so the object read from
                    ' SettingsF4T2.XML is judged as slot 2. On True, RowNumber and the flags stay
                    ' as they were, and the slot-3 block runs with SetupInfoTemp still holding
                    ' this read.
                    If CheckComArray.Formatch(SetupInfoTemp, 2) = False Then
                        ' Slot 2 is claimed from an existing file here. SetupInfoTemp keeps the
                        ' SettingsF4T2.XML read as the object that F4tNumber and the port fields
                        ' are written into below.
                        RowNumber = 2
                        AddMainStartup = False
                        MainStartup.ControllerExists2 = True
                    End If
                Else
                    ' No SettingsF4T2.XML, so slot 2 is claimed. SetupInfoTemp still holds what
                    ' ReadFile returned for SettingsF4T1.XML, not the object the caller passed.
                    RowNumber = 2
                    ' Example: SettingsF4T1.XML present with Formatch True and SettingsF4T2.XML
                    ' absent. RowNumber becomes 2 after exactly one ReadFile call, the one for
                    ' slot 1.
                    AddMainStartup = False
                    MainStartup.ControllerExists2 = True
                    ' ControlMain2 is renamed only when slot 2 is claimed. A call that passes slot
                    ' 2 by leaves that control's name unchanged.
                    MainStartup.ControlMain2.Name = "ControlMain2"
                End If
            End If

            ' Slot 3 is tried only when slots 1 and 2 are both taken.
            If AddMainStartup = True Then
                ' Reaching slot 3 means two settings files were read and each replaced
                ' SetupInfoTemp in turn. Only the most recent read, the one for slot 2, is still
                ' referenced by SetupInfoTemp when this check runs.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T3.XML") Then
                    ' Each slot block hands ReadFile its own shared object, here
                    ' MainStartup.SetupInfo3. SetupInfoTemp takes the value ReadFile returns, so
                    ' whether it ends up as SetupInfo3 itself depends on what ReadFile returns.
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo3, "SettingsF4T3.XML")
                    ' On True the search moves on to slot 4 with this read kept. On False slot 3
                    ' is claimed and this read becomes the object the rest of the sub fills.
                    If CheckComArray.Formatch(SetupInfoTemp, 3) = False Then
                        RowNumber = 3
                        AddMainStartup = False
                        MainStartup.ControllerExists3 = True
                        MainStartup.ControlMain3.Name = "ControlMain3"
                    End If
                Else
                    ' No SettingsF4T3.XML, so slot 3 is claimed. SetupInfoTemp holds what ReadFile
                    ' returned for SettingsF4T2.XML.
                    RowNumber = 3
                    ' Slot 3 is claimed because its file is absent. By now slots 1 and 2 both had
                    ' settings files for which Formatch returned True.
                    AddMainStartup = False
                    MainStartup.ControllerExists3 = True
                End If
            End If

            ' Slot 4 is tried only when slots 1 to 3 are all taken.
            If AddMainStartup = True Then
                ' Example: files for slots 1 to 4 exist, Formatch is True for 1 to 3 and False for
                ' 4. This branch then claims 4, and SetupInfoTemp is the object read from
                ' SettingsF4T4.XML.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T4.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo4, "SettingsF4T4.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 4) = False Then
                        RowNumber = 4
                        AddMainStartup = False
                        MainStartup.ControllerExists4 = True
                        MainStartup.ControlMain4.Name = "ControlMain4"
                    End If
                Else
                    ' RowNumber 4 without a SettingsF4T4.XML. The first SelectForm.Used call then
                    ' receives "4" as its first argument.
                    RowNumber = 4
                    AddMainStartup = False
                    MainStartup.ControllerExists4 = True
                End If
            End If

            ' Slot 5 is tried only when slots 1 to 4 are all taken.
            If AddMainStartup = True Then
                ' A settings file blocks its slot only when Formatch returns True for it. A folder
                ' holding SettingsF4T1.XML to SettingsF4T5.XML can therefore still yield slot 5 or
                ' a lower one.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T5.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo5, "SettingsF4T5.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 5) = False Then
                        RowNumber = 5
                        AddMainStartup = False
                        MainStartup.ControllerExists5 = True
                        MainStartup.ControlMain5.Name = "ControlMain5"
                    End If
                Else
                    RowNumber = 5
                    AddMainStartup = False
                    MainStartup.ControllerExists5 = True
                End If
            End If

            ' Slot 6 is tried only when slots 1 to 5 are all taken.
            If AddMainStartup = True Then
                ' Slot 6 is claimed here only through RowNumber. The Select Case further down can
                ' also set ControllerExists6, but from the group number T, which is a separate
                ' value.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T6.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo6, "SettingsF4T6.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 6) = False Then
                        RowNumber = 6
                        AddMainStartup = False
                        MainStartup.ControllerExists6 = True
                        MainStartup.ControlMain6.Name = "ControlMain6"
                    End If
                Else
                    RowNumber = 6
                    AddMainStartup = False
                    MainStartup.ControllerExists6 = True
                End If
            End If

            ' Slot 7 is tried only when slots 1 to 6 are all taken.
            If AddMainStartup = True Then
                ' Gaps fill first. With files for 1 to 6 and 8 to 12 present and every Formatch
                ' True, the missing SettingsF4T7.XML makes 7 the slot, and slots 8 to 50 are never
                ' looked at in this call.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T7.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo7, "SettingsF4T7.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 7) = False Then
                        RowNumber = 7
                        AddMainStartup = False
                        MainStartup.ControllerExists7 = True
                        MainStartup.ControlMain7.Name = "ControlMain7"
                    End If
                Else
                    RowNumber = 7
                    AddMainStartup = False
                    MainStartup.ControllerExists7 = True
                End If
            End If

            ' Slot 8 is tried only when slots 1 to 7 are all taken.
            If AddMainStartup = True Then
                ' Existence is checked when the call runs. A settings file removed between two
                ' calls frees its slot on the next call, whatever the ControllerExists flags say,
                ' because the search does not read them.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T8.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo8, "SettingsF4T8.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 8) = False Then
                        RowNumber = 8
                        AddMainStartup = False
                        MainStartup.ControllerExists8 = True
                        MainStartup.ControlMain8.Name = "ControlMain8"
                    End If
                Else
                    RowNumber = 8
                    AddMainStartup = False
                    MainStartup.ControllerExists8 = True
                End If
            End If

            ' Slot 9 is tried only when slots 1 to 8 are all taken.
            If AddMainStartup = True Then
                ' Each taken slot before this one cost one File.Exists, one ReadFile and one
                ' Formatch call. Reaching slot 9 means eight of each have already run.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T9.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo9, "SettingsF4T9.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 9) = False Then
                        RowNumber = 9
                        AddMainStartup = False
                        MainStartup.ControllerExists9 = True
                        MainStartup.ControlMain9.Name = "ControlMain9"
                    End If
                Else
                    RowNumber = 9
                    AddMainStartup = False
                    MainStartup.ControllerExists9 = True
                End If
            End If

            ' Slot 10 is tried only when slots 1 to 9 are all taken.
            If AddMainStartup = True Then
                ' File names reach two digits here, "SettingsF4T10.XML". The file name, the
                ' SetupInfo member, the Formatch index and the flag are matched only by the
                ' literal text written in each block.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T10.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo10, "SettingsF4T10.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 10) = False Then
                        RowNumber = 10
                        AddMainStartup = False
                        MainStartup.ControllerExists10 = True
                        MainStartup.ControlMain10.Name = "ControlMain10"
                    End If
                Else
                    RowNumber = 10
                    AddMainStartup = False
                    MainStartup.ControllerExists10 = True
                End If
            End If

            ' Slot 11 is tried only when slots 1 to 10 are all taken.
            If AddMainStartup = True Then
                ' A slot is claimed either by a missing file or by Formatch returning False on an
                ' existing one. In both cases RowNumber becomes 11 and AddMainStartup turns False
                ' before any other step of the block.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T11.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo11, "SettingsF4T11.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 11) = False Then
                        RowNumber = 11
                        AddMainStartup = False
                        MainStartup.ControllerExists11 = True
                        MainStartup.ControlMain11.Name = "ControlMain11"
                    End If
                Else
                    RowNumber = 11
                    AddMainStartup = False
                    MainStartup.ControllerExists11 = True
                End If
            End If

            ' Slot 12 is tried only when slots 1 to 11 are all taken.
            If AddMainStartup = True Then
                ' Whatever ReadFile returns for SettingsF4T12.XML replaces SetupInfoTemp even when
                ' Formatch then returns True. A later claim of slot 13 through a missing file
                ' therefore passes this slot-12 object on to SelectForm.Used.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T12.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo12, "SettingsF4T12.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 12) = False Then
                        RowNumber = 12
                        AddMainStartup = False
                        MainStartup.ControllerExists12 = True
                        MainStartup.ControlMain12.Name = "ControlMain12"
                    End If
                Else
                    RowNumber = 12
                    AddMainStartup = False
                    MainStartup.ControllerExists12 = True
                End If
            End If

            ' Slot 13 is tried only when slots 1 to 12 are all taken.
            If AddMainStartup = True Then
                ' Example: slots 1 to 12 taken and no SettingsF4T13.XML. RowNumber becomes 13,
                ' F4tNumber later becomes 13, and 13 is the value placed in the group list for T.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T13.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo13, "SettingsF4T13.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 13) = False Then
                        RowNumber = 13
                        AddMainStartup = False
                        MainStartup.ControllerExists13 = True
                        MainStartup.ControlMain13.Name = "ControlMain13"
                    End If
                Else
                    RowNumber = 13
                    AddMainStartup = False
                    MainStartup.ControllerExists13 = True
                End If
            End If

            ' Slot 14 is tried only when slots 1 to 13 are all taken.
            If AddMainStartup = True Then
                ' ReadFile and Formatch for slot 14 run only when SettingsF4T14.XML exists. When
                ' it is missing, the slot is claimed without either call.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T14.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo14, "SettingsF4T14.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 14) = False Then
                        RowNumber = 14
                        AddMainStartup = False
                        MainStartup.ControllerExists14 = True
                        MainStartup.ControlMain14.Name = "ControlMain14"
                    End If
                Else
                    RowNumber = 14
                    AddMainStartup = False
                    MainStartup.ControllerExists14 = True
                End If
            End If

            ' Slot 15 is tried only when slots 1 to 14 are all taken.
            If AddMainStartup = True Then
                ' When this existing file is accepted, ControlMain15 is renamed before either
                ' SelectForm.Used call runs, and SetupInfoTemp holds the slot-15 read.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T15.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo15, "SettingsF4T15.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 15) = False Then
                        RowNumber = 15
                        AddMainStartup = False
                        MainStartup.ControllerExists15 = True
                        MainStartup.ControlMain15.Name = "ControlMain15"
                    End If
                Else
                    RowNumber = 15
                    AddMainStartup = False
                    MainStartup.ControllerExists15 = True
                End If
            End If

            ' Slot 16 is tried only when slots 1 to 15 are all taken.
            If AddMainStartup = True Then
                ' No block handles its own exceptions. If ReadFile or Formatch throws for slot 16,
                ' the Catch shows the message, and no later slot, SelectForm.Used call or grouping
                ' step runs.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T16.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo16, "SettingsF4T16.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 16) = False Then
                        RowNumber = 16
                        AddMainStartup = False
                        MainStartup.ControllerExists16 = True
                        MainStartup.ControlMain16.Name = "ControlMain16"
                    End If
                Else
                    RowNumber = 16
                    AddMainStartup = False
                    MainStartup.ControllerExists16 = True
                End If
            End If

            ' Slot 17 is tried only when slots 1 to 16 are all taken.
            If AddMainStartup = True Then
                ' Apart from the file check, a True from Formatch is the only way past this block.
                ' Nothing counts attempts or limits how many existing files are read before a slot
                ' is found.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T17.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo17, "SettingsF4T17.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 17) = False Then
                        RowNumber = 17
                        AddMainStartup = False
                        MainStartup.ControllerExists17 = True
                        MainStartup.ControlMain17.Name = "ControlMain17"
                    End If
                Else
                    RowNumber = 17
                    AddMainStartup = False
                    MainStartup.ControllerExists17 = True
                End If
            End If

            ' Slot 18 is tried only when slots 1 to 17 are all taken.
            If AddMainStartup = True Then
                ' Slot 18 example: RowNumber 18 reaches SelectForm.Used as "18". On the serial
                ' path, if PortCheck returns 0, ComPortNumber becomes 18 before the digit test on
                ' the control name may replace it.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T18.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo18, "SettingsF4T18.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 18) = False Then
                        RowNumber = 18
                        AddMainStartup = False
                        MainStartup.ControllerExists18 = True
                        MainStartup.ControlMain18.Name = "ControlMain18"
                    End If
                Else
                    RowNumber = 18
                    AddMainStartup = False
                    MainStartup.ControllerExists18 = True
                End If
            End If

            ' Slot 19 is tried only when slots 1 to 18 are all taken.
            If AddMainStartup = True Then
                ' The flag name, the ControlMain name, the file name and the Formatch index all
                ' carry 19 as literal text. A block for a new slot must change all four together
                ' to stay consistent.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T19.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo19, "SettingsF4T19.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 19) = False Then
                        RowNumber = 19
                        AddMainStartup = False
                        MainStartup.ControllerExists19 = True
                        MainStartup.ControlMain19.Name = "ControlMain19"
                    End If
                Else
                    RowNumber = 19
                    AddMainStartup = False
                    MainStartup.ControllerExists19 = True
                End If
            End If

            ' Slot 20 is tried only when slots 1 to 19 are all taken.
            If AddMainStartup = True Then
                ' With 19 slots taken and SettingsF4T20.XML present, the object SetupInfoTemp held
                ' from the slot-19 read is replaced by this one before Formatch decides.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T20.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo20, "SettingsF4T20.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 20) = False Then
                        RowNumber = 20
                        AddMainStartup = False
                        MainStartup.ControllerExists20 = True
                        MainStartup.ControlMain20.Name = "ControlMain20"
                    End If
                Else
                    RowNumber = 20
                    AddMainStartup = False
                    MainStartup.ControllerExists20 = True
                End If
            End If

            ' Slot 21 is tried only when slots 1 to 20 are all taken.
            If AddMainStartup = True Then
                ' If SettingsF4T21.XML exists, SetupInfoTemp from here on is what ReadFile
                ' returned for it. The slot-20 object is no longer referenced through
                ' SetupInfoTemp.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T21.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo21, "SettingsF4T21.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 21) = False Then
                        RowNumber = 21
                        AddMainStartup = False
                        MainStartup.ControllerExists21 = True
                        MainStartup.ControlMain21.Name = "ControlMain21"
                    End If
                Else
                    RowNumber = 21
                    AddMainStartup = False
                    MainStartup.ControllerExists21 = True
                End If
            End If

            ' Slot 22 is tried only when slots 1 to 21 are all taken.
            If AddMainStartup = True Then
                ' Formatch is called with the object just returned and index 22. No object and
                ' index pair is checked twice within one call, because each block runs at most
                ' once.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T22.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo22, "SettingsF4T22.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 22) = False Then
                        RowNumber = 22
                        AddMainStartup = False
                        MainStartup.ControllerExists22 = True
                        MainStartup.ControlMain22.Name = "ControlMain22"
                    End If
                Else
                    RowNumber = 22
                    AddMainStartup = False
                    MainStartup.ControllerExists22 = True
                End If
            End If

            ' Slot 23 is tried only when slots 1 to 22 are all taken.
            If AddMainStartup = True Then
                ' Until a slot is claimed, RowNumber is whatever the caller passed in. It changes
                ' only inside a claiming branch, so reaching slot 23 leaves it exactly as
                ' received.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T23.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo23, "SettingsF4T23.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 23) = False Then
                        RowNumber = 23
                        AddMainStartup = False
                        MainStartup.ControllerExists23 = True
                        MainStartup.ControlMain23.Name = "ControlMain23"
                    End If
                Else
                    RowNumber = 23
                    AddMainStartup = False
                    MainStartup.ControllerExists23 = True
                End If
            End If

            ' Slot 24 is tried only when slots 1 to 23 are all taken.
            If AddMainStartup = True Then
                ' An existing settings file is read even if the result is later dropped. With 24
                ' taken slots, 24 reads happen before slot 25 is tried.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T24.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo24, "SettingsF4T24.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 24) = False Then
                        RowNumber = 24
                        AddMainStartup = False
                        MainStartup.ControllerExists24 = True
                        MainStartup.ControlMain24.Name = "ControlMain24"
                    End If
                Else
                    RowNumber = 24
                    AddMainStartup = False
                    MainStartup.ControllerExists24 = True
                End If
            End If

            ' Slot 25 is tried only when slots 1 to 24 are all taken.
            If AddMainStartup = True Then
                ' At the midpoint of the search, each taken slot adds one File.Exists call and at
                ' most one ReadFile and one Formatch call, so reaching slot 25 costs at most 24
                ' reads.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T25.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo25, "SettingsF4T25.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 25) = False Then
                        RowNumber = 25
                        AddMainStartup = False
                        MainStartup.ControllerExists25 = True
                        MainStartup.ControlMain25.Name = "ControlMain25"
                    End If
                Else
                    RowNumber = 25
                    AddMainStartup = False
                    MainStartup.ControllerExists25 = True
                End If
            End If

            ' Slot 26 is tried only when slots 1 to 25 are all taken.
            If AddMainStartup = True Then
                ' ControllerExists26, set in this block, marks slot 26 because RowNumber is 26.
                ' The Select Case below can set a different ControllerExists flag, chosen by T.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T26.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo26, "SettingsF4T26.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 26) = False Then
                        RowNumber = 26
                        AddMainStartup = False
                        MainStartup.ControllerExists26 = True
                        MainStartup.ControlMain26.Name = "ControlMain26"
                    End If
                Else
                    RowNumber = 26
                    AddMainStartup = False
                    MainStartup.ControllerExists26 = True
                End If
            End If

            ' Slot 27 is tried only when slots 1 to 26 are all taken.
            If AddMainStartup = True Then
                ' Example: files 1 to 30 exist and Formatch returns False first at 27. Slot 27 is
                ' claimed here and the files for 28 to 30 are never read in this call.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T27.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo27, "SettingsF4T27.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 27) = False Then
                        RowNumber = 27
                        AddMainStartup = False
                        MainStartup.ControllerExists27 = True
                        MainStartup.ControlMain27.Name = "ControlMain27"
                    End If
                Else
                    RowNumber = 27
                    AddMainStartup = False
                    MainStartup.ControllerExists27 = True
                End If
            End If

            ' Slot 28 is tried only when slots 1 to 27 are all taken.
            If AddMainStartup = True Then
                ' If the caller already passed 28 and slot 28 turns out to be the free one,
                ' RowNumber's value does not change. AddMainStartup still turns False, so the
                ' outcome is the same as any other claim.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T28.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo28, "SettingsF4T28.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 28) = False Then
                        RowNumber = 28
                        AddMainStartup = False
                        MainStartup.ControllerExists28 = True
                        MainStartup.ControlMain28.Name = "ControlMain28"
                    End If
                Else
                    RowNumber = 28
                    AddMainStartup = False
                    MainStartup.ControllerExists28 = True
                End If
            End If

            ' Slot 29 is tried only when slots 1 to 28 are all taken.
            If AddMainStartup = True Then
                ' The object that comes back from ReadFile for SettingsF4T29.XML is what Formatch
                ' judges. The shared SetupInfo29 is only the first argument handed to ReadFile.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T29.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo29, "SettingsF4T29.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 29) = False Then
                        RowNumber = 29
                        AddMainStartup = False
                        MainStartup.ControllerExists29 = True
                        MainStartup.ControlMain29.Name = "ControlMain29"
                    End If
                Else
                    RowNumber = 29
                    AddMainStartup = False
                    MainStartup.ControllerExists29 = True
                End If
            End If

            ' Slot 30 is tried only when slots 1 to 29 are all taken.
            If AddMainStartup = True Then
                ' Thirty slots in, the same three-step pattern holds: check existence, read if
                ' present, test with Formatch. A missing file at 30 claims it at once.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T30.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo30, "SettingsF4T30.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 30) = False Then
                        RowNumber = 30
                        AddMainStartup = False
                        MainStartup.ControllerExists30 = True
                        MainStartup.ControlMain30.Name = "ControlMain30"
                    End If
                Else
                    RowNumber = 30
                    AddMainStartup = False
                    MainStartup.ControllerExists30 = True
                End If
            End If

            ' Slot 31 is tried only when slots 1 to 30 are all taken.
            If AddMainStartup = True Then
                ' Example: SettingsF4T31.XML missing, with slots 1 to 30 all taken. Slot 31 is
                ' claimed, and SetupInfoTemp holds the slot-30 read when it reaches
                ' SelectForm.Used.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T31.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo31, "SettingsF4T31.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 31) = False Then
                        RowNumber = 31
                        AddMainStartup = False
                        MainStartup.ControllerExists31 = True
                        MainStartup.ControlMain31.Name = "ControlMain31"
                    End If
                Else
                    RowNumber = 31
                    AddMainStartup = False
                    MainStartup.ControllerExists31 = True
                End If
            End If

            ' Slot 32 is tried only when slots 1 to 31 are all taken.
            If AddMainStartup = True Then
                ' For slot 32 the Formatch index is 32 and the file is SettingsF4T32.XML. Changing
                ' one without the other would make Formatch judge an object under the wrong slot
                ' number.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T32.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo32, "SettingsF4T32.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 32) = False Then
                        RowNumber = 32
                        AddMainStartup = False
                        MainStartup.ControllerExists32 = True
                        MainStartup.ControlMain32.Name = "ControlMain32"
                    End If
                Else
                    RowNumber = 32
                    AddMainStartup = False
                    MainStartup.ControllerExists32 = True
                End If
            End If

            ' Slot 33 is tried only when slots 1 to 32 are all taken.
            If AddMainStartup = True Then
                ' SetupInfoTemp is ByRef, so each replacement in this chain is also visible to the
                ' caller once the sub returns. A failure after this read leaves the caller holding
                ' the slot-33 object.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T33.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo33, "SettingsF4T33.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 33) = False Then
                        RowNumber = 33
                        AddMainStartup = False
                        MainStartup.ControllerExists33 = True
                        MainStartup.ControlMain33.Name = "ControlMain33"
                    End If
                Else
                    RowNumber = 33
                    AddMainStartup = False
                    MainStartup.ControllerExists33 = True
                End If
            End If

            ' Slot 34 is tried only when slots 1 to 33 are all taken.
            If AddMainStartup = True Then
                ' The flag set in a claiming branch is named for the slot claimed, here
                ' ControllerExists34. No other slot's flag is touched by the search.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T34.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo34, "SettingsF4T34.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 34) = False Then
                        RowNumber = 34
                        AddMainStartup = False
                        MainStartup.ControllerExists34 = True
                        MainStartup.ControlMain34.Name = "ControlMain34"
                    End If
                Else
                    RowNumber = 34
                    AddMainStartup = False
                    MainStartup.ControllerExists34 = True
                End If
            End If

            ' Slot 35 is tried only when slots 1 to 34 are all taken.
            If AddMainStartup = True Then
                ' Slots past 34 are tried only when none of 1 to 34 was free. The RowNumber given
                ' to SelectForm.Used is therefore at least 35 if this or a later block claims.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T35.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo35, "SettingsF4T35.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 35) = False Then
                        RowNumber = 35
                        AddMainStartup = False
                        MainStartup.ControllerExists35 = True
                        MainStartup.ControlMain35.Name = "ControlMain35"
                    End If
                Else
                    RowNumber = 35
                    AddMainStartup = False
                    MainStartup.ControllerExists35 = True

                End If
            End If
            ' Slot 36 is tried only when slots 1 to 35 are all taken.
            If AddMainStartup = True Then
                ' Example: with 35 slots taken and SettingsF4T36.XML present but Formatch
                ' returning False for it, slot 36 is claimed and ControlMain36 is renamed.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T36.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo36, "SettingsF4T36.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 36) = False Then
                        RowNumber = 36
                        AddMainStartup = False
                        MainStartup.ControllerExists36 = True
                        MainStartup.ControlMain36.Name = "ControlMain36"
                    End If
                Else
                    RowNumber = 36
                    AddMainStartup = False
                    MainStartup.ControllerExists36 = True
                End If
            End If

            ' Slot 37 is tried only when slots 1 to 36 are all taken.
            If AddMainStartup = True Then
                ' File.Exists looks only at the file's presence, not at its contents. An empty or
                ' unreadable SettingsF4T37.XML still leads to a ReadFile call here, and any
                ' exception from that goes to the Catch.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T37.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo37, "SettingsF4T37.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 37) = False Then
                        RowNumber = 37
                        AddMainStartup = False
                        MainStartup.ControllerExists37 = True
                        MainStartup.ControlMain37.Name = "ControlMain37"
                    End If
                Else
                    RowNumber = 37
                    AddMainStartup = False
                    MainStartup.ControllerExists37 = True
                End If
            End If

            ' Slot 38 is tried only when slots 1 to 37 are all taken.
            If AddMainStartup = True Then
                ' Slot 38 follows the same ordering. A missing file here wins over any free slot
                ' with a higher number, whose file is never examined.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T38.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo38, "SettingsF4T38.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 38) = False Then
                        RowNumber = 38
                        AddMainStartup = False
                        MainStartup.ControllerExists38 = True
                        MainStartup.ControlMain38.Name = "ControlMain38"
                    End If
                Else
                    RowNumber = 38
                    AddMainStartup = False
                    MainStartup.ControllerExists38 = True
                End If
            End If
            ' Slot 39 is tried only when slots 1 to 38 are all taken.
            If AddMainStartup = True Then
                ' Reaching slot 39 means 38 settings files were read in sequence and each replaced
                ' SetupInfoTemp. Only the last one is kept.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T39.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo39, "SettingsF4T39.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 39) = False Then
                        RowNumber = 39
                        AddMainStartup = False
                        MainStartup.ControllerExists39 = True
                        MainStartup.ControlMain39.Name = "ControlMain39"
                    End If
                Else
                    RowNumber = 39
                    AddMainStartup = False
                    MainStartup.ControllerExists39 = True
                End If
            End If

            ' Slot 40 is tried only when slots 1 to 39 are all taken.
            If AddMainStartup = True Then
                ' Example: files 1 to 39 present, all with Formatch True, and no
                ' SettingsF4T40.XML. RowNumber becomes 40 and the SetupInfoTemp passed on is the
                ' slot-39 read.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T40.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo40, "SettingsF4T40.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 40) = False Then
                        RowNumber = 40
                        AddMainStartup = False
                        MainStartup.ControllerExists40 = True
                        MainStartup.ControlMain40.Name = "ControlMain40"
                    End If
                Else
                    RowNumber = 40
                    AddMainStartup = False
                    MainStartup.ControllerExists40 = True
                End If
            End If

            ' Slot 41 is tried only when slots 1 to 40 are all taken.
            If AddMainStartup = True Then
                ' The If structure means a block runs only when every earlier block found its slot
                ' taken. Reordering or merging blocks changes which slot a new controller gets.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T41.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo41, "SettingsF4T41.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 41) = False Then
                        RowNumber = 41
                        AddMainStartup = False
                        MainStartup.ControllerExists41 = True
                        MainStartup.ControlMain41.Name = "ControlMain41"
                    End If
                Else
                    RowNumber = 41
                    AddMainStartup = False
                    MainStartup.ControllerExists41 = True
                End If
            End If

            ' Slot 42 is tried only when slots 1 to 41 are all taken.
            If AddMainStartup = True Then
                ' For slot 42, ReadFile receives MainStartup.SetupInfo42 and the file name
                ' "SettingsF4T42.XML". SetupInfoTemp takes whatever is returned.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T42.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo42, "SettingsF4T42.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 42) = False Then
                        RowNumber = 42
                        AddMainStartup = False
                        MainStartup.ControllerExists42 = True
                        MainStartup.ControlMain42.Name = "ControlMain42"
                    End If
                Else
                    RowNumber = 42
                    AddMainStartup = False
                    MainStartup.ControllerExists42 = True
                End If
            End If

            ' Slot 43 is tried only when slots 1 to 42 are all taken.
            If AddMainStartup = True Then
                ' As in every block, only the False result of Formatch, not True, claims an
                ' existing file's slot.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T43.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo43, "SettingsF4T43.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 43) = False Then
                        RowNumber = 43
                        AddMainStartup = False
                        MainStartup.ControllerExists43 = True
                        MainStartup.ControlMain43.Name = "ControlMain43"
                    End If
                Else
                    RowNumber = 43
                    AddMainStartup = False
                    MainStartup.ControllerExists43 = True
                End If
            End If

            ' Slot 44 is tried only when slots 1 to 43 are all taken.
            If AddMainStartup = True Then
                ' When slot 44 is claimed here, RowNumber 44 goes into a group list only if T is
                ' between 1 and 50. T comes from the control's name, not from the slot.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T44.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo44, "SettingsF4T44.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 44) = False Then
                        RowNumber = 44
                        AddMainStartup = False
                        MainStartup.ControllerExists44 = True
                        MainStartup.ControlMain44.Name = "ControlMain44"
                    End If
                Else
                    RowNumber = 44
                    AddMainStartup = False
                    MainStartup.ControllerExists44 = True
                End If
            End If

            ' Slot 45 is tried only when slots 1 to 44 are all taken.
            If AddMainStartup = True Then
                ' Example: slots 1 to 44 taken and SettingsF4T45.XML absent. Slot 45 is claimed
                ' with no further ReadFile call.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T45.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo45, "SettingsF4T45.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 45) = False Then
                        RowNumber = 45
                        AddMainStartup = False
                        MainStartup.ControllerExists45 = True
                        MainStartup.ControlMain45.Name = "ControlMain45"
                    End If
                Else
                    RowNumber = 45
                    AddMainStartup = False
                    MainStartup.ControllerExists45 = True
                End If
            End If

            ' Slot 46 is tried only when slots 1 to 45 are all taken.
            If AddMainStartup = True Then
                ' Near the end of the range the cost of finding a slot is highest. Up to 45 reads
                ' may already have run before slot 46 is checked.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T46.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo46, "SettingsF4T46.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 46) = False Then
                        RowNumber = 46
                        AddMainStartup = False
                        MainStartup.ControllerExists46 = True
                        MainStartup.ControlMain46.Name = "ControlMain46"
                    End If
                Else
                    RowNumber = 46
                    AddMainStartup = False
                    MainStartup.ControllerExists46 = True
                End If
            End If

            ' Slot 47 is tried only when slots 1 to 46 are all taken.
            If AddMainStartup = True Then
                ' Slot 47: the same existence, read and Formatch sequence. A False here, or a
                ' missing file, ends the search with RowNumber 47.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T47.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo47, "SettingsF4T47.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 47) = False Then
                        RowNumber = 47
                        AddMainStartup = False
                        MainStartup.ControllerExists47 = True
                        MainStartup.ControlMain47.Name = "ControlMain47"
                    End If
                Else
                    RowNumber = 47
                    AddMainStartup = False
                    MainStartup.ControllerExists47 = True
                End If
            End If

            ' Slot 48 is tried only when slots 1 to 47 are all taken.
            If AddMainStartup = True Then
                ' With 47 slots taken, this is one of the last three chances to claim a slot
                ' before RowNumber falls back to the caller's value.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T48.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo48, "SettingsF4T48.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 48) = False Then
                        RowNumber = 48
                        AddMainStartup = False
                        MainStartup.ControllerExists48 = True
                        MainStartup.ControlMain48.Name = "ControlMain48"
                    End If
                Else
                    RowNumber = 48
                    AddMainStartup = False
                    MainStartup.ControllerExists48 = True
                End If
            End If

            ' Slot 49 is tried only when slots 1 to 48 are all taken.
            If AddMainStartup = True Then
                ' If SettingsF4T49.XML exists and Formatch returns True, the search continues to
                ' slot 50 with SetupInfoTemp holding the slot-49 read.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T49.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo49, "SettingsF4T49.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 49) = False Then
                        RowNumber = 49
                        AddMainStartup = False
                        MainStartup.ControllerExists49 = True
                        MainStartup.ControlMain49.Name = "ControlMain49"
                    End If
                Else
                    RowNumber = 49
                    AddMainStartup = False
                    MainStartup.ControllerExists49 = True
                End If
            End If

            ' Slot 50 is the last one. If it is taken too, no branch sets RowNumber and
            ' AddMainStartup stays True, so the code below runs with the RowNumber the caller
            ' passed.
            If AddMainStartup = True Then
                ' If SettingsF4T50.XML exists and Formatch returns True, no slot is claimed.
                ' SetupInfoTemp then holds the slot-50 read while RowNumber keeps the caller's
                ' value.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T50.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo50, "SettingsF4T50.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 50) = False Then
                        RowNumber = 50
                        AddMainStartup = False
                        MainStartup.ControllerExists50 = True
                        MainStartup.ControlMain50.Name = "ControlMain50"
                    End If
                Else
                    ' Fifty is the highest slot the search itself can give, so F4tNumber can
                    ' exceed 50 only when all slots were taken and the caller passed a larger
                    ' RowNumber.
                    RowNumber = 50
                    AddMainStartup = False
                    MainStartup.ControllerExists50 = True
                End If
            End If


            ' First call to SelectForm.Used. RowNumber goes in as a string, and F4tNumber,
            ' ComType, ComPort and ComPortNumber are still as SetupInfoTemp held them before this
            ' add. They are set only between this call and the second one.
            SelectForm.Used(RowNumber.ToString, Main1, myAXARCtrl, SetupInfoTemp, Control1, Alarm1, Alarm2, FileName, Tune1, DataLogSetup1, Limit1, ViewData1, Profile1, SetupEdit1, F4SetupEdit1, SoftAlarms1, ProfileEdit1, SetupGraph1, PMSetupEdit1, DataLogSettings1, Variables1, Analog1, Database1, ReportMgr1, Tolerance1, PidSets1)
            ' F4tNumber records the chosen slot, for example 7 when slots 1 to 6 are taken.
            SetupInfoTemp.F4tNumber = RowNumber
            ' Serial Modbus RTU uses the COM port number as the group key. Otherwise the
            ' connection is Ethernet and the key is the last part of the address in IPLabel.
            If Setup.ModbusRTUCkBx.Checked = True Then
                ' Removes every "COM" from the selected port name, so "COM3" gives "3" and "COM12"
                ' gives "12". The match is case-sensitive, and a null SelectedItem throws into the
                ' Catch.
                PortName = Setup.PortCmboBx.SelectedItem.ToString.Replace("COM", "")
                ' ComType is only ever set to True here. On the Ethernet path it keeps whatever
                ' value SetupInfoTemp already held.
                SetupInfoTemp.ComType = True
                ' PortCheck gets only the bare port digits as a string; its Integer result decides
                ' the port number below.
                NewNumber = Duplicate.PortCheck(PortName)
                ' An Integer used in an If is true when it is nonzero, so any nonzero result,
                ' negative included, becomes the port number and 0 falls back to the slot number.
                ' For example, PortCheck returning 4 gives ComPortNumber 4; returning 0 with
                ' RowNumber 7 gives 7.
                If NewNumber Then
                    ' Example: PortCheck("3") returning 9 sets ComPortNumber to 9 here. That value
                    ' lasts only if the control's name has no digit.
                    SetupInfoTemp.ComPortNumber = NewNumber
                Else
                    ' RowNumber here is the slot just chosen, or the caller's value when all 50
                    ' slots were taken.
                    SetupInfoTemp.ComPortNumber = RowNumber
                End If
                ' ComPort stores only the digits, without the "COM" prefix.
                SetupInfoTemp.ComPort = PortName
            Else
                ' An empty IP label leaves ComPortNumber as SetupInfoTemp already had it and sets
                ' neither ComType nor ComPort.
                If Setup.IPLabel.Text <> "" Then
                    ' Splitting on "." and taking index 3 gives the fourth part of the address, so
                    ' "a.b.c.d" gives "d". Text with fewer than four parts throws into the
                    ' Catch. Addresses that differ only in their first three parts reach IPCheck
                    ' as the same value.
                    NewNumber = Duplicate.IPCheck(Setup.IPLabel.Text.Split(".")(3))
                    ' Same nonzero test as on the serial path: a nonzero IPCheck result is the
                    ' port number, and 0 means the slot number is used.
                    If NewNumber Then
                        ' Example: with label text "a.b.c.20", IPCheck("20") returning 2 sets
                        ' ComPortNumber to 2, unless the digit test below replaces it.
                        SetupInfoTemp.ComPortNumber = NewNumber
                    Else
                        ' IPCheck returning 0 leaves the slot number as the port number, for
                        ' example 12 when slot 12 was claimed.
                        SetupInfoTemp.ComPortNumber = RowNumber
                    End If
                End If
            End If
            ' Second call, now with F4tNumber, ComType, ComPort and ComPortNumber filled in.
            ' Dropping either call or swapping their order changes what each one sees.
            SelectForm.Used(RowNumber.ToString, Main1, myAXARCtrl, SetupInfoTemp, Control1, Alarm1, Alarm2, FileName, Tune1, DataLogSetup1, Limit1, ViewData1, Profile1, SetupEdit1, F4SetupEdit1, SoftAlarms1, ProfileEdit1, SetupGraph1, PMSetupEdit1, DataLogSettings1, Variables1, Analog1, Database1, ReportMgr1, Tolerance1, PidSets1)


            ' T stays 0 when the control's name has no digit. There is no Case 0, so no group list
            ' is updated and ComPortNumber keeps the value chosen above.
            Dim T As Integer = 0
            ' The control's Name is read after both SelectForm.Used calls, so it is the name the
            ' control has by then. A name with no digit, including an empty one, leaves T at 0.
            If Regex.IsMatch(myAXARCtrl.Name, "\d") Then
                ' Every digit in the control's name is joined into one number, so "AxMbaxp3" gives
                ' 3 and "A1b2" gives 12. A name with more digits than an Integer holds (over
                ' 2147483647) throws OverflowException, and the Catch ends the sub.
                T = Integer.Parse(Regex.Replace(myAXARCtrl.Name, "[^\d]", ""))
                ' When the name has a digit, this number overwrites the ComPortNumber set from
                ' PortCheck or IPCheck. Those results survive only when the name has no digit.
                SetupInfoTemp.ComPortNumber = T
            End If


            ' SerialComNumber is the scan index into whichever group list T selects. Each case
            ' resets it to 0, and the For statement starts it at 0 as well.
            Dim SerialComNumber As Integer = 0

            ' Group T, from 1 to 50, owns ComPortArrayT, a list of slot numbers that share one
            ' port or link. A 0 marks an empty entry, entries fill from the front, and a slot
            ' appears at most once. A T above 50 matches no case and changes nothing.
            Select Case T
                ' Example: a control named "AxMbaxp1" gives T 1 and this case, while "AxMbaxp10"
                ' gives T 10, not 1, because all digits in the name are joined.
                Case 1
                    ' LastSerialComs1 records the slot added most recently to group 1, whether or
                    ' not the list below changes.
                    MainStartup.LastSerialComs1 = RowNumber
                    ' The For statement assigns 0 again, so this reset does not change where the
                    ' scan starts.
                    SerialComNumber = 0
                    ' The scan stops either at the first entry equal to RowNumber, leaving the
                    ' list unchanged, or at the first 0, which is overwritten. For example, {1, 5,
                    ' 0, 0} with RowNumber 7 becomes {1, 5, 7, 0}, and with RowNumber 5 it stays
                    ' as it is. A full list with no match is left unchanged and the slot is not
                    ' recorded in it.
                    For SerialComNumber = 0 To MainStartup.ComPortArray1.Length - 1
                        ' The match test comes before the zero test. An entry equal to RowNumber
                        ' therefore stops the scan even when a 0 follows, so {3, 0} with RowNumber
                        ' 3 stays {3, 0}. A RowNumber of 0, possible only when the caller passed 0
                        ' and no slot was free, matches the first 0 entry here and nothing is
                        ' written.
                        If MainStartup.ComPortArray1(SerialComNumber) = RowNumber Then Exit For
                        ' The first 0 is taken as the first free place. In this file entries are
                        ' written only into 0 positions scanning from the front, and none is
                        ' cleared.
                        If MainStartup.ComPortArray1(SerialComNumber) = 0 Then
                            ' Example: {2, 4, 0, 0} with RowNumber 9 becomes {2, 4, 9, 0}.
                            MainStartup.ComPortArray1(SerialComNumber) = RowNumber
                            ' Leaving at once keeps RowNumber from being written into every
                            ' remaining 0 entry.
                            Exit For
                        End If
                    Next
                    ' Copies the first SetupInfoTemp.ComPortArray.Length entries of the group list
                    ' into the object. Array.Copy copies the values, so later changes to
                    ' MainStartup.ComPortArray1 do not reach this object. The MainStartup list
                    ' must be at least that long, or Array.Copy throws into the Catch.
                    Array.Copy(MainStartup.ComPortArray1, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 2 uses the same add-once logic on ComPortArray2, and LastSerialComs2 gets
                ' the new slot.
                Case 2
                    ' Example: a control named "AxMbaxp2" leads here. RowNumber is recorded in
                    ' LastSerialComs2 and added once to ComPortArray2.
                    MainStartup.LastSerialComs2 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray2.Length - 1
                        If MainStartup.ComPortArray2(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray2(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray2(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' Array.Copy writes from index 0 over the full length of
                    ' SetupInfoTemp.ComPortArray. Whatever that array held before, for example
                    ' from a settings file read, is replaced by group 2's entries.
                    Array.Copy(MainStartup.ComPortArray2, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 3 repeats the same three steps: record LastSerialComs3, add RowNumber once
                ' to ComPortArray3, then copy the list into SetupInfoTemp.
                Case 3
                    MainStartup.LastSerialComs3 = RowNumber
                    SerialComNumber = 0
                    ' Example: a full list {5, 6, 7} with RowNumber 8 runs three times, matches
                    ' nothing and stays as it is, while LastSerialComs3 still becomes 8.
                    For SerialComNumber = 0 To MainStartup.ComPortArray3.Length - 1
                        If MainStartup.ComPortArray3(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray3(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray3(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray3, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

                ' Example: T 4 with RowNumber 11 and ComPortArray4 {1, 0, 0} gives {1, 11, 0}, and
                ' LastSerialComs4 is 11.
                Case 4
                    MainStartup.LastSerialComs4 = RowNumber
                    SerialComNumber = 0
                    ' If ComPortArray4 is Nothing, reading its Length throws into the Catch after
                    ' LastSerialComs4 has already been set.
                    For SerialComNumber = 0 To MainStartup.ComPortArray4.Length - 1
                        If MainStartup.ComPortArray4(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray4(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray4(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' If SetupInfoTemp.ComPortArray is Nothing, reading its Length for the count
                    ' throws into the Catch after the group list has already been updated.
                    Array.Copy(MainStartup.ComPortArray4, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 5 is the last one handled without setting a ControllerExists flag.
                Case 5
                    MainStartup.LastSerialComs5 = RowNumber
                    SerialComNumber = 0
                    ' Example: ComPortArray5 {5, 0} with RowNumber 5 stops at index 0 and is left
                    ' unchanged. This is how a re-added slot avoids a second entry.
                    For SerialComNumber = 0 To MainStartup.ComPortArray5.Length - 1
                        If MainStartup.ComPortArray5(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray5(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray5(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' The copy carries group 5's full list, including entries for other slots, so
                    ' SetupInfoTemp.ComPortArray lists every slot sharing the group, not only
                    ' RowNumber.
                    Array.Copy(MainStartup.ComPortArray5, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' From group 6 on, the ControllerExists flag for the group number T is also set. T
                ' comes from the control's name, so this flag can belong to a slot other than
                ' RowNumber. Groups 1 to 5 leave those flags alone.
                Case 6
                    Dim F4T6 = MainStartup.F4T6
                    ' Example: a control named with 6 and RowNumber 2. Slot 2's flag was set by
                    ' the search, and this sets ControllerExists6 as well.
                    MainStartup.ControllerExists6 = True
                    ' LastSerialComs6 is overwritten on every add to group 6, so it reflects the
                    ' latest add, not the lowest or first slot in the group.
                    MainStartup.LastSerialComs6 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray6.Length - 1
                        If MainStartup.ComPortArray6(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray6(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray6(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray6, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 7: flag 7, LastSerialComs7 and ComPortArray7 are updated together, in that
                ' order, before the copy.
                Case 7
                    Dim F4T7 = MainStartup.F4T7
                    ' Setting ControllerExists7 before the scan means it stays True even if the
                    ' scan or the copy throws.
                    MainStartup.ControllerExists7 = True
                    MainStartup.LastSerialComs7 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray7.Length - 1
                        If MainStartup.ComPortArray7(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray7(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray7(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray7, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 8, RowNumber 20 and ComPortArray8 {3, 20, 0}. The scan stops at index
                ' 1 and the list is unchanged.
                Case 8
                    Dim F4T8 = MainStartup.F4T8
                    MainStartup.ControllerExists8 = True
                    MainStartup.LastSerialComs8 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray8.Length - 1
                        If MainStartup.ComPortArray8(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray8(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray8(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray8, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 9
                    Dim F4T9 = MainStartup.F4T9
                    MainStartup.ControllerExists9 = True
                    MainStartup.LastSerialComs9 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray10.Length - 1
                        If MainStartup.ComPortArray9(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray9(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray9(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray9, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 10: for example a control named "AxMbaxp10". Its digits join to 10 and
                ' lead here.
                Case 10
                    Dim F4T10 = MainStartup.F4T10
                    MainStartup.ControllerExists10 = True
                    MainStartup.LastSerialComs10 = RowNumber
                    SerialComNumber = 0
                    ' The scan bound is the length of ComPortArray10 itself, so the loop reads
                    ' only entries that exist in that list.
                    For SerialComNumber = 0 To MainStartup.ComPortArray10.Length - 1
                        If MainStartup.ComPortArray10(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray10(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray10(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray10, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 11 with an empty list {0, 0, 0} and RowNumber 4 gives {4, 0, 0}.
                Case 11
                    Dim F4T11 = MainStartup.F4T11
                    MainStartup.ControllerExists11 = True
                    MainStartup.LastSerialComs11 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray11.Length - 1
                        If MainStartup.ComPortArray11(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray11(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray11(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray11, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 12: the same add-once rule. A slot already present anywhere before the
                ' first 0 is not added again.
                Case 12
                    Dim F4T12 = MainStartup.F4T12
                    MainStartup.ControllerExists12 = True
                    MainStartup.LastSerialComs12 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray12.Length - 1
                        If MainStartup.ComPortArray12(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray12(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray12(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray12, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 13 marks ControllerExists13 even when RowNumber is some other slot, since
                ' the flag follows T.
                Case 13
                    Dim F4T13 = MainStartup.F4T13
                    MainStartup.ControllerExists13 = True
                    MainStartup.LastSerialComs13 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray13.Length - 1
                        If MainStartup.ComPortArray13(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray13(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray13(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray13, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 14 and RowNumber 14. The search flag and this flag are the same one,
                ' so it is set twice with the same value.
                Case 14
                    Dim F4T14 = MainStartup.F4T14
                    MainStartup.ControllerExists14 = True
                    MainStartup.LastSerialComs14 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray14.Length - 1
                        If MainStartup.ComPortArray14(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray14(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray14(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray14, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 15: the copy into SetupInfoTemp happens after the scan, so the copied list
                ' already includes RowNumber when there was room.
                Case 15
                    Dim F4T15 = MainStartup.F4T15
                    MainStartup.ControllerExists15 = True
                    MainStartup.LastSerialComs15 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray15.Length - 1
                        If MainStartup.ComPortArray15(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray15(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray15(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray15, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: ComPortArray16 full with {1, 2, 3, 4} and RowNumber 9. No entry changes
                ' and the copy carries {1, 2, 3, 4} without 9.
                Case 16
                    Dim F4T16 = MainStartup.F4T16
                    MainStartup.ControllerExists16 = True
                    MainStartup.LastSerialComs16 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray16.Length - 1
                        If MainStartup.ComPortArray16(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray16(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray16(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray16, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 17: LastSerialComs17 is written before the list, so both hold RowNumber
                ' after a successful add.
                Case 17
                    Dim F4T17 = MainStartup.F4T17
                    MainStartup.ControllerExists17 = True
                    MainStartup.LastSerialComs17 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray17.Length - 1
                        If MainStartup.ComPortArray17(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray17(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray17(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray17, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 18 follows the same order: flag, last slot, scan, copy.
                Case 18
                    Dim F4T18 = MainStartup.F4T18
                    MainStartup.ControllerExists18 = True
                    MainStartup.LastSerialComs18 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray18.Length - 1
                        If MainStartup.ComPortArray18(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray18(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray18(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray18, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 19 and RowNumber 19 into {19, 0}. The list stays {19, 0}, and the
                ' flag and LastSerialComs19 are set again.
                Case 19
                    Dim F4T19 = MainStartup.F4T19
                    MainStartup.ControllerExists19 = True
                    MainStartup.LastSerialComs19 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray19.Length - 1
                        If MainStartup.ComPortArray19(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray19(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray19(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray19, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 20: ControllerExists20 here is independent of whether slot 20 was claimed
                ' by the search in this call.
                Case 20
                    Dim F4T20 = MainStartup.F4T20
                    MainStartup.ControllerExists20 = True
                    MainStartup.LastSerialComs20 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray20.Length - 1
                        If MainStartup.ComPortArray20(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray20(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray20(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray20, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 21: reached for a digit-joined name of 21, such as "Ax2b1", because
                ' Regex.Replace removes every non-digit before parsing.
                Case 21
                    Dim F4T21 = MainStartup.F4T21
                    MainStartup.ControllerExists21 = True
                    MainStartup.LastSerialComs21 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray21.Length - 1
                        If MainStartup.ComPortArray21(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray21(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray21(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray21, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 22: the scan writes at most one entry, because both tests leave the loop
                ' at the first hit.
                Case 22
                    Dim F4T22 = MainStartup.F4T22
                    MainStartup.ControllerExists22 = True
                    MainStartup.LastSerialComs22 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray22.Length - 1
                        If MainStartup.ComPortArray22(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray22(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray22(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray22, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: ComPortArray23 {0, 5} with RowNumber 5. The first entry is 0, so 5 is
                ' written there, giving {5, 5}; the later 5 is never reached.
                Case 23
                    Dim F4T23 = MainStartup.F4T23
                    MainStartup.ControllerExists23 = True
                    MainStartup.LastSerialComs23 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray23.Length - 1
                        If MainStartup.ComPortArray23(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray23(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray23(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray23, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 24: the copied count is the length of SetupInfoTemp.ComPortArray, not of
                ' ComPortArray24.
                Case 24
                    Dim F4T24 = MainStartup.F4T24
                    MainStartup.ControllerExists24 = True
                    MainStartup.LastSerialComs24 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray24.Length - 1
                        If MainStartup.ComPortArray24(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray24(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray24(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray24, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 25: as in the other cases, no message or log records which group was
                ' updated.
                Case 25
                    Dim F4T25 = MainStartup.F4T25
                    MainStartup.ControllerExists25 = True
                    MainStartup.LastSerialComs25 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray25.Length - 1
                        If MainStartup.ComPortArray25(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray25(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray25(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray25, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 26: ControllerExists26 is set from T, and LastSerialComs26 records the
                ' slot RowNumber.
                Case 26
                    Dim F4T26 = MainStartup.F4T26
                    MainStartup.ControllerExists26 = True
                    MainStartup.LastSerialComs26 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray26.Length - 1
                        If MainStartup.ComPortArray26(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray26(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray26(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray26, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 27 and RowNumber 40 into {12, 0}. The list becomes {12, 40} and
                ' LastSerialComs27 is 40.
                Case 27
                    Dim F4T27 = MainStartup.F4T27
                    MainStartup.ControllerExists27 = True
                    MainStartup.LastSerialComs27 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray27.Length - 1
                        If MainStartup.ComPortArray27(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray27(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray27(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray27, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 28: the same add-once scan over ComPortArray28, then the copy.
                Case 28
                    Dim F4T28 = MainStartup.F4T28
                    MainStartup.ControllerExists28 = True
                    MainStartup.LastSerialComs28 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray28.Length - 1
                        If MainStartup.ComPortArray28(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray28(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray28(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray28, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 29: if the copy throws, the group list has still already gained RowNumber.
                Case 29
                    Dim F4T29 = MainStartup.F4T29
                    MainStartup.ControllerExists29 = True
                    MainStartup.LastSerialComs29 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray29.Length - 1
                        If MainStartup.ComPortArray29(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray29(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray29(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray29, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 30: reached by a name whose digits join to 30, for example "AxMbaxp30".
                Case 30
                    Dim F4T30 = MainStartup.F4T30
                    MainStartup.ControllerExists30 = True
                    MainStartup.LastSerialComs30 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray30.Length - 1
                        If MainStartup.ComPortArray30(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray30(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray30(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray30, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 31: the flag, last slot and list are all written through MainStartup, so
                ' the next call of either sub sees them.
                Case 31
                    Dim F4T31 = MainStartup.F4T31
                    MainStartup.ControllerExists31 = True
                    MainStartup.LastSerialComs31 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray31.Length - 1
                        If MainStartup.ComPortArray31(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray31(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray31(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray31, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 32 and RowNumber 1 into {0, 0}. The list becomes {1, 0}.
                Case 32
                    Dim F4T32 = MainStartup.F4T32
                    MainStartup.ControllerExists32 = True
                    MainStartup.LastSerialComs32 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray32.Length - 1
                        If MainStartup.ComPortArray32(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray32(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray32(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray32, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 33: the same steps as the lower groups, with ControllerExists33 set first.
                Case 33
                    Dim F4T33 = MainStartup.F4T33
                    MainStartup.ControllerExists33 = True
                    MainStartup.LastSerialComs33 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray33.Length - 1
                        If MainStartup.ComPortArray33(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray33(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray33(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray33, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 34: a RowNumber already in ComPortArray34 leaves the list as it is, but
                ' the copy still runs.
                Case 34
                    Dim F4T34 = MainStartup.F4T34
                    MainStartup.ControllerExists34 = True
                    MainStartup.LastSerialComs34 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray34.Length - 1
                        If MainStartup.ComPortArray34(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray34(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray34(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray34, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 35: SerialComNumber is not read after the loop, so its final value has no
                ' effect.
                Case 35
                    Dim F4T35 = MainStartup.F4T35
                    MainStartup.ControllerExists35 = True
                    MainStartup.LastSerialComs35 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray35.Length - 1
                        If MainStartup.ComPortArray35(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray35(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray35(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray35, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 36: the scan order is front to back, so the entry written is the
                ' lowest-index 0.
                Case 36
                    Dim F4T36 = MainStartup.F4T36
                    MainStartup.ControllerExists36 = True
                    MainStartup.LastSerialComs36 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray36.Length - 1
                        If MainStartup.ComPortArray36(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray36(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray36(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray36, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 37 and RowNumber 37 into {0, 0, 0}. The list becomes {37, 0, 0}.
                Case 37
                    Dim F4T37 = MainStartup.F4T37
                    MainStartup.ControllerExists37 = True
                    MainStartup.LastSerialComs37 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray37.Length - 1
                        If MainStartup.ComPortArray37(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray37(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray37(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray37, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 38: the copy gives SetupInfoTemp a separate set of values, so later edits
                ' to ComPortArray38 do not change it.
                Case 38
                    Dim F4T38 = MainStartup.F4T38
                    MainStartup.ControllerExists38 = True
                    MainStartup.LastSerialComs38 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray38.Length - 1
                        If MainStartup.ComPortArray38(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray38(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray38(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray38, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 39: ControllerExists39 and LastSerialComs39 are set whether or not the
                ' list had room.
                Case 39
                    Dim F4T39 = MainStartup.F4T39
                    MainStartup.ControllerExists39 = True
                    MainStartup.LastSerialComs39 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray39.Length - 1
                        If MainStartup.ComPortArray39(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray39(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray39(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray39, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 40: reached for names whose joined digits give exactly 40, for example
                ' "Ax4x0".
                Case 40
                    Dim F4T40 = MainStartup.F4T40
                    MainStartup.ControllerExists40 = True
                    MainStartup.LastSerialComs40 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray40.Length - 1
                        If MainStartup.ComPortArray40(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray40(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray40(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray40, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 41: the same add-once rule and copy length as every other case.
                Case 41
                    Dim F4T41 = MainStartup.F4T41
                    MainStartup.ControllerExists41 = True
                    MainStartup.LastSerialComs41 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray41.Length - 1
                        If MainStartup.ComPortArray41(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray41(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray41(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray41, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 42 and RowNumber 8 into full {1, 2}. No change, and the copy carries
                ' {1, 2}.
                Case 42
                    Dim F4T42 = MainStartup.F4T42
                    MainStartup.ControllerExists42 = True
                    MainStartup.LastSerialComs42 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray42.Length - 1
                        If MainStartup.ComPortArray42(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray42(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray42(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray42, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 43: the flag set here can mark a slot that has no settings file, since it
                ' follows T, not the search.
                Case 43
                    Dim F4T43 = MainStartup.F4T43
                    MainStartup.ControllerExists43 = True
                    MainStartup.LastSerialComs43 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray43.Length - 1
                        If MainStartup.ComPortArray43(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray43(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray43(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray43, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 44: the same order of steps, with the copy last.
                Case 44
                    Dim F4T44 = MainStartup.F4T44
                    MainStartup.ControllerExists44 = True
                    MainStartup.LastSerialComs44 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray44.Length - 1
                        If MainStartup.ComPortArray44(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray44(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray44(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray44, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 45: as with the others, an exception from Length or Array.Copy ends the
                ' sub through the Catch.
                Case 45
                    Dim F4T45 = MainStartup.F4T45
                    MainStartup.ControllerExists45 = True
                    MainStartup.LastSerialComs45 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray45.Length - 1
                        If MainStartup.ComPortArray45(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray45(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray45(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray45, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 46
                    ' Group 46 sets ControllerExists46 first, the same as the neighbouring groups.
                    MainStartup.ControllerExists46 = True
                    MainStartup.LastSerialComs46 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray46.Length - 1
                        If MainStartup.ComPortArray46(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray46(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray46(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray46, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 47: LastSerialComs47 becomes RowNumber, which may be the caller's value
                ' when no slot was free.
                Case 47
                    Dim F4T47 = MainStartup.F4T47
                    MainStartup.ControllerExists47 = True
                    MainStartup.LastSerialComs47 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray47.Length - 1
                        If MainStartup.ComPortArray47(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray47(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray47(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray47, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 48 and RowNumber 6 into {6, 0}. The list is unchanged and
                ' LastSerialComs48 is 6.
                Case 48
                    Dim F4T48 = MainStartup.F4T48
                    MainStartup.ControllerExists48 = True
                    MainStartup.LastSerialComs48 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray48.Length - 1
                        If MainStartup.ComPortArray48(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray48(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray48(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray48, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 49: the same add-once scan and copy.
                Case 49
                    Dim F4T49 = MainStartup.F4T49
                    MainStartup.ControllerExists49 = True
                    MainStartup.LastSerialComs49 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray49.Length - 1
                        If MainStartup.ComPortArray49(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray49(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray49(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray49, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 50 is the last group with a case. A control name whose digits join to a
                ' larger number falls through with no change.
                Case 50
                    Dim F4T50 = MainStartup.F4T50
                    MainStartup.ControllerExists50 = True
                    MainStartup.LastSerialComs50 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray50.Length - 1
                        If MainStartup.ComPortArray50(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray50(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray50(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' After this copy the Select ends, and the sub returns with SetupInfoTemp
                    ' carrying F4tNumber, the port fields and group 50's list.
                    Array.Copy(MainStartup.ComPortArray50, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            End Select

        Catch ex As Exception
            ' MessageBox.Show waits until the box is dismissed. The sub then returns normally, so
            ' the caller gets no exception and sees whatever RowNumber and SetupInfoTemp held when
            ' the failure happened.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same slot search, port grouping and group-list update as ToArray, for a controller added
    ''' from an MCT4Setup form. The one difference is that after a serial Modbus RTU add,
    ''' Setup.IPLabel is cleared.
    ''' </summary>
    Public Shared Sub ToMCT4Array(ByRef SetupInfoTemp As SetupInfo, ByRef RowNumber As Integer, ByRef Setup As MCT4Setup)
        ' As in ToArray, a new control is created on each call, and the digits in its Name after
        ' the SelectForm.Used calls pick the group.
        Dim myAXARCtrl As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
        ' The form variables mirror ToArray's and fill the same SelectForm.Used argument list, so
        ' a controller added from an MCT4Setup form reaches SelectForm.Used with the same argument
        ' layout.
        Dim Main1 As Main1
        Dim Control1 As Control1
        Dim Alarm1 As Alarm1
        Dim Alarm2 As Alarm2
        Dim Limit1 As Limit
        Dim SetupGraph1 As SetupGraph
        Dim Tune1 As Tune
        ' Accessing My.Forms.IDataLogSetup1 creates the form's default instance if none exists.
        Dim DataLogSetup1 As DataLogSetup = My.Forms.IDataLogSetup1
        Dim SoftAlarms1 As SoftAlarms
        Dim ProfileEdit1 As ProfileEditor
        Dim ViewData1 As ViewData
        Dim Profile1 As Profile1
        Dim F4SetupEdit1 As F4SetupEdit
        Dim SetupEdit1 As SetupEdit
        ' FileName starts empty and goes unchanged to both SelectForm.Used calls, as in ToArray.
        Dim FileName As String = ""
        Dim PMSetupEdit1 As PMSetupEdit
        Dim DataLogSettings1 As DataLogSettings
        Dim Variables1 As Variables
        Dim PidSets1 As PidSets
        Dim Tolerance1 As Tolerance
        Dim Analog1 As Analog
        Dim Database1 As Database
        Dim ReportMgr1 As ReportMgr
        ' PortName is filled only on the Modbus RTU path. It stays empty for an Ethernet add.
        Dim PortName As String = ""
        ' NewNumber is set from PortCheck or IPCheck. It stays 0, and is unused, when the IP label
        ' is empty.
        Dim NewNumber As Integer = 0
        Dim TC As TabPage = New TabPage
        ' AddMainStartup turns False in the same block that sets RowNumber, so at most one of the
        ' fifty blocks claims a slot.
        Dim AddMainStartup As Boolean = True
        ' Same settings folder as ToArray, so both methods search and claim the same 50 slots.
        Dim CheckF4 As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' The Catch ends the sub on any exception and shows its message; slots and names already
        ' marked stay marked.
        Try
            ' A null object ends the sub before any slot is marked.
            If SetupInfoTemp Is Nothing Then
                ' Exiting here bypasses the Catch, so nothing is shown and RowNumber and
                ' Setup.IPLabel stay as they were.
                Exit Sub
            End If
            ' First free slot wins: a missing file frees the slot, and an existing file frees it
            ' only when Formatch returns False.
            If System.IO.File.Exists(CheckF4 & "\SettingsF4T1.XML") Then
                ' ByRef replacement: the caller's SetupInfoTemp now refers to whatever ReadFile
                ' returned for SettingsF4T1.XML, whether or not slot 1 is free.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo1, "SettingsF4T1.XML")
                ' Formatch gets the object just returned and index 1. Only a False result lets
                ' slot 1 be reused while its settings file exists.
                If CheckComArray.Formatch(SetupInfoTemp, 1) = False Then
                    ' From here RowNumber 1 is the slot number used for F4tNumber, the port
                    ' fallback and the group-list entry.
                    RowNumber = 1
                    ' Stops all later slot blocks, so at most one slot is claimed.
                    AddMainStartup = False
                    ' Marked before SelectForm.Used runs; a later exception leaves this flag True.
                    MainStartup.ControllerExists1 = True
                    ' ControlMain1 is renamed before either SelectForm.Used call runs.
                    MainStartup.ControlMain1.Name = "ControlMain1"
                End If
            Else
                ' Slot 1 with no file keeps the caller's own object in SetupInfoTemp.
                RowNumber = 1
                ' No settings file was opened on this path, so Formatch is not called for slot 1.
                AddMainStartup = False
                ' Slot 1's flag is set because SettingsF4T1.XML is absent, not because of any
                ' Formatch result.
                MainStartup.ControllerExists1 = True
                ' Both slot-1 branches set the same name, so ControlMain1's name does not depend
                ' on the file's presence.
                MainStartup.ControlMain1.Name = "ControlMain1"
            End If
            ' Reached only when SettingsF4T1.XML exists and Formatch returned True for it.
            ' SetupInfoTemp then holds the slot-1 read.
            If AddMainStartup = True Then
                ' The backslash joins CheckF4, which has no trailing separator, to the file name.
                ' A path File.Exists cannot check counts as missing.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T2.XML") Then
                    ' SetupInfoTemp is replaced by the slot-2 read, and because it is ByRef the
                    ' caller's reference changes with it.
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo2, "SettingsF4T2.XML")
                    ' On True, slot 2 is passed by and the slot-3 block runs next with this read
                    ' kept.
                    If CheckComArray.Formatch(SetupInfoTemp, 2) = False Then
                        RowNumber = 2
                        AddMainStartup = False
                        ' Claiming slot 2 from an existing file sets ControllerExists2 before
                        ' SelectForm.Used runs.
                        MainStartup.ControllerExists2 = True
                    End If
                Else
                    ' No SettingsF4T2.XML, so slot 2 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T1.XML.
                    RowNumber = 2
                    AddMainStartup = False
                    MainStartup.ControllerExists2 = True
                    ' ControlMain2 is renamed only when slot 2 is claimed from a missing file.
                    MainStartup.ControlMain2.Name = "ControlMain2"
                End If
            End If
            ' Slot 3 is tried only when slots 1 and 2 were both passed by, each after a ReadFile
            ' and a Formatch call.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T3.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo3, "SettingsF4T3.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 3) = False Then
                        RowNumber = 3
                        AddMainStartup = False
                        MainStartup.ControllerExists3 = True
                        MainStartup.ControlMain3.Name = "ControlMain3"
                    End If
                Else
                    ' No SettingsF4T3.XML, so slot 3 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T2.XML.
                    RowNumber = 3
                    AddMainStartup = False
                    MainStartup.ControllerExists3 = True
                End If
            End If
            ' Reached with three settings files already read. Only the slot-3 read is still
            ' referenced by SetupInfoTemp.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T4.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo4, "SettingsF4T4.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 4) = False Then
                        RowNumber = 4
                        AddMainStartup = False
                        MainStartup.ControllerExists4 = True
                        MainStartup.ControlMain4.Name = "ControlMain4"
                    End If
                Else
                    ' No SettingsF4T4.XML, so slot 4 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T3.XML.
                    RowNumber = 4
                    AddMainStartup = False
                    MainStartup.ControllerExists4 = True
                End If
            End If
            ' Example: files 1 to 4 present with Formatch True and SettingsF4T5.XML missing. This
            ' block claims 5.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T5.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo5, "SettingsF4T5.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 5) = False Then
                        RowNumber = 5
                        AddMainStartup = False
                        MainStartup.ControllerExists5 = True
                        MainStartup.ControlMain5.Name = "ControlMain5"
                    End If
                Else
                    ' No SettingsF4T5.XML, so slot 5 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T4.XML.
                    RowNumber = 5
                    AddMainStartup = False
                    MainStartup.ControllerExists5 = True
                End If
            End If
            ' Slot 6: the existence check runs at call time, so a file removed since the last call
            ' frees the slot now.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T6.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo6, "SettingsF4T6.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 6) = False Then
                        RowNumber = 6
                        AddMainStartup = False
                        MainStartup.ControllerExists6 = True
                        MainStartup.ControlMain6.Name = "ControlMain6"
                    End If
                Else
                    ' No SettingsF4T6.XML, so slot 6 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T5.XML.
                    RowNumber = 6
                    AddMainStartup = False
                    MainStartup.ControllerExists6 = True
                End If
            End If
            ' Example: Formatch False for slot 7's existing file claims 7 and renames
            ' ControlMain7.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T7.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo7, "SettingsF4T7.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 7) = False Then
                        RowNumber = 7
                        AddMainStartup = False
                        MainStartup.ControllerExists7 = True
                        MainStartup.ControlMain7.Name = "ControlMain7"
                    End If
                Else
                    ' No SettingsF4T7.XML, so slot 7 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T6.XML.
                    RowNumber = 7
                    AddMainStartup = False
                    MainStartup.ControllerExists7 = True
                End If
            End If
            ' Slot 8 is the lowest free slot only if every block before it found a file with
            ' Formatch True.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T8.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo8, "SettingsF4T8.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 8) = False Then
                        RowNumber = 8
                        AddMainStartup = False
                        MainStartup.ControllerExists8 = True
                        MainStartup.ControlMain8.Name = "ControlMain8"
                    End If
                Else
                    ' No SettingsF4T8.XML, so slot 8 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T7.XML.
                    RowNumber = 8
                    AddMainStartup = False
                    MainStartup.ControllerExists8 = True
                End If
            End If
            ' Reaching slot 9 means eight reads have replaced SetupInfoTemp in sequence.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T9.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo9, "SettingsF4T9.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 9) = False Then
                        RowNumber = 9
                        AddMainStartup = False
                        MainStartup.ControllerExists9 = True
                        MainStartup.ControlMain9.Name = "ControlMain9"
                    End If
                Else
                    ' No SettingsF4T9.XML, so slot 9 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T8.XML.
                    RowNumber = 9
                    AddMainStartup = False
                    MainStartup.ControllerExists9 = True
                End If
            End If
            ' The two-digit file name "SettingsF4T10.XML" is written out in full, as are the
            ' member, the index and the flag.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T10.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo10, "SettingsF4T10.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 10) = False Then
                        RowNumber = 10
                        AddMainStartup = False
                        MainStartup.ControllerExists10 = True
                        MainStartup.ControlMain10.Name = "ControlMain10"
                    End If
                Else
                    ' No SettingsF4T10.XML, so slot 10 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T9.XML.
                    RowNumber = 10
                    AddMainStartup = False
                    MainStartup.ControllerExists10 = True
                End If
            End If
            ' A missing file here claims slot 11 without a ReadFile call. An existing one is read
            ' and judged by Formatch first.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T11.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo11, "SettingsF4T11.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 11) = False Then
                        RowNumber = 11
                        AddMainStartup = False
                        MainStartup.ControllerExists11 = True
                        MainStartup.ControlMain11.Name = "ControlMain11"
                    End If
                Else
                    ' No SettingsF4T11.XML, so slot 11 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T10.XML.
                    RowNumber = 11
                    AddMainStartup = False
                    MainStartup.ControllerExists11 = True
                End If
            End If
            ' If slot 12's file exists and is accepted by Formatch, the block leaves
            ' AddMainStartup True and SetupInfoTemp holding the slot-12 read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T12.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo12, "SettingsF4T12.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 12) = False Then
                        RowNumber = 12
                        AddMainStartup = False
                        MainStartup.ControllerExists12 = True
                        MainStartup.ControlMain12.Name = "ControlMain12"
                    End If
                Else
                    ' No SettingsF4T12.XML, so slot 12 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T11.XML.
                    RowNumber = 12
                    AddMainStartup = False
                    MainStartup.ControllerExists12 = True
                End If
            End If
            ' Example: slots 1 to 12 taken and no SettingsF4T13.XML gives RowNumber 13 and later
            ' F4tNumber 13.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T13.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo13, "SettingsF4T13.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 13) = False Then
                        RowNumber = 13
                        AddMainStartup = False
                        MainStartup.ControllerExists13 = True
                        MainStartup.ControlMain13.Name = "ControlMain13"
                    End If
                Else
                    ' No SettingsF4T13.XML, so slot 13 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T12.XML.
                    RowNumber = 13
                    AddMainStartup = False
                    MainStartup.ControllerExists13 = True
                End If
            End If
            ' An exception from ReadFile or Formatch for slot 14 goes straight to the Catch, and
            ' no later block runs.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T14.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo14, "SettingsF4T14.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 14) = False Then
                        RowNumber = 14
                        AddMainStartup = False
                        MainStartup.ControllerExists14 = True
                        MainStartup.ControlMain14.Name = "ControlMain14"
                    End If
                Else
                    ' No SettingsF4T14.XML, so slot 14 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T13.XML.
                    RowNumber = 14
                    AddMainStartup = False
                    MainStartup.ControllerExists14 = True
                End If
            End If
            ' Slot 15: the claim sets RowNumber first, then clears AddMainStartup, then sets the
            ' flag.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T15.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo15, "SettingsF4T15.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 15) = False Then
                        RowNumber = 15
                        AddMainStartup = False
                        MainStartup.ControllerExists15 = True
                        MainStartup.ControlMain15.Name = "ControlMain15"
                    End If
                Else
                    ' No SettingsF4T15.XML, so slot 15 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T14.XML.
                    RowNumber = 15
                    AddMainStartup = False
                    MainStartup.ControllerExists15 = True
                End If
            End If
            ' Until a slot is claimed, RowNumber holds the caller's value. Reaching slot 16 has
            ' not changed it.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T16.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo16, "SettingsF4T16.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 16) = False Then
                        RowNumber = 16
                        AddMainStartup = False
                        MainStartup.ControllerExists16 = True
                        MainStartup.ControlMain16.Name = "ControlMain16"
                    End If
                Else
                    ' No SettingsF4T16.XML, so slot 16 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T15.XML.
                    RowNumber = 16
                    AddMainStartup = False
                    MainStartup.ControllerExists16 = True
                End If
            End If
            ' Slot 17 follows the same order; a lower free slot always wins over this one.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T17.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo17, "SettingsF4T17.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 17) = False Then
                        RowNumber = 17
                        AddMainStartup = False
                        MainStartup.ControllerExists17 = True
                        MainStartup.ControlMain17.Name = "ControlMain17"
                    End If
                Else
                    ' No SettingsF4T17.XML, so slot 17 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T16.XML.
                    RowNumber = 17
                    AddMainStartup = False
                    MainStartup.ControllerExists17 = True
                End If
            End If
            ' Example: Formatch False for slot 18's file claims 18, with SetupInfoTemp being the
            ' slot-18 read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T18.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo18, "SettingsF4T18.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 18) = False Then
                        RowNumber = 18
                        AddMainStartup = False
                        MainStartup.ControllerExists18 = True
                        MainStartup.ControlMain18.Name = "ControlMain18"
                    End If
                Else
                    ' No SettingsF4T18.XML, so slot 18 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T17.XML.
                    RowNumber = 18
                    AddMainStartup = False
                    MainStartup.ControllerExists18 = True
                End If
            End If
            ' Slot 19: the file name, member, index and flag all carry 19 as literal text.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T19.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo19, "SettingsF4T19.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 19) = False Then
                        RowNumber = 19
                        AddMainStartup = False
                        MainStartup.ControllerExists19 = True
                        MainStartup.ControlMain19.Name = "ControlMain19"
                    End If
                Else
                    ' No SettingsF4T19.XML, so slot 19 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T18.XML.
                    RowNumber = 19
                    AddMainStartup = False
                    MainStartup.ControllerExists19 = True
                End If
            End If
            ' With 19 slots taken, the slot-19 read is replaced here only if SettingsF4T20.XML
            ' exists.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T20.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo20, "SettingsF4T20.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 20) = False Then
                        RowNumber = 20
                        AddMainStartup = False
                        MainStartup.ControllerExists20 = True
                        MainStartup.ControlMain20.Name = "ControlMain20"
                    End If
                Else
                    ' No SettingsF4T20.XML, so slot 20 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T19.XML.
                    RowNumber = 20
                    AddMainStartup = False
                    MainStartup.ControllerExists20 = True
                End If
            End If
            ' Slot 21: the ControllerExists flags set earlier play no part in this check, which
            ' looks only at the file and Formatch.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T21.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo21, "SettingsF4T21.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 21) = False Then
                        RowNumber = 21
                        AddMainStartup = False
                        MainStartup.ControllerExists21 = True
                        MainStartup.ControlMain21.Name = "ControlMain21"
                    End If
                Else
                    ' No SettingsF4T21.XML, so slot 21 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T20.XML.
                    RowNumber = 21
                    AddMainStartup = False
                    MainStartup.ControllerExists21 = True
                End If
            End If
            ' Slot 22: the object judged by Formatch is the value ReadFile returned, not
            ' MainStartup.SetupInfo22 unless that is what was returned.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T22.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo22, "SettingsF4T22.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 22) = False Then
                        RowNumber = 22
                        AddMainStartup = False
                        MainStartup.ControllerExists22 = True
                        MainStartup.ControlMain22.Name = "ControlMain22"
                    End If
                Else
                    ' No SettingsF4T22.XML, so slot 22 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T21.XML.
                    RowNumber = 22
                    AddMainStartup = False
                    MainStartup.ControllerExists22 = True
                End If
            End If
            ' Example: missing SettingsF4T23.XML after 22 taken slots claims 23 with no further
            ' read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T23.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo23, "SettingsF4T23.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 23) = False Then
                        RowNumber = 23
                        AddMainStartup = False
                        MainStartup.ControllerExists23 = True
                        MainStartup.ControlMain23.Name = "ControlMain23"
                    End If
                Else
                    ' No SettingsF4T23.XML, so slot 23 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T22.XML.
                    RowNumber = 23
                    AddMainStartup = False
                    MainStartup.ControllerExists23 = True
                End If
            End If
            ' Slot 24: each taken slot before it cost one existence check, one read and one
            ' Formatch call.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T24.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo24, "SettingsF4T24.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 24) = False Then
                        RowNumber = 24
                        AddMainStartup = False
                        MainStartup.ControllerExists24 = True
                        MainStartup.ControlMain24.Name = "ControlMain24"
                    End If
                Else
                    ' No SettingsF4T24.XML, so slot 24 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T23.XML.
                    RowNumber = 24
                    AddMainStartup = False
                    MainStartup.ControllerExists24 = True
                End If
            End If
            ' Slot 25 is half way through the range. Up to 24 reads may have run by now.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T25.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo25, "SettingsF4T25.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 25) = False Then
                        RowNumber = 25
                        AddMainStartup = False
                        MainStartup.ControllerExists25 = True
                        MainStartup.ControlMain25.Name = "ControlMain25"
                    End If
                Else
                    ' No SettingsF4T25.XML, so slot 25 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T24.XML.
                    RowNumber = 25
                    AddMainStartup = False
                    MainStartup.ControllerExists25 = True
                End If
            End If
            ' Slot 26: its flag here follows RowNumber. The Select Case below can mark a different
            ' flag through T.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T26.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo26, "SettingsF4T26.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 26) = False Then
                        RowNumber = 26
                        AddMainStartup = False
                        MainStartup.ControllerExists26 = True
                        MainStartup.ControlMain26.Name = "ControlMain26"
                    End If
                Else
                    ' No SettingsF4T26.XML, so slot 26 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T25.XML.
                    RowNumber = 26
                    AddMainStartup = False
                    MainStartup.ControllerExists26 = True
                End If
            End If
            ' Example: files 1 to 30 exist and Formatch is False first at 27. This block claims 27
            ' and files 28 to 30 are not read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T27.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo27, "SettingsF4T27.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 27) = False Then
                        RowNumber = 27
                        AddMainStartup = False
                        MainStartup.ControllerExists27 = True
                        MainStartup.ControlMain27.Name = "ControlMain27"
                    End If
                Else
                    ' No SettingsF4T27.XML, so slot 27 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T26.XML.
                    RowNumber = 27
                    AddMainStartup = False
                    MainStartup.ControllerExists27 = True
                End If
            End If
            ' Slot 28: a claim leaves RowNumber 28 whether or not the caller passed that value
            ' already.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T28.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo28, "SettingsF4T28.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 28) = False Then
                        RowNumber = 28
                        AddMainStartup = False
                        MainStartup.ControllerExists28 = True
                        MainStartup.ControlMain28.Name = "ControlMain28"
                    End If
                Else
                    ' No SettingsF4T28.XML, so slot 28 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T27.XML.
                    RowNumber = 28
                    AddMainStartup = False
                    MainStartup.ControllerExists28 = True
                End If
            End If
            ' Slot 29: an existing but rejected file is still read, and its object replaces
            ' SetupInfoTemp.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T29.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo29, "SettingsF4T29.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 29) = False Then
                        RowNumber = 29
                        AddMainStartup = False
                        MainStartup.ControllerExists29 = True
                        MainStartup.ControlMain29.Name = "ControlMain29"
                    End If
                Else
                    ' No SettingsF4T29.XML, so slot 29 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T28.XML.
                    RowNumber = 29
                    AddMainStartup = False
                    MainStartup.ControllerExists29 = True
                End If
            End If
            ' Slot 30 follows the same check, read and Formatch sequence.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T30.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo30, "SettingsF4T30.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 30) = False Then
                        RowNumber = 30
                        AddMainStartup = False
                        MainStartup.ControllerExists30 = True
                        MainStartup.ControlMain30.Name = "ControlMain30"
                    End If
                Else
                    ' No SettingsF4T30.XML, so slot 30 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T29.XML.
                    RowNumber = 30
                    AddMainStartup = False
                    MainStartup.ControllerExists30 = True
                End If
            End If
            ' Example: slots 1 to 30 taken and SettingsF4T31.XML missing. Slot 31 is claimed with
            ' SetupInfoTemp holding the slot-30 read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T31.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo31, "SettingsF4T31.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 31) = False Then
                        RowNumber = 31
                        AddMainStartup = False
                        MainStartup.ControllerExists31 = True
                        MainStartup.ControlMain31.Name = "ControlMain31"
                    End If
                Else
                    ' No SettingsF4T31.XML, so slot 31 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T30.XML.
                    RowNumber = 31
                    AddMainStartup = False
                    MainStartup.ControllerExists31 = True
                End If
            End If
            ' Slot 32: the Formatch index must stay 32 to match SettingsF4T32.XML.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T32.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo32, "SettingsF4T32.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 32) = False Then
                        RowNumber = 32
                        AddMainStartup = False
                        MainStartup.ControllerExists32 = True
                        MainStartup.ControlMain32.Name = "ControlMain32"
                    End If
                Else
                    ' No SettingsF4T32.XML, so slot 32 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T31.XML.
                    RowNumber = 32
                    AddMainStartup = False
                    MainStartup.ControllerExists32 = True
                End If
            End If
            ' Slot 33: being ByRef, the caller's SetupInfoTemp follows every replacement made so
            ' far.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T33.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo33, "SettingsF4T33.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 33) = False Then
                        RowNumber = 33
                        AddMainStartup = False
                        MainStartup.ControllerExists33 = True
                        MainStartup.ControlMain33.Name = "ControlMain33"
                    End If
                Else
                    ' No SettingsF4T33.XML, so slot 33 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T32.XML.
                    RowNumber = 33
                    AddMainStartup = False
                    MainStartup.ControllerExists33 = True
                End If
            End If
            ' Slot 34: a claim here sets only ControllerExists34 among the flags the search can
            ' set.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T34.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo34, "SettingsF4T34.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 34) = False Then
                        RowNumber = 34
                        AddMainStartup = False
                        MainStartup.ControllerExists34 = True
                        MainStartup.ControlMain34.Name = "ControlMain34"
                    End If
                Else
                    ' No SettingsF4T34.XML, so slot 34 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T33.XML.
                    RowNumber = 34
                    AddMainStartup = False
                    MainStartup.ControllerExists34 = True
                End If
            End If
            ' Slot 35 is tried only after 34 slots were passed by.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T35.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo35, "SettingsF4T35.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 35) = False Then
                        RowNumber = 35
                        AddMainStartup = False
                        MainStartup.ControllerExists35 = True
                        MainStartup.ControlMain35.Name = "ControlMain35"
                    End If
                Else
                    ' No SettingsF4T35.XML, so slot 35 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T34.XML.
                    RowNumber = 35
                    AddMainStartup = False
                    MainStartup.ControllerExists35 = True

                End If
            End If
            ' Example: with 35 slots taken, a missing SettingsF4T36.XML claims 36.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T36.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo36, "SettingsF4T36.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 36) = False Then
                        RowNumber = 36
                        AddMainStartup = False
                        MainStartup.ControllerExists36 = True
                        MainStartup.ControlMain36.Name = "ControlMain36"
                    End If
                Else
                    ' No SettingsF4T36.XML, so slot 36 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T35.XML.
                    RowNumber = 36
                    AddMainStartup = False
                    MainStartup.ControllerExists36 = True
                End If
            End If
            ' Slot 37: File.Exists tests presence only. A present file is handed to ReadFile
            ' regardless of its contents.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T37.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo37, "SettingsF4T37.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 37) = False Then
                        RowNumber = 37
                        AddMainStartup = False
                        MainStartup.ControllerExists37 = True
                        MainStartup.ControlMain37.Name = "ControlMain37"
                    End If
                Else
                    ' No SettingsF4T37.XML, so slot 37 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T36.XML.
                    RowNumber = 37
                    AddMainStartup = False
                    MainStartup.ControllerExists37 = True
                End If
            End If
            ' Slot 38: the lowest free slot wins, so higher slots' files are never examined once
            ' this claims.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T38.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo38, "SettingsF4T38.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 38) = False Then
                        RowNumber = 38
                        AddMainStartup = False
                        MainStartup.ControllerExists38 = True
                        MainStartup.ControlMain38.Name = "ControlMain38"
                    End If
                Else
                    ' No SettingsF4T38.XML, so slot 38 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T37.XML.
                    RowNumber = 38
                    AddMainStartup = False
                    MainStartup.ControllerExists38 = True
                End If
            End If
            ' Slot 39: reached after 38 reads, of which only the last is still held.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T39.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo39, "SettingsF4T39.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 39) = False Then
                        RowNumber = 39
                        AddMainStartup = False
                        MainStartup.ControllerExists39 = True
                        MainStartup.ControlMain39.Name = "ControlMain39"
                    End If
                Else
                    ' No SettingsF4T39.XML, so slot 39 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T38.XML.
                    RowNumber = 39
                    AddMainStartup = False
                    MainStartup.ControllerExists39 = True
                End If
            End If
            ' Example: all of 1 to 39 taken and no SettingsF4T40.XML gives RowNumber 40.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T40.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo40, "SettingsF4T40.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 40) = False Then
                        RowNumber = 40
                        AddMainStartup = False
                        MainStartup.ControllerExists40 = True
                        MainStartup.ControlMain40.Name = "ControlMain40"
                    End If
                Else
                    ' No SettingsF4T40.XML, so slot 40 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T39.XML.
                    RowNumber = 40
                    AddMainStartup = False
                    MainStartup.ControllerExists40 = True
                End If
            End If
            ' Slot 41: each block runs only when every earlier block found its slot taken, so
            ' block order fixes the result.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T41.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo41, "SettingsF4T41.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 41) = False Then
                        RowNumber = 41
                        AddMainStartup = False
                        MainStartup.ControllerExists41 = True
                        MainStartup.ControlMain41.Name = "ControlMain41"
                    End If
                Else
                    ' No SettingsF4T41.XML, so slot 41 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T40.XML.
                    RowNumber = 41
                    AddMainStartup = False
                    MainStartup.ControllerExists41 = True
                End If
            End If
            ' Slot 42: ReadFile receives MainStartup.SetupInfo42 and the bare file name.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T42.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo42, "SettingsF4T42.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 42) = False Then
                        RowNumber = 42
                        AddMainStartup = False
                        MainStartup.ControllerExists42 = True
                        MainStartup.ControlMain42.Name = "ControlMain42"
                    End If
                Else
                    ' No SettingsF4T42.XML, so slot 42 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T41.XML.
                    RowNumber = 42
                    AddMainStartup = False
                    MainStartup.ControllerExists42 = True
                End If
            End If
            ' Slot 43: only a False from Formatch, or a missing file, claims it.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T43.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo43, "SettingsF4T43.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 43) = False Then
                        RowNumber = 43
                        AddMainStartup = False
                        MainStartup.ControllerExists43 = True
                        MainStartup.ControlMain43.Name = "ControlMain43"
                    End If
                Else
                    ' No SettingsF4T43.XML, so slot 43 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T42.XML.
                    RowNumber = 43
                    AddMainStartup = False
                    MainStartup.ControllerExists43 = True
                End If
            End If
            ' Slot 44: RowNumber 44 reaches a group list only if T falls between 1 and 50.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T44.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo44, "SettingsF4T44.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 44) = False Then
                        RowNumber = 44
                        AddMainStartup = False
                        MainStartup.ControllerExists44 = True
                        MainStartup.ControlMain44.Name = "ControlMain44"
                    End If
                Else
                    ' No SettingsF4T44.XML, so slot 44 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T43.XML.
                    RowNumber = 44
                    AddMainStartup = False
                    MainStartup.ControllerExists44 = True
                End If
            End If
            ' Example: slots 1 to 44 taken and SettingsF4T45.XML missing claims 45.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T45.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo45, "SettingsF4T45.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 45) = False Then
                        RowNumber = 45
                        AddMainStartup = False
                        MainStartup.ControllerExists45 = True
                        MainStartup.ControlMain45.Name = "ControlMain45"
                    End If
                Else
                    ' No SettingsF4T45.XML, so slot 45 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T44.XML.
                    RowNumber = 45
                    AddMainStartup = False
                    MainStartup.ControllerExists45 = True
                End If
            End If
            ' Slot 46: up to 45 reads may have run before this check.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T46.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo46, "SettingsF4T46.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 46) = False Then
                        RowNumber = 46
                        AddMainStartup = False
                        MainStartup.ControllerExists46 = True
                        MainStartup.ControlMain46.Name = "ControlMain46"
                    End If
                Else
                    ' No SettingsF4T46.XML, so slot 46 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T45.XML.
                    RowNumber = 46
                    AddMainStartup = False
                    MainStartup.ControllerExists46 = True
                End If
            End If
            ' Slot 47 follows the same sequence as the lower slots.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T47.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo47, "SettingsF4T47.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 47) = False Then
                        RowNumber = 47
                        AddMainStartup = False
                        MainStartup.ControllerExists47 = True
                        MainStartup.ControlMain47.Name = "ControlMain47"
                    End If
                Else
                    ' No SettingsF4T47.XML, so slot 47 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T46.XML.
                    RowNumber = 47
                    AddMainStartup = False
                    MainStartup.ControllerExists47 = True
                End If
            End If
            ' Slot 48 is one of the last three chances before RowNumber falls back to the caller's
            ' value.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T48.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo48, "SettingsF4T48.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 48) = False Then
                        RowNumber = 48
                        AddMainStartup = False
                        MainStartup.ControllerExists48 = True
                        MainStartup.ControlMain48.Name = "ControlMain48"
                    End If
                Else
                    ' No SettingsF4T48.XML, so slot 48 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T47.XML.
                    RowNumber = 48
                    AddMainStartup = False
                    MainStartup.ControllerExists48 = True
                End If
            End If
            ' If slot 49 is passed by, only slot 50 remains, and SetupInfoTemp holds the slot-49
            ' read.
            If AddMainStartup = True Then
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T49.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo49, "SettingsF4T49.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 49) = False Then
                        RowNumber = 49
                        AddMainStartup = False
                        MainStartup.ControllerExists49 = True
                        MainStartup.ControlMain49.Name = "ControlMain49"
                    End If
                Else
                    ' No SettingsF4T49.XML, so slot 49 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T48.XML.
                    RowNumber = 49
                    AddMainStartup = False
                    MainStartup.ControllerExists49 = True
                End If
            End If
            ' Last slot. If it is also taken, RowNumber keeps the caller's value and the grouping
            ' below uses it.
            If AddMainStartup = True Then
                ' If this file exists and Formatch returns True, no slot is claimed, RowNumber
                ' keeps the caller's value and SetupInfoTemp holds the slot-50 read.
                If System.IO.File.Exists(CheckF4 & "\SettingsF4T50.XML") Then
                    SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo50, "SettingsF4T50.XML")
                    If CheckComArray.Formatch(SetupInfoTemp, 50) = False Then
                        RowNumber = 50
                        AddMainStartup = False
                        MainStartup.ControllerExists50 = True
                        MainStartup.ControlMain50.Name = "ControlMain50"
                    End If
                Else
                    ' No SettingsF4T50.XML, so slot 50 is claimed, with SetupInfoTemp holding what
                    ' ReadFile returned for SettingsF4T49.XML.
                    RowNumber = 50
                    AddMainStartup = False
                    MainStartup.ControllerExists50 = True
                End If
            End If
            ' SelectForm.Used runs here before F4tNumber, ComType, ComPort and ComPortNumber are
            ' updated for this add.
            SelectForm.Used(RowNumber.ToString, Main1, myAXARCtrl, SetupInfoTemp, Control1, Alarm1, Alarm2, FileName, Tune1, DataLogSetup1, Limit1, ViewData1, Profile1, SetupEdit1, F4SetupEdit1, SoftAlarms1, ProfileEdit1, SetupGraph1, PMSetupEdit1, DataLogSettings1, Variables1, Analog1, Database1, ReportMgr1, Tolerance1, PidSets1)
            ' Records the chosen slot, for example 3 when slots 1 and 2 are taken.
            SetupInfoTemp.F4tNumber = RowNumber
            ' The MCT4Setup form's ModbusRTUCkBx selects the serial path. Otherwise its IPLabel
            ' drives the Ethernet path.
            If Setup.ModbusRTUCkBx.Checked = True Then
                ' "COM5" becomes "5". A null SelectedItem throws into the Catch.
                PortName = Setup.PortCmboBx.SelectedItem.ToString.Replace("COM", "")
                ' ComType is set True only here. An Ethernet add keeps whatever value
                ' SetupInfoTemp already had.
                SetupInfoTemp.ComType = True
                ' PortCheck receives the digits only, for example "5" for "COM5", and its Integer
                ' result picks the port number.
                NewNumber = Duplicate.PortCheck(PortName)
                ' A nonzero PortCheck result is taken as the port number; 0 falls back to the slot
                ' number.
                If NewNumber Then
                    ' Example: PortCheck("5") returning 3 sets ComPortNumber to 3, unless the
                    ' control name's digits replace it below.
                    SetupInfoTemp.ComPortNumber = NewNumber
                Else
                    ' A PortCheck result of 0 falls back to the slot, for example 9 when slot 9
                    ' was claimed.
                    SetupInfoTemp.ComPortNumber = RowNumber
                End If
                ' Only the port digits are stored, without the "COM" prefix.
                SetupInfoTemp.ComPort = PortName
                ' After this, the label is empty, so a later Ethernet add from the same form skips
                ' IPCheck until an address is entered again.
                Setup.IPLabel.Text = ""
            Else
                ' An empty label leaves ComPortNumber unchanged and does not touch ComType or
                ' ComPort.
                If Setup.IPLabel.Text <> "" Then
                    ' Only the fourth dot-separated part of the label goes to IPCheck. Fewer than
                    ' four parts throws into the Catch.
                    NewNumber = Duplicate.IPCheck(Setup.IPLabel.Text.Split(".")(3))
                    ' Same nonzero test as the serial path: any nonzero IPCheck result, negative
                    ' included, becomes the port number.
                    If NewNumber Then
                        ' Example: label "a.b.c.30" with IPCheck("30") returning 4 sets
                        ' ComPortNumber to 4.
                        SetupInfoTemp.ComPortNumber = NewNumber
                    Else
                        ' IPCheck returning 0 leaves the slot number as the port number.
                        SetupInfoTemp.ComPortNumber = RowNumber
                    End If
                End If

            End If
            ' Runs again now that the slot's port fields are set; the order of the two calls
            ' decides what each one sees.
            SelectForm.Used(RowNumber.ToString, Main1, myAXARCtrl, SetupInfoTemp, Control1, Alarm1, Alarm2, FileName, Tune1, DataLogSetup1, Limit1, ViewData1, Profile1, SetupEdit1, F4SetupEdit1, SoftAlarms1, ProfileEdit1, SetupGraph1, PMSetupEdit1, DataLogSettings1, Variables1, Analog1, Database1, ReportMgr1, Tolerance1, PidSets1)
            ' With no digit in the control's name, T stays 0, no case matches and no group list
            ' changes.
            Dim T As Integer = 0
            ' The name is read after both SelectForm.Used calls. \d in .NET also matches non-ASCII
            ' decimal digits, which Integer.Parse does not accept, so such a name throws into the
            ' Catch. Leading zeros vanish in the parse, so "AxMbaxp007" gives 7.
            If Regex.IsMatch(myAXARCtrl.Name, "\d") Then
                ' Digits are joined, so "AxMbaxp2" gives 2 and "x1y4" gives 14. An overflowing
                ' number throws into the Catch.
                T = Integer.Parse(Regex.Replace(myAXARCtrl.Name, "[^\d]", ""))
                ' Overwrites the port number chosen from PortCheck or IPCheck whenever the name
                ' contains a digit.
                SetupInfoTemp.ComPortNumber = T
            End If
            ' SerialComNumber is the scan index for whichever group list T selects, and it is not
            ' read after the loops.
            Dim SerialComNumber As Integer = 0

            ' Adds RowNumber once to ComPortArrayT at its first 0 entry, then copies the list into
            ' SetupInfoTemp.
            Select Case T
                ' Example: a control named "AxMbaxp1" leads here, while "AxMbaxp12" gives T 12.
                Case 1
                    ' Group 1's most recent slot is recorded even when the slot is already in the
                    ' list.
                    MainStartup.LastSerialComs1 = RowNumber
                    ' The For statement sets the index to 0 again, so the scan starts at the first
                    ' entry either way.
                    SerialComNumber = 0
                    ' Stops at an existing RowNumber or at the first 0. A full list with no match
                    ' stays as it is.
                    For SerialComNumber = 0 To MainStartup.ComPortArray1.Length - 1
                        ' A RowNumber of 0, possible only when no slot was free and the caller
                        ' passed 0, matches the first 0 entry here, and nothing is written.
                        If MainStartup.ComPortArray1(SerialComNumber) = RowNumber Then Exit For
                        ' Example: {4, 0, 0} with RowNumber 6 writes 6 at index 1, giving {4, 6,
                        ' 0}.
                        If MainStartup.ComPortArray1(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray1(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' SetupInfoTemp.ComPortArray receives a copy of the values, limited to its own
                    ' length. A shorter MainStartup list throws into the Catch.
                    Array.Copy(MainStartup.ComPortArray1, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 2: LastSerialComs2 becomes RowNumber even when RowNumber is already in
                ' ComPortArray2.
                Case 2
                    MainStartup.LastSerialComs2 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray2.Length - 1
                        If MainStartup.ComPortArray2(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray2(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray2(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' The copy overwrites SetupInfoTemp.ComPortArray from index 0 for its full
                    ' length, replacing any entries it held before.
                    Array.Copy(MainStartup.ComPortArray2, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 3 repeats the steps of the first two groups: record the last slot, add
                ' once, copy.
                Case 3
                    MainStartup.LastSerialComs3 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray3.Length - 1
                        If MainStartup.ComPortArray3(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray3(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray3(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray3, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

                ' Example: T 4, RowNumber 11 and ComPortArray4 {1, 0} give {1, 11}, and
                ' LastSerialComs4 is 11.
                Case 4
                    MainStartup.LastSerialComs4 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray4.Length - 1
                        If MainStartup.ComPortArray4(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray4(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray4(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray4, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 5 is the last one handled without a ControllerExists flag.
                Case 5
                    MainStartup.LastSerialComs5 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray5.Length - 1
                        If MainStartup.ComPortArray5(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray5(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray5(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray5, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' From here on, each case also marks ControllerExists for the group number T,
                ' which may differ from RowNumber.
                Case 6
                    ' Reads MainStartup.F4T6 into a local before the group-6 flag is set.
                    Dim F4T6 = MainStartup.F4T6
                    ' Example: control digits 6 with RowNumber 2. Slot 2's flag was set by the
                    ' search, and ControllerExists6 is set here as well.
                    MainStartup.ControllerExists6 = True
                    MainStartup.LastSerialComs6 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray6.Length - 1
                        If MainStartup.ComPortArray6(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray6(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray6(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray6, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 7: the flag is set before the scan, so it stays True if the scan or the
                ' copy throws.
                Case 7
                    Dim F4T7 = MainStartup.F4T7
                    MainStartup.ControllerExists7 = True
                    MainStartup.LastSerialComs7 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray7.Length - 1
                        If MainStartup.ComPortArray7(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray7(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray7(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray7, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 8 and RowNumber 20 into {3, 20, 0}. The scan stops at index 1 and the
                ' list is unchanged.
                Case 8
                    Dim F4T8 = MainStartup.F4T8
                    MainStartup.ControllerExists8 = True
                    MainStartup.LastSerialComs8 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray8.Length - 1
                        If MainStartup.ComPortArray8(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray8(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray8(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray8, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 9
                    Dim F4T9 = MainStartup.F4T9
                    MainStartup.ControllerExists9 = True
                    MainStartup.LastSerialComs9 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray10.Length - 1
                        If MainStartup.ComPortArray9(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray9(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray9(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray9, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 10: reached for a name such as "AxMbaxp10", whose digits join to 10.
                Case 10
                    Dim F4T10 = MainStartup.F4T10
                    MainStartup.ControllerExists10 = True
                    MainStartup.LastSerialComs10 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray10.Length - 1
                        If MainStartup.ComPortArray10(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray10(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray10(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray10, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 11 with {0, 0, 0} and RowNumber 4 gives {4, 0, 0}.
                Case 11
                    Dim F4T11 = MainStartup.F4T11
                    MainStartup.ControllerExists11 = True
                    MainStartup.LastSerialComs11 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray11.Length - 1
                        If MainStartup.ComPortArray11(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray11(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray11(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray11, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 12: a slot already present before the first 0 is not added again.
                Case 12
                    Dim F4T12 = MainStartup.F4T12
                    MainStartup.ControllerExists12 = True
                    MainStartup.LastSerialComs12 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray12.Length - 1
                        If MainStartup.ComPortArray12(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray12(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray12(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray12, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 13
                    Dim F4T13 = MainStartup.F4T13
                    MainStartup.ControllerExists13 = True
                    MainStartup.LastSerialComs13 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray13.Length - 1
                        If MainStartup.ComPortArray13(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray13(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray13(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray13, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 14: when T equals RowNumber, the flag set here is the same one the search
                ' set.
                Case 14
                    Dim F4T14 = MainStartup.F4T14
                    MainStartup.ControllerExists14 = True
                    MainStartup.LastSerialComs14 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray14.Length - 1
                        If MainStartup.ComPortArray14(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray14(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray14(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray14, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 15
                    Dim F4T15 = MainStartup.F4T15
                    MainStartup.ControllerExists15 = True
                    MainStartup.LastSerialComs15 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray15.Length - 1
                        If MainStartup.ComPortArray15(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray15(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray15(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray15, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: a full ComPortArray16 {1, 2, 3, 4} with RowNumber 9 changes nothing,
                ' and the copy carries {1, 2, 3, 4}.
                Case 16
                    Dim F4T16 = MainStartup.F4T16
                    MainStartup.ControllerExists16 = True
                    MainStartup.LastSerialComs16 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray16.Length - 1
                        If MainStartup.ComPortArray16(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray16(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray16(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray16, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 17
                    Dim F4T17 = MainStartup.F4T17
                    MainStartup.ControllerExists17 = True
                    MainStartup.LastSerialComs17 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray17.Length - 1
                        If MainStartup.ComPortArray17(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray17(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray17(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray17, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 18
                    Dim F4T18 = MainStartup.F4T18
                    MainStartup.ControllerExists18 = True
                    MainStartup.LastSerialComs18 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray18.Length - 1
                        If MainStartup.ComPortArray18(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray18(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray18(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray18, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 19 and RowNumber 19 into {19, 0} leaves the list as it is.
                Case 19
                    Dim F4T19 = MainStartup.F4T19
                    MainStartup.ControllerExists19 = True
                    MainStartup.LastSerialComs19 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray19.Length - 1
                        If MainStartup.ComPortArray19(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray19(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray19(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray19, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 20
                    Dim F4T20 = MainStartup.F4T20
                    MainStartup.ControllerExists20 = True
                    MainStartup.LastSerialComs20 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray20.Length - 1
                        If MainStartup.ComPortArray20(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray20(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray20(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray20, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 21
                    Dim F4T21 = MainStartup.F4T21
                    MainStartup.ControllerExists21 = True
                    MainStartup.LastSerialComs21 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray21.Length - 1
                        If MainStartup.ComPortArray21(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray21(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray21(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray21, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 22: both tests leave the loop at the first hit, so at most one entry is
                ' written.
                Case 22
                    Dim F4T22 = MainStartup.F4T22
                    MainStartup.ControllerExists22 = True
                    MainStartup.LastSerialComs22 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray22.Length - 1
                        If MainStartup.ComPortArray22(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray22(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray22(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray22, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: {0, 5} with RowNumber 5 writes 5 at index 0, giving {5, 5}, because the
                ' 0 comes first.
                Case 23
                    Dim F4T23 = MainStartup.F4T23
                    MainStartup.ControllerExists23 = True
                    MainStartup.LastSerialComs23 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray23.Length - 1
                        If MainStartup.ComPortArray23(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray23(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray23(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray23, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 24
                    Dim F4T24 = MainStartup.F4T24
                    MainStartup.ControllerExists24 = True
                    MainStartup.LastSerialComs24 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray24.Length - 1
                        If MainStartup.ComPortArray24(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray24(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray24(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray24, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 25
                    Dim F4T25 = MainStartup.F4T25
                    MainStartup.ControllerExists25 = True
                    MainStartup.LastSerialComs25 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray25.Length - 1
                        If MainStartup.ComPortArray25(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray25(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray25(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray25, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 26: the flag follows T, and LastSerialComs26 records the slot RowNumber.
                Case 26
                    Dim F4T26 = MainStartup.F4T26
                    MainStartup.ControllerExists26 = True
                    MainStartup.LastSerialComs26 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray26.Length - 1
                        If MainStartup.ComPortArray26(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray26(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray26(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray26, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 27 and RowNumber 40 into {12, 0} give {12, 40}.
                Case 27
                    Dim F4T27 = MainStartup.F4T27
                    MainStartup.ControllerExists27 = True
                    MainStartup.LastSerialComs27 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray27.Length - 1
                        If MainStartup.ComPortArray27(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray27(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray27(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray27, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 28
                    Dim F4T28 = MainStartup.F4T28
                    MainStartup.ControllerExists28 = True
                    MainStartup.LastSerialComs28 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray28.Length - 1
                        If MainStartup.ComPortArray28(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray28(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray28(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray28, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 29
                    Dim F4T29 = MainStartup.F4T29
                    MainStartup.ControllerExists29 = True
                    MainStartup.LastSerialComs29 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray29.Length - 1
                        If MainStartup.ComPortArray29(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray29(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray29(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray29, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 30: reached by names whose digits join to 30.
                Case 30
                    Dim F4T30 = MainStartup.F4T30
                    MainStartup.ControllerExists30 = True
                    MainStartup.LastSerialComs30 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray30.Length - 1
                        If MainStartup.ComPortArray30(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray30(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray30(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray30, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 31
                    Dim F4T31 = MainStartup.F4T31
                    MainStartup.ControllerExists31 = True
                    MainStartup.LastSerialComs31 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray31.Length - 1
                        If MainStartup.ComPortArray31(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray31(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray31(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray31, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 32
                    Dim F4T32 = MainStartup.F4T32
                    MainStartup.ControllerExists32 = True
                    MainStartup.LastSerialComs32 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray32.Length - 1
                        If MainStartup.ComPortArray32(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray32(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray32(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray32, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 33: the copy still runs when RowNumber was already listed.
                Case 33
                    Dim F4T33 = MainStartup.F4T33
                    MainStartup.ControllerExists33 = True
                    MainStartup.LastSerialComs33 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray33.Length - 1
                        If MainStartup.ComPortArray33(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray33(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray33(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray33, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 34
                    Dim F4T34 = MainStartup.F4T34
                    MainStartup.ControllerExists34 = True
                    MainStartup.LastSerialComs34 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray34.Length - 1
                        If MainStartup.ComPortArray34(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray34(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray34(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray34, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 35
                    Dim F4T35 = MainStartup.F4T35
                    MainStartup.ControllerExists35 = True
                    MainStartup.LastSerialComs35 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray35.Length - 1
                        If MainStartup.ComPortArray35(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray35(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray35(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray35, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 36: the entry written is the lowest-index 0 in ComPortArray36.
                Case 36
                    Dim F4T36 = MainStartup.F4T36
                    MainStartup.ControllerExists36 = True
                    MainStartup.LastSerialComs36 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray36.Length - 1
                        If MainStartup.ComPortArray36(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray36(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray36(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray36, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 37
                    Dim F4T37 = MainStartup.F4T37
                    MainStartup.ControllerExists37 = True
                    MainStartup.LastSerialComs37 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray37.Length - 1
                        If MainStartup.ComPortArray37(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray37(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray37(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray37, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 38
                    Dim F4T38 = MainStartup.F4T38
                    MainStartup.ControllerExists38 = True
                    MainStartup.LastSerialComs38 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray38.Length - 1
                        If MainStartup.ComPortArray38(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray38(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray38(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray38, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 39: the flag and last slot are set whether or not the list had room.
                Case 39
                    Dim F4T39 = MainStartup.F4T39
                    MainStartup.ControllerExists39 = True
                    MainStartup.LastSerialComs39 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray39.Length - 1
                        If MainStartup.ComPortArray39(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray39(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray39(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray39, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 40
                    Dim F4T40 = MainStartup.F4T40
                    MainStartup.ControllerExists40 = True
                    MainStartup.LastSerialComs40 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray40.Length - 1
                        If MainStartup.ComPortArray40(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray40(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray40(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray40, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 41
                    Dim F4T41 = MainStartup.F4T41
                    MainStartup.ControllerExists41 = True
                    MainStartup.LastSerialComs41 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray41.Length - 1
                        If MainStartup.ComPortArray41(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray41(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray41(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray41, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Example: T 42 and RowNumber 8 into a full {1, 2} change nothing.
                Case 42
                    Dim F4T42 = MainStartup.F4T42
                    MainStartup.ControllerExists42 = True
                    MainStartup.LastSerialComs42 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray42.Length - 1
                        If MainStartup.ComPortArray42(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray42(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray42(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray42, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 43
                    Dim F4T43 = MainStartup.F4T43
                    MainStartup.ControllerExists43 = True
                    MainStartup.LastSerialComs43 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray43.Length - 1
                        If MainStartup.ComPortArray43(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray43(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray43(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray43, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 44
                    Dim F4T44 = MainStartup.F4T44
                    MainStartup.ControllerExists44 = True
                    MainStartup.LastSerialComs44 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray44.Length - 1
                        If MainStartup.ComPortArray44(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray44(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray44(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray44, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 45: an exception from Length or Array.Copy ends the sub through the Catch.
                Case 45
                    Dim F4T45 = MainStartup.F4T45
                    MainStartup.ControllerExists45 = True
                    MainStartup.LastSerialComs45 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray45.Length - 1
                        If MainStartup.ComPortArray45(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray45(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray45(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray45, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 46 sets ControllerExists46 first, like its neighbours.
                Case 46
                    MainStartup.ControllerExists46 = True
                    MainStartup.LastSerialComs46 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray46.Length - 1
                        If MainStartup.ComPortArray46(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray46(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray46(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray46, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 47
                    Dim F4T47 = MainStartup.F4T47
                    MainStartup.ControllerExists47 = True
                    MainStartup.LastSerialComs47 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray47.Length - 1
                        If MainStartup.ComPortArray47(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray47(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray47(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray47, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                Case 48
                    Dim F4T48 = MainStartup.F4T48
                    MainStartup.ControllerExists48 = True
                    MainStartup.LastSerialComs48 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray48.Length - 1
                        If MainStartup.ComPortArray48(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray48(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray48(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray48, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 49: the same add-once scan and copy as the other groups.
                Case 49
                    Dim F4T49 = MainStartup.F4T49
                    MainStartup.ControllerExists49 = True
                    MainStartup.LastSerialComs49 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray49.Length - 1
                        If MainStartup.ComPortArray49(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray49(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray49(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    Array.Copy(MainStartup.ComPortArray49, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' Group 50 is the highest group with a case. Larger joined digits fall through
                ' with no change.
                Case 50
                    Dim F4T50 = MainStartup.F4T50
                    MainStartup.ControllerExists50 = True
                    MainStartup.LastSerialComs50 = RowNumber
                    SerialComNumber = 0
                    For SerialComNumber = 0 To MainStartup.ComPortArray50.Length - 1
                        If MainStartup.ComPortArray50(SerialComNumber) = RowNumber Then Exit For
                        If MainStartup.ComPortArray50(SerialComNumber) = 0 Then
                            MainStartup.ComPortArray50(SerialComNumber) = RowNumber
                            Exit For
                        End If
                    Next
                    ' After this copy the sub returns with SetupInfoTemp carrying F4tNumber, the
                    ' port fields and group 50's list.
                    Array.Copy(MainStartup.ComPortArray50, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            End Select

        Catch ex As Exception
            ' MessageBox.Show waits until the box is dismissed. The sub then returns normally with
            ' any flags, names, IPLabel text and ByRef values already changed left as they are.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
