' Copies a controller setup between the SetupEdit form, a SetupInfo record and the main forms, in
' two public passes. Init reads SetupEdit's loop buttons, text boxes and labels into SetupInfo:
' zones are first reset, then filled by the layout chosen from F4TConfig, and then PV names and
' numbers, loop and unit values, and digital inputs are layered on top in that order, so later
' steps can overwrite earlier ones. SaveAdresses runs the other way: it takes a filled SetupInfo,
' shows or hides controls, chart series, menu items and alarm boxes across the other forms, and
' then reads the temperature units over comPort. Most member access uses reflection with composed
' names such as ZoneButton{n} or LPBtn{n}, so a renamed member is not caught at build time. Nearly
' every method wraps its work in a Try with an empty Catch, so a failure ends that method's
' remaining steps without any report.
Imports System.Reflection


''' <summary>
''' Holds only Shared members and keeps no state of its own; all state lives in the forms and the
''' SetupInfo passed in.
''' </summary>
Public Class SetupEditExit

    ''' <summary>
    ''' Runs its five steps in order, and a later step may replace what an earlier one stored. For
    ''' example, ZoneName1 set by the layout in step 2 is replaced in step 3 when SPLbl1 reports the
    ''' connection and LPBtn1 reads "YES".
    ''' </summary>
    Public Shared Sub Init(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit)
        Try
            ' The exception raised here lands in Init's own empty Catch, so a Nothing argument
            ' leaves setupInfoTemp unchanged and the caller sees no error.
            If setupInfoTemp Is Nothing Or controlMain Is Nothing Or setupEdit Is Nothing Then
                Throw New ArgumentNullException("Init parameters cannot be null.")
            End If

            ' Step 1: Initialize Zone Loop Combo Boxes
            InitializeZoneComboBoxes(setupInfoTemp)

            ' Step 2: Configure Zones based on F4T Config
            ConfigureZones(setupInfoTemp, controlMain, setupEdit)

            ' Step 3: Configure PV Assignments
            ConfigurePVAssignments(setupInfoTemp, controlMain, setupEdit)

            ' Step 4: Save Loop and Profile Units
            SaveLoopAndProfileUnits(setupInfoTemp, controlMain, setupEdit)

            ' Step 5: Save Digital Inputs
            SaveDigitalInputs(setupInfoTemp, setupEdit)

        Catch ex As Exception
        End Try
    End Sub

    ' Helper method to set zone properties
    Private Shared Sub InitializeZoneComboBoxes(setupInfoTemp As SetupInfo)
        ' Every zone combo starts at 99, the same value SetZoneProperties writes for any zone set
        ' to "NO". If F4TConfig matches no layout in ConfigureZones, these 99s are the only change
        ' to the zones.
        setupInfoTemp.ZoneLoopComboBox1 = 99
        setupInfoTemp.ZoneLoopComboBox2 = 99
        setupInfoTemp.ZoneLoopComboBox3 = 99
        setupInfoTemp.ZoneLoopComboBox4 = 99
        setupInfoTemp.ZoneLoopComboBox5 = 99
        setupInfoTemp.ZoneLoopComboBox6 = 99
    End Sub

    ''' <summary>
    ''' Maps F4TConfig, taken as a string, to one layout routine. "0" and "5" clear all zones, "1"
    ''' to "4" are plain control loops, "6" and "A" are one or two cascades alone, and "7" to "9",
    ''' "B" and "C" mix cascades with control loops. The lambdas only capture the arguments, so only
    ''' the selected entry actually runs.
    ''' </summary>
    Private Shared Sub ConfigureZones(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit)
        Dim configActions As New Dictionary(Of String, Action) From {
            {"0", Sub() ConfigureNoLoops(setupInfoTemp, controlMain)},
            {"1", Sub() ConfigureControlLoops(setupInfoTemp, setupEdit, 1, {0}, {})},
            {"2", Sub() ConfigureControlLoops(setupInfoTemp, setupEdit, 2, {0, 1}, {})},
            {"3", Sub() ConfigureControlLoops(setupInfoTemp, setupEdit, 3, {0, 1, 2}, {})},
            {"4", Sub() ConfigureControlLoops(setupInfoTemp, setupEdit, 4, {0, 1, 2, 3}, {})},
            {"5", Sub() ConfigureNoLoops(setupInfoTemp, controlMain)},
            {"6", Sub() ConfigureCascadeLoop(setupInfoTemp, controlMain, setupEdit, 1, False)},
            {"7", Sub() ConfigureCascadeAndControl(setupInfoTemp, controlMain, setupEdit, 1, {0})},
            {"8", Sub() ConfigureCascadeAndControl(setupInfoTemp, controlMain, setupEdit, 1, {0, 1})},
            {"9", Sub() ConfigureCascadeAndControl(setupInfoTemp, controlMain, setupEdit, 1, {0, 1, 2})},
            {"A", Sub() ConfigureCascadeLoop(setupInfoTemp, controlMain, setupEdit, 2, True)},
            {"B", Sub() ConfigureCascadeAndControl(setupInfoTemp, controlMain, setupEdit, 2, {0})},
            {"C", Sub() ConfigureCascadeAndControl(setupInfoTemp, controlMain, setupEdit, 2, {0, 1})}
        }
        ' The dictionary uses the default case-sensitive comparer, so "a" does not select the "A"
        ' layout. Any unmatched value leaves zone buttons and names as they were and the combos at
        ' 99.
        If configActions.ContainsKey(CStr(setupInfoTemp.F4TConfig)) Then
            configActions(CStr(setupInfoTemp.F4TConfig)).Invoke()
        End If
    End Sub
    ''' <summary>
    ''' Sets all six zones to "NO" with 99 and clears both cascade flags on controlMain and
    ''' setupInfoTemp alike, so the two copies agree. Names are passed empty, so each ZoneName keeps
    ''' the value it held before.
    ''' </summary>
    Private Shared Sub ConfigureNoLoops(setupInfoTemp As SetupInfo, controlMain As Main1)
        For i As Integer = 1 To 6
            SetZoneProperties(setupInfoTemp, i, "NO", 99, "")
        Next
        controlMain.Cascade1Used = False
        controlMain.Cascade2Used = False
        setupInfoTemp.CascadeUsed1 = False
        setupInfoTemp.CascadeUsed2 = False
    End Sub

    ''' <summary>
    ''' Zone i is live only when i is at most loopCount and i-1 appears in loopIndices; its combo
    ''' value becomes i-1 and its name comes from CntrlTxBx{i}. For config "2", zones 1 and 2 follow
    ''' LPBtn1 and LPBtn2, getting combo 0 and 1 when "YES", and zones 3 to 6 become "NO" with 99.
    ''' </summary>
    Private Shared Sub ConfigureControlLoops(setupInfoTemp As SetupInfo, setupEdit As SetupEdit, loopCount As Integer, loopIndices As Integer(), cascadeIndices As Integer())
        For i As Integer = 1 To 6
            If i <= loopCount AndAlso Array.IndexOf(loopIndices, i - 1) >= 0 Then
                ' GetControlButtonText returns Nothing when the button cannot be read. VB compares
                ' Nothing as an empty string, so such a zone takes the "NO" branch.
                If GetControlButtonText(setupEdit, i) = "YES" Then
                    SetZoneProperties(setupInfoTemp, i, "YES", i - 1, GetControlTextBox(setupEdit, i))
                Else
                    SetZoneProperties(setupInfoTemp, i, "NO", 99, "")
                End If
            Else
                SetZoneProperties(setupInfoTemp, i, "NO", 99, "")
            End If
        Next
        ' Only setupInfoTemp's cascade flags are cleared here, and controlMain's Cascade1Used and
        ' Cascade2Used stay as they were. SaveAdresses later copies these setupInfoTemp values
        ' onto controlMain.
        setupInfoTemp.CascadeUsed1 = False
        setupInfoTemp.CascadeUsed2 = False
    End Sub

    ''' <summary>
    ''' Cascade 1 uses zones 1 and 2: the outer loop takes its name from CntrlTxBx1 with combo 4,
    ''' and the inner loop takes InnerTxBx1 with combo 5. Cascade 2 uses zones 3 and 4 with combo 6
    ''' and 7. Zones 5 and 6 are always cleared here, so ConfigureCascadeAndControl calls this first
    ''' and writes its control loops afterwards.
    ''' </summary>
    Private Shared Sub ConfigureCascadeLoop(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit, cascadeCount As Integer, includeSecondCascade As Boolean)
        If setupEdit.LPBtn1.Text = "YES" Then
            SetZoneProperties(setupInfoTemp, 1, "YES", 4, setupEdit.CntrlTxBx1.Text)
            SetZoneProperties(setupInfoTemp, 2, "YES", 5, setupEdit.InnerTxBx1.Text)
            setupInfoTemp.CASInnerName1 = setupEdit.InnerTxBx1.Text
            controlMain.Cascade1Used = True
            setupInfoTemp.CascadeUsed1 = True
        Else
            ' On "NO" the text box names are still written, so the zone keeps the operator's text
            ' while flagged unused. CASInnerName1 is left untouched in this case.
            SetZoneProperties(setupInfoTemp, 1, "NO", 99, setupEdit.CntrlTxBx1.Text)
            SetZoneProperties(setupInfoTemp, 2, "NO", 99, setupEdit.InnerTxBx1.Text)
            controlMain.Cascade1Used = False
            setupInfoTemp.CascadeUsed1 = False
        End If

        ' With includeSecondCascade False, zones 3 and 4 are forced to "NO" whatever LPBtn2 shows,
        ' and Cascade2Used is cleared on both objects.
        If includeSecondCascade AndAlso setupEdit.LPBtn2.Text = "YES" Then
            SetZoneProperties(setupInfoTemp, 3, "YES", 6, setupEdit.CntrlTxBx2.Text)
            SetZoneProperties(setupInfoTemp, 4, "YES", 7, setupEdit.InnerTxBx2.Text)
            setupInfoTemp.CASInnerName2 = setupEdit.InnerTxBx2.Text
            controlMain.Cascade2Used = True
            setupInfoTemp.CascadeUsed2 = True
        Else
            SetZoneProperties(setupInfoTemp, 3, "NO", 99, setupEdit.CntrlTxBx2.Text)
            SetZoneProperties(setupInfoTemp, 4, "NO", 99, setupEdit.InnerTxBx2.Text)
            controlMain.Cascade2Used = False
            setupInfoTemp.CascadeUsed2 = False
        End If

        ' Set Zones 5 and 6 to "NO"
        SetZoneProperties(setupInfoTemp, 5, "NO", 99, "")
        ' Both trailing zones are cleared with empty names, so their ZoneName values survive and
        ' can be overwritten by the control-loop placement that follows.
        SetZoneProperties(setupInfoTemp, 6, "NO", 99, "")
    End Sub

    ''' <summary>
    ''' Lays out the cascade or cascades first, then places each control loop after them. With one
    ''' cascade, entry i goes to zone 3+i and reads LPBtn{i+2}; with two, it goes to zone 5+i and
    ''' reads LPBtn{i+3}. For config "8" ({0, 1}), zone 3 follows LPBtn2 with combo 0, zone 4
    ''' follows LPBtn3 with combo 1, and zones 5 and 6 are cleared. For config "C", zones 5 and 6
    ''' follow LPBtn3 and LPBtn4.
    ''' </summary>
    Private Shared Sub ConfigureCascadeAndControl(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit, cascadeCount As Integer, controlLoopIndices As Integer())
        Try
            ' Configure the cascade loop
            ConfigureCascadeLoop(setupInfoTemp, controlMain, setupEdit, cascadeCount, cascadeCount = 2)

            ' zoneOffset is the first zone after the cascades: 3 after one cascade's two zones,
            ' and 5 after two cascades' four zones.
            Dim zoneOffset As Integer = If(cascadeCount = 1, 3, 5)

            For Each i In controlLoopIndices
                Dim controlLoopIndex As Integer
                If cascadeCount = 1 Then
                    controlLoopIndex = i + 2 ' For cascade 1, control loops start at index 2
                Else
                    controlLoopIndex = i + 3 ' For cascade 2, control loops start at index 3
                End If

                ' With cascadeCount 1 and i = 2 (config "9"), zoneIndex is 5 and controlLoopIndex
                ' is 4, so zone 5 follows LPBtn4 and gets combo value 2.
                Dim zoneIndex As Integer = zoneOffset + i

                ' Ensure zoneIndex does not exceed 6
                If zoneIndex <= 6 AndAlso controlLoopIndex <= 4 Then
                    ' Each Case reads LPBtn{n} and CntrlTxBx{n} for the same n and also writes
                    ' "YES" or "NO" into setupInfoTemp's Loop{n}. SaveLoopAndProfileUnits replaces
                    ' that Loop value again in Init's step 4. The combo value written is the
                    ' position i in controlLoopIndices, not n.
                    Select Case controlLoopIndex
                        Case 1
                            Dim propertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty("Loop1", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                            If propertyInfo IsNot Nothing Then
                                Dim buttonText As String = GetControlButtonText(setupEdit, 1)
                                Dim cntrlTextBoxText As String = GetControlTextBox(setupEdit, 1)
                                If buttonText = "YES" Then
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "YES", i, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "YES")
                                Else
                                    ' A loop set to "NO" still stores its CntrlTxBx text as the
                                    ' zone name, which matches how ConfigureCascadeLoop treats an
                                    ' unused cascade.
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "NO", 99, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "NO")
                                End If
                            End If
                        Case 2
                            Dim propertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty("Loop2", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                            If propertyInfo IsNot Nothing Then
                                Dim buttonText As String = GetControlButtonText(setupEdit, 2)
                                Dim cntrlTextBoxText As String = GetControlTextBox(setupEdit, 2)
                                If buttonText = "YES" Then
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "YES", i, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "YES")
                                Else
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "NO", 99, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "NO")
                                End If
                            End If
                        Case 3
                            Dim propertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty("Loop3", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                            If propertyInfo IsNot Nothing Then
                                Dim buttonText As String = GetControlButtonText(setupEdit, 3)
                                Dim cntrlTextBoxText As String = GetControlTextBox(setupEdit, 3)
                                If buttonText = "YES" Then
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "YES", i, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "YES")
                                Else
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "NO", 99, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "NO")
                                End If
                            End If
                        Case 4
                            Dim propertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty("Loop4", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                            If propertyInfo IsNot Nothing Then
                                Dim buttonText As String = GetControlButtonText(setupEdit, 4)
                                Dim cntrlTextBoxText As String = GetControlTextBox(setupEdit, 4)
                                If buttonText = "YES" Then
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "YES", i, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "YES")
                                Else
                                    SetZoneProperties(setupInfoTemp, zoneIndex, "NO", 99, cntrlTextBoxText)
                                    propertyInfo.SetValue(setupInfoTemp, "NO")
                                End If
                            End If
                    End Select
                End If
            Next

            ' Set remaining zones to "NO"
            For i As Integer = zoneOffset + controlLoopIndices.Length To 6
                ' Clears the zones from zoneOffset plus the loop count up to 6. For config "C"
                ' that start is 7, so the loop runs zero times. The empty names keep the existing
                ' ZoneName values.
                SetZoneProperties(setupInfoTemp, i, "NO", 99, "")
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes ZoneButton{n}, ZoneLoopComboBox{n} and, for a non-empty name, ZoneName{n} through
    ''' reflection, so zoneNumber must match public SetupInfo properties of those names. GetProperty
    ''' without flags sees only public members. When a property is not found it returns Nothing,
    ''' SetValue then throws, and the calling layout stops at that zone.
    ''' </summary>
    Private Shared Sub SetZoneProperties(setupInfoTemp As SetupInfo, zoneNumber As Integer, buttonValue As String, comboBoxValue As Integer, name As String)
        setupInfoTemp.GetType().GetProperty($"ZoneButton{zoneNumber}").SetValue(setupInfoTemp, buttonValue)
        setupInfoTemp.GetType().GetProperty($"ZoneLoopComboBox{zoneNumber}").SetValue(setupInfoTemp, comboBoxValue)
        ' An empty name means "keep the current name"; this is how the "NO" calls that pass ""
        ' avoid wiping ZoneName.
        If Not String.IsNullOrEmpty(name) Then
            setupInfoTemp.GetType().GetProperty($"ZoneName{zoneNumber}").SetValue(setupInfoTemp, name)
        End If
    End Sub

    ''' <summary>
    ''' Returns the Text of setupEdit's LPBtn1 to LPBtn4. It returns Nothing when setupEdit is
    ''' Nothing, index is outside 1 to 4, no such property is found, the property does not hold a
    ''' Button, or reading it throws. Callers compare the result with "YES", so Nothing behaves as
    ''' not enabled.
    ''' </summary>
    Private Shared Function GetControlButtonText(setupEdit As SetupEdit, index As Integer) As String
        ' Use Reflection to get the button control dynamically
        If setupEdit Is Nothing Then Return Nothing
        If index < 1 OrElse index > 4 Then Return Nothing

        Try
            ' Assuming the button naming convention follows a pattern like "LPBtn{index}"
            Dim buttonPropertyInfo As PropertyInfo = setupEdit.GetType().GetProperty($"LPBtn{index}", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If buttonPropertyInfo IsNot Nothing Then
                Dim button As Object = buttonPropertyInfo.GetValue(setupEdit)
                If button IsNot Nothing AndAlso TypeOf button Is Button Then
                    Return DirectCast(button, Button).Text
                End If
            End If
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Reads CntrlTxBx{index} the way GetControlButtonText reads the buttons, but returns
    ''' String.Empty on every failure path, including a thrown exception. Its result can therefore
    ''' go straight into SetZoneProperties, where an empty name leaves ZoneName as it was.
    ''' </summary>
    Private Shared Function GetControlTextBox(setupEdit As SetupEdit, index As Integer) As String
        Dim result As String = String.Empty

        Try
            ' Validate inputs
            If setupEdit Is Nothing Then
                Return String.Empty
            End If

            If index < 1 OrElse index > 4 Then
                Return String.Empty
            End If

            ' Use Reflection to get the TextBox property
            Dim txBxPropertyInfo As PropertyInfo = setupEdit.GetType().GetProperty($"CntrlTxBx{index}", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            If txBxPropertyInfo Is Nothing Then
                Return String.Empty
            End If

            ' Get the value of the TextBox
            Dim txBxValue As Object = txBxPropertyInfo.GetValue(setupEdit)
            If txBxValue Is Nothing Then
                Return String.Empty
            End If

            ' Ensure the value is of type TextBox
            If TypeOf txBxValue Is TextBox Then
                result = DirectCast(txBxValue, TextBox).Text
            Else
                result = String.Empty
            End If

        Catch
            result = String.Empty
        End Try

        Return result
    End Function

    ''' <summary>
    ''' For each of the four loops, the work runs only when SPLbl{n} contains "is connected", a
    ''' CR/LF and "to SP{n}", and LPBtn{n} reads "YES". It then copies CntrlTxBx{n} into
    ''' ZoneName{n}, sets PV{n}Number to n, and copies CntrlUnitLbl{n} into controlMain's
    ''' ProfileUnits{n}. Afterwards PV1Title to PV4Title take ZoneName1 to ZoneName4, whatever the
    ''' loop did, with Nothing turned into String.Empty.
    ''' </summary>
    Private Shared Sub ConfigurePVAssignments(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit)
        Try
            ' Check for null references
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If setupEdit Is Nothing Then Throw New ArgumentNullException(NameOf(setupEdit))

            ' Loop through each set of setpoint and PV controls dynamically
            Dim controls = {
        New With {.SPLbl = setupEdit.SPLbl1, .Btn = setupEdit.LPBtn1, .TextBox = setupEdit.CntrlTxBx1, .UnitLbl = setupEdit.CntrlUnitLbl1, .PVNumber = setupInfoTemp.PV1Number, .PVName = "ZoneName1"},
        New With {.SPLbl = setupEdit.SPLbl2, .Btn = setupEdit.LPBtn2, .TextBox = setupEdit.CntrlTxBx2, .UnitLbl = setupEdit.CntrlUnitLbl2, .PVNumber = setupInfoTemp.PV2Number, .PVName = "ZoneName2"},
        New With {.SPLbl = setupEdit.SPLbl3, .Btn = setupEdit.LPBtn3, .TextBox = setupEdit.CntrlTxBx3, .UnitLbl = setupEdit.CntrlUnitLbl3, .PVNumber = setupInfoTemp.PV3Number, .PVName = "ZoneName3"},
        New With {.SPLbl = setupEdit.SPLbl4, .Btn = setupEdit.LPBtn4, .TextBox = setupEdit.CntrlTxBx4, .UnitLbl = setupEdit.CntrlUnitLbl4, .PVNumber = setupInfoTemp.PV4Number, .PVName = "ZoneName4"}
    }

            ' Index i is 0-based while the control names are 1-based, so i = 0 handles SPLbl1,
            ' ZoneName1, PV1Number and ProfileUnits1, and the label must contain "to SP1".
            For i As Integer = 0 To controls.Length - 1
                Dim control = controls(i)
                ' The inner Try confines a failure to the current loop, so the next loop still
                ' runs.
                Try
                    ' Check for null references in controls
                    If control.SPLbl Is Nothing OrElse control.Btn Is Nothing OrElse control.TextBox Is Nothing OrElse control.UnitLbl Is Nothing Then
                        ' A control that is Nothing skips only that loop; its ZoneName, PV number
                        ' and ProfileUnits keep their earlier values.
                        Continue For
                    End If

                    ' Check if the setpoint label contains "is connected" and "to SP<i+1>"
                    If control.SPLbl.Text.Contains("is connected" & vbCrLf & $"to SP{i + 1}") AndAlso control.Btn.Text = "YES" Then
                        ' Assign the text of the corresponding textbox to the appropriate PV, Name, or Number variable
                        Dim ZoneNamePropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty(control.PVName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        ' The three writes happen in order, and a target that is not found ends
                        ' the loop's work through Continue For. For example, if PV2Number is not
                        ' found, ZoneName2 is already written but ProfileUnits2 is left unset.
                        If ZoneNamePropertyInfo IsNot Nothing Then
                            ZoneNamePropertyInfo.SetValue(setupInfoTemp, control.TextBox.Text)
                        Else
                            Continue For
                        End If

                        Dim ZoneNumberPropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty($"PV{i + 1}Number", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        If ZoneNumberPropertyInfo IsNot Nothing Then
                            ZoneNumberPropertyInfo.SetValue(setupInfoTemp, i + 1)
                        Else
                            Continue For
                        End If

                        ' ProfileUnits{n} is looked up here as a property on controlMain, while
                        ' SaveLoopAndProfileUnits looks it up as a field.
                        Dim profileUnitsPropertyInfo As PropertyInfo = controlMain.GetType().GetProperty($"ProfileUnits{i + 1}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        If profileUnitsPropertyInfo IsNot Nothing Then
                            profileUnitsPropertyInfo.SetValue(controlMain, control.UnitLbl.Text)
                        Else
                            Continue For
                        End If
                    End If
                Catch
                End Try
            Next

            ' Set Title Variables directly in controlMain using setupInfoTemp values
            controlMain.PV1Title = If(setupInfoTemp.ZoneName1, String.Empty)
            controlMain.PV2Title = If(setupInfoTemp.ZoneName2, String.Empty)
            controlMain.PV3Title = If(setupInfoTemp.ZoneName3, String.Empty)
            controlMain.PV4Title = If(setupInfoTemp.ZoneName4, String.Empty)

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' For loops 1 to 4, copies LPBtn{n}'s text into Loop{n} and the unit control's text into both
    ''' LoopUnits{n} and Unit{n}. It then turns an empty ProfileUnits{n} on controlMain into a
    ''' single space and copies the result into setupInfoTemp. Because it runs after ConfigureZones,
    ''' these Loop values replace the "YES" or "NO" written by ConfigureCascadeAndControl.
    ''' </summary>
    Private Shared Sub SaveLoopAndProfileUnits(setupInfoTemp As SetupInfo, controlMain As Main1, setupEdit As SetupEdit)
        Try
            ' Check for null references
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If setupEdit Is Nothing Then Throw New ArgumentNullException(NameOf(setupEdit))

            ' Each loop number has its own Try, and a member that is not found ends only that loop
            ' number's work. Writes already made earlier in the same pass stay.
            For i As Integer = 1 To 4
                Try
                    ' Get the property from setupInfoTemp
                    Dim loopPropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty($"Loop{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If loopPropertyInfo Is Nothing Then
                        Continue For ' Skip to the next iteration if the property is not found
                    End If

                    ' Get the corresponding LPBtn property value from setupEdit
                    Dim button As Object = Nothing
                    ' The button is tried first as a property and then as a field, so LPBtn{n} is
                    ' found with either declaration on the form.
                    Dim btnPropertyInfo As PropertyInfo = setupEdit.GetType().GetProperty($"LPBtn{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If btnPropertyInfo IsNot Nothing Then
                        button = btnPropertyInfo.GetValue(setupEdit)
                    Else
                        ' Fallback check for backing fields if property not found
                        Dim fieldInfoBtn As FieldInfo = setupEdit.GetType().GetField($"LPBtn{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        If fieldInfoBtn IsNot Nothing Then
                            button = fieldInfoBtn.GetValue(setupEdit)
                        Else
                            Continue For ' Skip to the next iteration if the button value cannot be retrieved
                        End If
                    End If

                    ' Determine the button's text value
                    Dim loopVal As String = If(TypeOf button Is Button, CType(button, Button).Text, String.Empty)

                    ' Set the value to the loop property
                    loopPropertyInfo.SetValue(setupInfoTemp, loopVal)

                    ' Get the LoopUnits property from setupInfoTemp
                    Dim unitLblPropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty($"LoopUnits{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If unitLblPropertyInfo Is Nothing Then
                        Continue For ' Skip to the next iteration if the property is not found
                    End If

                    ' Get the CntrlUnitLbl field from setupEdit
                    Dim unitLbl As Object = Nothing
                    ' For the unit label the order is reversed: the field is tried first, then the
                    ' property.
                    Dim fieldInfo As FieldInfo = setupEdit.GetType().GetField($"CntrlUnitLbl{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If fieldInfo IsNot Nothing Then
                        unitLbl = fieldInfo.GetValue(setupEdit)
                    Else
                        ' Fallback to the property if the field is not found
                        Dim setupEditUnitLblPropertyInfo As PropertyInfo = setupEdit.GetType().GetProperty($"CntrlUnitLbl{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        If setupEditUnitLblPropertyInfo IsNot Nothing Then
                            unitLbl = setupEditUnitLblPropertyInfo.GetValue(setupEdit)
                        Else
                            Continue For ' Skip to the next iteration if the control unit label value cannot be retrieved
                        End If
                    End If

                    Dim unitLblVal As String = String.Empty
                    ' A Label or a TextBox is accepted. Any other type, or Nothing, yields an
                    ' empty unit string, and that empty string is still written.
                    If TypeOf unitLbl Is Label Then
                        unitLblVal = DirectCast(unitLbl, Label).Text
                    ElseIf TypeOf unitLbl Is TextBox Then
                        unitLblVal = DirectCast(unitLbl, TextBox).Text
                    End If

                    ' Set the captured value to the propertyInfo of LoopUnits and Unit
                    unitLblPropertyInfo.SetValue(setupInfoTemp, unitLblVal)
                    ' Unit{n} receives the same text as LoopUnits{n}. When Unit{n} is not found,
                    ' the ProfileUnits step below is skipped for that loop.
                    Dim unitPropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty($"Unit{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If unitPropertyInfo IsNot Nothing Then
                        unitPropertyInfo.SetValue(setupInfoTemp, unitLblVal)
                    Else
                        Continue For ' Skip to the next iteration if the Unit property is not found
                    End If

                    ' Save the unit values of the control loop in controlMain
                    Dim profileUnitsFieldInfo As FieldInfo = controlMain.GetType().GetField($"ProfileUnits{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    If profileUnitsFieldInfo IsNot Nothing Then
                        Dim profileUnitValue As Object = profileUnitsFieldInfo.GetValue(controlMain)
                        ' An empty or Nothing ProfileUnits value becomes a single space, so "" is
                        ' stored as " " while any non-empty text is kept. The value is written
                        ' back to controlMain even when it has not changed.
                        Dim profileUnitString As String = If(String.IsNullOrEmpty(profileUnitValue?.ToString()), " ", profileUnitValue.ToString())
                        profileUnitsFieldInfo.SetValue(controlMain, profileUnitString)

                        ' Simultaneously set the value in setupInfoTemp if a corresponding field exists
                        Dim profileUnitsFieldInfoTemp As FieldInfo = setupInfoTemp.GetType().GetField($"ProfileUnits{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        ' setupInfoTemp may hold ProfileUnits{n} as either a field or a property.
                        ' The field is used when both exist, and finding neither is not an error.
                        If profileUnitsFieldInfoTemp IsNot Nothing Then
                            profileUnitsFieldInfoTemp.SetValue(setupInfoTemp, profileUnitString)
                        Else
                            ' Check if there is a corresponding property in setupInfoTemp
                            Dim profileUnitsPropertyInfoTemp As PropertyInfo = setupInfoTemp.GetType().GetProperty($"ProfileUnits{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                            If profileUnitsPropertyInfoTemp IsNot Nothing Then
                                profileUnitsPropertyInfoTemp.SetValue(setupInfoTemp, profileUnitString)
                            End If
                        End If
                    End If
                Catch
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Copies the text of DigitalInTxBx1 to DigitalInTxBx4 from setupEdit into same-named
    ''' properties of setupInfoTemp. The text box is first looked up as a field. If that fails, or
    ''' the field holds no TextBox, Controls.Find searches the whole control tree and uses the first
    ''' match only if it is a TextBox. When the source or the target property is not found, that
    ''' input is left unchanged.
    ''' </summary>
    Private Shared Sub SaveDigitalInputs(setupInfoTemp As SetupInfo, setupEdit As SetupEdit)
        Try
            ' Check for null references
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))
            If setupEdit Is Nothing Then Throw New ArgumentNullException(NameOf(setupEdit))

            ' Iterate over the digital input text boxes in setupEdit and assign values to properties in setupInfoTemp
            For i As Integer = 1 To 4
                Try
                    ' Check for field
                    Dim digitalInTxBxFieldInfo As FieldInfo = setupEdit.GetType().GetField($"DigitalInTxBx{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim digitalInTxBxTb As TextBox = Nothing

                    If digitalInTxBxFieldInfo IsNot Nothing Then
                        Dim digitalInTxBxValue As Object = digitalInTxBxFieldInfo.GetValue(setupEdit)
                        If TypeOf digitalInTxBxValue Is TextBox Then
                            digitalInTxBxTb = DirectCast(digitalInTxBxValue, TextBox)
                        End If
                    End If

                    ' Check for control if field not found or field is not TextBox
                    If digitalInTxBxTb Is Nothing Then
                        ' Passing True for searchAllChildren lets the search reach text boxes
                        ' nested inside group boxes or panels.
                        Dim controls As Control() = setupEdit.Controls.Find($"DigitalInTxBx{i}", True)
                        If controls.Length > 0 AndAlso TypeOf controls(0) Is TextBox Then
                            digitalInTxBxTb = DirectCast(controls(0), TextBox)
                        End If
                    End If

                    If digitalInTxBxTb IsNot Nothing Then
                        ' Get and set the property value in setupInfoTemp
                        Dim digitalInTxBxPropertyInfo As PropertyInfo = setupInfoTemp.GetType().GetProperty($"DigitalInTxBx{i}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                        If digitalInTxBxPropertyInfo IsNot Nothing Then
                            digitalInTxBxPropertyInfo.SetValue(setupInfoTemp, digitalInTxBxTb.Text)
                        End If
                    End If
                Catch
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only setupInfoTemp and controlMain are checked up front. UpdateF4TTabName is called without
    ''' a local Try, so an exception from it reaches the Catch below and skips every later step.
    ''' SetExit.SaveValues, each CheckSingleSP call and ReadControllerUnits have a local Try, so a
    ''' failure there skips only that call.
    ''' </summary>
    Public Shared Sub SaveAdresses(setupInfoTemp As SetupInfo, controlMain As Main1, control1 As Control1, alarm1 As Alarm1, alarm2 As Alarm2, setupGraph As SetupGraph, tune As Tune, dataLogSetup As DataLogSetup, softAlarms As SoftAlarms, comPort As AxMBAXPLib.AxMbaxp, profileEditor As ProfileEditor, profile1 As Profile1, variables As Variables)
        Try
            ' A failed check throws into this method's empty Catch, so no form is touched.
            If setupInfoTemp Is Nothing Or controlMain Is Nothing Then
                Throw New ArgumentNullException("SaveAdresses parameters cannot be null.")
            End If

            ' Step 1: Update F4T Tab Name
            UpdateF4TTabName(setupInfoTemp)

            ' Step 2: Set Cascade Control Variables
            controlMain.Cascade1Used = setupInfoTemp.CascadeUsed1
            ' Both flags must be set before InitializeUIVisibility, which shows the cascade inner
            ' controls from them, and before ConfigureChartSettings, which tests Cascade1Used and
            ' Cascade2Used.
            controlMain.Cascade2Used = setupInfoTemp.CascadeUsed2

            ' Step 3: Initialize UI Visibility
            InitializeUIVisibility(controlMain, control1, profileEditor, tune, dataLogSetup, softAlarms)

            ' Step 4: Configure Profile and Setpoint UI
            ConfigureProfileAndSetpointUI(setupInfoTemp, controlMain, dataLogSetup)

            ' Step 5: Configure Chart Settings
            ConfigureChartSettings(setupInfoTemp, controlMain, setupGraph, softAlarms)

            ' Step 6: Execute SetExit.SaveValues
            Try
                SetExit.SaveValues(setupInfoTemp, controlMain, control1, alarm1, alarm2, setupGraph, tune, dataLogSetup, softAlarms, comPort, profileEditor, profile1, variables)
            Catch
            End Try

            ' Step 7: Check Single SP and Read Controller Units
            Try
                ' Both status calls receive setupInfoTemp.NetworkAddr, the same address
                ' ReadControllerUnits reads from below.
                CheckSingleSP.Status1(setupInfoTemp, controlMain, setupInfoTemp.NetworkAddr, control1, comPort, profile1, Tolerance)
            Catch
            End Try
            Try
                CheckSingleSP.Status2(setupInfoTemp, controlMain, setupInfoTemp.NetworkAddr, control1, comPort, profile1, Tolerance)
            Catch
            End Try
            Try
                ReadControllerUnits(setupInfoTemp, controlMain, comPort)
            Catch
            End Try
            ' ConfigureToleranceBands has no Try of its own, so an exception there reaches the
            ' outer Catch and skips ConfigureVariableVisibility.
            ConfigureToleranceBands(setupInfoTemp, controlMain)
            ' Runs after ConfigureChartSettings has cleared PenCkBx1 to PenCkBx6 for chart series
            ' that were already disabled, so those cleared pens count as off here.
            CheckChartEnabled(setupInfoTemp, controlMain)

            ' Step 8: Configure Variable Visibility
            ConfigureVariableVisibility(setupInfoTemp, controlMain, variables)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses only F4tNumber values from 1 to 50. For example, 7 looks up the field F4T7 on
    ''' MainStartup and, if it holds a TabPage, renames it to F4tName. Any other number, a field
    ''' that is not found, or a value that is not a TabPage changes nothing.
    ''' </summary>
    Private Shared Sub UpdateF4TTabName(setupInfoTemp As SetupInfo)
        ' Rename each tab with F4t name in main form 
        If setupInfoTemp.F4tNumber >= 1 AndAlso setupInfoTemp.F4tNumber <= 50 Then
            Dim fieldInfo As FieldInfo = MainStartup.GetType().GetField($"F4T{setupInfoTemp.F4tNumber}")
            If fieldInfo IsNot Nothing Then
                Dim tabPage As TabPage = TryCast(fieldInfo.GetValue(MainStartup), TabPage)
                If tabPage IsNot Nothing Then
                    tabPage.Text = setupInfoTemp.F4tName
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the other forms to a baseline in which per-loop controls, PID boxes, data-log options
    ''' and alarm group boxes are hidden; ConfigureProfileAndSetpointUI and ConfigureChartSettings
    ''' then show what the setup uses. Only the cascade inner controls are decided here, from the
    ''' cascade flags set just before. A Nothing form throws into the empty Catch and skips the
    ''' entire reset.
    ''' </summary>
    Private Shared Sub InitializeUIVisibility(controlMain As Main1, control1 As Control1, profileEditor As ProfileEditor, tune As Tune, dataLogSetup As DataLogSetup, softAlarms As SoftAlarms)
        Try
            ' Check for null references
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If control1 Is Nothing Then Throw New ArgumentNullException(NameOf(control1))
            If profileEditor Is Nothing Then Throw New ArgumentNullException(NameOf(profileEditor))
            If tune Is Nothing Then Throw New ArgumentNullException(NameOf(tune))
            If dataLogSetup Is Nothing Then Throw New ArgumentNullException(NameOf(dataLogSetup))
            If softAlarms Is Nothing Then Throw New ArgumentNullException(NameOf(softAlarms))

            ' Set Group box for Control loop to not visible
            For i As Integer = 1 To 4
                Dim GrpBxName As String = $"ControlGrpBx{i}"
                Dim GrpBxControl As Control = Nothing
                Try
                    ' Controls(name) searches only the form's direct children and returns Nothing
                    ' when the name is absent, so a group box nested inside another container is
                    ' not reached.
                    GrpBxControl = control1.Controls(GrpBxName)
                    If GrpBxControl IsNot Nothing Then
                        GrpBxControl.Visible = False
                    End If
                Catch ex As Exception
                End Try

            Next

            ' Set closed loop group box in profile editor for control loop to not visible
            For i As Integer = 1 To 4
                Dim GrpBxName As String = $"ControlGrpBx{i}"
                Dim GrpBxControl As Control = Nothing
                Try
                    GrpBxControl = profileEditor.Controls(GrpBxName)
                    If GrpBxControl IsNot Nothing Then
                        GrpBxControl.Visible = False
                    End If
                Catch ex As Exception
                End Try

            Next

            ' From here on controls are accessed directly, so a Nothing control throws and the
            ' Catch skips every line after it.
            control1.MonitorLbl1.Visible = False
            control1.Monitor1.Visible = False
            control1.MonitorLbl2.Visible = False
            control1.Monitor2.Visible = False
            control1.SingleSPCkBx1.Visible = False
            control1.SingleSPCkBx2.Visible = False

            controlMain.Zone1Lbl.Visible = False
            controlMain.ZoneValue1.Visible = False
            controlMain.Zone2Lbl.Visible = False
            controlMain.ZoneValue2.Visible = False
            controlMain.Zone3Lbl.Visible = False
            controlMain.ZoneValue3.Visible = False
            controlMain.Zone4Lbl.Visible = False
            controlMain.ZoneValue4.Visible = False

            controlMain.SPValue1.Visible = False
            controlMain.SPLbl1.Visible = False
            controlMain.SPBtn1.Visible = False
            controlMain.SPValue2.Visible = False
            controlMain.SPLbl2.Visible = False
            controlMain.SPBtn2.Visible = False
            controlMain.SPValue3.Visible = False
            controlMain.SPLbl3.Visible = False
            controlMain.SPBtn3.Visible = False
            controlMain.SPValue4.Visible = False
            controlMain.SPLbl4.Visible = False

            controlMain.PIDHeatLbl1.Visible = False
            controlMain.PIDHeatValue1.Visible = False
            controlMain.PIDCoolLbl1.Visible = False
            controlMain.PIDCoolValue1.Visible = False
            controlMain.PIDHeatLbl2.Visible = False
            controlMain.PIDHeatValue2.Visible = False
            controlMain.PIDCoolLbl2.Visible = False
            controlMain.PIDCoolValue2.Visible = False
            controlMain.PIDHeatLbl3.Visible = False
            controlMain.PIDHeatValue3.Visible = False
            controlMain.PIDCoolLbl3.Visible = False
            controlMain.PIDCoolValue3.Visible = False
            controlMain.PIDHeatLbl4.Visible = False
            controlMain.PIDHeatValue4.Visible = False
            controlMain.PIDCoolLbl4.Visible = False
            controlMain.PIDCoolValue4.Visible = False

            controlMain.CurSPValue1.Visible = False
            controlMain.CurSPLbl1.Visible = False
            controlMain.CurSPValue2.Visible = False
            controlMain.CurSPLbl2.Visible = False
            controlMain.CurSPValue3.Visible = False
            controlMain.CurSPLbl3.Visible = False
            controlMain.CurSPValue4.Visible = False
            controlMain.CurSPLbl4.Visible = False

            ' Each pair is shown only when its cascade is in use, based on the flags SaveAdresses
            ' copied from setupInfoTemp.
            controlMain.CascadeInner1.Visible = controlMain.Cascade1Used
            controlMain.CascadeInnerValueLbl1.Visible = controlMain.Cascade1Used
            controlMain.CascadeInner2.Visible = controlMain.Cascade2Used
            controlMain.CascadeInnerValueLbl2.Visible = controlMain.Cascade2Used

            tune.PIDGrpBx1.Visible = False
            tune.PIDGrpBx2.Visible = False
            tune.PIDGrpBx3.Visible = False
            tune.PIDGrpBx4.Visible = False

            tune.OuterPIDGrpBx1.Visible = False
            tune.OuterPIDGrpBx2.Visible = False

            dataLogSetup.ControlGrpBx1.Visible = False
            dataLogSetup.ControlGrpBx2.Visible = False
            dataLogSetup.ControlGrpBx3.Visible = False
            dataLogSetup.ControlGrpBx4.Visible = False
            dataLogSetup.InputChkBx1.Visible = False
            dataLogSetup.InputChkBx2.Visible = False
            dataLogSetup.InputChkBx3.Visible = False
            dataLogSetup.InputChkBx4.Visible = False
            dataLogSetup.InputChkBx5.Visible = False
            dataLogSetup.InputChkBx6.Visible = False
            dataLogSetup.InputChkBx7.Visible = False
            dataLogSetup.InputChkBx8.Visible = False
            dataLogSetup.LimitGrpBx1.Visible = False
            dataLogSetup.LimitGrpBx2.Visible = False
            dataLogSetup.MonitorGrpBx.Visible = False
            dataLogSetup.EventGrpBx.Visible = False
            dataLogSetup.EventOutCkBx1.Visible = False
            dataLogSetup.EventOutCkBx2.Visible = False
            dataLogSetup.EventOutCkBx3.Visible = False
            dataLogSetup.EventOutCkBx4.Visible = False
            dataLogSetup.TargetSPCkBx2.Visible = False
            dataLogSetup.CurrentSPCkBx2.Visible = False
            dataLogSetup.HighTolCkBx2.Visible = False
            dataLogSetup.LowTolCkBx2.Visible = False

            softAlarms.AlarmGrpBx1.Visible = False
            softAlarms.AlarmGrpBx2.Visible = False
            softAlarms.AlarmGrpBx3.Visible = False
            softAlarms.AlarmGrpBx4.Visible = False
            softAlarms.AlarmGrpBx5.Visible = False
            softAlarms.AlarmGrpBx6.Visible = False
            softAlarms.AlarmGrpBx7.Visible = False
            softAlarms.AlarmGrpBx8.Visible = False

            ' SetupGraph is reached here by its type name, because this method receives no setup
            ' graph parameter. The trend box is checked and the units list is reset to its first
            ' entry.
            SetupGraph.TrendRunCkBx.Checked = True
            SetupGraph.UnitsCmboBx.SelectedIndex = 0
            SetupGraph.ProfileSPGrpBx2.Visible = False

            tune.DeadBandBtn1.Text = "Dead Band"
            tune.DeadBandBtn2.Text = "Dead Band"

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chooses setpoint mode only when ProfileUsed is False and F4ChannelNumber is 0, and profile
    ''' mode otherwise. Setpoint mode shows the per-loop setpoint and PV controls and moves the
    ''' setpoint group box onto the profile box's position. It also hides the profile items, titles
    ''' the right axis "Power %", fills this controller's status row and adjusts the layout.
    ''' </summary>
    Private Shared Sub ConfigureProfileAndSetpointUI(setupInfoTemp As SetupInfo, controlMain As Main1, dataLogSetup As DataLogSetup)
        Try
            If setupInfoTemp.ProfileUsed = False AndAlso setupInfoTemp.F4ChannelNumber = 0 Then
                For i As Integer = 1 To 4
                    ' Loop{i} is Nothing for a loop the Add form did not save; it counts as not
                    ' in use. Each loop's setpoint and process-value controls show only when the
                    ' loop is in use.
                    Dim loopYes As Boolean = (CStr(setupInfoTemp.GetType().GetProperty($"Loop{i}").GetValue(setupInfoTemp)) = "YES")
                    ' Controls.Find returns an empty array when the name is not found, so indexing
                    ' with (0) throws. The outer Catch then skips the remaining loops and the
                    ' group box changes below.
                    controlMain.Controls.Find($"SP{i}Value", True)(0).Visible = loopYes
                    controlMain.Controls.Find($"SPLabel{i}", True)(0).Visible = loopYes
                    controlMain.Controls.Find($"SPBtn{i}", True)(0).Visible = loopYes
                    controlMain.Controls.Find($"PVValue{i}", True)(0).Visible = loopYes
                    controlMain.Controls.Find($"PVLabel{i}", True)(0).Visible = loopYes
                Next

                controlMain.SetPointGrpBx.Visible = True
                controlMain.SetPointGrpBx.Location = controlMain.ProfileGrpBx.Location ' Set the Setpoint group box to the same loc as Profile group box
                controlMain.ProfileGrpBx.Visible = False
                controlMain.EventGrpBx.Visible = False
                controlMain.ProfilesMenuItem.Visible = False
                MainStartup.ProfileEditorMenuItem.Visible = False

                ' Set the title of the Y2-axis to "Power %"
                If Not controlMain.Chart1 Is Nothing Then
                    controlMain.Chart1.ChartAreas(0).AxisY2.Title = "Power %"
                End If

                ' In setpoint mode, every profile column of this controller's row shows "NA".
                UpdateDataGridViewProfileStatus(setupInfoTemp, "NA")
                AdjustScreenLayout(controlMain)
            Else
                ' Profile mode leaves SP{i}Value, SPLabel{i}, SPBtn{i}, PVValue{i} and PVLabel{i}
                ' in whatever state they already had.
                controlMain.SetPointGrpBx.Visible = False
                controlMain.ProfileGrpBx.Visible = True
                controlMain.EventGrpBx.Visible = True
                controlMain.ProfilesMenuItem.Visible = True
                MainStartup.ProfileEditorMenuItem.Visible = True

                ' Set the title of the Y2-axis to "Humidity % RH\Power %"
                If Not controlMain.Chart1 Is Nothing Then
                    controlMain.Chart1.ChartAreas(0).AxisY2.Title = "Humidity % RH\Power %"
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The row index is F4tNumber minus one, so F4tNumber 3 writes row 2 and needs at least three
    ''' rows. F4tNumber 0 gives -1, which passes the count check, so Rows(-1) throws into
    ''' ConfigureProfileAndSetpointUI's Catch and AdjustScreenLayout is skipped.
    ''' </summary>
    Private Shared Sub UpdateDataGridViewProfileStatus(setupInfoTemp As SetupInfo, value As String)
        Dim rowIndex As Integer = setupInfoTemp.F4tNumber - 1 ' Adjust rowIndex to be 0-based
        If MainStartup.DataGridView1.Rows.Count > rowIndex Then ' Check if the row exists
            ' The six named columns must exist in DataGridView1, and each one receives the same
            ' value.
            MainStartup.DataGridView1.Rows(rowIndex).Cells("ProfileStatus").Value = value
            MainStartup.DataGridView1.Rows(rowIndex).Cells("CurrentStep").Value = value
            MainStartup.DataGridView1.Rows(rowIndex).Cells("StepTime").Value = value
            MainStartup.DataGridView1.Rows(rowIndex).Cells("ActiveProfile").Value = value
            MainStartup.DataGridView1.Rows(rowIndex).Cells("TotalTime").Value = value
            MainStartup.DataGridView1.Rows(rowIndex).Cells("StepNumber").Value = value
        End If
    End Sub

    ''' <summary>
    ''' Win10Flag picks one of two fixed layouts: the label at y 75 with a trend box 120 pixels
    ''' high, or the label at y 140 with a trend box 180 pixels high.
    ''' </summary>
    Private Shared Sub AdjustScreenLayout(controlMain As Main1)
        If MainStartup.Win10Flag Then
            controlMain.GraphStatLbl.Location = New Point(44, 75)
            controlMain.TrendControlGrpBx.Size = New Size(212, 120)
        Else
            controlMain.GraphStatLbl.Location = New Point(44, 140)
            controlMain.TrendControlGrpBx.Size = New Size(212, 180)
        End If
    End Sub

    ''' <summary>
    ''' Decides which zone series, their PID series and alarm group boxes appear on the chart, based
    ''' on PenCkBx1 to PenCkBx3, the zone buttons and combo values, and the cascade flags. It first
    ''' clears PenCkBx1 to PenCkBx6 for any of chart series 0 to 5 that is already disabled, so such
    ''' a series stays off. A pen that is off also hides its setpoint, current setpoint and heat and
    ''' cool power series.
    ''' </summary>
    Private Shared Sub ConfigureChartSettings(setupInfoTemp As SetupInfo, controlMain As Main1, setupGraph As SetupGraph, softAlarms As SoftAlarms)
        Try
            ' Check for null references
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If setupGraph Is Nothing Then Throw New ArgumentNullException(NameOf(setupGraph))
            If softAlarms Is Nothing Then Throw New ArgumentNullException(NameOf(softAlarms))

            If controlMain.Chart1 Is Nothing Then
                Return ' Exit the method if the chart is not initialized
            End If

            ' Disable disabled pens
            If controlMain.Chart1.Series(0).Enabled = False Then setupInfoTemp.PenCkBx1 = False
            If controlMain.Chart1.Series(1).Enabled = False Then setupInfoTemp.PenCkBx2 = False
            If controlMain.Chart1.Series(2).Enabled = False Then setupInfoTemp.PenCkBx3 = False
            If controlMain.Chart1.Series(3).Enabled = False Then setupInfoTemp.PenCkBx4 = False
            If controlMain.Chart1.Series(4).Enabled = False Then setupInfoTemp.PenCkBx5 = False
            If controlMain.Chart1.Series(5).Enabled = False Then setupInfoTemp.PenCkBx6 = False

            ' Set trend enabled based on downloaded trend enabled from setup edit
            If setupInfoTemp.PenCkBx1 = True Then
                ' Turning any zone on also sets the primary Y axis back to Auto.
                controlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                controlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                controlMain.Chart1.Series("Zone 1").Enabled = True
                softAlarms.AlarmGrpBx1.Visible = True
            Else
                controlMain.Chart1.Series("Zone 1").IsVisibleInLegend = False
                controlMain.Chart1.Series("Zone 1").Enabled = False
                controlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 1 Current SP").Enabled = False
                controlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 1 Setpoint").Enabled = False
                controlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
                controlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
                controlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = False
            End If

            If setupInfoTemp.PenCkBx2 = True Then

                ' With cascade 1 in use, pen 2 shows nothing here, but its series are not disabled
                ' either and keep their current state.
                If controlMain.Cascade1Used = False Then
                    controlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    controlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                    controlMain.Chart1.Series("Zone 2").Enabled = True
                    softAlarms.AlarmGrpBx2.Visible = True
                End If
            Else
                ' If pen is not used and charted then disable on chart
                controlMain.Chart1.Series("Zone 2").IsVisibleInLegend = False
                controlMain.Chart1.Series("Zone 2").Enabled = False
                controlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 2 Current SP").Enabled = False
                controlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 2 Setpoint").Enabled = False
                controlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
                controlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
                controlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = False
            End If

            ' Pen 3 is drawn as "Zone 3" only when zone 1 is "YES". When zone 1 is "NO", the same
            ' pen turns on "Zone 1" and AlarmGrpBx1 instead. With PenCkBx3 set and any other
            ' ZoneButton1 value, such as Nothing, the Else branch runs and hides the Zone 3
            ' series.
            If setupInfoTemp.PenCkBx3 = True AndAlso setupInfoTemp.ZoneButton1 = "YES" Then
                controlMain.Chart1.Series("Zone 3").IsVisibleInLegend = True
                controlMain.Chart1.Series("Zone 3").Enabled = True
                controlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                softAlarms.AlarmGrpBx3.Visible = True
            ElseIf setupInfoTemp.PenCkBx3 = True AndAlso setupInfoTemp.ZoneButton1 = "NO" Then
                controlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                controlMain.Chart1.Series("Zone 1").Enabled = True
                controlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                softAlarms.AlarmGrpBx1.Visible = True
            Else
                controlMain.Chart1.Series("Zone 3").IsVisibleInLegend = False
                controlMain.Chart1.Series("Zone 3").Enabled = False
                controlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 3 Current SP").Enabled = False
                controlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
                controlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
                controlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
                controlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = False
            End If

            ' Zone 4 is shown when zone 4 or zone 6 is "YES" and one of the combo tests matches.
            ' For example, config "4" gives zone 4 combo 3, config "8" gives zone 4 combo 1, and
            ' config "C" gives zone 6 combo 1.
            If (setupInfoTemp.ZoneButton4 = "YES" OrElse setupInfoTemp.ZoneButton6 = "YES") AndAlso (setupInfoTemp.ZoneLoopComboBox4 = 3 OrElse setupInfoTemp.ZoneLoopComboBox6 = 1 OrElse setupInfoTemp.ZoneLoopComboBox4 = 1) Then

                ' Zone 4 is shown only while at least one cascade is unused. With both cascades in
                ' use nothing changes here, and the series keep their current state.
                If controlMain.Cascade1Used = False OrElse controlMain.Cascade2Used = False Then
                    controlMain.Chart1.Series("Zone 4").IsVisibleInLegend = True
                    controlMain.Chart1.Series("Zone 4").Enabled = True
                    controlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
                    softAlarms.AlarmGrpBx4.Visible = True
                End If

            Else
                controlMain.Chart1.Series("Zone 4").IsVisibleInLegend = False
                controlMain.Chart1.Series("Zone 4").Enabled = False
                controlMain.Chart1.Series("PID 4 Current SP").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 4 Current SP").Enabled = False
                controlMain.Chart1.Series("PID 4 Setpoint").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 4 Setpoint").Enabled = False
                controlMain.Chart1.Series("PID 4 Heat PWR").Enabled = False
                controlMain.Chart1.Series("PID 4 Heat PWR").IsVisibleInLegend = False
                controlMain.Chart1.Series("PID 4 Cool PWR").Enabled = False
                controlMain.Chart1.Series("PID 4 Cool PWR").IsVisibleInLegend = False
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Requests holding register 1328 from the controller at NetworkAddr, triggers a single update,
    ''' then polls IsBusy until it clears, TimeoutCount polls pass, or CommError is set. All comPort
    ''' calls pass 0 as their first argument. The bound counts polls, not elapsed time. Register(0,
    ''' 0) is read afterwards whatever happened: 30 gives "F" and any other value gives "C", each
    ''' behind Chr(176).
    ''' </summary>
    Private Shared Sub ReadControllerUnits(setupInfoTemp As SetupInfo, controlMain As Main1, comPort As AxMBAXPLib.AxMbaxp)
        ' Reading F4T Units
        comPort.ReadHoldingRegisters(0, setupInfoTemp.NetworkAddr, 1328, 1, MainStartup.UpdateRate0)
        comPort.UpdateOnce(0)
        Dim count As Integer = 0
        ' And evaluates all three tests on each pass. If CommError is already True on entry, the
        ' loop body never runs and count stays 0.
        While comPort.IsBusy(0) = True And count < MainStartup.TimeoutCount And controlMain.CommError = False
            count = count + 1
            ' Reaching the limit shows the message once and sets CommError, which also ends the
            ' loop at the next test.
            If count = MainStartup.TimeoutCount Then
                MessageBox.Show("F4T Communications Error Reading Temperature Units, Please check serial port settings, Ethernet IP Address and or restart PC")
                controlMain.CommError = True
            End If
        End While

        ' Any count below the limit clears CommError, including 0 when CommError was already set
        ' on entry.
        If count < MainStartup.TimeoutCount Then
            controlMain.CommError = False
        End If

        controlMain.Units = If(comPort.Register(0, 0) = 30, Chr(176) & "F", Chr(176) & "C")

    End Sub

    ''' <summary>
    ''' Each band series is enabled only when both its band box and its pen box are set: bands 1 use
    ''' PenCkBx17 and bands 2 use PenCkBx24. For example, BandHighCkBx True with PenCkBx17 False
    ''' leaves "High Band" off. The four tolerance alarm flags are copied to controlMain even when
    ''' Chart1 is Nothing.
    ''' </summary>
    Private Shared Sub ConfigureToleranceBands(setupInfoTemp As SetupInfo, controlMain As Main1)
        ' Callup Tolerance Bands
        If Not controlMain.Chart1 Is Nothing Then
            controlMain.Chart1.Series("High Band").Enabled = setupInfoTemp.BandHighCkBx And setupInfoTemp.PenCkBx17
            controlMain.Chart1.Series("High Band 2").Enabled = setupInfoTemp.BandHighCkBx2 And setupInfoTemp.PenCkBx24
            controlMain.Chart1.Series("Low Band").Enabled = setupInfoTemp.BandLowCkBx And setupInfoTemp.PenCkBx17
            controlMain.Chart1.Series("Low Band 2").Enabled = setupInfoTemp.BandLowCkBx2 And setupInfoTemp.PenCkBx24
        End If

        controlMain.HighToleranceAlarm1 = setupInfoTemp.HighBandTolCkBx1
        controlMain.HighToleranceAlarm2 = setupInfoTemp.HighBandTolCkBx2
        controlMain.LowToleranceAlarm1 = setupInfoTemp.LowBandTolCkBx1
        controlMain.LowToleranceAlarm2 = setupInfoTemp.LowBandTolCkBx2
    End Sub

    ''' <summary>
    ''' Disables Chart1 only when all 24 pen boxes and all four band boxes are False; a single True,
    ''' such as BandLowCkBx2 alone, keeps the chart enabled. Being Friend, it can also be called
    ''' from elsewhere in the assembly.
    ''' </summary>
    Friend Shared Sub CheckChartEnabled(setupInfoTemp As SetupInfo, controlMain As Main1)
        ' Check if any pens are enabled else then disable chart
        Try
            ' Check for null references
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))

            ' Check if the chart is disabled
            If controlMain.Chart1 Is Nothing Then
                Return ' Exit the method if the chart is not initialized
            End If

            ' AndAlso skips the remaining flags once one is True, but the result is the same as
            ' testing them all.
            Dim allDisabled As Boolean = True

            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx1
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx2
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx3
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx4
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx5
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx6
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx7
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx8
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx9
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx10
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx11
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx12
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx13
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx14
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx15
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx16
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx17
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx18
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx19
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx20
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx21
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx22
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx23
            allDisabled = allDisabled AndAlso Not setupInfoTemp.PenCkBx24
            allDisabled = allDisabled AndAlso Not setupInfoTemp.BandHighCkBx
            allDisabled = allDisabled AndAlso Not setupInfoTemp.BandLowCkBx
            allDisabled = allDisabled AndAlso Not setupInfoTemp.BandHighCkBx2
            allDisabled = allDisabled AndAlso Not setupInfoTemp.BandLowCkBx2

            controlMain.Chart1.Enabled = Not allDisabled

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Handles variables 5 to 12 only. A variable with VarButton "Used" shows its digital pair
    ''' (VarBtn{n}, DigitalLbl{n}) when VarType is "Digital" and its analog pair (AVarBtn{n},
    ''' AnalogLbl{n}) otherwise; an unused variable hides all four. For example, Var7 "Used" and
    ''' "Analog" shows AVarBtn7 and AnalogLbl7 and hides VarBtn7 and DigitalLbl7.
    ''' </summary>
    Private Shared Sub ConfigureVariableVisibility(setupInfoTemp As SetupInfo, controlMain As Main1, variables As Variables)
        Try
            ' Check for null references
            If setupInfoTemp Is Nothing Then Throw New ArgumentNullException(NameOf(setupInfoTemp))
            If controlMain Is Nothing Then Throw New ArgumentNullException(NameOf(controlMain))
            If variables Is Nothing Then Throw New ArgumentNullException(NameOf(variables))

            ' Array to hold the values and indexes for easy access
            Dim varData = {
        New With {.Index = 5, .VarButton = setupInfoTemp.VarButton5, .VarType = setupInfoTemp.Var5Type},
        New With {.Index = 6, .VarButton = setupInfoTemp.VarButton6, .VarType = setupInfoTemp.Var6Type},
        New With {.Index = 7, .VarButton = setupInfoTemp.VarButton7, .VarType = setupInfoTemp.Var7Type},
        New With {.Index = 8, .VarButton = setupInfoTemp.VarButton8, .VarType = setupInfoTemp.Var8Type},
        New With {.Index = 9, .VarButton = setupInfoTemp.VarButton9, .VarType = setupInfoTemp.Var9Type},
        New With {.Index = 10, .VarButton = setupInfoTemp.VarButton10, .VarType = setupInfoTemp.Var10Type},
        New With {.Index = 11, .VarButton = setupInfoTemp.VarButton11, .VarType = setupInfoTemp.Var11Type},
        New With {.Index = 12, .VarButton = setupInfoTemp.VarButton12, .VarType = setupInfoTemp.Var12Type}
    }

            Dim menuVisibilityFlag As Boolean = False

            For Each item In varData
                Try
                    ' Determine visibility based on varButton and varType
                    Dim visible As Boolean = (item.VarButton = "Used")
                    Dim isDigitalType As Boolean = (item.VarType = "Digital")

                    ' Get the properties of Variables form
                    Dim varBtnPropertyInfo As PropertyInfo = variables.GetType().GetProperty($"VarBtn{item.Index}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim digitalLblPropertyInfo As PropertyInfo = variables.GetType().GetProperty($"DigitalLbl{item.Index}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim aVarBtnPropertyInfo As PropertyInfo = variables.GetType().GetProperty($"AVarBtn{item.Index}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim analogLblPropertyInfo As PropertyInfo = variables.GetType().GetProperty($"AnalogLbl{item.Index}", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)

                    ' Get the UI controls
                    Dim varBtn As Button = CType(varBtnPropertyInfo?.GetValue(variables), Button)
                    Dim digitalLbl As Label = CType(digitalLblPropertyInfo?.GetValue(variables), Label)
                    Dim aVarBtn As Button = CType(aVarBtnPropertyInfo?.GetValue(variables), Button)
                    Dim analogLbl As Label = CType(analogLblPropertyInfo?.GetValue(variables), Label)

                    ' Set visibility of the controls
                    If varBtn IsNot Nothing Then varBtn.Visible = visible And isDigitalType
                    If digitalLbl IsNot Nothing Then digitalLbl.Visible = visible And isDigitalType
                    If aVarBtn IsNot Nothing Then aVarBtn.Visible = visible And Not isDigitalType
                    If analogLbl IsNot Nothing Then analogLbl.Visible = visible And Not isDigitalType

                    ' Update menuVisibilityFlag
                    menuVisibilityFlag = menuVisibilityFlag Or visible
                Catch
                End Try
            Next

            ' Set menu item visibility based on aggregated visibility flag
            controlMain.RemoteControlMenuItem.Visible = menuVisibilityFlag
            ' The remote control menu is shown and enabled only when at least one of variables 5
            ' to 12 is "Used".
            controlMain.RemoteControlMenuItem.Enabled = menuVisibilityFlag

            ' Set Analog inputs menu visibility
            controlMain.AnalogInputsMenuItem.Visible = True

        Catch ex As Exception
        End Try
    End Sub

End Class
