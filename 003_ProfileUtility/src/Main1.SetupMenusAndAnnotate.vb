' Menu and button handlers for a user control that exists as several numbered instances, each
' identified by its Name ("ControlMain1", "ControlMain2" and so on). The menu handlers use that
' Name to pick the companion form with the same number, give it a title and show it. The annotate
' button adds one editable callout to Chart1. The diagnostics handler closes any open Diagnostics
' window and records this instance in MainStartup. It then binds the instance's objects through
' SelectForm.Used, reads the controller identity, copies the identity fields for the detected
' controller type into MainStartup and shows Diagnostics.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The instance's Name selects which IScanSetup form opens, so control 3 opens IScanSetup3
    ''' titled "Batch Setup 3". Only names 1 to 20 have a case; any other Name matches nothing and
    ''' the click does nothing.
    ''' </summary>
    Private Sub BatchSetupMenuItem_Click(ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) _
       Handles BatchSetupMenuItem.Click
        Select Case Name
            Case "ControlMain1"
                IScanSetup1.Text = "Batch Setup 1"
                IScanSetup1.Show()
            Case "ControlMain2"
                IScanSetup2.Text = "Batch Setup 2"
                IScanSetup2.Show()
            Case "ControlMain3"
                IScanSetup3.Text = "Batch Setup 3"
                IScanSetup3.Show()
            Case "ControlMain4"
                IScanSetup4.Text = "Batch Setup 4"
                IScanSetup4.Show()
            Case "ControlMain5"
                IScanSetup5.Text = "Batch Setup 5"
                IScanSetup5.Show()
            Case "ControlMain6"
                IScanSetup6.Text = "Batch Setup 6"
                IScanSetup6.Show()
            Case "ControlMain7"
                IScanSetup7.Text = "Batch Setup 7"
                IScanSetup7.Show()
            Case "ControlMain8"
                IScanSetup8.Text = "Batch Setup 8"
                IScanSetup8.Show()
            Case "ControlMain9"
                IScanSetup9.Text = "Batch Setup 9"
                IScanSetup9.Show()
            Case "ControlMain10"
                IScanSetup10.Text = "Batch Setup 10"
                IScanSetup10.Show()
            Case "ControlMain11"
                IScanSetup11.Text = "Batch Setup 11"
                IScanSetup11.Show()
            Case "ControlMain12"
                IScanSetup12.Text = "Batch Setup 12"
                IScanSetup12.Show()
            Case "ControlMain13"
                IScanSetup13.Text = "Batch Setup 13"
                IScanSetup13.Show()
            Case "ControlMain14"
                IScanSetup14.Text = "Batch Setup 14"
                IScanSetup14.Show()
            Case "ControlMain15"
                IScanSetup15.Text = "Batch Setup 15"
                IScanSetup15.Show()
            Case "ControlMain16"
                IScanSetup16.Text = "Batch Setup 16"
                IScanSetup16.Show()
            Case "ControlMain17"
                IScanSetup17.Text = "Batch Setup 17"
                IScanSetup17.Show()
            Case "ControlMain18"
                IScanSetup18.Text = "Batch Setup 18"
                IScanSetup18.Show()
            Case "ControlMain19"
                IScanSetup19.Text = "Batch Setup 19"
                IScanSetup19.Show()
            Case "ControlMain20"
                IScanSetup20.Text = "Batch Setup 20"
                IScanSetup20.Show()
        End Select

    End Sub

    ''' <summary>
    ''' Filters keystrokes so only backspace (code 8) and the digits 0 to 9 (codes 48 to 57) reach
    ''' the text box. For example, "7" is code 55 and passes, while "a" is code 97, so Handled is
    ''' set and the character is dropped.
    ''' </summary>
    Private Sub StartStepTxBx_KeyPress(sender As Object, e As KeyPressEventArgs) _
     Handles StartStepTxBx.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Name-based dispatch as batch setup, but only instances 1 to 10 have a PID set form, so
    ''' instances 11 and above get no response.
    ''' </summary>
    Private Sub PIDSetsMenuItem_Click(ByVal sender As System.Object,
                                      ByVal e As System.EventArgs) _
       Handles PIDSetsMenuItem.Click
        Select Case Name
            Case "ControlMain1"
                IPidSets1.Text = "PID Set 1"
                IPidSets1.Show()
            Case "ControlMain2"
                IPidSets2.Text = "PID Set 2"
                IPidSets2.Show()
            Case "ControlMain3"
                IPidSets3.Text = "PID Set 3"
                IPidSets3.Show()
            Case "ControlMain4"
                IPidSets4.Text = "PID Set 4"
                IPidSets4.Show()
            Case "ControlMain5"
                IPidSets5.Text = "PID Set 5"
                IPidSets5.Show()
            Case "ControlMain6"
                IPidSets6.Text = "PID Set 6"
                IPidSets6.Show()
            Case "ControlMain7"
                IPidSets7.Text = "PID Set 7"
                IPidSets7.Show()
            Case "ControlMain8"
                IPidSets8.Text = "PID Set 8"
                IPidSets8.Show()
            Case "ControlMain9"
                IPidSets9.Text = "PID Set 9"
                IPidSets9.Show()
            Case "ControlMain10"
                IPidSets10.Text = "PID Set 10"
                IPidSets10.Show()
        End Select

    End Sub

    ''' <summary>
    ''' Adds at most one callout per click, and only when at least one enabled series has more than
    ''' 10 points. Ten points is not enough.
    ''' </summary>
    Private Sub AnnotateBtn_Click(sender As System.Object, e As System.EventArgs) Handles AnnotateBtn.Click
        Dim Plotted As Boolean = False
        ' Only the first series that passes the test matters; Exit For stops the loop after one
        ' annotation is added. Plotted stays False if no series qualifies.
        For Each serie As Series In Chart1.Series
            If serie.Enabled And serie.Points.Count > 10 Then
                Dim Annotate As New CalloutAnnotation
                Plotted = True
                ' With no axes or anchor data point assigned, the anchor, width and height are in
                ' the chart's relative 0 to 100 coordinates. They are not data values.
                Annotate.AnchorX = 18
                Annotate.AnchorY = 26
                Annotate.Width = 15
                Annotate.Height = 7.77
                ' The trailing newline, together with IsMultiline, gives the user an empty second
                ' line to type into when editing the callout text.
                Annotate.Text = "Annotation" + vbNewLine
                Annotate.BackColor = Color.LightYellow
                ' These flags let the user drag, re-anchor, select, resize and edit the callout
                ' directly on the chart after it is placed.
                Annotate.AllowMoving = True
                Annotate.AllowAnchorMoving = True
                Annotate.AllowSelecting = True
                Annotate.AllowTextEditing = True
                Annotate.AllowResizing = True
                Annotate.IsMultiline = True
                ' AnnoColor is applied only inside this check, so when no annotation font is
                ' stored the callout keeps the chart's default font and text colour.
                If MainStartup.Menus.AnnoFont IsNot Nothing Then
                    Dim converter As New FontConverter()
                    ' FontConverter parses a stored font description string back into a Font
                    ' object. The result is an Object, so it relies on an implicit conversion to
                    ' Font.
                    Annotate.Font = converter.ConvertFromString(MainStartup.Menus.AnnoFont)
                    ' AnnoColor is treated as a packed ARGB integer, so the alpha, red, green and
                    ' blue channels all come from that one stored number.
                    Annotate.ForeColor = Color.FromArgb(MainStartup.Menus.AnnoColor)
                End If
                Chart1.Annotations.Add(Annotate)
                Exit For
            End If
        Next
        If Not Plotted Then
            ' Shown only when the loop found no enabled series with more than 10 points, including
            ' when the chart has no series at all.
            MessageBox.Show("There are not enough data points (must be greater than 10) to post an annotation or there are no plots enabled")
        End If
    End Sub

    ''' <summary>
    ''' Analog input forms cover instances 1 to 25, the widest range of the three menu dispatchers
    ''' here.
    ''' </summary>
    Private Sub AnalogInputsMenuItem_Click(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) _
      Handles AnalogInputsMenuItem.Click
        Select Case Name
            Case "ControlMain1"
                IAnalog1.Text = "Analog Inputs 1"
                IAnalog1.Show()
            Case "ControlMain2"
                IAnalog2.Text = "Analog Inputs 2"
                IAnalog2.Show()
            Case "ControlMain3"
                IAnalog3.Text = "Analog Inputs 3"
                IAnalog3.Show()
            Case "ControlMain4"
                IAnalog4.Text = "Analog Inputs 4"
                IAnalog4.Show()
            Case "ControlMain5"
                IAnalog5.Text = "Analog Inputs 5"
                IAnalog5.Show()
            Case "ControlMain6"
                IAnalog6.Text = "Analog Inputs 6"
                IAnalog6.Show()
            Case "ControlMain7"
                IAnalog7.Text = "Analog Inputs 7"
                IAnalog7.Show()
            Case "ControlMain8"
                IAnalog8.Text = "Analog Inputs 8"
                IAnalog8.Show()
            Case "ControlMain9"
                IAnalog9.Text = "Analog Inputs 9"
                IAnalog9.Show()
            Case "ControlMain10"
                IAnalog10.Text = "Analog Inputs 10"
                IAnalog10.Show()
            Case "ControlMain11"
                IAnalog11.Text = "Analog Inputs 11"
                IAnalog11.Show()
            Case "ControlMain12"
                IAnalog12.Text = "Analog Inputs 12"
                IAnalog12.Show()
            Case "ControlMain13"
                IAnalog13.Text = "Analog Inputs 13"
                IAnalog13.Show()
            Case "ControlMain14"
                IAnalog14.Text = "Analog Inputs 14"
                IAnalog14.Show()
            Case "ControlMain15"
                IAnalog15.Text = "Analog Inputs 15"
                IAnalog15.Show()
            Case "ControlMain16"
                IAnalog16.Text = "Analog Inputs 16"
                IAnalog16.Show()
            Case "ControlMain17"
                IAnalog17.Text = "Analog Inputs 17"
                IAnalog17.Show()
            Case "ControlMain18"
                IAnalog18.Text = "Analog Inputs 18"
                IAnalog18.Show()
            Case "ControlMain19"
                IAnalog19.Text = "Analog Inputs 19"
                IAnalog19.Show()
            Case "ControlMain20"
                IAnalog20.Text = "Analog Inputs 20"
                IAnalog20.Show()
            Case "ControlMain21"
                IAnalog21.Text = "Analog Inputs 21"
                IAnalog21.Show()
            Case "ControlMain22"
                IAnalog22.Text = "Analog Inputs 22"
                IAnalog22.Show()
            Case "ControlMain23"
                IAnalog23.Text = "Analog Inputs 23"
                IAnalog23.Show()
            Case "ControlMain24"
                IAnalog24.Text = "Analog Inputs 24"
                IAnalog24.Show()
            Case "ControlMain25"
                IAnalog25.Text = "Analog Inputs 25"
                IAnalog25.Show()
        End Select
    End Sub
    Private Sub DiagMenuItem_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) _
        Handles DiagMenuItem.Click
        ' Closes an existing Diagnostics window before reopening it for this instance. Exit For
        ' matters because closing a form changes Application.OpenForms, and continuing the For
        ' Each over a changed collection would throw.
        For Each form As Form In Application.OpenForms
            If form.Name = "Diagnostics" Then
                form.Close()
                Exit For
            End If
        Next
        ' Records which control instance opened diagnostics, using the same "ControlMainN" name
        ' the menu dispatchers match on.
        MainStartup.ControlMainNum = Name
        ' The identity is read from the controller here: only the add/edit forms read it at connect.
        SelectForm.Used(Name, Me, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, Filename, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The branches below read SetupInfoTemp.F4ChannelNumber and this control's identity fields
        ' (ModelNumber, SerialNumber and others) after this call. SelectForm.Used has to run first
        ' so that the per-instance objects are bound.
        GetProfileValues.ReadIdentity(ComPort, SetupInfoTemp, Me)
        ' A channel number of 0 selects controller type 1. This is the only branch that copies
        ' source, type and units for all four process values.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            MainStartup.ControlType = 1
            MainStartup.ModelNumber = ModelNumber
            MainStartup.SoftwareRev = SoftwareRev
            MainStartup.SerialNum = SerialNumber
            MainStartup.DateofMan = DateofMan
            MainStartup.PV1Source = PVSource1
            MainStartup.PV2Source = PVSource2
            MainStartup.PV3Source = PVSource3
            MainStartup.PV4Source = PVSource4
            MainStartup.PV1Type = PVType1
            MainStartup.PV2Type = PVType2
            MainStartup.PV3Type = PVType3
            MainStartup.PV4Type = PVType4
            MainStartup.PV1Units = PVUnits1
            MainStartup.PV2Units = PVUnits2
            MainStartup.PV3Units = PVUnits3
            MainStartup.PV4Units = PVUnits4
        End If
        ' Channel numbers from 1 through 8 select controller type 2, which carries three F4 input
        ' types instead of PV details. For example, a channel number of 4 lands here.
        If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 9 Then
            MainStartup.ControlType = 2
            MainStartup.ModelNumber = ModelNumber
            MainStartup.SoftwareRev = SoftwareRev
            MainStartup.DateofMan = DateofMan
            MainStartup.F4Input1 = F4InputType1
            MainStartup.F4Input2 = F4InputType2
            MainStartup.F4Input3 = F4InputType3
            MainStartup.SerialNum = SerialNumber
        End If
        ' For an integer channel number, greater than 9 and less than 11 allows only 10. That
        ' selects type 3, which copies just the model, revision, date of manufacture and serial
        ' number.
        If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
            MainStartup.ControlType = 3
            MainStartup.ModelNumber = ModelNumber
            MainStartup.SoftwareRev = SoftwareRev
            MainStartup.DateofMan = DateofMan
            MainStartup.SerialNum = SerialNumber
        End If

        ' Shown only after the MainStartup fields above are assigned, so the new window opens with
        ' this instance's identity already recorded.
        Diagnostics.Show()
    End Sub
End Class
